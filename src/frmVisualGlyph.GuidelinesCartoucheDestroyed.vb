' Event handlers for three tool panels on the main form: guidelines, cartouches, and "destroyed"
' hatching in black and in red. The placement buttons write a numeric type code into
' SelectedObjects.newObjectType, call DeactivateAllDragObjects and repaint the active page, so the
' next object drawn takes that type. Cartouche settings collect in the shared CartoucheProperties,
' whether they come from the trackbar, the toggles or the line and brush dialogs, and
' pbCartouchePreview repaints from them. Destroyed-hatch edits are bracketed by
' DestroyedOrRubricToStackBeforeEdit/AfterEdit calls, and a page repaints only if it already holds
' an object of type 401 (black) or 402 (red).
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports VisualGlyphPlus.modGeneral
Imports VisualGlyphPlus.modVisualGlyph
Imports VisualGlyphPlus.modPageFormat
Imports VisualGlyphPlus.modObjects
Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    'PART 31 of 39
#Region " GUIDELINES "

    ''' <summary>
    ''' Arms the given object type for the next placement, calls DeactivateAllDragObjects, then
    ''' invalidates the active page's picture box so the repaint reflects the change; it does the
    ''' same steps as setGuides.
    ''' </summary>
    Private Sub setLines(ByVal vgObject As Short)
        SelectedObjects.newObjectType = vgObject
        DeactivateAllDragObjects()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Calls ResetCurrentObject, then returns keyboard focus to the glyph input box, as most
    ''' handlers here do after acting.
    ''' </summary>
    Private Sub btnResetGuideLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetGuideLines.Click
        ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' The guideline buttons map to type codes: horizontal 900, vertical 901, rectangle 902, circle
    ''' 903, table 904, table-horizontal 905, table-vertical 906.
    ''' </summary>
    Private Sub btnGuidelinesHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuidelinesHorizontal.Click
        setGuides(900)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnGuidelineVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuidelineVertical.Click
        setGuides(901)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnGuidelineRectangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuidelineRectangle.Click
        setGuides(902)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnGuidelineCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuidelineCircle.Click
        setGuides(903)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnGuidelinesTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuidelinesTable.Click
        setGuides(904)
        tbInputGlyphFoot.Focus()
    End Sub


    ''' <summary>
    ''' This handler passes 906, while the table-horizontal handler below passes 905.
    ''' </summary>
    Private Sub btnGuidelinesTableVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuidelinesTableVertical.Click
        setGuides(906)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnGuidelinesTableHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuidelinesTableHorizontal.Click
        setGuides(905)
        tbInputGlyphFoot.Focus()
    End Sub


    ''' <summary>
    ''' Shared by all guideline buttons: it stores the code as the type for the next placement,
    ''' calls DeactivateAllDragObjects, and repaints only the page at pbDrawIndex.
    ''' </summary>
    Private Sub setGuides(ByVal vgObject As Short)
        SelectedObjects.newObjectType = vgObject
        DeactivateAllDragObjects()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Picks the guideline colour only. On OK it stores the colour in vgGuidesColor and shows it on
    ''' the btnUserGuidesColor swatch, but the page is unchanged until that swatch is clicked.
    ''' Cancel leaves both values unchanged.
    ''' </summary>
    Private Sub btnGuidelinesSelectColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuidelinesSelectColor.Click
        Dim response As DialogResult
        response = cd.ShowDialog()
        If response = Windows.Forms.DialogResult.OK Then
            vgGuidesColor = cd.Color
            btnUserGuidesColor.BackColor = cd.Color
        End If

    End Sub

    ''' <summary>
    ''' Applies the swatch's back colour to the page's user guides and marks the document unsaved,
    ''' so clicking the swatch is what commits a colour chosen in the dialog.
    ''' </summary>
    Private Sub btnUserGuidesColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserGuidesColor.Click
        Page.UserGuidesColor = btnUserGuidesColor.BackColor
        pbDraw(0).Invalidate()
        If Page.DoublePage Then
            ' In double-page mode the right picture box is moved to sit flush against the left one
            ' before it repaints; for example, a left page at 10 with width 500 puts the right
            ' page at 510.
            pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
            pbDraw(1).Invalidate()
        End If
        FileSaved = False
    End Sub

#End Region

#Region " CARTOUCHE "

    ''' <summary>
    ''' 312 is the type code the cartouche tools arm for the next placement; the trackbar handler
    ''' below arms the same code.
    ''' </summary>
    Private Sub btnObjectsCartouche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjectsCartouche.Click
        SelectedObjects.newObjectType = 312
        DeactivateAllDragObjects()
        tbInputGlyphFoot.Focus()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub btnResetCartouche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetCartouche.Click
        ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Dragging the radius slider re-arms the cartouche type and marks entry 1 of the active page's
    ''' DragObjects as selected, so that array needs at least two entries. Only the preview
    ''' repaints; the page does not.
    ''' </summary>
    Private Sub tbCartoucheCornerRadius_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCartoucheCornerRadius.Scroll
        SelectedObjects.newObjectType = 312
        DragObjects(pbDrawIndex).Objects(1).State = vgEditState.IsSelected
        rbEditDesignDeselected.Checked = False
        ' The trackbar value is used directly as the corner radius, and the label beside it echoes
        ' the same number.
        CartoucheProperties.Radius = tbCartoucheCornerRadius.Value
        lblCartoucheCorner.Text = tbCartoucheCornerRadius.Value.ToString
        pbCartouchePreview.Invalidate()
    End Sub

    ''' <summary>
    ''' Each click flips the flag, so two clicks restore the original end style; only the preview
    ''' reflects the change.
    ''' </summary>
    Private Sub btnCartoucheReverseEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCartoucheReverseEnd.Click
        CartoucheProperties.ReverseEnd = Not CartoucheProperties.ReverseEnd
        tbInputGlyphFoot.Focus()
        pbCartouchePreview.Invalidate()
    End Sub

    Private Sub btnCartoucheNoEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCartoucheNoEnd.Click
        CartoucheProperties.NoEnd = Not CartoucheProperties.NoEnd
        tbInputGlyphFoot.Focus()
        pbCartouchePreview.Invalidate()
    End Sub

    ''' <summary>
    ''' The line dialog is modal, so the hieroglyph window is hidden around it and shown again at
    ''' the end. The dialog is preloaded from LineProperties rather than from the cartouche's own
    ''' border values.
    ''' </summary>
    Private Sub btnCartoucheBorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCartoucheBorder.Click
        hideFrmHieroglyphs()
        With frmLineProperties
            .LineWidth = LineProperties.BorderWidth
            .LineDashStyle = LineProperties.BorderDashStyle
            .LineColor = LineProperties.BorderColor
        End With
        frmLineProperties.ShowDialog()
        ' Results are copied into CartoucheProperties only when the user confirmed; the copies
        ' must happen before Dispose below, because the values are read from the dialog instance.
        If Not frmLineProperties.Cancel Then
            CartoucheProperties.BorderWidth = frmLineProperties.LineWidth
            CartoucheProperties.BorderDashStyle = frmLineProperties.LineDashStyle
            CartoucheProperties.BorderColor = frmLineProperties.LineColor
        End If
        pbCartouchePreview.Invalidate()
        frmLineProperties.Dispose()
        tbInputGlyphFoot.Focus()
        showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' Opens the brush dialog and copies the chosen fill into CartoucheProperties. Cancel disposes
    ''' the dialog, restores the hieroglyph window and exits with nothing changed.
    ''' </summary>
    Private Sub btnCartoucheFilling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCartoucheFilling.Click
        hideFrmHieroglyphs()
        InitializeFrmBrushes()
        ' The brush dialog is preloaded from the active brush of the first selected object, but
        ' only when the current page has objects and one of them is selected.
        If Not IsNothing(ScreenObjects(pbDrawIndex).Objects) AndAlso SelectedObjects.Pointer(0) <> NO_POINTER Then
            Dim P As Integer = SelectedObjects.Pointer(0)
            With ScreenObjects(pbDrawIndex).Objects(P)
                setBrushes(.ActiveBrush, .Text2)
            End With
        End If
        frmBrushes.ShowDialog()
        If frmBrushes.Cancel Then
            frmBrushes.Dispose()
            showFrmHieroglyphs()
            Exit Sub
        End If
        ' The brush type is copied first. The NoBrush case then overwrites it with -1, the same
        ' value btnCartouchePatternNone stores, and every other case copies only the fields its
        ' brush kind needs.
        CartoucheProperties.TypeOfBrush = frmBrushes.TypeOfBrush
        Select Case frmBrushes.TypeOfBrush
            Case vgBrushes.NoBrush
                CartoucheProperties.TypeOfBrush = -1
            Case vgBrushes.Solid
                With frmBrushes
                    CartoucheProperties.BackColor = .SolidBrushProperties.BackColor
                    CartoucheProperties.BorderDashStyle = .SolidBrushProperties.DashStyle
                End With
            Case vgBrushes.Hatch
                With frmBrushes
                    CartoucheProperties.ForeColor = .HatchBrushProperties.ForeColor
                    CartoucheProperties.BackColor = .HatchBrushProperties.BackColor
                    CartoucheProperties.ShowPattern = .HatchBrushProperties.ShowPattern
                    CartoucheProperties.PatternNumber = .HatchBrushProperties.PatternNumber
                End With
            Case vgBrushes.Gradient
                With frmBrushes
                    CartoucheProperties.StartColor = .LinearGradientBrushProperties.StartColor
                    CartoucheProperties.EndColor = .LinearGradientBrushProperties.EndColor
                    CartoucheProperties.Direction = .LinearGradientBrushProperties.Direction
                    CartoucheProperties.Repeat = .LinearGradientBrushProperties.Repeat
                End With
            Case vgBrushes.Path
                With frmBrushes
                    CartoucheProperties.Tile = .PathGradientBrushProperties.Tile
                    CartoucheProperties.CenterColor = .PathGradientBrushProperties.CenterColor
                    ' All four surround colours are copied one by one, so
                    ' CartoucheProperties.Colors must hold at least four entries.
                    CartoucheProperties.Colors(0) = .PathGradientBrushProperties.Colors(0)
                    CartoucheProperties.Colors(1) = .PathGradientBrushProperties.Colors(1)
                    CartoucheProperties.Colors(2) = .PathGradientBrushProperties.Colors(2)
                    CartoucheProperties.Colors(3) = .PathGradientBrushProperties.Colors(3)
                End With
            ' Only the bitmap file name is stored; the image itself is loaded from disk each time
            ' the preview paints.
            Case vgBrushes.Designed
                With frmBrushes
                    CartoucheProperties.bmpFileName = .UserDefinedBrushProperties.bmpFileName
                End With
        End Select
        frmBrushes.Dispose()
        pbCartouchePreview.Invalidate()
        tbInputGlyphFoot.Focus()
        showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' Storing -1 clears the fill, so the preview draws only the outline.
    ''' </summary>
    Private Sub btnCartouchePatternNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCartouchePatternNone.Click
        CartoucheProperties.TypeOfBrush = -1
        tbInputGlyphFoot.Focus()
        pbCartouchePreview.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws a sample cartouche from CartoucheProperties. The fill is built per brush type, and
    ''' DrawCartouche then draws the shape with the border pen and whatever brush is left in B.
    ''' </summary>
    Private Sub pbPreviewCartouche_Paint(sender As Object, e As PaintEventArgs) Handles pbCartouchePreview.Paint

        Dim M As Integer = 10
        Dim GP As New GraphicsPath
        Dim GPC As New GraphicsPath
        Dim B As Brush = Nothing
        Dim G As Graphics = e.Graphics
        Dim rhb As HatchBrush
        Dim rtb As TextureBrush
        Dim rimg As Image
        Dim rrf As RectangleF
        Dim rlgb As LinearGradientBrush
        Dim rpgb As PathGradientBrush
        Dim Filename As String
        ' A 10-pixel margin with the shape starting 20 down. For example, a 200x100 preview gives
        ' (10, 20, 180, 50). CInt rounds half to even, so a height of 101 gives 50 and 103 gives
        ' 52.
        Dim Rct As New Rectangle(M, M * 2, pbCartouchePreview.Width - 2 * M, CInt(pbCartouchePreview.Height / 2))
        rrf = CType(Rct, RectangleF)
        GPC = getCartouchePath(rrf, CartoucheProperties.Radius)
        ' A TypeOfBrush of -1 either matches NoBrush or matches no case; either way B stays
        ' Nothing and DrawCartouche gets no brush.
        Select Case CartoucheProperties.TypeOfBrush
            Case vgBrushes.NoBrush
                B = Nothing
            Case vgBrushes.Solid
                Dim rsb As SolidBrush
                rsb = New SolidBrush(CartoucheProperties.BackColor)
                B = rsb
            Case vgBrushes.Hatch
                ' The hatch is painted straight into the path and B is left Nothing, so
                ' DrawCartouche adds only the border.
                rhb = New HatchBrush(CartoucheProperties.PatternNumber, CartoucheProperties.ForeColor, CartoucheProperties.BackColor)
                G.FillPath(rhb, GPC)
            Case vgBrushes.Gradient
                ' Both sides of the gradient tile come from the width divided by Repeat, which
                ' makes the tile square. For example, a width of 180 with Repeat 3 gives a 60x60
                ' tile anchored at the shape's top-left corner.
                Dim width As Single = rrf.Width / CartoucheProperties.Repeat
                Dim height As Single = rrf.Width / CartoucheProperties.Repeat
                Dim rrf2 As New RectangleF(rrf.X, rrf.Y, width, height)
                rlgb = New LinearGradientBrush(rrf2, CartoucheProperties.StartColor, CartoucheProperties.EndColor, vgLinearGradientMode(CartoucheProperties.Direction))
                B = rlgb
                G.FillPath(rlgb, GPC)
            Case vgBrushes.Path
                ' A Tile of 1 spreads one path gradient over the whole preview box. Any other
                ' value builds a Tile-by-Tile square and repeats it with WrapMode.Tile. Either way
                ' rrf is overwritten here.
                Select Case CartoucheProperties.Tile
                    Case 1
                        With pbCartouchePreview
                            rrf = New RectangleF(0, 0, .Width, .Height)
                        End With
                        GP.AddRectangle(rrf)
                        rpgb = New PathGradientBrush(GP)
                    Case Else
                        rrf = New RectangleF(0, 0, CartoucheProperties.Tile, CartoucheProperties.Tile)
                        GP.AddRectangle(rrf)
                        rpgb = New PathGradientBrush(GP.PathPoints, WrapMode.Tile)
                End Select
                rpgb.CenterColor = CartoucheProperties.CenterColor
                rpgb.SurroundColors = CartoucheProperties.Colors
                B = rpgb
                G.FillPath(rpgb, GPC)
            Case vgBrushes.Designed
                ' The bitmap is looked up in the user's bitmap-brush folder; a missing file skips
                ' the fill and leaves B Nothing.
                Filename = UserFilePathes.PathBitmapBrushes & "\" & CartoucheProperties.bmpFileName
                Dim fi As New FileInfo(Filename)
                If fi.Exists Then
                    ' The bytes are read into a MemoryStream before the image is created, so the
                    ' image does not keep the file on disk locked.
                    rimg = Bitmap.FromStream(New MemoryStream(File.ReadAllBytes(Filename)))
                    rtb = New TextureBrush(rimg)
                    B = rtb
                    GPC = getCartouchePath(rrf, CartoucheProperties.Radius)
                    G.FillPath(rtb, GPC)
                End If
        End Select
        ' rrf is rebuilt because the Path case may have replaced it. Here the height is Height/2
        ' without rounding, so on odd heights the outline can differ by half a pixel from the
        ' filled shape.
        rrf = New RectangleF(M, M * 2, pbCartouchePreview.Width - 2 * M, pbCartouchePreview.Height / 2)
        Dim pn As Pen
        pn = New Pen(CartoucheProperties.BorderColor)
        pn.Width = CartoucheProperties.BorderWidth
        ' The stored dash style is an index into vgDashStyles, not a DashStyle value itself.
        pn.DashStyle = vgDashStyles(CInt(CartoucheProperties.BorderDashStyle))
        DrawCartouche(G, pn, B, CartoucheProperties.NoEnd, CartoucheProperties.ReverseEnd, rrf, CartoucheProperties.Radius)
    End Sub

