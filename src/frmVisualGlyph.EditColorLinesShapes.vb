' Edits the objects selected on the active drawing surface, pbDraw(pbDrawIndex). It can mirror
' them, recolour them, change their line width or replace their sign. It also runs the Lines and
' Shapes panels, which choose the type of the next object to draw and edit LineProperties and
' ShapeProperties through modal dialogs and two preview boxes. Handlers share
' ScreenObjects(pbDrawIndex).Objects, SelectedObjects.Pointer,
' DragObjects(pbDrawIndex).Objects(1).State and FileSaved. Object edits sit between
' ObjectsToStackBeforeAction(2) and ObjectsToStackAfterAction(2), and dialogs sit between
' hideFrmHieroglyphs and showFrmHieroglyphs. Option Compare Text makes every string comparison
' here case-insensitive.
Option Compare Text

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form


#Region "Controls declaration"

#End Region

#Region "Edit HieroglyphObjects (from EditObject.vb)"

    ''' <summary>
    ''' Acts only when the first selected object is of type 1 to 4. Otherwise focus goes back to
    ''' tbEditGlyph so the user can pick a glyph. The fore colours of the two mirror buttons mark
    ''' the chosen state: black for the active one, dark gray for the other.
    ''' </summary>
    Private Sub btnEditMirrorTrue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditMirrorTrue.Click
        If isGlyphSelected(0) Then
            MirrorGlyph(True)

            btnEditMirrorTrue.ForeColor = Color.Black
            btnEditMirrorFalse.ForeColor = Color.DarkGray
            FileSaved = False
            tbInputGlyphFoot.Focus()
        Else
            tbEditGlyph.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The new colour is the button's own BackColor. setEditColor returns False only when no glyph
    ''' is selected, and in that case nothing changes. After a change, setGlyphProperties gets the
    ''' first selected pointer, the surface is invalidated so it repaints, and FileSaved is cleared.
    ''' </summary>
    Private Sub btnEditGlyphColorBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditGlyphColorBlack.Click
        If Not isGlyphSelected(0) Then
            tbEditGlyph.Focus()
        ElseIf Not setEditColor(btnEditGlyphColorBlack.BackColor) Then
            tbEditGlyph.Focus()
        Else
            If isGlyphSelected(0) Then setGlyphProperties(SelectedObjects.Pointer(0))
            pbDraw(pbDrawIndex).Invalidate()
            FileSaved = False
            tbInputGlyphFoot.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the black button, using the red button's BackColor.
    ''' </summary>
    Private Sub btnEditGlyphColorRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditGlyphColorRed.Click
        If Not isGlyphSelected(0) Then
            tbEditGlyph.Focus()
        ElseIf Not setEditColor(btnEditGlyphColorRed.BackColor) Then
            tbEditGlyph.Focus()
        Else
            If isGlyphSelected(0) Then setGlyphProperties(SelectedObjects.Pointer(0))
            pbDraw(pbDrawIndex).Invalidate()
            FileSaved = False
            tbInputGlyphFoot.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same flow again. This button's BackColor is whatever colour the colour dialog last returned,
    ''' so a click here repeats that custom colour.
    ''' </summary>
    Private Sub btnEditGlyphAnyColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditGlyphAnyColor.Click
        If Not isGlyphSelected(0) Then
            tbEditGlyph.Focus()
        ElseIf Not setEditColor(btnEditGlyphAnyColor.BackColor) Then
            tbEditGlyph.Focus()
        Else
            If isGlyphSelected(0) Then setGlyphProperties(SelectedObjects.Pointer(0))
            pbDraw(pbDrawIndex).Invalidate()
            FileSaved = False
            tbInputGlyphFoot.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Seeds the dialog with the first selected object's BorderColor, which is stored as an ARGB
    ''' integer and turned back into a Color. The modal dialog blocks until it closes. Its resulting
    ''' colour is then stored on btnEditGlyphAnyColor for later one-click reuse and applied to the
    ''' selection.
    ''' </summary>
    Private Sub btnEditGlyphColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditGlyphColor.Click
        If Not isGlyphSelected(0) Then
            tbEditGlyph.Focus()
        Else
            hideFrmHieroglyphs()

            With ScreenObjects(pbDrawIndex).Objects(SelectedObjects.Pointer(0))
                frmColor.CurrentColor = Color.FromArgb(.BorderColor)
            End With

            frmColor.ShowDialog()
            btnEditGlyphAnyColor.BackColor = frmColor.CurrentColor
            setEditColor(frmColor.CurrentColor)

            ' frmColor.CurrentColor has already been read by this point. Disposing the default
            ' instance makes the next use of frmColor create a fresh form.
            frmColor.Dispose()

            pbDraw(pbDrawIndex).Invalidate()
            showFrmHieroglyphs()

            tbInputGlyphFoot.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns False with no side effects when no glyph is selected. Otherwise it returns True
    ''' whatever ChangeMultiSelectedChangeColor does. The colour change sits between the before and
    ''' after stack calls, both with argument 2, so it is recorded like the other edits in this
    ''' file.
    ''' </summary>
    Private Function setEditColor(ByVal newColor As Color) As Boolean
        Dim isGlyphSelectedPointer As Integer
        setEditColor = False

        If Not isGlyphSelected(0) Then Exit Function

        setEditColor = True

        ObjectsToStackBeforeAction(2)
        isGlyphSelectedPointer = SelectedObjects.Pointer(0)

        ChangeMultiSelectedChangeColor(newColor)

        ObjectsToStackAfterAction(2)
    End Function

    ''' <summary>
    ''' Only the first selected object gets the new LineWidth, and the surface repaints on each
    ''' Scroll event. The before and after stack calls are made in the MouseDown and MouseUp
    ''' handlers, not here, so one drag of the trackbar is bracketed once rather than once per
    ''' Scroll event.
    ''' </summary>
    Private Sub tbEditStyleLineWidthBold_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbEditStyleLineWidth.Scroll
        If Not isGlyphSelected(0) Then
            tbInputGlyphFoot.Focus()
        Else
            With ScreenObjects(pbDrawIndex).Objects(SelectedObjects.Pointer(0))
                ' The trackbar works in half steps, as setTabProperties writes it: a trackbar
                ' value of 8 stores 4 and shows "Edit Line Width: 4".
                .LineWidth = tbEditStyleLineWidth.Value / 2
                grbEditBold.Text = "Edit Line Width: " & CStr(.LineWidth)
            End With
            tbInputGlyphFoot.Focus()
            pbDraw(pbDrawIndex).Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Records the state before the drag starts. It pairs with the after call in the MouseUp
    ''' handler.
    ''' </summary>
    Private Sub tbEditLineWidthBold_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbEditStyleLineWidth.MouseDown
        If Not isGlyphSelected(0) Then
            tbEditGlyph.Focus()
        Else
            ObjectsToStackBeforeAction(2)
        End If
    End Sub

    ''' <summary>
    ''' Closes the pair opened in MouseDown once the drag ends. Focus then returns to tbEditGlyph.
    ''' </summary>
    Private Sub tbEditLineWidthBold_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbEditStyleLineWidth.MouseUp
        If Not isGlyphSelected(0) Then
            tbEditGlyph.Focus()
        Else
            ObjectsToStackAfterAction(2)
            tbEditGlyph.Focus()
        End If
    End Sub

