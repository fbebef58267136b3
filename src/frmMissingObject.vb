''' <summary>
''' Asks whether an object whose bitmap, image or vector glyph file is missing is to be deleted.
''' ImagePath and ImageFilename are set before ShowDialog; YesNo is "Yes" or "No" afterwards, and
''' "" when the window was closed without an answer.
''' </summary>
Public Class frmMissingObject
    Public ImagePath As String
    Public ImageFilename As String
    Public YesNo As String = ""

    Private Sub frmMissingObject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        YesNo = ""
        lblMissingFile.Text = "Folder: " & ImagePath & vbNewLine & "File: " & ImageFilename
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        YesNo = "Yes"
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        YesNo = "No"
        Me.Close()
    End Sub
End Class
