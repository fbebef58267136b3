Option Compare Text

#Region "Imports"

Imports System.Math
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Text

#End Region

Module modVisualGlyph

#Region "Variables"

    ''' <summary>
    ''' Selects which entry of ScreenObjects and DragObjects DuplicateSelectedObjects and
    ''' ShowPolygonDragPoints work on, so it must be set to the active picture box before either is
    ''' called.
    ''' </summary>
    Public pbDrawIndex As Integer

    ''' <summary>
    ''' Assigned as the Image of pbDraw(0) or pbDraw(1) when InsertPageBefore or AppendEmptyPage
    ''' empties a page.
    ''' </summary>
    Public bmpDraw As Bitmap

    Structure structPbFontSigns
        Public Width, Height, Columns As Integer
    End Structure

    Structure structBmp
        Public CreateNewBmp As Boolean
        Public bmpARGB As Bitmap
    End Structure

    Structure structSigns
        Public Delimiters As String
        Public maxHeight, maxWidth As Single
        Public NumberOfSigns As Integer
        Public GGSignOrValue() As String
        Public FontNames() As String
        Public iFontNames() As Int16
        Public FontPosition() As Integer
        Public BlackBox() As RectangleF
        Public BoundingRect() As RectangleF
        Public LocationXY() As PointF
    End Structure

    Structure structVectorGlyph
        Public BackgroundImageFileName As String
        Public FileName As String
        Public BoundingRectangle As RectangleF
        Public VectorGlyphString As String
    End Structure

    Structure structBitmapGlyph
        Public FileName As String
        Public Bitmap As Bitmap
        Public BoundingRectangle As RectangleF
    End Structure

    Structure structBitmapImages
        Public FileName As String
        Public Bitmap As Bitmap
        Public BitmapSize As SizeF
    End Structure

    Structure structGlyph
        ''' <summary>
        ''' Inside a Structure, fields declared with Dim are Public, so these fields are as
        ''' accessible as the Public ones in the other structures.
        ''' </summary>
        Dim CurrentWritingDirection As Integer
        Dim DefinedWritingDirection As Integer
        Dim Mirror As Boolean
        Dim RotationAngle As Short
        Dim BorderColor As Color
        Dim Color As Color
        Dim DashStyle As Short
        Dim FontSize As Short
        Dim PatternNumber As Short
        Dim PatternColor As Color
        Dim ShowPattern As Boolean
        Dim Design As String
        Dim LineWidth As Single
    End Structure

    Structure structPageCounter
        ''' <summary>
        ''' Fields declared with Dim here are Public like the three rectangles below, because Dim
        ''' inside a Structure defaults to Public.
        ''' </summary>
        Dim State As Int32
        Dim FontName As String
        Dim FontSize As Int32
        Dim FontStyle As String
        Dim Alignment As String
        Dim FormatLeft As String
        Dim FormatRight As String
        Dim InitialPageNumber As Int32
        Public rectPageCounterLeft As RectangleF
        Public rectPageCounterMiddle As RectangleF
        Public rectPageCounterRight As RectangleF
    End Structure

    Public Structure structPagePointer
        Public iArrPagesPointer As Integer
        Public iArrPages As Integer
    End Structure

#End Region

#Region "Draw Textures to picture-boxes"

    ''' <summary>
    ''' ShadowAndBrushesString needs at least five ';'-separated fields: effect type, first brush
    ''' string, outline brush string, fill brush string and outline width. FontString is
    ''' "name,size,style". Both are parsed before the type is checked, so a malformed string throws
    ''' even when the type is -1.
    ''' </summary>
    Public Sub DrawTextEffects(g As Graphics, ByVal txt As String, ByVal FontString As String, ByVal ShadowAndBrushesString As String, TextBoundingRectangle As RectangleF)

        Dim TmpPt As New PointF(0, 0)

        Dim gPath As New Drawing2D.GraphicsPath

        Dim FontData(), Shadow_and_BrushesData() As String
        Dim myBrush, ShadowBrush As Brush
        Dim myFont As Font

        ShadowAndBrushesString = ShadowAndBrushesString

        Shadow_and_BrushesData = Split(ShadowAndBrushesString, ";")

        ' CShort throws on a non-numeric field, and the Short result is widened to Integer.
        Dim VisualEffectType As Integer = CShort(Shadow_and_BrushesData(0))
        Dim BrushString1 As String = Shadow_and_BrushesData(1)
        Dim EffectBrushString As String = Shadow_and_BrushesData(2)
        Dim BrushString2 As String = Shadow_and_BrushesData(3)
        Dim EffectBrushWidth As Integer = Shadow_and_BrushesData(4)

        FontData = Split(FontString, ",")

        Dim FontName = FontData(0)
        Dim FontSize As Single = FontData(1)
        Dim FontStyle As FontStyle = getFontstyle(FontData(2))

        ' Returns before the Font is created, so the path is the only object that needs disposing
        ' on this exit.
        If VisualEffectType = -1 Then gPath.Dispose() : Exit Sub
        myFont = New Font(FontName, FontSize, FontStyle)

        g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit

        ' A working copy for the shadow offsets, so the final text is still drawn at the untouched
        ' TextBoundingRectangle.
        Dim BoundingRectangle As RectangleF = TextBoundingRectangle

        Select Case VisualEffectType

            Case vgNormal

                ' Field 0 of the first brush string is not read here; field 1 switches the shadow
                ' on, field 2 is the number of shadow copies and field 3 chooses the shadow
                ' colour.
                Shadow_and_BrushesData = Split(BrushString1, ",")

                Dim blnEffect As Boolean = Shadow_and_BrushesData(1)
                Dim ShadowVersatz As Integer = Shadow_and_BrushesData(2)
                Dim ShadowPosition As Integer = Shadow_and_BrushesData(3)

                If blnEffect = True Then

                    ShadowBrush = SystemBrushes.ControlLight
                    ' Position 2 selects the dark system brush; every other value keeps the light
                    ' one.
                    If ShadowPosition = 2 Then ShadowBrush = SystemBrushes.ControlDark

                    ' Each pass moves the copy one step down and right and draws it again, so
                    ' ShadowVersatz 3 leaves three overlapping copies at offsets 1, 2 and 3. Page
                    ' units other than the three handled below add no offset, so all copies land
                    ' on the same spot.
                    For i = 1 To ShadowVersatz

                        Select Case g.PageUnit

                            Case GraphicsUnit.Millimeter
                                ' In millimetre units the step is 1 / SizeMMToPixel.Width
                                ' millimetres, and the Width factor is used for the Y step as
                                ' well.
                                BoundingRectangle.X += 1 / SizeMMToPixel.Width
                                BoundingRectangle.Y += 1 / SizeMMToPixel.Width

                            Case GraphicsUnit.Display, GraphicsUnit.Pixel
                                BoundingRectangle.X += 1
                                BoundingRectangle.Y += 1

                        End Select

                        g.DrawString(txt, myFont, ShadowBrush, BoundingRectangle)

                    Next
                End If

                ' The main text is drawn after the shadow copies so it sits on top of them, and
                ' its brush is sized to the original rectangle rather than the shifted one.
                myBrush = getBrush(BrushString2, TextBoundingRectangle)
                g.DrawString(txt, myFont, myBrush, TextBoundingRectangle)
                myBrush.Dispose()

            Case vgOutline

                ' GetHeight returns the line height in g's units; multiplying by EmHeight /
                ' LineSpacing turns it into an em size, so the path glyphs match what DrawString
                ' would render. Example: line height 20 with em height 2048 and line spacing 2355
                ' gives about 17.4. Unlike DrawString with a rectangle, the path starts at the
                ' top-left corner and does not wrap.
                gPath.AddString(txt, myFont.FontFamily, FontStyle, myFont.GetHeight(g) * myFont.FontFamily.GetEmHeight(FontStyle) / myFont.FontFamily.GetLineSpacing(FontStyle), New PointF(TextBoundingRectangle.X, TextBoundingRectangle.Y), StringFormat.GenericDefault)

                myBrush = getBrush(EffectBrushString, TextBoundingRectangle)

                Dim Pen1 As New Pen(myBrush, EffectBrushWidth)
                ' The pen is centred on the glyph edges, so half its width lies outside the
                ' letters; clipping to the text box cuts anything that spills past it. The later
                ' fill covers the inner half, leaving only the outer half visible as the outline.
                g.Clip = New Region(TextBoundingRectangle)
                g.DrawPath(Pen1, gPath)
                Pen1.Dispose()
                myBrush.Dispose()

                myBrush = getBrush(BrushString2, TextBoundingRectangle)
                g.FillPath(myBrush, gPath)
                myBrush.Dispose()
                ' ResetClip clears the whole clip region, so any clip the caller had set on g is
                ' lost as well. Effect types other than the two cases above draw nothing.
                g.ResetClip()

        End Select

        myFont.Dispose()
        gPath.Dispose()

    End Sub

    ''' <summary>
    ''' Chart.Percent holds percentages; each is multiplied by 3.6 to get degrees, so 25 becomes 90.
    ''' Chart.Colors needs at least as many entries as Percent.
    ''' </summary>
    Public Sub DrawChart(ByVal g As Graphics, ByRef Chart As structChart, ByVal ScreenOrPrinter As String, ByVal LineWidth As Single)

        Dim sngStartAngle As Single
        Dim i As Integer
        Dim myBrush As SolidBrush = New SolidBrush(Color.Transparent)
        Dim pngPen As Pen = New Pen(Brushes.Black)

        pngPen.Width = LineWidth

        Dim sngSweepAngle(Chart.Percent.Length - 1) As Single
        For i = 0 To Chart.Percent.Length - 1
            sngSweepAngle(i) = Chart.Percent(i) * 3.6F
        Next

        ' 180 degrees is the left edge of the ellipse. GDI+ measures angles clockwise, so the
        ' first slice starts at nine o'clock and runs over the top.
        sngStartAngle = 180

        ' RectFtoRect turns the chart's float rectangle into the integer Rectangle passed to
        ' FillPie, DrawPie and DrawEllipse.
        Dim RectPie As Rectangle = RectFtoRect(Chart.BoundingRectangle)

        For i = 0 To Chart.Percent.Length - 1

            ' A single brush is reused, and only its colour changes for each slice.
            myBrush.Color = Chart.Colors(i)

            g.FillPie(myBrush, RectPie, sngStartAngle, sngSweepAngle(i))

            g.DrawPie(pngPen, RectPie, sngStartAngle, sngSweepAngle(i))

            ' Each slice starts where the previous one ended; percentages that add up to less than
            ' 100 leave a gap.
            sngStartAngle = sngStartAngle + sngSweepAngle(i)
        Next

        ' Drawing the full ellipse afterwards gives a closed circle even when the slices do not
        ' cover 360 degrees.
        g.DrawEllipse(pngPen, RectPie)

        myBrush.Dispose()
        pngPen.Dispose()

    End Sub

#End Region

#Region "Handling of pages"

    ''' <summary>
    ''' arrPages stores page contents, and arrPagesPointer lists their display order as indices into
    ''' arrPages. The new page is always appended to arrPages and only its pointer is inserted.
    ''' Example: pointers [0,1,2] and an insert at position 1 give arrPages index 3 and pointers
    ''' [0,3,1,2]. The returned position now shows the new page.
    ''' </summary>
    Public Function InsertPageBefore(ByVal iArrPagesCurrent As Integer) As Integer

        ' get current number of pages 
        Dim l As Integer = arrPages.Length

        ' and create a new one (empty)
        ReDim Preserve arrPages(l)

        ' and initialize
        arrPages(l).Page0 = ""
        arrPages(l).Page1 = ""

        ' page-pointer
        Dim b As Integer = arrPagesPointer.Length
        ReDim Preserve arrPagesPointer(b)
        ' Copies from the new last slot backwards, so each entry moves before it is overwritten.
        ' When the position equals the old length, the loop does not run.
        For i = b To iArrPagesCurrent + 1 Step -1
            arrPagesPointer(i) = arrPagesPointer(i - 1)
        Next

        If Page.DoublePage = True Then
            ' remove left page
            ScreenObjects(1).Objects = Nothing
            pbDraw(1).Image = bmpDraw
            ' force to a replace of bitmap
            pbDraw(1).Invalidate()
        End If

        arrPagesPointer(iArrPagesCurrent) = l

        InsertPageBefore = iArrPagesCurrent


    End Function

    ''' <summary>
    ''' The new arrPages entry and the new pointer slot are both added at the end. The return value
    ''' is the new last display position, and both picture boxes are emptied.
    ''' </summary>
    Public Function AppendEmptyPage() As Integer

        ' get current number of pages 
        Dim l As Integer = arrPages.Length

        ' and create a new one (empty)
        ReDim Preserve arrPages(l)

        ' and initialize
        arrPages(l).Page0 = ""
        arrPages(l).Page1 = ""

        ' page-pointer
        Dim b As Integer = arrPagesPointer.Length
        ReDim Preserve arrPagesPointer(b)
        arrPagesPointer(b) = l

        ScreenObjects(0).Objects = Nothing
        pbDraw(0).Image = bmpDraw
        ' force to a replace of bitmap
        pbDraw(0).Invalidate()

        If Page.DoublePage = True Then
            ' remove left page
            ScreenObjects(1).Objects = Nothing
            pbDraw(1).Image = bmpDraw
            ' force to a replace of bitmap
            pbDraw(1).Invalidate()
        End If

        AppendEmptyPage = b

    End Function


    ''' <summary>
    ''' Only the display pointer is removed; the arrPages entry stays in the array with no pointer
    ''' to it. The return value is the position to show next. Example: pointers [0,3,1,2] and
    ''' deleting position 1 give [0,1,2] and return 1, which now shows the old following page.
    ''' </summary>
    Public Function DeletePage(ByVal iArrPagesCurrent As Integer) As Integer

        DeletePage = iArrPagesCurrent
        ' Despite its name, this holds the pointer count, not the upper bound.
        Dim arrPagesPointerUbound As Integer = arrPagesPointer.Length
        If arrPagesPointerUbound = 0 Then Exit Function

        Dim i As Integer

        Select Case iArrPagesCurrent
            Case arrPagesPointerUbound - 1
                ' Deleting the last position returns the new last index. If that was the only
                ' page, the array becomes empty and -1 is returned.
                ReDim Preserve arrPagesPointer(arrPagesPointerUbound - 2)
                DeletePage = arrPagesPointer.Length - 1

            Case Else
                ' Moves each later pointer down one slot, and the ReDim then drops the duplicate
                ' left in the last slot.
                For i = iArrPagesCurrent To arrPagesPointerUbound - 2
                    arrPagesPointer(i) = arrPagesPointer(i + 1)
                Next
                ReDim Preserve arrPagesPointer(arrPagesPointerUbound - 2)

        End Select


    End Function

    ''' <summary>
    ''' Maps a display position to a page type by the number of first pages. With 2 first pages,
    ''' position 0 gives 0, position 1 gives vgSecondPage and later positions give vgDataPage. A
    ''' NumberOfFirstPages outside 0 to 2 matches no case, so the function returns 0.
    ''' </summary>
    Public Function getTypeOfCurrentPage(ByVal iArrPagesPointer As Integer) As Integer

        Select Case Page.NumberOfFirstPages

            Case 0
                getTypeOfCurrentPage = vgDataPage
            Case 1
                Select Case iArrPagesPointer
                    Case 0
                        getTypeOfCurrentPage = 0
                    Case Else
                        getTypeOfCurrentPage = vgDataPage
                End Select
            Case 2
                Select Case iArrPagesPointer
                    Case 0
                        getTypeOfCurrentPage = 0
                    Case 1
                        getTypeOfCurrentPage = vgSecondPage
                    Case Else
                        getTypeOfCurrentPage = vgDataPage
                End Select
        End Select

    End Function

    Public Function getFirstDataPage() As Integer
        ' Positions count from 0, so the first data page sits right after the leading pages,
        ' matching getTypeOfCurrentPage.
        getFirstDataPage = Page.NumberOfFirstPages
    End Function

    Public Sub ResetPageBackground()

        ' Removing the image lets the page BackColor show through.
        pbDraw(0).Image = Nothing
        pbDraw(0).BackColor = Page.Color

    End Sub

#End Region


#Region "Get settings-values from shape-properties to brush-properties"

    ''' <summary>
    ''' Copies the current shape settings into each brush-property group of frmBrushes.
    ''' ShapeProperties.Colors must have at least four entries, because exactly four are copied into
    ''' a freshly sized array.
    ''' </summary>
    Public Sub InitializeFrmBrushes()

        With frmBrushes
            .TypeOfBrush = ShapeProperties.TypeOfBrush

            .SolidBrushProperties.DashStyle = ShapeProperties.BorderDashStyle
            .SolidBrushProperties.BackColor = ShapeProperties.BackColor

            .HatchBrushProperties.ForeColor = ShapeProperties.ForeColor
            .HatchBrushProperties.BackColor = ShapeProperties.BackColor
            .HatchBrushProperties.ShowPattern = ShapeProperties.ShowPattern
            .HatchBrushProperties.PatternNumber = ShapeProperties.PatternNumber

            .LinearGradientBrushProperties.StartColor = ShapeProperties.StartColor
            .LinearGradientBrushProperties.EndColor = ShapeProperties.EndColor
            .LinearGradientBrushProperties.Direction = ShapeProperties.Direction
            .LinearGradientBrushProperties.Repeat = ShapeProperties.Repeat

            .PathGradientBrushProperties.Tile = ShapeProperties.Tile
            .PathGradientBrushProperties.CenterColor = ShapeProperties.CenterColor
            ReDim .PathGradientBrushProperties.Colors(3)
            .PathGradientBrushProperties.Colors(0) = ShapeProperties.Colors(0)
            .PathGradientBrushProperties.Colors(1) = ShapeProperties.Colors(1)
            .PathGradientBrushProperties.Colors(2) = ShapeProperties.Colors(2)
            .PathGradientBrushProperties.Colors(3) = ShapeProperties.Colors(3)

            .UserDefinedBrushProperties.bmpFileName = ShapeProperties.bmpFileName
        End With

    End Sub

