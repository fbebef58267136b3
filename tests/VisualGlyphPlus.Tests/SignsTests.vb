' Sign entry, writing directions, new-sign settings and editing a placed sign, through
' the main window's own handlers on a new document.
Public Class SignsTests

    Friend Shared Function NewDocument() As frmVisualGlyph
        Dim f As frmVisualGlyph = MainForm()
        ' NewDocument always works on the shared default main window, not a fresh form. FileSaved
        ' is set first so btnNew_Click sees the current document as saved before it starts a new
        ' one.
        FileSaved = True
        Invoke(f, "btnNew_Click")
        Return f
    End Function

    ''' <summary>Types the codes into the input box and presses Enter; returns the selected (placed) signs.</summary>
    Friend Shared Function TypeCodes(f As frmVisualGlyph, Codes As String) As structObjects()
        ' The codes go straight into the input box. The KeyPress handler is then called with
        ' ChrW(13), the Enter character, which is the step that reads the codes and places the
        ' signs.
        f.tbInputGlyphFoot.Text = Codes
        f.tbInputGlyphFoot_KeyPress(f.tbInputGlyphFoot, New KeyPressEventArgs(ChrW(13)))
        ' When nothing was placed (an unknown code or an invalid group), the page's object array
        ' can still be Nothing. An empty array is returned so callers never index into Nothing.
        If ScreenObjects(0).Objects Is Nothing Then Return {}
        ' SelectedObjects.Pointer holds indices into page 0's objects, and after Enter the
        ' selection is the placed signs. Mapping each index returns them in selection order.
        Return SelectedObjects.Pointer.Select(Function(i) ScreenObjects(0).Objects(i)).ToArray()
    End Function

    <Fact>
    Public Sub A1_and_Enter_places_the_sign_at_the_cursor()
        Dim f As frmVisualGlyph = NewDocument()
        ' DragObjects(0).Objects(0) is the cursor on page 0. Its rectangle is read before typing
        ' so the sign's left edge can be compared with where the cursor stood.
        Dim Cursor As RectangleF = DragObjects(0).Objects(0).Rectangle
        Dim Placed() As structObjects = TypeCodes(f, "A1")
        Assert.Single(Placed)
        Assert.Equal(&HE000, Placed(0).Glyph)
        Assert.Equal(1, Placed(0).Type)
        Assert.Equal(0, Placed(0).State)
        Assert.Equal(22, Placed(0).FontSize)
        Assert.Equal(Color.Black.ToArgb, Placed(0).BorderColor)
        ' The half-pixel tolerance allows for rounding between the cursor position and the sign's
        ' bounding rectangle.
        Assert.InRange(Placed(0).BoundingRectangle.X, Cursor.X - 0.5F, Cursor.X + 0.5F)
        ' After placing, the cursor must stand to the right of the sign. The minus one tolerates a
        ' cursor that lands exactly on the sign's right edge.
        Assert.True(DragObjects(0).Objects(0).Rectangle.X > Placed(0).BoundingRectangle.Right - 1)
        ' An accepted entry empties the input box; the refused-code tests below expect the text to
        ' stay.
        Assert.Equal("", f.tbInputGlyphFoot.Text)
    End Sub

    <Fact>
    Public Sub A_group_places_its_signs_one_above_the_other()
        Dim f As frmVisualGlyph = NewDocument()
        ' The group returns both signs in selection order, which the assertion expects to match
        ' the typed order G17 then N35.
        Dim Placed() As structObjects = TypeCodes(f, "G17/N35")
        Assert.Equal({&HE0EE, &HE187}, Placed.Select(Function(o) o.Glyph).ToArray())
        ' "/" stacks: the first sign stands higher, both centred on the widest.
        Assert.True(Placed(0).BoundingRectangle.Top < Placed(1).BoundingRectangle.Top)
        ' The last argument is xUnit's precision. With 0, both horizontal centres are rounded to
        ' whole units before comparing, so a sub-pixel difference still passes.
        Assert.Equal(Placed(0).BoundingRectangle.X + Placed(0).BoundingRectangle.Width / 2, Placed(1).BoundingRectangle.X + Placed(1).BoundingRectangle.Width / 2, 0)
    End Sub

    <Fact>
    Public Sub A_phonetic_value_places_its_sign()
        Dim f As frmVisualGlyph = NewDocument()
        ' A phonetic value is looked up like a code. Single() fails the test unless exactly one
        ' sign was placed.
        Assert.Equal(&HE0CC, TypeCodes(f, "nfr").Single().Glyph)
    End Sub

    <Fact>
    Public Sub An_unknown_code_is_refused_and_stays_in_the_input_box()
        Dim f As frmVisualGlyph = NewDocument()
        ' With answer set to Nothing, AnswerDialogs closes every modal window and returns the
        ' message box texts, so the refusal can be checked without a person clicking.
        Dim Said As List(Of String) = AnswerDialogs(Sub() TypeCodes(f, "Q99"), Nothing)
        Assert.Contains(Said, Function(m) m.Contains("Sign <Q99> not found"))
        ' Nothing was placed, so page 0 still has no object array at all, not even an empty one.
        Assert.Null(ScreenObjects(0).Objects)
        Assert.Equal("Q99", f.tbInputGlyphFoot.Text)
    End Sub

    <Fact>
    Public Sub A_group_missing_its_last_sign_is_refused_and_stays_in_the_input_box()
        Dim f As frmVisualGlyph = NewDocument()
        ' The trailing slash leaves the stack without its second sign.
        Dim Said As List(Of String) = AnswerDialogs(Sub() TypeCodes(f, "A1/"), Nothing)
        Assert.Contains(Said, Function(m) m.Contains("Invalid Input <A1/>"))
        Assert.Equal("A1/", f.tbInputGlyphFoot.Text)
    End Sub

    <Fact>
    Public Sub A_larger_font_size_keeps_the_frame_on_the_ink_of_the_sign()
        Dim f As frmVisualGlyph = NewDocument()
        TypeCodes(f, "A1")
        ' The selection is still the sign just placed at size 22. The result of 52 shows the
        ' argument is added to the current size (22 + 30), not taken as the new size.
        f.ChangeFontsizeMultiSelected(30)
        With ScreenObjects(0).Objects(0)
            Assert.Equal(52, .FontSize)
            ' The frame's corner is compared with GlyphPosition plus the BlackBox corner, within
            ' half a pixel on each axis, after the resize.
            Assert.InRange(.BoundingRectangle.X, .GlyphPosition.X + .BlackBox.X - 0.5F, .GlyphPosition.X + .BlackBox.X + 0.5F)
            Assert.InRange(.BoundingRectangle.Y, .GlyphPosition.Y + .BlackBox.Y - 0.5F, .GlyphPosition.Y + .BlackBox.Y + 0.5F)
        End With
    End Sub

    <Fact>
    Public Sub Right_to_left_mirrors_the_next_sign_and_moves_the_cursor_left()
        Dim f As frmVisualGlyph = NewDocument()
        ' The handlers are called directly with Nothing for sender and e. Moving to the line begin
        ' after switching direction gives a known cursor X to compare against.
        f.btnRightToLeft_Click(Nothing, Nothing)
        f.btnSetCursorToLineBegin_Click(Nothing, Nothing)
        Assert.Equal(11, Glyph.CurrentWritingDirection)
        Assert.Equal(Color.Black, f.btnRightToLeft.ForeColor)
        Dim CursorX As Single = DragObjects(0).Objects(0).Rectangle.X
        Dim Placed As structObjects = TypeCodes(f, "A1").Single()
        Assert.True(Placed.Mirror)
        ' Right to left moves the cursor leftwards after a sign, the reverse of the A1 test.
        Assert.True(DragObjects(0).Objects(0).Rectangle.X < CursorX)
        ' The writing direction lives in shared module state. Switching back to left to right
        ' keeps later tests, which run in the same process, from inheriting right to left.
        f.btnLeftToRight_Click(Nothing, Nothing)
    End Sub

    <Fact>
    Public Sub Size_design_colour_rotation_and_line_width_change_the_next_sign()
        Dim f As frmVisualGlyph = NewDocument()
        f.nudFontSize.Value = 44
        f.rbDesignOutline.Checked = True
        f.tbStyleLineWidth.Value = 4
        Invoke(f, "btnGlyphColorRed_Click")
        Invoke(f, "btnRotate90_Click")
        Invoke(f, "btnMirrorTrue_Click")
        ' Every setting made above applies to the next sign placed, so a single typed A1 carries
        ' all of them.
        Dim Placed As structObjects = TypeCodes(f, "A1").Single()
        Assert.Equal(44, Placed.FontSize)
        Assert.Equal(3, Placed.Type)
        ' The slider value 4 arrives as LineWidth 2, so the slider and the stored width are on
        ' different scales.
        Assert.Equal(2, Placed.LineWidth)
        Assert.Equal(Color.Red.ToArgb, Placed.BorderColor)
        Assert.Equal(90, Placed.Angle)
        Assert.True(Placed.Mirror)
        Assert.Equal("Rotation Angle: 90", f.grbRotationAngle.Text)
    End Sub

    <Fact>
    Public Sub A_placed_sign_is_edited_from_the_edit_tab()
        Dim f As frmVisualGlyph = NewDocument()
        TypeCodes(f, "A1")
        f.tbEditGlyph.Text = "G17"
        ' The edit tab acts on the selected sign, which TypeCodes left selected. Enter in the edit
        ' box replaces its glyph.
        f.tbEditGlyph_KeyPress(f.tbEditGlyph, New KeyPressEventArgs(ChrW(13)))
        Invoke(f, "btnEditRotate90_Click")
        Invoke(f, "btnEditGlyphColorRed_Click")
        Invoke(f, "btnEditMirrorTrue_Click")
        ' Objects(0) is still the edited sign, so the edit-tab changes alter the placed sign in
        ' place rather than adding a new one.
        With ScreenObjects(0).Objects(0)
            Assert.Equal(&HE0EE, .Glyph)
            Assert.Equal(90, .Angle)
            Assert.Equal(Color.Red.ToArgb, .BorderColor)
            Assert.True(.Mirror)
        End With
    End Sub

    <Fact>
    Public Sub Each_column_direction_writes_the_sign_inside_its_column()
        Dim f As frmVisualGlyph = NewDocument()
        ' The last pass sets left to right again for the other tests.
        For Each Direction In {"btnDownLeftRight_Click", "btnDownRightLeft_Click", "btnVertikal90_Click", "btnVertikalRotate90Mirror_Click", "btnLeftToRight_Click"}
            ' Each pass opens the page format window, picks a direction, applies the guides and
            ' then cancels. The asserts below expect the applied guides to stay in effect after
            ' Cancel.
            AnswerDialogs(Sub() Invoke(f, "btnPageFormat_Click"), Sub(dlg)
                                                                       Invoke(dlg, Direction)
                                                                       Invoke(dlg, "btnApplyGuides_Click")
                                                                       CType(dlg, frmPageFormat).btnCancelPageFormat.PerformClick()
                                                                   End Sub)
            ' The left-to-right pass only restores the default for later tests, so it exits before
            ' typing a sign.
            If Direction = "btnLeftToRight_Click" Then Exit For
            Dim Sign As RectangleF = TypeCodes(f, "A1").Single().BoundingRectangle
            ' The column's left edge is PageGuidesXY at RowColIndex01(0) minus one. Its width is
            ' the gap between the first two guides, so the check assumes evenly spaced guides.
            Dim ColumnLeft As Single = modPageFormat.Page.PageGuidesXY(RowColIndex01(0) - 1)
            Dim ColumnRight As Single = ColumnLeft + modPageFormat.Page.PageGuidesXY(1) - modPageFormat.Page.PageGuidesXY(0)
            ' Both edges inside the range means the whole sign lies within its column, for every
            ' column direction.
            Assert.InRange(Sign.Left, ColumnLeft, ColumnRight)
            Assert.InRange(Sign.Right, ColumnLeft, ColumnRight)
        Next
    End Sub

    <Fact>
    Public Sub Filled_from_the_context_menu_fills_the_first_contour()
        Dim f As frmVisualGlyph = NewDocument()
        TypeCodes(f, "A1")
        ' The context menu is shown on page box pbDraw0 before its item is clicked and closed
        ' afterwards, so the item's handler runs as it would from a right click.
        f.cmsEditGlyphs.Show(f.pbDraw0, Point.Empty)
        AnswerDialogs(Sub() f.mnuGlyphsChangeDesign.PerformClick(), Sub(dlg)
                                                                      ' The properties window is answered by checking
                                                                      ' Filled and simply closing. The asserts expect the
                                                                      ' change to take effect without any confirm button.
                                                                      CType(dlg, frmEditProperties).rbEditDesignFilled.Checked = True
                                                                      dlg.Close()
                                                                  End Sub)
        f.cmsEditGlyphs.Close()
        Assert.Equal(4, ScreenObjects(0).Objects(0).Type)
        Assert.Equal("0", ScreenObjects(0).Objects(0).Text1)
    End Sub

    <Fact>
    Public Sub Closing_the_rotation_window_keeps_the_edit_font_size()
        Dim f As frmVisualGlyph = NewDocument()
        TypeCodes(f, "A1")
        ' The font size is set before the rotation window opens; closing that window must not
        ' reset the box.
        f.nudEditFontSize.Value = 40
        f.cmsEditGlyphs.Show(f.pbDraw0, Point.Empty)
        AnswerDialogs(Sub() f.mnuGlyphsRotate.PerformClick(), Sub(dlg) dlg.Close())
        f.cmsEditGlyphs.Close()
        Assert.Equal(40D, f.nudEditFontSize.Value)
    End Sub

    <Fact>
    Public Sub Deleting_again_after_the_last_row_went_deletes_nothing()
        MainForm()
        Dim o As New frmOftenUsedSigns
        ' The often-used list takes its codes from dgv.Tag as a comma list.
        o.dgv.Tag = "A1,G17,N35,D21"
        o.Show()
        ' A mouse down at column 0, row 1 selects a cell so the delete button has a target.
        Invoke(o, "dgv_CellMouseDown", New DataGridViewCellMouseEventArgs(0, 1, 5, 5, New MouseEventArgs(MouseButtons.None, 1, 5, 5, 0)))
        Invoke(o, "btnDeleteSign_Click")
        ' The second press comes after the row is gone. Only one code, D21, leaves Tag, so the
        ' second press deletes nothing.
        Invoke(o, "btnDeleteSign_Click")
        Assert.Equal("A1,G17,N35", o.dgv.Tag.ToString)
        o.Dispose()
    End Sub

    <Fact>
    Public Sub A_hex_code_too_long_for_an_integer_empties_the_decimal_box()
        Dim f As frmVisualGlyph = NewDocument()
        ' The KeyUp handler recomputes the decimal box from the hex text: 1F is 16 + 15 = 31.
        f.tbHex.Text = "1F" : Invoke(f, "tbHex_KeyUp", New KeyEventArgs(Keys.F))
        Assert.Equal("31", f.tbDec.Text)
        ' Hex 123456789 is 4886718345, above Integer.MaxValue of 2147483647. The conversion cannot
        ' hold it, and the decimal box is emptied.
        f.tbHex.Text = "123456789" : Invoke(f, "tbHex_KeyUp", New KeyEventArgs(Keys.D9))
        Assert.Equal("", f.tbDec.Text)
    End Sub

    <Fact>
    Public Sub A_sign_in_the_second_range_of_its_group_is_counted_from_that_range()
        Dim f As frmVisualGlyph = NewDocument()
        ' arrSignList is shared module state. The original array is kept and restored in Finally
        ' so the test group does not reach later tests.
        Dim Saved() As structGGSignList = arrSignList
        Dim Group As New structGGSignList With {.GGPrefix = "Tst", .Hierarchy = "Tst", .GroupTitle = "Test", .SubRangeFrom = 1}
        ' Numbers 1-2 at E000-E001, then 3-5 at E010-E012, as the loader numbers two ranges.
        Group.GroupDefinition = {New structGroupDefinition With {.FontNumber = 1, .SubRangeFrom = 1, .SubRangeTo = 2, .FontPosFrom = &HE000, .FontPosTo = &HE001},
                                 New structGroupDefinition With {.FontNumber = 1, .SubRangeFrom = 3, .SubRangeTo = 5, .FontPosFrom = &HE010, .FontPosTo = &HE012}}
        arrSignList = Saved.Concat({Group}).ToArray()
        Try
            ' Tst3 is the first number of the second range. Its glyph is that range's FontPosFrom
            ' (E010 + 3 - 3), not the E000 + 2 a single continuous range would give.
            Assert.Equal(&HE010, TypeCodes(f, "Tst3").Single().Glyph)
        Finally
            arrSignList = Saved
        End Try
    End Sub

    <Fact>
    Public Sub A_sign_of_size_500_is_measured()
        MainForm()
        ' The call measures sign E000 of font vgPlus01 at size 500. The check only requires a real
        ' height above 100, not an empty result.
        Assert.True(getGlyphMetric("vgPlus01", 500, &HE000, 0, False).Height > 100)
    End Sub

End Class
