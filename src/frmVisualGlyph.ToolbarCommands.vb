Option Compare Text

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Writing direction"
    ' The six buttons set the direction of the next groups (10 to 15, as in frmPageFormat) with
    ' its mirror and angle. InitializeWritingDirection calls them with Nothing.
    Public Sub btnLeftToRight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLeftToRight.Click
        setWritingDirection(vgLeftToRight, False, 0)
    End Sub

    Public Sub btnRightToLeft_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRightToLeft.Click
        setWritingDirection(vgRightToLeft, True, 0)
    End Sub

    Public Sub btnDownLeftRight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownLeftRight.Click
        setWritingDirection(vgDownLeftRight, False, 0)
    End Sub

    Public Sub btnDownRightLeft_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownRightLeft.Click
        setWritingDirection(vgDownRightLeft, True, 0)
    End Sub

    Public Sub btnVertikal90_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVertikal90.Click
        setWritingDirection(vgVertikalRotate90, False, 90)
    End Sub

    Public Sub btnVertikalRotate90Mirror_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVertikalRotate90Mirror.Click
        setWritingDirection(vgVertikalRotate90Mirror, True, 90)
    End Sub

    ''' <summary>
    ''' Each of the six handlers passes a fixed triple: only the right-to-left, down right-left and
    ''' rotate-90 mirror buttons set Mirror to True, and only the two vertical buttons set an angle
    ''' of 90. The three Glyph values are stored first, and then the direction buttons, the rotation
    ''' angle and the mirror buttons are refreshed.
    ''' </summary>
    Private Sub setWritingDirection(ByVal Direction As Integer, ByVal Mirror As Boolean, ByVal Angle As Short)
        Glyph.CurrentWritingDirection = Direction : Glyph.Mirror = Mirror : Glyph.RotationAngle = Angle
        setButtonsWritingDirection()
        setRotationAngle()
        setButtonMirror()
        ' Most handlers in this form end by returning focus to tbInputGlyphFoot, so typing can go
        ' on in the input box after a toolbar click.
        tbInputGlyphFoot.Focus()
    End Sub

    Public Sub setNewLineAutomatic()
        rbNewlineAutomatic.Checked = True
    End Sub

    Public Sub setNewLineManual()
        rbNewlineManuel.Checked = True
    End Sub
#End Region

