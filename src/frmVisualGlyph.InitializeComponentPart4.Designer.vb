Partial Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisualGlyph))
        Me.tpNew.UseVisualStyleBackColor = True
        '
        'pnlGlyphNew
        '
        Me.pnlGlyphNew.AutoScroll = True
        Me.pnlGlyphNew.Controls.Add(Me.grbWritingDirection)
        Me.pnlGlyphNew.Controls.Add(Me.lblNewGlyph)
        Me.pnlGlyphNew.Controls.Add(Me.gbMirror)
        Me.pnlGlyphNew.Controls.Add(Me.pbPreviewGlyph)
        Me.pnlGlyphNew.Controls.Add(Me.grbDesign)
        Me.pnlGlyphNew.Controls.Add(Me.GroupBox2)
        Me.pnlGlyphNew.Controls.Add(Me.grbRotationAngle)
        Me.pnlGlyphNew.Controls.Add(Me.lblPreviewGlyph)
        Me.pnlGlyphNew.Controls.Add(Me.grbFontSize)
        Me.pnlGlyphNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGlyphNew.Location = New System.Drawing.Point(3, 3)
        Me.pnlGlyphNew.Name = "pnlGlyphNew"
        Me.pnlGlyphNew.Size = New System.Drawing.Size(172, 731)
        Me.pnlGlyphNew.TabIndex = 0
        '
        'grbWritingDirection
        '
        Me.grbWritingDirection.Controls.Add(Me.btnLeftToRight)
        Me.grbWritingDirection.Controls.Add(Me.btnRightToLeft)
        Me.grbWritingDirection.Controls.Add(Me.btnDownLeftRight)
        Me.grbWritingDirection.Controls.Add(Me.btnDownRightLeft)
        Me.grbWritingDirection.Controls.Add(Me.btnVertikal90)
        Me.grbWritingDirection.Controls.Add(Me.btnVertikalRotate90Mirror)
        Me.grbWritingDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbWritingDirection.Location = New System.Drawing.Point(8, 420)
        Me.grbWritingDirection.Name = "grbWritingDirection"
        Me.grbWritingDirection.Size = New System.Drawing.Size(150, 128)
        Me.grbWritingDirection.TabIndex = 125
        Me.grbWritingDirection.TabStop = False
        Me.grbWritingDirection.Text = "Writing Direction"
        '
        'btnLeftToRight
        '
        Me.btnLeftToRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLeftToRight.Font = New System.Drawing.Font("vgPlus01", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeftToRight.Location = New System.Drawing.Point(4, 19)
        Me.btnLeftToRight.Name = "btnLeftToRight"
        Me.btnLeftToRight.Size = New System.Drawing.Size(71, 35)
        Me.btnLeftToRight.TabIndex = 12
        Me.btnLeftToRight.Text = "N"
        Me.btnLeftToRight.UseCompatibleTextRendering = True
        Me.btnLeftToRight.UseVisualStyleBackColor = True
        '
        'btnRightToLeft
        '
        Me.btnRightToLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRightToLeft.Font = New System.Drawing.Font("vgPlus01", 26.25!)
        Me.btnRightToLeft.ForeColor = System.Drawing.Color.DarkGray
        Me.btnRightToLeft.Location = New System.Drawing.Point(77, 19)
        Me.btnRightToLeft.Name = "btnRightToLeft"
        Me.btnRightToLeft.Size = New System.Drawing.Size(67, 35)
        Me.btnRightToLeft.TabIndex = 13
        Me.btnRightToLeft.Text = "O"
        Me.btnRightToLeft.UseCompatibleTextRendering = True
        Me.btnRightToLeft.UseVisualStyleBackColor = True
        '
        'btnDownLeftRight
        '
        Me.btnDownLeftRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDownLeftRight.Font = New System.Drawing.Font("vgPlus01", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownLeftRight.ForeColor = System.Drawing.Color.DarkGray
        Me.btnDownLeftRight.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDownLeftRight.Location = New System.Drawing.Point(4, 60)
        Me.btnDownLeftRight.Name = "btnDownLeftRight"
        Me.btnDownLeftRight.Size = New System.Drawing.Size(33, 60)
        Me.btnDownLeftRight.TabIndex = 14
        Me.btnDownLeftRight.Text = "R"
        Me.btnDownLeftRight.UseCompatibleTextRendering = True
        Me.btnDownLeftRight.UseVisualStyleBackColor = True
        '
        'btnDownRightLeft
        '
        Me.btnDownRightLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDownRightLeft.Font = New System.Drawing.Font("vgPlus01", 36.0!)
        Me.btnDownRightLeft.ForeColor = System.Drawing.Color.DarkGray
        Me.btnDownRightLeft.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDownRightLeft.Location = New System.Drawing.Point(40, 60)
        Me.btnDownRightLeft.Name = "btnDownRightLeft"
        Me.btnDownRightLeft.Size = New System.Drawing.Size(33, 60)
        Me.btnDownRightLeft.TabIndex = 15
        Me.btnDownRightLeft.Text = "S"
        Me.btnDownRightLeft.UseCompatibleTextRendering = True
        Me.btnDownRightLeft.UseVisualStyleBackColor = True
        '
        'btnVertikal90
        '
        Me.btnVertikal90.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnVertikal90.Font = New System.Drawing.Font("vgPlus01", 36.0!)
        Me.btnVertikal90.ForeColor = System.Drawing.Color.DarkGray
        Me.btnVertikal90.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVertikal90.Location = New System.Drawing.Point(111, 60)
        Me.btnVertikal90.Name = "btnVertikal90"
        Me.btnVertikal90.Size = New System.Drawing.Size(33, 60)
        Me.btnVertikal90.TabIndex = 11
        Me.btnVertikal90.Text = "P"
        Me.btnVertikal90.UseCompatibleTextRendering = True
        Me.btnVertikal90.UseVisualStyleBackColor = True
        '
        'btnVertikalRotate90Mirror
        '
        Me.btnVertikalRotate90Mirror.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnVertikalRotate90Mirror.Font = New System.Drawing.Font("vgPlus01", 36.0!)
        Me.btnVertikalRotate90Mirror.ForeColor = System.Drawing.Color.DarkGray
        Me.btnVertikalRotate90Mirror.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVertikalRotate90Mirror.Location = New System.Drawing.Point(76, 60)
        Me.btnVertikalRotate90Mirror.Name = "btnVertikalRotate90Mirror"
        Me.btnVertikalRotate90Mirror.Size = New System.Drawing.Size(33, 60)
        Me.btnVertikalRotate90Mirror.TabIndex = 10
        Me.btnVertikalRotate90Mirror.Text = "Q"
        Me.btnVertikalRotate90Mirror.UseCompatibleTextRendering = True
        Me.btnVertikalRotate90Mirror.UseVisualStyleBackColor = True
        '
        'lblNewGlyph
        '
        Me.lblNewGlyph.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblNewGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewGlyph.ForeColor = System.Drawing.Color.White
        Me.lblNewGlyph.Location = New System.Drawing.Point(5, 3)
        Me.lblNewGlyph.Name = "lblNewGlyph"
        Me.lblNewGlyph.Size = New System.Drawing.Size(157, 20)
        Me.lblNewGlyph.TabIndex = 121
        Me.lblNewGlyph.Text = "New Glyph"
        Me.lblNewGlyph.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbMirror
        '
        Me.gbMirror.Controls.Add(Me.btnMirrorFalse)
        Me.gbMirror.Controls.Add(Me.btnMirrorTrue)
        Me.gbMirror.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMirror.Location = New System.Drawing.Point(8, 207)
        Me.gbMirror.Name = "gbMirror"
        Me.gbMirror.Size = New System.Drawing.Size(150, 66)
        Me.gbMirror.TabIndex = 46
        Me.gbMirror.TabStop = False
        Me.gbMirror.Tag = "Left"
        Me.gbMirror.Text = "Mirror"
        '
        'pbPreviewGlyph
        '
        Me.pbPreviewGlyph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPreviewGlyph.Location = New System.Drawing.Point(8, 568)
        Me.pbPreviewGlyph.Name = "pbPreviewGlyph"
        Me.pbPreviewGlyph.Size = New System.Drawing.Size(150, 112)
        Me.pbPreviewGlyph.TabIndex = 58
        Me.pbPreviewGlyph.TabStop = False
        '
        'grbDesign
        '
        Me.grbDesign.Controls.Add(Me.grbBold)
        Me.grbDesign.Controls.Add(Me.rbDesignStandardBold)
        Me.grbDesign.Controls.Add(Me.rbDesignFilled)
        Me.grbDesign.Controls.Add(Me.rbDesignOutline)
        Me.grbDesign.Controls.Add(Me.rbDesignStandard)
        Me.grbDesign.Location = New System.Drawing.Point(8, 274)
        Me.grbDesign.Name = "grbDesign"
        Me.grbDesign.Size = New System.Drawing.Size(150, 144)
        Me.grbDesign.TabIndex = 60
        Me.grbDesign.TabStop = False
        Me.grbDesign.Text = "Style"
        '
        'grbBold
        '
        Me.grbBold.Controls.Add(Me.tbStyleLineWidth)
        Me.grbBold.Location = New System.Drawing.Point(3, 97)
        Me.grbBold.Name = "grbBold"
        Me.grbBold.Size = New System.Drawing.Size(145, 43)
        Me.grbBold.TabIndex = 61
        Me.grbBold.TabStop = False
        Me.grbBold.Tag = "Line Width: 0.5"
        Me.grbBold.Text = "Line Width: 0.5"
        '
        'tbStyleLineWidth
        '
        Me.tbStyleLineWidth.AutoSize = False
        Me.tbStyleLineWidth.BackColor = System.Drawing.Color.White
        Me.tbStyleLineWidth.Enabled = False
        Me.tbStyleLineWidth.LargeChange = 1
        Me.tbStyleLineWidth.Location = New System.Drawing.Point(3, 19)
        Me.tbStyleLineWidth.Minimum = 1
        Me.tbStyleLineWidth.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbStyleLineWidth.Name = "tbStyleLineWidth"
        Me.tbStyleLineWidth.Size = New System.Drawing.Size(138, 21)
        Me.tbStyleLineWidth.TabIndex = 15
        Me.tbStyleLineWidth.Tag = "1"
        Me.tbStyleLineWidth.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbStyleLineWidth.Value = 1
        '
        'rbDesignStandardBold
        '
        Me.rbDesignStandardBold.AutoSize = True
        Me.rbDesignStandardBold.Location = New System.Drawing.Point(19, 36)
        Me.rbDesignStandardBold.Name = "rbDesignStandardBold"
        Me.rbDesignStandardBold.Size = New System.Drawing.Size(105, 17)
        Me.rbDesignStandardBold.TabIndex = 3
        Me.rbDesignStandardBold.Text = "Standard Bold"
        Me.rbDesignStandardBold.UseVisualStyleBackColor = True
        '
        'rbDesignFilled
        '
        Me.rbDesignFilled.AutoSize = True
        Me.rbDesignFilled.Location = New System.Drawing.Point(19, 76)
        Me.rbDesignFilled.Name = "rbDesignFilled"
        Me.rbDesignFilled.Size = New System.Drawing.Size(55, 17)
        Me.rbDesignFilled.TabIndex = 2
        Me.rbDesignFilled.Text = "Filled"
        Me.rbDesignFilled.UseVisualStyleBackColor = True
        '
        'rbDesignOutline
        '
        Me.rbDesignOutline.AutoSize = True
        Me.rbDesignOutline.Location = New System.Drawing.Point(19, 56)
        Me.rbDesignOutline.Name = "rbDesignOutline"
        Me.rbDesignOutline.Size = New System.Drawing.Size(65, 17)
        Me.rbDesignOutline.TabIndex = 1
        Me.rbDesignOutline.Text = "Outline"
        Me.rbDesignOutline.UseVisualStyleBackColor = True
        '
        'rbDesignStandard
        '
        Me.rbDesignStandard.AutoSize = True
        Me.rbDesignStandard.Checked = True
        Me.rbDesignStandard.Location = New System.Drawing.Point(19, 16)
        Me.rbDesignStandard.Name = "rbDesignStandard"
        Me.rbDesignStandard.Size = New System.Drawing.Size(76, 17)
        Me.rbDesignStandard.TabIndex = 0
        Me.rbDesignStandard.TabStop = True
        Me.rbDesignStandard.Text = "Standard"
        Me.rbDesignStandard.UseVisualStyleBackColor = True
        '
        'lblPreviewGlyph
        '
        Me.lblPreviewGlyph.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPreviewGlyph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPreviewGlyph.Location = New System.Drawing.Point(8, 551)
        Me.lblPreviewGlyph.Name = "lblPreviewGlyph"
        Me.lblPreviewGlyph.Size = New System.Drawing.Size(150, 18)
        Me.lblPreviewGlyph.TabIndex = 59
        Me.lblPreviewGlyph.Text = "Preview"
        Me.lblPreviewGlyph.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpEdit
        '
        Me.tpEdit.BackColor = System.Drawing.SystemColors.Control
        Me.tpEdit.Controls.Add(Me.pnlGlyphEdit)
        Me.tpEdit.Location = New System.Drawing.Point(4, 4)
        Me.tpEdit.Name = "tpEdit"
        Me.tpEdit.Padding = New System.Windows.Forms.Padding(3)
        Me.tpEdit.Size = New System.Drawing.Size(178, 737)
        Me.tpEdit.TabIndex = 1
        Me.tpEdit.Text = "Edit"
        '
        'pnlGlyphEdit
        '
        Me.pnlGlyphEdit.AutoScroll = True
        Me.pnlGlyphEdit.Controls.Add(Me.lblEditGlyph)
        Me.pnlGlyphEdit.Controls.Add(Me.grbEditColor)
        Me.pnlGlyphEdit.Controls.Add(Me.gbEditRotationAngle)
        Me.pnlGlyphEdit.Controls.Add(Me.gbEditFontSize)
        Me.pnlGlyphEdit.Controls.Add(Me.grbEditMirror)
        Me.pnlGlyphEdit.Controls.Add(Me.gbEditGlyph)
        Me.pnlGlyphEdit.Controls.Add(Me.grbEditStyle)
        Me.pnlGlyphEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGlyphEdit.Location = New System.Drawing.Point(3, 3)
        Me.pnlGlyphEdit.Name = "pnlGlyphEdit"
        Me.pnlGlyphEdit.Size = New System.Drawing.Size(172, 731)
        Me.pnlGlyphEdit.TabIndex = 0
        '
        'lblEditGlyph
        '
        Me.lblEditGlyph.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblEditGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditGlyph.ForeColor = System.Drawing.Color.White
        Me.lblEditGlyph.Location = New System.Drawing.Point(5, 3)
        Me.lblEditGlyph.Name = "lblEditGlyph"
        Me.lblEditGlyph.Size = New System.Drawing.Size(158, 20)
        Me.lblEditGlyph.TabIndex = 120
        Me.lblEditGlyph.Text = "Edit"
        Me.lblEditGlyph.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grbEditColor
        '
        Me.grbEditColor.Controls.Add(Me.btnEditGlyphAnyColor)
        Me.grbEditColor.Controls.Add(Me.btnEditGlyphColorBlack)
        Me.grbEditColor.Controls.Add(Me.btnEditGlyphColorRed)
        Me.grbEditColor.Controls.Add(Me.btnEditGlyphColor)
        Me.grbEditColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbEditColor.Location = New System.Drawing.Point(6, 110)
        Me.grbEditColor.Name = "grbEditColor"
        Me.grbEditColor.Size = New System.Drawing.Size(155, 55)
        Me.grbEditColor.TabIndex = 73
        Me.grbEditColor.TabStop = False
        Me.grbEditColor.Text = "Edit Glyph Color"
        '
        'btnEditGlyphAnyColor
        '
        Me.btnEditGlyphAnyColor.BackColor = System.Drawing.Color.Black
        Me.btnEditGlyphAnyColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditGlyphAnyColor.Location = New System.Drawing.Point(91, 19)
        Me.btnEditGlyphAnyColor.Name = "btnEditGlyphAnyColor"
        Me.btnEditGlyphAnyColor.Size = New System.Drawing.Size(27, 27)
        Me.btnEditGlyphAnyColor.TabIndex = 48
        Me.btnEditGlyphAnyColor.UseVisualStyleBackColor = False
        '
        'btnEditGlyphColorBlack
        '
        Me.btnEditGlyphColorBlack.BackColor = System.Drawing.Color.Black
        Me.btnEditGlyphColorBlack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditGlyphColorBlack.Location = New System.Drawing.Point(13, 19)
        Me.btnEditGlyphColorBlack.Name = "btnEditGlyphColorBlack"
        Me.btnEditGlyphColorBlack.Size = New System.Drawing.Size(27, 27)
        Me.btnEditGlyphColorBlack.TabIndex = 47
        Me.btnEditGlyphColorBlack.UseVisualStyleBackColor = False
        '
        'btnEditGlyphColorRed
        '
        Me.btnEditGlyphColorRed.BackColor = System.Drawing.Color.Red
        Me.btnEditGlyphColorRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditGlyphColorRed.Location = New System.Drawing.Point(41, 19)
        Me.btnEditGlyphColorRed.Name = "btnEditGlyphColorRed"
        Me.btnEditGlyphColorRed.Size = New System.Drawing.Size(27, 27)
        Me.btnEditGlyphColorRed.TabIndex = 46
        Me.btnEditGlyphColorRed.Tag = "220"
        Me.btnEditGlyphColorRed.UseVisualStyleBackColor = False
        '
        'gbEditRotationAngle
        '
        Me.gbEditRotationAngle.Controls.Add(Me.btnEditRotate0)
        Me.gbEditRotationAngle.Controls.Add(Me.tbEditRotationAngle)
        Me.gbEditRotationAngle.Controls.Add(Me.btnEditRotate90)
        Me.gbEditRotationAngle.Controls.Add(Me.btnEditRotate180)
        Me.gbEditRotationAngle.Controls.Add(Me.btnEditRotate270)
        Me.gbEditRotationAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEditRotationAngle.Location = New System.Drawing.Point(6, 175)
        Me.gbEditRotationAngle.Name = "gbEditRotationAngle"
        Me.gbEditRotationAngle.Size = New System.Drawing.Size(155, 83)
        Me.gbEditRotationAngle.TabIndex = 68
        Me.gbEditRotationAngle.TabStop = False
        Me.gbEditRotationAngle.Text = "Edit Rot. Angle: 0"
        '
        'btnEditRotate0
        '
        Me.btnEditRotate0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditRotate0.Location = New System.Drawing.Point(7, 19)
        Me.btnEditRotate0.Name = "btnEditRotate0"
        Me.btnEditRotate0.Size = New System.Drawing.Size(30, 27)
        Me.btnEditRotate0.TabIndex = 68
        Me.btnEditRotate0.Text = "0"
        Me.btnEditRotate0.UseVisualStyleBackColor = True
        '
        'tbEditRotationAngle
        '
        Me.tbEditRotationAngle.AutoSize = False
        Me.tbEditRotationAngle.LargeChange = 1
        Me.tbEditRotationAngle.Location = New System.Drawing.Point(7, 52)
        Me.tbEditRotationAngle.Maximum = 360
        Me.tbEditRotationAngle.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbEditRotationAngle.Name = "tbEditRotationAngle"
        Me.tbEditRotationAngle.Size = New System.Drawing.Size(134, 23)
        Me.tbEditRotationAngle.TabIndex = 14
        Me.tbEditRotationAngle.Tag = "0"
        Me.tbEditRotationAngle.TickFrequency = 10
        Me.tbEditRotationAngle.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'btnEditRotate90
        '
        Me.btnEditRotate90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditRotate90.Location = New System.Drawing.Point(36, 19)
        Me.btnEditRotate90.Name = "btnEditRotate90"
        Me.btnEditRotate90.Size = New System.Drawing.Size(31, 27)
        Me.btnEditRotate90.TabIndex = 69
        Me.btnEditRotate90.Text = "90"
        Me.btnEditRotate90.UseVisualStyleBackColor = True
        '
        'btnEditRotate180
        '
        Me.btnEditRotate180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditRotate180.Location = New System.Drawing.Point(66, 19)
        Me.btnEditRotate180.Name = "btnEditRotate180"
        Me.btnEditRotate180.Size = New System.Drawing.Size(37, 27)
        Me.btnEditRotate180.TabIndex = 70
        Me.btnEditRotate180.Text = "180"
        Me.btnEditRotate180.UseVisualStyleBackColor = True
        '
        'btnEditRotate270
        '
        Me.btnEditRotate270.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditRotate270.Location = New System.Drawing.Point(102, 19)
        Me.btnEditRotate270.Name = "btnEditRotate270"
        Me.btnEditRotate270.Size = New System.Drawing.Size(39, 27)
        Me.btnEditRotate270.TabIndex = 71
        Me.btnEditRotate270.Text = "270"
        Me.btnEditRotate270.UseVisualStyleBackColor = True
        '
        'gbEditFontSize
        '
        Me.gbEditFontSize.Controls.Add(Me.lblEditFontSize)
        Me.gbEditFontSize.Controls.Add(Me.nudEditFontSize)
        Me.gbEditFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEditFontSize.Location = New System.Drawing.Point(6, 40)
        Me.gbEditFontSize.Name = "gbEditFontSize"
        Me.gbEditFontSize.Size = New System.Drawing.Size(155, 60)
        Me.gbEditFontSize.TabIndex = 67
        Me.gbEditFontSize.TabStop = False
        Me.gbEditFontSize.Tag = "0;0"
        Me.gbEditFontSize.Text = "Edit Font Size: 24"
        '
        'lblEditFontSize
        '
        Me.lblEditFontSize.AutoSize = True
        Me.lblEditFontSize.Location = New System.Drawing.Point(11, 29)
        Me.lblEditFontSize.Name = "lblEditFontSize"
        Me.lblEditFontSize.Size = New System.Drawing.Size(60, 13)
        Me.lblEditFontSize.TabIndex = 73
        Me.lblEditFontSize.Text = "Font Size"
        '
        'nudEditFontSize
        '
        Me.nudEditFontSize.BackColor = System.Drawing.SystemColors.Control
        Me.nudEditFontSize.Location = New System.Drawing.Point(91, 26)
        Me.nudEditFontSize.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nudEditFontSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudEditFontSize.Name = "nudEditFontSize"
        Me.nudEditFontSize.Size = New System.Drawing.Size(51, 20)
        Me.nudEditFontSize.TabIndex = 72
        Me.nudEditFontSize.Tag = "22"
        Me.nudEditFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudEditFontSize.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'grbEditMirror
        '
        Me.grbEditMirror.Controls.Add(Me.btnEditMirrorFalse)
        Me.grbEditMirror.Controls.Add(Me.btnEditMirrorTrue)
        Me.grbEditMirror.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbEditMirror.Location = New System.Drawing.Point(6, 277)
        Me.grbEditMirror.Name = "grbEditMirror"
        Me.grbEditMirror.Size = New System.Drawing.Size(155, 66)
        Me.grbEditMirror.TabIndex = 72
        Me.grbEditMirror.TabStop = False
        Me.grbEditMirror.Tag = "Left"
        Me.grbEditMirror.Text = "Edit Mirror"
        '
        'btnEditMirrorFalse
        '
        Me.btnEditMirrorFalse.BackColor = System.Drawing.Color.Transparent
        Me.btnEditMirrorFalse.Font = New System.Drawing.Font("vgPlus01", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditMirrorFalse.ForeColor = System.Drawing.Color.Black
        Me.btnEditMirrorFalse.Location = New System.Drawing.Point(11, 18)
        Me.btnEditMirrorFalse.Name = "btnEditMirrorFalse"
        Me.btnEditMirrorFalse.Size = New System.Drawing.Size(55, 40)
        Me.btnEditMirrorFalse.TabIndex = 27
        Me.btnEditMirrorFalse.Text = "a"
        Me.btnEditMirrorFalse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEditMirrorFalse.UseCompatibleTextRendering = True
        Me.btnEditMirrorFalse.UseVisualStyleBackColor = False
        '
        'btnEditMirrorTrue
        '
        Me.btnEditMirrorTrue.Font = New System.Drawing.Font("vgPlus01", 24.0!)
        Me.btnEditMirrorTrue.ForeColor = System.Drawing.Color.DarkGray
        Me.btnEditMirrorTrue.Location = New System.Drawing.Point(83, 18)
        Me.btnEditMirrorTrue.Name = "btnEditMirrorTrue"
        Me.btnEditMirrorTrue.Size = New System.Drawing.Size(55, 40)
        Me.btnEditMirrorTrue.TabIndex = 28
        Me.btnEditMirrorTrue.Text = "b"
        Me.btnEditMirrorTrue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEditMirrorTrue.UseCompatibleTextRendering = True
        Me.btnEditMirrorTrue.UseVisualStyleBackColor = True
        '
        'gbEditGlyph
        '
        Me.gbEditGlyph.Controls.Add(Me.btnEdtHieroGlyphs)
        Me.gbEditGlyph.Controls.Add(Me.tbEditGlyph)
        Me.gbEditGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEditGlyph.Location = New System.Drawing.Point(6, 608)
        Me.gbEditGlyph.Name = "gbEditGlyph"
        Me.gbEditGlyph.Size = New System.Drawing.Size(155, 56)
        Me.gbEditGlyph.TabIndex = 67
        Me.gbEditGlyph.TabStop = False
        Me.gbEditGlyph.Text = "Change Glyph Value"
        '
        'btnEdtHieroGlyphs
        '
        Me.btnEdtHieroGlyphs.Image = CType(resources.GetObject("btnEdtHieroGlyphs.Image"), System.Drawing.Image)
        Me.btnEdtHieroGlyphs.Location = New System.Drawing.Point(117, 19)
        Me.btnEdtHieroGlyphs.Name = "btnEdtHieroGlyphs"
        Me.btnEdtHieroGlyphs.Size = New System.Drawing.Size(25, 25)
        Me.btnEdtHieroGlyphs.TabIndex = 66
        Me.btnEdtHieroGlyphs.UseVisualStyleBackColor = True
        '
        'tbEditGlyph
        '
        Me.tbEditGlyph.BackColor = System.Drawing.SystemColors.Info
        Me.tbEditGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbEditGlyph.Location = New System.Drawing.Point(10, 19)
        Me.tbEditGlyph.Name = "tbEditGlyph"
        Me.tbEditGlyph.Size = New System.Drawing.Size(104, 24)
        Me.tbEditGlyph.TabIndex = 0
        '
        'grbEditStyle
        '
        Me.grbEditStyle.Controls.Add(Me.rbEditDesignDeselected)
        Me.grbEditStyle.Controls.Add(Me.grbEditBold)
        Me.grbEditStyle.Controls.Add(Me.rbEditDesignNormalBold)
        Me.grbEditStyle.Controls.Add(Me.rbEditDesignStandard)
        Me.grbEditStyle.Controls.Add(Me.btnEditFilledGlyph)
        Me.grbEditStyle.Controls.Add(Me.rbEditDesignFilled)
        Me.grbEditStyle.Controls.Add(Me.rbEditDesignOutline)
        Me.grbEditStyle.Location = New System.Drawing.Point(6, 365)
        Me.grbEditStyle.Name = "grbEditStyle"
        Me.grbEditStyle.Size = New System.Drawing.Size(155, 171)
        Me.grbEditStyle.TabIndex = 71
        Me.grbEditStyle.TabStop = False
        Me.grbEditStyle.Text = "Change Style"
        '
        'rbEditDesignDeselected
        '
        Me.rbEditDesignDeselected.AutoSize = True
        Me.rbEditDesignDeselected.Location = New System.Drawing.Point(84, 58)
        Me.rbEditDesignDeselected.Name = "rbEditDesignDeselected"
        Me.rbEditDesignDeselected.Size = New System.Drawing.Size(59, 17)
        Me.rbEditDesignDeselected.TabIndex = 75
        Me.rbEditDesignDeselected.Text = "DeSel"
        Me.rbEditDesignDeselected.UseVisualStyleBackColor = True
        Me.rbEditDesignDeselected.Visible = False
        '
        'grbEditBold
        '
        Me.grbEditBold.Controls.Add(Me.tbEditStyleLineWidth)
        Me.grbEditBold.Location = New System.Drawing.Point(6, 114)
        Me.grbEditBold.Name = "grbEditBold"
        Me.grbEditBold.Size = New System.Drawing.Size(143, 50)
        Me.grbEditBold.TabIndex = 74
        Me.grbEditBold.TabStop = False
        Me.grbEditBold.Tag = "Edit Line Width: 0.5"
        Me.grbEditBold.Text = "Edit Line Width: 0.5"
        '
        'tbEditStyleLineWidth
        '
        Me.tbEditStyleLineWidth.AutoSize = False
        Me.tbEditStyleLineWidth.BackColor = System.Drawing.SystemColors.Control
        Me.tbEditStyleLineWidth.Enabled = False
        Me.tbEditStyleLineWidth.LargeChange = 1
        Me.tbEditStyleLineWidth.Location = New System.Drawing.Point(3, 21)
        Me.tbEditStyleLineWidth.Minimum = 1
        Me.tbEditStyleLineWidth.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbEditStyleLineWidth.Name = "tbEditStyleLineWidth"
        Me.tbEditStyleLineWidth.Size = New System.Drawing.Size(132, 30)
        Me.tbEditStyleLineWidth.TabIndex = 15
        Me.tbEditStyleLineWidth.Tag = "1"
        Me.tbEditStyleLineWidth.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbEditStyleLineWidth.Value = 1
        '
        'rbEditDesignNormalBold
        '
        Me.rbEditDesignNormalBold.AutoSize = True
        Me.rbEditDesignNormalBold.Location = New System.Drawing.Point(19, 37)
        Me.rbEditDesignNormalBold.Name = "rbEditDesignNormalBold"
        Me.rbEditDesignNormalBold.Size = New System.Drawing.Size(105, 17)
        Me.rbEditDesignNormalBold.TabIndex = 5
        Me.rbEditDesignNormalBold.Text = "Standard Bold"
        Me.rbEditDesignNormalBold.UseVisualStyleBackColor = True
        '
        'rbEditDesignStandard
        '
        Me.rbEditDesignStandard.AutoSize = True
        Me.rbEditDesignStandard.Checked = True
        Me.rbEditDesignStandard.Location = New System.Drawing.Point(19, 16)
        Me.rbEditDesignStandard.Name = "rbEditDesignStandard"
        Me.rbEditDesignStandard.Size = New System.Drawing.Size(76, 17)
        Me.rbEditDesignStandard.TabIndex = 4
        Me.rbEditDesignStandard.TabStop = True
        Me.rbEditDesignStandard.Text = "Standard"
        Me.rbEditDesignStandard.UseVisualStyleBackColor = True
        '
        'btnEditFilledGlyph
        '
        Me.btnEditFilledGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditFilledGlyph.Location = New System.Drawing.Point(97, 76)
        Me.btnEditFilledGlyph.Name = "btnEditFilledGlyph"
        Me.btnEditFilledGlyph.Size = New System.Drawing.Size(44, 25)
        Me.btnEditFilledGlyph.TabIndex = 3
        Me.btnEditFilledGlyph.Text = "Edit"
        Me.btnEditFilledGlyph.UseVisualStyleBackColor = True
        Me.btnEditFilledGlyph.Visible = False
        '
        'rbEditDesignFilled
        '
        Me.rbEditDesignFilled.AutoSize = True
        Me.rbEditDesignFilled.Location = New System.Drawing.Point(19, 80)
        Me.rbEditDesignFilled.Name = "rbEditDesignFilled"
        Me.rbEditDesignFilled.Size = New System.Drawing.Size(55, 17)
        Me.rbEditDesignFilled.TabIndex = 2
        Me.rbEditDesignFilled.Text = "Filled"
        Me.rbEditDesignFilled.UseVisualStyleBackColor = True
        '
        'rbEditDesignOutline
        '
        Me.rbEditDesignOutline.AutoSize = True
        Me.rbEditDesignOutline.Location = New System.Drawing.Point(19, 58)
        Me.rbEditDesignOutline.Name = "rbEditDesignOutline"
        Me.rbEditDesignOutline.Size = New System.Drawing.Size(65, 17)
        Me.rbEditDesignOutline.TabIndex = 1
        Me.rbEditDesignOutline.Text = "Outline"
        Me.rbEditDesignOutline.UseVisualStyleBackColor = True
        '
        'tpDestroyed
        '
        Me.tpDestroyed.Controls.Add(Me.pnlGraphicsDestroyed)
        Me.tpDestroyed.Location = New System.Drawing.Point(23, 4)
        Me.tpDestroyed.Name = "tpDestroyed"
        Me.tpDestroyed.Size = New System.Drawing.Size(159, 755)
        Me.tpDestroyed.TabIndex = 4
        Me.tpDestroyed.Text = "Destroyed"
        Me.tpDestroyed.UseVisualStyleBackColor = True
        '
        'pnlGraphicsDestroyed
        '
        Me.pnlGraphicsDestroyed.AutoScroll = True
        Me.pnlGraphicsDestroyed.Controls.Add(Me.lblDestroyed)
        Me.pnlGraphicsDestroyed.Controls.Add(Me.gbDestroyedRed)
        Me.pnlGraphicsDestroyed.Controls.Add(Me.gbDestroyed)
        Me.pnlGraphicsDestroyed.Controls.Add(Me.gbDestroyedBlackPattern)
        Me.pnlGraphicsDestroyed.Controls.Add(Me.gbDestroyedRedPattern)
        Me.pnlGraphicsDestroyed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraphicsDestroyed.Location = New System.Drawing.Point(0, 0)
        Me.pnlGraphicsDestroyed.Name = "pnlGraphicsDestroyed"
        Me.pnlGraphicsDestroyed.Size = New System.Drawing.Size(159, 755)
        Me.pnlGraphicsDestroyed.TabIndex = 124
        '
        'lblDestroyed
        '
        Me.lblDestroyed.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblDestroyed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestroyed.ForeColor = System.Drawing.Color.White
        Me.lblDestroyed.Location = New System.Drawing.Point(3, 1)
        Me.lblDestroyed.Name = "lblDestroyed"
        Me.lblDestroyed.Size = New System.Drawing.Size(156, 20)
        Me.lblDestroyed.TabIndex = 123
        Me.lblDestroyed.Text = "Destroyed"
        Me.lblDestroyed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbDestroyedRed
        '
        Me.gbDestroyedRed.BackColor = System.Drawing.Color.Transparent
        Me.gbDestroyedRed.Controls.Add(Me.btnResetDestroyedRed)
        Me.gbDestroyedRed.Controls.Add(Me.btnSelectDestroyedRed)
        Me.gbDestroyedRed.ForeColor = System.Drawing.Color.Red
        Me.gbDestroyedRed.Location = New System.Drawing.Point(15, 378)
        Me.gbDestroyedRed.Name = "gbDestroyedRed"
        Me.gbDestroyedRed.Size = New System.Drawing.Size(132, 109)
        Me.gbDestroyedRed.TabIndex = 53
        Me.gbDestroyedRed.TabStop = False
        Me.gbDestroyedRed.Text = "Destroyed"
        '
        'btnSelectDestroyedRed
        '
        Me.btnSelectDestroyedRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectDestroyedRed.ForeColor = System.Drawing.Color.Red
        Me.btnSelectDestroyedRed.Location = New System.Drawing.Point(7, 60)
        Me.btnSelectDestroyedRed.Name = "btnSelectDestroyedRed"
        Me.btnSelectDestroyedRed.Size = New System.Drawing.Size(118, 35)
        Me.btnSelectDestroyedRed.TabIndex = 79
        Me.btnSelectDestroyedRed.Tag = "19"
        Me.btnSelectDestroyedRed.Text = "Draw"
        Me.btnSelectDestroyedRed.UseVisualStyleBackColor = True
        '
        'gbDestroyed
        '
        Me.gbDestroyed.BackColor = System.Drawing.Color.Transparent
        Me.gbDestroyed.Controls.Add(Me.btnSelectDestroyed)
        Me.gbDestroyed.Controls.Add(Me.btnResetDestroyed)
        Me.gbDestroyed.Location = New System.Drawing.Point(15, 24)
        Me.gbDestroyed.Name = "gbDestroyed"
        Me.gbDestroyed.Size = New System.Drawing.Size(132, 109)
        Me.gbDestroyed.TabIndex = 52
        Me.gbDestroyed.TabStop = False
        Me.gbDestroyed.Text = "Destroyed"
        '
        'btnSelectDestroyed
        '
        Me.btnSelectDestroyed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectDestroyed.Location = New System.Drawing.Point(6, 63)
        Me.btnSelectDestroyed.Name = "btnSelectDestroyed"
        Me.btnSelectDestroyed.Size = New System.Drawing.Size(120, 38)
        Me.btnSelectDestroyed.TabIndex = 76
        Me.btnSelectDestroyed.Tag = "19"
        Me.btnSelectDestroyed.Text = "Draw"
        Me.btnSelectDestroyed.UseVisualStyleBackColor = True
        '
        'gbDestroyedBlackPattern
        '
        Me.gbDestroyedBlackPattern.Controls.Add(Me.lbGapWidthDestroyedBlack)
        Me.gbDestroyedBlackPattern.Controls.Add(Me.lbDetroyed99)
        Me.gbDestroyedBlackPattern.Controls.Add(Me.cbGapDestroyedBlack)
        Me.gbDestroyedBlackPattern.Controls.Add(Me.lbLineWidthDestroyedBlack)
        Me.gbDestroyedBlackPattern.Controls.Add(Me.btnDetroyed3)
        Me.gbDestroyedBlackPattern.Controls.Add(Me.btnDetroyed23)
        Me.gbDestroyedBlackPattern.Controls.Add(Me.cbLineWidthDestroyedBlack)
        Me.gbDestroyedBlackPattern.Controls.Add(Me.btnDetroyed19)
        Me.gbDestroyedBlackPattern.Controls.Add(Me.btnDetroyed99)
        Me.gbDestroyedBlackPattern.Controls.Add(Me.btnDetroyed21)
        Me.gbDestroyedBlackPattern.Location = New System.Drawing.Point(15, 140)
        Me.gbDestroyedBlackPattern.Name = "gbDestroyedBlackPattern"
        Me.gbDestroyedBlackPattern.Size = New System.Drawing.Size(132, 225)
        Me.gbDestroyedBlackPattern.TabIndex = 67
        Me.gbDestroyedBlackPattern.TabStop = False
        Me.gbDestroyedBlackPattern.Text = "Select Pattern"
        '
        'lbGapWidthDestroyedBlack
        '
        Me.lbGapWidthDestroyedBlack.AutoSize = True
        Me.lbGapWidthDestroyedBlack.Location = New System.Drawing.Point(3, 201)
        Me.lbGapWidthDestroyedBlack.Name = "lbGapWidthDestroyedBlack"
        Me.lbGapWidthDestroyedBlack.Size = New System.Drawing.Size(67, 13)
        Me.lbGapWidthDestroyedBlack.TabIndex = 72
        Me.lbGapWidthDestroyedBlack.Text = "Gap Width"
        '
        'lbDetroyed99
        '
        Me.lbDetroyed99.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.lbDetroyed99.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDetroyed99.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lbDetroyed99.Location = New System.Drawing.Point(0, 103)
        Me.lbDetroyed99.Name = "lbDetroyed99"
        Me.lbDetroyed99.Size = New System.Drawing.Size(126, 16)
        Me.lbDetroyed99.TabIndex = 71
        Me.lbDetroyed99.Text = "User Defined"
        Me.lbDetroyed99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbGapDestroyedBlack
        '
        Me.cbGapDestroyedBlack.FormattingEnabled = True
        Me.cbGapDestroyedBlack.Items.AddRange(New Object() {"1.0", "1.5", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0", "6.0", "7.0", "8.0", "9.0", "10", "15", "20", "25"})
        Me.cbGapDestroyedBlack.Location = New System.Drawing.Point(73, 198)
        Me.cbGapDestroyedBlack.Name = "cbGapDestroyedBlack"
        Me.cbGapDestroyedBlack.Size = New System.Drawing.Size(50, 21)
        Me.cbGapDestroyedBlack.TabIndex = 69
        Me.cbGapDestroyedBlack.Text = "2.5"
        '
        'lbLineWidthDestroyedBlack
        '
        Me.lbLineWidthDestroyedBlack.AutoSize = True
        Me.lbLineWidthDestroyedBlack.Location = New System.Drawing.Point(3, 174)
        Me.lbLineWidthDestroyedBlack.Name = "lbLineWidthDestroyedBlack"
        Me.lbLineWidthDestroyedBlack.Size = New System.Drawing.Size(68, 13)
        Me.lbLineWidthDestroyedBlack.TabIndex = 70
        Me.lbLineWidthDestroyedBlack.Text = "Line Width"
        '
        'btnDetroyed3
        '
        Me.btnDetroyed3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDetroyed3.Location = New System.Drawing.Point(15, 60)
        Me.btnDetroyed3.Name = "btnDetroyed3"
        Me.btnDetroyed3.Size = New System.Drawing.Size(35, 35)
        Me.btnDetroyed3.TabIndex = 63
        Me.btnDetroyed3.Text = "3"
        Me.btnDetroyed3.UseVisualStyleBackColor = True
        '
        'btnDetroyed23
        '
        Me.btnDetroyed23.Location = New System.Drawing.Point(81, 60)
        Me.btnDetroyed23.Name = "btnDetroyed23"
        Me.btnDetroyed23.Size = New System.Drawing.Size(35, 35)
        Me.btnDetroyed23.TabIndex = 66
        Me.btnDetroyed23.Text = "23"
        Me.btnDetroyed23.UseVisualStyleBackColor = True
        '
        'cbLineWidthDestroyedBlack
        '
        Me.cbLineWidthDestroyedBlack.FormattingEnabled = True
        Me.cbLineWidthDestroyedBlack.Items.AddRange(New Object() {"0.25", "0.5", "0.75", "1.0", "1.25", "1.5", "1.75", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0"})
        Me.cbLineWidthDestroyedBlack.Location = New System.Drawing.Point(73, 170)
        Me.cbLineWidthDestroyedBlack.Name = "cbLineWidthDestroyedBlack"
        Me.cbLineWidthDestroyedBlack.Size = New System.Drawing.Size(50, 21)
        Me.cbLineWidthDestroyedBlack.TabIndex = 68
        Me.cbLineWidthDestroyedBlack.Text = "0.5"
        '
        'btnDetroyed19
        '
        Me.btnDetroyed19.Location = New System.Drawing.Point(15, 19)
        Me.btnDetroyed19.Name = "btnDetroyed19"
        Me.btnDetroyed19.Size = New System.Drawing.Size(35, 35)
        Me.btnDetroyed19.TabIndex = 64
        Me.btnDetroyed19.Text = "19"
        Me.btnDetroyed19.UseVisualStyleBackColor = True
        '
        'btnDetroyed99
        '
        Me.btnDetroyed99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDetroyed99.Location = New System.Drawing.Point(7, 129)
        Me.btnDetroyed99.Name = "btnDetroyed99"
        Me.btnDetroyed99.Size = New System.Drawing.Size(116, 35)
        Me.btnDetroyed99.TabIndex = 67
        Me.btnDetroyed99.Text = "Pattern"
        Me.btnDetroyed99.UseVisualStyleBackColor = True
        '
        'btnDetroyed21
        '
        Me.btnDetroyed21.Location = New System.Drawing.Point(81, 19)
        Me.btnDetroyed21.Name = "btnDetroyed21"
        Me.btnDetroyed21.Size = New System.Drawing.Size(35, 35)
        Me.btnDetroyed21.TabIndex = 65
        Me.btnDetroyed21.Text = "21"
        Me.btnDetroyed21.UseVisualStyleBackColor = True
        '
        'gbDestroyedRedPattern
        '
        Me.gbDestroyedRedPattern.Controls.Add(Me.lbGapWidthDestroyedred)
        Me.gbDestroyedRedPattern.Controls.Add(Me.Label8)
        Me.gbDestroyedRedPattern.Controls.Add(Me.cbGapDestroyedRed)
        Me.gbDestroyedRedPattern.Controls.Add(Me.btnDetroyed3Red)
        Me.gbDestroyedRedPattern.Controls.Add(Me.lbLineWidthDestroyedRed)
        Me.gbDestroyedRedPattern.Controls.Add(Me.btnDetroyed23Red)
        Me.gbDestroyedRedPattern.Controls.Add(Me.cbLineWidthDestroyedRed)
        Me.gbDestroyedRedPattern.Controls.Add(Me.btnDetroyed19Red)
        Me.gbDestroyedRedPattern.Controls.Add(Me.btnDetroyed99Red)
        Me.gbDestroyedRedPattern.Controls.Add(Me.btnDetroyed21Red)
        Me.gbDestroyedRedPattern.ForeColor = System.Drawing.Color.Red
        Me.gbDestroyedRedPattern.Location = New System.Drawing.Point(15, 492)
        Me.gbDestroyedRedPattern.Name = "gbDestroyedRedPattern"
        Me.gbDestroyedRedPattern.Size = New System.Drawing.Size(129, 231)
        Me.gbDestroyedRedPattern.TabIndex = 78
        Me.gbDestroyedRedPattern.TabStop = False
        Me.gbDestroyedRedPattern.Text = "Select Pattern"
        '
        'lbGapWidthDestroyedred
        '
        Me.lbGapWidthDestroyedred.AutoSize = True
        Me.lbGapWidthDestroyedred.Location = New System.Drawing.Point(4, 204)
        Me.lbGapWidthDestroyedred.Name = "lbGapWidthDestroyedred"
        Me.lbGapWidthDestroyedred.Size = New System.Drawing.Size(67, 13)
        Me.lbGapWidthDestroyedred.TabIndex = 77
        Me.lbGapWidthDestroyedred.Text = "Gap Width"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(1, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 16)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "User Defined"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbGapDestroyedRed
        '
        Me.cbGapDestroyedRed.ForeColor = System.Drawing.Color.Red
        Me.cbGapDestroyedRed.FormattingEnabled = True
        Me.cbGapDestroyedRed.Items.AddRange(New Object() {"1.0", "1.5", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0", "6.0", "7.0", "8.0", "9.0", "10", "15", "20", "25"})
        Me.cbGapDestroyedRed.Location = New System.Drawing.Point(73, 201)
        Me.cbGapDestroyedRed.Name = "cbGapDestroyedRed"
        Me.cbGapDestroyedRed.Size = New System.Drawing.Size(50, 21)
        Me.cbGapDestroyedRed.TabIndex = 75
        Me.cbGapDestroyedRed.Text = "2.5"
        '
        'btnDetroyed3Red
        '
        Me.btnDetroyed3Red.ForeColor = System.Drawing.Color.Red
        Me.btnDetroyed3Red.Location = New System.Drawing.Point(15, 60)
        Me.btnDetroyed3Red.Name = "btnDetroyed3Red"
        Me.btnDetroyed3Red.Size = New System.Drawing.Size(35, 35)
        Me.btnDetroyed3Red.TabIndex = 63
        Me.btnDetroyed3Red.Text = "3"
        Me.btnDetroyed3Red.UseVisualStyleBackColor = True
        '
        'lbLineWidthDestroyedRed
        '
        Me.lbLineWidthDestroyedRed.AutoSize = True
        Me.lbLineWidthDestroyedRed.Location = New System.Drawing.Point(4, 177)
        Me.lbLineWidthDestroyedRed.Name = "lbLineWidthDestroyedRed"
        Me.lbLineWidthDestroyedRed.Size = New System.Drawing.Size(68, 13)
        Me.lbLineWidthDestroyedRed.TabIndex = 76
        Me.lbLineWidthDestroyedRed.Text = "Line Width"
        '
        'btnDetroyed23Red
        '
        Me.btnDetroyed23Red.ForeColor = System.Drawing.Color.Red
        Me.btnDetroyed23Red.Location = New System.Drawing.Point(81, 60)
        Me.btnDetroyed23Red.Name = "btnDetroyed23Red"
        Me.btnDetroyed23Red.Size = New System.Drawing.Size(35, 35)
        Me.btnDetroyed23Red.TabIndex = 66
        Me.btnDetroyed23Red.Text = "23"
        Me.btnDetroyed23Red.UseVisualStyleBackColor = True
        '
        'cbLineWidthDestroyedRed
        '
        Me.cbLineWidthDestroyedRed.ForeColor = System.Drawing.Color.Red
        Me.cbLineWidthDestroyedRed.FormattingEnabled = True
        Me.cbLineWidthDestroyedRed.Items.AddRange(New Object() {"0.25", "0.5", "0.75", "1.0", "1.25", "1.5", "1.75", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0"})
        Me.cbLineWidthDestroyedRed.Location = New System.Drawing.Point(73, 173)
        Me.cbLineWidthDestroyedRed.Name = "cbLineWidthDestroyedRed"
        Me.cbLineWidthDestroyedRed.Size = New System.Drawing.Size(50, 21)
        Me.cbLineWidthDestroyedRed.TabIndex = 74
        Me.cbLineWidthDestroyedRed.Text = "0.5"
        '
        'btnDetroyed19Red
        '
        Me.btnDetroyed19Red.ForeColor = System.Drawing.Color.Red
        Me.btnDetroyed19Red.Location = New System.Drawing.Point(15, 19)
        Me.btnDetroyed19Red.Name = "btnDetroyed19Red"
        Me.btnDetroyed19Red.Size = New System.Drawing.Size(35, 35)
        Me.btnDetroyed19Red.TabIndex = 64
        Me.btnDetroyed19Red.Text = "19"
        Me.btnDetroyed19Red.UseVisualStyleBackColor = True
        '
        'btnDetroyed99Red
        '
        Me.btnDetroyed99Red.ForeColor = System.Drawing.Color.Red
        Me.btnDetroyed99Red.Location = New System.Drawing.Point(8, 132)
        Me.btnDetroyed99Red.Name = "btnDetroyed99Red"
        Me.btnDetroyed99Red.Size = New System.Drawing.Size(116, 35)
        Me.btnDetroyed99Red.TabIndex = 73
        Me.btnDetroyed99Red.Text = "Pattern"
        Me.btnDetroyed99Red.UseVisualStyleBackColor = True
        '
        'btnDetroyed21Red
        '
        Me.btnDetroyed21Red.ForeColor = System.Drawing.Color.Red
        Me.btnDetroyed21Red.Location = New System.Drawing.Point(81, 19)
        Me.btnDetroyed21Red.Name = "btnDetroyed21Red"
        Me.btnDetroyed21Red.Size = New System.Drawing.Size(35, 35)
        Me.btnDetroyed21Red.TabIndex = 65
        Me.btnDetroyed21Red.Text = "21"
        Me.btnDetroyed21Red.UseVisualStyleBackColor = True
        '
        'tbObjects
        '
        Me.tbObjects.Controls.Add(Me.tcShapes)
        Me.tbObjects.Location = New System.Drawing.Point(4, 22)
        Me.tbObjects.Name = "tbObjects"
        Me.tbObjects.Padding = New System.Windows.Forms.Padding(3)
        Me.tbObjects.Size = New System.Drawing.Size(192, 769)
        Me.tbObjects.TabIndex = 1
        Me.tbObjects.Text = "Graphics"
        Me.tbObjects.UseVisualStyleBackColor = True
        '
        'tcShapes
        '
        Me.tcShapes.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tcShapes.Controls.Add(Me.tpLines)
        Me.tcShapes.Controls.Add(Me.tpShapes)
        Me.tcShapes.Controls.Add(Me.tpGuideLines)
        Me.tcShapes.Controls.Add(Me.tpCartouche)
        Me.tcShapes.Controls.Add(Me.tpDestroyed)
        Me.tcShapes.Controls.Add(Me.tpRubric)
        Me.tcShapes.Controls.Add(Me.tpImage)
        Me.tcShapes.Controls.Add(Me.tpGlyphEditorBmp)
        Me.tcShapes.Controls.Add(Me.tpGlyphEditorVector)
        Me.tcShapes.Controls.Add(Me.tpPageCount)
        Me.tcShapes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcShapes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcShapes.Location = New System.Drawing.Point(3, 3)
        Me.tcShapes.Multiline = True
        Me.tcShapes.Name = "tcShapes"
        Me.tcShapes.SelectedIndex = 0
        Me.tcShapes.Size = New System.Drawing.Size(186, 763)
        Me.tcShapes.TabIndex = 0
        '
        'tpLines
        '
        Me.tpLines.BackColor = System.Drawing.Color.White
        Me.tpLines.Controls.Add(Me.pnlGraphicsLines)
        Me.tpLines.ForeColor = System.Drawing.Color.Black
        Me.tpLines.Location = New System.Drawing.Point(23, 4)
        Me.tpLines.Name = "tpLines"
        Me.tpLines.Padding = New System.Windows.Forms.Padding(3)
    End Sub

End Class
