' Handles selection, clipping and flood fill for the bitmap drawing form. A rectangle or
' closed-curve selection starts at a mouse point. Its bounds are clamped to picDraw, and the
' pixels they cover are copied from the background bitmap into CurrentBitmap.Clip. The source area
' is then painted white for curve selections, and for rectangle selections only when the object
' type is outside 1 to 7. A rotation handle follows the mouse around the frame center, and a
' stack-based fill recolors a connected pixel region. Option Compare Text makes the
' selection-shape string matches case-insensitive.
Option Compare Text
Imports System.Drawing.Drawing2D

Partial Public Class frmDrawBitmap
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Derives RotationAngle in degrees from the mouse offset to the frame center. It also places
    ''' an 8x8 handle on a circle whose radius is half the frame diagonal. Example: frame
    ''' (0,0,60,80) has center (30,40) and radius 50; mouse (60,40) gives angle 0 and handle rect
    ''' (76,36,8,8).
    ''' </summary>
    Private Sub calculateRoundDragPointPosition(ByVal g As Graphics)
        Dim dFrameCenterX As Double
        Dim dFrameCenterY As Double
        Dim dFrameCenterDistanceX As Double
        Dim dFrameCenterDistanceY As Double
        Dim distance As Double
        Dim hypothenuse As Double
        Dim vOpposite As Double
        Dim vAdjacent As Double
        Dim FrameCenter As Point
        Dim PointRoundCircleStart As Point
        Dim rect1 As Rectangle

        ' Half the diagonal is the distance from the center to each corner, so the handle circle
        ' passes through the frame corners.
        hypothenuse = Math.Sqrt((Math.Pow(DragPoints.SelectionFrame.Width, 2) + Math.Pow(DragPoints.SelectionFrame.Height, 2))) / 2
        dFrameCenterX = DragPoints.SelectionFrame.X + (DragPoints.SelectionFrame.Width / 2)
        dFrameCenterY = DragPoints.SelectionFrame.Y + (DragPoints.SelectionFrame.Height / 2)
        dFrameCenterDistanceX = xyMouseMove.x - dFrameCenterX
        dFrameCenterDistanceY = xyMouseMove.y - dFrameCenterY
        ' With the mouse exactly on the center, distance below would be zero and the division
        ' would produce NaN coordinates.
        If dFrameCenterDistanceX = 0 AndAlso dFrameCenterDistanceY = 0 Then Exit Sub
        ' Atan covers only -90 to 90. Adding 180 for the left half gives a range of -90 to 270;
        ' for example dx=-10, dy=0 yields 180. When dx is 0, dy/0 becomes plus or minus infinity,
        ' so the angle is 90 or -90.
        If dFrameCenterDistanceX >= 0 Then
            Me.currentObject.RotationAngle = CInt(Math.Atan((dFrameCenterDistanceY / dFrameCenterDistanceX)) / Math.PI * 180)
        End If
        If dFrameCenterDistanceX < 0 Then
            Me.currentObject.RotationAngle = CInt(Math.Atan(dFrameCenterDistanceY / dFrameCenterDistanceX) / Math.PI * 180) + 180
        End If

        distance = Math.Sqrt(Math.Pow(dFrameCenterDistanceX, 2) + Math.Pow(dFrameCenterDistanceY, 2))
        ' Divides the offset by its length to get a unit direction, then scales it by the radius
        ' and shifts it to the center.
        vAdjacent = dFrameCenterDistanceX / distance * hypothenuse + dFrameCenterX
        vOpposite = dFrameCenterDistanceY / distance * hypothenuse + dFrameCenterY
        PointRoundCircleStart.X = CInt(dFrameCenterX)
        PointRoundCircleStart.Y = CInt(dFrameCenterY)
        FrameCenter.X = CInt(vAdjacent)
        FrameCenter.Y = CInt(vOpposite)
        ' Offsets by half the 8-pixel size so the handle is centered on the computed point.
        rect1.X = CInt(FrameCenter.X - 4)
        rect1.Y = CInt(FrameCenter.Y - 4)
        rect1.Width = 8
        rect1.Height = 8
        DragPoints.rectRotatedRoundDragPoint = rect1
    End Sub

    ''' <summary>
    ''' Normalizes the frame to positive width and height, clamps it, and stores it back in
    ''' DragPoints.SelectionFrame. It copies those pixels into CurrentBitmap.Clip only when
    ''' isOutsideDrawingSurface accepts the rect; otherwise Clip keeps its previous bitmap.
    ''' </summary>
    Private Sub FrameRectangleContentsToPicClip(ByVal g As Graphics)

        Dim rectTmp As Rectangle = DragPoints.SelectionFrame
        Dim rectPositive As RectangleF
        Dim backgrImageClone As Bitmap
        Dim Temp1 As Bitmap
        ' Tested before normalizing, so a frame dragged up or left (negative size) still passes.
        If rectTmp.Width = 0 Or rectTmp.Height = 0 Then Exit Sub
        rectPositive = getPositiveRectangle(rectTmp)
        rectTmp = RectFtoRect(rectPositive)
        ' Clamping leaves a one-pixel margin. With picDraw width 200, X 150 and width 80 become
        ' width 49, right edge 199, which isOutsideDrawingSurface accepts.
        If rectTmp.X + rectTmp.Width > picDraw.Width Then rectTmp.Width = picDraw.Width - rectTmp.X - 1
        If rectTmp.Y + rectTmp.Height > picDraw.Height Then rectTmp.Height = picDraw.Height - rectTmp.Y - 1
        DragPoints.SelectionFrame = rectTmp
        backgrImageClone = CType(picDraw.BackgroundImage.Clone, Bitmap)
        If isOutsideDrawingSurface(rectTmp) = False Then
            Temp1 = CType(backgrImageClone.Clone(rectTmp, bmpPixelFormat), System.Drawing.Bitmap)
            ' Clip receives its own clone, so Temp1 and backgrImageClone can be disposed without
            ' affecting it.
            CurrentBitmap.Clip = CType(Temp1.Clone(), Bitmap)
            Temp1.Dispose()
        End If
        backgrImageClone.Dispose()
        ' Object types 1 to 7 leave the background and currentObject.rect untouched; all other
        ' types blank the copied area white.
        Select Case newObject.ObjectType
            Case 1 To 7
            Case Else
                gBackGroundImage.FillRectangle(Brushes.White, rectTmp)
                currentObject.rect = rectTmp
                picDraw.BackgroundImage = CurrentBitmap.BackGroundImage
        End Select
    End Sub
    ''' <summary>
    ''' Returns True when the rect touches or crosses any edge. X or Y below 1 fails, and so does a
    ''' right or bottom edge beyond the size minus one. With width 200, X=1 and width 198 passes,
    ''' but width 199 fails.
    ''' </summary>
    Private Function isOutsideDrawingSurface(ByVal rect As Rectangle) As Boolean
        isOutsideDrawingSurface = False
        If rect.X < 1 = True Then
            isOutsideDrawingSurface = True
        ElseIf rect.Y < 1 = True Then
            isOutsideDrawingSurface = True
        ElseIf rect.X + rect.Width > picDraw.Width - 1 = True Then
            isOutsideDrawingSurface = True
        ElseIf rect.Y + rect.Height > picDraw.Height - 1 = True Then
            isOutsideDrawingSurface = True
        End If
    End Function
    ''' <summary>
    ''' Copies only the pixels inside the closed curve into CurrentBitmap.Clip, with white around
    ''' them, then fills the curve white on the background. Unlike the rectangle case, bounds are
    ''' clamped to the full picDraw size with no margin, and only on the right and bottom.
    ''' </summary>
    Private Sub FrameCurveContentsToPicClip()
        Dim GrPath As New System.Drawing.Drawing2D.GraphicsPath
        Dim GrBitmap As Bitmap
        Dim g As Graphics
        Dim rectTmp As Rectangle = getClosedCurveBounds(DragPoints.Polygon)
        If rectTmp.Width = 0 Or rectTmp.Height = 0 Then Exit Sub

        If rectTmp.X + rectTmp.Width > picDraw.Width Then rectTmp.Width = picDraw.Width - rectTmp.X
        If rectTmp.Y + rectTmp.Height > picDraw.Height Then rectTmp.Height = picDraw.Height - rectTmp.Y
        DragPoints.SelectionFrame = rectTmp
        ' This rectangular copy is temporary; it is drawn through the curve clip below and then
        ' replaced.
        CurrentBitmap.Clip = CurrentBitmap.BackGroundImage.Clone(rectTmp, bmpPixelFormat)

        GrPath.AddClosedCurve(DragPoints.Polygon)
        Dim regPath As New Region(GrPath)
        Dim picDrawBounds As New Rectangle(0, 0, picDraw.Width, picDraw.Height)
        Dim regpicDrawBounds As New Region(picDrawBounds)
        regpicDrawBounds.Union(regPath)
        With picDraw
            GrBitmap = New Bitmap(.Width, .Height, bmpPixelFormat)
        End With
        GrBitmap.MakeTransparent(Color.White)
        g = Graphics.FromImage(GrBitmap)
        With g
            .Clear(Color.White)
            .SetClip(regPath, CombineMode.Replace)
            ' Drawing at the bounds' own X and Y realigns the clip with its original position on
            ' the full-size bitmap, so the SetClip curve masks the right pixels.
            .DrawImage(CurrentBitmap.Clip, rectTmp.X, rectTmp.Y)
        End With
        g.Dispose()

        ' Cropping the same bounds back out leaves curve pixels inside and the cleared white
        ' outside.
        CurrentBitmap.Clip = GrBitmap.Clone(rectTmp, bmpPixelFormat)
        GrBitmap.Dispose()
        regPath.Dispose()
        regpicDrawBounds.Dispose()
        GrPath.Dispose()
        currentObject.rect = rectTmp
        ' Blanks the curve interior on the background regardless of object type.
        gBackGroundImage.FillClosedCurve(Brushes.White, DragPoints.Polygon)
        picDraw.BackgroundImage = CurrentBitmap.BackGroundImage

    End Sub
    ''' <summary>
    ''' Resets DragPoints for a new selection starting at the mouse point. A rectangle starts as a
    ''' zero-size frame with its handles shown. A polygon starts with two points, both at the mouse,
    ''' and iPolygonPoint at index 1.
    ''' </summary>
    Private Sub InitializeSelectionFrame(ByVal e_x As Integer, ByVal e_y As Integer)
        DragPoints.State = vgVectorGraphicDS
        Select Case DragPoints.SelectionFrameShape
            Case "Rectangle"

                DragPoints.SelectionRectangleVisible = True
                DragPoints.DragPointVisible = True
                DragPoints.RotatePointVisible = True

                DragPoints.SelectionFrame.X = e_x
                DragPoints.SelectionFrame.Y = e_y
                DragPoints.SelectionFrame.Width = 0
                DragPoints.SelectionFrame.Height = 0
            Case "Polygon"
                DragPoints.SelectionRectangleVisible = False
                DragPoints.DragPointVisible = False
                DragPoints.RotatePointVisible = False
                ' ReDim without Preserve discards any earlier polygon and leaves exactly two
                ' elements.
                ReDim DragPoints.Polygon(1)
                DragPoints.Polygon(0).X = e_x
                DragPoints.Polygon(0).Y = e_y
                DragPoints.iPolygonPoint = 1
                DragPoints.Polygon(1).X = e_x
                DragPoints.Polygon(1).Y = e_y
        End Select

    End Sub
    ''' <summary>
    ''' Recolors the 4-connected region of pixels matching the color at (x, y), using an explicit
    ''' stack instead of recursion.
    ''' </summary>
    Public Sub SafeFloodFill(ByRef bm As Bitmap, _
    ByVal x As Integer, ByVal y As Integer, _
    ByVal new_color As Color)
        ' Get the color we're filling.
        Dim target_color As Color = bm.GetPixel(x, y)

        ' Make sure this is a valid fill.
        If target_color.ToArgb = new_color.ToArgb Then Exit Sub

        ' Build the stack.
        Dim pts As New Stack(1000)
        ' Each pixel is recolored as it is pushed, so it no longer matches the target and cannot
        ' be pushed twice.
        pts.Push(New Point(x, y))
        bm.SetPixel(x, y, new_color)

        ' Repeat while there are points left on the stack.
        Dim pt As Point
        ' An early exit at the stack limit returns with the bitmap only partly recolored.
        Do While pts.Count > 0
            ' Stop if the stack grows too large.
            If pts.Count > 100000 Then Exit Sub

            ' The non-generic Stack stores Object, so each entry is cast back to Point.
            pt = DirectCast(pts.Pop, System.Drawing.Point)

            ' Check neighbors.
            If pt.X > 0 Then _
                SafeCheckPoint(bm, pts, pt.X - 1, _
                    pt.Y, target_color, new_color)

            If pt.Y > 0 Then _
                SafeCheckPoint(bm, pts, pt.X, _
                    pt.Y - 1, target_color, new_color)

            ' These bounds checks keep every coordinate passed to SafeCheckPoint inside the
            ' bitmap, so GetPixel never sees out-of-range values.
            If pt.X < bm.Width - 1 Then _
                SafeCheckPoint(bm, pts, pt.X + 1, _
                    pt.Y, target_color, new_color)

            If pt.Y < bm.Height - 1 Then _
                SafeCheckPoint(bm, pts, pt.X, _
                    pt.Y + 1, target_color, new_color)
        Loop
    End Sub
    ''' <summary>
    ''' Pushes and recolors one neighbor if it still has the target color. old_color comes from
    ''' GetPixel, so Equals matches any other GetPixel result with the same ARGB.
    ''' </summary>
    Private Sub SafeCheckPoint(ByVal bm As Bitmap, ByVal pts As Stack, _
        ByVal x As Integer, ByVal y As Integer, _
        ByVal old_color As Color, ByVal new_color As Color)
        If bm.GetPixel(x, y).Equals(old_color) Then
            pts.Push(New Point(x, y))
            bm.SetPixel(x, y, new_color)
        End If
    End Sub
    Private Sub picDraw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDraw.Click
    End Sub

    ''' <summary>
    ''' Holds the bitmaps in play: the background shown in picDraw and Clip, the pixels cut from the
    ''' current selection.
    ''' </summary>
    Private Structure structBitmaps
        Public BackGroundImage As Bitmap
        Public newBitmap As Bitmap
        Public Clip As Bitmap
        Public ClipStretched As Bitmap
    End Structure
    Private Structure structDragPoints
        Public State As Integer
        Public Action As String

        Public SelectionRectangleVisible As Boolean
        Public SelectionPolygonVisible As Boolean
        Public DragPointVisible As Boolean
        Public RotatePointVisible As Boolean
        Public RotateDragPointVisible As Boolean
        Public BezierPointsVisible As Boolean
        ''' <summary>
        ''' Can hold negative width or height while dragging; FrameRectangleContentsToPicClip stores
        ''' it back normalized and clamped.
        ''' </summary>
        Public SelectionFrame As Rectangle
        Public PreviousSelectionFrame As Rectangle

        Public PointArray() As PointF
        Public SelectionFrameShape As String
        Public LineStart As Point
        Public LineEnd As Point
        Public Bezier0, Bezier1, Bezier2, Bezier3 As Point
        Public Rotate As Point
        Public iBezierPointSelected As Integer

        ''' <summary>
        ''' Closed-curve selection points, used for the bounds, the clip path and the white fill.
        ''' </summary>
        Public Polygon() As Point
        Public iPolygonPoint As Integer

        Public rectDragpoint As RectangleF
        ''' <summary>
        ''' Set by calculateRoundDragPointPosition to an 8x8 rect centered on the circle through the
        ''' frame corners.
        ''' </summary>
        Public rectRotatedRoundDragPoint As RectangleF
        Public rectRotatedSquareDragPoint As RectangleF
    End Structure

    Private Structure structObject
        Public State As String
        Public Action As Integer
        Public ObjectType As Integer
        Public FontsignOrFromFile As Integer
        Public rect As Rectangle
        Public BorderWidth As Integer
        ''' <summary>
        ''' Degrees, in the range -90 to 270 when set by calculateRoundDragPointPosition.
        ''' </summary>
        Public RotationAngle As Single
        Public rectBoundingFrame As RectangleF

        Public GlyphColor As Color
        Public ObjectColor As Color
        Public TextColor As Color
    End Structure
    Private Structure structSelectedDrawingObject
        Public ObjectType As Integer
        Public SelectedFileName As String
        Public bmp As System.Drawing.Bitmap
        Public bmpQuotientWidthHeight As Double
        Public vgPlusFontName As String
        Public vgPlusFontPos As Integer
        Public ComputerFontName As String
        Public PreviousComputerFontPos As Integer
        Public ComputerFontPos As Integer
        Public BoundingRect As RectangleF
    End Structure

    ''' <summary>
    ''' Copying this structure copies the bitmap references inside structBitmaps, not their pixels.
    ''' </summary>
    Private Structure structStackBitmap
        Public CurrentObject As structObject
        Public CurrentBitmap As structBitmaps
        Public newObject As structObject
        Public DragPoints As structDragPoints
    End Structure
    ''' <summary>
    ''' Integer pixel coordinates of a mouse position.
    ''' </summary>
    Private Structure structxyMouse
        Public x As Integer
        Public y As Integer
    End Structure

End Class
