<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditProperties))
        Me.gbEditGlyph = New System.Windows.Forms.GroupBox()
        Me.btnHieroGlyphs = New System.Windows.Forms.Button()
        Me.tbEditGlyph = New System.Windows.Forms.TextBox()
        Me.gbEditRotationAngle = New System.Windows.Forms.GroupBox()
        Me.btnRotate0 = New System.Windows.Forms.Button()
        Me.tbEditRotationAngle = New System.Windows.Forms.TrackBar()
        Me.btnRotate90 = New System.Windows.Forms.Button()
        Me.btnRotate180 = New System.Windows.Forms.Button()
        Me.btnRotate270 = New System.Windows.Forms.Button()
        Me.gbEditFontSize = New System.Windows.Forms.GroupBox()
        Me.lblFontSize = New System.Windows.Forms.Label()
        Me.nudEditFontSize = New System.Windows.Forms.NumericUpDown()
        Me.grbEditDesign = New System.Windows.Forms.GroupBox()
        Me.rbEditDesignNone = New System.Windows.Forms.RadioButton()
        Me.btnEditFilledGlyph = New System.Windows.Forms.Button()
        Me.rbEditDesignStandardBold = New System.Windows.Forms.RadioButton()
        Me.rbEditDesignFilled = New System.Windows.Forms.RadioButton()
        Me.rbEditDesignOutline = New System.Windows.Forms.RadioButton()
        Me.rbEditDesignStandard = New System.Windows.Forms.RadioButton()
        Me.grbEditLineWidth = New System.Windows.Forms.GroupBox()
        Me.tbEditLineWidth = New System.Windows.Forms.TrackBar()
        Me.grbEditAlpha = New System.Windows.Forms.GroupBox()
        Me.tbEditAlpha = New System.Windows.Forms.TrackBar()
        Me.gbTransparency = New System.Windows.Forms.GroupBox()
        Me.rbTransparenscyNo = New System.Windows.Forms.RadioButton()
        Me.rbTransparenscyYes = New System.Windows.Forms.RadioButton()
        Me.gbEditMultiSelectedFontSize = New System.Windows.Forms.GroupBox()
        Me.btnEditMultiSelectedFontSize = New System.Windows.Forms.Button()
        Me.nudEditMultiSelectedFontSize = New System.Windows.Forms.NumericUpDown()
        Me.gbEditGlyph.SuspendLayout()
        Me.gbEditRotationAngle.SuspendLayout()
        CType(Me.tbEditRotationAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEditFontSize.SuspendLayout()
        CType(Me.nudEditFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbEditDesign.SuspendLayout()
        Me.grbEditLineWidth.SuspendLayout()
        CType(Me.tbEditLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbEditAlpha.SuspendLayout()
        CType(Me.tbEditAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTransparency.SuspendLayout()
        Me.gbEditMultiSelectedFontSize.SuspendLayout()
        CType(Me.nudEditMultiSelectedFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'gbEditGlyph
        Me.gbEditGlyph.Controls.Add(Me.btnHieroGlyphs)
        Me.gbEditGlyph.Controls.Add(Me.tbEditGlyph)
        Me.gbEditGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEditGlyph.Location = New System.Drawing.Point(11, 12)
        Me.gbEditGlyph.Name = "gbEditGlyph"
        Me.gbEditGlyph.Size = New System.Drawing.Size(148, 56)
        Me.gbEditGlyph.TabIndex = 65
        Me.gbEditGlyph.TabStop = False
        Me.gbEditGlyph.Text = "New Glyph"
        Me.gbEditGlyph.Visible = False
        'btnHieroGlyphs
        Me.btnHieroGlyphs.Image = CType(resources.GetObject("btnHieroGlyphs.Image"), System.Drawing.Image)
        Me.btnHieroGlyphs.Location = New System.Drawing.Point(117, 19)
        Me.btnHieroGlyphs.Name = "btnHieroGlyphs"
        Me.btnHieroGlyphs.Size = New System.Drawing.Size(25, 25)
        Me.btnHieroGlyphs.TabIndex = 66
        Me.btnHieroGlyphs.UseVisualStyleBackColor = True
        'tbEditGlyph
        Me.tbEditGlyph.BackColor = System.Drawing.SystemColors.Info
        Me.tbEditGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbEditGlyph.Location = New System.Drawing.Point(10, 19)
        Me.tbEditGlyph.Name = "tbEditGlyph"
        Me.tbEditGlyph.Size = New System.Drawing.Size(101, 24)
        Me.tbEditGlyph.TabIndex = 0
        'gbEditRotationAngle
        Me.gbEditRotationAngle.Controls.Add(Me.btnRotate0)
        Me.gbEditRotationAngle.Controls.Add(Me.tbEditRotationAngle)
        Me.gbEditRotationAngle.Controls.Add(Me.btnRotate90)
        Me.gbEditRotationAngle.Controls.Add(Me.btnRotate180)
        Me.gbEditRotationAngle.Controls.Add(Me.btnRotate270)
        Me.gbEditRotationAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEditRotationAngle.Location = New System.Drawing.Point(11, 140)
        Me.gbEditRotationAngle.Name = "gbEditRotationAngle"
        Me.gbEditRotationAngle.Size = New System.Drawing.Size(140, 80)
        Me.gbEditRotationAngle.TabIndex = 67
        Me.gbEditRotationAngle.TabStop = False
        Me.gbEditRotationAngle.Text = "Rotation Angle: 0"
        Me.gbEditRotationAngle.Visible = False
        'btnRotate0
        Me.btnRotate0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate0.Location = New System.Drawing.Point(6, 19)
        Me.btnRotate0.Name = "btnRotate0"
        Me.btnRotate0.Size = New System.Drawing.Size(25, 27)
        Me.btnRotate0.TabIndex = 68
        Me.btnRotate0.Text = "0"
        Me.btnRotate0.UseVisualStyleBackColor = True
        'tbEditRotationAngle
        Me.tbEditRotationAngle.AutoSize = False
        Me.tbEditRotationAngle.LargeChange = 1
        Me.tbEditRotationAngle.Location = New System.Drawing.Point(6, 52)
        Me.tbEditRotationAngle.Maximum = 360
        Me.tbEditRotationAngle.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbEditRotationAngle.Name = "tbEditRotationAngle"
        Me.tbEditRotationAngle.Size = New System.Drawing.Size(125, 23)
        Me.tbEditRotationAngle.TabIndex = 14
        Me.tbEditRotationAngle.Tag = "0"
        Me.tbEditRotationAngle.TickFrequency = 10
        Me.tbEditRotationAngle.TickStyle = System.Windows.Forms.TickStyle.None
        'btnRotate90
        Me.btnRotate90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate90.Location = New System.Drawing.Point(30, 19)
        Me.btnRotate90.Name = "btnRotate90"
        Me.btnRotate90.Size = New System.Drawing.Size(29, 27)
        Me.btnRotate90.TabIndex = 69
        Me.btnRotate90.Text = "90"
        Me.btnRotate90.UseVisualStyleBackColor = True
        'btnRotate180
        Me.btnRotate180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate180.Location = New System.Drawing.Point(58, 19)
        Me.btnRotate180.Name = "btnRotate180"
        Me.btnRotate180.Size = New System.Drawing.Size(37, 27)
        Me.btnRotate180.TabIndex = 70
        Me.btnRotate180.Text = "180"
        Me.btnRotate180.UseVisualStyleBackColor = True
        'btnRotate270
        Me.btnRotate270.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate270.Location = New System.Drawing.Point(94, 19)
        Me.btnRotate270.Name = "btnRotate270"
        Me.btnRotate270.Size = New System.Drawing.Size(39, 27)
        Me.btnRotate270.TabIndex = 71
        Me.btnRotate270.Text = "270"
        Me.btnRotate270.UseVisualStyleBackColor = True
        'gbEditFontSize
        Me.gbEditFontSize.Controls.Add(Me.lblFontSize)
        Me.gbEditFontSize.Controls.Add(Me.nudEditFontSize)
        Me.gbEditFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEditFontSize.Location = New System.Drawing.Point(11, 74)
        Me.gbEditFontSize.Name = "gbEditFontSize"
        Me.gbEditFontSize.Size = New System.Drawing.Size(140, 60)
        Me.gbEditFontSize.TabIndex = 66
        Me.gbEditFontSize.TabStop = False
        Me.gbEditFontSize.Tag = ""
        Me.gbEditFontSize.Text = "Edit Font Size: "
        Me.gbEditFontSize.Visible = False
        'lblFontSize
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Location = New System.Drawing.Point(11, 30)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(60, 13)
        Me.lblFontSize.TabIndex = 71
        Me.lblFontSize.Text = "Font Size"
        'nudEditFontSize
        Me.nudEditFontSize.Location = New System.Drawing.Point(80, 27)
        Me.nudEditFontSize.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nudEditFontSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudEditFontSize.Name = "nudEditFontSize"
        Me.nudEditFontSize.Size = New System.Drawing.Size(53, 20)
        Me.nudEditFontSize.TabIndex = 70
        Me.nudEditFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudEditFontSize.Value = New Decimal(New Integer() {22, 0, 0, 0})
        'grbEditDesign
        Me.grbEditDesign.Controls.Add(Me.rbEditDesignNone)
        Me.grbEditDesign.Controls.Add(Me.btnEditFilledGlyph)
        Me.grbEditDesign.Controls.Add(Me.rbEditDesignStandardBold)
        Me.grbEditDesign.Controls.Add(Me.rbEditDesignFilled)
        Me.grbEditDesign.Controls.Add(Me.rbEditDesignOutline)
        Me.grbEditDesign.Controls.Add(Me.rbEditDesignStandard)
        Me.grbEditDesign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbEditDesign.Location = New System.Drawing.Point(11, 226)
        Me.grbEditDesign.Name = "grbEditDesign"
        Me.grbEditDesign.Size = New System.Drawing.Size(140, 116)
        Me.grbEditDesign.TabIndex = 72
        Me.grbEditDesign.TabStop = False
        Me.grbEditDesign.Text = "Style"
        Me.grbEditDesign.Visible = False
        'rbEditDesignNone
        Me.rbEditDesignNone.Location = New System.Drawing.Point(86, 65)
        Me.rbEditDesignNone.Name = "rbEditDesignNone"
        Me.rbEditDesignNone.Size = New System.Drawing.Size(44, 16)
        Me.rbEditDesignNone.TabIndex = 5
        Me.rbEditDesignNone.TabStop = True
        Me.rbEditDesignNone.Text = "No"
        Me.rbEditDesignNone.UseVisualStyleBackColor = True
        Me.rbEditDesignNone.Visible = False
        'btnEditFilledGlyph
        Me.btnEditFilledGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditFilledGlyph.Location = New System.Drawing.Point(85, 84)
        Me.btnEditFilledGlyph.Name = "btnEditFilledGlyph"
        Me.btnEditFilledGlyph.Size = New System.Drawing.Size(44, 25)
        Me.btnEditFilledGlyph.TabIndex = 4
        Me.btnEditFilledGlyph.Text = "Edit"
        Me.btnEditFilledGlyph.UseVisualStyleBackColor = True
        Me.btnEditFilledGlyph.Visible = False
        'rbEditDesignStandardBold
        Me.rbEditDesignStandardBold.AutoSize = True
        Me.rbEditDesignStandardBold.Location = New System.Drawing.Point(19, 39)
        Me.rbEditDesignStandardBold.Name = "rbEditDesignStandardBold"
        Me.rbEditDesignStandardBold.Size = New System.Drawing.Size(105, 17)
        Me.rbEditDesignStandardBold.TabIndex = 3
        Me.rbEditDesignStandardBold.Text = "Standard Bold"
        Me.rbEditDesignStandardBold.UseVisualStyleBackColor = True
        'rbEditDesignFilled
        Me.rbEditDesignFilled.AutoSize = True
        Me.rbEditDesignFilled.Location = New System.Drawing.Point(19, 88)
        Me.rbEditDesignFilled.Name = "rbEditDesignFilled"
        Me.rbEditDesignFilled.Size = New System.Drawing.Size(55, 17)
        Me.rbEditDesignFilled.TabIndex = 2
        Me.rbEditDesignFilled.Text = "Filled"
        Me.rbEditDesignFilled.UseVisualStyleBackColor = True
        'rbEditDesignOutline
        Me.rbEditDesignOutline.AutoSize = True
        Me.rbEditDesignOutline.Location = New System.Drawing.Point(19, 64)
        Me.rbEditDesignOutline.Name = "rbEditDesignOutline"
        Me.rbEditDesignOutline.Size = New System.Drawing.Size(65, 17)
        Me.rbEditDesignOutline.TabIndex = 1
        Me.rbEditDesignOutline.Text = "Outline"
        Me.rbEditDesignOutline.UseVisualStyleBackColor = True
        'rbEditDesignStandard
        Me.rbEditDesignStandard.AutoSize = True
        Me.rbEditDesignStandard.Checked = True
        Me.rbEditDesignStandard.Location = New System.Drawing.Point(19, 16)
        Me.rbEditDesignStandard.Name = "rbEditDesignStandard"
        Me.rbEditDesignStandard.Size = New System.Drawing.Size(76, 17)
        Me.rbEditDesignStandard.TabIndex = 0
        Me.rbEditDesignStandard.TabStop = True
        Me.rbEditDesignStandard.Text = "Standard"
        Me.rbEditDesignStandard.UseVisualStyleBackColor = True
        'grbEditLineWidth
        Me.grbEditLineWidth.Controls.Add(Me.tbEditLineWidth)
        Me.grbEditLineWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbEditLineWidth.Location = New System.Drawing.Point(11, 348)
        Me.grbEditLineWidth.Name = "grbEditLineWidth"
        Me.grbEditLineWidth.Size = New System.Drawing.Size(140, 57)
        Me.grbEditLineWidth.TabIndex = 74
        Me.grbEditLineWidth.TabStop = False
        Me.grbEditLineWidth.Text = "Line Width: 0.5"
        'tbEditLineWidth
        Me.tbEditLineWidth.AutoSize = False
        Me.tbEditLineWidth.BackColor = System.Drawing.SystemColors.Control
        Me.tbEditLineWidth.LargeChange = 1
        Me.tbEditLineWidth.Location = New System.Drawing.Point(3, 19)
        Me.tbEditLineWidth.Minimum = 1
        Me.tbEditLineWidth.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbEditLineWidth.Name = "tbEditLineWidth"
        Me.tbEditLineWidth.Size = New System.Drawing.Size(132, 30)
        Me.tbEditLineWidth.TabIndex = 15
        Me.tbEditLineWidth.Tag = "0"
        Me.tbEditLineWidth.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.tbEditLineWidth.Value = 1
        'grbEditAlpha
        Me.grbEditAlpha.Controls.Add(Me.tbEditAlpha)
        Me.grbEditAlpha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbEditAlpha.Location = New System.Drawing.Point(11, 411)
        Me.grbEditAlpha.Name = "grbEditAlpha"
        Me.grbEditAlpha.Size = New System.Drawing.Size(140, 57)
        Me.grbEditAlpha.TabIndex = 75
        Me.grbEditAlpha.TabStop = False
        Me.grbEditAlpha.Text = "Alpha:"
        'tbEditAlpha
        Me.tbEditAlpha.AutoSize = False
        Me.tbEditAlpha.BackColor = System.Drawing.SystemColors.Control
        Me.tbEditAlpha.LargeChange = 1
        Me.tbEditAlpha.Location = New System.Drawing.Point(3, 19)
        Me.tbEditAlpha.Maximum = 100
        Me.tbEditAlpha.Minimum = 10
        Me.tbEditAlpha.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbEditAlpha.Name = "tbEditAlpha"
        Me.tbEditAlpha.Size = New System.Drawing.Size(132, 30)
        Me.tbEditAlpha.TabIndex = 15
        Me.tbEditAlpha.Tag = "0"
        Me.tbEditAlpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbEditAlpha.Value = 100
        'gbTransparency
        Me.gbTransparency.Controls.Add(Me.rbTransparenscyNo)
        Me.gbTransparency.Controls.Add(Me.rbTransparenscyYes)
        Me.gbTransparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTransparency.Location = New System.Drawing.Point(10, 474)
        Me.gbTransparency.Name = "gbTransparency"
        Me.gbTransparency.Size = New System.Drawing.Size(141, 88)
        Me.gbTransparency.TabIndex = 76
        Me.gbTransparency.TabStop = False
        Me.gbTransparency.Text = "Transparent Background"
        'rbTransparenscyNo
        Me.rbTransparenscyNo.AutoSize = True
        Me.rbTransparenscyNo.Location = New System.Drawing.Point(13, 57)
        Me.rbTransparenscyNo.Name = "rbTransparenscyNo"
        Me.rbTransparenscyNo.Size = New System.Drawing.Size(41, 17)
        Me.rbTransparenscyNo.TabIndex = 1
        Me.rbTransparenscyNo.Text = "No"
        Me.rbTransparenscyNo.UseVisualStyleBackColor = True
        'rbTransparenscyYes
        Me.rbTransparenscyYes.AutoSize = True
        Me.rbTransparenscyYes.Checked = True
        Me.rbTransparenscyYes.Location = New System.Drawing.Point(13, 34)
        Me.rbTransparenscyYes.Name = "rbTransparenscyYes"
        Me.rbTransparenscyYes.Size = New System.Drawing.Size(46, 17)
        Me.rbTransparenscyYes.TabIndex = 0
        Me.rbTransparenscyYes.TabStop = True
        Me.rbTransparenscyYes.Text = "Yes"
        Me.rbTransparenscyYes.UseVisualStyleBackColor = True
        'gbEditMultiSelectedFontSize
        Me.gbEditMultiSelectedFontSize.Controls.Add(Me.btnEditMultiSelectedFontSize)
        Me.gbEditMultiSelectedFontSize.Controls.Add(Me.nudEditMultiSelectedFontSize)
        Me.gbEditMultiSelectedFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEditMultiSelectedFontSize.Location = New System.Drawing.Point(10, 568)
        Me.gbEditMultiSelectedFontSize.Name = "gbEditMultiSelectedFontSize"
        Me.gbEditMultiSelectedFontSize.Size = New System.Drawing.Size(140, 55)
        Me.gbEditMultiSelectedFontSize.TabIndex = 76
        Me.gbEditMultiSelectedFontSize.TabStop = False
        Me.gbEditMultiSelectedFontSize.Text = "Glyph Font Size ±"
        'btnEditMultiSelectedFontSize
        Me.btnEditMultiSelectedFontSize.Location = New System.Drawing.Point(10, 20)
        Me.btnEditMultiSelectedFontSize.Name = "btnEditMultiSelectedFontSize"
        Me.btnEditMultiSelectedFontSize.Size = New System.Drawing.Size(65, 22)
        Me.btnEditMultiSelectedFontSize.TabIndex = 74
        Me.btnEditMultiSelectedFontSize.Text = "Apply"
        Me.btnEditMultiSelectedFontSize.UseVisualStyleBackColor = True
        'nudEditMultiSelectedFontSize
        Me.nudEditMultiSelectedFontSize.Location = New System.Drawing.Point(81, 22)
        Me.nudEditMultiSelectedFontSize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudEditMultiSelectedFontSize.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudEditMultiSelectedFontSize.Name = "nudEditMultiSelectedFontSize"
        Me.nudEditMultiSelectedFontSize.Size = New System.Drawing.Size(44, 20)
        Me.nudEditMultiSelectedFontSize.TabIndex = 73
        Me.nudEditMultiSelectedFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudEditMultiSelectedFontSize.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        'frmEditProperties
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(163, 633)
        Me.Controls.Add(Me.gbEditMultiSelectedFontSize)
        Me.Controls.Add(Me.gbTransparency)
        Me.Controls.Add(Me.grbEditAlpha)
        Me.Controls.Add(Me.grbEditLineWidth)
        Me.Controls.Add(Me.grbEditDesign)
        Me.Controls.Add(Me.gbEditRotationAngle)
        Me.Controls.Add(Me.gbEditFontSize)
        Me.Controls.Add(Me.gbEditGlyph)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edit Property"
        Me.gbEditGlyph.ResumeLayout(False)
        Me.gbEditGlyph.PerformLayout()
        Me.gbEditRotationAngle.ResumeLayout(False)
        CType(Me.tbEditRotationAngle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEditFontSize.ResumeLayout(False)
        Me.gbEditFontSize.PerformLayout()
        CType(Me.nudEditFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbEditDesign.ResumeLayout(False)
        Me.grbEditDesign.PerformLayout()
        Me.grbEditLineWidth.ResumeLayout(False)
        CType(Me.tbEditLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbEditAlpha.ResumeLayout(False)
        CType(Me.tbEditAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTransparency.ResumeLayout(False)
        Me.gbTransparency.PerformLayout()
        Me.gbEditMultiSelectedFontSize.ResumeLayout(False)
        CType(Me.nudEditMultiSelectedFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbEditGlyph As System.Windows.Forms.GroupBox
    Friend WithEvents tbEditGlyph As System.Windows.Forms.TextBox
    Friend WithEvents btnHieroGlyphs As System.Windows.Forms.Button
    Friend WithEvents gbEditRotationAngle As System.Windows.Forms.GroupBox
    Friend WithEvents tbEditRotationAngle As System.Windows.Forms.TrackBar
    Friend WithEvents gbEditFontSize As System.Windows.Forms.GroupBox
    Friend WithEvents btnRotate0 As System.Windows.Forms.Button
    Friend WithEvents btnRotate90 As System.Windows.Forms.Button
    Friend WithEvents btnRotate180 As System.Windows.Forms.Button
    Friend WithEvents btnRotate270 As System.Windows.Forms.Button
    Friend WithEvents nudEditFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents grbEditDesign As System.Windows.Forms.GroupBox
    Friend WithEvents rbEditDesignFilled As System.Windows.Forms.RadioButton
    Friend WithEvents rbEditDesignOutline As System.Windows.Forms.RadioButton
    Friend WithEvents rbEditDesignStandard As System.Windows.Forms.RadioButton
    Friend WithEvents grbEditLineWidth As System.Windows.Forms.GroupBox
    Friend WithEvents tbEditLineWidth As System.Windows.Forms.TrackBar
    Friend WithEvents rbEditDesignStandardBold As System.Windows.Forms.RadioButton
    Friend WithEvents btnEditFilledGlyph As System.Windows.Forms.Button
    Friend WithEvents grbEditAlpha As System.Windows.Forms.GroupBox
    Friend WithEvents tbEditAlpha As System.Windows.Forms.TrackBar
    Friend WithEvents gbTransparency As System.Windows.Forms.GroupBox
    Friend WithEvents rbTransparenscyNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbTransparenscyYes As System.Windows.Forms.RadioButton
    Friend WithEvents gbEditMultiSelectedFontSize As System.Windows.Forms.GroupBox
    Friend WithEvents nudEditMultiSelectedFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnEditMultiSelectedFontSize As System.Windows.Forms.Button
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents rbEditDesignNone As System.Windows.Forms.RadioButton
End Class
