' Implements the drawing form's undo and redo history, together with the page counter preview and
' the filling of the edit tab from a selected glyph. Every change is pushed as one or more records
' that share a group number; undo walks the pointer back over the whole group and redo walks it
' forward again. New and deleted objects are undone by switching their State, edited objects by
' copying back a whole snapshot, and destroyed-area, rubric and page counter edits by restoring
' form-wide settings from the record's text fields. A before-edit call must fill
' ScreenObjectsBeforeEdit before the matching after-edit call pushes records, because the after
' call reads that buffer by index.
Option Explicit On
Imports System.Math
Imports System.Globalization
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form


#Region "predefined vg vars for stack vg"
    ''' <summary>
    ''' Each record describes one object changed by one user action. Action picks how undo and redo
    ''' apply it, pbDrawIndex picks the drawing surface, and iObjects is the index into that
    ''' surface's ScreenObjects. Records pushed together share iStackGroup, so they are undone and
    ''' redone as one step. CursorLocation holds two rectangles: the cursor before the action at
    ''' index 0 and after it at index 1.
    ''' </summary>
    Private Structure structStackVisualGlyph
        Dim Action As Integer
        Dim pbDrawIndex As Integer
        Dim iObjects As Integer
        Dim iStackGroup As Integer
        Dim ObjectsBeforeEdit As structObjects
        Dim ObjectsAfterEdit As structObjects
        Dim CursorLocation() As RectangleF
    End Structure
    ''' <summary>
    ''' The undo code of the black destroyed areas (vgDestroyedRedBorder is the red one). Its type
    ''' is the pattern enum of the same name, so vgDestroyed.EmptySurface still names pattern 99.
    ''' </summary>
    Private Const vgDestroyed As vgDestroyed = 10002
#End Region
#Region "Procedures Page Counter"
    ''' <summary>
    ''' Draws a sample of the page counter text centred in the preview box, using the current page
    ''' counter settings. For example, FormatLeft "- ", number 5 and FormatRight " -" give "- 5 -".
    ''' In a 200-pixel-wide box, a string 60 pixels wide starts at x = 100 - 30 = 70.
    ''' </summary>
    Private Sub pbPreViewPagecount_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbPreViewPagecount.Paint
        With e.Graphics
            Dim FontStyle As FontStyle
            FontStyle = getFontstyle(PageCounter.FontStyle)
            Dim s As String
            s = PageCounter.FormatLeft & PageCounter.InitialPageNumber & PageCounter.FormatRight
            Dim newFont As New Font(PageCounter.FontName, PageCounter.FontSize, FontStyle)
            Dim SizeF As SizeF
            SizeF = .MeasureString(s, newFont)
            Dim xy As PointF
            With pbPreViewPagecount
                xy = New PointF(.Width / 2 - SizeF.Width / 2, .Height / 2 - SizeF.Height / 2)
            End With
            .DrawString(s, newFont, Brushes.Black, xy)
        End With
    End Sub

