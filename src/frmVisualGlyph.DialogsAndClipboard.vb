Option Compare Text

Imports System.Drawing.Drawing2D

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Options, Page Format, SVG"
    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        hideFrmHieroglyphs()
        frmOptions.ShowDialog()
        frmOptions.Dispose()
        showFrmHieroglyphs()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnPageFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageFormat.Click
        hideFrmHieroglyphs()
        ' The form is only hidden, never disposed: modUserFile and DrawTiledImages read its
        ' controls (guide colour, background image).
        frmPageFormat.ShowDialog()
        showFrmHieroglyphs()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnExportSVG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportSVG.Click
        hideFrmHieroglyphs()
        frmExportSVG.ShowDialog()
        frmExportSVG.Dispose()
        showFrmHieroglyphs()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' The autosave timer that frmOptions starts: a changed document that has a file is saved the
    ''' way the Save button saves it, and only while that button is enabled.
    ''' </summary>
    Private Sub vgTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vgTimer.Tick
        If btnSave.Enabled AndAlso UserFilePathes.PathAndFileName <> "" AndAlso FileSaved = False Then
            btnSave_Click(Nothing, Nothing)
        End If
    End Sub
#End Region

#Region "Clipboard Bitmap / EMF"
    Private Sub btnClipBoardBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipBoardBitmap.Click
        If DragObjects(pbDrawIndex).Objects(CursorFrame).State = -1 Then Exit Sub
        Dim Frame As RectangleF = getPositiveRectangle(DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle)
        Dim bmpClipboard As New Bitmap(CInt(Frame.Width) + 1, CInt(Frame.Height) + 1)
        Dim g As Graphics = Graphics.FromImage(bmpClipboard)
        g.Clear(Page.Color)
        DrawClipboardObjects(g, Frame, 1, False)
        g.Dispose()
        Clipboard.SetImage(bmpClipboard)
    End Sub

    Private Sub btnClipBoardToWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipBoardToWord.Click
        ClipBoardToWordWin()
    End Sub

    Private Sub btnClipToBoardWordClip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipToBoardWordClip.Click
        ClipBoardToWordWin(True)
    End Sub

    ''' <summary>
    ''' The selected objects, or all visible objects inside the selection frame, as an EMF file
    ''' (emfFilePath\vgClipboard.emf) that is put on the clipboard as a file drop list, the way
    ''' frmDrawVectorGlyph copies its glyph. Scaled by Options.emfZoomFactor when
    ''' Options.useEmfZoomFactor is set.
    ''' </summary>
    Public Sub ClipBoardToWordWin(Optional ByVal AllVisibleObjectsInFrame As Boolean = False)
        If DragObjects(pbDrawIndex).Objects(CursorFrame).State = -1 Then Exit Sub
        Dim Zoom As Single = 1
        If Options.useEmfZoomFactor Then Zoom = CSng(Val(Options.emfZoomFactor))
        Dim Frame As RectangleF = getPositiveRectangle(DragObjects(pbDrawIndex).Objects(CursorFrame).Rectangle)
        Dim PictureName As String = IO.Path.Combine(emfFilePath, "vgClipboard.emf")

        Dim g As Graphics = pbDraw(pbDrawIndex).CreateGraphics
        Dim hDC As IntPtr = g.GetHdc
        Dim mf As New Imaging.Metafile(PictureName, hDC, New RectangleF(0, 0, Frame.Width * Zoom, Frame.Height * Zoom), Imaging.MetafileFrameUnit.Pixel)
        g.ReleaseHdc(hDC)
        Dim gMetaFile As Graphics = Graphics.FromImage(mf)
        gMetaFile.PageUnit = GraphicsUnit.Pixel
        DrawClipboardObjects(gMetaFile, Frame, Zoom, AllVisibleObjectsInFrame)
        ' Disposing the metafile Graphics ends the recording.
        gMetaFile.Dispose()
        mf.Dispose()

        Dim sc As New System.Collections.Specialized.StringCollection
        sc.Add(PictureName)
        Clipboard.SetFileDropList(sc)
    End Sub

    ''' <summary>
    ''' Draws the selected objects (or every drawn object, clipped to the frame) with the frame's
    ''' top left corner at 0,0, scaled by Zoom.
    ''' </summary>
    Private Sub DrawClipboardObjects(ByVal g As Graphics, ByVal Frame As RectangleF, ByVal Zoom As Single, ByVal AllVisibleObjectsInFrame As Boolean)
        Dim gs As GraphicsState
        If ScreenObjects(pbDrawIndex).Objects Is Nothing Then Exit Sub
        If AllVisibleObjectsInFrame Then g.SetClip(New RectangleF(0, 0, Frame.Width * Zoom, Frame.Height * Zoom))
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
        For i As Integer = 0 To ScreenObjects(pbDrawIndex).Objects.Length - 1
            With ScreenObjects(pbDrawIndex).Objects(i)
                If .State = 0 AndAlso .Type <> 0 AndAlso (AllVisibleObjectsInFrame OrElse Array.IndexOf(SelectedObjects.Pointer, i) >= 0) Then
                    gs = g.Save()
                    g.ScaleTransform(Zoom, Zoom)
                    g.TranslateTransform(-Frame.X, -Frame.Y)
                    DrawOneObject(g, ScreenObjects(pbDrawIndex).Objects(i), "Screen")
                    g.Restore(gs)
                End If
            End With
        Next
    End Sub