#End Region

#Region "KeyAssigment (Glyph) - in EditObject.vb"

    ''' <summary>
    ''' Every key first sets DragObjects(pbDrawIndex).Objects(2).State to -1. Setting
    ''' SuppressKeyPress also sets Handled, so the suppressed keys never reach the text box's own
    ''' KeyPress processing.
    ''' </summary>
    Private Sub tbEditGlyph_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbEditGlyph.KeyDown
        DragObjects(pbDrawIndex).Objects(2).State = -1

        '#########################################################################
        '#section added to prevent unsolicited moving of Ggroups
        '#########################################################################

        If DragObjects(pbDrawIndex).Objects(1).State = 0 Then
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Delete
                    e.SuppressKeyPress = True
                Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Down
                    e.SuppressKeyPress = True
            End Select
        End If
        ' When drag object 1 has state -1, the Ctrl+C check below is skipped, so copying through
        ' ClipBoardToWordWin happens only in the other states.
        If DragObjects(pbDrawIndex).Objects(1).State = -1 Then Exit Sub

        If My.Computer.Keyboard.CtrlKeyDown Then
            If e.KeyCode = System.Windows.Forms.Keys.C Then ClipBoardToWordWin()

        End If
    End Sub

    ''' <summary>
    ''' Only Enter acts. The trimmed text goes to EditGlyph only when the first selected object is
    ''' of type 1 to 4, and the box is cleared only when EditGlyph returns True. The type 4 check
    ''' below runs even when the object is not a glyph.
    ''' </summary>
    Sub tbEditGlyph_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbEditGlyph.KeyPress
        Dim SelectedPointer As Integer, AddSignIcon As Boolean
        If Not e.KeyChar = vbCr Then Exit Sub ' <Enter>

        ' A Nothing pointer array means nothing is selected, so the handler stops before it
        ' indexes the array.
        If IsNothing(SelectedObjects.Pointer) Then Exit Sub
        SelectedPointer = SelectedObjects.Pointer(0)
        If isGlyph(SelectedPointer) Then
            AddSignIcon = EditGlyph(Trim(tbEditGlyph.Text))
            If AddSignIcon Then tbEditGlyph.Text = ""
        End If

        With ScreenObjects(pbDrawIndex).Objects(SelectedPointer)
            If .Type = 4 Then .Text1 = "0" 'empty GraphemeGroup of textBox
        End With
    End Sub

    ''' <summary>
    ''' Returns False and changes nothing when drag object 1 has state -1 or the sign cannot be
    ''' found. checkGlyph must run first, because its lookup fills slot 0 of Signs. The fields
    ''' written below read iFontNames(0), FontPosition(0) and FontNames(0) from that slot.
    ''' </summary>
    Private Function ChangeGlyphValue(ByVal Glyph As String) As Boolean
        ChangeGlyphValue = True

        If DragObjects(pbDrawIndex).Objects(1).State = -1 Then
            ChangeGlyphValue = False
            Exit Function
        End If

        If Not checkGlyph(Glyph) Then
            ChangeGlyphValue = False
            Exit Function
        End If

        ObjectsToStackBeforeAction(2)

        ' Slot 0 receives the glyph exactly as passed. checkGlyph had stored a trimmed copy there
        ' for the lookup.
        Signs.GGSignOrValue(0) = Glyph
        Dim isGlyphSelectedPointer = SelectedObjects.Pointer(0)

        ' The object keeps the font index, the font position and the font name, with the typed
        ' sign in Text3. DisplayNewSign then draws from the object's own font index, size and
        ' position.
        With ScreenObjects(pbDrawIndex).Objects(isGlyphSelectedPointer)
            .iFontName = Signs.iFontNames(0)
            .Glyph = Signs.FontPosition(0)
            .Text3 = Glyph
            .Text2 = Signs.FontNames(0)

            DisplayNewSign(.iFontName, .FontSize, .Glyph)
        End With

        ObjectsToStackAfterAction(2)
        ' setGlyphProperties runs after the after-stack call, once the object already holds its
        ' new values.
        setGlyphProperties(isGlyphSelectedPointer)

        FileSaved = False
    End Function

    ''' <summary>
    ''' Resets NumberOfSigns to 0 and puts the trimmed sign in slot 0, so " abc " is looked up as
    ''' "abc". getFontAndFontPosition(0) does the lookup. On failure the user sees message E02.03.01
    ''' quoting the sign, and the function returns False.
    ''' </summary>
    Private Function checkGlyph(ByVal Glyph As String) As Boolean
        checkGlyph = True
        Dim NoError As Boolean
        Signs.NumberOfSigns = 0
        Signs.GGSignOrValue(0) = Trim(Glyph)

        NoError = getFontAndFontPosition(0)

        If Not NoError Then
            GeneralMessage("E02.03.01", "Sign <" & Signs.GGSignOrValue(0) & "> not found")
            checkGlyph = False
            Exit Function
        End If

    End Function
