' Edits, draws, hit-tests and serializes a glyph's outlines held in the form's Contours array.
' Each contour is a chain of segments of type "L" (a line that uses only P1) or "B" (a cubic
' Bezier with P1 as its start and P2 and P3 as control points). A segment stores no end point of
' its own: it ends at the next segment's P1, and for stored contours getNextFirstPoint supplies
' that end point. Selection state is shared through Selected.ContourIndex and the per-point
' P1Selected, P2Selected and P3Selected flags. isHitContour sets that index, the selection and
' move routines read it, and points are shifted in place.
Option Compare Text

Imports System.Text
Imports System.Drawing.Drawing2D
Imports System.Globalization

Partial Public Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Subs "

    ''' <summary>
    ''' Writes a header "X,Y,W,H" for the bounding rectangle, then each contour after "¦", with its
    ''' segments separated by ";" as "L,x,y" or "B,x1,y1,x2,y2,x3,y3". All coordinates are made
    ''' relative to the rectangle's origin shifted back by one unit. Example: a rectangle at (10,20)
    ''' becomes (9,19), and an L point at (12,25) is written "L,3,6". Invariant culture keeps the
    ''' decimal point a period, so it never clashes with the comma separators.
    ''' </summary>
    Public Sub ContoursToString(ByRef sb As StringBuilder, ByVal BoundingRectangle As RectangleF)
        'This saves data to a string
        Dim ContourPointCount As Integer
        Dim icon, ics, icsep As String
        ' With no contours the builder is left as it was, not emptied, because this exit comes
        ' before sb.Clear.
        If IsNothing(Contours) Then Exit Sub
        ' BoundingRectangle is passed ByVal, so this shift changes only the local copy; the header
        ' written below carries the shifted origin too.
        BoundingRectangle.X = BoundingRectangle.X - 1
        BoundingRectangle.Y = BoundingRectangle.Y - 1
        icsep = ""
        ics = ""
        sb.Clear()
        sb.Append(BoundingRectangle.X.ToString(CultureInfo.InvariantCulture) & "," & BoundingRectangle.Y.ToString(CultureInfo.InvariantCulture) & "," & BoundingRectangle.Width.ToString(CultureInfo.InvariantCulture) & "," & BoundingRectangle.Height.ToString(CultureInfo.InvariantCulture))
        sb.Append("¦"c)
        For iContour As Integer = 0 To Contours.Length - 1
            ContourPointCount = Contours(iContour).LineBezier.Length
            ' ics is empty for the first contour and "¦" after it, so the separator appears only
            ' between contours; icsep does the same with ";" between segments and is reset for
            ' each contour.
            sb.Append(ics)
            For ilb As Integer = 0 To ContourPointCount - 1
                sb.Append(icsep)
                With Contours(iContour).LineBezier(ilb)
                    ' Option Compare Text makes these string cases case-insensitive, so a type of
                    ' "l" or "b" matches as well.
                    Select Case .Type
                        Case "L"
                            sb.Append(.Type & ",")
                            icon = (.P1.X - BoundingRectangle.X).ToString(CultureInfo.InvariantCulture) & "," & (.P1.Y - BoundingRectangle.Y).ToString(CultureInfo.InvariantCulture)
                            sb.Append(icon)
                        Case "B"
                            sb.Append(.Type & ",")
                            icon = (.P1.X - BoundingRectangle.X).ToString(CultureInfo.InvariantCulture) & "," & (.P1.Y - BoundingRectangle.Y).ToString(CultureInfo.InvariantCulture) & ","
                            sb.Append(icon)
                            icon = (.P2.X - BoundingRectangle.X).ToString(CultureInfo.InvariantCulture) & "," & (.P2.Y - BoundingRectangle.Y).ToString(CultureInfo.InvariantCulture) & ","
                            sb.Append(icon)
                            icon = (.P3.X - BoundingRectangle.X).ToString(CultureInfo.InvariantCulture) & "," & (.P3.Y - BoundingRectangle.Y).ToString(CultureInfo.InvariantCulture)
                            sb.Append(icon)
                    End Select
                End With
                icsep = ";"
            Next
            icsep = "" : ics = "¦"
        Next
    End Sub

    ''' <summary>
    ''' Adds the offset to every point flagged selected in the contour at Selected.ContourIndex, so
    ''' several points of one contour move together; unselected points and other contours stay put.
    ''' </summary>
    Private Sub MoveSelectedContourPoints(ByVal xDiff As Single, ByVal yDiff As Single)
        If IsNothing(Contours) Then Exit Sub
        With Selected
            Dim PointCount As Integer = Contours(.ContourIndex).LineBezier.Length
            For il As Integer = 0 To PointCount - 1
                With Contours(.ContourIndex).LineBezier(il)
                    If .P1Selected = True Then
                        .P1.X += xDiff : .P1.Y += yDiff
                    End If
                    If .P2Selected = True Then
                        .P2.X += xDiff : .P2.Y += yDiff
                    End If
                    If .P3Selected = True Then
                        .P3.X += xDiff : .P3.Y += yDiff
                    End If
                End With
            Next
        End With
    End Sub

    ''' <summary>
    ''' Shifts a whole contour regardless of selection flags. An L segment uses only P1, so only P1
    ''' moves, while a B segment moves its start and both control points.
    ''' </summary>
    Public Sub MoveContour(ByVal xDiff As Single, ByVal yDiff As Single, ByVal ContourIndex As Integer)
        Dim PointCount As Integer
        Dim gr As New GraphicsPath
        If IsNothing(Contours) Then Exit Sub
        PointCount = Contours(ContourIndex).LineBezier.Length - 1
        For ilb As Integer = 0 To PointCount
            With Contours(ContourIndex).LineBezier(ilb)
                Select Case .Type
                    Case "L"
                        .P1.X += xDiff : .P1.Y += yDiff
                    Case "B"
                        .P1.X += xDiff : .P1.Y += yDiff
                        .P2.X += xDiff : .P2.Y += yDiff
                        .P3.X += xDiff : .P3.Y += yDiff
                End Select
            End With
        Next
    End Sub

    ''' <summary>
    ''' Draws OffsetLineBeziers in red as a closed loop: each segment ends at the next one's P1, and
    ''' the last one ends at the first segment's P1.
    ''' </summary>
    Private Sub DrawOffsetContour(ByVal g As Graphics)
        Dim nextPoint As PointF
        For icl As Integer = 0 To OffsetLineBeziers.Length - 1
            If icl = OffsetLineBeziers.Length - 1 Then
                nextPoint = OffsetLineBeziers(0).P1
            Else
                nextPoint = OffsetLineBeziers(icl + 1).P1
            End If
            Select Case OffsetLineBeziers(icl).Type
                Case "B"
                    With OffsetLineBeziers(icl)
                        g.DrawBezier(Pens.Red, .P1, .P2, .P3, nextPoint)
                    End With
                Case "L"
                    Dim tpoint As PointF = OffsetLineBeziers(icl).P1
                    g.DrawLine(Pens.Red, tpoint, nextPoint)
            End Select
        Next
    End Sub

    Private Sub DrawContours(ByVal g As Graphics)
        'Draws contours as a line
        Dim cp As Integer
        Dim gr As New GraphicsPath
        Dim NextPoint As PointF
        If IsNothing(Contours) Then Exit Sub
        ' Each contour becomes one closed figure whose segments end at the point getNextFirstPoint
        ' returns for that segment.
        For icc As Integer = 0 To Contours.Length - 1
            gr.StartFigure()
            cp = Contours(icc).LineBezier.Length
            For ilb As Integer = 0 To cp - 1
                NextPoint = getNextFirstPoint(Contours(icc), ilb)
                With Contours(icc).LineBezier(ilb)
                    Select Case .Type
                        Case "L"
                            gr.AddLine(.P1, NextPoint)
                        Case "B"
                            With Contours(icc).LineBezier(ilb)

                                gr.AddBezier(.P1, .P2, .P3, NextPoint)

                            End With
                    End Select
                End With
            Next
            gr.CloseFigure()
            ' In mode "B" the outline uses a semi-transparent light grey pen (alpha 150), created
            ' and disposed for each contour. Otherwise it is drawn in black and the path is reset,
            ' so the next contour's figure starts from an empty path.
            Select Case DrawingMode
                Case "B"
                    Dim myBrush As New SolidBrush(Color.FromArgb(150, 200, 200, 200))
                    Dim myPen As New Pen(myBrush)
                    g.DrawPath(myPen, gr)
                    myPen.Dispose() : myBrush.Dispose()

                Case Else
                    g.DrawPath(Pens.Black, gr)
                    gr.Reset() : gr.StartFigure() : gr.CloseFigure()
            End Select
        Next
    End Sub

    Private Sub DrawContourInProgress(ByVal g As Graphics)
        'This draws the contour Line Beziers that are in progress (e.g. some points calculated)
        Dim ltStartP As Boolean = True
        Dim gr As New GraphicsPath
        Dim NextPoint As PointF
        If IsNothing(NewContourInProgress.LineBezier) Then Exit Sub
        gr.StartFigure()
        ' Expects at least one segment, since the last one is read at cp - 1 below.
        Dim cp As Integer = NewContourInProgress.LineBezier.Length
        ' Segments before the last one end at the next segment's P1. The figure is never closed,
        ' so the contour stays open while it is being built.
        For ilb As Integer = 0 To cp - 2    'for ilb is previous, for ilb+1 is current
            NextPoint = NewContourInProgress.LineBezier(ilb + 1).P1
            With NewContourInProgress.LineBezier(ilb)
                Select Case .Type
                    Case "L"
                        gr.AddLine(.P1, NextPoint)
                    Case "B"
                        ' getTwoLineMiddlePoints receives the same start, control and end points
                        ' just before the curve is added.
                        getTwoLineMiddlePoints(.P1, .P2, .P3, NextPoint)
                        gr.AddBezier(.P1, .P2, .P3, NextPoint)
                End Select
            End With
        Next
        ' The last segment ends at the current mouse position, giving a rubber-band segment that
        ' follows the pointer.
        Dim MouseMovePoint As PointF = NewContourInProgress.MouseMovePoint
        With NewContourInProgress.LineBezier(cp - 1)
            Select Case .Type
                Case "L"
                    gr.AddLine(.P1, MouseMovePoint)
                Case "B"
                    getTwoLineMiddlePoints(.P1, .P2, .P3, MouseMovePoint)
                    gr.AddBezier(.P1, .P2, .P3, MouseMovePoint)
            End Select
        End With
        ' Anchors get square outlines and Bezier control points get circles. The first segment's
        ' start point also gets a filled 6-unit circle, marking where the contour began.
        For ilb As Integer = 0 To cp - 1
            With NewContourInProgress.LineBezier(ilb)
                Select Case .Type
                    Case "L"
                        DrawOneAnchorPoint(g, .P1)
                    Case "B"
                        DrawOneAnchorPoint(g, .P1)
                        DrawOneDragPoint(g, .P2)
                        DrawOneDragPoint(g, .P3)
                End Select
                If ltStartP = True Then
                    ltStartP = False
                    Dim asp As New RectangleF(.P1.X - 3, .P1.Y - 3, 6, 6)
                    g.FillEllipse(AnchorPointBrush, asp.X, asp.Y, asp.Width, asp.Height)
                End If
            End With
        Next
        ' The blue path is drawn after the markers, so it lies on top of them.
        g.DrawPath(Pens.Blue, gr)
    End Sub

    ''' <summary>
    ''' Draws a 6x6 outlined square centred on the point; for example, a point at (40,20) gives a
    ''' square from (37,17) to (43,23).
    ''' </summary>
    Private Sub DrawOneAnchorPoint(ByVal g As Graphics, ByVal DragPoint As PointF)
        Dim rp As New RectangleF(DragPoint.X - 3, DragPoint.Y - 3, 6, 6)
        g.DrawRectangle(AnchorPointPen, rp.X, rp.Y, rp.Width, rp.Height)
    End Sub

    ''' <summary>
    ''' Draws a 5x5 filled and outlined circle centred on the point, one unit smaller than an anchor
    ''' square.
    ''' </summary>
    Private Sub DrawOneDragPoint(ByVal g As Graphics, ByVal DragPoint As PointF)
        Dim rp As New RectangleF(DragPoint.X - 2.5F, DragPoint.Y - 2.5F, 5, 5)
        g.FillEllipse(DragPointBrush, rp.X, rp.Y, rp.Width, rp.Height)
        g.DrawEllipse(DragPointPen, rp.X, rp.Y, rp.Width, rp.Height)
    End Sub

    ''' <summary>
    ''' Returns True for the first contour, in array order, whose outline passes within the 6-unit
    ''' pen width of (e_x, e_y), roughly 3 units to either side. If SetSelectedContourIndex is True,
    ''' that contour's index is stored in Selected.ContourIndex. On a miss the index is left
    ''' unchanged, except when Contours is Nothing, which sets it to -1.
    ''' </summary>
    Private Function isHitContour(ByVal e_x As Single, ByVal e_y As Single, ByVal SetSelectedContourIndex As Boolean) As Boolean
        Dim SelectCol As Color
        Dim gr As New GraphicsPath
        Dim nextPoint As PointF
        isHitContour = False
        If IsNothing(Contours) Then Selected.ContourIndex = -1 : gr.Dispose() : Exit Function
        SelectCol = Color.Red
        Dim myPen As New Pen(SelectCol)
        myPen.Alignment = PenAlignment.Inset
        myPen.Width = 6
        For icc As Integer = 0 To Contours.Length - 1
            gr.StartFigure()
            For ilb As Integer = 0 To Contours(icc).LineBezier.Length - 1
                nextPoint = getNextFirstPoint(Contours(icc), ilb)
                With Contours(icc).LineBezier(ilb)
                    Select Case .Type
                        Case "L"
                            gr.AddLine(.P1, nextPoint)
                        Case "B"
                            gr.AddBezier(.P1, .P2, .P3, nextPoint)
                    End Select
                End With
            Next
            If gr.IsOutlineVisible(e_x, e_y, myPen) Then
                If SetSelectedContourIndex Then Selected.ContourIndex = icc
                isHitContour = True
                Exit For
            End If
            ' Resetting the path after a miss means each contour is tested on its own, not
            ' together with the earlier ones.
            gr.CloseFigure()
            gr.Reset()
            gr.StartFigure()
        Next
        myPen.Dispose() : gr.Dispose()
    End Function

    Private Function isHitLineBezier(ByVal e_x As Single, ByVal e_y As Single) As Integer
        'Tunnistaa viivan hiiren klikkausta varten
        Dim gr As New GraphicsPath
        isHitLineBezier = -1
        If IsNothing(Contours) Then Exit Function
        Dim colSelect As Color = Color.FromArgb(255, 0, 0, 0)
        ' Hit testing works by pixels. Each segment of the selected contour is drawn in opaque
        ' black, 6 wide, onto a white off-screen bitmap the size of pbDraw, and the pixel under
        ' the mouse is read after every segment. The first segment that turns it black is
        ' returned, and -1 means no segment covers it.
        Dim bm As New Bitmap(pbDraw.Width, pbDraw.Height)
        Dim g As Graphics = Graphics.FromImage(bm)
        g.Clear(Color.White)
        Dim cp As Integer = Contours(Selected.ContourIndex).LineBezier.Length
        Dim myPen As New Pen(colSelect)
        myPen.Alignment = PenAlignment.Inset
        myPen.Width = 6
        Dim NextPoint As PointF 'Koska DrawBezier tarvitsee nextPointin, en voi suoraan laittaa funktiota kutsuksi - joka palauttaa seuraavan pisteen
        isHitLineBezier = -1
        For ilb As Integer = 0 To cp - 1
            With Contours(Selected.ContourIndex).LineBezier(ilb)
                NextPoint = getNextFirstPoint(Contours(Selected.ContourIndex), ilb)
                Select Case .Type
                    Case "L"
                        g.DrawLine(myPen, .P1, NextPoint)
                        ' CInt rounds to the nearest pixel, so a click at (12.6, 40.2) samples
                        ' pixel (13, 40). Earlier segments stay on the bitmap, but because the
                        ' loop exits at the first black pixel, the index returned is the lowest
                        ' one covering the point.
                        Dim selColor As Color = bm.GetPixel(CInt(e_x), CInt(e_y))
                        If selColor = colSelect Then
                            isHitLineBezier = ilb
                            Exit For
                        End If
                    Case "B"
                        g.DrawBezier(myPen, .P1, .P2, .P3, NextPoint)
                        Dim selColor As Color = bm.GetPixel(CInt(e_x), CInt(e_y))
                        If selColor = colSelect Then
                            isHitLineBezier = ilb
                            Exit For
                        End If
                End Select
            End With
        Next
        myPen.Dispose() : g.Dispose() : gr.Dispose()
        bm.Dispose()
    End Function

    ''' <summary>
    ''' Draws the handles of one contour: anchor squares, control-point circles, and a green arrow
    ''' at the start showing the direction the contour runs. Marker sizes and pen widths are divided
    ''' by ZoomFactor; for example, at ZoomFactor 2 an L anchor square is 3 units wide. Selected
    ''' points are filled.
    ''' </summary>
    Private Sub DrawDragPoints(ByVal g As Graphics, ByVal iContour As Integer)
        Dim ltFirst As Boolean
        Dim ArrowLineP1, ArrowLineP2 As PointF
        If IsNothing(Contours) Then Exit Sub
        ltFirst = True
        Dim myPen As New Pen(Color.Green)
        ' getArrowEndPoint scales by this shared field, so it must be set before the first call
        ' below.
        ArrowLineLength = 15
        With myPen
            .Width = 3
            .EndCap = LineCap.ArrowAnchor
        End With
        Dim r As RectangleF
        Dim PointCount As Integer = Contours(iContour).LineBezier.Length
        ' The shared pens are cloned so that narrowing them for the zoom leaves AnchorPointPen and
        ' DragPointPen unchanged.
        Dim myAnchorPointPen As Pen = CType(AnchorPointPen.Clone(), Pen)
        Dim myDragPointPen As Pen = CType(DragPointPen.Clone(), Pen)
        With myAnchorPointPen : .Width = .Width / ZoomFactor : End With
        With myDragPointPen : .Width = .Width / ZoomFactor : End With
        For ilb As Integer = 0 To PointCount - 1
            With Contours(iContour).LineBezier(ilb)
                Select Case .Type
                    Case "L"
                        'Anchor points
                        Dim rw As Single = 6 / ZoomFactor
                        r = New RectangleF(.P1.X - rw / 2, .P1.Y - rw / 2, rw, rw)
                        g.DrawRectangle(myAnchorPointPen, r.X, r.Y, r.Width, r.Height)
                        If .P1Selected = True Then g.FillRectangle(AnchorPointBrush, r.X, r.Y, r.Width, r.Height)
                        ' Only the first segment sets the arrow. When that segment is an L, the
                        ' arrow points toward segment 1's P1, so such a contour needs at least two
                        ' segments.
                        If ltFirst = True Then
                            ltFirst = False
                            ArrowLineP2 = .P1
                            Dim t As PointF = Contours(iContour).LineBezier(0).P1
                            ArrowLineP1 = getArrowEndPoint(t, Contours(iContour).LineBezier(1).P1)
                        End If
                    Case "B"
                        'Anchor point
                        Dim rw As Single = 5 / ZoomFactor
                        r = New RectangleF(.P1.X - rw / 2, .P1.Y - rw / 2, rw, rw)
                        g.DrawRectangle(myAnchorPointPen, r.X, r.Y, r.Width, r.Height)
                        If .P1Selected = True Then g.FillRectangle(AnchorPointBrush, r.X, r.Y, r.Width, r.Height)
                        If ltFirst = True Then
                            ltFirst = False
                            ArrowLineP2 = .P1
                            Dim t As PointF = Contours(iContour).LineBezier(0).P1
                            ' When the first segment is a B, the arrow points toward its first
                            ' control point.
                            ArrowLineP1 = getArrowEndPoint(t, Contours(iContour).LineBezier(0).P2)
                        End If
                        r = New RectangleF(.P2.X - rw / 2, .P2.Y - rw / 2, rw, rw)
                        g.DrawEllipse(myDragPointPen, r.X, r.Y, r.Width, r.Height)
                        If .P2Selected = True Then g.FillRectangle(DragPointBrush, r.X, r.Y, r.Width, r.Height)
                        r = New RectangleF(.P3.X - rw / 2, .P3.Y - rw / 2, rw, rw)
                        g.DrawEllipse(myDragPointPen, r.X, r.Y, r.Width, r.Height)
                        If .P3Selected = True Then g.FillRectangle(DragPointBrush, r.X, r.Y, r.Width, r.Height)
                End Select
            End With
        Next
        ' The line runs from the start point to the arrow tip, and the ArrowAnchor end cap puts
        ' the head at the tip.
        g.DrawLine(myPen, ArrowLineP2.X, ArrowLineP2.Y, ArrowLineP1.X, ArrowLineP1.Y)
        myPen.Dispose() : myAnchorPointPen.Dispose() : myDragPointPen.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the point ArrowLineLength units from StartPoint toward EndPoint. Example with
    ''' ArrowLineLength 15: from (0,0) toward (30,40) the length is 50, so the offset (30,40) is
    ''' scaled by 15/50 to (9,12).
    ''' </summary>
    Private Function getArrowEndPoint(ByVal StartPoint As PointF, ByVal EndPoint As PointF) As PointF
        Dim LineLength As Single
        Dim mgX, mgY As Single
        mgX = EndPoint.X - StartPoint.X
        ' Components between -0.1 and 0.1 are pushed out to ±0.1, so LineLength is never zero. An
        ' exact 0 becomes +0.1, which the next test leaves alone, so two equal points give a
        ' diagonal arrow toward +X and +Y.
        If mgX >= 0 And mgX <= 0.1 Then mgX = 0.1
        If mgX >= -0.1 And mgX <= 0 Then mgX = -0.1
        mgY = EndPoint.Y - StartPoint.Y
        If mgY >= 0 And mgY <= 0.1 Then mgY = 0.1
        If mgY >= -0.1 And mgY <= 0 Then mgY = -0.1
        LineLength = CSng(Math.Sqrt(Math.Pow(mgX, 2) + Math.Pow(mgY, 2)))
        mgX = mgX * ArrowLineLength / LineLength
        mgY = mgY * ArrowLineLength / LineLength
        Return New PointF(StartPoint.X + mgX, StartPoint.Y + mgY)
    End Function

    ''' <summary>
    ''' Returns True only when (e_x, e_y) falls in the 6x6 box of a point of the selected contour
    ''' that is already flagged selected. A box hit on an unselected point doesn't stop the scan.
    ''' Points are checked in segment order: P1 first, then P2 and P3 for B segments.
    ''' </summary>
    Private Function isContourSelected(ByVal e_x As Single, ByVal e_y As Single) As Boolean
        Dim p As PointF
        Dim r As RectangleF
        Dim ps As PointF
        isContourSelected = False
        If IsNothing(Contours) Then Exit Function
        isContourSelected = False
        ps = New PointF(e_x, e_y)
        With Selected
            For i As Integer = 0 To Contours(.ContourIndex).LineBezier.Length - 1
                p = Contours(.ContourIndex).LineBezier(i).P1
                ' RectangleF.Contains includes the left and top edges but not the right and bottom
                ' ones. So for a point at (100,50), a click at (102.9,50) hits and one at (103,50)
                ' misses.
                r = New RectangleF(p.X - 3, p.Y - 3, 6, 6)
                If r.Contains(ps) Then
                    If Contours(.ContourIndex).LineBezier(i).P1Selected = True Then
                        isContourSelected = True
                        Exit For
                    End If
                End If
                If Contours(.ContourIndex).LineBezier(i).Type = "B" Then
                    p = Contours(.ContourIndex).LineBezier(i).P2
                    r = New RectangleF(p.X - 3, p.Y - 3, 6, 6)
                    If r.Contains(ps) Then
                        If Contours(.ContourIndex).LineBezier(i).P2Selected = True Then
                            isContourSelected = True
                            Exit For
                        End If
                    End If
                    p = Contours(.ContourIndex).LineBezier(i).P3
                    r = New RectangleF(p.X - 3, p.Y - 3, 6, 6)
                    If r.Contains(ps) Then
                        If Contours(.ContourIndex).LineBezier(i).P3Selected = True Then
                            isContourSelected = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End With
    End Function

    Private Sub SelectPoint(ByVal e_x As Single, ByVal e_y As Single)
        'This sub is called when mouse down - but the isContourSelected returns false - so point is selected instead.
        Dim p As PointF
        Dim r As RectangleF
        Dim ps As PointF = New PointF(e_x, e_y)
        With Selected
            ' Flags the first point, in segment order, whose 6x6 box contains the mouse, then
            ' stops. Other flags are not cleared, so each call adds to whatever is already
            ' selected.
            For i As Integer = 0 To Contours(.ContourIndex).LineBezier.Length - 1
                p = Contours(.ContourIndex).LineBezier(i).P1
                r = New RectangleF(p.X - 3, p.Y - 3, 6, 6)
                If r.Contains(ps) Then
                    Contours(.ContourIndex).LineBezier(i).P1Selected = True
                    Exit For
                End If
                If Contours(.ContourIndex).LineBezier(i).Type = "B" Then
                    p = Contours(.ContourIndex).LineBezier(i).P2
                    r = New RectangleF(p.X - 3, p.Y - 3, 6, 6)
                    If r.Contains(ps) Then
                        Contours(.ContourIndex).LineBezier(i).P2Selected = True
                        Exit For
                    End If
                    p = Contours(.ContourIndex).LineBezier(i).P3
                    r = New RectangleF(p.X - 3, p.Y - 3, 6, 6)
                    If r.Contains(ps) Then
                        Contours(.ContourIndex).LineBezier(i).P3Selected = True
                        Exit For
                    End If
                End If
            Next
        End With
    End Sub

#End Region

End Class
