' Dialog that lists the installed printers with the default preselected and shows the caller's
' GroupText, then hides itself and leaves Cancel and SelectedPrinter for the caller to read.
' GroupText must be set before the form loads, because Load copies it into the text box.
Imports System.Drawing.Printing
Public Class frmSelectPrinter
    Public GroupText As String
    Public Cancel As Boolean = False
    Public SelectedPrinter As String
    ' print document to get default printer later
    Private Sub frmSelectPrinter_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Dim sDefaultPrinter As String = New PrintDocument().PrinterSettings.PrinterName

        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cmbPrinter.Items.Add(strPrinter)
        Next
        ' Setting Text selects the default printer by its name rather than by its list index.
        cmbPrinter.Text = sDefaultPrinter

        txtGroupText.Text = GroupText
    End Sub

    Private Sub frmSelectPrinter_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case System.Windows.Forms.Keys.F3
                modVisualGlyph.FormToClipboard(Me)
        End Select
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        ' Hiding rather than closing keeps the form's public fields readable after the dialog
        ' returns.
        Me.Visible = False
    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        SelectedPrinter = cmbPrinter.Text
        ' Cancel is reset in case an earlier use of this same instance set it.
        Cancel = False
        Me.Visible = False
    End Sub
End Class
