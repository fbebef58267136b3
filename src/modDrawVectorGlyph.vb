' Turns font glyph outlines and SVG path data into closed contours of line and cubic Bézier
' segments, draws, fills and measures them with GDI+, and writes them as delimited text. The
' module-level Contours array is the shared working set that FontSignToVectorGraphic fills and the
' path builders read; importSVG runs file text through getSVGdElements and D_ElementToMContour
' into mContours, then serializes fontContours. A segment's end is the next segment's start, and
' the last segment closes back to the first. Bézier and line geometry helpers, with a
' parallel-line sentinel, support splitting, evaluation and offset curves. Option Compare Text
' makes string comparisons here case-insensitive.
Option Compare Text

Imports System.Drawing.Drawing2D

Partial Module modDrawVectorGlyph

    ''' <summary>
    ''' Parameters for DrawOrFillVectorGlyphContours. Mirror chooses MirrorContours over
    ''' OriginalBoundingRect, GlyphColor is a color string given to ConvertStringToColor, and
    ''' LineWidth is quartered to get the pen width. FillOutLine adds a fill, and the ratio of
    ''' DestinationBoundingRect's size to OriginalBoundingRect's size sets the scale.
    ''' </summary>
    Structure structContourProperties

        Dim Mirror As Boolean
        Dim GlyphColor As String
        Dim LineWidth As Single
        Dim FillOutLine As Boolean
        Dim OriginalBoundingRect As RectangleF
        Dim DestinationBoundingRect As RectangleF

    End Structure

    ''' <summary>
    ''' One entry of StackVectorGraphics, bundling a set of contours with the background and the
    ''' selection state.
    ''' </summary>
    Structure structStackVectorGraphics

        Dim VectorGraphicsOrBimap As Integer '0=vector 1=Bitmap
        Dim Contours() As structContour
        Dim Background As structBackGround
        Dim Selected As structSelected

    End Structure

    Public StackVectorGraphics() As structStackVectorGraphics
    Public StackVectorGraphicsPointer As Integer

    Structure structBackGround

        Dim Show As Boolean
        Dim CursorLocation As Integer
        Dim rectf As RectangleF
        Dim resizeRectF As RectangleF

        Dim xOffset As Single
        Dim yOffset As Single
        Dim ShowSelectionFrame As Boolean
        Dim BackGroundBitmap As Bitmap

        Dim Alpha As Single
        Dim OriginalSizeF As SizeF
        Dim BackgroundImageFileName As String

    End Structure

    Public Background As structBackGround

    ''' <summary>
    ''' Unlike structLineBezier, this holds a full cubic with its own end point P4, so it stands
    ''' alone without a following segment.
    ''' </summary>
    Structure structOffsetLineBezier

        Dim Type As String
        Dim P1 As PointF
        Dim P2 As PointF
        Dim P3 As PointF
        Dim P4 As PointF

    End Structure

    Public OffsetLineBeziers() As structOffsetLineBezier

    ''' <summary>
    ''' One segment of a closed contour. Type is vgOneLineOfContour or vgOneBezierOfContour; P1 is
    ''' the start, and for a Bézier P2 and P3 are the control points. The end point is not stored:
    ''' the drawing routines take it from the next segment's P1, and the last segment ends at the
    ''' first segment's P1. FontSignToVectorGraphic also writes a line's end into P2, but drawing
    ''' and bounding ignore it. The Selected flags mark which of the three points are picked.
    ''' </summary>
    Structure structLineBezier

        Dim Type As String
        Dim P1 As PointF
        Dim P2 As PointF
        Dim P3 As PointF

        Dim P1Selected As Boolean
        Dim P2Selected As Boolean
        Dim P3Selected As Boolean

    End Structure

    ''' <summary>
    ''' Segments are in drawing order, and the contour is always closed back to its first point.
    ''' </summary>
    Structure structContour

        Dim LineBezier() As structLineBezier

    End Structure

    Structure structSelected

        Dim AllContoursSelected As Boolean
        Dim ContourSelected As Boolean

        Dim RectAllContours As RectangleF

        Dim ContourIndex As Integer
        Dim LineBezierIndex As Integer
        Dim DragPointIndex As Integer
        Dim MouseDownPoint As PointF

    End Structure

    ''' <summary>
    ''' Module-wide working contours: FontSignToVectorGraphic replaces them, and DrawRegion,
    ''' getPath, getRegionBounds and the guard in getNextFirstPoint read them.
    ''' </summary>
    Public Contours() As structContour
    ''' <summary>
    ''' Contours produced from SVG input; importSVG measures and serializes this array after its
    ''' conversion calls.
    ''' </summary>
    Public fontContours() As structContour
    ''' <summary>
    ''' Flat list of SVG subpath strings. importSVG clears it, and D_ElementToMContour appends one
    ''' entry per ";"-separated piece of each path's data.
    ''' </summary>
    Public mContours() As String

    Public Selected As structSelected


    Structure structSVGContour

        Dim SVGObject() As structSVGObject

    End Structure

    ''' <summary>
    ''' Cleared by importSVG before the path elements are converted; printd_SVGElements walks it.
    ''' </summary>
    Public svgContours() As structSVGContour

    ''' <summary>
    ''' Segment type codes stored in structLineBezier.Type and written into the ContoursToString
    ''' output. Under Option Compare Text, a lowercase "b" or "l" would also match them.
    ''' </summary>
    Public Const vgOneBezierOfContour As String = "B"
    Public Const vgOneLineOfContour As String = "L"

    Structure structSVGObject

        Dim Name As String
        Dim Points() As PointF

    End Structure

    ''' <summary>
    ''' Sentinel placed in both coordinates by getPointOfIntersectionG1G2 for lines it treats as
    ''' parallel. calculateOneOffsetBezier tests X against it, so a real crossing at X = 1000000
    ''' would also be taken as parallel.
    ''' </summary>
    Public Const Parallel As Integer = 1000000

    ''' <summary>
    ''' Result of splitting one cubic. The first half ends where the second begins, so P4_1 and P1_2
    ''' are always the same point.
    ''' </summary>
    Structure structTwoBeziers

        Dim P1_1 As PointF
        Dim P2_1 As PointF
        Dim P3_1 As PointF
        Dim P4_1 As PointF

        Dim P1_2 As PointF
        Dim P2_2 As PointF
        Dim P3_2 As PointF
        Dim P4_2 As PointF

    End Structure

    Structure structOneBezier
        Dim P1 As PointF
        Dim P2 As PointF
        Dim P3 As PointF
        Dim P4 As PointF
    End Structure

    ''' <summary>
    ''' Module-level scratch curves. calculateOneOffsetBezier builds its result in OneOffsetBezier
    ''' and returns a copy of the structure, while its parameter of the same name hides
    ''' OneOriginalBezier.
    ''' </summary>
    Public OneOriginalBezier As structOneBezier
    Public OneOffsetBezier As structOneBezier

    ''' <summary>
    ''' Construction points for calculateOneOffsetBezier, which sets p1, p2 and MiddleP1P2 and
    ''' leaves Middle1 to Middle3 untouched.
    ''' </summary>
    Structure structMiddlePoints

        Dim p1 As PointF
        Dim p2 As PointF
        Dim MiddleP1P2 As PointF
        Dim Middle1 As PointF
        Dim Middle2 As PointF
        Dim Middle3 As PointF

    End Structure

    Private MiddlePoints As structMiddlePoints

    ''' <summary>
    ''' Module-level properties. DrawOrFillVectorGlyphContours takes its own parameter of this name,
    ''' which hides this field inside that method.
    ''' </summary>
    Public ContourProperties As structContourProperties

    ''' <summary>
    ''' Cuts a cubic at t = 0.5 by de Casteljau: take the midpoints of the three control legs, then
    ''' the midpoints of those, then the midpoint of the last two, which lies on the curve. For P1
    ''' (0,0), P2 (0,4), P3 (4,4), P4 (4,0), the legs give (0,2), (2,4) and (4,2), then (1,3) and
    ''' (3,3), and finally the shared point (2,3), which is the curve's value at 0.5. Each half
    ''' traces exactly its part of the original curve.
    ''' </summary>
    Public Function SplitBezier(ByVal OneBezier As structOneBezier) As structTwoBeziers

        Dim P2_1 = MiddlePoint(OneBezier.P1, OneBezier.P2)
        Dim Middle2 = MiddlePoint(OneBezier.P2, OneBezier.P3)
        Dim P3_2 = MiddlePoint(OneBezier.P3, OneBezier.P4)

        Dim P3_1 = MiddlePoint(P2_1, Middle2)
        Dim P2_2 = MiddlePoint(Middle2, P3_2)

        Dim Result As structTwoBeziers

        ' P4_1 is both the end of the first half and the start of the second.
        Dim P4_1 = MiddlePoint(P3_1, P2_2)

        Result.P1_1 = OneBezier.P1
        Result.P2_1 = P2_1
        Result.P3_1 = P3_1
        Result.P4_1 = P4_1

        Result.P1_2 = P4_1
        Result.P2_2 = P2_2
        Result.P3_2 = P3_2
        Result.P4_2 = OneBezier.P4

        Return Result

    End Function

    ''' <summary>
    ''' Adds half the difference to the start on each axis, which gives the plain average; (2,4) and
    ''' (6,0) give (4,2).
    ''' </summary>
    Public Function MiddlePoint(ByVal StartPoint As PointF, _
                                ByVal EndPoint As PointF) As PointF

        Dim Result As PointF

        Result.X = StartPoint.X + (EndPoint.X - StartPoint.X) / 2
        Result.Y = StartPoint.Y + (EndPoint.Y - StartPoint.Y) / 2

        Return Result

    End Function

    ''' <summary>
    ''' Strokes every contour of the array and, when FillOutLine is set, also fills the combined
    ''' outline, after mapping OriginalBoundingRect's size onto DestinationBoundingRect. With Mirror
    ''' set, the points come from MirrorContours, but each segment's type is still read from the
    ''' unmirrored array, so both arrays must hold the same segments in the same order. A Nothing
    ''' array draws nothing and leaves g unchanged.
    ''' </summary>
    Public Sub DrawOrFillVectorGlyphContours(ByRef g As Graphics, _
                                                ByRef Contours() As structContour, _
                                                ContourProperties As structContourProperties)

        Dim Contours2() As structContour

        If IsNothing(Contours) = True Then Exit Sub

        Contours2 = Nothing
        Select Case (ContourProperties.Mirror)
            Case False
                Contours2 = Contours
            Case (True)
                Contours2 = MirrorContours(Contours, ContourProperties.OriginalBoundingRect)
        End Select

        Dim FillOutLine = ContourProperties.FillOutLine

        ' Scale factors per axis: an original 100 wide drawn into a destination 50 wide gives 0.5.
        ' A zero original width or height makes the Single division infinite or NaN.
        Dim sngResizeX = ContourProperties.DestinationBoundingRect.Width / ContourProperties.OriginalBoundingRect.Width
        Dim sngResizeY = ContourProperties.DestinationBoundingRect.Height / ContourProperties.OriginalBoundingRect.Height

        ' With the default prepend order, a point (x, y) is first scaled and then shifted, landing
        ' at (Dest.X + x * sx, Dest.Y + y * sy); the original rectangle's X and Y are not
        ' subtracted. Both transforms stay on g after the call, so a caller that reuses g must
        ' reset or save its transform first.
        g.TranslateTransform(ContourProperties.DestinationBoundingRect.X, ContourProperties.DestinationBoundingRect.Y)
        g.ScaleTransform(sngResizeX, sngResizeY)

        Dim glyphColor = ConvertStringToColor(ContourProperties.GlyphColor)

        Dim sb = New SolidBrush(glyphColor)

        Dim lineWidth = ContourProperties.LineWidth

        Dim gp = New GraphicsPath

        Dim pn1 As PointF

        Dim LineBezierPointer As Integer
        Dim LineBezierPointerMax As Integer

        Dim PointPointer As Integer


        Dim MyPen = New Pen(sb)
        ' The pen width is in world units, so the scale applies to it too: LineWidth 8 gives a
        ' width of 2, which a scale of 0.5 shrinks to 1.
        MyPen.Width = lineWidth / 4

        For PointPointer = 0 To Contours.Length - 1

            ' Each contour becomes its own figure, so the fill can treat inner contours as holes.
            gp.StartFigure()

            LineBezierPointerMax = Contours2(PointPointer).LineBezier.Length
            For LineBezierPointer = 0 To LineBezierPointerMax - 1

                Dim Pointer = LineBezierPointer

                ' A segment's end is the next segment's start; the last segment ends at the
                ' contour's first point, which closes the contour.
                If LineBezierPointer = LineBezierPointerMax - 1 Then
                    pn1 = Contours2(PointPointer).LineBezier(0).P1
                Else
                    pn1 = Contours2(PointPointer).LineBezier(LineBezierPointer + 1).P1
                End If

                With Contours(PointPointer).LineBezier(Pointer)
                    Select Case .Type

                        Case vgOneLineOfContour
                            ' A line's own P2 is not used, only its P1 and the next start point.
                            gp.AddLine(Contours2(PointPointer).LineBezier(Pointer).P1, pn1)
                        Case vgOneBezierOfContour
                            With Contours2(PointPointer).LineBezier(Pointer)
                                ' The stored P2 and P3 are the control points, and pn1 is the end
                                ' point.
                                gp.AddBezier(.P1, .P2, .P3, pn1)
                            End With

                    End Select

                End With

            Next

            g.DrawPath(MyPen, gp)
            gp.CloseFigure()
            gp.StartFigure()

        Next

        gp.CloseFigure()

        ' A Region built from the path uses the path's default alternate fill mode, so an inner
        ' contour, such as the counter of an "O", stays empty.
        If FillOutLine = True Then

            Dim region = New Region(gp)
            g.FillRegion(sb, region)

        End If

    End Sub

    ''' <summary>
    ''' Returns three counts. Element 0 is the number of contours. Element 1 is the number of stored
    ''' points, counting a line as 1 (its start) and a Bézier as 3 (its start and two control
    ''' points). Element 2 is always 0. Segments of any other type add nothing. A Nothing array
    ''' gives {0, 0, 0}, and one contour with two lines and one Bézier gives {1, 5, 0}.
    ''' </summary>
    Public Function CountContoursAndPoints(ByRef Contours() As structContour) As Integer()

        ' ItemCount(2) has three elements, with indices 0 to 2.
        Dim ItemCount(2) As Integer

        CountContoursAndPoints = Nothing

        ItemCount(0) = 0
        ItemCount(1) = 0

        If IsNothing(Contours) = True Then

            CountContoursAndPoints = ItemCount

        Else

            Dim ContoursCounter = 0
            Dim LineBeziersCounter = 0

            Dim Pointer As Integer

            For Pointer = 0 To Contours.Length - 1

                ContoursCounter += 1

                Dim PointPointer2 As Integer
                Dim PointPointerMax2 As Integer

                PointPointerMax2 = Contours(Pointer).LineBezier.Length - 1

                For PointPointer2 = 0 To PointPointerMax2

                    With Contours(Pointer).LineBezier(PointPointer2)
                        Select Case .Type

                            Case vgOneLineOfContour
                                LineBeziersCounter += 1
                            Case vgOneBezierOfContour
                                LineBeziersCounter += 3
                            Case Else

                        End Select

                    End With

                Next

            Next

            ItemCount(0) = ContoursCounter
            ItemCount(1) = LineBeziersCounter

            CountContoursAndPoints = ItemCount

        End If

    End Function

    ''' <summary>
    ''' Returns the end point of segment LineBezierIndex, which is the next segment's start,
    ''' wrapping from the last segment to the first; with three segments, index 2 returns
    ''' LineBezier(0).P1. The Nothing check reads the module-level Contours array, not the Contour
    ''' argument, and when that array is Nothing the result is the default PointF at (0, 0). An
    ''' index beyond the last segment raises IndexOutOfRangeException.
    ''' </summary>
    Public Function getNextFirstPoint(ByVal Contour As structContour, _
                                     ByVal LineBezierIndex As Integer) As PointF

        If IsNothing(Contours) = True Then

            Exit Function

        End If

        Dim CountLineBeziers = Contour.LineBezier.Length

        If LineBezierIndex = CountLineBeziers - 1 Then

            getNextFirstPoint = Contour.LineBezier(0).P1

        Else

            getNextFirstPoint = Contour.LineBezier(LineBezierIndex + 1).P1

        End If

    End Function

    ''' <summary>
    ''' Replaces the module's Contours with the outline of Glyph in font f. GDI+ lays the text into
    ''' a GraphicsPath, and the walk below turns its point and type arrays into line and Bézier
    ''' segments, one contour per closed figure. P2 tracks the current pen position, which becomes
    ''' the next segment's start, and P5 keeps the figure's first point so that a closing line back
    ''' to it can be added. With CenterGlyph set, the result is then moved so its bounding box is
    ''' centered in a SizeWidth by SizeHeight area.
    ''' </summary>
    Public Sub FontSignToVectorGraphic(ByVal f As Font, _
                                       ByVal Glyph As String, _
                                       ByVal GlyphLocation As PointF, _
                                       ByVal CenterGlyph As Boolean, _
                                       Optional ByVal SizeWidth As Integer = 0, _
                                       Optional ByVal SizeHeight As Integer = 0)

        ' The old contours are discarded below, so a stored contour selection would no longer
        ' refer to them.
        Selected.ContourSelected = False

        Dim GraphicPath = New GraphicsPath

        Dim ContourIndex As Integer
        ContourIndex = 0
        ReDim Contours(ContourIndex)

        GraphicPath.StartFigure()
        GraphicPath.AddString(Glyph, f.FontFamily, CInt(f.Style), f.Size, GlyphLocation, StringFormat.GenericDefault)
        ' Closing every figure gives each figure's last point the CloseSubpath flag, which the
        ' walk uses to end a contour.
        GraphicPath.CloseAllFigures()
        ' A glyph without an outline, such as a blank character, gives no contours.
        If GraphicPath.PointCount = 0 Then Contours = Nothing : Exit Sub
        Dim PointCount = GraphicPath.PathPoints.Length

        Dim PointType(PointCount) As Byte
        Dim Points(PointCount) As PointF

        ' The type and point arrays run in parallel: entry i of one describes entry i of the
        ' other.
        PointType = GraphicPath.PathData.Types
        Points = GraphicPath.PathPoints

        GraphicPath.Reset()

        Dim P1 As PointF
        Dim P2 = Points(0)
        Dim P3 As PointF
        Dim P4 As PointF
        Dim P5 As PointF

        Dim NewContour = False
        ' Both counters are advanced before use, so -1 means nothing has been read yet.
        Dim LineBezierIndex = -1
        Dim PointTypeCounter = -1

        Do

            PointTypeCounter += 1

            Select Case CInt(PointType(PointTypeCounter))

                Case PathPointType.Start

                    ' A new figure begins here; P5 remembers its first point for the closing line.
                    P2 = Points(PointTypeCounter)

                    P5 = P2

                ' A plain line point ends a segment that starts at the current pen position P2.
                Case PathPointType.Line

                    P3 = Points(PointTypeCounter)

                    LineBezierIndex += 1

                    ' ReDim Preserve grows the segment array by one; on a fresh contour it creates
                    ' the array.
                    ReDim Preserve Contours(ContourIndex).LineBezier(LineBezierIndex)

                    With Contours(ContourIndex).LineBezier(LineBezierIndex)

                        .Type = vgOneLineOfContour
                        .P1 = P2
                        .P2 = P3

                    End With

                    P2 = P3

                ' GDI+ stores each cubic as three points after its start: the first control point,
                ' the second control point and the end point. They are read in that order into P1,
                ' P4 and P3. The segment keeps the start P2 and the two control points, and the
                ' end point is left for the next segment's P1.
                Case PathPointType.Bezier

                    P1 = Points(PointTypeCounter)
                    PointTypeCounter += 1
                    P4 = Points(PointTypeCounter)
                    PointTypeCounter += 1
                    P3 = Points(PointTypeCounter)

                    LineBezierIndex += 1

                    ReDim Preserve Contours(ContourIndex).LineBezier(LineBezierIndex)

                    With Contours(ContourIndex).LineBezier(LineBezierIndex)

                        .Type = vgOneBezierOfContour
                        .P1 = P2
                        .P2 = P1
                        .P3 = P4

                    End With

                    ' When the end point is a plain Bézier point and the next point is not, its
                    ' type is rewritten to Line and the counter is stepped back one, so the next
                    ' pass reads the same point again through the Line case. A closing line that
                    ' follows then sees a Line point before it and is added from P2. Otherwise it
                    ' would fall into the Bézier branch below, which only adds the line back to
                    ' P5.
                    If PointType(PointTypeCounter) = CByte(PathPointType.Bezier) _
                        AndAlso PointType(PointTypeCounter + 1) <> CByte(PathPointType.Bezier) Then
                        PointType(PointTypeCounter) = CByte(PathPointType.Line)
                        PointTypeCounter = PointTypeCounter - 1
                    End If

                    P2 = P3
                    ' If the cubic's end point carries CloseSubpath, with or without PathMarker,
                    ' the figure ends here.
                    Select Case PointType(PointTypeCounter)
                        Case PathPointType.CloseSubpath Or PathPointType.Line, _
                             PathPointType.CloseSubpath Or PathPointType.Bezier, _
                             PathPointType.PathMarker Or PathPointType.CloseSubpath Or PathPointType.Line, _
                             PathPointType.PathMarker Or PathPointType.CloseSubpath Or PathPointType.Bezier
                            NewContour = True
                    End Select

                ' A closing line point: its segment and the line back to the figure start are
                ' added in the block below.
                Case PathPointType.CloseSubpath Or PathPointType.Line, _
                     PathPointType.CloseSubpath Or PathPointType.Bezier, _
                     PathPointType.PathMarker Or PathPointType.CloseSubpath Or PathPointType.Line, _
                     PathPointType.PathMarker Or PathPointType.CloseSubpath Or PathPointType.Bezier

                    NewContour = True
                    P3 = Points(PointTypeCounter)

            End Select

            ' The type of the point before the current one decides what is still missing. After a
            ' Line point, the closing segment from P2 to P3 is added first; after a Bézier point,
            ' the curve is already stored; after a Start point, nothing is added. In the Line and
            ' Bézier cases, a last line back to P5 follows unless the figure already ends on its
            ' first point.
            If NewContour = True Then

                NewContour = False

                Select Case PointType(PointTypeCounter - 1)

                    Case PathPointType.Line

                        LineBezierIndex += 1

                        ReDim Preserve Contours(ContourIndex).LineBezier(LineBezierIndex)

                        With Contours(ContourIndex).LineBezier(LineBezierIndex)

                            .Type = vgOneLineOfContour
                            .P1 = P2
                            .P2 = P3

                        End With

                        If P3 <> P5 Then

                            LineBezierIndex += 1

                            ReDim Preserve Contours(ContourIndex).LineBezier(LineBezierIndex)

                            With Contours(ContourIndex).LineBezier(LineBezierIndex)

                                .Type = vgOneLineOfContour
                                .P1 = P3
                                .P2 = P5

                            End With

                        End If

                    Case PathPointType.Bezier

                        If P3 <> P5 Then

                            LineBezierIndex += 1

                            ReDim Preserve Contours(ContourIndex).LineBezier(LineBezierIndex)

                            With Contours(ContourIndex).LineBezier(LineBezierIndex)

                                .Type = vgOneLineOfContour
                                .P1 = P3
                                .P2 = P5

                            End With

                        End If

                End Select

                ' A PathMarker on the figure's last point ends the walk. Otherwise, unless this
                ' was the last point, the next figure starts a new contour with an empty segment
                ' array.
                Select Case (PointType(PointTypeCounter))

                    Case PathPointType.PathMarker Or PathPointType.CloseSubpath Or PathPointType.Line, _
                         PathPointType.PathMarker Or PathPointType.CloseSubpath Or PathPointType.Bezier

                        Exit Do

                    Case Else

                        ' Mono writes no PathMarker on the glyph's last point: the path's end ends it.
                        If PointTypeCounter = PointType.Length - 1 Then Exit Do
                        ContourIndex += 1
                        LineBezierIndex = -1
                        ' ReDim Preserve keeps the finished contours and adds an element whose
                        ' LineBezier stays Nothing until its first segment is added.
                        ReDim Preserve Contours(ContourIndex)

                End Select

            End If

        Loop While True

        ' Centering example: with SizeWidth 200, SizeHeight 100 and a box at X 10, Y 20 that is 60
        ' wide and 40 high, the offsets are 100 − 30 − 10 = 60 and 50 − 20 − 20 = 10. This moves
        ' the box to X 70, Y 30, with its center at (100, 50). With the default sizes of 0, the
        ' box is centered on the origin. The box comes from getBoundingRectAllContours, so it
        ' includes Bézier control points.
        If CenterGlyph = True Then

            Dim RectF = getBoundingRectAllContours(Contours)
            Dim xOffset = CSng(SizeWidth / 2 - RectF.Width / 2)
            Dim yOffset = CSng(SizeHeight / 2 - RectF.Height / 2)

            xOffset = xOffset - RectF.X
            yOffset = yOffset - RectF.Y

            Dim Pointer As Integer
            For Pointer = 0 To Contours.Length - 1
                frmDrawVectorGlyph.MoveContour(xOffset, yOffset, Pointer)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Fills the module's Contours in black on g. It builds the path the same way as getPath: one
    ''' figure per contour, with each segment ending at the next segment's start. Because the region
    ''' uses alternate fill, nested contours become holes. The path and region are disposed here,
    ''' while g stays with the caller. Nothing is drawn when Contours is Nothing.
    ''' </summary>
    Public Sub DrawRegion(ByVal g As Graphics)

        Dim GraphicPath = New GraphicsPath
        Dim myRegion = New Region

        If IsNothing(Contours) = True Then Exit Sub

        Dim LineBezierCounter As Integer
        Dim PointPointerMax As Integer

        Dim ContourIndex As Integer
        For ContourIndex = 0 To Contours.Length - 1

            GraphicPath.StartFigure()

            PointPointerMax = Contours(ContourIndex).LineBezier.Length
            Dim NextFirstPoint As PointF

            For LineBezierCounter = 0 To PointPointerMax - 1

                ' Gets the end of this segment: the next segment's start, wrapping to the first.
                NextFirstPoint = getNextFirstPoint(Contours(ContourIndex), LineBezierCounter)

                With Contours(ContourIndex).LineBezier(LineBezierCounter)
                    Select Case .Type

                        Case vgOneLineOfContour
                            GraphicPath.AddLine(Contours(ContourIndex).LineBezier(LineBezierCounter).P1, NextFirstPoint)

                        Case vgOneBezierOfContour
                            GraphicPath.AddBezier(Contours(ContourIndex).LineBezier(LineBezierCounter).P1, _
                                                    Contours(ContourIndex).LineBezier(LineBezierCounter).P2, _
                                                    Contours(ContourIndex).LineBezier(LineBezierCounter).P3, _
                                                    NextFirstPoint)

                    End Select

                End With

            Next

            ' Closing and restarting the figure keeps each contour a separate closed figure in the
            ' one path.
            GraphicPath.CloseFigure()
            GraphicPath.StartFigure()

        Next

        myRegion = New Region(GraphicPath)

        g.FillRegion(Brushes.Black, myRegion)

        GraphicPath.Dispose()
        myRegion.Dispose()

    End Sub

    ''' <summary>
    ''' Returns a new GraphicsPath holding every contour of Contours as a closed figure, or Nothing
    ''' when Contours is Nothing. The caller owns the returned path and must dispose it.
    ''' </summary>
    Public Function getPath(ByVal g As Graphics) As GraphicsPath

        Dim GraphicPath = New GraphicsPath
        Dim myRegion = New Region

        getPath = Nothing

        If IsNothing(Contours) = True Then Exit Function

        Dim LineBezierCounter As Integer
        Dim PointPointerMax As Integer

        Dim ContourIndex As Integer
        For ContourIndex = 0 To Contours.Length - 1

            GraphicPath.StartFigure()

            PointPointerMax = Contours(ContourIndex).LineBezier.Length
            Dim NextFirstPoint As PointF

            For LineBezierCounter = 0 To PointPointerMax - 1

                NextFirstPoint = getNextFirstPoint(Contours(ContourIndex), LineBezierCounter)

                With Contours(ContourIndex).LineBezier(LineBezierCounter)
                    Select Case .Type

                        Case vgOneLineOfContour
                            GraphicPath.AddLine(Contours(ContourIndex).LineBezier(LineBezierCounter).P1, NextFirstPoint)

                        Case vgOneBezierOfContour
                            GraphicPath.AddBezier(Contours(ContourIndex).LineBezier(LineBezierCounter).P1, _
                                                    Contours(ContourIndex).LineBezier(LineBezierCounter).P2, _
                                                    Contours(ContourIndex).LineBezier(LineBezierCounter).P3, _
                                                    NextFirstPoint)

                    End Select

                End With

            Next

            GraphicPath.CloseFigure()
            GraphicPath.StartFigure()

        Next

        getPath = GraphicPath

    End Function

    ''' <summary>
    ''' Returns the bounds of the region filled by Contours. A region is built from the curves
    ''' themselves, so unlike getBoundingRectAllContours these bounds do not reach out to the
    ''' control points. The Graphics from frmVisualGlyph.pbDraw0 supplies the coordinate space that
    ''' GetBounds needs. When Contours is Nothing, the result is an all-zero RectangleF.
    ''' </summary>
    Public Function getRegionBounds() As RectangleF

        Dim GraphicPath = New GraphicsPath
        Dim myRegion As Region
        Dim g As Graphics

        getRegionBounds = Nothing

        If IsNothing(Contours) = True Then Exit Function

        Dim LineBezierCounter As Integer
        Dim PointPointerMax As Integer

        Dim ContourIndex As Integer
        For ContourIndex = 0 To Contours.Length - 1

            GraphicPath.StartFigure()

            PointPointerMax = Contours(ContourIndex).LineBezier.Length
            Dim NextFirstPoint As PointF

            For LineBezierCounter = 0 To PointPointerMax - 1

                NextFirstPoint = getNextFirstPoint(Contours(ContourIndex), LineBezierCounter)

                With Contours(ContourIndex).LineBezier(LineBezierCounter)
                    Select Case .Type

                        Case vgOneLineOfContour
                            GraphicPath.AddLine(Contours(ContourIndex).LineBezier(LineBezierCounter).P1, NextFirstPoint)

                        Case vgOneBezierOfContour
                            GraphicPath.AddBezier(Contours(ContourIndex).LineBezier(LineBezierCounter).P1, _
                                                    Contours(ContourIndex).LineBezier(LineBezierCounter).P2, _
                                                    Contours(ContourIndex).LineBezier(LineBezierCounter).P3, _
                                                    NextFirstPoint)

                    End Select

                End With

            Next

            GraphicPath.CloseFigure()
            GraphicPath.StartFigure()

        Next

        myRegion = New Region(GraphicPath)
        g = frmVisualGlyph.pbDraw0.CreateGraphics
        getRegionBounds = myRegion.GetBounds(g)

    End Function

    ''' <summary>
    ''' Reads an SVG file and returns its paths as contour text: "¬" followed by the
    ''' ContoursToString form. It returns "" when the file has no element starting with "svg", no
    ''' element starting with "path", or yields no contours. Each path's d data is tokenized by
    ''' getSVGdElements and appended to mContours; then d_ElementsToSVGContours and
    ''' SVG_dElementsToFontContours run before fontContours is measured and serialized relative to
    ''' its bounding box.
    ''' </summary>
    Public Function importSVG(ByVal PathAndFileName As String) As String

        Dim sbTotal As New System.Text.StringBuilder
        Dim d_Element() As String

        ReDim d_Element(0)
        ' mContours starts empty for every import, so paths from an earlier file are not mixed in.
        mContours = Nothing
        Dim d_ElementsString As String = ""

        Dim SVGDotOrg = System.IO.File.ReadAllText(PathAndFileName)

        ' Splitting on "<" leaves the text before the first tag in element 0 and puts each tag's
        ' name at the start of its piece, as in "path d=\"M0 0\"/>". Names are then matched by
        ' prefix and, under Option Compare Text, without regard to case.
        Dim SVGDotOrgSplitted() As String = SVGDotOrg.Split(CType("<", Char))

        Dim InstructionPointer As Integer
        Dim FoundSVG As Boolean = False
        Dim SVGLiteral As String = "svg"
        Dim PathSting = "path"
        Dim Buffer = ""
        Dim BufferB = ""

        For InstructionPointer = 0 To SVGDotOrgSplitted.Length - 1

            ' Only whether an svg element exists matters; BufferB is used just to test that.
            If Mid$(SVGDotOrgSplitted(InstructionPointer), 1, SVGLiteral.Length) = SVGLiteral Then

                BufferB = SVGDotOrgSplitted(InstructionPointer)
                Exit For

            End If

        Next

        If BufferB = "" Then

            d_ElementsString = ""
            Return d_ElementsString

        End If

        ' PathPointerCount starts at -1, so the first path overwrites the empty element 0 created
        ' by ReDim d_Element(0).
        Dim PathPointerCount As Integer = -1
        Dim PathIndex As Integer = -1

        For InstructionPointer = 0 To SVGDotOrgSplitted.Length - 1

            If Mid$(SVGDotOrgSplitted(InstructionPointer), 1, PathSting.Length) = PathSting Then

                PathIndex = InstructionPointer
                PathPointerCount += 1
                ReDim Preserve d_Element(PathPointerCount)
                d_Element(PathPointerCount) = SVGDotOrgSplitted(InstructionPointer)

            End If

        Next

        If PathIndex = -1 Then

            Return d_ElementsString

        End If

        Dim dElements = ""
        Dim SVGContourPointer As Integer = -1
        Dim InstructionPointer2 As Integer
        svgContours = Nothing

        For InstructionPointer2 = 0 To d_Element.Length - 1

            ' d_Element holds only pieces that already passed this prefix test, so every entry
            ' passes it again.
            If Mid$(d_Element(InstructionPointer2), 1, PathSting.Length) = PathSting Then

                Dim SVGdElementsString As String = getSVGdElements(d_Element(InstructionPointer2))
                D_ElementToMContour(SVGdElementsString)

            End If

        Next

        Dim Result = d_ElementsToSVGContours()
        SVG_dElementsToFontContours()

        ' The box's X and Y become the origin of every coordinate that ContoursToString writes.
        Dim myRectF = getBoundingRectAllContours(fontContours)

        sbTotal.Clear()
        ContoursToString(sbTotal, fontContours, myRectF)

        ' The text is read like a .vgGlyph string, whose contours follow the "¬".
        If sbTotal.Length > 0 Then d_ElementsString = "¬" & sbTotal.ToString
        Return d_ElementsString

    End Function

    ''' <summary>
    ''' Appends each ";"-separated piece of a tokenized path to mContours, keeping what is already
    ''' there. Input from getSVGdElements always starts with "N,-1,-1", so each path adds that entry
    ''' and then one entry per moveto subpath. For example, "N,-1,-1;M,10,20,L,30,40," adds
    ''' "N,-1,-1" and "M,10,20,L,30,40,".
    ''' </summary>
    Public Sub D_ElementToMContour(ByRef d_Element As String)

        Dim InstructionPointer As Integer
        Dim d_ElementSplitted() As String = d_Element.Split(CType(";", Char))
        Dim MContoursIndex As Integer

        ' When mContours is Nothing, the index starts at -1, so the first piece lands in element 0
        ' of the array made here.
        If IsNothing(mContours) = False Then
            MContoursIndex = mContours.Length - 1
        Else
            MContoursIndex = -1
            ReDim mContours(0)
        End If

        For InstructionPointer = 0 To d_ElementSplitted.Length - 1

            MContoursIndex += 1
            ReDim Preserve mContours(MContoursIndex)
            mContours(MContoursIndex) = d_ElementSplitted(InstructionPointer)

        Next

    End Sub

    ''' <summary>
    ''' Returns the box around every stored point: each segment's start and, for Béziers, both
    ''' control points. A curve's box is therefore its control hull's box and can be larger than the
    ''' drawn curve. Points (10, 20) and (50, 5) give X 10, Y 5, width 40 and height 15. A Nothing
    ''' array gives an all-zero RectangleF.
    ''' </summary>
    Public Function getBoundingRectAllContours(ByRef fontContours() As structContour) As RectangleF

        Dim myRectF As RectangleF

        If IsNothing(fontContours) = True Then Exit Function

        Dim ContourIndex As Integer
        Dim LineBezierIndex As Integer

        ' BottomMost collects the smallest X, LeftMost the largest X, RightMost the smallest Y and
        ' TopMost the largest Y. The maxima start at 0 and the minima at 99999. If every X is
        ' negative, the right edge stays at 0; if every X exceeds 99999, the left edge stays at
        ' 99999.
        Dim LeftMost As Single = 0
        Dim TopMost As Single = 0
        Dim BottomMost As Single = 99999
        Dim RightMost As Single = 99999

        For ContourIndex = 0 To fontContours.Length - 1
            For LineBezierIndex = 0 To fontContours(ContourIndex).LineBezier.Length - 1

                With fontContours(ContourIndex).LineBezier(LineBezierIndex)

                    If .P1.X < BottomMost Then BottomMost = .P1.X
                    If .P1.X > LeftMost Then LeftMost = .P1.X
                    If .P1.Y < RightMost Then RightMost = .P1.Y

                    If .P1.Y > TopMost Then TopMost = .P1.Y

                    If .Type = vgOneBezierOfContour Then

                        If .P2.X < BottomMost Then BottomMost = .P2.X
                        If .P2.X > LeftMost Then LeftMost = .P2.X
                        If .P2.Y < RightMost Then RightMost = .P2.Y
                        If .P2.Y > TopMost Then TopMost = .P2.Y

                        If .P3.X < BottomMost Then BottomMost = .P3.X
                        If .P3.X > LeftMost Then LeftMost = .P3.X
                        If .P3.Y < RightMost Then RightMost = .P3.Y
                        If .P3.Y > TopMost Then TopMost = .P3.Y

                    End If

                End With

            Next

        Next

        myRectF.X = BottomMost
        myRectF.Y = RightMost

        myRectF.Width = LeftMost - BottomMost
        myRectF.Height = TopMost - RightMost

        Return myRectF

    End Function

    ''' <summary>
    ''' Writes "X,Y,Width,Height¦" for rectF, then the contours separated by "¦", with segments
    ''' inside a contour separated by ";". A line is written as "L,x,y" (start only) and a Bézier as
    ''' "B,x1,y1,x2,y2,x3,y3" (start and control points), each coordinate less rectF's X or Y. The
    ''' box (10, 5, 40, 15) and one contour of lines starting at (10, 20) and (50, 5) give
    ''' "10,5,40,15¦L,0,15;L,40,0". A Nothing array returns before the builder is cleared.
    ''' </summary>
    Public Sub ContoursToString(ByRef sb As System.Text.StringBuilder, _
                                ByRef fontContours() As structContour, _
                                rectF As RectangleF)

        If IsNothing(fontContours) = True Then Exit Sub

        Dim sTemp1 As String
        Dim sTemp2 As String

        Dim ContourIndex As Integer
        Dim LineBezierIndex As Integer

        ' sTemp2 is the contour separator and sTemp1 the segment separator; both are empty before
        ' the first item and hold "¦" or ";" afterwards. sTemp1 also serves as scratch space for
        ' coordinate text, so it is set back to ";" after each segment and to "" after each
        ' contour.
        sTemp1 = ""
        sTemp2 = ""
        sb.Clear()
        sb.Append(CStr(rectF.X) & "," & CStr(rectF.Y) & "," & CStr(rectF.Width) & "," & CStr(rectF.Height))
        sb.Append("¦"c)
        For ContourIndex = 0 To fontContours.Length - 1
            sb.Append(sTemp2)
            For LineBezierIndex = 0 To fontContours(ContourIndex).LineBezier.Length - 1
                sb.Append(sTemp1)
                With fontContours(ContourIndex).LineBezier(LineBezierIndex)

                    Select Case (.Type)
                        Case vgOneLineOfContour

                            sb.Append(.Type & ",")
                            sTemp1 = CStr(.P1.X - rectF.X) & "," & _
                                     CStr(.P1.Y - rectF.Y)
                            sb.Append(sTemp1)

                        Case vgOneBezierOfContour

                            sb.Append(.Type & ",")
                            sTemp1 = CStr(.P1.X - rectF.X) & "," & _
                                     CStr(.P1.Y - rectF.Y) & ","
                            sb.Append(sTemp1)
                            sTemp1 = CStr(.P2.X - rectF.X) & "," & _
                                     CStr(.P2.Y - rectF.Y) & ","
                            sb.Append(sTemp1)
                            sTemp1 = CStr(.P3.X - rectF.X) & "," & _
                                     CStr(.P3.Y - rectF.Y)
                            sb.Append(sTemp1)

                    End Select

                End With

                sTemp1 = ";"

            Next

            sTemp1 = ""
            sTemp2 = "¦"

        Next

    End Sub

    ''' <summary>
    ''' Parses "x,y" into a PointF with CSng, the reverse of PointToStringPoint. Fields after the
    ''' second are ignored, and a missing second field throws IndexOutOfRangeException.
    ''' </summary>
    Private Function StringPointToPoint(ByVal StringPoint As String) As PointF

        Dim Temp() = StringPoint.Split(CType(",", Char))

        Dim Result As PointF

        Result.X = CSng(Temp(0))
        Result.Y = CSng(Temp(1))

        Return Result

    End Function

    ''' <summary>
    ''' Writes "x,y" with CStr, so the text follows the current culture's number format.
    ''' </summary>
    Private Function PointToStringPoint(ByVal Point As PointF) As String

        PointToStringPoint = CStr(Point.X) & "," & CStr(Point.Y)

    End Function

    ''' <summary>
    ''' Pulls the d="..." value out of one path tag and rewrites it as comma-separated tokens after
    ''' a leading "N,-1,-1". Each moveto starts a new ";"-separated piece, other command letters and
    ''' numbers are each followed by a comma, and closepath, commas and whitespace are dropped. For
    ''' d="M10 20L30,40Z", the result is "N,-1,-1;M,10,20,L,30,40,". Under Option Compare Text, a
    ''' lowercase command matches the same case as its capital and is copied as written.
    ''' </summary>
    Public Function getSVGdElements(ByRef path As String) As String

        Dim sbRetValue As New System.Text.StringBuilder
        Dim d_ElementAsCsv As String

        sbRetValue.Clear()
        d_ElementAsCsv = ""

        Dim Pd As Integer = -1
        Dim PPick As Integer = -1
        Dim FoundMSign As Boolean = False
        Dim SVGObjectName As String = ""

        ' InStr returns the 1-based position of the space before d, or 0; adding the four
        ' characters of the pattern then gives the first character of the value.
        Pd = InStr(path, " d=" & Chr(34), Microsoft.VisualBasic.CompareMethod.Text)
        ' This fallback runs when the pattern is not found literally. getNext4Signs reads four
        ' characters from each position while skipping control characters below code 32, so the
        ' attribute is still found when line breaks sit between its characters. The value then
        ' starts after the next quote, and an empty string is returned if the text runs out first.
        If Pd = 0 Then

            Dim Position As Integer

            Position = 0

            Do While True

                Position += 1

                If getNext4Signs(path, Position) = True Then

                    If FourSigns.signs = " d=" & Chr(34) Then

                        Position = Position + (" d=" & Chr(34)).Length

                        Do While True

                            Position += 1

                            If Position > path.Length - 1 Then

                                SVGObjectName = ""

                                Return SVGObjectName

                            End If

                            Position = getSVGNextSignPosition(path, Position)

                            If Mid(path, Position, 1) = Chr(34) Then

                                Pd = Position + 1

                                Exit Do

                            End If

                        Loop

                        Exit Do

                    End If

                Else

                    SVGObjectName = ""

                    Return SVGObjectName

                End If

            Loop

        Else

            Pd = Pd + (" d=" & Chr(34)).Length

        End If

        Dim PositionS As Integer
        Dim sChar As String

        ' The scan starts one past Pd, because the first character of a non-empty value cannot be
        ' its closing quote; it stops at the next quote, and PPick is the last character of the
        ' value.
        PositionS = Pd

        Do While True

            PositionS += 1
            If PositionS > path.Length Then Exit Do

            sChar = Mid(path, PositionS, 1)
            If sChar = Chr(34) Then
                PPick = PositionS - 1
                Exit Do
            End If

        Loop

        d_ElementAsCsv = Mid(path, Pd, PPick - Pd + 1)

        sbRetValue.Clear()
        ' Every result begins with this piece, before any moveto.
        sbRetValue.Append("N,-1,-1")
        PositionS = 0
        sChar = ""
        Dim p4 As Integer

        ' Tokenizing starts at the first character above code 32.
        p4 = getSVGNextSignPosition(d_ElementAsCsv, 1)
        PositionS = p4
        Dim myString As String

        Do While PositionS <= d_ElementAsCsv.Length

            sChar = Mid(d_ElementAsCsv, PositionS, 1)

            Select Case True

                ' A moveto opens a new piece, which D_ElementToMContour later splits off at the
                ' ";"; the whitespace after it is skipped.
                Case CBool(sChar = "M")

                    sbRetValue.Append(";")
                    sbRetValue.Append(sChar)
                    sbRetValue.Append(",")

                    PositionS += 1
                    PositionS = getSVGNextSignPosition(d_ElementAsCsv, PositionS)

                    Continue Do

                ' Handles other command letters. "Z" is excluded here, so closepath falls to its
                ' own case below and is dropped.
                Case CBool(sChar >= "A" And sChar < "Z")

                    sbRetValue.Append(sChar)
                    sbRetValue.Append(",")

                    PositionS += 1
                    Continue Do

                ' A digit or a sign starts a number.
                Case CBool(sChar >= "0" And sChar <= "9" Or sChar = "-" Or sChar = "+" Or sChar = "e")

                    myString = sChar

                    ' Following digits and points are added until another character appears. A
                    ' sign therefore ends the number, so "10-20" gives the tokens 10 and -20. The
                    ' character that stopped the scan is not consumed and is handled by the next
                    ' outer pass.
                    While True

                        PositionS += 1

                        ' At the end of the data, the number is appended without a trailing comma
                        ' and tokenizing ends.
                        If PositionS > d_ElementAsCsv.Length Then

                            sbRetValue.Append(myString)
                            Exit Do

                        End If

                        sChar = Mid(d_ElementAsCsv, PositionS, 1)

                        ' An exponent takes "e" and the character after it (its sign or first
                        ' digit) before the digit scan continues, so "1.5e-3" is read whole.
                        If sChar = "e" Then

                            myString = myString & "e"
                            PositionS += 1
                            sChar = Mid(d_ElementAsCsv, PositionS, 1)

                            myString = myString & sChar

                            PositionS += 1
                            sChar = Mid(d_ElementAsCsv, PositionS, 1)

                        End If

                        If InStr(".0123456789", sChar) = 0 Then
                            Exit While
                        Else
                            myString = myString & sChar
                        End If

                    End While

                    ' Exponent notation is converted through Decimal into a Single and written
                    ' back with ToString, so "1.5e-3" becomes 0.0015.
                    If InStr(myString, "e") > 0 Then

                        Dim mysng = Convert.ToSingle(Decimal.Parse(myString, Globalization.NumberStyles.Float))
                        myString = mysng.ToString

                    End If

                    sbRetValue.Append(myString)
                    sbRetValue.Append(",")

                Case CBool(sChar = ",")

                    PositionS += 1

                Case CBool(sChar = "Z")

                    PositionS += 1

                ' Whitespace and control characters separate tokens and are skipped, as is any
                ' other character in the case below.
                Case CBool(Asc(sChar) <= 32)

                    PositionS += 1

                Case Else

                    PositionS += 1

            End Select

        Loop

        getSVGdElements = sbRetValue.ToString

    End Function

    ''' <summary>
    ''' Formats each object of svgContours as "Name: n Points: x/y  x/y"; svgContours and each
    ''' object's Points must not be Nothing.
    ''' </summary>
    Private Sub printd_SVGElements()

        Dim SVGPath As String = ""
        Dim p As Integer

        For ContourCounter = 0 To svgContours.Length - 1
            For SVGObjectCounter = 0 To svgContours(ContourCounter).SVGObject.Length - 1

                With svgContours(ContourCounter).SVGObject(SVGObjectCounter)

                    SVGPath = "Name: " & _
                              svgContours(ContourCounter).SVGObject(SVGObjectCounter).Name & _
                              " Points: "

                    For p = 0 To svgContours(ContourCounter).SVGObject(SVGObjectCounter).Points.Length - 1

                        SVGPath = SVGPath & _
                                  CStr(.Points(p).X) & "/" & CStr(.Points(p).Y) & "  "

                    Next

                End With

            Next

        Next

    End Sub

    ''' <summary>
    ''' Returns the 1-based position of the first character above code 32 at or after Position, or
    ''' -1 if there is none. The loop stops at Length − 1, so the last character is never examined:
    ''' "  M" searched from 1 gives -1.
    ''' </summary>
    Private Function getSVGNextSignPosition(ByRef dObject As String, _
                             ByVal Position As Integer) As Integer

        Dim RetValue = -1
        Dim PositionCounter As Integer
        Dim [Char] As String

        For PositionCounter = Position To dObject.Length - 1

            [Char] = Mid$(dObject, PositionCounter, 1)
            If Asc([Char]) > 32 Then

                RetValue = PositionCounter
                Exit For

            End If

        Next

        Position = PositionCounter

        Return RetValue

    End Function

    ''' <summary>
    ''' Collects the next four characters of code 32 or above into FourSigns.signs, starting at
    ''' Position and skipping control characters. FourSigns.Position records where it stopped, which
    ''' is the position of a fifth such character. It returns True only when that fifth character is
    ''' found before the scan passes Length − 1; otherwise it returns False and leaves whatever was
    ''' collected in signs.
    ''' </summary>
    Private Function getNext4Signs(ByRef dObject As String, _
                                  ByVal Position As Integer) As Boolean

        Dim RetValue As Boolean = True

        Dim FourSignsCounter As Integer = -1

        FourSigns.signs = ""
        Dim PositionCounter As Integer
        Dim [Char] As String

        PositionCounter = Position - 1

        Do While True

            PositionCounter += 1

            If PositionCounter > dObject.Length - 1 Then

                RetValue = False
                Exit Do

            End If

            [Char] = Mid$(dObject, PositionCounter, 1)
            If Asc([Char]) >= 32 Then

                FourSignsCounter += 1
                If FourSignsCounter > 3 Then Exit Do
                FourSigns.signs = FourSigns.signs & [Char]

            End If

        Loop

        FourSigns.Position = PositionCounter

        Return RetValue

    End Function

    Structure strucFourSigns

        Dim Position As Integer
        Dim signs As String

    End Structure

    ''' <summary>
    ''' Written by getNext4Signs and read by getSVGdElements to compare the collected characters.
    ''' </summary>
    Public FourSigns As strucFourSigns

    ''' <summary>
    ''' Mirrors the Y of an "x,y" string within a box of height viewBoxHeight and passes X through
    ''' as text: height 100 and "10,30" give "10,70".
    ''' </summary>
    Public Function calculateXY(ByVal viewBoxHeight As Single, _
                                ByVal PointAsString As String) As String

        Dim TempX_Y() = PointAsString.Split(CType(",", Char))
        Dim OriginalX As String
        Dim OriginalY As Single

        OriginalX = TempX_Y(0)
        OriginalY = viewBoxHeight - CSng(TempX_Y(1))

        Return OriginalX & "," & CStr(OriginalY)

    End Function

    ''' <summary>
    ''' A de Casteljau split at any t, the general form of SplitBezier. For P1 (0,0), P2 (0,4), P3
    ''' (4,4), P4 (4,0) and t = 0.25, the steps give (0,1), (1,4) and (4,3), then (0.25,1.75) and
    ''' (1.75,3.75), and finally the shared point (0.625, 2.25), which is the curve's value at 0.25.
    ''' A t of 0 or 1 gives a degenerate first or second half.
    ''' </summary>
    Public Function SplitBezierAt(ByVal OneBezier As structOneBezier, _
                                  ByVal t As Single) As structTwoBeziers

        Dim P2_1 = PointOnP1P2(OneBezier.P1, OneBezier.P2, t)
        Dim Middle2 = PointOnP1P2(OneBezier.P2, OneBezier.P3, t)
        Dim P3_2 = PointOnP1P2(OneBezier.P3, OneBezier.P4, t)

        Dim P3_1 = PointOnP1P2(P2_1, Middle2, t)
        Dim P2_2 = PointOnP1P2(Middle2, P3_2, t)

        Dim P4_1 = PointOnP1P2(P3_1, P2_2, t)

        Dim Result As structTwoBeziers

        Result.P1_1 = OneBezier.P1
        Result.P2_1 = P2_1
        Result.P3_1 = P3_1
        Result.P4_1 = P4_1

        Result.P1_2 = P4_1
        Result.P2_2 = P2_2
        Result.P3_2 = P3_2
        Result.P4_2 = OneBezier.P4

        Return Result

    End Function

    ''' <summary>
    ''' Linear interpolation: SplitFactor 0 gives StartPoint, 1 gives EndPoint and 0.25 a point a
    ''' quarter of the way along; values outside 0 to 1 extrapolate along the line.
    ''' </summary>
    Public Function PointOnP1P2(ByVal StartPoint As PointF, _
                                ByVal EndPoint As PointF, _
                                ByVal SplitFactor As Single) As PointF

        Dim Result As PointF

        Result.X = StartPoint.X + (EndPoint.X - StartPoint.X) * SplitFactor
        Result.Y = StartPoint.Y + (EndPoint.Y - StartPoint.Y) * SplitFactor

        Return Result

    End Function

    ''' <summary>
    ''' Finds a curve parameter for a point, with about 2 units of tolerance, by sampling. Every
    ''' second step of 500 gives 251 samples with t = iT / 499, so t runs from 0 up to 500/499, just
    ''' past 1, in steps of about 0.004. The first sample whose 4×4 box contains PointOnCurve wins,
    ''' and it need not be the nearest; -1 means no sample matched. RectangleF.Contains includes the
    ''' box's left and top edges but not its right and bottom edges.
    ''' </summary>
    Public Function getBezierTByPoint(ByVal PointOnCurve As PointF, _
                                        ByRef P1 As PointF, _
                                        ByRef P2 As PointF, _
                                        ByRef P3 As PointF, _
                                        ByRef P4 As PointF) As Single

        Dim RetPointOnCurve As New PointF

        Dim Resolution = 500
        Dim iT As Integer
        Dim t As Single

        For iT = 0 To Resolution Step 2

            t = CSng(iT / (Resolution - 1))
            RetPointOnCurve = getBezierPoint(P1, P2, P3, P4, t)

            Dim myRectangleF = New RectangleF(RetPointOnCurve.X - 2, RetPointOnCurve.Y - 2, 4, 4)
            If myRectangleF.Contains(PointOnCurve) = True Then

                Return t

            End If

        Next

        Return -1

    End Function

    ''' <summary>
    ''' Evaluates the cubic at t by repeated interpolation, the same steps SplitBezierAt uses; the
    ''' last interpolated point is the curve point.
    ''' </summary>
    Private Function getBezierPoint(ByRef P1 As PointF, _
                                    ByRef P2 As PointF, _
                                    ByRef P3 As PointF, _
                                    ByRef P4 As PointF, _
                                    ByRef t As Single) As PointF

        Dim p11 As PointF = CalculatePoint(P1, P2, t)
        Dim P22 As PointF = CalculatePoint(P2, P3, t)
        Dim p33 As PointF = CalculatePoint(P3, P4, t)
        Dim p12 As PointF = CalculatePoint(p11, P22, t)
        Dim p23 As PointF = CalculatePoint(P22, p33, t)
        Dim p As PointF = CalculatePoint(p12, p23, t)

        getBezierPoint = p

    End Function

    ''' <summary>
    ''' Same interpolation as PointOnP1P2, with the arguments passed ByRef.
    ''' </summary>
    Private Function CalculatePoint(ByRef P1 As PointF, ByRef P2 As PointF, ByRef t As Single) As PointF

        Dim p As New PointF

        p.X = P1.X + (P2.X - P1.X) * t
        p.Y = P1.Y + (P2.Y - P1.Y) * t

        CalculatePoint = p

    End Function

    ''' <summary>
    ''' Marks p with a filled and outlined circle 6 units across, centered on p.
    ''' </summary>
    Public Sub DrawPoint(ByVal g As Graphics, _
                         ByVal p As PointF, _
                         ByVal PointColor As Color)

        Dim mysbBlack As SolidBrush = New SolidBrush(PointColor)
        Dim p1 As Pen = New Pen(PointColor)
        Dim myRF As RectangleF = New RectangleF(p.X - 3, p.Y - 3, 6, 6)
        g.FillEllipse(mysbBlack, myRF.X, myRF.Y, myRF.Width, myRF.Height)
        g.DrawEllipse(p1, myRF.X, myRF.Y, myRF.Width, myRF.Height)

    End Sub

    ''' <summary>
    ''' Approximates the curve lying Distance to one side of a cubic. The end points move sideways,
    ''' and each control point moves in the same direction as its end, so the offset handles keep
    ''' their direction. The lines from P1 and P4 through their shifted copies meet at
    ''' IntersectionPointNormal, from which a target point is built. Each offset control point
    ''' becomes the crossing of its offset handle with the line from the original control point
    ''' through that target. If those end lines count as parallel, the result is an error curve
    ''' whose P1 is (1000000, 1000000), equal to Parallel, with the other points at zero.
    ''' </summary>
    Public Function calculateOneOffsetBezier(ByVal OneOriginalBezier As structOneBezier, _
                                             ByVal Distance As Single) As structOneBezier

        Const Mirror As Boolean = True

        OneOffsetBezier.P1 = getParallelPoint(OneOriginalBezier.P1, OneOriginalBezier.P2, Distance, False)
        ' With Mirror set, getParallelPoint passes (P1, P2) to getPerpendicular, the same pair
        ' used for P1, so both ends of the first handle shift the same way; P4 and P3 are paired
        ' in the same manner.
        OneOffsetBezier.P2 = getParallelPoint(OneOriginalBezier.P2, OneOriginalBezier.P1, Distance, Mirror)
        OneOffsetBezier.P4 = getParallelPoint(OneOriginalBezier.P4, OneOriginalBezier.P3, Distance, Mirror)
        OneOffsetBezier.P3 = getParallelPoint(OneOriginalBezier.P3, OneOriginalBezier.P4, Distance, False)

        Dim distanceP1ToIntersectionPointP1_2 As Single
        Dim distanceP4ToIntersectionPointP3_4 As Single

        Dim IntersectionPoints As structIntersectionPoints

        IntersectionPoints.IntersectionPointNormal = getPointOfIntersectionG1G2(OneOriginalBezier.P1, OneOffsetBezier.P1, _
                                                                               OneOriginalBezier.P4, OneOffsetBezier.P4)

        If IntersectionPoints.IntersectionPointNormal.X = Parallel Then

            Dim ErrorBezier As structOneBezier

            ErrorBezier.P1.X = 1000000
            ErrorBezier.P1.Y = 1000000

            Return ErrorBezier

        Else

            distanceP1ToIntersectionPointP1_2 = CSng(Math.Sqrt(Math.Pow(IntersectionPoints.IntersectionPointNormal.X - OneOriginalBezier.P1.X, 2) +
                                                               Math.Pow(IntersectionPoints.IntersectionPointNormal.Y - OneOriginalBezier.P1.Y, 2)))

            distanceP4ToIntersectionPointP3_4 = CSng(Math.Sqrt(Math.Pow(OneOriginalBezier.P4.Y - IntersectionPoints.IntersectionPointNormal.Y, 2) +
                                                                 Math.Pow(OneOriginalBezier.P4.X - IntersectionPoints.IntersectionPointNormal.X, 2)))

            ' Each end is paired with the other end's distance. IntersectionPoint1 is placed by
            ' SplitLine on the line from P1 toward the crossing, using the distance from P4;
            ' IntersectionPoint2 is placed the same way from P4, using the distance from P1.
            IntersectionPoints.IntersectionPoint1 = SplitLine(OneOriginalBezier.P1, IntersectionPoints.IntersectionPointNormal, _
                                                              distanceP4ToIntersectionPointP3_4)

            IntersectionPoints.IntersectionPoint2 = SplitLine(OneOriginalBezier.P4, IntersectionPoints.IntersectionPointNormal, _
                                                               distanceP1ToIntersectionPointP1_2)

            ' Halving twice puts p1 a quarter of the way from the crossing toward
            ' IntersectionPoint1, and p2 likewise toward IntersectionPoint2; with the crossing at
            ' (0,0) and IntersectionPoint1 at (8,0), p1 is (2,0). MiddleP1P2, their average, is
            ' the target for both control points.
            With MiddlePoints

                .p1 = MiddlePoint(IntersectionPoints.IntersectionPointNormal, IntersectionPoints.IntersectionPoint1)
                .p1 = MiddlePoint(IntersectionPoints.IntersectionPointNormal, .p1)
                .p2 = MiddlePoint(IntersectionPoints.IntersectionPointNormal, IntersectionPoints.IntersectionPoint2)
                .p2 = MiddlePoint(IntersectionPoints.IntersectionPointNormal, .p2)
                .MiddleP1P2 = MiddlePoint(.p1, .p2)

            End With

            ' Each offset control point is where the offset handle crosses the line from the
            ' original control point through the target. If that pair counts as parallel, the
            ' control point becomes the Parallel sentinel.
            OneOffsetBezier.P2 = getPointOfIntersectionG1G2(OneOffsetBezier.P1, OneOffsetBezier.P2, OneOriginalBezier.P2, MiddlePoints.MiddleP1P2)
            OneOffsetBezier.P3 = getPointOfIntersectionG1G2(OneOffsetBezier.P3, OneOffsetBezier.P4, OneOriginalBezier.P3, MiddlePoints.MiddleP1P2)


            Return OneOffsetBezier

        End If

    End Function

    ''' <summary>
    ''' Holds the crossing of the two end lines and the two points placed on those lines.
    ''' </summary>
    Private Structure structIntersectionPoints

        Dim IntersectionPointNormal As PointF
        Dim IntersectionPoint1 As PointF
        Dim IntersectionPoint2 As PointF

    End Structure

    ''' <summary>
    ''' Returns the crossing of the infinite lines through P1_Begin–P1_End and P2_Start–P2_End,
    ''' found from their slopes as x = ((y2 − m2·x2) − (y1 − m1·x1)) / (m1 − m2), with y then taken
    ''' on the first line. Lines whose slopes agree to two decimals return (Parallel, Parallel). The
    ''' line through (0,0) and (2,2) meets the line through (0,4) and (4,0) at (2,2).
    ''' </summary>
    Public Function getPointOfIntersectionG1G2(ByVal P1_Begin As PointF, _
                                                ByVal P1_End As PointF, _
                                                ByVal P2_Start As PointF, _
                                                ByVal P2_End As PointF) As PointF


        Dim mx1 As Double
        Dim my1 As Double
        Dim mx2 As Double
        Dim my2 As Double

        Dim XP1_Begin = CDbl(P1_Begin.X)
        Dim YP1_Begin = CDbl(P1_Begin.Y)
        Dim XP1_End = CDbl(P1_End.X)
        Dim YP1_End = CDbl(P1_End.Y)
        Dim XP2_Start = CDbl(P2_Start.X)
        Dim YP2_Start = CDbl(P2_Start.Y)
        Dim XP2_End = CDbl(P2_End.X)
        Dim YP2_End = CDbl(P2_End.Y)

        Dim myEpsilon As Double = 0.0001

        ' A vertical or horizontal line would give an infinite or zero slope, so its start is
        ' nudged by 0.0001: a vertical line from (5,0) to (5,10) gets the slope 10 / 0.0001 =
        ' 100000. The nudge moves the line slightly, so the crossing moves a little too.
        If (XP1_End - XP1_Begin) = 0 Then XP1_Begin -= myEpsilon
        If (XP2_End - XP2_Start) = 0 Then XP2_Start -= myEpsilon
        If (YP1_End - YP1_Begin) = 0 Then YP1_Begin += myEpsilon
        If (YP2_End - YP2_Start) = 0 Then YP2_Start += myEpsilon

        mx1 = XP1_End - XP1_Begin
        mx2 = XP2_End - XP2_Start
        my1 = YP1_End - YP1_Begin
        my2 = YP2_End - YP2_Start

        Dim DeltaM1 As Double
        Dim DeltaM2 As Double

        DeltaM1 = my1 / mx1
        DeltaM2 = my2 / mx2

        Dim retX As Double
        Dim retY As Double

        ' Nothing for a structure is the zero point; every branch below returns its own value.
        getPointOfIntersectionG1G2 = Nothing

        ' Exactly opposite slopes cannot be equal, since none is zero after the nudge, so the
        ' crossing is computed without the rounding test, using the same formula as the last
        ' branch.
        If DeltaM1 = -DeltaM2 Then

            retX = ((-DeltaM2 * XP2_Start + YP2_Start) - (-DeltaM1 * XP1_Begin + YP1_Begin)) / (DeltaM1 - DeltaM2)
            retY = DeltaM1 * (retX - XP1_Begin) + YP1_Begin

            Return New PointF(CSng(retX), CSng(retY))

        Else

            ' Rounding to two decimals treats slopes such as 1.004 and 1.001 as parallel, so
            ' nearly parallel lines also return the sentinel.
            If Math.Round(DeltaM1, 2) = Math.Round(DeltaM2, 2) Then

                Return New PointF(Parallel, Parallel)

            Else

                retX = ((-DeltaM2 * XP2_Start + YP2_Start) - (-DeltaM1 * XP1_Begin + YP1_Begin)) / (DeltaM1 - DeltaM2)
                retY = DeltaM1 * (retX - XP1_Begin) + YP1_Begin

                Return New PointF(CSng(retX), CSng(retY))

            End If

        End If

    End Function

    ''' <summary>
    ''' Moves p onto the line through line(0) and line(1): getPerpendicular's result for the line is
    ''' shifted to p by shiftPerpendicular, and the crossing of that line with the original line is
    ''' returned. line needs at least two points. p is returned unchanged when it already lies on a
    ''' vertical or horizontal line.
    ''' </summary>
    Public Function getFootPointOfLine(ByVal p As PointF, _
            ByVal line() As PointF) As PointF

        Dim PerpendicularXY(1) As PointF
        Dim Perpendicular(1) As PointF

        If (p.X = line(0).X And line(0).X = line(1).X) Then

            Return p

        End If

        If (p.Y = line(0).Y And line(0).Y = line(1).Y) Then Return p

        PerpendicularXY = getPerpendicular(line(0), line(1))
        Perpendicular = shiftPerpendicular(p, PerpendicularXY(0), PerpendicularXY(1))
        p = getPointOfIntersectionG1G2(Perpendicular(0), Perpendicular(1), line(0), line(1))

        Return p

    End Function

    ''' <summary>
    ''' Moves pStart by Distance along the direction from the second point to the first point that
    ''' getPerpendicular returns, scaled to length Distance: a difference of (0,5) with Distance 2
    ''' shifts pStart by (0,2). Mirror swaps the arguments given to getPerpendicular. A negative
    ''' Distance moves the other way, and a zero-length difference divides by zero.
    ''' </summary>
    Public Function getParallelPoint(ByVal pStart As PointF, _
                                    ByVal pEnd As PointF, _
                                    ByVal Distance As Single, _
                                    ByVal Mirror As Boolean) As PointF

        Dim pParallel As PointF
        Dim PerpendicularXY(1) As PointF

        Dim LineLengthParallel As Single

        LineLengthParallel = Distance

        Dim PerpendicularX As Single
        Dim PerpendicularY As Single
        Dim myLineLengthCorrect As Single

        Dim xDistance As Single
        Dim yDistance As Single

        PerpendicularXY = New PointF(0) {}

        Select Case Mirror

            Case False

                PerpendicularXY = getPerpendicular(pStart, pEnd)

            Case True

                PerpendicularXY = getPerpendicular(pEnd, pStart)

        End Select

        Dim PerpendicularCS = shiftPerpendicular(pStart, PerpendicularXY(0), PerpendicularXY(1))

        PerpendicularX = PerpendicularXY(0).X - PerpendicularXY(1).X
        PerpendicularY = PerpendicularXY(0).Y - PerpendicularXY(1).Y

        myLineLengthCorrect = CSng(Math.Sqrt(Math.Pow(PerpendicularX, 2) + _
                                             Math.Pow(PerpendicularY, 2)))

        xDistance = LineLengthParallel / myLineLengthCorrect * PerpendicularX
        yDistance = LineLengthParallel / myLineLengthCorrect * PerpendicularY

        pParallel = New PointF(pStart.X + xDistance, pStart.Y + yDistance)

        Return pParallel

    End Function

    ''' <summary>
    ''' Places a point DistanceOnLine along the line from P1Start toward P1End, using the absolute
    ''' values of the X and Y differences. From (0,0) toward (3,4), which has length 5, a distance
    ''' of 2 takes the second branch: it steps 5 − 2 = 3 back from the end and gives (3 − 1.8, 4 −
    ''' 2.4) = (1.2, 1.6). A distance of 10 takes the first branch and gives (6, 8), beyond the end.
    ''' A zero-length line divides by zero.
    ''' </summary>
    Public Function SplitLine(ByVal P1Start As PointF, _
                                ByVal P1End As PointF, _
                                ByVal DistanceOnLine As Single) As PointF

        Dim ShortSegmentLength As Single
        Dim SplittedLinePoint As PointF

        Dim xLength = P1End.X - P1Start.X
        Dim yLength As Single

        yLength = P1End.Y - P1Start.Y
        ShortSegmentLength = CSng(Math.Sqrt(Math.Pow(xLength, 2) + Math.Pow(yLength, 2)))

        Dim DistanceX As Single
        Dim DistanceY As Single

        Select Case ShortSegmentLength

            Case Is < DistanceOnLine

                DistanceX = Math.Abs(DistanceOnLine) * Math.Abs(P1End.X - P1Start.X) / ShortSegmentLength
                DistanceY = Math.Abs(DistanceOnLine) * Math.Abs(P1End.Y - P1Start.Y) / ShortSegmentLength

                SplittedLinePoint = New PointF(P1Start.X + DistanceX, P1Start.Y + DistanceY)

            Case Else

                DistanceOnLine = ShortSegmentLength - DistanceOnLine

                DistanceX = Math.Abs(DistanceOnLine) * Math.Abs(P1End.X - P1Start.X) / ShortSegmentLength
                DistanceY = Math.Abs(DistanceOnLine) * Math.Abs(P1End.Y - P1Start.Y) / ShortSegmentLength
                SplittedLinePoint = New PointF(P1End.X - DistanceX, P1End.Y - DistanceY)

        End Select

        Return SplittedLinePoint

    End Function

    ''' <summary>
    ''' Formats each segment of Contours as its type followed by P1, P2 and P3 as x/y pairs;
    ''' Contours must not be Nothing.
    ''' </summary>
    Private Sub PrintContours()

        Dim ContourString As String = ""
        Dim p, b As Integer

        For p = 0 To Contours.Length - 1

            For b = 0 To Contours(p).LineBezier.Length - 1

                With Contours(p).LineBezier(b)

                    ContourString = "Name: " & _
                                    Contours(p).LineBezier(b).Type & _
                                    " Points: "

                    ContourString = ContourString & _
                                    CStr(.P1.X) & "/" & _
                                    CStr(.P1.Y) & "  " & _
                                    CStr(.P2.X) & "/" & _
                                    CStr(.P2.Y) & "  " & _
                                    CStr(.P3.X) & "/" & _
                                    CStr(.P3.Y)

                End With

            Next

        Next


    End Sub

End Module
