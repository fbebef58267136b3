' Sets up the main glyph-editing form and handles file drops and keyboard input. Load reads the
' glyph definitions and fonts first and quits the application if either fails. It then wires two
' drawing surfaces, picked through pbDrawIndex, and sets up units, page, paths and fonts, and
' enables file features only when activated. Arrow keys are routed through ProcessCmdKey into
' KeyDown, which moves the selection one step per press, saves an undo state once per run of
' presses, and refreshes the grip frames and position display. Other keys open help, copy the
' form, turn pages, or cancel an unfinished drawing.
Option Compare Text

Imports VisualGlyphPlus.cApplication
Imports System.Runtime.InteropServices

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    Private Sub frmVisualGlyph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmActivate.Dispose()

        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

        setAppPath()
        ' ReadGlyphDefinitions returns "OK" on success and any other string is shown as the error;
        ' under Option Compare Text this check ignores case.
        Dim sMessage As String = ReadGlyphDefinitions()
        If sMessage <> "OK" Then
            Call GeneralMessage("E02.27.01", sMessage)
            ' Application.Exit does not stop this handler, so Exit Sub is needed to skip the rest
            ' of the setup.
            ApplicationCancelled = True
            Application.Exit()
            Exit Sub
        End If

        InitializePageSettings()

        'Properties
        pbDraw(0) = pbDraw0
        ' Both surfaces go into pbDraw so later code can reach the active one as
        ' pbDraw(pbDrawIndex); surface 0 starts active.
        pbDraw(1) = pbDraw1
        pbDrawIndex = 0

        ' This Graphics, set to pixel units, is used only to measure the millimetre conversion and
        ' is disposed right after.
        Dim g As Graphics = pbDraw0.CreateGraphics
        g.PageUnit = GraphicsUnit.Pixel
        With pbDraw0
            .Left = 0
            .Top = 0
        End With

        SizeMMToPixel = ConvertMMToGraphicsUnit(g)
        g.Dispose()
        ' The pen width is the reciprocal of the width factor; if SizeMMToPixel.Width were 4,
        ' penWidthScreen would be 0.25.
        penWidthScreen = 1 / SizeMMToPixel.Width

        'Units
        setUnits()

        pnlBottom.BackColor = System.Drawing.Color.FromArgb(255, 72, 92, 127)

        'Page Size
        PageSizeMM = getPageSizeMM("A4")
        ' The same standard size fills both places in the label.
        grbFontSize.Text = "Font Size: " & CInt(Page.StandardFontsize) & " (" & CInt(Page.StandardFontsize) & ")"

        'File
        emfFilePath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ApplicationPath = Application.StartupPath

        'New File
        NewFile()

        Me.Text = "VisualGlyph+"

        'Cursor
        FormatCursor()

        'Properties
        tbInputGlyphFoot.Select()
        ' User paths start at AppPath, which setAppPath fills, with every other path empty.
        UserFilePathes.Path = AppPath
        UserFilePathes.PathAndFileName = ""
        UserFilePathes.Name = ""
        UserFilePathes.PathImages = ""
        UserFilePathes.PathBitmaps = ""
        UserFilePathes.PathVectorGlyphs = ""
        UserFilePathes.PathBitmapBrushes = ""
        AssociateExtension(AppPath)

        'Bitmap
        bmp(0).CreateNewBmp = True
        ' Both bitmap slots are flagged so a new bitmap is built for each.
        bmp(1).CreateNewBmp = True

        'Font
        setSubFontPosition("Latin")
        FillListWithFontSizes(cbFontSizes, 1)
        FillListWithFontSizes(cbPagecountFontSize, 1)
        cbFontSizes.Text = TextEffects.FontSize.ToString
        ' A failed font list quits the application the same way a failed glyph definition read
        ' does.
        If Not FillListWithFontNames(cbFontNames) Then
            Call GeneralMessage("E02.27.02", "Missing .vgPlus Font")
            ApplicationCancelled = True
            Application.Exit()
            Exit Sub
        End If

        FillListWithSubFonts("Arial", cbSubFonts)

        ' The page-counter font list comes from the fonts installed on the system, separate from
        ' the glyph fonts above.
        For Each f As FontFamily In (New System.Drawing.Text.InstalledFontCollection).Families
            cbPagecountFont.Items.Add(f.Name)
        Next
        cbPagecountFont.Text = "Arial"
        cbPagecountAlignment.SelectedIndex = 0

        cbSubFonts.Text = "Latin"

        'AllowDrop
        Me.AllowDrop = True

        ResetStackfrmVisualGlyph()

        ' A single -1 entry means nothing is selected; KeyDown checks Pointer(0) against -1.
        ReDim SelectedObjects.Pointer(0)
        SelectedObjects.Pointer(0) = -1

        ' The reset notice sits exactly over the glyph input box; Escape hides it again after
        ' cancelling a drawing.
        lblResetInfo.Left = tbInputGlyphFoot.Left
        lblResetInfo.Top = tbInputGlyphFoot.Top
        lblResetInfo.Width = tbInputGlyphFoot.Width

        nudPagecountInitialPagenumber.Value = 1
        txtPageCounterPositionY.Text = CInt(PageCounter.rectPageCounterLeft.Y).ToString

        'Cursor
        MouseAction = 1

        ' Without activation, opening, saving, export and clipboard features are disabled and the
        ' activate button is shown.
        If VisualGlyphActivated = False Then
            Me.Text = "VisualGlyph+ (Test Version)"
            btnOpen.Enabled = False
            btnLoadLastFile.Enabled = False
            btnSave.Enabled = False
            btnSaveAs.Enabled = False
            btnExportSVG.Enabled = False
            btnClipBoardToWord.Enabled = False
            btnClipToBoardWordClip.Enabled = False
            btnClipBoardBitmap.Enabled = False
            btnActivate2.Enabled = True
            btnDeactivate.Enabled = False
            btnActivate1.Visible = True
            btnFileExport.Enabled = False
            btnFileImport.Enabled = False
        ElseIf VisualGlyphActivated = True Then
            btnActivate2.Enabled = False
            btnDeactivate.Enabled = True
            btnFileExport.Enabled = True
            btnFileImport.Enabled = True

            ' Only an activated copy opens a file passed on the command line, and only the first
            ' argument is used.
            If My.Application.CommandLineArgs.Count <> 0 Then
                Dim sFile As String = My.Application.CommandLineArgs(0).ToString

                FileSaved = True
                ReadFile(sFile)
            End If
        End If

        FileSaved = True

        ScreenObjectsBeforeEdit = Nothing

        setRedCursor(pbDrawIndex)

        ResetCurrentObject()
    End Sub


    ''' <summary>
    ''' Only file drops get the Copy effect; other data keeps no effect, so DragDrop is not raised
    ''' for it.
    ''' </summary>
    Private Sub frmVisualGlyph_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub frmVisualGlyph_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
        ' Only the first dropped file is read; any others are ignored.
        Dim sFile() As String = e.Data.GetData(DataFormats.FileDrop)
        Dim infile As String = sFile(0)
        ReadFile(infile)
    End Sub

    Protected Overloads Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keydata As System.Windows.Forms.Keys) As Boolean
        ' Arrow keys would normally go to the focused control for navigation; sending them to
        ' OnKeyDown runs the form's KeyDown instead. KeyData includes modifiers, so Shift+Right
        ' does not match and goes to the base handling.
        If keydata = System.Windows.Forms.Keys.Right Or keydata = System.Windows.Forms.Keys.Left Or keydata = System.Windows.Forms.Keys.Up Or keydata = System.Windows.Forms.Keys.Down Then
            Me.OnKeyDown(New System.Windows.Forms.KeyEventArgs(keydata))
            Return True
        Else
            Return MyBase.ProcessCmdKey(msg, keydata)
        End If
    End Function

    Private Sub frmVisualGlyph_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Under Option Compare Text this also matches "C"; nothing is done either way, and
        ' ControlPressed is always cleared.
        If e.KeyChar = "c" Then
            If ControlPressed Then
            End If
        End If
        ControlPressed = False
    End Sub

    Private Sub frmVisualGlyph_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' PageUp calls NextPage and PageDown calls PreviousPage, and both leave at once. The other
        ' keys here fall through to the move logic below.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Menu
            Case System.Windows.Forms.Keys.F1
                ShowHelp(1)
            Case System.Windows.Forms.Keys.F3
                FormToClipboard(Me)
            Case System.Windows.Forms.Keys.PageUp
                NextPage()
                Exit Sub
            Case System.Windows.Forms.Keys.PageDown
                PreviousPage()
                Exit Sub
            Case System.Windows.Forms.Keys.Escape
                ' Escape only acts while a complex object is being drawn. The glyph form is hidden
                ' around the question so it cannot cover it.
                If isComplexObjectInProgress(SelectedObjects.newObjectType) Then
                    hideFrmHieroglyphs()
                    Dim msg As Integer = MsgBox("Delete Current Drawing?", vbYesNo, "Question")
                    showFrmHieroglyphs()
                    If msg = vbYes Then
                        lblResetInfo.Visible = False
                        ' The newest object is dropped. With one object the array becomes Nothing
                        ' and the index -1. With three, intLatestObjectIndex is 2, the ReDim keeps
                        ' indices 0 to 1, and iCurrentObject goes down by one.
                        Dim intLatestObjectIndex As Integer = ScreenObjects(pbDrawIndex).Objects.Length - 1
                        Select Case intLatestObjectIndex
                            Case 0
                                ScreenObjects(pbDrawIndex).Objects = Nothing
                                ScreenObjects(pbDrawIndex).iCurrentObject = -1
                            Case Else
                                ScreenObjects(pbDrawIndex).iCurrentObject -= 1
                                ReDim Preserve ScreenObjects(pbDrawIndex).Objects(intLatestObjectIndex - 1)
                        End Select
                        ResetCurrentObject()
                        pbDraw(pbDrawIndex).Invalidate()
                    End If
                End If
        End Select


        ' While the first drag object has State -1, the second is set to -1 too and no arrow
        ' movement happens.
        If DragObjects(pbDrawIndex).Objects(1).State = -1 Then
            DragObjects(pbDrawIndex).Objects(2).State = -1
            Exit Sub
        End If

        ' Ctrl or Alt held stops the nudge, so modified arrows never move objects.
        If My.Computer.Keyboard.CtrlKeyDown Or My.Computer.Keyboard.AltKeyDown Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Down
                Dim ox As Integer = 0
                Dim oy As Integer = 0
                ' Counts the arrow KeyDowns, auto-repeat included; KeyUp clears the count. Only the
                ' press that brings it to 1 stores the undo state below. Other keys are not counted,
                ' as a message they open may take their release.
                iKeyPressed = iKeyPressed + 1
                If iKeyPressed = 1 Then
                    ' Since only the first counted press saves state, one held arrow key undoes as
                    ' a single step.
                    ObjectsToStackBeforeAction(2)
                End If
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Left
                        ox = -1
                    Case System.Windows.Forms.Keys.Right
                        ox = 1
                    Case System.Windows.Forms.Keys.Up
                        oy = -1
                    Case System.Windows.Forms.Keys.Down
                        oy = 1
                End Select

                MoveSelectedObjects(ox, oy)

                ' The selection rectangle is moved by the same offset as the objects so it stays
                ' aligned with them.
                With DragObjects(pbDrawIndex).Objects(1).Rectangle
                    .X = .X + ox : .Y = .Y + oy
                End With

                Dim hSelectedObject As Integer = SelectedObjects.Pointer(0)
                ' With nothing selected, only the redraw below runs.
                If hSelectedObject <> -1 Then
                    If SelectedObjects.Pointer.Length = 1 Then
                        Dim Type As Integer = ScreenObjects(pbDrawIndex).Objects(hSelectedObject).Type
                        ' For one selected object, types 1 to 4 and 1002 to 1502 leave the grips
                        ' alone. Type 308 resets both grip frames, type 307 shows the second drag
                        ' object (State 0) and moves it too, and other types reset the first grip
                        ' frame.
                        Select Case Type
                            Case 1, 2, 4, 3
                            Case 1002, 1102, 1202, 1302, 1402, 1502
                            Case 308
                                setSizeGripFrame1(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                                Dim o As RectangleF = getSelectionFrameForOneObject(hSelectedObject)
                                setSizeGripFrame2(o)
                            Case 307
                                With DragObjects(pbDrawIndex).Objects(2)
                                    .State = 0 : .Rectangle.X = .Rectangle.X + ox : .Rectangle.Y = .Rectangle.Y + oy
                                End With
                            Case Else
                                setSizeGripFrame1(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                        End Select
                    End If

                    ' One selected object reports its own bounding rectangle; a group reports the
                    ' shared selection rectangle.
                    If SelectedObjects.Pointer.Length = 1 Then
                        ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(hSelectedObject).BoundingRectangle)
                    Else
                        ShowObjectPosition(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                    End If
                End If

                pbDraw(pbDrawIndex).Invalidate()
        End Select
    End Sub

End Class
