Option Compare Text

Imports System.Drawing.Drawing2D

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Mouse Down"

    ''' <summary>
    ''' The press on pbDraw0 or pbDraw1. Records the press point in drawing units, the MouseAction
    ''' that MouseMove and MouseUp carry on, the undo "before" snapshot and the object rectangle
    ''' at the press. A right click opens the anchor point menu or the object menu; a left click
    ''' places, extends or closes a new object, or starts a move, a grip drag or a rubber band.
    ''' </summary>
    Private Sub pbDraw_MouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim iObject As Integer
        Dim iType As Integer
        Dim iDragObject As Integer
        Dim Points() As PointF

        MouseXY.xDown = e.X / ZoomFactor
        MouseXY.yDown = e.Y / ZoomFactor
        MouseXY.xPreviousPos = MouseXY.xDown
        MouseXY.yPreviousPos = MouseXY.yDown
        MouseUpDown = "Down"
        StackAction = vgEditObject

        iType = SelectedObjects.newObjectType
        iObject = SelectedObjects.Pointer(0)

        ' ---------- right click: anchor point menu on an anchor point, else the object menu
        If e.Button = MouseButtons.Right Then
            MouseUpDown = "Up"
            If iObject <> NO_POINTER AndAlso DragObjects(pbDrawIndex).Objects(eObj.Circle).State = 0 _
               AndAlso DragObjects(pbDrawIndex).AnchorPoints IsNot Nothing Then
                If getClickedDragPoint() <> -1 Then
                    cmsEditDragPoint.Show(pbDraw(pbDrawIndex), e.Location)
                    Exit Sub
                End If
            End If
            PrepareContextMenu(e)
            Exit Sub
        End If
        If e.Button <> MouseButtons.Left Then Exit Sub

        ' ---------- a multi-point object in progress: a click on its first (closed) or last (open)
        '            point finishes it, any other click adds a point
        If isComplexObjectInProgress(iType) Then
            If isMouseOnFirstOrLastPolygonDragPoint(MouseXY.xDown, MouseXY.yDown) Then
                CloseComplexObject()
                MouseAction = ent_MouseAction.Mouse_Up
            Else
                ComplexObjectInProgress(MouseXY.xDown, MouseXY.yDown)
                MouseAction = ent_MouseAction.Mouse_DrawingNewLine
            End If
            MouseXY.xBeforeMove = MouseXY.xDown
            MouseXY.yBeforeMove = MouseXY.yDown
            Exit Sub
        End If

        If isCreateComplexObject(iType) Then
            CreateComplexObject(MouseXY.xDown, MouseXY.yDown)
            MouseXY.xBeforeMove = MouseXY.xDown
            MouseXY.yBeforeMove = MouseXY.yDown
            MouseAction = ent_MouseAction.Mouse_DrawingNewLine
            Exit Sub
        End If

        ' ---------- a press on the frame or a grip of the selection edits it, with or without a tool
        iDragObject = isMouseOnDragObject(MouseXY.xDown, MouseXY.yDown)
        If iObject <> NO_POINTER AndAlso iDragObject > 0 Then
            DragObjects(pbDrawIndex).MouseOnDragObject = iDragObject
            With ScreenObjects(pbDrawIndex).Objects(iObject)
                MouseDownObjectRectangle = .BlackBox
                ' Lines and right angled triangles keep their first point while the grip moves
                ' the second one.
                Select Case .Type
                    Case 202, 307
                        Points = getPointsFromText1(.Text1)
                        MouseDownObjectRectangle.X = Points(0).X
                        MouseDownObjectRectangle.Y = Points(0).Y
                End Select
            End With
            ObjectsToStackBeforeAction(StackAction)
            Select Case iDragObject
                Case CursorFrame
                    MouseAction = ent_MouseAction.Mouse_MoveObject
                Case eObj.Circle
                    SetPolygonDragPoint(MouseXY.xDown, MouseXY.yDown)
                    With ScreenObjects(pbDrawIndex).Objects(iObject)
                        ' The two Bezier handles follow the segment that starts at the anchor.
                        Select Case .Type
                            Case 1202, 1502
                                If DragObjects(pbDrawIndex).AnchorPointsPointer < .Text1.Split(";"c).Length Then
                                    setTwoBezierDragPoints(DragObjects(pbDrawIndex).AnchorPointsPointer, .Text1)
                                    DragObjects(pbDrawIndex).Objects(eObj.TwoBeziersFrame).State = 0
                                End If
                        End Select
                    End With
                    MouseAction = ent_MouseAction.Mouse_DragGrip
                Case eObj.TwoBeziersFrame
                    resetTwoBezierDragPoints(MouseXY.xDown, MouseXY.yDown)
                    MouseAction = ent_MouseAction.Mouse_DragGrip
                Case Else
                    MouseAction = ent_MouseAction.Mouse_DragGrip
            End Select
            Exit Sub
        End If

        ' ---------- a tool is active: the press places a new object of its type
        If isCreateSimpleObject(iType) Then
            ObjectsToStackBeforeAction(vgNewObject)
            iObject = addEmptyObject()
            Select Case iType
                Case 100
                    CreateTextObject(MouseXY.xDown, MouseXY.yDown)
                Case 400, 401, 402
                    CreateRubricDestroyedObject(CShort(iType), MouseXY.xDown, MouseXY.yDown)
                Case 500
                    CreateTextWithEffectsObject(MouseXY.xDown, MouseXY.yDown)
                Case 501
                    CreateFormattedText(MouseXY.xDown, MouseXY.yDown)
                Case 502
                    CreateChart(MouseXY.xDown, MouseXY.yDown)
                Case 600, 601
                    CreateImageObject(CreateBitmapImage.FileName, MouseXY.xDown, MouseXY.yDown)
                Case 602
                    CreateBitmapGlyph(MouseXY.xDown, MouseXY.yDown)
                Case 603
                    CreateVectorGlyphObject(MouseXY.xDown, MouseXY.yDown)
                Case 200 To 204, 900, 901
                    CreateScreenObject(iType, LineProperties, MouseXY.xDown, MouseXY.yDown)
                Case 312
                    CreateScreenObject(iType, CartoucheProperties, MouseXY.xDown, MouseXY.yDown)
                Case Else
                    CreateScreenObject(iType, ShapeProperties, MouseXY.xDown, MouseXY.yDown)
            End Select
            SelectOneObject(iObject)
            MouseDownObjectRectangle = ScreenObjects(pbDrawIndex).Objects(iObject).BlackBox
            StackAction = vgNewObject
            MouseAction = ent_MouseAction.Mouse_DrawingNewObject
            Exit Sub
        End If

        ' ---------- no tool: the red cursor is dragged, or a rubber band (or click) selects
        DragObjects(pbDrawIndex).MouseOnDragObject = iDragObject
        If iDragObject = vgCursorLocationObject Then
            MouseAction = ent_MouseAction.Mouse_DragObjectLineObject
            Exit Sub
        End If
        DeactivateAllDragObjects()
        With DragObjects(pbDrawIndex).Objects(CursorFrame)
            .Rectangle = New RectangleF(MouseXY.xDown, MouseXY.yDown, 0, 0)
        End With
        MouseDownObjectRectangle = DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle
        MouseAction = ent_MouseAction.Mouse_ReSizeObject
        pbDraw(pbDrawIndex).Invalidate()

    End Sub

