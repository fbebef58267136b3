Partial Class frmVisualGlyph
  Inherits System.Windows.Forms.Form

  'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponentPart6()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisualGlyph))
    '
    'btnMirrorVectorGlyphFalse
    '
    Me.btnMirrorVectorGlyphFalse.ForeColor = System.Drawing.Color.Black
    Me.btnMirrorVectorGlyphFalse.Location = New System.Drawing.Point(11, 17)
    Me.btnMirrorVectorGlyphFalse.Name = "btnMirrorVectorGlyphFalse"
    Me.btnMirrorVectorGlyphFalse.Size = New System.Drawing.Size(30, 32)
    Me.btnMirrorVectorGlyphFalse.TabIndex = 27
    Me.btnMirrorVectorGlyphFalse.Text = "a"
    Me.btnMirrorVectorGlyphFalse.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnMirrorVectorGlyphFalse.UseCompatibleTextRendering = True
    Me.btnMirrorVectorGlyphFalse.UseVisualStyleBackColor = False
    '
    'btnMirrorVectorGlyphTrue
    '
    Me.btnMirrorVectorGlyphTrue.Font = New System.Drawing.Font("vgPlus01", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnMirrorVectorGlyphTrue.ForeColor = System.Drawing.Color.DarkGray
    Me.btnMirrorVectorGlyphTrue.Location = New System.Drawing.Point(50, 16)
    Me.btnMirrorVectorGlyphTrue.Name = "btnMirrorVectorGlyphTrue"
    Me.btnMirrorVectorGlyphTrue.Size = New System.Drawing.Size(32, 32)
    Me.btnMirrorVectorGlyphTrue.TabIndex = 28
    Me.btnMirrorVectorGlyphTrue.Text = "b"
    Me.btnMirrorVectorGlyphTrue.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnMirrorVectorGlyphTrue.UseCompatibleTextRendering = True
    Me.btnMirrorVectorGlyphTrue.UseVisualStyleBackColor = True
    '
    'grbVectorGlyphStyle
    '
    Me.grbVectorGlyphStyle.BackColor = System.Drawing.Color.Transparent
    Me.grbVectorGlyphStyle.Controls.Add(Me.btnVectorGlyphFillOutline)
    Me.grbVectorGlyphStyle.Controls.Add(Me.btnVectorGlyphOutline)
    Me.grbVectorGlyphStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grbVectorGlyphStyle.Location = New System.Drawing.Point(16, 130)
    Me.grbVectorGlyphStyle.Name = "grbVectorGlyphStyle"
    Me.grbVectorGlyphStyle.Size = New System.Drawing.Size(92, 50)
    Me.grbVectorGlyphStyle.TabIndex = 84
    Me.grbVectorGlyphStyle.TabStop = False
    Me.grbVectorGlyphStyle.Tag = "True"
    Me.grbVectorGlyphStyle.Text = "Style"
    '
    'btnVectorGlyphFillOutline
    '
    Me.btnVectorGlyphFillOutline.BackColor = System.Drawing.Color.Transparent
    Me.btnVectorGlyphFillOutline.Font = New System.Drawing.Font("vgPlus01", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnVectorGlyphFillOutline.ForeColor = System.Drawing.Color.Black
    Me.btnVectorGlyphFillOutline.Location = New System.Drawing.Point(11, 14)
    Me.btnVectorGlyphFillOutline.Name = "btnVectorGlyphFillOutline"
    Me.btnVectorGlyphFillOutline.Size = New System.Drawing.Size(29, 32)
    Me.btnVectorGlyphFillOutline.TabIndex = 35
    Me.btnVectorGlyphFillOutline.Text = "("
    Me.btnVectorGlyphFillOutline.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnVectorGlyphFillOutline.UseCompatibleTextRendering = True
    Me.btnVectorGlyphFillOutline.UseVisualStyleBackColor = False
    '
    'btnVectorGlyphOutline
    '
    Me.btnVectorGlyphOutline.BackColor = System.Drawing.Color.Transparent
    Me.btnVectorGlyphOutline.Font = New System.Drawing.Font("vgPlus01", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnVectorGlyphOutline.ForeColor = System.Drawing.Color.Black
    Me.btnVectorGlyphOutline.Location = New System.Drawing.Point(51, 14)
    Me.btnVectorGlyphOutline.Name = "btnVectorGlyphOutline"
    Me.btnVectorGlyphOutline.Size = New System.Drawing.Size(29, 32)
    Me.btnVectorGlyphOutline.TabIndex = 36
    Me.btnVectorGlyphOutline.Text = ")"
    Me.btnVectorGlyphOutline.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnVectorGlyphOutline.UseCompatibleTextRendering = True
    Me.btnVectorGlyphOutline.UseVisualStyleBackColor = False
    '
    'grbVectorGlyphColor
    '
    Me.grbVectorGlyphColor.BackColor = System.Drawing.Color.Transparent
    Me.grbVectorGlyphColor.Controls.Add(Me.btnVectorGlyphColorBlack)
    Me.grbVectorGlyphColor.Controls.Add(Me.btnVectorGlyphSelectColor)
    Me.grbVectorGlyphColor.Controls.Add(Me.btnVectorGlyphAnyColor)
    Me.grbVectorGlyphColor.Controls.Add(Me.btnVectorGlyphColorRed)
    Me.grbVectorGlyphColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grbVectorGlyphColor.Location = New System.Drawing.Point(6, 70)
    Me.grbVectorGlyphColor.Name = "grbVectorGlyphColor"
    Me.grbVectorGlyphColor.Size = New System.Drawing.Size(116, 61)
    Me.grbVectorGlyphColor.TabIndex = 78
    Me.grbVectorGlyphColor.TabStop = False
    Me.grbVectorGlyphColor.Tag = "255,0,0,0"
    Me.grbVectorGlyphColor.Text = "Color"
    '
    'btnVectorGlyphSelectColor
    '
    Me.btnVectorGlyphSelectColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.btnVectorGlyphSelectColor.Image = CType(resources.GetObject("btnVectorGlyphSelectColor.Image"), System.Drawing.Image)
    Me.btnVectorGlyphSelectColor.Location = New System.Drawing.Point(90, 20)
    Me.btnVectorGlyphSelectColor.Name = "btnVectorGlyphSelectColor"
    Me.btnVectorGlyphSelectColor.Size = New System.Drawing.Size(17, 27)
    Me.btnVectorGlyphSelectColor.TabIndex = 44
    Me.btnVectorGlyphSelectColor.UseVisualStyleBackColor = True
    '
    'btnVectorGlyphAnyColor
    '
    Me.btnVectorGlyphAnyColor.BackColor = System.Drawing.Color.LightGray
    Me.btnVectorGlyphAnyColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnVectorGlyphAnyColor.Location = New System.Drawing.Point(63, 20)
    Me.btnVectorGlyphAnyColor.Name = "btnVectorGlyphAnyColor"
    Me.btnVectorGlyphAnyColor.Size = New System.Drawing.Size(27, 27)
    Me.btnVectorGlyphAnyColor.TabIndex = 48
    Me.btnVectorGlyphAnyColor.UseVisualStyleBackColor = False
    '
    'btnVectorGlyphColorRed
    '
    Me.btnVectorGlyphColorRed.BackColor = System.Drawing.Color.Red
    Me.btnVectorGlyphColorRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnVectorGlyphColorRed.Location = New System.Drawing.Point(32, 20)
    Me.btnVectorGlyphColorRed.Name = "btnVectorGlyphColorRed"
    Me.btnVectorGlyphColorRed.Size = New System.Drawing.Size(27, 27)
    Me.btnVectorGlyphColorRed.TabIndex = 46
    Me.btnVectorGlyphColorRed.Tag = "220"
    Me.btnVectorGlyphColorRed.UseVisualStyleBackColor = False
    '
    'grbVectorGlyphAction
    '
    Me.grbVectorGlyphAction.Controls.Add(Me.btnVectorGlyphEdit)
    Me.grbVectorGlyphAction.Controls.Add(Me.btnVectorGlyphLoad)
    Me.grbVectorGlyphAction.Location = New System.Drawing.Point(13, 148)
    Me.grbVectorGlyphAction.Name = "grbVectorGlyphAction"
    Me.grbVectorGlyphAction.Size = New System.Drawing.Size(131, 77)
    Me.grbVectorGlyphAction.TabIndex = 82
    Me.grbVectorGlyphAction.TabStop = False
    Me.grbVectorGlyphAction.Text = "Vector Glyph"
    '
    'tbInputText
    '
    Me.tbInputText.BackColor = System.Drawing.Color.White
    Me.tbInputText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tbInputText.Location = New System.Drawing.Point(6, 19)
    Me.tbInputText.Multiline = True
    Me.tbInputText.Name = "tbInputText"
    Me.tbInputText.Size = New System.Drawing.Size(127, 145)
    Me.tbInputText.TabIndex = 13
    '
    'grbFonts
    '
    Me.grbFonts.Controls.Add(Me.cbSubFonts)
    Me.grbFonts.Controls.Add(Me.vsbText)
    Me.grbFonts.Controls.Add(Me.picFontSigns)
    Me.grbFonts.Controls.Add(Me.cbFontNames)
    Me.grbFonts.Controls.Add(Me.cbFontStyle)
    Me.grbFonts.Controls.Add(Me.cbFontSizes)
    Me.grbFonts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grbFonts.Location = New System.Drawing.Point(7, 346)
    Me.grbFonts.Name = "grbFonts"
    Me.grbFonts.Size = New System.Drawing.Size(138, 361)
    Me.grbFonts.TabIndex = 51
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
    'vsbText
    '
    Me.vsbText.LargeChange = 5
    Me.vsbText.Location = New System.Drawing.Point(113, 96)
    Me.vsbText.Maximum = 5000
    Me.vsbText.Minimum = 32
    Me.vsbText.Name = "vsbText"
    Me.vsbText.Size = New System.Drawing.Size(19, 257)
    Me.vsbText.SmallChange = 5
    Me.vsbText.TabIndex = 51
    Me.vsbText.Value = 32
    '
    'picFontSigns
    '
    Me.picFontSigns.BackColor = System.Drawing.Color.White
    Me.picFontSigns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.picFontSigns.Location = New System.Drawing.Point(6, 96)
    Me.picFontSigns.Name = "picFontSigns"
    Me.picFontSigns.Size = New System.Drawing.Size(105, 257)
    Me.picFontSigns.TabIndex = 12
    Me.picFontSigns.TabStop = False
    '
    'cbFontNames
    '
    Me.cbFontNames.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
    Me.cbFontNames.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cbFontNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbFontNames.FormattingEnabled = True
    Me.cbFontNames.Location = New System.Drawing.Point(4, 17)
    Me.cbFontNames.Name = "cbFontNames"
    Me.cbFontNames.Size = New System.Drawing.Size(128, 21)
    Me.cbFontNames.Sorted = True
    Me.cbFontNames.TabIndex = 2
    '
    'cbFontStyle
    '
    Me.cbFontStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbFontStyle.FormattingEnabled = True
    Me.cbFontStyle.Location = New System.Drawing.Point(57, 69)
    Me.cbFontStyle.Name = "cbFontStyle"
    Me.cbFontStyle.Size = New System.Drawing.Size(76, 21)
    Me.cbFontStyle.TabIndex = 10
    '
    'cbFontSizes
    '
    Me.cbFontSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbFontSizes.FormattingEnabled = True
    Me.cbFontSizes.Location = New System.Drawing.Point(5, 69)
    Me.cbFontSizes.Name = "cbFontSizes"
    Me.cbFontSizes.Size = New System.Drawing.Size(51, 21)
    Me.cbFontSizes.TabIndex = 9
    '
    'grbInputText
    '
    Me.grbInputText.Controls.Add(Me.tbInputText)
    Me.grbInputText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grbInputText.Location = New System.Drawing.Point(6, 80)
    Me.grbInputText.Name = "grbInputText"
    Me.grbInputText.Size = New System.Drawing.Size(138, 171)
    Me.grbInputText.TabIndex = 52
    Me.grbInputText.TabStop = False
    Me.grbInputText.Text = "Input Text"
    '
    'tbVaria
    '
    Me.tbVaria.Controls.Add(Me.tpOthers)
    Me.tbVaria.Location = New System.Drawing.Point(4, 22)
    Me.tbVaria.Name = "tbVaria"
    Me.tbVaria.Size = New System.Drawing.Size(192, 769)
    Me.tbVaria.TabIndex = 2
    Me.tbVaria.Text = "Varia"
    Me.tbVaria.UseVisualStyleBackColor = True
    '
    'tpOthers
    '
    Me.tpOthers.Alignment = System.Windows.Forms.TabAlignment.Left
    Me.tpOthers.Controls.Add(Me.tpSetCursor)
    Me.tpOthers.Controls.Add(Me.tbGlyphProperties)
    Me.tpOthers.Controls.Add(Me.tpSaveLoad)
    Me.tpOthers.Controls.Add(Me.tpChart)
    Me.tpOthers.Controls.Add(Me.tpHex2Dec)
    Me.tpOthers.Controls.Add(Me.tbActivation)
    Me.tpOthers.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tpOthers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tpOthers.Location = New System.Drawing.Point(0, 0)
    Me.tpOthers.Multiline = True
    Me.tpOthers.Name = "tpOthers"
    Me.tpOthers.SelectedIndex = 0
    Me.tpOthers.Size = New System.Drawing.Size(186, 769)
    Me.tpOthers.TabIndex = 69
    '
    'tpSetCursor
    '
    Me.tpSetCursor.Controls.Add(Me.pnlVariaSetCursor)
    Me.tpSetCursor.Location = New System.Drawing.Point(23, 4)
    Me.tpSetCursor.Name = "tpSetCursor"
    Me.tpSetCursor.Size = New System.Drawing.Size(159, 761)
    Me.tpSetCursor.TabIndex = 4
    Me.tpSetCursor.Text = "Set Cursor"
    Me.tpSetCursor.UseVisualStyleBackColor = True
    '
    'pnlVariaSetCursor
    '
    Me.pnlVariaSetCursor.Controls.Add(Me.gbNewLine)
    Me.pnlVariaSetCursor.Controls.Add(Me.lblSetCursor)
    Me.pnlVariaSetCursor.Controls.Add(Me.gbSetCursorSettings)
    Me.pnlVariaSetCursor.Controls.Add(Me.gbSetCursorLineBeginning)
    Me.pnlVariaSetCursor.Controls.Add(Me.gbSetCursorRowColumn)
    Me.pnlVariaSetCursor.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlVariaSetCursor.Location = New System.Drawing.Point(0, 0)
    Me.pnlVariaSetCursor.Name = "pnlVariaSetCursor"
    Me.pnlVariaSetCursor.Size = New System.Drawing.Size(159, 761)
    Me.pnlVariaSetCursor.TabIndex = 0
    '
    'gbNewLine
    '
    Me.gbNewLine.Controls.Add(Me.rbNewlineManuel)
    Me.gbNewLine.Controls.Add(Me.rbNewlineAutomatic)
    Me.gbNewLine.Location = New System.Drawing.Point(14, 381)
    Me.gbNewLine.Name = "gbNewLine"
    Me.gbNewLine.Size = New System.Drawing.Size(133, 68)
    Me.gbNewLine.TabIndex = 154
    Me.gbNewLine.TabStop = False
    Me.gbNewLine.Text = "New Line"
    '
    'rbNewlineManuel
    '
    Me.rbNewlineManuel.AutoSize = True
    Me.rbNewlineManuel.Location = New System.Drawing.Point(14, 40)
    Me.rbNewlineManuel.Name = "rbNewlineManuel"
    Me.rbNewlineManuel.Size = New System.Drawing.Size(66, 17)
    Me.rbNewlineManuel.TabIndex = 1
    Me.rbNewlineManuel.Text = "Manual"
    Me.rbNewlineManuel.UseVisualStyleBackColor = True
    '
    'rbNewlineAutomatic
    '
    Me.rbNewlineAutomatic.AutoSize = True
    Me.rbNewlineAutomatic.Checked = True
    Me.rbNewlineAutomatic.Location = New System.Drawing.Point(14, 17)
    Me.rbNewlineAutomatic.Name = "rbNewlineAutomatic"
    Me.rbNewlineAutomatic.Size = New System.Drawing.Size(81, 17)
    Me.rbNewlineAutomatic.TabIndex = 0
    Me.rbNewlineAutomatic.TabStop = True
    Me.rbNewlineAutomatic.Text = "Automatic"
    Me.rbNewlineAutomatic.UseVisualStyleBackColor = True
    '
    'lblSetCursor
    '
    Me.lblSetCursor.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
    Me.lblSetCursor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSetCursor.ForeColor = System.Drawing.Color.White
    Me.lblSetCursor.Location = New System.Drawing.Point(3, 4)
    Me.lblSetCursor.Name = "lblSetCursor"
    Me.lblSetCursor.Size = New System.Drawing.Size(163, 20)
    Me.lblSetCursor.TabIndex = 131
    Me.lblSetCursor.Text = "Set Cursor in Rows / Cols"
    Me.lblSetCursor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'gbSetCursorSettings
    '
    Me.gbSetCursorSettings.BackColor = System.Drawing.Color.White
    Me.gbSetCursorSettings.Controls.Add(Me.lblSetCursorNumberOfLines)
    Me.gbSetCursorSettings.Controls.Add(Me.txtSetCursorNumberOfLines)
    Me.gbSetCursorSettings.Controls.Add(Me.txtSetCursorStandardFontSize)
    Me.gbSetCursorSettings.Controls.Add(Me.lblSetCursorFontSize)
    Me.gbSetCursorSettings.Location = New System.Drawing.Point(14, 40)
    Me.gbSetCursorSettings.Name = "gbSetCursorSettings"
    Me.gbSetCursorSettings.Size = New System.Drawing.Size(132, 106)
    Me.gbSetCursorSettings.TabIndex = 151
    Me.gbSetCursorSettings.TabStop = False
    Me.gbSetCursorSettings.Text = "Settings"
    '
    'lblSetCursorNumberOfLines
    '
    Me.lblSetCursorNumberOfLines.Location = New System.Drawing.Point(6, 23)
    Me.lblSetCursorNumberOfLines.Name = "lblSetCursorNumberOfLines"
    Me.lblSetCursorNumberOfLines.Size = New System.Drawing.Size(78, 46)
    Me.lblSetCursorNumberOfLines.TabIndex = 135
    Me.lblSetCursorNumberOfLines.Text = "Number of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rows / Cols"
    '
    'txtSetCursorNumberOfLines
    '
    Me.txtSetCursorNumberOfLines.BackColor = System.Drawing.SystemColors.Control
    Me.txtSetCursorNumberOfLines.Enabled = False
    Me.txtSetCursorNumberOfLines.Location = New System.Drawing.Point(89, 25)
    Me.txtSetCursorNumberOfLines.Name = "txtSetCursorNumberOfLines"
    Me.txtSetCursorNumberOfLines.Size = New System.Drawing.Size(36, 20)
    Me.txtSetCursorNumberOfLines.TabIndex = 140
    Me.txtSetCursorNumberOfLines.Tag = "20"
    Me.txtSetCursorNumberOfLines.Text = "20"
    Me.txtSetCursorNumberOfLines.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txtSetCursorStandardFontSize
    '
    Me.txtSetCursorStandardFontSize.BackColor = System.Drawing.SystemColors.Control
    Me.txtSetCursorStandardFontSize.Enabled = False
    Me.txtSetCursorStandardFontSize.Location = New System.Drawing.Point(89, 68)
    Me.txtSetCursorStandardFontSize.Name = "txtSetCursorStandardFontSize"
    Me.txtSetCursorStandardFontSize.Size = New System.Drawing.Size(36, 20)
    Me.txtSetCursorStandardFontSize.TabIndex = 148
    Me.txtSetCursorStandardFontSize.Tag = "22"
    Me.txtSetCursorStandardFontSize.Text = "22"
    Me.txtSetCursorStandardFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'lblSetCursorFontSize
    '
    Me.lblSetCursorFontSize.AutoSize = True
    Me.lblSetCursorFontSize.Location = New System.Drawing.Point(7, 68)
    Me.lblSetCursorFontSize.Name = "lblSetCursorFontSize"
    Me.lblSetCursorFontSize.Size = New System.Drawing.Size(62, 26)
    Me.lblSetCursorFontSize.TabIndex = 146
    Me.lblSetCursorFontSize.Text = "Standard " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Font Size"
    '
    'gbSetCursorLineBeginning
    '
    Me.gbSetCursorLineBeginning.Controls.Add(Me.Label1)
    Me.gbSetCursorLineBeginning.Controls.Add(Me.nudSetCursorMargin)
    Me.gbSetCursorLineBeginning.Controls.Add(Me.btnSetCursorToLineBegin)
    Me.gbSetCursorLineBeginning.Location = New System.Drawing.Point(16, 173)
    Me.gbSetCursorLineBeginning.Name = "gbSetCursorLineBeginning"
    Me.gbSetCursorLineBeginning.Size = New System.Drawing.Size(130, 99)
    Me.gbSetCursorLineBeginning.TabIndex = 152
    Me.gbSetCursorLineBeginning.TabStop = False
    Me.gbSetCursorLineBeginning.Text = "Row/Col Beginning"
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(6, 61)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(61, 35)
    Me.Label1.TabIndex = 153
    Me.Label1.Text = "Distance to Margin"
    '
    'nudSetCursorMargin
    '
    Me.nudSetCursorMargin.Location = New System.Drawing.Point(73, 65)
    Me.nudSetCursorMargin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudSetCursorMargin.Name = "nudSetCursorMargin"
    Me.nudSetCursorMargin.Size = New System.Drawing.Size(50, 20)
    Me.nudSetCursorMargin.TabIndex = 150
    Me.nudSetCursorMargin.Tag = "15"
    Me.nudSetCursorMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.nudSetCursorMargin.Value = New Decimal(New Integer() {15, 0, 0, 0})
    '
    'btnSetCursorToLineBegin
    '
    Me.btnSetCursorToLineBegin.Location = New System.Drawing.Point(6, 19)
    Me.btnSetCursorToLineBegin.Name = "btnSetCursorToLineBegin"
    Me.btnSetCursorToLineBegin.Size = New System.Drawing.Size(117, 28)
    Me.btnSetCursorToLineBegin.TabIndex = 144
    Me.btnSetCursorToLineBegin.Text = "Set Cursor"
    Me.btnSetCursorToLineBegin.UseVisualStyleBackColor = True
    '
    'gbSetCursorRowColumn
    '
    Me.gbSetCursorRowColumn.Controls.Add(Me.nudSetCursor)
    Me.gbSetCursorRowColumn.Controls.Add(Me.btnGoto)
    Me.gbSetCursorRowColumn.Location = New System.Drawing.Point(16, 301)
    Me.gbSetCursorRowColumn.Name = "gbSetCursorRowColumn"
    Me.gbSetCursorRowColumn.Size = New System.Drawing.Size(131, 56)
    Me.gbSetCursorRowColumn.TabIndex = 150
    Me.gbSetCursorRowColumn.TabStop = False
    Me.gbSetCursorRowColumn.Text = "Row / Column"
    '
    'nudSetCursor
    '
    Me.nudSetCursor.Location = New System.Drawing.Point(80, 22)
    Me.nudSetCursor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudSetCursor.Name = "nudSetCursor"
    Me.nudSetCursor.Size = New System.Drawing.Size(42, 20)
    Me.nudSetCursor.TabIndex = 143
    Me.nudSetCursor.Tag = "1"
    Me.nudSetCursor.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'btnGoto
    '
    Me.btnGoto.Location = New System.Drawing.Point(9, 23)
    Me.btnGoto.Name = "btnGoto"
    Me.btnGoto.Size = New System.Drawing.Size(58, 20)
    Me.btnGoto.TabIndex = 142
    Me.btnGoto.Text = "Go to"
    Me.btnGoto.UseVisualStyleBackColor = True
    '
    'tbGlyphProperties
    '
    Me.tbGlyphProperties.Controls.Add(Me.pnlVariaGlyphProperties)
    Me.tbGlyphProperties.Location = New System.Drawing.Point(23, 4)
    Me.tbGlyphProperties.Name = "tbGlyphProperties"
    Me.tbGlyphProperties.Padding = New System.Windows.Forms.Padding(3)
    Me.tbGlyphProperties.Size = New System.Drawing.Size(159, 761)
    Me.tbGlyphProperties.TabIndex = 3
    Me.tbGlyphProperties.Text = "Glyph Properties"
    Me.tbGlyphProperties.UseVisualStyleBackColor = True
    '
    'pnlVariaGlyphProperties
    '
    Me.pnlVariaGlyphProperties.AutoScroll = True
    Me.pnlVariaGlyphProperties.Controls.Add(Me.btnGlyphPropLeftRightClick)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.lblGlyphProperties)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.lblGlyphSelectedGlyph)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.txtGlyphMirror)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.txtGlyphColor)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.lblGlyphFontSize)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.lblGlyphMirror)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.lblGlyphColor)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.txtGlyphFontSize)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.txtGlyphFontPosition)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.txtGlyphFontname)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.lblGlyphFontPosition)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.lblGlyphRotationAngle)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.lblGlyphName)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.lblGlyphFontname)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.txtGlyphRotationAngle)
    Me.pnlVariaGlyphProperties.Controls.Add(Me.txtGlyphName)
    Me.pnlVariaGlyphProperties.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlVariaGlyphProperties.Location = New System.Drawing.Point(3, 3)
    Me.pnlVariaGlyphProperties.Name = "pnlVariaGlyphProperties"
    Me.pnlVariaGlyphProperties.Size = New System.Drawing.Size(153, 755)
    Me.pnlVariaGlyphProperties.TabIndex = 0
    '
    'lblGlyphProperties
    '
    Me.lblGlyphProperties.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
    Me.lblGlyphProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblGlyphProperties.ForeColor = System.Drawing.Color.White
    Me.lblGlyphProperties.Location = New System.Drawing.Point(2, 1)
    Me.lblGlyphProperties.Name = "lblGlyphProperties"
    Me.lblGlyphProperties.Size = New System.Drawing.Size(154, 20)
    Me.lblGlyphProperties.TabIndex = 131
    Me.lblGlyphProperties.Text = "Glyph Properties"
    Me.lblGlyphProperties.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblGlyphSelectedGlyph
    '
    Me.lblGlyphSelectedGlyph.BackColor = System.Drawing.Color.Silver
    Me.lblGlyphSelectedGlyph.ForeColor = System.Drawing.Color.White
    Me.lblGlyphSelectedGlyph.Location = New System.Drawing.Point(2, 37)
    Me.lblGlyphSelectedGlyph.Name = "lblGlyphSelectedGlyph"
    Me.lblGlyphSelectedGlyph.Size = New System.Drawing.Size(153, 17)
    Me.lblGlyphSelectedGlyph.TabIndex = 142
    Me.lblGlyphSelectedGlyph.Text = "Selected Glyph"
    Me.lblGlyphSelectedGlyph.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtGlyphMirror
    '
    Me.txtGlyphMirror.BackColor = System.Drawing.SystemColors.Control
    Me.txtGlyphMirror.Enabled = False
    Me.txtGlyphMirror.Location = New System.Drawing.Point(7, 429)
    Me.txtGlyphMirror.Name = "txtGlyphMirror"
    Me.txtGlyphMirror.Size = New System.Drawing.Size(141, 20)
    Me.txtGlyphMirror.TabIndex = 146
    '
    'txtGlyphColor
    '
    Me.txtGlyphColor.BackColor = System.Drawing.SystemColors.Control
    Me.txtGlyphColor.Enabled = False
    Me.txtGlyphColor.Location = New System.Drawing.Point(7, 267)
    Me.txtGlyphColor.Name = "txtGlyphColor"
    Me.txtGlyphColor.Size = New System.Drawing.Size(141, 20)
    Me.txtGlyphColor.TabIndex = 137
    '
    'lblGlyphFontSize
    '
    Me.lblGlyphFontSize.AutoSize = True
    Me.lblGlyphFontSize.Location = New System.Drawing.Point(7, 300)
    Me.lblGlyphFontSize.Name = "lblGlyphFontSize"
    Me.lblGlyphFontSize.Size = New System.Drawing.Size(60, 13)
    Me.lblGlyphFontSize.TabIndex = 138
    Me.lblGlyphFontSize.Text = "Font Size"
    '
    'lblGlyphMirror
    '
    Me.lblGlyphMirror.AutoSize = True
    Me.lblGlyphMirror.Location = New System.Drawing.Point(7, 409)
    Me.lblGlyphMirror.Name = "lblGlyphMirror"
    Me.lblGlyphMirror.Size = New System.Drawing.Size(39, 13)
    Me.lblGlyphMirror.TabIndex = 145
    Me.lblGlyphMirror.Text = "Mirror"
    '
    'lblGlyphColor
    '
    Me.lblGlyphColor.AutoSize = True
    Me.lblGlyphColor.Location = New System.Drawing.Point(7, 247)
    Me.lblGlyphColor.Name = "lblGlyphColor"
    Me.lblGlyphColor.Size = New System.Drawing.Size(118, 13)
    Me.lblGlyphColor.TabIndex = 136
    Me.lblGlyphColor.Text = "Glyph Color (ARGB)"
    '
    'txtGlyphFontSize
    '
    Me.txtGlyphFontSize.BackColor = System.Drawing.SystemColors.Control
    Me.txtGlyphFontSize.Enabled = False
    Me.txtGlyphFontSize.Location = New System.Drawing.Point(7, 320)
    Me.txtGlyphFontSize.Name = "txtGlyphFontSize"
    Me.txtGlyphFontSize.Size = New System.Drawing.Size(141, 20)
    Me.txtGlyphFontSize.TabIndex = 139
    '
    'txtGlyphFontPosition
    '
    Me.txtGlyphFontPosition.BackColor = System.Drawing.SystemColors.Control
    Me.txtGlyphFontPosition.Enabled = False
    Me.txtGlyphFontPosition.Location = New System.Drawing.Point(7, 157)
    Me.txtGlyphFontPosition.Name = "txtGlyphFontPosition"
    Me.txtGlyphFontPosition.Size = New System.Drawing.Size(141, 20)
    Me.txtGlyphFontPosition.TabIndex = 144
    '
    'txtGlyphFontname
    '
    Me.txtGlyphFontname.BackColor = System.Drawing.SystemColors.Control
    Me.txtGlyphFontname.Enabled = False
    Me.txtGlyphFontname.Location = New System.Drawing.Point(7, 81)
    Me.txtGlyphFontname.Multiline = True
    Me.txtGlyphFontname.Name = "txtGlyphFontname"
    Me.txtGlyphFontname.Size = New System.Drawing.Size(141, 45)
    Me.txtGlyphFontname.TabIndex = 135
    '
    'lblGlyphFontPosition
    '
    Me.lblGlyphFontPosition.AutoSize = True
    Me.lblGlyphFontPosition.Location = New System.Drawing.Point(7, 137)
    Me.lblGlyphFontPosition.Name = "lblGlyphFontPosition"
    Me.lblGlyphFontPosition.Size = New System.Drawing.Size(81, 13)
    Me.lblGlyphFontPosition.TabIndex = 143
    Me.lblGlyphFontPosition.Text = "Font Position"
    '
    'lblGlyphRotationAngle
    '
    Me.lblGlyphRotationAngle.AutoSize = True
    Me.lblGlyphRotationAngle.Location = New System.Drawing.Point(7, 354)
    Me.lblGlyphRotationAngle.Name = "lblGlyphRotationAngle"
    Me.lblGlyphRotationAngle.Size = New System.Drawing.Size(91, 13)
    Me.lblGlyphRotationAngle.TabIndex = 140
    Me.lblGlyphRotationAngle.Text = "Rotation Angle"
    '
    'lblGlyphName
    '
    Me.lblGlyphName.AutoSize = True
    Me.lblGlyphName.Location = New System.Drawing.Point(7, 192)
    Me.lblGlyphName.Name = "lblGlyphName"
    Me.lblGlyphName.Size = New System.Drawing.Size(75, 13)
    Me.lblGlyphName.TabIndex = 132
    Me.lblGlyphName.Text = "Glyph Name"
    '
    'lblGlyphFontname
    '
    Me.lblGlyphFontname.AutoSize = True
    Me.lblGlyphFontname.Location = New System.Drawing.Point(7, 63)
    Me.lblGlyphFontname.Name = "lblGlyphFontname"
    Me.lblGlyphFontname.Size = New System.Drawing.Size(68, 13)
    Me.lblGlyphFontname.TabIndex = 134
    Me.lblGlyphFontname.Text = "Font Name"
    '
    'txtGlyphRotationAngle
    '
    Me.txtGlyphRotationAngle.BackColor = System.Drawing.SystemColors.Control
    Me.txtGlyphRotationAngle.Enabled = False
    Me.txtGlyphRotationAngle.Location = New System.Drawing.Point(7, 374)
    Me.txtGlyphRotationAngle.Name = "txtGlyphRotationAngle"
    Me.txtGlyphRotationAngle.Size = New System.Drawing.Size(141, 20)
    Me.txtGlyphRotationAngle.TabIndex = 141
    '
    'txtGlyphName
    '
    Me.txtGlyphName.BackColor = System.Drawing.SystemColors.Control
    Me.txtGlyphName.Enabled = False
    Me.txtGlyphName.Location = New System.Drawing.Point(7, 212)
    Me.txtGlyphName.Name = "txtGlyphName"
    Me.txtGlyphName.Size = New System.Drawing.Size(122, 20)
    Me.txtGlyphName.TabIndex = 133
    '
    'tpSaveLoad
    '
    Me.tpSaveLoad.Controls.Add(Me.pnlVariaExportImport)
    Me.tpSaveLoad.Location = New System.Drawing.Point(23, 4)
    Me.tpSaveLoad.Name = "tpSaveLoad"
    Me.tpSaveLoad.Padding = New System.Windows.Forms.Padding(3)
    Me.tpSaveLoad.Size = New System.Drawing.Size(159, 761)
    Me.tpSaveLoad.TabIndex = 5
    Me.tpSaveLoad.Text = "Export / Import Objects"
    Me.tpSaveLoad.UseVisualStyleBackColor = True
    '
    'pnlVariaExportImport
    '
    Me.pnlVariaExportImport.AutoScroll = True
    Me.pnlVariaExportImport.Controls.Add(Me.gbClipboardExportImport)
    Me.pnlVariaExportImport.Controls.Add(Me.Label4)
    Me.pnlVariaExportImport.Controls.Add(Me.gbFileExportImport)
    Me.pnlVariaExportImport.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlVariaExportImport.Location = New System.Drawing.Point(3, 3)
    Me.pnlVariaExportImport.Name = "pnlVariaExportImport"
    Me.pnlVariaExportImport.Size = New System.Drawing.Size(153, 755)
    Me.pnlVariaExportImport.TabIndex = 0
    '
    'gbClipboardExportImport
    '
    Me.gbClipboardExportImport.Controls.Add(Me.btnClipboardImport)
    Me.gbClipboardExportImport.Controls.Add(Me.btnClipboardExport)
    Me.gbClipboardExportImport.Location = New System.Drawing.Point(5, 223)
    Me.gbClipboardExportImport.Name = "gbClipboardExportImport"
    Me.gbClipboardExportImport.Size = New System.Drawing.Size(142, 131)
    Me.gbClipboardExportImport.TabIndex = 152
    Me.gbClipboardExportImport.TabStop = False
    Me.gbClipboardExportImport.Text = "Clipboard"
    '
    'btnClipboardImport
    '
    Me.btnClipboardImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnClipboardImport.Location = New System.Drawing.Point(6, 76)
    Me.btnClipboardImport.Name = "btnClipboardImport"
    Me.btnClipboardImport.Size = New System.Drawing.Size(130, 43)
    Me.btnClipboardImport.TabIndex = 149
    Me.btnClipboardImport.Text = "Import Objects"
    Me.btnClipboardImport.UseVisualStyleBackColor = True
    '
    'btnClipboardExport
    '
    Me.btnClipboardExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnClipboardExport.Location = New System.Drawing.Point(6, 18)
    Me.btnClipboardExport.Name = "btnClipboardExport"
    Me.btnClipboardExport.Size = New System.Drawing.Size(130, 43)
    Me.btnClipboardExport.TabIndex = 149
    Me.btnClipboardExport.Text = "Export Selected Objects"
    Me.btnClipboardExport.UseVisualStyleBackColor = True
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.White
    Me.Label4.Location = New System.Drawing.Point(3, 0)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(153, 38)
    Me.Label4.TabIndex = 132
    Me.Label4.Text = "Export / Import VisualGlyph Objects "
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'gbFileExportImport
    '
    Me.gbFileExportImport.Controls.Add(Me.btnFileImport)
    Me.gbFileExportImport.Controls.Add(Me.btnFileExport)
    Me.gbFileExportImport.Location = New System.Drawing.Point(4, 52)
    Me.gbFileExportImport.Name = "gbFileExportImport"
    Me.gbFileExportImport.Size = New System.Drawing.Size(142, 131)
    Me.gbFileExportImport.TabIndex = 151
    Me.gbFileExportImport.TabStop = False
    Me.gbFileExportImport.Text = "File"
    '
    'btnFileImport
    '
    Me.btnFileImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnFileImport.Location = New System.Drawing.Point(6, 76)
    Me.btnFileImport.Name = "btnFileImport"
    Me.btnFileImport.Size = New System.Drawing.Size(130, 43)
    Me.btnFileImport.TabIndex = 149
    Me.btnFileImport.Text = "Import Objects"
    Me.btnFileImport.UseVisualStyleBackColor = True
    '
    'btnFileExport
    '
    Me.btnFileExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnFileExport.Location = New System.Drawing.Point(6, 18)
    Me.btnFileExport.Name = "btnFileExport"
    Me.btnFileExport.Size = New System.Drawing.Size(130, 43)
    Me.btnFileExport.TabIndex = 149
    Me.btnFileExport.Text = "Export Selected Objects"
    Me.btnFileExport.UseVisualStyleBackColor = True
    '
    'tpChart
    '
    Me.tpChart.Controls.Add(Me.pnlVariaChart)
    Me.tpChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tpChart.Location = New System.Drawing.Point(23, 4)
    Me.tpChart.Name = "tpChart"
    Me.tpChart.Padding = New System.Windows.Forms.Padding(3)
    Me.tpChart.Size = New System.Drawing.Size(159, 761)
    Me.tpChart.TabIndex = 0
    Me.tpChart.Text = "Chart"
    Me.tpChart.UseVisualStyleBackColor = True
    '
    'pnlVariaChart
    '
    Me.pnlVariaChart.AutoScroll = True
    Me.pnlVariaChart.Controls.Add(Me.GroupBox7)
    Me.pnlVariaChart.Controls.Add(Me.lblChart)
    Me.pnlVariaChart.Controls.Add(Me.pbChart)
    Me.pnlVariaChart.Controls.Add(Me.btnCreateChart)
    Me.pnlVariaChart.Controls.Add(Me.lblChartPreviewTitle)
    Me.pnlVariaChart.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlVariaChart.Location = New System.Drawing.Point(3, 3)
    Me.pnlVariaChart.Name = "pnlVariaChart"
    Me.pnlVariaChart.Size = New System.Drawing.Size(153, 755)
    Me.pnlVariaChart.TabIndex = 0
    '
    'GroupBox7
    '
    Me.GroupBox7.Controls.Add(Me.btnChartDraw)
    Me.GroupBox7.Controls.Add(Me.btnChartReset)
    Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox7.Location = New System.Drawing.Point(10, 52)
    Me.GroupBox7.Name = "GroupBox7"
    Me.GroupBox7.Size = New System.Drawing.Size(133, 105)
    Me.GroupBox7.TabIndex = 65
    Me.GroupBox7.TabStop = False
    Me.GroupBox7.Text = "Chart"
    '
    'lblChart
    '
    Me.lblChart.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
    Me.lblChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblChart.ForeColor = System.Drawing.Color.White
    Me.lblChart.Location = New System.Drawing.Point(2, 0)
    Me.lblChart.Name = "lblChart"
    Me.lblChart.Size = New System.Drawing.Size(154, 20)
    Me.lblChart.TabIndex = 130
    Me.lblChart.Text = "Chart"
    Me.lblChart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'pbChart
    '
    Me.pbChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.pbChart.Location = New System.Drawing.Point(18, 365)
    Me.pbChart.Name = "pbChart"
    Me.pbChart.Size = New System.Drawing.Size(118, 121)
    Me.pbChart.TabIndex = 66
    Me.pbChart.TabStop = False
    '
    'btnCreateChart
    '
    Me.btnCreateChart.AutoSize = True
    Me.btnCreateChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnCreateChart.Location = New System.Drawing.Point(19, 163)
    Me.btnCreateChart.Name = "btnCreateChart"
    Me.btnCreateChart.Size = New System.Drawing.Size(118, 35)
    Me.btnCreateChart.TabIndex = 68
    Me.btnCreateChart.Text = "Create Chart"
    Me.btnCreateChart.UseVisualStyleBackColor = True
    '
    'lblChartPreviewTitle
    '
    Me.lblChartPreviewTitle.BackColor = System.Drawing.Color.Gainsboro
    Me.lblChartPreviewTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.lblChartPreviewTitle.Location = New System.Drawing.Point(18, 348)
    Me.lblChartPreviewTitle.Name = "lblChartPreviewTitle"
    Me.lblChartPreviewTitle.Size = New System.Drawing.Size(118, 18)
    Me.lblChartPreviewTitle.TabIndex = 67
    Me.lblChartPreviewTitle.Text = "Preview"
    Me.lblChartPreviewTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'tpHex2Dec
    '
    Me.tpHex2Dec.Controls.Add(Me.pnlVariaHexEditor)
    Me.tpHex2Dec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tpHex2Dec.Location = New System.Drawing.Point(23, 4)
    Me.tpHex2Dec.Name = "tpHex2Dec"
    Me.tpHex2Dec.Padding = New System.Windows.Forms.Padding(3)
    Me.tpHex2Dec.Size = New System.Drawing.Size(159, 761)
    Me.tpHex2Dec.TabIndex = 1
    Me.tpHex2Dec.Text = "Hex. Converter"
    Me.tpHex2Dec.UseVisualStyleBackColor = True
    '
    'pnlVariaHexEditor
    '
    Me.pnlVariaHexEditor.AutoScroll = True
    Me.pnlVariaHexEditor.Controls.Add(Me.lblHexConverter)
    Me.pnlVariaHexEditor.Controls.Add(Me.txtHexConverterTitle)
    Me.pnlVariaHexEditor.Controls.Add(Me.tbHex)
    Me.pnlVariaHexEditor.Controls.Add(Me.tbDec)
    Me.pnlVariaHexEditor.Controls.Add(Me.lbHex)
    Me.pnlVariaHexEditor.Controls.Add(Me.lbDecimal)
    Me.pnlVariaHexEditor.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlVariaHexEditor.Location = New System.Drawing.Point(3, 3)
    Me.pnlVariaHexEditor.Name = "pnlVariaHexEditor"
    Me.pnlVariaHexEditor.Size = New System.Drawing.Size(153, 755)
    Me.pnlVariaHexEditor.TabIndex = 0
    '
    'lblHexConverter
    '
    Me.lblHexConverter.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
    Me.lblHexConverter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblHexConverter.ForeColor = System.Drawing.Color.White
    Me.lblHexConverter.Location = New System.Drawing.Point(3, 1)
    Me.lblHexConverter.Name = "lblHexConverter"
    Me.lblHexConverter.Size = New System.Drawing.Size(153, 20)
    Me.lblHexConverter.TabIndex = 130
    Me.lblHexConverter.Text = "Hexadecimal Converter"
    Me.lblHexConverter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtHexConverterTitle
    '
    Me.txtHexConverterTitle.Location = New System.Drawing.Point(24, 34)
    Me.txtHexConverterTitle.Multiline = True
    Me.txtHexConverterTitle.Name = "txtHexConverterTitle"
    Me.txtHexConverterTitle.Size = New System.Drawing.Size(101, 77)
    Me.txtHexConverterTitle.TabIndex = 6
    Me.txtHexConverterTitle.Text = "Convert " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hexadecimal " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<" & _
    "> " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Decimal " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    Me.txtHexConverterTitle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'tbHex
    '
    Me.tbHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tbHex.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.tbHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tbHex.Location = New System.Drawing.Point(40, 140)
    Me.tbHex.MaxLength = 4
    Me.tbHex.Name = "tbHex"
    Me.tbHex.Size = New System.Drawing.Size(84, 24)
    Me.tbHex.TabIndex = 0
    '
    'tbDec
    '
    Me.tbDec.BackColor = System.Drawing.Color.White
    Me.tbDec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tbDec.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tbDec.Location = New System.Drawing.Point(40, 206)
    Me.tbDec.Name = "tbDec"
    Me.tbDec.Size = New System.Drawing.Size(84, 24)
    Me.tbDec.TabIndex = 3
    '
    'lbHex
    '
    Me.lbHex.AutoSize = True
    Me.lbHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbHex.Location = New System.Drawing.Point(6, 143)
    Me.lbHex.Name = "lbHex"
    Me.lbHex.Size = New System.Drawing.Size(33, 13)
    Me.lbHex.TabIndex = 1
    Me.lbHex.Text = "Hex."
    '
    'lbDecimal
    '
    Me.lbDecimal.AutoSize = True
    Me.lbDecimal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbDecimal.Location = New System.Drawing.Point(6, 210)
    Me.lbDecimal.Name = "lbDecimal"
    Me.lbDecimal.Size = New System.Drawing.Size(34, 13)
    Me.lbDecimal.TabIndex = 2
    Me.lbDecimal.Text = "Dec."
    '
    'tbActivation
    '
    Me.tbActivation.Controls.Add(Me.pnlVariaActivateDeactivate)
    Me.tbActivation.Controls.Add(Me.lblActivate)
    Me.tbActivation.Location = New System.Drawing.Point(23, 4)
    Me.tbActivation.Name = "tbActivation"
    Me.tbActivation.Size = New System.Drawing.Size(159, 761)
    Me.tbActivation.TabIndex = 2
    Me.tbActivation.Text = "Activate / Deactivate VisualGlyph+"
    Me.tbActivation.UseVisualStyleBackColor = True
    '
    'pnlVariaActivateDeactivate
    '
    Me.pnlVariaActivateDeactivate.AutoScroll = True
    Me.pnlVariaActivateDeactivate.Controls.Add(Me.lblActivateDeactivate)
    Me.pnlVariaActivateDeactivate.Controls.Add(Me.btnDeactivate)
    Me.pnlVariaActivateDeactivate.Controls.Add(Me.btnActivate2)
    Me.pnlVariaActivateDeactivate.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlVariaActivateDeactivate.Location = New System.Drawing.Point(0, 0)
    Me.pnlVariaActivateDeactivate.Name = "pnlVariaActivateDeactivate"
    Me.pnlVariaActivateDeactivate.Size = New System.Drawing.Size(159, 761)
    Me.pnlVariaActivateDeactivate.TabIndex = 132
    '
    'lblActivateDeactivate
    '
    Me.lblActivateDeactivate.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
    Me.lblActivateDeactivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblActivateDeactivate.ForeColor = System.Drawing.Color.White
    Me.lblActivateDeactivate.Location = New System.Drawing.Point(2, 4)
    Me.lblActivateDeactivate.Name = "lblActivateDeactivate"
    Me.lblActivateDeactivate.Size = New System.Drawing.Size(153, 20)
    Me.lblActivateDeactivate.TabIndex = 133
    Me.lblActivateDeactivate.Text = "Activate / Deactivate"
    Me.lblActivateDeactivate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'btnDeactivate
    '
    Me.btnDeactivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnDeactivate.Location = New System.Drawing.Point(12, 126)
    Me.btnDeactivate.Name = "btnDeactivate"
    Me.btnDeactivate.Size = New System.Drawing.Size(135, 42)
    Me.btnDeactivate.TabIndex = 132
    Me.btnDeactivate.Text = "Deactivate VisualGlyph+"
    Me.btnDeactivate.UseVisualStyleBackColor = True
    '
    'btnActivate2
    '
    Me.btnActivate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnActivate2.Location = New System.Drawing.Point(12, 45)
    Me.btnActivate2.Name = "btnActivate2"
    Me.btnActivate2.Size = New System.Drawing.Size(135, 42)
    Me.btnActivate2.TabIndex = 36
    Me.btnActivate2.Text = "Activate VisualGlyph+"
    Me.btnActivate2.UseVisualStyleBackColor = True
    '
    'lblActivate
    '
    Me.lblActivate.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
    Me.lblActivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblActivate.ForeColor = System.Drawing.Color.White
    Me.lblActivate.Location = New System.Drawing.Point(2, 1)
    Me.lblActivate.Name = "lblActivate"
    Me.lblActivate.Size = New System.Drawing.Size(153, 20)
    Me.lblActivate.TabIndex = 131
    Me.lblActivate.Text = "Activate / Deactivate"
    Me.lblActivate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'grbText
    '
    Me.grbText.Controls.Add(Me.btnText)
    Me.grbText.Controls.Add(Me.btnResetText)
    Me.grbText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grbText.Location = New System.Drawing.Point(7, 25)
    Me.grbText.Name = "grbText"
    Me.grbText.Size = New System.Drawing.Size(138, 49)
    Me.grbText.TabIndex = 46
    Me.grbText.TabStop = False
    Me.grbText.Text = "Text: "
    '
    'tcTools
    '
    Me.tcTools.Controls.Add(Me.tbGlyphs)
    Me.tcTools.Controls.Add(Me.tbObjects)
    Me.tcTools.Controls.Add(Me.tbText)
    Me.tcTools.Controls.Add(Me.tbVaria)
    Me.tcTools.Dock = System.Windows.Forms.DockStyle.Right
  End Sub

End Class
