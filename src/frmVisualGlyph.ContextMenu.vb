' Builds the right-click menus for the drawing surface and handles the clicks that lay down
' multi-point objects. PrepareContextMenu reads the current selection in SelectedObjects and the
' object list of the active picture box, ScreenObjects(pbDrawIndex). It then picks one of several
' context menu strips and sets which of the shared mnuObjects items are visible and what they say.
' CreateComplexObject handles the first click of a multi-click object: it adds the object, selects
' it and switches both the object and SelectedObjects.newObjectType to an "in progress" type.
' ComplexObjectInProgress keys on those in-progress types, so it handles every later click, adding
' each point to the object's Text1.
Imports System.IO
Imports System.Math

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region " Menu, Form , Picture Box Events :     Mouse"

    ''' <summary>
    ''' Chooses and opens a context menu at the mouse position (e.X, e.Y) on the active picture box,
    ''' based on how many objects are selected and their type codes. SelectedObjects.Pointer holds
    ''' indexes into ScreenObjects(pbDrawIndex).Objects, and its first entry is -1 when nothing is
    ''' selected.
    ''' </summary>
    Private Sub PrepareContextMenu(ByRef e As System.Windows.Forms.MouseEventArgs)

        ' Every generic item starts hidden and the first one is reset to "Delete", so each branch
        ' below only turns on and renames the items it needs. Items a branch leaves alone stay
        ' hidden, even if an earlier menu gave them other text.
        mnuObjects01.Visible = False
        mnuObjects02.Visible = False
        mnuObjects03.Visible = False
        mnuObjects04.Visible = False
        mnuObjects05.Visible = False
        mnuObjects06.Visible = False
        mnuObjects07.Visible = False
        mnuObjects01.Text = "Delete"

        Dim fiObject As System.IO.FileInfo

        Dim boItems_OneType As Boolean
        Dim boItems_TextType As Boolean
        Dim iObjectType As Integer
        Dim iObjectIndex As Integer
        Dim iObjectCode As Integer

        ' The first selected index decides between no menu, the multi-selection menu and the
        ' single-object menu.
        Dim iCurrentObject As Integer = SelectedObjects.Pointer(0)
        Dim pj As System.Drawing.Point

        If iCurrentObject = -1 Then
            '----------------------------------------------------------
            ' do not open a menu if no object exists
            '----------------------------------------------------------

        Else

            ' With two or more indexes, both menus are built from the whole selection rather than
            ' from iCurrentObject alone.
            Dim countOfSelected As Integer = SelectedObjects.Pointer.Length

            If countOfSelected > 1 Then

                ' Two flags are set while scanning the selection: boItems_OneType becomes True if
                ' any object is a line, bezier, polygon or squiggle, and boItems_TextType becomes
                ' True if any object is of another type.
                boItems_OneType = False
                boItems_TextType = False
                For iArrayPointer As Integer = 0 To SelectedObjects.Pointer.Length - 1
                    iObjectIndex = SelectedObjects.Pointer(iArrayPointer)

                    iObjectType = ScreenObjects(pbDrawIndex).Objects(iObjectIndex).Type
                    Select Case iObjectType
                        Case Is = _
                            ObjectTypes.Obj_Line, _
                            ObjectTypes.Obj_Bezier, _
                            ObjectTypes.Obj_Polygon, _
                            ObjectTypes.Obj_Squiggle
                            boItems_OneType = True

                        Case Else
                            boItems_TextType = True

                    End Select
                Next

                ' The font size, glyph style and mirror items appear only when every selected
                ' object is one of the four vector types. For example, selecting a Line and a
                ' Bezier sets only boItems_OneType, so the items are shown. Adding a Text object
                ' also sets boItems_TextType, so the items are hidden again. All three outcomes
                ' open the same cmsMultiSelectedObjects strip.
                Select Case boItems_OneType
                    Case False
                        mnuMultiSelectedFontsize.Visible = False
                        mnuMultiSelectedGlyphStyle.Visible = False
                        mnuMultiSelectedMirror.Visible = False
                        cmsMultiSelectedObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                    Case True

                        Select Case boItems_TextType
                            Case False
                                '------------------------------------------
                                ' open general menu if one type and
                                ' all selected items are vector symbols
                                '------------------------------------------
                                mnuMultiSelectedFontsize.Visible = True
                                mnuMultiSelectedGlyphStyle.Visible = True
                                mnuMultiSelectedMirror.Visible = True
                                cmsMultiSelectedObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                            Case True
                                mnuMultiSelectedFontsize.Visible = False
                                mnuMultiSelectedGlyphStyle.Visible = False
                                mnuMultiSelectedMirror.Visible = False
                                cmsMultiSelectedObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                        End Select


                End Select
                ' Repaints the picture box after the multi-selection menu has been opened.
                pbDraw(pbDrawIndex).Invalidate()

            ElseIf countOfSelected = 1 Then

                ' With exactly one selection, the object's Type code alone decides which menu
                ' strip opens and which generic items it shows.
                iObjectType = ScreenObjects(pbDrawIndex).Objects(iCurrentObject).Type

                Select Case iObjectType

                    ' A plain line gets the glyph menu with the line width item hidden. The
                    ' bezier, squiggle and polygon branch below shows the same menu with line
                    ' width turned on.
                    Case Is = ObjectTypes.Obj_Line

                        mnuObjects01.Visible = True
                        mnuGlyphsLineWidth.Visible = False
                        cmsEditGlyphs.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))


                    Case ObjectTypes.Obj_Bezier, _
                        ObjectTypes.Obj_Squiggle, _
                        ObjectTypes.Obj_Polygon

                        mnuObjects01.Visible = True
                        mnuGlyphsLineWidth.Visible = True
                        cmsEditGlyphs.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                    ' Ovals are the only single type here that gets the inner radius pair of
                    ' items.
                    Case Is = ObjectTypes.Obj_Oval

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True
                        mnuObjects03.Visible = True
                        mnuObjects04.Visible = True
                        mnuObjects05.Visible = True

                        mnuObjects02.Text = "Border"
                        mnuObjects03.Text = "Filling"
                        mnuObjects04.Text = "Inner Radius +"
                        mnuObjects05.Text = "Inner Radius -"
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                    ' Rectangles, rounded rectangles and pies add "Rows / Cols" as the fourth item
                    ' after border and filling.
                    Case ObjectTypes.Obj_Rectangle, _
                         ObjectTypes.Obj_RoundRectangle, _
                         ObjectTypes.Obj_Pie

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True
                        mnuObjects03.Visible = True

                        mnuObjects02.Text = "Border"
                        mnuObjects03.Text = "Filling"
                        mnuObjects04.Text = "Rows / Cols"
                        mnuObjects04.Visible = True
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                    ' These edge shapes show only Delete and "Rows / Cols". The second and third
                    ' items stay hidden from the reset at the top.
                    Case ObjectTypes.Obj_SharpEdgesCircle, _
                         ObjectTypes.Obj_SharpEdgesRectangle, _
                         ObjectTypes.Obj_RoundEdgesCorner

                        mnuObjects01.Visible = True
                        mnuObjects04.Text = "Rows / Cols"
                        mnuObjects04.Visible = True
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                    Case ObjectTypes.Obj_Pool, _
                         ObjectTypes.Obj_Eraser

                        mnuObjects01.Visible = True
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                    ' The range covers every type code from Obj_TypeWheel01 through
                    ' Obj_TypeWheel08 by numeric value, plus the three listed point-built shapes.
                    Case ObjectTypes.Obj_TypeWheel01 To ObjectTypes.Obj_TypeWheel08, _
                         ObjectTypes.Obj_Square3Points, _
                         ObjectTypes.Obj_FreeShape, _
                         ObjectTypes.Obj_BezierCurve3Points

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True
                        mnuObjects03.Visible = True

                        mnuObjects02.Text = "Border"
                        mnuObjects03.Text = "Filling"
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))


                    ' All these line-like types get Delete and Border. The nested Select below
                    ' adds the third item only for the three arrow types, so a measure line, for
                    ' example, opens with two items.
                    Case ObjectTypes.Obj_ArrowMeasureLine, _
                         ObjectTypes.Obj_StretchedArrow, _
                         ObjectTypes.Obj_BendedArrow, _
                         ObjectTypes.Obj_MeasureLine, _
                         ObjectTypes.Obj_ComplexLine, _
                         ObjectTypes.Obj_FreeLine, _
                         ObjectTypes.Obj_BezierLine, _
                         ObjectTypes.Obj_DimensionLine

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True

                        mnuObjects02.Text = "Border"
                        Select Case iObjectType
                            Case _
                                ObjectTypes.Obj_ArrowMeasureLine, _
                                ObjectTypes.Obj_StretchedArrow, _
                                ObjectTypes.Obj_BendedArrow

                                mnuObjects03.Text = "Arrow Head"
                                mnuObjects03.Visible = True
                        End Select
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))


                    ' The complex glyph is the only type that uses all seven generic items.
                    Case ObjectTypes.Obj_ComplexGlyph

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True
                        mnuObjects03.Visible = True
                        mnuObjects04.Visible = True
                        mnuObjects05.Visible = True
                        mnuObjects06.Visible = True
                        mnuObjects07.Visible = True

                        mnuObjects02.Text = "Border"
                        mnuObjects03.Text = "Filling"
                        mnuObjects04.Text = "Reverse End"
                        mnuObjects05.Text = "Show End"
                        mnuObjects06.Text = "Corner +"
                        mnuObjects07.Text = "Corner -"
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                    ' Type code 100 opens its own cmsText strip, and none of the mnuObjects items
                    ' are prepared for it.
                    Case 100
                        cmsText.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                    ' Formatted text sets up the first two generic items but opens the separate
                    ' cmsFormattedText strip.
                    Case ObjectTypes.Obj_FormattedText

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True
                        mnuObjects01.Text = "Delete"
                        mnuObjects02.Text = "Edit Formatted Text"

                        cmsFormattedText.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                    Case ObjectTypes.Obj_Text

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True
                        mnuObjects01.Text = "Delete"
                        mnuObjects02.Text = "Edit Text Effects"

                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))

                    ' Charts share the generic menu, with the second item renamed for chart
                    ' editing.
                    Case ObjectTypes.Obj_Chart

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True
                        mnuObjects01.Text = "Delete"
                        mnuObjects02.Text = "Edit Chart"
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))
                        pbDraw(pbDrawIndex).Invalidate()


                    ' Image objects keep their file name in Text2, and it is resolved against
                    ' UserFilePathes.PathImages. If the file does not exist, an error message is
                    ' shown and the sub returns without opening any menu.
                    Case Is = ObjectTypes.Obj_GlyphImage
                        Dim sP_FileName As String = ScreenObjects(pbDrawIndex).Objects(iCurrentObject).Text2
                        Dim sP_PathFile As String = UserFilePathes.PathImages & "\" & sP_FileName

                        fiObject = New System.IO.FileInfo(sP_PathFile)
                        If Not (fiObject.Exists) Then
                            MessageWithDirAndFile("E02.29.01", "File not Found")
                            Exit Sub
                        End If

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True
                        mnuObjects03.Visible = True

                        mnuObjects01.Text = "Delete"
                        mnuObjects02.Text = "Alpha"
                        mnuObjects03.Text = "Transparency"
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))
                        pbDraw(pbDrawIndex).Invalidate()


                    ' Type code 602 follows the same pattern as the image case but looks in
                    ' UserFilePathes.PathBitmaps, uses its own message code and offers only Delete
                    ' and Transparency.
                    Case 602
                        Dim sP_FileName As String = ScreenObjects(pbDrawIndex).Objects(iCurrentObject).Text2
                        Dim sP_PathBitmap As String = UserFilePathes.PathBitmaps & "\" & sP_FileName
                        fiObject = New System.IO.FileInfo(sP_PathBitmap)
                        If Not (fiObject.Exists) Then
                            MessageWithDirAndFile("E02.29.02", "File not Found")
                            Exit Sub
                        End If

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True

                        mnuObjects01.Text = "Delete"
                        mnuObjects02.Text = "Transparency"
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))
                        pbDraw(pbDrawIndex).Invalidate()

                    ' Type code 603 resolves Text2 against UserFilePathes.PathVectorGlyphs and
                    ' offers Delete plus a vector glyph editing item.
                    Case 603
                        Dim sP_FileName As String = ScreenObjects(pbDrawIndex).Objects(iCurrentObject).Text2
                        Dim sP_PathVectorGlyphs As String = UserFilePathes.PathVectorGlyphs & "\" & sP_FileName
                        fiObject = New System.IO.FileInfo(sP_PathVectorGlyphs)
                        If Not (fiObject.Exists) Then
                            MessageWithDirAndFile("E02.29.03", "File not Found")
                            Exit Sub
                        End If

                        mnuObjects01.Visible = True
                        mnuObjects02.Visible = True

                        mnuObjects01.Text = "Delete"
                        mnuObjects02.Text = "Edit Vector Glyph"
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))
                        pbDraw(pbDrawIndex).Invalidate()

                    ' Edge radius and angle measurement objects can only be deleted from this
                    ' menu.
                    Case ObjectTypes.Obj_EdgeRadius, _
                         ObjectTypes.Obj_MeasureAngle

                        mnuObjects01.Visible = True
                        mnuObjects01.Text = "Delete"
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))
                        pbDraw(pbDrawIndex).Invalidate()

                    ' Custom lines, line arrows and custom shapes likewise show Delete as their
                    ' only item.
                    Case ObjectTypes.Obj_CustomLine, _
                         ObjectTypes.Obj_LineArrow, _
                         ObjectTypes.Obj_CustomShape

                        mnuObjects01.Visible = True
                        mnuObjects01.Text = "Delete"
                        cmsEditObjects.Show(pbDraw(pbDrawIndex), New System.Drawing.Point(e.X, e.Y))
                        pbDraw(pbDrawIndex).Invalidate()

                End Select
            End If
        End If
    End Sub