#End Region
#Region "Procedures Stack Visualglyph"
    ''' <summary>
    ''' Clicking any of the tool tabs returns keyboard focus to the glyph input box, so typing keeps
    ''' going there.
    ''' </summary>
    Private Sub tcTools_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcTools.Click
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub tcGlyphs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcGlyphs.Click
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub tcShapes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcShapes.Click
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub tcVaria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcVaria.Click
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' VisualGlypStackPointer points at the last record still applied, and -1 means there is
    ''' nothing to undo. The group of that top record decides how many records are popped.
    ''' </summary>
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        If VisualGlypStackPointer < 0 Then tbInputGlyphFoot.Focus() : Exit Sub
        Dim Action As Integer
        Dim i As Integer
        Dim pbDrawIndex As Integer
        Dim iStackGroup As Integer
        With StackVisualGlyph(VisualGlypStackPointer)
            Action = .Action
            pbDrawIndex = .pbDrawIndex
            i = .iObjects
            iStackGroup = .iStackGroup
            ' Puts the cursor back where it was before the action, using CursorLocation(0).
            If IsNothing(.CursorLocation) = False Then
                DragObjects(pbDrawIndex).Objects(vgCursorLocationObject).Rectangle = .CursorLocation(0)
            End If
            Select Case Action
                ' Undoing a creation hides the object by setting it to vgNotSelected rather than
                ' removing it, so redo can bring it back by setting vgSet. For example, with
                ' records 3 to 5 in group 2 and record 2 in group 1, a pointer of 5 processes 5, 4
                ' and 3 and stops at 2.
                Case vgNewObject
                    Do
                        i = StackVisualGlyph(VisualGlypStackPointer).iObjects
                        ScreenObjects(pbDrawIndex).Objects(i).State = vgNotSelected
                        VisualGlypStackPointer -= 1
                        If VisualGlypStackPointer = -1 Then Exit Do
                        If iStackGroup <> StackVisualGlyph(VisualGlypStackPointer).iStackGroup Then Exit Do
                    Loop
                ' Unlike the other two loops, the bounds and group checks come first here, so the
                ' first pass handles the top record and the loop ends as soon as the pointer
                ' leaves the group.
                Case vgEditObject
                    Do
                        If VisualGlypStackPointer = -1 Then Exit Do
                        If iStackGroup <> StackVisualGlyph(VisualGlypStackPointer).iStackGroup Then Exit Do
                        With StackVisualGlyph(VisualGlypStackPointer)
                            ' The type stored in the before snapshot decides what is restored. The
                            ' special types change form-wide settings; only ordinary objects are
                            ' written back into ScreenObjects.
                            Select Case .ObjectsBeforeEdit.Type
                                ' Destroyed-area edits keep the pattern number as text in Text1.
                                ' Restoring it also updates the selector button's Tag.
                                Case vgDestroyed
                                    Destroyed.Number = .ObjectsBeforeEdit.Text1
                                    btnSelectDestroyed.Tag = Destroyed.Number.ToString
                                Case vgDestroyedRedBorder
                                    Destroyed.NumberRed = .ObjectsBeforeEdit.Text1
                                    btnSelectDestroyedRed.Tag = Destroyed.NumberRed.ToString
                                Case vgRubric
                                    Rubric.Number = .ObjectsBeforeEdit.Text1
                                    Rubric.Color = .ObjectsBeforeEdit.BorderColor
                                    btnSelectedRubric.Tag = Rubric.Number
                                    btnSelectedRubric.Invalidate()
                                ' Text1 holds eight fields separated by "¦", in the order
                                ' PageCounterToStackBeforeEdit writes them. Text2 holds the left,
                                ' middle and right rectangles separated by ";". A "¦" inside a
                                ' font name or a format string would shift every later field.
                                Case vgPageCounter
                                    Dim PageCounterProperties() As String
                                    PageCounterProperties = .ObjectsBeforeEdit.Text1.Split(CChar("¦"))
                                    PageCounter.Alignment = PageCounterProperties(0)
                                    PageCounter.FontName = PageCounterProperties(1)
                                    PageCounter.FontSize = CInt(PageCounterProperties(2))
                                    PageCounter.FontStyle = PageCounterProperties(3)
                                    PageCounter.FormatLeft = PageCounterProperties(4)
                                    PageCounter.FormatRight = PageCounterProperties(5)
                                    PageCounter.InitialPageNumber = CInt(PageCounterProperties(6))
                                    PageCounter.State = CInt(PageCounterProperties(7))
                                    Dim PageCounterRectangles() As String
                                    PageCounterRectangles = .ObjectsBeforeEdit.Text2.Split(CChar(";"))
                                    PageCounter.rectPageCounterLeft = StringToRectangle(PageCounterRectangles(0))
                                    PageCounter.rectPageCounterMiddle = StringToRectangle(PageCounterRectangles(1))
                                    PageCounter.rectPageCounterRight = StringToRectangle(PageCounterRectangles(2))
                                    ' The pages are redrawn only when the restored counter is set.
                                    ' In double-page mode the second page is first placed against
                                    ' the right edge of the first.
                                    If PageCounter.State = vgSet Then
                                        pbDraw(0).Invalidate()
                                        If Page.DoublePage = True Then
                                            pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                                            pbDraw(1).Invalidate()
                                        End If
                                    End If
                                    pbPreViewPagecount.Invalidate()
                                ' Ordinary objects get their whole before-edit structure back,
                                ' which also restores their State, position and style.
                                Case Else
                                    i = StackVisualGlyph(VisualGlypStackPointer).iObjects
                                    ScreenObjects(pbDrawIndex).Objects(i) = StackVisualGlyph(VisualGlypStackPointer).ObjectsBeforeEdit
                            End Select
                        End With
                        VisualGlypStackPointer -= 1
                    Loop
                ' Undoing a deletion makes the object visible again by setting it back to vgSet.
                Case vgDeleteObject
                    Do
                        i = StackVisualGlyph(VisualGlypStackPointer).iObjects
                        ScreenObjects(pbDrawIndex).Objects(i).State = vgSet
                        VisualGlypStackPointer -= 1
                        If VisualGlypStackPointer = -1 Then Exit Do
                        If iStackGroup <> StackVisualGlyph(VisualGlypStackPointer).iStackGroup Then Exit Do
                    Loop
            End Select
            ' After any undo there is something to redo. All drag handles and Bezier drag points
            ' are cleared so no stale handle refers to a changed object. FileSaved is set to False
            ' so the document counts as changed.
            btnRedo.Enabled = True
            DragObjects(pbDrawIndex).Objects(vgStartAnchorPoint).State = vgNotSelected
            DragObjects(pbDrawIndex).Objects(vgRotationPoint).State = vgNotSelected
            DragObjects(pbDrawIndex).Objects(vgEndAnchorPoint).State = vgNotSelected
            DragObjects(pbDrawIndex).Objects(6).State = vgNotSelected
            DragObjects(pbDrawIndex).TwoBezierDragPoints = Nothing
            DragObjects(pbDrawIndex).AnchorPointsPointer = -1
            DragObjects(pbDrawIndex).TwoBezierDragPointsPointer = -1
            pbDraw(pbDrawIndex).Invalidate()
            FileSaved = False
            tbInputGlyphFoot.Focus()
            ClearObjectPosition()
        End With

    End Sub
    ''' <summary>
    ''' The pointer moves onto the first record not yet applied. If it passes the last record, it is
    ''' put back and nothing happens.
    ''' </summary>
    Private Sub btnRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRedo.Click
        VisualGlypStackPointer += 1
        If VisualGlypStackPointer > StackVisualGlyph.Length - 1 Then
            VisualGlypStackPointer = StackVisualGlyph.Length - 1
            tbInputGlyphFoot.Focus() : Exit Sub
        End If
        Dim Action As Integer
        Dim i As Integer
        Dim pbDrawIndex As Integer
        Dim iStackGroup As Integer
        With StackVisualGlyph(VisualGlypStackPointer)
            Action = .Action
            pbDrawIndex = .pbDrawIndex
            i = .iObjects
            iStackGroup = .iStackGroup
            Select Case Action
                Case vgNewObject
                    ' Moves the cursor to where it was after the original action, using
                    ' CursorLocation(1).
                    DragObjects(pbDrawIndex).Objects(vgCursorLocationObject).Rectangle = StackVisualGlyph(VisualGlypStackPointer).CursorLocation(1)
                    ' Each pass re-sets one object and moves on. When the end of the array or a
                    ' new group is reached, the pointer steps back one, so it rests on the group's
                    ' last record and matches the state undo expects.
                    Do
                        i = StackVisualGlyph(VisualGlypStackPointer).iObjects
                        ScreenObjects(pbDrawIndex).Objects(i).State = vgSet
                        VisualGlypStackPointer += 1
                        If VisualGlypStackPointer > StackVisualGlyph.Length - 1 Then VisualGlypStackPointer -= 1 : Exit Do
                        If iStackGroup <> StackVisualGlyph(VisualGlypStackPointer).iStackGroup Then VisualGlypStackPointer -= 1 : Exit Do
                    Loop
                ' Applies the after-edit snapshots of the group in the same way that undo applies
                ' the before-edit ones. When the group changes, the pointer is stepped back onto
                ' the last record of the group.
                Case vgEditObject
                    Do
                        If VisualGlypStackPointer > StackVisualGlyph.Length - 1 Then VisualGlypStackPointer = StackVisualGlyph.Length - 1 : Exit Do
                        If iStackGroup <> StackVisualGlyph(VisualGlypStackPointer).iStackGroup Then VisualGlypStackPointer -= 1 : Exit Do
                        With StackVisualGlyph(VisualGlypStackPointer)
                            Select Case .ObjectsAfterEdit.Type
                                Case vgDestroyed
                                    Destroyed.Number = .ObjectsAfterEdit.Text1
                                Case vgDestroyedRedBorder
                                    Destroyed.NumberRed = .ObjectsAfterEdit.Text1
                                Case vgRubric
                                    Rubric.Number = .ObjectsAfterEdit.Text1
                                    Rubric.Color = .ObjectsAfterEdit.BorderColor
                                    btnSelectedRubric.Tag = Rubric.Number
                                    btnSelectedRubric.Invalidate()
                                Case vgPageCounter
                                    Dim PageCounterProperties() As String
                                    ' Parses the same "¦" and ";" layout that
                                    ' PageCounterToStackAfterEdit builds.
                                    PageCounterProperties = .ObjectsAfterEdit.Text1.Split(CChar("¦"))
                                    PageCounter.Alignment = PageCounterProperties(0)
                                    PageCounter.FontName = PageCounterProperties(1)
                                    PageCounter.FontSize = CInt(PageCounterProperties(2))
                                    PageCounter.FontStyle = PageCounterProperties(3)
                                    PageCounter.FormatLeft = PageCounterProperties(4)
                                    PageCounter.FormatRight = PageCounterProperties(5)
                                    PageCounter.InitialPageNumber = CInt(PageCounterProperties(6))
                                    PageCounter.State = CInt(PageCounterProperties(7))
                                    Dim PageCounterRectangles() As String
                                    PageCounterRectangles = .ObjectsAfterEdit.Text2.Split(CChar(";"))
                                    PageCounter.rectPageCounterLeft = StringToRectangle(PageCounterRectangles(0))
                                    PageCounter.rectPageCounterMiddle = StringToRectangle(PageCounterRectangles(1))
                                    PageCounter.rectPageCounterRight = StringToRectangle(PageCounterRectangles(2))
                                    If PageCounter.State = vgSet Then
                                        pbDraw(0).Invalidate()
                                        If Page.DoublePage = True Then
                                            pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                                            pbDraw(1).Invalidate()
                                        End If
                                    End If
                                    pbPreViewPagecount.Invalidate()
                                Case Else
                                    i = StackVisualGlyph(VisualGlypStackPointer).iObjects
                                    ScreenObjects(pbDrawIndex).Objects(i) = StackVisualGlyph(VisualGlypStackPointer).ObjectsAfterEdit
                            End Select
                        End With
                        VisualGlypStackPointer += 1
                    Loop
                ' Redoing a deletion hides the objects again. The loop stops on the group's last
                ' record, as in the new-object case.
                Case vgDeleteObject
                    DragObjects(pbDrawIndex).Objects(vgCursorLocationObject).Rectangle = StackVisualGlyph(VisualGlypStackPointer).CursorLocation(1)
                    Do
                        ScreenObjects(pbDrawIndex).Objects(StackVisualGlyph(VisualGlypStackPointer).iObjects).State = vgNotSelected
                        VisualGlypStackPointer += 1
                        If VisualGlypStackPointer > StackVisualGlyph.Length - 1 OrElse iStackGroup <> StackVisualGlyph(VisualGlypStackPointer).iStackGroup Then VisualGlypStackPointer -= 1 : Exit Do
                    Loop
            End Select
            btnRedo.Enabled = True
            DragObjects(pbDrawIndex).Objects(vgStartAnchorPoint).State = vgNotSelected
            DragObjects(pbDrawIndex).Objects(vgRotationPoint).State = vgNotSelected
            DragObjects(pbDrawIndex).Objects(vgEndAnchorPoint).State = vgNotSelected
            DragObjects(pbDrawIndex).Objects(6).State = vgNotSelected
            DragObjects(pbDrawIndex).TwoBezierDragPoints = Nothing
            DragObjects(pbDrawIndex).AnchorPointsPointer = -1
            DragObjects(pbDrawIndex).TwoBezierDragPointsPointer = -1
            pbDraw(pbDrawIndex).Invalidate()
            FileSaved = False
            tbInputGlyphFoot.Focus()
            ClearObjectPosition()
        End With
    End Sub
    ''' <summary>
    ''' Sets the pointer and group to -1, so the next push uses index 0 and group 0. The array keeps
    ''' one empty element.
    ''' </summary>
    Public Sub ResetStackfrmVisualGlyph()
        VisualGlypStackPointer = -1
        VisualGlypStackGroup = -1
        ReDim StackVisualGlyph(0)
    End Sub
    ''' <summary>
    ''' Prepares ScreenObjectsBeforeEdit for ObjectsToStackAfterAction. For an edit it copies each
    ''' selected object in the order of SelectedObjects.Pointer, because the after call pairs them
    ''' by that same index i. It also saves the cursor rectangle for CursorLocation(0).
    ''' </summary>
    Public Sub ObjectsToStackBeforeAction(ByVal Action As Integer)
        ' Any run-time error ends the method quietly, without reaching the line that enables Undo.
        On Error GoTo ErrHandler
        Dim Pointer As Integer
        Pointer = SelectedObjects.Pointer.Length - 1
        ' An empty selection leaves a one-element buffer, so later index 0 reads do not fail.
        If Pointer = -1 Then
            ReDim ScreenObjectsBeforeEdit(0)
        End If
        Select Case Action
            'Screenobjects before an edit action
            Case vgNewObject
                ' New and deleted objects need no snapshot here, because the after call copies the
                ' current object instead.
                ScreenObjectsBeforeEdit = Nothing
            Case vgEditObject
                CursorLocationBeforeNew = DragObjects(pbDrawIndex).Objects(vgCursorLocationObject).Rectangle
                Pointer = SelectedObjects.Pointer.Length - 1
                ReDim Preserve ScreenObjectsBeforeEdit(Pointer)
                Dim i As Integer
                Dim iObjects As Integer
                For i = 0 To Pointer
                    iObjects = SelectedObjects.Pointer(i)
                    With ScreenObjectsBeforeEdit(i)
                        ' If the surface has no object array, a default structure is stored in
                        ' place of the snapshot.
                        If IsNothing(ScreenObjects(pbDrawIndex).Objects) = False Then
                            ScreenObjectsBeforeEdit(i) = ScreenObjects(pbDrawIndex).Objects(iObjects)
                        ElseIf IsNothing(ScreenObjects(pbDrawIndex).Objects) = True Then
                            ScreenObjectsBeforeEdit(i) = Nothing
                        End If

                    End With
                Next
            Case vgDeleteObject
                ScreenObjectsBeforeEdit = Nothing
        End Select
        btnUndo.Enabled = True
        Exit Sub
ErrHandler:
    End Sub
    ''' <summary>
    ''' Pushes one record per selected object. All of them get the same new group number, so one
    ''' undo reverses the whole action. Nothing is pushed when the first selected pointer is
    ''' vgNothingSelected.
    ''' </summary>
    Public Sub ObjectsToStackAfterAction(ByVal Action As Integer)
        If SelectedObjects.Pointer(0) = vgNothingSelected Then Exit Sub
        Dim Pointer As Integer
        Pointer = SelectedObjects.Pointer.Length - 1
        VisualGlypStackGroup += 1
        Dim i As Integer
        For i = 0 To Pointer
            VisualGlypStackPointer += 1
            ' ReDim Preserve to the new pointer also cuts off any records above it. A new action
            ' after some undos therefore drops the redo history.
            ReDim Preserve StackVisualGlyph(VisualGlypStackPointer)
            With StackVisualGlyph(VisualGlypStackPointer)
                .Action = Action
                .pbDrawIndex = pbDrawIndex
                .iObjects = SelectedObjects.Pointer(i)
                .iStackGroup = VisualGlypStackGroup
                .ObjectsBeforeEdit = Nothing
                .ObjectsAfterEdit = Nothing
                ' Gives each record its own two-element cursor array: index 0 for before the
                ' action and index 1 for after.
                ReDim StackVisualGlyph(VisualGlypStackPointer).CursorLocation(1)
                .CursorLocation(0) = CursorLocationBeforeNew
                .CursorLocation(1) = DragObjects(pbDrawIndex).Objects(vgCursorLocationObject).Rectangle
                ' Undoing a new or a deleted object only changes its State, so the before snapshot
                ' here is just a copy of the current object.
                If Action = vgNewObject OrElse Action = vgDeleteObject Then
                    .ObjectsBeforeEdit = ScreenObjects(pbDrawIndex).Objects(SelectedObjects.Pointer(i))
                    .ObjectsAfterEdit = ScreenObjects(pbDrawIndex).Objects(SelectedObjects.Pointer(i))
                Else
                    ' ScreenObjectsBeforeEdit(i) must come from an ObjectsToStackBeforeAction call
                    ' made with the same selection, or the wrong object's snapshot is paired.
                    .ObjectsBeforeEdit = ScreenObjectsBeforeEdit(i)
                    .ObjectsAfterEdit = ScreenObjects(pbDrawIndex).Objects(SelectedObjects.Pointer(i))
                End If
            End With
        Next
        btnUndo.Enabled = True
    End Sub
    ''' <summary>
    ''' Inside this method vgSet is the parameter, so the stored Type is whatever the caller passes.
    ''' Undo and redo restore the page counter only when it equals vgPageCounter.
    ''' </summary>
    Public Sub PageCounterToStackBeforeEdit(ByVal vgSet As Short)
        ReDim Preserve ScreenObjectsBeforeEdit(0)
        Dim PageCounterProperties As String
        With ScreenObjectsBeforeEdit(0)
            .Type = vgSet
            ' Numbers are joined with & and so use the current culture's text form. Undo reads
            ' fields 2, 6 and 7 back with CInt.
            PageCounterProperties = PageCounter.Alignment & "¦" & PageCounter.FontName & "¦" _
                      & PageCounter.FontSize & "¦" & PageCounter.FontStyle & "¦" _
                      & PageCounter.FormatLeft & "¦" & PageCounter.FormatRight & "¦" _
                      & PageCounter.InitialPageNumber & "¦" & PageCounter.State
            ' Each rectangle uses commas internally, which is why semicolons separate the three
            ' rectangles.
            .Text2 = RectangleToString(PageCounter.rectPageCounterLeft) & ";" _
                        & RectangleToString(PageCounter.rectPageCounterMiddle) & ";" _
                        & RectangleToString(PageCounter.rectPageCounterRight)
            .Text1 = PageCounterProperties
        End With
    End Sub
    ''' <summary>
    ''' Pushes a single page counter edit as a group of its own. The before half comes from
    ''' ScreenObjectsBeforeEdit(0), so PageCounterToStackBeforeEdit must run first. The after half
    ''' is rebuilt from the current PageCounter in the same field order.
    ''' </summary>
    Public Sub PageCounterToStackAfterEdit(ByVal vgSet As Short)
        ' Makes sure index 0 exists even if no before call filled it.
        ReDim Preserve ScreenObjectsBeforeEdit(0)
        Dim i As Integer
        i = SelectedObjects.Pointer(0)
        Dim PageCounterProperties As String
        VisualGlypStackGroup += 1
        VisualGlypStackPointer += 1
        ReDim Preserve StackVisualGlyph(VisualGlypStackPointer)
        With StackVisualGlyph(VisualGlypStackPointer)
            .Action = vgEditObject
            .pbDrawIndex = pbDrawIndex
            .iObjects = i
            .iStackGroup = VisualGlypStackGroup
            .ObjectsBeforeEdit = ScreenObjectsBeforeEdit(0)
            .ObjectsAfterEdit.Type = vgSet
            PageCounterProperties = PageCounter.Alignment & "¦" & PageCounter.FontName & "¦" _
                      & PageCounter.FontSize & "¦" & PageCounter.FontStyle & "¦" _
                      & PageCounter.FormatLeft & "¦" & PageCounter.FormatRight & "¦" _
                      & PageCounter.InitialPageNumber & "¦" & PageCounter.State
            .ObjectsAfterEdit.Text1 = PageCounterProperties
            With .ObjectsAfterEdit
                .Text2 = RectangleToString(PageCounter.rectPageCounterLeft) & ";" _
                            & RectangleToString(PageCounter.rectPageCounterMiddle) & ";" _
                            & RectangleToString(PageCounter.rectPageCounterRight)
            End With
        End With
        btnUndo.Enabled = True
    End Sub
    ''' <summary>
    ''' Records the destroyed or rubric selection before a change. Text1 holds the number as text
    ''' and BorderColor holds the colour, which undo reads for rubrics.
    ''' </summary>
    Public Sub DestroyedOrRubricToStackBeforeEdit(ByVal vgSet As Short, ByVal Number As Integer, ByVal BorderColor As Integer)
        ReDim Preserve ScreenObjectsBeforeEdit(0)
        With ScreenObjectsBeforeEdit(0)
            .Type = vgSet
            .Text1 = Number.ToString
            .Text2 = ""
            .Text3 = ""
            .BorderColor = BorderColor
        End With
    End Sub
    ''' <summary>
    ''' Pushes the destroyed or rubric change as a one-record group. It pairs the snapshot from
    ''' DestroyedOrRubricToStackBeforeEdit with the new number and colour, and the Type passed in
    ''' decides which setting undo and redo restore.
    ''' </summary>
    Public Sub DestroyedOrRubricToStackAfterEdit(ByVal vgSet As Short, ByVal Number As Integer, ByVal BorderColor As Integer)
        ReDim Preserve ScreenObjectsBeforeEdit(0)
        Dim i As Integer
        i = SelectedObjects.Pointer(0)
        VisualGlypStackGroup += 1
        VisualGlypStackPointer += 1
        ReDim Preserve StackVisualGlyph(VisualGlypStackPointer)
        With StackVisualGlyph(VisualGlypStackPointer)
            .Action = vgEditObject
            .pbDrawIndex = pbDrawIndex
            .iObjects = i
            .iStackGroup = VisualGlypStackGroup
            .ObjectsBeforeEdit = ScreenObjectsBeforeEdit(0)
            .ObjectsAfterEdit.Type = vgSet
            .ObjectsAfterEdit.Text1 = Number.ToString
            .ObjectsAfterEdit.BorderColor = BorderColor
        End With
        btnUndo.Enabled = True
    End Sub
    ''' <summary>
    ''' For example, X=10.5, Y=20, W=30, H=40 gives "10.5,20,30,40" in every culture.
    ''' </summary>
    Public Function RectangleToString(ByVal rectF As RectangleF) As String
        ' The invariant culture always writes "." as the decimal separator, so no comma inside a
        ' number can break the comma split in StringToRectangle.
        Return rectF.X.ToString(CultureInfo.InvariantCulture) & "," & rectF.Y.ToString(CultureInfo.InvariantCulture) & "," _
             & rectF.Width.ToString(CultureInfo.InvariantCulture) & "," & rectF.Height.ToString(CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Expects four comma-separated fields in the order X, Y, Width, Height, as RectangleToString
    ''' writes them. Fewer than four fields raises an index error. The fields are set directly on
    ''' the function's implicit return value.
    ''' </summary>
    Public Function StringToRectangle(ByVal rectString As String) As RectangleF
        Dim rectProperties() As String
        rectProperties = rectString.Split(CChar(","))
        With StringToRectangle
            .X = MyCsng(rectProperties(0))
            .Y = MyCsng(rectProperties(1))
            .Width = MyCsng(rectProperties(2))
            .Height = MyCsng(rectProperties(3))
        End With
    End Function
