' Handlers for the context menus of a selected glyph, of drag points and of a multi-selection on
' the current page, ScreenObjects(pbDrawIndex) drawn in pbDraw(pbDrawIndex). The selection is
' SelectedObjects.Pointer, an array of indices into ScreenObjects(pbDrawIndex).Objects;
' single-object handlers use element 0. Most edits follow one bracket:
' ObjectsToStackBeforeAction(2) takes a snapshot, the hieroglyph window is hidden while a modal
' dialog runs, and ObjectsToStackAfterAction(2) records the change (in several handlers only when
' a value differs) before the window is shown again. Deletion marks objects with State = -1
' instead of removing them from the array.
Option Compare Text
Option Strict Off
Option Explicit On
imports System.Math
imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    'Menu EditPage -------------------------------------------
    Private Sub mnuGlyphsChangeGlyphValue_Click(sender As System.Object, e As System.EventArgs) Handles mnuGlyphsChangeGlyphValue.Click

        Dim Gardiner As String
        Dim X, Y As Integer
        Dim i As Integer
        Dim G As String

        ' Acts on the first selected object only.
        i = SelectedObjects.Pointer(0)

        ' The snapshot is taken before the dialog opens so undo can restore the old value; the
        ' matching after-snapshot below is taken only if Text3 changed.
        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()

        With ScreenObjects(pbDrawIndex).Objects(i)
            X = .GlyphPosition.X + .BlackBox.X + .BlackBox.Width
            Y = .GlyphPosition.Y + .BlackBox.Y + .BlackBox.Height
            G = .Text3
        End With

        ' The dialog opens at the top-left corner of the context menu, and EditObject chooses
        ' which editor it shows.
        With frmEditProperties
            .Left = Me.mnuGlyphsChangeGlyphValue.GetCurrentParent.Left
            .Top = Me.mnuGlyphsChangeGlyphValue.GetCurrentParent.Top
            .EditObject = Objects.ObjectGlyph

            ' When Text3 matches a phonetic value the title shows both the number and the value
            ' (e.g. a match with GGNumber "N" on value "v" gives "Change Glyph Value: N/v"); with
            ' no match only the value is shown.
            Gardiner = getGardinerSigle(G)

            Select Case Gardiner
                Case "" : .Text = "Change Glyph Value: " & G
                Case Else : .Text = "Change Glyph Value: " & Gardiner & "/" & G
            End Select
            .ShowDialog()
            ' frmEditProperties is a default form instance, so disposing it here means the next
            ' menu handler gets a freshly created dialog.
            .Dispose()
        End With

        'refresh glyph properties (nested glyphs)
        setGlyphProperties(i)

        'save to stack
        If ScreenObjects(pbDrawIndex).Objects(i).Text3 <> G Then
            ' Option Compare Text makes this <> case-insensitive, so a change that only alters
            ' letter case adds no after-snapshot.
            ObjectsToStackAfterAction(2)
        End If

        showFrmHieroglyphs()
        ' The file is marked unsaved whether or not the value changed.
        FileSaved = False

    End Sub

    Private Sub mnuAddToList_Click(sender As System.Object, e As System.EventArgs) Handles mnuGlyphAddToList.Click

        Dim i As Integer
        Dim GardinerSigle As String

        ' The sign window stays minimized during the update; it is restored only when the sign is
        ' added.
        frmOftenUsedSigns.WindowState = FormWindowState.Minimized

        i = SelectedObjects.Pointer(0)
        With ScreenObjects(pbDrawIndex).Objects(i)
            GardinerSigle = .Text3
        End With

        ' Only the first two characters are tested, and under Option Compare Text "cf" or "Cf"
        ' match as well.
        If Mid(GardinerSigle, 1, 2) = "CF" Then
            MsgBox("Select a VisualGlyph+ Font Sign")
        Else
            AddToOftenUsedSignList(GardinerSigle)
            frmOftenUsedSigns.WindowState = FormWindowState.Normal
        End If

    End Sub

    ''' <summary>
    ''' Appends a sign to the comma-separated list in Page.OftenUsedSigns, enforces a maximum of
    ''' maxOftenUsedSignRows * 3 entries, then rebuilds the often-used sign table.
    ''' </summary>
    Public Sub AddToOftenUsedSignList(GGSigle As String)

        Dim tmpGGsigle() As String
        Dim tmpOftenUsedSigns As String

        With Page
            tmpOftenUsedSigns = .OftenUsedSigns

            'add new sign
            If tmpOftenUsedSigns = "" Then
                tmpOftenUsedSigns = tmpOftenUsedSigns & GGSigle
            Else
                tmpOftenUsedSigns = tmpOftenUsedSigns & "," & GGSigle
            End If

            'check number of glyphs
            tmpGGsigle = tmpOftenUsedSigns.Split(",")
            ' Length - 1 is the count before the new sign. With maxOftenUsedSignRows = 4 the limit
            ' is 12: eleven existing signs split into 12 parts, 11 < 12, so the sign is added;
            ' twelve existing split into 13, 12 >= 12, so it is refused and Page is left
            ' unchanged.
            If (tmpGGsigle.Length - 1) >= frmOftenUsedSigns.maxOftenUsedSignRows * 3 Then
                MsgBox("Max. Number of Signs: " & frmOftenUsedSigns.maxOftenUsedSignRows * 3)
                Exit Sub
            End If

            hideFrmHieroglyphs()
            ' Page and the grid's Tag receive the same string before the table is rebuilt.
            .OftenUsedSigns = tmpOftenUsedSigns
            frmOftenUsedSigns.dgv.Tag = tmpOftenUsedSigns
            frmOftenUsedSigns.CreateSignTable()

            showFrmHieroglyphs()

        End With


    End Sub

    ''' <summary>
    ''' Linear search of arrPhoneticValues that returns the GGNumber of the first entry whose
    ''' PhoneticValue equals Text3, or an empty string. String.Compare is case-sensitive here,
    ''' unlike the = and &lt;&gt; comparisons governed by Option Compare Text.
    ''' </summary>
    Private Function getGardinerSigle(Text3 As String) As String

        Dim found As Boolean = False
        Dim Gardiner As String = ""
        Dim i As Integer
        Dim G As String

        For i = 0 To arrPhoneticValues.Length - 1
            If String.Compare(Text3, arrPhoneticValues(i).PhoneticValue) = 0 Then
                Gardiner = arrPhoneticValues(i).GGNumber
                Exit For
            End If
        Next

        getGardinerSigle = Gardiner

    End Function

    Private Sub mnuGlyphsLineWidth_Click(sender As System.Object, e As System.EventArgs) Handles mnuGlyphsLineWidth.Click

        Dim X, Y As Integer
        Dim i As Integer
        Dim LineWidth, NewLineWidth As Single

        i = SelectedObjects.Pointer(0)

        ObjectsToStackBeforeAction(2)

        With ScreenObjects(pbDrawIndex).Objects(i)
            X = .GlyphPosition.X + .BlackBox.X + .BlackBox.Width
            Y = .GlyphPosition.Y + .BlackBox.Y + .BlackBox.Height
            LineWidth = .LineWidth
        End With

        hideFrmHieroglyphs()

        With frmEditProperties
            .Left = Me.mnuGlyphsLineWidth.GetCurrentParent.Left
            .Top = Me.mnuGlyphsLineWidth.GetCurrentParent.Top

            .EditObject = objects.ObjectLine
            .LineWidth = LineWidth
            .Text = "Edit"
            .ShowDialog()
            ' The new width is read before Dispose, while the dialog's properties are still
            ' available.
            NewLineWidth = .LineWidth
            .Dispose()
        End With

        showFrmHieroglyphs()

        ' A change is detected by rereading the object's stored LineWidth, not by comparing
        ' against NewLineWidth.
        If ScreenObjects(pbDrawIndex).Objects(i).LineWidth <> LineWidth Then
            grbEditBold.Text = "Edit Line Width: " & NewLineWidth
            ' The track bar holds twice the width, e.g. 1.5 becomes 3; with Option Strict Off a
            ' value like 1.25 gives 2.5, which rounds to the even integer 2.
            tbEditStyleLineWidth.Value = NewLineWidth * 2
            ObjectsToStackAfterAction(2)
        End If

    End Sub

    Private Sub mnuGlyphsChangeDesign_Click(sender As System.Object, e As System.EventArgs) Handles mnuGlyphsChangeDesign.Click

        Dim X, Y As Integer
        Dim i As Integer
        Dim Design, NewDesign As String
        Dim idx As Integer

        i = SelectedObjects.Pointer(0)


        ObjectsToStackBeforeAction(2)

        With ScreenObjects(pbDrawIndex).Objects(i)
            X = .GlyphPosition.X + .BlackBox.X + .BlackBox.Width
            Y = .GlyphPosition.Y + .BlackBox.Y + .BlackBox.Height
            Design = .Text1
            idx = .Type
        End With

        hideFrmHieroglyphs()

        With frmEditProperties
            .Left = Me.mnuGlyphsChangeDesign.GetCurrentParent.Left
            .Top = Me.mnuGlyphsChangeDesign.GetCurrentParent.Top
            .Text = "Edit Style"
            .EditObject = Objects.ObjectAll

            ' Preselects the dialog's radio button from the object's Type 1 to 4; any other Type
            ' leaves none preset.
            Select Case idx
                Case 1 : .rbEditDesignStandard.Checked = True
                Case 2 : .rbEditDesignStandardBold.Checked = True
                Case 3 : .rbEditDesignOutline.Checked = True
                Case 4 : .rbEditDesignFilled.Checked = True
            End Select

            .ShowDialog()
            NewDesign = .Design
            .Dispose()
        End With

        ' Text1 is compared to the dialog's Design string; on a difference the main form's design
        ' buttons are synced to the object's Type.
        If Design <> NewDesign Then

            With ScreenObjects(pbDrawIndex)
                Select Case .Objects(i).Type
                    Case 1 : rbEditDesignStandard.Checked = True
                    Case 2 : rbEditDesignNormalBold.Checked = True
                    Case 3 : rbEditDesignOutline.Checked = True
                    ' SuppressEvent is True only while the Filled button is being checked and is
                    ' reset right after.
                    Case 4 : SuppressEvent = True : rbEditDesignFilled.Checked = True : SuppressEvent = False
                End Select
            End With

        End If

        showFrmHieroglyphs()

    End Sub


    Private Sub mnuDragPoint1_Click(sender As System.Object, e As System.EventArgs) Handles mnuDragPoint1.Click

        ' DeleteDragPoint reports whether a point was removed; only then is the page marked
        ' unsaved and repainted.
        If DeleteDragPoint() = True Then
            FileSaved = False
            pbDraw(pbDrawIndex).Invalidate()
        End If

    End Sub

    Private Sub mnuDragPoint2_Click(sender As System.Object, e As System.EventArgs) Handles mnuDragPoint2.Click

        ' Insertion always marks the page unsaved and repaints.
        InsertDragPoint()
        FileSaved = False
        pbDraw(pbDrawIndex).Invalidate()

    End Sub


    ''' <summary>
    ''' Hit test of the mouse-down position against a square of side SizeGripWidth centred on each
    ''' anchor point; returns the first matching index or -1. With SizeGripWidth 8 and an anchor at
    ''' (100, 50) the square spans x 96 to 104 and y 46 to 54, with the right and bottom edges
    ''' excluded by RectangleF.Contains.
    ''' </summary>
    Public Function getClickedDragPoint() As Integer

        Dim ClickedAnchorPoint As Integer = -1
        Dim RectAnchor As RectangleF
        Dim i As Integer

        For i = 0 To DragObjects(pbDrawIndex).AnchorPoints.Length - 1
            RectAnchor.X = DragObjects(pbDrawIndex).AnchorPoints(i).X - (SizeGripWidth / 2)
            RectAnchor.Y = DragObjects(pbDrawIndex).AnchorPoints(i).Y - (SizeGripWidth / 2)
            RectAnchor.Width = SizeGripWidth
            RectAnchor.Height = SizeGripWidth

            If RectAnchor.Contains(Me.MouseXY.xDown, Me.MouseXY.yDown) Then
                ClickedAnchorPoint = i
                Exit For
            End If
        Next

        getClickedDragPoint = ClickedAnchorPoint

    End Function

    ''' <summary>
    ''' Same square test, but only for the last anchor point and for the given coordinates;
    ''' AnchorPoints must not be empty, since index Length - 1 would be -1.
    ''' </summary>
    Public Function isMouseOnLastDragPoint(e_x As Single, e_y As Single) As Boolean

        Dim RectAnchor As RectangleF
        Dim i As Integer
        Dim Found As Boolean = False

        i = DragObjects(pbDrawIndex).AnchorPoints.Length - 1

        RectAnchor.X = DragObjects(pbDrawIndex).AnchorPoints(i).X - (SizeGripWidth / 2)
        RectAnchor.Y = DragObjects(pbDrawIndex).AnchorPoints(i).Y - (SizeGripWidth / 2)
        RectAnchor.Width = SizeGripWidth
        RectAnchor.Height = SizeGripWidth

        If RectAnchor.Contains(e_x, e_y) Then
            Found = True
        End If

        isMouseOnLastDragPoint = Found

    End Function

    Private Sub mnuMultiSelectedDelete_Click(sender As System.Object, e As System.EventArgs) Handles mnuMultiSelectedDelete.Click

        Dim i As Integer
        Dim iMsg As Integer

        hideFrmHieroglyphs()
        ' Confirmation comes before the snapshot, so answering No leaves the undo stack untouched.
        iMsg = MsgBox("Delete objects", MsgBoxStyle.YesNo, "Message")
        showFrmHieroglyphs()
        If iMsg = MsgBoxResult.No Then Exit Sub

        ObjectsToStackBeforeAction(2)

        Dim idx As Integer
        For i = 0 To SelectedObjects.Pointer.Length - 1
            idx = SelectedObjects.Pointer(i)
            ScreenObjects(pbDrawIndex).Objects(idx).State = -1
        Next

        pbDraw(pbDrawIndex).Cursor = Cursors.Default
        DeactivateAllDragObjects()

        ObjectsToStackAfterAction(2)
        FileSaved = False
        ' Unlike DeleteObject, this path also clears the stored object position.
        ClearObjectPosition()

        pbDraw(pbDrawIndex).Invalidate()


    End Sub


    Private Sub mnuMultiSelectedChangeColor_Click(sender As System.Object, e As System.EventArgs) Handles mnuMultiSelectedChangeColor.Click

        ' On Cancel the handler returns after the before-snapshot without recording an
        ' after-snapshot.
        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()
        Dim idx As Integer = SelectedObjects.Pointer(0)

        With ScreenObjects(pbDrawIndex)
            ' Colours are stored as ARGB integers; the dialog starts from the first selected
            ' object's colour.
            frmColor.CurrentColor = Color.FromArgb(.Objects(idx).BorderColor)
        End With

        frmColor.ForeBackGroundColor = "ForeGround"
        frmColor.ShowDialog()

        If frmColor.Cancel = True Then
            frmColor.Dispose()
            showFrmHieroglyphs()
            Exit Sub
        End If

        ChangeMultiSelectedChangeColor(frmColor.CurrentColor)

        pbDraw(pbDrawIndex).Cursor = Cursors.Default
        ObjectsToStackAfterAction(2)

        frmColor.Dispose()
        pbDraw(pbDrawIndex).Invalidate()
        showFrmHieroglyphs()

    End Sub

    'change size buttons menu
    Private Sub mnuMultiSelectedFontsize_Click(sender As System.Object, e As System.EventArgs) Handles mnuMultiSelectedFontsize.Click

        ObjectsToStackBeforeAction(2)

        hideFrmHieroglyphs()
        With frmEditProperties
            .Left = Me.mnuMultiSelectedFontsize.GetCurrentParent.Left
            .Top = Me.mnuMultiSelectedFontsize.GetCurrentParent.Top
            .EditObject = Objects.ObjectGlyphSize
            ' Fontsize = 1 is the value the dialog starts with; the after-snapshot depends on the
            ' dialog's Edited flag.
            .Fontsize = 1
            .ShowDialog()
            If .Edited Then
                ObjectsToStackAfterAction(2)
            End If
            .Dispose()
        End With
        showFrmHieroglyphs()

    End Sub

    Private Sub mnuMultiSelectedGlyphStyle_Click(sender As System.Object, e As System.EventArgs) Handles mnuMultiSelectedGlyphStyle.Click

        hideFrmHieroglyphs()
        With frmEditProperties
            .Left = Me.mnuMultiSelectedFontsize.GetCurrentParent.Left
            .Top = Me.mnuMultiSelectedFontsize.GetCurrentParent.Top
            ' EditObject is set to the numeric 10 rather than a named Objects value, and this
            ' handler makes no undo-stack calls.
            .EditObject = 10
            .Fontsize = 1
            .rbEditDesignNone.Checked = True
            .ShowDialog()
            .Dispose()
        End With
        showFrmHieroglyphs()

    End Sub

    Private Sub mnuMultiSelectedMirror_Click(sender As System.Object, e As System.EventArgs) Handles mnuMultiSelectedMirror.Click

        Dim i As Integer
        Dim X As Single
        Dim X0 As Single
        Dim idx As Integer
        Dim dx As Single

        ' X0 is the horizontal centre of the rectangle of DragObjects Objects(1), the axis the
        ' glyphs are mirrored across.
        With DragObjects(pbDrawIndex).Objects(1)
            X0 = .Rectangle.X + (.Rectangle.Width / 2)
        End With

        For i = 0 To SelectedObjects.Pointer.Length - 1
            idx = SelectedObjects.Pointer(i)
            If isGlyphSelected(i) = True Then
                With ScreenObjects(pbDrawIndex).Objects(idx)
                    X = .BoundingRectangle.X + (.BoundingRectangle.Width / 2)
                    ' dx is the distance from the axis to the black box's left edge. With X0 200,
                    ' GlyphPosition.X 100, BlackBox.X 10 and width 30: dx = 90, so GlyphPosition.X
                    ' becomes 100 + 180 - 30 = 250, and BoundingRectangle.X moves by the same 150.
                    dx = X0 - .GlyphPosition.X - .BlackBox.X

                    .GlyphPosition.X = .GlyphPosition.X + (2 * dx) - .BoundingRectangle.Width

                    .BoundingRectangle.X = .BoundingRectangle.X + (2 * dx) - .BoundingRectangle.Width

                    ' Besides moving the glyph, its Mirror flag is toggled, so mirroring twice
                    ' restores the orientation.
                    .Mirror = Not .Mirror
                End With
            End If
        Next

        pbDraw(pbDrawIndex).Invalidate()

    End Sub

    ''' <summary>
    ''' Applies Design to every selected glyph through setGlyphStyle and records undo only when at
    ''' least one glyph changed.
    ''' </summary>
    Public Sub EditDesignMultiSelected(Design As Short)

        Dim i As Integer
        Dim SelIndex As Integer
        Dim Edited As Boolean

        ObjectsToStackBeforeAction(2)
        hideFrmHieroglyphs()

        SelIndex = SelectedObjects.Pointer(0)

        For i = 0 To SelectedObjects.Pointer.Length - 1
            SelIndex = SelectedObjects.Pointer(i)
            ' Or, unlike OrElse, evaluates both sides, so setGlyphStyle runs for every glyph even
            ' after one has already reported a change.
            If isGlyphSelected(i) Then
                ' Edited records whether any selected glyph changed.
                Edited = setGlyphStyle(i, Design) Or Edited
            End If
        Next

        ' When nothing changed the before-snapshot stays without a matching after-snapshot, and
        ' focus goes back to tbEditGlyph.
        If Edited = False Then
            showFrmHieroglyphs()
            tbEditGlyph.Focus()
            Exit Sub
        End If

        ' The filled-glyph edit button is shown only for Design 4.
        If Design = 4 Then
            btnEditFilledGlyph.Visible = True
        Else
            btnEditFilledGlyph.Visible = False
        End If

        showFrmHieroglyphs()
        ObjectsToStackAfterAction(2)
        pbDraw(pbDrawIndex).Invalidate()
        tbEditGlyph.Focus()

    End Sub

    Private Sub ChangeMultiSelectedChangeColor(CurrentColor As Color)

        Dim i As Integer
        Dim nObject As Integer
        Dim idx As Integer

        nObject = SelectedObjects.Pointer(0)

        ' Every selected object gets the colour, with no isGlyphSelected filter, so non-glyph
        ' objects are recoloured too.
        For i = 0 To SelectedObjects.Pointer.Length - 1
            idx = SelectedObjects.Pointer(i)
            ScreenObjects(pbDrawIndex).Objects(idx).BorderColor = CurrentColor.ToArgb
        Next

    End Sub

    Private Sub mnuObjects01_Click(sender As System.Object, e As System.EventArgs) Handles mnuObjects01.Click

        DeleteObject()
        ' This runs even when the user answered No in DeleteObject.
        ClearObjectPosition()

    End Sub

    Private Sub DeleteObject()

        Dim i As Integer
        Dim iSel As Integer
        Dim iMsg As Integer

        hideFrmHieroglyphs()
        ' Confirmation precedes the snapshot, so No returns without touching the undo stack.
        iMsg = MsgBox("Delete object(s)", MsgBoxStyle.YesNo, "Message")
        showFrmHieroglyphs()
        If iMsg = MsgBoxResult.No Then Exit Sub

        ObjectsToStackBeforeAction(2)

        iSel = SelectedObjects.Pointer(0)

        For i = 0 To SelectedObjects.Pointer.Length - 1
            iSel = SelectedObjects.Pointer(i)
            ScreenObjects(pbDrawIndex).Objects(iSel).State = -1
        Next

        pbDraw(pbDrawIndex).Cursor = Cursors.Default
        ' Drag objects are deactivated before the after-snapshot so the recorded state no longer
        ' holds the selection frame around deleted objects.
        DeactivateAllDragObjects()

        ObjectsToStackAfterAction(2)

        pbDraw(pbDrawIndex).Invalidate()
        FileSaved = False

    End Sub

End Class