#End Region


    ''' <summary>
    ''' Appends one entry per selected object and repoints the selection at the new entries, so
    ''' later edits act on the duplicates. Example: 5 objects with selection [1,3] become 7 objects,
    ''' entries 5 and 6 are taken from 1 and 3, and the selection becomes [5,6].
    ''' </summary>
    Public Sub DuplicateSelectedObjects()

        Dim a As Integer = ScreenObjects(pbDrawIndex).Objects.Length
        Dim b As Integer = SelectedObjects.Pointer.Length

        ReDim Preserve ScreenObjects(pbDrawIndex).Objects(a + b - 1)
        For i = 0 To b - 1
            ' The source index is read before the selection slot is overwritten with the new
            ' index.
            Dim k As Integer = SelectedObjects.Pointer(i)
            ScreenObjects(pbDrawIndex).Objects(a) = ScreenObjects(pbDrawIndex).Objects(k)
            SelectedObjects.Pointer(i) = a
            a = a + 1
        Next


    End Sub

#Region "Encode-/Decode MACAddress and compute ActivationCode"

    ''' <summary>
    ''' Input must be exactly 12 hex digits without separators; any other length, a non-hex
    ''' character or a null string yields "". Every character produces a two-digit group, so valid
    ''' input always gives 24 digits, the length DeCodeEncodeMacAddress requires.
    ''' </summary>
    Public Function EncodeMacAddress(ByVal MacAddress As String) As String

        Dim asc, i, b As Integer
        Dim c, s As String

        Dim objSB As New System.Text.StringBuilder()

        EncodeMacAddress = ""

        Try

            If MacAddress.Length <> 12 Then
                EncodeMacAddress = ""
                Exit Function
            End If

            With MacAddress

                objSB.Clear()

                'now encode
                s = ""
                For i = 1 To .Length

                    c = Mid$(MacAddress, i, 1)

                    ' converts hexcode (0/1/2/3...9/A/B/C...F) to decimal
                    asc = CInt("&H" + c) + 1

                    ' neue Version

                    b = i Mod 5
                    ' With asc from 1 to 16, positions 5 and 10 give asc + i, from 6 to 26, padded
                    ' to two digits. Other positions give asc * (i Mod 5) + i + 10, from 12 to 83.
                    ' Example: "A" at position 1 gives 11 * 1 + 1 + 10 = 22, and "0" at position 5
                    ' gives "06".
                    Select Case b

                        Case 0
                            s = asc + i
                            If s.Length < 2 Then s = "0" + s
                        Case Else
                            s = asc * b + i + 10
                    End Select

                    objSB.Append(s)

                Next

                EncodeMacAddress = (objSB.ToString)

            End With

        Catch ex As Exception

            EncodeMacAddress = ""

        End Try

    End Function

    ''' <summary>
    ''' Reverses EncodeMacAddress two digits at a time and returns uppercase hex, so lowercase input
    ''' to the encoder comes back uppercase. Only a length other than 24 returns ""; a non-numeric
    ''' pair makes CInt throw, because there is no Try here.
    ''' </summary>
    Public Function DeCodeEncodeMacAddress(ByVal EncodedMacAddress As String) As String

        Dim t, i, b As Integer
        Dim c, s As String
        Dim objSB As New System.Text.StringBuilder()

        DeCodeEncodeMacAddress = ""

        If EncodedMacAddress.Length <> 24 Then Exit Function

        With objSB
            .Clear()

            For i = 1 To EncodedMacAddress.Length Step 2

                ' i runs 1, 3, ..., 23, so (i + 1) / 2 is always a whole number and recovers the
                ' original position 1 to 12.
                b = (i + 1) / 2

                c = Mid$(EncodedMacAddress, i, 2)
                t = CInt(c)

                ' neue Version: -1 am Ende, damit bei "A" nicht 16 rauskommt, sondern 15
                Select Case b Mod 5

                    Case 0
                        t = CInt(c) - b - 1

                    Case Else
                        ' Undoes asc * b + i + 10 and then the +1. Example: "22" at position 1
                        ' gives (22 - 1 - 10) / 1 - 1 = 10, which ToString("X") writes as "A".
                        t = CInt((t - b - 10) / (b Mod 5)) - 1

                End Select

                s = t.ToString("X")

                ' add to string
                .Append(s)

            Next

            DeCodeEncodeMacAddress = (objSB.ToString)

        End With

    End Function

    ''' <summary>
    ''' Joins the decimal Asc code of each character with no separator, so "AB" becomes "6566".
    ''' Codes of 100 or more give three digits, so the result has no fixed width per character.
    ''' </summary>
    Public Function EncodeComputerName(ByVal ComputerName As String) As String

        Dim i, t As Integer
        Dim c As String
        Dim objSB As New System.Text.StringBuilder()

        objSB.Clear()
        For i = 1 To ComputerName.Length

            c = Mid$(ComputerName, i, 1)
            objSB.Append(Asc(c))

        Next

        EncodeComputerName = (objSB.ToString)

    End Function

    ''' <summary>
    ''' Identification must consist of digits only; any other character makes CInt throw. Each
    ''' output character is read from the 100-character table at the 1-based index 10 * (i Mod 10) +
    ''' digit. Example: digit 7 at position 3 reads index 37. The result has the same length as the
    ''' input.
    ''' </summary>
    Public Function GenerateActivationCode(ByVal Identification As String) As String

        Dim ActivationArr As String = "1029384756293847561012345678902345678901098761234554321098760912873465238945760102938475610987654321"
        Dim strAdd As Integer
        Dim pos As Integer
        Dim i, mul As Integer
        Dim c, s As String
        Dim objSB As New System.Text.StringBuilder()

        objSB.Clear()

        'now encode
        For i = 1 To Identification.Length

            c = Mid$(Identification, i, 1)

            ' neue Version: unterscheiden in 10er, einer,...

            mul = i Mod 10
            ' Positions 10, 20 and so on get block 0, and positions i and i + 10 use the same
            ' block. The highest index reached is 99.
            pos = 10 * mul

            strAdd = pos + CInt(c)
            ' Mid$ is 1-based and rejects a start of 0, so digit 0 at a block-0 position reads
            ' index 1, the same as digit 1.
            If strAdd = 0 Then strAdd = 1

            s = Mid$(ActivationArr, strAdd, 1)
            objSB.Append(s)

        Next

        GenerateActivationCode = (objSB.ToString)

    End Function

    ''' <summary>
    ''' Uses the same indexing as GenerateActivationCode with a different table, so the same
    ''' identification gives a different code.
    ''' </summary>
    Public Function GenerateDeActivationCode(ByVal Identification As String) As String

        Dim DeActivationArr As String = "2938475610102938475602938475611234567890234567890154321098760987612345091287346523894576010987654321"
        Dim strAdd As Integer
        Dim pos As Integer
        Dim i, mul As Integer
        Dim c, s As String
        Dim objSB As New System.Text.StringBuilder()

        objSB.Clear()

        'now encode
        For i = 1 To Identification.Length

            c = Mid$(Identification, i, 1)

            ' neue Version: unterscheiden in 10er, einer,...

            mul = i Mod 10
            pos = 10 * mul

            strAdd = pos + CInt(c)
            If strAdd = 0 Then strAdd = 1

            s = Mid$(DeActivationArr, strAdd, 1)
            objSB.Append(s)

        Next

        GenerateDeActivationCode = objSB.ToString

    End Function

#End Region

#Region "Get RotatedRectanglePoints or BoundRect from Points"


#Region "Get PointArray of rotated Rectangle"

    ''' <summary>
    ''' Returns the corners of BlackBox rotated by Angle degrees about its centre. Each corner lies
    ''' half a diagonal away from the centre, in direction Angle ± atn or that direction plus 180.
    ''' Points 0 and 1 are opposite corners, as are 2 and 3. Example: box (0,0,4,2) at angle 0 gives
    ''' (4,0), (0,2), (4,2) and (0,0).
    ''' </summary>
    Public Function getRotatedRectanglePoints(ByVal BlackBox As RectangleF, ByVal Angle As Single) As PointF()

        Dim Diagonal As Single
        Dim atn As Double
        Dim AngleInRadians As Double
        Dim SinList, CosList As Double
        Dim Rotationpoint As PointF
        Dim pntObj(3) As PointF

        ' half of the diagonal
        Diagonal = Sqrt(BlackBox.Width ^ 2 + BlackBox.Height ^ 2) / 2

        ' angle
        atn = Atan(BlackBox.Height / BlackBox.Width) / PI * 180

        ' upper left point
        '***************************************************************************************
        ' first point
        '***************************************************************************************
        AngleInRadians = ((Angle - atn) * PI) / 180
        ' Height / Width is Single division, so width 0 with positive height gives infinity and
        ' atn 90 degrees instead of an exception; with both 0, the result is NaN.
        SinList = Sin(AngleInRadians)
        CosList = Cos(AngleInRadians)

        Rotationpoint.X = BlackBox.X + (BlackBox.Width / 2)
        Rotationpoint.Y = BlackBox.Y + (BlackBox.Height / 2)

        pntObj(0).X = Rotationpoint.X + (Diagonal * CosList)
        pntObj(0).Y = Rotationpoint.Y + (Diagonal * SinList)

        pntObj(1).X = Rotationpoint.X - (Diagonal * CosList)
        pntObj(1).Y = Rotationpoint.Y - (Diagonal * SinList)

        ' upper right point
        '***************************************************************************************
        '   second point
        '***************************************************************************************
        AngleInRadians = ((Angle + atn) * PI) / 180
        SinList = Sin(AngleInRadians)
        CosList = Cos(AngleInRadians)

        Rotationpoint.X = BlackBox.X + (BlackBox.Width / 2)
        Rotationpoint.Y = BlackBox.Y + (BlackBox.Height / 2)

        pntObj(2).X = Rotationpoint.X + (Diagonal * CosList)
        pntObj(2).Y = Rotationpoint.Y + (Diagonal * SinList)

        pntObj(3).X = Rotationpoint.X - (Diagonal * CosList)
        pntObj(3).Y = Rotationpoint.Y - (Diagonal * SinList)

        getRotatedRectanglePoints = pntObj

    End Function

#End Region

#Region "Get BoundRect for angled Points"

    ''' <summary>
    ''' Reads only the first four points, as produced by getRotatedRectanglePoints, and returns
    ''' their axis-aligned bounds. Example: (4,0), (0,2), (4,2), (0,0) give (0,0,4,2).
    ''' </summary>
    Public Function getBoundRectFromArrPoints(ByVal pnt() As PointF) As RectangleF

        Dim l, t, w, h As Single
        Dim i As Int32

        l = 999999
        ' The right and bottom maxima start at 0, so those edges never come out below 0.
        w = 0
        t = 999999
        h = 0

        For i = 0 To 3
            If pnt(i).X < l Then l = pnt(i).X
            If pnt(i).X > w Then w = pnt(i).X
            If pnt(i).Y < t Then t = pnt(i).Y
            If pnt(i).Y > h Then h = pnt(i).Y
        Next

        getBoundRectFromArrPoints.X = l
        getBoundRectFromArrPoints.Y = t
        getBoundRectFromArrPoints.Width = w - l
        getBoundRectFromArrPoints.Height = h - t

    End Function

#End Region

#End Region

#Region "getMiddlePoint"

    ''' <summary>
    ''' Adds half the distance to the first point. Example: (0,0) and (4,2) give (2,1).
    ''' </summary>
    Public Function getMiddlePoint(ByVal FirstPoint As PointF, ByVal SecondPoint As PointF) As PointF
        Dim i As Single

        i = SecondPoint.X - FirstPoint.X
        Dim j As Single = SecondPoint.Y - FirstPoint.Y

        getMiddlePoint = New PointF(FirstPoint.X + i / 2, FirstPoint.Y + j / 2)

    End Function