#End Region

#Region "Move, size and select"

    ''' <summary>
    ''' Moves every selected object by xDiff, yDiff: its rectangles and, where Text1 holds page
    ''' points, those points. Glyphs move by GlyphPosition (their BlackBox is relative to it). With
    ''' one object selected its anchor points and Bezier handles move with it.
    ''' </summary>
    Private Sub MoveSelectedObjects(ByVal xDiff As Single, ByVal yDiff As Single)
        Dim i As Integer
        Dim iObject As Integer

        If SelectedObjects.Pointer(0) = NO_POINTER Then Exit Sub
        For i = 0 To SelectedObjects.Pointer.Length - 1
            iObject = SelectedObjects.Pointer(i)
            With ScreenObjects(pbDrawIndex).Objects(iObject)
                .BoundingRectangle.X += xDiff
                .BoundingRectangle.Y += yDiff
                Select Case .Type
                    Case 1, 2, 3, 4
                        .GlyphPosition.X += xDiff
                        .GlyphPosition.Y += yDiff
                    Case Else
                        .BlackBox.X += xDiff
                        .BlackBox.Y += yDiff
                End Select
                Select Case .Type
                    Case 202, 204, 307, 1001 To 1502
                        .Text1 = MovePointsOfText1(.Text1, xDiff, yDiff, True)
                    Case 601
                        .Text1 = MovePointsOfText1(.Text1, xDiff, yDiff, False)
                End Select
            End With
        Next

        If SelectedObjects.Pointer.Length = 1 Then
            With DragObjects(pbDrawIndex)
                If .AnchorPoints IsNot Nothing Then
                    For i = 0 To .AnchorPoints.Length - 1
                        .AnchorPoints(i).X += xDiff
                        .AnchorPoints(i).Y += yDiff
                    Next
                End If
                If .TwoBezierDragPoints IsNot Nothing Then
                    For i = 0 To .TwoBezierDragPoints.Length - 1
                        .TwoBezierDragPoints(i).X += xDiff
                        .TwoBezierDragPoints(i).Y += yDiff
                    Next
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Adds xDiff to every x and yDiff to every y of "x,y,x,y;x,y..." (AllPoints), or only to the
    ''' first pair, as in an image's "x,y,width,height".
    ''' </summary>
    Private Function MovePointsOfText1(ByVal Text1 As String, ByVal xDiff As Single, ByVal yDiff As Single, ByVal AllPoints As Boolean) As String
        Dim Parts() As String = Text1.Split(";"c)
        Dim Items() As String
        Dim i, j As Integer

        For i = 0 To Parts.Length - 1
            Items = Parts(i).Split(","c)
            For j = 0 To Items.Length - 2 Step 2
                If Not AllPoints AndAlso (i > 0 Or j > 0) Then Exit For
                Items(j) = CStr(CSng(Items(j)) + xDiff)
                Items(j + 1) = CStr(CSng(Items(j + 1)) + yDiff)
            Next
            Parts(i) = String.Join(",", Items)
        Next
        Return String.Join(";", Parts)
    End Function

    ''' <summary>
    ''' Gives the selected object the size of a drag: myRect runs from the fixed point to the
    ''' mouse. Lines, Beziers and right angled triangles are rebuilt from PosFixed to PosNow in
    ''' Text1. The bounding rectangle is the object's selection frame.
    ''' </summary>
    Private Sub CalculateObjectSize(ByVal myRect As RectangleF, ByVal Text1 As String, ByVal PosNow As PointF, ByVal PosFixed As PointF)
        Dim iObject As Integer = SelectedObjects.Pointer(0)
        Dim Frame As RectangleF
        Dim TwoPoints As New RectangleF(PosFixed.X, PosFixed.Y, PosNow.X - PosFixed.X, PosNow.Y - PosFixed.Y)

        If iObject = NO_POINTER Then Exit Sub
        With ScreenObjects(pbDrawIndex).Objects(iObject)
            If isComplexObjectInProgress(.Type) Or isHieroGlyphSelected(.Type) Then Exit Sub
            Select Case .Type
                Case 200, 900
                    .BlackBox = getPositiveRectangle(New RectangleF(myRect.X, myRect.Y, myRect.Width, 0))
                Case 201, 901
                    .BlackBox = getPositiveRectangle(New RectangleF(myRect.X, myRect.Y, 0, myRect.Height))
                Case 202, 307
                    .Text1 = PosFixed.X & "," & PosFixed.Y & ";" & PosNow.X & "," & PosNow.Y
                    .BlackBox = getPositiveRectangle(TwoPoints)
                Case 204
                    .Text1 = calculateTwoBezierDragpoints(PosFixed.X & "," & PosFixed.Y & ",0,0,0,0," & PosNow.X & "," & PosNow.Y)
                    .BlackBox = getPositiveRectangle(TwoPoints)
                Case Else
                    .BlackBox = getPositiveRectangle(myRect)
            End Select
            .BoundingRectangle = .BlackBox
        End With
        Select Case ScreenObjects(pbDrawIndex).Objects(iObject).Type
            Case 204, 307
            Case Else
                Frame = getSelectionFrameForOneObject(iObject)
                If Not Frame.IsEmpty Then ScreenObjects(pbDrawIndex).Objects(iObject).BoundingRectangle = Frame
        End Select
    End Sub

    ''' <summary>
    ''' After a new object was drawn: the selection frame is put around it, ready for its grips.
    ''' </summary>
    Private Sub CalculateDragObjectsOnMouseUp(ByVal e_x As Single, ByVal e_y As Single)
        Dim iObject As Integer = SelectedObjects.Pointer(0)

        If iObject = NO_POINTER Then Exit Sub
        With DragObjects(pbDrawIndex)
            .Objects(CursorFrame).Rectangle = getPositiveRectangle(ScreenObjects(pbDrawIndex).Objects(iObject).BoundingRectangle)
            .Objects(CursorFrame).State = ObjectVisible
            .MouseOnDragObject = CursorFrame
        End With
    End Sub

    ''' <summary>
    ''' Selects every drawn object that lies wholly inside the rubber band and returns the
    ''' rectangle around them; with none, the selection is empty (-1) and the result is empty.
    ''' </summary>
    Private Function getObjectsInsideSelectionFrame(ByVal SelectionFrame As RectangleF) As RectangleF
        Dim Inside As RectangleF
        Dim ObjectRectangle As RectangleF
        Dim i As Integer
        Dim n As Integer = 0

        ReDim SelectedObjects.Pointer(0)
        SelectedObjects.Pointer(0) = NO_POINTER
        If ScreenObjects(pbDrawIndex).Objects Is Nothing Then Return Inside

        For i = 0 To ScreenObjects(pbDrawIndex).Objects.Length - 1
            With ScreenObjects(pbDrawIndex).Objects(i)
                ObjectRectangle = getPositiveRectangle(.BoundingRectangle)
                If .State = 0 AndAlso SelectionFrame.Contains(ObjectRectangle) Then
                    ReDim Preserve SelectedObjects.Pointer(n)
                    SelectedObjects.Pointer(n) = i
                    If n = 0 Then
                        Inside = ObjectRectangle
                    Else
                        Inside = RectangleF.Union(Inside, ObjectRectangle)
                    End If
                    n += 1
                End If
            End With
        Next
        Return Inside
    End Function

    ''' <summary>
    ''' The size grip of a right angled triangle sits at its second point (the one the drag
    ''' moves), inside the corner whichever way the triangle was drawn.
    ''' </summary>
    Private Sub correctSizeGripFrame1()
        Dim Points() As PointF = getPointsFromText1(ScreenObjects(pbDrawIndex).Objects(SelectedObjects.Pointer(0)).Text1)

        With DragObjects(pbDrawIndex).Objects(2)
            .Rectangle.X = Points(1).X
            .Rectangle.Y = Points(1).Y
            .Rectangle.Width = SizeGripWidth
            .Rectangle.Height = SizeGripWidth
            If Points(1).X >= Points(0).X Then .Rectangle.X -= SizeGripWidth
            If Points(1).Y >= Points(0).Y Then .Rectangle.Y -= SizeGripWidth
        End With
    End Sub

    ''' <summary>
    ''' The two Bezier handles are the control points (values 2 to 5) of segment iSegment.
    ''' </summary>
    Private Sub setTwoBezierDragPoints(ByVal iSegment As Integer, ByVal Text1 As String)
        Dim Items() As String = Text1.Split(";"c)(iSegment).Split(","c)

        With DragObjects(pbDrawIndex)
            ReDim .TwoBezierDragPoints(1)
            .TwoBezierDragPoints(0) = New PointF(CSng(Items(2)), CSng(Items(3)))
            .TwoBezierDragPoints(1) = New PointF(CSng(Items(4)), CSng(Items(5)))
            .TwoBezierDragPointsPointer = 0
        End With
    End Sub

