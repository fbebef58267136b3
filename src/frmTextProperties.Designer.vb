<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTextProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTextProperties))
        Me.grbRotationAngle = New System.Windows.Forms.GroupBox()
        Me.lblRotationAngle = New System.Windows.Forms.Label()
        Me.tbEditRotationAngle = New System.Windows.Forms.TrackBar()
        Me.btnRotate0 = New System.Windows.Forms.Button()
        Me.btnRotate90 = New System.Windows.Forms.Button()
        Me.btnRotate180 = New System.Windows.Forms.Button()
        Me.btnRotate270 = New System.Windows.Forms.Button()
        Me.grbTextColor = New System.Windows.Forms.GroupBox()
        Me.btnTextRed = New System.Windows.Forms.Button()
        Me.btnTextSelectUserColor = New System.Windows.Forms.Button()
        Me.btnTextColorSelected = New System.Windows.Forms.Button()
        Me.btnTextBlack = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.cd = New System.Windows.Forms.ColorDialog()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblPreviewGlyph = New System.Windows.Forms.Label()
        Me.pbPreviewText = New System.Windows.Forms.PictureBox()
        Me.btnEditMirrorText = New System.Windows.Forms.Button()
        Me.chkCenterText = New System.Windows.Forms.CheckBox()
        Me.lblBottom = New System.Windows.Forms.Label()
        Me.grbRotationAngle.SuspendLayout()
        CType(Me.tbEditRotationAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTextColor.SuspendLayout()
        CType(Me.pbPreviewText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbRotationAngle
        '
        Me.grbRotationAngle.Controls.Add(Me.lblRotationAngle)
        Me.grbRotationAngle.Controls.Add(Me.tbEditRotationAngle)
        Me.grbRotationAngle.Controls.Add(Me.btnRotate0)
        Me.grbRotationAngle.Controls.Add(Me.btnRotate90)
        Me.grbRotationAngle.Controls.Add(Me.btnRotate180)
        Me.grbRotationAngle.Controls.Add(Me.btnRotate270)
        Me.grbRotationAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbRotationAngle.Location = New System.Drawing.Point(11, 81)
        Me.grbRotationAngle.Name = "grbRotationAngle"
        Me.grbRotationAngle.Size = New System.Drawing.Size(140, 85)
        Me.grbRotationAngle.TabIndex = 56
        Me.grbRotationAngle.TabStop = False
        Me.grbRotationAngle.Text = "Rotation Angle:"
        '
        'lblRotationAngle
        '
        Me.lblRotationAngle.AutoSize = True
        Me.lblRotationAngle.Location = New System.Drawing.Point(98, 1)
        Me.lblRotationAngle.Name = "lblRotationAngle"
        Me.lblRotationAngle.Size = New System.Drawing.Size(14, 13)
        Me.lblRotationAngle.TabIndex = 16
        Me.lblRotationAngle.Text = "0"
        '
        'tbEditRotationAngle
        '
        Me.tbEditRotationAngle.AutoSize = False
        Me.tbEditRotationAngle.LargeChange = 1
        Me.tbEditRotationAngle.Location = New System.Drawing.Point(5, 57)
        Me.tbEditRotationAngle.Maximum = 360
        Me.tbEditRotationAngle.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbEditRotationAngle.Name = "tbEditRotationAngle"
        Me.tbEditRotationAngle.Size = New System.Drawing.Size(125, 23)
        Me.tbEditRotationAngle.TabIndex = 15
        Me.tbEditRotationAngle.Tag = "0"
        Me.tbEditRotationAngle.TickFrequency = 10
        Me.tbEditRotationAngle.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'btnRotate0
        '
        Me.btnRotate0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate0.Location = New System.Drawing.Point(5, 19)
        Me.btnRotate0.Name = "btnRotate0"
        Me.btnRotate0.Size = New System.Drawing.Size(25, 27)
        Me.btnRotate0.TabIndex = 8
        Me.btnRotate0.Text = "0"
        Me.btnRotate0.UseVisualStyleBackColor = True
        '
        'btnRotate90
        '
        Me.btnRotate90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate90.Location = New System.Drawing.Point(29, 19)
        Me.btnRotate90.Name = "btnRotate90"
        Me.btnRotate90.Size = New System.Drawing.Size(29, 27)
        Me.btnRotate90.TabIndex = 9
        Me.btnRotate90.Text = "90"
        Me.btnRotate90.UseVisualStyleBackColor = True
        '
        'btnRotate180
        '
        Me.btnRotate180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate180.Location = New System.Drawing.Point(57, 19)
        Me.btnRotate180.Name = "btnRotate180"
        Me.btnRotate180.Size = New System.Drawing.Size(37, 27)
        Me.btnRotate180.TabIndex = 10
        Me.btnRotate180.Text = "180"
        Me.btnRotate180.UseVisualStyleBackColor = True
        '
        'btnRotate270
        '
        Me.btnRotate270.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate270.Location = New System.Drawing.Point(93, 19)
        Me.btnRotate270.Name = "btnRotate270"
        Me.btnRotate270.Size = New System.Drawing.Size(39, 27)
        Me.btnRotate270.TabIndex = 11
        Me.btnRotate270.Text = "270"
        Me.btnRotate270.UseVisualStyleBackColor = True
        '
        'grbTextColor
        '
        Me.grbTextColor.BackColor = System.Drawing.Color.Transparent
        Me.grbTextColor.Controls.Add(Me.btnTextRed)
        Me.grbTextColor.Controls.Add(Me.btnTextSelectUserColor)
        Me.grbTextColor.Controls.Add(Me.btnTextColorSelected)
        Me.grbTextColor.Controls.Add(Me.btnTextBlack)
        Me.grbTextColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbTextColor.Location = New System.Drawing.Point(11, 12)
        Me.grbTextColor.Name = "grbTextColor"
        Me.grbTextColor.Size = New System.Drawing.Size(140, 63)
        Me.grbTextColor.TabIndex = 55
        Me.grbTextColor.TabStop = False
        Me.grbTextColor.Text = "Color"
        '
        'btnTextRed
        '
        Me.btnTextRed.BackColor = System.Drawing.Color.Red
        Me.btnTextRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextRed.Location = New System.Drawing.Point(37, 21)
        Me.btnTextRed.Name = "btnTextRed"
        Me.btnTextRed.Size = New System.Drawing.Size(30, 30)
        Me.btnTextRed.TabIndex = 30
        Me.btnTextRed.UseVisualStyleBackColor = False
        '
        'btnTextSelectUserColor
        '
        Me.btnTextSelectUserColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTextSelectUserColor.Image = CType(resources.GetObject("btnTextSelectUserColor.Image"), System.Drawing.Image)
        Me.btnTextSelectUserColor.Location = New System.Drawing.Point(107, 21)
        Me.btnTextSelectUserColor.Name = "btnTextSelectUserColor"
        Me.btnTextSelectUserColor.Size = New System.Drawing.Size(21, 30)
        Me.btnTextSelectUserColor.TabIndex = 29
        Me.btnTextSelectUserColor.UseVisualStyleBackColor = True
        '
        'btnTextColorSelected
        '
        Me.btnTextColorSelected.BackColor = System.Drawing.Color.LightGray
        Me.btnTextColorSelected.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextColorSelected.Location = New System.Drawing.Point(75, 21)
        Me.btnTextColorSelected.Name = "btnTextColorSelected"
        Me.btnTextColorSelected.Size = New System.Drawing.Size(30, 30)
        Me.btnTextColorSelected.TabIndex = 27
        Me.btnTextColorSelected.Tag = "220"
        Me.btnTextColorSelected.UseVisualStyleBackColor = False
        '
        'btnTextBlack
        '
        Me.btnTextBlack.BackColor = System.Drawing.Color.Black
        Me.btnTextBlack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextBlack.Location = New System.Drawing.Point(5, 21)
        Me.btnTextBlack.Name = "btnTextBlack"
        Me.btnTextBlack.Size = New System.Drawing.Size(30, 30)
        Me.btnTextBlack.TabIndex = 28
        Me.btnTextBlack.UseVisualStyleBackColor = False
        '
        'btnApply
        '
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(97, 377)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(53, 24)
        Me.btnApply.TabIndex = 57
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(11, 377)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(53, 24)
        Me.btnCancel.TabIndex = 58
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblPreviewGlyph
        '
        Me.lblPreviewGlyph.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPreviewGlyph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPreviewGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviewGlyph.Location = New System.Drawing.Point(11, 238)
        Me.lblPreviewGlyph.Name = "lblPreviewGlyph"
        Me.lblPreviewGlyph.Size = New System.Drawing.Size(140, 18)
        Me.lblPreviewGlyph.TabIndex = 69
        Me.lblPreviewGlyph.Text = "Preview"
        Me.lblPreviewGlyph.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbPreviewText
        '
        Me.pbPreviewText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPreviewText.Location = New System.Drawing.Point(11, 259)
        Me.pbPreviewText.Name = "pbPreviewText"
        Me.pbPreviewText.Size = New System.Drawing.Size(140, 112)
        Me.pbPreviewText.TabIndex = 68
        Me.pbPreviewText.TabStop = False
        '
        'btnEditMirrorText
        '
        Me.btnEditMirrorText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditMirrorText.Location = New System.Drawing.Point(11, 199)
        Me.btnEditMirrorText.Name = "btnEditMirrorText"
        Me.btnEditMirrorText.Size = New System.Drawing.Size(141, 27)
        Me.btnEditMirrorText.TabIndex = 70
        Me.btnEditMirrorText.Text = "Mirror Text"
        Me.btnEditMirrorText.UseVisualStyleBackColor = True
        '
        'chkCenterText
        '
        Me.chkCenterText.AutoSize = True
        Me.chkCenterText.Location = New System.Drawing.Point(16, 176)
        Me.chkCenterText.Name = "chkCenterText"
        Me.chkCenterText.Size = New System.Drawing.Size(81, 17)
        Me.chkCenterText.TabIndex = 133
        Me.chkCenterText.Text = "Center Text"
        Me.chkCenterText.UseVisualStyleBackColor = True
        '
        'lblBottom
        '
        Me.lblBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblBottom.Location = New System.Drawing.Point(0, 374)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(163, 30)
        Me.lblBottom.TabIndex = 134
        Me.lblBottom.Text = "Label1"
        '
        'frmTextProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(163, 403)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblBottom)
        Me.Controls.Add(Me.chkCenterText)
        Me.Controls.Add(Me.btnEditMirrorText)
        Me.Controls.Add(Me.lblPreviewGlyph)
        Me.Controls.Add(Me.pbPreviewText)
        Me.Controls.Add(Me.grbRotationAngle)
        Me.Controls.Add(Me.grbTextColor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTextProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Text Properties"
        Me.TopMost = True
        Me.grbRotationAngle.ResumeLayout(False)
        Me.grbRotationAngle.PerformLayout()
        CType(Me.tbEditRotationAngle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTextColor.ResumeLayout(False)
        CType(Me.pbPreviewText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grbRotationAngle As System.Windows.Forms.GroupBox
    Friend WithEvents btnRotate0 As System.Windows.Forms.Button
    Friend WithEvents btnRotate90 As System.Windows.Forms.Button
    Friend WithEvents btnRotate180 As System.Windows.Forms.Button
    Friend WithEvents btnRotate270 As System.Windows.Forms.Button
    Friend WithEvents grbTextColor As System.Windows.Forms.GroupBox
    Friend WithEvents btnTextRed As System.Windows.Forms.Button
    Friend WithEvents btnTextSelectUserColor As System.Windows.Forms.Button
    Friend WithEvents btnTextColorSelected As System.Windows.Forms.Button
    Friend WithEvents btnTextBlack As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents cd As System.Windows.Forms.ColorDialog
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblPreviewGlyph As System.Windows.Forms.Label
    Friend WithEvents pbPreviewText As System.Windows.Forms.PictureBox
    Friend WithEvents tbEditRotationAngle As System.Windows.Forms.TrackBar
    Friend WithEvents lblRotationAngle As System.Windows.Forms.Label
    Friend WithEvents btnEditMirrorText As System.Windows.Forms.Button
    Friend WithEvents chkCenterText As System.Windows.Forms.CheckBox
    Friend WithEvents lblBottom As System.Windows.Forms.Label

End Class