#End Region

#Region " Menu, ContextMenu : Create Complex Objects "


    ''' <summary>
    ''' Handles the first click of an object that is built from several clicks, choosing the branch
    ''' from SelectedObjects.newObjectType. Each branch does the same steps. It adds and creates the
    ''' object at MouseXY.xDown/yDown using LineProperties for line-like objects or ShapeProperties
    ''' for filled shapes, and makes it the only selection. It changes its Type to the matching
    ''' in-progress value and seeds Text1 with the first point as "x,y". It also sets newObjectType
    ''' to that in-progress value, so later clicks go to ComplexObjectInProgress instead of this
    ''' sub.
    ''' </summary>
    Private Sub CreateComplexObject(ByVal e_x As Single, ByVal e_Y As Single)

        Dim iEmptyObject As Integer
        Dim iObjectType As Short = SelectedObjects.newObjectType

        Select Case iObjectType

            Case Is = ObjectTypes.Obj_ComplexLineCreate  ' polygon
                '------------------------------------------------
                ' the following sub creates one point only,
                '------------------------------------------------

                iEmptyObject = addEmptyObject()
                ' The index returned by addEmptyObject is the one selected and changed below, so
                ' this call must not move the object to another slot.
                CreateScreenObject(SelectedObjects.newObjectType, LineProperties, MouseXY.xDown, MouseXY.yDown)

                ' ReDim without Preserve leaves a single-element selection array, which drops any
                ' earlier multi-selection before the new object is selected.
                ReDim SelectedObjects.Pointer(0)
                SelectedObjects.Pointer(0) = iEmptyObject
                With ScreenObjects(pbDrawIndex).Objects(iEmptyObject)
                    .Type = ObjectTypes.Obj_ComplexLineInProgress
                    ' The clicked point becomes the first coordinate pair. For e_x = 12 and e_Y =
                    ' 40, Text1 becomes "12,40".
                    .Text1 = e_x & "," & e_Y
                End With
                ' After this change, a later click no longer matches any case in this sub, because
                ' the new value is handled by ComplexObjectInProgress.
                SelectedObjects.newObjectType = ObjectTypes.Obj_ComplexLineInProgress

                ' Resets the anchor pointer to -1 and shrinks the anchor array to one element, so
                ' no anchors from an earlier object remain for the new one.
                DragObjects(pbDrawIndex).AnchorPointsPointer = -1
                ReDim DragObjects(pbDrawIndex).AnchorPoints(0)

                ' Of all the branches in this sub, only the complex line branch records a stack
                ' entry before the object is built.
                ObjectsToStackBeforeAction(StackActions.CreateComplexObject)

                lblResetInfo.Visible = True

                pbDraw(pbDrawIndex).Invalidate()

            Case Is = ObjectTypes.Obj_BezierLineCreate

                iEmptyObject = addEmptyObject()
                CreateScreenObject(SelectedObjects.newObjectType, LineProperties, MouseXY.xDown, MouseXY.yDown)

                ReDim SelectedObjects.Pointer(0)
                ' Unlike the line branch, the bezier branches take the object's index from
                ' ScreenObjects(pbDrawIndex).iCurrentObject after CreateScreenObject, replacing
                ' the value returned by addEmptyObject.
                iEmptyObject = ScreenObjects(pbDrawIndex).iCurrentObject
                SelectedObjects.Pointer(0) = iEmptyObject
                Dim iEndingSet As Integer = SelectedObjects.Pointer(0)
                With ScreenObjects(pbDrawIndex).Objects(iEmptyObject)
                    .Type = ObjectTypes.Obj_BezierLineInProgress
                    .Text1 = e_x & "," & e_Y
                End With

                lblResetInfo.Visible = True

                SelectedObjects.newObjectType = ObjectTypes.Obj_BezierLineInProgress

                ' Clears the anchor points left from earlier editing, keeping a single element,
                ' which every branch here does before repainting.
                ReDim DragObjects(pbDrawIndex).AnchorPoints(0)

                pbDraw(pbDrawIndex).Invalidate()

            Case Is = ObjectTypes.Obj_Square3PointsCreate ' polygon

                iEmptyObject = addEmptyObject()
                ' The square-from-three-points shape is filled, so it is created with
                ' ShapeProperties rather than LineProperties.
                CreateScreenObject(SelectedObjects.newObjectType, ShapeProperties, MouseXY.xDown, MouseXY.yDown)

                ReDim SelectedObjects.Pointer(0)
                SelectedObjects.Pointer(0) = iEmptyObject
                With ScreenObjects(pbDrawIndex).Objects(iEmptyObject)
                    .Type = ObjectTypes.Obj_Square3PointsInProgress
                    .Text1 = e_x & "," & e_Y
                End With
                SelectedObjects.newObjectType = ObjectTypes.Obj_Square3PointsInProgress

                ReDim DragObjects(pbDrawIndex).AnchorPoints(0)

                lblResetInfo.Visible = True

                pbDraw(pbDrawIndex).Invalidate()

            Case Is = ObjectTypes.Obj_FreeLineCreate   ' polyline line

                iEmptyObject = addEmptyObject()
                ' The free line is built like the complex line but records no stack entry and
                ' keeps the existing AnchorPointsPointer.
                CreateScreenObject(SelectedObjects.newObjectType, LineProperties, MouseXY.xDown, MouseXY.yDown)

                ReDim SelectedObjects.Pointer(0)
                SelectedObjects.Pointer(0) = iEmptyObject
                With ScreenObjects(pbDrawIndex).Objects(iEmptyObject)
                    .Type = ObjectTypes.Obj_FreeLineInProgress
                    .Text1 = e_x & "," & e_Y
                End With

                SelectedObjects.newObjectType = ObjectTypes.Obj_FreeLineInProgress

                lblResetInfo.Visible = True

                ReDim DragObjects(pbDrawIndex).AnchorPoints(0)

                pbDraw(pbDrawIndex).Invalidate()

            Case Is = ObjectTypes.Obj_FreeShapeCreate ' polygon

                iEmptyObject = addEmptyObject()
                CreateScreenObject(SelectedObjects.newObjectType, ShapeProperties, MouseXY.xDown, MouseXY.yDown)

                ReDim SelectedObjects.Pointer(0)
                SelectedObjects.Pointer(0) = iEmptyObject
                With ScreenObjects(pbDrawIndex).Objects(iEmptyObject)
                    .Type = ObjectTypes.Obj_FreeShapeInProgress
                    .Text1 = e_x & "," & e_Y
                End With
                SelectedObjects.newObjectType = ObjectTypes.Obj_FreeShapeInProgress

                ReDim DragObjects(pbDrawIndex).AnchorPoints(0)

                lblResetInfo.Visible = True

                pbDraw(pbDrawIndex).Invalidate()

            Case Is = ObjectTypes.Obj_BezierCurve3PointsCreate

                iEmptyObject = addEmptyObject()
                CreateScreenObject(SelectedObjects.newObjectType, ShapeProperties, MouseXY.xDown, MouseXY.yDown)

                ReDim SelectedObjects.Pointer(0)
                ' As in the bezier line branch, the selected index is read from iCurrentObject
                ' after the object has been created.
                iEmptyObject = ScreenObjects(pbDrawIndex).iCurrentObject
                SelectedObjects.Pointer(0) = iEmptyObject

                With ScreenObjects(pbDrawIndex).Objects(iEmptyObject)
                    .Type = ObjectTypes.Obj_BezierCurve3PointsInProgress
                    .Text1 = e_x & "," & e_Y
                End With

                SelectedObjects.newObjectType = ObjectTypes.Obj_BezierCurve3PointsInProgress

                lblResetInfo.Visible = True

                ReDim DragObjects(pbDrawIndex).AnchorPoints(0)

                pbDraw(pbDrawIndex).Invalidate()

        End Select
    End Sub

#End Region

#Region " Menu, ContextMenu : Complex Objects in Progress"


    ''' <summary>
    ''' Handles each later click on an object whose type CreateComplexObject set to an in-progress
    ''' value. It updates the point list in Text1 of the selected object and repaints so the growing
    ''' shape is drawn. A type code with no matching case changes nothing.
    ''' </summary>
    Private Sub ComplexObjectInProgress(ByVal e_x As Single, ByVal e_Y As Single)

        Dim iEmptyObject As Integer
        Dim iObjectType As Short = SelectedObjects.newObjectType

        Select Case iObjectType

            ' The complex line and three-point square simply append each click as another ";x,y"
            ' pair.
            Case ObjectTypes.Obj_ComplexLineInProgress, _
                 ObjectTypes.Obj_Square3PointsInProgress

                iEmptyObject = SelectedObjects.Pointer(0)
                With ScreenObjects(pbDrawIndex).Objects(iEmptyObject)
                    ' Appending keeps the points in click order. For example, "12,40" followed by
                    ' a click at 30,55 becomes "12,40;30,55".
                    .Text1 = .Text1 & ";" & e_x & "," & e_Y
                End With

                pbDraw(pbDrawIndex).Invalidate()

            Case ObjectTypes.Obj_BezierCurve3PointsInProgress

                ' This branch first rebuilds the selection from iCurrentObject, so it updates the
                ' current object even if SelectedObjects.Pointer was changed after creation.
                ReDim SelectedObjects.Pointer(0)
                SelectedObjects.Pointer(0) = ScreenObjects(pbDrawIndex).iCurrentObject

                iEmptyObject = SelectedObjects.Pointer(0)
                With ScreenObjects(pbDrawIndex).Objects(iEmptyObject)
                    ' Bezier objects do not simply append: Text1 is replaced by whatever
                    ' getBezierPoints returns for the existing point text and the new click.
                    .Text1 = getBezierPoints(.Text1, e_x, e_Y)
                End With
                pbDraw(pbDrawIndex).Invalidate()

            Case ObjectTypes.Obj_BezierLineInProgress

                iEmptyObject = SelectedObjects.Pointer(0)
                With ScreenObjects(pbDrawIndex).Objects(iEmptyObject)
                    .Text1 = getBezierPoints(.Text1, e_x, e_Y)
                End With
                ' The bezier line also resets its anchor array to one element on every added
                ' point, while the bezier curve branch above leaves the anchors unchanged.
                ReDim DragObjects(pbDrawIndex).AnchorPoints(0)
                pbDraw(pbDrawIndex).Invalidate()

            ' Free shapes and free lines append points the same way as complex lines, growing
            ' Text1 by one ";x,y" pair per click.
            Case ObjectTypes.Obj_FreeShapeInProgress, _
                 ObjectTypes.Obj_FreeLineInProgress

                iEmptyObject = SelectedObjects.Pointer(0)
                With ScreenObjects(pbDrawIndex).Objects(iEmptyObject)
                    .Text1 = .Text1 & ";" & e_x & "," & e_Y
                End With
                pbDraw(pbDrawIndex).Invalidate()


        End Select

    End Sub

#End Region


End Class
