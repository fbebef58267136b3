
' The vector glyph editor (frmDrawVectorGlyph) and its two dialogs, through their own handlers.
Public Class VectorEditorTests

    ''' <summary>
    ''' Builds a left-button, one-click MouseEventArgs at (x, y) and passes it to the handler of
    ''' that name through Invoke, so a test drives mouse handlers without a real pointer.
    ''' </summary>
    Private Shared Sub MouseAt(ByVal target As Object, ByVal name As String, ByVal x As Integer, ByVal y As Integer)
        Invoke(target, name, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    ''' <summary>
    ''' EditMode and SelectedFileName are set before Show because Show runs Load, and Load should
    ''' see them.
    ''' </summary>
    Private Shared Function NewEditor(ByVal mode As String, Optional ByVal fileName As String = "") As frmDrawVectorGlyph
        Dim f As New frmDrawVectorGlyph
        f.EditMode = mode
        f.SelectedFileName = fileName
        f.Show() ' runs Load
        Return f
    End Function

    ''' <summary>
    ''' Drawing tools fill the shared Contours array, so the asserts read Contours rather than the
    ''' form.
    ''' </summary>
    <Fact>
    Public Sub RectangleCircleAndClickedContourAreMadeAndUndone()
        Dim f As frmDrawVectorGlyph = NewEditor("New")
        Invoke(f, "btnShapesRectangle_Click")
        MouseAt(f, "pbDraw_MouseDown", 100, 100) : MouseAt(f, "pbDraw_MouseUp", 200, 150)
        Invoke(f, "btnShapesCircle_Click")
        MouseAt(f, "pbDraw_MouseDown", 300, 300) : MouseAt(f, "pbDraw_MouseUp", 340, 330)
        ' Contour 0 is the rectangle dragged from (100,100) to (200,150); its third segment starts
        ' at the corner opposite the press point.
        Assert.Equal(New PointF(200, 150), Contours(0).LineBezier(2).P1)
        Assert.Equal("B", Contours(1).LineBezier(0).Type)
        ' The circle's first segment is a curve starting at the middle of the top edge: x = 300 +
        ' 40 / 2 = 320, y = 300.
        Assert.Equal(New PointF(320, 300), Contours(1).LineBezier(0).P1) ' top of a 40 x 40 circle

        ' A contour by clicks: a click on the first point closes it.
        Invoke(f, "btnContourLineBezier_Click")
        ' The last click at (11,11) lands next to the first point (10,10), so it closes the
        ' contour instead of adding a fourth point, leaving three segments.
        For Each p As Point In {New Point(10, 10), New Point(90, 10), New Point(90, 90), New Point(11, 11)}
            MouseAt(f, "pbDraw_MouseDown", p.X, p.Y) : MouseAt(f, "pbDraw_MouseUp", p.X, p.Y)
        Next
        Assert.Equal(3, Contours.Length)
        Assert.Equal(3, Contours(2).LineBezier.Length)

        ' Undo takes away the whole clicked contour in one step, and Redo brings it back.
        Invoke(f, "btnUndo_Click")
        Assert.Equal(2, Contours.Length)
        Invoke(f, "btnRedo_Click")
        Assert.Equal(3, Contours.Length)
        f.Close()
    End Sub

    ''' <summary>
    ''' The form is only created, not shown, because CreateSvgString is reached through Invoke and
    ''' reads the shared Contours.
    ''' </summary>
    <Fact>
    Public Sub SvgExportThenImportGivesTheSameContours()
        Dim f As New frmDrawVectorGlyph
        ' Clearing Contours first makes the rectangle contour 0 and the circle contour 1.
        Contours = Nothing
        CalculateRectangle(New RectangleF(10, 20, 30, 40))
        CalculateCircle(New RectangleF(50, 20, 40, 40))
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, CStr(Invoke(f, "CreateSvgString")))

        ' The SVG file goes through importSVG to a vector glyph string, which is then parsed back
        ' into contours.
        Dim back() As structContour = getContoursFromVectorGlyphString(importSVG(file))
        Assert.Equal(2, back.Length)
        Assert.Equal(4, back(0).LineBezier.Length)
        Assert.Equal(4, back(1).LineBezier.Length)
        ' Both keep their places relative to each other, and the circle stays a curve.
        Dim dx As Single = back(0).LineBezier(0).P1.X - 10, dy As Single = back(0).LineBezier(0).P1.Y - 20
        Assert.Equal("B", back(1).LineBezier(1).Type)
        Assert.Equal(Contours(1).LineBezier(1).P2.X + dx, back(1).LineBezier(1).P2.X, 3)
        Assert.Equal(Contours(1).LineBezier(1).P3.Y + dy, back(1).LineBezier(1).P3.Y, 3)
        ' A browser draws only an svg element of the SVG namespace.
        Assert.Equal("{http://www.w3.org/2000/svg}svg", Xml.Linq.XElement.Load(file).Name.ToString())
        IO.File.Delete(file)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ApplyWritesTheVgGlyphWhichTheEditorReadsBackAndTheMainWindowPlaces()
        ' The editor needs a saved document's folders (behind the activation check): set them here.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "vgTest" & Guid.NewGuid.ToString("N"))
        UserFilePathes.PathVectorGlyphs = dir
        Dim f As frmDrawVectorGlyph = NewEditor("New")
        ' The rectangle goes straight into Contours while the editor is open, as if drawn there.
        CalculateRectangle(New RectangleF(100, 100, 50, 60))
        ' "Edit" writes to SelectedFileName without asking for a name.
        f.EditMode = "Edit" : f.SelectedFileName = "Test.vgGlyph"
        Invoke(f, "btnApply_Click")
        Assert.False(f.Cancel)
        ' Either way of joining the folder and file name is accepted.
        Assert.True(IO.File.Exists(dir & "\Test.vgGlyph") Or IO.File.Exists(IO.Path.Combine(dir, "Test.vgGlyph")))
        Dim glyph As Integer = getVectorGlyphPointer("Test.vgGlyph")
        ' The drawn rectangle is 50 wide; the range leaves a small margin around that.
        Assert.InRange(VectorGlyph(glyph).BoundingRectangle.Width, 49, 52)
        f.Dispose()

        ' Opening in Edit mode with the file name loads the saved contour back into Contours.
        Dim f2 As frmDrawVectorGlyph = NewEditor("Edit", "Test.vgGlyph")
        Assert.Equal(1, Contours.Length)
        Assert.InRange(Contours(0).LineBezier(0).P1.X, 99, 101)
        f2.Dispose()

        ' The main window places it as a type-603 object with a drag on the page.
        Dim m As frmVisualGlyph = MainForm()
        ' The page's objects and selection are reset, with -1 meaning nothing selected, so the new
        ' object is the last one in the list.
        pbDrawIndex = FIRST
        ScreenObjects(FIRST).Objects = Nothing
        ReDim SelectedObjects.Pointer(0) : SelectedObjects.Pointer(0) = -1
        m.txtVectorGlyphFileName.Text = "Test.vgGlyph"
        Invoke(m, "btnVectorGlyphDrawGlyph_Click")
        ' The drag covers 60 x 72 pixels, yet Text1 is expected to hold the glyph's own bounding
        ' width and height.
        MouseAt(m, "pbDraw0_MouseDown", 100, 100)
        MouseAt(m, "pbDraw0_MouseMove", 160, 172)
        MouseAt(m, "pbDraw0_MouseUp", 160, 172)
        Dim o As structObjects = ScreenObjects(FIRST).Objects(ScreenObjects(FIRST).Objects.Length - 1)
        Assert.Equal(603, o.Type)
        Assert.Equal("Test.vgGlyph", o.Text2)
        Assert.Equal(VectorGlyph(glyph).BoundingRectangle.Width & "," & VectorGlyph(glyph).BoundingRectangle.Height, o.Text1)
    End Sub

    <Fact>
    Public Sub StyleDialogChangesMirrorColourWidthAndFill()
        Dim d As New frmEditVectorGlyph
        d.LineWidth = 2 : d.GlyphColor = "255,0,0,0"
        ' The vector glyph string holds one square contour of four line segments with corners from
        ' (1,1) to (11,11).
        d.VectorGlyphString = ";0,0,0,0;0,0;False;128¬0,0,10,10¦L,1,1;L,11,1;L,11,11;L,1,11"
        d.Show()
        Invoke(d, "btnMirrorVectorGlyphTrue_Click")
        Invoke(d, "btnVectorGlyphColorRed_Click")
        Invoke(d, "btnVectorGlyphFillOutline_Click")
        ' The trackbar is set directly; btnApply_Click reads it into LineWidth.
        d.tbVectorGlyphLineWidth.Value = 5
        Invoke(d, "btnApply_Click")
        Assert.False(d.Cancel)
        Assert.True(d.Mirror)
        Assert.Equal("255,255,0,0", d.GlyphColor)
        Assert.Equal(5.0F, d.LineWidth)
        Assert.True(d.FillOutLine)
        d.Dispose()
    End Sub

    ''' <summary>The filled-contours dialog shown for one DejaVu Sans letter placed as object 0.</summary>
    Private Shared Function ShownContoursDialog(Letter As String) As frmEditFontContours
        arrFontNames(0).FontName = "DejaVu Sans"
        ReDim ScreenObjects(pbDrawIndex).Objects(0)
        ScreenObjects(pbDrawIndex).Objects(0).Glyph = AscW(Letter)
        ScreenObjects(pbDrawIndex).Objects(0).iFontName = 0
        Dim d As New frmEditFontContours
        d.iCurrentObject = 0 : d.OuterContours = ""
        d.Show()
        Return d
    End Function

    ''' <summary>
    ''' In "O", contour 1 is one of the two rings; each click on its first point toggles that
    ''' contour's index in OuterContours, from "1" back to "".
    ''' </summary>
    <Fact>
    Public Sub FilledContoursDialogTogglesAContour()
        Dim d As frmEditFontContours = ShownContoursDialog("O")
        Dim p As PointF = Contours(1).LineBezier(0).P1
        MouseAt(d, "pbDraw_MouseDown", CInt(p.X), CInt(p.Y))
        Invoke(d, "btnApply_Click")
        Assert.Equal("1", d.OuterContours)
        MouseAt(d, "pbDraw_MouseDown", CInt(p.X), CInt(p.Y))
        Invoke(d, "btnApply_Click")
        Assert.Equal("", d.OuterContours)
        d.Dispose()
    End Sub

    ''' <summary>
    ''' DeleteSelectedDragPoint is private, so reflection calls it with point index 2, which is
    ''' (100,100), the end of the curve at index 1.
    ''' </summary>
    <Fact>
    Public Sub DeletingAPointAfterACurveRefitsThatCurveThoughTheLastSegmentIsALine()
        Dim f As New frmDrawVectorGlyph
        ReDim Contours(0) : ReDim Contours(0).LineBezier(4)
        Dim pts() As PointF = {New PointF(0, 0), New PointF(100, 0), New PointF(100, 100), New PointF(40, 150), New PointF(0, 100)}
        For i As Integer = 0 To 4
            Contours(0).LineBezier(i).Type = "L" : Contours(0).LineBezier(i).P1 = pts(i)
        Next
        Contours(0).LineBezier(1).Type = "B"
        Contours(0).LineBezier(1).P2 = New PointF(150, 30) : Contours(0).LineBezier(1).P3 = New PointF(150, 70)
        Selected.ContourIndex = 0
        f.GetType().GetMethod("DeleteSelectedDragPoint", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {2})
        ' The curve now ends at (40,150), so its control points lie on the way there.
        Assert.Equal(4, Contours(0).LineBezier.Length)
        ' The refitted curve runs from (100,0) to (40,150), and P3 sits two thirds of the way: 100
        ' − 60·2/3 = 60, 150·2/3 = 100.
        Assert.Equal(New PointF(60, 100), Contours(0).LineBezier(1).P3)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The click point comes from the mirrored outline, so the hit test must use mirrored contours
    ''' while Mirror is set; Mirror is cleared again before Apply.
    ''' </summary>
    <Fact>
    Public Sub FilledContoursDialogHitsTheMirroredContour()
        Dim d As frmEditFontContours = ShownContoursDialog("P")
        ContourProperties.Mirror = True
        Dim p As PointF = MirrorContours(Contours, ContourProperties.OriginalBoundingRect)(1).LineBezier(0).P1
        MouseAt(d, "pbDraw_MouseDown", CInt(p.X), CInt(p.Y))
        ContourProperties.Mirror = False
        Invoke(d, "btnApply_Click")
        Assert.Equal("1", d.OuterContours)
        d.Dispose()
    End Sub

    <Fact>
    Public Sub SvgPathDataKeepsItsLastNumberAndASplitPointLiesOnTheSegment()
        ' The path's final coordinate pair, 20,30, must still be at the end of the result.
        Assert.EndsWith(",20,30", getSVGdElements("<path d=""M 10,10 L 20,30""/>"))
        ' The split point lies 2 units along the 5-unit segment from (0,0) to (3,4): 3·2/5 = 1.2
        ' and 4·2/5 = 1.6.
        Dim Split As PointF = SplitLine(New PointF(0, 0), New PointF(3, 4), 2)
        Assert.Equal(1.2F, Split.X, 3) : Assert.Equal(1.6F, Split.Y, 3)
    End Sub

End Class
