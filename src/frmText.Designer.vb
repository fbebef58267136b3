<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmText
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.cbFontStyle = New System.Windows.Forms.ComboBox()
        Me.cbSubFonts = New System.Windows.Forms.ComboBox()
        Me.cbFontSizes = New System.Windows.Forms.ComboBox()
        Me.cbFontNames = New System.Windows.Forms.ComboBox()
        Me.vsbText = New System.Windows.Forms.VScrollBar()
        Me.picFontSigns = New System.Windows.Forms.PictureBox()
        Me.tbInputText = New System.Windows.Forms.TextBox()
        Me.lblBottom = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(4, 351)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 63
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(392, 351)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(67, 23)
        Me.btnApply.TabIndex = 64
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTop.Controls.Add(Me.cbFontStyle)
        Me.pnlTop.Controls.Add(Me.cbSubFonts)
        Me.pnlTop.Controls.Add(Me.cbFontSizes)
        Me.pnlTop.Controls.Add(Me.cbFontNames)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(463, 29)
        Me.pnlTop.TabIndex = 65
        '
        'cbFontStyle
        '
        Me.cbFontStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontStyle.FormattingEnabled = True
        Me.cbFontStyle.Location = New System.Drawing.Point(377, 3)
        Me.cbFontStyle.Name = "cbFontStyle"
        Me.cbFontStyle.Size = New System.Drawing.Size(81, 21)
        Me.cbFontStyle.TabIndex = 10
        '
        'cbSubFonts
        '
        Me.cbSubFonts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbSubFonts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbSubFonts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSubFonts.FormattingEnabled = True
        Me.cbSubFonts.Location = New System.Drawing.Point(156, 3)
        Me.cbSubFonts.Name = "cbSubFonts"
        Me.cbSubFonts.Size = New System.Drawing.Size(147, 21)
        Me.cbSubFonts.TabIndex = 52
        '
        'cbFontSizes
        '
        Me.cbFontSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontSizes.FormattingEnabled = True
        Me.cbFontSizes.Location = New System.Drawing.Point(309, 3)
        Me.cbFontSizes.Name = "cbFontSizes"
        Me.cbFontSizes.Size = New System.Drawing.Size(62, 21)
        Me.cbFontSizes.TabIndex = 9
        '
        'cbFontNames
        '
        Me.cbFontNames.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbFontNames.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFontNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontNames.FormattingEnabled = True
        Me.cbFontNames.Location = New System.Drawing.Point(3, 3)
        Me.cbFontNames.Name = "cbFontNames"
        Me.cbFontNames.Size = New System.Drawing.Size(147, 21)
        Me.cbFontNames.Sorted = True
        Me.cbFontNames.TabIndex = 2
        '
        'vsbText
        '
        Me.vsbText.LargeChange = 5
        Me.vsbText.Location = New System.Drawing.Point(440, 31)
        Me.vsbText.Maximum = 10000
        Me.vsbText.Minimum = 32
        Me.vsbText.Name = "vsbText"
        Me.vsbText.Size = New System.Drawing.Size(19, 314)
        Me.vsbText.SmallChange = 5
        Me.vsbText.TabIndex = 51
        Me.vsbText.Value = 32
        '
        'picFontSigns
        '
        Me.picFontSigns.BackColor = System.Drawing.Color.White
        Me.picFontSigns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontSigns.Location = New System.Drawing.Point(330, 31)
        Me.picFontSigns.Name = "picFontSigns"
        Me.picFontSigns.Size = New System.Drawing.Size(107, 314)
        Me.picFontSigns.TabIndex = 12
        Me.picFontSigns.TabStop = False
        '
        'tbInputText
        '
        Me.tbInputText.BackColor = System.Drawing.SystemColors.Info
        Me.tbInputText.Location = New System.Drawing.Point(0, 31)
        Me.tbInputText.Multiline = True
        Me.tbInputText.Name = "tbInputText"
        Me.tbInputText.Size = New System.Drawing.Size(332, 314)
        Me.tbInputText.TabIndex = 67
        '
        'lblBottom
        '
        Me.lblBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblBottom.Location = New System.Drawing.Point(1, 348)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(463, 30)
        Me.lblBottom.TabIndex = 68
        '
        'frmText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 378)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.tbInputText)
        Me.Controls.Add(Me.vsbText)
        Me.Controls.Add(Me.picFontSigns)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmText"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Text"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents cbFontStyle As System.Windows.Forms.ComboBox
    Friend WithEvents cbSubFonts As System.Windows.Forms.ComboBox
    Friend WithEvents cbFontSizes As System.Windows.Forms.ComboBox
    Friend WithEvents cbFontNames As System.Windows.Forms.ComboBox
    Friend WithEvents vsbText As System.Windows.Forms.VScrollBar
    Friend WithEvents picFontSigns As System.Windows.Forms.PictureBox
    Friend WithEvents tbInputText As System.Windows.Forms.TextBox
    Friend WithEvents lblBottom As System.Windows.Forms.Label
End Class
