Option Compare Text

Partial Module modDrawVectorGlyph

    ''' <summary>
    ''' Moves every point of the contours by dx, dy and returns the same array.
    ''' </summary>
    Public Function TranslateContours(ByVal fontContours() As structContour, ByVal dx As Single, ByVal dy As Single) As structContour()
        If IsNothing(fontContours) Then Return fontContours
        For ic As Integer = 0 To fontContours.Length - 1
            For il As Integer = 0 To fontContours(ic).LineBezier.Length - 1
                With fontContours(ic).LineBezier(il)
                    .P1.X += dx : .P1.Y += dy
                    .P2.X += dx : .P2.Y += dy
                    .P3.X += dx : .P3.Y += dy
                End With
            Next
        Next
        Return fontContours
    End Function

    ''' <summary>
    ''' Returns a mirrored copy; the contours lie in the rectangle's own frame (0 at its left edge,
    ''' as read from a vector glyph string), so X becomes Width - X. The original is not changed.
    ''' </summary>
    Public Function MirrorContours(ByVal fontContours() As structContour, ByVal rectF As RectangleF) As structContour()
        If IsNothing(fontContours) Then Return fontContours
        Dim c(fontContours.Length - 1) As structContour
        For ic As Integer = 0 To fontContours.Length - 1
            c(ic).LineBezier = CType(fontContours(ic).LineBezier.Clone, structLineBezier())
            For il As Integer = 0 To c(ic).LineBezier.Length - 1
                With c(ic).LineBezier(il)
                    .P1.X = rectF.Width - .P1.X
                    .P2.X = rectF.Width - .P2.X
                    .P3.X = rectF.Width - .P3.X
                End With
            Next
        Next
        Return c
    End Function

    ''' <summary>
    ''' Sets the two control points of the curve from P1 to P4 at one and two thirds of the chord.
    ''' </summary>
    Public Sub getTwoLineMiddlePoints(ByVal P1 As PointF, ByRef P2 As PointF, ByRef P3 As PointF, ByVal P4 As PointF)
        P2 = New PointF(P1.X + (P4.X - P1.X) / 3, P1.Y + (P4.Y - P1.Y) / 3)
        P3 = New PointF(P1.X + (P4.X - P1.X) * 2 / 3, P1.Y + (P4.Y - P1.Y) * 2 / 3)
    End Sub

    ''' <summary>
    ''' Returns p0 and the point p1 turned by 90 degrees around p0: the perpendicular at p0.
    ''' </summary>
    Public Function getPerpendicular(ByVal p0 As PointF, ByVal p1 As PointF) As PointF()
        Return New PointF() {p0, New PointF(p0.X - (p1.Y - p0.Y), p0.Y + (p1.X - p0.X))}
    End Function

    ''' <summary>
    ''' Moves the perpendicular pa-pb so that it starts at p.
    ''' </summary>
    Public Function shiftPerpendicular(ByVal p As PointF, ByVal pa As PointF, ByVal pb As PointF) As PointF()
        Return shiftStraightLine(p, pa, pb)
    End Function

    ''' <summary>
    ''' Moves the line p0-p1 so that it starts at p; returns its new start and end point.
    ''' </summary>
    Public Function shiftStraightLine(ByVal p As PointF, ByVal p0 As PointF, ByVal p1 As PointF) As PointF()
        Return New PointF() {p, New PointF(p.X + p1.X - p0.X, p.Y + p1.Y - p0.Y)}
    End Function

    ''' <summary>
    ''' Appends a closed contour of four lines along rectF to Contours.
    ''' </summary>
    Public Sub CalculateRectangle(ByVal rectF As RectangleF)
        Dim pts() As PointF = {New PointF(rectF.X, rectF.Y), New PointF(rectF.X + rectF.Width, rectF.Y), _
                               New PointF(rectF.X + rectF.Width, rectF.Y + rectF.Height), New PointF(rectF.X, rectF.Y + rectF.Height)}
        Dim ic As Integer = AppendContour(4)
        For i As Integer = 0 To 3
            Contours(ic).LineBezier(i).Type = vgOneLineOfContour
            Contours(ic).LineBezier(i).P1 = pts(i)
        Next
    End Sub

    ''' <summary>
    ''' Appends a closed contour of four Béziers (one per quarter) for the ellipse in rectF.
    ''' </summary>
    Public Sub CalculateCircle(ByVal rectF As RectangleF)
        Const k As Single = 0.5522848F
        Dim rx As Single = rectF.Width / 2, ry As Single = rectF.Height / 2
        Dim cx As Single = rectF.X + rx, cy As Single = rectF.Y + ry
        ' Start points top, right, bottom, left; each quarter's controls lie on the tangents.
        Dim ux() As Single = {0, 1, 0, -1}, uy() As Single = {-1, 0, 1, 0}
        Dim ic As Integer = AppendContour(4)
        For i As Integer = 0 To 3
            Dim n As Integer = (i + 1) Mod 4
            With Contours(ic).LineBezier(i)
                .Type = vgOneBezierOfContour
                .P1 = New PointF(cx + ux(i) * rx, cy + uy(i) * ry)
                .P2 = New PointF(.P1.X + ux(n) * k * rx, .P1.Y + uy(n) * k * ry)
                .P3 = New PointF(cx + ux(n) * rx + ux(i) * k * rx, cy + uy(n) * ry + uy(i) * k * ry)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Fills the current object (from addEmptyObject) as the vector glyph chosen in the main window
    ''' (type 603) at x, y: Text2 its file, Text1 its own "width,height", Text3 the colour, FontStyle
    ''' the fill, and mirror and line width as set there. Its size is dragged like a bitmap glyph's.
    ''' </summary>
    Public Sub CreateVectorGlyphObject(ByVal x As Single, ByVal y As Single)
        Dim FileName As String = frmVisualGlyph.txtVectorGlyphFileName.Text
        Dim Bounds As RectangleF = VectorGlyph(getVectorGlyphPointer(FileName)).BoundingRectangle
        With ScreenObjects(pbDrawIndex).Objects(ScreenObjects(pbDrawIndex).iCurrentObject)
            .State = 0
            .Type = 603
            .BlackBox = New RectangleF(x, y, SizeGripWidth, SizeGripWidth)
            .BoundingRectangle = .BlackBox
            .Text1 = Bounds.Width & "," & Bounds.Height
            .Text2 = FileName
            .Text3 = frmVisualGlyph.grbVectorGlyphColor.Tag.ToString
            .LineWidth = frmVisualGlyph.tbVectorGlyphLineWidth.Value
            .FontStyle = CBool(frmVisualGlyph.grbVectorGlyphStyle.Tag).ToString
            .Mirror = CBool(frmVisualGlyph.grbMirrorVectorGlyph.Tag.ToString)
        End With
    End Sub

    Private Function AppendContour(ByVal SegmentCount As Integer) As Integer
        Dim ic As Integer = 0
        If Not IsNothing(Contours) Then ic = Contours.Length
        ReDim Preserve Contours(ic)
        ReDim Contours(ic).LineBezier(SegmentCount - 1)
        Return ic
    End Function

    ''' <summary>
    ''' Turns the groups in mContours ("M,x,y,L,x,y,C,..." one per subpath) into svgContours: one
    ''' SVGObject per command letter with its numbers as points (H and V: one number per point).
    ''' Returns the number of contours.
    ''' </summary>
    Public Function d_ElementsToSVGContours() As Integer
        Dim n As Integer = -1
        svgContours = Nothing
        If IsNothing(mContours) Then Return 0
        For Each grp As String In mContours
            If grp Is Nothing OrElse grp = "" OrElse grp.StartsWith("N,") Then Continue For
            n += 1
            ReDim Preserve svgContours(n)
            Dim o As Integer = -1
            Dim nums As New List(Of Single)
            For Each t As String In (grp & ",").Split(","c)
                If t = "" Then Continue For
                If Char.IsLetter(t(0)) Then
                    If o >= 0 Then svgContours(n).SVGObject(o).Points = NumbersToPoints(svgContours(n).SVGObject(o).Name, nums)
                    o += 1
                    ReDim Preserve svgContours(n).SVGObject(o)
                    svgContours(n).SVGObject(o).Name = t
                    nums.Clear()
                Else
                    nums.Add(Single.Parse(t, Globalization.CultureInfo.InvariantCulture))
                End If
            Next
            If o >= 0 Then svgContours(n).SVGObject(o).Points = NumbersToPoints(svgContours(n).SVGObject(o).Name, nums)
        Next
        Return n + 1
    End Function

    Private Function NumbersToPoints(ByVal Name As String, ByVal nums As List(Of Single)) As PointF()
        Dim pts As New List(Of PointF)
        Select Case Name
            Case "H", "V"
                For Each v As Single In nums
                    pts.Add(New PointF(v, v))
                Next
            Case "A"
                ' An arc is read as a line to its end point (the last two of each seven numbers).
                For i As Integer = 6 To nums.Count - 1 Step 7
                    pts.Add(New PointF(nums(i - 1), nums(i)))
                Next
            Case Else
                For i As Integer = 1 To nums.Count - 1 Step 2
                    pts.Add(New PointF(nums(i - 1), nums(i)))
                Next
        End Select
        Return pts.ToArray
    End Function

    ''' <summary>
    ''' Builds fontContours (closed "L"/"B" contours) from svgContours. Lower-case commands are
    ''' relative; quadratic curves are raised to cubic ones.
    ''' </summary>
    Public Sub SVG_dElementsToFontContours()
        Dim cur, start, lastCtrl As PointF
        Dim lastCmd As String = ""
        Dim nc As Integer = -1
        fontContours = Nothing
        If IsNothing(svgContours) Then Exit Sub
        For Each sc As structSVGContour In svgContours
            If IsNothing(sc.SVGObject) Then Continue For
            Dim seg As New List(Of structLineBezier)
            For Each so As structSVGObject In sc.SVGObject
                If IsNothing(so.Points) Then Continue For
                Dim rel As Boolean = Char.IsLower(so.Name(0))
                Dim cmd As String = UCase(so.Name)
                Dim i As Integer = 0
                Do While i < so.Points.Length
                    Dim o As PointF = If(rel, cur, PointF.Empty)
                    Dim pt As New PointF(o.X + so.Points(i).X, o.Y + so.Points(i).Y)
                    Select Case cmd
                        Case "M"
                            ' Further pairs after the move are lines.
                            cur = pt : start = pt : cmd = "L"
                        Case "L", "A"
                            AddSvgLine(seg, cur, pt)
                        Case "H"
                            AddSvgLine(seg, cur, New PointF(pt.X, cur.Y))
                        Case "V"
                            AddSvgLine(seg, cur, New PointF(cur.X, pt.Y))
                        Case "C", "S"
                            Dim c1 As PointF = pt
                            If cmd = "S" Then
                                c1 = If(lastCmd = "C" Or lastCmd = "S", New PointF(2 * cur.X - lastCtrl.X, 2 * cur.Y - lastCtrl.Y), cur)
                                i -= 1
                            End If
                            If i + 2 >= so.Points.Length Then Exit Do
                            Dim c2 As New PointF(o.X + so.Points(i + 1).X, o.Y + so.Points(i + 1).Y)
                            AddSvgBezier(seg, cur, c1, c2, New PointF(o.X + so.Points(i + 2).X, o.Y + so.Points(i + 2).Y))
                            lastCtrl = c2 : i += 2
                        Case "Q", "T"
                            Dim q As PointF = pt
                            If cmd = "T" Then
                                q = If(lastCmd = "Q" Or lastCmd = "T", New PointF(2 * cur.X - lastCtrl.X, 2 * cur.Y - lastCtrl.Y), cur)
                                i -= 1
                            End If
                            If i + 1 >= so.Points.Length Then Exit Do
                            Dim p As New PointF(o.X + so.Points(i + 1).X, o.Y + so.Points(i + 1).Y)
                            AddSvgBezier(seg, cur, New PointF(cur.X + 2 / 3 * (q.X - cur.X), cur.Y + 2 / 3 * (q.Y - cur.Y)), _
                                         New PointF(p.X + 2 / 3 * (q.X - p.X), p.Y + 2 / 3 * (q.Y - p.Y)), p)
                            lastCtrl = q : i += 1
                    End Select
                    lastCmd = cmd
                    i += 1
                Loop
            Next
            ' Every contour is closed: a line back to the start is added where the path stops short.
            If seg.Count > 0 AndAlso cur <> start Then AddSvgLine(seg, cur, start)
            If seg.Count < 2 Then Continue For
            nc += 1
            ReDim Preserve fontContours(nc)
            fontContours(nc).LineBezier = seg.ToArray
        Next
    End Sub

    Private Sub AddSvgLine(ByVal seg As List(Of structLineBezier), ByRef cur As PointF, ByVal p As PointF)
        Dim lb As structLineBezier
        lb.Type = vgOneLineOfContour : lb.P1 = cur : lb.P2 = p
        seg.Add(lb)
        cur = p
    End Sub

    Private Sub AddSvgBezier(ByVal seg As List(Of structLineBezier), ByRef cur As PointF, ByVal c1 As PointF, ByVal c2 As PointF, ByVal p As PointF)
        Dim lb As structLineBezier
        lb.Type = vgOneBezierOfContour : lb.P1 = cur : lb.P2 = c1 : lb.P3 = c2
        seg.Add(lb)
        cur = p
    End Sub

End Module