#End Region

#Region "Interfaces as in ModVisualGlyph.vb, Public Functions"

    ''' <summary>
    ''' True only for object types 1 to 4. Unlike isGlyphSelected, it ignores the drag state and
    ''' takes an object index directly, not an index into the selection.
    ''' </summary>
    Private Function isGlyph(ByVal SelectedObjectPointer As Integer) As Boolean
        isGlyph = True

        With ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer)
            Select Case .Type
                Case 1, 2, 3, 4

                Case Else
                    isGlyph = False
            End Select
        End With
    End Function

    ''' <summary>
    ''' Stores "Edit" in MeActiveControl so other handlers can tell that the edit box has focus.
    ''' </summary>
    Private Sub tbEditGlyph_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbEditGlyph.GotFocus
        MeActiveControl = "Edit"
    End Sub

    ''' <summary>
    ''' The argument is a position in SelectedObjects.Pointer, not an object index. Returns False
    ''' when the array is Nothing or drag object 1 has state -1, and otherwise tests for types 1 to
    ''' 4. An empty array that is not Nothing throws IndexOutOfRangeException at index 0.
    ''' </summary>
    Function isGlyphSelected(ByVal SelectedObjectPointerIndex As Integer) As Boolean
        Dim SelectedObjectPointer As Integer

        If IsNothing(SelectedObjects.Pointer) Then Return False

        SelectedObjectPointer = SelectedObjects.Pointer(SelectedObjectPointerIndex)

        If DragObjects(pbDrawIndex).Objects(1).State = -1 Then Return False

        With ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer)
            Select Case .Type
                Case 1, 2, 3, 4
                    isGlyphSelected = True

                Case Else
                    isGlyphSelected = False
            End Select
        End With
    End Function