#End Region

#Region "FormToClipboard"

    ''' <summary>
    ''' Captures whatever is on screen at the form's position, including any window lying over it.
    ''' frmVisualGlyph is taken at its exact size; other forms get a 5-pixel margin on every side,
    ''' 10 pixels added to each dimension.
    ''' </summary>
    Public Sub FormToClipboard(ByVal frm As Form)

        Dim OneBmpPage As Image

        Dim picGr As Graphics

        Select Case frm.Name


            Case "frmVisualGlyph"

                OneBmpPage = New Bitmap(frm.Width, frm.Height, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
                picGr = Graphics.FromImage(OneBmpPage)
                picGr.CopyFromScreen(frm.Location.X, frm.Location.Y, 0, 0, frm.Size, CopyPixelOperation.SourceCopy)

            Case Else

                OneBmpPage = New Bitmap(frm.Width + 10, frm.Height + 10, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
                picGr = Graphics.FromImage(OneBmpPage)
                picGr.CopyFromScreen(frm.Location.X - 5, frm.Location.Y - 5, 0, 0, New Size(frm.Width + 10, frm.Height + 10), CopyPixelOperation.SourceCopy)

        End Select

        picGr.Dispose()

        ' export the image to the clipboard
        Clipboard.SetImage(OneBmpPage)

    End Sub


#End Region

#Region "getPolygonPointsFromText1"

    ''' <summary>
    ''' Text1 holds "x,y" pairs separated by semicolons, such as "1,2;3,4", which gives (1,2) and
    ''' (3,4). The array is a reference type, so filling it after it is assigned as the return value
    ''' still fills the returned array. An empty segment, such as one after a trailing semicolon,
    ''' makes CSng throw.
    ''' </summary>
    Public Function getPolygonPointsFromText1(ByVal SelectedObjectPointer As Integer, ByVal Text1 As String) As PointF()

        ' Text1 enthält Polygonmitglieder in der V-Bersion, d.h. mit Semikolon getrennt
        ' PointsArray wird mit Polygonmitgliedern gefüllt

        Dim arrText1() As String
        Dim pointsSplitted() As String
        Dim i As Integer

        arrText1 = Text1.Split(";")
        Dim points As PointF() = New PointF(arrText1.Length - 1) {}
        getPolygonPointsFromText1 = points

        For i = 0 To arrText1.Length - 1

            pointsSplitted = arrText1(i).Split(",")
            points(i).X = CSng(pointsSplitted(0))
            points(i).Y = CSng(pointsSplitted(1))

        Next

    End Function

    ''' <summary>
    ''' Parses Text1 in the same "x,y;x,y" format as getPolygonPointsFromText1.
    ''' </summary>
    Public Function getCurvePointsFromText1(ByVal SelectedObjectPointer As Integer, ByVal Text1 As String) As PointF() 'From Text1

        ' Text1 enthält Polygonmitglieder in der V-Bersion, d.h. mit Semikolon getrennt
        ' PointsArray wird mit Polygonmitgliedern gefüllt

        Dim arrText1() As String
        Dim pointsSplitted() As String
        Dim i As Integer

        arrText1 = Text1.Split(";")
        Dim points As PointF() = New PointF(arrText1.Length - 1) {}
        getCurvePointsFromText1 = points
        For i = 0 To arrText1.Length - 1

            pointsSplitted = arrText1(i).Split(",")
            points(i).X = CSng(pointsSplitted(0))
            points(i).Y = CSng(pointsSplitted(1))

        Next

    End Function