#End Region

#Region "Deleting Drag Points of Objects"

    ''' <summary>
    ''' The twin of InsertDragPoint: removes the anchor point under the press. Point lines keep
    ''' two points and closed point shapes three; Bezier lines join the two segments at the point
    ''' and keep one (open) or two (closed) segments. Returns False when nothing was removed.
    ''' </summary>
    Private Function DeleteDragPoint() As Boolean
        Dim iSeledObj As Integer = SelectedObjects.Pointer(0)
        Dim clickedPoint As Integer
        Dim objType As Integer
        Dim strItems() As String
        Dim First() As String
        Dim Second() As String
        Dim Points As New List(Of PointF)
        Dim Segments As New List(Of String)
        Dim strText As String = ""
        Dim Separator As String = ""

        If iSeledObj = NO_POINTER Then Return False
        If DragObjects(pbDrawIndex).AnchorPoints Is Nothing Then Return False
        clickedPoint = getClickedDragPoint()
        If clickedPoint = -1 Then Return False
        objType = ScreenObjects(pbDrawIndex).Objects(iSeledObj).Type

        Select Case objType
            Case ObjFreeformLine, ObjBezier, ObjFreeformFigure, ObjSimplebezier
                Points.AddRange(DragObjects(pbDrawIndex).AnchorPoints)
                Select Case objType
                    Case ObjFreeformLine, ObjBezier
                        If Points.Count <= 2 Then Return False
                    Case Else
                        If Points.Count <= 3 Then Return False
                End Select
                ObjectsToStackBeforeAction(vgEditObject)
                Points.RemoveAt(clickedPoint)
                For Each P As PointF In Points
                    strText &= Separator & P.X & "," & P.Y
                    Separator = ";"
                Next
                ScreenObjects(pbDrawIndex).Objects(iSeledObj).Text1 = strText
                DragObjects(pbDrawIndex).AnchorPoints = Points.ToArray
                DragObjects(pbDrawIndex).AnchorPointsPointer = 0

            Case ObjPolySimplebezier, ObjPolyBezier
                Segments.AddRange(ScreenObjects(pbDrawIndex).Objects(iSeledObj).Text1.Split(";"c))
                Select Case objType
                    Case ObjPolySimplebezier
                        If Segments.Count <= 1 Then Return False
                    Case Else
                        If Segments.Count <= 2 Or clickedPoint >= Segments.Count Then Return False
                End Select
                ObjectsToStackBeforeAction(vgEditObject)
                If objType = ObjPolySimplebezier And clickedPoint = 0 Then
                    ' the open line now starts at the next anchor
                    Segments.RemoveAt(0)
                ElseIf objType = ObjPolySimplebezier And clickedPoint >= Segments.Count Then
                    ' the open line now ends at the previous anchor
                    Segments.RemoveAt(Segments.Count - 1)
                Else
                    ' the segment ending at the anchor and the one starting there become one:
                    ' start and first handle of the first, second handle and end of the second
                    Dim iBefore As Integer = clickedPoint - 1
                    If iBefore < 0 Then iBefore = Segments.Count - 1
                    First = Segments(iBefore).Split(","c)
                    Second = Segments(clickedPoint).Split(","c)
                    Segments(iBefore) = First(0) & "," & First(1) & "," & First(2) & "," & First(3) & "," &
                                        Second(4) & "," & Second(5) & "," & Second(6) & "," & Second(7)
                    Segments.RemoveAt(clickedPoint)
                End If
                ScreenObjects(pbDrawIndex).Objects(iSeledObj).Text1 = String.Join(";", Segments.ToArray)
                Select Case objType
                    Case ObjPolySimplebezier : ShowOpenBezierDragPoints()
                    Case Else : ShowBezierDragPoints()
                End Select

            Case Else
                Return False
        End Select

        ' The frame and bounds follow the points that are left, as after dragging an anchor.
        With ScreenObjects(pbDrawIndex).Objects(iSeledObj)
            .BlackBox = getSelectionFrameForOneObject(iSeledObj)
            .BoundingRectangle = .BlackBox
            DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = .BlackBox
        End With
        ObjectsToStackAfterAction(vgEditObject)
        Return True
    End Function

#End Region

#Region "Drawing Shapes"

    Private Sub btnShapesTriangle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnShapesTriangle.Paint
        Dim sPenMargin As Integer = 7
        btnShapesTriangle.Text = ""

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.DrawPolygon(System.Drawing.Pens.Black, New Point() {
            New Point(btnShapesTriangle.Width \ 2, sPenMargin),
            New Point(btnShapesTriangle.Width - sPenMargin, btnShapesTriangle.Height - sPenMargin),
            New Point(sPenMargin, btnShapesTriangle.Height - sPenMargin)})
    End Sub

    Private Sub btnShapesRightAngledTriangle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnShapesRightAngledTriangle.Paint
        Dim sPenMargin As Integer = 7
        btnShapesRightAngledTriangle.Text = ""

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.DrawPolygon(System.Drawing.Pens.Black, New Point() {
            New Point(sPenMargin, sPenMargin),
            New Point(btnShapesRightAngledTriangle.Width - sPenMargin, btnShapesRightAngledTriangle.Height - sPenMargin),
            New Point(sPenMargin, btnShapesRightAngledTriangle.Height - sPenMargin)})
    End Sub

    Private Sub btnShapesRhombus_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnShapesRhombus.Paint
        Dim sPenMargin As Integer = 6
        btnShapesRhombus.Text = ""

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.DrawPolygon(System.Drawing.Pens.Black, New Point() {
            New Point(btnShapesRhombus.Width \ 2, sPenMargin),
            New Point(btnShapesRhombus.Width - sPenMargin, btnShapesRhombus.Height \ 2),
            New Point(btnShapesRhombus.Width \ 2, btnShapesRhombus.Height - sPenMargin),
            New Point(sPenMargin, btnShapesRhombus.Height \ 2)})
    End Sub

    Private Sub btnShapesTrapeze_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnShapesTrapeze.Paint
        Dim sPenMargin As Integer = 6
        btnShapesTrapeze.Text = ""

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.DrawPolygon(System.Drawing.Pens.Black, New Point() {
            New Point(2 * sPenMargin, 2 * sPenMargin),
            New Point(btnShapesTrapeze.Width - 2 * sPenMargin, 2 * sPenMargin),
            New Point(btnShapesTrapeze.Width - sPenMargin, btnShapesTrapeze.Height - 2 * sPenMargin),
            New Point(sPenMargin, btnShapesTrapeze.Height - 2 * sPenMargin)})
    End Sub

#End Region

End Class