#End Region

#Region " LINEDESTROYED "

    ''' <summary>
    ''' Commits the hatch shown on the selector button as the black destroyed style. The before-edit
    ''' call gets the old number and the after-edit call the new one, both under code 10002. It then
    ''' arms type 401 for placement.
    ''' </summary>
    Private Sub btnSelectDestroyed_Click(sender As Object, e As EventArgs) Handles btnSelectDestroyed.Click
        DestroyedOrRubricToStackBeforeEdit(10002, Destroyed.Number, -1)
        ' The selector's Tag carries the hatch number chosen by setDestroyed or btnDetroyed99; the
        ' line width and gap are read from the combo-box text at this moment.
        Destroyed.Number = CShort(btnSelectDestroyed.Tag)
        Destroyed.LineWidth = cbLineWidthDestroyedBlack.Text
        Destroyed.GapWidth = cbGapDestroyedBlack.Text
        SelectedObjects.newObjectType = 401
        DeactivateAllDragObjects()
        DestroyedOrRubricToStackAfterEdit(10002, Destroyed.Number, -1)
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub btnResetDestroyed_Click(sender As Object, e As EventArgs) Handles btnResetDestroyed.Click
        ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' The selector shows the current choice: EmptySurface is drawn through DrawDestroyed in black,
    ''' and any other number as a black hatch over a transparent background.
    ''' </summary>
    Private Sub btnSelectDestroyed_Paint(sender As Object, e As PaintEventArgs) Handles btnSelectDestroyed.Paint
        Dim M As Integer = 5
        Dim G As Graphics = e.Graphics
        Dim B As Brush
        Dim Rct As New Rectangle(M, M, btnSelectDestroyed.Width - 2 * M, btnSelectDestroyed.Height - 2 * M)
        Select Case Destroyed.Number
            Case vgDestroyed.EmptySurface
                With btnSelectDestroyed
                    DrawDestroyed(G, New RectangleF(M, M, .Width - 2 * M, .Height - 2 * M), Color.Black, "Screen")
                End With
            Case Else
                ' The hatch style comes from the Tag, while the case choice comes from
                ' Destroyed.Number; setDestroyed sets both together, so they agree.
                B = New HatchBrush(CInt(btnSelectDestroyed.Tag), Color.Black, Color.Transparent)
                G.FillRectangle(B, Rct)
        End Select
    End Sub

    ''' <summary>
    ''' The fixed numbers 3, 19, 21 and 23 are passed on as HatchStyle values, and the matching
    ''' paint handlers draw the same numbers as samples.
    ''' </summary>
    Private Sub btnDetroyed3_Click(sender As Object, e As EventArgs) Handles btnDetroyed3.Click
        setDestroyed(3)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnDetroyed19_Click(sender As Object, e As EventArgs) Handles btnDetroyed19.Click
        setDestroyed(19)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnDetroyed21_Click(sender As Object, e As EventArgs) Handles btnDetroyed21.Click
        setDestroyed(21)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnDetroyed23_Click(sender As Object, e As EventArgs) Handles btnDetroyed23.Click
        setDestroyed(23)
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Switches the black style to EmptySurface. It also takes the width and gap from the combo
    ''' boxes, which setDestroyed does not. Pages repaint only if they already hold a type-401
    ''' object.
    ''' </summary>
    Private Sub btnDetroyed99_Click(sender As Object, e As EventArgs) Handles btnDetroyed99.Click
        Destroyed.Number = vgDestroyed.EmptySurface
        DestroyedOrRubricToStackBeforeEdit(10002, Destroyed.Number, -1)
        btnSelectDestroyed.Tag = Destroyed.Number
        btnSelectDestroyed.Invalidate()
        Destroyed.Number = Destroyed.Number
        Destroyed.LineWidth = cbLineWidthDestroyedBlack.Text
        Destroyed.GapWidth = cbGapDestroyedBlack.Text
        ' The after-edit record and the repaint happen once for each page that holds a black
        ' destroyed object, so a change with no such objects only updates the selector button.
        If isDestroyedBlackOnPage(0) Then
            DestroyedOrRubricToStackAfterEdit(10002, Destroyed.Number, -1)
            pbDraw(0).Invalidate()
            FileSaved = False
        End If
        If Page.DoublePage Then
            If isDestroyedBlackOnPage(1) Then
                DestroyedOrRubricToStackAfterEdit(10002, Destroyed.Number, -1)
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Public entry that sets the black hatch number, records the edit under 10002 and stores the
    ''' number in the selector's Tag so btnSelectDestroyed repaints with it. Pages repaint only if
    ''' they contain an object of type 401.
    ''' </summary>
    Public Sub setDestroyed(Number As Integer)
        Destroyed.Number = CShort(Number)
        DestroyedOrRubricToStackBeforeEdit(10002, Destroyed.Number, -1)
        btnSelectDestroyed.Tag = Number
        btnSelectDestroyed.Invalidate()
        If isDestroyedBlackOnPage(0) Then
            DestroyedOrRubricToStackAfterEdit(10002, Destroyed.Number, -1)
            pbDraw(0).Invalidate()
            FileSaved = False
        End If
        ' The right page is checked only in double-page mode, and it is moved flush against the
        ' left page before repainting.
        If Page.DoublePage Then
            If isDestroyedBlackOnPage(1) Then
                DestroyedOrRubricToStackAfterEdit(10002, Destroyed.Number, -1)
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The text is cleared on every paint so only the hatch sample shows on the button face.
    ''' </summary>
    Private Sub btnDetroyed3_Paint(sender As Object, e As PaintEventArgs) Handles btnDetroyed3.Paint
        btnDetroyed3.Text = ""
        DrawDestroyedButton(e.Graphics, 3)
    End Sub

    Private Sub btnDetroyed19_Paint(sender As Object, e As PaintEventArgs) Handles btnDetroyed19.Paint
        btnDetroyed19.Text = ""
        DrawDestroyedButton(e.Graphics, 19)
    End Sub

    Private Sub btnDetroyed21_Paint(sender As Object, e As PaintEventArgs) Handles btnDetroyed21.Paint
        btnDetroyed21.Text = ""
        DrawDestroyedButton(e.Graphics, 21)
    End Sub

    Private Sub btnDetroyed23_Paint(sender As Object, e As PaintEventArgs) Handles btnDetroyed23.Paint
        btnDetroyed23.Text = ""
        DrawDestroyedButton(e.Graphics, 23)
    End Sub

    ''' <summary>
    ''' The page unit is set to pixels so the 3-pixel margin and the button size are measured in the
    ''' same units.
    ''' </summary>
    Private Sub btnDetroyed99_Paint(sender As Object, e As PaintEventArgs) Handles btnDetroyed99.Paint
        Dim M As Integer = 3
        Dim G As Graphics = e.Graphics
        Dim Rrf As RectangleF
        G.PageUnit = GraphicsUnit.Pixel
        With btnDetroyed99
            Rrf = New RectangleF(M, M, .Width - 2 * M, .Height - 2 * M)
            DrawDestroyed(G, Rrf, Color.Black, "Screen")
        End With
    End Sub

    ''' <summary>
    ''' These handlers only repaint the sample buttons; the new width or gap reaches Destroyed when
    ''' a select or empty-surface button is clicked.
    ''' </summary>
    Private Sub cbLineWidthDestroyedBlack_TextChanged(sender As Object, e As EventArgs) Handles cbLineWidthDestroyedBlack.TextChanged
        btnDetroyed99.Invalidate()
    End Sub

    Private Sub cbLineWidthDestroyedRed_TextChanged(sender As Object, e As EventArgs) Handles cbLineWidthDestroyedRed.TextChanged
        btnDetroyed99Red.Invalidate()
    End Sub

    Private Sub cbGapDestroyedBlack_TextChanged(sender As Object, e As EventArgs) Handles cbGapDestroyedBlack.TextChanged
        btnDetroyed99.Invalidate()
    End Sub

    Private Sub cbGapDestroyedRed_TextChanged(sender As Object, e As EventArgs) Handles cbGapDestroyedRed.TextChanged
        btnDetroyed99Red.Invalidate()
    End Sub

    ''' <summary>
    ''' The sample rectangle is always sized from btnDetroyed3, so every black hatch button is drawn
    ''' as if it had that button's size. The transparent background lets the button face show
    ''' through the hatch gaps.
    ''' </summary>
    Private Sub DrawDestroyedButton(g As Graphics, HatchStyle As Integer)
        Dim B As Brush
        Dim M As Integer = 5
        B = New HatchBrush(HatchStyle, Color.Black, Color.Transparent)
        g.FillRectangle(B, New Rectangle(M, M, btnDetroyed3.Width - 2 * M, btnDetroyed3.Height - 2 * M))
    End Sub

#End Region

#Region " LINEDESTROYED RED "

    ''' <summary>
    ''' The red counterpart of btnSelectDestroyed_Click: it uses NumberRed, the red combo boxes,
    ''' stack code 10003 and object type 402, and it also returns focus to the glyph input box.
    ''' </summary>
    Private Sub btnSelectDestroyedRed_Click(sender As Object, e As EventArgs) Handles btnSelectDestroyedRed.Click
        DestroyedOrRubricToStackBeforeEdit(10003, Destroyed.NumberRed, -1)
        Destroyed.NumberRed = CShort(btnSelectDestroyedRed.Tag)
        Destroyed.LineWidthRed = cbLineWidthDestroyedRed.Text
        Destroyed.GapWidthRed = cbGapDestroyedRed.Text
        SelectedObjects.newObjectType = 402
        DeactivateAllDragObjects()
        DestroyedOrRubricToStackAfterEdit(10003, Destroyed.NumberRed, -1)
        tbInputGlyphFoot.Focus()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub btnResetDestroyedRed_Click(sender As Object, e As EventArgs) Handles btnResetDestroyedRed.Click
        ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Same as the black selector, but drawn in red and driven by NumberRed and
    ''' btnSelectDestroyedRed.Tag.
    ''' </summary>
    Private Sub btnSelectDestroyedRed_Paint(sender As Object, e As PaintEventArgs) Handles btnSelectDestroyedRed.Paint
        Dim M As Integer = 5
        Dim G As Graphics = e.Graphics
        Dim B As Brush
        Dim Rct As New Rectangle(M, M, btnSelectDestroyedRed.Width - 2 * M, btnSelectDestroyedRed.Height - 2 * M)
        Select Case Destroyed.NumberRed
            Case vgDestroyed.EmptySurface
                With btnSelectDestroyedRed
                    DrawDestroyed(G, New RectangleF(M, M, .Width - 2 * M, .Height - 2 * M), Color.Red, "Screen")
                End With
            Case Else
                B = New HatchBrush(CInt(btnSelectDestroyedRed.Tag), Color.Red, Color.Transparent)
                G.FillRectangle(B, Rct)
        End Select
    End Sub

    Private Sub btnDetroyed3Red_Click(sender As Object, e As EventArgs) Handles btnDetroyed3Red.Click
        setDestroyedRed(3)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnDetroyed19Red_Click(sender As Object, e As EventArgs) Handles btnDetroyed19Red.Click
        setDestroyedRed(19)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnDetroyed21Red_Click(sender As Object, e As EventArgs) Handles btnDetroyed21Red.Click
        setDestroyedRed(21)
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnDetroyed23Red_Click(sender As Object, e As EventArgs) Handles btnDetroyed23Red.Click
        setDestroyedRed(23)
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Red counterpart of btnDetroyed99_Click. The selector is invalidated after the width and gap
    ''' are stored, and the after-edit record is made only for pages holding a type-402 object.
    ''' </summary>
    Private Sub btnDetroyed99Red_Click(sender As Object, e As EventArgs) Handles btnDetroyed99Red.Click
        Destroyed.NumberRed = vgDestroyed.EmptySurface
        DestroyedOrRubricToStackBeforeEdit(10003, Destroyed.NumberRed, -1)
        btnSelectDestroyedRed.Tag = Destroyed.NumberRed
        Destroyed.NumberRed = Destroyed.NumberRed
        Destroyed.LineWidthRed = cbLineWidthDestroyedRed.Text
        Destroyed.GapWidthRed = cbGapDestroyedRed.Text
        btnSelectDestroyedRed.Invalidate()
        If isDestroyedRedOnPage(0) Then
            DestroyedOrRubricToStackAfterEdit(10003, Destroyed.NumberRed, -1)
            pbDraw(0).Invalidate()
            FileSaved = False
        End If
        If Page.DoublePage Then
            If isDestroyedRedOnPage(1) Then
                DestroyedOrRubricToStackAfterEdit(10003, Destroyed.NumberRed, -1)
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Public red counterpart of setDestroyed. The Tag receives the Short NumberRed rather than the
    ''' Integer argument, and pages repaint only if they already hold a red destroyed object.
    ''' </summary>
    Public Sub setDestroyedRed(Number As Integer)
        Destroyed.NumberRed = CShort(Number)
        DestroyedOrRubricToStackBeforeEdit(10003, Destroyed.NumberRed, -1)
        btnSelectDestroyedRed.Tag = Destroyed.NumberRed
        btnSelectDestroyedRed.Invalidate()
        If isDestroyedRedOnPage(0) Then
            DestroyedOrRubricToStackAfterEdit(10003, Destroyed.NumberRed, -1)
            FileSaved = False
            pbDraw(0).Invalidate()
        End If
        If Page.DoublePage Then
            If isDestroyedRedOnPage(1) Then
                DestroyedOrRubricToStackAfterEdit(10003, Destroyed.NumberRed, -1)
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' As with the black buttons, the caption is cleared on each paint so only the red hatch sample
    ''' shows.
    ''' </summary>
    Private Sub btnDetroyed3Red_Paint(sender As Object, e As PaintEventArgs) Handles btnDetroyed3Red.Paint
        btnDetroyed3Red.Text = ""
        DrawDestroyedButtonRed(e.Graphics, 3)
    End Sub

    Private Sub btnDetroyed19Red_Paint(sender As Object, e As PaintEventArgs) Handles btnDetroyed19Red.Paint
        btnDetroyed19Red.Text = ""
        DrawDestroyedButtonRed(e.Graphics, 19)
    End Sub

    Private Sub btnDetroyed21Red_Paint(sender As Object, e As PaintEventArgs) Handles btnDetroyed21Red.Paint
        btnDetroyed21Red.Text = ""
        DrawDestroyedButtonRed(e.Graphics, 21)
    End Sub

    Private Sub btnDetroyed23Red_Paint(sender As Object, e As PaintEventArgs) Handles btnDetroyed23Red.Paint
        btnDetroyed23Red.Text = ""
        DrawDestroyedButtonRed(e.Graphics, 23)
    End Sub

    ''' <summary>
    ''' Red empty-surface sample, laid out in pixels with the same 3-pixel margin as the black one.
    ''' </summary>
    Private Sub btnDetroyed99Red_Paint(sender As Object, e As PaintEventArgs) Handles btnDetroyed99Red.Paint
        Dim M As Integer = 3
        Dim G As Graphics = e.Graphics
        Dim Rrf As RectangleF
        G.PageUnit = GraphicsUnit.Pixel
        With btnDetroyed99Red
            Rrf = New RectangleF(M, M, .Width - 2 * M, .Height - 2 * M)
            DrawDestroyed(G, Rrf, Color.Red, "Screen")
        End With
    End Sub

    ''' <summary>
    ''' Sized from btnDetroyed3Red for every red hatch button, with a transparent background behind
    ''' the red hatch.
    ''' </summary>
    Private Sub DrawDestroyedButtonRed(g As Graphics, HatchStyle As Integer)
        Dim B As Brush
        Dim M As Integer = 5
        B = New HatchBrush(HatchStyle, Color.Red, Color.Transparent)
        g.FillRectangle(B, New Rectangle(M, M, btnDetroyed3Red.Width - 2 * M, btnDetroyed3Red.Height - 2 * M))
    End Sub

