Option Compare Text

''' <summary>
''' Help topics: each name is an anchor in the help file vgHelp.htm beside the program.
''' </summary>
Public Enum HelpTOC
    VG_Contents = 1
    VG_TextProperties = 2
End Enum

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    Public Const HelpFileName As String = "vgHelp.htm"

    ''' <summary>
    ''' Opens the help file at the topic's anchor with the system's viewer (F1 in every form). When no
    ''' viewer can be started, the message names the help file instead.
    ''' </summary>
    Public Sub ShowHelp(ByVal Topic As HelpTOC)
        Dim sHelpFile As String = IO.Path.Combine(Application.StartupPath, HelpFileName)
        Try
            Process.Start(New Uri(sHelpFile).AbsoluteUri & "#" & Topic.ToString)
        Catch ex As Exception
            MsgBox("Help: " & sHelpFile, MsgBoxStyle.Information, "Help")
        End Try
    End Sub

    Private Sub btnHelpPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelpPDF.Click
        ShowHelp(HelpTOC.VG_Contents)
    End Sub

    Private Sub btnDirectHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirectHelp.Click
        MsgBox(Me.Text & vbNewLine & "Help: " & IO.Path.Combine(Application.StartupPath, HelpFileName), MsgBoxStyle.Information, "Info")
    End Sub

End Class
