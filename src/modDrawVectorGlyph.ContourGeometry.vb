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
        Dim ContourIndex As Integer = -1
        svgContours = Nothing
        If IsNothing(mContours) Then Return 0
        For Each PathGroup As String In mContours
            If PathGroup Is Nothing OrElse PathGroup = "" OrElse PathGroup.StartsWith("N,") Then Continue For
            ContourIndex += 1
            ReDim Preserve svgContours(ContourIndex)
            Dim ObjectIndex As Integer = -1
            Dim Numbers As New List(Of Single)
            For Each Item As String In (PathGroup & ",").Split(","c)
                If Item = "" Then Continue For
                If Char.IsLetter(Item(0)) Then
                    If ObjectIndex >= 0 Then svgContours(ContourIndex).SVGObject(ObjectIndex).Points = NumbersToPoints(svgContours(ContourIndex).SVGObject(ObjectIndex).Name, Numbers)
                    ObjectIndex += 1
                    ReDim Preserve svgContours(ContourIndex).SVGObject(ObjectIndex)
                    svgContours(ContourIndex).SVGObject(ObjectIndex).Name = Item
                    Numbers.Clear()
                Else
                    Numbers.Add(Single.Parse(Item, Globalization.CultureInfo.InvariantCulture))
                End If
            Next
            If ObjectIndex >= 0 Then svgContours(ContourIndex).SVGObject(ObjectIndex).Points = NumbersToPoints(svgContours(ContourIndex).SVGObject(ObjectIndex).Name, Numbers)
        Next
        Return ContourIndex + 1
    End Function

    Private Function NumbersToPoints(ByVal Name As String, ByVal Numbers As List(Of Single)) As PointF()
        Dim Points As New List(Of PointF)
        Select Case Name
            Case "H", "V"
                For Each Number As Single In Numbers
                    Points.Add(New PointF(Number, Number))
                Next
            Case "A"
                ' An arc is read as a line to its end point (the last two of each seven numbers).
                For i As Integer = 6 To Numbers.Count - 1 Step 7
                    Points.Add(New PointF(Numbers(i - 1), Numbers(i)))
                Next
            Case Else
                For i As Integer = 1 To Numbers.Count - 1 Step 2
                    Points.Add(New PointF(Numbers(i - 1), Numbers(i)))
                Next
        End Select
        Return Points.ToArray
    End Function

    ''' <summary>
    ''' Builds fontContours (closed "L"/"B" contours) from svgContours. Lower-case commands are
    ''' relative; quadratic curves are raised to cubic ones.
    ''' </summary>
    Public Sub SVG_dElementsToFontContours()
        Dim CurrentPoint, StartPoint, LastControlPoint As PointF
        Dim LastCommand As String = ""
        Dim ContourIndex As Integer = -1
        fontContours = Nothing
        If IsNothing(svgContours) Then Exit Sub
        For Each SVGContour As structSVGContour In svgContours
            If IsNothing(SVGContour.SVGObject) Then Continue For
            Dim LineBeziers As New List(Of structLineBezier)
            For Each SVGCommand As structSVGObject In SVGContour.SVGObject
                If IsNothing(SVGCommand.Points) Then Continue For
                Dim Relative As Boolean = Char.IsLower(SVGCommand.Name(0))
                Dim Command As String = UCase(SVGCommand.Name)
                Dim i As Integer = 0
                Do While i < SVGCommand.Points.Length
                    Dim Origin As PointF = PointF.Empty
                    If Relative Then Origin = CurrentPoint
                    Dim ReadPoint As New PointF(Origin.X + SVGCommand.Points(i).X, Origin.Y + SVGCommand.Points(i).Y)
                    Select Case Command
                        Case "M"
                            ' Further pairs after the move are lines.
                            CurrentPoint = ReadPoint : StartPoint = ReadPoint : Command = "L"
                        Case "L", "A"
                            AddSvgLine(LineBeziers, CurrentPoint, ReadPoint)
                        Case "H"
                            AddSvgLine(LineBeziers, CurrentPoint, New PointF(ReadPoint.X, CurrentPoint.Y))
                        Case "V"
                            AddSvgLine(LineBeziers, CurrentPoint, New PointF(CurrentPoint.X, ReadPoint.Y))
                        Case "C", "S"
                            Dim FirstControlPoint As PointF = ReadPoint
                            If Command = "S" Then
                                If LastCommand = "C" Or LastCommand = "S" Then
                                    FirstControlPoint = New PointF(2 * CurrentPoint.X - LastControlPoint.X, 2 * CurrentPoint.Y - LastControlPoint.Y)
                                Else
                                    FirstControlPoint = CurrentPoint
                                End If
                                i -= 1
                            End If
                            If i + 2 >= SVGCommand.Points.Length Then Exit Do
                            Dim SecondControlPoint As New PointF(Origin.X + SVGCommand.Points(i + 1).X, Origin.Y + SVGCommand.Points(i + 1).Y)
                            AddSvgBezier(LineBeziers, CurrentPoint, FirstControlPoint, SecondControlPoint, New PointF(Origin.X + SVGCommand.Points(i + 2).X, Origin.Y + SVGCommand.Points(i + 2).Y))
                            LastControlPoint = SecondControlPoint : i += 2
                        Case "Q", "T"
                            Dim QuadraticControlPoint As PointF = ReadPoint
                            If Command = "T" Then
                                If LastCommand = "Q" Or LastCommand = "T" Then
                                    QuadraticControlPoint = New PointF(2 * CurrentPoint.X - LastControlPoint.X, 2 * CurrentPoint.Y - LastControlPoint.Y)
                                Else
                                    QuadraticControlPoint = CurrentPoint
                                End If
                                i -= 1
                            End If
                            If i + 1 >= SVGCommand.Points.Length Then Exit Do
                            Dim EndPoint As New PointF(Origin.X + SVGCommand.Points(i + 1).X, Origin.Y + SVGCommand.Points(i + 1).Y)
                            AddSvgBezier(LineBeziers, CurrentPoint, New PointF(CurrentPoint.X + 2 / 3 * (QuadraticControlPoint.X - CurrentPoint.X), CurrentPoint.Y + 2 / 3 * (QuadraticControlPoint.Y - CurrentPoint.Y)), _
                                         New PointF(EndPoint.X + 2 / 3 * (QuadraticControlPoint.X - EndPoint.X), EndPoint.Y + 2 / 3 * (QuadraticControlPoint.Y - EndPoint.Y)), EndPoint)
                            LastControlPoint = QuadraticControlPoint : i += 1
                    End Select
                    LastCommand = Command
                    i += 1
                Loop
            Next
            ' Every contour is closed: a line back to the start is added where the path stops short.
            If LineBeziers.Count > 0 AndAlso CurrentPoint <> StartPoint Then AddSvgLine(LineBeziers, CurrentPoint, StartPoint)
            If LineBeziers.Count < 2 Then Continue For
            ContourIndex += 1
            ReDim Preserve fontContours(ContourIndex)
            fontContours(ContourIndex).LineBezier = LineBeziers.ToArray
        Next
    End Sub

    Private Sub AddSvgLine(ByVal LineBeziers As List(Of structLineBezier), ByRef CurrentPoint As PointF, ByVal EndPoint As PointF)
        Dim LineBezier As structLineBezier
        LineBezier.Type = vgOneLineOfContour : LineBezier.P1 = CurrentPoint : LineBezier.P2 = EndPoint
        LineBeziers.Add(LineBezier)
        CurrentPoint = EndPoint
    End Sub

    Private Sub AddSvgBezier(ByVal LineBeziers As List(Of structLineBezier), ByRef CurrentPoint As PointF, ByVal FirstControlPoint As PointF, ByVal SecondControlPoint As PointF, ByVal EndPoint As PointF)
        Dim LineBezier As structLineBezier
        LineBezier.Type = vgOneBezierOfContour : LineBezier.P1 = CurrentPoint : LineBezier.P2 = FirstControlPoint : LineBezier.P3 = SecondControlPoint
        LineBeziers.Add(LineBezier)
        CurrentPoint = EndPoint
    End Sub

End Module
