' Two context-menu handlers edit the first selected object on the active canvas, and two helpers
' prepare the brush dialog for them. Each handler takes a before-action snapshot, hides the
' hieroglyph window and picks a modal dialog by the object's Type code. It then copies the
' dialog's results back into the object, takes an after-action snapshot, re-shows the hieroglyph
' window and repaints. A cancelled dialog exits early after disposing the dialog and re-showing
' the hieroglyph window, so the after-action snapshot is not taken. Fill brushes are stored as
' semicolon-separated strings in Text2: InitializeBrushes must run before setBrushes, which parses
' them, and mnuObjects03 writes them back in the same field order.
Option Compare Text

Imports VisualGlyphPlus.modVisualGlyph
Imports VisualGlyphPlus.modFrmVisualGlyph
Imports VisualGlyphPlus.modProperties
Imports VisualGlyphPlus.modWMF
Imports VisualGlyphPlus.modObjects
Imports VisualGlyphPlus.frmChart
Imports VisualGlyphPlus.modHieroGlyphs
Imports VisualGlyphPlus.modEdit
Imports VisualGlyphPlus.frmEditProperties
Imports VisualGlyphPlus.modSelectionFrames
Imports VisualGlyphPlus.modObjectTypes
Imports VisualGlyphPlus.modCurveBounds
Imports VisualGlyphPlus.modDrawLineObject
Imports VisualGlyphPlus.modDrawCurveObject
Imports VisualGlyphPlus.modDrawVectorGlyph
Imports VisualGlyphPlus.modUndo


Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits the primary properties of the first selected object. Type 601 goes to
    ''' frmEditProperties in mode 7, 502 to the chart colors and percentages, 500 to text effects,
    ''' and 602 toggles Text3. Type 603 goes to the vector glyph dialog, and every other type to the
    ''' line properties dialog.
    ''' </summary>
    Private Sub mnuObjects02_Click(sender As System.Object, e As System.EventArgs) Handles mnuObjects02.Click
        Dim Text1et As String
        Dim Text2et() As String
        Dim Text3et() As String
        Dim CurrentIndex As Integer
        Dim Comma As String = ""
        Dim ColorStr As String = ""
        Dim PercentStr As String = ""
        Dim i As Integer
        Dim ActiveObjectString As String
        Dim Rect As RectangleF

        ' The snapshot is taken before any field changes so the edit can be undone; the matching
        ' after-action call with the same argument is at the end of the method.
        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()
        CurrentIndex = SelectedObjects.Pointer(0)

        Select Case ScreenObjects(pbDrawIndex).Objects(CurrentIndex).Type

            Case Is = 601
                Rect = ScreenObjects(pbDrawIndex).Objects(CurrentIndex).BoundingRectangle
                Text1et = ScreenObjects(pbDrawIndex).Objects(CurrentIndex).Text3
                ' For type 601, Text3 is a comma list and only its second field becomes Alpha, so
                ' "a,b" gives Alpha b; Text3 needs at least two fields or the index throws.
                Text3et = Text1et.Split(",")
                With frmEditProperties
                    .Left = mnuObjects02.GetCurrentParent.Left
                    .Top = mnuObjects02.GetCurrentParent.Top
                    .Alpha = Text3et(1)
                    .EditObject = 7
                    .ShowDialog()
                    ' This case has no Cancel check and falls through to the common tail below.
                    .Dispose()
                End With

            Case Is = 502
                With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                    ' Text2 holds ARGB integers and Text3 the matching percentages, as parallel
                    ' lists; Text3 needs at least as many entries as Text2.
                    Text2et = Split(.Text2, ",", , vbTextCompare)
                    Text3et = Split(.Text3, ",", , vbTextCompare)
                End With

                ' The arrays are sized to the colour count, so Text2 "-65536,-16776961" with Text3
                ' "60,40" loads opaque red at 60 and opaque blue at 40.
                ReDim chart.Colors(Text2et.Length - 1)
                ReDim chart.Percent(Text2et.Length - 1)
                For i = 0 To Text2et.Length - 1
                    chart.Colors(i) = Color.FromArgb(CInt(Text2et(i)))
                    chart.Percent(i) = CInt(Text3et(i))
                Next i
                frmChart.SupressChartEvent = False
                frmChart.ShowDialog()

                If frmChart.Cancel Then
                    frmChart.Dispose()
                    Call showFrmHieroglyphs()
                    Exit Sub
                Else
                    ' The strings are rebuilt from the dialog's own Chart arrays, so the entry
                    ' count may differ from what was loaded; Comma starts empty, so two entries
                    ' give "c0,c1" with no leading comma.
                    For i = 0 To frmChart.Chart.Colors.Length - 1
                        ColorStr = ColorStr & Comma & frmChart.Chart.Colors(i).ToArgb
                        PercentStr = PercentStr & Comma & frmChart.Chart.Percent(i)
                        Comma = "," 'comma is never an empty string after the first iteration
                    Next i

                    With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)

                        .Text2 = ColorStr
                        .Text3 = PercentStr
                    End With


                    frmChart.Dispose()
                End If
            Case Is = 500
                Call setFrmTextEffects()
                frmTextEffects.ShowDialog()

                If frmTextEffects.Cancel = True Then
                    frmTextEffects.Dispose()
                    Call showFrmHieroglyphs()
                    Exit Sub
                Else
                    CurrentIndex = SelectedObjects.Pointer(0) 'this line needed
                    With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                        .Text1 = frmTextEffects.TextString
                        .Text2 = frmTextEffects.ShadowAndBrushesString
                        .Text3 = frmTextEffects.FontString
                    End With
                    frmTextEffects.Dispose()
                End If
            Case Is = 602 'Enable/Disable
                With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                    ActiveObjectString = .Text3
                    ' Under Option Compare Text this comparison ignores case, so "true" also
                    ' toggles; any other value leaves Text3 unchanged.
                    If ActiveObjectString = "True" Then
                        .Text3 = "False"
                    ElseIf ActiveObjectString = "False" Then
                        .Text3 = "True"
                    End If
                    pbDraw(pbDrawIndex).Invalidate()

                End With
            Case Is = 603
                CurrentIndex = SelectedObjects.Pointer(0)
                With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                    Dim Mirror As Boolean = .Mirror
                    Dim Color As String = .Text3
                    Dim fLineWidth As Single = .LineWidth
                    ' FontStyle holds the fill-outline flag as a Boolean string; CBool reads it
                    ' here and ToString writes it back below.
                    Dim FillOutLine As Boolean = CBool(.FontStyle)
                    Dim FileName As String = .Text2
                    ' The glyph is looked up by the file name kept in Text2; its path string and
                    ' file name go to the dialog, but only mirror, colour, width and fill are read
                    ' back.
                    Dim VectorGlyphPointer As Integer = getVectorGlyphPointer(FileName)
                    Dim Line As String = VectorGlyph(VectorGlyphPointer).VectorGlyphString

                    With frmEditVectorGlyph
                        .Mirror = Mirror
                        .GlyphColor = Color
                        .LineWidth = fLineWidth
                        .FillOutLine = FillOutLine
                        .VectorGlyphString = Line
                        .FileName = FileName
                    End With
                    frmEditVectorGlyph.ShowDialog()
                    If frmEditVectorGlyph.Cancel = True Then
                        showFrmHieroglyphs()
                        frmEditVectorGlyph.Dispose()
                        Exit Sub
                    Else
                        With frmEditVectorGlyph
                            Mirror = .Mirror
                            Color = .GlyphColor
                            fLineWidth = .LineWidth
                            FillOutLine = .FillOutLine
                        End With
                        With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                            .Mirror = Mirror
                            .Text3 = Color
                            .LineWidth = fLineWidth
                            .FontStyle = FillOutLine.ToString
                        End With
                        'The color is in text3 instead of LineColor so that color can indicated to be transparent
                        frmEditVectorGlyph.Dispose()
                    End If
                End With

            ' For these types the dialog's values are copied back without a Cancel check, and the
            ' size grips are refreshed along with the selection frame.
            Case Is = 304, 310, 903

                With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                    frmLineProperties.LineColor = Color.FromArgb(.BorderColor)
                    frmLineProperties.LineDashStyle = .DashStyle
                    frmLineProperties.LineWidth = .LineWidth
                    frmLineProperties.ShowDialog()
                    With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                        .BorderColor = frmLineProperties.LineColor.ToArgb
                        .DashStyle = frmLineProperties.LineDashStyle
                        .LineWidth = frmLineProperties.LineWidth
                    End With

                    'SelectionFrame
                    With DragObjects(pbDrawIndex)
                        ' A new width or dash changes the drawn extent, so slot 1 of the drag
                        ' objects gets a recomputed selection frame and State is reset to 0.
                        .Objects(1).State = 0 : .Objects(1).Rectangle = getSelectionFrameForOneObject(CurrentIndex)
                    End With
                    setSizeGripFrame1(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                End With

                frmLineProperties.Dispose()

            Case Else
                With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                    If .LineWidth = 0 Then .LineWidth = 1 'if Line width = 0 this object is invisible so creating it on screen
                    frmLineProperties.LineColor = Color.FromArgb(.BorderColor)
                    frmLineProperties.LineDashStyle = .DashStyle
                    frmLineProperties.LineWidth = .LineWidth
                    frmLineProperties.ShowDialog()
                    If frmLineProperties.Cancel = True Then
                        frmLineProperties.Dispose()
                        Call showFrmHieroglyphs()
                        Exit Sub
                    End If

                    ' Reached only when the dialog was not cancelled; width 0 was already raised
                    ' to 1 before the dialog opened.
                    With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                        .BorderColor = frmLineProperties.LineColor.ToArgb
                        .DashStyle = frmLineProperties.LineDashStyle
                        .LineWidth = frmLineProperties.LineWidth
                    End With
                    CurrentIndex = SelectedObjects.Pointer(0)

                    'SelectionFrame
                    With DragObjects(pbDrawIndex)
                        ' The selection frame is recomputed for the new line width; unlike the
                        ' 304/310/903 case, the size grips are not reset here.
                        .Objects(1).State = 0 : .Objects(1).Rectangle = getSelectionFrameForOneObject(CurrentIndex)
                    End With

                    frmLineProperties.Dispose()
                End With


        End Select


        ' Common tail for every case that did not exit on Cancel, pairing with the before-action
        ' snapshot at the start.
        showFrmHieroglyphs()
        ObjectsToStackAfterAction(2)

        pbDraw(pbDrawIndex).Invalidate()

    End Sub

    ''' <summary>
    ''' Edits secondary properties of the first selected object: arrow heads for types 200, 201 and
    ''' 202, frmEditProperties in mode 8 for 601, and the fill brush for every other type.
    ''' </summary>
    Private Sub mnuObjects03_Click(sender As System.Object, e As System.EventArgs) Handles mnuObjects03.Click
        Dim ArrowHead As String
        Dim CurrentIndex As Integer
        Dim Text2 As String = ""

        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()
        CurrentIndex = SelectedObjects.Pointer(0)

        Select Case ScreenObjects(pbDrawIndex).Objects(CurrentIndex).Type
            Case Is = 200, 201
                Call frmArrowHead.ShowDialog()
                If Not frmArrowHead.Cancel Then
                    With frmArrowHead
                        ' An arrow head is stored as "visible,width,height", so True, 8 and 6 give
                        ' "True,8,6"; types 200 and 201 keep it in Text1.
                        ArrowHead = .HeadVisible & "," & .HeadWidth & "," & .HeadHeight
                    End With
                    With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                        .Text1 = ArrowHead
                        ' Head size changes the object's extent, so the bounding rectangle is
                        ' recomputed and the drag frame, size grips and position display follow
                        ' it.
                        .BoundingRectangle = getSelectionFrameForOneObject(CurrentIndex)
                        DragObjects(pbDrawIndex).Objects(1).Rectangle = .BoundingRectangle
                        setSizeGripFrame1(.BoundingRectangle)
                        ShowObjectPosition(.BoundingRectangle)
                    End With
                End If
                frmArrowHead.Dispose()

            Case Is = 202
                Call frmArrowHead.ShowDialog()
                If Not frmArrowHead.Cancel Then
                    With frmArrowHead
                        ArrowHead = .HeadVisible & "," & .HeadWidth & "," & .HeadHeight
                    End With
                    With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                        ' Type 202 keeps its arrow head in Text2 and only refreshes the bounding
                        ' rectangle and drag frame.
                        .Text2 = ArrowHead
                        .BoundingRectangle = getSelectionFrameForOneObject(CurrentIndex)
                        DragObjects(pbDrawIndex).Objects(1).Rectangle = .BoundingRectangle
                    End With
                End If
                frmArrowHead.Dispose()

            Case Is = 601
                With frmEditProperties
                    .Left = mnuObjects03.GetCurrentParent.Left
                    .Top = mnuObjects03.GetCurrentParent.Top
                    .EditObject = 8
                    .ShowDialog()
                    .Dispose()
                End With

            Case Else

                ' The dialog opens on the object's current brush; InitializeBrushes resets every
                ' other brush page to defaults, then setBrushes loads the current one from Text2,
                ' so switching type starts from defaults.
                frmBrushes.TypeOfBrush = ScreenObjects(pbDrawIndex).Objects(CurrentIndex).ActiveBrush
                InitializeBrushes(ScreenObjects(pbDrawIndex).Objects(CurrentIndex).ActiveBrush)
                With ScreenObjects(pbDrawIndex).Objects(CurrentIndex)
                    setBrushes(.ActiveBrush, .Text2)
                End With

                frmBrushes.ShowDialog()
                If frmBrushes.Cancel = True Then
                    frmBrushes.Dispose()
                    Call showFrmHieroglyphs()
                    Exit Sub
                Else
                    ' ActiveBrush is stored first; the Select below then writes that brush's
                    ' settings.
                    ScreenObjects(pbDrawIndex).Objects(CurrentIndex).ActiveBrush = frmBrushes.TypeOfBrush
                End If

                Select Case frmBrushes.TypeOfBrush

                    ' None writes nothing, so Text2 keeps whatever it held before.
                    Case Is = -1 'None

                    Case Is = 0 'Solid
                        ' A solid brush keeps its colour in BackColor rather than Text2, so Text2
                        ' is left as it was.
                        ScreenObjects(pbDrawIndex).Objects(CurrentIndex).BackColor = frmBrushes.SolidBrushProperties.BackColor.ToArgb

                    Case Is = 1 'Hatched

                        With frmBrushes
                            ' Format is ShowPattern;PatternNumber;ForeARGB;BackARGB, the order
                            ' setBrushes reads; the defaults give "True;1;-16777216;-1".
                            Text2 = .HatchBrushProperties.ShowPattern & ";" & _
                                .HatchBrushProperties.PatternNumber & ";" & _
                                .HatchBrushProperties.ForeColor.ToArgb & ";" & _
                                .HatchBrushProperties.BackColor.ToArgb

                        End With
                        ScreenObjects(pbDrawIndex).Objects(CurrentIndex).Text2 = Text2

                    Case Is = 2 'Linear gradient

                        With frmBrushes
                            ' Format is Direction;Repeat;StartARGB;EndARGB; the defaults give
                            ' "0;1;-1;-16777216".
                            Text2 = .LinearGradientBrushProperties.Direction & ";" & _
                                    .LinearGradientBrushProperties.Repeat & ";" & _
                                    .LinearGradientBrushProperties.StartColor.ToArgb & ";" & _
                                    .LinearGradientBrushProperties.EndColor.ToArgb

                        End With
                        ScreenObjects(pbDrawIndex).Objects(CurrentIndex).Text2 = Text2
                    Case Is = 3 'Path gradient
                        With frmBrushes
                            ' Six fields: Tile, centre colour, then four surround colours; Colors
                            ' has indices 0 to 3 because both InitializeBrushes and setBrushes
                            ' size it with ReDim (3).
                            Text2 = .PathGradientBrushProperties.Tile & ";" & _
                                    .PathGradientBrushProperties.CenterColor.ToArgb & ";" & _
                                    .PathGradientBrushProperties.Colors(0).ToArgb & ";" & _
                                    .PathGradientBrushProperties.Colors(1).ToArgb & ";" & _
                                    .PathGradientBrushProperties.Colors(2).ToArgb & ";" & _
                                    .PathGradientBrushProperties.Colors(3).ToArgb

                        End With
                        ScreenObjects(pbDrawIndex).Objects(CurrentIndex).Text2 = Text2
                    Case Is = 4 'User defined
                        With frmBrushes
                            ' A user-defined brush stores only its bitmap file name.
                            Text2 = .UserDefinedBrushProperties.bmpFileName
                        End With
                        ScreenObjects(pbDrawIndex).Objects(CurrentIndex).Text2 = Text2

                End Select
                frmBrushes.Dispose()
        End Select

        showFrmHieroglyphs()
        ObjectsToStackAfterAction(2)
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Resets the dialog's properties to defaults for every brush type except ExcludeBrush; with -1
    ''' (None) all five are reset, and the excluded page keeps whatever the dialog already held
    ''' until setBrushes overwrites it.
    ''' </summary>
    Sub InitializeBrushes(ExcludeBrush As Integer)
        'Solid
        If ExcludeBrush <> 0 Then
            frmBrushes.SolidBrushProperties.BackColor = Color.White
        End If

        'Hatched
        If ExcludeBrush <> 1 Then
            With frmBrushes
                .HatchBrushProperties.ShowPattern = True
                .HatchBrushProperties.PatternNumber = 1
                .HatchBrushProperties.ForeColor = Color.Black
                .HatchBrushProperties.BackColor = Color.White
            End With
        End If

        'Linear gradient
        If ExcludeBrush <> 2 Then
            With frmBrushes
                .LinearGradientBrushProperties.Direction = 0
                .LinearGradientBrushProperties.Repeat = 1
                .LinearGradientBrushProperties.StartColor = Color.White
                .LinearGradientBrushProperties.EndColor = Color.Black

            End With
        End If

        'Path gradient
        If ExcludeBrush <> 3 Then
            With frmBrushes
                .PathGradientBrushProperties.Tile = 1
                .PathGradientBrushProperties.CenterColor = Color.White
                ' ReDim (3) creates a new four-element array, indices 0 to 3, before the colours
                ' are filled in.
                ReDim .PathGradientBrushProperties.Colors(3)
                .PathGradientBrushProperties.Colors(0) = Color.Black
                .PathGradientBrushProperties.Colors(1) = Color.Black
                .PathGradientBrushProperties.Colors(2) = Color.Black
                .PathGradientBrushProperties.Colors(3) = Color.Black

            End With
        End If

        'User defined
        If ExcludeBrush <> 4 Then
            With frmBrushes
                .UserDefinedBrushProperties.bmpFileName = ""
            End With
        End If
    End Sub

    ''' <summary>
    ''' Loads the stored settings of ActiveBrush into the dialog, splitting Text2 on ";" in the
    ''' field order mnuObjects03 writes; an empty Text2 leaves the defaults from InitializeBrushes
    ''' in place.
    ''' </summary>
    Sub setBrushes(ActiveBrush As Integer, Text2 As String)
        Dim Values() As String

        Select Case ActiveBrush
            Case Is = -1 'None
                Dim col As Color = Color.White
                ' With no brush, the solid page opens on white with alpha 0, that is fully
                ' transparent.
                frmBrushes.SolidBrushProperties.BackColor = Color.FromArgb(0, col.R, col.G, col.B)
            Case Is = 0 'Solid
                ' The solid colour is read from the first selected object rather than from Text2,
                ' so this relies on the same selection as the caller.
                Dim j As Integer = SelectedObjects.Pointer(0)
                Dim col As Color = Color.FromArgb(ScreenObjects(pbDrawIndex).Objects(j).BackColor)
                frmBrushes.SolidBrushProperties.BackColor = Color.FromArgb(col.A, col.R, col.G, col.B)

            Case Is = 1 'Hatched
                ' An empty string keeps the defaults; a non-empty string with fewer than four
                ' fields makes the indexing below throw.
                If Text2 = "" Then Exit Sub
                Values = Text2.Split(";")
                With frmBrushes
                    .HatchBrushProperties.ShowPattern = CBool(Values(0))
                    ' PatternNumber is converted to a Short; the other values go through CBool and
                    ' CInt.
                    .HatchBrushProperties.PatternNumber = CShort(Values(1))
                    .HatchBrushProperties.ForeColor = Color.FromArgb(CInt(Values(2)))
                    .HatchBrushProperties.BackColor = Color.FromArgb(CInt(Values(3)))
                End With

            Case Is = 2 'Linear gradient
                If Text2 = "" Then Exit Sub
                Values = Text2.Split(";")
                With frmBrushes
                    .LinearGradientBrushProperties.Direction = CInt(Values(0))
                    .LinearGradientBrushProperties.Repeat = CInt(Values(1))
                    .LinearGradientBrushProperties.StartColor = Color.FromArgb(CInt(Values(2)))
                    .LinearGradientBrushProperties.EndColor = Color.FromArgb(CInt(Values(3)))

                End With
            Case Is = 3 'Path gradient
                ' Path gradients need six fields; fewer make the indexing throw.
                If Text2 = "" Then Exit Sub
                Values = Text2.Split(";")
                With frmBrushes
                    .PathGradientBrushProperties.Tile = CInt(Values(0))
                    .PathGradientBrushProperties.CenterColor = Color.FromArgb(CInt(Values(1)))
                    ReDim .PathGradientBrushProperties.Colors(3)
                    .PathGradientBrushProperties.Colors(0) = Color.FromArgb(CInt(Values(2)))
                    .PathGradientBrushProperties.Colors(1) = Color.FromArgb(CInt(Values(3)))
                    .PathGradientBrushProperties.Colors(2) = Color.FromArgb(CInt(Values(4)))
                    .PathGradientBrushProperties.Colors(3) = Color.FromArgb(CInt(Values(5)))
                End With
            Case Is = 4 'User defined
                With frmBrushes
                    .UserDefinedBrushProperties.bmpFileName = Text2
                    ' Apply is enabled only when a file name is stored, and TypeOfBrush is set to
                    ' 4 again here.
                    If Text2 = "" Then frmBrushes.btnUserDefinedBrushApply.Enabled = False Else frmBrushes.btnUserDefinedBrushApply.Enabled = True
                    frmBrushes.TypeOfBrush = 4

                End With
        End Select


    End Sub

End Class
