' Lets the user pick, create and edit bitmap and vector glyphs through modal dialogs, preview them
' in two picture boxes, and arm the canvas to place them as object types 602 (bitmap) and 603
' (vector). After an edit, objects on the current page that use the same glyph file get their
' sizes updated. The vector preview's style (width, colour, fill, mirror) is kept in group box
' Tags and in ContourProperties, and its paint handler reads the Tags back. The page's screen
' objects are also converted to and from the strings held in arrPages, scaled between pixels and
' millimetres. With Option Compare Text, string equality such as the glyph file-name matches below
' ignores case.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.IO
Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Scales the bitmap glyph so its longer side fills 90% of the matching preview side, and
    ''' centres it along the other side. For example, a 200x100 bitmap in a 150x150 box takes the
    ''' width case: sideratio = 200/150/0.9 ≈ 1.4815, giving 135x67.5 drawn at x = 3, y = 75 - 33.75
    ''' = 41.25. The long side starts at a fixed offset of 3, not centred.
    ''' </summary>
    Private Sub picGlyphEditorPreView_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picGlyphEditorPreView.Paint
        If txtGlyphEditorFileName.Text = "" Then
            e.Graphics.Clear(Color.White) : Exit Sub
        ElseIf txtGlyphEditorFileName.Text Is Nothing Then
            e.Graphics.Clear(Color.White) : Exit Sub
        End If
        Dim BackGrdFileName As String = UserFilePathes.PathBitmaps & "\" & txtGlyphEditorFileName.Text
        e.Graphics.Clear(Color.White)
        Dim BitmapGlyphSize As Bitmap = BitmapGlyph.Bitmap
        Dim secondside, firstside, sideratio As Single
        Dim RectangleTarget As RectangleF
        ' Select Case True runs the first Case whose expression is True; the two conditions are
        ' complementary, so exactly one branch sets RectangleTarget.
        Select Case True
            Case BitmapGlyphSize.Height >= BitmapGlyphSize.Width
                sideratio = BitmapGlyphSize.Height / picGlyphEditorPreView.Height / 0.9
                secondside = BitmapGlyphSize.Width / sideratio
                firstside = BitmapGlyphSize.Height / sideratio
                Dim secondstart As Single = picGlyphEditorPreView.Width / 2 - secondside / 2
                Dim firststart As Single = 3
                RectangleTarget = New RectangleF(secondstart, firststart, secondside, firstside)
            Case BitmapGlyphSize.Height < BitmapGlyphSize.Width
                sideratio = BitmapGlyphSize.Width / picGlyphEditorPreView.Width / 0.9
                secondside = BitmapGlyphSize.Width / sideratio
                firstside = BitmapGlyphSize.Height / sideratio
                Dim secondstart As Single = 3
                Dim firststart As Single = picGlyphEditorPreView.Height / 2 - firstside / 2
                RectangleTarget = New RectangleF(secondstart, firststart, secondside, firstside)
        End Select
        ' Only clears the local reference; the draw call below reads BitmapGlyph.Bitmap again.
        BitmapGlyphSize = Nothing
        e.Graphics.DrawImage(BitmapGlyph.Bitmap, RectangleTarget)
    End Sub


