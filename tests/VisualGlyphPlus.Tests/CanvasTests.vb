
' The page canvas: the tools' buttons, then presses,
' moves and releases on pbDraw0 through the form's own handlers.
Public Class CanvasTests


    ''' <summary>
    ''' Returns the shared main form reset to an empty first page, with no tool and nothing
    ''' selected. The page, the selection and the drag objects are module-level state, not part of
    ''' the form, so each test starts by clearing them here.
    ''' </summary>
    Private Shared Function MainForm() As frmVisualGlyph
        Dim f As frmVisualGlyph = TestProgram.MainForm()
        ' an empty first page, no tool, nothing selected
        f.pbDraw0.Focus()
        pbDrawIndex = FIRST
        ScreenObjects(FIRST).Objects = Nothing
        ScreenObjects(FIRST).iCurrentObject = -1
        SelectedObjects.newObjectType = -1
        SelectedObjects.RotatePointer = -1
        ' The selection is reset to one element holding -1, the empty selection.
        ReDim SelectedObjects.Pointer(0)
        SelectedObjects.Pointer(0) = -1
        f.DeactivateAllDragObjects()
        Return f
    End Function

    ''' <summary>Press, move and release on pbDraw0 at page points (drawing units).</summary>
    Friend Shared Sub Mouse(f As Form, x1 As Single, y1 As Single, x2 As Single, y2 As Single, Optional Button As MouseButtons = MouseButtons.Left)
        ' Page points are multiplied by ZoomFactor to give pixels on pbDraw0, so the tests read in
        ' drawing units at any zoom. With z = 2, a press at 100,100 is sent at 200,200.
        Dim z As Single = modVisualGlyph.ZoomFactor
        Invoke(f, "pbDraw0_MouseDown", New MouseEventArgs(Button, 1, CInt(x1 * z), CInt(y1 * z), 0))
        Invoke(f, "pbDraw0_MouseMove", New MouseEventArgs(Button, 0, CInt((x1 + x2) / 2 * z), CInt((y1 + y2) / 2 * z), 0))
        Invoke(f, "pbDraw0_MouseMove", New MouseEventArgs(Button, 0, CInt(x2 * z), CInt(y2 * z), 0))
        Invoke(f, "pbDraw0_MouseUp", New MouseEventArgs(Button, 1, CInt(x2 * z), CInt(y2 * z), 0))
        ' DoEvents lets window messages queued by the handlers be handled before the test reads
        ' the page.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The newest object is the last element of the page array. This throws if the page has no
    ''' array.
    ''' </summary>
    Private Shared Function LastObject() As structObjects
        Return ScreenObjects(FIRST).Objects(ScreenObjects(FIRST).Objects.Length - 1)
    End Function

    <Fact>
    Public Sub ShapeToolDrawsRectangleWithFrameAndGrip()
        Dim f = MainForm()
        Invoke(f, "btnShapesRectangle_Click")
        ' A drag from 100,100 to 220,170 gives a BlackBox 120 wide and 70 high. The new rectangle
        ' is selected, and the cursor frame and drag object 2 both get State 0.
        Mouse(f, 100, 100, 220, 170)

        Dim o = LastObject()
        Assert.Equal(305, o.Type)
        Assert.Equal(0, o.State)
        Assert.Equal(New RectangleF(100, 100, 120, 70), o.BlackBox)
        Assert.Equal(ScreenObjects(FIRST).Objects.Length - 1, SelectedObjects.Pointer(0))
        Assert.Equal(0, DragObjects(FIRST).Objects(CursorFrame).State)
        Assert.Equal(0, DragObjects(FIRST).Objects(2).State)
    End Sub

    <Fact>
    Public Sub PolylineGetsPointsByClicksAndEndsOnItsLastPoint()
        Dim f = MainForm()
        Invoke(f, "btnLinesLines_Click")
        ' A press and release at one point is a click that adds a point. After three clicks the
        ' line is still open as type 1001. A click on its last point ends it as type 1002, with
        ' three points in Text1 and the tool switched off.
        Mouse(f, 100, 100, 100, 100)
        Mouse(f, 200, 100, 200, 100)
        Mouse(f, 200, 200, 200, 200)
        Assert.Equal(1001, LastObject().Type)
        Mouse(f, 200, 200, 200, 200)

        Assert.Equal(1002, LastObject().Type)
        Assert.Equal(3, LastObject().Text1.Split(";"c).Length)
        Assert.Equal(-1, SelectedObjects.newObjectType)
    End Sub

    <Theory>
    <InlineData("btnGuidelinesHorizontal_Click", 900)>
    <InlineData("btnObjectsCartouche_Click", 312)>
    <InlineData("btnSelectedRubric_Click", 400)>
    <InlineData("btnSelectDestroyed_Click", 401)>
    <InlineData("btnText_Click", 100)>
    Public Sub ToolPlacesObjectOfItsType(Handler As String, Type As Integer)
        Dim f = MainForm()
        ' tbInputText is filled so the text tool has something to place.
        f.tbInputText.Text = "Text"
        Invoke(f, Handler)
        Mouse(f, 150, 150, 300, 260)

        Assert.Equal(Type, LastObject().Type)
        Assert.Equal(0, LastObject().State)
    End Sub

    <Fact>
    Public Sub ClickSelectsAndDragMovesTheObject()
        Dim f = MainForm()
        Invoke(f, "btnShapesEllipse_Click")
        ' The ellipse's box starts at 100,100 and is 100 by 60. With the tool reset, a click at
        ' its middle selects it, and a drag from there by 30,20 moves the box to 130,120.
        Mouse(f, 100, 100, 200, 160)
        Invoke(f, "btnResetShapes_Click")
        Mouse(f, 150, 130, 150, 130)
        Assert.Equal(0, SelectedObjects.Pointer(0))

        Mouse(f, 150, 130, 180, 150)

        Assert.Equal(New RectangleF(130, 120, 100, 60), ScreenObjects(FIRST).Objects(0).BlackBox)
    End Sub

    <Fact>
    Public Sub RubberBandSelectsSeveralAndDeleteRemovesThem()
        Dim f = MainForm()
        Invoke(f, "btnShapesRectangle_Click")
        Mouse(f, 100, 100, 150, 150)
        Mouse(f, 200, 200, 260, 250)
        Invoke(f, "btnResetShapes_Click")

        ' The band from 50,50 to 400,400 encloses both rectangles, so both indices are selected,
        ' in order.
        Mouse(f, 50, 50, 400, 400)
        Assert.Equal({0, 1}, SelectedObjects.Pointer)
        Assert.Equal(0, DragObjects(FIRST).Objects(CursorFrame).State)

        ' Ctrl+Delete (frmVisualGlyph_KeyUp) deletes through DeleteObject after "Delete object(s)"
        Dim t As New Timer With {.Interval = 200}
        ' The confirmation is modal and blocks DeleteObject. Every 200 ms, this timer answers Yes
        ' on any visible modal form other than the main one.
        AddHandler t.Tick, Sub()
                               For Each dlg As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If dlg IsNot f AndAlso dlg.Visible AndAlso dlg.Modal Then dlg.DialogResult = DialogResult.Yes
                               Next
                           End Sub
        t.Start()
        Invoke(f, "DeleteObject")
        t.Stop()

        ' Deleted objects keep their slots in the array and are marked by State -1.
        Assert.Equal(-1, ScreenObjects(FIRST).Objects(0).State)
        Assert.Equal(-1, ScreenObjects(FIRST).Objects(1).State)
    End Sub

    <Fact>
    Public Sub RightClickOpensTheMenuOfTheSelectedType()
        Dim f = MainForm()
        Invoke(f, "btnShapeTable_Click")
        Mouse(f, 100, 100, 200, 200)

        ' A right click inside the table opens cmsEditObjects with the table's entries, where
        ' mnuObjects04 reads Rows / Cols. The menu is closed afterwards so it does not stay open.
        Mouse(f, 150, 150, 150, 150, MouseButtons.Right)

        Assert.True(f.cmsEditObjects.Visible)
        Assert.Equal("Rows / Cols", f.mnuObjects04.Text)
        f.cmsEditObjects.Close()
    End Sub

    <Fact>
    Public Sub NewTablesTakeTheRowsAndColumnsOfTheirTab()
        Dim f = MainForm()
        ' Each tab has its own counts. A table from the shapes tab takes 5,2 and one from the
        ' guides tab takes 4,6, stored in Text1 as rows,cols.
        f.nudTableRows.Value = 5 : f.nudTableCols.Value = 2
        f.nudGuidesTableRows.Value = 4 : f.nudGuidesTableCols.Value = 6
        Invoke(f, "btnShapeTable_Click")
        Mouse(f, 100, 100, 200, 200)
        Assert.Equal("5,2", LastObject().Text1)
        Invoke(f, "btnGuidelinesTable_Click")
        Mouse(f, 300, 300, 400, 400)
        Assert.Equal("4,6", LastObject().Text1)
    End Sub

    <Fact>
    Public Sub PlainClickWithShapeToolPlacesNothing()
        Dim f = MainForm()
        Invoke(f, "btnShapesRectangle_Click")
        ' press and release with no move between
        Invoke(f, "pbDraw0_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))
        Invoke(f, "pbDraw0_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))

        ' LastObject does not throw, so the array has an element after the click. Its State of -1,
        ' the value deleted objects get, shows that nothing was placed.
        Assert.Equal(-1, LastObject().State)
    End Sub

    <Fact>
    Public Sub CancelInFillingAndLineDialogsChangesNothing()
        Dim f = MainForm()
        ShapeProperties.TypeOfBrush = 0
        ShapeProperties.BorderColor = Color.Blue
        AnswerDialogs(Sub() Invoke(f, "btnShapeFilling_Click"), Sub(d) CType(d, frmBrushes).btnSolidBrushCancel.PerformClick())
        AnswerDialogs(Sub() Invoke(f, "btnShapesLineProperties_Click"),
                      Sub(d)
                          CType(d, frmLineProperties).btnRed.PerformClick()
                          CType(d, frmLineProperties).btnCancel.PerformClick()
                      End Sub)

        Assert.Equal(0, ShapeProperties.TypeOfBrush)
        Assert.Equal(Color.Blue.ToArgb, ShapeProperties.BorderColor.ToArgb)
    End Sub

    <Fact>
    Public Sub AfterDeleteAnchorPointRubberBandSelectsTheLine()
        Dim f = MainForm()
        Invoke(f, "btnLinesLines_Click")
        ' Four clicks place points. The repeated 500,300 is a click on the last point and ends the
        ' line, as in the polyline test.
        For Each p As Point In {New Point(100, 100), New Point(300, 100), New Point(300, 300), New Point(500, 300), New Point(500, 300)}
            Mouse(f, p.X, p.Y, p.X, p.Y)
        Next
        ' the menu of the last anchor point, then its Delete Anchor Point
        Mouse(f, 500, 300, 500, 300, MouseButtons.Right)
        ' The menu the right click opened is closed, and its Delete Anchor Point handler is called
        ' directly. This removes 500,300 from Text1.
        f.cmsEditDragPoint.Close()
        Invoke(f, "mnuDragPoint1_Click")
        Assert.Equal("100,100;300,100;300,300", LastObject().Text1)

        ' The band from 50,50 to 350,350 now encloses the whole shortened line, so it is selected
        ' as object 0.
        Mouse(f, 50, 50, 350, 350)
        Assert.Equal({0}, SelectedObjects.Pointer)
    End Sub

    <Fact>
    Public Sub A_click_near_the_left_edge_of_a_picture_in_the_brush_grid_picks_that_picture()
        MainForm()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "vgBrushTests_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        ' CreateSubfolders makes the DirName_BitmapBrushes subfolder, into which three blank 10 by
        ' 10 pictures are then saved.
        CreateSubfolders(dir)
        For i As Integer = 1 To 3
            Using bmp As New Bitmap(10, 10)
                bmp.Save(IO.Path.Combine(dir, DirName_BitmapBrushes, "Brush" & i & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        Using d As New frmBrushes(), bmp As New Bitmap(d.pbUserDefined.Width, d.pbUserDefined.Height), g As Graphics = Graphics.FromImage(bmp)
            ' The grid is painted once, into a bitmap of the control's size, before the click is
            ' sent.
            Invoke(d, "pbUserDefined_Paint", New PaintEventArgs(g, New Rectangle(0, 0, bmp.Width, bmp.Height)))
            ' The cells step 49 pixels, so the third picture is drawn from x = 98.
            Invoke(d, "pbUserDefined_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 99, 10, 0))
            ' arrFileNames is private and read by reflection. The brush picked must be Names(0,
            ' 2), the third cell of the first row, since x = 99 is one pixel into the cell that
            ' starts at 98.
            Dim Names(,) As String = CType(GetType(frmBrushes).GetField("arrFileNames", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d), String(,))
            Assert.Equal(Names(0, 2), d.UserDefinedBrushProperties.bmpFileName)
        End Using
    End Sub

    <Fact>
    Public Sub Rolling_the_wheel_forward_scrolls_the_page_up()
        Dim f = MainForm()
        Dim sv As VScrollProperties = f.pnlWritingArea.VerticalScroll
        ' The page starts scrolled halfway so that a move up is possible. A Delta of 120 is one
        ' forward notch of the wheel and must lower the value. The position is set back to 0
        ' afterwards.
        sv.Value = sv.Maximum \ 2
        Dim Before As Integer = sv.Value
        Invoke(f, "frmVisualGlyph_MouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
        Assert.True(sv.Value < Before)
        sv.Value = 0
    End Sub

End Class
