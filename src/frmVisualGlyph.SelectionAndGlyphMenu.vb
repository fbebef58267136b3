' Handles mouse-up events on the glyph drawing canvas and runs the glyph context-menu commands for
' the canvas chosen by pbDrawIndex. The routines share ScreenObjects(pbDrawIndex),
' DragObjects(pbDrawIndex) and SelectedObjects, and SelectedObjects.Pointer(0) is the object they
' work on. SeekNextObject finds the object under a click and, through RotatePointer, steps through
' overlapping objects on repeated clicks. MouseUpClickOnNoDragObject, SelectOneObject,
' ActivateDragPoints and MouseUpClickOnDragObject set, place or reset the selection frame and
' grips by the object's Type code. The menu handlers wrap each edit between
' ObjectsToStackBeforeAction(2) and ObjectsToStackAfterAction(2), hide frmHieroglyphs while their
' dialogs are open, and reapply the object through setGlyphProperties.
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Runtime.Serialization.Formatters.Binary

Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Finishes a drag that ended on a drag point of the selected object. Every drag object is
    ''' deactivated first. Then, depending on the object's Type code, chosen drag objects are set to
    ''' State 0 or the selection frame is rebuilt. A TypeOfDragPoint of -1 only deactivates, and the
    ''' canvas is repainted in every case.
    ''' </summary>
    Private Sub MouseUpClickOnDragObject(ByVal TypeOfDragPoint As Integer, ByVal e_x As Single, ByVal e_y As Single)
        Dim BlackBoxOld As RectangleF
        Dim BlackBoxNew As RectangleF
        Dim ObjectPointer As Integer
        Dim Delta As Single 'Verschiebung des g"ammelnden Startpunktes von Einzelteichen zum letzten echten Punkt
        Dim ScreenObjectsLast As RectangleF ' Das Viereck, in dem das Objekt liegt, mu"ss letzte Position oder Ursprungsposition sein

        ' Pointer(0) must index an existing object, because it is used below without a NO_POINTER
        ' test.
        ObjectPointer = SelectedObjects.Pointer(0)

        ' The frame of drag object 1 is read before anything is deactivated, and for images it
        ' becomes the committed size.
        BlackBoxNew = DragObjects(pbDrawIndex).Objects(1).Rectangle
        BlackBoxNew = getPositiveRectangle(BlackBoxNew)
        ' The object's bounding rectangle is captured now, before any case can change the frame,
        ' so the 1202 and 1502 cases can put the frame back on the object's own extent.
        ScreenObjectsLast = ScreenObjects(pbDrawIndex).Objects(ObjectPointer).BoundingRectangle
        Select Case TypeOfDragPoint 'This is the drag point, where the Mouse went up
            Case -1
                DeactivateAllDragObjects()

            Case Else
                DeactivateAllDragObjects()

                Select Case ScreenObjects(pbDrawIndex).Objects(ObjectPointer).Type
                    Case 1, 2, 4, 3 : DragObjects(pbDrawIndex).Objects(1).State = 0

                    ' For an image, the final drag frame is written into both BoundingRectangle
                    ' and BlackBox, so an image resize takes effect here.
                    Case objImage
                        ScreenObjects(pbDrawIndex).Objects(ObjectPointer).BoundingRectangle = BlackBoxNew
                        ScreenObjects(pbDrawIndex).Objects(ObjectPointer).BlackBox = BlackBoxNew

                    Case 1302, 1402, 1002, 1002, 1102
                        DragObjects(pbDrawIndex).Objects(1).State = 0
                        DragObjects(pbDrawIndex).Objects(7).State = 0
                        DragObjects(pbDrawIndex).Objects(6).State = 0

                    ' Type 308 uses three drag objects: the frame, the corner grip 2, and the
                    ' extra grip 3 that ActivateDragPoints puts at the top right of a frame
                    ' shifted left by Text1.
                    Case 308
                        DragObjects(pbDrawIndex).Objects(1).State = 0
                        DragObjects(pbDrawIndex).Objects(2).State = 0
                        DragObjects(pbDrawIndex).Objects(3).State = 0

                    ' For type 202, the frame is rebuilt from the object through
                    ' getSelectionFrameForOneObject rather than taken from the dragged rectangle.
                    Case 202
                        DragObjects(pbDrawIndex).Objects(1).Rectangle = getSelectionFrameForOneObject(ObjectPointer)
                    ' Types 1202 and 1502 set MouseOnDragObject to 6 and return the frame to the
                    ' bounding rectangle captured at the start.
                    Case 1202
                        If TypeOfDragPoint <> -1 Then
                            With DragObjects(pbDrawIndex)
                                .MouseOnDragObject = 6
                                .Objects(1).State = 0
                                .Objects(1).Rectangle = ScreenObjectsLast
                                .Objects(6).State = 0
                            End With
                        End If

                    Case 1502
                        With DragObjects(pbDrawIndex)
                            .MouseOnDragObject = 6
                            .Objects(1).State = 0
                            .Objects(1).Rectangle = ScreenObjectsLast
                        End With

                    ' Type 204 also rebuilds its frame from the object, but it sets
                    ' MouseOnDragObject to 1 instead of 6.
                    Case 204
                        Dim testBlackBoxDP1 As RectangleF
                        testBlackBoxDP1 = getSelectionFrameForOneObject(ObjectPointer)
                        With DragObjects(pbDrawIndex)
                            .MouseOnDragObject = 1
                            .Objects(1).State = 0
                            .Objects(1).Rectangle = testBlackBoxDP1
                        End With

                    ' Every type not listed keeps only the frame and size grip 2 in State 0.
                    Case Else
                        With DragObjects(pbDrawIndex)
                            .Objects(1).State = 0
                            .Objects(2).State = 0
                        End With
                End Select

                'Refresh pbDraw to deactivate the drag points immediatelly
        End Select
        ' Invalidate runs for every TypeOfDragPoint, so the deactivated grips disappear on the
        ' next paint.
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Selects the object at SelectedObjectPointer after a click away from any drag point. The
    ''' frame (drag object 1) takes the object's bounding rectangle, and the size grip (drag object
    ''' 2) moves into the frame's bottom-right corner while keeping its own size. RotatePointer is
    ''' reset first, even when the pointer is NO_POINTER and nothing else happens, so a later
    ''' SeekNextObject search no longer starts from an earlier hit.
    ''' </summary>
    Private Sub MouseUpClickOnNoDragObject(ByVal SelectedObjectPointer As Integer, ByVal e_x As Single, ByVal e_y As Single)
        'Activates DragPoints when clicking on a hitherto not selected object
        SelectedObjects.RotatePointer = NO_POINTER
        Dim TestObjectPointer As Integer
        TestObjectPointer = SelectedObjectPointer
        If TestObjectPointer <> NO_POINTER Then
            SelectedObjectPointer = TestObjectPointer
            With DragObjects(pbDrawIndex)
                .MouseOnDragObject = 1
                .Objects(1).Rectangle = ScreenObjects(pbDrawIndex). _
                              Objects(SelectedObjectPointer).BoundingRectangle
                .Objects(1).State = NOT_DRAWN

                ' Types 100, 500 and 501 show the grip only when Angle is 0; a rotated object gets
                ' State -1 for the grip, which matches the type-100 rule in ActivateDragPoints.
                Select Case ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).Type
                    Case 100, 500, 501
                        Dim alpha As Short
                        alpha = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).Angle
                        If alpha = 0 Then
                            ' The corner is CInt(Right) minus the grip width. For example, a frame
                            ' Right of 120.6 rounds to 121, and a grip 6 wide lands at X 115,
                            ' inside the frame.
                            .Objects(2).Rectangle.X = CInt(.Objects(1).Rectangle.Right) _
                                                    - .Objects(2).Rectangle.Width
                            .Objects(2).Rectangle.Y = CInt(.Objects(1).Rectangle.Bottom) _
                                                    - .Objects(2).Rectangle.Height
                            .Objects(2).State = NOT_DRAWN
                        Else
                            .Objects(2).State = -1
                        End If
                    Case Else
                        .Objects(2).Rectangle.X = CInt(.Objects(1).Rectangle.Right) _
                                                - .Objects(2).Rectangle.Width
                        .Objects(2).Rectangle.Y = CInt(.Objects(1).Rectangle.Bottom) _
                                                - .Objects(2).Rectangle.Height
                        .Objects(2).State = NOT_DRAWN
                End Select

            End With
            pbDraw(pbDrawIndex).Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Pulls the cursor drag object (drag object 0) back onto the visible canvas. Its rectangle is
    ''' in canvas units, so it is multiplied by ZoomFactor before being compared with the picture
    ''' box's pixel width and height. A negative position is replaced by a screen-scaled size taken
    ''' from another drag object, or by 0. A position past the far edge is set to that edge minus
    ''' the cursor size minus 2.
    ''' </summary>
    Private Sub MouseUp_Cursor()
        Dim Pb_width As Single
        Dim Pb_height As Single
        Dim Cursor_width As Single
        Dim Cursor_height As Single
        Dim Cursor_x As Single
        Dim Cursor_y As Single
        Dim Xwidth As Single
        Dim YHeight As Single
        Pb_width = pbDraw(pbDrawIndex).Width
        With DragObjects(pbDrawIndex).Objects(0)
            Cursor_width = CSng(.Rectangle.Width * ZoomFactor)
            Cursor_x = CSng(.Rectangle.X * ZoomFactor)
            ' Xwidth stays 0 unless drag object 5 has State 0, so a cursor off the left edge then
            ' lands at X 0; otherwise it lands at drag object 5's width times ZoomFactor.
            If DragObjects(pbDrawIndex).Objects(5).State = 0 Then _
            Xwidth = CSng(DragObjects(pbDrawIndex).Objects(5).Rectangle.Width * ZoomFactor)
            If Cursor_x < 0 Then
                .Rectangle.X = Xwidth
            End If
            If Cursor_x > Pb_width Then
                ' Off the right edge the cursor is pulled back inside in canvas units. For
                ' example, with width 800, ZoomFactor 2 and cursor width 10 in canvas units, X = 400 -
                ' 10 - 2 = 388.
                .Rectangle.X = CSng((Pb_width / ZoomFactor) - .Rectangle.Width - 2)
            End If

            Pb_height = pbDraw(pbDrawIndex).Height
            Cursor_height = CSng(.Rectangle.Height * ZoomFactor)
            Cursor_y = CSng(.Rectangle.Y * ZoomFactor)
            ' The State test again reads drag object 5, while the height comes from drag object 4.
            ' When the test fails, YHeight stays 0 and a cursor above the top edge lands at Y 0.
            If DragObjects(pbDrawIndex).Objects(5).State = 0 Then _
            YHeight = CSng(DragObjects(pbDrawIndex).Objects(4).Rectangle.Height * ZoomFactor)
            If Cursor_y < 0 Then
                .Rectangle.Y = YHeight
            End If
            ' With a height of 600, a ZoomFactor of 1.5 and a cursor height of 20, Y becomes 400 -
            ' 20 - 2 = 378.
            If Cursor_y > Pb_height Then
                .Rectangle.Y = CSng((Pb_height / ZoomFactor) - .Rectangle.Height - 2)
            End If
            pbDraw(pbDrawIndex).Invalidate()
        End With
    End Sub

    ''' <summary>
    ''' Returns the index of the first visible object after RotatePointer whose BoundingRectangle
    ''' contains the point, wrapping around to the objects before it. On a hit, both RotatePointer
    ''' and Pointer(0) are set to that index.
    ''' </summary>
    Private Function SeekNextObject(ByVal e_x As Single, ByVal e_y As Single) As Integer
        ' Used for a one time click on one object and seeking for the next objekt when
        ' several objekts are at the same place. A single click will search the whole space

        Dim bDraggingTest As Boolean = False
        Dim TestObjectPointer As Integer
        Dim iCounter As Integer
        Dim Limit As Integer
        Dim Rechteck As RectangleF

        ' A canvas with no object array returns NO_POINTER without changing RotatePointer.
        If IsNothing(ScreenObjects(pbDrawIndex).Objects) Then Return NO_POINTER

        TestObjectPointer = NO_POINTER
        ' Example with objects 0 to 5, RotatePointer 2 and a click inside objects 1 and 4: this
        ' loop (3 to 5) finds 4. The next click scans only 5 and misses, so the wrap-around loop
        ' (0 to 3) finds 1. The click after that finds 4 again.
        For iCounter = SelectedObjects.RotatePointer + 1 To UBound(ScreenObjects(pbDrawIndex).Objects)
            ' Only State 0 objects count, so objects the delete handler has marked with State -1
            ' can never be hit.
            If ScreenObjects(pbDrawIndex).Objects(iCounter).State = 0 Then
                Rechteck = ScreenObjects(pbDrawIndex).Objects(iCounter).BoundingRectangle
                If Rechteck.Contains(e_x, e_y) Then
                    SelectedObjects.RotatePointer = iCounter
                    SelectedObjects.Pointer(0) = iCounter
                    TestObjectPointer = iCounter
                    bDraggingTest = True
                    Exit For
                End If
            End If
        Next
        ' The wrap-around loop stops before RotatePointer itself, so the last hit is not returned
        ' again. If it is the only object under the mouse, the result is NO_POINTER.
        If Not bDraggingTest Then
            For iCounter = 0 To SelectedObjects.RotatePointer - 1
                If ScreenObjects(pbDrawIndex).Objects(iCounter).State = 0 Then
                    Rechteck = ScreenObjects(pbDrawIndex).Objects(iCounter).BoundingRectangle
                    If Rechteck.Contains(e_x, e_y) Then
                        SelectedObjects.RotatePointer = iCounter
                        SelectedObjects.Pointer(0) = iCounter
                        TestObjectPointer = iCounter
                        bDraggingTest = True
                        Exit For
                    End If
                End If
            Next
        End If
        ' A miss clears RotatePointer, so the next search starts a new cycle.
        If Not bDraggingTest Then SelectedObjects.RotatePointer = NO_POINTER

        Return TestObjectPointer
    End Function

    ''' <summary>
    ''' Places the drag points for the selected object by its Type code. It does nothing unless
    ''' exactly one object is selected, and types not listed keep their current drag points.
    ''' SelectionFrame is passed ByVal, so the cases that replace or shift it change only the local
    ''' copy, not the caller's frame.
    ''' </summary>
    Public Sub ActivateDragPoints(ByVal SelectionFrame As RectangleF)
        '    get for the selected object the type and name.
        '    show for this object the drag points
        '    get a back up of the selected object data
        '    SelectionFrame defines where the drag points must be placed
        Dim ObjectPointer As Integer = SelectedObjects.Pointer(0)
        Dim BackText1 As String
        Dim ObjectType As Short
        Dim BlackBoxOld As RectangleF
        Dim SelectionSizeGrip As RectangleF
        If ObjectPointer = NO_POINTER Then Exit Sub
        If SelectedObjects.Pointer Is Nothing Then Exit Sub

        Dim DisplayRect As Rectangle
        ' The first group of types places the grip from this integer rectangle, while types 100
        ' and 308 use the Single-precision SelectionFrame directly.
        DisplayRect = RectFtoRect(SelectionFrame)

        If SelectedObjects.Pointer.Length = 1 Then

            ObjectPointer = SelectedObjects.Pointer(0)

            Dim X As Single
            Select Case ScreenObjects(pbDrawIndex).Objects(ObjectPointer).Type

                Case 303, 305, 304, 310, 311, 306, 309, 200, 201, 203, 900, 901, 902, 903, _
                     300, 301, 302, 904, 905, 906, 312, 400, 401, 402, 501, 500, 502, 601
                    'Use scalling SizeGripFrame
                    With DragObjects(pbDrawIndex).Objects(2)
                        .State = 0
                        ' Grip 2 sits inside the bottom-right corner. For example, a frame at X 10
                        ' with width 50 and a SizeGripWidth of 6 gives X 54, so the grip's right
                        ' edge meets the frame's; Y works the same way.
                        .Rectangle.X = DisplayRect.X + DisplayRect.Width - SizeGripWidth
                        .Rectangle.Y = DisplayRect.Y + DisplayRect.Height - SizeGripWidth
                        .Rectangle.Width = SizeGripWidth
                        .Rectangle.Height = SizeGripWidth
                    End With

                Case 100
                    Dim angle As Short
                    angle = ScreenObjects(pbDrawIndex).Objects(ObjectPointer).Angle
                    'check to draw the the sizegripframe1 with a rotated text or without a rotated text.
                    If angle = 0 Then
                        DragObjects(pbDrawIndex).Objects(2).State = NOT_DRAWN
                        With DragObjects(pbDrawIndex).Objects(2)
                            .State = NOT_DRAWN
                            .Rectangle.X = SelectionFrame.X + SelectionFrame.Width - SizeGripWidth
                            .Rectangle.Y = SelectionFrame.Y + SelectionFrame.Height - SizeGripWidth
                            .Rectangle.Width = SizeGripWidth
                            .Rectangle.Height = SizeGripWidth
                        End With
                    Else
                        DragObjects(pbDrawIndex).Objects(2).State = -1
                    End If

                Case 308
                    'Use scalling SizeGripFrame
                    With DragObjects(pbDrawIndex).Objects(2)
                        .State = NOT_DRAWN
                        .Rectangle.X = SelectionFrame.X + SelectionFrame.Width - SizeGripWidth
                        .Rectangle.Y = SelectionFrame.Y + SelectionFrame.Height - SizeGripWidth
                        .Rectangle.Width = SizeGripWidth
                        .Rectangle.Height = SizeGripWidth

                        ' Text1 is converted implicitly to Single, and the frame moves left by
                        ' that amount before grip 3 is placed at its top-right corner. For
                        ' example, X 100, width 40, Text1 12 and SizeGripWidth 6 put grip 3 at X
                        ' 88 + 40 - 6 = 122, on the frame's top edge.
                        X = ScreenObjects(pbDrawIndex).Objects(ObjectPointer).Text1
                        SelectionFrame.X = SelectionFrame.X - X
                        ' now we need the third sizegripframe

                        With DragObjects(pbDrawIndex).Objects(3)
                            .State = NOT_DRAWN
                            .Rectangle.X = SelectionFrame.X + SelectionFrame.Width - SizeGripWidth
                            .Rectangle.Y = SelectionFrame.Y
                            .Rectangle.Width = SizeGripWidth
                            .Rectangle.Height = SizeGripWidth
                        End With
                    End With

                Case 202
                    ' pointing at EndPoint or at something in.
                    SelectionFrame = getSelectionFrameForOneObject(ObjectPointer)
                    ' The recomputed frame is also written back into the object's
                    ' BoundingRectangle, so selecting a type 202 object updates its stored data.
                    ScreenObjects(pbDrawIndex).Objects(ObjectPointer).BoundingRectangle = SelectionFrame
                    DragObjects(pbDrawIndex).Objects(1).Rectangle = SelectionFrame
                    setSizeGripFrame1AnyLine(SelectionFrame)
                    DragObjects(pbDrawIndex).Objects(2).State = NOT_DRAWN

                ' Anchor points are parsed from the object's Text1 into the shared AnchorPoints
                ' before ShowPolygonDragPoints is called.
                Case 1302, 1002
                    DragObjects(pbDrawIndex).AnchorPoints = getPolygonPointsFromText1(ObjectPointer, ScreenObjects(pbDrawIndex).Objects(ObjectPointer).Text1)
                    DragObjects(pbDrawIndex).Objects(1).State = NOT_DRAWN
                    ShowPolygonDragPoints()

                ' For 1402 and 1102, ShowCurveDragPoints runs before AnchorPoints is reloaded from
                ' Text1, the reverse of the 1302 order, and drag object 6 is turned on.
                Case 1402
                    Call ShowCurveDragPoints()
                    DragObjects(pbDrawIndex).AnchorPoints = getCurvePointsFromText1(ObjectPointer, ScreenObjects(pbDrawIndex).Objects(ObjectPointer).Text1)
                    DragObjects(pbDrawIndex).Objects(6).State = NOT_DRAWN

                Case 1102
                    ShowCurveDragPoints()
                    DragObjects(pbDrawIndex).AnchorPoints = getCurvePointsFromText1(ObjectPointer, ScreenObjects(pbDrawIndex).Objects(ObjectPointer).Text1)
                    DragObjects(pbDrawIndex).Objects(6).State = NOT_DRAWN

                ' Text1 is copied first and passed with index 0 to setTwoBezierDragPoints after
                ' drag objects 6 and 7 are turned on.
                Case 1502
                    BackText1 = ScreenObjects(pbDrawIndex).Objects(ObjectPointer).Text1
                    ShowBezierDragPoints()
                    DragObjects(pbDrawIndex).Objects(6).State = NOT_DRAWN
                    DragObjects(pbDrawIndex).Objects(7).State = NOT_DRAWN
                    setTwoBezierDragPoints(0, BackText1)

                Case 1202
                    ShowOpenBezierDragPoints()
                    DragObjects(pbDrawIndex).Objects(6).State = NOT_DRAWN
                    DragObjects(pbDrawIndex).Objects(7).State = NOT_DRAWN

                Case 204
                    ShowOpenBezierDragPoints()
                    DragObjects(pbDrawIndex).Objects(6).State = NOT_DRAWN
                    DragObjects(pbDrawIndex).Objects(7).State = NOT_DRAWN

                ' The BlackBox is passed through getPositiveRectangle, stored back on the object,
                ' and used as the local frame; correctSizeGripFrame1 then places the grip.
                Case 307
                    With ScreenObjects(pbDrawIndex).Objects(ObjectPointer)
                        .BlackBox = getPositiveRectangle(.BlackBox)
                        SelectionFrame = .BlackBox
                    End With
                    correctSizeGripFrame1()
                    DragObjects(pbDrawIndex).Objects(2).State = NOT_DRAWN

                Case objImage
                    ' to keep the original size, only a sizegripframe1 is used
                    SelectionFrame = ScreenObjects(pbDrawIndex).Objects(ObjectPointer).BoundingRectangle
                    With DragObjects(pbDrawIndex)
                        .MouseOnDragObject = 1
                        .Objects(1).Rectangle = SelectionFrame
                        .Objects(1).State = NOT_DRAWN
                        setSizeGripFrame1(SelectionFrame)
                    End With

                Case 602
                    SelectionFrame = ScreenObjects(pbDrawIndex).Objects(ObjectPointer).BoundingRectangle
                    With DragObjects(pbDrawIndex)
                        .MouseOnDragObject = 1
                        .Objects(1).Rectangle = SelectionFrame
                        .Objects(1).State = NOT_DRAWN
                        setSizeGripFrame1(SelectionFrame)
                    End With

                ' The frame grows by 2 beyond the bounding rectangle in each direction, so 30 by
                ' 20 becomes 32 by 22, before the frame and grip are set from it.
                Case 4
                    SelectionFrame = ScreenObjects(pbDrawIndex).Objects(ObjectPointer).BoundingRectangle
                    SelectionFrame.Width = SelectionFrame.Width + 2
                    SelectionFrame.Height = SelectionFrame.Height + 2
                    With DragObjects(pbDrawIndex)
                        .MouseOnDragObject = 1
                        .Objects(1).Rectangle = SelectionFrame
                        .Objects(1).State = NOT_DRAWN
                        setSizeGripFrame1(SelectionFrame)
                    End With

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Makes iObject the only selected object. The frame is its padded BlackBox, its type is
    ''' recorded in newObjectType, and Pointer becomes a one-element array, which is the only case
    ''' in which ActivateDragPoints shows any grips.
    ''' </summary>
    Private Sub SelectOneObject(ByVal iObject As Integer)
        ' Diese Prozedur wird aktiviert, wenn die die Auswahl nur zwei Punkte
        ' oder mehr Punkte umfa"st.

        Dim Rectangle As RectangleF

        'Test Moveing stets vom Endpunkt aus setzen
        Dim Puffer As New PointF(MouseXY.xDown, MouseXY.yDown)

        'Magnifies the selected object, when the mouse is on it
        With ScreenObjects(pbDrawIndex).Objects(iObject)
            ' The frame starts one unit up and left and adds 3 to each size. A BlackBox of (10,
            ' 20, 30, 40) therefore gives a frame of (9, 19, 33, 43), which reaches 2 units past
            ' the right and bottom edges.
            Rectangle.X = .BlackBox.X - 1
            Rectangle.Y = .BlackBox.Y - 1
            Rectangle.Width = .BlackBox.Width + 3
            Rectangle.Height = .BlackBox.Height + 3
        End With
        DragObjects(pbDrawIndex).Objects(1).Rectangle = Rectangle
        DragObjects(pbDrawIndex).Objects(1).State = NOT_DRAWN
        'Bevor die Haltepunkte neu gesetzt werden, wird getestet,
        'ob sie des gleichen Typs sind, wie das vorher zuletzt ausgew"ahlte
        'Objekt
        'Also der Typ des zuletzt ausgewaehlten Objektes darf nicht veraendert werden
        SelectedObjects.newObjectType = ScreenObjects(pbDrawIndex).Objects(iObject).Type
        DragObjects(pbDrawIndex).MouseOnDragObject = 1
        ' ReDim drops any earlier multi-object selection.
        ReDim SelectedObjects.Pointer(0 To 0)
        SelectedObjects.Pointer(0) = iObject
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Deletes the selected object after a Yes in the confirmation box. The object at Pointer(0)
    ''' stays in the array with State -1, so indices into ScreenObjects do not shift and
    ''' SeekNextObject no longer hits it. Drag objects and the object position are then cleared, and
    ''' FileSaved is reset.
    ''' </summary>
    Private Sub mnuGlyphsDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlyphsDelete.Click
        Dim Pointer As Integer
        Dim Result As Integer
        hideFrmHieroglyphs()
        ' frmHieroglyphs is hidden while the message box is open and shown again after either
        ' answer.
        Result = MsgBox("Delete object(s)", MsgBoxStyle.YesNo, "Message")
        If Result = vbNo Then
            showFrmHieroglyphs()
            Exit Sub
        End If

        showFrmHieroglyphs()
        ObjectsToStackBeforeAction(2)
        Pointer = SelectedObjects.Pointer(0)
        ScreenObjects(pbDrawIndex).Objects(Pointer).State = -1
        DeactivateDragObjects()

        showFrmHieroglyphs()
        ObjectsToStackAfterAction(2)
        FileSaved = False
        'Objektabbild am Cursor und Doppelpunkt selektierter Objekte o^=SelectionFrame1i
        ClearObjectPosition()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Opens frmEditProperties with EditObject 4 and the selected object's current FontSize,
    ''' positioned at the context menu. After the dialog closes, setGlyphProperties reapplies the
    ''' object.
    ''' </summary>
    Private Sub mnuGlyphsFontSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlyphsFontSize.Click
        Dim PosX As Integer
        Dim Posy As Integer
        Dim ObjPointer As Integer
        Dim IconWeite As Integer
        Dim FontSize As Single

        'zuverkleinernde Objekte selektieren
        'die Parameter speichern und in bearb bereitstellen. Nach Gr"ossen"aunderung
        'wieder in den Text einzubauen. (Effekt: es handelt sich um Underflies oder Oberflies)
        'bei einem Textkaestchen geht es nur rechtwinklig.
        ObjectsToStackBeforeAction(2)
        ObjPointer = SelectedObjects.Pointer(0)
        PosX = ScreenObjects(pbDrawIndex).Objects(ObjPointer).BoundingRectangle.X + ScreenObjects(pbDrawIndex).Objects(ObjPointer).BlackBox.X + ScreenObjects(pbDrawIndex).Objects(ObjPointer).BlackBox.Width
        Posy = ScreenObjects(pbDrawIndex).Objects(ObjPointer).BoundingRectangle.Y + ScreenObjects(pbDrawIndex).Objects(ObjPointer).BlackBox.Y + ScreenObjects(pbDrawIndex).Objects(ObjPointer).BlackBox.Height
        FontSize = ScreenObjects(pbDrawIndex).Objects(ObjPointer).FontSize
        hideFrmHieroglyphs()
        With frmEditProperties
            .Left = mnuGlyphsFontSize.GetCurrentParent.Left
            .Top = mnuGlyphsFontSize.GetCurrentParent.Top
            .EditObject = 4
            .Fontsize = FontSize
            .ShowDialog()
            .Dispose()
        End With
        setGlyphProperties(ObjPointer)

        showFrmHieroglyphs()
        ObjectsToStackAfterAction(2)
        FileSaved = False
    End Sub

    ''' <summary>
    ''' Recolours the selected object. frmColor starts from the object's BorderColor, which is
    ''' stored as an ARGB integer, and whatever colour it holds after the dialog is written back
    ''' with ToArgb, so an unchanged colour stores the same value. The form is disposed only after
    ''' its colour has been read.
    ''' </summary>
    Private Sub mnuGlyphsColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlyphsColor.Click

        'TextLine farbig einf"arben.
        Dim ObjPointer As Integer

        'Die Objektfarbe ver"andern.
        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()
        ObjPointer = SelectedObjects.Pointer(0)
        frmColor.CurrentColor = Color.FromArgb(ScreenObjects(pbDrawIndex).Objects(ObjPointer).BorderColor)
        With frmColor
            .Left = mnuGlyphsColor.GetCurrentParent.Left
            .Top = mnuGlyphsColor.GetCurrentParent.Top
        End With
        frmColor.ShowDialog()
        ScreenObjects(pbDrawIndex).Objects(ObjPointer).BorderColor = frmColor.CurrentColor.ToArgb

        setGlyphProperties(ObjPointer)
        showFrmHieroglyphs()
        ObjectsToStackAfterAction(2)
        frmColor.Dispose()
        FileSaved = False

        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' The negated Mirror flag of the selected object is passed to MirrorGlyph, so each click flips
    ''' the mirroring.
    ''' </summary>
    Private Sub mnuGlyphsMirror_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlyphsMirror.Click
        Dim ObjPointer As Integer
        Dim mirror As Boolean
        ObjPointer = SelectedObjects.Pointer(0)
        mirror = Not (ScreenObjects(pbDrawIndex).Objects(ObjPointer).Mirror)

        MirrorGlyph(mirror)
        FileSaved = False
    End Sub

    ''' <summary>
    ''' Sets Mirror on the object at Pointer(0), reapplies it with setGlyphProperties and repaints,
    ''' all between the before and after stack calls. FileSaved is left for the caller to clear.
    ''' </summary>
    Private Sub MirrorGlyph(ByVal Mirror As Boolean)
        Dim ObjPointer As Integer


        ObjPointer = SelectedObjects.Pointer(0)
        ObjectsToStackBeforeAction(2)

        ScreenObjects(pbDrawIndex).Objects(ObjPointer).Mirror = Mirror
        setGlyphProperties(ObjPointer)
        pbDraw(pbDrawIndex).Invalidate()

        ObjectsToStackAfterAction(2)
    End Sub

    ''' <summary>
    ''' Opens frmEditProperties with EditObject 3, preloaded with the selected object's Angle. If
    ''' the returned angle equals the old one, the handler ends early and leaves the object, the
    ''' rotation controls and FileSaved unchanged. Otherwise the angle is stored and the object is
    ''' reapplied with setGlyphProperties.
    ''' </summary>
    Private Sub mnuGlyphsRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlyphsRotate.Click
        Dim Angle As Short
        Dim ObjPointer As Integer
        Dim PosX As Integer
        Dim Posy As Integer
        Dim IconWeite As Integer

        'Cursorikon selektierte Objekte 57
        'die Parameter speichern und in bearb bereitstellen. Nach Gr"ossen"aunderung
        'wieder in den Text einbauen. (Effekt: es handelt sich um Underflies oder Oberflies)
        'bei einem Textkaestchen geht es nur rechtwinklig.
        'zuverkleinernde Objekte selektieren
        ObjPointer = SelectedObjects.Pointer(0)

        ObjectsToStackBeforeAction(2)
        PosX = ScreenObjects(pbDrawIndex).Objects(ObjPointer).GlyphPosition.X + ScreenObjects(pbDrawIndex).Objects(ObjPointer).BlackBox.X + ScreenObjects(pbDrawIndex).Objects(ObjPointer).BlackBox.Width
        Posy = ScreenObjects(pbDrawIndex).Objects(ObjPointer).GlyphPosition.Y + ScreenObjects(pbDrawIndex).Objects(ObjPointer).BlackBox.Y + ScreenObjects(pbDrawIndex).Objects(ObjPointer).BlackBox.Height
        'Doppelpunkt selektierter Objekte SelectionFrame1im  ? evtl ObjectSelectionFrame1und Blackbox ableiten.

        Angle = ScreenObjects(pbDrawIndex).Objects(ObjPointer).Angle
        ' w"ahrend und vor Text einf"arben soll kein ToolStrip angezeigt werden. Sonst gibt das beim
        ' Nachrichtenfenster deaktivieren, neue Textart anklicken und dann wieder in die Textbox klicken, nach und
        ' nach toolstripe, Kontextfenster an den Textrand ges""a"diert.
        'Event Get Click and focus im PropertiesDesigner.vb feuert viele Exceptions wegen Handle gleich Null.
        hideFrmHieroglyphs()
        With frmEditProperties
            .Left = mnuGlyphsRotate.GetCurrentParent.Left
            .Top = mnuGlyphsRotate.GetCurrentParent.Top
            .EditObject = 3
            .RotationAngle = Angle
            .ShowDialog()
            If .RotationAngle = Angle Then
                .Dispose()
                showFrmHieroglyphs()
                Exit Sub
            End If
            .Dispose()
            Angle = .RotationAngle
        End With
        ScreenObjects(pbDrawIndex).Objects(ObjPointer).Angle = Angle
        ' The group box caption and trackbar are updated so they show the angle chosen in the
        ' dialog. TrackBar.Value throws if the angle lies outside the trackbar's Minimum and
        ' Maximum.
        gbEditRotationAngle.Text = "Rotation Angle: " & CStr(Angle)
        tbEditRotationAngle.Value = CInt(Angle)

        setGlyphProperties(ObjPointer)
        showFrmHieroglyphs()
        ObjectsToStackAfterAction(2)

        FileSaved = False
    End Sub


End Class
