' Undo and redo, the internal clipboard, drawing order, pages and zoom, through the main
' window's own handlers on a new document.
Public Class EditTests

    <Fact>
    Public Sub Undo_and_redo_give_back_the_whole_object()
        ' NewDocument gives a main window with a new document. TypeCodes enters A1, which makes
        ' one sign at index 0.
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        SignsTests.TypeCodes(f, "A1")
        Dim Before As structObjects = ScreenObjects(0).Objects(0)
        ' The turn and the colour change make two undo steps. The handlers are private, so Invoke
        ' calls them by name.
        Invoke(f, "btnEditRotate90_Click")
        Invoke(f, "btnEditGlyphColorRed_Click")
        Dim After As structObjects = ScreenObjects(0).Objects(0)
        Assert.NotEqual(Before, After)
        Invoke(f, "btnUndo_Click") : Invoke(f, "btnUndo_Click")
        Assert.Equal(Before, ScreenObjects(0).Objects(0))
        ' A third undo takes back the typing itself. The slot stays in the array with State -1
        ' instead of being removed.
        Invoke(f, "btnUndo_Click")
        Assert.Equal(-1, ScreenObjects(0).Objects(0).State)
        ' Three redos replay the typing, the turn and the colour change, in that order.
        Invoke(f, "btnRedo_Click") : Invoke(f, "btnRedo_Click") : Invoke(f, "btnRedo_Click")
        Assert.Equal(After, ScreenObjects(0).Objects(0))
    End Sub

    <Fact>
    Public Sub Copy_paste_duplicates_at_the_cursor_and_cut_removes_until_undone()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        SignsTests.TypeCodes(f, "G17/N35")
        ' DragObjects(0).Objects(1).Rectangle is the frame of the selection, and the location of
        ' Objects(0).Rectangle is used as the cursor for the paste.
        Dim Frame As RectangleF = DragObjects(0).Objects(1).Rectangle
        Invoke(f, "btnCopy_Click")
        DragObjects(0).Objects(0).Rectangle.Location = New PointF(300, 400)
        Invoke(f, "btnPaste_Click")
        ' The two copies are added after the originals, at 2 and 3, and become the selection.
        Assert.Equal(4, ScreenObjects(0).Objects.Length)
        Assert.Equal({2, 3}, SelectedObjects.Pointer)
        For i As Integer = 0 To 1
            Dim Copy As structObjects = ScreenObjects(0).Objects(i + 2), Original As structObjects = ScreenObjects(0).Objects(i)
            Assert.Equal(Original.Glyph, Copy.Glyph)
            ' Each copy keeps its offset from the frame corner, moved to the cursor: an original 5
            ' to the right of the frame lands at 305. The last argument is the precision in
            ' decimal places.
            Assert.Equal(Original.BoundingRectangle.X - Frame.X + 300, Copy.BoundingRectangle.X, 2)
            Assert.Equal(Original.BoundingRectangle.Y - Frame.Y + 400, Copy.BoundingRectangle.Y, 2)
        Next
        Invoke(f, "btnCut_Click")
        ' Cut marks the selected copies State -1 and leaves them in the array, so undo can set
        ' them back to 0.
        Assert.Equal({-1, -1}, {ScreenObjects(0).Objects(2).State, ScreenObjects(0).Objects(3).State})
        Invoke(f, "btnUndo_Click")
        Assert.Equal({0, 0}, {ScreenObjects(0).Objects(2).State, ScreenObjects(0).Objects(3).State})
        Invoke(f, "btnRedo_Click")
        Assert.Equal({-1, -1}, {ScreenObjects(0).Objects(2).State, ScreenObjects(0).Objects(3).State})
    End Sub

    <Fact>
    Public Sub Foreground_and_background_change_the_drawing_order_and_undo_restores_it()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        SignsTests.TypeCodes(f, "G17/N35")
        SelectedObjects.Pointer = {0}
        ' Foreground puts the selected object after the other one, and the selection follows it to
        ' index 1.
        Invoke(f, "btnForeground_Click")
        Assert.Equal({&HE187, &HE0EE}, ScreenObjects(0).Objects.Select(Function(o) o.Glyph).ToArray())
        Assert.Equal({1}, SelectedObjects.Pointer)
        Invoke(f, "btnBackground_Click")
        Assert.Equal({&HE0EE, &HE187}, ScreenObjects(0).Objects.Select(Function(o) o.Glyph).ToArray())
        Assert.Equal({0}, SelectedObjects.Pointer)
        ' One undo takes back only the background step.
        Invoke(f, "btnUndo_Click")
        Assert.Equal({&HE187, &HE0EE}, ScreenObjects(0).Objects.Select(Function(o) o.Glyph).ToArray())
    End Sub

    <Fact>
    Public Sub Pages_are_appended_inserted_walked_and_deleted()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        Invoke(f, "btnAppendPage_Click")
        Assert.Equal(2, arrPagesPointer.Length)
        Assert.Equal("2", f.tbCurrentPage.Text)
        SignsTests.TypeCodes(f, "A1")
        ' Inserting before page 2 makes three pages. The new, empty page is index 1 and becomes
        ' current, and the page holding A1 moves to 3.
        Invoke(f, "btnInsertPageBefore_Click")
        Assert.Equal(3, arrPagesPointer.Length)
        Assert.Equal(1, iArrPagesPointer)
        Assert.Null(ScreenObjects(0).Objects)
        Invoke(f, "btnLastPage_Click")
        Assert.Equal("3", f.tbCurrentPage.Text)
        Assert.Equal(&HE000, ScreenObjects(0).Objects(0).Glyph)
        ' btnFirst_Click is public and called directly, and GotoPage takes the page number as
        ' text.
        f.btnFirst_Click(Nothing, Nothing)
        f.GotoPage("3")
        Assert.Equal(&HE000, ScreenObjects(0).Objects(0).Glyph)
        ' Deleting page 3 leaves two pages and shows page 2, the empty inserted one.
        Invoke(f, "btnDeletePage_Click")
        Assert.Equal(2, arrPagesPointer.Length)
        Assert.Equal("2", f.tbCurrentPage.Text)
        Assert.Null(ScreenObjects(0).Objects)
    End Sub

    <Fact>
    Public Sub Zoom_scales_the_page_and_the_objects_keep_their_places()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        SignsTests.TypeCodes(f, "A1")
        Dim Place As RectangleF = ScreenObjects(0).Objects(0).BoundingRectangle
        Dim Width As Integer = f.pbDraw0.Width
        ' As in the vector editor, btnZoomOut enlarges.
        Invoke(f, "btnZoomOut_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0), f.btnZoomOut)
        Assert.Equal(1.1F, ZoomFactor, 3)
        Assert.InRange(f.pbDraw0.Width, Width * 1.1 - 2, Width * 1.1 + 2)
        Assert.Equal("110%", f.lblZoomFactor.Text)
        ' The object's frame is unchanged by the zoom, so objects keep their page places.
        Assert.Equal(Place, ScreenObjects(0).Objects(0).BoundingRectangle)
        Invoke(f, "btnZoom100_Click")
        Assert.Equal(1.0F, ZoomFactor)
        ' Back at 100%, the width is exactly the original again.
        Assert.Equal(Width, f.pbDraw0.Width)
    End Sub

    <Fact>
    Public Sub An_arrow_key_after_a_message_moves_the_sign_and_undo_takes_the_move_back()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        SignsTests.TypeCodes(f, "A1")
        Dim Place As RectangleF = ScreenObjects(0).Objects(0).BoundingRectangle
        ' The window gets Enter's press; the message about the unknown code takes its release.
        Invoke(f, "frmVisualGlyph_KeyDown", New KeyEventArgs(Keys.Return))
        AnswerDialogs(Sub() SignsTests.TypeCodes(f, "Q99"), Nothing)
        ' The mouse press and release on the sign select it, so the arrow key has something to
        ' move.
        CanvasTests.Mouse(f, Place.X + 5, Place.Y + 5, Place.X + 5, Place.Y + 5)
        Invoke(f, "frmVisualGlyph_KeyDown", New KeyEventArgs(Keys.Right))
        Invoke(f, "frmVisualGlyph_KeyUp", New KeyEventArgs(Keys.Right))
        ' One press of Right moves the sign 1 to the right.
        Assert.Equal(Place.X + 1, ScreenObjects(0).Objects(0).BoundingRectangle.X)
        Invoke(f, "btnUndo_Click")
        Assert.Equal(Place, ScreenObjects(0).Objects(0).BoundingRectangle)
    End Sub

    <Fact>
    Public Sub A_wrong_page_number_in_the_foot_bar_is_refused_and_the_page_number_comes_back()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        ' The double-click opens the foot bar. Single fails if no foot bar is open, or more than
        ' one.
        Invoke(f, "lblPageCounter_DoubleClick")
        Dim FootBar As frmFootBar = Application.OpenForms.OfType(Of frmFootBar)().Single()
        Dim Shown As String = FootBar.tbCurrentPage.Text
        ' The Enter handler runs first, as when the box gets focus, before the number is typed.
        Invoke(FootBar, "tbCurrentPage_Enter")
        FootBar.tbCurrentPage.Text = "9"
        ' The new document has one page, so page 9 is refused when Return is pressed, and the box
        ' shows the old number again.
        Dim Said As List(Of String) = AnswerDialogs(Sub() Invoke(FootBar, "tbCurrentPage_KeyPress", New KeyPressEventArgs(ChrW(13))), Nothing)
        Assert.Contains(Said, Function(m) m.Contains("Wrong Pagenumber: 9"))
        Assert.Equal(Shown, FootBar.tbCurrentPage.Text)
        FootBar.Hide()
    End Sub

    <Fact>
    Public Sub Undo_takes_back_a_new_page_counter_font_size()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        Dim Size As Integer = PageCounter.FontSize
        ' An opened file may leave the one-shot flag set that skips the next size change.
        f.SuppressEvent = False
        ' Setting the combo's text fires its change handler, which sets the page counter's font
        ' size as an undoable step.
        f.cbPagecountFontSize.Text = CStr(Size + 2)
        Assert.Equal(Size + 2, PageCounter.FontSize)
        Invoke(f, "btnUndo_Click")
        Assert.Equal(Size, PageCounter.FontSize)
    End Sub

    <Fact>
    Public Sub An_arrow_key_in_the_page_number_box_with_nothing_selected_does_nothing()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        ' DoEvents lets the focus change take effect before Focused is checked.
        f.Activate() : f.tbCurrentPage.Focus()
        Application.DoEvents()
        Assert.True(f.tbCurrentPage.Focused)
        ' Nothing is selected, since Pointer(0) is -1. The Left KeyUp must return without an
        ' exception; there is no assertion after it.
        Assert.Equal(-1, SelectedObjects.Pointer(0))
        Invoke(f, "frmVisualGlyph_KeyUp", New KeyEventArgs(Keys.Left))
    End Sub

    <Fact>
    Public Sub An_empty_page_number_is_refused_and_double_pages_3_and_4_are_the_second_spread()
        MainForm()
        Assert.False(checkPagenumberFromUserInput(""))
        Dim KeepDouble As Boolean = Page.DoublePage, KeepFirst As Integer = Page.NumberOfFirstPages, KeepStart As Integer = PageCounter.InitialPageNumber
        Try
            ' With double pages, no single first pages and numbering from 1, the spreads are pages
            ' 1-2 and 3-4. So page 2 maps to index 0, and pages 3 and 4 map to index 1.
            Page.DoublePage = True : Page.NumberOfFirstPages = 0 : PageCounter.InitialPageNumber = 1
            Assert.Equal({0, 1, 1}, {get_iArrPagesPointer(2), get_iArrPagesPointer(3), get_iArrPagesPointer(4)})
        Finally
            ' The three page settings are put back even if an assertion fails.
            Page.DoublePage = KeepDouble : Page.NumberOfFirstPages = KeepFirst : PageCounter.InitialPageNumber = KeepStart
        End Try
    End Sub

    <Fact>
    Public Sub A_delete_recorded_as_a_delete_is_undone_and_redone()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        SignsTests.TypeCodes(f, "A1")
        SelectedObjects.Pointer = {0}
        ' The before and after snapshots bracket the state change. Undo then sets the State back
        ' to vgSet, and redo sets it to vgNotSelected again.
        f.ObjectsToStackBeforeAction(vgDeleteObject)
        ScreenObjects(0).Objects(0).State = vgNotSelected
        f.ObjectsToStackAfterAction(vgDeleteObject)
        Invoke(f, "btnUndo_Click")
        Assert.Equal(vgSet, ScreenObjects(0).Objects(0).State)
        Invoke(f, "btnRedo_Click")
        Assert.Equal(vgNotSelected, ScreenObjects(0).Objects(0).State)
    End Sub

    <Fact>
    Public Sub Undo_gives_back_a_page_counter_format_with_a_comma_and_its_fractional_places_in_a_comma_culture()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        Dim Place As New RectangleF(10.5F, 20.25F, 30, 40)
        ' Two validated changes of the right format are made, with a rectangle at a fractional
        ' place set between them. Everything runs in de-DE, where the comma is the decimal
        ' separator.
        InCulture("de-DE", Sub()
                               f.tbPagecountFormatRight.Text = ", "
                               Invoke(f, "tbPagecountFormatRight_Validating", New ComponentModel.CancelEventArgs())
                               PageCounter.rectPageCounterMiddle = Place
                               f.tbPagecountFormatRight.Text = "."
                               Invoke(f, "tbPagecountFormatRight_Validating", New ComponentModel.CancelEventArgs())
                               ' The undo takes back the "." and must give back both the ", "
                               ' format, a comma and a space, and the places 10.5 and 20.25
                               ' unchanged.
                               Invoke(f, "btnUndo_Click")
                           End Sub)
        Assert.Equal(", ", PageCounter.FormatRight)
        Assert.Equal(Place, PageCounter.rectPageCounterMiddle)
        ' The right format is reset so later tests start with it empty.
        PageCounter.FormatRight = "" : f.tbPagecountFormatRight.Text = ""
    End Sub

End Class
