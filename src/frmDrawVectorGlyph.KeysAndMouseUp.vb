' Handles keyboard and mouse-release input for the glyph drawing surface pbDraw. Arrow keys nudge
' the whole selected contour, or only its selected points while Ctrl is held, and Delete removes
' selected points. Mouse release finishes rubber-band selection, point toggling, drags and new
' rectangle or circle objects. Each finished edit is pushed with ContoursToStack(0) and
' DrawingMode is reset to "N", with the shared Mouse and Selected state carrying positions and
' flags between events. Option Compare Text makes string tests such as DrawingMode = "V"
' case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Text


Partial Public Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the name of each installed family that offers Regular style, disposes the font
    ''' collection, then puts "Arial" in the edit text; every path that completes returns True.
    ''' </summary>
    Private Function FillComboWithRegularFontNames(ByVal cmb As ComboBox) As Boolean
        Dim ffamily As FontFamily
        Dim fnt As InstalledFontCollection = New InstalledFontCollection
        Dim ffamilies() As FontFamily = fnt.Families()

        For Each ffamily In ffamilies
            ' Families without a Regular style are skipped, because building a Regular Font from
            ' them raises an ArgumentException in GDI+.
            If ffamily.IsStyleAvailable(FontStyle.Regular) = True Then
                cmb.Items.Add(ffamily.Name)
            End If
        Next
        fnt.Dispose()
        cmb.Text = "Arial"

        Return True
    End Function


    ''' <summary>
    ''' Each scroll range is how far pbDraw exceeds its 100% reference size, plus a 5-pixel margin;
    ''' for example, a height of 1200 against 600 gives a Maximum of 605.
    ''' </summary>
    Private Sub setSrollbars()
        vsbPage.Maximum = pbDraw.Height - pbDrawSize100Prozent.Height + 5
        hsbPage.Maximum = pbDraw.Width - pbDrawSize100Prozent.Width + 5

    End Sub


    ''' <summary>
    ''' Catches arrows and Delete before a focused child control can use them for navigation, raises
    ''' the form's KeyDown through OnKeyDown, and returns True to mark them handled. Because keydata
    ''' carries modifier bits, Ctrl+Left does not equal Keys.Left and goes to the base handling
    ''' instead.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keydata As System.Windows.Forms.Keys) As Boolean
        If ((keydata = System.Windows.Forms.Keys.Right) Or (keydata = System.Windows.Forms.Keys.Left) Or (keydata = System.Windows.Forms.Keys.Up) Or _
                (keydata = System.Windows.Forms.Keys.Down) Or _
                (keydata = System.Windows.Forms.Keys.Delete) Or _
                (keydata = System.Windows.Forms.Keys.Control)) Then
            OnKeyDown(New KeyEventArgs(keydata))
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keydata)
    End Function

    ''' <summary>
    ''' F1 and F3 work even with no glyph loaded; every other key needs Contours to exist and a
    ''' contour to be selected.
    ''' </summary>
    Private Sub frmDrawVectorGlyph_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim i, iX, iY, Step2 As Integer

        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case System.Windows.Forms.Keys.F3
                FormToClipboard(Me)
                Exit Sub
        End Select

        If IsNothing(Contours) Then
            Exit Sub
        End If

        ' A ContourIndex of -1 means no contour is selected, so there is nothing to move or
        ' delete.
        If Selected.ContourIndex = -1 Then Exit Sub

        ' iX and iY start at 0, so each arrow gives a one-unit step on a single axis; Up is -1
        ' because screen Y grows downward.
        Select Case e.KeyCode
            'All cases:
            Case System.Windows.Forms.Keys.Left
                iX = -1
            Case System.Windows.Forms.Keys.Right

                iX = 1
            Case System.Windows.Forms.Keys.Up
                iY = -1
            Case System.Windows.Forms.Keys.Down

                iY = 1
        End Select

        Step2 = 1

        ' Without Ctrl the whole selected contour moves; with Ctrl only the selected points move.
        ' Every branch stores an undo snapshot and ends the current drawing mode.
        Select Case My.Computer.Keyboard.CtrlKeyDown
            Case False
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Left
                        MoveContour(iX, iY, Selected.ContourIndex)
                        ContoursToStack(0)
                        DrawingMode = "N"
                    Case System.Windows.Forms.Keys.Right
                        MoveContour(iX, iY, Selected.ContourIndex)
                        ContoursToStack(0)
                        DrawingMode = "N"
                    Case System.Windows.Forms.Keys.Up
                        MoveContour(iX, iY, Selected.ContourIndex)
                        ContoursToStack(0)
                        DrawingMode = "N"
                    Case System.Windows.Forms.Keys.Down
                        MoveContour(iX, iY, Selected.ContourIndex)
                        ContoursToStack(0)
                        DrawingMode = "N"

                    Case System.Windows.Forms.Keys.Delete
                        'The contour point and the bezier point are deleted....?
                        Mouse.DeleteKeyPressed = True
                        ' One selected point is removed by its LineBezierIndex, and several are
                        ' removed together. DeleteKeyPressed stays True until the key is released
                        ' in KeyUp.
                        i = CountSelectedPoints()
                        Select Case i
                            Case 1
                                DeleteSelectedDragPoint(Selected.LineBezierIndex)
                            Case Else
                                'Using "DeleteAllSelectedDragPoint" does not always delete the selected point!
                                DeleteAllSelectedDragPoint()
                        End Select
                        ContoursToStack(0)
                        DrawingMode = "N"
                End Select

                'Moves the selectedpoint and certain others with seconds. p.clicked:
                '-------------------------------------------------------------------
            Case True
                Select Case e.KeyCode
                    Case System.Windows.Forms.Keys.Left
                        MoveSelectedContourPoints(iX, iY)
                        ContoursToStack(0)
                        DrawingMode = "N"
                    Case System.Windows.Forms.Keys.Right
                        MoveSelectedContourPoints(iX, iY)
                        ContoursToStack(0)
                        DrawingMode = "N"
                    Case System.Windows.Forms.Keys.Up
                        MoveSelectedContourPoints(iX, iY)
                        ContoursToStack(0)
                        DrawingMode = "N"
                    Case System.Windows.Forms.Keys.Down
                        MoveSelectedContourPoints(iX, iY)
                        ContoursToStack(0)
                        DrawingMode = "N"
                End Select

        End Select

        ' The surface is repainted after any key that gets this far, even when no branch changed
        ' anything.
        pbDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' Any key release clears the flag, not only Delete.
    ''' </summary>
    Private Sub frmDrawVectorGlyph_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        'You have to wait, until the key is realeased:
        Mouse.DeleteKeyPressed = False
    End Sub



    Private Sub pbDraw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw.MouseUp
        Dim x, y As Single
        Dim rectRectangle As RectangleF

        Try
            ' Converts the pointer position to unzoomed glyph units; for example, e.X = 300 at
            ' ZoomFactor 1.5 gives x = 200.
            x = e.X / (ZoomFactor)
            y = e.Y / (ZoomFactor)

            ' A Ctrl release handles selection only and leaves early, so it never reaches the undo
            ' push or the resets at the end.
            If My.Computer.Keyboard.CtrlKeyDown = True Then
                ' simple Click without mouse moving: (no drop)
                ' Select or unselect a point:
                If IsNothing(Contours) Then
                    Mouse.ButtonDown = -1
                    Exit Sub
                End If
                Select Case isHitContourPoint(x, y, Selected.ContourIndex, False)
                    Case False
                        'If no shape is beeing clicked the selection rectangle is calculated:
                        rectRectangle = New RectangleF(Mouse.xDown, Mouse.yDown, Mouse.xMove - Mouse.xDown, Mouse.yMove - Mouse.yDown)

                        rectRectangle = getPositiveRectangle(rectRectangle)

                        'Works only with positive values with X1 < X2 and Y1 < Y 2 !!!

                        Mouse.xDown = -1
                        Mouse.yDown = -1

                        SelectPointsInsideRectangle(rectRectangle)

                        Mouse.ButtonDown = -1

                    ' A hit toggles the point under the pointer and sets OnDragPoint, so a
                    ' following move can drag it.
                    Case True

                        'Toggle the point and move the point in mouseevent "move"
                        setClickedPoint(x, y, "Toggle")
                        Mouse.ButtonDown = -1
                        Mouse.OnDragPoint = True
                End Select

                pbDraw.Invalidate()
                Exit Sub
            End If

            ' Select Case True takes the first flag that is set. All three flags lead to the same
            ' undo push, so only one snapshot is stored per release.
            Select Case True
                'Control whether the contoursdata are written in the UNDO-Stack
                Case Mouse.OnDragPoint
                    ContoursToStack(0)
                    DrawingMode = "N"
                Case Mouse.OnSelectedContour
                    ContoursToStack(0)
                    DrawingMode = "N"
                Case Mouse.OnRectAllContours
                    ContoursToStack(0)
                    DrawingMode = "N"
                Case Else
                    'This occurs when pressing the shift, the alt and the ctrl-Key only...
            End Select

            ' Clearing the flag here stops the next release from storing another snapshot for the
            ' same drag.
            Mouse.OnDragPoint = False

            Select Case Mouse.ButtonDown
                Case 1

                    Select Case DrawingMode
                        Case "V" 'special case "V" = Object polyline, rectangle...

                            Select Case newObjectType
                                Case "R"

                                    ' The rectangle runs from the press point to the release point
                                    ' unnormalised, so dragging up or left passes a negative width
                                    ' or height to CalculateRectangle.
                                    rectRectangle.X = Mouse.xDown
                                    rectRectangle.Y = Mouse.yDown
                                    rectRectangle.Width = x - Mouse.xDown
                                    rectRectangle.Height = y - Mouse.yDown

                                    Call CalculateRectangle(rectRectangle)

                                    newObjectType = Nothing

                                    'Resets the other values:
                                    Selected.ContourIndex = UBound(Contours)
                                    Selected.ContourSelected = True
                                    Selected.LineBezierIndex = 0

                                    'Stops the actions of the mouse :
                                    DrawingMode = "N"
                                    newObjectType = ""

                                    ContoursToStack(0)

                                    pbDraw.Invalidate()

                                Case "C"
                                    'It is ZERO without moving the mouse...
                                    Dim RectCircle As New RectangleF

                                    RectCircle.X = Mouse.xDown
                                    RectCircle.Y = Mouse.yDown
                                    RectCircle.Width = x - Mouse.xDown
                                    ' Height copies Width, so the circle's bounds form a square
                                    ' set by horizontal movement only; a click without moving
                                    ' gives a size of 0.
                                    RectCircle.Height = RectCircle.Width

                                    Call CalculateCircle(RectCircle)

                                    'Resets the other values:
                                    Selected.ContourIndex = UBound(Contours)
                                    Selected.ContourSelected = True
                                    Selected.LineBezierIndex = 0

                                    'Stops the actions of the mouse :
                                    DrawingMode = "N"
                                    newObjectType = ""

                                    ContoursToStack(0)
                                    pbDraw.Invalidate()

                                Case vgDrawContour

                                    'Not used. The contour is ready. The functions end with "mouseup" too.

                            End Select ' Section newObjectType
                        Case "B" 'Draw bezier curve:
                            ' Bezier mode stores its snapshot with argument 1 instead of 0 and
                            ' leaves DrawingMode unchanged.
                            ContoursToStack(1)

                        Case "N"
                            ' No action

                        Case Else

                    End Select ' Section drawingmode

                Case 2
                    'Do noting yet. Code for property sheet etc.
                Case Else
                    'Nothing...
            End Select

            ' Clears the gesture state for the next press. An exception skips these resets and
            ' shows its message under code "S11.03".
            Mouse.ButtonDown = -1
            Mouse.xDown = 0
            Mouse.yDown = 0

        Catch ex As Exception
            GeneralMessage("S11.03", ex.Message)
        End Try

    End Sub

End Class