#End Region
    ''' <summary>
    ''' Scans the page's objects (0 is the left page, 1 the right) and stops at the first of type
    ''' 401. If the object array is Nothing, Exit Function returns the default False, and an empty
    ''' array also gives False.
    ''' </summary>
    Private Function isDestroyedBlackOnPage(ByVal LeftRightPage As Integer) As Boolean
        Dim ObjType As Short
        Dim f As Integer
        Dim b As Boolean = False
        If IsNothing(ScreenObjects(LeftRightPage).Objects) Then Exit Function
        For f = 0 To ScreenObjects(LeftRightPage).Objects.Length - 1
            ObjType = ScreenObjects(LeftRightPage).Objects(f).Type
            If ObjType = 401 Then
                b = True
                Exit For
            End If
        Next f
        Return b
    End Function

    ''' <summary>
    ''' Same scan as isDestroyedBlackOnPage, but it looks for type 402, the red destroyed object
    ''' armed by btnSelectDestroyedRed.
    ''' </summary>
    Private Function isDestroyedRedOnPage(ByVal LeftRightPage As Integer) As Boolean
        Dim ObjType As Short
        Dim f As Integer
        Dim b As Boolean = False
        If IsNothing(ScreenObjects(LeftRightPage).Objects) Then Exit Function
        For f = 0 To ScreenObjects(LeftRightPage).Objects.Length - 1
            ObjType = ScreenObjects(LeftRightPage).Objects(f).Type
            If ObjType = 402 Then
                b = True
                Exit For
            End If
        Next f
        Return b
    End Function

End Class
