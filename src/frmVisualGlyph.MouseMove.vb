' Handles every mouse move over the active drawing picture box, pbDraw(pbDrawIndex). It turns the
' pixel position into unzoomed glyph coordinates, keeps it inside a margin from the edges and,
' while an action is running, may snap it to the page grid. It then branches on MouseAction. Each
' branch updates either the stored objects in ScreenObjects or the editing handles in DragObjects,
' then asks for a repaint. Most drag branches work in steps: they apply the distance moved since
' MouseXY.xPreviousPos/yPreviousPos, then store the current position as the new previous one.
' Object geometry is kept in Text1 as comma-separated numbers, with semicolons between segments,
' and several branches split, edit and rejoin that text before recomputing BlackBox and
' BoundingRectangle.
Option Compare Text

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region " module /events"

#Region " MouseMove Events "

    ''' <summary>
    ''' Runs once per mouse move. Everything after the position clamp depends on shared form state:
    ''' MouseAction, SelectedObjects, MouseXY, Page, ScreenObjects and DragObjects. The branch taken
    ''' is chosen from MouseAction and, for grip drags, from
    ''' DragObjects(pbDrawIndex).MouseOnDragObject.
    ''' </summary>
    Private Sub pbDraw_MouseMove(ByRef e As System.Windows.Forms.MouseEventArgs)
        ' xPos and yPos hold the position in glyph units. They are clamped, and possibly snapped
        ' or offset, before any branch reads them, so the branches never see the raw e.X/e.Y.
        Dim xPos, yPos As Single
        Dim intIndexMySelectedObject As Integer
        Dim i As Integer

        Dim AnchorPoints(4) As PointF
        Dim StringArray(), StringArray2(), StringArray3(1), StringArray1() As String
        Dim xDiff, yDiff As Single

        Dim rectInvalidate As RectangleF
        Dim rectForObjectSize As RectangleF     'for screen information
        Dim myRect, RectForGrip As RectangleF
        Dim myRectangle As RectangleF
        Dim objectString, objectAnchorPoint As String
        Dim RestString As String
        Dim ActivePoint, NewAnchorPoint As PointF
        Dim myArea() As PointF

        Dim LineDistance As Single
        Dim CornerRadius As Single
        Dim MinLineWidth As Integer
        Dim MinGripSize As Single
        Dim iAnchorPointer As Integer
        Dim SelectedCount As Integer
        ' This is the margin kept between the working position and the picture box edges. The size
        ' grip resize also uses it as its smallest width and height, and as the step by which it
        ' shrinks a box that runs past the far edge.
        Dim ScaledSizeGripWidth As Single

        ' Dividing by the zoom factor maps pixels to glyph units. For example, with ZoomFactor 2 a
        ' mouse at e.X = 100 gives xPos = 50.
        xPos = e.X / modVisualGlyph.ZoomFactor
        yPos = e.Y / modVisualGlyph.ZoomFactor

        'the grip width at the edges of the glyph coordinate system grows with the zoom factor
        ScaledSizeGripWidth = 5 * modVisualGlyph.ZoomFactor

        'if the mouse position is zero, then we are adding the left edge where the grip is located
        If xPos <= ScaledSizeGripWidth Then xPos = ScaledSizeGripWidth
        ' The margin is 5 times the zoom factor. With ZoomFactor 2 it is 10, so a yPos of 3 is
        ' raised to 10. The same happens to xPos on the line above.
        If yPos <= ScaledSizeGripWidth Then yPos = ScaledSizeGripWidth

        'now the mouse position cannot go beyond the right edge of the glyph coordinate system
        If xPos > pbDraw(pbDrawIndex).Width / modVisualGlyph.ZoomFactor - ScaledSizeGripWidth Then xPos = pbDraw(pbDrawIndex).Width / modVisualGlyph.ZoomFactor - ScaledSizeGripWidth
        ' This is the far-edge clamp. For a picture box 400 pixels high at ZoomFactor 2, the
        ' height in glyph units is 200 and the margin is 10, so yPos can be at most 190.
        If yPos > pbDraw(pbDrawIndex).Height / modVisualGlyph.ZoomFactor - ScaledSizeGripWidth Then yPos = pbDraw(pbDrawIndex).Height / modVisualGlyph.ZoomFactor - ScaledSizeGripWidth

        ' This is a local copy of the grid width. The Text1 and line-object grip drags use it for
        ' their own snapping, which adds one grid step.
        Dim lWidth As Single = Page.GridWidth

        ' xMove/yMove get the clamped position before grid snapping. Hover and drag code that
        ' reads them sees the unsnapped value.
        MouseXY.xMove = xPos
        MouseXY.yMove = yPos

        ' Snapping here happens only while a mouse action is in progress, and only when the first
        ' selected object exists and has State 0.
        If MouseAction <> ent_MouseAction.Mouse_None Then
            If Page.SnapToGrid Then
                ' Pointer(0) is the index of the first selected object. The value -1 means nothing
                ' is selected, and then snapping is skipped.
                intIndexMySelectedObject = SelectedObjects.Pointer(0)
                If intIndexMySelectedObject <> -1 Then
                    With ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject)
                        If .State = 0 Then
                            'images and background objects are not snapped to the grid
                            Select Case .Type
                                ' This empty Case leaves images and the background draw objects
                                ' unsnapped.
                                Case ubGraphicObjects.obj_Graphics_GraphicObject_Image, ubGraphicObjects.obj_Background_Draw_Rectangle, _
                                    ubGraphicObjects.obj_Background_Draw_Interior, ubGraphicObjects.obj_Background_Draw_Frame
                                Case Else
                                    ' CInt rounds to the nearest whole number, and a value exactly
                                    ' halfway goes to the even number. With GridWidth 10, 37
                                    ' becomes 40, 35 becomes 40 and 25 becomes 20.
                                    xPos = CInt(xPos / Page.GridWidth) * Page.GridWidth
                                    yPos = CInt(yPos / Page.GridWidth) * Page.GridWidth
                            End Select
                        End If
                    End With
                End If
            End If
        End If

        'is the ColorPicker-Tooltip active?
        If lblRGB.Visible Then
            ' The colour picker label samples the screen pixel under the cursor. Cursor.Position
            ' is in screen coordinates, so it reads whatever is shown there, not the glyph data.
            Dim bmp As Bitmap
            bmp = New Bitmap(1, 1)
            Dim g As Graphics = Graphics.FromImage(bmp)
            ' CopyFromScreen copies a single pixel from the cursor position into the top-left of
            ' the 1x1 bitmap.
            g.CopyFromScreen(System.Windows.Forms.Cursor.Position, New Point(0, 0), New Size(1, 1))

            Dim clr As Color
            clr = bmp.GetPixel(0, 0)
            ' The Graphics and Bitmap are disposed on every move because this code runs at
            ' mouse-move rate.
            g.Dispose()
            bmp.Dispose()
            lblRGB.Text = "RGB: " & clr.R & " / " & clr.G & " / " & clr.B
        End If


        ' Each branch handles one kind of mouse interaction. Cases that are not listed do nothing
        ' on a move.
        Select Case MouseAction
            Case ent_MouseAction.Mouse_None
                ' When no new object type is pending, setCursorForm picks the cursor from what is
                ' under the hover position.
                If SelectedObjects.newObjectType = ent_Objects.Object_Undefined Then
                    setCursorForm(xPos, yPos)
                Else
                    Select Case SelectedObjects.newObjectType
                        ' These multi-point creation types show only a cross cursor while hovering
                        ' and draw no temporary line.
                        Case ent_Objects.New_MultiLine, ent_Objects.New_MultiLineHorizontal, ent_Objects.New_Bezier_Area_with_Lines, _
                            ent_Objects.New_MultiArea, ent_Objects.New_MultiLine_with_Arrow_at_End, ent_Objects.New_AreaOfComplexObject
                            pbDraw(pbDrawIndex).Cursor = Cursors.Cross
                        Case Else
                            'Changing the form of the mouse cursor, depending on the new object type
                            If SelectedObjects.newObjectType >= 1000 Then   'line and it's variants
                                ' New object types numbered 1000 and above draw a temporary rubber
                                ' line to the current position, and then still set the cursor from
                                ' the position.
                                Call DrawTemporaryLineForComplexObjects(xPos, yPos)
                                setCursorForm(xPos, yPos)
                            Else
                                pbDraw(pbDrawIndex).Cursor = Cursors.Cross
                            End If
                    End Select
                End If


            Case ent_MouseAction.Mouse_Up
                ' A Mouse_Up state that is still set when a move arrives is simply reset to
                ' Mouse_None, and nothing else happens.
                MouseAction = ent_MouseAction.Mouse_None

            Case ent_MouseAction.Mouse_DrawingNewObject
                ' The rectangle runs from the mouse-down point to the current point. Its width or
                ' height is negative when the user drags left or up.
                myRect.X = MouseXY.xDown
                myRect.Y = MouseXY.yDown
                myRect.Width = xPos - MouseXY.xDown
                myRect.Height = yPos - MouseXY.yDown


                intIndexMySelectedObject = SelectedObjects.Pointer(0)

                If Not IsNothing(ScreenObjects(pbDrawIndex).Objects) Then
                    Select Case ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Type
                        ' For an angled Circle_and_Text, the new height is taken from the new
                        ' width, keeping the aspect ratio of the current bounding rectangle. With
                        ' a bounding rectangle of 100x50 and a dragged width of 60, the height
                        ' becomes 30. The zero-width check avoids dividing by zero.
                        Case ent_Objects.Circle_and_Text
                            'Circle
                            With ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject)
                                If Not .BoundingRectangle.Width = 0 Then
                                    If Not .Angle = 0 Then
                                        'calculate the ellipse from the circle
                                        'rect.Width * .boundingrectangle.height / .boundingrectangle.width = rect.height
                                        Dim dHeight As Single
                                        dHeight = (.BoundingRectangle.Height / .BoundingRectangle.Width) * myRect.Width
                                        myRect.Height = dHeight
                                    End If
                                End If
                            End With
                        ' Text_Effect needs no adjustment before the shared size calculation
                        ' below.
                        Case ent_Objects.Text_Effect

                        Case ent_Objects.Bezier_Line
                            ' While a Bezier_Line is being drawn, its control drag points are
                            ' shown from its current Text1.
                            Call ShowBezierDragPoints(intIndexMySelectedObject, ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1)

                        Case ent_Objects.Image
                            With ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject)
                                'only the screen position after the first element is changed
                                StringArray2 = .Text1.Split(";"c)
                                .Text1 = StringArray2(0) & ";" & xPos & "," & yPos
                                ' The selection frame is recomputed from the updated Text1, and
                                ' the bounding rectangle is set to the same value.
                                .BlackBox = getSelectionFrameForOneObject(intIndexMySelectedObject)
                                .BoundingRectangle = .BlackBox
                            End With
                        Case ent_Objects.Drawing
                            'resizing the drawing Object
                            With ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject)
                                ' The drawing object is resized to the dragged rectangle plus 2
                                ' units of width. The selection frame, BlackBox and
                                ' BoundingRectangle all get this same rectangle.
                                myRectangle = myRect
                                myRectangle.Width = myRectangle.Width + 2
                                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle = myRectangle
                                .BlackBox = myRectangle
                                .BoundingRectangle = myRectangle
                            End With
                    End Select

                    With ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject)
                        Select Case .Type
                            ' Lines keep a minimum length of about one cursor width in glyph
                            ' units. With CursorWidth 32 and ZoomFactor 2, MinLineWidth is 15. A
                            ' drag of 4 units to the right becomes width 15, and a drag of 4 units
                            ' to the left becomes width -15, so the direction is kept.
                            Case ent_Objects.Line, ent_Objects.Arrow_Line
                                'a line keeps at least the width of the cursor
                                MinLineWidth = CInt(Options.CursorWidth / modVisualGlyph.ZoomFactor) - 1
                                Dim diffXY As Single
                                diffXY = xPos - MouseXY.xDown
                                If diffXY >= 0 Then
                                    If myRect.Width < MinLineWidth Then
                                        myRect.Width = MinLineWidth
                                        .BoundingRectangle.Width = MinLineWidth
                                        .BlackBox.Width = MinLineWidth
                                    End If
                                ElseIf diffXY < 0 Then
                                    If Math.Abs(myRect.Width) < MinLineWidth Then
                                        myRect.Width = -MinLineWidth
                                        .BoundingRectangle.Width = -MinLineWidth
                                        .BlackBox.Width = -MinLineWidth
                                    End If

                                End If
                        End Select

                        ' This runs after the minimum-width adjustment, so CalculateObjectSize
                        ' gets the clamped rectangle along with the current and mouse-down points.
                        Call CalculateObjectSize(myRect, .Text1, New PointF(xPos, yPos), New PointF(MouseXY.xDown, MouseXY.yDown))
                        ' The position display shows the bounding rectangle as it stands after
                        ' CalculateObjectSize.
                        Call ShowObjectPosition(.BoundingRectangle)
                    End With
                End If
                ' The whole picture box is repainted, because the object may have grown or shrunk
                ' in any direction.
                pbDraw(pbDrawIndex).Invalidate()

            ' While a multi-point object is being built, a rubber line follows the mouse. Only
            ' Bezier_Area previews a size, and every other type shows an empty rectangle.
            Case ent_MouseAction.Mouse_DrawingNewLine
                intIndexMySelectedObject = SelectedObjects.Pointer(0)
                Call DrawTemporaryLineForComplexObjects(xPos, yPos)
                Select Case ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Type
                    Case ent_Objects.Bezier_Area
                        objectString = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1
                        ' The current point is added to a copy of Text1 and is not stored. The
                        ' bounding box therefore includes the pending point without committing it.
                        objectString = objectString & ";" & xPos & "," & yPos
                        myArea = getPolygonPointsFromText1(intIndexMySelectedObject, objectString)
                        myRectangle = RectFtoRect(getBoundingRectanglePolygon(myArea))
                    Case Else
                        myRectangle = New Rectangle(0, 0, 0, 0)
                End Select
                Call ShowObjectPosition(myRectangle)


            ' A resize drag changes only the selection-frame drag object, rebuilt from the
            ' mouse-down corner to the current point. The object itself is not touched in this
            ' branch.
            Case ent_MouseAction.Mouse_ReSizeObject
                myRect.X = MouseXY.xDown
                myRect.Y = MouseXY.yDown
                myRect.Width = xPos - MouseXY.xDown
                myRect.Height = yPos - MouseXY.yDown

                lblObjectSize.Visible = True

                With DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame)
                    .Rectangle = myRect
                    .State = 0
                    rectInvalidate = CType(getRectInvalidateFromRect(myRect), RectangleF)
                End With

                Call ShowObjectPosition(myRect)

                ' Only the area returned by getRectInvalidateFromRect for the new frame is
                ' repainted, not the whole picture box.
                pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rectInvalidate))

            ' Moving the selection stops early when nothing is selected.
            Case ent_MouseAction.Mouse_MoveObject
                intIndexMySelectedObject = SelectedObjects.Pointer(0)
                If intIndexMySelectedObject = -1 Then Exit Sub

                If Page.SnapToGrid Then
                    Select Case ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Type
                        Case ubGraphicObjects.obj_Graphics_GraphicObject_Image, ubGraphicObjects.obj_Background_Draw_Rectangle, _
                            ubGraphicObjects.obj_Background_Draw_Interior, ubGraphicObjects.obj_Background_Draw_Frame
                        Case Else
                            ' The previous position is snapped to the grid as well, so the step is
                            ' the difference of two grid points. With GridWidth 10, a previous x
                            ' of 23 becomes 20, and a snapped xPos of 40 gives xDiff = 20.
                            MouseXY.xPreviousPos = CInt(MouseXY.xPreviousPos / Page.GridWidth) * Page.GridWidth
                            MouseXY.yPreviousPos = CInt(MouseXY.yPreviousPos / Page.GridWidth) * Page.GridWidth
                    End Select
                End If

                xDiff = xPos - MouseXY.xPreviousPos
                yDiff = yPos - MouseXY.yPreviousPos

                ' Every selected object moves by the same step. The selection frame below moves by
                ' the same amount, so the frame and the objects stay together.
                MoveSelectedObjects(xDiff, yDiff)

                'setting the screenposition by adding the xdiff
                'only for display during MoveObject
                With DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame)
                    'moving all objects with additional xdiff and ydiff
                    .Rectangle.X = .Rectangle.X + xDiff
                    .Rectangle.Y = .Rectangle.Y + yDiff
                    ' The moved frame is passed through getPositiveRectangle before it is stored.
                    .Rectangle = getPositiveRectangle(.Rectangle)
                End With
                ' Storing the current position makes the next move event apply only the new
                ' movement, not the total distance since mouse down.
                MouseXY.xPreviousPos = xPos
                MouseXY.yPreviousPos = yPos

                ' DeactivateDragObjects runs first, and then the states needed during a move are
                ' set again.
                Call DeactivateDragObjects()

                Call setGlyphProperties(intIndexMySelectedObject)
                'the selection frame stays in its state only for the circle
                If ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Type = ent_Objects.Circle_and_Text Then
                    ' Only a Circle_and_Text gets selection-frame State 0. Every other type gets
                    ' -1.
                    DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = 0
                Else
                    DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1
                End If

                ' Drag object 7 is the handle that the grip-drag Case 7 below treats as the bezier
                ' drag points. It is given State -1 while moving.
                DragObjects(pbDrawIndex).Objects(7).State = -1

                rectInvalidate = CType(getRectInvalidateFromRect(DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle), RectangleF)

                ' With a single selected object its own BlackBox is shown. With several, the
                ' shared selection frame is shown.
                SelectedCount = SelectedObjects.Pointer.Length
                If SelectedCount = 1 Then
                    Call ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BlackBox)
                Else
                    Call ShowObjectPosition(DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle)
                End If

                pbDraw(pbDrawIndex).Invalidate()


            ' This moves the whole selection by its main handle. Each axis step is dropped on its
            ' own if the moved frame would cross the margin.
            Case ent_MouseAction.Mouse_DragObjectMain
                'Screen
                xDiff = xPos - MouseXY.xPreviousPos
                yDiff = yPos - MouseXY.yPreviousPos
                myRectangle = DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle
                myRectangle.X = myRectangle.X + xDiff
                myRectangle.Y = myRectangle.Y + yDiff

                'the selection must stay inside the edges of the glyph coordinate system
                If myRectangle.X < ScaledSizeGripWidth Then xDiff = 0
                If myRectangle.Y < ScaledSizeGripWidth Then yDiff = 0
                ' The right and bottom checks use the frame's far edge plus the margin, compared
                ' with the picture box size in glyph units.
                If myRectangle.X + myRectangle.Width + ScaledSizeGripWidth > pbDraw(pbDrawIndex).Width / modVisualGlyph.ZoomFactor Then xDiff = 0
                If myRectangle.Y + myRectangle.Height + ScaledSizeGripWidth > pbDraw(pbDrawIndex).Height / modVisualGlyph.ZoomFactor Then yDiff = 0

                MoveSelectedObjects(xDiff, yDiff)

                With DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame)
                    .Rectangle.X = .Rectangle.X + xDiff
                    .Rectangle.Y = .Rectangle.Y + yDiff
                    .Rectangle = getPositiveRectangle(.Rectangle)
                End With

                'the MouseXY.xPreviousPos: for keeping the current position also when hitting the limit
                MouseXY.xPreviousPos = xPos
                MouseXY.yPreviousPos = yPos

                Call DeactivateDragObjects()
                ' State -1 is set on the selection frame again after DeactivateDragObjects.
                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1

                ShowObjectPosition(DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle)
                pbDraw(pbDrawIndex).Invalidate()

            Case ent_MouseAction.Mouse_DragObjectText1
                ' The area of the handle before the move is captured for the repaint at the end of
                ' this branch.
                rectInvalidate = CType(getRectInvalidateFromRect(DragObjects(pbDrawIndex).Objects(iDraggingObject).Rectangle), RectangleF)
                If Page.SnapToGrid Then
                    ' This snapping also adds one grid step. With lWidth 10, xPos 37 becomes 40 +
                    ' 10 = 50. setCursorToGridPoint then moves the mouse pointer to match.
                    xPos = (CInt(xPos / lWidth) * CInt(lWidth)) + CInt(lWidth)
                    yPos = (CInt(yPos / lWidth) * CInt(lWidth)) + CInt(lWidth)
                    setCursorToGridPoint()
                End If
                'END SNAP TO GRID
                'NEW GRIP POSITION
                With DragObjects(pbDrawIndex).Objects(iDraggingObject)
                    MouseXY.xDiff = xPos - MouseXY.xPreviousPos
                    MouseXY.yDiff = yPos - MouseXY.yPreviousPos

                    MouseXY.xPreviousPos = xPos
                    MouseXY.yPreviousPos = yPos

                    ' The handle moves along one axis only, chosen from the writing direction.
                    ' Left/right directions move X. Vertical and diagonal directions move Y. For
                    ' any other direction the handle stays put, but the previous position is still
                    ' updated.
                    Select Case Glyph.CurrentWritingDirection
                        Case ent_Direction.Direction_from_Left_to_Right, ent_Direction.Direction_from_Right_to_Left
                            'move to the right and left
                            .Rectangle.X = .Rectangle.X + MouseXY.xDiff
                        Case ent_Direction.Direction_from_Top_to_Bottom, ent_Direction.Direction_from_Bottom_to_Top, _
                            ent_Direction.Direction_from_TopLeft_to_BottomRight, ent_Direction.Direction_from_BottomRight_to_TopLeft
                            .Rectangle.Y = .Rectangle.Y + MouseXY.yDiff
                    End Select
                End With
                Call pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rectInvalidate))

            ' The line-object handle follows the mouse on both axes, with the same snapping that
            ' adds one grid step.
            Case ent_MouseAction.Mouse_DragObjectLineObject
                rectInvalidate = CType(getRectInvalidateFromRect(DragObjects(pbDrawIndex).Objects(iDraggingObject).Rectangle), RectangleF)
                'START SNAP TO GRID
                If Page.SnapToGrid Then
                    xPos = (CInt(xPos / lWidth) * CInt(lWidth)) + CInt(lWidth)
                    yPos = (CInt(yPos / lWidth) * CInt(lWidth)) + CInt(lWidth)
                    setCursorToGridPoint()
                End If
                'END SNAP TO GRID
                'NEW GRIP POSITION
                With DragObjects(pbDrawIndex).Objects(iDraggingObject)
                    MouseXY.xDiff = xPos - MouseXY.xPreviousPos
                    MouseXY.yDiff = yPos - MouseXY.yPreviousPos

                    MouseXY.xPreviousPos = xPos
                    MouseXY.yPreviousPos = yPos

                    .Rectangle.X = .Rectangle.X + MouseXY.xDiff
                    .Rectangle.Y = .Rectangle.Y + MouseXY.yDiff
                End With
                ' The repaint area is the union of the handle's area before and after the move, so
                ' the old image is cleared and the new one is drawn.
                rectInvalidate = RectangleF.Union(rectInvalidate, CType(getRectInvalidateFromRect(DragObjects(pbDrawIndex).Objects(iDraggingObject).Rectangle), RectangleF))
                pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rectInvalidate))

            ' No action is taken for Mouse_DragPoint on a move.
            Case ent_MouseAction.Mouse_DragPoint

            ' Resizing the selection frame changes only its width and height. The top-left corner
            ' stays fixed.
            Case ent_MouseAction.Mouse_ReSizeSelectionFrame
                intIndexMySelectedObject = SelectedObjects.Pointer(0)
                ' The repaint covers the frame before and after the resize.
                rectInvalidate = CType(getRectInvalidateFromRect(DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle), RectangleF)
                With DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame)
                    MouseXY.xDiff = xPos - MouseXY.xPreviousPos
                    MouseXY.yDiff = yPos - MouseXY.yPreviousPos

                    MouseXY.xPreviousPos = xPos
                    MouseXY.yPreviousPos = yPos

                    .Rectangle.Width = .Rectangle.Width + MouseXY.xDiff
                    .Rectangle.Height = .Rectangle.Height + MouseXY.yDiff
                    'the frame keeps a minimum size
                    If .Rectangle.Height < 8 Then .Rectangle.Height = 8
                    If .Rectangle.Width < 8 Then .Rectangle.Width = 8
                End With
                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1
                myRect = DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle
                ' The resized frame is copied into the first selected object's BoundingRectangle
                ' and BlackBox, so the object takes the frame's size at once.
                ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BoundingRectangle = DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle
                ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BlackBox = DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle
                rectInvalidate = RectangleF.Union(rectInvalidate, CType(getRectInvalidateFromRect(myRect), RectangleF))
                pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rectInvalidate))

            Case ent_MouseAction.Mouse_DragGrip
                ' Drag objects 2 and 3 are set to -1 before the grip-specific handling. Case 2
                ' below uses 2 as the size grip and Case 3 uses 3 as the corner-radius grip.
                DragObjects(pbDrawIndex).Objects(2).State = -1
                DragObjects(pbDrawIndex).Objects(3).State = -1

                ' MouseOnDragObject identifies the grip being dragged. Each Case below handles one
                ' grip index.
                Select Case DragObjects(pbDrawIndex).MouseOnDragObject
                    Case 2
                        'resizing the object with the size grip
                        lblObjectSize.Visible = True
                        MouseXY.xDiff = xPos - MouseXY.xPreviousPos
                        MouseXY.yDiff = yPos - MouseXY.yPreviousPos
                        MouseXY.xPreviousPos = xPos
                        MouseXY.yPreviousPos = yPos

                        intIndexMySelectedObject = SelectedObjects.Pointer(0)
                        ' The new size starts from the object's current BlackBox. With snapping
                        ' on, it is rounded to the grid before this event's step is added.
                        myRect = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BlackBox
                        If Page.SnapToGrid Then
                            myRect.Width = CInt(myRect.Width / Page.GridWidth) * Page.GridWidth
                            myRect.Height = CInt(myRect.Height / Page.GridWidth) * Page.GridWidth
                        End If

                        Select Case ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Type
                            Case ent_Objects.Circle, ent_Objects.Square, ent_Objects.Clock
                                'these objects keep the same width and height
                                myRect.Width = myRect.Height
                                myRect.Width = myRect.Width + MouseXY.xDiff
                                myRect.Height = myRect.Width
                                If myRect.Width < ScaledSizeGripWidth Then myRect.Width = ScaledSizeGripWidth
                                If myRect.Height < ScaledSizeGripWidth Then myRect.Height = ScaledSizeGripWidth
                                ' A box that would pass the right or bottom margin shrinks by one
                                ' margin unit, and does not snap exactly to the edge. The other
                                ' side is then set equal again to keep the shape square.
                                If myRect.X + myRect.Width + ScaledSizeGripWidth > pbDraw(pbDrawIndex).Width / modVisualGlyph.ZoomFactor Then
                                    myRect.Width = myRect.Width - ScaledSizeGripWidth
                                    myRect.Height = myRect.Width
                                End If
                                If myRect.Y + myRect.Height + ScaledSizeGripWidth > pbDraw(pbDrawIndex).Height / modVisualGlyph.ZoomFactor Then
                                    myRect.Height = myRect.Height - ScaledSizeGripWidth
                                    myRect.Width = myRect.Height
                                End If
                            Case Else
                                ' Other types grow on each axis by the mouse step, with the margin
                                ' as their smallest width and height.
                                myRect.Width = myRect.Width + MouseXY.xDiff
                                myRect.Height = myRect.Height + MouseXY.yDiff
                                If myRect.Width < ScaledSizeGripWidth Then myRect.Width = ScaledSizeGripWidth
                                If myRect.Height < ScaledSizeGripWidth Then myRect.Height = ScaledSizeGripWidth
                                If myRect.X + myRect.Width + ScaledSizeGripWidth > pbDraw(pbDrawIndex).Width / modVisualGlyph.ZoomFactor Then myRect.Width = myRect.Width - ScaledSizeGripWidth
                                If myRect.Y + myRect.Height + ScaledSizeGripWidth > pbDraw(pbDrawIndex).Height / modVisualGlyph.ZoomFactor Then myRect.Height = myRect.Height - ScaledSizeGripWidth
                        End Select

                        Select Case ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Type
                            Case ent_Objects.Circle_and_Text
                                ' A Circle_and_Text cannot become smaller than one and a half size
                                ' grips. With SizeGripWidth 8 that limit is 12.
                                MinGripSize = 1.5 * SizeGripWidth
                                With ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject)
                                    'the circle cannot get smaller than the size grips
                                    If .BlackBox.Width < MinGripSize Then
                                        ' Below the limit, a step that does not grow the circle
                                        ' ends the whole handler at once. CalculateObjectSize and
                                        ' the repaint are skipped for that event.
                                        If MouseXY.xDiff < 1 Then Exit Sub
                                    End If
                                    If .BlackBox.Height < MinGripSize Then
                                        If MouseXY.yDiff < 1 Then Exit Sub
                                    End If
                                    ' BlackBox follows the mouse only while the circle is not
                                    ' rotated. BoundingRectangle always follows it.
                                    If .Angle = 0 Then
                                        .BlackBox.Width = .BlackBox.Width + MouseXY.xDiff
                                        .BlackBox.Height = .BlackBox.Height + MouseXY.yDiff
                                    End If
                                    .BoundingRectangle.Width = .BoundingRectangle.Width + MouseXY.xDiff
                                    .BoundingRectangle.Height = .BoundingRectangle.Height + MouseXY.yDiff
                                    rectForObjectSize = .BoundingRectangle
                                End With
                                With DragObjects(pbDrawIndex)
                                    .Objects(iDrawSelectionFrame).State = 0
                                    .Objects(2).State = -1
                                    ' The selection frame takes the circle's new bounding
                                    ' rectangle and keeps State 0, as in the move branch.
                                    .Objects(iDrawSelectionFrame).Rectangle = rectForObjectSize
                                End With
                            Case ent_Objects.Text_Effect
                                With ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject)
                                    ' Text effects are given the bounding rectangle as it is
                                    ' before CalculateObjectSize runs for this event.
                                    TextEffects.TextBoundingRectangle = .BoundingRectangle
                                End With
                            Case Else
                                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1
                        End Select

                        ' The fixed corner passed in is the top-left from
                        ' MouseDownObjectRectangle, so resizing works against the object's
                        ' position at mouse down.
                        Call CalculateObjectSize(myRect, ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1, New PointF(xPos, yPos), New PointF(MouseDownObjectRectangle.X, MouseDownObjectRectangle.Y))
                        ' BlackBox is read after CalculateObjectSize, so the position display
                        ' shows its value at that point.
                        myRectangle = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BlackBox
                        pbDraw(pbDrawIndex).Invalidate()
                        ShowObjectPosition(myRectangle)

                    Case 3
                        'changing the corner radius with its grip
                        intIndexMySelectedObject = SelectedObjects.Pointer(0)
                        ' The corner-radius grip works only on a Rounded_Rectangle, whose Text1
                        ' must hold the radius as a number that CSng can read.
                        If ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Type = ent_Objects.Rounded_Rectangle Then
                            ' The old bounds are repainted before the radius changes, so the
                            ' previous corners are cleared.
                            rectInvalidate = CType(getRectInvalidateFromRect(ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BoundingRectangle), RectangleF)
                            pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rectInvalidate))
                            intIndexMySelectedObject = SelectedObjects.Pointer(0)
                            CornerRadius = CSng(ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1)
                            If Page.SnapToGrid Then
                                xPos = CInt(xPos / Page.GridWidth) * Page.GridWidth
                                MouseXY.xPreviousPos = CInt(MouseXY.xPreviousPos / Page.GridWidth) * Page.GridWidth
                                CornerRadius = CInt(CornerRadius / Page.GridWidth) * Page.GridWidth
                            End If
                            ' Only horizontal movement matters here. The grip moves by xDiff, and
                            ' the radius shrinks when the grip moves right.
                            xDiff = xPos - MouseXY.xPreviousPos
                            With DragObjects(pbDrawIndex).Objects(3)
                                .Rectangle.X = .Rectangle.X + xDiff
                            End With
                            ' With radius 20 and xDiff 5, the new radius is 15. It is kept between
                            ' 1 and half the bounding width, so a 24-wide rectangle allows at most
                            ' 12.
                            CornerRadius = CornerRadius - xDiff
                            If CornerRadius < 1 Then CornerRadius = 1
                            If ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BoundingRectangle.Width / 2 < CornerRadius Then CornerRadius = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BoundingRectangle.Width / 2
                            ' The radius is written back to Text1 as text in the current culture.
                            ' Only xPreviousPos is updated, because yPreviousPos is not used in
                            ' this branch.
                            ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1 = CornerRadius.ToString()
                            MouseXY.xPreviousPos = xPos
                        End If

                    Case 6
                        'dragging an anchor point of a line or area object
                        objectAnchorPoint = ""
                        intIndexMySelectedObject = SelectedObjects.Pointer(0)
                        Select Case ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Type
                            ' For multi-point lines and areas, the dragged anchor moves by the
                            ' mouse step. Text1 is then rebuilt from every anchor point.
                            Case vgMultiAreaObject, ent_Objects.MultiLine_with_Arrow_at_End, ent_Objects.MultiLine, ent_Objects.MultiLineHorizontal
                                myRectangle = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BlackBox
                                ' The area of the old BlackBox is repainted before the anchor
                                ' moves.
                                rectInvalidate = CType(getRectInvalidateFromRect(myRectangle), RectangleF)
                                pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rectInvalidate))

                                'NEW GRIP POSITION
                                Dim myPoint As PointF

                                ' AnchorPointsPointer is the index of the anchor being dragged in
                                ' the DragObjects anchor list.
                                iAnchorPointer = DragObjects(pbDrawIndex).AnchorPointsPointer
                                myPoint = DragObjects(pbDrawIndex).AnchorPoints(iAnchorPointer)
                                xDiff = xPos - MouseXY.xPreviousPos
                                yDiff = yPos - MouseXY.yPreviousPos
                                myPoint.X = myPoint.X + xDiff
                                myPoint.Y = myPoint.Y + yDiff

                                objectString = ""

                                DragObjects(pbDrawIndex).AnchorPoints(iAnchorPointer) = myPoint
                                'all points with ";" as separator
                                For i = 0 To DragObjects(pbDrawIndex).AnchorPoints.Length - 1
                                    objectString = objectString & objectAnchorPoint & DragObjects(pbDrawIndex).AnchorPoints(i).X & "," & DragObjects(pbDrawIndex).AnchorPoints(i).Y
                                    objectAnchorPoint = ";"

                                Next

                                LineDistance = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).LineWidth     'this has zoom factor

                                Select Case ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Type
                                    Case vgMultiAreaObject, ent_Objects.MultiLine
                                        myRectangle = getBoundingRectanglePolygon(DragObjects(pbDrawIndex).AnchorPoints)

                                    Case ent_Objects.MultiLine_with_Arrow_at_End
                                        ' Arrow and horizontal multi-lines widen their bounding
                                        ' box by 50 units on every side. A box at (10,10) of size
                                        ' 20x20 becomes (-40,-40) of size 120x120.
                                        myRectangle = getBoundingRectanglePolygon(DragObjects(pbDrawIndex).AnchorPoints)
                                        myRectangle.X = myRectangle.X - 50
                                        myRectangle.Y = myRectangle.Y - 50
                                        myRectangle.Width = myRectangle.Width + 100
                                        myRectangle.Height = myRectangle.Height + 100

                                        DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1

                                    Case ent_Objects.MultiLineHorizontal
                                        myRectangle = getBoundingRectanglePolygon(DragObjects(pbDrawIndex).AnchorPoints)
                                        myRectangle.X = myRectangle.X - 50
                                        myRectangle.Y = myRectangle.Y - 50
                                        myRectangle.Width = myRectangle.Width + 100
                                        myRectangle.Height = myRectangle.Height + 100

                                        DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1

                                End Select

                                ' The rebuilt Text1 and box replace the stored geometry. BlackBox
                                ' and BoundingRectangle get the same rectangle.
                                With ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject)
                                    .Text1 = objectString
                                    .BlackBox = myRectangle
                                    .BoundingRectangle = myRectangle
                                End With

                                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle = myRectangle
                                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1

                                MouseXY.xPreviousPos = xPos
                                MouseXY.yPreviousPos = yPos
                                ShowObjectPosition(myRectangle)

                            ' A Bezier_Line has eight comma-separated values. Fields 0-1 are the
                            ' start point and 6-7 are the end point. The dragged end is set to the
                            ' mouse position itself, not moved by a step.
                            Case ent_Objects.Bezier_Line
                                xDiff = xPos - MouseXY.xPreviousPos
                                yDiff = yPos - MouseXY.yPreviousPos

                                objectString = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1
                                StringArray2 = objectString.Split(","c)

                                ' A new two-element anchor array replaces the old one. Slot 0 is
                                ' the start point and slot 1 is the end point.
                                DragObjects(pbDrawIndex).AnchorPoints = New PointF(1) {}

                                myRectangle = New RectangleF(CSng(StringArray2(0)) - CSng(SizeGripWidth / 2), CSng(StringArray2(1)) - CSng(SizeGripWidth / 2), SizeGripWidth, SizeGripWidth)

                                If DragObjects(pbDrawIndex).AnchorPointsPointer = 0 Then
                                    'the start point is moved
                                    objectString = xPos & "," & yPos & "," & StringArray2(2) & "," & StringArray2(3) & "," & StringArray2(4) & "," & StringArray2(5) & "," & StringArray2(6) & "," & StringArray2(7)

                                    DragObjects(pbDrawIndex).AnchorPoints(0).X = xPos
                                    DragObjects(pbDrawIndex).AnchorPoints(0).Y = yPos

                                    DragObjects(pbDrawIndex).AnchorPoints(1).X = CSng(StringArray2(6))
                                    DragObjects(pbDrawIndex).AnchorPoints(1).Y = CSng(StringArray2(7))

                                End If
                                If DragObjects(pbDrawIndex).AnchorPointsPointer = 1 Then
                                    'the end point is moved
                                    objectString = StringArray2(0) & "," & StringArray2(1) & "," & StringArray2(2) & "," & StringArray2(3) & "," & StringArray2(4) & "," & StringArray2(5) & "," & xPos & "," & yPos

                                    DragObjects(pbDrawIndex).AnchorPoints(0).X = CSng(StringArray2(0))
                                    DragObjects(pbDrawIndex).AnchorPoints(0).Y = CSng(StringArray2(1))

                                    DragObjects(pbDrawIndex).AnchorPoints(1).X = xPos
                                    DragObjects(pbDrawIndex).AnchorPoints(1).Y = yPos
                                End If

                                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1

                                ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1 = objectString
                                ' The position display is given an empty rectangle for this type.
                                myRectangle = New Rectangle(0, 0, 0, 0)

                                ShowObjectPosition(myRectangle)
                                pbDraw(pbDrawIndex).Invalidate()

                            ' Here each semicolon-separated segment ends with the x,y of its end
                            ' point. Anchor k is shared by the end of segment k-1 and the start of
                            ' segment k. For anchor 0, the previous segment is the last one, so
                            ' the shape closes.
                            Case ent_Objects.vgAreaOfComplexObjectWidthObjects
                                myRectangle = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BoundingRectangle
                                rectInvalidate = CType(getRectInvalidateFromRect(myRectangle), RectangleF)

                                objectString = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1
                                StringArray = objectString.Split(";"c)

                                'the part before the anchor point; for the first anchor point it is the last part
                                If DragObjects(pbDrawIndex).AnchorPointsPointer = 0 Then
                                    ' For anchor 0 the last segment is taken, because its end
                                    ' point meets the start of the first segment.
                                    RestString = StringArray(StringArray.Length - 1)
                                Else
                                    RestString = StringArray(DragObjects(pbDrawIndex).AnchorPointsPointer - 1)
                                End If
                                StringArray1 = RestString.Split(","c)

                                'NEW GRIP POSITION
                                xDiff = xPos - MouseXY.xPreviousPos
                                yDiff = yPos - MouseXY.yPreviousPos

                                'the end point of the previous part is moved
                                ActivePoint.X = CSng(StringArray1(StringArray1.Length - 2)) + xDiff
                                ActivePoint.Y = CSng(StringArray1(StringArray1.Length - 1)) + yDiff

                                Dim PartAreaFirstRow, objectStringAreaOneLine As String
                                objectStringAreaOneLine = ""
                                PartAreaFirstRow = ""
                                For i = 0 To StringArray1.Length - 3
                                    objectStringAreaOneLine = objectStringAreaOneLine & PartAreaFirstRow & StringArray1(i)
                                    PartAreaFirstRow = ","
                                Next

                                'Filling the last two values with the active point's x and y value
                                objectStringAreaOneLine = objectStringAreaOneLine & "," & ActivePoint.X & "," & ActivePoint.Y

                                ' Replace substitutes every occurrence of the old segment text,
                                ' because the count is -1, and compares as text. Example: Text1
                                ' "0,0,5,5,10,0;10,0,15,5,20,0" with anchor 1 and a step of (2,3)
                                ' becomes "0,0,5,5,12,3;12,3,15,5,20,0".
                                objectString = Replace(objectString, RestString, objectStringAreaOneLine, 1, -1, CompareMethod.Text)

                                'the start point of the part at the anchor point is moved too
                                RestString = StringArray(DragObjects(pbDrawIndex).AnchorPointsPointer)
                                StringArray1 = RestString.Split(","c)

                                ' The first two values of the current segment, which are its start
                                ' point, move by the same step. The two sides of the anchor
                                ' therefore stay joined.
                                ActivePoint.X = CSng(StringArray1(0)) + xDiff
                                ActivePoint.Y = CSng(StringArray1(1)) + yDiff

                                'from THE second ELEMENT to end
                                objectStringAreaOneLine = ActivePoint.X & "," & ActivePoint.Y
                                For i = 2 To StringArray1.Length - 1
                                    objectStringAreaOneLine = objectStringAreaOneLine & "," & StringArray1(i)
                                Next
                                objectString = Replace(objectString, RestString, objectStringAreaOneLine, 1, -1, CompareMethod.Text)
                                ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1 = objectString

                                ' The bounds are measured with a Graphics created from the picture
                                ' box, and the Using block disposes it afterwards.
                                Using grBounds As Graphics = pbDraw(pbDrawIndex).CreateGraphics
                                    myRectangle = getOuterBoundsBeziers(grBounds, objectString)
                                End Using
                                ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BlackBox = myRectangle

                                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle = myRectangle
                                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1
                                DragObjects(pbDrawIndex).Objects(2).State = -1
                                DragObjects(pbDrawIndex).Objects(3).State = -1
                                MouseXY.xPreviousPos = xPos
                                MouseXY.yPreviousPos = yPos

                                ' The anchor handle is set to the moved start point of the current
                                ' segment.
                                DragObjects(pbDrawIndex).AnchorPoints(DragObjects(pbDrawIndex).AnchorPointsPointer) = ActivePoint

                                Call ShowObjectPosition(myRectangle)
                                pbDraw(pbDrawIndex).Invalidate()

                            Case ent_Objects.Bezier_Area_with_Lines
                                'a complete area, the new grip position only changes the previous and the current part:
                                'the end point of the previous bezier line and the start point of the current one

                                'new grip position
                                xDiff = xPos - MouseXY.xPreviousPos
                                yDiff = yPos - MouseXY.yPreviousPos

                                objectString = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1
                                ' Segment fields 6-7 are a segment's end point and 0-1 its start
                                ' point, so each segment needs at least eight values.
                                StringArray = objectString.Split(";"c)

                                Dim Separator, NewPart As String

                                'the pointer cannot be bigger than the array
                                If DragObjects(pbDrawIndex).AnchorPointsPointer < StringArray.Length Then
                                    ' Anchor 0 moves only the start of the first segment. There is
                                    ' no wrap to the last segment here, unlike the complex-object
                                    ' area above.
                                    If DragObjects(pbDrawIndex).AnchorPointsPointer > 0 Then
                                        'change previous, when the pointer is not at the beginning
                                        RestString = StringArray(DragObjects(pbDrawIndex).AnchorPointsPointer - 1)
                                        StringArray1 = RestString.Split(","c)
                                        NewAnchorPoint.X = CSng(StringArray1(6)) + xDiff
                                        NewAnchorPoint.Y = CSng(StringArray1(7)) + yDiff

                                        'from text to string to text
                                        NewPart = ""
                                        Separator = ""
                                        For i = 0 To StringArray1.Length - 3
                                            NewPart = NewPart & Separator & StringArray1(i)
                                            Separator = ","
                                        Next
                                        NewPart = NewPart & "," & NewAnchorPoint.X & "," & NewAnchorPoint.Y

                                        'new objectString with the resized object
                                        objectString = Replace(objectString, RestString, NewPart, 1, -1, CompareMethod.Text)
                                    End If

                                    RestString = StringArray(DragObjects(pbDrawIndex).AnchorPointsPointer)
                                    StringArray1 = RestString.Split(","c)
                                    NewAnchorPoint.X = CSng(StringArray1(0)) + xDiff
                                    NewAnchorPoint.Y = CSng(StringArray1(1)) + yDiff
                                    'from text to string to text
                                    NewPart = NewAnchorPoint.X & "," & NewAnchorPoint.Y
                                    For i = 2 To StringArray1.Length - 1
                                        NewPart = NewPart & "," & StringArray1(i)
                                    Next
                                    objectString = Replace(objectString, RestString, NewPart, 1, -1, CompareMethod.Text)

                                End If

                                ' A pointer equal to the segment count means the final end point.
                                ' Only the last segment's fields 6-7 move.
                                If DragObjects(pbDrawIndex).AnchorPointsPointer = StringArray.Length Then
                                    RestString = StringArray(DragObjects(pbDrawIndex).AnchorPointsPointer - 1)
                                    StringArray1 = RestString.Split(","c)
                                    NewAnchorPoint.X = CSng(StringArray1(6)) + xDiff
                                    NewAnchorPoint.Y = CSng(StringArray1(7)) + yDiff
                                    'from text to string to text
                                    NewPart = ""
                                    Separator = ""
                                    For i = 0 To StringArray1.Length - 3
                                        NewPart = NewPart & Separator & StringArray1(i)
                                        Separator = ","
                                    Next
                                    NewPart = NewPart & "," & NewAnchorPoint.X & "," & NewAnchorPoint.Y
                                    objectString = Replace(objectString, RestString, NewPart, 1, -1, CompareMethod.Text)

                                End If
                                ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1 = objectString
                                Using grBounds As Graphics = pbDraw(pbDrawIndex).CreateGraphics
                                    myRectangle = getOuterBoundsBeziers(grBounds, objectString)
                                End Using
                                ' The measured bounds are passed through getPositiveRectangle
                                ' before they are stored as BlackBox and as the selection frame.
                                myRectangle = getPositiveRectangle(myRectangle)

                                ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BlackBox = myRectangle
                                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle = myRectangle
                                DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1
                                DragObjects(pbDrawIndex).Objects(2).State = -1
                                DragObjects(pbDrawIndex).Objects(3).State = -1

                                MouseXY.xPreviousPos = xPos
                                MouseXY.yPreviousPos = yPos

                                ' The handle is set to the last point computed in this branch.
                                ' That is the current segment's start, or the last segment's end
                                ' when the pointer is past the last segment.
                                DragObjects(pbDrawIndex).AnchorPoints(DragObjects(pbDrawIndex).AnchorPointsPointer) = NewAnchorPoint

                                pbDraw(pbDrawIndex).Invalidate()
                        End Select

                    ' This handle moves only vertically. The horizontal step is calculated but not
                    ' applied.
                    Case iMoveObject
                        rectInvalidate = CType(getRectInvalidateFromRect(DragObjects(pbDrawIndex).Objects(iMoveObject).Rectangle), RectangleF)
                        ' The area of the handle's old position is repainted before it moves.
                        pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rectInvalidate))

                        xDiff = xPos - MouseXY.xPreviousPos
                        yDiff = yPos - MouseXY.yPreviousPos

                        With DragObjects(pbDrawIndex).Objects(iMoveObject)
                            .Rectangle.Y = .Rectangle.Y + yDiff
                        End With
                        MouseXY.xPreviousPos = xPos
                        MouseXY.yPreviousPos = yPos

                    ' This handle moves only horizontally. The vertical step is not applied.
                    Case iMoveSpacing
                        rectInvalidate = CType(getRectInvalidateFromRect(DragObjects(pbDrawIndex).Objects(iMoveSpacing).Rectangle), RectangleF)
                        pbDraw(pbDrawIndex).Invalidate(RectFtoRect(rectInvalidate))

                        xDiff = xPos - MouseXY.xPreviousPos
                        yDiff = yPos - MouseXY.yPreviousPos

                        With DragObjects(pbDrawIndex).Objects(iMoveSpacing)
                            .Rectangle.X = .Rectangle.X + xDiff
                        End With
                        MouseXY.xPreviousPos = xPos
                        MouseXY.yPreviousPos = yPos

                    ' The bezier control-point handle moves by the mouse step. The matching
                    ' control values in Text1 are then rewritten.
                    Case 7
                        'moving one of the two bezier drag points
                        intIndexMySelectedObject = SelectedObjects.Pointer(0)

                        xDiff = xPos - MouseXY.xPreviousPos
                        yDiff = yPos - MouseXY.yPreviousPos


                        Dim iPointer As Integer
                        ' TwoBezierDragPointsPointer chooses which of the two control points is
                        ' dragged. It is 0 for the first and 1 for the second.
                        iPointer = DragObjects(pbDrawIndex).TwoBezierDragPointsPointer
                        DragObjects(pbDrawIndex).TwoBezierDragPoints(iPointer).X = DragObjects(pbDrawIndex).TwoBezierDragPoints(iPointer).X + xDiff
                        DragObjects(pbDrawIndex).TwoBezierDragPoints(iPointer).Y = DragObjects(pbDrawIndex).TwoBezierDragPoints(iPointer).Y + yDiff
                        MouseXY.xPreviousPos = xPos
                        MouseXY.yPreviousPos = yPos

                        'change object string
                        objectString = ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1
                        Dim lPos As Integer = InStr(objectString, ";")
                        If lPos = 0 Then
                            RestString = objectString

                        Else
                            StringArray = objectString.Split(";"c)
                            RestString = StringArray(DragObjects(pbDrawIndex).AnchorPointsPointer)
                        End If
                        'in this case the array remains the same, only the object string changes
                        StringArray = objectString.Split(";"c)
                        Dim iLengthObjectStringArray As Integer = StringArray.Length

                        ' With a single segment the whole string is edited. Otherwise the segment
                        ' at AnchorPointsPointer is edited.
                        If iLengthObjectStringArray = 1 Then
                            RestString = StringArray(0)
                        Else
                            RestString = StringArray(DragObjects(pbDrawIndex).AnchorPointsPointer)
                        End If

                        StringArray1 = RestString.Split(","c)
                        ' Pointer 0 gives bzPos 2, which writes fields 2 and 3. Pointer 1 gives
                        ' bzPos 4, which writes fields 4 and 5. The end points of the segment are
                        ' left unchanged.
                        Dim bzPos As Integer = 2 * (DragObjects(pbDrawIndex).TwoBezierDragPointsPointer + 1)
                        'position 0 and 1 is the x and y
                        'position 2 and 3 is the first bezier point
                        'position 4 and 5 is the second bezier point
                        StringArray1(bzPos) = DragObjects(pbDrawIndex).TwoBezierDragPoints(iPointer).X.ToString()
                        StringArray1(bzPos + 1) = DragObjects(pbDrawIndex).TwoBezierDragPoints(iPointer).Y.ToString()

                        Dim StringArray1Con As String
                        Dim antiCommaPart As String
                        'add the changed string
                        antiCommaPart = ""
                        StringArray1Con = ""
                        ' The fields are joined again with commas, so the segment keeps its field
                        ' count and order.
                        For i = 0 To StringArray1.Length - 1
                            StringArray1Con = StringArray1Con & antiCommaPart & StringArray1(i)
                            antiCommaPart = ","
                        Next
                        ' Every text occurrence of the old segment is replaced with the edited
                        ' one. Text1 is then stored.
                        objectString = Replace(objectString, RestString, StringArray1Con, 1, -1, CompareMethod.Text)

                        ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).Text1 = objectString

                        Using grBounds As Graphics = pbDraw(pbDrawIndex).CreateGraphics
                            myRectangle = getOuterBoundsBeziers(grBounds, objectString)
                        End Using
                        ' The new bounds go to the selection frame and to BoundingRectangle.
                        ' BlackBox is not changed in this branch.
                        DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).Rectangle = myRectangle
                        ScreenObjects(pbDrawIndex).Objects(intIndexMySelectedObject).BoundingRectangle = myRectangle
                        DragObjects(pbDrawIndex).Objects(iDrawSelectionFrame).State = -1
                        pbDraw(pbDrawIndex).Invalidate()
                End Select
        End Select
    End Sub
#End Region


#End Region

End Class