#End Region
#Region "Change Properties tabEdit "
    ''' <summary>
    ''' Fills the edit tab from the one selected object, and only for glyph types 1 to 4. With
    ''' several objects or nothing selected, it leaves the controls unchanged.
    ''' </summary>
    Public Sub setTabProperties()
        If SelectedObjects.Pointer.Length > 1 Then Exit Sub
        Dim o As Integer
        o = SelectedObjects.Pointer(0)
        If o = vgNothingSelected Then Exit Sub
        Select Case ScreenObjects(pbDrawIndex).Objects(o).Type
            Case 1, 2, 3, 4
                Dim w As Single
                With ScreenObjects(pbDrawIndex).Objects(o)
                    w = .FontSize
                    gbEditFontSize.Text = "Edit Font Size: " & .FontSize
                    nudEditFontSize.Value = .FontSize
                    btnEditGlyphAnyColor.BackColor = Color.FromArgb(.BorderColor)
                    If .Mirror = False Then
                        btnEditMirrorTrue.ForeColor = System.Drawing.Color.DarkGray
                        btnEditMirrorFalse.ForeColor = System.Drawing.Color.Black
                    ElseIf .Mirror = True Then
                        btnEditMirrorTrue.ForeColor = System.Drawing.Color.Black
                        btnEditMirrorFalse.ForeColor = System.Drawing.Color.DarkGray
                    End If

                    tbEditRotationAngle.Value = CInt(.Angle)
                    gbEditRotationAngle.Text = "Edit Rot. Angle: " & CInt(.Angle)
                    Select Case .Type
                        Case 1
                            rbEditDesignStandard.Checked = True
                        Case 2
                            rbEditDesignNormalBold.Checked = True
                            w = .LineWidth
                            ' Line widths under 0.5 are shown as 0.5, and the track bar counts
                            ' half steps. For example, 0.3 becomes 0.5 with bar value 1, and 0.8
                            ' gives bar value CInt(1.6) = 2.
                            If w < 0.5 Then w = 0.5
                            grbEditBold.Text = "Line Width: " & Round(w, 1)
                            tbEditStyleLineWidth.Value = CInt(w * 2)
                        Case 3
                            rbEditDesignOutline.Checked = True
                            w = .LineWidth
                            If w < 0.5 Then w = 0.5
                            grbEditBold.Text = "Line Width: " & Round(w, 1)
                            tbEditStyleLineWidth.Value = CInt(w * 2)

                        Case 4
                            ' SuppressEvent is raised only around this one Checked change; the
                            ' other design buttons are set without it.
                            SuppressEvent = True
                            rbEditDesignFilled.Checked = True
                            SuppressEvent = False
                    End Select
                End With
                ' Copies the main tab's values into frmEditProperties so both show the same
                ' settings. For types 1 and 4 the line width controls were not updated above, so
                ' the copied width is whatever they last showed.
                With frmEditProperties
                    .nudEditFontSize.Value = nudEditFontSize.Value
                    .gbEditFontSize.Text = gbEditFontSize.Text
                    .tbEditRotationAngle.Value = tbEditRotationAngle.Value
                    .gbEditRotationAngle.Text = gbEditRotationAngle.Text
                    .grbEditLineWidth.Text = grbEditBold.Text
                    .tbEditLineWidth.Value = tbEditStyleLineWidth.Value
                End With
                ' Gives the colour dialog the glyph's border colour as the current foreground
                ' colour.
                With frmColor
                    .ForeBackGroundColor = "ForeGround"
                    .CurrentColor = btnEditGlyphAnyColor.BackColor
                End With
                setGlyphProperties(o)
        End Select
    End Sub
#End Region


End Class