#Region "Controls for BitmapGlyph on PgBitmap.vb, Form1.vb and PgGlyphs.vb"

    ''' <summary>
    ''' Relies on BitmapGlyph holding the chosen bitmap once the thumbnail dialog closes, because
    ''' nothing here loads the file before the preview and file name are taken from it.
    ''' </summary>
    Private Sub btnLoadBitmap_Click(sender As Object, e As EventArgs) Handles btnLoadBitmap.Click
        Dim frm As frmThumbnail

        ' The hieroglyph form is hidden while modal dialogs are open, and every exit path below
        ' calls showFrmHieroglyphs to bring it back.
        hideFrmHieroglyphs()
        ''------------------------
        If UserFilePathes.PathAndFileName = "" Then
            showFrmHieroglyphs() : GeneralMessage("M02.14.01", "Save your file before using this function") : Exit Sub
        End If
        ''------------------------
        frm = frmThumbnail
        frm.BitmapOrVectorGraphic = "Bitmap"
        frm.PathImagesOrGlyphs = UserFilePathes.PathBitmaps
        frm.FormTitle = "Bitmaps (" & UserFilePathes.PathBitmaps & ")"
        frm.ShowDialog()
        ' NumberOfImages = -1 is tested before Cancel, so an empty folder gets the "No Bitmap
        ' found" message even if the dialog was also cancelled.
        If frm.NumberOfImages = -1 Then
            GeneralMessage("M02.14.02", "No Bitmap found") : frm.Dispose()
            showFrmHieroglyphs() : Exit Sub
        ElseIf frm.Cancel = True Then
            frm.Dispose()
            showFrmHieroglyphs() : Exit Sub
        End If
        frm = Nothing

        picGlyphEditorPreView.BackgroundImage = BitmapGlyph.Bitmap
        txtGlyphEditorFileName.Text = BitmapGlyph.FileName
        ' Enabling the draw button lets btnDrawGlyph_Click arm placement of this glyph.
        btnDrawGlyph.Enabled = True
        frmThumbnail.Dispose()

        showFrmHieroglyphs()
    End Sub


    ''' <summary>
    ''' Picks a bitmap, loads it with ReadBitmapFromFile, and opens frmDrawBitmap in "Edit" mode. It
    ''' then resizes every type-602 object on the current page whose Text2 matches the edited file
    ''' and whose stored size differs from the new bitmap size.
    ''' </summary>
    Private Sub btnEditBitmapGlyph_Click(sender As Object, e As EventArgs) Handles btnEditBitmapGlyph.Click
        Dim frmThumb As frmThumbnail, frmDraw As frmDrawBitmap
        Dim index, i As Integer, explicit As Boolean, BitmapSize As SizeF

        hideFrmHieroglyphs()
        ''----------------------------------------------------
        If UserFilePathes.PathAndFileName = "" Then
            GeneralMessage("M02.13.01", "Save your file before using this function")
            showFrmHieroglyphs()
            Exit Sub
        End If
        ''----------------------------------------------------
        frmThumb = frmThumbnail
        frmThumb.BitmapOrVectorGraphic = "Bitmap"
        frmThumb.PathImagesOrGlyphs = UserFilePathes.PathBitmaps
        frmThumb.FormTitle = "Bitmap (" & UserFilePathes.PathBitmaps & ")"
        frmThumb.ShowDialog()
        If frmThumb.Cancel = True Then
            frmThumb.Dispose() : showFrmHieroglyphs() : frmThumb.Dispose() : Exit Sub
        End If
        ' The selected name is read from the default frmThumbnail instance before it is disposed,
        ' since the dialog's state goes away with it.
        frmThumb = Nothing : ReadBitmapFromFile(frmThumbnail.SelectedFileName) : frmThumbnail.Dispose()

        frmDraw = frmDrawBitmap
        frmDraw.SelectedFileName = BitmapGlyph.FileName
        frmDraw.EditMode = "Edit"
        frmDraw.ShowDialog()
        If frmDraw.Cancel = True Then
            frmDraw.Dispose() : showFrmHieroglyphs() : Exit Sub
        End If
        frmDraw = Nothing
        'Replace all Glyphs on all Lines of the ScreenObjects
        index = SelectedObjects.Pointer(0)
        ' A page with no objects skips the size update and goes straight to refreshing the
        ' preview.
        If Not IsNothing(ScreenObjects(pbDrawIndex).Objects) Then
            ' Drag handles are dropped before any object's size is changed.
            DeactivateDragObjects()
            For i = 0 To ScreenObjects(pbDrawIndex).Objects.Length - 1
                If ScreenObjects(pbDrawIndex).Objects(i).Type = 602 Then
                    ' The file-name match ignores case because of Option Compare Text.
                    If ScreenObjects(pbDrawIndex).Objects(i).Text2 = BitmapGlyph.FileName Then
                        BitmapSize = New SizeF(BitmapGlyph.Bitmap.Width, BitmapGlyph.Bitmap.Height)
                        ' Text1 of the object is compared with the new pixel size;
                        ' setBitmapGlyphSize is only called when hasBitmapSizeChanged reports a
                        ' difference.
                        explicit = hasBitmapSizeChanged(ScreenObjects(pbDrawIndex).Objects(i).Text1, BitmapSize)
                        If explicit = True Then
                            setBitmapGlyphSize(ScreenObjects(pbDrawIndex).Objects(i), BitmapSize)
                        End If
                    End If
                End If
            Next
        End If
        picGlyphEditorPreView.BackgroundImage = BitmapGlyph.Bitmap
        ' The shown name comes from the draw dialog's SelectedFileName with its path removed, read
        ' before that form is disposed on the next line.
        txtGlyphEditorFileName.Text = getFilenameFromFullname(frmDrawBitmap.SelectedFileName)
        btnDrawGlyph.Enabled = True
        frmDrawBitmap.Dispose()

        showFrmHieroglyphs()
        tbInputGlyphFoot.Focus()
        ' Redraws the canvas so resized glyph objects show at once.
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Arms the canvas so the next object drawn is a bitmap glyph (type 602), using the glyph
    ''' currently in BitmapGlyph.
    ''' </summary>
    Private Sub btnDrawGlyph_Click(sender As Object, e As EventArgs) Handles btnDrawGlyph.Click
        ' An empty BitmapGlyph.FileName means no bitmap has been loaded yet, so placement is
        ' refused.
        If BitmapGlyph.FileName = "" Then
            GeneralMessage("M02.11.01", "Save your file before using this function") : Exit Sub
        End If
        SelectedObjects.newObjectType = 602
        DeactivateDragObjects()
        tbInputGlyphFoot.Focus()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Cancels whatever object is being placed and returns keyboard focus to the input box.
    ''' </summary>
    Private Sub btnResetDrawGlyph_Click(sender As Object, e As EventArgs) Handles btnResetDrawGlyph.Click
        ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

