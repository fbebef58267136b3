' Context-menu and File-menu handlers for the main glyph form: editing the selected drawing object
' and creating, opening, saving and reloading documents. Each object edit works on the first entry
' of SelectedObjects.Pointer inside ScreenObjects(pbDrawIndex). It is framed by
' ObjectsToStackBeforeAction(2) and ObjectsToStackAfterAction(2), then the page picture box is
' invalidated. Modal dialogs are wrapped in hideFrmHieroglyphs/showFrmHieroglyphs. Opening runs
' SaveQuestionAndNewFile, then the file dialog, then OpenUserFile, which calls ReadNewFile to
' parse the header and page strings into ScreenObjects. Option Compare Text makes every string "="
' in this file case-insensitive.
Option Compare Text

Imports VisualGlyphPlus.modMessages
Imports VisualGlyphPlus.modGDI
Imports VisualGlyphPlus.modSelection
Imports VisualGlyphPlus.modActivation
Imports VisualGlyphPlus.modUserFile
Imports VisualGlyphPlus.modObjects
Imports VisualGlyphPlus.modCurveBounds
Imports VisualGlyphPlus.modZoom
Imports VisualGlyphPlus.modPageFormat
Imports VisualGlyphPlus.modStack
Imports VisualGlyphPlus.modRotation
Imports VisualGlyphPlus.modSpecialStringProcessing
Imports VisualGlyphPlus.modGlyphComposition
Imports VisualGlyphPlus.modVisualGlyph
Imports VisualGlyphPlus.modHieroGlyphs
Imports VisualGlyphPlus.modCursor
Imports VisualGlyphPlus.modRegistry
Imports VisualGlyphPlus.modFormattedText
Imports System.IO


Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Gemeinsame Editiermethoden"

    ''' <summary>
    ''' The action depends on the selected object's Type. Types 300-302 and 904-906 open the
    ''' rows/columns dialog. Type 312 flips the second flag in Text1. Type 303 raises the line value
    ''' in Text3 by 0.2 while it is below 2, so 1.0 reaches 2.0 after five clicks and then stops
    ''' changing.
    ''' </summary>
    Private Sub mnuObjects04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuObjects04.Click
        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()

        Dim SplittedText() As String
        Dim strRectangle As RectangleF
        Dim Line As Single

        ' Only the first selected object is edited, even when several are selected.
        Dim pNumber As Integer = SelectedObjects.Pointer(0)
        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            Select Case .Type
                Case 300, 301, 302, 904, 905, 906
                    strRectangle = .BlackBox
                    With frmEditRowsColumns
                        ' Places the dialog at the top-left corner of the tool strip that holds
                        ' the object menu items.
                        .Left = mnuObjects01.GetCurrentParent.Left
                        .Top = mnuObjects01.GetCurrentParent.Top
                    End With
                    frmEditRowsColumns.ShowDialog()
                    FileSaved = False
                    If frmEditRowsColumns.Cancel = True Then
                        ' Disposing the default form instance means the next access to
                        ' frmEditRowsColumns creates a fresh form instead of reusing the closed
                        ' one.
                        frmEditRowsColumns.Dispose()
                        showFrmHieroglyphs()
                        Exit Sub

                    Else
                        frmEditRowsColumns.Dispose()
                    End If
                Case 312
                    ' Text1 for type 312 must hold at least four comma-separated fields, or
                    ' indexing SplittedText throws. Field 1 is a "True"/"False" flag, so
                    ' "True,False,5,x" becomes "True,True,5,x". Any fields after the fourth are
                    ' not written back.
                    SplittedText = Split(.Text1, ",")
                    Dim Navigation As Boolean = Not CBool(SplittedText(1))
                    .Text1 = SplittedText(0) & "," & CStr(Navigation) & "," & SplittedText(2) & "," & SplittedText(3)
                    Dim newFrame As RectangleF
                    ' The flag changes the object's selection frame, so the frame is recomputed.
                    ' Drag object 1 (the frame), the size grip and the drag points are then moved
                    ' to match it.
                    newFrame = getSelectionFrameForOneObject(pNumber)
                    DragObjects(pbDrawIndex).Objects(1).Rectangle = newFrame
                    setSizeGripFrame1(newFrame)
                    ActivateDragPoints(newFrame)
                    modObjects.FileSaved = False
                Case 303
                    ' CSng and ToString both use the current culture, so Text3 round-trips only
                    ' while the culture is unchanged.
                    Line = CSng(.Text3)
                    If Line < 2 Then
                        Line = Line + 0.2
                        .Text3 = Line.ToString
                        modObjects.FileSaved = False
                    End If
            End Select
        End With

        ObjectsToStackAfterAction(2)
        pbDraw(pbDrawIndex).Invalidate()
        showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' Mirror of mnuObjects04 for types 303 and 312. The line value drops by 0.2 only while it is
    ''' at least 0.4, so 0.4 becomes 0.2 and then stays there. For type 312 the first flag of Text1
    ''' is flipped instead of the second.
    ''' </summary>
    Private Sub mnuObjects05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuObjects05.Click
        ObjectsToStackBeforeAction(2)

        Dim SplittedText() As String
        Dim selectionFrame As RectangleF
        Dim Line As Single

        Dim pNumber As Integer = SelectedObjects.Pointer(0)
        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            Select Case .Type
                Case 303
                    Line = CSng(.Text3)
                    If Line >= 0.4 Then
                        Line = Line - 0.2
                        .Text3 = Line.ToString
                    End If
                Case 312
                    SplittedText = Split(.Text1, ",")
                    Dim Navigation As Boolean = Not CBool(SplittedText(0))
                    .Text1 = CStr(Navigation) & "," & SplittedText(1) & "," & SplittedText(2) & "," & SplittedText(3)
                    selectionFrame = getSelectionFrameForOneObject(pNumber)
                    DragObjects(pbDrawIndex).Objects(1).Rectangle = selectionFrame
                    setSizeGripFrame1(selectionFrame)
                    ActivateDragPoints(selectionFrame)
            End Select
        End With
        modObjects.FileSaved = False
        ObjectsToStackAfterAction(2)
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Raises the pen width, stored as the third comma field of Text1, by 10. No type check is
    ''' made, so the selected object's Text1 needs at least four fields. A new width of 100 or more
    ''' is rejected: 85 becomes 95, and the next click (105) leaves 95.
    ''' </summary>
    Private Sub mnuObjects06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuObjects06.Click
        ObjectsToStackBeforeAction(2)

        Dim SplittedText() As String
        Dim PenWidth As Single
        Dim pNumber As Integer = SelectedObjects.Pointer(0)
        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            SplittedText = Split(.Text1, ",")
            PenWidth = CSng(SplittedText(2)) + 10
            If PenWidth < 100 Then
                .Text1 = SplittedText(0) & "," & SplittedText(1) & "," & PenWidth & "," & SplittedText(3)
                pbDraw(pbDrawIndex).Invalidate()
            End If
        End With
        modObjects.FileSaved = False
        ObjectsToStackAfterAction(2)
    End Sub

    ''' <summary>
    ''' Lowers the same third Text1 field by 10, accepting the result only when it is above 5. So 20
    ''' becomes 10, and the next click (0) is rejected and leaves 10.
    ''' </summary>
    Private Sub mnuObjects07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuObjects07.Click
        ObjectsToStackBeforeAction(2)

        Dim SplittedText() As String
        Dim PenWidth As Single
        Dim pNumber As Integer = SelectedObjects.Pointer(0)
        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            SplittedText = Split(.Text1, ",")
            PenWidth = CSng(SplittedText(2)) - 10
            If PenWidth > 5 Then
                .Text1 = SplittedText(0) & "," & SplittedText(1) & "," & PenWidth & "," & SplittedText(3)
                pbDraw(pbDrawIndex).Invalidate()
            End If
        End With
        modObjects.FileSaved = False
        ObjectsToStackAfterAction(2)
    End Sub

