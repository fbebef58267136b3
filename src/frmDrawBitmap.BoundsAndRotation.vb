Option Compare Text

Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Text.Encoding

Partial Public Class frmDrawBitmap
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the selected font character fitted to the height of currentObject.rect, either as is
    ''' ("Left") or flipped horizontally ("Right"). Any other MirrorGlyph value draws nothing, and
    ''' Option Compare Text makes these matches ignore case.
    ''' </summary>
    Private Sub DrawHieroglyph(ByVal g As Graphics)

        Dim MeasureFontSize As Integer = 100
        Dim iMaxCharSize As Integer = 400
        Dim cb As Brush
        Dim glyphColor As Color = currentObject.GlyphColor
        cb = New SolidBrush(currentObject.GlyphColor)
        Dim p As New Pen(cb)
        p.Width = currentObject.BorderWidth
        '
        ' Set for crispy looking sharp glyphs
        '
        SetSmooth(g)

        Dim size As Single
        Dim rf As RectangleF
        Dim font As Font
        Dim pntChar As Point

        Select Case MirrorGlyph
            Case "Left"
                ' A floor of 10 keeps the computed font size from collapsing towards zero for a
                ' flat rectangle.
                If currentObject.rect.Height < 10 Then
                    currentObject.rect.Height = 10
                End If

                rf = GetGlyphMetric(SelectedDrawingObject.vgPlusFontName, MeasureFontSize, SelectedDrawingObject.vgPlusFontPos, 0, False)

                ' The font size scales linearly with the glyph height measured at size 100. A rect
                ' 50 high and a measured height of 125 give 50 * 100 / 125 = 40 points, and the
                ' result is capped at 400.
                size = (currentObject.rect.Height * MeasureFontSize) / rf.Height
                If size > iMaxCharSize Then
                    size = iMaxCharSize
                End If
                font = New Font(SelectedDrawingObject.vgPlusFontName, size)
                ' Find coordinates of CharOne
                rf = GetGlyphMetric(SelectedDrawingObject.vgPlusFontName, size, SelectedDrawingObject.vgPlusFontPos, 0, False)
                pntChar.X = currentObject.rect.X - rf.X
                pntChar.Y = currentObject.rect.Y - rf.Y
                g.DrawString(ChrW(SelectedDrawingObject.vgPlusFontPos), font, cb, pntChar) 'Character

            Case "Right"
                If currentObject.rect.Height < 10 Then
                    currentObject.rect.Height = 10
                End If
                rf = GetGlyphMetric(SelectedDrawingObject.vgPlusFontName, MeasureFontSize, SelectedDrawingObject.vgPlusFontPos, 0, False)
                size = (currentObject.rect.Height * MeasureFontSize) / rf.Height
                If size > iMaxCharSize Then
                    size = iMaxCharSize
                End If
                font = New Font(SelectedDrawingObject.vgPlusFontName, size)
                ' Find coordinates of CharOne
                rf = GetGlyphMetric(SelectedDrawingObject.vgPlusFontName, size, SelectedDrawingObject.vgPlusFontPos, 0, False)
                pntChar.X = currentObject.rect.X - rf.X
                pntChar.Y = currentObject.rect.Y - rf.Y

                ' Graphics transforms prepend by default, so the translation applies first and the
                ' flip second: x becomes 2 * rect.X + rf.Width - x. With rect.X = 100 and a width
                ' of 40, x = 100 maps to 140 and x = 140 maps to 100, so the mirrored glyph covers
                ' the same span.
                g.ScaleTransform(-1, 1)
                g.TranslateTransform(-2 * currentObject.rect.X - rf.Width, 0)

                g.DrawString(ChrW(SelectedDrawingObject.vgPlusFontPos), font, cb, pntChar) 'Character
                ' Without the reset, the flip would carry over to everything drawn later with this
                ' Graphics.
                g.ResetTransform()
        End Select

        If font IsNot Nothing Then font.Dispose()
        p.Dispose()
        cb.Dispose()

    End Sub
    ''' <summary>
    ''' The order of the checks sets priority when handles overlap: rotation circle, rotation
    ''' square, Bezier points, resize handle, then the frame interior. Handle rectangles are the
    ''' ones stored by the last draw, so they must be drawn before hit testing.
    ''' </summary>
    Private Function isMouseOnDragPoint(ByVal e_x As Integer, ByVal e_y As Integer) As String

        Dim retVal As String

        retVal = "OutsideSelectionFrame"
        If DragPoints.RotatePointVisible Then
            ' Modify Rotation angle
            If DragPoints.rectRotatedRoundDragPoint.Contains(e_x, e_y) Then
                retVal = "OnRotatePoint"
                Return retVal 'Jump out of here as it could be only one place
            End If
        End If
        'Following is the rotate Square drag Point
        If DragPoints.RotateDragPointVisible Then
            If DragPoints.rectRotatedSquareDragPoint.Contains(e_x, e_y) Then
                retVal = "OnRotateDragPoint"
                Return retVal 'Jump out of here as it could be only one place
            End If
        End If
        'Bezier curve - has control points
        If DragPoints.BezierPointsVisible Then
            If isMouseOnBezierPoint(e_x, e_y) Then
                retVal = "OnBezierPoint"
                Return retVal 'Jump out of here as it could be only one place
            End If
        End If
        ' Circle, Ellipse, Box, - have two drag points
        If DragPoints.DragPointVisible Then
            If DragPoints.rectDragpoint.Contains(e_x, e_y) Then
                retVal = "OnDragPoint"
                Return retVal 'Jump out of here as it could be only one place
            End If
        End If
        If DragPoints.SelectionRectangleVisible Then
            If DragPoints.SelectionFrame.Contains(e_x, e_y) Then
                retVal = "InsideObjectFrame"
            End If
        Else
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' The first control point whose box contains the mouse wins and is recorded in
    ''' iBezierPointSelected. On a miss that field keeps its previous value.
    ''' </summary>
    Private Function isMouseOnBezierPoint(ByVal e_x As Integer, ByVal e_y As Integer) As Boolean
        Dim markerRect As Rectangle
        Dim retVal As Boolean = False
        'Check first point
        markerRect = createBezierPoint(DragPoints.Bezier0)
        If markerRect.Contains(e_x, e_y) Then
            retVal = True
            DragPoints.iBezierPointSelected = 0 'Bezier0
        Else
            'Check Second point
            markerRect = createBezierPoint(DragPoints.Bezier1)
            If markerRect.Contains(e_x, e_y) Then
                retVal = True
                DragPoints.iBezierPointSelected = 1 'Bezier1
            Else
                'Check Third point
                markerRect = createBezierPoint(DragPoints.Bezier2)
                If markerRect.Contains(e_x, e_y) Then
                    retVal = True
                    DragPoints.iBezierPointSelected = 2 'Bezier2
                Else
                    'Check fourth point
                    markerRect = createBezierPoint(DragPoints.Bezier3)
                    If markerRect.Contains(e_x, e_y) Then
                        retVal = True
                        DragPoints.iBezierPointSelected = 3 'Bezier3
                    End If
                End If
            End If
        End If
        Return retVal
    End Function

    Private Function createBezierPoint(ByVal pnt As Point) As Rectangle

        Dim tempRect As Rectangle

        ' The box starts 2 pixels up and left of the point and is CursorWidth wide, so it is
        ' centred on the point only when CursorWidth is 4.
        tempRect.X = pnt.X - 2
        tempRect.Y = pnt.Y - 2
        tempRect.Width = Options.CursorWidth
        tempRect.Height = Options.CursorWidth
        Return tempRect

    End Function
    Private Sub ResetAction()
        'Reset all properties to begin from square one
        newObject.State = "InActive"
        newObject.ObjectType = vgObjectTypes.Selector
        newObject.Action = -1
        newObject.ObjectColor = rsObjectColor.BackColor
    End Sub
    ''' <summary>
    ''' Action 1 marks a drawing tool, while ResetAction uses -1 with Selector. Both take the colour
    ''' currently shown in rsObjectColor.
    ''' </summary>
    Private Sub SetAction(ByVal ObjectType As Integer)

        newObject.State = "InActive"
        newObject.ObjectType = ObjectType
        newObject.Action = 1
        newObject.ObjectColor = rsObjectColor.BackColor

    End Sub
    ''' <summary>
    ''' Passing the corners through a Region normalises the rectangle: X = 50 with Width = -20 comes
    ''' back as X = 30, Width = 20. The corner order crosses itself, but the bounds still span all
    ''' four corners.
    ''' </summary>
    Private Sub setRectBounds(ByVal g As Graphics)

        'Bounds of this Object. It should be setup early on
        Dim g_path As New System.Drawing.Drawing2D.GraphicsPath
        Dim pntPolygon(3) As Point

        pntPolygon(0).X = currentObject.rect.X
        pntPolygon(0).Y = currentObject.rect.Y
        pntPolygon(1).X = currentObject.rect.X + currentObject.rect.Width
        pntPolygon(1).Y = currentObject.rect.Y
        pntPolygon(2).X = currentObject.rect.X
        pntPolygon(2).Y = currentObject.rect.Y + currentObject.rect.Height
        pntPolygon(3).X = currentObject.rect.X + currentObject.rect.Width
        pntPolygon(3).Y = currentObject.rect.Y + currentObject.rect.Height
        g_path.AddPolygon(pntPolygon)
        Dim rect_region As New Region(g_path)
        Dim rect_bounds As RectangleF = rect_region.GetBounds(g)

        ' The float bounds are narrowed to Integer by rounding.
        currentObject.rect.X = rect_bounds.X
        currentObject.rect.Y = rect_bounds.Y
        currentObject.rect.Width = rect_bounds.Width
        currentObject.rect.Height = rect_bounds.Height

    End Sub
    ''' <summary>
    ''' Same normalisation as setRectBounds, but this returns the result and leaves
    ''' currentObject.rect unchanged.
    ''' </summary>
    Private Function getRectBounds(ByVal g As Graphics) As Rectangle

        Dim tmpRect As System.Drawing.Rectangle
        Dim g_path As New System.Drawing.Drawing2D.GraphicsPath
        Dim pntPolygon(3) As Point

        pntPolygon(0).X = currentObject.rect.X
        pntPolygon(0).Y = currentObject.rect.Y
        pntPolygon(1).X = currentObject.rect.X + currentObject.rect.Width
        pntPolygon(1).Y = currentObject.rect.Y
        pntPolygon(2).X = currentObject.rect.X
        pntPolygon(2).Y = currentObject.rect.Y + currentObject.rect.Height
        pntPolygon(3).X = currentObject.rect.X + currentObject.rect.Width
        pntPolygon(3).Y = currentObject.rect.Y + currentObject.rect.Height
        g_path.AddPolygon(pntPolygon)
        Dim rect_region As New Region(g_path)
        Dim rect_bounds As RectangleF = rect_region.GetBounds(g)

        tmpRect.X = rect_bounds.X
        tmpRect.Y = rect_bounds.Y
        tmpRect.Width = rect_bounds.Width
        tmpRect.Height = rect_bounds.Height
        Return tmpRect
    End Function

    Private Sub setCurveBounds(ByVal g As Graphics)

        'Bounds of this Object. It should be setup early on
        Dim g_path As New System.Drawing.Drawing2D.GraphicsPath
        g_path.AddPolygon(DragPoints.Polygon)
        Dim rect_region As New Region(g_path)
        Dim rect_bounds As RectangleF
        Using gForm As Graphics = Me.CreateGraphics
            rect_bounds = rect_region.GetBounds(gForm)
        End Using
        currentObject.rect.X = CInt(rect_bounds.X)
        currentObject.rect.Y = CInt(rect_bounds.Y)
        currentObject.rect.Width = CInt(rect_bounds.Width)
        currentObject.rect.Height = CInt(rect_bounds.Height)

    End Sub
    ''' <summary>
    ''' A Bezier curve lies inside the hull of its four control points, so their bounds always
    ''' enclose the curve. This writes SelectionFrame, not currentObject.rect.
    ''' </summary>
    Private Sub setBezierBounds(ByVal g As Graphics)

        Dim polygonArr() As Point
        Dim g_path As New System.Drawing.Drawing2D.GraphicsPath
        ReDim polygonArr(3)
        polygonArr(0) = DragPoints.Bezier0
        polygonArr(1) = DragPoints.Bezier1
        polygonArr(2) = DragPoints.Bezier2
        polygonArr(3) = DragPoints.Bezier3
        g_path.AddPolygon(polygonArr)
        Dim region As New Region(g_path)
        Dim rect_bounds As RectangleF = region.GetBounds(g)
        DragPoints.SelectionFrame.X = rect_bounds.X
        DragPoints.SelectionFrame.Y = rect_bounds.Y
        DragPoints.SelectionFrame.Width = rect_bounds.Width
        DragPoints.SelectionFrame.Height = rect_bounds.Height
    End Sub
    Private Sub setLineBounds(ByVal g As Graphics)

        'Bounds of this Object. It should be setup early on
        Dim g_path As New System.Drawing.Drawing2D.GraphicsPath
        Dim pntPolygon(2) As Point
        pntPolygon(0) = DragPoints.LineStart
        pntPolygon(1) = DragPoints.LineEnd
        ' LineEnd is repeated so the polygon has three points.
        pntPolygon(2) = DragPoints.LineEnd

        g_path.AddPolygon(pntPolygon)
        Dim rect_region As New Region(g_path)
        Dim rect_bounds As RectangleF = rect_region.GetBounds(g)
        currentObject.rect.X = rect_bounds.X
        currentObject.rect.Y = rect_bounds.Y
        currentObject.rect.Width = rect_bounds.Width
        currentObject.rect.Height = rect_bounds.Height

    End Sub
    Public Sub moveFreehand(ByVal xDiff As Integer, ByVal yDiff As Integer)

        ' Move all point so that the freehand, polygon, remains rigid when
        ' the selection frame is moved
        For i As Integer = 0 To DragPoints.Polygon.Length - 1
            DragPoints.Polygon(i).X = DragPoints.Polygon(i).X + xDiff
            DragPoints.Polygon(i).Y = DragPoints.Polygon(i).Y + yDiff
        Next i
    End Sub
    Public Sub moveBezier(ByVal xDiff As Integer, ByVal yDiff As Integer)

        ' Move control points of Bezier such that the curve defined within the
        ' selectionFrame, stays rigid when it is moved

        DragPoints.Bezier0.X = DragPoints.Bezier0.X + xDiff
        DragPoints.Bezier0.Y = DragPoints.Bezier0.Y + yDiff
        DragPoints.Bezier1.X = DragPoints.Bezier1.X + xDiff
        DragPoints.Bezier1.Y = DragPoints.Bezier1.Y + yDiff
        DragPoints.Bezier2.X = DragPoints.Bezier2.X + xDiff
        DragPoints.Bezier2.Y = DragPoints.Bezier2.Y + yDiff
        DragPoints.Bezier3.X = DragPoints.Bezier3.X + xDiff
        DragPoints.Bezier3.Y = DragPoints.Bezier3.Y + yDiff

    End Sub
    Public Sub moveLine(ByVal xDiff As Integer, ByVal yDiff As Integer)

        DragPoints.LineStart.X = DragPoints.LineStart.X + xDiff
        DragPoints.LineStart.Y = DragPoints.LineStart.Y + yDiff
        DragPoints.LineEnd.X = DragPoints.LineEnd.X + xDiff
        DragPoints.LineEnd.Y = DragPoints.LineEnd.Y + yDiff
    End Sub
    'Debug function
    Private Sub DebugPrintStack(ByVal InitialText As String)

    End Sub
    ''' <summary>
    ''' Records the current object and drag points as a new undo entry at the next index.
    ''' </summary>
    Private Sub SaveToStack()

        'Bitmap defaults to empty at start
        Dim i As Integer
        'Add a new bitmap each time 
        BitmapStackPointer = BitmapStackPointer + 1
        ' Resizing to the new pointer drops any entries above it, so saving after an undo discards
        ' the states that could have been redone.
        ReDim Preserve BitmapStack(BitmapStackPointer)
        With BitmapStack(BitmapStackPointer)
            .CurrentObject = currentObject
            .DragPoints = DragPoints
            If Not DragPoints.Polygon Is Nothing Then
                ' Structure assignment copies only the array reference, so the saved entry gets
                ' its own polygon array here; otherwise later moves would also change the saved
                ' entry.
                ReDim .DragPoints.Polygon(DragPoints.Polygon.Length - 1)
                For i = 0 To DragPoints.Polygon.Length - 1
                    .DragPoints.Polygon(i) = DragPoints.Polygon(i)
                Next i
            End If

        End With

        btnUndo.Enabled = True
        DebugPrintStack("-SaveToStack")

    End Sub
    '
    '=========================================================================================
    '
    Private Sub RotateImage(ByVal g As Graphics)

        Dim Center As Point
        Dim bitmapLocation As PointF
        Dim clipLocation As Rectangle
        Dim pointsForm(3) As PointF

        'Data of rectangle for the picture
        bitmapLocation = Nothing
        Dim matrix As New Matrix() 'Does the flipping

        'Get starting point for PictureBox
        clipLocation = currentObject.rect
        ' CInt rounds halves to even, so a width of 5 gives an offset of 2 and a width of 7 an
        ' offset of 4.
        Center.X = clipLocation.X + CInt(clipLocation.Width / 2)
        Center.Y = clipLocation.Y + CInt(clipLocation.Height / 2)
        'Rotate about center of drawn picture. First angle must be current Form box orientation angle
        matrix.RotateAt(currentObject.RotationAngle, Center, MatrixOrder.Append)
        g.Transform = matrix
        bitmapLocation.X = clipLocation.X
        bitmapLocation.Y = clipLocation.Y
        '
        'Redraw Picture on Form with new coordinates and with evolving angle
        CurrentBitmap.Clip.MakeTransparent(Color.White)
        g.DrawImage(CurrentBitmap.Clip, bitmapLocation)
        'Reset Form to original coordinates
        g.ResetTransform()

        Dim radiusOfCircumscribiedCircle As Integer 'Required for picture only
        radiusOfCircumscribiedCircle = CInt(Sqrt((clipLocation.Width ^ 2 + clipLocation.Height ^ 2)) / 2)
        '
        ' To remove the jagged look, we need to draw drag point and frame differently
        '
        'Pythagoras's theorm: user square of the diameter of the circle that circumscribs
        'the rectangle that represents the picture on the forn to obtain a frame
        pointsForm = getRotatedRectanglePoints(DragPoints.SelectionFrame, currentObject.RotationAngle)
        ' rectBoundingFrame is the upright box around the rotated frame, and setUnRotatedDragPoint
        ' places its handle from it.
        currentObject.rectBoundingFrame = getBoundRectFromArrPoints(pointsForm)

        Dim pntHold As PointF
        ' DrawPolygon joins points in array order, so swapping corners 0 and 3 changes which
        ' corners the outline connects.
        pntHold = pointsForm(0)
        pointsForm(0) = pointsForm(3)
        pointsForm(3) = pntHold
        g.DrawPolygon(penLightBlue, pointsForm)

    End Sub
    Private Sub DrawFrameAroundRotatedFrame(ByVal g As Graphics)

        Dim pointsForm(4) As PointF
        Dim PolygonForm(3) As PointF
        Dim radiusOfCircumscribiedCircle As Integer

        radiusOfCircumscribiedCircle = CInt(Sqrt((DragPoints.SelectionFrame.Width ^ 2 + DragPoints.SelectionFrame.Height ^ 2)) / 2)
        ' To remove the jagged look, we need to draw drag point and frame differently
        PolygonForm = getRotatedRectanglePoints(DragPoints.SelectionFrame, currentObject.RotationAngle)
        ' How to draw in a rotated Rectangle
        Dim rect As RectangleF = getBoundRectFromArrPoints(PolygonForm)
        g.DrawRectangle(penLightBlue, rect.X, rect.Y, rect.Width, rect.Height)
        pointsForm(0) = PolygonForm(0)

        pointsForm(1) = PolygonForm(2)
        pointsForm(2) = PolygonForm(1)
        pointsForm(3) = PolygonForm(3)
        ' DrawLines does not close the shape, so the first corner is repeated at the end; the
        ' order 0, 2, 1, 3 sets which corners are joined.
        pointsForm(4) = PolygonForm(0)
        g.DrawLines(penLightBlue, pointsForm)

    End Sub
    Private Sub DrawRotatedSquareDragPoint(ByVal g As Graphics)

        Dim rect As Rectangle

        ' The handle sits just inside the bottom-right corner of the unrotated SelectionFrame and
        ' is stored for isMouseOnDragPoint.
        rect.X = DragPoints.SelectionFrame.X + DragPoints.SelectionFrame.Width - Options.CursorWidth
        rect.Y = DragPoints.SelectionFrame.Y + DragPoints.SelectionFrame.Height - Options.CursorWidth
        rect.Width = Options.CursorWidth
        rect.Height = Options.CursorWidth
        'Establish DragPoint for further access
        DragPoints.rectRotatedSquareDragPoint = rect
        g.FillRectangle(Brushes.Red, rect)
        g.DrawRectangle(Pens.Black, rect)

    End Sub
    Private Sub RotateFrameContents(ByVal g As Graphics, ByVal UnrotatedBitmap As Bitmap)

        'Draw bitmap in vertical position, i.e. rotating back to upright
        ' 'Default location identifies coordinates for drawing
        Dim Center As Point
        Dim defaultLocation(3) As Point
        Dim frame As Rectangle

        Dim radianAngle As Single
        Dim matrix As New Matrix() 'Does the flipping

        radianAngle = currentObject.RotationAngle

        frame = DragPoints.SelectionFrame
        Center.X = frame.X + CInt(frame.Width / 2)
        Center.Y = frame.Y + CInt(frame.Height / 2)
        ' RotateAt takes degrees and applies to every draw until ResetTransform.
        matrix.RotateAt(radianAngle, Center, MatrixOrder.Append)
        g.Transform = matrix
        ' This changes the bitmap passed in.
        UnrotatedBitmap.MakeTransparent(Color.White)
        g.DrawImage(UnrotatedBitmap, frame)
        'Reset Form to original coordinates
        g.ResetTransform()

    End Sub

    '=========================================================================================
    '
    ' If we were to resize, rotate, then we should resize from the or first 
    ' so that original resolution is maintained
    ' If we are scaling we must first resize by keeping rotation angle at 0
    ' This would then mean BackGroundImage has been scaled.
    Private Sub StretchFrameContents(ByVal g As Graphics)

        ' After being scaled, the background image grows smaller or larger
        ' while the clipped portion does not change size. By drawing it over the 
        ' new BackgroundImage, resizing occurs nicely.
        Dim oldStretched As Image = CurrentBitmap.ClipStretched
        CurrentBitmap.ClipStretched = CType(CurrentBitmap.BackGroundImage.Clone(), Bitmap)
        If oldStretched IsNot Nothing Then oldStretched.Dispose()
        ' The clone has the background's size; once cleared, it is a white canvas into which the
        ' clip is drawn.
        Dim g2 As Graphics = Graphics.FromImage(CurrentBitmap.ClipStretched)
        g2.Clear(Color.White)
        SetSmooth(g2)
        CurrentBitmap.Clip.MakeTransparent(Color.White)
        ' Drawing into a rectangle scales the clip to fit it, and that scaling is the stretch.
        g2.DrawImage(CurrentBitmap.Clip, DragPoints.SelectionFrame)
        g2.Dispose()

    End Sub
    Private Sub TransformedImageToBackGround(ByVal g As Graphics)

        Dim Center As Point
        Dim g2 As Graphics
        Dim matrix As New Matrix() 'Does the flipping
        Dim defaultLocation As Point
        Dim frame As Rectangle
        Dim pointsForm(3) As Point

        frame = currentObject.rect
        Center.X = frame.X + CInt(frame.Width / 2)
        Center.Y = frame.Y + CInt(frame.Height / 2)
        'Rotate about center of drawn picture. First angle must be current Form box orientation angle
        matrix.RotateAt(currentObject.RotationAngle, Center, MatrixOrder.Append)
        ' The same rotation is set on both Graphics so the clip lands rotated about the centre of
        ' currentObject.rect.
        g.Transform = matrix
        'Reestablish CurrentBitmap.BackGroundImage because flipping destroys it
        CurrentBitmap.ClipStretched = CType(CurrentBitmap.BackGroundImage.Clone(), Bitmap)
        g2 = Graphics.FromImage(CurrentBitmap.ClipStretched)
        g2.Clear(Color.White)
        g2.Transform = matrix
        '-----------------------------------------
        ' Keep transparent color unchanged by not flipping
        defaultLocation.X = currentObject.rect.X
        defaultLocation.Y = currentObject.rect.Y
        CurrentBitmap.Clip.MakeTransparent(Color.White)
        g2.DrawImage(CurrentBitmap.Clip, currentObject.rect)
        g.ResetTransform()
        g2.ResetTransform()
        g2.Dispose()

    End Sub
    Private Function getRotatedRectangle(ByVal tempPoints() As PointF) As RectangleF

        Dim rect_bounds As RectangleF
        Dim g_path As New System.Drawing.Drawing2D.GraphicsPath
        g_path.AddPolygon(tempPoints)
        Dim rect_region As New Region(g_path)
        Using gPic As Graphics = picDraw.CreateGraphics
            rect_bounds = rect_region.GetBounds(gPic)
        End Using
        Dim tempRect As RectangleF
        ' The bounds are rounded to whole pixels.
        tempRect.X = CInt(rect_bounds.X)
        tempRect.Y = CInt(rect_bounds.Y)
        tempRect.Width = CInt(rect_bounds.Width)
        tempRect.Height = CInt(rect_bounds.Height)
        Return tempRect

    End Function
    Private Function getClosedCurveBounds(ByVal tempPoints() As Point) As Rectangle

        Dim rect_bounds As RectangleF
        Dim tempRect As Rectangle
        Dim g_path As New System.Drawing.Drawing2D.GraphicsPath

        ' A closed curve needs at least three points; with fewer, the function returns an all-zero
        ' Rectangle.
        If tempPoints.Length <= 2 Then
            Exit Function
        End If

        ' The closed curve is a spline through the points and can bulge past them, so these bounds
        ' can be larger than those of the points alone.
        g_path.AddClosedCurve(tempPoints)
        Dim rect_region As New Region(g_path)
        Using gPic As Graphics = picDraw.CreateGraphics
            rect_bounds = rect_region.GetBounds(gPic)
        End Using

        tempRect.X = rect_bounds.X
        tempRect.Y = rect_bounds.Y
        tempRect.Width = rect_bounds.Width
        tempRect.Height = rect_bounds.Height
        Return tempRect

    End Function
    ''' <summary>
    ''' Finds the box around the non-white pixels, padded by a small tolerance. Row 0 and column 0
    ''' are never scanned. A bitmap with no non-white pixels yields an all-zero frame.
    ''' </summary>
    Private Function getBoundingFrame(ByVal bmp As Bitmap) As Rectangle

        'Finds the Bounding frame of the scribbles in a drawing so
        'that movement is unaffected by too much white space
        ' The reason is that such movements create the impression of 
        ' a visible black frame because the material moved to new
        ' location is of a different shade.

        Dim i As Integer
        Dim k As Integer
        Dim hTol As Integer = 2 'Tolerance for affecting selectionSquare
        Dim vTol As Integer = 2 'Tolerance for affecting selectionSquare
        Dim pixelColor As Color 'Declare as value type
        Dim whiteArgb As Integer

        whiteArgb = Color.White.ToArgb
        Dim width As Integer = bmp.Width 'Can be incorrect before Image clipping
        Dim height As Integer = bmp.Height
        Dim newFrame As Rectangle
        newFrame.X = 0
        newFrame.Y = 0
        newFrame.Width = 0
        newFrame.Height = 0
        '
        ' Establish left most boundary of frame
        '
        For i = 1 To width - 1
            For k = 1 To height - 1
                pixelColor = bmp.GetPixel(i, k)
                If pixelColor.ToArgb <> whiteArgb Then
                    If i < 2 Then
                        hTol = 1
                    End If
                    newFrame.X = i - hTol
                    ' GoTo leaves both loops at the first hit, whereas Exit For would leave only
                    ' the inner one.
                    GoTo LeftBoundFound
                End If
            Next k
        Next i
