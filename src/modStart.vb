Option Compare Text

''' <summary>
''' Defaults of a new document (NewFile, modUserFile): the screen options, the drag objects of both
''' pages and the properties of the next objects.
''' </summary>
Module modStart

    ''' <summary>
    ''' The values the options window starts with; ReadOptions overwrites them from the options file
    ''' and writes them when the file is missing.
    ''' </summary>
    Public Sub InitializeOptions()
        With Options
            .CursorWidth = 6
            .SignSpace = 10
            .ShowRuler = True
            .ShowObjectPosition = True
            .ShowPixelColor = False
            .SmoothGlyphs = True
            .SmoothLines = True
            .emfZoomFactor = "1.75"
            .useEmfZoomFactor = False
            .SaveInterval = 0
            .CreateBackupFiles = False
        End With
    End Sub

    ''' <summary>
    ''' Eight slots for each page: 0 cursor, 1 selection frame, 2 and 3 size grips, 4 and 5 rulers,
    ''' 6 polygon anchor points, 7 Bezier anchor points. Only the cursor and the rulers are shown at
    ''' first; the cursor's size and colour come from FormatCursor and setRedCursor.
    ''' </summary>
    Public Sub InitializeDragObjects()
        For i As Integer = 0 To 1
            With DragObjects(i)
                ReDim .Objects(7)
                .Objects(0).Type = structDragObjects.enumObjectType.Cursor
                .Objects(1).Type = structDragObjects.enumObjectType.Pointer
                .Objects(2).Type = structDragObjects.enumObjectType.Framework
                .Objects(3).Type = structDragObjects.enumObjectType.Framework
                .Objects(4).Type = structDragObjects.enumObjectType.RulerHorizontal
                .Objects(5).Type = structDragObjects.enumObjectType.RulerVertical
                ' The anchor points of slots 6 and 7 are drawn from AnchorPoints and TwoBezierDragPoints.
                .Objects(6).Type = structDragObjects.enumObjectType.Framework
                .Objects(7).Type = structDragObjects.enumObjectType.Framework
                For j As Integer = 0 To 7
                    .Objects(j).State = vgNotSelected
                    .Objects(j).DashStyle = DashStyleSolid
                    .Objects(j).BorderColor = Color.Black.ToArgb
                Next
                .Objects(0).State = vgSet
                .Objects(0).BackColor = Color.LightBlue.ToArgb
                .Objects(4).State = vgSet
                .Objects(5).State = vgSet
                .AnchorPoints = Nothing
                .AnchorPointsPointer = NO_POINTER
                .TwoBezierDragPoints = Nothing
                .TwoBezierDragPointsPointer = NO_POINTER
                .MouseOnDragObject = NO_POINTER
            End With
        Next
        SetRulerSizes()
    End Sub

    ''' <summary>
    ''' Properties of the next sign, text, line, shape and cartouche, as the tool controls show them
    ''' at the start; also the arrays of the sign group being placed (up to three signs).
    ''' </summary>
    Public Sub InitializeObjectProperties()
        With Glyph
            .FontSize = CShort(Page.StandardFontsize)
            .Color = Color.Black
            .BorderColor = Color.Black
            .DashStyle = DashStyleSolid
            .Design = vgDesignStandard
            .LineWidth = 0.5
            .RotationAngle = 0
            .Mirror = False
        End With

        With Signs
            ReDim .GGSignOrValue(2)
            ReDim .FontNames(2)
            ReDim .iFontNames(2)
            ReDim .FontPosition(2)
            ReDim .BlackBox(2)
            ReDim .BoundingRect(2)
            ReDim .LocationXY(2)
            .Delimiters = ""
        End With

        With TextProperties
            .Color = Color.Black
            .FontName = DefaultFontName
            .FontSize = 11
            .FontStyle = FontStyle.Regular
            .Mirror = False
            .RotationAngle = 0
        End With
        TextEffects.FontSize = 11
        With TextEffectsPreview
            .Text = ""
            .FontString = DefaultFontName & ",48," & DefaultFontStyle
            ' effect; shadow (effect, shown, depth, darkness); outline brush; filling brush; line width
            .ShadowAndBrushesString = "0;0,False,3,1;0," & Color.Black.ToArgb & ";0," & Color.Black.ToArgb & ";1"
            .LineWidth = 1
        End With

        With LineProperties
            .BorderColor = Color.Black
            .BorderWidth = 1
            .BorderDashStyle = DashStyleSolid
            .HeadVisible = "None"
            .HeadWidth = 5
            .HeadHeight = 5
        End With

        ShapeProperties = NewShapeProperties()
        CartoucheProperties = NewShapeProperties()
        CartoucheProperties.Radius = 75
    End Sub

    ''' <summary>A black outline without filling; the brush fields hold the brushes' first colours.</summary>
    Private Function NewShapeProperties() As structShapeProperties
        Dim sp As structShapeProperties
        With sp
            .TypeOfBrush = vgBrushes.NoBrush
            .BorderColor = Color.Black
            .BorderWidth = 1
            .BorderDashStyle = DashStyleSolid
            .BackColor = Color.White
            .ForeColor = Color.Black
            .ShowPattern = False
            .PatternNumber = 0
            .StartColor = Color.White
            .EndColor = Color.Black
            .Direction = LinearGradientOption.loHorizontal
            .Repeat = 1
            .Tile = 1
            .CenterColor = Color.White
            .Colors = New Color() {Color.White, Color.White, Color.White, Color.White}
            .bmpFileName = ""
            .NoEnd = False
            .ReverseEnd = False
        End With
        Return sp
    End Function

End Module
