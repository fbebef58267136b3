' Handles key releases, form closing, painting and mouse input for a canvas that shows one or two
' page picture boxes, pbDraw(FIRST) and pbDraw(SECOND). Per-page drawing state lives in
' ScreenObjects and DragObjects, indexed by page. The shared pbDrawIndex chooses which page every
' helper works on. Mouse handlers therefore switch the active page, recolour the page frames and
' then pass the event to common pbDraw_* routines, while paint handlers set the index only for the
' duration of the paint. Key releases route clipboard shortcuts, resize the drag rectangle with
' Ctrl, resize the selected object itself with Alt, and report position and call
' ObjectsToStackAfterAction after plain arrow keys.
Option Compare Text

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    Private Sub frmVisualGlyph_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        ' Every arrow key release changes a coordinate or size by this many units.
        Const MOVE_SIZE = 1

        Dim KeyCodeAlt As Boolean
        Dim iKey As Integer = 1
        Dim sInput As String

        ' The shared key-pressed marker is cleared on every release, before any early exit below
        ' can skip it.
        iKeyPressed = 0

        ' Ctrl shortcuts that need no selection are checked first, and each exits when it acts;
        ' Ctrl+Delete with a drag State other than 0 falls through to the general handling below.
        If My.Computer.Keyboard.CtrlKeyDown = True Then
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.D0
                    My.Forms.frmInputBox.ShowDialog()
                    If My.Forms.frmInputBox.LoginCancelled = True Then
                        My.Forms.frmInputBox.Dispose()
                        Exit Sub
                    End If
                    sInput = My.Forms.frmInputBox.InputText
                    My.Forms.frmInputBox.Dispose()
                    ' String.Compare with ignoreCase False demands an exact, case-sensitive match;
                    ' Option Compare Text affects only the = operator and not this call. The admin
                    ' dialog opens only on a match, and nothing happens otherwise.
                    If String.Compare(sInput, "ADMIN_PASSWORD", False) = 0 Then
                        My.Forms.frmAdmin.ShowDialog()
                        My.Forms.frmAdmin.Dispose()
                    End If
                    Exit Sub

                Case System.Windows.Forms.Keys.Delete
                    If DragObjects(pbDrawIndex).Objects(1).State = 0 Then
                        DeleteObject()
                        Exit Sub
                    End If

            End Select
        End If

        Select Case e.KeyCode

            Case System.Windows.Forms.Keys.Tab
                ' Tab only matters in double-page mode: the red cursor moves, the first page
                ' repaints, and the second box is re-placed flush against the right edge of the
                ' first before it repaints.
                If modPageFormat.Page.DoublePage = True Then
                    Call setRedCursor(pbDrawIndex)
                    pbDraw(0).Invalidate()
                    pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                    pbDraw(1).Invalidate()
                End If

            Case Else
                ' While the page number box has focus these guards are skipped, so every branch
                ' below checks iArrPointer = -1 again before it indexes ScreenObjects.
                If tbCurrentPage.Focused = False Then
                    If IsNothing(ScreenObjects(pbDrawIndex).Objects) = True Then Exit Sub
                    If SelectedObjects.Pointer(0) = -1 Then Exit Sub
                End If
                Dim iArrPointer = SelectedObjects.Pointer(0)

                ' KeyCodeAlt is always True here, so the If/ElseIf picks the Ctrl branch when Ctrl
                ' is held, the Alt branch when only Alt is held, and the final Else when neither
                ' is held.
                KeyCodeAlt = True
                If KeyCodeAlt = My.Computer.Keyboard.CtrlKeyDown Then
                    ' Drag state 0 is the condition the Copy and Cut shortcuts need; Paste runs
                    ' whatever the state is.
                    Dim iState As Integer = DragObjects(pbDrawIndex).Objects(1).State
                    Select Case e.KeyCode
                        Case System.Windows.Forms.Keys.C
                            If iState = 0 Then
                                CutOrCopy("Copy")
                                pbDraw(pbDrawIndex).Invalidate()
                                Exit Sub
                            End If
                        Case System.Windows.Forms.Keys.X
                            If iState = 0 Then
                                CutOrCopy("Cut")
                                pbDraw(pbDrawIndex).Invalidate()
                                Exit Sub
                            End If
                        Case System.Windows.Forms.Keys.V
                            Paste()
                            pbDraw(pbDrawIndex).Invalidate()
                            Exit Sub
                    End Select

                    ' State -1 means no drag rectangle is active, so resizing is skipped.
                    If DragObjects(pbDrawIndex).Objects(1).State = -1 OrElse iArrPointer = -1 Then Exit Sub
                    Select Case ScreenObjects(pbDrawIndex).Objects(iArrPointer).Type
                        Case 1, 2, 3, 4

                            Select Case e.KeyCode
                                ' Ctrl+arrow changes only the drag rectangle and not the stored
                                ' object. Left and Up grow toward that side while the opposite
                                ' edge stays fixed: X=10 and Width=20 become X=9 and Width=21, so
                                ' the right edge stays at 30.
                                Case System.Windows.Forms.Keys.Right
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Width += MOVE_SIZE
                                Case System.Windows.Forms.Keys.Down
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Height += MOVE_SIZE
                                Case System.Windows.Forms.Keys.Left
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.X -= MOVE_SIZE
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Width += MOVE_SIZE
                                Case System.Windows.Forms.Keys.Up
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Y -= MOVE_SIZE
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Height += MOVE_SIZE
                            End Select
                            ' For types 1 to 4 the second drag object is switched off after the
                            ' resize.
                            DragObjects(pbDrawIndex).Objects(2).State = -1
                            ShowObjectPosition(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                            pbDraw(pbDrawIndex).Invalidate()

                        Case Else
                            Select Case e.KeyCode
                                Case System.Windows.Forms.Keys.Right
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Width += MOVE_SIZE
                                    ShowObjectPosition(DragObjects(pbDrawIndex).Objects(1).Rectangle)

                                Case System.Windows.Forms.Keys.Left
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.X -= MOVE_SIZE
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Width += MOVE_SIZE
                                    ShowObjectPosition(DragObjects(pbDrawIndex).Objects(1).Rectangle)

                                Case System.Windows.Forms.Keys.Down
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Height += MOVE_SIZE
                                    ShowObjectPosition(DragObjects(pbDrawIndex).Objects(1).Rectangle)

                                Case System.Windows.Forms.Keys.Up
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Y -= MOVE_SIZE
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Height += MOVE_SIZE
                                    ShowObjectPosition(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                            End Select
                            ' Other types get their size-grip frame rebuilt around the new
                            ' rectangle if they are rectangle-based, and types 602, 601 and 100
                            ' always get it rebuilt.
                            If isObjectRectangleBased(ScreenObjects(pbDrawIndex).Objects(iArrPointer).Type) = True Then setSizeGripFrame1(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                            Select Case ScreenObjects(pbDrawIndex).Objects(iArrPointer).Type
                                Case 602, 601, 100
                                    setSizeGripFrame1(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                            End Select
                    End Select
                    pbDraw(pbDrawIndex).Invalidate()
                    Exit Sub

                ElseIf KeyCodeAlt = My.Computer.Keyboard.AltKeyDown Then
                    ' Alt+arrow resizes the stored object: the drag rectangle, BlackBox and
                    ' BoundingRectangle all change by the same step, so they stay the same size.
                    If DragObjects(pbDrawIndex).Objects(1).State = -1 OrElse iArrPointer = -1 Then Exit Sub
                    Select Case ScreenObjects(pbDrawIndex).Objects(iArrPointer).Type
                        ' Types 1 to 4 ignore Alt resizing.
                        Case 1, 2, 4, 3

                        ' Type 200 responds only to Left and Right. Unlike Ctrl, Left shrinks the
                        ' width and leaves X alone: a width of 20 becomes 19.
                        Case 200
                            Select Case e.KeyCode
                                Case System.Windows.Forms.Keys.Right
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Width += MOVE_SIZE
                                    ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox.Width += MOVE_SIZE
                                    ScreenObjects(pbDrawIndex).Objects(iArrPointer).BoundingRectangle.Width += MOVE_SIZE
                                Case System.Windows.Forms.Keys.Left
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Width -= MOVE_SIZE
                                    ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox.Width -= MOVE_SIZE
                                    ScreenObjects(pbDrawIndex).Objects(iArrPointer).BoundingRectangle.Width -= MOVE_SIZE
                            End Select
                            setSizeGripFrame1(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                            ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox)
                            pbDraw(pbDrawIndex).Invalidate()

                        ' Type 201 is the vertical counterpart and responds only to Up and Down.
                        Case 201
                            Select Case e.KeyCode
                                Case System.Windows.Forms.Keys.Down
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Height += MOVE_SIZE
                                    ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox.Height += MOVE_SIZE
                                    ScreenObjects(pbDrawIndex).Objects(iArrPointer).BoundingRectangle.Height += MOVE_SIZE
                                Case System.Windows.Forms.Keys.Up
                                    DragObjects(pbDrawIndex).Objects(1).Rectangle.Height -= MOVE_SIZE
                                    ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox.Height -= MOVE_SIZE
                                    ScreenObjects(pbDrawIndex).Objects(iArrPointer).BoundingRectangle.Height -= MOVE_SIZE
                            End Select
                            setSizeGripFrame1(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                            ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox)
                            pbDraw(pbDrawIndex).Invalidate()

                        Case Else
                            ' Rectangle-based types accept all four arrows. Right and Down grow,
                            ' Left and Up shrink, and the top-left corner never moves.
                            If isObjectRectangleBased(ScreenObjects(pbDrawIndex).Objects(iArrPointer).Type) = True Then

                                Select Case e.KeyCode
                                    Case System.Windows.Forms.Keys.Right
                                        DragObjects(pbDrawIndex).Objects(1).Rectangle.Width += MOVE_SIZE
                                        ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox.Width += MOVE_SIZE
                                        ScreenObjects(pbDrawIndex).Objects(iArrPointer).BoundingRectangle.Width += MOVE_SIZE
                                    Case System.Windows.Forms.Keys.Left
                                        DragObjects(pbDrawIndex).Objects(1).Rectangle.Width -= MOVE_SIZE
                                        ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox.Width -= MOVE_SIZE
                                        ScreenObjects(pbDrawIndex).Objects(iArrPointer).BoundingRectangle.Width -= MOVE_SIZE
                                    Case System.Windows.Forms.Keys.Down
                                        DragObjects(pbDrawIndex).Objects(1).Rectangle.Height += MOVE_SIZE
                                        ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox.Height += MOVE_SIZE
                                        ScreenObjects(pbDrawIndex).Objects(iArrPointer).BoundingRectangle.Height += MOVE_SIZE
                                    Case System.Windows.Forms.Keys.Up
                                        DragObjects(pbDrawIndex).Objects(1).Rectangle.Height -= MOVE_SIZE
                                        ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox.Height -= MOVE_SIZE
                                        ScreenObjects(pbDrawIndex).Objects(iArrPointer).BoundingRectangle.Height -= MOVE_SIZE
                                End Select
                                setSizeGripFrame1(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                                ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(iArrPointer).BlackBox)
                                pbDraw(pbDrawIndex).Invalidate()

                            End If
                    End Select

                Else
                    ' With no modifier this handler does not move anything itself; it shows the
                    ' resulting position and records the result.
                    Select Case e.KeyCode

                        Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Down

                            If iArrPointer = -1 Then Exit Sub
                            ' With one selected object its own bounding rectangle is shown; with
                            ' several, the drag rectangle that surrounds the group is shown.
                            Dim RectanglesPointerLength As Integer = SelectedObjects.Pointer.Length
                            If RectanglesPointerLength = 1 Then
                                ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(iArrPointer).BoundingRectangle)
                            Else
                                ShowObjectPosition(DragObjects(pbDrawIndex).Objects(1).Rectangle)
                            End If

                            ObjectsToStackAfterAction(2)

                    End Select

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Asks whether to save on exit. Cases are tried in order: no file path first, then the saved
    ''' flag.
    ''' </summary>
    Private Sub frmVisualGlyph_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim v As Boolean = True

        ' Nothing is asked when the form was never activated or the application is already
        ' cancelling.
        If VisualGlyphActivated = False Then Exit Sub
        If ApplicationCancelled = True Then Exit Sub

        hideFrmHieroglyphs()
        Select Case True
            Case UserFilePathes.PathAndFileName = ""
                ' With no path yet, Yes always reaches the empty-path case, so new directories and
                ' files are created. No leaves e.Cancel as it was, and Cancel keeps the form open.
                Dim Msg = MsgBox("Save file", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Exit program")
                Select Case Msg
                    Case MsgBoxResult.Yes
                        Select Case UserFilePathes.PathAndFileName
                            Case ""
                                CreateDirectoriesAndSaveFiles()
                            Case Else
                                SaveFile(UserFilePathes.PathAndFileName)
                        End Select
                    Case MsgBoxResult.No
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                End Select
            ' A saved document needs only an exit confirmation, and No keeps the form open.
            Case FileSaved = True
                Dim Msg = MsgBox("Exit Program", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit program")
                Select Case Msg
                    Case MsgBoxResult.Yes
                        e.Cancel = False
                    Case MsgBoxResult.No
                        e.Cancel = True
                End Select
            ' An unsaved document with a path is saved to that path on Yes. Yes and No both let
            ' the close proceed, and Cancel keeps the form open.
            Case FileSaved = False
                Dim Msg = MsgBox("Save file", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Exit program")
                Select Case Msg

                    Case MsgBoxResult.Yes
                        Select Case UserFilePathes.PathAndFileName
                            Case ""
                                CreateDirectoriesAndSaveFiles()
                            Case Else
                                SaveFile(UserFilePathes.PathAndFileName)
                        End Select
                        e.Cancel = False

                    Case MsgBoxResult.No
                        e.Cancel = False

                    Case MsgBoxResult.Cancel
                        e.Cancel = True

                End Select

            Case Else
                If v = True Then
                End If
        End Select

    End Sub

    Private Sub pbDraw0_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbDraw0.Paint
        ' Helpers read pbDrawIndex to pick the page arrays, so it is pointed at this box for the
        ' paint and then restored. Without the restore, a repaint would change which page is
        ' active.
        Dim pbDrawIndexTemp As Integer = pbDrawIndex
        pbDrawIndex = FIRST
        pbDrawPaint(e)
        pbDrawIndex = pbDrawIndexTemp
    End Sub

    Private Sub pbDraw1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbDraw1.Paint

        Dim pbDrawIndexTemp As Integer = pbDrawIndex
        pbDrawIndex = SECOND
        pbDrawPaint(e)
        pbDrawIndex = pbDrawIndexTemp

    End Sub

    ''' <summary>
    ''' Both page boxes paint through here.
    ''' </summary>
    Private Sub pbDrawPaint(ByRef e As System.Windows.Forms.PaintEventArgs)

        Dim g As System.Drawing.Graphics = e.Graphics

        g.PageUnit = Drawing.GraphicsUnit.Pixel
        ' Stored objects are drawn first, then the drag rectangles and grips on top of them.
        DrawObjects(g, ScreenObjects(pbDrawIndex).Objects, False)
        DrawDragObjects(g, DragObjects(pbDrawIndex).Objects)

    End Sub

    Private Sub pbDraw0_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbDraw0.MouseLeave
        pbDraw_MouseLeave(e)
    End Sub

    Private Sub pbDraw1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbDraw1.MouseLeave
        pbDraw_MouseLeave(e)
    End Sub

    ''' <summary>
    ''' Both boxes route here and use pbDrawIndex, not the sender, to pick the page.
    ''' </summary>
    Private Sub pbDraw_MouseLeave(ByVal e As System.EventArgs)

        Dim ScreenPoint As Drawing.Point = New Drawing.Point
        Dim xMove As Single
        Dim yMove As Single

        If isComplexObjectInProgress(SelectedObjects.newObjectType) = True Then
            ' While a multi-step object is being built, the cursor is pulled back to the last
            ' recorded mouse position, scaled by zoom. For example, xMove 50 at ZoomFactor 2 lands
            ' 100 pixels right of the box's left edge.
            xMove = MouseXY.xMove * ZoomFactor
            yMove = MouseXY.yMove * ZoomFactor
            ScreenPoint = New Drawing.Point(pbDraw(pbDrawIndex).Location.X + CInt(xMove), pbDraw(pbDrawIndex).Location.Y + CInt(yMove))
            ' The box location is in its parent's coordinates, so the parent converts the point to
            ' screen coordinates.
            Cursor.Position = pbDraw(pbDrawIndex).Parent.PointToScreen(ScreenPoint)
        End If


    End Sub

    Private Sub pbDraw0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw0.MouseDown

        Dim rArea As RectangleF

        ' Input is ignored until MouseUp clears this flag, so the click that brought focus back
        ' from another program does nothing.
        If GotFocusFromExternalProg Then Exit Sub
        tbCurrentPage.Text = getUserPageNumberFromArrPagesPointer(iArrPagesPointer)

        ' Clicking the left page while the right one is active clears the selection and rotation
        ' pointer, paints the right frame light blue, drops its drag objects and resets the stack,
        ' before the left page becomes active.
        If pbDrawIndex = SECOND Then

            SelectedObjects.RotatePointer = -1
            SelectedObjects.Pointer(0) = -1

            DragObjects(SECOND).Objects(0).BackColor = Color.LightBlue.ToArgb
            DragObjects(SECOND).Objects(0).BorderColor = Color.LightBlue.ToArgb
            rArea = DragObjects(SECOND).Objects(0).Rectangle
            rArea.X = (rArea.X + 1) * ZoomFactor
            rArea.Y = (rArea.Y + 1) * ZoomFactor
            rArea.Width = rArea.Width * ZoomFactor
            rArea.Height = rArea.Height * ZoomFactor
            DeactivateDragObjects()
            Call ResetStackfrmVisualGlyph()
            ' Hiding the right page's drag selection stops it from being drawn after its repaint.
            DragObjects(SECOND).Objects(1).State = -1

            ' The right box is re-placed flush against the left one before it repaints.
            pbDraw(SECOND).Left = pbDraw(FIRST).Left + pbDraw(FIRST).Width
            pbDraw(SECOND).Invalidate()
        End If

        pbDrawIndex = FIRST

        ' The flag is raised around the programmatic value change so code that checks it can tell
        ' it apart from user input.
        SuppressEventSetCursor = True
        nudSetCursor.Value = RowColIndex01(pbDrawIndex)
        SuppressEventSetCursor = False

        Page.LeftRightPage = pbDrawIndex
        ' A red fill with a black border marks the active page frame.
        DragObjects(FIRST).Objects(0).BackColor = Color.Red.ToArgb
        DragObjects(FIRST).Objects(0).BorderColor = Color.Black.ToArgb


        ' The common handler runs only after pbDrawIndex and LeftRightPage point at this page.
        pbDraw_MouseDown(e)
        tbInputGlyphFoot.Focus()

    End Sub

    Private Sub pbDraw0_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw0.MouseMove
        ' The cursor is reset on every move, even when the move is ignored.
        pbDraw0.Cursor = Cursors.Default

        If GotFocusFromExternalProg Then Exit Sub


        ' Moves over the inactive page are ignored, so drag logic only ever runs on the active
        ' page.
        If pbDrawIndex = SECOND Then Exit Sub
        pbDraw_MouseMove(e)

    End Sub

    Private Sub pbDraw0_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw0.MouseUp

        ' Releasing the button re-enables mouse input that a focus change from another program had
        ' blocked.
        GotFocusFromExternalProg = False
        pbDraw_MouseUp(e)

    End Sub

    Private Sub pbDraw1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw1.MouseDown

        Dim rArea As RectangleF
        Dim userPageNumber As Integer

        If GotFocusFromExternalProg Then Exit Sub
        ' The shown page number is the left page's number plus the current index. When the left
        ' page was active, one more is added so the number steps past it.
        userPageNumber = getUserPageNumberFromArrPagesPointer(iArrPagesPointer) + pbDrawIndex

        If pbDrawIndex = FIRST Then

            SelectedObjects.RotatePointer = -1
            SelectedObjects.Pointer(0) = -1

            DragObjects(FIRST).Objects(0).BackColor = Color.LightBlue.ToArgb
            DragObjects(FIRST).Objects(0).BorderColor = Color.LightBlue.ToArgb
            rArea = DragObjects(FIRST).Objects(0).Rectangle
            rArea.X = (rArea.X + 1) * ZoomFactor
            rArea.Y = (rArea.Y + 1) * ZoomFactor
            rArea.Width = rArea.Width * ZoomFactor
            rArea.Height = rArea.Height * ZoomFactor
            DeactivateDragObjects()
            Call ResetStackfrmVisualGlyph()
            DragObjects(FIRST).Objects(1).State = -1
            Call pbDraw(FIRST).Invalidate()
            userPageNumber += 1

        End If

        tbCurrentPage.Text = userPageNumber.ToString
        ' The right page becomes active only after the left one has been deactivated, mirroring
        ' pbDraw0_MouseDown.
        pbDrawIndex = SECOND
        DragObjects(SECOND).Objects(0).BackColor = Color.Red.ToArgb
        DragObjects(SECOND).Objects(0).BorderColor = Color.Black.ToArgb
        Page.LeftRightPage = pbDrawIndex

        SuppressEventSetCursor = True
        nudSetCursor.Value = RowColIndex01(pbDrawIndex)
        SuppressEventSetCursor = False

        pbDraw_MouseDown(e)
        tbInputGlyphFoot.Focus()

    End Sub

    Private Sub pbDraw1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw1.MouseMove

        pbDraw1.Cursor = Cursors.Default

        If GotFocusFromExternalProg Then Exit Sub
        ' Moves are handled only while the right page is the active one.
        If pbDrawIndex = FIRST Then Exit Sub

        pbDraw_MouseMove(e)

    End Sub

    Private Sub pbDraw1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw1.MouseUp
        ' As on the left box, the release clears the external-focus flag before the common handler
        ' runs.
        GotFocusFromExternalProg = False
        pbDraw_MouseUp(e)
    End Sub

End Class