#End Region

#Region "Routines from ModVisualGlyphMenu.vb - Menu items: Hieroglyph properties"

    ''' <summary>
    ''' Sets up the default frmHieroGlyphs instance, tags it with CallingForm and matches its tree
    ''' view to this tab's background. Show is non-modal, so the window stays open while focus
    ''' returns at once to tbEditGlyph. Clearing frm drops only the local reference.
    ''' </summary>
    Private Sub btnEdtHieroGlyphs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdtHieroGlyphs.Click
        Dim frm As frmHieroGlyphs

        frm = frmHieroGlyphs
        frm.CallingForm = "frmVisualGlyphEdit"
        frm.Text = "Edit Sign"
        frm.tv.BackColor = tpEdit.BackColor

        Call showFrmHieroglyphs() 'allows to trace Group of action linked with frmHiero
        frm.Show()

        frm = Nothing
        tbEditGlyph.Focus()
    End Sub
#End Region

#Region "Editing a GGroup"

    ''' <summary>
    ''' Checks run in a fixed order, each with its own message code: drag state, exactly one
    ''' selected object, a glyph type, then isGlyphSelected. Only after all four pass does
    ''' ChangeGlyphValue get the sign. Its Boolean result is not used, so the surface repaints even
    ''' when the sign was not found.
    ''' </summary>
    Sub CreateEditGlyphGroup(ByVal GGSigle As String)
        Dim SelectedPointer As Integer


        If DragObjects(pbDrawIndex).Objects(1).State = -1 Then
            GeneralMessage("E02.21.01", "Select a Hieroglyph")
            Exit Sub
        End If

        With SelectedObjects
            SelectedPointer = .Pointer(0)
            If .Pointer.Length <> 1 Then
                GeneralMessage("E02.21.02", "Select ONE Hieroglyph")
                Exit Sub
            End If
            If Not isGlyph(SelectedPointer) Then
                GeneralMessage("E02.21.03", "Select a Hieroglyph")
                Exit Sub
            End If

            If Not isGlyphSelected(0) Then
                tbEditGlyph.Focus()
                Exit Sub
            End If
            SelectedPointer = .Pointer(0)

            With ScreenObjects(pbDrawIndex).Objects(SelectedPointer)

                Select Case .Type
                    Case 1, 2, 3, 4
                        ChangeGlyphValue(GGSigle)
                        pbDraw(pbDrawIndex).Invalidate()
                End Select
            End With

        End With
    End Sub

#End Region

#Region "Routines from ModvGMenu.vb - Menu items: Tools + LineProperties"


#Region "Lines"

    ''' <summary>
    ''' The dialog fields are seeded from LineProperties before it opens. The values are copied back
    ''' on Apply, before Dispose. Clearing frm releases only the local reference, not the
    ''' default instance.
    ''' </summary>
    Private Sub btnLinesProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinesProperties.Click
        ' The local variable only shortens the seeding lines. All later calls go through the
        ' frmLineProperties default instance directly.
        Dim frm As frmLineProperties

        hideFrmHieroglyphs()
        frm = frmLineProperties
        frm.LineWidth = LineProperties.BorderWidth
        frm.LineDashStyle = LineProperties.BorderDashStyle
        frm.LineColor = LineProperties.BorderColor
        frm = Nothing

        ' ShowDialog blocks until the dialog closes. The preview repaints whether the user applied
        ' or cancelled.
        frmLineProperties.ShowDialog()
        If Not frmLineProperties.Cancel Then
            LineProperties.BorderWidth = frmLineProperties.LineWidth
            LineProperties.BorderDashStyle = frmLineProperties.LineDashStyle
            LineProperties.BorderColor = frmLineProperties.LineColor
        End If
        pbLinesPreview.Invalidate()

        frmLineProperties.Dispose()
        Call showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' Seeds the arrow-head dialog from LineProperties in the same way. On Cancel it disposes and
    ''' restores the hieroglyph window without touching LineProperties or repainting. On accept it
    ''' copies the three head values back and then repaints the preview.
    ''' </summary>
    Private Sub btnArrowHead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArrowHead.Click
        Dim frm As frmArrowHead

        hideFrmHieroglyphs()
        frm = frmArrowHead
        frm.HeadVisible = LineProperties.HeadVisible
        frm.HeadWidth = LineProperties.HeadWidth
        frm.HeadHeight = LineProperties.HeadHeight
        frm = Nothing

        frmArrowHead.ShowDialog()
        If frmArrowHead.Cancel Then
            frmArrowHead.Dispose()
            Call showFrmHieroglyphs()
            Exit Sub
        End If

        LineProperties.HeadVisible = frmArrowHead.HeadVisible
        LineProperties.HeadWidth = frmArrowHead.HeadWidth
        LineProperties.HeadHeight = frmArrowHead.HeadHeight
        frmArrowHead.Dispose()
        pbLinesPreview.Invalidate()

        Call showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' Draws one horizontal sample line across the preview, 20 px in from each side, at half the
    ''' box's height. For a 200 by 40 box that runs from (20,20) to (180,20). A dash-style index of
    ''' -1 keeps the pen's default solid style, and any other index is looked up in vgDashStyles.
    ''' </summary>
    Private Sub pbLinesPreview_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbLinesPreview.Paint
        Dim Indent As Integer = 20
        Dim g As Graphics = e.Graphics
        Dim start, Finish, p3 As PointF
        Dim yMiddle As Integer
        Dim LineColor As Color = LineProperties.BorderColor
        Dim solidbrush As New SolidBrush(LineColor)
        Dim pen As New Pen(solidbrush)
        With pen
            .Width = LineProperties.BorderWidth
        End With
        If Not LineProperties.BorderDashStyle = -1 Then
            pen.DashStyle = vgDashStyles(LineProperties.BorderDashStyle)
        End If
        With pbLinesPreview
            start = New PointF(Indent, .Height / 2)
            Finish = New PointF(.Width - Indent, .Height / 2)
            yMiddle = CInt(.Height / 2)
        End With

        ' "None" matches in any letter case because of Option Compare Text. With no heads the line
        ' ends are flat.
        If LineProperties.HeadVisible = "None" Then 'simple Line with dashstyle
            pen.DashCap = System.Drawing.Drawing2D.DashCap.Flat
            g.DrawLine(pen, start, Finish)
            pen.Dispose()
            solidbrush.Dispose()
            Exit Sub
        End If

        ' Round caps soften the ends where the arrow strokes meet the line. A HeadVisible value
        ' other than "R", "L" or "LR" gets this round-capped line with no heads.
        pen.StartCap = System.Drawing.Drawing2D.LineCap.Round
        pen.EndCap = System.Drawing.Drawing2D.LineCap.Round
        g.DrawLine(pen, start, Finish)

        ' Each head is two strokes from the end point, going back HeadWidth px along the line and
        ' HeadHeight px up or down. With Finish at (180,20), a HeadWidth of 10 and a HeadHeight of
        ' 5, the strokes end at (170,15) and (170,25).
        If LineProperties.HeadVisible = "R" OrElse LineProperties.HeadVisible = "LR" Then
            p3 = New PointF(Finish.X - LineProperties.HeadWidth, yMiddle - LineProperties.HeadHeight)
            g.DrawLine(pen, Finish, p3)

            p3 = New PointF(Finish.X - LineProperties.HeadWidth, yMiddle + LineProperties.HeadHeight)
            g.DrawLine(pen, Finish, p3)
        End If

        ' The mirror of the right head: the strokes go from start toward larger X. With start at
        ' (20,20) and the same sizes, they end at (30,15) and (30,25).
        If LineProperties.HeadVisible = "L" OrElse LineProperties.HeadVisible = "LR" Then
            p3 = New PointF(start.X + LineProperties.HeadWidth, yMiddle - LineProperties.HeadHeight)
            g.DrawLine(pen, start, p3)

            p3 = New PointF(start.X + LineProperties.HeadWidth, yMiddle + LineProperties.HeadHeight)
            g.DrawLine(pen, start, p3)
        End If

        pen.Dispose()
        solidbrush.Dispose()
    End Sub

    ''' <summary>
    ''' Resetting also disables the arrow-head button, because there is no current line type to take
    ''' a head.
    ''' </summary>
    Private Sub btnResetLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetLines.Click
        ResetCurrentObject()
        btnArrowHead.Enabled = False
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Codes 200, 201 and 202 enable the arrow-head button, and codes 203 and 1000 disable it. The
    ''' 1100, 1200 and 204 handlers leave it as the previous choice left it.
    ''' </summary>
    Private Sub btnLinesVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinesVertical.Click
        setLines(201)
        btnArrowHead.Enabled = True
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnLinesHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinesHorizontal.Click
        setLines(200)
        btnArrowHead.Enabled = True
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnLinesAny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinesAny.Click
        setLines(202)
        btnArrowHead.Enabled = True
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnLinesArc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinesArc.Click
        setLines(203)
        btnArrowHead.Enabled = False
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnLinesLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinesLines.Click
        setLines(1000)
        btnArrowHead.Enabled = False
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnLinesCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinesCurves.Click
        setLines(1100)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnLinesBeziers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinesBeziers.Click
        setLines(1200)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnLinesBezier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinesBezier.Click
        setLines(204)
        tbInputGlyphFoot.Focus()
    End Sub
