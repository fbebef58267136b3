Option Compare Text

Imports System.Drawing.Drawing2D

Partial Public Class frmDrawBitmap
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Object types and actions of the editor; each value is the form's own constant of the same
    ''' meaning (the rotate/flip actions are the MirrorBackground() codes, vgPaste the undo code).
    ''' </summary>
    Private Enum vgObjectType
        None = vgNoObject
        vgRectangel = vgRectangle
        vgCircle = frmDrawBitmap.vgCircle
        vgLine = frmDrawBitmap.vgLine
        vgBezier = frmDrawBitmap.vgBezier
        vgGlyph = vgHieroGlyph
        vgBitmapGlyph = vgGlyphFromFile
        ''' <summary>
        ''' vgClip is the type a finished selection gets in picDraw_MouseUp. Copy and cut act only
        ''' under this value, and DrawObject then draws CurrentBitmap.Clip.
        ''' </summary>
        vgClip = vgBackGroundBitmap
        vgFreehand = frmDrawBitmap.vgFreeHand
        vgBrush = frmDrawBitmap.vgBrush
        vgDeleteBitmap = vgDeletePointArray
        vgRotate90 = vgRotate270FlipXY
        vgMirrorHorizontal = vgRotate180FlipY
        vgMirrorVertikal = vgRotate180FlipX
        vgPaste = frmDrawBitmap.vgPaste
    End Enum

    Private Enum vgObjectTypes
        ''' <summary>
        ''' Selector has the same value as None, so a newObject with no tool chosen means the
        ''' selection tool in picDraw_MouseDown.
        ''' </summary>
        Selector = vgNoObject
    End Enum

    Private Sub InitializeObjects()
        ' newObject takes its colours and border width from the controls, and currentObject starts
        ' from it with no type, no clip and every handle hidden, so nothing is in hand.
        ResetAction()
        newObject.GlyphColor = rsGlyphColor.BackColor
        newObject.TextColor = rsTextColor.BackColor
        newObject.BorderWidth = tbBorderWidth.Value
        currentObject = newObject
        currentObject.ObjectType = vgObjectType.None
        CurrentBitmap.Clip = Nothing
        DeactivateDragPoints()
    End Sub

    Private Sub DeactivateDragPoints()
        ' Every frame and handle is hidden and copy, cut and delete are disabled. It is called
        ' wherever the object in hand stops being in hand: on taking it into the background, on a
        ' cut, and on a selection that yields no clip.
        DragPoints.SelectionRectangleVisible = False
        DragPoints.SelectionPolygonVisible = False
        DragPoints.DragPointVisible = False
        DragPoints.RotatePointVisible = False
        DragPoints.RotateDragPointVisible = False
        DragPoints.BezierPointsVisible = False
        btnCopy.Enabled = False
        btnCut.Enabled = False
        btnDeleteSelectedObject.Enabled = False
    End Sub

    ''' <summary>
    ''' The resize handle is a DragPointWidth square inside the bottom-right corner of rect.
    ''' </summary>
    Private Sub setDragPointRectangle(ByVal rect As Rectangle)
        ' The handle's top-left corner is rect's bottom-right corner minus DragPointWidth: with
        ' rect (10, 20, 100, 50) and a DragPointWidth of 8 the handle is (102, 62, 8, 8). When the
        ' rectangle is anchored at a point with DragPointWidth as its size, as is done for lines,
        ' the handle's top-left corner lands exactly on that point.
        DragPoints.rectDragpoint = New RectangleF(rect.X + rect.Width - DragPointWidth, rect.Y + rect.Height - DragPointWidth, DragPointWidth, DragPointWidth)
    End Sub

    ''' <summary>
    ''' Draws the current object, then the frame and handles whose flags are set.
    ''' </summary>
    Private Sub DrawObject(ByVal g As Graphics)
        ' The pen uses the colour and border width of the object in hand; when the type is None
        ' none of the cases match, and only the frame and handles can be drawn.
        Dim pn As New Pen(currentObject.ObjectColor, currentObject.BorderWidth)
        SetSmooth(g)
        Select Case currentObject.ObjectType
            Case vgRectangle
                g.DrawRectangle(pn, getRectBounds(g))
            Case vgCircle
                g.DrawEllipse(pn, getRectBounds(g))
            Case vgLine
                g.DrawLine(pn, DragPoints.LineStart, DragPoints.LineEnd)
            Case vgBezier
                g.DrawBezier(pn, DragPoints.Bezier0, DragPoints.Bezier1, DragPoints.Bezier2, DragPoints.Bezier3)
            Case vgFreeHand
                ' DrawCurve needs at least two points, and a freshly started freehand stroke has
                ' only the press point.
                If DragPoints.Polygon.Length > 1 Then g.DrawCurve(pn, DragPoints.Polygon)
            Case vgHieroGlyph
                DrawHieroglyph(g)
            Case vgGlyphFromFile
                DrawHGlyphFromFile(g)
            Case vgComputerFontSign
                DrawText(g)
            Case vgBackGroundBitmap
                RotateFrameContents(g, CurrentBitmap.Clip)
        End Select

        If DragPoints.SelectionRectangleVisible Then
            ' The frame can have a negative width or height after a drag up or to the left, so
            ' getPositiveRectangle turns it around before it is drawn; a rotated object gets its
            ' frame from DrawFrameAroundRotatedFrame instead.
            If currentObject.RotationAngle = 0 Then
                g.DrawRectangle(penLightBlue, RectFtoRect(getPositiveRectangle(DragPoints.SelectionFrame)))
            Else
                DrawFrameAroundRotatedFrame(g)
            End If
        End If
        ' This outline is the lasso of a polygon selection while it is being drawn.
        If DragPoints.SelectionPolygonVisible AndAlso DragPoints.Polygon.Length > 1 Then g.DrawLines(penLightBlue, DragPoints.Polygon)
        If DragPoints.DragPointVisible Then
            ' A line's handle sits on its end point and is drawn by DrawLineDragPoint; every other
            ' object gets the filled light-blue square with a black border.
            If currentObject.ObjectType = vgLine Then
                DrawLineDragPoint(g)
            Else
                g.FillRectangle(Brushes.LightBlue, DragPoints.rectDragpoint)
                g.DrawRectangle(Pens.Black, DragPoints.rectDragpoint.X, DragPoints.rectDragpoint.Y, DragPoints.rectDragpoint.Width, DragPoints.rectDragpoint.Height)
            End If
        End If
        If DragPoints.BezierPointsVisible Then DrawBezierPoints(g)
        ' The rotation handle needs a frame with a size (its arm is half the diagonal).
        If DragPoints.RotatePointVisible And (DragPoints.SelectionFrame.Width <> 0 Or DragPoints.SelectionFrame.Height <> 0) Then DrawRotationRoundDragPoint(g)
    End Sub

    ''' <summary>
    ''' Draws the object in hand into the background bitmap, without its frame and handles.
    ''' </summary>
    Private Sub ObjectToBackGround(ByVal ObjectType As Integer)
        ' Once the object is in the background nothing is in hand, so handles and the copy, cut
        ' and delete buttons go off first. A type matching no case, such as None, draws nothing.
        DeactivateDragPoints()
        Select Case ObjectType
            Case vgRectangle, vgCircle, vgLine, vgBezier, vgFreeHand
                SaveVectorObjectToBackGround()
            Case vgHieroGlyph, vgGlyphFromFile, vgComputerFontSign
                SaveTextObjectToBackGround()
            Case vgBackGroundBitmap
                SaveImageObjectToBackGround()
        End Select
    End Sub

    ''' <summary>
    ''' A press on a handle or inside the frame takes the object in hand; anywhere else the object
    ''' in hand goes into the background and the chosen tool starts. SimulateMouseDownUp calls this
    ''' with Nothing to only finish the object in hand.
    ''' </summary>
    Private Sub picDraw_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDraw.MouseDown
        ' This default is what is used when e is Nothing, so a call without mouse data goes
        ' straight to finishing the object in hand.
        Dim Hit As String = "OutsideSelectionFrame"

        ' A new Graphics on the background bitmap is made on each press; the brush draws through
        ' it here and in MouseMove.
        gBackGroundImage = Graphics.FromImage(CurrentBitmap.BackGroundImage)
        If Not IsNothing(e) Then
            ' isMouseOnDragPoint names what was hit, and that name becomes DragPoints.Action,
            ' which MouseMove and MouseUp select on ("InsideObjectFrame", "OnDragPoint",
            ' "OnBezierPoint", "OnRotatePoint").
            Hit = isMouseOnDragPoint(e.X, e.Y)
            xyMouseDown.x = e.X
            xyMouseDown.y = e.Y
            ' PreviousPoint is the origin of MouseMove's xDiff and yDiff, so it must be set before
            ' the first move.
            PreviousPoint = e.Location
        End If
        DragPoints.Action = Hit
        If Hit <> "OutsideSelectionFrame" Then Exit Sub

        DragPoints.Action = ""
        ' An object in hand, or a visible selection frame, is drawn into the background with
        ' rotation reset and the bitmap state pushed for undo before any new tool starts.
        If currentObject.ObjectType <> vgObjectType.None Or DragPoints.SelectionRectangleVisible Then
            ObjectToBackGround(currentObject.ObjectType)
            currentObject.ObjectType = vgObjectType.None
            currentObject.RotationAngle = 0
            Call ToStackDrawBitmap()
            btnUndo.Enabled = True
        End If
        picDraw.Invalidate()
        If IsNothing(e) Then Exit Sub

        Select Case newObject.ObjectType
            Case vgObjectTypes.Selector
                currentObject.RotationAngle = 0
                ' A polygon lasso still marked as in progress is turned into a finished "Polygon"
                ' shape, so the new frame is drawn as a polygon.
                If DragPoints.SelectionFrameShape = "PolygonInProgress" Then DragPoints.SelectionFrameShape = "Polygon"
                ' The start point is clamped one pixel inside the canvas: with a picDraw width of
                ' 400, x = 0 becomes 1 and x = 399 becomes 398.
                InitializeSelectionFrame(Math.Max(1, Math.Min(e.X, picDraw.Width - 2)), Math.Max(1, Math.Min(e.Y, picDraw.Height - 2)))
                DragPoints.SelectionPolygonVisible = (DragPoints.SelectionFrameShape = "Polygon")
                DragPoints.Action = "DrawSelectionFrame"
            ' The brush paints straight into the background bitmap on press and on every move; no
            ' object stays in hand. Its rect is a square of BorderWidth at the mouse.
            Case vgBrush
                currentObject = newObject
                currentObject.ObjectType = vgObjectType.None
                currentObject.rect = New Rectangle(e.X, e.Y, newObject.BorderWidth, newObject.BorderWidth)
                DrawBrush(gBackGroundImage)
                DragPoints.Action = "Brush"
            Case vgFloodFill
                ' A flood fill is finished on the press itself: picDraw shows a clone of the
                ' changed bitmap and undo is pushed here. Action stays "", so MouseUp records
                ' nothing more.
                SafeFloodFill(CurrentBitmap.BackGroundImage, e.X, e.Y, newObject.ObjectColor)
                picDraw.BackgroundImage = CType(CurrentBitmap.BackGroundImage.Clone, Bitmap)
                Call ToStackDrawBitmap()
            Case vgFillVertical, vgFillHorizontal
                ' The fill tools only act while dragging, in MouseMove.
                DragPoints.Action = "Fill"
            Case Else
                ' A bitmap glyph needs a loaded bitmap (btnLoadBitmapGlyph).
                If newObject.ObjectType = vgGlyphFromFile And IsNothing(CurrentBitmap.newBitmap) Then Exit Sub
                ' Each new shape or glyph starts with zero size at the press point. The line ends,
                ' all four Bézier points and a one-point polygon collapse there too, so MouseMove
                ' only has to grow whatever the type uses.
                currentObject = newObject
                currentObject.State = "Active"
                currentObject.RotationAngle = 0
                currentObject.rect = New Rectangle(e.X, e.Y, 0, 0)
                DragPoints.LineStart = e.Location
                DragPoints.LineEnd = e.Location
                DragPoints.Bezier0 = e.Location
                DragPoints.Bezier1 = e.Location
                DragPoints.Bezier2 = e.Location
                DragPoints.Bezier3 = e.Location
                ReDim DragPoints.Polygon(0)
                DragPoints.Polygon(0) = e.Location
                DragPoints.Action = "DrawObject"
        End Select
    End Sub

    Private Sub picDraw_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDraw.MouseMove
        Dim xDiff, yDiff, n As Integer, pnt As Point

        ' The position is stored on every move, with or without a button, while the label shows it
        ' only in mouse mode.
        xyMouseMove.x = e.X
        xyMouseMove.y = e.Y
        If ShowMouseXY Then lblMouseXY.Text = e.X & " / " & e.Y
        If e.Button <> MouseButtons.Left Then Exit Sub
        ' The difference is taken from the last handled move: from (50, 50) to (53, 48) gives
        ' xDiff 3 and yDiff -2.
        xDiff = e.X - PreviousPoint.X
        yDiff = e.Y - PreviousPoint.Y
        ' Selection frames stay one pixel inside the canvas, where the clip can be taken.
        pnt.X = Math.Max(1, Math.Min(e.X, picDraw.Width - 2))
        pnt.Y = Math.Max(1, Math.Min(e.Y, picDraw.Height - 2))

        Select Case DragPoints.Action
            Case "DrawSelectionFrame"
                If DragPoints.SelectionFrameShape = "Polygon" Then
                    ' The polygon lasso takes every clamped move point, with no minimum distance
                    ' as freehand has.
                    n = DragPoints.Polygon.Length
                    ReDim Preserve DragPoints.Polygon(n)
                    DragPoints.Polygon(n) = pnt
                    DragPoints.iPolygonPoint = n
                Else
                    ' The width and height go negative when the mouse is dragged left or up of the
                    ' start; drawing and the size label allow for that.
                    DragPoints.SelectionFrame.Width = pnt.X - DragPoints.SelectionFrame.X
                    DragPoints.SelectionFrame.Height = pnt.Y - DragPoints.SelectionFrame.Y
                    setDragPointRectangle(DragPoints.SelectionFrame)
                End If
            Case "DrawObject"
                Select Case currentObject.ObjectType
                    Case vgLine
                        DragPoints.LineEnd = e.Location
                    Case vgBezier
                        ' The control points start on the thirds of the line; they are bent afterwards.
                        DragPoints.Bezier3 = e.Location
                        ' Pressing at (0, 0) and moving to (30, 60) gives Bezier1 (10, 20) and
                        ' Bezier2 (20, 40); the quotients are Doubles converted back to integers.
                        DragPoints.Bezier1 = New Point(xyMouseDown.x + (e.X - xyMouseDown.x) / 3, xyMouseDown.y + (e.Y - xyMouseDown.y) / 3)
                        DragPoints.Bezier2 = New Point(xyMouseDown.x + (e.X - xyMouseDown.x) * 2 / 3, xyMouseDown.y + (e.Y - xyMouseDown.y) * 2 / 3)
                    Case vgFreeHand
                        n = DragPoints.Polygon.Length
                        ' A point is added only when its summed x and y distance from the last
                        ' point reaches FreehandPixelDifference: from (10, 10), a move to (12, 11)
                        ' has a distance of 3. Exit Sub also skips the PreviousPoint update and
                        ' the repaint.
                        If Math.Abs(e.X - DragPoints.Polygon(n - 1).X) + Math.Abs(e.Y - DragPoints.Polygon(n - 1).Y) < FreehandPixelDifference Then Exit Sub
                        ReDim Preserve DragPoints.Polygon(n)
                        DragPoints.Polygon(n) = e.Location
                    Case Else
                        ' Shapes and glyphs grow from the fixed press corner; MouseUp fixes their
                        ' final bounds with setRectBounds.
                        currentObject.rect.Width = e.X - currentObject.rect.X
                        currentObject.rect.Height = e.Y - currentObject.rect.Y
                End Select
                ' The frame follows rect, which also feeds the width / height label below.
                DragPoints.SelectionFrame = currentObject.rect
            Case "Brush"
                ' The brush square moves to the mouse at the same size and is drawn into the
                ' background at each move.
                currentObject.rect.X = e.X
                currentObject.rect.Y = e.Y
                DrawBrush(gBackGroundImage)
            Case "Fill"
                ' Filling runs only while the mouse is more than one pixel inside the left and top
                ' edges and more than three inside the right and bottom edges.
                If e.X > 1 And e.X < picDraw.Width - 3 And e.Y > 1 And e.Y < picDraw.Height - 3 Then
                    If newObject.ObjectType = vgFillVertical Then
                        ' The fill span always starts at the smaller x: from PreviousPoint.X 40 to
                        ' e.X 35, xDiff is -5 and the call is FillVertical(35, y, 5). Horizontal
                        ' filling does the same with y.
                        If xDiff >= 0 Then FillVertical(PreviousPoint.X, e.Y, xDiff) Else FillVertical(e.X, e.Y, -xDiff)
                    Else
                        If yDiff >= 0 Then FillHorizontal(e.X, PreviousPoint.Y, yDiff) Else FillHorizontal(e.X, e.Y, -yDiff)
                    End If
                End If
            Case "InsideObjectFrame"
                ' A move shifts the frame and rect by the mouse delta; lines, Béziers and freehand
                ' strokes also shift their own points through the move routines.
                DragPoints.SelectionFrame.Offset(xDiff, yDiff)
                currentObject.rect.Offset(xDiff, yDiff)
                Select Case currentObject.ObjectType
                    Case vgLine
                        moveLine(xDiff, yDiff)
                        setDragPointRectangle(New Rectangle(DragPoints.LineEnd.X, DragPoints.LineEnd.Y, DragPointWidth, DragPointWidth))
                    Case vgBezier
                        moveBezier(xDiff, yDiff)
                    Case vgFreeHand
                        moveFreehand(xDiff, yDiff)
                    Case Else
                        setDragPointRectangle(DragPoints.SelectionFrame)
                End Select
            Case "OnDragPoint"
                ' Dragging a line's handle moves its end point. setLineBounds then recomputes rect
                ' from the points, and the handle is placed again on LineEnd.
                If currentObject.ObjectType = vgLine Then
                    DragPoints.LineEnd = e.Location
                    setLineBounds(picDraw.CreateGraphics)
                    DragPoints.SelectionFrame = currentObject.rect
                    setDragPointRectangle(New Rectangle(DragPoints.LineEnd.X, DragPoints.LineEnd.Y, DragPointWidth, DragPointWidth))
                Else
                    ' Other objects resize from their fixed top-left corner, as when they were
                    ' first drawn.
                    currentObject.rect.Width = e.X - currentObject.rect.X
                    currentObject.rect.Height = e.Y - currentObject.rect.Y
                    DragPoints.SelectionFrame = currentObject.rect
                    setDragPointRectangle(DragPoints.SelectionFrame)
                End If
            Case "OnBezierPoint"
                ' Only the Bézier point chosen at the press (index 0 to 3) follows the mouse, and
                ' the bounds are then recomputed.
                Select Case DragPoints.iBezierPointSelected
                    Case 0 : DragPoints.Bezier0 = e.Location
                    Case 1 : DragPoints.Bezier1 = e.Location
                    Case 2 : DragPoints.Bezier2 = e.Location
                    Case 3 : DragPoints.Bezier3 = e.Location
                End Select
                setBezierBounds(picDraw.CreateGraphics)
            Case "OnRotatePoint"
                calculateRoundDragPointPosition(picDraw.CreateGraphics)
            ' Any other action, including "" after a flood fill or a press that only finished an
            ' object, does nothing, and there is no repaint.
            Case Else
                Exit Sub
        End Select
        PreviousPoint = e.Location
        ' In size mode the label shows the frame's absolute width and height with two decimals,
        ' since the frame can be negative.
        If Not ShowMouseXY Then lblMouseXY.Text = Format(Math.Abs(DragPoints.SelectionFrame.Width), "0.00") & " / " & Format(Math.Abs(DragPoints.SelectionFrame.Height), "0.00")
        picDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Ends the drawing or the change of the object in hand, which then shows its frame and
    ''' handles, and records the state for undo.
    ''' </summary>
    Private Sub picDraw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDraw.MouseUp
        Dim g As Graphics

        ' A call without mouse data, such as the one from SimulateMouseDownUp, ends here.
        If IsNothing(e) Then Exit Sub
        g = picDraw.CreateGraphics
        Select Case DragPoints.Action
            Case "DrawSelectionFrame"
                If DragPoints.SelectionFrameShape = "Polygon" Then
                    DragPoints.SelectionPolygonVisible = False
                    CurrentBitmap.Clip = Nothing
                    ' A polygon needs more than two points to enclose an area; with fewer, Clip
                    ' stays Nothing and no selection results.
                    If DragPoints.Polygon.Length > 2 Then FrameCurveContentsToPicClip()
                Else
                    CurrentBitmap.Clip = Nothing
                    FrameRectangleContentsToPicClip(g)
                End If
                ' Without a clip, such as from an empty frame, the selection is dropped and
                ' nothing is in hand.
                If IsNothing(CurrentBitmap.Clip) Then
                    DeactivateDragPoints()
                Else
                    ' The clip becomes the object in hand with the type vgClip, and shows its
                    ' frame, resize and rotate handles, with copy, cut and delete enabled.
                    currentObject.ObjectType = vgObjectType.vgClip
                    DragPoints.SelectionRectangleVisible = True
                    DragPoints.DragPointVisible = True
                    DragPoints.RotatePointVisible = True
                    setDragPointRectangle(DragPoints.SelectionFrame)
                    btnCopy.Enabled = True
                    btnCut.Enabled = True
                    btnDeleteSelectedObject.Enabled = True
                End If
            Case "DrawObject"
                Select Case currentObject.ObjectType
                    Case vgLine
                        setLineBounds(g)
                        DragPoints.SelectionFrame = currentObject.rect
                        setDragPointRectangle(New Rectangle(DragPoints.LineEnd.X, DragPoints.LineEnd.Y, DragPointWidth, DragPointWidth))
                        DragPoints.DragPointVisible = True
                    Case vgBezier
                        setBezierBounds(g)
                        DragPoints.BezierPointsVisible = True
                    Case vgFreeHand
                        ' A freehand stroke of fewer than three points is thrown away without an
                        ' undo entry.
                        If DragPoints.Polygon.Length < 3 Then
                            currentObject.ObjectType = vgObjectType.None
                            picDraw.Invalidate()
                            Exit Sub
                        End If
                        setCurveBounds(g)
                        DragPoints.SelectionFrame = currentObject.rect
                    Case Else
                        setRectBounds(g)
                        DragPoints.SelectionFrame = currentObject.rect
                        setDragPointRectangle(DragPoints.SelectionFrame)
                        DragPoints.DragPointVisible = True
                End Select
                DragPoints.SelectionRectangleVisible = True
            Case "OnDragPoint"
                ' A line's end was already placed during the drag; only other objects get their
                ' bounds redone.
                If currentObject.ObjectType <> vgLine Then
                    setRectBounds(g)
                    DragPoints.SelectionFrame = currentObject.rect
                    setDragPointRectangle(DragPoints.SelectionFrame)
                End If
            Case "InsideObjectFrame", "OnBezierPoint", "OnRotatePoint", "Brush", "Fill"
                ' A click with no movement changed nothing, so no undo entry is made. A brush
                ' click is still recorded, because the press has already painted.
                If e.X = xyMouseDown.x And e.Y = xyMouseDown.y And DragPoints.Action <> "Brush" Then Exit Sub
            Case Else
                Exit Sub
        End Select
        ' The action is cleared, and the bitmap state is pushed once for each finished gesture.
        DragPoints.Action = ""
        Call ToStackDrawBitmap()
        btnUndo.Enabled = True
        picDraw.Invalidate()
    End Sub

    Private Sub picDraw_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picDraw.Paint
        Dim i As Integer, pn As New Pen(vgGuideLineColor)

        If isGrid Then
            ' Grid lines run every 20 pixels from 20: a picDraw 100 wide gets vertical lines at
            ' 20, 40, 60, 80 and 100.
            For i = 20 To picDraw.Width Step 20
                e.Graphics.DrawLine(pn, i, 0, i, picDraw.Height)
            Next
            For i = 20 To picDraw.Height Step 20
                e.Graphics.DrawLine(pn, 0, i, picDraw.Width, i)
            Next
        End If
        ' The object in hand and its handles are drawn over picDraw's background image, which
        ' holds the finished drawing.
        DrawObject(e.Graphics)
    End Sub

    Private Sub frmDrawBitmap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so the keys act wherever the focus is; a disabled button is not run.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case System.Windows.Forms.Keys.F3
                FormToClipboard(Me)
            Case System.Windows.Forms.Keys.Delete
                ' Delete runs the same handler as the button.
                If btnDeleteSelectedObject.Enabled Then btnDeleteSelectedObject_Click(btnDeleteSelectedObject, EventArgs.Empty)
        End Select
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' Only a selection has a bitmap in CurrentBitmap.Clip to copy; shapes and glyphs are not
        ' yet pixels.
        If currentObject.ObjectType <> vgObjectType.vgClip Then Exit Sub
        ' Kept under the Bitmap type's name: under Mono only such a format gives the image back.
        Clipboard.SetData(GetType(Bitmap).FullName, CurrentBitmap.Clip)
    End Sub

    ''' <summary>
    ''' Copies the selection to the clipboard and takes it off the picture.
    ''' </summary>
    Private Sub btnCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCut.Click
        If currentObject.ObjectType <> vgObjectType.vgClip Then Exit Sub
        Clipboard.SetData(GetType(Bitmap).FullName, CurrentBitmap.Clip)
        ' Type and clip are cleared before any later press, so MouseDown has nothing to draw back
        ' into the background. picDraw then shows a fresh clone of the background bitmap, and the
        ' state is pushed for undo.
        DeactivateDragPoints()
        currentObject.ObjectType = vgObjectType.None
        currentObject.RotationAngle = 0
        CurrentBitmap.Clip = Nothing
        picDraw.BackgroundImage = CType(CurrentBitmap.BackGroundImage.Clone, Bitmap)
        Call ToStackDrawBitmap()
        picDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Picks a bitmap glyph of the document; "Draw Bitmap Glyph" then draws it.
    ''' </summary>
    Private Sub btnLoadBitmapGlyph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadBitmapGlyph.Click
        Dim frm As frmThumbnail, fr As IO.FileStream
        ' frmThumbnail reads the picked file into BitmapGlyph, the main window's current glyph.
        Dim MainWindowGlyph As structBitmapGlyph = BitmapGlyph

        ' frmThumbnail changes BitmapGlyph while picking, so the glyph saved above is put back
        ' after the dialog.
        frm = frmThumbnail
        frm.BitmapOrVectorGraphic = "Bitmap"
        frm.PathImagesOrGlyphs = UserFilePathes.PathBitmaps
        frm.FormTitle = "Bitmaps (" & UserFilePathes.PathBitmaps & ")"
        frm.ShowDialog()
        BitmapGlyph = MainWindowGlyph
        ' NumberOfImages of -1 or a cancelled dialog leaves the current bitmap glyph as it was.
        If frm.NumberOfImages = -1 Or frm.Cancel = True Then
            frm.Dispose()
            Exit Sub
        End If
        SelectedDrawingObject.SelectedFileName = frm.SelectedFileName
        frm.Dispose()

        tbFilename.Text = SelectedDrawingObject.SelectedFileName
        fr = New IO.FileStream(UserFilePathes.PathBitmaps & "\" & SelectedDrawingObject.SelectedFileName, IO.FileMode.Open, IO.FileAccess.Read)
        ' The loaded image is copied into a new Bitmap, so the stream can be closed without the
        ' image depending on it.
        CurrentBitmap.newBitmap = New Bitmap(Bitmap.FromStream(fr))
        fr.Close()
        ' The ratio keeps the glyph's proportions: a 200 × 100 bitmap gives 2.
        SelectedDrawingObject.bmpQuotientWidthHeight = CurrentBitmap.newBitmap.Width / CurrentBitmap.newBitmap.Height
        CreateBitmapGlyph(SelectedDrawingObject.SelectedFileName)
    End Sub

    ''' <summary>True while lblMouseXY shows the mouse position on picDraw, False for the selection's size.</summary>
    Private ShowMouseXY As Boolean = False

    Private Sub lblMouseXYTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMouseXYTitle.Click
        ' MouseMove writes lblMouseXY according to this mode, the position or the selection's
        ' size.
        ShowMouseXY = Not ShowMouseXY
        If ShowMouseXY Then
            lblMouseXYTitle.Text = "Mouse X / Y:"
        Else
            lblMouseXYTitle.Text = "Width / Height:"
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The form is hidden rather than closed, so the caller can still read Cancel.
        Cancel = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the drawing, cut to its non-white area, into the document's vgBitmaps folder: a new
    ''' glyph as the next free "Bitmap&lt;n&gt;.png" (SelectedFileName is then the full path), an
    ''' edited one over its own file. BitmapGlyph is then read from the saved file.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Dim rect As Rectangle, bmpGlyph As Bitmap, FileName As String, Number As String
        Dim nr As Integer, ImageFormat As System.Drawing.Imaging.ImageFormat, fs As IO.FileStream

        gBackGroundImage = Graphics.FromImage(CurrentBitmap.BackGroundImage)
        ' The object in hand is put into the background first, so the saved file contains it.
        ObjectToBackGround(currentObject.ObjectType)
        currentObject.ObjectType = vgObjectType.None

        ' The non-white area is clipped to the bitmap, so the Clone below stays inside the image.
        rect = getBoundingFrame(CurrentBitmap.BackGroundImage)
        rect.Intersect(New Rectangle(0, 0, CurrentBitmap.BackGroundImage.Width, CurrentBitmap.BackGroundImage.Height))
        ' An empty drawing is not saved, and the caller sees Cancel = True.
        If rect.Width = 0 Or rect.Height = 0 Then
            Cancel = True
            Me.Visible = False
            Exit Sub
        End If
        bmpGlyph = CurrentBitmap.BackGroundImage.Clone(rect, bmpPixelFormat)

        If Not IO.Directory.Exists(UserFilePathes.PathBitmaps) Then IO.Directory.CreateDirectory(UserFilePathes.PathBitmaps)
        Select Case EditMode
            Case "New"
                ' Mid from character 7 skips "Bitmap". Bitmap3.png, Bitmap12.png and BitmapX.png
                ' give nr 12 and so Bitmap13.png; in an empty folder nr stays 0 and the name is
                ' Bitmap1.png.
                For Each f As String In IO.Directory.GetFiles(UserFilePathes.PathBitmaps, "Bitmap*.*")
                    Number = Mid(IO.Path.GetFileNameWithoutExtension(f), 7)
                    If IsNumeric(Number) Then
                        If CInt(Number) > nr Then nr = CInt(Number)
                    End If
                Next
                FileName = "Bitmap" & CStr(nr + 1) & ".png"
                SelectedFileName = UserFilePathes.PathBitmaps & "\" & FileName
            Case Else
                ' When editing, the file keeps its own name, taken from the full path in
                ' SelectedFileName.
                FileName = getFilenameFromFullname(SelectedFileName)
        End Select

        ' The format follows the extension: .bmp and .jpg get their own formats, and every other
        ' extension is written as PNG.
        Select Case LCase(IO.Path.GetExtension(FileName))
            Case ".bmp"
                ImageFormat = System.Drawing.Imaging.ImageFormat.Bmp
            Case ".jpg"
                ImageFormat = System.Drawing.Imaging.ImageFormat.Jpeg
            Case Else
                ImageFormat = System.Drawing.Imaging.ImageFormat.Png
        End Select
        ' FileMode.Create overwrites an existing file, which is how an edited glyph replaces its
        ' own file.
        fs = New IO.FileStream(UserFilePathes.PathBitmaps & "\" & FileName, IO.FileMode.Create)
        bmpGlyph.Save(fs, ImageFormat)
        fs.Close()

        ' The glyph is read back from the saved file, so BitmapGlyph matches what is on disk.
        ReadBitmapFromFile(FileName)
        Cancel = False
        Me.Visible = False
    End Sub

End Class
