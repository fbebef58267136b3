Partial Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisualGlyph))
        Me.tcTools.Location = New System.Drawing.Point(1287, 0)
        Me.tcTools.Name = "tcTools"
        Me.tcTools.SelectedIndex = 0
        Me.tcTools.Size = New System.Drawing.Size(200, 795)
        Me.tcTools.TabIndex = 31
        '
        'tbText
        '
        Me.tbText.Controls.Add(Me.tcVaria)
        Me.tbText.Location = New System.Drawing.Point(4, 22)
        Me.tbText.Name = "tbText"
        Me.tbText.Size = New System.Drawing.Size(192, 769)
        Me.tbText.TabIndex = 3
        Me.tbText.Text = "Text"
        Me.tbText.UseVisualStyleBackColor = True
        '
        'tcVaria
        '
        Me.tcVaria.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tcVaria.Controls.Add(Me.tpText)
        Me.tcVaria.Controls.Add(Me.tpFormattedText)
        Me.tcVaria.Controls.Add(Me.tpWordArt)
        Me.tcVaria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcVaria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcVaria.Location = New System.Drawing.Point(0, 0)
        Me.tcVaria.Multiline = True
        Me.tcVaria.Name = "tcVaria"
        Me.tcVaria.SelectedIndex = 0
        Me.tcVaria.Size = New System.Drawing.Size(192, 769)
        Me.tcVaria.TabIndex = 0
        '
        'tpText
        '
        Me.tpText.Controls.Add(Me.pnlTextText)
        Me.tpText.Location = New System.Drawing.Point(23, 4)
        Me.tpText.Name = "tpText"
        Me.tpText.Padding = New System.Windows.Forms.Padding(3)
        Me.tpText.Size = New System.Drawing.Size(165, 761)
        Me.tpText.TabIndex = 1
        Me.tpText.Text = "Text"
        Me.tpText.UseVisualStyleBackColor = True
        '
        'pnlTextText
        '
        Me.pnlTextText.AutoScroll = True
        Me.pnlTextText.Controls.Add(Me.chkCenterText)
        Me.pnlTextText.Controls.Add(Me.lblText)
        Me.pnlTextText.Controls.Add(Me.grbText)
        Me.pnlTextText.Controls.Add(Me.grbTextColor)
        Me.pnlTextText.Controls.Add(Me.grbInputText)
        Me.pnlTextText.Controls.Add(Me.grbFonts)
        Me.pnlTextText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTextText.Location = New System.Drawing.Point(3, 3)
        Me.pnlTextText.Name = "pnlTextText"
        Me.pnlTextText.Size = New System.Drawing.Size(159, 755)
        Me.pnlTextText.TabIndex = 0
        '
        'chkCenterText
        '
        Me.chkCenterText.AutoSize = True
        Me.chkCenterText.Location = New System.Drawing.Point(10, 259)
        Me.chkCenterText.Name = "chkCenterText"
        Me.chkCenterText.Size = New System.Drawing.Size(92, 17)
        Me.chkCenterText.TabIndex = 132
        Me.chkCenterText.Text = "Center Text"
        Me.chkCenterText.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.ForeColor = System.Drawing.Color.White
        Me.lblText.Location = New System.Drawing.Point(0, 1)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(159, 20)
        Me.lblText.TabIndex = 131
        Me.lblText.Text = "Text"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grbTextColor
        '
        Me.grbTextColor.BackColor = System.Drawing.Color.Transparent
        Me.grbTextColor.Controls.Add(Me.btnTextRed)
        Me.grbTextColor.Controls.Add(Me.btnTextSelectUserColor)
        Me.grbTextColor.Controls.Add(Me.btnTextColorSelected)
        Me.grbTextColor.Controls.Add(Me.btnTextBlack)
        Me.grbTextColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbTextColor.Location = New System.Drawing.Point(7, 286)
        Me.grbTextColor.Name = "grbTextColor"
        Me.grbTextColor.Size = New System.Drawing.Size(138, 56)
        Me.grbTextColor.TabIndex = 56
        Me.grbTextColor.TabStop = False
        Me.grbTextColor.Text = "Color"
        '
        'btnTextRed
        '
        Me.btnTextRed.BackColor = System.Drawing.Color.Red
        Me.btnTextRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextRed.Location = New System.Drawing.Point(40, 17)
        Me.btnTextRed.Name = "btnTextRed"
        Me.btnTextRed.Size = New System.Drawing.Size(30, 30)
        Me.btnTextRed.TabIndex = 30
        Me.btnTextRed.UseVisualStyleBackColor = False
        '
        'btnTextSelectUserColor
        '
        Me.btnTextSelectUserColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTextSelectUserColor.Image = CType(resources.GetObject("btnTextSelectUserColor.Image"), System.Drawing.Image)
        Me.btnTextSelectUserColor.Location = New System.Drawing.Point(110, 17)
        Me.btnTextSelectUserColor.Name = "btnTextSelectUserColor"
        Me.btnTextSelectUserColor.Size = New System.Drawing.Size(21, 30)
        Me.btnTextSelectUserColor.TabIndex = 29
        Me.btnTextSelectUserColor.UseVisualStyleBackColor = True
        '
        'btnTextColorSelected
        '
        Me.btnTextColorSelected.BackColor = System.Drawing.Color.LightGray
        Me.btnTextColorSelected.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextColorSelected.Location = New System.Drawing.Point(78, 17)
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
        Me.btnTextBlack.Location = New System.Drawing.Point(8, 17)
        Me.btnTextBlack.Name = "btnTextBlack"
        Me.btnTextBlack.Size = New System.Drawing.Size(30, 30)
        Me.btnTextBlack.TabIndex = 28
        Me.btnTextBlack.UseVisualStyleBackColor = False
        '
        'tpFormattedText
        '
        Me.tpFormattedText.Controls.Add(Me.pnlTextFormattedText)
        Me.tpFormattedText.Location = New System.Drawing.Point(23, 4)
        Me.tpFormattedText.Name = "tpFormattedText"
        Me.tpFormattedText.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFormattedText.Size = New System.Drawing.Size(165, 761)
        Me.tpFormattedText.TabIndex = 2
        Me.tpFormattedText.Text = "Formatted Text"
        Me.tpFormattedText.UseVisualStyleBackColor = True
        '
        'pnlTextFormattedText
        '
        Me.pnlTextFormattedText.AutoScroll = True
        Me.pnlTextFormattedText.Controls.Add(Me.btnFormattedTextCreate)
        Me.pnlTextFormattedText.Controls.Add(Me.lblFormattedText)
        Me.pnlTextFormattedText.Controls.Add(Me.gbFormattedText)
        Me.pnlTextFormattedText.Controls.Add(Me.lblFormattedTextPreview)
        Me.pnlTextFormattedText.Controls.Add(Me.pbFormattedText)
        Me.pnlTextFormattedText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTextFormattedText.Location = New System.Drawing.Point(3, 3)
        Me.pnlTextFormattedText.Name = "pnlTextFormattedText"
        Me.pnlTextFormattedText.Size = New System.Drawing.Size(159, 755)
        Me.pnlTextFormattedText.TabIndex = 0
        '
        'btnFormattedTextCreate
        '
        Me.btnFormattedTextCreate.AutoSize = True
        Me.btnFormattedTextCreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFormattedTextCreate.Location = New System.Drawing.Point(12, 182)
        Me.btnFormattedTextCreate.Name = "btnFormattedTextCreate"
        Me.btnFormattedTextCreate.Size = New System.Drawing.Size(132, 45)
        Me.btnFormattedTextCreate.TabIndex = 70
        Me.btnFormattedTextCreate.Text = "Create " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Formatted Text"
        Me.btnFormattedTextCreate.UseVisualStyleBackColor = True
        '
        'lblFormattedText
        '
        Me.lblFormattedText.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblFormattedText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormattedText.ForeColor = System.Drawing.Color.White
        Me.lblFormattedText.Location = New System.Drawing.Point(3, 1)
        Me.lblFormattedText.Name = "lblFormattedText"
        Me.lblFormattedText.Size = New System.Drawing.Size(160, 20)
        Me.lblFormattedText.TabIndex = 128
        Me.lblFormattedText.Text = "Formatted Text"
        Me.lblFormattedText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbFormattedText
        '
        Me.gbFormattedText.Controls.Add(Me.btnFormattedTextDraw)
        Me.gbFormattedText.Controls.Add(Me.btnFormattedTextReset)
        Me.gbFormattedText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFormattedText.Location = New System.Drawing.Point(9, 37)
        Me.gbFormattedText.Name = "gbFormattedText"
        Me.gbFormattedText.Size = New System.Drawing.Size(135, 105)
        Me.gbFormattedText.TabIndex = 66
        Me.gbFormattedText.TabStop = False
        Me.gbFormattedText.Text = "Formatted Text"
        '
        'lblFormattedTextPreview
        '
        Me.lblFormattedTextPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.lblFormattedTextPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFormattedTextPreview.Location = New System.Drawing.Point(12, 509)
        Me.lblFormattedTextPreview.Name = "lblFormattedTextPreview"
        Me.lblFormattedTextPreview.Size = New System.Drawing.Size(132, 18)
        Me.lblFormattedTextPreview.TabIndex = 69
        Me.lblFormattedTextPreview.Text = "Preview"
        Me.lblFormattedTextPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbFormattedText
        '
        Me.pbFormattedText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbFormattedText.Location = New System.Drawing.Point(12, 530)
        Me.pbFormattedText.Name = "pbFormattedText"
        Me.pbFormattedText.Size = New System.Drawing.Size(132, 132)
        Me.pbFormattedText.TabIndex = 68
        Me.pbFormattedText.TabStop = False
        '
        'tpWordArt
        '
        Me.tpWordArt.Controls.Add(Me.pnlTextTextEffects)
        Me.tpWordArt.Location = New System.Drawing.Point(23, 4)
        Me.tpWordArt.Name = "tpWordArt"
        Me.tpWordArt.Padding = New System.Windows.Forms.Padding(3)
        Me.tpWordArt.Size = New System.Drawing.Size(165, 761)
        Me.tpWordArt.TabIndex = 0
        Me.tpWordArt.Text = "Text Effects"
        Me.tpWordArt.UseVisualStyleBackColor = True
        '
        'pnlTextTextEffects
        '
        Me.pnlTextTextEffects.AutoScroll = True
        Me.pnlTextTextEffects.Controls.Add(Me.lblTextEffect)
        Me.pnlTextTextEffects.Controls.Add(Me.lblTextEditor)
        Me.pnlTextTextEffects.Controls.Add(Me.txtTextEffect)
        Me.pnlTextTextEffects.Controls.Add(Me.gbWordArt)
        Me.pnlTextTextEffects.Controls.Add(Me.pbGradientText)
        Me.pnlTextTextEffects.Controls.Add(Me.btnTextEffects)
        Me.pnlTextTextEffects.Controls.Add(Me.lblGradientTextPreview)
        Me.pnlTextTextEffects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTextTextEffects.Location = New System.Drawing.Point(3, 3)
        Me.pnlTextTextEffects.Name = "pnlTextTextEffects"
        Me.pnlTextTextEffects.Size = New System.Drawing.Size(159, 755)
        Me.pnlTextTextEffects.TabIndex = 0
        '
        'lblTextEffect
        '
        Me.lblTextEffect.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTextEffect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextEffect.Location = New System.Drawing.Point(9, 401)
        Me.lblTextEffect.Name = "lblTextEffect"
        Me.lblTextEffect.Size = New System.Drawing.Size(135, 18)
        Me.lblTextEffect.TabIndex = 68
        Me.lblTextEffect.Text = "Full Text"
        Me.lblTextEffect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTextEditor
        '
        Me.lblTextEditor.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblTextEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTextEditor.ForeColor = System.Drawing.Color.White
        Me.lblTextEditor.Location = New System.Drawing.Point(3, 1)
        Me.lblTextEditor.Name = "lblTextEditor"
        Me.lblTextEditor.Size = New System.Drawing.Size(156, 20)
        Me.lblTextEditor.TabIndex = 129
        Me.lblTextEditor.Text = "Text Effects"
        Me.lblTextEditor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTextEffect
        '
        Me.txtTextEffect.BackColor = System.Drawing.Color.White
        Me.txtTextEffect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTextEffect.Location = New System.Drawing.Point(9, 422)
        Me.txtTextEffect.Multiline = True
        Me.txtTextEffect.Name = "txtTextEffect"
        Me.txtTextEffect.ReadOnly = True
        Me.txtTextEffect.Size = New System.Drawing.Size(135, 98)
        Me.txtTextEffect.TabIndex = 67
        '
        'gbWordArt
        '
        Me.gbWordArt.Controls.Add(Me.btnTextEffectsDraw)
        Me.gbWordArt.Controls.Add(Me.btnTextEffectsReset)
        Me.gbWordArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbWordArt.Location = New System.Drawing.Point(9, 34)
        Me.gbWordArt.Name = "gbWordArt"
        Me.gbWordArt.Size = New System.Drawing.Size(135, 105)
        Me.gbWordArt.TabIndex = 64
        Me.gbWordArt.TabStop = False
        Me.gbWordArt.Text = "Text Effects"
        '
        'pbGradientText
        '
        Me.pbGradientText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbGradientText.Location = New System.Drawing.Point(9, 561)
        Me.pbGradientText.Name = "pbGradientText"
        Me.pbGradientText.Size = New System.Drawing.Size(135, 98)
        Me.pbGradientText.TabIndex = 58
        Me.pbGradientText.TabStop = False
        '
        'lblGradientTextPreview
        '
        Me.lblGradientTextPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.lblGradientTextPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGradientTextPreview.Location = New System.Drawing.Point(9, 540)
        Me.lblGradientTextPreview.Name = "lblGradientTextPreview"
        Me.lblGradientTextPreview.Size = New System.Drawing.Size(135, 18)
        Me.lblGradientTextPreview.TabIndex = 59
        Me.lblGradientTextPreview.Text = "Preview"
        Me.lblGradientTextPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cd
        '
        Me.cd.AnyColor = True
        Me.cd.FullOpen = True
        '
        'cmsEditObjects
        '
        Me.cmsEditObjects.DropShadowEnabled = False
        Me.cmsEditObjects.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuObjects01, Me.mnuObjects02, Me.mnuObjects03, Me.mnuObjects04, Me.mnuObjects05, Me.mnuObjects06, Me.mnuObjects07})
        Me.cmsEditObjects.MaximumSize = New System.Drawing.Size(100, 190)
        Me.cmsEditObjects.Name = "cmsEdit"
        Me.cmsEditObjects.ShowImageMargin = False
        Me.cmsEditObjects.Size = New System.Drawing.Size(100, 160)
        '
        'mnuObjects01
        '
        Me.mnuObjects01.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuObjects01.Name = "mnuObjects01"
        Me.mnuObjects01.Size = New System.Drawing.Size(215, 22)
        Me.mnuObjects01.Text = "Text01                                "
        '
        'mnuObjects02
        '
        Me.mnuObjects02.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuObjects02.Name = "mnuObjects02"
        Me.mnuObjects02.Size = New System.Drawing.Size(215, 22)
        Me.mnuObjects02.Text = "Text02                                   "
        Me.mnuObjects02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuObjects03
        '
        Me.mnuObjects03.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuObjects03.Name = "mnuObjects03"
        Me.mnuObjects03.Size = New System.Drawing.Size(215, 22)
        Me.mnuObjects03.Text = "Text03                              "
        Me.mnuObjects03.Visible = False
        '
        'mnuObjects04
        '
        Me.mnuObjects04.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuObjects04.Name = "mnuObjects04"
        Me.mnuObjects04.Size = New System.Drawing.Size(215, 22)
        Me.mnuObjects04.Text = "Text04               "
        Me.mnuObjects04.Visible = False
        '
        'mnuObjects05
        '
        Me.mnuObjects05.AutoSize = False
        Me.mnuObjects05.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuObjects05.Name = "mnuObjects05"
        Me.mnuObjects05.Size = New System.Drawing.Size(273, 24)
        Me.mnuObjects05.Text = "Text05                                 "
        Me.mnuObjects05.Visible = False
        '
        'mnuObjects06
        '
        Me.mnuObjects06.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuObjects06.Name = "mnuObjects06"
        Me.mnuObjects06.Size = New System.Drawing.Size(215, 22)
        Me.mnuObjects06.Text = "Text06                                  "
        '
        'mnuObjects07
        '
        Me.mnuObjects07.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuObjects07.Name = "mnuObjects07"
        Me.mnuObjects07.Size = New System.Drawing.Size(215, 22)
        Me.mnuObjects07.Text = "Text07                                            "
        '
        'cmsEditGlyphs
        '
        Me.cmsEditGlyphs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGlyphsDelete, Me.mnuGlyphsFontSize, Me.mnuGlyphsColor, Me.mnuGlyphsMirror, Me.mnuGlyphsRotate, Me.mnuGlyphsChangeGlyphValue, Me.mnuGlyphsChangeDesign, Me.mnuGlyphsLineWidth, Me.mnuGlyphAddToList})
        Me.cmsEditGlyphs.MaximumSize = New System.Drawing.Size(140, 190)
        Me.cmsEditGlyphs.Name = "cmsEditGlyphs"
        Me.cmsEditGlyphs.ShowImageMargin = False
        Me.cmsEditGlyphs.Size = New System.Drawing.Size(140, 190)
        '
        'mnuGlyphsDelete
        '
        Me.mnuGlyphsDelete.Name = "mnuGlyphsDelete"
        Me.mnuGlyphsDelete.Size = New System.Drawing.Size(178, 22)
        Me.mnuGlyphsDelete.Text = "Delete"
        '
        'mnuGlyphsFontSize
        '
        Me.mnuGlyphsFontSize.Name = "mnuGlyphsFontSize"
        Me.mnuGlyphsFontSize.Size = New System.Drawing.Size(178, 22)
        Me.mnuGlyphsFontSize.Text = "Font Size"
        '
        'mnuGlyphsColor
        '
        Me.mnuGlyphsColor.Name = "mnuGlyphsColor"
        Me.mnuGlyphsColor.Size = New System.Drawing.Size(178, 22)
        Me.mnuGlyphsColor.Text = "Color"
        '
        'mnuGlyphsMirror
        '
        Me.mnuGlyphsMirror.Name = "mnuGlyphsMirror"
        Me.mnuGlyphsMirror.Size = New System.Drawing.Size(178, 22)
        Me.mnuGlyphsMirror.Text = "Mirror"
        '
        'mnuGlyphsRotate
        '
        Me.mnuGlyphsRotate.Name = "mnuGlyphsRotate"
        Me.mnuGlyphsRotate.Size = New System.Drawing.Size(178, 22)
        Me.mnuGlyphsRotate.Text = "Rotate"
        '
        'mnuGlyphsChangeGlyphValue
        '
        Me.mnuGlyphsChangeGlyphValue.Name = "mnuGlyphsChangeGlyphValue"
        Me.mnuGlyphsChangeGlyphValue.Size = New System.Drawing.Size(178, 22)
        Me.mnuGlyphsChangeGlyphValue.Text = "Change Glyph Value"
        '
        'mnuGlyphsChangeDesign
        '
        Me.mnuGlyphsChangeDesign.Name = "mnuGlyphsChangeDesign"
        Me.mnuGlyphsChangeDesign.Size = New System.Drawing.Size(178, 22)
        Me.mnuGlyphsChangeDesign.Text = "Edit Style"
        '
        'mnuGlyphsLineWidth
        '
        Me.mnuGlyphsLineWidth.Name = "mnuGlyphsLineWidth"
        Me.mnuGlyphsLineWidth.Size = New System.Drawing.Size(178, 22)
        Me.mnuGlyphsLineWidth.Text = "Line Width"
        '
        'mnuGlyphAddToList
        '
        Me.mnuGlyphAddToList.Name = "mnuGlyphAddToList"
        Me.mnuGlyphAddToList.Size = New System.Drawing.Size(178, 22)
        Me.mnuGlyphAddToList.Text = "Add to Often Used Signs"
        '
        'cmsText
        '
        Me.cmsText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTextDelete, Me.mnuTextEdit, Me.mnuTextProperties})
        Me.cmsText.Name = "cmsText"
        Me.cmsText.Size = New System.Drawing.Size(128, 70)
        '
        'mnuTextDelete
        '
        Me.mnuTextDelete.Name = "mnuTextDelete"
        Me.mnuTextDelete.Size = New System.Drawing.Size(127, 22)
        Me.mnuTextDelete.Text = "Delete"
        '
        'mnuTextEdit
        '
        Me.mnuTextEdit.Name = "mnuTextEdit"
        Me.mnuTextEdit.Size = New System.Drawing.Size(127, 22)
        Me.mnuTextEdit.Text = "Edit Text"
        '
        'mnuTextProperties
        '
        Me.mnuTextProperties.Name = "mnuTextProperties"
        Me.mnuTextProperties.Size = New System.Drawing.Size(127, 22)
        Me.mnuTextProperties.Text = "Properties"
        '
        'ppd
        '
        Me.ppd.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppd.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppd.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppd.Document = Me.pDoc
        Me.ppd.Enabled = True
        Me.ppd.Icon = CType(resources.GetObject("ppd.Icon"), System.Drawing.Icon)
        Me.ppd.Name = "ppd"
        Me.ppd.Visible = False
        '
        'pbDraw1
        '
        Me.pbDraw1.BackColor = System.Drawing.Color.White
        Me.pbDraw1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbDraw1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbDraw1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pbDraw1.Location = New System.Drawing.Point(334, 3)
        Me.pbDraw1.Name = "pbDraw1"
        Me.pbDraw1.Size = New System.Drawing.Size(331, 604)
        Me.pbDraw1.TabIndex = 34
        Me.pbDraw1.TabStop = False
        Me.pbDraw1.Visible = False
        '
        'pbDraw0
        '
        Me.pbDraw0.BackColor = System.Drawing.Color.White
        Me.pbDraw0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbDraw0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbDraw0.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbDraw0.Location = New System.Drawing.Point(3, 3)
        Me.pbDraw0.Name = "pbDraw0"
        Me.pbDraw0.Size = New System.Drawing.Size(325, 604)
        Me.pbDraw0.TabIndex = 28
        Me.pbDraw0.TabStop = False
        '
        'cmsEditDragPoint
        '
        Me.cmsEditDragPoint.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDragPoint1, Me.mnuDragPoint2})
        Me.cmsEditDragPoint.MaximumSize = New System.Drawing.Size(130, 136)
        Me.cmsEditDragPoint.Name = "cmsEditGlyphs"
        Me.cmsEditDragPoint.ShowImageMargin = False
        Me.cmsEditDragPoint.Size = New System.Drawing.Size(130, 48)
        '
        'mnuDragPoint1
        '
        Me.mnuDragPoint1.Name = "mnuDragPoint1"
        Me.mnuDragPoint1.Size = New System.Drawing.Size(155, 22)
        Me.mnuDragPoint1.Text = "Delete Anchor Point"
        '
        'mnuDragPoint2
        '
        Me.mnuDragPoint2.Name = "mnuDragPoint2"
        Me.mnuDragPoint2.Size = New System.Drawing.Size(155, 22)
        Me.mnuDragPoint2.Text = "Insert Anchor Point"
        '
        'cmsFormattedText
        '
        Me.cmsFormattedText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormattedTextDelete, Me.mnuFormattedTextEdit})
        Me.cmsFormattedText.Name = "cmsFormattedText"
        Me.cmsFormattedText.ShowImageMargin = False
        Me.cmsFormattedText.Size = New System.Drawing.Size(153, 48)
        '
        'mnuFormattedTextDelete
        '
        Me.mnuFormattedTextDelete.Name = "mnuFormattedTextDelete"
        Me.mnuFormattedTextDelete.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormattedTextDelete.Text = "Delete"
        '
        'mnuFormattedTextEdit
        '
        Me.mnuFormattedTextEdit.Name = "mnuFormattedTextEdit"
        Me.mnuFormattedTextEdit.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormattedTextEdit.Text = "Edit Formatted Text"
        '
        'cmsMultiSelectedObjects
        '
        Me.cmsMultiSelectedObjects.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMultiSelectedDelete, Me.mnuMultiSelectedChangeColor, Me.mnuMultiSelectedFontsize, Me.mnuMultiSelectedGlyphStyle, Me.mnuMultiSelectedMirror})
        Me.cmsMultiSelectedObjects.Name = "cmsMultiSelectedObjects"
        Me.cmsMultiSelectedObjects.ShowImageMargin = False
        Me.cmsMultiSelectedObjects.Size = New System.Drawing.Size(153, 114)
        '
        'mnuMultiSelectedDelete
        '
        Me.mnuMultiSelectedDelete.Name = "mnuMultiSelectedDelete"
        Me.mnuMultiSelectedDelete.Size = New System.Drawing.Size(152, 22)
        Me.mnuMultiSelectedDelete.Text = "Delete Objects"
        '
        'mnuMultiSelectedChangeColor
        '
        Me.mnuMultiSelectedChangeColor.Name = "mnuMultiSelectedChangeColor"
        Me.mnuMultiSelectedChangeColor.Size = New System.Drawing.Size(152, 22)
        Me.mnuMultiSelectedChangeColor.Text = "Change Color"
        '
        'mnuMultiSelectedFontsize
        '
        Me.mnuMultiSelectedFontsize.Name = "mnuMultiSelectedFontsize"
        Me.mnuMultiSelectedFontsize.Size = New System.Drawing.Size(152, 22)
        Me.mnuMultiSelectedFontsize.Text = "Glyph Font Size ±"
        '
        'mnuMultiSelectedGlyphStyle
        '
        Me.mnuMultiSelectedGlyphStyle.Name = "mnuMultiSelectedGlyphStyle"
        Me.mnuMultiSelectedGlyphStyle.Size = New System.Drawing.Size(152, 22)
        Me.mnuMultiSelectedGlyphStyle.Text = "Glyph Style"
        '
        'mnuMultiSelectedMirror
        '
        Me.mnuMultiSelectedMirror.Name = "mnuMultiSelectedMirror"
        Me.mnuMultiSelectedMirror.Size = New System.Drawing.Size(152, 22)
        Me.mnuMultiSelectedMirror.Text = "Mirror Glyph Group"
        '
        'btnActivate1
        '
        Me.btnActivate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnActivate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate1.ForeColor = System.Drawing.Color.Black
        Me.btnActivate1.Location = New System.Drawing.Point(16, 18)
        Me.btnActivate1.Name = "btnActivate1"
        Me.btnActivate1.Size = New System.Drawing.Size(72, 22)
        Me.btnActivate1.TabIndex = 36
        Me.btnActivate1.Text = "Activate"
        Me.btnActivate1.UseVisualStyleBackColor = False
        Me.btnActivate1.Visible = False
        '
        'pnlTop
        '
        Me.pnlTop.AutoScroll = True
        Me.pnlTop.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTop.Controls.Add(Me.grbFile)
        Me.pnlTop.Controls.Add(Me.grbClipboardInternal)
        Me.pnlTop.Controls.Add(Me.grbClipboardExternal)
        Me.pnlTop.Controls.Add(Me.grbExportSVG)
        Me.pnlTop.Controls.Add(Me.grbToolBoxes)
        Me.pnlTop.Controls.Add(Me.grbPages)
        Me.pnlTop.Controls.Add(Me.gbPosition)
        Me.pnlTop.Controls.Add(Me.grbZoom)
        Me.pnlTop.Controls.Add(Me.grbUndoRedo)
        Me.pnlTop.Controls.Add(Me.gbNotes)
        Me.pnlTop.Controls.Add(Me.gbHelp)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1287, 63)
        Me.pnlTop.TabIndex = 37
        Me.pnlTop.WrapContents = False
        '
        'pnlWritingArea
        '
        Me.pnlWritingArea.AutoScroll = True
        Me.pnlWritingArea.Controls.Add(Me.btnActivate1)
        Me.pnlWritingArea.Controls.Add(Me.pbDraw0)
        Me.pnlWritingArea.Controls.Add(Me.pbDraw1)
        Me.pnlWritingArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWritingArea.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pnlWritingArea.Location = New System.Drawing.Point(0, 63)
        Me.pnlWritingArea.Name = "pnlWritingArea"
        Me.pnlWritingArea.Size = New System.Drawing.Size(1287, 706)
        Me.pnlWritingArea.TabIndex = 39
        '
        'vgTimer
        '
        Me.vgTimer.Interval = 10000
        '
        'frmVisualGlyph
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1487, 795)
        Me.Controls.Add(Me.pnlWritingArea)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tcTools)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmVisualGlyph"
        Me.Tag = "1503; 833"
        Me.Text = "VisualGlyph Plus"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tpShapes.ResumeLayout(False)
        Me.pnlGraphicsShapes.ResumeLayout(False)
        Me.gbSimpleShapes.ResumeLayout(False)
        CType(Me.pbShapesPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbShapes.ResumeLayout(False)
        Me.gbShapes.PerformLayout()
        Me.gbPattern.ResumeLayout(False)
        Me.grpComplexShapes.ResumeLayout(False)
        Me.gbTableFrame.ResumeLayout(False)
        Me.gbTableFrame.PerformLayout()
        CType(Me.nudTableCols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTableRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbShapeFrame.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.tpPageCount.ResumeLayout(False)
        Me.pnlGraphicsPageCounter.ResumeLayout(False)
        Me.pnlGraphicsPageCounter.PerformLayout()
        Me.gbUpDown.ResumeLayout(False)
        Me.gbUpDown.PerformLayout()
        CType(Me.nudPagecountInitialPagenumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPreViewPagecount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRubricGray, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbImage.ResumeLayout(False)
        Me.gbImage.PerformLayout()
        CType(Me.picImagePreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbExportSVG.ResumeLayout(False)
        Me.gbNotes.ResumeLayout(False)
        Me.gbHelp.ResumeLayout(False)
        Me.gbPosition.ResumeLayout(False)
        Me.grbZoom.ResumeLayout(False)
        Me.grbZoom.PerformLayout()
        Me.grbPages.ResumeLayout(False)
        Me.grbToolBoxes.ResumeLayout(False)
        Me.grbFile.ResumeLayout(False)
        Me.grbClipboardExternal.ResumeLayout(False)
        Me.grbClipboardExternal.PerformLayout()
        Me.grbUndoRedo.ResumeLayout(False)
        Me.grbClipboardInternal.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.grbRotationAngle.ResumeLayout(False)
        CType(Me.tbRotationAngle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbFontSize.ResumeLayout(False)
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbGlyphs.ResumeLayout(False)
        Me.tcGlyphs.ResumeLayout(False)
        Me.tpNew.ResumeLayout(False)
        Me.pnlGlyphNew.ResumeLayout(False)
        Me.grbWritingDirection.ResumeLayout(False)
        Me.gbMirror.ResumeLayout(False)
        CType(Me.pbPreviewGlyph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbDesign.ResumeLayout(False)
        Me.grbDesign.PerformLayout()
        Me.grbBold.ResumeLayout(False)
        CType(Me.tbStyleLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpEdit.ResumeLayout(False)
        Me.pnlGlyphEdit.ResumeLayout(False)
        Me.grbEditColor.ResumeLayout(False)
        Me.gbEditRotationAngle.ResumeLayout(False)
        CType(Me.tbEditRotationAngle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEditFontSize.ResumeLayout(False)
        Me.gbEditFontSize.PerformLayout()
        CType(Me.nudEditFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbEditMirror.ResumeLayout(False)
        Me.gbEditGlyph.ResumeLayout(False)
        Me.gbEditGlyph.PerformLayout()
        Me.grbEditStyle.ResumeLayout(False)
        Me.grbEditStyle.PerformLayout()
        Me.grbEditBold.ResumeLayout(False)
        CType(Me.tbEditStyleLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpDestroyed.ResumeLayout(False)
        Me.pnlGraphicsDestroyed.ResumeLayout(False)
        Me.gbDestroyedRed.ResumeLayout(False)
        Me.gbDestroyedRed.PerformLayout()
        Me.gbDestroyed.ResumeLayout(False)
        Me.gbDestroyed.PerformLayout()
        Me.gbDestroyedBlackPattern.ResumeLayout(False)
        Me.gbDestroyedBlackPattern.PerformLayout()
        Me.gbDestroyedRedPattern.ResumeLayout(False)
        Me.gbDestroyedRedPattern.PerformLayout()
        Me.tbObjects.ResumeLayout(False)
        Me.tcShapes.ResumeLayout(False)
        Me.tpLines.ResumeLayout(False)
        Me.pnlGraphicsLines.ResumeLayout(False)
        Me.gbéLines.ResumeLayout(False)
        Me.gbéLines.PerformLayout()
        Me.gbLineFrame.ResumeLayout(False)
        Me.grpLines.ResumeLayout(False)
        Me.gbLinesComplex.ResumeLayout(False)
        Me.gbLinesSLSimple.ResumeLayout(False)
        Me.grbLineColor.ResumeLayout(False)
        Me.gbLinesSimple.ResumeLayout(False)
        Me.grbPolyCurves.ResumeLayout(False)
        CType(Me.pbLinesPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpGuideLines.ResumeLayout(False)
        Me.pnlGraphics.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.grbGuidelines.ResumeLayout(False)
        Me.gbGuideLines.ResumeLayout(False)
        Me.gbGuideLines.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudGuidesTableCols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGuidesTableRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCartouche.ResumeLayout(False)
        Me.pnlGraphicsGuideLines.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.grbCartouche.ResumeLayout(False)
        Me.grbCartouche.PerformLayout()
        CType(Me.tbCartoucheCornerRadius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCartouchePreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.tpRubric.ResumeLayout(False)
        Me.pnlGraphicsRubric.ResumeLayout(False)
        Me.gbRubric.ResumeLayout(False)
        Me.gbRubric.PerformLayout()
        Me.gbRubricGray.ResumeLayout(False)
        Me.gbRubricGray.PerformLayout()
        Me.gbSelectRubric.ResumeLayout(False)
        Me.gbRubricPattern.ResumeLayout(False)
        Me.tpImage.ResumeLayout(False)
        Me.pnlGraphicsImage.ResumeLayout(False)
        Me.gbAlpha.ResumeLayout(False)
        CType(Me.tbAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTransparency.ResumeLayout(False)
        Me.gbTransparency.PerformLayout()
        Me.tpGlyphEditorBmp.ResumeLayout(False)
        Me.pnlGraphicsBmpEditor.ResumeLayout(False)
        Me.pnlGraphicsBmpEditor.PerformLayout()
        Me.grbBmpDraw.ResumeLayout(False)
        Me.grbBmpDraw.PerformLayout()
        Me.grbBmpAction.ResumeLayout(False)
        Me.grbBmpBackGround.ResumeLayout(False)
        Me.grbBmpBackGround.PerformLayout()
        CType(Me.picGlyphEditorPreView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpGlyphEditorVector.ResumeLayout(False)
        Me.pnlGraphicsFontEditor.ResumeLayout(False)
        Me.pnlGraphicsFontEditor.PerformLayout()
        Me.grbVectorGlyphDraw.ResumeLayout(False)
        Me.grbVectorGlyphDraw.PerformLayout()
        CType(Me.picVectorGlyphPreView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbVectorGlyphProperties.ResumeLayout(False)
        Me.grbVectorGlyphLineWidth.ResumeLayout(False)
        CType(Me.tbVectorGlyphLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbMirrorVectorGlyph.ResumeLayout(False)
        Me.grbVectorGlyphStyle.ResumeLayout(False)
        Me.grbVectorGlyphColor.ResumeLayout(False)
        Me.grbVectorGlyphAction.ResumeLayout(False)
        Me.grbFonts.ResumeLayout(False)
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbInputText.ResumeLayout(False)
        Me.grbInputText.PerformLayout()
        Me.tbVaria.ResumeLayout(False)
        Me.tpOthers.ResumeLayout(False)
        Me.tpSetCursor.ResumeLayout(False)
        Me.pnlVariaSetCursor.ResumeLayout(False)
        Me.gbNewLine.ResumeLayout(False)
        Me.gbNewLine.PerformLayout()
        Me.gbSetCursorSettings.ResumeLayout(False)
        Me.gbSetCursorSettings.PerformLayout()
        Me.gbSetCursorLineBeginning.ResumeLayout(False)
        CType(Me.nudSetCursorMargin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSetCursorRowColumn.ResumeLayout(False)
        CType(Me.nudSetCursor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbGlyphProperties.ResumeLayout(False)
        Me.pnlVariaGlyphProperties.ResumeLayout(False)
        Me.pnlVariaGlyphProperties.PerformLayout()
        Me.tpSaveLoad.ResumeLayout(False)
        Me.pnlVariaExportImport.ResumeLayout(False)
        Me.gbClipboardExportImport.ResumeLayout(False)
        Me.gbFileExportImport.ResumeLayout(False)
        Me.tpChart.ResumeLayout(False)
        Me.pnlVariaChart.ResumeLayout(False)
        Me.pnlVariaChart.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.pbChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHex2Dec.ResumeLayout(False)
        Me.pnlVariaHexEditor.ResumeLayout(False)
        Me.pnlVariaHexEditor.PerformLayout()
        Me.tbActivation.ResumeLayout(False)
        Me.pnlVariaActivateDeactivate.ResumeLayout(False)
        Me.grbText.ResumeLayout(False)
        Me.grbText.PerformLayout()
        Me.tcTools.ResumeLayout(False)
        Me.tbText.ResumeLayout(False)
        Me.tcVaria.ResumeLayout(False)
        Me.tpText.ResumeLayout(False)
        Me.pnlTextText.ResumeLayout(False)
        Me.pnlTextText.PerformLayout()
        Me.grbTextColor.ResumeLayout(False)
        Me.tpFormattedText.ResumeLayout(False)
        Me.pnlTextFormattedText.ResumeLayout(False)
        Me.pnlTextFormattedText.PerformLayout()
        Me.gbFormattedText.ResumeLayout(False)
        Me.gbFormattedText.PerformLayout()
        CType(Me.pbFormattedText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpWordArt.ResumeLayout(False)
        Me.pnlTextTextEffects.ResumeLayout(False)
        Me.pnlTextTextEffects.PerformLayout()
        Me.gbWordArt.ResumeLayout(False)
        Me.gbWordArt.PerformLayout()
        CType(Me.pbGradientText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsEditObjects.ResumeLayout(False)
        Me.cmsEditGlyphs.ResumeLayout(False)
        Me.cmsText.ResumeLayout(False)
        CType(Me.pbDraw1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDraw0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsEditDragPoint.ResumeLayout(False)
        Me.cmsFormattedText.ResumeLayout(False)
        Me.cmsMultiSelectedObjects.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlWritingArea.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
