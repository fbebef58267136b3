Imports System.IO
Imports System.Drawing.Drawing2D

' Drawing the page objects: brushes, shapes, signs, arrow lines, vector and bitmap
' glyphs, through the program's own routines.
Public Class DrawTests

    ''' <summary>An empty first page of the started program (Load reads the font names the drawing takes).</summary>
    Private Shared Function NewPage() As Integer
        ' MainForm brings up the window. The draw index and the object list of screen 0 are then
        ' reset, so each test starts on page 0 with no objects, whatever an earlier test left
        ' there. The returned 0 is that page index.
        MainForm()
        modVisualGlyph.pbDrawIndex = 0
        ScreenObjects(0).Objects = Nothing
        Return 0
    End Function

    ''' <summary>
    ''' Each test gets its own subfolder of the temp path. CreateDirectory leaves an existing folder
    ''' as it is, so files from an earlier run stay, and the tests overwrite the ones they need.
    ''' </summary>
    Private Shared Function TempFolder(Name As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "vgDrawTests", Name)
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    <Fact>
    Public Sub BrushStringGivesTheBrushItNames()
        ' The first field of each brush string picks the brush kind, as the casts below show: 0 is
        ' solid, -1 is a solid brush with alpha 0, 1 is hatch, 2 is a linear gradient and 3 is a
        ' path gradient. A wrong kind makes CType throw.
        Dim r As New RectangleF(0, 0, 100, 50)
        Assert.Equal(Color.Red.ToArgb, CType(getBrush("0," & Color.Red.ToArgb, r), SolidBrush).Color.ToArgb)
        Assert.Equal(0, CType(getBrush("-1,", r), SolidBrush).Color.A)
        ' With True in the second field, the third field (5) becomes the hatch style and the last
        ' colour becomes the hatch background.
        Dim Hatch As HatchBrush = CType(getBrush("1,True,5," & Color.Black.ToArgb & "," & Color.Yellow.ToArgb, r), HatchBrush)
        Assert.Equal(CType(5, HatchStyle), Hatch.HatchStyle)
        Assert.Equal(Color.Yellow.ToArgb, Hatch.BackgroundColor.ToArgb)
        ' Without the pattern only the back colour is left.
        Assert.Equal(Color.Yellow.ToArgb, CType(getBrush("1,False,5," & Color.Black.ToArgb & "," & Color.Yellow.ToArgb, r), SolidBrush).Color.ToArgb)
        ' The last colour in the string becomes the second gradient colour. The brush's rectangle
        ' is asserted 50 wide, half of the 100 of r.
        Dim Linear As LinearGradientBrush = CType(getBrush("2,0,2," & Color.White.ToArgb & "," & Color.Blue.ToArgb, r), LinearGradientBrush)
        Assert.Equal(Color.Blue.ToArgb, Linear.LinearColors(1).ToArgb)
        Assert.Equal(50, Linear.Rectangle.Width)
        ' Green, in the third field, is read back as the centre colour of the path brush.
        Dim PathBrush As PathGradientBrush = CType(getBrush("3,1," & Color.Green.ToArgb & ",-1,-1,-1,-1", r), PathGradientBrush)
        Assert.Equal(Color.Green.ToArgb, PathBrush.CenterColor.ToArgb)
    End Sub

    <Fact>
    Public Sub VectorGlyphStringReadsBackToItsContours()
        ' There are two contours, one line then one Bezier, and two lines. All their points lie in
        ' the box (10,20)-(40,40) that is passed to ContoursToString.
        Dim Written(1) As modDrawVectorGlyph.structContour
        Written(0).LineBezier = {New modDrawVectorGlyph.structLineBezier With {.Type = "L", .P1 = New PointF(10, 20)},
                                 New modDrawVectorGlyph.structLineBezier With {.Type = "B", .P1 = New PointF(30, 20), .P2 = New PointF(35, 25), .P3 = New PointF(40, 40)}}
        Written(1).LineBezier = {New modDrawVectorGlyph.structLineBezier With {.Type = "L", .P1 = New PointF(12.5, 22)},
                                 New modDrawVectorGlyph.structLineBezier With {.Type = "L", .P1 = New PointF(20, 30)}}
        Dim sb As New System.Text.StringBuilder
        ContoursToString(sb, Written, New RectangleF(10, 20, 30, 20))
        ' The contour text is read after a header and a ¬ sign, the same layout as the .vgGlyph
        ' files written below. A point written at (12.5,22) reads back as (2.5,2).
        Dim Read() As modDrawVectorGlyph.structContour = getContoursFromVectorGlyphString("bg;0,0,0,0;0,0;False;1¬" & sb.ToString)
        Assert.Equal(2, Read.Length)
        For c As Integer = 0 To 1
            Assert.Equal(Written(c).LineBezier.Length, Read(c).LineBezier.Length)
            For s As Integer = 0 To Written(c).LineBezier.Length - 1
                With Written(c).LineBezier(s)
                    Assert.Equal(.Type, Read(c).LineBezier(s).Type)
                    ' The points come back relative to the box corner, as they were written.
                    Assert.Equal(New PointF(.P1.X - 10, .P1.Y - 20), Read(c).LineBezier(s).P1)
                    ' Only P1 and, for Bezier entries, P3 are compared; the P3 written as (40,40)
                    ' comes back as (30,20).
                    If .Type = "B" Then Assert.Equal(New PointF(.P3.X - 10, .P3.Y - 20), Read(c).LineBezier(s).P3)
                End With
            Next
        Next
    End Sub

    <Fact>
    Public Sub SpaceMarkerIsNeverMirrored()
        NewPage()
        ' A sign table with one entry, code Sp1 at font position 57345 in Arial, so the created
        ' object can be traced back to it.
        With Signs
            .FontPosition = {57345} : .iFontNames = {1} : .FontNames = {"Arial"}
            .GGSignOrValue = {"Sp1"} : .LocationXY = {New PointF(140, 50)} : .BlackBox = {New RectangleF(1, 1, 10, 10)}
        End With
        ' Mirroring is switched on globally, so the False asserted below shows that the created
        ' object does not take it for this sign.
        Glyph.Mirror = True
        SelectedObjects.newObjectType = 1
        ' On the emptied page, addEmptyObject returns 0, the index of the new slot. The glyph
        ' created in it must carry the sign's font position.
        Assert.Equal(0, addEmptyObject())
        CreateGlyphObject(0)
        Assert.Equal(57345, ScreenObjects(0).Objects(0).Glyph)
        Assert.False(ScreenObjects(0).Objects(0).Mirror)
    End Sub

    <Fact>
    Public Sub ShapePaintsWithItsBorderAndFilling()
        NewPage()
        ' A solid red filling (brush type 0) and a 4-wide solid blue border are set in
        ' ShapeProperties, which CreateScreenObject reads.
        ShapeProperties.TypeOfBrush = 0 : ShapeProperties.BackColor = Color.Red
        ShapeProperties.BorderColor = Color.Blue : ShapeProperties.BorderWidth = 4 : ShapeProperties.BorderDashStyle = 0
        addEmptyObject()
        CreateScreenObject(305, ShapeProperties, 10, 10)
        ' The frame is set after creation so the pixels checked below are known: (40,30) lies
        ' inside, (10,30) lies on the left edge under the border, and (90,90) lies outside.
        ScreenObjects(0).Objects(0).BlackBox = New RectangleF(10, 10, 60, 40)
        Using bmp As New Bitmap(100, 100), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            DrawOneObject(g, ScreenObjects(0).Objects(0), "Screen")
            Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(40, 30).ToArgb)
            Assert.Equal(Color.Blue.ToArgb, bmp.GetPixel(10, 30).ToArgb)
            Assert.Equal(Color.White.ToArgb, bmp.GetPixel(90, 90).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub GuideShapesShowOnScreenButAreNotPrinted()
        NewPage()
        Page.UserGuidesColor = Color.Green
        addEmptyObject()
        CreateScreenObject(902, ShapeProperties, 10, 10)
        ScreenObjects(0).Objects(0).BlackBox = New RectangleF(10, 10, 60, 40)
        ScreenObjects(0).Objects(0).LineWidth = 3
        ' Pixel units stand for the screen and millimetres for the printed page. Ink is expected
        ' in the first pass only.
        For Each Unit As GraphicsUnit In {GraphicsUnit.Pixel, GraphicsUnit.Millimeter}
            Using bmp As New Bitmap(100, 100), g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White) : g.PageUnit = Unit
                ' A black pen and a red brush are handed in. Yet where the guide shows, its inside
                ' at (40,30) stays white, so it is drawn without a filling.
                DrawShapeObject(g, ScreenObjects(0).Objects(0), New Pen(Color.Black, 3), Brushes.Red)
                Dim Found As Boolean = False
                For x As Integer = 0 To 99
                    For y As Integer = 0 To 99
                        If bmp.GetPixel(x, y).ToArgb <> Color.White.ToArgb Then Found = True
                    Next
                Next
                Assert.Equal(Unit = GraphicsUnit.Pixel, Found)
                If Found Then Assert.Equal(Color.White.ToArgb, bmp.GetPixel(40, 30).ToArgb)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ArrowLineFrameTakesInItsHeads()
        ' With heads at both ends ("LR") and 8 and 6, the frame points lie 8 back from each end
        ' (100 - 8 = 92 and 0 + 8 = 8) and 6 to either side of the line.
        Dim Points() As Point = getLinePoints("0,0;100,0", "LR,8,6")
        Assert.Contains(New Point(92, 6), Points)
        Assert.Contains(New Point(92, -6), Points)
        Assert.Contains(New Point(8, 6), Points)
        ' Without heads, only the two end points are returned.
        Assert.Equal(2, getLinePoints("0,0;100,0", "None,8,6").Length)
    End Sub

    <Fact>
    Public Sub VectorGlyphIsFoundInItsFolder()
        ' Pointing the glyph folder at a fresh folder and clearing VectorGlyph makes the file
        ' written below the only vector glyph known.
        UserFilePathes.PathVectorGlyphs = TempFolder("vgVectorGlyphs")
        VectorGlyph = Nothing
        ' The four numbers after ¬ become the bounding rectangle (0,0,40,30), and three straight L
        ' entries follow.
        File.WriteAllText(Path.Combine(UserFilePathes.PathVectorGlyphs, "VG1.vgGlyph"), "bg.png;0,0,0,0;0,0;False;1¬0,0,40,30¦L,0,0;L,40,0;L,40,30")
        Dim i As Integer = getVectorGlyphPointer("VG1.vgGlyph")
        Assert.Equal(0, i)
        Assert.Equal(New RectangleF(0, 0, 40, 30), VectorGlyph(i).BoundingRectangle)
        ' A second lookup by the same name gives index 0 again, not a new entry.
        Assert.Equal(i, getVectorGlyphPointer("VG1.vgGlyph"))
        ' An unknown name and an empty name both give -1.
        Assert.Equal(-1, getVectorGlyphPointer("Missing.vgGlyph"))
        Assert.Equal(-1, getVectorGlyphPointer(""))
    End Sub

    <Fact>
    Public Sub MirroredStraightContourDrawsAsItsMirrorImage()
        NewPage()
        UserFilePathes.PathVectorGlyphs = TempFolder("vgMirrored")
        VectorGlyph = Nothing
        ' A square of straight lines in the left part of a 100 x 50 glyph.
        File.WriteAllText(Path.Combine(UserFilePathes.PathVectorGlyphs, "Left.vgGlyph"), "bg.png;0,0,0,0;0,0;False;1¬0,0,100,50¦L,10,10;L,30,10;L,30,40;L,10,40")
        ' Text1 repeats the glyph's 100 x 50 size and Text2 names the file. With Mirror set, the
        ' square at x 10..30 should reappear at x 70..90.
        Dim o As structObjects = NewObject(603, 0, 0, 100, 50)
        o.Text1 = "100,50" : o.Text2 = "Left.vgGlyph" : o.Text3 = "255,0,0,0" : o.FontStyle = "True" : o.Mirror = True
        Using bmp As New Bitmap(100, 50), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            DrawOneObject(g, o, "Screen")
            ' (80,25) lies inside the mirrored square, and (20,25) lies where the unmirrored
            ' square would be.
            Assert.Equal(Color.Black.ToArgb, bmp.GetPixel(80, 25).ToArgb)
            Assert.Equal(Color.White.ToArgb, bmp.GetPixel(20, 25).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub BitmapGlyphFollowsItsEditedBitmap()
        UserFilePathes.PathBitmaps = TempFolder("vgBitmaps")
        Using bmp As New Bitmap(40, 20)
            bmp.Save(Path.Combine(UserFilePathes.PathBitmaps, "B1.png"), Imaging.ImageFormat.Png)
        End Using
        ' The name is looked up in PathBitmaps. The size of the bitmap read, 40 x 20, becomes
        ' BitmapGlyph.BoundingRectangle.
        Assert.True(ReadBitmapFromFile("B1.png"))
        Assert.Equal(New RectangleF(0, 0, 40, 20), BitmapGlyph.BoundingRectangle)
        Assert.False(ReadBitmapFromFile("Missing.png"))
        ' The object keeps its bitmap's old size, 20,20, in Text1, while its box is 60 x 30.
        Dim o As structObjects = NewObject(602, 5, 5, 60, 30) : o.Text1 = "20,20"
        ' hasBitmapSizeChanged compares the size text with the new size: "40,20" counts as
        ' unchanged, and "20,20" counts as changed.
        Assert.False(hasBitmapSizeChanged("40,20", New SizeF(40, 20)))
        Assert.True(hasBitmapSizeChanged(o.Text1, New SizeF(40, 20)))
        ' Each side of the box scales by the new bitmap size over the old: width 60 x 40 / 20 =
        ' 120, height 30 x 20 / 20 = 30. The corner (5,5) stays, and Text1 takes the new size.
        setBitmapGlyphSize(o, New SizeF(40, 20))
        Assert.Equal(New RectangleF(5, 5, 120, 30), o.BoundingRectangle)
        Assert.Equal("40,20", o.Text1)
    End Sub

    ''' <summary>
    ''' getOuterContours returns the indices of a glyph's outer contours as comma-separated text, so
    ''' a single digit means one outer contour.
    ''' </summary>
    <Fact>
    Public Sub FilledDesignListsOnlyOuterContours()
        ' "O" has an outer contour and a hole inside it.
        Assert.Matches("^\d$", getOuterContours("DejaVu Sans", AscW("O")))
        ' "i" has two contours side by side, the dot and the stem: both are outer.
        Assert.Equal("0,1", getOuterContours("DejaVu Sans", AscW("i")))
    End Sub

    <Fact>
    Public Sub PolygonAtTheTopLeftCornerGetsItsOwnFrame()
        NewPage()
        ' The square spans 58 x 38 from (2,2) with a line width of 8. The ranges accept anything
        ' from the bare span up to room for the line on each side, so a frame must still be found
        ' this close to the page corner.
        Dim Frame As RectangleF = getExactBoundsPolygon({New PointF(2, 2), New PointF(60, 2), New PointF(60, 40), New PointF(2, 40)}, 8)
        Assert.InRange(Frame.Width, 58, 75)
        Assert.InRange(Frame.Height, 38, 55)
    End Sub

    <Fact>
    Public Sub BezierFrameEndsAtAnEntryOfOnePoint()
        NewPage()
        ' One Bezier entry of eight numbers runs from (10,10) to (40,10), followed by an entry
        ' holding the single point 40,10. The frame must still be measured, with its width near
        ' the curve's span of 30.
        Dim Frame As RectangleF = getExactBoundsBeziers("10,10,20,0,30,0,40,10;40,10", New Rectangle(10, 10, 30, 1), New RectangleF(10, 0, 30, 10), 1)
        Assert.InRange(Frame.Width, 25, 40)
    End Sub

    <Fact>
    Public Sub BezierSegmentsKeepEightNumbersUnderADecimalComma()
        ' MainForm gives the form instance that the private methods are invoked on.
        Dim f As frmVisualGlyph = MainForm()
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' de-DE writes decimals with a comma, the same sign that separates the numbers in these
        ' strings.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            For Each Name As String In {"getBezierPoints", "calculateTwoBezierDragpoints"}
                ' Both methods are private instance members, so they are reached by reflection.
                Dim m As Reflection.MethodInfo = GetType(frmVisualGlyph).GetMethod(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Dim Args() As Object = If(Name = "getBezierPoints", New Object() {"0,0", 10.0F, 5.0F}, New Object() {"0,0,0,0,0,0,10,5"})
                ' Both must give the control points of a straight segment from (0,0) to (10,5) at
                ' its thirds, 10/3 = 3.333333 and 5/3 = 1.666667. The decimals are written with
                ' points, so the text still splits into eight numbers.
                Assert.Equal("0,0,3.333333,1.666667,6.666667,3.333333,10,5", CStr(m.Invoke(f, Args)))
            Next
        Finally
            ' The culture is restored in Finally, so a failed assertion does not leave later tests
            ' running in de-DE.
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

    <Fact>
    Public Sub A_turned_text_that_is_mirrored_is_drawn_mirrored()
        NewPage()
        ' Text1 holds the text and Text2 the font name, at size 16, in a 160 x 40 box at (20,20)
        ' on a 200 x 80 bitmap.
        Dim o As structObjects = NewObject(100, 20, 20, 160, 40)
        o.Text1 = "Maat" : o.Text2 = "Arial" : o.Text3 = "False" : o.FontSize = 16
        ' The mean x of the ink: the text stands at the left of its box.
        Dim InkX = Function(Angle As Short, Mirror As Boolean) As Double
                       o.Angle = Angle : o.Mirror = Mirror
                       Dim Xs As New List(Of Integer)
                       Using bmp As New Bitmap(200, 80), g As Graphics = Graphics.FromImage(bmp)
                           g.Clear(Color.White)
                           DrawOneObject(g, o, "Screen")
                           For x As Integer = 0 To 199
                               For y As Integer = 0 To 79
                                   ' Every pixel with red below 128 counts as ink and adds its x
                                   ' once, so the average weights each column by how much ink it
                                   ' holds. If there is no ink, Average throws and the test fails.
                                   If bmp.GetPixel(x, y).R < 128 Then Xs.Add(x)
                               Next
                           Next
                       End Using
                       Return Xs.Average()
                   End Function
        ' Turned by 180 and mirrored, the text is upside down and still at the left.
        Assert.InRange(InkX(180, True), InkX(0, False) - 3, InkX(0, False) + 3)
    End Sub

    <Fact>
    Public Sub A_sign_without_ink_measures_as_an_empty_box_and_draws_as_filled_contours_without_failing()
        NewPage()
        ' Glyph 32 of vgPlus01 at size 12 has no ink, so it measures as RectangleF.Empty.
        Assert.Equal(RectangleF.Empty, getGlyphMetric("vgPlus01", 12, 32, 0, False))
        Dim o As structObjects = NewObject(4, 10, 10, 20, 20)
        o.Glyph = 32 : o.FontSize = 20
        Using bmp As New Bitmap(50, 50), g As Graphics = Graphics.FromImage(bmp)
            ' There is no assertion after the draw: the test passes if DrawOneObject returns
            ' without an exception.
            DrawOneObject(g, o, "Screen")
        End Using
    End Sub

End Class