#End Region

#Region "ShowPolygonDragPoints"

    ''' <summary>
    ''' Works on the first selected object only, so SelectedObjects.Pointer must not be empty. Its
    ''' black box is recomputed from the points in Text1 and its line width, and the drag frame is
    ''' moved to match.
    ''' </summary>
    Public Sub ShowPolygonDragPoints()

        Dim j As Integer = SelectedObjects.Pointer(0)
        Dim pnt() As PointF

        With ScreenObjects(pbDrawIndex).Objects(j)

            pnt = getPointsFromText1(.Text1)
            .BlackBox = getExactBoundsPolygon(pnt, .LineWidth)
            .BoundingRectangle = .BlackBox

            DragObjects(pbDrawIndex).Objects(1).Rectangle = .BlackBox

            Select Case .Type

                ' Type 1301 changes to 1302 and 1001 to 1002; other types keep their code.
                Case 1301
                    .Type = 1302
                Case 1001
                    .Type = 1002

            End Select

            ' Activate all anchor points
            DragObjects(pbDrawIndex).AnchorPointsPointer = 0
            ' Resetting the pointer and the state of drag object 6 is what switches the anchor
            ' points on.
            DragObjects(pbDrawIndex).Objects(6).State = 0

        End With

    End Sub

#End Region

    ''' <summary>
    ''' Returns the first style the family supports, checked in the order Regular, Italic, Bold,
    ''' Strikeout, Underline. A blank name, or a family supporting none of them, returns Regular.
    ''' The FontFamily constructor throws for a name that is not an installed family.
    ''' </summary>
    Public Function getFontStyleFromFontName(ByVal FontName As String) As FontStyle

        getFontStyleFromFontName = FontStyle.Regular
        Dim fntItalic As Boolean
        Dim fntBold As Boolean
        Dim fntStrikeout As Boolean
        Dim fntUnderline As Boolean

        If Trim(FontName) = "" Then Exit Function

        ' The Using block disposes the family on each Exit Function path inside it.
        Using myFontFamily As New FontFamily(FontName)

        If myFontFamily.IsStyleAvailable(FontStyle.Regular) Then getFontStyleFromFontName = FontStyle.Regular : Exit Function

        If myFontFamily.IsStyleAvailable(FontStyle.Italic) Then getFontStyleFromFontName = FontStyle.Italic : Exit Function
        If myFontFamily.IsStyleAvailable(FontStyle.Bold) Then getFontStyleFromFontName = FontStyle.Bold : Exit Function
        If myFontFamily.IsStyleAvailable(FontStyle.Strikeout) Then getFontStyleFromFontName = FontStyle.Strikeout : Exit Function
        If myFontFamily.IsStyleAvailable(FontStyle.Underline) Then getFontStyleFromFontName = FontStyle.Underline : Exit Function
        End Using

    End Function

    Public Sub Beep()

        ' Plays a 750 Hz tone for 50 milliseconds.
        Console.Beep(750, 50)

    End Sub


End Module
