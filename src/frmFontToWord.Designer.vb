<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFontToWord
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstFontnames = New System.Windows.Forms.ListBox()
        Me.lblTitleFontnames = New System.Windows.Forms.Label()
        Me.btnCreateHTML = New System.Windows.Forms.Button()
        Me.sfd = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'lstFontnames
        '
        Me.lstFontnames.FormattingEnabled = True
        Me.lstFontnames.Location = New System.Drawing.Point(12, 34)
        Me.lstFontnames.Name = "lstFontnames"
        Me.lstFontnames.Size = New System.Drawing.Size(133, 134)
        Me.lstFontnames.TabIndex = 0
        '
        'lblTitleFontnames
        '
        Me.lblTitleFontnames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitleFontnames.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleFontnames.Location = New System.Drawing.Point(11, 10)
        Me.lblTitleFontnames.Name = "lblTitleFontnames"
        Me.lblTitleFontnames.Size = New System.Drawing.Size(133, 21)
        Me.lblTitleFontnames.TabIndex = 1
        Me.lblTitleFontnames.Text = "Font Names"
        Me.lblTitleFontnames.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnCreateHTML
        '
        Me.btnCreateHTML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateHTML.Location = New System.Drawing.Point(11, 184)
        Me.btnCreateHTML.Name = "btnCreateHTML"
        Me.btnCreateHTML.Size = New System.Drawing.Size(134, 44)
        Me.btnCreateHTML.TabIndex = 2
        Me.btnCreateHTML.Text = "Create Word-File"
        Me.btnCreateHTML.UseVisualStyleBackColor = True
        '
        'frmFontToWord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(162, 251)
        Me.Controls.Add(Me.btnCreateHTML)
        Me.Controls.Add(Me.lblTitleFontnames)
        Me.Controls.Add(Me.lstFontnames)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFontToWord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export Font to Html-File"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstFontnames As System.Windows.Forms.ListBox
    Friend WithEvents lblTitleFontnames As System.Windows.Forms.Label
    Friend WithEvents btnCreateHTML As System.Windows.Forms.Button
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
End Class
