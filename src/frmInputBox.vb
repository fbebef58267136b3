''' <summary>
''' Asks for a password (Ctrl+Home / Ctrl+0 before frmAdmin). The caller reads LoginCancelled and
''' InputText after the form hides.
''' </summary>
Public Class frmInputBox

    Public InputText As String = ""
    Public LoginCancelled As Boolean = True

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        InputText = txtInput.Text
        LoginCancelled = False
        Me.Visible = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        LoginCancelled = True
        Me.Visible = False
    End Sub
End Class