#End Region
#Region "Graphic Objects"
#Region "ContextMenuStrip1"
#Region "Text delete, edit, properties"

    ''' <summary>
    ''' Deletion only marks the object with State -1 after confirmation; it stays in the Objects
    ''' array.
    ''' </summary>
    Private Sub mnuTextDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextDelete.Click
        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()
        Dim DummyString As String = "Delete object"
        Dim x As Integer = MsgBox(DummyString, MsgBoxStyle.YesNo, "Message")
        showFrmHieroglyphs()
        ' 7 is MsgBoxResult.No, so answering No leaves the object untouched.
        If x = 7 Then Exit Sub


        Dim pNumber As Integer = SelectedObjects.Pointer(0)
        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            .State = -1
        End With
        ' The selection frame and size grip are hidden so they don't remain around a deleted
        ' object.
        DeactivateDragObjects()
        ObjectsToStackAfterAction(2)

        modObjects.FileSaved = False
        ClearObjectPosition()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Loads the selected text object's font and text into frmText and writes the edited values
    ''' back. It then rebuilds the selection frame for the current rotation angle, which is read
    ''' from TextProperties.RotationAngle rather than from the edit dialog.
    ''' </summary>
    Private Sub mnuTextEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextEdit.Click
        Dim RotationAngle As Short
        Dim strRectangle As RectangleF
        Dim bbox(3) As System.Drawing.PointF
        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()
        Dim pNumber As Integer = SelectedObjects.Pointer(0)

        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            frmText.Fontname = .Text2
            ' FontSize passes to the dialog as a string and comes back through CSng, so the dialog
            ' must return a numeric string.
            frmText.Fontsize = .FontSize.ToString
            frmText.Fontstyle = .FontStyle
            frmText.newText = .Text1
        End With
        frmText.ShowDialog()
        If frmText.Cancel Then
            frmText.Dispose()
            showFrmHieroglyphs()
            Exit Sub
        End If

        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            .Text1 = frmText.newText
            .Text2 = frmText.Fontname
            .FontStyle = frmText.Fontstyle
            .FontSize = CSng(frmText.Fontsize)
            modObjects.FileSaved = False
            RotationAngle = TextProperties.RotationAngle
            .Angle = RotationAngle
            Select Case RotationAngle
                Case 0
                    With ScreenObjects(pbDrawIndex).Objects(pNumber)
                        ' For unrotated text the bounding rectangle is the black box. The size
                        ' grip (drag object 2) sits in its bottom-right corner, inset by
                        ' SizeGripWidth: with X=100, Width=50 and SizeGripWidth=8 the grip's X is
                        ' 142.
                        .BoundingRectangle = .BlackBox
                        strRectangle = .BoundingRectangle
                        With DragObjects(pbDrawIndex)
                            .Objects(1).State = 0
                            .Objects(1).Rectangle = strRectangle
                            .Objects(2).State = 0
                            .Objects(2).Rectangle.X = strRectangle.X + strRectangle.Width - SizeGripWidth
                            .Objects(2).Rectangle.Y = strRectangle.Y + strRectangle.Height - SizeGripWidth
                        End With
                    End With
                Case Else
                    With ScreenObjects(pbDrawIndex).Objects(pNumber)
                        ' Rotated text gets the enclosing rectangle of the rotated box as its
                        ' frame, and the size grip is hidden (State -1), so only unrotated text
                        ' can be resized.
                        strRectangle = getBoundingRectangleRotatedText(.BlackBox, .Angle)
                        With DragObjects(pbDrawIndex)
                            .Objects(1).State = 0
                            .Objects(1).Rectangle = strRectangle
                            .Objects(2).State = -1
                        End With

                    End With
            End Select
        End With
        frmText.Dispose()
        ObjectsToStackAfterAction(2)
        pbDraw(pbDrawIndex).Invalidate()
        showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' Transfers angle, mirror, colour and centring between the object and frmTextProperties. The
    ''' colour is stored as an ARGB integer in BorderColor. Text3 holds the centring flag as
    ''' "True"/"False", taken from the dialog's checkbox.
    ''' </summary>
    Private Sub mnuTextProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextProperties.Click
        Dim rect1, rect2 As RectangleF
        Dim bbox(3) As System.Drawing.PointF
        ObjectsToStackBeforeAction(2)
        Dim pNumber As Integer = SelectedObjects.Pointer(0)
        hideFrmHieroglyphs()
        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            frmTextProperties.RotationAngle = .Angle
            frmTextProperties.Mirror = .Mirror
            frmTextProperties.Color = System.Drawing.Color.FromArgb(.BorderColor)
            frmTextProperties.CenterText = .Text3
        End With
        frmTextProperties.ShowDialog()
        If frmTextProperties.Cancel Then
            frmTextProperties.Dispose()
            showFrmHieroglyphs()
            Exit Sub
        End If

        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            .Mirror = frmTextProperties.Mirror
            .BorderColor = frmTextProperties.Color.ToArgb
            .Text3 = CStr(frmTextProperties.chkCenterText.Checked)
            ' Same frame logic as mnuTextEdit, except that BoundingRectangle is also stored for
            ' rotated text here.
            Select Case frmTextProperties.RotationAngle
                Case 0
                    .Angle = 0
                    .BoundingRectangle = .BlackBox
                    rect2 = .BlackBox
                    With DragObjects(pbDrawIndex)
                        .Objects(1).Rectangle = rect2
                        .Objects(2).State = 0
                        .Objects(2).Rectangle.X = rect2.X + rect2.Width - SizeGripWidth
                        .Objects(2).Rectangle.Y = rect2.Y + rect2.Height - SizeGripWidth
                    End With
                Case Else
                    .Angle = frmTextProperties.RotationAngle
                    rect1 = getBoundingRectangleRotatedText(.BlackBox, .Angle)
                    .BoundingRectangle = rect1
                    With DragObjects(pbDrawIndex)
                        .Objects(1).Rectangle = rect1
                        .Objects(2).State = -1
                    End With
            End Select
        End With
        ' The selection frame is shown in both branches; only the size grip depends on the angle.
        DragObjects(pbDrawIndex).Objects(1).State = 0
        frmTextProperties.Dispose()
        ObjectsToStackAfterAction(2)
        pbDraw(pbDrawIndex).Invalidate()
        showFrmHieroglyphs()
    End Sub