#End Region


#Region "Controls for VectorGlyph on PgGlyphs.vb or Form1.vb"

    ''' <summary>
    ''' Opens the vector glyph designer in "New" mode, looks up the saved glyph by its file name,
    ''' and puts its glyph string into picVectorGlyphPreView.Tag, which the preview paint handler
    ''' reads. Any exception is shown through GeneralMessage "S02.07". The early Exit Sub paths
    ''' return before the focus and repaint lines after the Try block.
    ''' </summary>
    Private Sub btnVectorGlyphNew_Click(sender As Object, e As EventArgs) Handles btnVectorGlyphNew.Click
        Dim VectorGlyphPointer As Integer, Glyphstring As String, Filename As String
        Try
            Dim frmDraw As frmDrawVectorGlyph
            If UserFilePathes.PathAndFileName = "" Then
                GeneralMessage("M02.12.01", "Save your file before using this function") : Exit Sub
            End If
            ''-----------------------------------------------------
            frmDraw = frmDrawVectorGlyph
            frmDraw.EditMode = "New"
            frmDraw.ShowDialog()
            ' The file name is read while the default instance is still alive; a later access
            ' after Dispose would reach a fresh form.
            Filename = frmDraw.SelectedFileName
            frmDraw = Nothing
            ' Cancel is read from the same default instance, because it has not been disposed yet.
            If frmDrawVectorGlyph.Cancel = True Then
                frmDrawVectorGlyph.Dispose() : Exit Sub
            End If
            frmDrawVectorGlyph.Dispose()
            ''-----------------------------------------------------
            VectorGlyphPointer = getVectorGlyphPointer(Filename)
            Glyphstring = VectorGlyph(VectorGlyphPointer).VectorGlyphString
            With txtVectorGlyphFileName
                .Visible = True : .Text = Filename
            End With
            btnVectorGlyphDrawGlyph.Enabled = True
            ' The preview draws from this Tag, not from the file name, so the Tag must be set
            ' before the Invalidate below.
            picVectorGlyphPreView.Tag = Glyphstring
        Catch ex As Exception
            GeneralMessage("S02.07", ex.Message)
        End Try
        frmDrawVectorGlyph.Dispose()
        tbInputGlyphFoot.Focus()
        picVectorGlyphPreView.Invalidate()
    End Sub

    ''' <summary>
    ''' Picks a vector glyph file from PathVectorGlyphs with the thumbnail dialog. If the file
    ''' exists, its glyph string is found by file name and put into the preview Tag, and the draw
    ''' button is enabled.
    ''' </summary>
    Private Sub btnVectorGlyphLoad_Click(sender As Object, e As EventArgs) Handles btnVectorGlyphLoad.Click
        Dim Filename As String, FileInfo As FileInfo, GlyphString As String, errmessage As String
        If UserFilePathes.PathAndFileName = "" Then
            GeneralMessage("M02.10.01", "Save your file before using this function") : Exit Sub
        End If
        Dim VectorGlyphPointer As Integer
        ''--------------------------------------------------

        With frmThumbnail
            .BitmapOrVectorGraphic = "Vector"
            .FormTitle = "Vector Glyphs"
            .PathImagesOrGlyphs = UserFilePathes.PathVectorGlyphs
            .FormTitle = "Thumbnails (Path: " & UserFilePathes.PathVectorGlyphs & ")"
            .ShowDialog()
            ' NumberOfImages = -1 means the folder held no glyph files.
            If .NumberOfImages = -1 Then
                GeneralMessage("E02.11.02", "No Glyph found") : .Dispose() : Exit Sub
            ElseIf .Cancel = True Then
                .Dispose() : Exit Sub
            End If
        End With
        Filename = UserFilePathes.PathVectorGlyphs & "\" & frmThumbnail.SelectedFileName
        FileInfo = New FileInfo(Filename)
        ' A selected file that no longer exists on disk gives an error and disables the draw
        ' button, so no glyph is armed from a stale name.
        If FileInfo.Exists Then
            VectorGlyphPointer = getVectorGlyphPointer(FileInfo.Name)
            GlyphString = VectorGlyph(VectorGlyphPointer).VectorGlyphString
            ' Hidden only on the success path; showFrmHieroglyphs at the end of the method shows
            ' it again.
            hideFrmHieroglyphs()
        Else
            errmessage = UserFilePathes.PathVectorGlyphs & "\" & FileInfo.Name
            GeneralMessage("E02.10.03", "Error reading File (" & errmessage & ")")
            btnVectorGlyphDrawGlyph.Enabled = False
            frmThumbnail.Dispose() : Exit Sub
        End If
        txtVectorGlyphFileName.Text = FileInfo.Name
        With picVectorGlyphPreView
            .Tag = GlyphString : .Invalidate()
        End With
        btnVectorGlyphDrawGlyph.Enabled = True
        frmThumbnail.Dispose()
        tbInputGlyphFoot.Focus()
        showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' Picks a vector glyph and opens the designer in "Edit" mode. Each object on the current page
    ''' whose Text2 equals the returned file name is passed to setNewVectorGlyphSize, and the canvas
    ''' is then reset to 100% zoom and redrawn.
    ''' </summary>
    Private Sub btnVectorGlyphEdit_Click(sender As Object, e As EventArgs) Handles btnVectorGlyphEdit.Click
        Dim FileName As String, FileInfo As FileInfo, vectorGlyphPointer, i As Integer, GlyphString As String
        Dim BoundingRectangle As RectangleF
        If UserFilePathes.PathAndFileName = "" Then
            GeneralMessage("M02.09.01", "Save your file before using this function") : Exit Sub
        End If

        With frmThumbnail
            .BitmapOrVectorGraphic = "Vector"
            .PathImagesOrGlyphs = UserFilePathes.PathVectorGlyphs
            .FormTitle = "Thumbnails ( Path: " & UserFilePathes.PathVectorGlyphs & ")"
            .ShowDialog()
            If .NumberOfImages = -1 Then
                GeneralMessage("M02.09.02", "No Glyph found") : .Dispose() : Exit Sub
            ElseIf .Cancel = True Then
                .Dispose() : Exit Sub
            End If
        End With
        ' FileInfo is used only to take the bare file name, dropping any directory part of the
        ' selection.
        FileInfo = New FileInfo(frmThumbnail.SelectedFileName)

        frmDrawVectorGlyph.EditMode = "Edit"
        frmDrawVectorGlyph.SelectedFileName = FileInfo.Name
        With frmDrawVectorGlyph
            .EditMode = "Edit"
            .SelectedFileName = FileInfo.Name
            hideFrmHieroglyphs()
            .ShowDialog()
            ' The name is read back from the designer after it closes, and that returned name
            ' drives the lookup and matching below.
            FileName = .SelectedFileName
        End With
        If frmDrawVectorGlyph.Cancel = True Then
            frmDrawVectorGlyph.Dispose() : frmThumbnail.Dispose() : showFrmHieroglyphs() : Exit Sub
        End If
        frmDrawVectorGlyph.Dispose()

        vectorGlyphPointer = getVectorGlyphPointer(FileName)
        ' -1 means no loaded glyph has that name; nothing is updated, but the form is still
        ' restored and the canvas redrawn.
        Select Case vectorGlyphPointer
            Case -1
            Case Else
                BoundingRectangle = VectorGlyph(vectorGlyphPointer).BoundingRectangle
                GlyphString = VectorGlyph(vectorGlyphPointer).VectorGlyphString
                With txtVectorGlyphFileName
                    .Visible = True : .Text = FileName
                End With
                btnVectorGlyphDrawGlyph.Enabled = True
                With picVectorGlyphPreView
                    .Tag = GlyphString : .Invalidate()
                End With
                If Not IsNothing(ScreenObjects(pbDrawIndex).Objects) Then
                    DeactivateDragObjects()
                    For i = 0 To ScreenObjects(pbDrawIndex).Objects.Length - 1
                        ' This matches on Text2 alone, whatever the type; setNewVectorGlyphSize
                        ' only changes type-603 objects.
                        If ScreenObjects(pbDrawIndex).Objects(i).Text2 = FileName Then
                            setNewVectorGlyphSize(i, vectorGlyphPointer)
                        End If
                    Next
                End If
                ' All drag handles are cleared after resizing, so none are left on the old bounds.
                DeactivateAllDragObjects()
        End Select
        showFrmHieroglyphs()
        frmThumbnail.Dispose()
        tbInputGlyphFoot.Focus()
        ' Zoom100 runs before the canvas is invalidated, so the redraw uses 100% zoom.
        Zoom100()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Text1 of a type-603 object stores the glyph's bounding size as "width,height" from when it
    ''' was last sized. If that still equals the glyph's current bounds, nothing changes. Otherwise
    ''' the object's shorter side is kept and the other side follows the new aspect ratio: an object
    ''' 100x50 with new glyph bounds 40x20 gives factor 2 and stays 100x50, while an object 60x80
    ''' with bounds 30x60 becomes 60x120. Only the BlackBox size changes, not its position, and
    ''' BlackBox is then copied into BoundingRectangle.
    ''' </summary>
    Sub setNewVectorGlyphSize(ScreenObjectPointer As Integer, VectorGlyphPointer As Integer)
        Dim width, height, factor As Single, currentSize() As String
        Dim currentBoundingRect As RectangleF = VectorGlyph(VectorGlyphPointer).BoundingRectangle
        With ScreenObjects(pbDrawIndex).Objects(ScreenObjectPointer)
            Select Case .Type
                Case 603
                    ' CSng parses with the current culture, matching how Text1 is written with &
                    ' at the end of this method.
                    currentSize = .Text1.Split(","c)
                    width = CSng(currentSize(0))
                    height = CSng(currentSize(1))
                    If width = currentBoundingRect.Width And height = currentBoundingRect.Height Then Exit Sub
                    Select Case .BoundingRectangle.Width > .BoundingRectangle.Height
                        Case True
                            factor = currentBoundingRect.Width / currentBoundingRect.Height
                            width = .BoundingRectangle.Height * factor
                            height = .BoundingRectangle.Height
                        Case False
                            factor = currentBoundingRect.Height / currentBoundingRect.Width
                            width = .BoundingRectangle.Width
                            height = .BoundingRectangle.Width * factor
                    End Select
                    ' Stores the new glyph bounds, so a second call with the same glyph exits
                    ' early at the size check above.
                    .Text1 = currentBoundingRect.Width & "," & currentBoundingRect.Height
                    .BlackBox.Width = width : .BlackBox.Height = height
                    .BoundingRectangle = .BlackBox
            End Select
        End With
    End Sub

    Sub ReplaceBoundingRectangleForMarginObjects(PageIndex As Integer)
        Dim i As Integer
        If ScreenObjects(PageIndex).MarginObjects Is Nothing Then Exit Sub
        For i = 0 To ScreenObjects(PageIndex).MarginObjects.Length - 1
        Next
    End Sub

    ''' <summary>
    ''' Arms the canvas so the next object drawn is a vector glyph (type 603).
    ''' </summary>
    Private Sub btnVectorGlyphDrawGlyph_Click(sender As Object, e As EventArgs) Handles btnVectorGlyphDrawGlyph.Click
        SelectedObjects.newObjectType = 603
        DeactivateDragObjects()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub btnResetVectorGlyph_Click(sender As Object, e As EventArgs) Handles btnResetVectorGlyph.Click
        ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub


#End Region

#Region " Controls for Vector glyph on pgControl.vb"

    ''' <summary>
    ''' The value is shown in the group box caption and kept in its Tag, but the preview paint reads
    ''' the trackbar value directly.
    ''' </summary>
    Private Sub tbVectorGlyphLineWidth_Scroll(sender As System.Object, e As System.EventArgs) Handles tbVectorGlyphLineWidth.Scroll
        Dim pointer As Single = tbVectorGlyphLineWidth.Value
        grbVectorGlyphLineWidth.Text = "Line Width: " & pointer
        grbVectorGlyphLineWidth.Tag = pointer.ToString
        picVectorGlyphPreView.Invalidate()
    End Sub

    ''' <summary>
    ''' Colours are kept as "A,R,G,B" strings, both in ContourProperties.GlyphColor and in
    ''' grbVectorGlyphColor.Tag, which the preview paint reads.
    ''' </summary>
    Private Sub btnVectorGlyphColorBlack_Click(sender As Object, e As EventArgs) Handles btnVectorGlyphColorBlack.Click
        ContourProperties.GlyphColor = "255,0,0,0"
        grbVectorGlyphColor.Tag = "255,0,0,0"
        picVectorGlyphPreView.Invalidate()
    End Sub

    Private Sub btnVectorGlyphColorRed_Click(sender As Object, e As EventArgs) Handles btnVectorGlyphColorRed.Click
        ContourProperties.GlyphColor = "255,255,0,0"
        grbVectorGlyphColor.Tag = "255,255,0,0"
        picVectorGlyphPreView.Invalidate()
    End Sub

    ''' <summary>
    ''' Reuses the colour last picked through btnVectorGlyphSelectColor_Click, stored as this
    ''' button's BackColor, always with alpha 255.
    ''' </summary>
    Private Sub btnVectorGlyphAnyColor_Click(sender As Object, e As EventArgs) Handles btnVectorGlyphAnyColor.Click
        Dim anyColor As Color = btnVectorGlyphAnyColor.BackColor
        ContourProperties.GlyphColor = "255," & anyColor.R & "," & anyColor.G & "," & anyColor.B
        grbVectorGlyphColor.Tag = "255," & anyColor.R & "," & anyColor.G & "," & anyColor.B
        picVectorGlyphPreView.Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the colour dialog seeded with this button's colour. On OK, the picked colour becomes
    ''' the "any colour" button's BackColor and the current glyph colour.
    ''' </summary>
    Private Sub btnVectorGlyphSelectColor_Click(sender As Object, e As EventArgs) Handles btnVectorGlyphSelectColor.Click
        hideFrmHieroglyphs()
        With frmColor
            .CurrentColor = btnVectorGlyphSelectColor.BackColor
            .ForeBackGroundColor = "ForeGround"
            .ShowDialog()
            If .Cancel Then showFrmHieroglyphs() : Exit Sub
            btnVectorGlyphAnyColor.BackColor = .CurrentColor
            ContourProperties.GlyphColor = ConvertColorToString(.CurrentColor)
            grbVectorGlyphColor.Tag = ConvertColorToString(.CurrentColor)
        End With
        picVectorGlyphPreView.Invalidate()
        frmColor.Dispose() : showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' The Tag holds a Boolean here, which the preview paint turns back into a Boolean with CBool.
    ''' </summary>
    Private Sub btnVectorGlyphFillOutline_Click(sender As Object, e As EventArgs) Handles btnVectorGlyphFillOutline.Click
        ContourProperties.FillOutLine = True
        grbVectorGlyphStyle.Tag = ContourProperties.FillOutLine
        picVectorGlyphPreView.Invalidate()
    End Sub

    Private Sub btnVectorGlyphOutline_Click(sender As Object, e As EventArgs) Handles btnVectorGlyphOutline.Click
        ContourProperties.FillOutLine = False
        grbVectorGlyphStyle.Tag = ContourProperties.FillOutLine
        picVectorGlyphPreView.Invalidate()
    End Sub

    ''' <summary>
    ''' Mirror is kept as the text "True" or "False" in the Tag, which CBool parses in the preview
    ''' paint. The active button is shown in black and the other in dark grey.
    ''' </summary>
    Sub btnMirrorVectorGlyphFalse_Click(sender As Object, e As EventArgs) Handles btnMirrorVectorGlyphFalse.Click
        ContourProperties.Mirror = False
        grbMirrorVectorGlyph.Tag = ContourProperties.Mirror.ToString
        btnMirrorVectorGlyphFalse.ForeColor = Color.Black
        btnMirrorVectorGlyphTrue.ForeColor = Color.DarkGray
        picVectorGlyphPreView.Invalidate()
    End Sub

    Private Sub btnMirrorVectorGlyphTrue_Click(sender As Object, e As EventArgs) Handles btnMirrorVectorGlyphTrue.Click
        ContourProperties.Mirror = True
        grbMirrorVectorGlyph.Tag = ContourProperties.Mirror.ToString
        btnMirrorVectorGlyphFalse.ForeColor = Color.DarkGray
        btnMirrorVectorGlyphTrue.ForeColor = Color.Black
        picVectorGlyphPreView.Invalidate()
    End Sub


    ''' <summary>
    ''' Draws the glyph string held in picVectorGlyphPreView.Tag with the style kept in the group
    ''' box Tags. The glyph's longer side is scaled to 75% of the matching box side and the result
    ''' is centred. For example, bounds 200x100 in a box 160 wide give delta = 160/200*0.75 = 0.6, a
    ''' 120x60 target at X = 80 - 60 = 20.
    ''' </summary>
    Sub picVectorGlyphPreView_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picVectorGlyphPreView.Paint
        Dim g As Graphics = e.Graphics, Contours() As structContour, GlyphString As String
        Dim bounds As RectangleF, width, height, delta As Single, prop As structContourProperties

        ' With no file name the box is cleared to white; a Nothing Tag below returns without
        ' clearing.
        If txtVectorGlyphFileName.Text = "" Then
            g.Clear(Color.White) : Exit Sub
        End If
        ' Any exception, for example from a style Tag that is still Nothing, ends the paint
        ' silently instead of reaching the user.
        Try
            If IsNothing(picVectorGlyphPreView.Tag) Then Exit Sub
            GlyphString = picVectorGlyphPreView.Tag.ToString
            bounds = getBoundingRectangleFromVectorGlyphstring(GlyphString)
            Contours = getContoursFromVectorGlyphString(GlyphString)
            width = bounds.Width : height = bounds.Height
            Select Case bounds.Width >= bounds.Height
                Case True
                    delta = (picVectorGlyphPreView.Width) / bounds.Width * 0.75F
                    width = width * delta : height = height * delta
                Case False
                    delta = (picVectorGlyphPreView.Height) / bounds.Height * 0.75F
                    width = width * delta : height = height * delta
            End Select
            prop.OriginalBoundingRect = getRegionBounds()
            prop.DestinationBoundingRect.Width = width : prop.DestinationBoundingRect.Height = height
            prop.DestinationBoundingRect.X = picVectorGlyphPreView.Width / 2 - prop.DestinationBoundingRect.Width / 2
            prop.DestinationBoundingRect.Y = picVectorGlyphPreView.Height / 2 - prop.DestinationBoundingRect.Height / 2
            prop.LineWidth = tbVectorGlyphLineWidth.Value
            prop.GlyphColor = grbVectorGlyphColor.Tag.ToString
            prop.FillOutLine = CBool(grbVectorGlyphStyle.Tag)
            prop.Mirror = CBool(grbMirrorVectorGlyph.Tag.ToString)
            ' The glyph's own bounds are the source rectangle that DrawOrFillVectorGlyphContours
            ' maps onto DestinationBoundingRect.
            prop.OriginalBoundingRect = bounds
            g.SmoothingMode = SmoothingMode.AntiAlias
            DrawOrFillVectorGlyphContours(g, Contours, prop)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current page's screen objects into the arrPages entry selected by
    ''' arrPagesPointer(iArrPagesPointer), converting pixel sizes to millimetres. The second side is
    ''' written to Page1 only for double pages.
    ''' </summary>
    Sub ObjectsToPageString()
        Dim pageBuilder As New System.Text.StringBuilder, pagePointer As Integer

        pageBuilder.Clear()
        pagePointer = arrPagesPointer(iArrPagesPointer)
        PageObjectsToString(pageBuilder, 0, SizePixelToMM)
        arrPages(pagePointer).Page0 = pageBuilder.ToString()
        If Page.DoublePage Then
            ' The same builder is reused, so it is emptied before the second side is written.
            pageBuilder.Clear()
            PageObjectsToString(pageBuilder, 1, SizePixelToMM)
            arrPages(pagePointer).Page1 = pageBuilder.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Writes only the first side through FirstOrSecondPageToString, into the page chosen by the
    ''' index passed in rather than the form's current page.
    ''' </summary>
    Private Sub ObjectsToFirstPageString(iArrPagesPointer As Integer)
        Dim pageBuilder As New System.Text.StringBuilder, pagePointer As Integer
        pagePointer = arrPagesPointer(iArrPagesPointer)
        FirstOrSecondPageToString(pageBuilder, 0, SizePixelToMM)
        arrPages(pagePointer).Page0 = pageBuilder.ToString()
    End Sub

    ''' <summary>
    ''' Rebuilds the page objects from the stored strings at a 1:1 scale, with no
    ''' millimetre-to-pixel conversion, unlike PageStringToObjects below.
    ''' </summary>
    Private Sub PrintPageStringToObjects()
        Dim pagePointer As Integer = arrPagesPointer(iArrPagesPointer)

        PageToArrObjects(arrPages(pagePointer).Page0, 0, New SizeF(1, 1))
        If pbDraw(0).Image Is Nothing Then
            ' If a canvas has no image yet, both canvases get the same bmpDraw bitmap object.
            pbDraw(0).Image = bmpDraw
            If Page.DoublePage Then
                pbDraw(1).Image = bmpDraw : pbDraw(1).Visible = True
            End If
        End If
        ' For page type 0 and vgSecondPage only side 0 is parsed, even on a double page.
        Select Case getTypeOfCurrentPage(iArrPagesPointer)
            Case 0, vgSecondPage : Exit Sub
        End Select
        If Page.DoublePage Then
            PageToArrObjects(arrPages(pagePointer).Page1, 1, New SizeF(1, 1))
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the current page's objects from the strings in arrPages, scaling millimetres to
    ''' pixels with SizeMMToPixel. This is the reverse of ObjectsToPageString, and it follows the
    ''' same page-type rule as the print variant above.
    ''' </summary>
    Private Sub PageStringToObjects()
        Dim pagePointer As Integer = arrPagesPointer(iArrPagesPointer)
        PageToArrObjects(arrPages(pagePointer).Page0, 0, SizeMMToPixel)
        If pbDraw(0).Image Is Nothing Then
            pbDraw(0).Image = bmpDraw
            If Page.DoublePage Then
                pbDraw(1).Image = bmpDraw : pbDraw(1).Visible = True
            End If
        End If
        Select Case getTypeOfCurrentPage(iArrPagesPointer)
            Case 0, vgSecondPage : Exit Sub
        End Select
        If Page.DoublePage Then
            PageToArrObjects(arrPages(pagePointer).Page1, 1, SizeMMToPixel)
        End If
    End Sub

#End Region



End Class
