Option Compare Text

''' <summary>
''' Takes the sign codes of one glyph group for frmFormattedText, typed (Enter or Apply) or picked
''' in frmHieroGlyphs, which calls CreateGlyphGroup with CallingForm "frmInputGlyph".
''' </summary>
Public Class frmInputGlyph

    ' Enter's release, not its press, closes the window, so the release cannot reach tbDraw_KeyUp
    ' of frmFormattedText and add a line break there.
    Private Sub tbInputGlyph_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbInputGlyph.KeyUp
        If e.KeyCode <> Keys.Return Then Exit Sub
        e.Handled = True
        CreateGlyphGroup(Trim(tbInputGlyph.Text))
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        CreateGlyphGroup(Trim(tbInputGlyph.Text))
    End Sub

    Private Sub btnHieroGlyphs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHieroGlyphs.Click
        frmHieroGlyphs.CallingForm = "frmInputGlyph"
        frmHieroGlyphs.Text = "Sign List"
        frmHieroGlyphs.Show()
    End Sub

    ''' <summary>
    ''' Inserts the group at the cursor of the formatted text and closes; an unknown sign has
    ''' already been reported and leaves the window open.
    ''' </summary>
    Public Sub CreateGlyphGroup(ByVal HieroGlyphs As String)
        If HieroGlyphs = "" Then Exit Sub
        If InsertGlyphGroupLeftToRight(frmFormattedText.gPbDraw, HieroGlyphs) Then Me.Close()
    End Sub

End Class
