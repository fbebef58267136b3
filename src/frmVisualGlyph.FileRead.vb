Option Compare Text

Imports System.IO

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a document without the open dialog (drag and drop, command line, Open last file): the
    ''' sequence of btnOpen_Click after its dialog, with the same question about unsaved changes.
    ''' </summary>
    Public Sub ReadFile(ByVal PathAndFileName As String)
        Dim bStart As Boolean
        If Not SaveQuestionAndNewFile() Then Exit Sub
        UserFilePathes.PathAndFileName = PathAndFileName
        bStart = WriteToRegistry(regKeyLastFile, UserFilePathes.PathAndFileName)
        OpenUserFile()
    End Sub

    ''' <summary>
    ''' After loading nothing is being drawn or selected and the canvas is in its idle mode.
    ''' </summary>
    Public Sub ResetUserInterface()
        MouseAction = 1
        lblResetInfo.Visible = False
    End Sub

    ''' <summary>
    ''' The first group of the StartParameters header key: line break mode, the current page
    ''' surface and the cursor rows of both surfaces (the margin distance comes with the
    ''' DistanceToMargin key). ResetFrmVisualGlyph has already checked the automatic line break.
    ''' </summary>
    Public Sub setStartParameters()
        With StartParameters
            If .rbNewlineManuel Then rbNewlineManuel.Checked = True
            pbDrawIndex = .pbDrawIndex
            RowColIndex01(0) = .RowColIndex01(0)
            RowColIndex01(1) = .RowColIndex01(1)
        End With
        setCursorOnLoadFile()
    End Sub

    ''' <summary>
    ''' The second group of the StartParameters header key: window, zoom, rulers and scroll
    ''' position.
    ''' </summary>
    Public Sub setAdditionalStartParameters()
        With StartParameters
            ZoomFactor = .frmVisualGlyph_Zoomfactor
            setZoom()
            Me.WindowState = .frmVisualGlyph_WindowState
            If Me.WindowState = FormWindowState.Normal Then
                Me.Location = New Point(.frmVisualGlyph_Location_X, .frmVisualGlyph_Location_Y)
                Me.Size = New Size(.frmVisualGlyph_Width, .frmVisualGlyph_Height)
            End If
            DragObjects(pbDrawIndex).Objects(4).Rectangle.Y = .RulerHorizontalY
            DragObjects(pbDrawIndex).Objects(5).Rectangle.X = .RulerVerticalX
            pnlWritingArea.AutoScrollPosition = New Point(.pnlWritingArea_HorizontalScrollValue, .pnlWritingArea_VerticalScrollScrollValue)
        End With
    End Sub

    Private Sub btnFileImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileImport.Click
        With ofd
            .DefaultExt = vgFileExtensionSaveLoad
            .FileName = ""
            .ValidateNames = True
            .Filter = "VisualGlyph.Net Files (*.vgObjects)|*.vgObjects"
            .Title = "Import Objects"
            hideFrmHieroglyphs()
            Dim Result As DialogResult = .ShowDialog()
            showFrmHieroglyphs()
            If Result = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ImportObjects(File.ReadAllText(.FileName))
        End With
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnClipboardImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipboardImport.Click
        ' Only text written by btnClipboardExport starts with this prefix.
        Dim ClipboardText As String = Clipboard.GetText()
        If Mid(ClipboardText, 1, 13) = "#VisualGlyph=" Then ImportObjects(Mid(ClipboardText, 14))
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnLoadLastFile_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadLastFile.MouseHover
        ToolTips.SetToolTip(btnLoadLastFile, "Open Last File" & vbNewLine & ReadFromRegistry(regKeyLastFile))
    End Sub

End Class
