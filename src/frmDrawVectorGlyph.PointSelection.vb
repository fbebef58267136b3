' Hit-tests and selects the control points of the currently selected glyph contour, and declares
' the structures that hold grid, glyph source, contour-in-progress, mouse and right-click state.
' The methods share the form's Contours array and the Selected record (ContourIndex,
' LineBezierIndex, DragPointIndex). Each segment has a P1 point, and Bezier ("B") segments also
' have P2 and P3, each with its own selected flag. A mouse position is tested against a small
' square box around each point: some methods set or toggle these flags, CountSelectedPoints
' tallies them and ResetSelectedPoints clears them. Option Compare Text makes the comparisons of
' segment Type and mode strings case-insensitive, so "b" matches "B".
Option Compare Text
Option Explicit On

Partial Public Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

    Private Structure structGrid
        Dim Width As Integer
        Dim Show As Boolean
    End Structure
    Private Structure structSelectedGlyph
        Dim FontsignOrFromFile As String
        Dim SelectedFileName As String
        Dim bmp As Bitmap
        Dim bmpQuotientWidthHeight As Double
        Dim FontName As String
        Dim Font As Font
        Dim FontPos As Integer
        Dim BoundingRect As RectangleF
    End Structure
    Public Structure structStackBitmap
        Dim Bimap As Integer
    End Structure
    Private Structure structNewContourInProgress
        Dim LineBezierType As String
        Dim FirstLineBezierPoint As PointF
        Dim MouseMovePoint As PointF
        Dim LineBezier() As modDrawVectorGlyph.structLineBezier
    End Structure
    Public Structure structMouse
        Dim DeleteKeyPressed As Boolean
        Dim ButtonDown As Integer
        Dim OnSelectedContour As Boolean
        Dim OnDragPoint As Boolean
        Dim DownOnDragPoint As Boolean
        Dim OnRectAllContours As Boolean
        Dim PreviousX As Single
        Dim PreviousY As Single
        Dim xDown As Single
        Dim yDown As Single
        Dim xMove As Single
        Dim yMove As Single
        Dim xUp As Single
        Dim yUp As Single
    End Structure
    Private Structure structRightClick
        Dim ClickPoint As PointF
        Dim ContourIndex As Integer
        Dim LineBezierIndex As Integer
        Dim PointIndex As Integer
    End Structure

    ''' <summary>
    ''' Looks through the selected contour from segment 0 upward, testing P1 before P2 and P3, and
    ''' sets or flips the flag of the first point whose 6-by-6 box contains the click, then stops. A
    ''' SetOrToggle value other than "Set" or "Toggle" still ends the search at the hit point but
    ''' changes nothing.
    ''' </summary>
    Private Sub setClickedPoint(ByVal e_x As Single, ByVal e_y As Single, ByVal SetOrToggle As String)
        If IsNothing(Contours) Then Exit Sub
        Dim pt As New PointF(e_x, e_y)
        Dim i As Integer = Selected.ContourIndex
        Dim k As Integer
        Dim p As PointF
        Dim r As RectangleF
        For k = 0 To Contours(i).LineBezier.Length - 1
            p = Contours(i).LineBezier(k).P1
            ' For P1 at (10,10) the box spans 7 to 13 on each axis; RectangleF.Contains includes
            ' the left and top edges but not the right and bottom, so a click at x=7 hits and one
            ' at x=13 misses.
            r = New RectangleF(p.X - 3, p.Y - 3, 6, 6)
            If r.Contains(pt) Then
                Select Case SetOrToggle
                    Case "Set"
                        Contours(i).LineBezier(k).P1Selected = True
                    Case "Toggle"
                        Contours(i).LineBezier(k).P1Selected = Not Contours(i).LineBezier(k).P1Selected
                End Select
                Exit Sub
            End If
            ' Only Bezier segments own P2 and P3, so for line segments those fields are never
            ' tested.
            If Contours(i).LineBezier(k).Type = "B" Then
                p = Contours(i).LineBezier(k).P2
                r = New RectangleF(p.X - 3, p.Y - 3, 6, 6)
                If r.Contains(pt) Then
                    Select Case SetOrToggle
                        Case "Set"
                            Contours(i).LineBezier(k).P2Selected = True
                        Case "Toggle"
                            Contours(i).LineBezier(k).P2Selected = Not Contours(i).LineBezier(k).P2Selected
                    End Select
                    Exit Sub
                End If
                p = Contours(i).LineBezier(k).P3
                r = New RectangleF(p.X - 3, p.Y - 3, 6, 6)
                If r.Contains(pt) Then
                    Select Case SetOrToggle
                        Case "Set"
                            Contours(i).LineBezier(k).P3Selected = True
                        Case "Toggle"
                            Contours(i).LineBezier(k).P3Selected = Not Contours(i).LineBezier(k).P3Selected
                    End Select
                    Exit Sub
                End If
            End If
        Next k
    End Sub
    ''' <summary>
    ''' Counts the flagged points of the selected contour. As it goes, it overwrites
    ''' Selected.LineBezierIndex and DragPointIndex, so they end on the last flagged point in scan
    ''' order. When the result is 1, they identify the single selected point; when it is 0, Selected
    ''' is left untouched. Example: P1 of segment 2 and P3 of segment 5 flagged gives a result of 2,
    ''' with LineBezierIndex 5 and DragPointIndex 2.
    ''' </summary>
    Private Function CountSelectedPoints() As Integer
        CountSelectedPoints = 0
        If IsNothing(Contours) Then Exit Function
        Dim xCount As Integer = 0
        Dim i As Integer = Selected.ContourIndex
        Dim k As Integer
        For k = 0 To Contours(i).LineBezier.Length - 1
            If Contours(i).LineBezier(k).P1Selected Then
                Selected.LineBezierIndex = k
                ' DragPointIndex is zero-based here (0 for P1, 1 for P2, 2 for P3), while
                ' isMouseOnDragPoint reports points as 1 to 3.
                Selected.DragPointIndex = 0
                xCount += 1
            End If
            If Contours(i).LineBezier(k).Type = "B" Then
                If Contours(i).LineBezier(k).P2Selected Then
                    Selected.LineBezierIndex = k
                    Selected.DragPointIndex = 1
                    xCount += 1
                End If
                If Contours(i).LineBezier(k).P3Selected Then
                    Selected.LineBezierIndex = k
                    Selected.DragPointIndex = 2
                    xCount += 1
                End If
            End If
        Next k
        CountSelectedPoints = xCount
    End Function

    ''' <summary>
    ''' Clears all three flags on every segment whatever its Type, and does nothing when there are
    ''' no contours or no contour is selected (-1).
    ''' </summary>
    Private Sub ResetSelectedPoints()
        If IsNothing(Contours) Then Exit Sub
        If Selected.ContourIndex = -1 Then Exit Sub
        For i As Integer = 0 To Contours(Selected.ContourIndex).LineBezier.Length - 1
            With Contours(Selected.ContourIndex).LineBezier(i)
                .P1Selected = False
                .P2Selected = False
                .P3Selected = False
            End With
        Next i
    End Sub

    ''' <summary>
    ''' Reports through ByRef the segment and the one-based point (1 to 3) under the mouse. The
    ''' contour's start point is tested first; then segments are walked from last to first, so where
    ''' handles of different segments overlap, the later segment wins.
    ''' </summary>
    Private Function isMouseOnDragPoint(ByVal MouseLocation As PointF, ByRef LineBezierIndex As Integer, _
                                        ByRef PointIndex As Integer) As Boolean
        isMouseOnDragPoint = False
        If IsNothing(Contours) Then Exit Function
        If Selected.ContourIndex = -1 Then Exit Function
        Dim rc As RectangleF
        With Contours(Selected.ContourIndex).LineBezier(0) ' First point of Contour
            rc = New RectangleF(.P1.X - 3, .P1.Y - 3, 6, 6)
            If rc.Contains(MouseLocation) Then
                LineBezierIndex = 0 : PointIndex = 1
                Return True
            End If
        End With
        Dim i As Integer
        ' On a miss, LineBezierIndex is still overwritten on every pass and ends at 0 while
        ' PointIndex is unchanged, so only the return value tells whether a point was found.
        For i = Contours(Selected.ContourIndex).LineBezier.Length - 1 To 0 Step -1
            With Contours(Selected.ContourIndex).LineBezier(i)
                LineBezierIndex = i
                If .Type = "L" Then
                    rc = New RectangleF(.P1.X - 3, .P1.Y - 3, 6, 6)
                    If rc.Contains(MouseLocation) Then
                        ' Drag Point = P1
                        PointIndex = 1 : Return True
                    End If
                ElseIf .Type = "B" Then
                    rc = New RectangleF(.P1.X - 3, .P1.Y - 3, 6, 6)
                    If rc.Contains(MouseLocation) Then
                        ' Drag Point = P1
                        PointIndex = 1 : Return True
                    End If
                    ' Bezier control points get a smaller 5-by-5 box: a control point at (20,20)
                    ' is hit for x from 17.5 up to, but not including, 22.5.
                    rc = New RectangleF(.P2.X - 2.5, .P2.Y - 2.5, 5, 5)
                    If rc.Contains(MouseLocation) Then
                        ' Drag Point = P2
                        PointIndex = 2 : Return True
                    End If
                    rc = New RectangleF(.P3.X - 2.5, .P3.Y - 2.5, 5, 5)
                    If rc.Contains(MouseLocation) Then
                        ' Drag Point = P3
                        PointIndex = 3 : Return True
                    End If
                End If
            End With
        Next i
    End Function

    ''' <summary>
    ''' Unlike setClickedPoint, this takes the contour index explicitly, only ever sets flags and
    ''' updates only Selected.LineBezierIndex. Calling it without ResetSelectedPoints therefore adds
    ''' to the existing selection.
    ''' </summary>
    Private Function isHitContourPoint(ByVal e_x As Single, ByVal e_y As Single, ByVal ContourIndex As Integer, _
                                       ByVal SelectContourPoint As Boolean) As Boolean
        '******************************************************************
        'Function to determine if mouse was clicked on a Contour Point
        'If SelectContourPoint then and the point is found then set it to selected 
        '******************************************************************
        isHitContourPoint = False
        If IsNothing(Contours) Then Exit Function
        If ContourIndex = -1 Then Exit Function
        Dim i As Integer
        Dim MouseClickPoint As New PointF(e_x, e_y)
        Dim r As RectangleF
        ' Scans forward and leaves the loop on the first hit, the opposite of isMouseOnDragPoint's
        ' backward walk. If P1 of segment 1 overlaps P3 of segment 4, this picks segment 1 and
        ' isMouseOnDragPoint picks segment 4.
        For i = 0 To Contours(ContourIndex).LineBezier.Length - 1
            With Contours(ContourIndex).LineBezier(i)
                If .Type = "L" Then
                    r = New RectangleF(.P1.X - 3, .P1.Y - 3, 6, 6)
                    If r.Contains(MouseClickPoint) Then
                        isHitContourPoint = True
                        If SelectContourPoint Then
                            Contours(ContourIndex).LineBezier(i).P1Selected = True
                            Selected.LineBezierIndex = i
                        End If
                        Exit For
                    End If
                ElseIf .Type = "B" Then
                    r = New RectangleF(.P1.X - 3, .P1.Y - 3, 6, 6)
                    If r.Contains(MouseClickPoint) Then
                        isHitContourPoint = True
                        If SelectContourPoint Then
                            Contours(ContourIndex).LineBezier(i).P1Selected = True
                            Selected.LineBezierIndex = i
                        End If
                        Exit For
                    End If
                    ' Control points use a 5-by-5 box here, but setClickedPoint uses 6-by-6 for
                    ' them. A click 2.7 units off a control point is therefore a hit there and a
                    ' miss here.
                    r = New RectangleF(.P2.X - 2.5, .P2.Y - 2.5, 5, 5)
                    If r.Contains(MouseClickPoint) Then
                        isHitContourPoint = True
                        If SelectContourPoint Then
                            Contours(ContourIndex).LineBezier(i).P2Selected = True
                            Selected.LineBezierIndex = i
                        End If
                        Exit For
                    End If
                    r = New RectangleF(.P3.X - 2.5, .P3.Y - 2.5, 5, 5)
                    If r.Contains(MouseClickPoint) Then
                        isHitContourPoint = True
                        If SelectContourPoint Then
                            Contours(ContourIndex).LineBezier(i).P3Selected = True
                            Selected.LineBezierIndex = i
                        End If
                        Exit For
                    End If
                End If
            End With
        Next i
    End Function

    Private Sub btnImage_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub pbDraw_Click(sender As Object, e As EventArgs) Handles pbDraw.Click

    End Sub
End Class
