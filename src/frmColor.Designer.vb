<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColor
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
        Me.components = New System.ComponentModel.Container()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.lblPreviewColor = New System.Windows.Forms.Label()
        Me.pbPreviewColor = New System.Windows.Forms.PictureBox()
        Me.gbSolidBrushColor = New System.Windows.Forms.GroupBox()
        Me.btnColorDialog = New System.Windows.Forms.Button()
        Me.lblSolidBrushGreen = New System.Windows.Forms.Label()
        Me.tbSolidBrushAlpha = New System.Windows.Forms.TrackBar()
        Me.lblSolidBrushAlpha = New System.Windows.Forms.Label()
        Me.tbSolidBrushRed = New System.Windows.Forms.TrackBar()
        Me.lblSolidBrushRed = New System.Windows.Forms.Label()
        Me.lblSolidBrushBlue = New System.Windows.Forms.Label()
        Me.tbSolidBrushGreen = New System.Windows.Forms.TrackBar()
        Me.tbSolidBrushBlue = New System.Windows.Forms.TrackBar()
        Me.gbSolidBrushGray = New System.Windows.Forms.GroupBox()
        Me.lblSolidBrushGray = New System.Windows.Forms.Label()
        Me.tbSolidBrushGray = New System.Windows.Forms.TrackBar()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.cd = New System.Windows.Forms.ColorDialog()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.pbPreviewColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSolidBrushColor.SuspendLayout()
        CType(Me.tbSolidBrushAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSolidBrushRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSolidBrushGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSolidBrushBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSolidBrushGray.SuspendLayout()
        CType(Me.tbSolidBrushGray, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(373, 3)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(115, 26)
        Me.btnApply.TabIndex = 61
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'lblPreviewColor
        '
        Me.lblPreviewColor.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPreviewColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPreviewColor.Location = New System.Drawing.Point(306, 21)
        Me.lblPreviewColor.Name = "lblPreviewColor"
        Me.lblPreviewColor.Size = New System.Drawing.Size(176, 18)
        Me.lblPreviewColor.TabIndex = 64
        Me.lblPreviewColor.Text = "Preview"
        Me.lblPreviewColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbPreviewColor
        '
        Me.pbPreviewColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPreviewColor.Location = New System.Drawing.Point(306, 42)
        Me.pbPreviewColor.Name = "pbPreviewColor"
        Me.pbPreviewColor.Size = New System.Drawing.Size(176, 221)
        Me.pbPreviewColor.TabIndex = 63
        Me.pbPreviewColor.TabStop = False
        '
        'gbSolidBrushColor
        '
        Me.gbSolidBrushColor.BackColor = System.Drawing.SystemColors.Control
        Me.gbSolidBrushColor.Controls.Add(Me.btnColorDialog)
        Me.gbSolidBrushColor.Controls.Add(Me.lblSolidBrushGreen)
        Me.gbSolidBrushColor.Controls.Add(Me.tbSolidBrushAlpha)
        Me.gbSolidBrushColor.Controls.Add(Me.lblSolidBrushAlpha)
        Me.gbSolidBrushColor.Controls.Add(Me.tbSolidBrushRed)
        Me.gbSolidBrushColor.Controls.Add(Me.lblSolidBrushRed)
        Me.gbSolidBrushColor.Controls.Add(Me.lblSolidBrushBlue)
        Me.gbSolidBrushColor.Controls.Add(Me.tbSolidBrushGreen)
        Me.gbSolidBrushColor.Controls.Add(Me.tbSolidBrushBlue)
        Me.gbSolidBrushColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSolidBrushColor.Location = New System.Drawing.Point(12, 13)
        Me.gbSolidBrushColor.Name = "gbSolidBrushColor"
        Me.gbSolidBrushColor.Size = New System.Drawing.Size(279, 191)
        Me.gbSolidBrushColor.TabIndex = 89
        Me.gbSolidBrushColor.TabStop = False
        Me.gbSolidBrushColor.Text = "Color"
        '
        'btnColorDialog
        '
        Me.btnColorDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnColorDialog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColorDialog.Location = New System.Drawing.Point(11, 148)
        Me.btnColorDialog.Name = "btnColorDialog"
        Me.btnColorDialog.Size = New System.Drawing.Size(255, 23)
        Me.btnColorDialog.TabIndex = 92
        Me.btnColorDialog.Text = "W i n d o w s   C o l o r    D i a l o g"
        Me.tt.SetToolTip(Me.btnColorDialog, "Color Dialog")
        Me.btnColorDialog.UseVisualStyleBackColor = True
        '
        'lblSolidBrushGreen
        '
        Me.lblSolidBrushGreen.AutoSize = True
        Me.lblSolidBrushGreen.Location = New System.Drawing.Point(8, 89)
        Me.lblSolidBrushGreen.Name = "lblSolidBrushGreen"
        Me.lblSolidBrushGreen.Size = New System.Drawing.Size(56, 13)
        Me.lblSolidBrushGreen.TabIndex = 83
        Me.lblSolidBrushGreen.Text = "Green: 0"
        '
        'tbSolidBrushAlpha
        '
        Me.tbSolidBrushAlpha.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbSolidBrushAlpha.AutoSize = False
        Me.tbSolidBrushAlpha.LargeChange = 1
        Me.tbSolidBrushAlpha.Location = New System.Drawing.Point(84, 28)
        Me.tbSolidBrushAlpha.Maximum = 255
        Me.tbSolidBrushAlpha.Name = "tbSolidBrushAlpha"
        Me.tbSolidBrushAlpha.Size = New System.Drawing.Size(188, 24)
        Me.tbSolidBrushAlpha.TabIndex = 86
        Me.tbSolidBrushAlpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbSolidBrushAlpha.Value = 255
        '
        'lblSolidBrushAlpha
        '
        Me.lblSolidBrushAlpha.AutoSize = True
        Me.lblSolidBrushAlpha.Location = New System.Drawing.Point(8, 29)
        Me.lblSolidBrushAlpha.Name = "lblSolidBrushAlpha"
        Me.lblSolidBrushAlpha.Size = New System.Drawing.Size(54, 13)
        Me.lblSolidBrushAlpha.TabIndex = 87
        Me.lblSolidBrushAlpha.Text = "Alpha: 0"
        '
        'tbSolidBrushRed
        '
        Me.tbSolidBrushRed.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbSolidBrushRed.AutoSize = False
        Me.tbSolidBrushRed.LargeChange = 1
        Me.tbSolidBrushRed.Location = New System.Drawing.Point(84, 58)
        Me.tbSolidBrushRed.Maximum = 255
        Me.tbSolidBrushRed.Name = "tbSolidBrushRed"
        Me.tbSolidBrushRed.Size = New System.Drawing.Size(188, 24)
        Me.tbSolidBrushRed.TabIndex = 80
        Me.tbSolidBrushRed.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblSolidBrushRed
        '
        Me.lblSolidBrushRed.AutoSize = True
        Me.lblSolidBrushRed.Location = New System.Drawing.Point(8, 59)
        Me.lblSolidBrushRed.Name = "lblSolidBrushRed"
        Me.lblSolidBrushRed.Size = New System.Drawing.Size(45, 13)
        Me.lblSolidBrushRed.TabIndex = 81
        Me.lblSolidBrushRed.Text = "Red: 0"
        '
        'lblSolidBrushBlue
        '
        Me.lblSolidBrushBlue.AutoSize = True
        Me.lblSolidBrushBlue.Location = New System.Drawing.Point(8, 119)
        Me.lblSolidBrushBlue.Name = "lblSolidBrushBlue"
        Me.lblSolidBrushBlue.Size = New System.Drawing.Size(47, 13)
        Me.lblSolidBrushBlue.TabIndex = 85
        Me.lblSolidBrushBlue.Text = "Blue: 0"
        '
        'tbSolidBrushGreen
        '
        Me.tbSolidBrushGreen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbSolidBrushGreen.AutoSize = False
        Me.tbSolidBrushGreen.LargeChange = 1
        Me.tbSolidBrushGreen.Location = New System.Drawing.Point(84, 88)
        Me.tbSolidBrushGreen.Maximum = 255
        Me.tbSolidBrushGreen.Name = "tbSolidBrushGreen"
        Me.tbSolidBrushGreen.Size = New System.Drawing.Size(188, 24)
        Me.tbSolidBrushGreen.TabIndex = 82
        Me.tbSolidBrushGreen.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbSolidBrushBlue
        '
        Me.tbSolidBrushBlue.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbSolidBrushBlue.AutoSize = False
        Me.tbSolidBrushBlue.LargeChange = 1
        Me.tbSolidBrushBlue.Location = New System.Drawing.Point(84, 118)
        Me.tbSolidBrushBlue.Maximum = 255
        Me.tbSolidBrushBlue.Name = "tbSolidBrushBlue"
        Me.tbSolidBrushBlue.Size = New System.Drawing.Size(188, 24)
        Me.tbSolidBrushBlue.TabIndex = 84
        Me.tbSolidBrushBlue.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'gbSolidBrushGray
        '
        Me.gbSolidBrushGray.BackColor = System.Drawing.SystemColors.Control
        Me.gbSolidBrushGray.Controls.Add(Me.lblSolidBrushGray)
        Me.gbSolidBrushGray.Controls.Add(Me.tbSolidBrushGray)
        Me.gbSolidBrushGray.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSolidBrushGray.Location = New System.Drawing.Point(11, 210)
        Me.gbSolidBrushGray.Name = "gbSolidBrushGray"
        Me.gbSolidBrushGray.Size = New System.Drawing.Size(280, 53)
        Me.gbSolidBrushGray.TabIndex = 91
        Me.gbSolidBrushGray.TabStop = False
        Me.gbSolidBrushGray.Text = "Gray"
        '
        'lblSolidBrushGray
        '
        Me.lblSolidBrushGray.AutoSize = True
        Me.lblSolidBrushGray.Location = New System.Drawing.Point(8, 19)
        Me.lblSolidBrushGray.Name = "lblSolidBrushGray"
        Me.lblSolidBrushGray.Size = New System.Drawing.Size(14, 13)
        Me.lblSolidBrushGray.TabIndex = 86
        Me.lblSolidBrushGray.Text = "0"
        '
        'tbSolidBrushGray
        '
        Me.tbSolidBrushGray.AutoSize = False
        Me.tbSolidBrushGray.LargeChange = 1
        Me.tbSolidBrushGray.Location = New System.Drawing.Point(86, 17)
        Me.tbSolidBrushGray.Maximum = 255
        Me.tbSolidBrushGray.Name = "tbSolidBrushGray"
        Me.tbSolidBrushGray.Size = New System.Drawing.Size(186, 30)
        Me.tbSolidBrushGray.TabIndex = 68
        Me.tbSolidBrushGray.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'cd
        '
        Me.cd.AnyColor = True
        Me.cd.SolidColorOnly = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(115, 26)
        Me.btnCancel.TabIndex = 92
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnApply)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 295)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(491, 32)
        Me.Panel1.TabIndex = 93
        '
        'frmColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 327)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gbSolidBrushGray)
        Me.Controls.Add(Me.gbSolidBrushColor)
        Me.Controls.Add(Me.lblPreviewColor)
        Me.Controls.Add(Me.pbPreviewColor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Color"
        CType(Me.pbPreviewColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSolidBrushColor.ResumeLayout(False)
        Me.gbSolidBrushColor.PerformLayout()
        CType(Me.tbSolidBrushAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSolidBrushRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSolidBrushGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSolidBrushBlue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSolidBrushGray.ResumeLayout(False)
        Me.gbSolidBrushGray.PerformLayout()
        CType(Me.tbSolidBrushGray, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents lblPreviewColor As System.Windows.Forms.Label
    Friend WithEvents pbPreviewColor As System.Windows.Forms.PictureBox
    Friend WithEvents gbSolidBrushColor As System.Windows.Forms.GroupBox
    Friend WithEvents lblSolidBrushGreen As System.Windows.Forms.Label
    Friend WithEvents tbSolidBrushAlpha As System.Windows.Forms.TrackBar
    Friend WithEvents lblSolidBrushAlpha As System.Windows.Forms.Label
    Friend WithEvents tbSolidBrushRed As System.Windows.Forms.TrackBar
    Friend WithEvents lblSolidBrushRed As System.Windows.Forms.Label
    Friend WithEvents lblSolidBrushBlue As System.Windows.Forms.Label
    Friend WithEvents tbSolidBrushGreen As System.Windows.Forms.TrackBar
    Friend WithEvents tbSolidBrushBlue As System.Windows.Forms.TrackBar
    Friend WithEvents gbSolidBrushGray As System.Windows.Forms.GroupBox
    Friend WithEvents lblSolidBrushGray As System.Windows.Forms.Label
    Friend WithEvents tbSolidBrushGray As System.Windows.Forms.TrackBar
    Friend WithEvents btnColorDialog As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents cd As System.Windows.Forms.ColorDialog
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
