' Exports the current selection to a file or to the clipboard, and handles page navigation, the
' page-number box, the hex/decimal converter and glyph entry from the foot text box. Both exports
' first call SaveSelectedObjects, which copies the selected screen objects into SaveLoadObjects.
' They then shift each copied object by the selection frame's top-left corner and serialize every
' slot with OneObjectToString. Every page change runs SaveOldPage before ShowNewPage, so the page
' being left is written back to its page string before the next one is loaded. After that the undo
' stack, the selection and the shown object position are cleared.
Option Compare Text
Option Explicit On
Option Strict On
Option Infer Off

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes the selected objects to a .vgObjects text file, one serialized object per line,
    ''' followed by a final empty line.
    ''' </summary>
    Private Sub btnExportImportSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileExport.Click
        Dim iiSaveLoadObjects As Integer
        Dim Datei As System.IO.FileInfo
        Dim Result As Integer
        Dim saveLoad As New Text.StringBuilder()
        Dim swSaveLoad As System.IO.StreamWriter
        Dim inputPath As String
        Dim PositiveSelectionFrameP As PointF

        ' Returns when no selection frame is active, so no dialog appears.
        If Not SaveSelectedObjects() Then
            Exit Sub
        End If

        Dim dx As Single = ClipboardBoundingRectF.X
        Dim dy As Single = ClipboardBoundingRectF.Y

        ' Slot 0 only holds the bounding box, so only slots 1 and up are shifted. With a frame at
        ' (40,25), each stored object is moved by that corner before it is serialized.
        For iiSaveLoadObjects = 1 To SaveLoadObjects.Length - 1
            PositiveSelectionFrameP = New PointF(dx, dy)
            SubtractItemsOfOneObject(iiSaveLoadObjects, PositiveSelectionFrameP)
        Next

        With sfd
            .DefaultExt = "vgObjects"
            .FileName = "Noname.vgObjects"
            .OverwritePrompt = True
            .ValidateNames = True
            .Filter = "VisualGlyph.Net Files (*.vgObjects)|*.vgObjects"
            .Title = "Save Selected Objects as"
            ' The glyph picker form is hidden while the modal dialog is open and shown again
            ' afterwards.
            hideFrmHieroglyphs()
            Result = CInt(.ShowDialog)
            showFrmHieroglyphs()
            ' A cancelled dialog ends the method after the objects have already been shifted.
            If Result = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Datei = New System.IO.FileInfo(.FileName)
            inputPath = Datei.DirectoryName
            Dim x As String = Mid(inputPath, inputPath.Length, 1)
            If x <> "/" AndAlso x <> "\" Then inputPath = inputPath & "\"

            ' Slot 0 is included here, so the file begins with the bounding box entry.
            For iiSaveLoadObjects = 0 To SaveLoadObjects.Length - 1
                OneObjectToString(saveLoad, SaveLoadObjects(iiSaveLoadObjects), SizePixelToMM)
                saveLoad.Append(vbNewLine)
            Next iiSaveLoadObjects

            saveLoad.Append(vbNewLine)

            'optimized for performance-------
            swSaveLoad = New System.IO.StreamWriter(.FileName)
            ' The whole text is built in memory first and written with a single call.
            swSaveLoad.Write(saveLoad.ToString)
            swSaveLoad.Close()
            '--------------------------------

        End With
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Puts the same serialization as the file export on the clipboard, with no line breaks between
    ''' objects and with the "#VisualGlyph=" marker in front.
    ''' </summary>
    Private Sub btnClipboardExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipboardExport.Click
        Dim iiSaveLoadObjects As Integer
        Dim OneObjectSaveLoadString As String
        Dim saveLoad As New Text.StringBuilder()
        Dim PositiveSelectionFrameP As PointF

        If Not SaveSelectedObjects() Then
            Exit Sub
        End If

        Dim dx As Single = ClipboardBoundingRectF.X
        Dim dy As Single = ClipboardBoundingRectF.Y

        ' Each selected object is moved by the selection frame's top-left corner, so the pasted
        ' data is relative to that corner.
        For iiSaveLoadObjects = 1 To SaveLoadObjects.Length - 1
            PositiveSelectionFrameP = New PointF(dx, dy) 'werden mehrere krümmungs objekte kopiert,
            'after cutting or copying, an upper left corner (refpoint) and bullets around must be given
            SubtractItemsOfOneObject(iiSaveLoadObjects, PositiveSelectionFrameP) 'adjust points for new positing
        Next

        For iiSaveLoadObjects = 0 To SaveLoadObjects.Length - 1 'cycle through all chars
            'convert to string and assign to clipboard
            OneObjectToString(saveLoad, SaveLoadObjects(iiSaveLoadObjects), SizePixelToMM)
        Next iiSaveLoadObjects
        ' The marker prefix lets clipboard text from this program be told apart from other text.
        OneObjectSaveLoadString = "#VisualGlyph=" & saveLoad.ToString
        Clipboard.SetText(OneObjectSaveLoadString) 'write data to Clipboard
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Fills SaveLoadObjects from the current selection: slot 0 gets the normalized selection frame
    ''' and slots 1 to n get the selected screen objects in selection order. It returns False, and
    ''' changes nothing, when the selection frame is inactive.
    ''' </summary>
    Private Function SaveSelectedObjects() As Boolean

        Dim ii As Integer = -1
        Dim p As Integer 'ScreenObjects counter
        Dim i As Integer 'save Objects Pointer

        SaveSelectedObjects = True
        ' Drag object 1 is the selection frame; a State of -1 means no selection is shown.
        If DragObjects(pbDrawIndex).Objects(1).State = -1 Then
            SaveSelectedObjects = False
            Exit Function
        End If
        ' Paste is enabled as soon as anything has been stored.
        btnPaste.Enabled = True
        Dim PositiveSelectionFrameP As RectangleF
        ' The frame can be dragged in any direction, so its rectangle is normalized before it is
        ' used as the offset and the bounding box.
        PositiveSelectionFrameP = getPositiveRectangle(DragObjects(pbDrawIndex).Objects(1).Rectangle)
        ClipboardBoundingRectF = PositiveSelectionFrameP

        '(1) begin----------------------------------------------------------
        Dim iterMax As Integer = SelectedObjects.Pointer.Length
        ' One slot more than the number of selected objects. For example, Pointer = {4, 7} gives
        ' slots 0..2, with slot 1 taken from screen object 4 and slot 2 from screen object 7.
        ReDim SaveLoadObjects(0 To iterMax)
        SaveLoadObjects(0).BlackBox = PositiveSelectionFrameP

        For i = 1 To iterMax

            'Get index of Screen Object number
            p = SelectedObjects.Pointer(i - 1)

            'save this ScreenObject
            SaveLoadObjects(i) = ScreenObjects(pbDrawIndex).Objects(p)

        Next i
    End Function


    ''' <summary>
    ''' Moves the cursor of the active drawing surface to the row/column number chosen in the spin
    ''' box, then repaints both surfaces.
    ''' </summary>
    Private Sub nudSetCursor_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSetCursor.ValueChanged

        ' Changes made while the form initializes are ignored completely.
        If SuppressEventInitialize Then Exit Sub

        ' The file is marked unsaved before the one-shot check below, so even a suppressed change
        ' still counts as an edit.
        FileSaved = False

        ' SuppressEventSetCursor skips exactly one change: it is reset here, so the next change is
        ' handled normally.
        If SuppressEventSetCursor Then 'quick and dirty---------------------------
            SuppressEventSetCursor = False
            Exit Sub
        End If 'quick and dirty---------------------------

        RowColIndex01(pbDrawIndex) = CInt(nudSetCursor.Value)

        SetCursorToNewRowCol(pbDrawIndex, RowColIndex01(pbDrawIndex))

        pbDraw(0).Invalidate()
        pbDraw(1).Invalidate()
    End Sub

    ''' <summary>
    ''' Focus goes straight back to the glyph input box, so typed keys keep going to glyph entry.
    ''' </summary>
    Private Sub nudSetCursor_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSetCursor.Enter
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Places the cursor again at the stored row/column of the active surface.
    ''' </summary>
    Private Sub btnGoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoto.Click
        SetCursorToNewRowCol(pbDrawIndex, RowColIndex01(pbDrawIndex))
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub rbNewlineAutomatic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbNewlineAutomatic.CheckedChanged
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub rbNewlineManuel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbNewlineManuel.CheckedChanged
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Returns the height of a measured glyph for a pixel-sized font at the page's standard font
    ''' size.
    ''' </summary>
    Public Overloads Function getStandardFontHeight() As Single

        ' CShort rounds the page font size to a whole number of pixels.
        Dim FontSize As Short = CShort(Page.StandardFontsize)
        Dim newfont As Font = New Font("vgPlus01", FontSize, FontStyle.Regular, GraphicsUnit.Pixel)

        ' Only the font's name and size are passed on, so the font can be disposed right after
        ' this call.
        Dim GlyphMetric As RectangleF = getGlyphMetric(newfont.Name, newfont.Size, 35, 0, False)
        newfont.Dispose()
        Return GlyphMetric.Height
    End Function

    Private Sub nudSetCursorMargin_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSetCursorMargin.Enter
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Stores the spin box value as the page's cursor distance to the margin and marks the file
    ''' unsaved.
    ''' </summary>
    Private Sub nudSetCursorMargin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSetCursorMargin.ValueChanged
        If SuppressEventInitialize Then Exit Sub
        FileSaved = False
        Page.DistanceToMargin = CSng(nudSetCursorMargin.Value)
        tbInputGlyphFoot.Focus()
    End Sub

    Public Sub btnSetCursorToLineBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCursorToLineBegin.Click
        SetCursorToLineBegin(pbDrawIndex, RowColIndex01(pbDrawIndex))
    End Sub

    ''' <summary>
    ''' Right-click builds a glyph group from the typed name and copies the main property controls
    ''' into the edit controls. Left-click inserts the name at the input box caret.
    ''' </summary>
    Private Sub btnGlyphPropLeftRightClick_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnGlyphPropLeftRightClick.MouseDown
        Dim ii As Integer
        Dim FullGlyphName As String = Trim(txtGlyphName.Text)
        If FullGlyphName = "" Then Exit Sub
        ' Only the text before the first "/" is used: "A1/x" gives "A1". A name without "/" is
        ' used whole.
        Dim GlyphNamePart() As String = FullGlyphName.Split("/"c)
        FullGlyphName = GlyphNamePart(0)

        Dim Button As Windows.Forms.MouseButtons = e.Button

        Select Case Button

            Case Windows.Forms.MouseButtons.Right

                CreateGlyphGroup(FullGlyphName)
                ' The first selected object is taken as the newly created glyph.
                ii = SelectedObjects.Pointer(0)
                setGlyphProperties(ii)

                With Me
                    .tbInputGlyphFoot.DeselectAll()
                    .gbEditRotationAngle.Text = .grbRotationAngle.Text
                    .tbEditRotationAngle.Value = .tbRotationAngle.Value

                    .nudEditFontSize.Value = .nudFontSize.Value
                    .gbEditFontSize.Text = .grbFontSize.Text
                    .nudEditFontSize.Value = .nudFontSize.Value

                    .btnEditGlyphAnyColor.BackColor = .btnGlyphAnyColor.BackColor
                    .tbEditStyleLineWidth.Enabled = .tbStyleLineWidth.Enabled
                    .tbEditStyleLineWidth.Value = .tbStyleLineWidth.Value
                    .grbEditBold.Text = .grbBold.Text

                    .btnEditMirrorFalse.ForeColor = .btnMirrorFalse.ForeColor
                    .btnEditMirrorTrue.ForeColor = .btnMirrorTrue.ForeColor

                End With

                ' The selection frame is set around that single object.
                DragObjects(pbDrawIndex).Objects(1).Rectangle = getSelectionFrameForOneObject(ii)

                'newObjectType is reset in reDim SelectedObjects():
                SelectedObjects.newObjectType = -1

                tbInputGlyphFoot.Focus()

            Case Windows.Forms.MouseButtons.Left
                tbInputGlyphFoot.Focus()
                tbInputGlyphFoot.Paste(FullGlyphName)
        End Select

    End Sub

    ''' <summary>
    ''' Only hex digits, Backspace and Enter can be typed. Because of Text comparison, lowercase a-f
    ''' are accepted as well.
    ''' </summary>
    Private Sub tbHex_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbHex.KeyPress
        Dim ValidHex As String = "0123456789ABCDEF" & vbBack & vbCr
        Dim KeyAscii As String = CStr(e.KeyChar)
        If InStr(ValidHex, KeyAscii, CompareMethod.Text) = 0 Then 'Case-insensitive search.
            ' Setting the character to Chr(0) stops it from reaching the text box.
            e.KeyChar = Chr(0)
        End If
    End Sub

    ''' <summary>
    ''' Converts the hex field to decimal on each key release, and clears the decimal field when the
    ''' input is empty or cannot be converted.
    ''' </summary>
    Private Sub tbHex_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbHex.KeyUp
        If Trim(tbHex.Text) = "" Then
            tbDec.Text = ""
            Exit Sub
        End If

        Dim longVal As Integer
        Try
            ' The "&H" prefix makes CInt read the text as hex, so "1F" becomes 31.
            longVal = CInt("&H" & tbHex.Text)
        Catch ex As InvalidCastException
            tbDec.Text = ""
            Exit Sub
        Catch ex As OverflowException
            tbDec.Text = ""
            Exit Sub
        End Try
        tbDec.Text = longVal.ToString
    End Sub

    Private Sub tbDec_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDec.KeyPress
        Dim ValidDec As String = "0123456789" & vbBack & vbCr
        Dim KeyAscii As String = CStr(e.KeyChar)
        If InStr(ValidDec, KeyAscii, CompareMethod.Text) = 0 Then 'Case-insensitive search.
            e.KeyChar = Chr(0)
        End If
    End Sub

    ''' <summary>
    ''' Converts the decimal field to hex on each key release. Values that overflow Integer clear
    ''' the hex field.
    ''' </summary>
    Private Sub tbDec_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbDec.KeyUp
        If Trim(tbDec.Text) = "" Then
            tbHex.Text = ""
            Exit Sub
        End If
        Dim longVal As Integer
        Try
            longVal = CInt(tbDec.Text)
        Catch ex As InvalidCastException
            tbHex.Text = ""
            Exit Sub
        Catch ex As OverflowException
            tbHex.Text = ""
            Exit Sub
        End Try
        ' Format "X" writes uppercase hex, so 255 becomes "FF".
        tbHex.Text = longVal.ToString("X")
    End Sub

    ''' <summary>
    ''' Goes to the first page. Nothing happens when already there, so the current page is not saved
    ''' and reloaded for nothing.
    ''' </summary>
    Public Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        If iArrPagesPointer = 0 Then Exit Sub
        SaveOldPage()
        ShowNewPage(0)
        ResetStackfrmVisualGlyph()
        SelectedObjects.Pointer(0) = -1
        SelectedObjects.RotatePointer = -1
        ClearObjectPosition()
        tbInputGlyphFoot.Focus()
    End Sub

    Public Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        PreviousPage()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Moves one entry back in the page array. At index 0 it does nothing.
    ''' </summary>
    Private Sub PreviousPage()
        If iArrPagesPointer = 0 Then Exit Sub
        SaveOldPage()
        ShowNewPage(iArrPagesPointer - 1)
        ResetStackfrmVisualGlyph()
        SelectedObjects.Pointer(0) = -1
        SelectedObjects.RotatePointer = -1
        ClearObjectPosition()
    End Sub

    Public Sub btnNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextPage.Click
        NextPage()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Moves one entry forward. At the last index (arrPagesPointer.Length - 1) it does nothing.
    ''' </summary>
    Private Sub NextPage()
        If iArrPagesPointer = arrPagesPointer.Length - 1 Then Exit Sub
        SaveOldPage()
        ShowNewPage(iArrPagesPointer + 1)
        ResetStackfrmVisualGlyph()
        SelectedObjects.Pointer(0) = -1
        SelectedObjects.RotatePointer = -1
        ClearObjectPosition()
    End Sub

    ''' <summary>
    ''' Goes to the last entry of the page array, with the same boundary check as NextPage.
    ''' </summary>
    Public Sub btnLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastPage.Click
        If iArrPagesPointer = arrPagesPointer.Length - 1 Then Exit Sub
        SaveOldPage()
        ShowNewPage(arrPagesPointer.Length - 1)
        ResetStackfrmVisualGlyph()
        SelectedObjects.Pointer(0) = -1
        SelectedObjects.RotatePointer = -1
        ClearObjectPosition()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Serializes the objects of the current page back into page storage. First-page types (0 and
    ''' vgSecondPage) go through ObjectsToFirstPageString, data pages through ObjectsToPageString.
    ''' Any other type is not saved.
    ''' </summary>
    Public Sub SaveOldPage()
        Dim iType As Integer = getTypeOfCurrentPage(iArrPagesPointer)

        Select Case iType

            Case 0, vgSecondPage
                ObjectsToFirstPageString(iArrPagesPointer)

            Case vgDataPage
                ObjectsToPageString()

        End Select

    End Sub

    ''' <summary>
    ''' Loads the page at the given array index and updates both page counters, the object pointers
    ''' and the repaint.
    ''' </summary>
    Public Sub ShowNewPage(ByVal newiArrPagesPointer As Integer)
        'Show new Page
        Dim Data As Boolean = True
        Dim newPageNumber As Integer
        ' The field is set first because the loading and numbering calls below work on the current
        ' page index.
        iArrPagesPointer = newiArrPagesPointer
        Dim iType As Integer = getTypeOfCurrentPage(iArrPagesPointer)

        Select Case iType

            ' First-page types are always shown on the left surface only, so pbDrawIndex is forced
            ' to 0 and the right surface is hidden.
            Case 0, vgSecondPage
                pbDrawIndex = 0
                ResetPageBackground()
                pbDraw(1).Visible = False
                FirstPageStringToObjects()

            Case vgDataPage
                DrawScreenBackGround()
                PageStringToObjects()
        End Select

        ' Runs after loading, so stale drag handles and old bitmaps from the previous page are not
        ' used on the new one.
        ResetPage()

        'get new Pagenumber
        newPageNumber = getUserPageNumberFromArrPagesPointer(iArrPagesPointer) + pbDrawIndex

        'display Textbox Currentpage
        tbCurrentPage.Text = CStr(newPageNumber)
        ' The foot bar shows the same number and range as the main form.
        lblPageCounter.Text = getFirstToLastPageNumber()

        frmFootBar.tbCurrentPage.Text = CStr(newPageNumber)
        frmFootBar.lblPageCounter.Text = lblPageCounter.Text


        'set iCurrentObject to max
        If Not IsNothing(ScreenObjects(0).Objects) Then ScreenObjects(0).iCurrentObject = 0
        ' Data is True, so this is the opposite of the line above: an empty side gets -1 and a
        ' filled side gets 0.
        If IsNothing(ScreenObjects(0).Objects) = Data Then ScreenObjects(0).iCurrentObject = -1

        If Not IsNothing(ScreenObjects(1).Objects) Then ScreenObjects(1).iCurrentObject = 0
        If IsNothing(ScreenObjects(1).Objects) = Data Then ScreenObjects(1).iCurrentObject = -1

        'reset Font Properties
        resetGlyphProperties()

        InvalidateLeftRightPage()

    End Sub

    ''' <summary>
    ''' Repaints the left surface. For data pages in double-page mode it also moves the right
    ''' surface to touch the left one and repaints it, then redraws the cursor.
    ''' </summary>
    Private Sub InvalidateLeftRightPage()
        pbDraw(0).Invalidate()
        ' Tells the page which side is active.
        Page.LeftRightPage = pbDrawIndex
        Dim iType As Integer = getTypeOfCurrentPage(iArrPagesPointer)
        Select Case iType

            Case 0, vgSecondPage

            Case Else
                If Page.DoublePage Then '23.07.09 added
                    pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                    pbDraw(1).Invalidate()
                End If
        End Select
        setRedCursor(pbDrawIndex)
    End Sub

    ''' <summary>
    ''' Makes both sides rebuild their bitmaps and switches off drag objects 1, 2, 3 and 6 on both
    ''' sides. It also clears the Bézier drag points and anchor pointers, so no handle of the old
    ''' page stays active.
    ''' </summary>
    Public Sub ResetPage()
        bmp(0).CreateNewBmp = True
        bmp(1).CreateNewBmp = True
        DragObjects(0).Objects(1).State = -1 'SelectionFrame
        DragObjects(1).Objects(1).State = -1
        DragObjects(0).Objects(2).State = -1 'Ref Point
        DragObjects(1).Objects(2).State = -1
        DragObjects(0).Objects(3).State = -1 'Start and Endpoint and width of curve
        DragObjects(1).Objects(3).State = -1
        DragObjects(0).Objects(6).State = -1
        DragObjects(1).Objects(6).State = -1
        DragObjects(0).TwoBezierDragPointsPointer = -1 'reset Pointers
        DragObjects(1).TwoBezierDragPointsPointer = -1
        DragObjects(0).AnchorPointsPointer = -1
        DragObjects(1).AnchorPointsPointer = -1
        DragObjects(0).TwoBezierDragPoints = Nothing
        DragObjects(1).TwoBezierDragPoints = Nothing
        ClearObjectPosition()
    End Sub


    ''' <summary>
    ''' Only Enter acts. It is replaced with ChrW(1), so no carriage return gets into the text.
    ''' </summary>
    Public Sub tbInputGlyphFoot_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbInputGlyphFoot.KeyPress
        If Not e.KeyChar = vbCr Then Exit Sub
        e.KeyChar = ChrW(1)

        If Trim(tbInputGlyphFoot.Text) = "" Then Exit Sub

        Dim OKstate As Boolean
        OKstate = InputGlyphKeyPress(Trim(tbInputGlyphFoot.Text))
        ' The text is cleared only on success, so a failed input stays in the box to be corrected.
        If OKstate Then tbInputGlyphFoot.Text = ""
    End Sub

    ''' <summary>
    ''' Creates glyphs from the input text and, when a single object results, copies its style into
    ''' the edit controls. It returns False only when CreateGlyphGroup fails.
    ''' </summary>
    Public Function InputGlyphKeyPress(ByVal inputString As String) As Boolean

        InputGlyphKeyPress = True

        'store CursorLocationbeforeNew
        CursorLocationBeforeNew = DragObjects(pbDrawIndex).Objects(0).Rectangle

        DeactivateAllDragObjects()

        ' Marks the active side's bitmap to be rebuilt for the new objects.
        bmp(pbDrawIndex).CreateNewBmp = True

        Dim iiScreenObjects As Integer
        Dim OKstate As Boolean

        OKstate = CreateGlyphGroup(Trim(inputString))
        InputGlyphKeyPress = True

        ' On failure it beeps, reopens the glyph picker and repaints, and nothing more is changed.
        If Not OKstate Then
            Beep()
            showFrmHieroglyphs()
            pbDraw(pbDrawIndex).Invalidate()
            Return False '<<<<<<<<<<<<<<<<<<<<<<<<<<<
        End If

        iiScreenObjects = ScreenObjects(pbDrawIndex).iCurrentObject

        ' With no current object, the method returns True without touching any controls.
        If iiScreenObjects = -1 Then Exit Function

        With ScreenObjects(pbDrawIndex).Objects(iiScreenObjects)

            'Get the latest Glyph properties
            If .Mirror = False Then
                btnEditMirrorTrue.ForeColor = Color.DarkGray
                btnEditMirrorFalse.ForeColor = Color.Black
            ElseIf .Mirror = True Then
                btnEditMirrorTrue.ForeColor = Color.Black
                btnEditMirrorFalse.ForeColor = Color.DarkGray
            End If

            ' Types 1 to 4 select the matching design radio button. Other values leave the radio
            ' buttons as they are.
            Select Case .Type
                Case Is = 1
                    rbEditDesignStandard.Checked = True
                    btnEditFilledGlyph.Visible = False

                Case Is = 2
                    rbEditDesignNormalBold.Checked = True
                    btnEditFilledGlyph.Visible = False

                Case Is = 3
                    rbEditDesignOutline.Checked = True
                    btnEditFilledGlyph.Visible = False

                Case Is = 4
                    rbEditDesignFilled.Checked = True
                    btnEditFilledGlyph.Visible = False
            End Select

            gbEditRotationAngle.Text = grbRotationAngle.Text
            tbEditRotationAngle.Value = tbRotationAngle.Value

            nudEditFontSize.Value = nudFontSize.Value
            gbEditFontSize.Text = grbFontSize.Text
            nudEditFontSize.Value = nudFontSize.Value

            btnEditGlyphAnyColor.BackColor = btnGlyphAnyColor.BackColor
            tbEditStyleLineWidth.Enabled = tbStyleLineWidth.Enabled
            tbEditStyleLineWidth.Value = tbStyleLineWidth.Value
            grbEditBold.Text = grbBold.Text

            ' The edit design radio buttons finally take the state of the main design radio
            ' buttons.
            rbEditDesignStandard.Checked = rbDesignStandard.Checked
            rbEditDesignNormalBold.Checked = rbDesignStandardBold.Checked

            rbEditDesignOutline.Checked = rbDesignOutline.Checked
            rbEditDesignFilled.Checked = rbDesignFilled.Checked

            btnEditMirrorFalse.ForeColor = btnMirrorFalse.ForeColor
            btnEditMirrorTrue.ForeColor = btnMirrorTrue.ForeColor

            'newObjectType is reset in reDim SelectedObjects():
            SelectedObjects.newObjectType = -1

            'Set Fontproperties for Objecctgroup
            setStyleProperties()

            'Show EditFilledGlyph button in the latest Glyph was a filledFont
            btnEditFilledGlyph.Visible = False
            ' A pointer array of length 1 holds exactly one selected object.
            If SelectedObjects.Pointer.Length = 1 Then 'Default is 0:Length-1=0 <-> one item:

                If rbDesignFilled.Checked Then
                    btnEditFilledGlyph.Visible = True
                    DragObjects(pbDrawIndex).Objects(1).Rectangle = getSelectionFrameForOneObject(iiScreenObjects)
                End If

                setGlyphProperties(iiScreenObjects)
                FileSaved = False
            End If

            ' A single sign shows that object's own bounding rectangle. Several signs show the
            ' selection frame around the whole group.
            Select Case Signs.NumberOfSigns
                Case Is = 1
                    ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(iiScreenObjects).BoundingRectangle)
                Case Else
                    'String pasted:-----------------------------
                    ShowObjectPosition(DragObjects(pbDrawIndex).Objects(1).Rectangle)
            End Select

        End With

    End Function

    ''' <summary>
    ''' Ctrl+C copies to the word processor only while a selection frame is active.
    ''' </summary>
    Public Sub tbInputGlyphFoot_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbInputGlyphFoot.KeyDown
        If DragObjects(pbDrawIndex).Objects(1).State = -1 Then Exit Sub
        If My.Computer.Keyboard.CtrlKeyDown AndAlso e.KeyCode = Windows.Forms.Keys.C Then ClipBoardToWordWin()
    End Sub

    Public Sub tbInputGlyphFoot_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInputGlyphFoot.GotFocus
        MeActiveControl = "New"
        ' Tag keeps the text as it was when the box got focus.
        tbInputGlyphFoot.Tag = tbInputGlyphFoot.Text
    End Sub

    ''' <summary>
    ''' Accepts only digits in the page-number box. Backspace passes, Escape restores the number
    ''' saved in Tag, and Enter checks the number and then either jumps or shows an error.
    ''' </summary>
    Public Sub tbCurrentPage_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCurrentPage.KeyPress
        Dim KeyAscii As String = CStr(e.KeyChar)

        Select Case Asc(KeyAscii)

            Case 8
                Exit Sub

            Case 27
                tbCurrentPage.Text = tbCurrentPage.Tag.ToString
                Exit Sub

            Case 13
                tbCurrentPage.BackColor = Color.White
                Dim OKstate As Boolean = checkPagenumberFromUserInput(tbCurrentPage.Text)

                If Not OKstate Then
                    ' A red background marks the bad number, and the message gives the valid range
                    ' before the old number is restored.
                    tbCurrentPage.BackColor = Color.Red

                    GeneralMessage("E02.18.02", "Wrong Pagenumber: " & tbCurrentPage.Text & _
                         vbNewLine & "Type a valid pagenumber between " & CStr(PageCounter.InitialPageNumber) & " and " & _
                         lblPageCounter.Text)
                    tbCurrentPage.Text = tbCurrentPage.Tag.ToString
                Else
                    GotoPage(tbCurrentPage.Text)
                End If
                Exit Sub

            Case Else : If InStr("0123456789", KeyAscii, CompareMethod.Text) = 0 Then
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Maps a typed page number to an array index and shows that page.
    ''' </summary>
    Public Sub GotoPage(ByVal PageNumber As String)
        tbCurrentPage.BackColor = Color.White
        Dim iArrPagesPointer As Integer = get_iArrPagesPointer(CInt(PageNumber))

        SaveOldPage()
        ShowNewPage(iArrPagesPointer)
        ResetStackfrmVisualGlyph()

        'set position to deafult, so no position change void activated
        tbCurrentPage.Tag = tbCurrentPage.Text
        tbInputGlyphFoot.Focus()

    End Sub

    ''' <summary>
    ''' Tag is captured only while SuppressEvent is False. This handler sets it to True, so later
    ''' entries keep the earlier Tag until other code resets the flag.
    ''' </summary>
    Public Sub tbCurrentPage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCurrentPage.Enter
        If Not SuppressEvent Then tbCurrentPage.Tag = tbCurrentPage.Text
        SuppressEvent = True
    End Sub

    ''' <summary>
    ''' Leaving the box discards a number that was typed but not confirmed with Enter.
    ''' </summary>
    Public Sub tbCurrentPage_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCurrentPage.Leave
        tbCurrentPage.BackColor = Color.White
        tbCurrentPage.Text = tbCurrentPage.Tag.ToString
    End Sub

    ''' <summary>
    ''' Shows the page at an array index and repaints the left surface, plus the right one in
    ''' double-page mode. It ends with the left side active.
    ''' </summary>
    Public Sub GotoPage(ByVal iArrPagesPointer As Integer)
        SaveOldPage()
        ShowNewPage((iArrPagesPointer))
        ResetStackfrmVisualGlyph()

        pbDrawIndex = 0
        pbDraw(pbDrawIndex).Invalidate()
        If Page.DoublePage Then
            pbDrawIndex = 1
            pbDraw(pbDrawIndex).Invalidate()
        End If
        pbDrawIndex = 0

        'set position to deafult, so no position change void activated
        tbCurrentPage.Tag = tbCurrentPage.Text
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Returns the user page number for the given value, or -1 when it falls outside 0 to one below
    ''' the user number of the last page. For example, with a last user number of 10, any result
    ''' from 0 to 9 is returned and 10 gives -1.
    ''' </summary>
    Private Function getArrPagesPointer(ByVal newPageNumber As Integer) As Integer
        Dim UserPageNumberRight As Integer = getUserPageNumberFromArrPagesPointer(newPageNumber)
        Dim LastPageNumber As Integer = getPageCounter()
        Dim UserPageNumberLast As Integer = getUserPageNumberFromArrPagesPointer(LastPageNumber)

        If UserPageNumberRight < 0 Or UserPageNumberRight > UserPageNumberLast - 1 Then Return -1
        Return UserPageNumberRight

    End Function

End Class
