' Finishes whatever a mouse press and drag began on the drawing picture box. The release point is
' converted into unzoomed drawing coordinates, and the code then branches on MouseAction to
' complete one of several gestures: creating a new object, clicking or rubber-band selecting,
' resizing or editing, or adjusting curve bounds. Most branches return MouseAction to
' modeDeleteDrawingArea, place the cursor frame and drag points in DragObjects, record undo
' entries with ObjectsToStackAfterAction or ObjectsToStackBeforeAction, show the position, and
' invalidate the picture box so it repaints. State is shared through ScreenObjects and
' DragObjects, both indexed by pbDrawIndex, and through SelectedObjects and MouseXY. Option
' Compare Text makes string tests such as MouseUpDown = "Up" and YesNo = "Yes" case-insensitive.
Option Compare Text

Imports System.Math
Imports System.Drawing.Image
Imports System.Drawing.Drawing2D
Imports System.Globalization.CultureInfo
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports VisualGlyphPlus.modCurveBounds
Imports VisualGlyphPlus.modDirectory
Imports VisualGlyphPlus.modObjects
Imports VisualGlyphPlus.modUserFile
Imports VisualGlyphPlus.modVisualGlyph
Imports VisualGlyphPlus.Language
Imports VisualGlyphPlus.ModMenu

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes only the mouse arguments. The gesture being finished comes from MouseAction, and the
    ''' press position comes from MouseXY, so both must already hold the values of the current
    ''' press.
    ''' </summary>
    Private Sub pbDraw_MouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim ObjInd As Int32
        Dim NeedRedraw As Boolean = True
        Dim Order() As PointF = New PointF(3) {}
        Dim ZE(1) As Point
        Dim NewRect As RectangleF
        Dim SelectionFrame, BoundRect As RectangleF
        Dim x, y As Single
        Dim DragPointIndex As Int32
        Dim YesNo As String

        Dim mouseX, mouseY As Single
        Dim diffX, diffY As Single
        Dim file As IO.FileInfo
        Dim Path As String
        Dim FilePath As String
        Dim FileName As String
        Dim ObjectType As Int32
        Dim DragText1 As String

        ' Screen pixels are divided by the zoom so that every comparison below uses drawing
        ' coordinates; with ZoomFactor 2 a release at e.X = 300 gives mouseX = 150.
        mouseX = e.X / ZoomFactor
        mouseY = e.Y / ZoomFactor
        ' The cursor-frame rectangle is read and passed through getPositiveRectangle before any
        ' branch runs; the rubber-band selection and the single-object edit paths use it as the
        ' dragged area.
        SelectionFrame = DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle
        SelectionFrame = getPositiveRectangle(SelectionFrame)
        ' Abs makes the travel distance independent of direction; a press at x 100 and a release
        ' at x 97 give diffX = 3, which the click tests below compare with ClickWidth.
        diffX = Abs(mouseX - MouseXY.xDown)
        diffY = Abs(mouseY - MouseXY.yDown)

        ' The flag is set before any work is done, so a second call that arrives while this one is
        ' still running exits here. For example, a call made while frmMissingObject is shown
        ' modally would be ignored.
        If MouseUpDown = "Up" Then Exit Sub
        MouseUpDown = "Up"

        Dim frm As frmMissingObject

        ' Each mode completes its own gesture; a mode not listed here leaves all state untouched.
        Select Case MouseAction

            ' This is the idle state that the other branches return to, so a release here has
            ' nothing to finish.
            Case modeDeleteDrawingArea

            ' A release in the deselected edit state only returns to idle.
            Case modeEditDesignDeselected
                MouseAction = modeDeleteDrawingArea

            ' Finishes the drag that created a new object; the object being built is the first
            ' entry of the selection.
            Case modeDragObject
                ObjInd = SelectedObjects.Pointer(0)

                With ScreenObjects(pbDrawIndex).Objects(ObjInd)
                    ' Types 304 and 903 are forced to a square by copying the height into the
                    ' width of both rectangles, so a 40 by 25 drag ends as 25 by 25.
                    If .Type = 304 Or .Type = 903 Then
                        .BoundingRectangle.Width = .BoundingRectangle.Height
                        .BlackBox.Width = .BlackBox.Height
                    End If
                End With

                ' For a complex object still in progress, the drag objects are recalculated but
                ' MouseAction is not reset, so later presses keep extending the same object.
                If isComplexObjectInProgress(SelectedObjects.newObjectType) Then
                    CalculateDragObjectsOnMouseUp(mouseX, mouseY)

                ElseIf SelectedObjects.newObjectType > 99 Then
                    ' The mode is reset before the size check, so a drag rejected by
                    ' isObjectTooSmall still leaves drag mode without adding anything to the undo
                    ' stack.
                    MouseAction = modeDeleteDrawingArea

                    ' Frame selection when drag a new object

                    If isObjectTooSmall(diffX, diffY) Then Exit Sub
                    CalculateDragObjectsOnMouseUp(mouseX, mouseY)
                    ' The frame is read again because CalculateDragObjectsOnMouseUp ran after the
                    ' first read at the top of the method.
                    SelectionFrame = DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle
                    SelectionFrame = getPositiveRectangle(SelectionFrame)

                    ' Drag points are placed around the normalized frame of the new object so it
                    ' can be resized at once.
                    ActivateDragPoints(SelectionFrame)

                    ' Records the finished creation on the undo stack and marks the document
                    ' unsaved before the repaint.
                    ObjectsToStackAfterAction(1)        ' Drag Object
                    ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(ObjInd).BlackBox)
                    FileSaved = False
                    pbDraw(pbDrawIndex).Invalidate()

                Else

                End If

            ' In shift mode a release is either a click that picks the object under the cursor or
            ' the end of a rubber-band selection.
            Case modeShift
                MouseAction = modeDeleteDrawingArea
                ' The release counts as a click only when the cursor moved at most ClickWidth on
                ' both axes.
                If diffX <= ClickWidth And diffY <= ClickWidth Then
                    ' ReDim Preserve to index 0 shrinks the selection to a single slot, which
                    ' SeekNextObject then fills with the object found at the release point.
                    ReDim Preserve SelectedObjects.Pointer(0)
                    SelectedObjects.Pointer(0) = SeekNextObject(mouseX, mouseY)
                    ObjInd = SelectedObjects.Pointer(0)

                    ' Nothing was hit, so the drag objects are cleared and the selection holds
                    ' only NoSelectedObject.
                    If ObjInd = NoSelectedObject Then
                        DeactivateAllDragObjects()
                        ReDim SelectedObjects.Pointer(0)
                        SelectedObjects.Pointer(0) = NoSelectedObject
                        ObjInd = NoSelectedObject

                    Else
                        ' The selection feedback depends on the object type.
                        Select Case ScreenObjects(pbDrawIndex).Objects(ObjInd).Type

                            ' Types 1 to 4 get only the cursor frame and the properties tab, with
                            ' no drag points. The filled-glyph button is shown only for a single
                            ' selection while filled editing is checked.
                            Case 1, 2, 4, 3
                                DeactivateAllDragObjects()
                                DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                setTabProperties()
                                If SelectedObjects.Pointer.Length = 1 Then If rbEditDesignFilled.Checked Then btnEditFilledGlyph.Visible = True
                            ' Type 602 draws from a file in PathBitmaps named by Text2. If the
                            ' file is gone, frmMissingObject asks the user: "Yes" deletes both the
                            ' object and the cursor frame, and "No" keeps the object selected with
                            ' drag points. NeedRedraw is set to True at the start and not changed,
                            ' so the ElseIf branch runs whenever the file exists.
                            Case 602
                                FileName = ScreenObjects(pbDrawIndex).Objects(ObjInd).Text2
                                Path = UserFilePathes.PathBitmaps & "\" & FileName
                                file = New IO.FileInfo(Path)
                                If Not file.Exists Then
                                    frm = frmMissingObject
                                    frm.ImagePath = UserFilePathes.PathBitmaps
                                    frm.ImageFilename = FileName
                                    frm.ShowDialog()

                                    ' Any answer other than "Yes" or "No" leaves the object as it
                                    ' is, with no frame set.
                                    YesNo = frm.YesNo
                                    If YesNo = "Yes" Then
                                        ScreenObjects(pbDrawIndex).Objects(ObjInd).State = Deleted
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = Deleted
                                        Me_rbEditDesignDeselected_Checked = False

                                    ElseIf YesNo = "No" Then
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                        BoundRect = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                        ActivateDragPoints(BoundRect)
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                    End If


                                    frm = Nothing

                                ElseIf NeedRedraw Then
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                    BoundRect = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                    ActivateDragPoints(BoundRect)
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                End If

                                ' The repaint is needed here because the dialog or the new frame
                                ' changed what is shown.
                                pbDraw(pbDrawIndex).Invalidate()
                            ' Type 603 follows the same pattern using PathVectorGlyphs. Here "Yes"
                            ' marks only the screen object as Deleted and leaves the cursor frame
                            ' state unchanged.
                            Case 603
                                FileName = ScreenObjects(pbDrawIndex).Objects(ObjInd).Text2
                                FilePath = UserFilePathes.PathVectorGlyphs & "\" & FileName
                                file = New IO.FileInfo(FilePath)
                                If Not file.Exists Then
                                    frm = frmMissingObject
                                    frm.ImagePath = UserFilePathes.PathVectorGlyphs
                                    frm.ImageFilename = FileName
                                    frm.ShowDialog()

                                    YesNo = frm.YesNo
                                    If YesNo = "Yes" Then
                                        ScreenObjects(pbDrawIndex).Objects(ObjInd).State = Deleted

                                    ElseIf YesNo = "No" Then
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                        BoundRect = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                        ActivateDragPoints(BoundRect)
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                    End If
                                    frm = Nothing

                                ElseIf NeedRedraw Then
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                    BoundRect = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                    ActivateDragPoints(BoundRect)
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                End If

                            ' Type 601 follows the same pattern using PathImages; "Yes" likewise
                            ' deletes only the screen object.
                            Case 601
                                FileName = ScreenObjects(pbDrawIndex).Objects(ObjInd).Text2
                                Path = UserFilePathes.PathImages & "\" & FileName
                                file = New IO.FileInfo(Path)
                                If Not file.Exists Then
                                    frm = frmMissingObject
                                    frm.ImagePath = UserFilePathes.PathImages
                                    frm.ImageFilename = FileName
                                    frm.ShowDialog()

                                    YesNo = frm.YesNo
                                    If YesNo = "Yes" Then
                                        ScreenObjects(pbDrawIndex).Objects(ObjInd).State = Deleted

                                    ElseIf YesNo = "No" Then
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                        BoundRect = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                        ActivateDragPoints(BoundRect)
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                    End If
                                    frm = Nothing

                                ElseIf NeedRedraw Then
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                    BoundRect = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                    ActivateDragPoints(BoundRect)
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                End If

                            ' Type 1202 and every type not listed get drag points around the
                            ' bounding rectangle plus the cursor frame, in the same way.
                            Case 1202
                                ActivateDragPoints(ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle)
                                DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                            Case Else
                                ActivateDragPoints(ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle)
                                DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                        End Select

                    End If

                    ' The release point is hit-tested against the drag objects just placed. The
                    ' result is stored in MouseOnDragObject so that later mouse handling knows
                    ' which handle, if any, is under the cursor.
                    DragPointIndex = isMouseOnDragObject(mouseX, mouseY)

                    DragObjects(pbDrawIndex).MouseOnDragObject = DragPointIndex

                    Select Case DragPointIndex
                        ' A result of -1 means no handle is under the cursor. The click is then
                        ' passed to MouseUpClickOnNoDragObject, and the frame and the position
                        ' display are cleared.
                        Case -1
                            MouseUpClickOnNoDragObject(ObjInd, mouseX, mouseY)
                            DragObjects(pbDrawIndex).Objects(CursorFrame).State = Deleted
                            Me_rbEditDesignDeselected_Checked = False
                            ClearObjectPosition()

                        Case Else

                            ' A handle is under the cursor, so the object's bounding rectangle is
                            ' shown as its position.
                            BoundRect = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                            ShowObjectPosition(BoundRect)
                            pbDraw(pbDrawIndex).Invalidate()

                    End Select

                Else
                    ' Rubber-band path: the rotate pointer is reset to -1 before the new selection
                    ' is worked out.
                    SelectedObjects.RotatePointer = -1

                    ' With Alt held, the dragged frame is kept as drawn and no objects are
                    ' selected; the method returns early.
                    If My.Computer.Keyboard.AltKeyDown Then
                        DeactivateAllDragObjects()
                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = SelectionFrame
                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                        pbDraw(pbDrawIndex).Invalidate()
                        Exit Sub
                    End If

                    ' Returns the rectangle around the objects inside the dragged frame. The code
                    ' after it reads SelectedObjects.Pointer to tell one object from several.
                    NewRect = getObjectsInsideSelectionFrame(SelectionFrame)


                    ' Both sides must be zero to count as empty, so a frame that is 0 wide but has
                    ' height still counts as a capture.
                    If NewRect.Width = 0 And NewRect.Height = 0 Then
                        DeactivateAllDragObjects()
                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = Deleted
                        Me_rbEditDesignDeselected_Checked = False

                    Else
                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = NewRect
                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                        ' One captured object gets handles of its own; several share the cursor
                        ' frame.
                        Select Case SelectedObjects.Pointer.Length

                            Case 1
                                ObjInd = SelectedObjects.Pointer(0)

                                ' Even a single slot can hold NoSelectedObject; in that case
                                ' NewRect stays as the captured frame.
                                If ObjInd <> NoSelectedObject Then
                                    Select Case ScreenObjects(pbDrawIndex).Objects(ObjInd).Type

                                        Case 1, 2, 3, 4
                                            setTabProperties()

                                        Case Else
                                            ' Holding Ctrl suppresses the drag points for a single
                                            ' object that is not of type 1 to 4.
                                            If Not My.Computer.Keyboard.CtrlKeyDown Then ActivateDragPoints(DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle)
                                    End Select
                                    ' For one object the position display uses its BlackBox
                                    ' instead of the enclosing frame.
                                    NewRect = ScreenObjects(pbDrawIndex).Objects(ObjInd).BlackBox
                                End If

                            Case Else
                                ' With several objects the individual drag points are removed and
                                ' only the frame stays. A before-action snapshot of kind 2 is
                                ' pushed, and both the shadow flag and the radio button are
                                ' switched to the deselected edit state.
                                DeactivateAllDragObjects()
                                DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                ObjectsToStackBeforeAction(2)
                                Me_rbEditDesignDeselected_Checked = True
                                rbEditDesignDeselected.Checked = True
                        End Select

                    End If
                    ' NewRect is now the captured frame, the single object's BlackBox, or the
                    ' empty 0 by 0 result.
                    ShowObjectPosition(NewRect)
                    pbDraw(pbDrawIndex).Invalidate()
                End If

            ' Resize and edit modes end with either a click that reselects or a completed drag.
            Case modeResize, modeEditObjects

                ' A click within ClickWidth on both axes picks the object under the cursor again.
                If diffX <= ClickWidth And diffY <= ClickWidth Then
                    ObjInd = SelectedObjects.Pointer(0)
                    ' Without a prior selection the method returns before resetting MouseAction.
                    If ObjInd = NoSelectedObject Then Exit Sub

                    MouseAction = modeDeleteDrawingArea
                    DeactivateDragObjects()
                    ' Drag object 6 is hidden explicitly, in addition to DeactivateDragObjects,
                    ' before the new hit test.
                    DragObjects(pbDrawIndex).Objects(6).State = Deleted
                    ReDim SelectedObjects.Pointer(0)
                    SelectedObjects.Pointer(0) = SeekNextObject(mouseX, mouseY)
                    ObjInd = SelectedObjects.Pointer(0)
                    If ObjInd <> NoSelectedObject Then

                        BoundRect = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle

                        Select Case ScreenObjects(pbDrawIndex).Objects(ObjInd).Type

                            ' Types 1 to 4 get no drag points, size grip or position display, but
                            ' they still get the cursor frame below.
                            Case 1, 2, 3, 4
                                'NOP

                            Case Else
                                ActivateDragPoints(BoundRect)
                                Call setSizeGripFrame1(BoundRect)
                                ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(ObjInd).BlackBox)
                        End Select

                        ' The frame is set to the bounding rectangle for any object found.
                        ' setTabProperties runs even when nothing was hit.
                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = BoundRect
                    End If

                    setTabProperties()
                    pbDraw(pbDrawIndex).Invalidate()

                Else
                    ' A drag finished. Feedback depends on whether one object or several are
                    ' selected.
                    Select Case SelectedObjects.Pointer.Length

                        Case 1
                            ObjInd = SelectedObjects.Pointer(0)
                            ' With no selection the picture is repainted and the method returns
                            ' with MouseAction unchanged.
                            If ObjInd = NoSelectedObject Then pbDraw(pbDrawIndex).Invalidate() : Exit Sub

                            ObjectType = ScreenObjects(pbDrawIndex).Objects(ObjInd).Type
                            BoundRect = getSelectionFrameForOneObject(ObjInd)

                            ' Type 100 and the other non-hieroglyph types are handled the same
                            ' way: frame on the object's selection frame plus drag points.
                            If Not isHieroGlyphSelected(ObjectType) Then
                                Select Case ObjectType

                                    Case 100
                                        DragObjects(pbDrawIndex).MouseOnDragObject = CursorFrame
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = BoundRect

                                    Case Else
                                        DragObjects(pbDrawIndex).MouseOnDragObject = CursorFrame
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = BoundRect
                                End Select

                                ActivateDragPoints(BoundRect)

                            ElseIf NeedRedraw Then
                                DragObjects(pbDrawIndex).MouseOnDragObject = CursorFrame
                                DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                            End If

                        ' For several objects the frame keeps its dragged rectangle, and drag
                        ' object 2 is hidden.
                        Case Else
                            With DragObjects(pbDrawIndex).Objects(CursorFrame)
                                BoundRect = .Rectangle
                                .State = ObjectVisible
                            End With

                            DragObjects(pbDrawIndex).Objects(2).State = Deleted
                    End Select

                    ' This must run before MouseAction is reset below. Value 5 records
                    ' after-action 1 and then a fresh before-action 2 snapshot; value 4 records
                    ' only after-action 2.
                    Select Case MouseAction

                        Case 5
                            ObjectsToStackAfterAction(1)
                            ObjectsToStackBeforeAction(2)

                        Case 4
                            ObjectsToStackAfterAction(2)

                    End Select

                    MouseAction = modeDeleteDrawingArea

                    ' One object shows its bounding rectangle; several show the shared cursor frame.
                    Select Case SelectedObjects.Pointer.Length
                        Case 1
                            ' ObjInd is set here because the single-selection branch above
                            ' assigned it.
                            ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle)
                        Case Else
                            ShowObjectPosition(DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle)
                    End Select
                    pbDraw(pbDrawIndex).Invalidate()

                End If

            ' Widening or heightening ends with the mode reset and the cursor restored by
            ' MouseUp_Cursor.
            Case modeWidenObject, modeHeightenObject
                MouseAction = modeDeleteDrawingArea
                Call MouseUp_Cursor()

            ' Only the mode is reset; nothing else changes on release.
            Case modeAddVariables
                MouseAction = modeDeleteDrawingArea

            ' Curve bounds: drag object 2 is moved so that its bottom-right corner meets the
            ' bottom-right of the object's bounding rectangle. With X 10 and width 50, x = 60; an
            ' 8-wide handle then gets X = 52.
            Case modeCurveBounds
                ObjInd = SelectedObjects.Pointer(0)

                MouseAction = modeDeleteDrawingArea
                With ScreenObjects(pbDrawIndex).Objects(ObjInd)
                    x = .BoundingRectangle.X + .BoundingRectangle.Width
                    y = .BoundingRectangle.Y + .BoundingRectangle.Height
                End With

                DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible


                With DragObjects(pbDrawIndex).Objects(2)

                    .Rectangle.X = x - DragObjects(pbDrawIndex).Objects(2).Rectangle.Width
                    .Rectangle.Y = y - DragObjects(pbDrawIndex).Objects(2).Rectangle.Height
                    .State = ObjectVisible
                End With

                ' Records the change using the action code held in StackAction.
                ObjectsToStackAfterAction(StackAction)
                pbDraw(pbDrawIndex).Invalidate()

            ' Single-object editing. The result depends on which drag object was under the cursor
            ' at the press, read from MouseOnDragObject.
            Case modeEditHorizontal
                MouseAction = modeDeleteDrawingArea
                ObjInd = SelectedObjects.Pointer(0)
                ' This test compares with -1 directly instead of NoSelectedObject.
                If ObjInd = -1 Then Exit Sub

                Select Case DragObjects(pbDrawIndex).MouseOnDragObject

                    Case 1

                        ' Only when no new object type is pending is anything done for value 1.
                        ' Otherwise the branch falls through to the repaint at the end without an
                        ' undo entry.
                        If SelectedObjects.newObjectType = -1 Then
                            ' A click reselects the object under the cursor in the same way as the
                            ' resize branch, then returns before any undo entry.
                            If diffX <= ClickWidth And diffY <= ClickWidth Then
                                DeactivateDragObjects()
                                DragObjects(pbDrawIndex).Objects(6).State = Deleted
                                ObjInd = NoSelectedObject
                                ReDim SelectedObjects.Pointer(0)
                                SelectedObjects.Pointer(0) = SeekNextObject(mouseX, mouseY)
                                ObjInd = SelectedObjects.Pointer(0)

                                If ObjInd <> NoSelectedObject Then
                                    BoundRect = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                    ActivateDragPoints(BoundRect)
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = BoundRect
                                End If

                                pbDraw(pbDrawIndex).Invalidate()
                                Exit Sub

                            Else

                                ' For a single object the drag points follow the dragged frame;
                                ' type 307 then gets its size-grip frame corrected.
                                If SelectedObjects.Pointer.Length = 1 Then
                                    ObjInd = SelectedObjects.Pointer(0)

                                    ActivateDragPoints(SelectionFrame)
                                    If ScreenObjects(pbDrawIndex).Objects(ObjInd).Type = 307 Then correctSizeGripFrame1()

                                    DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                    Select Case ScreenObjects(pbDrawIndex).Objects(ObjInd).Type
                                        ' Types 1 to 4 drop their drag points and keep only the
                                        ' frame on the bounding rectangle.
                                        Case 1, 2, 4, 3
                                            DeactivateAllDragObjects()
                                            DragObjects(pbDrawIndex).MouseOnDragObject = CursorFrame
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                        ' Image types anchor drag object 2 to the bottom-right
                                        ' corner of the frame. CInt rounds the edges, so Right =
                                        ' 120.6 with an 8-wide handle gives X = 121 - 8 = 113.
                                        Case 601, 603, 602
                                            DragObjects(pbDrawIndex).MouseOnDragObject = CursorFrame
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                            DragObjects(pbDrawIndex).Objects(2).Rectangle.X = CInt(DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle.Right) - DragObjects(pbDrawIndex).Objects(2).Rectangle.Width

                                            DragObjects(pbDrawIndex).Objects(2).Rectangle.Y = CInt(DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle.Bottom) - DragObjects(pbDrawIndex).Objects(2).Rectangle.Height
                                            DragObjects(pbDrawIndex).Objects(2).State = ObjectVisible
                                        ' These types, and 1502 below, give handle 6 as
                                        ' MouseOnDragObject and use the selection frame from
                                        ' getSelectionFrameForOneObject.
                                        Case 1302, 1402, 1002, 1102, 1202
                                            DragObjects(pbDrawIndex).MouseOnDragObject = 6
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                        Case 1502
                                            DragObjects(pbDrawIndex).MouseOnDragObject = 6
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                                        ' Type 204 keeps the frame's current rectangle and only
                                        ' shows it.
                                        Case 204
                                            DragObjects(pbDrawIndex).MouseOnDragObject = CursorFrame
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                                        ' Type 100 is anchored like the image types, but the
                                        ' handle is hidden again when the object has a nonzero
                                        ' Angle.
                                        Case 100
                                            DragObjects(pbDrawIndex).MouseOnDragObject = CursorFrame
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                            DragObjects(pbDrawIndex).Objects(2).Rectangle.X = CInt(DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle.Right) - DragObjects(pbDrawIndex).Objects(2).Rectangle.Width

                                            DragObjects(pbDrawIndex).Objects(2).Rectangle.Y = CInt(DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle.Bottom) - DragObjects(pbDrawIndex).Objects(2).Rectangle.Height
                                            DragObjects(pbDrawIndex).Objects(2).State = ObjectVisible

                                            If ScreenObjects(pbDrawIndex).Objects(ObjInd).Angle <> 0 Then DragObjects(pbDrawIndex).Objects(2).State = Deleted

                                        ' Type 502 anchors drag object 2 at the frame's
                                        ' bottom-right corner, as the image types do.
                                        Case 502
                                            DragObjects(pbDrawIndex).MouseOnDragObject = CursorFrame
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle
                                            DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                            DragObjects(pbDrawIndex).Objects(2).Rectangle.X = CInt(DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle.Right) - DragObjects(pbDrawIndex).Objects(2).Rectangle.Width

                                            DragObjects(pbDrawIndex).Objects(2).Rectangle.Y = CInt(DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle.Bottom) - DragObjects(pbDrawIndex).Objects(2).Rectangle.Height
                                            DragObjects(pbDrawIndex).Objects(2).State = ObjectVisible

                                        Case Else
                                    End Select

                                Else
                                    ' With several objects only the frame is shown again;
                                    ' per-object handles are left as they are.
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                                End If
                            End If

                            ' The drag is recorded with StackAction and the picture is repainted
                            ' before returning.
                            ObjectsToStackAfterAction(StackAction)    ' Drag Object
                            pbDraw(pbDrawIndex).Invalidate()
                            Exit Sub

                        End If

                    ' Values 2 and 3 refit the frame and drag points to the object's fresh
                    ' selection frame.
                    Case 2, 3

                        ObjInd = SelectedObjects.Pointer(0)
                        SelectionFrame = getSelectionFrameForOneObject(ObjInd)
                        SelectionFrame = getPositiveRectangle(SelectionFrame)

                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = SelectionFrame
                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible

                        ActivateDragPoints(SelectionFrame)

                        With ScreenObjects(pbDrawIndex).Objects(ObjInd)
                            Select Case .Type
                                ' Type 202 copies the fresh frame into BlackBox and
                                ' BoundingRectangle so the stored rectangles match the edit.
                                Case 202
                                    .BlackBox = getSelectionFrameForOneObject(ObjInd)
                                    .BoundingRectangle = .BlackBox
                                Case 307
                                    ' Type 307 is widened by 2 units before being stored, so a
                                    ' width of 40 becomes 42 in the frame, BlackBox and
                                    ' BoundingRectangle.
                                    SelectionFrame.Width = SelectionFrame.Width + 2
                                    DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = SelectionFrame
                                    .BlackBox = SelectionFrame
                                    .BoundingRectangle = SelectionFrame
                            End Select

                            ShowObjectPosition(.BlackBox)
                        End With

                        FileSaved = False
                        ObjectsToStackAfterAction(StackAction)    ' Drag Object
                        pbDraw(pbDrawIndex).Invalidate()

                    ' Value 7 stores the fresh frame in both of the object's rectangles and shows
                    ' drag object 7 beside the cursor frame. The repaint happens after the Select.
                    Case 7
                        ObjInd = SelectedObjects.Pointer(0)
                        SelectionFrame = getSelectionFrameForOneObject(ObjInd)
                        ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle = SelectionFrame
                        ScreenObjects(pbDrawIndex).Objects(ObjInd).BlackBox = SelectionFrame
                        DragText1 = ScreenObjects(pbDrawIndex).Objects(ObjInd).Text1

                        DragObjects(pbDrawIndex).MouseOnDragObject = CursorFrame
                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = SelectionFrame
                        DragObjects(pbDrawIndex).Objects(7).State = ObjectVisible
                        FileSaved = False

                        ShowObjectPosition(SelectionFrame)
                        ObjectsToStackAfterAction(StackAction)

                    ' Value 6 does the same sync without drag object 7, records the undo entry and
                    ' marks the document unsaved.
                    Case 6
                        ObjInd = SelectedObjects.Pointer(0)
                        SelectionFrame = getSelectionFrameForOneObject(ObjInd)

                        ScreenObjects(pbDrawIndex).Objects(ObjInd).BlackBox = SelectionFrame
                        ScreenObjects(pbDrawIndex).Objects(ObjInd).BoundingRectangle = SelectionFrame

                        DragObjects(pbDrawIndex).MouseOnDragObject = CursorFrame
                        DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                        DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = SelectionFrame
                        ShowObjectPosition(SelectionFrame)

                        ObjectsToStackAfterAction(StackAction)
                        FileSaved = False

                    ' Values 4 and 5 change nothing and only reach the repaint below.
                    Case 4, 5

                    Case Else
                        ' Any other value puts the frame back on the object and returns before the
                        ' final Invalidate.
                        ObjInd = SelectedObjects.Pointer(0)
                        If ObjInd <> NoSelectedObject Then
                            DragObjects(pbDrawIndex).Objects(CursorFrame).State = ObjectVisible
                            DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle = getSelectionFrameForOneObject(ObjInd)
                            Exit Sub

                        End If

                End Select

                ' This repaint covers values 2 to 7 and the case where value 1 had a new object
                ' type pending.
                pbDraw(pbDrawIndex).Invalidate()

        End Select

    End Sub

End Class
