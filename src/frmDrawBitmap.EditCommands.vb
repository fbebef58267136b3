' Handles the edit commands of the bitmap drawing form: deleting a selection, pasting, rotating
' and mirroring, undo and redo, choosing tools and colours, and picking and previewing glyphs.
' Most tool buttons first call SimulateMouseDownUp, so a pending selection is committed through
' the canvas mouse handlers before SetAction or ResetAction changes the tool. Bitmap changes go
' into CurrentBitmap.BackGroundImage, through the shared Graphics gBackGroundImage drawn on it,
' and picDraw is given a clone of that image to show. Undo and redo move BitmapStackPointer over
' BitmapStack; ToStackDrawBitmap writes its entries and FromStackDrawBitmap reads them back.
' Option Compare Text makes the string comparisons here case-insensitive, including Select Case on
' shape names and InStr.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmDrawBitmap
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Erases the area under the current selection frame from the background bitmap, then resets
    ''' the current object to no type and no action. Nothing happens unless a selection frame is
    ''' visible, and only the "Rectangle" and "Polygon" frame shapes are handled. Any other shape,
    ''' such as "PolygonInProgress", leaves the bitmap unchanged.
    ''' </summary>
    Private Sub DeleteSelectedObjects()
        If DragPoints.SelectionRectangleVisible Then
            Select Case DragPoints.SelectionFrameShape
                Case "Rectangle"
                    Dim pRect(3) As PointF, Distance As Integer

                    If DragPoints.SelectionRectangleVisible Then
                        Distance = Math.Sqrt(Math.Pow(DragPoints.SelectionFrame.Width, 2) + Math.Pow(DragPoints.SelectionFrame.Height, 2)) / 2
                        ' Gets the four corners of the frame turned by the object's rotation
                        ' angle. They are stored in the order 0, 2, 1, 3 because FillPolygon joins
                        ' the points in array order, so this order decides the outline that gets
                        ' painted white.
                        pRect = getRotatedRectanglePoints(DragPoints.SelectionFrame, currentObject.RotationAngle)

                        ReDim DragPoints.PointArray(3)
                        DragPoints.PointArray(0) = pRect(0)
                        DragPoints.PointArray(1) = pRect(2)
                        DragPoints.PointArray(2) = pRect(1)
                        DragPoints.PointArray(3) = pRect(3)

                        ' The old Graphics is disposed before a new one is made on the current
                        ' background image, so gBackGroundImage always draws into the bitmap that
                        ' is in use now.
                        If gBackGroundImage IsNot Nothing Then gBackGroundImage.Dispose()
                        gBackGroundImage = Graphics.FromImage(CurrentBitmap.BackGroundImage)
                        gBackGroundImage.FillPolygon(Brushes.White, DragPoints.PointArray)

                        ' vgDeletePointArray marks the object as a delete before the drag points
                        ' are switched off. The type is then set to None, so ObjectToBackGround is
                        ' called with None.
                        currentObject.ObjectType = vgDeletePointArray

                        DeactivateDragPoints()
                        picDraw.Invalidate()

                    End If

                    currentObject.RotationAngle = 0
                    currentObject.Action = -1
                    currentObject.ObjectType = vgObjectType.None
                    ObjectToBackGround(currentObject.ObjectType)
                    ' Drops any pasted clip, so a later draw does not place it again, and shows
                    ' the edited bitmap in picDraw.
                    CurrentBitmap.Clip = Nothing
                    picDraw.BackgroundImage = CurrentBitmap.BackGroundImage

                Case "Polygon"
                    Dim i As Integer, DeleteRect As RectangleF

                    ' The polygon's points are copied into OldPointArray so the rotation below
                    ' reads from a separate array and leaves DragPoints.Polygon unchanged.
                    Dim NewPointArray(DragPoints.Polygon.Length - 1) As PointF, OldPointArray(DragPoints.Polygon.Length - 1) As PointF
                    For i = 0 To DragPoints.Polygon.Length - 1
                        OldPointArray(i) = DragPoints.Polygon(i)
                    Next

                    DeleteRect = getBoundingRectanglePolygon(OldPointArray)

                    Dim rotatingPointX As Single, rotatingPointY As Single

                    ' The pivot is the centre of the polygon's bounding box. For example, a box at
                    ' X 10 with width 40 gives rotatingPointX = 30.
                    rotatingPointX = DeleteRect.X + (DeleteRect.Width / 2)
                    rotatingPointY = DeleteRect.Y + (DeleteRect.Height / 2)

                    Dim sinAngle As Double, cosAngle As Double
                    sinAngle = Math.Sin(currentObject.RotationAngle)
                    cosAngle = Math.Cos(currentObject.RotationAngle)

                    Dim transPoint As PointF

                    ' Applies the standard 2D rotation about the pivot to each point: shift the
                    ' point so the pivot is the origin, rotate it by the sine and cosine of
                    ' RotationAngle, then shift it back. At an angle of 0, cos is 1 and sin is 0,
                    ' so every point stays where it is.
                    For i = 0 To OldPointArray.Length - 1
                        transPoint.X = cosAngle * (OldPointArray(i).X - rotatingPointX) - sinAngle * (OldPointArray(i).Y - rotatingPointY) + rotatingPointX

                        transPoint.Y = sinAngle * (OldPointArray(i).X - rotatingPointX) + cosAngle * (OldPointArray(i).Y - rotatingPointY) + rotatingPointY

                        NewPointArray(i).X = transPoint.X
                        NewPointArray(i).Y = transPoint.Y
                    Next i

                    DragPoints.PointArray = NewPointArray

                    If gBackGroundImage IsNot Nothing Then gBackGroundImage.Dispose()
                    gBackGroundImage = Graphics.FromImage(CurrentBitmap.BackGroundImage)
                    gBackGroundImage.FillPolygon(Brushes.Transparent, NewPointArray)

                    currentObject.ObjectType = vgDeletePointArray

                    DeactivateDragPoints()
                    picDraw.Invalidate()

                    currentObject.RotationAngle = 0
                    currentObject.Action = -1
                    currentObject.ObjectType = vgObjectType.None
                    CurrentBitmap.Clip = Nothing
                    picDraw.BackgroundImage = CurrentBitmap.BackGroundImage
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Pastes a bitmap from the clipboard as a movable clip in the top-left corner, shown with a
    ''' selection frame and drag points. If the clipboard holds no Bitmap, nothing happens.
    ''' DrawOnBackgroundImage(vgPaste) first commits whatever object was pending.
    ''' </summary>
    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        Dim ClipboardWidth As Integer
        If Not Clipboard.ContainsData(GetType(Bitmap).FullName) Then Exit Sub
        DrawOnBackgroundImage(vgObjectType.vgPaste)
        CurrentBitmap.Clip = Clipboard.GetData(GetType(Bitmap).FullName)

        ClipboardWidth = CurrentBitmap.Clip.Width
        ' The width is capped at 75 times the canvas width, and the height is scaled to keep the
        ' aspect ratio. For example, a 1000×500 clip on a canvas 10 pixels wide is capped to width
        ' 750 and gets height 500/1000*750 = 375. A 300×100 clip under the cap stays 300×100.
        If ClipboardWidth > (picDraw.Width * 75) Then ClipboardWidth = picDraw.Width * 75
        currentObject.rect.X = 1
        currentObject.rect.Y = 1
        currentObject.rect.Width = ClipboardWidth
        currentObject.rect.Height = CurrentBitmap.Clip.Height / CurrentBitmap.Clip.Width * ClipboardWidth

        ' bmpClipWidth and bmpClipHeight hold the same scaled size as the rectangle, so the clip
        ' can be drawn at that size after currentObject.rect has been moved or resized.
        bmpClipWidth = ClipboardWidth
        bmpClipHeight = CurrentBitmap.Clip.Height / CurrentBitmap.Clip.Width * ClipboardWidth

        currentObject.ObjectType = vgObjectType.vgClip
        DragPoints.SelectionRectangleVisible = True
        DragPoints.SelectionFrame = currentObject.rect
        DragPoints.DragPointVisible = True
        setDragPointRectangle(DragPoints.SelectionFrame)
        picDraw.Invalidate()
    End Sub

    Private Sub btnRotate90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate90.Click
        Call DrawOnBackgroundImage(vgObjectType.vgRotate90)
    End Sub

    Private Sub btnMirrorHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMirrorHorizontal.Click
        Call DrawOnBackgroundImage(vgObjectType.vgMirrorHorizontal)
    End Sub

    Private Sub btnMirrorVertikal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMirrorVertikal.Click
        Call DrawOnBackgroundImage(vgObjectType.vgMirrorVertikal)
    End Sub

    ''' <summary>
    ''' Burns the current vector object into the given Graphics. Every selection and drag-point flag
    ''' is cleared first, so DrawObject draws only the object and no handles. Afterwards the object
    ''' type is set to None, so the same object is not drawn a second time.
    ''' </summary>
    Private Sub DrawVectorGraphicsOnBitmap(ByRef g As Graphics)
        DragPoints.SelectionRectangleVisible = False
        DragPoints.RotatePointVisible = False
        DragPoints.RotateDragPointVisible = False
        DragPoints.DragPointVisible = False

        Call DrawObject(g)
        currentObject.ObjectType = vgObjectType.None
    End Sub
    ''' <summary>
    ''' Commits the pending object to the background, then applies one bitmap-wide action on a fresh
    ''' clone. Action is compared with vgObjectType members. vgPaste, and any value not listed, only
    ''' commits and refreshes the display.
    ''' </summary>
    Private Sub DrawOnBackgroundImage(ByVal Action As Integer)
        Call DrawVectorGraphicsOnBitmap(gBackGroundImage)
        ' libgdiplus (Mono) crashes turning a 24bpp bitmap by 90 degrees once a Graphics was made
        ' on it, so the turn is done on a fresh clone and the Graphics is made afterwards.
        CurrentBitmap.BackGroundImage = CType(CurrentBitmap.BackGroundImage.Clone, Bitmap)
        currentObject.Action = Action

        Select Case Action
            Case vgObjectType.vgRotate90
                CurrentBitmap.BackGroundImage.RotateFlip(RotateFlipType.Rotate90FlipNone)
            Case vgObjectType.vgMirrorHorizontal
                CurrentBitmap.BackGroundImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            Case vgObjectType.vgMirrorVertikal
                ' Rotate180FlipX gives the same result as RotateNoneFlipY, so this is a vertical
                ' mirror.
                CurrentBitmap.BackGroundImage.RotateFlip(RotateFlipType.Rotate180FlipX)
            Case vgObjectType.vgDeleteBitmap
                gBackGroundImage = Graphics.FromImage(CurrentBitmap.BackGroundImage)
                ' For vgDeleteBitmap, the object's rectangle is painted white on the new clone.
                gBackGroundImage.FillRectangle(Brushes.White, currentObject.rect)
            Case vgObjectType.vgPaste
        End Select
        ' gBackGroundImage is made again after the RotateFlip calls, so later drawing goes into
        ' the bitmap as it now is. picDraw receives its own clone, which keeps the displayed image
        ' separate from the one being drawn on.
        gBackGroundImage = Graphics.FromImage(CurrentBitmap.BackGroundImage)
        picDraw.BackgroundImage = CType(CurrentBitmap.BackGroundImage.Clone, Bitmap)
    End Sub

    Private Sub btnSelectionFrameRectangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectionFrameRectangle.Click
        SimulateMouseDownUp()
        ResetAction()
        ' The frame shape is set after ResetAction. "PolygonInProgress" marks a free-hand frame
        ' whose points are still being collected.
        DragPoints.SelectionFrameShape = "Rectangle"
    End Sub

    Private Sub btnSelectionFrameFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectionFrameFree.Click
        SimulateMouseDownUp()
        ResetAction()
        DragPoints.SelectionFrameShape = "PolygonInProgress"
    End Sub

    ''' <summary>
    ''' Steps one entry back on the undo stack. Example: pointer 2 goes to 1 and entry 1 is
    ''' restored. Pointer 1 goes to 0, entry 0 is restored and Undo is disabled. Pointer 0 goes to
    ''' −1, which is clamped back to 0, and the canvas is cleared to white instead of being
    ''' restored.
    ''' </summary>
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        Dim gBgr As Graphics
        BitmapStackPointer = BitmapStackPointer - 1
        btnRedo.Enabled = True

        Select Case BitmapStackPointer
            Case 0
                btnUndo.Enabled = False
            Case Is < 0
                BitmapStackPointer = 0
                ' If entry 0 has no image there is nothing to clear. The pointer has still been
                ' clamped to 0.
                If IsNothing(BitmapStack(0).CurrentBitmap.BackGroundImage) Then Exit Sub

                newObject.Action = -1
                currentObject.Action = -1
                currentObject.ObjectType = vgObjectType.None
                DragPoints.DragPointVisible = False
                DragPoints.RotatePointVisible = False
                DragPoints.RotateDragPointVisible = False
                DragPoints.SelectionRectangleVisible = False
                ' Both the stored entry-0 image and the live background are cleared. Without this,
                ' a later redo or undo to entry 0 would bring the old drawing back.
                gBgr = Graphics.FromImage(BitmapStack(0).CurrentBitmap.BackGroundImage)
                gBgr.Clear(Color.White)
                gBgr.Dispose()
                gBackGroundImage.Clear(Color.White)
                Me.picDraw.BackgroundImage = CType(BitmapStack(0).CurrentBitmap.BackGroundImage.Clone, Bitmap)
                Me.picDraw.Invalidate()
                Exit Sub
        End Select

        FromStackDrawBitmap()

        btnCopy.Enabled = True
        btnCut.Enabled = True
    End Sub


    ''' <summary>
    ''' Steps forward one entry, but only while the pointer is below BitmapStack's last index. At
    ''' the last entry it only disables Redo. ToStackDrawBitmap cuts the array down to the new
    ''' pointer, so once something new has been pushed after an undo, there is nothing left to redo.
    ''' </summary>
    Private Sub btnRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRedo.Click
        btnUndo.Enabled = True

        If BitmapStack.Length - 1 = BitmapStackPointer Then
            btnRedo.Enabled = False
        Else
            BitmapStackPointer = BitmapStackPointer + 1
            FromStackDrawBitmap()
            btnCopy.Enabled = True
            btnCut.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the live drawing state from the stack entry at BitmapStackPointer: the bitmap
    ''' record, the current and new objects, and the drag points.
    ''' </summary>
    Private Sub FromStackDrawBitmap()
        With BitmapStack(BitmapStackPointer)
            Dim i As Integer

            CurrentBitmap = .CurrentBitmap
            currentObject = .CurrentObject
            newObject = .newObject
            DragPoints = .DragPoints
            If Not .DragPoints.Polygon Is Nothing Then
                ' ReDim gives DragPoints.Polygon a newly allocated array, and the stored points
                ' are copied into it one by one.
                ReDim DragPoints.Polygon(.DragPoints.Polygon.Length - 1)
                For i = 0 To .DragPoints.Polygon.Length - 1
                    DragPoints.Polygon(i) = .DragPoints.Polygon(i)
                Next
            End If

            If Not .CurrentBitmap.BackGroundImage Is Nothing Then
                ' The live image is a clone of the stored one, and picDraw gets a second clone.
                ' Drawing after an undo therefore changes neither the stack entry nor the picture
                ' on screen until the next refresh. The old Graphics is disposed before a new one
                ' is bound to the clone.
                CurrentBitmap.BackGroundImage = CType(BitmapStack(BitmapStackPointer).CurrentBitmap.BackGroundImage.Clone, Bitmap)
                If gBackGroundImage IsNot Nothing Then gBackGroundImage.Dispose()
                gBackGroundImage = Graphics.FromImage(CurrentBitmap.BackGroundImage)
                picDraw.BackgroundImage = CType(CurrentBitmap.BackGroundImage.Clone, Bitmap)
            End If
        End With

        picDraw.Invalidate()
        btnRedo.Enabled = True
    End Sub

    ''' <summary>
    ''' Pushes the current state as a new undo entry. The pointer moves up by one, and ReDim
    ''' Preserve sets the array's upper bound to that pointer, so any entries above it from earlier
    ''' undos are dropped.
    ''' </summary>
    Public Sub ToStackDrawBitmap()
        Dim i As Integer

        BitmapStackPointer = BitmapStackPointer + 1
        ReDim Preserve BitmapStack(BitmapStackPointer)

        With BitmapStack(BitmapStackPointer)
            .CurrentBitmap = CurrentBitmap
            .DragPoints = DragPoints
            .CurrentObject = currentObject
            .newObject = newObject

            If Not DragPoints.Polygon Is Nothing Then
                ' The polygon points are written into an array allocated by ReDim for the stored
                ' entry.
                ReDim .DragPoints.Polygon(DragPoints.Polygon.Length - 1)
                For i = 0 To DragPoints.Polygon.Length - 1
                    .DragPoints.Polygon(i) = DragPoints.Polygon(i)
                Next
            End If

            ' The stored image starts as Nothing and is set to a clone only when picDraw shows a
            ' background image. FromStackDrawBitmap skips the image when it finds Nothing.
            .CurrentBitmap.BackGroundImage = Nothing
            If Not IsNothing(picDraw.BackgroundImage) Then
                .CurrentBitmap.BackGroundImage = CurrentBitmap.BackGroundImage.Clone
            End If
        End With
    End Sub

    Private Sub btnResetSelectedObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetSelectedObject.Click
        ResetAction()
    End Sub

    Private Sub btnRectangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRectangle.Click
        SimulateMouseDownUp()
        SetAction(vgObjectType.vgRectangel)
    End Sub

    Private Sub btnCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCircle.Click
        SimulateMouseDownUp()
        SetAction(vgObjectType.vgCircle)
    End Sub

    Private Sub btnLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLine.Click
        SimulateMouseDownUp()
        SetAction(vgObjectType.vgLine)
    End Sub
    Private Sub btnBezier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBezier.Click
        SimulateMouseDownUp()
        SetAction(vgObjectType.vgBezier)
    End Sub
    Private Sub btnDrawFreeHand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrawFreeHand.Click
        SimulateMouseDownUp()
        SetAction(vgObjectType.vgFreehand)
    End Sub

    Private Sub btnFloodFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFloodFill.Click
        SimulateMouseDownUp()
        ' vgFloodFill, vgFillVertical and vgFillHorizontal are passed to SetAction directly,
        ' without the vgObjectType qualifier.
        SetAction(vgFloodFill)
    End Sub


    Private Sub btnFillVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillVertical.Click
        SimulateMouseDownUp()
        SetAction(vgFillVertical)
    End Sub

    Private Sub btnFillHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillHorizontal.Click
        SimulateMouseDownUp()
        SetAction(vgFillHorizontal)
    End Sub

    Private Sub tbBorderWidth_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbBorderWidth.MouseDown
        ' Records the trackbar value at the moment the mouse is pressed, before Scroll events
        ' change it.
        tbBorderWidthValue = tbBorderWidth.Value
    End Sub

    Private Sub tbBorderWidth_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBorderWidth.Scroll
        Me.lblLineWidth.Text = Me.tbBorderWidth.Value.ToString
        ' The new width goes to both newObject and currentObject, so the next object and the one
        ' being edited both use it. Both previews are repainted.
        newObject.BorderWidth = Me.tbBorderWidth.Value
        currentObject.BorderWidth = Me.tbBorderWidth.Value
        Me.picPreviewSquareCircle.Invalidate()
        Me.picDraw.Invalidate()
    End Sub

    Private Sub tbFreehand_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFreehand.Scroll
        ' The smoothing trackbar value is stored in FreehandPixelDifference and shown in
        ' lblSmooth.
        FreehandPixelDifference = tbFreehand.Value
        lblSmooth.Text = FreehandPixelDifference.ToString
    End Sub


    Private Sub btnBrush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrush.Click
        Dim backgroundColorColor As Color
        SimulateMouseDownUp()
        SetAction(vgObjectType.vgBrush)
        backgroundColorColor = CType(rsObjectColor, SimpleShape).BackColor
        ' The brush colour is taken from the object-colour swatch with its alpha forced to 255, so
        ' brush strokes are always fully opaque.
        newObject.ObjectColor = Color.FromArgb(255, backgroundColorColor.R, backgroundColorColor.G, backgroundColorColor.B)
    End Sub

    Private Sub btnFreehandSquare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreehandSquare.Click
        BrushOutline = "Square"
        picPreviewSquareCircle.Invalidate()
    End Sub

    Private Sub btnFreehandCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreehandCircle.Click
        BrushOutline = "Circle"
        picPreviewSquareCircle.Invalidate()
    End Sub

    Private Sub btnObjectColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjectColor.Click
        frmColor.CurrentColor = CType(rsObjectColor, SimpleShape).BackColor
        frmColor.ForeBackGroundColor = "ForeGround"
        frmColor.ShowDialog()
        ' If the dialog is cancelled, the method leaves before any colour is changed.
        If frmColor.Cancel Then Exit Sub

        Me.btnObjectAnyColor.BackColor = frmColor.CurrentColor
        CType(rsObjectColor, SimpleShape).BackColor = frmColor.CurrentColor

        newObject.ObjectColor = frmColor.CurrentColor
        frmColor.Dispose()
        picPreviewSquareCircle.Invalidate()
    End Sub
    Private Sub btnObjectColorBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjectColorBlack.Click
        ' Sets the swatch, newObject and currentObject to the button's colour, so the next object
        ' and the selected one both change. The other object-colour buttons work the same way.
        CType(rsObjectColor, SimpleShape).BackColor = btnObjectColorBlack.BackColor
        newObject.ObjectColor = btnObjectColorBlack.BackColor
        picPreviewSquareCircle.Invalidate()
        currentObject.ObjectColor = newObject.ObjectColor
        picDraw.Invalidate()
    End Sub

    Private Sub btnObjectColorRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjectColorRed.Click
        CType(rsObjectColor, SimpleShape).BackColor = btnObjectColorRed.BackColor
        newObject.ObjectColor = btnObjectColorRed.BackColor
        picPreviewSquareCircle.Invalidate()
        currentObject.ObjectColor = newObject.ObjectColor
        picDraw.Invalidate()
    End Sub


    ''' <summary>
    ''' Commits a pending selection or object by calling the canvas mouse-down and mouse-up handlers
    ''' directly. This runs only while a selection frame or drag points are visible. Both handlers
    ''' must accept Nothing for sender and event args.
    ''' </summary>
    Private Sub SimulateMouseDownUp()
        If DragPoints.SelectionRectangleVisible Or DragPoints.DragPointVisible Then
            Call picDraw_MouseDown(Nothing, Nothing)
            Call picDraw_MouseUp(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnObjectColorWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjectColorWhite.Click
        CType(rsObjectColor, SimpleShape).BackColor = btnObjectColorWhite.BackColor
        newObject.ObjectColor = btnObjectColorWhite.BackColor
        picPreviewSquareCircle.Invalidate()
        currentObject.ObjectColor = newObject.ObjectColor
        picDraw.Invalidate()
    End Sub

    Private Sub btnObjectAnyColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjectAnyColor.Click
        CType(rsObjectColor, SimpleShape).BackColor = btnObjectAnyColor.BackColor
        newObject.ObjectColor = btnObjectAnyColor.BackColor
        picPreviewSquareCircle.Invalidate()
        currentObject.ObjectColor = newObject.ObjectColor
        picDraw.Invalidate()
    End Sub


    ''' <summary>
    ''' Draws a square or circle, in the object colour with a light blue outline, centred in the
    ''' preview box. Its side equals the full border-width trackbar value, even though the variable
    ''' is named BorderWidthHalf. Example: a box 40 wide and a value of 10 give pR = 20 − 5 = 15, so
    ''' the shape is at (15, 15) with size 10×10. Any BrushOutline other than "Square" or "Circle"
    ''' draws nothing.
    ''' </summary>
    Private Sub picPreviewSquareCircle_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picPreviewSquareCircle.Paint
        Dim pR, BorderWidthHalf As Integer, g As Graphics, newBrush As Brush, rect As Rectangle, newPen As Pen

        BorderWidthHalf = tbBorderWidth.Value
        g = e.Graphics
        pR = picPreviewSquareCircle.Width / 2 - BorderWidthHalf / 2

        rect.X = pR
        rect.Y = pR
        rect.Width = BorderWidthHalf
        rect.Height = BorderWidthHalf

        newBrush = New SolidBrush(newObject.ObjectColor)
        newPen = New Pen(newBrush)
        newPen.Dispose()
        newPen = New Pen(Color.LightBlue)
        Select Case BrushOutline
            Case "Square"
                g.FillRectangle(newBrush, rect)
                g.DrawRectangle(newPen, rect)
            Case "Circle"
                g.FillEllipse(newBrush, rect)
                g.DrawEllipse(newPen, rect)
        End Select
        newPen.Dispose()
        newBrush.Dispose()
    End Sub
    Private Sub btnGlyph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlyph.Click
        Dim Glyph As String
        Dim FoundOK As Boolean

        Glyph = Trim(tbInputGlyph.Text)
        If Glyph = "" Then Exit Sub

        ' The font lookup runs only when the typed sign differs from the one already in slot 0. If
        ' the lookup fails, an error is shown and no tool change happens.
        If Signs.GGSignOrValue(0) <> Glyph Then
            Signs.GGSignOrValue(0) = Glyph
            FoundOK = getFontAndFontPosition(0)
            If Not FoundOK Then
                GeneralMessage("E05.03.01", "Sign <" & Glyph & "> not found")
                Exit Sub
            End If
        End If

        Call SimulateMouseDownUp()
        SetAction(vgObjectType.vgGlyph)
        Call CreatevgPlusGlyph(Glyph)
    End Sub

    Private Sub btnBitmapGlyph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBitmapGlyph.Click
        Dim Glyph As String
        Glyph = Trim(tbFilename.Text)

        Call SimulateMouseDownUp()
        SetAction(vgObjectType.vgBitmapGlyph)
        Call CreateBitmapGlyph(Glyph)
    End Sub

    ''' <summary>
    ''' Commits the selected object to the background with the given type, pushes an undo entry, and
    ''' then switches off the handles and resets the current object. It does nothing when no
    ''' selection or drag points are visible. The coordinate label is reset to "0.00 / 0.00".
    ''' </summary>
    Private Sub SaveForegroundDrawingxxx(ByVal ObjectType As Integer)
        If DragPoints.SelectionRectangleVisible Or DragPoints.DragPointVisible Then
            lblMouseXY.Text = "0.00 / 0.00"
            SelectedDrawingObject.ObjectType = ObjectType
            ObjectToBackGround(currentObject.ObjectType)
            Call ToStackDrawBitmap()
            DeactivateDragPoints()
            picDraw.Invalidate()

            currentObject.State = "InActive"
            currentObject.Action = -1
            currentObject.ObjectType = vgObjectType.None
        End If
    End Sub

#Region "DrawGlyph"
    Private Sub btnSelectGlyph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectGlyph.Click
        frmHieroGlyphs.CallingForm = "frmDrawGlyph"
        frmHieroGlyphs.ShowDialog()
    End Sub

    Private Sub tbInputGlyph_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbInputGlyph.KeyPress
        Dim Glyph As String = ""
        Dim FoundOK As Boolean, p As Integer

        ' Acts only on Enter with non-blank text. Entries containing "/" or "+" are rejected
        ' because only a single sign is accepted here. InStr returns 0 when the character is
        ' absent.
        If e.KeyChar <> vbCr Then Exit Sub
        If Trim(tbInputGlyph.Text) = "" Then Exit Sub

        p = InStr(tbInputGlyph.Text, "/")
        If p <> 0 Then
            GeneralMessage("E05.01.01", "Input one Hieroglyph")
            Exit Sub
        End If
        p = InStr(tbInputGlyph.Text, "+")
        If p <> 0 Then
            GeneralMessage("E05.01.02", "Input one Hieroglyph")
            Exit Sub
        End If

        Glyph = Trim(tbInputGlyph.Text)

        ' Signs is set to one sign with no delimiters, so getFontAndFontPosition(0) looks up only
        ' this entry.
        Signs.NumberOfSigns = 1
        Signs.Delimiters = ""
        Signs.GGSignOrValue(0) = Glyph
        FoundOK = getFontAndFontPosition(0)
        If Not FoundOK Then
            GeneralMessage("E05.01.03", "Sign <" & Glyph & "> not found")
            Exit Sub
        End If

        Call CreatevgPlusGlyph(Glyph)
    End Sub

    ''' <summary>
    ''' Looks up the sign in slot 0 of Signs and stores the resulting font name and position in
    ''' SelectedDrawingObject as a vgGlyph. It then enables btnGlyph, puts the sign in the input box
    ''' and repaints the glyph preview and the canvas.
    ''' </summary>
    Public Sub CreatevgPlusGlyph(ByVal GGSigle As String)
        Dim FoundOK As Boolean

        Signs.NumberOfSigns = 1
        Signs.GGSignOrValue(0) = GGSigle
        FoundOK = getFontAndFontPosition(0)

        SelectedDrawingObject.ObjectType = vgObjectType.vgGlyph
        SelectedDrawingObject.vgPlusFontName = Signs.FontNames(0)
        SelectedDrawingObject.vgPlusFontPos = Signs.FontPosition(0)

        btnGlyph.Enabled = True
        tbInputGlyph.Text = GGSigle
        picGlyph.Invalidate()

        picDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Stores the bitmap file name in slot 0 and marks the selection as a bitmap glyph. No file is
    ''' read here; picGlyph_Paint loads it from SelectedDrawingObject.SelectedFileName.
    ''' </summary>
    Public Sub CreateBitmapGlyph(ByVal BitmapGlyph As String)
        Signs.NumberOfSigns = 1
        Signs.GGSignOrValue(0) = BitmapGlyph

        SelectedDrawingObject.ObjectType = vgObjectType.vgBitmapGlyph

        picGlyph.Invalidate()
    End Sub

    Private Sub btnMirrorGlyph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMirrorGlyph.Click
        ' MirrorGlyph "Right" makes picGlyph_Paint draw the glyph flipped horizontally. "Left"
        ' draws it as is.
        MirrorGlyph = "Right"
        Me.lblMirror.Text = "Right"
        picGlyph.Invalidate()
        picDraw.Invalidate()
    End Sub

    Private Sub btnUnMirrowedGlyph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnMirrowedGlyph.Click
        MirrorGlyph = "Left"
        Me.lblMirror.Text = "Left"
        picGlyph.Invalidate()
        picDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Previews the selected glyph in picGlyph. A bitmap glyph is read from the bitmaps folder,
    ''' with white made transparent. A font glyph is drawn at size 100 and centred horizontally,
    ''' mirrored when MirrorGlyph is "Right". Nothing is drawn when no file name or font name is
    ''' set.
    ''' </summary>
    Private Sub picGlyph_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGlyph.Paint
        Dim g As Graphics, glyphBrush As Brush, Color As System.Drawing.Color
        Dim newFont As System.Drawing.Font, xF, yF As Double
        Dim sf As SizeF, gh, gw, x, y As Double, bmpGlyph As Bitmap, fr As IO.FileStream
        Dim textWidth, xPos, yPos As Integer
        Dim FontFamily As FontFamily, EmSize As Integer

        g = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias

        Select Case SelectedDrawingObject.ObjectType
            Case vgObjectType.vgBitmapGlyph
                If SelectedDrawingObject.SelectedFileName = "" Then Exit Sub

                bmpGlyph = Nothing
                ' The file is opened for reading on each paint. The Finally block disposes the
                ' bitmap and closes the stream even if decoding or drawing throws.
                fr = New IO.FileStream(UserFilePathes.PathBitmaps & "\" & SelectedDrawingObject.SelectedFileName, IO.FileMode.Open, IO.FileAccess.Read)
                Try
                    bmpGlyph = Bitmap.FromStream(fr)

                    bmpGlyph.MakeTransparent(Color.White)

                    ' The longer side fills the box and the other side is scaled to keep the
                    ' aspect ratio, centred in the box. Example: a 200×100 bitmap in a 100×100 box
                    ' gives yF = 0.5, gw = 100, gh = 50 and y = 25.
                    If bmpGlyph.Width > bmpGlyph.Height Then
                        yF = bmpGlyph.Height / bmpGlyph.Width
                        gw = Me.picGlyph.Width
                        gh = Me.picGlyph.Height * yF
                        y = (Me.picGlyph.Height / 2) - (gh / 2)
                        g.DrawImage(bmpGlyph, New Rectangle(0, y, gw, gh))
                    Else
                        xF = bmpGlyph.Width / bmpGlyph.Height
                        gw = Me.picGlyph.Width * xF
                        gh = Me.picGlyph.Height
                        x = (Me.picGlyph.Width / 2) - (gw / 2)
                        g.DrawImage(bmpGlyph, New Rectangle(x, 0, gw, gh))
                    End If
                Finally
                    If bmpGlyph IsNot Nothing Then bmpGlyph.Dispose()
                    fr.Close()
                End Try
            Case vgObjectType.vgGlyph
                If SelectedDrawingObject.vgPlusFontName = "" Then
                    Exit Sub
                End If

                Color = newObject.GlyphColor
                ' newObject.GlyphColor is set to the same colour with its alpha forced to 255. The
                ' preview brush is made from the colour as it was read.
                newObject.GlyphColor = System.Drawing.Color.FromArgb(255, Color.R, Color.G, Color.B)

                Call SetSmooth(g)
                glyphBrush = New SolidBrush(Color)

                yPos = 0
                FontFamily = New System.Drawing.FontFamily(SelectedDrawingObject.vgPlusFontName)
                EmSize = 100
                newFont = New Font(FontFamily, EmSize)

                ' The sign is the character at code point vgPlusFontPos in that font. Its measured
                ' width centres it: a box 100 wide and a text width of 60 give xPos = 20.
                sf = g.MeasureString(ChrW(SelectedDrawingObject.vgPlusFontPos), newFont)
                textWidth = sf.Width
                gw = Me.picGlyph.Width
                xPos = gw / 2 - textWidth / 2

                Select Case MirrorGlyph
                    Case "Left"
                        g.DrawString(ChrW(SelectedDrawingObject.vgPlusFontPos), newFont, glyphBrush, xPos, yPos)
                    Case "Right"
                        xPos = gw / 2
                        ' The origin moves to the box's centre and X is scaled by −1, so drawing
                        ' at −textWidth/2 puts the flipped glyph centred on that axis.
                        ' ResetTransform clears the flip before any later drawing on this
                        ' Graphics.
                        g.TranslateTransform(CInt(gw / 2), yPos)
                        g.ScaleTransform(-1, 1)
                        g.DrawString(ChrW(SelectedDrawingObject.vgPlusFontPos), newFont, glyphBrush, CInt(-textWidth / 2), yPos)
                        g.ResetTransform()
                End Select
                glyphBrush.Dispose()
                newFont.Dispose()
                FontFamily.Dispose()

        End Select
    End Sub

    ''' <summary>
    ''' Sets the selected font glyph from a font name and character position and enables btnGlyph.
    ''' The object type is left unchanged, so the preview shows this glyph only when the type is
    ''' already vgGlyph.
    ''' </summary>
    Public Sub getGlyph(ByVal vgPlusFontName As String, ByVal FontPos As Integer)
        SelectedDrawingObject.vgPlusFontName = vgPlusFontName
        SelectedDrawingObject.vgPlusFontPos = FontPos

        btnGlyph.Enabled = True

        picGlyph.Invalidate()
    End Sub


    Private Sub btnGlyphColorBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlyphColorBlack.Click
        CType(rsGlyphColor, SimpleShape).BackColor = btnGlyphColorBlack.BackColor
        ' Each glyph-colour button sets the glyph swatch, newObject and currentObject, then
        ' repaints the preview and the canvas.
        newObject.GlyphColor = btnGlyphColorBlack.BackColor
        picGlyph.Invalidate()
        currentObject.GlyphColor = newObject.GlyphColor
        picDraw.Invalidate()
    End Sub

    Private Sub btnGlyphColorRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlyphColorRed.Click
        CType(rsGlyphColor, SimpleShape).BackColor = btnGlyphColorRed.BackColor
        newObject.GlyphColor = btnGlyphColorRed.BackColor
        picGlyph.Invalidate()
        currentObject.GlyphColor = newObject.GlyphColor
        picDraw.Invalidate()
    End Sub

    Private Sub btnGlyphAnyColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlyphAnyColor.Click
        newObject.GlyphColor = btnGlyphAnyColor.BackColor
        CType(rsGlyphColor, SimpleShape).BackColor = btnGlyphAnyColor.BackColor
        picGlyph.Invalidate()
        currentObject.GlyphColor = newObject.GlyphColor
        picDraw.Invalidate()
    End Sub
#End Region

End Class
