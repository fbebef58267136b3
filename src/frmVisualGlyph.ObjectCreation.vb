' Finishes and extends drawing objects stored in ScreenObjects(pbDrawIndex).Objects, with
' DragObjects(pbDrawIndex) holding the editable anchor points shown for the selected object.
' Closing an in-progress complex shape rebuilds its anchors from Text1, computes its bounds, and
' switches its temporary type to the finished type. Inserting a drag point either adds a midpoint
' to a line or splits one bezier segment in two, then rewrites Text1 so the text and AnchorPoints
' stay in step. The Create routines fill the slot at iCurrentObject from form controls and start
' each object as a small square black box at the click point. Geometry lives in Text1 as
' ';'-separated segments of ','-separated numbers, and both closing and insertion parse and
' regenerate that format.
Option Compare Text
Imports VisualGlyphPlus.modDrawVectorGlyph
Imports VisualGlyphPlus.modBezierVertices
Imports VisualGlyphPlus.modVisualGlyph
Imports VisualGlyphPlus.modGeneral
Imports VisualGlyphPlus.modCurveBounds
Imports VisualGlyphPlus.modPageFormat
Imports VisualGlyphPlus.modAngleMagnitude
Imports VisualGlyphPlus.modObjects

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Low Level Objects - Declarations"
#Region "General Properties"
#End Region
#End Region
#Region "Complex Object - Closing"

    ''' <summary>
    ''' Closes the first selected object if it is still being built; the change is recorded for
    ''' undo, the file is marked unsaved and the canvas is redrawn.
    ''' </summary>
    Public Sub CloseComplexObject()

        Dim objType As Integer
        Dim flag As Boolean
        Dim Points(-1) As PointF
        Dim lineWidth As Single
        Dim strText1() As String
        Dim strItems() As String
        Dim strItem() As String

        ' Cleared on every call, even when the selected object turns out not to be in progress.
        SelectedObjects.newObjectType = -1

        lblResetInfo.Visible = False

        Dim iSeledObj As Integer        ' identify index of selected shape in array Objects()
        ' Only the first selected object is handled, so Pointer(0) must be a valid index into
        ' Objects.
        iSeledObj = SelectedObjects.Pointer(0)
        Dim strTextPoints As String
        objType = ScreenObjects(pbDrawIndex).Objects(iSeledObj).Type

        ' When the type is not an in-progress kind, the call ends here after only clearing the
        ' new-object type and hiding the label.
        flag = isComplexObjectInProgress(objType)
        If flag Then
            With ScreenObjects(pbDrawIndex)
                strTextPoints = .Objects(iSeledObj).Text1
                ' The anchors are rebuilt from the stored text, so DragObjects shows exactly what
                ' Text1 holds.
                Points = getPointsFromText1(strTextPoints)
                strText1 = strTextPoints.Split(";")
                DragObjects(pbDrawIndex).AnchorPoints = Points
                Select Case objType
                    Case SimpleSimplepolybezier
                        ' A simple polybezier's Text1 has N segments of eight numbers (four x,y
                        ' pairs); the anchor array is resized to upper bound N and slot N gets
                        ' fields 6 and 7 of the last segment, its end point. With 3 segments, slot
                        ' 3 holds the third segment's end.
                        ReDim Preserve DragObjects(pbDrawIndex).AnchorPoints(strText1.Length)
                        strItem = strText1(strText1.Length - 1).Split(",")
                        DragObjects(pbDrawIndex).AnchorPoints(strText1.Length).X = CSng(strItem(6))
                        DragObjects(pbDrawIndex).AnchorPoints(strText1.Length).Y = CSng(strItem(7))
                End Select
                With DragObjects(pbDrawIndex)
                    .Objects(eObj.Circle).State = EditOff
                    .Objects(eObj.Circle).Type = eDragObj.Circle
                    ' Editing restarts at the first anchor.
                    .AnchorPointsPointer = 0
                End With

                lineWidth = ScreenObjects(pbDrawIndex).Objects(iSeledObj).LineWidth
                Select Case objType
                    Case SimplePolyline, SimplePolygon
                        With ScreenObjects(pbDrawIndex).Objects(iSeledObj)
                            Points = getPointsFromText1(.Text1)
                            ' The exact polygon bounds include the line width; the black box, the
                            ' bounding rectangle and the drag bounding frame all get the same
                            ' rectangle.
                            .BlackBox = getExactBoundsPolygon(Points, .LineWidth)
                            .BoundingRectangle = .BlackBox
                            DragObjects(pbDrawIndex).Objects(eObj.BoundingFrame).Rectangle = .BlackBox
                            ' Switching the in-progress type to its finished counterpart is what
                            ' turns the shape into a normal editable object.
                            Select Case objType
                                Case SimplePolyline : .Type = ObjFreeformLine
                                Case SimplePolygon : .Type = ObjFreeformFigure
                            End Select
                        End With
                    Case SimpleBezier, SimpleSimplebezier
                        Dim rectF As RectangleF
                        ' Both bezier kinds are measured with the ObjBezier rule, using the
                        ' anchors parsed from Text1.
                        rectF = getExactBoundsCurve(ObjBezier, Points, lineWidth)
                        With ScreenObjects(pbDrawIndex).Objects(iSeledObj)
                            .BlackBox = rectF
                            .BoundingRectangle = rectF
                            DragObjects(pbDrawIndex).Objects(eObj.BoundingFrame).Rectangle = rectF
                            DragObjects(pbDrawIndex).Objects(eObj.BoundingFrame).State = EditOff
                            Select Case objType
                                Case SimpleBezier : .Type = ObjBezier
                                Case SimpleSimplebezier : .Type = ObjSimplebezier
                            End Select
                        End With

                    Case SimplePolybezier, SimpleSimplepolybezier
                        With ScreenObjects(pbDrawIndex).Objects(iSeledObj)
                            Dim strText As String
                            strText = .Text1

                            Select Case objType
                                Case SimplePolybezier
                                    .Type = ObjPolyBezier
                                    ' closeBezierPoints rewrites the text, and it is stored back
                                    ' before the bounds are taken from Text1 below.
                                    strText = closeBezierPoints(strText)
                                    .Text1 = strText
                                Case SimpleSimplepolybezier
                                    .Type = ObjPolySimplebezier
                                    strItems = strText.Split(";")
                                    strItem = strItems(strItems.Length - 1).Split(",")
                                    strText = strText & ";" & strItem(6) & "," & strItem(7)
                            End Select
                            Dim rect As RectangleF
                            rect = getSelectionFrameForOneObject(iSeledObj)
                            iSeledObj = SelectedObjects.Pointer(0)
                            Dim outerRectC As RectangleF
                            Dim rectA As Rectangle
                            Dim exactBoundsRectC As RectangleF
                            With ScreenObjects(pbDrawIndex).Objects(iSeledObj)
                                ' The bounds are computed from the stored Text1, not from the
                                ' local text built in the branch above.
                                strText = .Text1
                                lineWidth = .LineWidth
                                ' getOuterBoundsBeziers needs a Graphics; one is made from the
                                ' picture box and disposed by the Using block.
                                Using g As Graphics = pbDraw(pbDrawIndex).CreateGraphics
                                    outerRectC = getOuterBoundsBeziers(g, strText)
                                End Using
                                ' The anchor polygon's bounds, converted to an integer Rectangle,
                                ' are passed with the outer bounds and line width to get the exact
                                ' bounds.
                                rectA = RectFtoRect(getBoundingRectanglePolygon(DragObjects(pbDrawIndex).AnchorPoints))
                                exactBoundsRectC = getExactBoundsBeziers(strText, rectA, outerRectC, lineWidth)
                            End With
                            .BlackBox = exactBoundsRectC
                            .BoundingRectangle = .BlackBox

                            DragObjects(pbDrawIndex).Objects(eObj.BoundingFrame).Rectangle = exactBoundsRectC
                            ' The two bezier drag handles are seeded from segment 0 of the text.
                            setTwoBezierDragPoints(0, strText)

                            DragObjects(pbDrawIndex).Objects(eObj.TwoBeziersFrame).State = EditOff
                        End With
                End Select
                ' The undo snapshot is taken only after the object is complete.
                ObjectsToStackAfterAction(ActionTypeEnum.CreateObject)
                FileSaved = False
                pbDraw(pbDrawIndex).Invalidate()
            End With
        End If


    End Sub

#End Region
#Region "Adding Drag Points to Objects"

    ''' <summary>
    ''' Adds an anchor next to the clicked one on the selected object and rewrites its Text1. The
    ''' result is set to True at the start and never changed.
    ''' </summary>
    Private Function InsertDragPoint() As Boolean
        Dim flag As Boolean
        Dim P1 As PointF
        Dim P2 As PointF
        Dim p_3 As PointF
        Dim p_4 As PointF
        Dim k As Integer
        Dim clickedPoints As Integer
        Dim P_0 As PointF
        Dim P_1 As PointF
        Dim newlastPoint As Integer
        Dim j As Integer
        Dim Bezier As structOneBezier
        Dim Beziers As structTwoBeziers
        Dim lastPointOnly As Boolean
        Dim PointN As PointF
        Dim objType As Integer
        Dim iSeledObj As Integer        ' identify index of selected shape in array Objects()
        Dim strText1 As String
        Dim strText As String
        Dim strItems() As String
        Dim strItem() As String
        Dim Points() As PointF
        InsertDragPoint = True
        flag = True

        ' Paired with the snapshot at the end, so the whole edit, whichever branch runs, is one
        ' undo step.
        ObjectsToStackBeforeAction(ActionTypeEnum.AddDragPoint)


        iSeledObj = SelectedObjects.Pointer(0)
        objType = ScreenObjects(pbDrawIndex).Objects(iSeledObj).Type
        ' Index of the anchor under the mouse; the new point goes after it.
        clickedPoints = getClickedDragPoint()
        Select Case objType

            Case ObjFreeformFigure, ObjSimplebezier
                With DragObjects(pbDrawIndex)
                    ' The array grows by one and anchors after the clicked one shift up. Example:
                    ' A,B,C with a click on 0 becomes A,A,B,C, then slot 1 gets the midpoint:
                    ' A,M,B,C.
                    newlastPoint = .AnchorPoints.Length
                    ReDim Preserve .AnchorPoints(newlastPoint)
                    clickedPoints += 1

                    For j = newlastPoint To clickedPoints Step -1
                        .AnchorPoints(j) = .AnchorPoints(j - 1)
                    Next j
                    ' After the loop j is the original clicked index, and P_1 is the anchor that
                    ' followed it, so the clicked anchor must have a successor.
                    P_0 = .AnchorPoints(j)
                    P_1 = .AnchorPoints(clickedPoints + 1)
                    .AnchorPoints(clickedPoints) = getMiddlePoint(P_0, P_1)
                    strText = ""
                    strText1 = ""
                    ' Text1 is rebuilt as "x,y;x,y;..." from every anchor, keeping text and
                    ' anchors equal.
                    For j = 0 To .AnchorPoints.Length - 1
                        strText &= strText1 & .AnchorPoints(j).X & "," & .AnchorPoints(j).Y
                        strText1 = ";"
                    Next j
                    ScreenObjects(pbDrawIndex).Objects(iSeledObj).Text1 = strText
                    With DragObjects(pbDrawIndex)
                        ' The pointer advances by one.
                        .AnchorPointsPointer += 1
                    End With
                End With

            Case ObjFreeformLine, ObjBezier
                ' On open lines and beziers, a click on the last anchor appends a point instead,
                ' since the shift branch reads the anchor after the clicked one.
                lastPointOnly = isMouseOnLastDragPoint(MouseXY.xDown, MouseXY.yDown)
                If Not lastPointOnly Then
                    With DragObjects(pbDrawIndex)
                        newlastPoint = .AnchorPoints.Length
                        ReDim Preserve .AnchorPoints(newlastPoint)
                        clickedPoints += 1
                        For j = newlastPoint To clickedPoints Step -1
                            .AnchorPoints(j) = .AnchorPoints(j - 1)
                        Next j
                        P_0 = .AnchorPoints(j)
                        P_1 = .AnchorPoints(clickedPoints + 1)
                        .AnchorPoints(clickedPoints) = getMiddlePoint(P_0, P_1)
                        strText = ""
                        strText1 = ""
                        For j = 0 To DragObjects(pbDrawIndex).AnchorPoints.Length - 1
                            strText &= strText1 & .AnchorPoints(j).X & "," & .AnchorPoints(j).Y
                            strText1 = ";"
                        Next j

                        ScreenObjects(pbDrawIndex).Objects(iSeledObj).Text1 = strText
                        .AnchorPointsPointer += 1
                    End With
                ElseIf lastPointOnly = flag Then
                    With DragObjects(pbDrawIndex)
                        newlastPoint = .AnchorPoints.Length

                        ReDim Preserve .AnchorPoints(newlastPoint)
                        P_0 = .AnchorPoints(clickedPoints)
                        P_1 = .AnchorPoints(0)
                        ' The new end point is the midpoint of the clicked last anchor and the
                        ' first anchor: last (10,0) and first (0,0) give (5,0). Text1 is extended
                        ' by one pair rather than rebuilt, and the pointer moves to the new
                        ' anchor.
                        .AnchorPoints(newlastPoint) = getMiddlePoint(P_0, P_1)
                        strText = ScreenObjects(pbDrawIndex).Objects(iSeledObj).Text1 &
                             ";" & .AnchorPoints(newlastPoint).X & "," & .AnchorPoints(newlastPoint).Y
                        ScreenObjects(pbDrawIndex).Objects(iSeledObj).Text1 = strText
                        DragObjects(pbDrawIndex).AnchorPointsPointer = newlastPoint
                    End With
                End If

            ' For poly beziers the clicked segment is split in two rather than bisected with a
            ' straight midpoint.
            Case ObjPolySimplebezier, ObjPolyBezier
                ReDim Points(1)
                With DragObjects(pbDrawIndex)
                    newlastPoint = .AnchorPoints.Length
                    ' Set before the shift, so it still names the clicked anchor.
                    .AnchorPointsPointer = clickedPoints
                    ReDim Preserve .AnchorPoints(newlastPoint)
                    clickedPoints += 1

                    For j = newlastPoint To clickedPoints Step -1
                        .AnchorPoints(j) = .AnchorPoints(j - 1)
                    Next j

                    P_0 = .AnchorPoints(.AnchorPointsPointer)

                    strText = ScreenObjects(pbDrawIndex).Objects(iSeledObj).Text1
                    strItems = strText.Split(";")
                    ' The segment list grows and shifts like the anchors. The segment at the
                    ' original clicked index ends up in both that slot and the next, ready to be
                    ' replaced by the two halves.
                    ReDim Preserve strItems(strItems.Length)
                    For k = strItems.Length - 1 To clickedPoints Step -1
                        strItems(k) = strItems(k - 1)
                    Next k
                    ' Each segment holds eight numbers, read as the four control points P1 to P4.
                    strItem = strItems(clickedPoints).Split(",")
                    P1.X = CSng(strItem(0))
                    P1.Y = CSng(strItem(1))
                    P2.X = CSng(strItem(2))
                    P2.Y = CSng(strItem(3))
                    p_3.X = CSng(strItem(4))
                    p_3.Y = CSng(strItem(5))
                    p_4.X = CSng(strItem(6))
                    p_4.Y = CSng(strItem(7))
                    Select Case objType
                        Case ObjPolySimplebezier
                            PointN = .AnchorPoints(.AnchorPointsPointer + 2)
                        Case ObjPolyBezier
                            PointN = New PointF(p_4.X, p_4.Y)
                    End Select
                    Bezier.P1 = P1
                    Bezier.P2 = P2
                    Bezier.P3 = p_3
                    Bezier.P4 = p_4
                    ' The first half from SplitBezier replaces the segment at the original index
                    ' and the second half the one after it. P4_1, where the halves meet, fills the
                    ' anchor slot opened by the shift.
                    Beziers = SplitBezier(Bezier)

                    strItems(clickedPoints - 1) = Beziers.P1_1.X & "," & Beziers.P1_1.Y & "," &
                              Beziers.P2_1.X & "," & Beziers.P2_1.Y & "," &
                              Beziers.P3_1.X & "," & Beziers.P3_1.Y & "," &
                              Beziers.P4_1.X & "," & Beziers.P4_1.Y

                    strItems(clickedPoints) = Beziers.P1_2.X & "," & Beziers.P1_2.Y & "," &
                              Beziers.P2_2.X & "," & Beziers.P2_2.Y & "," &
                              Beziers.P3_2.X & "," & Beziers.P3_2.Y & "," &
                              Beziers.P4_2.X & "," & Beziers.P4_2.Y
                    ' The inner control points of the second half become the two bezier drag
                    ' handles.
                    Points(0) = Beziers.P2_2
                    Points(1) = Beziers.P3_2
                    .AnchorPoints(.AnchorPointsPointer + 1) = Beziers.P4_1

                    strText = ""
                    strText1 = ""
                    For j = 0 To strItems.Length - 1
                        strText &= strText1 & strItems(j)
                        strText1 = ";"
                    Next j
                    ReDim DragObjects(pbDrawIndex).TwoBezierDragPoints(1)
                    DragObjects(pbDrawIndex).TwoBezierDragPoints = Points
                    ' The pointer moves from the clicked anchor to the new one.
                    .AnchorPointsPointer += 1
                    ScreenObjects(pbDrawIndex).Objects(iSeledObj).Text1 = strText
                End With
        End Select
        ObjectsToStackAfterAction(ActionTypeEnum.AddDragPoint)


    End Function

#End Region
#Region "Create Image, Text Objects or Rubric/Destroyed"

    ''' <summary>
    ''' Fills the current slot with a bitmap glyph at the click. Text1 holds "width,height" from
    ''' BitmapGlyph's rectangle, and Text3 holds the transparency choice as "True" or "False". Only
    ''' X and Y of BoundingRectangle are set here.
    ''' </summary>
    Private Sub CreateBitmapGlyph(ByVal xDown As Single, ByVal yDown As Single)
        ' Create bitmap glyph object
        Dim width As Single
        Dim height As Single
        width = BitmapGlyph.BoundingRectangle.Width
        height = BitmapGlyph.BoundingRectangle.Height
        With ScreenObjects(pbDrawIndex)
            Dim iCurrentObject As Integer
            iCurrentObject = .iCurrentObject
            With .Objects(iCurrentObject)
                .State = ObjDefault
                .Type = ObjBitmap
                .BoundingRectangle.X = xDown
                .BoundingRectangle.Y = yDown

                .BlackBox.X = xDown
                .BlackBox.Y = yDown
                .BlackBox.Width = SizeGripWidth
                .BlackBox.Height = SizeGripWidth
                .Text1 = CStr(width) & "," & CStr(height)
                .Text2 = BitmapGlyph.FileName
                .Text3 = Me.rbImgTransparenscyYes.Checked.ToString

            End With

        End With

    End Sub

    ''' <summary>
    ''' Fills the current slot with an image object; Text1 holds "x,y,width,height", using the click
    ''' point and CreateBitmapImage's bitmap size.
    ''' </summary>
    Private Sub CreateImageObject(ByVal FileName As String, _
        ByVal xDown As Single, ByVal yDown As Single)
        Dim iCurrentObject As Integer
        iCurrentObject = ScreenObjects(pbDrawIndex).iCurrentObject
        With ScreenObjects(pbDrawIndex)
            With .Objects(iCurrentObject)
                .State = ObjDefault
                .Type = ObjObjectImage
                .BlackBox.X = xDown
                .BlackBox.Y = yDown
                .BlackBox.Width = SizeGripWidth
                .BlackBox.Height = SizeGripWidth
                .BoundingRectangle = .BlackBox
                .Text1 = CStr(xDown & "," & yDown & "," & CreateBitmapImage.BitmapSize.Width & "," & CreateBitmapImage.BitmapSize.Height)
                .Text2 = FileName

                ' Select Case True takes the first checked button, giving "Yes,alpha" or
                ' "No,alpha"; if neither is checked, Text3 is left as it was.
                Select Case True
                    Case rbTransparenscyYes.Checked : .Text3 = "Yes," & tbAlpha.Value
                    Case rbTransparenscyNo.Checked : .Text3 = "No," & tbAlpha.Value
                End Select
            End With

        End With

    End Sub

    ''' <summary>
    ''' Fills the current slot with an object of the given Type at the click point. Only Types 400,
    ''' 401 and 402 set Text1; any other Type leaves it unchanged.
    ''' </summary>
    Private Sub CreateRubricDestroyedObject(ByVal Type As Short, _
               ByVal xDown As Single, ByVal yDown As Single)
        Dim iCurrentObject As Integer
        iCurrentObject = ScreenObjects(pbDrawIndex).iCurrentObject
        With ScreenObjects(pbDrawIndex)
            With .Objects(iCurrentObject)
                .State = ObjDefault
                .Type = Type
                .BlackBox.X = xDown
                .BlackBox.Y = yDown
                .BlackBox.Width = SizeGripWidth
                .BlackBox.Height = SizeGripWidth
                .BoundingRectangle = .BlackBox

                Select Case Type
                    Case 401, 402
                        .Text1 = Destroyed.Number.ToString
                    Case 400
                        .Text1 = Rubric.Number.ToString
                End Select
            End With
        End With

    End Sub

#End Region
#Region "Low Level Object Creation - Text, Formatted Text, Text with Effects"

    ''' <summary>
    ''' Fills the current slot with a plain text object from the text controls; the colour goes into
    ''' BorderColor as an ARGB integer.
    ''' </summary>
    Private Sub CreateTextObject(ByVal xDown As Single, ByVal yDown As Single)
        Dim iCurrentObject As Integer
        Dim font As String = ""
        Dim FontName As String = ""
        iCurrentObject = ScreenObjects(pbDrawIndex).iCurrentObject
        ' Only these three names are matched; any other text leaves the stored style empty and
        ' TextProperties.FontStyle unchanged.
        Select Case cbFontStyle.Text
            Case "Regular"
                font = "Regular"
                TextProperties.FontStyle = FontStyle.Regular
            Case "Bold"
                font = "Bold"
                TextProperties.FontStyle = FontStyle.Bold
            Case "Italic"
                font = "Italic"
                TextProperties.FontStyle = FontStyle.Italic
        End Select
        FontName = cbFontNames.Text
        With ScreenObjects(pbDrawIndex)
            With .Objects(iCurrentObject)
                .State = ObjDefault
                .Layer = LyrDefault
                .Type = ObjText
                .FontStyle = font
                ' CSng throws if the size box does not hold a number.
                .FontSize = CSng(cbFontSizes.Text)
                .BlackBox.X = xDown
                .BlackBox.Y = yDown
                .BlackBox.Width = SizeGripWidth
                .BlackBox.Height = SizeGripWidth
                .BoundingRectangle = .BlackBox
                .Angle = TextProperties.RotationAngle
                .Mirror = TextProperties.Mirror
                .Text1 = tbInputText.Text
                .Text2 = FontName
                ' The centring choice is stored as "True" or "False".
                .Text3 = CStr(chkCenterText.Checked)
                .BorderColor = TextProperties.Color.ToArgb
            End With

        End With

    End Sub

    ''' <summary>
    ''' Copies the text-effects preview into the current slot; Angle starts at 0.
    ''' </summary>
    Private Sub CreateTextWithEffectsObject(ByVal xDown As Single, ByVal yDown As Single)
        Dim iCurrentObject As Integer
        iCurrentObject = ScreenObjects(pbDrawIndex).iCurrentObject
        With ScreenObjects(pbDrawIndex)
            With .Objects(iCurrentObject)
                .State = ObjDefault
                .Layer = LyrDefault
                .Type = ObjTextWithEffects
                .BlackBox.X = xDown
                .BlackBox.Y = yDown
                .BlackBox.Width = SizeGripWidth
                .BlackBox.Height = SizeGripWidth
                .BoundingRectangle = .BlackBox
                .LineWidth = TextEffectsPreview.LineWidth
                .Text1 = TextEffectsPreview.Text
                ' The line width is kept both in LineWidth and after the last ';' of Text2.
                .Text2 = TextEffectsPreview.ShadowAndBrushesString & ";" & TextEffectsPreview.LineWidth
                .Text3 = TextEffectsPreview.FontString
                .Angle = 0
            End With

        End With
    End Sub

    ''' <summary>
    ''' Fills the current slot with formatted text, whose content is the single string in Text1.
    ''' </summary>
    Private Sub CreateFormattedText(ByVal xDown As Single, ByVal yDown As Single)
        Dim iCurrentObject As Integer
        iCurrentObject = ScreenObjects(pbDrawIndex).iCurrentObject
        With ScreenObjects(pbDrawIndex)
            With .Objects(iCurrentObject)
                .State = ObjDefault
                .Layer = LyrDefault

                .Type = ObjFormattedText

                .BlackBox.X = xDown
                .BlackBox.Y = yDown
                ' This black box starts ten grip widths square, larger than the other new objects;
                ' only X and Y of the bounding rectangle are set.
                .BlackBox.Width = 10 * SizeGripWidth
                .BlackBox.Height = 10 * SizeGripWidth
                .BoundingRectangle.X = xDown
                .BoundingRectangle.Y = yDown
                .Text1 = FormattedTextBackground.FormattedTextString
                .LineWidth = 0
                .Angle = 0
            End With

        End With

    End Sub
#End Region
End Class