LeftBoundFound:
        '
        ' Establish the right most bound
        '
        For i = width - 1 To 1 Step -1
            For k = 1 To height - 1
                pixelColor = bmp.GetPixel(i, k)
                If pixelColor.ToArgb <> whiteArgb Then
                    newFrame.Width = i - newFrame.X + hTol
                    Exit For
                End If
            Next k
            ' Exit For only left the inner loop, so a non-zero width ends the outer one.
            If newFrame.Width <> 0 Then
                Exit For
            End If
        Next i
        '
        ' Establish the top boundary
        '
        For k = 1 To height - 1
            ' Only columns inside the left and right bounds already found are scanned.
            For i = newFrame.X To Min(newFrame.X + newFrame.Width, width - 1) 'can use Left and Right Boundaries
                pixelColor = bmp.GetPixel(i, k)
                If pixelColor.ToArgb <> whiteArgb Then
                    ' Two rows of padding go above the first non-white row. Near the top edge the
                    ' padding drops to one row so Y does not go negative: a first hit at row 5
                    ' gives Y = 3, and at row 1 gives Y = 0.
                    newFrame.Y = k - 2
                    If newFrame.Y < 0 Then
                        If newFrame.Y < 2 Then
                            vTol = 1
                        End If
                        newFrame.Y = k - vTol
                    End If
                    GoTo TopBoundFound
                End If
            Next i
        Next k
