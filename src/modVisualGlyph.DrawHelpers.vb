' Renders the glyph editor's helper graphics with GDI+: diagonal hatching over an area, a red
' crossed-out box, cartouche outlines with their end bar, filled contour selections, and the drag
' overlay of cursor, selection frames, rulers and anchor handles. It also holds the rectangle
' normalisation and rounding helpers these share, sets the mirror buttons' colours, and splits a
' sign string on "/" and "+" into Signs.GGSignOrValue. DrawCartouche builds on getCartoucheEnd and
' getCartouchePath. DrawDragObjects reads the shared ZoomFactor, Options, SelectedObjects and
' DragObjects(pbDrawIndex) state and resets the Graphics transform before and after drawing.
' Option Compare Text makes the string comparisons here case-insensitive, so "printer" or a
' lowercase "l" contour type also match.
Option Compare Text

Partial Module modVisualGlyph

    ''' <summary>
    ''' Hatches rectf with parallel 45-degree lines in LineColor. The gap and line width come from
    ''' the form's combo boxes, and on the printer they are scaled from pixels to millimetres.
    ''' </summary>
    Public Sub DrawDestroyed(ByVal g As Graphics, ByVal rectf As RectangleF, ByVal LineColor As Color, ScreenOrPrinter As String)
        'Draw the rectangle with screen pixel - 2.8.2010
        Dim Gap As Single
        Dim LineWidth As Single
        Dim distance As Single = 0.0!
        Dim p As Pen
        Dim pt1, pt2 As PointF

        ' Color equality also compares the known-colour identity, so only the named Color.Black
        ' and Color.Red match here. Any other colour leaves Gap and LineWidth at zero, and the
        ' loop below needs Gap + p.Width to be positive so that it can advance.
        Select Case LineColor
            Case Color.Black
                ' Lines are stepped along the axes, and a step of s along an axis is s divided by
                ' the square root of 2 measured across the diagonal lines, so multiplying by the
                ' square root of 2 makes the entered gap the perpendicular spacing.
                Gap = CSng(frmVisualGlyph.cbGapDestroyedBlack.Text) * CSng(Math.Sqrt(2))
                LineWidth = CSng(frmVisualGlyph.cbLineWidthDestroyedBlack.Text)
            Case Color.Red
                Gap = CSng(frmVisualGlyph.cbGapDestroyedRed.Text) * CSng(Math.Sqrt(2))
                LineWidth = CSng(frmVisualGlyph.cbLineWidthDestroyedRed.Text)
        End Select

        p = New Pen(LineColor)

        p.Alignment = Drawing2D.PenAlignment.Left
        p.Width = LineWidth

        ' distance is still zero here, so only the width and the gap change scale.
        If ScreenOrPrinter = "Printer" Then
            p.Width = p.Width * SizePixelToMM.Width
            Gap = Gap * SizePixelToMM.Width
            distance = distance * SizePixelToMM.Width
        End If

        p.StartCap = Drawing2D.LineCap.Round
        p.EndCap = Drawing2D.LineCap.Round

        ' Each pass draws one line from a point on the top edge (X + distance, Y) to a point on
        ' the left edge (X, Y + distance). For a 10 by 4 rectangle with a step of 3, lines are
        ' drawn at distances 3, 6, 9 and 12, and 15 exceeds 10 + 4 and ends the loop.
        Do While True
            distance = distance + Gap + p.Width

            If distance > rectf.Width + rectf.Height Then
                p.Dispose()
                Exit Sub
            End If

            pt1 = New PointF(rectf.X + distance, rectf.Y)
            pt2 = New PointF(rectf.X, rectf.Y + distance)

            ' Past the width, the top endpoint slides down the right edge, so at distance 12 in a
            ' 10 by 4 rectangle it becomes (X + 10, Y + 2).
            If distance > rectf.Width Then
                pt1 = New PointF(rectf.X + rectf.Width, rectf.Y + (distance - rectf.Width))
            End If

            ' Past the height, the left endpoint slides along the bottom edge, so at distance 12
            ' in a 10 by 4 rectangle it becomes (X + 8, Y + 4) and the line stays inside the
            ' rectangle.
            If distance > rectf.Height Then
                pt2 = New PointF(rectf.X + (distance - rectf.Height), rectf.Y + rectf.Height)
            End If

            g.DrawLine(p, pt1, pt2)
        Loop
    End Sub

    ''' <summary>
    ''' Marks rectF with a 2-unit red outline and both diagonals. The outline uses the
    ''' integer-rounded rectangle, while the diagonals use the exact float corners.
    ''' </summary>
    Public Sub DrawErrorRectangle(ByVal g As Graphics, ByVal rectF As RectangleF)
        Dim p As Pen

        ' Any drawing exception is swallowed, so the marker is simply left partly drawn or not
        ' drawn at all.
        Try
            p = New Pen(Color.Red)
            p.Width = 2.0!
            g.DrawRectangle(p, RectFToRect(rectF))

            g.DrawLine(p, New PointF(rectF.X, rectF.Y), New PointF(rectF.X + rectF.Width, rectF.Y + rectF.Height))
            g.DrawLine(p, New PointF(rectF.X + rectF.Width, rectF.Y), New PointF(rectF.X, rectF.Y + rectF.Height))
        Catch Exp As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns rectF with X and Y moved to the top-left corner and its width and height made
    ''' non-negative. For example, X=10, Y=20, W=-4, H=-6 becomes X=6, Y=14, W=4, H=6.
    ''' </summary>
    Public Function getNewRectangle(ByVal RectF As RectangleF) As RectangleF
        Dim TempRect As RectangleF
        TempRect = RectF

        ' An already positive rectangle is returned unchanged. The Else branch catches every case
        ' where both sides are zero or negative, and flipping a zero side leaves it at zero.
        If RectF.Width >= 0 AndAlso RectF.Height > 0 Then
        ElseIf RectF.Width > 0 AndAlso RectF.Height <= 0 Then
            TempRect.Height = RectF.Height * -1
            TempRect.Y = RectF.Y + RectF.Height
        ElseIf RectF.Width < 0 AndAlso RectF.Height > 0 Then
            TempRect.Width = RectF.Width * -1
            TempRect.X = RectF.X + RectF.Width
        Else
            TempRect.Height = RectF.Height * -1
            TempRect.Y = RectF.Y + RectF.Height
            TempRect.Width = RectF.Width * -1
            TempRect.X = RectF.X + RectF.Width
        End If

        Return TempRect
    End Function

    ''' <summary>
    ''' Fills, with newBrush, only the contours whose indices appear in the comma-separated
    ''' OuterContours list. The fill is done through one GraphicsPath that holds a separate closed
    ''' figure per contour.
    ''' </summary>
    Public Sub FillSelectedContours(ByRef g As Graphics, ByVal Contours() As modDrawVectorGlyph.structContour, ByVal OuterContours As String, ByVal newBrush As Brush)
        Dim i As Integer
        Dim EndIndex As Integer
        Dim j As Integer
        Dim Temp() As String
        Dim Nr() As Integer
        Dim cgp As New System.Drawing.Drawing2D.GraphicsPath
        Dim p As Pen
        Dim r As System.Drawing.Region
        Dim ptNext As PointF
        Dim ContName As Integer

        Try
            ' Nr flags each contour as -1 (skip) or its own index (fill). A non-numeric or
            ' out-of-range entry in the list raises an exception, which the Catch swallows, so
            ' nothing is filled.
            ReDim Nr(Contours.Length - 1)

            'Save initial values
            For i = 0 To Contours.Length - 1
                Nr(i) = -1
            Next

            ' With an empty list, no figures are added and the filled region is empty.
            If OuterContours <> "" Then
                Temp = OuterContours.Split(CChar(","))

                For i = 0 To Temp.Length - 1
                    EndIndex = CInt(Temp(i))
                    Nr(EndIndex) = EndIndex
                Next
            End If

            With Contours
                p = New Pen(Brushes.Red)
                p.Width = 1.0!

                For ContName = 0 To Contours.Length - 1
                    If Not Nr(ContName) = -1 Then
                        cgp.StartFigure()
                        EndIndex = Contours(ContName).LineBezier.Length

                        ' Each segment runs from its own P1 to the next segment's P1, and the last
                        ' segment wraps back to the first one's P1, so every contour ends where it
                        ' began.
                        For j = 0 To EndIndex - 1
                            If j = EndIndex - 1 Then 'Letztes Element
                                ptNext = Contours(ContName).LineBezier(0).P1
                            Else
                                ptNext = Contours(ContName).LineBezier(j + 1).P1
                            End If

                            With Contours(ContName).LineBezier(j)

                                ' "L" adds a straight line and "B" adds a cubic Bezier with P2 and
                                ' P3 as control points. Any other type code adds nothing, leaving
                                ' a gap that the path's own line-joining bridges.
                                Select Case .Type
                                    Case "L"
                                        cgp.AddLine(.P1, ptNext)
                                    Case "B"
                                        With Contours(ContName).LineBezier(j)
                                            cgp.AddBezier(.P1, .P2, .P3, ptNext)
                                        End With
                                End Select

                            End With
                        Next

                        cgp.CloseFigure()

                        cgp.StartFigure()
                    End If
                Next

                cgp.CloseFigure()

                ' A GraphicsPath fills in Alternate mode by default, so a selected contour lying
                ' inside another selected contour is left unfilled, as a hole.
                r = New Region(cgp)

                g.FillRegion(newBrush, r)
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Draws a rounded cartouche in rectF. The end bar is drawn first unless NoEnd is set, then the
    ''' optional fill, and the outline last so that it stays on top.
    ''' </summary>
    Public Sub DrawCartouche(ByVal g As Graphics, ByVal p As Pen, ByVal Brush As Brush, ByVal NoEnd As Boolean, ByVal ReversEnd As Boolean, ByVal rectF As RectangleF, ByVal Radius As Single)
        Dim cgp As New Drawing2D.GraphicsPath
        Dim ptF As RectangleF

        ptF = getCartoucheEnd(rectF, ReversEnd)
        cgp = getCartouchePath(rectF, Radius)

        If Not NoEnd Then
            ' getCartoucheEnd packs a line into a RectangleF, so Width and Height are the end
            ' point's coordinates here and not a size.
            g.DrawLine(p, ptF.Left, ptF.Top, ptF.Width, ptF.Height)
        End If

        If Not Brush Is Nothing Then
            g.FillPath(Brush, cgp)
        End If

        g.DrawPath(p, cgp)
    End Sub

    ''' <summary>
    ''' Builds a closed rounded-rectangle path whose corner radius is Radius percent of half the
    ''' shorter side, with a minimum radius of 1.
    ''' </summary>
    Public Function getCartouchePath(ByVal rectf As RectangleF, ByVal Radius As Single) As Drawing2D.GraphicsPath
        Dim VarRadius As Single
        Dim cgp As New System.Drawing.Drawing2D.GraphicsPath

        With rectf
            Select Case .Width
                Case Is >= .Height
                    ' For a 200 by 60 rectangle with Radius 50, the radius is 50 * 60 / 100 / 2 =
                    ' 15. A Radius of 100 rounds the short ends into full semicircles.
                    VarRadius = CSng(Radius * .Height / 100 / 2)

                Case Is < .Height
                    VarRadius = CSng(Radius * .Width / 100 / 2)
            End Select

            If VarRadius < 1 Then VarRadius = 1.0!

            ' The outline runs clockwise: down the right edge, around the bottom-right corner,
            ' left along the bottom, up the left side, and around the top corners. AddArc joins
            ' each piece to the previous one, so the top edge is the line it adds between the two
            ' top arcs.
            cgp.AddLine(.Left + .Width, .Top + VarRadius, .Left + .Width, .Bottom - VarRadius)
            cgp.AddArc(.Left + .Width - VarRadius * 2, .Top + .Height - VarRadius * 2, VarRadius * 2, VarRadius * 2, 0, 90)
            cgp.AddLine(.Right - VarRadius, .Bottom, .Left + VarRadius, .Bottom)
            cgp.AddArc(.Left, .Top + .Height - VarRadius * 2, VarRadius * 2, VarRadius * 2, 90, 90)
            cgp.AddLine(.Left, .Bottom - VarRadius, .Left, .Top + VarRadius)
            cgp.AddArc(.Left, .Top, VarRadius * 2, VarRadius * 2, 180, 90)
            cgp.AddArc(.Left + .Width - VarRadius * 2, .Top, VarRadius * 2, VarRadius * 2, 270, 90)
            ' Closing the figure joins the end of the top-right arc back to the start of the right
            ' edge.
            cgp.CloseFigure()
        End With

        Return cgp
    End Function

    ''' <summary>
    ''' Returns the cartouche's end bar as two points packed as (X, Y) to (Width, Height). A wide or
    ''' square box gets a vertical bar at its right edge, or at its left edge when ReversEnd is set.
    ''' A tall box gets a horizontal bar at its top, or at its bottom when ReversEnd is set. For
    ''' example, X=10, Y=5, W=100, H=20 gives (110, 5) to (110, 25).
    ''' </summary>
    Public Function getCartoucheEnd(ByVal rectf As RectangleF, ByVal ReversEnd As Boolean) As RectangleF

        With rectf
            Select Case True
                Case .Width >= .Height
                    Select Case True
                        Case ReversEnd = False : Return New RectangleF(.Right, .Top, .Right, .Bottom)
                        Case ReversEnd = True : Return New RectangleF(.Left, .Top, .Left, .Bottom)
                    End Select

                Case .Width < .Height
                    Select Case True
                        Case ReversEnd = False : Return New RectangleF(.Left, .Top, .Left + .Width, .Top)
                        Case ReversEnd = True : Return New RectangleF(.Left, .Bottom, .Left + .Width, .Bottom)
                    End Select
            End Select
        End With
    End Function

    ''' <summary>
    ''' Paints the editing overlay for each object in Objects whose State is 0, then draws the
    ''' framework and cartouche anchor handles taken from DragObjects(pbDrawIndex). Objects must
    ''' hold at least seven entries, because indices 1 and 6 are read directly.
    ''' </summary>
    Public Sub DrawDragObjects(ByVal g As Graphics, ByRef Objects() As modObjects.structDragObjects)
        Dim LineColor As Color
        Dim FillColor As Color
        Dim FlatBrush As Drawing2D.LinearGradientBrush
        Dim DashStyle As Integer
        Dim i As Integer
        Dim rectF As RectangleF
        Dim rect As Rectangle
        Dim brush As Brush
        Dim ColorEnd As Color
        Dim ColorTop As Color
        Dim ptRuler(2) As PointF
        Dim SelectionBrush As SolidBrush
        Dim p As Pen
        Dim point As PointF
        Dim LastIndex As Integer
        Dim AnchorPointsWidth As Integer
        Dim AnchorPointsStartPos As Single
        Dim n As Integer
        Dim AnchorPointsHalf As Integer
        Dim j As Integer
        Dim AP() As PointF

        If Objects Is Nothing Then Exit Sub
        Dim RulerFont As New Font(DefaultFontName, 7)
        ' AnchorPointsWidth is both the ruler's tick spacing and, halved, the offset of the short
        ' mid-ticks. It must be at least 1, because a For loop with Step 0 never ends.
        AnchorPointsWidth = CInt(10.0! * SizeMMToPixel.Width)
        AnchorPointsStartPos = AnchorPointsWidth / 2

        ' All object coordinates are unzoomed, and the scale transform applies ZoomFactor to
        ' everything drawn until the final ResetTransform.
        g.ResetTransform()
        g.ScaleTransform(ZoomFactor, ZoomFactor)

        LastIndex = Objects.Length - 1

        FillColor = Color.FromArgb(128, Color.CornflowerBlue)
        SelectionBrush = New SolidBrush(FillColor)

        For i = 0 To LastIndex
            With Objects(i)
                If .State = 0 Then
                    LineColor = Color.FromArgb(.BorderColor)
                    FillColor = Color.FromArgb(.BackColor)
                    brush = New SolidBrush(LineColor)
                    DashStyle = .DashStyle

                    p = New Pen(brush)
                    p.Alignment = Drawing2D.PenAlignment.Center
                    p.DashStyle = vgDashStyles(DashStyle)
                    p.Width = DragObjectsPenWidth

                    rectF = .Rectangle
                    ' Outlines use the normalised rectangle, so frames dragged up or left still
                    ' draw. The cursor and the rulers use .Rectangle as it is stored.
                    rectF = getPositiveRectangle(rectF)
                    rect = RectFtoRect(rectF)

                    Select Case .Type
                        Case structDragObjects.enumObjectType.Cursor
                            ' The brush and pen are replaced rather than changed, so the disposals
                            ' after the Select release the replacements.
                            brush.Dispose()
                            brush = New SolidBrush(Color.FromArgb(.BackColor))
                            g.FillRectangle(brush, .Rectangle.X, .Rectangle.Y, Options.CursorWidth, Options.CursorWidth)
                            p.Dispose()
                            p = New Pen(Color.FromArgb(.BorderColor))
                            g.DrawRectangle(p, .Rectangle.X, .Rectangle.Y, Options.CursorWidth, Options.CursorWidth)

                        Case structDragObjects.enumObjectType.Pointer
                            ' A rectangle that rounds to 1 by 1 is a click rather than a drag, so
                            ' no selection frame is drawn.
                            If rect.Width = 1 And rect.Height = 1 Then Exit Select

                            p.Alignment = Drawing2D.PenAlignment.Center
                            p.Color = Color.FromArgb(128, 75, 75, 75)

                            ' A translucent grey frame is drawn when exactly one pointer is
                            ' selected, and a reddish frame for any other count.
                            Select Case SelectedObjects.Pointer.Length

                                Case 1
                                    p.Color = Color.FromArgb(128, 75, 75, 75)

                                Case Else
                                    p.Color = Color.FromArgb(128, 150, 75, 75)
                            End Select

                            g.DrawRectangle(p, rectF.X, rectF.Y, rectF.Width, rectF.Height)
                        Case structDragObjects.enumObjectType.GlyphForm

                            ' The glyph-form highlight is drawn only while Objects(1) has State 0.
                            ' The Framework case draws the same highlight unconditionally.
                            If Objects(1).State = 0 Then       'Framework not selected

                                g.FillRectangle(SelectionBrush, rectF)
                                g.DrawRectangle(Pens.SkyBlue, rectF.X, rectF.Y, rectF.Width, rectF.Height)
                            End If

                        Case structDragObjects.enumObjectType.Framework

                            g.FillRectangle(SelectionBrush, rectF)
                            g.DrawRectangle(Pens.SkyBlue, rectF.X, rectF.Y, rectF.Width, rectF.Height)

                        Case structDragObjects.enumObjectType.RulerHorizontal
                            If Options.ShowRuler Then
                                'Top ruler
                                ColorTop = Color.FromArgb(235, 130, 130, 130)
                                ColorEnd = Color.FromArgb(255, 255, 255, 255)
                                ' The gradient runs white at the top to grey at the bottom. The
                                ' vertical ruler uses the same colours left to right.
                                FlatBrush = New Drawing2D.LinearGradientBrush(.Rectangle, ColorEnd, ColorTop, Drawing2D.LinearGradientMode.Vertical)
                                g.FillRectangle(FlatBrush, .Rectangle)
                                FlatBrush.Dispose()

                                g.DrawRectangle(Pens.Gray, .Rectangle.X, .Rectangle.Y, .Rectangle.Width, .Rectangle.Height)

                                g.DrawRectangle(Pens.Gray, rectF.X, rectF.Y, rectF.Width, rectF.Height)

                                n = -1
                                ' One labelled tick is drawn every AnchorPointsWidth units,
                                ' counting from 0, with a short mid-tick half a step further on.
                                ' The tick at j equal to the width is included.
                                For j = 0 To .Rectangle.Width Step AnchorPointsWidth
                                    n = n + 1
                                    point = New PointF(.Rectangle.Left + j, .Rectangle.Top + .Rectangle.Height - 1)
                                    g.DrawLine(Pens.LightGray, New PointF(.Rectangle.Left + j, .Rectangle.Top + 11), point)
                                    g.DrawLine(Pens.LightGray, New PointF(.Rectangle.Left + AnchorPointsStartPos + j, .Rectangle.Top + 12), New PointF(.Rectangle.Left + AnchorPointsStartPos + j, .Rectangle.Top + 14))
                                    point.Y = point.Y - 13
                                    point.X = point.X - 4
                                    ' Labels are pulled 4 units left of their tick, and 3 more
                                    ' once they reach two digits, so that 10 and above sit roughly
                                    ' centred.
                                    If n > 9 Then
                                        point.X = point.X - 3
                                    End If
                                    g.DrawString(n.ToString, RulerFont, Brushes.Black, point)
                                Next
                            End If
                        Case structDragObjects.enumObjectType.RulerVertical
                            If Options.ShowRuler Then
                                'Left ruler
                                ColorTop = Color.FromArgb(235, 130, 130, 130)
                                ColorEnd = Color.FromArgb(255, 255, 255, 255)
                                FlatBrush = New Drawing2D.LinearGradientBrush(.Rectangle, ColorEnd, ColorTop, Drawing2D.LinearGradientMode.Horizontal)
                                g.FillRectangle(FlatBrush, .Rectangle)
                                FlatBrush.Dispose()

                                g.DrawRectangle(Pens.Gray, .Rectangle.X, .Rectangle.Y, .Rectangle.Width, .Rectangle.Height)
                                n = -1

                                For j = 0 To .Rectangle.Height Step AnchorPointsWidth
                                    n = n + 1
                                    point = New PointF(.Rectangle.Left + .Rectangle.Width - 1, .Rectangle.Top + j)
                                    g.DrawLine(Pens.LightGray, New PointF(.Rectangle.Left + 12, .Rectangle.Top + j), point)
                                    g.DrawLine(Pens.LightGray, New PointF(.Rectangle.Left + 12, .Rectangle.Top + AnchorPointsStartPos + j), New PointF(.Rectangle.Left + 14, .Rectangle.Top + AnchorPointsStartPos + j))
                                    ' Vertical labels sit left of the tick mark: 10 units left for
                                    ' one digit, 14 units left for two digits, and 5 units up.
                                    If n < 10 Then
                                        point.X = point.X - 10
                                    Else
                                        point.X = point.X - 14
                                    End If
                                    point.Y = point.Y - 5
                                    g.DrawString(n.ToString, RulerFont, Brushes.Black, point)
                                Next

                            End If

                    End Select
                    p.Dispose()
                    brush.Dispose()
                End If
            End With
        Next

        p = New Pen(Brushes.Black)
        ' Dividing by ZoomFactor cancels the scale transform, so handle outlines stay 1 pixel wide
        ' at any zoom.
        p.Width = 1.0! / ZoomFactor

        'Draw the Framework Anchor Points
        If Not DragObjects(pbDrawIndex).AnchorPointsPointer = -1 Then
            ' Handles stay about 8 pixels on screen. At zoom 3, CInt(8 / 3) is 3 units, which is 9
            ' pixels, and at any zoom above 16 the size rounds to 0 and the handles vanish. Each
            ' handle is centred by subtracting half of this size.
            AnchorPointsHalf = CInt(8.0! / ZoomFactor)

            If Objects(6).State = structDragObjects.enumState.Normal Then
                AP = DragObjects(pbDrawIndex).AnchorPoints

                For i = 0 To AP.Length - 1
                    rectF.X = CSng(AP(i).X - AnchorPointsHalf / 2)
                    rectF.Y = CSng(AP(i).Y - AnchorPointsHalf / 2)
                    rectF.Width = AnchorPointsHalf
                    rectF.Height = AnchorPointsHalf
                    g.FillRectangle(SelectionBrush, rectF)
                    g.DrawRectangle(p, rectF.X, rectF.Y, rectF.Width, rectF.Height)
                Next
            End If
        End If

        'Draw the Cartouche Anchor Points
        If Not DragObjects(pbDrawIndex).TwoBezierDragPoints Is Nothing Then
            ' Exactly two cartouche handles are drawn, at TwoBezierDragPoints(0) and (1). They are
            ' gated on the global DragObjects(pbDrawIndex).Objects(7), not on the Objects
            ' parameter.
            If DragObjects(pbDrawIndex).Objects(7).State = structDragObjects.enumState.Normal Then
                AnchorPointsHalf = CInt(8.0! / ZoomFactor)
                Dim AnchorPointBrush As New SolidBrush(Color.FromArgb(128, Color.Gainsboro))

                rectF.X = CSng(DragObjects(pbDrawIndex).TwoBezierDragPoints(0).X - AnchorPointsHalf / 2)
                rectF.Y = CSng(DragObjects(pbDrawIndex).TwoBezierDragPoints(0).Y - AnchorPointsHalf / 2)
                rectF.Width = AnchorPointsHalf
                rectF.Height = AnchorPointsHalf
                g.FillRectangle(AnchorPointBrush, rectF)
                g.DrawRectangle(p, rectF.X, rectF.Y, rectF.Width, rectF.Height)

                rectF.X = CSng(DragObjects(pbDrawIndex).TwoBezierDragPoints(1).X - AnchorPointsHalf / 2)
                rectF.Y = CSng(DragObjects(pbDrawIndex).TwoBezierDragPoints(1).Y - AnchorPointsHalf / 2)
                rectF.Width = AnchorPointsHalf
                rectF.Height = AnchorPointsHalf
                g.FillRectangle(AnchorPointBrush, rectF)
                g.DrawRectangle(p, rectF.X, rectF.Y, rectF.Width, rectF.Height)
                AnchorPointBrush.Dispose()
            End If
        End If

        p.Dispose()
        SelectionBrush.Dispose()
        RulerFont.Dispose()
        ' The transform is cleared so later drawing on g is not zoomed.
        g.ResetTransform()
    End Sub

    ''' <summary>
    ''' Rounds each field first to two decimals and then to an integer with CInt, which rounds
    ''' halves to even. So 2.5 gives 2, 3.5 gives 4, and 1.496 first becomes 1.5 and then 2. Width
    ''' and height are rounded separately from X and Y.
    ''' </summary>
    Public Function RectFtoRect(ByVal rectF As RectangleF) As Rectangle
        Dim x As Integer = CInt(Math.Round(rectF.X, 2))
        Dim y As Integer = CInt(Math.Round(rectF.Y, 2))
        Dim width As Integer = CInt(Math.Round(rectF.Width, 2))
        Dim height As Integer = CInt(Math.Round(rectF.Height, 2))
        Return New System.Drawing.Rectangle(x, y, width, height)
    End Function

    ''' <summary>
    ''' Greys both mirror buttons, then blackens the one that matches Glyph.Mirror, so exactly one
    ''' appears active.
    ''' </summary>
    Public Sub setButtonMirror()

        With frmVisualGlyph

            .btnMirrorFalse.ForeColor = Color.DarkGray
            .btnMirrorTrue.ForeColor = Color.DarkGray

            Select Case Glyph.Mirror
                Case False : .btnMirrorFalse.ForeColor = Color.Black
                Case True : .btnMirrorTrue.ForeColor = Color.Black
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Splits InputString at "/" or "+" into at most three parts, stored in order in
    ''' Signs.GGSignOrValue(0 to 2). Delimiters receives the delimiter characters in order, and
    ''' NumberOfDelimiters their count. For example, "A1/B2+C3" stores A1, B2 and C3, with
    ''' Delimiters "/+" and a count of 2.
    ''' </summary>
    Public Function checkGlyphString(ByVal InputString As String, ByRef Delimiters As String, ByRef NumberOfDelimiters As Integer) As Boolean
        Dim lb As Boolean
        Dim i As Integer
        Dim SignLeft, SignRight As String
        Dim Seperator As Integer = -1
        Dim StartSign As Integer = 1
        Dim Sign As String

        lb = True
        NumberOfDelimiters = 0 ' Initial value ( no delimiter )
        Delimiters = ""

        ' InputString is passed ByVal, so trimming here does not change the caller's string.
        InputString = Trim(InputString)

        For i = 1 To InputString.Length

            Sign = Mid(InputString, i, 1)

            If Sign = "/" Or Sign = "+" Then 'delimiter is found
                ' Seperator starts at -1, so the first delimiter uses slot 0. A third delimiter
                ' raises it to 2 and fails. Parts already stored in Signs.GGSignOrValue stay there
                ' on failure.
                Seperator = Seperator + 1 ' Seperator
                ' validate if there are more than two delimiters
                If Seperator >= 2 Then
                    lb = False
                    GeneralMessage("E03.05.01", "Only two Delimiters (/ +) are allowed")
                    Return lb
                Else
                    ' Build delimiters
                    Delimiters = Delimiters & Sign
                    ' Build the delimiters string - for future uses
                    ' Left Sign or Value
                    SignLeft = Mid(InputString, StartSign, i - StartSign)
                    SignLeft = Trim(SignLeft)
                    If SignLeft = "" Then
                        lb = False
                        GeneralMessage("E03.05.02", "Sign missing")
                        Return lb
                    End If

                    Signs.GGSignOrValue(Seperator) = SignLeft

                    StartSign = i + 1 ' update the start for next sign (if exist)
                End If
            End If
        Next

        ' The part after the last delimiter goes in the next slot, so Seperator now equals the
        ' number of delimiters.
        Seperator = Seperator + 1

        ' After the For loop, i is Length + 1, so this length reaches the end of the string. For
        ' an empty input, it yields "" and fails below.
        SignRight = Mid(InputString, StartSign, i - StartSign)
        SignRight = Trim(SignRight)

        ' A trailing delimiter or an empty input fails here, and NumberOfDelimiters then stays 0.
        If SignRight = "" Then
            GeneralMessage("E03.05.03", "Invalid Input <" & InputString & ">")
            lb = False
        Else
            Signs.GGSignOrValue(Seperator) = Trim(SignRight)
            NumberOfDelimiters = Seperator
        End If

        Return lb
    End Function

End Module
