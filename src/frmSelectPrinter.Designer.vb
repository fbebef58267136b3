<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectPrinter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cmbPrinter = New System.Windows.Forms.ComboBox()
        Me.gbSelectPrinter = New System.Windows.Forms.GroupBox()
        Me.txtGroupText = New System.Windows.Forms.TextBox()
        Me.gbGroupText = New System.Windows.Forms.GroupBox()
        Me.lblBottom = New System.Windows.Forms.Label()
        Me.gbSelectPrinter.SuspendLayout()
        Me.gbGroupText.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(205, 122)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(67, 23)
        Me.btnPrint.TabIndex = 64
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(8, 122)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 63
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cmbPrinter
        '
        Me.cmbPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinter.FormattingEnabled = True
        Me.cmbPrinter.Location = New System.Drawing.Point(6, 19)
        Me.cmbPrinter.Name = "cmbPrinter"
        Me.cmbPrinter.Size = New System.Drawing.Size(254, 21)
        Me.cmbPrinter.TabIndex = 68
        '
        'gbSelectPrinter
        '
        Me.gbSelectPrinter.Controls.Add(Me.cmbPrinter)
        Me.gbSelectPrinter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSelectPrinter.Location = New System.Drawing.Point(7, 64)
        Me.gbSelectPrinter.Name = "gbSelectPrinter"
        Me.gbSelectPrinter.Size = New System.Drawing.Size(266, 52)
        Me.gbSelectPrinter.TabIndex = 69
        Me.gbSelectPrinter.TabStop = False
        Me.gbSelectPrinter.Text = "Select Printer"
        '
        'txtGroupText
        '
        Me.txtGroupText.BackColor = System.Drawing.SystemColors.Control
        Me.txtGroupText.Enabled = False
        Me.txtGroupText.Location = New System.Drawing.Point(6, 19)
        Me.txtGroupText.Name = "txtGroupText"
        Me.txtGroupText.Size = New System.Drawing.Size(253, 20)
        Me.txtGroupText.TabIndex = 79
        '
        'gbGroupText
        '
        Me.gbGroupText.Controls.Add(Me.txtGroupText)
        Me.gbGroupText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGroupText.Location = New System.Drawing.Point(8, 10)
        Me.gbGroupText.Name = "gbGroupText"
        Me.gbGroupText.Size = New System.Drawing.Size(265, 52)
        Me.gbGroupText.TabIndex = 80
        Me.gbGroupText.TabStop = False
        Me.gbGroupText.Text = "Group"
        '
        'lblBottom
        '
        Me.lblBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblBottom.Location = New System.Drawing.Point(0, 119)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(278, 30)
        Me.lblBottom.TabIndex = 81
        '
        'frmSelectPrinter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(278, 149)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.gbGroupText)
        Me.Controls.Add(Me.gbSelectPrinter)
        Me.Controls.Add(Me.lblBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectPrinter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Group"
        Me.TopMost = True
        Me.gbSelectPrinter.ResumeLayout(False)
        Me.gbGroupText.ResumeLayout(False)
        Me.gbGroupText.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPrint As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents cmbPrinter As ComboBox
    Friend WithEvents gbSelectPrinter As GroupBox
    Friend WithEvents txtGroupText As TextBox
    Friend WithEvents gbGroupText As GroupBox
    Friend WithEvents lblBottom As Label
End Class