#Region "Settings of new signs"
    Public Sub nudFontSize_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudFontSize.ValueChanged
        ' The label shows the size for the next signs, followed by the page standard rounded with
        ' CInt. For example, a value of 24 with a standard of 20.4 gives "Font Size: 24 (20)".
        Glyph.FontSize = CShort(nudFontSize.Value)
        grbFontSize.Text = "Font Size: " & Glyph.FontSize & " (" & CInt(Page.StandardFontsize) & ")"
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnGetStandardFontSize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGetStandardFontSize.Click
        ' A NumericUpDown raises ValueChanged only when the value really changes, so the handler
        ' is called directly to refresh the label in every case. Setting Value to a standard
        ' outside the control's Minimum and Maximum raises an exception.
        nudFontSize.Value = CDec(Page.StandardFontsize)
        nudFontSize_ValueChanged(Nothing, Nothing)
    End Sub

    Private Sub btnSetStandardFontSize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetStandardFontSize.Click
        ' The page standard is stored first, and the standard font height is recomputed only after
        ' that.
        Page.StandardFontsize = CSng(nudFontSize.Value)
        Page.StandardFontHeight = getStandardFontHeight()
        ' Both the cursor box and the parenthesised part of the size label show the new standard.
        ' FileSaved is cleared because the page settings have changed.
        txtSetCursorStandardFontSize.Text = CInt(Page.StandardFontsize).ToString
        nudFontSize_ValueChanged(Nothing, Nothing)
        FileSaved = False
    End Sub

    ' Only the newly checked radio sets the design; bold and outline use the line width.
    Public Sub rbDesignStandard_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbDesignStandard.CheckedChanged
        If Not rbDesignStandard.Checked Then Exit Sub
        rbDesign(vgDesignStandard)
    End Sub

    Private Sub rbDesignStandardBold_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbDesignStandardBold.CheckedChanged
        If Not rbDesignStandardBold.Checked Then Exit Sub
        rbDesign(vgDesignStandardBold)
    End Sub

    Private Sub rbDesignOutline_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbDesignOutline.CheckedChanged
        If Not rbDesignOutline.Checked Then Exit Sub
        rbDesign(vgDesignOutline)
    End Sub

    Private Sub rbDesignFilled_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbDesignFilled.CheckedChanged
        If Not rbDesignFilled.Checked Then Exit Sub
        rbDesign(vgDesignInsideBlack)
    End Sub

    Private Sub rbDesign(ByVal Design As String)
        Glyph.Design = Design
        ' The trackbar is enabled or disabled from whichever radio is checked now; standard and
        ' filled leave it disabled.
        tbStyleLineWidth.Enabled = rbDesignStandardBold.Checked Or rbDesignOutline.Checked
        pbPreviewGlyph.Invalidate()
        tbInputGlyphFoot.Focus()
    End Sub

    ' The trackbar counts half units: value 1 is a line width of 0.5 (grbBold.Tag).
    Public Sub tbStyleLineWidth_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles tbStyleLineWidth.Scroll, tbStyleLineWidth.ValueChanged
        ' The trackbar handles both Scroll and ValueChanged, so a change made in code also reaches
        ' Glyph. VB's / is a floating division, so a value of 5 gives 2.5 and the label reads
        ' "Line Width: 2.5".
        Glyph.LineWidth = tbStyleLineWidth.Value / 2
        grbBold.Text = "Line Width: " & Glyph.LineWidth
    End Sub

    Private Sub tbRotationAngle_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles tbRotationAngle.Scroll
        ' The trackbar value is taken directly as the angle in degrees.
        Glyph.RotationAngle = CShort(tbRotationAngle.Value)
        setRotationAngle()
    End Sub

    Private Sub btnRotate0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRotate0.Click
        btnRotate0_90_180_270_Click(0)
    End Sub

    Private Sub btnRotate90_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRotate90.Click
        btnRotate0_90_180_270_Click(90)
    End Sub

    Private Sub btnRotate180_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRotate180.Click
        btnRotate0_90_180_270_Click(180)
    End Sub

    Private Sub btnRotate270_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRotate270.Click
        btnRotate0_90_180_270_Click(270)
    End Sub

    ''' <summary>
    ''' This is shared by the four quarter-turn buttons. Unlike the trackbar, it sets only the angle
    ''' and returns focus to the input box.
    ''' </summary>
    Private Sub btnRotate0_90_180_270_Click(ByVal newAngle As Short)
        Glyph.RotationAngle = newAngle
        setRotationAngle()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnMirrorFalse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMirrorFalse.Click
        Glyph.Mirror = False
        setButtonMirror()
        pbPreviewGlyph.Invalidate()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnMirrorTrue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMirrorTrue.Click
        Glyph.Mirror = True
        setButtonMirror()
        pbPreviewGlyph.Invalidate()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnGlyphColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGlyphColor.Click
        ' The sign list window is hidden while the modal colour dialog is open, and the dialog
        ' starts from the current sign colour. The result goes into the any-colour button's
        ' BackColor, so that button keeps the colour for later clicks. Its click handler then
        ' applies the colour, repaints the preview and refocuses the input box.
        hideFrmHieroglyphs()
        frmColor.CurrentColor = Glyph.Color
        frmColor.ShowDialog()
        btnGlyphAnyColor.BackColor = frmColor.CurrentColor
        frmColor.Dispose()
        showFrmHieroglyphs()
        btnGlyphAnyColor_Click(btnGlyphAnyColor, Nothing)
    End Sub

    ' Black, red and the any-colour button each give their own BackColor to the next signs.
    Private Sub btnGlyphColorBlack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGlyphColorBlack.Click
        Glyph.Color = btnGlyphColorBlack.BackColor
        pbPreviewGlyph.Invalidate()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnGlyphColorRed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGlyphColorRed.Click
        Glyph.Color = btnGlyphColorRed.BackColor
        pbPreviewGlyph.Invalidate()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnGlyphAnyColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGlyphAnyColor.Click
        Glyph.Color = btnGlyphAnyColor.BackColor
        pbPreviewGlyph.Invalidate()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Gives the bold and outline signs of the group just placed the line width of the style
    ''' trackbar.
    ''' </summary>
    Private Sub setStyleProperties()
        ' Each selected index addresses an object of the current page. Objects whose Type is
        ' neither 2 nor 3 keep their own line width.
        For Each Pointer As Integer In SelectedObjects.Pointer
            With ScreenObjects(pbDrawIndex).Objects(Pointer)
                If .Type = 2 Or .Type = 3 Then .LineWidth = Glyph.LineWidth
            End With
        Next
    End Sub

    Public Function EditGlyph(ByVal Glyph As String) As Boolean
        ' The parameter Glyph hides the form's Glyph field inside this function. The page is
        ' redrawn whether or not ChangeGlyphValue succeeded, and its result is returned unchanged.
        EditGlyph = ChangeGlyphValue(Glyph)
        pbDraw(pbDrawIndex).Invalidate()
    End Function
