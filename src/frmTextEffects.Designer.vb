<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTextEffects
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
        Me.cbFontNames = New System.Windows.Forms.ComboBox()
        Me.cbFontStyle = New System.Windows.Forms.ComboBox()
        Me.cbFontSizes = New System.Windows.Forms.ComboBox()
        Me.tbInputText = New System.Windows.Forms.TextBox()
        Me.lblGradientText = New System.Windows.Forms.Label()
        Me.btnShadow = New System.Windows.Forms.Button()
        Me.nudShadow = New System.Windows.Forms.NumericUpDown()
        Me.lblShadowDepth = New System.Windows.Forms.Label()
        Me.btnShadowDark = New System.Windows.Forms.Button()
        Me.btnShadowLight = New System.Windows.Forms.Button()
        Me.gbOutline = New System.Windows.Forms.GroupBox()
        Me.btnOutline = New System.Windows.Forms.Button()
        Me.btnFillingColor = New System.Windows.Forms.Button()
        Me.nudLineWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.btnLineColor = New System.Windows.Forms.Button()
        Me.gbNormal = New System.Windows.Forms.GroupBox()
        Me.lblSeparator = New System.Windows.Forms.Label()
        Me.rbOutline = New System.Windows.Forms.RadioButton()
        Me.rbNormal = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.vsbText = New System.Windows.Forms.VScrollBar()
        Me.picFontSigns = New System.Windows.Forms.PictureBox()
        Me.grbFonts = New System.Windows.Forms.GroupBox()
        Me.cbSubFonts = New System.Windows.Forms.ComboBox()
        Me.grp = New System.Windows.Forms.GroupBox()
        Me.picTextEffects = New System.Windows.Forms.PictureBox()
        Me.lblGradientTextPreview = New System.Windows.Forms.Label()
        Me.lblZoomTitle = New System.Windows.Forms.Label()
        Me.lblZoom = New System.Windows.Forms.Label()
        Me.lblBottom = New System.Windows.Forms.Label()
        CType(Me.nudShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOutline.SuspendLayout()
        CType(Me.nudLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNormal.SuspendLayout()
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbFonts.SuspendLayout()
        Me.grp.SuspendLayout()
        CType(Me.picTextEffects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbFontNames
        '
        Me.cbFontNames.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbFontNames.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFontNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontNames.FormattingEnabled = True
        Me.cbFontNames.Location = New System.Drawing.Point(5, 16)
        Me.cbFontNames.Name = "cbFontNames"
        Me.cbFontNames.Size = New System.Drawing.Size(127, 21)
        Me.cbFontNames.Sorted = True
        Me.cbFontNames.TabIndex = 63
        '
        'cbFontStyle
        '
        Me.cbFontStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontStyle.FormattingEnabled = True
        Me.cbFontStyle.Location = New System.Drawing.Point(58, 69)
        Me.cbFontStyle.Name = "cbFontStyle"
        Me.cbFontStyle.Size = New System.Drawing.Size(74, 21)
        Me.cbFontStyle.TabIndex = 65
        '
        'cbFontSizes
        '
        Me.cbFontSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontSizes.FormattingEnabled = True
        Me.cbFontSizes.Location = New System.Drawing.Point(6, 69)
        Me.cbFontSizes.Name = "cbFontSizes"
        Me.cbFontSizes.Size = New System.Drawing.Size(46, 21)
        Me.cbFontSizes.TabIndex = 64
        '
        'tbInputText
        '
        Me.tbInputText.Font = New System.Drawing.Font("Arial Unicode MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbInputText.Location = New System.Drawing.Point(12, 27)
        Me.tbInputText.Name = "tbInputText"
        Me.tbInputText.Size = New System.Drawing.Size(360, 33)
        Me.tbInputText.TabIndex = 65
        '
        'lblGradientText
        '
        Me.lblGradientText.AutoSize = True
        Me.lblGradientText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGradientText.Location = New System.Drawing.Point(12, 9)
        Me.lblGradientText.Name = "lblGradientText"
        Me.lblGradientText.Size = New System.Drawing.Size(65, 13)
        Me.lblGradientText.TabIndex = 64
        Me.lblGradientText.Text = "Input Text"
        '
        'btnShadow
        '
        Me.btnShadow.BackColor = System.Drawing.Color.Transparent
        Me.btnShadow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShadow.Location = New System.Drawing.Point(67, 10)
        Me.btnShadow.Name = "btnShadow"
        Me.btnShadow.Size = New System.Drawing.Size(92, 24)
        Me.btnShadow.TabIndex = 63
        Me.btnShadow.Text = "Shadow"
        Me.btnShadow.UseVisualStyleBackColor = False
        '
        'nudShadow
        '
        Me.nudShadow.Location = New System.Drawing.Point(117, 73)
        Me.nudShadow.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudShadow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudShadow.Name = "nudShadow"
        Me.nudShadow.Size = New System.Drawing.Size(43, 20)
        Me.nudShadow.TabIndex = 62
        Me.nudShadow.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lblShadowDepth
        '
        Me.lblShadowDepth.AutoSize = True
        Me.lblShadowDepth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShadowDepth.Location = New System.Drawing.Point(70, 75)
        Me.lblShadowDepth.Name = "lblShadowDepth"
        Me.lblShadowDepth.Size = New System.Drawing.Size(41, 13)
        Me.lblShadowDepth.TabIndex = 61
        Me.lblShadowDepth.Text = "Depth"
        '
        'btnShadowDark
        '
        Me.btnShadowDark.BackColor = System.Drawing.Color.Transparent
        Me.btnShadowDark.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShadowDark.Location = New System.Drawing.Point(67, 37)
        Me.btnShadowDark.Name = "btnShadowDark"
        Me.btnShadowDark.Size = New System.Drawing.Size(44, 24)
        Me.btnShadowDark.TabIndex = 60
        Me.btnShadowDark.Text = "Dark"
        Me.btnShadowDark.UseVisualStyleBackColor = False
        '
        'btnShadowLight
        '
        Me.btnShadowLight.BackColor = System.Drawing.Color.Transparent
        Me.btnShadowLight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShadowLight.Location = New System.Drawing.Point(117, 37)
        Me.btnShadowLight.Name = "btnShadowLight"
        Me.btnShadowLight.Size = New System.Drawing.Size(42, 24)
        Me.btnShadowLight.TabIndex = 59
        Me.btnShadowLight.Text = "Light"
        Me.btnShadowLight.UseVisualStyleBackColor = False
        '
        'gbOutline
        '
        Me.gbOutline.Controls.Add(Me.btnOutline)
        Me.gbOutline.Controls.Add(Me.btnFillingColor)
        Me.gbOutline.Controls.Add(Me.nudLineWidth)
        Me.gbOutline.Controls.Add(Me.lblWidth)
        Me.gbOutline.Location = New System.Drawing.Point(533, 165)
        Me.gbOutline.Name = "gbOutline"
        Me.gbOutline.Size = New System.Drawing.Size(192, 74)
        Me.gbOutline.TabIndex = 74
        Me.gbOutline.TabStop = False
        Me.gbOutline.Visible = False
        '
        'btnOutline
        '
        Me.btnOutline.Location = New System.Drawing.Point(13, 14)
        Me.btnOutline.Name = "btnOutline"
        Me.btnOutline.Size = New System.Drawing.Size(72, 22)
        Me.btnOutline.TabIndex = 76
        Me.btnOutline.Text = "Outer Line"
        Me.btnOutline.UseVisualStyleBackColor = True
        '
        'btnFillingColor
        '
        Me.btnFillingColor.Location = New System.Drawing.Point(13, 44)
        Me.btnFillingColor.Name = "btnFillingColor"
        Me.btnFillingColor.Size = New System.Drawing.Size(72, 22)
        Me.btnFillingColor.TabIndex = 0
        Me.btnFillingColor.Text = "Filling"
        Me.btnFillingColor.UseVisualStyleBackColor = True
        '
        'nudLineWidth
        '
        Me.nudLineWidth.Location = New System.Drawing.Point(127, 17)
        Me.nudLineWidth.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLineWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLineWidth.Name = "nudLineWidth"
        Me.nudLineWidth.Size = New System.Drawing.Size(45, 20)
        Me.nudLineWidth.TabIndex = 75
        Me.nudLineWidth.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWidth.Location = New System.Drawing.Point(91, 20)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(35, 13)
        Me.lblWidth.TabIndex = 74
        Me.lblWidth.Text = "Width"
        '
        'btnLineColor
        '
        Me.btnLineColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnLineColor.Location = New System.Drawing.Point(6, 10)
        Me.btnLineColor.Name = "btnLineColor"
        Me.btnLineColor.Size = New System.Drawing.Size(46, 39)
        Me.btnLineColor.TabIndex = 80
        Me.btnLineColor.Text = "Filling"
        Me.btnLineColor.UseVisualStyleBackColor = True
        '
        'gbNormal
        '
        Me.gbNormal.Controls.Add(Me.lblSeparator)
        Me.gbNormal.Controls.Add(Me.nudShadow)
        Me.gbNormal.Controls.Add(Me.lblShadowDepth)
        Me.gbNormal.Controls.Add(Me.btnLineColor)
        Me.gbNormal.Controls.Add(Me.btnShadow)
        Me.gbNormal.Controls.Add(Me.btnShadowLight)
        Me.gbNormal.Controls.Add(Me.btnShadowDark)
        Me.gbNormal.Location = New System.Drawing.Point(533, 62)
        Me.gbNormal.Name = "gbNormal"
        Me.gbNormal.Size = New System.Drawing.Size(189, 100)
        Me.gbNormal.TabIndex = 75
        Me.gbNormal.TabStop = False
        '
        'lblSeparator
        '
        Me.lblSeparator.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblSeparator.Font = New System.Drawing.Font("Microsoft Sans Serif", 2.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeparator.Location = New System.Drawing.Point(58, 10)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(3, 89)
        Me.lblSeparator.TabIndex = 81
        '
        'rbOutline
        '
        Me.rbOutline.AutoSize = True
        Me.rbOutline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOutline.Location = New System.Drawing.Point(109, 19)
        Me.rbOutline.Name = "rbOutline"
        Me.rbOutline.Size = New System.Drawing.Size(58, 17)
        Me.rbOutline.TabIndex = 1
        Me.rbOutline.TabStop = True
        Me.rbOutline.Text = "Outline"
        Me.rbOutline.UseVisualStyleBackColor = True
        '
        'rbNormal
        '
        Me.rbNormal.AutoSize = True
        Me.rbNormal.Checked = True
        Me.rbNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNormal.Location = New System.Drawing.Point(23, 19)
        Me.rbNormal.Name = "rbNormal"
        Me.rbNormal.Size = New System.Drawing.Size(64, 17)
        Me.rbNormal.TabIndex = 0
        Me.rbNormal.TabStop = True
        Me.rbNormal.Text = "Shadow"
        Me.rbNormal.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(12, 416)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(53, 24)
        Me.btnCancel.TabIndex = 58
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(665, 416)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(53, 24)
        Me.btnApply.TabIndex = 57
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'vsbText
        '
        Me.vsbText.LargeChange = 5
        Me.vsbText.Location = New System.Drawing.Point(113, 96)
        Me.vsbText.Maximum = 5000
        Me.vsbText.Minimum = 32
        Me.vsbText.Name = "vsbText"
        Me.vsbText.Size = New System.Drawing.Size(19, 257)
        Me.vsbText.SmallChange = 5
        Me.vsbText.TabIndex = 84
        Me.vsbText.Value = 32
        '
        'picFontSigns
        '
        Me.picFontSigns.BackColor = System.Drawing.Color.White
        Me.picFontSigns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontSigns.Location = New System.Drawing.Point(6, 96)
        Me.picFontSigns.Name = "picFontSigns"
        Me.picFontSigns.Size = New System.Drawing.Size(107, 284)
        Me.picFontSigns.TabIndex = 83
        Me.picFontSigns.TabStop = False
        '
        'grbFonts
        '
        Me.grbFonts.Controls.Add(Me.cbFontStyle)
        Me.grbFonts.Controls.Add(Me.vsbText)
        Me.grbFonts.Controls.Add(Me.cbFontNames)
        Me.grbFonts.Controls.Add(Me.picFontSigns)
        Me.grbFonts.Controls.Add(Me.cbFontSizes)
        Me.grbFonts.Controls.Add(Me.cbSubFonts)
        Me.grbFonts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbFonts.Location = New System.Drawing.Point(378, 12)
        Me.grbFonts.Name = "grbFonts"
        Me.grbFonts.Size = New System.Drawing.Size(140, 386)
        Me.grbFonts.TabIndex = 85
        Me.grbFonts.TabStop = False
        Me.grbFonts.Text = "Fonts"
        '
        'cbSubFonts
        '
        Me.cbSubFonts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbSubFonts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbSubFonts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSubFonts.FormattingEnabled = True
        Me.cbSubFonts.Location = New System.Drawing.Point(5, 43)
        Me.cbSubFonts.Name = "cbSubFonts"
        Me.cbSubFonts.Size = New System.Drawing.Size(127, 21)
        Me.cbSubFonts.TabIndex = 52
        '
        'grp
        '
        Me.grp.Controls.Add(Me.rbNormal)
        Me.grp.Controls.Add(Me.rbOutline)
        Me.grp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp.Location = New System.Drawing.Point(533, 12)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(189, 48)
        Me.grp.TabIndex = 86
        Me.grp.TabStop = False
        Me.grp.Text = "Effect"
        '
        'picTextEffects
        '
        Me.picTextEffects.BackColor = System.Drawing.Color.White
        Me.picTextEffects.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTextEffects.Location = New System.Drawing.Point(12, 88)
        Me.picTextEffects.Name = "picTextEffects"
        Me.picTextEffects.Size = New System.Drawing.Size(360, 310)
        Me.picTextEffects.TabIndex = 68
        Me.picTextEffects.TabStop = False
        '
        'lblGradientTextPreview
        '
        Me.lblGradientTextPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.lblGradientTextPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGradientTextPreview.Location = New System.Drawing.Point(12, 67)
        Me.lblGradientTextPreview.Name = "lblGradientTextPreview"
        Me.lblGradientTextPreview.Size = New System.Drawing.Size(360, 18)
        Me.lblGradientTextPreview.TabIndex = 69
        Me.lblGradientTextPreview.Text = "Preview"
        Me.lblGradientTextPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZoomTitle
        '
        Me.lblZoomTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZoomTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblZoomTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZoomTitle.ForeColor = System.Drawing.Color.Black
        Me.lblZoomTitle.Location = New System.Drawing.Point(532, 242)
        Me.lblZoomTitle.Name = "lblZoomTitle"
        Me.lblZoomTitle.Size = New System.Drawing.Size(193, 19)
        Me.lblZoomTitle.TabIndex = 0
        Me.lblZoomTitle.Text = "Zoom"
        Me.lblZoomTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZoom
        '
        Me.lblZoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZoom.Font = New System.Drawing.Font("Arial", 90.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZoom.Location = New System.Drawing.Point(532, 261)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Size = New System.Drawing.Size(193, 137)
        Me.lblZoom.TabIndex = 87
        Me.lblZoom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBottom
        '
        Me.lblBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblBottom.Location = New System.Drawing.Point(-3, 410)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(728, 34)
        Me.lblBottom.TabIndex = 88
        '
        'frmTextEffects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 443)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblBottom)
        Me.Controls.Add(Me.lblZoom)
        Me.Controls.Add(Me.lblZoomTitle)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.grbFonts)
        Me.Controls.Add(Me.gbOutline)
        Me.Controls.Add(Me.gbNormal)
        Me.Controls.Add(Me.lblGradientTextPreview)
        Me.Controls.Add(Me.lblGradientText)
        Me.Controls.Add(Me.picTextEffects)
        Me.Controls.Add(Me.tbInputText)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTextEffects"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Text Effects"
        CType(Me.nudShadow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOutline.ResumeLayout(False)
        Me.gbOutline.PerformLayout()
        CType(Me.nudLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNormal.ResumeLayout(False)
        Me.gbNormal.PerformLayout()
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbFonts.ResumeLayout(False)
        Me.grp.ResumeLayout(False)
        Me.grp.PerformLayout()
        CType(Me.picTextEffects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbFontNames As System.Windows.Forms.ComboBox
    Friend WithEvents cbFontStyle As System.Windows.Forms.ComboBox
    Friend WithEvents cbFontSizes As System.Windows.Forms.ComboBox
    Friend WithEvents tbInputText As System.Windows.Forms.TextBox
    Friend WithEvents lblGradientText As System.Windows.Forms.Label
    Friend WithEvents nudShadow As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblShadowDepth As System.Windows.Forms.Label
    Friend WithEvents btnShadowDark As System.Windows.Forms.Button
    Friend WithEvents btnShadowLight As System.Windows.Forms.Button
    Friend WithEvents btnShadow As System.Windows.Forms.Button
    Friend WithEvents gbOutline As System.Windows.Forms.GroupBox
    Friend WithEvents nudLineWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents btnLineColor As System.Windows.Forms.Button
    Friend WithEvents gbNormal As System.Windows.Forms.GroupBox
    Friend WithEvents btnFillingColor As System.Windows.Forms.Button
    Friend WithEvents rbOutline As System.Windows.Forms.RadioButton
    Friend WithEvents rbNormal As System.Windows.Forms.RadioButton
    Friend WithEvents btnOutline As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents lblSeparator As System.Windows.Forms.Label
    Friend WithEvents vsbText As System.Windows.Forms.VScrollBar
    Friend WithEvents picFontSigns As System.Windows.Forms.PictureBox
    Friend WithEvents grbFonts As System.Windows.Forms.GroupBox
    Friend WithEvents cbSubFonts As System.Windows.Forms.ComboBox
    Friend WithEvents grp As System.Windows.Forms.GroupBox
    Friend WithEvents picTextEffects As PictureBox
    Friend WithEvents lblGradientTextPreview As Label
    Friend WithEvents lblZoomTitle As Label
    Friend WithEvents lblZoom As Label
    Friend WithEvents lblBottom As Label
End Class