#End Region

#Region "Formatted text delete, edit"

    ''' <summary>
    ''' Same confirm-and-mark deletion as mnuTextDelete, without ClearObjectPosition.
    ''' </summary>
    Private Sub mnuFormattedTextDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFormattedTextDelete.Click
        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()
        Dim DummyString As String = "Delete object"
        Dim x As Integer = MsgBox(DummyString, MsgBoxStyle.YesNo, "Message")
        showFrmHieroglyphs()
        If x = 7 Then Exit Sub


        Dim pNumber As Integer = SelectedObjects.Pointer(0)
        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            .State = -1
        End With
        DeactivateDragObjects()
        ObjectsToStackAfterAction(2)
        modObjects.FileSaved = False
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub mnuFormattedTextEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFormattedTextEdit.Click
        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()
        Dim pNumber As Integer = SelectedObjects.Pointer(0)
        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            ' The text goes both to the dialog and to FormattedTextBackground. The edited result
            ' is read back from FormattedTextBackground.FormattedTextString, not from the dialog.
            frmFormattedText.ItemString = .Text1
            FormattedTextBackground.FormattedTextString = .Text1
            frmFormattedText.ShowDialog()
        End With
        If frmFormattedText.Cancel Then
            frmFormattedText.Dispose()
            frmFormattedText.Close()
            showFrmHieroglyphs()
            Exit Sub
        End If
        With ScreenObjects(pbDrawIndex).Objects(pNumber)
            .Text1 = FormattedTextBackground.FormattedTextString
            frmFormattedText.Dispose()
            frmFormattedText.Close()
            ObjectsToStackAfterAction(2)
            pbDraw(pbDrawIndex).Invalidate()
            showFrmHieroglyphs()
        End With
    End Sub
#End Region
#End Region
#End Region
#Region "File menu"
    ''' <summary>
    ''' MsgBoxStyle OkCancel (1) plus AbortRetryIgnore (2) gives 3, which is YesNoCancel, plus the
    ''' question icon. That is why the cases test Yes, No and Cancel. When the document is already
    ''' saved, no question is asked and x stays No, so the reset branch runs directly.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        hideFrmHieroglyphs()
        Dim x As MsgBoxResult = MsgBoxResult.No
        Dim DummyText As String = ""
        If FileSaved = False Then
            DummyText = "Save file"
            x = MsgBox(DummyText, MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, "New file")
        End If
        showFrmHieroglyphs()
        FormatCursor()
        Select Case x
            Case MsgBoxResult.Yes
                Dim LastFile As String = UserFilePathes.PathAndFileName
                If LastFile = "" Then
                    CreateDirectoriesAndSaveFiles()
                Else
                    ' After saving, the path is cleared so the new empty document has no file
                    ' name. The next Save then goes through CreateDirectoriesAndSaveFiles.
                    SaveFile(UserFilePathes.PathAndFileName)
                    UserFilePathes.PathAndFileName = ""
                End If
                ResetStackfrmVisualGlyph()
                NewFile()
                ResetFrmVisualGlyph()
                Me.Text = ""
            Case MsgBoxResult.No
                ResetStackfrmVisualGlyph()
                NewFile()
                ResetFrmVisualGlyph()
                Me.Text = ""
            Case MsgBoxResult.Cancel
                Exit Sub
        End Select
        Me.Text = "VisualGlyph+"
        Zoom100()
        ' Page 0 is placed at the left edge and page 1 directly to its right. With a page width of
        ' 800 pixels, page 1 starts at 800.
        pbDraw0.Left = 0
        pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
        FileSaved = True
        Me.tbInputGlyphFoot.Focus()
        ' Reuses the button handler with Nothing arguments to put the text cursor at the start of
        ' the line.
        btnSetCursorToLineBegin_Click(Nothing, Nothing)
        setRedCursor(0)
        pbDraw(0).Invalidate()
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim bStart As Boolean = True
        Dim DefaultDir As String = ""
        ' The current document is cleared before the file dialog opens, so cancelling the dialog
        ' leaves a new empty document.
        If Not SaveQuestionAndNewFile() Then Exit Sub
        With ofd
            .DefaultExt = "vgPlus"
            .FileName = ""
            .ValidateNames = True
            .Filter = "VisualGlyph.Net files (*.vgPlus)|*.vgPlus"
            Dim OriginalPath As String = System.Windows.Forms.Application.ExecutablePath
            .InitialDirectory = DefaultDir
            .Title = "Open VisualGlyph.Net file"
            Dim Erg As Integer = .ShowDialog()
            If Erg = DialogResult.Cancel Then
                showFrmHieroglyphs()
                Me.tbInputGlyphFoot.Focus()
                Exit Sub
            Else
                UserFilePathes.PathAndFileName = .FileName
                ' The chosen path is stored in the registry under regKeyLastFile, which is where
                ' btnLoadLastFile reads it from.
                bStart = WriteToRegistry(regKeyLastFile, UserFilePathes.PathAndFileName)
            End If
        End With

        OpenUserFile()
    End Sub

    ''' <summary>
    ''' The question about unsaved changes before a document is opened, then a new empty document.
    ''' False when the user cancels.
    ''' </summary>
    Private Function SaveQuestionAndNewFile() As Boolean
        hideFrmHieroglyphs()
        ' Only an unsaved document triggers the question, which uses the same YesNoCancel style
        ' value as btnNew. Yes saves first and No just continues. Cancel returns False before
        ' anything is reset, so the document stays as it was.
        If FileSaved = False Then
            Dim x As MsgBoxResult = MsgBox("Save file", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, "Question")
            showFrmHieroglyphs()
            Select Case x
                Case MsgBoxResult.Yes
                    Dim LastFile As String = UserFilePathes.PathAndFileName
                    If LastFile = "" Then
                        CreateDirectoriesAndSaveFiles()
                    Else
                        SaveFile(UserFilePathes.PathAndFileName)
                    End If
                Case MsgBoxResult.Cancel
                    Me.tbInputGlyphFoot.Focus()
                    Return False
            End Select
        End If
        FileSaved = True
        NewFile()
        ResetFrmVisualGlyph()
        Me.Text = ""
        ' The left page becomes the active one for the new document.
        pbDrawIndex = 0
        Return True
    End Function

    ''' <summary>
    ''' Reads UserFilePathes.PathAndFileName into the cleared document and sets the window up for it.
    ''' </summary>
    Private Sub OpenUserFile()
        Dim bStart As Boolean
        Try
            ' Start parameters are reset before the file is read. The StartParameters values used
            ' later (current page, active page index) are read after ReadNewFile has run.
            InitializeStartParameters()

            bStart = ReadNewFile(UserFilePathes.PathAndFileName)
            If Page.DoublePage Then
                ' pbDrawIndex is set to 1 for the duration of setNumericUpDownProperties and then
                ' set back to 0.
                pbDrawIndex = 1
                setNumericUpDownProperties()
                pbDrawIndex = 0
            End If
            ' When reading fails, an empty document replaces the partly read one. The code after
            ' the Try block still runs in that case.
            If bStart = False Then
                MessageWithDirAndFile("E02.28.01", "Invalid or no pages")
                NewFile()
                ResetFrmVisualGlyph()
                Me.Text = "VisualGlyph+"
                FormatCursor()
            End If

            If bStart Then
                SetRulerSizes()
                setRotationAngle()
                setButtonsWritingDirection()
                setButtonMirror()
                showFrmHieroglyphs()
                ResetUserInterface()
                DeactivateAllDragObjects()
                pbDraw0.Enabled = False
                pbDraw0.Enabled = True
                Me.tbInputGlyphFoot.Focus()
                Me.Text = "VisualGlyph+ (" & UserFilePathes.PathAndFileName & ")"
                GotoPage(StartParameters.tbCurrentPage)
            End If
            Zoom100()

            pbDraw0.Left = 0
            pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
            pbDrawIndex = StartParameters.pbDrawIndex
        Catch ex As Exception
            GeneralMessage("S02.02", ex.Message)
            SuppressEvent = True
            Application.DoEvents()
            SuppressEvent = False
            Exit Sub
        End Try

        ' The undo stack is emptied so the loaded state is the baseline. Then the document is
        ' marked as unchanged.
        ResetStackfrmVisualGlyph()
        setCursorOnLoadFile()
        setStartParameters()
        setAdditionalStartParameters()

        pbDraw(0).Invalidate()
        If Page.DoublePage Then pbDraw(1).Invalidate()
        ResetCurrentObject()
        modObjects.FileSaved = True
        Exit Sub
    End Sub

    ''' <summary>
    ''' Sets the start page-number control. A single page starts at 1 with step 1. With double
    ''' pages, NumberOfFirstPages 0 gives even numbers (2, 4, ...) and 1 gives odd numbers (1, 3,
    ''' ...). Other counts leave the control unchanged. SuppressEvent keeps ValueChanged handlers
    ''' from reacting while the values are set.
    ''' </summary>
    Private Sub setNumericUpDownProperties()
        Dim bStart As Boolean = True
        SuppressEvent = True
        If Page.DoublePage = False Then
            With nudPagecountInitialPagenumber
                .Minimum = 1
                .Increment = 1
                .Value = 1
            End With
        ElseIf Page.DoublePage = bStart Then
            Select Case Page.NumberOfFirstPages
                Case 0
                    With nudPagecountInitialPagenumber
                        .Minimum = 2
                        .Increment = 2
                        .Value = 2
                    End With
                Case 1
                    With nudPagecountInitialPagenumber
                        .Minimum = 1
                        .Increment = 2
                        .Value = 1
                    End With
            End Select
        End If
        SuppressEvent = False
        pbPreViewPagecount.Invalidate()
    End Sub

    ''' <summary>
    ''' Returns False only when the header or the page strings fail to parse. Otherwise the return
    ''' value stays True from the assignment after ReadHeader. Exceptions propagate to
    ''' OpenUserFile's Catch. The path is normalised through FileInfo, so PathAndFileName is rebuilt
    ''' as directory plus "\" plus name.
    ''' </summary>
    Private Function ReadNewFile(ByVal PathAndFileName As String) As Boolean
        Dim myFileinfo As New FileInfo(PathAndFileName)
        UserFilePathes.Name = myFileinfo.Name
        UserFilePathes.Path = myFileinfo.Directory.FullName
        UserFilePathes.PathAndFileName = UserFilePathes.Path & "\" & UserFilePathes.Name
        CreateSubfolders(UserFilePathes.Path)

        Dim bStartReading As Boolean
        Dim sFile As StreamReader = File.OpenText(PathAndFileName)
        ' Finally closes the reader on both early Return False exits and on exceptions.
        Try
        bStartReading = ReadHeader(sFile)
        ReadNewFile = True
        If bStartReading = False Then
            Return False
        End If

        ' The header must be read first because it supplies the rubric and page format. The page
        ' size, paper size and standard font height are derived from those before the page strings
        ' are parsed.
        btnSelectedRubric.Tag = Rubric.Number
        PageSizeMM = getPageSizeMM(Page.Format)
        setPbDrawPaperSize(PageSizeMM)

        Page.StandardFontHeight = getStandardFontHeight()
        SetCursorToNewRowCol(pbDrawIndex, RowColIndex01(0))
        bStartReading = ReadPageStrings(sFile)
        If bStartReading = False Then
            Return False
        End If

        Finally
            sFile.Close()
        End Try
        iArrPagesPointer = 0
        Dim intNumberOfPages As Integer = Page.NumberOfFirstPages
        ' With at most two first pages, reading starts at getFirstDataPage, and the background and
        ' margin objects are built. With more first pages, reading starts at index 0.
        If intNumberOfPages <= 2 Then
            iArrPagesPointer = getFirstDataPage()
            DrawScreenBackGround()
            MarginStringToMarginObjects(0, MarginString(0), SizeMMToPixel)
            If Page.DoublePage Then
                MarginStringToMarginObjects(1, MarginString(1), SizeMMToPixel)
            End If
        Else
            iArrPagesPointer = 0
        End If
        ' Converts the stored page string of the chosen page entry into drawable objects for page
        ' 0, scaled by SizeMMToPixel. Page 1 is converted the same way only for double pages.
        bStartReading = PageToArrObjects(arrPages(iArrPagesPointer).Page0, 0, SizeMMToPixel)
        If bStartReading Then
            Dim a As Integer = ScreenObjects(0).Objects.Length
            ScreenObjects(0).iCurrentObject = 0
        End If

        If Page.DoublePage Then
            bStartReading = PageToArrObjects(arrPages(iArrPagesPointer).Page1, 1, SizeMMToPixel)
            If bStartReading Then
                Dim a As Integer = ScreenObjects(1).Objects.Length
                ScreenObjects(1).iCurrentObject = 0
            End If
            pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
        End If

        setButtonsWritingDirection()
        ' Neither page has a current object after loading.
        ScreenObjects(0).iCurrentObject = -1
        ScreenObjects(1).iCurrentObject = -1
    End Function

    ''' <summary>
    ''' A document without a path goes through CreateDirectoriesAndSaveFiles; otherwise it is
    ''' written in place. The title then shows the resulting path.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If UserFilePathes.PathAndFileName = "" Then
            CreateDirectoriesAndSaveFiles()
        Else
            SaveFile(UserFilePathes.PathAndFileName)
        End If
        Me.Text = "VisualGlyph+ (" & UserFilePathes.PathAndFileName & ")"
        modObjects.FileSaved = True
        Me.tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Always takes the CreateDirectoriesAndSaveFiles route, then builds the title from the stored
    ''' path and name.
    ''' </summary>
    Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click
        hideFrmHieroglyphs()
        CreateDirectoriesAndSaveFiles()
        showFrmHieroglyphs()
        Me.Text = "VisualGlyph+ (" & UserFilePathes.Path & "\" & UserFilePathes.Name & ")"

        FileSaved = True
        Me.tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnLoadLastFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadLastFile.Click

        ' Uses the path stored by btnOpen. An empty value or a file that no longer exists stops
        ' with a message.
        Dim LastFile As String = ReadFromRegistry(regKeyLastFile)
        If LastFile = "" Then
            GeneralMessage("E02.24.01", "File not found")
            Me.tbInputGlyphFoot.Focus()
            Exit Sub
        End If

        Dim fi As New FileInfo(LastFile)
        If fi.Exists = False Then
            GeneralMessage("E02.24.02", "File <" & LastFile & "> not found")
            Me.tbInputGlyphFoot.Focus()
            Exit Sub
        End If
        ' Because of Option Compare Text, a path that differs only in letter case counts as the
        ' file already loaded.
        If LastFile = UserFilePathes.PathAndFileName Then
            MsgBox("E02.24.03 File already loaded")
            Exit Sub
        Else
            ReadFile(LastFile)
            setCursorOnLoadFile()
            Exit Sub
        End If
    End Sub

#End Region


End Class
