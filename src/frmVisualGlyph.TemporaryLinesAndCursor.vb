' Gives mouse-move feedback on the current drawing surface: it repaints the live preview of a
' multi-point object being drawn, sets the cursor over endpoints and drag handles, and supplies
' helpers for drag direction, repaint rectangles and discarding objects drawn too small. The code
' works on the current screen, `pbDrawIndex`, and shares `ScreenObjects`, `DragObjects`,
' `SelectedObjects`, `MouseXY`, `ZoomFactor` and `Options.CursorWidth`. Mouse coordinates are
' compared directly with stored object points and are multiplied by `ZoomFactor` only when
' building repaint rectangles. `DrawTemporaryLineForComplexObjects` reads the stored previous
' mouse position before overwriting it, so the previous position must still be in `MouseXY` when
' it is called.
Imports System.Windows.Forms.Control
Imports System.Drawing.Bitmap
Imports VisualGlyphPlus.clsDoubleBuffer
Imports System.Drawing.Text

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Global Vabriables and constants"
#End Region

#Region "Private Subs"
    ''' <summary>
    ''' For the object under construction, it picks a hit square by object type, shows `UpArrow`
    ''' when the mouse is inside that square and `Default` otherwise. It then invalidates a padded,
    ''' zoom-scaled area around the preview so it is redrawn. It only reads `Text1`; it changes
    ''' nothing but the cursor and `MouseXY`.
    ''' </summary>
    Private Sub DrawTemporaryLineForComplexObjects(ByVal e_x As Single, ByVal e_y As Single)
        Dim rectF1 As RectangleF
        Dim rectF2 As RectangleF
        Dim rectF3 As RectangleF
        Dim rectF4 As RectangleF

        Dim textSplit1() As String
        Dim textSplit2(1) As String

        Dim MousePositionPointF As PointF
        Dim arrp1(4) As PointF

        Dim iNoOfPoints As Integer
        Dim iObjectIndex As Integer
        Dim iBorderTolerance As Integer = 5
        Dim fXObject As Single
        Dim fYObject As Single
        Dim fWidthObject As Single
        Dim fHeightObject As Single
        Dim bIsMouseOnObject As Boolean = True
        Dim arrPoints() As PointF
        Dim xStartObject, yStartObject, xEndObject, yEndObject As Single
        Dim BezierStart, BezierEnd, BezierEnd1 As PointF
        Dim arrObject() As structObjects
        Dim iOD, iOT As Integer
        Dim r1Temp As RectangleF
        Dim rInvalidate As RectangleF
        Dim p1Temp1 As PointF
        Dim iOD2 As Integer

        ' With no object list there can be no current object, so the index is forced to -1 and the
        ' sub exits below.
        If IsNothing(ScreenObjects(pbDrawIndex).Objects) Then
            ScreenObjects(pbDrawIndex).iCurrentObject = -1
        End If
        iObjectIndex = ScreenObjects(pbDrawIndex).iCurrentObject
        If iObjectIndex <> -1 Then
            iOT = ScreenObjects(pbDrawIndex).Objects(iObjectIndex).Type
            arrObject = ScreenObjects(pbDrawIndex).Objects
            iOD = iObjectIndex
            iOD2 = iOT

            Select Case iOT
                Case 1301, 1001
                    ' The last parsed point is the anchor from which the preview line runs to the
                    ' mouse.
                    arrPoints = getPointsFromText1(arrObject(iOD).Text1)
                    iNoOfPoints = arrPoints.Length
                    BezierStart.X = arrPoints(iNoOfPoints - 1).X
                    BezierStart.Y = arrPoints(iNoOfPoints - 1).Y
                    Select Case iOD2
                        Case 1001
                            rectF1.X = BezierStart.X - Options.CursorWidth / 2
                            rectF1.Y = BezierStart.Y - Options.CursorWidth / 2
                            rectF1.Width = Options.CursorWidth
                            rectF1.Height = Options.CursorWidth
                            ' The centered square just built is replaced: for 1001 the hit area
                            ' becomes the span between the last point and the previous mouse
                            ' position, passed through `getPositiveRectangle`.
                            fWidthObject = MouseXY.xBeforeMove - BezierStart.X
                            fHeightObject = MouseXY.yBeforeMove - BezierStart.Y
                            rectF1 = New RectangleF(BezierStart.X, BezierStart.Y, fWidthObject, fHeightObject)
                            rectF1 = getPositiveRectangle(rectF1)

                            iBorderTolerance = 5
                        Case Else
                            ' For 1301 the hit area is a square of side CursorWidth centered on
                            ' the first point; with CursorWidth 8 and a first point of (100,50) it
                            ' is (96,46,8,8).
                            BezierEnd.X = arrPoints(0).X
                            BezierEnd.Y = arrPoints(0).Y
                            rectF1.X = BezierEnd.X - Options.CursorWidth / 2
                            rectF1.Y = BezierEnd.Y - Options.CursorWidth / 2
                            rectF1.Width = Options.CursorWidth
                            rectF1.Height = Options.CursorWidth
                    End Select

                    MousePositionPointF = New PointF(e_x, e_y)

                    If Not rectF1.Contains(MousePositionPointF) Then
                        pbDraw(pbDrawIndex).Cursor = Cursors.Default
                    Else
                        If rectF1.Contains(MousePositionPointF) = bIsMouseOnObject Then
                            pbDraw(pbDrawIndex).Cursor = Cursors.UpArrow
                        End If
                    End If

                    ' The repaint area runs from the anchor to the previous mouse position, so the
                    ' old preview line is covered. For example, an anchor at (10,20) and a
                    ' previous position at (40,5) give (10,20,30,-15) before
                    ' `getPositiveRectangle`.
                    fWidthObject = MouseXY.xBeforeMove - BezierStart.X
                    fHeightObject = MouseXY.yBeforeMove - BezierStart.Y
                    rectF1 = New RectangleF(BezierStart.X, BezierStart.Y, fWidthObject, fHeightObject)
                    rectF1 = getPositiveRectangle(rectF1)

                    iBorderTolerance = 5

                    rectF1.X = rectF1.X - iBorderTolerance
                    rectF1.Y = rectF1.Y - iBorderTolerance
                    rectF1.Width = rectF1.Width + 2 * iBorderTolerance
                    rectF1.Height = rectF1.Height + 2 * iBorderTolerance

                    rInvalidate = rectF1
                    ' This is stored only after the repaint area has used the old value; reversing
                    ' the order would repaint around the new position and leave the old line on
                    ' screen.
                    MouseXY.xBeforeMove = e_x
                    MouseXY.yBeforeMove = e_y
                    ' Padding is added before scaling, so at ZoomFactor 2 the 5-unit border
                    ' becomes 10 screen pixels.
                    rInvalidate.X = rInvalidate.X * ZoomFactor
                    rInvalidate.Y = rInvalidate.Y * ZoomFactor
                    rInvalidate.Width = rInvalidate.Width * ZoomFactor
                    rInvalidate.Height = rInvalidate.Height * ZoomFactor
                    pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rInvalidate))
                Case 1501, 1201
                    arrPoints = getAllBezierPointsFromText1(arrObject(iOD).Text1)
                    iNoOfPoints = arrPoints.Length
                    BezierStart.X = arrPoints(iNoOfPoints - 1).X
                    BezierStart.Y = arrPoints(iNoOfPoints - 1).Y
                    fWidthObject = MouseXY.xBeforeMove - BezierStart.X
                    fHeightObject = MouseXY.yBeforeMove - BezierStart.Y
                    ' Unlike the other cases, this square has its lower-right corner on the anchor
                    ' rather than being centered on it.
                    rectF1.X = BezierStart.X - Options.CursorWidth
                    rectF1.Y = BezierStart.Y - Options.CursorWidth
                    rectF1.Width = Options.CursorWidth
                    rectF1.Height = Options.CursorWidth
                    Select Case iOT
                        Case 1501
                            ' For 1501 the first two comma-separated fields of `Text1` are
                            ' converted implicitly to the target X and Y. A `Text1` with fewer
                            ' than two fields or non-numeric fields throws here.
                            textSplit1 = arrObject(iOD).Text1.Split(",")
                            BezierEnd.X = textSplit1(0)
                            BezierEnd.Y = textSplit1(1)
                            rectF2.X = BezierEnd.X - Options.CursorWidth / 2
                            rectF2.Y = BezierEnd.Y - Options.CursorWidth / 2
                            rectF2.Width = Options.CursorWidth
                            rectF2.Height = Options.CursorWidth
                        Case 1201
                            ' For 1201 the hit test uses the square at the anchor built above.
                            rectF2 = rectF1
                    End Select
                    MousePositionPointF = New PointF(e_x, e_y)
                    If Not rectF2.Contains(MousePositionPointF) Then
                        pbDraw(pbDrawIndex).Cursor = Cursors.Default
                    Else
                        If rectF2.Contains(MousePositionPointF) = bIsMouseOnObject Then
                            pbDraw(pbDrawIndex).Cursor = Cursors.UpArrow
                        End If
                    End If
                    rectF1 = New RectangleF(BezierStart.X, BezierStart.Y, fWidthObject, fHeightObject)
                    rectF1 = getPositiveRectangle(rectF1)
                    iBorderTolerance = 15
                    rectF1.X = rectF1.X - iBorderTolerance
                    rectF1.Y = rectF1.Y - iBorderTolerance
                    rectF1.Width = rectF1.Width + 2 * iBorderTolerance
                    rectF1.Height = rectF1.Height + 2 * iBorderTolerance
                    ' Converting to `Rectangle` before scaling drops any fraction before the zoom
                    ' multiplication.
                    rInvalidate = RectFtoRect(rectF1)
                    MouseXY.xBeforeMove = e_x
                    MouseXY.yBeforeMove = e_y
                    rInvalidate.X = rInvalidate.X * ZoomFactor
                    rInvalidate.Y = rInvalidate.Y * ZoomFactor
                    rInvalidate.Width = rInvalidate.Width * ZoomFactor
                    rInvalidate.Height = rInvalidate.Height * ZoomFactor
                    pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rInvalidate))
                Case 1401, 1101
                    arrPoints = getPointsFromText1(arrObject(iOD).Text1)
                    Select Case iOD2
                        Case 1401
                            iNoOfPoints = arrPoints.Length
                            ' For 1401 the hit square is centered on the first point.
                            rectF4.X = arrPoints(0).X - Options.CursorWidth / 2
                            rectF4.Y = arrPoints(0).Y - Options.CursorWidth / 2
                            rectF4.Width = Options.CursorWidth
                            rectF4.Height = Options.CursorWidth
                        Case 1101
                            iNoOfPoints = arrPoints.Length
                            ' For 1101 the hit square is centered on the last point.
                            BezierEnd1.X = arrPoints(iNoOfPoints - 1).X
                            BezierEnd1.Y = arrPoints(iNoOfPoints - 1).Y
                            rectF4.X = BezierEnd1.X - Options.CursorWidth / 2
                            rectF4.Y = BezierEnd1.Y - Options.CursorWidth / 2
                            rectF4.Width = Options.CursorWidth
                            rectF4.Height = Options.CursorWidth
                    End Select
                    MousePositionPointF = New PointF(e_x, e_y)
                    If Not rectF4.Contains(MousePositionPointF) Then
                        pbDraw(pbDrawIndex).Cursor = Cursors.Default
                    Else
                        If rectF4.Contains(MousePositionPointF) = bIsMouseOnObject Then
                            pbDraw(pbDrawIndex).Cursor = Cursors.UpArrow
                        End If
                    End If

                    ' `ReDim Preserve` to index `iNoOfPoints` adds one slot, so three points
                    ' become four, and the current mouse position is appended. The repaint bounds
                    ' therefore take in the stored points plus the mouse.
                    ReDim Preserve arrPoints(iNoOfPoints)
                    arrPoints(iNoOfPoints).X = e_x
                    arrPoints(iNoOfPoints).Y = e_y
                    rectF1 = getBoundingRectanglePolygon(arrPoints)
                    rectF1 = getPositiveRectangle(rectF1)
                    ' A fixed 50-unit margin on every side, applied before zoom scaling.
                    rectF1.X = rectF1.X - 50
                    rectF1.Y = rectF1.Y - 50
                    rectF1.Width = rectF1.Width + 100
                    rectF1.Height = rectF1.Height + 100
                    rInvalidate = rectF1
                    MouseXY.xBeforeMove = e_x
                    MouseXY.yBeforeMove = e_y
                    rInvalidate.X = rInvalidate.X * ZoomFactor
                    rInvalidate.Y = rInvalidate.Y * ZoomFactor
                    rInvalidate.Width = rInvalidate.Width * ZoomFactor
                    rInvalidate.Height = rInvalidate.Height * ZoomFactor
                    pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rInvalidate))
                ' Other object types get no cursor change and no repaint.
                Case Else
            End Select
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Hit-tests the drag handles, stores the result in `MouseOnDragObject`, and maps it to a
    ''' cursor. 0, 6 and 7 give `UpArrow`; 1 gives `Hand`; 4 gives `SizeNS`; 5 gives `SizeWE`; 2 and
    ''' 3 give `UpArrow`; -1 and unknown values give `Default`.
    ''' </summary>
    Private Sub setCursorForm(ByVal e_x As Single, ByVal e_y As Single)
        DragObjects(pbDrawIndex).MouseOnDragObject = isMouseOnDragObject(e_x, e_y)
        Select Case DragObjects(pbDrawIndex).MouseOnDragObject
            Case -1
                pbDraw(pbDrawIndex).Cursor = Cursors.Default
            Case 0
                pbDraw(pbDrawIndex).Cursor = Cursors.UpArrow
            Case 2
                ' For handles 1 to 5, the cursor changes only while that handle's State is 0;
                ' otherwise the cursor is left as it was.
                If DragObjects(pbDrawIndex).Objects(2).State = 0 Then
                    pbDraw(pbDrawIndex).Cursor = Cursors.UpArrow
                End If
            Case 3
                If DragObjects(pbDrawIndex).Objects(3).State = 0 Then
                    pbDraw(pbDrawIndex).Cursor = Cursors.UpArrow
                End If
            Case 6
                pbDraw(pbDrawIndex).Cursor = Cursors.UpArrow
            Case 1
                If DragObjects(pbDrawIndex).Objects(1).State = 0 Then
                    pbDraw(pbDrawIndex).Cursor = Cursors.Hand
                End If
            Case 4
                If DragObjects(pbDrawIndex).Objects(4).State = 0 Then
                    pbDraw(pbDrawIndex).Cursor = Cursors.SizeNS
                End If
            Case 5
                If DragObjects(pbDrawIndex).Objects(5).State = 0 Then
                    pbDraw(pbDrawIndex).Cursor = Cursors.SizeWE
                End If
            Case 7
                pbDraw(pbDrawIndex).Cursor = Cursors.UpArrow
            Case Else
                pbDraw(pbDrawIndex).Cursor = Cursors.Default
        End Select
    End Sub

#End Region

#Region "Public functions"
    ''' <summary>
    ''' Classifies a rectangle's direction by the signs of its size. "1" means width &gt; 0 and
    ''' height &lt; 0, "2" means both are negative, "3" means width &lt; 0 and height &gt; 0, and
    ''' "4" means both are positive. A zero width or height gives "0"; for example, (w=10, h=-5)
    ''' gives "1".
    ''' </summary>
    Public Function getQuadrant(ByVal rectF As RectangleF) As String
        getQuadrant = "0"
        If rectF.Height < 0 And rectF.Width > 0 Then
            getQuadrant = "1"
        End If
        If rectF.Height < 0 And rectF.Width < 0 Then
            getQuadrant = "2"
        End If
        If rectF.Height > 0 And rectF.Width < 0 Then
            getQuadrant = "3"
        End If
        If rectF.Height > 0 And rectF.Width > 0 Then
            getQuadrant = "4"
        End If
    End Function
    ''' <summary>
    ''' Builds a screen-space repaint rectangle: it scales by `ZoomFactor`, flips negative sizes so
    ''' the origin is the top-left corner, then adds a 35-pixel border. For example, (10,10,-4,6) at
    ''' zoom 2 becomes (20,20,-8,12), then (12,20,8,12), then (-23,-15,78,82).
    ''' </summary>
    Public Function getRectInvalidateFromRect(ByVal RectF As RectangleF) As Rectangle
        Dim ixBorder, iyBorder As Integer
        ixBorder = 35
        iyBorder = 35
        Dim rInvalidateF As RectangleF
        RectF.X = RectF.X * ZoomFactor
        RectF.Y = RectF.Y * ZoomFactor
        RectF.Width = RectF.Width * ZoomFactor
        RectF.Height = RectF.Height * ZoomFactor
        ' A negative width means the rectangle extends left of X, so X moves left by that width to
        ' become the true left edge; the height is handled the same way.
        If RectF.Width < 0 Then
            RectF.Width = Math.Abs(RectF.Width)
            RectF.X -= RectF.Width
        End If
        If RectF.Height < 0 Then
            RectF.Height = Math.Abs(RectF.Height)
            RectF.Y -= RectF.Height
        End If
        ' The border is added after scaling, so it stays 35 screen pixels at any zoom.
        rInvalidateF.X = RectF.X - ixBorder
        rInvalidateF.Y = RectF.Y - iyBorder
        rInvalidateF.Width = RectF.Width + 2 * ixBorder
        rInvalidateF.Height = RectF.Height + 2 * iyBorder
        Return RectFtoRect(rInvalidateF)
    End Function
    ''' <summary>
    ''' Decides whether the first selected object is below the cursor-size threshold. If it is, it
    ''' marks the object's State -1, calls `ResetCurrentObject`, and returns True; otherwise it
    ''' returns False and changes nothing.
    ''' </summary>
    Private Function isObjectTooSmall(ByVal xMove As Single, ByVal yMove As Single) As Boolean
        Dim iSelectedObjectIndex As Integer
        Dim bRet As Boolean
        Dim iTolerance As Integer
        ' The threshold is the cursor width in unzoomed units, minus one. With CursorWidth 8 and
        ' zoom 2 it is 3; `CInt` rounds halves to even, so 10/4 = 2.5 gives 2 and a threshold of
        ' 1.
        iTolerance = CInt(Options.CursorWidth / ZoomFactor) - 1
        iSelectedObjectIndex = SelectedObjects.Pointer(0)
        bRet = False
        ' Types 201 and 901 are judged only by the vertical move, and types 200 and 900 only by
        ' the horizontal move; the others are judged by their bounding rectangle.
        Select Case ScreenObjects(pbDrawIndex).Objects(iSelectedObjectIndex).Type
            Case 201, 901
                If yMove <= iTolerance Then
                    ScreenObjects(pbDrawIndex).Objects(iSelectedObjectIndex).State = -1
                    ResetCurrentObject()
                    bRet = True
                End If
            Case 200, 900
                If xMove <= iTolerance Then
                    ScreenObjects(pbDrawIndex).Objects(iSelectedObjectIndex).State = -1
                    ResetCurrentObject()
                    bRet = True
                End If
            Case 307
                ' Type 307 compares absolute sizes, so a rectangle drawn up or left is measured by
                ' its extent.
                If Math.Abs(ScreenObjects(pbDrawIndex).Objects(iSelectedObjectIndex).BoundingRectangle.Width) < Math.Abs(iTolerance) Or Math.Abs(ScreenObjects(pbDrawIndex).Objects(iSelectedObjectIndex).BoundingRectangle.Height) < Math.Abs(iTolerance) Then
                    ScreenObjects(pbDrawIndex).Objects(iSelectedObjectIndex).State = -1
                    ResetCurrentObject()
                    bRet = True
                End If
            Case Else
                ' Other types compare the signed width and height, so any negative size counts as
                ' too small.
                If ScreenObjects(pbDrawIndex).Objects(iSelectedObjectIndex).BoundingRectangle.Width < iTolerance Or ScreenObjects(pbDrawIndex).Objects(iSelectedObjectIndex).BoundingRectangle.Height < iTolerance Then
                    ScreenObjects(pbDrawIndex).Objects(iSelectedObjectIndex).State = -1
                    ResetCurrentObject()
                    bRet = True
                End If
        End Select
        Return bRet
    End Function
#End Region
End Class