TopBoundFound:
        '
        ' Establish the bottom boundary
        '
        For k = height - 1 To 1 Step -1
            For i = newFrame.X To Min(newFrame.X + newFrame.Width, width - 1) 'can use Left and Right Boundaries
                pixelColor = bmp.GetPixel(i, k)
                If pixelColor.ToArgb <> whiteArgb Then
                    ' Y = 3, a last non-white row of 40 and vTol = 2 give a Height of 39.
                    newFrame.Height = k - newFrame.Y + vTol
                    Exit For
                End If
            Next i
            If newFrame.Height <> 0 Then
                Exit For
            End If
        Next k

        Return newFrame

    End Function
    ''' <summary>
    ''' The resize handle sits inside the bottom-right corner of the upright box around the rotated
    ''' frame, so it stays on the visible outline at any angle.
    ''' </summary>
    Private Sub setUnRotatedDragPoint(ByVal g As Graphics)

        Dim rect As System.Drawing.RectangleF

        'BoundingFrame is extended past original frame earlier
        ' To bring it back in line with original frame
        rect.X = currentObject.rectBoundingFrame.X + currentObject.rectBoundingFrame.Width - Options.CursorWidth
        rect.Y = currentObject.rectBoundingFrame.Y + currentObject.rectBoundingFrame.Height - Options.CursorWidth
        rect.Width = CSng(Options.CursorWidth)
        rect.Height = CSng(Options.CursorWidth)

        'Establish DragPoint for further access
        DragPoints.rectDragpoint = rect
        g.FillRectangle(Brushes.Red, rect)
        g.DrawRectangle(Pens.Black, rect.X, rect.Y, rect.Width, rect.Height)

    End Sub
    ''' <summary>
    ''' Draws the rotation arm at angle 0, running straight right from the centre for half the
    ''' diagonal. A 60 x 80 rect gives 50, so the handle sits 50 pixels right of the centre.
    ''' </summary>
    Private Sub resetRotationDragPoint(ByVal g As Graphics)

        ' Vital before a new rotational angle begins. otherwise the rotation angle jumps to wrong place
        ' Establish PolarLine at Angle 0 for relationship with Angle
        Dim pntEnd As Point
        Dim pntStart As Point
        Dim rectDragPoint As System.Drawing.Rectangle
        Dim hypot As Double = Sqrt((currentObject.rect.Width) ^ 2 + (currentObject.rect.Height) ^ 2) / 2
        Dim PointX As Double
        Dim PointY As Double
        PointX = currentObject.rect.X + currentObject.rect.Width / 2
        PointY = currentObject.rect.Y + currentObject.rect.Height / 2
        pntStart.X = PointX
        pntStart.Y = PointY
        pntEnd.X = currentObject.rect.X + currentObject.rect.Width / 2 + hypot
        pntEnd.Y = currentObject.rect.Y + currentObject.rect.Height / 2
        g.DrawLine(penLightBlue, pntStart, pntEnd)
        'Following section establishes the drag point for rotation
        rectDragPoint.X = pntEnd.X - 4
        rectDragPoint.Y = pntEnd.Y - 4
        rectDragPoint.Width = 8
        rectDragPoint.Height = 8
        DragPoints.rectRotatedRoundDragPoint = rectDragPoint
        g.FillEllipse(Brushes.Red, rectDragPoint)
        g.DrawEllipse(Pens.Black, rectDragPoint)

    End Sub
    '
    '==================================================================================================
    '
    Private Sub DrawRotationRoundDragPoint(ByVal g As Graphics)

        Dim pntEnd As Point
        Dim pntStart As Point
        Dim rectDragPoint As Rectangle
        Dim hypot As Double = Sqrt((DragPoints.SelectionFrame.Width) ^ 2 + (DragPoints.SelectionFrame.Height) ^ 2) / 2

        Dim SelectionX As Double
        Dim SelectionY As Double
        SelectionX = DragPoints.SelectionFrame.X + DragPoints.SelectionFrame.Width / 2
        SelectionY = DragPoints.SelectionFrame.Y + DragPoints.SelectionFrame.Height / 2
        '
        'Current position of Rotation Drag Point
        ' Angle value has already been established
        '======================================
        Dim RadianAngle As Double
        Dim Sine As Double
        Dim cosine As Double
        Dim OppositeSideLength As Double
        Dim AdjacentSideLength As Double
        Dim HypotenuseSideLength As Double
        Dim X2 As Double
        Dim Y2 As Double

        ' RotationAngle is in degrees. Screen Y grows downward, so positive angles swing the
        ' handle clockwise.
        RadianAngle = currentObject.RotationAngle * PI / 180
        Sine = Math.Sin(RadianAngle)
        cosine = Math.Cos(RadianAngle)
        OppositeSideLength = hypot * Sine
        AdjacentSideLength = hypot * cosine
        HypotenuseSideLength = Sqrt(AdjacentSideLength ^ 2 + OppositeSideLength ^ 2) 'Pythagorous
        ' Dividing by the hypotenuse normalises the direction, so the end lies hypot from the
        ' centre. A 60 x 80 frame at 0,0 turned 90 degrees gives centre 30,40, hypot 50 and the
        ' handle at 30,90.
        If HypotenuseSideLength = 0 Then
            X2 = SelectionX
            Y2 = SelectionY
        Else
            X2 = AdjacentSideLength / HypotenuseSideLength * hypot + SelectionX
            Y2 = OppositeSideLength / HypotenuseSideLength * hypot + SelectionY
        End If
        '
        ' Draw line 
        '
        pntStart.X = SelectionX
        pntStart.Y = SelectionY
        pntEnd.X = X2
        pntEnd.Y = Y2
        g.DrawLine(penLightBlue, pntStart, pntEnd)
        'Following section establishes the drag point for rotation
        rectDragPoint.X = pntEnd.X - 4
        rectDragPoint.Y = pntEnd.Y - 4
        rectDragPoint.Width = 8
        rectDragPoint.Height = 8
        DragPoints.rectRotatedRoundDragPoint = rectDragPoint
        g.FillEllipse(Brushes.Red, rectDragPoint)
        g.DrawEllipse(Pens.Black, rectDragPoint)

    End Sub


End Class
