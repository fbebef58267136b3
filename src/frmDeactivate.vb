''' <summary>
''' Shows a deactivation code built from the public Identification field and lets the user copy it
''' or switch the program back to its test version. Identification must be set before the form first
''' loads, because the code is generated only in Load. Deactivating asks for confirmation and clears
''' the stored activation code through WriteToRegistry. Only when that write succeeds does it reset
''' the main frmVisualGlyph form's activation flag, caption and buttons. Closing merely hides the
''' form, so the instance and its fields persist between uses.
''' </summary>
Public Class frmDeactivate
    Public Identification As String
    Private Sub frmDeactivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load fires only on the first show, and closing just hides the form, so changing
        ' Identification later does not refresh this code.
        txtDeActivationCode.Text = GenerateDeActivationCode(Identification)
    End Sub

    Private Sub frmDeactivate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case Keys.F3
                FormToClipboard(Me)
        End Select
    End Sub

    Private Sub btnDeactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeactivate.Click
        Dim MyReply As Integer
        ' MyCancel is always True, so the ElseIf below amounts to the write having succeeded.
        Dim MyCancel As Boolean = True
        MyReply = MsgBox("This action reactivates the test version", MsgBoxStyle.YesNo, "Question")

        If MyReply = MsgBoxResult.No Then
            Exit Sub
        Else
            Dim worked As Boolean
            ' Writing an empty string under "ActivationCode" is the deactivation step; nothing in
            ' the UI changes unless this reports success.
            worked = WriteToRegistry("ActivationCode", "")

            If worked = False Then
                MsgBox("Action failed")
            ElseIf worked = MyCancel Then
                MsgBox("The test version is activated")
                frmVisualGlyph.VisualGlyphActivated = False
                ' This disables the form's own button so deactivation cannot be repeated, while
                ' the main form regains its activate buttons and loses its file, export and
                ' clipboard buttons.
                btnDeactivate.Enabled = False
                With frmVisualGlyph
                    .Text = "VisualGlyph+ (Test Version)"
                    .btnOpen.Enabled = False
                    .btnLoadLastFile.Enabled = False
                    .btnSave.Enabled = False
                    .btnSaveAs.Enabled = False
                    .btnClipBoardToWord.Enabled = False
                    .btnClipToBoardWordClip.Enabled = False
                    .btnClipBoardBitmap.Enabled = False
                    .btnActivate2.Enabled = True
                    .btnDeactivate.Enabled = False
                    .btnActivate1.Visible = True
                    .btnFileExport.Enabled = False
                    .btnFileImport.Enabled = False
                    .btnExportSVG.Enabled = False
                End With
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Visible = False
    End Sub

    Private Sub DeactivateVisualGlyph()
        Dim worked As Boolean
        worked = WriteToRegistry("ActivationCode", "")
    End Sub

    Private Sub txtDeActivationCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDeActivationCode.KeyPress
        ' Replacing each typed character with Chr(0) discards the keystroke, so the generated code
        ' cannot be edited by typing.
        e.KeyChar = Chr(0)
    End Sub

    Private Sub btnDeactivationCodeToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeactivationCodeToClipboard.Click
        ' This copies whatever the text box currently holds, which is the code generated at load.
        Clipboard.SetText(txtDeActivationCode.Text)
    End Sub
End Class