#End Region

#Region "Text Effects"
    Private Sub btnTextEffects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextEffects.Click
        Call hideFrmHieroglyphs()
        With frmTextEffects
            .TextString = TextEffectsPreview.Text
            .FontString = TextEffectsPreview.FontString
            .ShadowAndBrushesString = TextEffectsPreview.ShadowAndBrushesString
            .TextBoundingRectangle = New RectangleF(0, 0, pbGradientText.Width, pbGradientText.Height)
            .ShowDialog()
            If .Cancel Then
                .Dispose()
                Call showFrmHieroglyphs()
                Exit Sub
            End If
            TextEffectsPreview.Text = .TextString
            TextEffectsPreview.FontString = .FontString
            TextEffectsPreview.ShadowAndBrushesString = .ShadowAndBrushesString
        End With
        ' The line width is the last field of the shadow and brushes string.
        TextEffectsPreview.LineWidth = CSng(Split(TextEffectsPreview.ShadowAndBrushesString, ";")(4))
        txtTextEffect.Text = TextEffectsPreview.Text
        btnTextEffectsDraw.Enabled = True
        frmTextEffects.Dispose()
        pbGradientText.Invalidate()
        Call showFrmHieroglyphs()
    End Sub

    Private Sub pbGradientText_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbGradientText.Paint
        ' ResetUserInterface clears txtTextEffect, and then nothing is shown.
        If txtTextEffect.Text = "" Then Exit Sub
        DrawTextEffects(e.Graphics, TextEffectsPreview.Text, TextEffectsPreview.FontString, TextEffectsPreview.ShadowAndBrushesString, _
                        New RectangleF(0, 0, pbGradientText.Width, pbGradientText.Height))
    End Sub
#End Region

#Region "Image Import / Select"
    ''' <summary>
    ''' Copies an image file into the images folder of the user's file and makes it the image that
    ''' btnDrawImage places (type 601 keeps only the file name; the folder is PathImages).
    ''' </summary>
    Private Sub btnImageImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImageImport.Click
        If UserFilePathes.PathAndFileName = "" Then
            GeneralMessage("M02.16.01", "Save your file before using this function") : Exit Sub
        End If
        hideFrmHieroglyphs()
        With ofd
            .FileName = ""
            .Filter = "Image Files|*.jpg;*.bmp;*.png"
            .Title = "Import Image"
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                showFrmHieroglyphs() : Exit Sub
            End If
            Dim fi As New IO.FileInfo(.FileName)
            IO.File.Copy(.FileName, UserFilePathes.PathImages & "\" & fi.Name, True)
            setCreateBitmapImage(fi.Name)
        End With
        showFrmHieroglyphs()
    End Sub

    Private Sub btnImageSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImageSelect.Click
        If UserFilePathes.PathAndFileName = "" Then
            GeneralMessage("M02.16.02", "Save your file before using this function") : Exit Sub
        End If
        hideFrmHieroglyphs()
        With frmThumbnail
            .BitmapOrVectorGraphic = "Bitmap"
            .PathImagesOrGlyphs = UserFilePathes.PathImages
            .FormTitle = "Images (" & UserFilePathes.PathImages & ")"
            .ShowDialog()
            If .NumberOfImages = -1 Then
                GeneralMessage("M02.16.03", "No Image found") : .Dispose()
                showFrmHieroglyphs() : Exit Sub
            ElseIf .Cancel = True Then
                .Dispose()
                showFrmHieroglyphs() : Exit Sub
            End If
            setCreateBitmapImage(.SelectedFileName)
        End With
        frmThumbnail.Dispose()
        showFrmHieroglyphs()
    End Sub

    Private Sub setCreateBitmapImage(ByVal FileName As String)
        ' Read through a stream, so the file is not locked and the backslash path works under Mono.
        Dim bmpImage As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(UserFilePathes.PathImages & "\" & FileName)))
        CreateBitmapImage.FileName = FileName
        CreateBitmapImage.Bitmap = bmpImage
        CreateBitmapImage.BitmapSize = New SizeF(bmpImage.Width, bmpImage.Height)
        btnDrawImage.Enabled = True
        picImagePreview.Invalidate()
    End Sub
#End Region

#Region "Windows enabled again after a dialog hides itself (Mono)"
    ' Under Mono a modal dialog that ends with Visible = False, as most dialogs here do, leaves the
    ' windows below it disabled. When the program is idle, the topmost shown dialog, or with no
    ' dialog shown every window, is enabled again.
    Private Sub frmVisualGlyph_Load_EnableWindows(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler Application.Idle, AddressOf EnableWindowsAfterDialogs
    End Sub

    Private Sub EnableWindowsAfterDialogs(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TopDialog As Form = Nothing
        For Each frm As Form In Application.OpenForms
            If frm.Visible AndAlso frm.Modal Then TopDialog = frm
        Next
        For Each frm As Form In Application.OpenForms
            If frm.Visible AndAlso Not frm.Enabled AndAlso (TopDialog Is Nothing OrElse frm Is TopDialog) Then frm.Enabled = True
        Next
    End Sub
#End Region

End Class