#End Region

#Region "Shapes"

#Region "shapes: line properties"

    ''' <summary>
    ''' Clears the current object type. Unlike the lines reset, there is no arrow-head button to
    ''' disable here.
    ''' </summary>
    Private Sub btnResetShapes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetShapes.Click
        ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Each shape button only passes its code to setShapes. The drawing itself happens later, on
    ''' the surface, using SelectedObjects.newObjectType.
    ''' </summary>
    Private Sub btnShapesRectangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesRectangle.Click
        setShapes(305)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapesStar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesStar.Click
        setShapes(303)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapesTriangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesTriangle.Click
        setShapes(306)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapesRightAngledTriangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesRightAngledTriangle.Click
        setShapes(307)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapesRhombus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesRhombus.Click
        setShapes(309)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapesTrapeze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesTrapeze.Click
        setShapes(308)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapesCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesCircle.Click
        setShapes(304)
    End Sub

    Private Sub btnShapesEllipse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesEllipse.Click
        setShapes(310)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapesPie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesPie.Click
        setShapes(311)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapesPolygon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesPolygon.Click
        setShapes(1300)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapesClosedCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesClosedCurve.Click
        setShapes(1400)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapesClosedBeziers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesClosedBeziers.Click
        setShapes(1500)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapeTable.Click
        setShapes(300)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapeTableVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapeTableVertical.Click
        setShapes(302)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnShapeTableHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapeTableHorizontal.Click
        setShapes(301)
    End Sub

    ''' <summary>
    ''' Storing the code in SelectedObjects.newObjectType chooses what the next drawing action
    ''' creates. Drag objects are deactivated and the surface repaints, so no old drag state stays
    ''' active under the new tool.
    ''' </summary>
    Private Sub setShapes(ByVal vgObject As Int16)
        SelectedObjects.newObjectType = vgObject
        DeactivateAllDragObjects()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Same seed, dialog and copy-back pattern as the lines dialog, but it reads and writes
    ''' ShapeProperties and repaints pbShapesPreview.
    ''' </summary>
    Private Sub btnShapesLineProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapesLineProperties.Click
        Dim frm As frmLineProperties

        hideFrmHieroglyphs()
        frm = frmLineProperties
        frm.LineWidth = ShapeProperties.BorderWidth
        frm.LineDashStyle = ShapeProperties.BorderDashStyle
        frm.LineColor = ShapeProperties.BorderColor
        frm = Nothing

        frmLineProperties.ShowDialog()
        If Not frmLineProperties.Cancel Then
            ShapeProperties.BorderWidth = frmLineProperties.LineWidth
            ShapeProperties.BorderDashStyle = frmLineProperties.LineDashStyle
            ShapeProperties.BorderColor = frmLineProperties.LineColor
        End If
        pbShapesPreview.Invalidate()

        frmLineProperties.Dispose()
        Call showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' Fills rect with the brush chosen by ShapeProperties.TypeOfBrush: -1 no fill, 0 solid, 1
    ''' hatch or solid, 2 linear gradient, 3 path gradient, 4 bitmap texture. Every brush is
    ''' disposed right after use, and the GraphicsPath is disposed at the end whichever case ran.
    ''' </summary>
    Private Sub pbShapesPreviewFillRectangle(ByVal g As Graphics, ByVal rect As Rectangle)
        '- pbShapesPreview_Paint

        Dim BackColor As Color, ForeColor As Color, hatch As Drawing2D.HatchBrush, img As Image, lgBrush As Drawing2D.LinearGradientBrush
        Dim Path As New Drawing2D.GraphicsPath
        Dim pathLgBrush As Drawing2D.PathGradientBrush
        Dim SmallRect, rect01 As Rectangle
        Dim solidbrush As SolidBrush
        Dim TextureBrush As TextureBrush
        Dim small As Integer
        Dim path01 As String

        Select Case ShapeProperties.TypeOfBrush
            Case -1

            Case 0
                BackColor = ShapeProperties.BackColor
                solidbrush = New SolidBrush(BackColor)
                g.FillRectangle(solidbrush, rect)
                solidbrush.Dispose()

            Case 1
                ' With ShowPattern off, the hatch settings are ignored and BackColor fills the
                ' rectangle solidly.
                If ShapeProperties.ShowPattern Then
                    BackColor = ShapeProperties.BackColor
                    ForeColor = ShapeProperties.ForeColor
                    hatch = New Drawing2D.HatchBrush(ShapeProperties.PatternNumber, ForeColor, BackColor)
                    g.FillRectangle(hatch, rect)
                    hatch.Dispose()
                Else
                    BackColor = ShapeProperties.BackColor
                    solidbrush = New SolidBrush(BackColor)
                    g.FillRectangle(solidbrush, rect)
                    solidbrush.Dispose()
                End If

            Case 2
                ' The gradient is defined on a square of side rect.Width / Repeat. Because
                ' LinearGradientBrush tiles by default, the fill repeats that band. For a width of
                ' 170 and a Repeat of 5, it repeats every 34 px.
                SmallRect = New Rectangle(rect.X, rect.Y, rect.Width / ShapeProperties.Repeat, rect.Width / ShapeProperties.Repeat)
                lgBrush = New System.Drawing.Drawing2D.LinearGradientBrush(SmallRect, ShapeProperties.StartColor, ShapeProperties.EndColor, vgLinearGradientMode(ShapeProperties.Direction))
                g.FillRectangle(lgBrush, rect)
                lgBrush.Dispose()

            Case 3
                small = ShapeProperties.Tile
                ' A Tile of 1 spans one path gradient over the whole rectangle. Its four corners
                ' take the four SurroundColors, and the colours count must not exceed the path's
                ' point count.
                If small = 1 Then
                    Path.AddRectangle(rect)
                    pathLgBrush = New Drawing2D.PathGradientBrush(Path.PathPoints)
                    pathLgBrush.CenterColor = ShapeProperties.CenterColor
                    pathLgBrush.SurroundColors = ShapeProperties.Colors
                    g.FillRectangle(pathLgBrush, rect)
                    pathLgBrush.Dispose()
                Else
                    ' Otherwise a tile square of side rect.Width / Tile sits at the origin, and
                    ' WrapMode.Tile repeats it. Assigning to the Integer rounds, so a width of 170
                    ' and a Tile of 3 give 57 px tiles.
                    small = rect.Width / ShapeProperties.Tile
                    rect01 = New Rectangle(0, 0, small, small)
                    Path.AddRectangle(rect01)
                    pathLgBrush = New Drawing2D.PathGradientBrush(Path.PathPoints, Drawing2D.WrapMode.Tile)

                    pathLgBrush.CenterColor = ShapeProperties.CenterColor
                    pathLgBrush.SurroundColors = ShapeProperties.Colors
                    g.FillRectangle(pathLgBrush, rect)
                    pathLgBrush.Dispose()
                End If


            Case 4
                ' The bitmap is read from disk on every repaint. Reading it throws if the file is
                ' missing or is not a valid image.
                path01 = UserFilePathes.PathBitmapBrushes & "\" & ShapeProperties.bmpFileName
                ' The bytes are read fully first and the image is built from a MemoryStream, so
                ' the file itself is not held open while the image is in use.
                img = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(path01)))

                TextureBrush = New TextureBrush(img)
                g.FillRectangle(TextureBrush, rect)
                TextureBrush.Dispose()
                img.Dispose()
        End Select
        Path.Dispose()
    End Sub

    ''' <summary>
    ''' InitializeFrmBrushes prepares the dialog before the modal ShowDialog. On Cancel,
    ''' ShapeProperties stays unchanged. On accept only the fields of the chosen brush type are
    ''' copied, so the other types' earlier settings remain and come back if that type is chosen
    ''' again.
    ''' </summary>
    Private Sub btnShapeFilling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapeFilling.Click
        hideFrmHieroglyphs()
        InitializeFrmBrushes()
        frmBrushes.ShowDialog()

        If frmBrushes.Cancel Then
            showFrmHieroglyphs()
            frmBrushes.Dispose()
            Exit Sub

        End If

        ShapeProperties.TypeOfBrush = frmBrushes.TypeOfBrush
        Select Case ShapeProperties.TypeOfBrush

            Case -1
                ShapeProperties.TypeOfBrush = -1

            Case 0
                ' The solid brush's DashStyle goes into BorderDashStyle, so choosing a solid fill
                ' also changes the dash of the preview border pen.
                ShapeProperties.BorderDashStyle = frmBrushes.SolidBrushProperties.DashStyle
                ShapeProperties.BackColor = frmBrushes.SolidBrushProperties.BackColor

            Case 1
                ShapeProperties.ForeColor = frmBrushes.HatchBrushProperties.ForeColor
                ShapeProperties.BackColor = frmBrushes.HatchBrushProperties.BackColor
                ShapeProperties.ShowPattern = frmBrushes.HatchBrushProperties.ShowPattern
                ShapeProperties.PatternNumber = frmBrushes.HatchBrushProperties.PatternNumber

            Case 2
                ShapeProperties.StartColor = frmBrushes.LinearGradientBrushProperties.StartColor
                ShapeProperties.EndColor = frmBrushes.LinearGradientBrushProperties.EndColor
                ShapeProperties.Direction = frmBrushes.LinearGradientBrushProperties.Direction
                ShapeProperties.Repeat = frmBrushes.LinearGradientBrushProperties.Repeat

            Case 3
                ShapeProperties.Tile = frmBrushes.PathGradientBrushProperties.Tile
                ShapeProperties.CenterColor = frmBrushes.PathGradientBrushProperties.CenterColor
                ' Four slots, indices 0 to 3, one surround colour for each corner of the rectangle
                ' path used in the preview's path gradient.
                ReDim ShapeProperties.Colors(3)

                ShapeProperties.Colors(0) = frmBrushes.PathGradientBrushProperties.Colors(0)
                ShapeProperties.Colors(1) = frmBrushes.PathGradientBrushProperties.Colors(1)
                ShapeProperties.Colors(2) = frmBrushes.PathGradientBrushProperties.Colors(2)
                ShapeProperties.Colors(3) = frmBrushes.PathGradientBrushProperties.Colors(3)

            Case 4
                ShapeProperties.bmpFileName = frmBrushes.UserDefinedBrushProperties.bmpFileName

        End Select

        frmBrushes.Dispose()

        pbShapesPreview.Invalidate()

        Call showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' Only turns the fill off. The stored brush settings are kept, so picking a brush again in the
    ''' dialog does not lose them.
    ''' </summary>
    Private Sub btnShapePatternNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShapePatternNone.Click
        ShapeProperties.TypeOfBrush = -1
        pbShapesPreview.Invalidate()
    End Sub

    ''' <summary>
    ''' The rectangle is inset 15 px on every side, so a 200 by 100 box gives (15,15,170,70). It is
    ''' filled first and outlined afterwards, so the border is drawn over the fill's edge.
    ''' </summary>
    Private Sub pbShapesPreview_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbShapesPreview.Paint
        Dim indent As Integer = 15
        Dim rect As Rectangle
        Dim g As Graphics = e.Graphics
        Dim pen As Pen

        With pbShapesPreview
            rect = New Rectangle(indent, indent, .Width - 2 * indent, .Height - 2 * indent)
        End With
        pbShapesPreviewFillRectangle(g, rect)

        pen = New Pen(ShapeProperties.BorderColor)

        pen.Width = ShapeProperties.BorderWidth
        ' An index of -1 leaves the pen solid. Any other index is looked up in vgDashStyles, as in
        ' the lines preview.
        If Not ShapeProperties.BorderDashStyle = -1 Then
            pen.DashStyle = vgDashStyles(ShapeProperties.BorderDashStyle)
        End If

        g.DrawRectangle(pen, rect)
        pen.Dispose()
    End Sub
#End Region

#End Region

#End Region
End Class