#End Region

#Region "Sign list and often used signs"
    Private Sub btnHieroGlyphs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHieroGlyphs.Click
        With frmHieroGlyphs
            ' The same default instance is reused, so the caller, the tree's back colour (which
            ' follows the page colour) and the caption are set again on every opening, between
            ' hiding and showing the window.
            hideFrmHieroglyphs()
            .CallingForm = "frmVisualGlyph"
            .tv.BackColor = Page.Color
            .Text = "New Sign"
            .Tag = "FormOpen"
            .Show()
            showFrmHieroglyphs()
        End With
    End Sub

    Private Sub btnOftenUsedSigns_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOftenUsedSigns.Click
        With frmOftenUsedSigns
            ' The often-used signs window gets a reference to this form's input box, and its grid
            ' Tag gets the page's list.
            .tbInputGlyphFoot = Me.tbInputGlyphFoot
            .dgv.Tag = Page.OftenUsedSigns
            .Tag = "FormOpen"
            .Show()
        End With
        tbInputGlyphFoot.Focus()
        ' DeselectAll follows Focus, so the next key press does not replace a selected part of the
        ' input text.
        tbInputGlyphFoot.DeselectAll()
    End Sub
#End Region

#Region "Internal clipboard, foreground and background"
    Private Sub btnCut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCut.Click
        CutOrCopy("Cut")
        pbDraw(pbDrawIndex).Invalidate()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopy.Click
        CutOrCopy("Copy")
        pbDraw(pbDrawIndex).Invalidate()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnPaste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPaste.Click
        Paste()
        pbDraw(pbDrawIndex).Invalidate()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the selection in SaveLoadObjects, relative to the upper left corner of its frame.
    ''' "Cut" then deletes the selected objects as one undo step.
    ''' </summary>
    Public Sub CutOrCopy(ByVal Action As String)
        ' When SaveSelectedObjects fails, nothing is kept and nothing is cut. From index 1 on,
        ' each kept object is moved by the frame's location; a frame at (120, 80) turns an object
        ' at (130, 95) into (10, 15).
        If Not SaveSelectedObjects() Then Exit Sub
        For i As Integer = 1 To SaveLoadObjects.Length - 1
            SubtractItemsOfOneObject(i, ClipboardBoundingRectF.Location)
        Next
        If Action <> "Cut" Then Exit Sub
        ' Cut objects stay in the array; their State becomes -1. The before and after snapshots
        ' with the same argument, 2, enclose this change, and DeactivateAllDragObjects removes the
        ' frame of the now empty selection.
        ObjectsToStackBeforeAction(2)
        For Each Pointer As Integer In SelectedObjects.Pointer
            ScreenObjects(pbDrawIndex).Objects(Pointer).State = -1
        Next
        DeactivateAllDragObjects()
        ObjectsToStackAfterAction(2)
        FileSaved = False
    End Sub

    ''' <summary>
    ''' Adds a copy of the kept objects with the upper left corner of their frame at the cursor,
    ''' selects them and records them as new objects.
    ''' </summary>
    Public Sub Paste()
        If IsNothing(SaveLoadObjects) Then Exit Sub
        ' Kept is the copy that is restored afterwards. SaveLoadObjects is shifted in place for
        ' addImportedObjects and then reset, so every paste starts from the same relative
        ' coordinates.
        Dim Kept() As structObjects = SaveLoadObjects.Clone()
        CursorLocationBeforeNew = DragObjects(pbDrawIndex).Objects(0).Rectangle
        ' Subtracting the negated cursor adds it. With the cursor at (300, 200), a kept object at
        ' (10, 15) lands at (310, 215).
        For i As Integer = 1 To SaveLoadObjects.Length - 1
            SubtractItemsOfOneObject(i, New PointF(-CursorLocationBeforeNew.X, -CursorLocationBeforeNew.Y))
        Next
        addImportedObjects()
        SaveLoadObjects = Kept
        DeactivateAllDragObjects()
        ' The pasted objects become the selection: drag object 1 is switched on with their
        ' bounding frame. Only an after snapshot, with argument 1, is recorded.
        DragObjects(pbDrawIndex).Objects(1).State = 0
        DragObjects(pbDrawIndex).Objects(1).Rectangle = getBoundingFrameFromHieroglyphs()
        ObjectsToStackAfterAction(1)
        FileSaved = False
    End Sub

    Private Sub btnForeground_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnForeground.Click
        ObjectToBackGround(False)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnBackground_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBackground.Click
        ObjectToBackGround(True)
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Moves the selected objects to the start (drawn first, background) or to the end (drawn
    ''' last, foreground) of the page's objects. Every object is recorded, so one undo restores the
    ''' old order.
    ''' </summary>
    Public Sub ObjectToBackGround(ByVal BackGround As Boolean)
        ' Nothing happens when drag object 1 is off or the first selection pointer is -1, the
        ' marker used for "nothing selected".
        If DragObjects(pbDrawIndex).Objects(1).State = -1 Or SelectedObjects.Pointer(0) = -1 Then Exit Sub
        ' ReDim below allocates a new array, so Selected still holds the old selection indexes.
        Dim Selected() As Integer = SelectedObjects.Pointer
        Dim Objects As New List(Of structObjects)(ScreenObjects(pbDrawIndex).Objects)
        Dim Moved As New List(Of structObjects), Others As New List(Of structObjects)
        ' The split keeps the existing order within the moved objects and within the others.
        For i As Integer = 0 To Objects.Count - 1
            If Array.IndexOf(Selected, i) >= 0 Then Moved.Add(Objects(i)) Else Others.Add(Objects(i))
        Next
        ' The selection briefly lists every index, so the before and after snapshots record the
        ' whole page.
        ReDim SelectedObjects.Pointer(Objects.Count - 1)
        For i As Integer = 0 To Objects.Count - 1
            SelectedObjects.Pointer(i) = i
        Next
        ObjectsToStackBeforeAction(2)
        If BackGround Then
            Moved.AddRange(Others)
            Objects = Moved
        Else
            Others.AddRange(Moved)
            Objects = Others
        End If
        ScreenObjects(pbDrawIndex).Objects = Objects.ToArray()
        ObjectsToStackAfterAction(2)
        Dim FirstMoved As Integer = 0
        ' Example: six objects with {1, 4} selected. Foreground gives the order 0, 2, 3, 5, 1, 4
        ' and FirstMoved = 6 - 2 = 4, so the new selection is 4 and 5. Background gives 1, 4, 0,
        ' 2, 3, 5 and a selection of 0 and 1.
        If Not BackGround Then FirstMoved = Objects.Count - Selected.Length
        ReDim SelectedObjects.Pointer(Selected.Length - 1)
        For i As Integer = 0 To Selected.Length - 1
            SelectedObjects.Pointer(i) = FirstMoved + i
        Next
        FileSaved = False
        pbDraw(pbDrawIndex).Invalidate()
    End Sub
#End Region

#Region "Pages"
    Private Sub btnAppendPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAppendPage.Click
        ' SaveOldPage runs before the page list changes. NewPageShown then clears the undo stack
        ' and the selection for the page now shown.
        SaveOldPage()
        ShowNewPage(AppendEmptyPage())
        NewPageShown()
    End Sub

    Private Sub btnInsertPageBefore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInsertPageBefore.Click
        SaveOldPage()
        ' The new page is inserted before the current page index, iArrPagesPointer, and
        ' ShowNewPage shows the index that the call returns.
        ShowNewPage(InsertPageBefore(iArrPagesPointer))
        NewPageShown()
    End Sub

    ' The only page is kept: a document always has one.
    Private Sub btnDeletePage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeletePage.Click
        If arrPagesPointer.Length = 1 Then tbInputGlyphFoot.Focus() : Exit Sub
        ShowNewPage(DeletePage(iArrPagesPointer))
        NewPageShown()
    End Sub

    Private Sub NewPageShown()
        ResetStackfrmVisualGlyph()
        ' -1 in both pointers means that nothing is selected or being rotated.
        SelectedObjects.Pointer(0) = -1
        SelectedObjects.RotatePointer = -1
        SetCursorToLineBegin(pbDrawIndex, -1)
        FileSaved = False
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Inserts or deletes pages after the existing first pages, so that NewNumber first pages
    ''' lead the document, and shows the first page in the new layout.
    ''' </summary>
    Public Sub AddDeleteFirstPages(ByVal OldNumber As Integer, ByVal NewNumber As Integer)
        SaveOldPage()
        ' Going from 3 to 1 deletes the page at index 1 twice. Going from 1 to 3 inserts before
        ' index 1 twice. When both numbers are equal, both loops are empty. The length test keeps
        ' at least one page.
        For i As Integer = NewNumber To OldNumber - 1
            If arrPagesPointer.Length > 1 Then DeletePage(NewNumber)
        Next
        For i As Integer = OldNumber To NewNumber - 1
            InsertPageBefore(OldNumber)
        Next
        Page.NumberOfFirstPages = NewNumber
        ShowNewPage(0)
    End Sub

    ''' <summary>
    ''' Sets the size of the three page counter rectangles from the widest counter text and their
    ''' left, middle and right places between the page margins. Y is kept (moved by up/down).
    ''' </summary>
    Public Sub CalculatePageCounterFormat()
        Dim CounterFont As New Font(PageCounter.FontName, PageCounter.FontSize, getFontstyle(PageCounter.FontStyle))
        ' All three rectangles share the measured size and the left rectangle's Y. With margins of
        ' 20 mm on a 210 mm page and 4 pixels per mm, Left is 80 and Right is 760. A text 50 wide
        ' then gives a middle X of 395 and a right X of 710.
        Dim Size As SizeF = TextRenderer.MeasureText(PageCounter.FormatLeft & getPageCounter() & PageCounter.FormatRight, CounterFont)
        Dim Left As Single = Page.MarginLeftMM * SizeMMToPixel.Width
        Dim Right As Single = (PageSizeMM.Width - Page.MarginRightMM) * SizeMMToPixel.Width
        With PageCounter
            .rectPageCounterLeft = New RectangleF(Left, .rectPageCounterLeft.Y, Size.Width, Size.Height)
            .rectPageCounterMiddle = New RectangleF((Left + Right - Size.Width) / 2, .rectPageCounterLeft.Y, Size.Width, Size.Height)
            .rectPageCounterRight = New RectangleF(Right - Size.Width, .rectPageCounterLeft.Y, Size.Width, Size.Height)
        End With
    End Sub
#End Region

#Region "Zoom, notes and tools"
    Private Sub btnZoomOut_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnZoomOut.MouseDown
        ' As in frmDrawVectorGlyph, btnZoomOut enlarges and btnZoomIn reduces; the right button
        ' steps by 0.5, the left by 0.1.
        Dim Stepping As Single = 0.1F
        ' MouseDown is used because a button's Click is raised only for the left mouse button.
        If e.Button = MouseButtons.Right Then Stepping = 0.5F
        ' The factor is clamped between ZoomFactorMin and ZoomFactorMax; a right click at 1.0
        ' gives 1.5.
        ZoomFactor = Math.Min(ZoomFactorMax, Math.Max(ZoomFactorMin, ZoomFactor + Stepping))
        setZoom()
    End Sub

    Private Sub btnZoomIn_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnZoomIn.MouseDown
        Dim Stepping As Single = 0.1F
        If e.Button = MouseButtons.Right Then Stepping = 0.5F
        ZoomFactor = Math.Min(ZoomFactorMax, Math.Max(ZoomFactorMin, ZoomFactor - Stepping))
        setZoom()
    End Sub

    Private Sub btnZoom100_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnZoom100.Click
        Zoom100()
    End Sub

    Public Sub Zoom100()
        ZoomFactor = 1
        setZoom()
    End Sub

    ''' <summary>
    ''' Gives both pages and their bitmap the page size times ZoomFactor and redraws them. The
    ''' objects keep their coordinates; painting scales them.
    ''' </summary>
    Private Sub setZoom()
        ' CInt rounds the factor, so small float drift in the 0.1 steps still shows, for example,
        ' "110%".
        lblZoomFactor.Text = CInt(ZoomFactor * 100) & "%"
        setPbDrawPaperSize(New SizeF(PageSizeMM.Width * ZoomFactor, PageSizeMM.Height * ZoomFactor))
        DrawScreenBackGround()
        SetRulerSizes()
        bmp(0).CreateNewBmp = True : bmp(1).CreateNewBmp = True
        ' The second page is moved after the size change, so it sits flush against the first
        ' page's new width.
        pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
        pbDraw(0).Invalidate() : pbDraw(1).Invalidate()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Opens the document's notes, a text file of its name beside it, with the system's editor; the
    ''' file is created empty the first time. When no editor can be started, the message names the file.
    ''' </summary>
    Private Sub btnNotes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNotes.Click
        ' An empty path means the document has never been saved, so there is no name to derive the
        ' notes file from.
        If UserFilePathes.PathAndFileName = "" Then
            GeneralMessage("M02.17.01", "Save your file before using this function") : Exit Sub
        End If
        ' The notes file has the same folder and name as the document, with the extension changed
        ' to txt.
        Dim sNotesFile As String = IO.Path.ChangeExtension(UserFilePathes.PathAndFileName, "txt")
        If Not IO.File.Exists(sNotesFile) Then IO.File.WriteAllText(sNotesFile, "")
        Try
            ' Process.Start with a file path opens it with the program associated with its type.
            ' If that fails, the message shows the path so the file can be opened by hand.
            Process.Start(sNotesFile)
        Catch ex As Exception
            MsgBox("Notes: " & sNotesFile, MsgBoxStyle.Information, "Notes")
        End Try
    End Sub

    Private Sub btnTools_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTools.Click
        ' Each click shows or hides the tools tab control.
        tcTools.Visible = Not tcTools.Visible
        tbInputGlyphFoot.Focus()
    End Sub
#End Region

End Class
