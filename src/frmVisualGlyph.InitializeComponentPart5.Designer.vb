Partial Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        'tpLines
        Me.tpLines.Size = New System.Drawing.Size(159, 755)
        Me.tpLines.TabIndex = 0
        Me.tpLines.Text = "Lines"
        Me.tpLines.UseVisualStyleBackColor = True
        '
        'pnlGraphicsLines
        '
        Me.pnlGraphicsLines.AutoScroll = True
        Me.pnlGraphicsLines.Controls.Add(Me.gbéLines)
        Me.pnlGraphicsLines.Controls.Add(Me.lblLines)
        Me.pnlGraphicsLines.Controls.Add(Me.gbLineFrame)
        Me.pnlGraphicsLines.Controls.Add(Me.grpLines)
        Me.pnlGraphicsLines.Controls.Add(Me.grbLineColor)
        Me.pnlGraphicsLines.Controls.Add(Me.lblLinesPreview)
        Me.pnlGraphicsLines.Controls.Add(Me.pbLinesPreview)
        Me.pnlGraphicsLines.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraphicsLines.Location = New System.Drawing.Point(3, 3)
        Me.pnlGraphicsLines.Name = "pnlGraphicsLines"
        Me.pnlGraphicsLines.Size = New System.Drawing.Size(153, 749)
        Me.pnlGraphicsLines.TabIndex = 0
        '
        'gbéLines
        '
        Me.gbéLines.Controls.Add(Me.btnResetLines)
        Me.gbéLines.Location = New System.Drawing.Point(11, 23)
        Me.gbéLines.Name = "gbéLines"
        Me.gbéLines.Size = New System.Drawing.Size(132, 62)
        Me.gbéLines.TabIndex = 61
        Me.gbéLines.TabStop = False
        Me.gbéLines.Text = "Lines"
        '
        'lblLines
        '
        Me.lblLines.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLines.ForeColor = System.Drawing.Color.White
        Me.lblLines.Location = New System.Drawing.Point(3, 0)
        Me.lblLines.Name = "lblLines"
        Me.lblLines.Size = New System.Drawing.Size(148, 20)
        Me.lblLines.TabIndex = 121
        Me.lblLines.Text = "Lines"
        Me.lblLines.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbLineFrame
        '
        Me.gbLineFrame.Controls.Add(Me.btnLinesProperties)
        Me.gbLineFrame.Location = New System.Drawing.Point(11, 428)
        Me.gbLineFrame.Name = "gbLineFrame"
        Me.gbLineFrame.Size = New System.Drawing.Size(132, 56)
        Me.gbLineFrame.TabIndex = 60
        Me.gbLineFrame.TabStop = False
        Me.gbLineFrame.Text = "Border"
        '
        'btnLinesProperties
        '
        Me.btnLinesProperties.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnLinesProperties.Location = New System.Drawing.Point(6, 19)
        Me.btnLinesProperties.Name = "btnLinesProperties"
        Me.btnLinesProperties.Size = New System.Drawing.Size(118, 25)
        Me.btnLinesProperties.TabIndex = 52
        Me.btnLinesProperties.Text = "Properties"
        Me.btnLinesProperties.UseVisualStyleBackColor = True
        '
        'grpLines
        '
        Me.grpLines.Controls.Add(Me.gbLinesComplex)
        Me.grpLines.Controls.Add(Me.gbLinesSLSimple)
        Me.grpLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLines.Location = New System.Drawing.Point(11, 85)
        Me.grpLines.Name = "grpLines"
        Me.grpLines.Size = New System.Drawing.Size(132, 180)
        Me.grpLines.TabIndex = 43
        Me.grpLines.TabStop = False
        Me.grpLines.Text = "Straight Lines"
        '
        'gbLinesComplex
        '
        Me.gbLinesComplex.BackColor = System.Drawing.Color.Transparent
        Me.gbLinesComplex.Controls.Add(Me.btnLinesLines)
        Me.gbLinesComplex.Location = New System.Drawing.Point(7, 118)
        Me.gbLinesComplex.Name = "gbLinesComplex"
        Me.gbLinesComplex.Size = New System.Drawing.Size(116, 56)
        Me.gbLinesComplex.TabIndex = 36
        Me.gbLinesComplex.TabStop = False
        Me.gbLinesComplex.Text = "Complex"
        '
        'gbLinesSLSimple
        '
        Me.gbLinesSLSimple.BackColor = System.Drawing.Color.Transparent
        Me.gbLinesSLSimple.Controls.Add(Me.btnArrowHead)
        Me.gbLinesSLSimple.Controls.Add(Me.btnLinesAny)
        Me.gbLinesSLSimple.Controls.Add(Me.btnLinesHorizontal)
        Me.gbLinesSLSimple.Controls.Add(Me.btnLinesVertical)
        Me.gbLinesSLSimple.Location = New System.Drawing.Point(6, 19)
        Me.gbLinesSLSimple.Name = "gbLinesSLSimple"
        Me.gbLinesSLSimple.Size = New System.Drawing.Size(117, 93)
        Me.gbLinesSLSimple.TabIndex = 35
        Me.gbLinesSLSimple.TabStop = False
        Me.gbLinesSLSimple.Text = "Simple"
        '
        'btnArrowHead
        '
        Me.btnArrowHead.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnArrowHead.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnArrowHead.Location = New System.Drawing.Point(6, 59)
        Me.btnArrowHead.Name = "btnArrowHead"
        Me.btnArrowHead.Size = New System.Drawing.Size(107, 25)
        Me.btnArrowHead.TabIndex = 30
        Me.btnArrowHead.Text = "Arrow Head"
        Me.btnArrowHead.UseVisualStyleBackColor = True
        '
        'grbLineColor
        '
        Me.grbLineColor.BackColor = System.Drawing.Color.Transparent
        Me.grbLineColor.Controls.Add(Me.gbLinesSimple)
        Me.grbLineColor.Controls.Add(Me.grbPolyCurves)
        Me.grbLineColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbLineColor.Location = New System.Drawing.Point(11, 266)
        Me.grbLineColor.Name = "grbLineColor"
        Me.grbLineColor.Size = New System.Drawing.Size(132, 160)
        Me.grbLineColor.TabIndex = 40
        Me.grbLineColor.TabStop = False
        Me.grbLineColor.Text = "Curves"
        '
        'gbLinesSimple
        '
        Me.gbLinesSimple.BackColor = System.Drawing.Color.Transparent
        Me.gbLinesSimple.Controls.Add(Me.btnLinesArc)
        Me.gbLinesSimple.Controls.Add(Me.btnLinesBezier)
        Me.gbLinesSimple.Location = New System.Drawing.Point(12, 21)
        Me.gbLinesSimple.Name = "gbLinesSimple"
        Me.gbLinesSimple.Size = New System.Drawing.Size(113, 61)
        Me.gbLinesSimple.TabIndex = 48
        Me.gbLinesSimple.TabStop = False
        Me.gbLinesSimple.Text = "Simple"
        '
        'grbPolyCurves
        '
        Me.grbPolyCurves.BackColor = System.Drawing.Color.Transparent
        Me.grbPolyCurves.Controls.Add(Me.btnLinesCurves)
        Me.grbPolyCurves.Controls.Add(Me.btnLinesBeziers)
        Me.grbPolyCurves.Location = New System.Drawing.Point(10, 88)
        Me.grbPolyCurves.Name = "grbPolyCurves"
        Me.grbPolyCurves.Size = New System.Drawing.Size(113, 61)
        Me.grbPolyCurves.TabIndex = 47
        Me.grbPolyCurves.TabStop = False
        Me.grbPolyCurves.Text = "Complex "
        '
        'lblLinesPreview
        '
        Me.lblLinesPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.lblLinesPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLinesPreview.Location = New System.Drawing.Point(11, 507)
        Me.lblLinesPreview.Name = "lblLinesPreview"
        Me.lblLinesPreview.Size = New System.Drawing.Size(132, 18)
        Me.lblLinesPreview.TabIndex = 57
        Me.lblLinesPreview.Text = "Preview Properties"
        Me.lblLinesPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbLinesPreview
        '
        Me.pbLinesPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbLinesPreview.Location = New System.Drawing.Point(11, 524)
        Me.pbLinesPreview.Name = "pbLinesPreview"
        Me.pbLinesPreview.Size = New System.Drawing.Size(132, 106)
        Me.pbLinesPreview.TabIndex = 56
        Me.pbLinesPreview.TabStop = False
        '
        'tpGuideLines
        '
        Me.tpGuideLines.Controls.Add(Me.pnlGraphics)
        Me.tpGuideLines.Location = New System.Drawing.Point(23, 4)
        Me.tpGuideLines.Name = "tpGuideLines"
        Me.tpGuideLines.Size = New System.Drawing.Size(159, 755)
        Me.tpGuideLines.TabIndex = 2
        Me.tpGuideLines.Text = "Guidelines"
        Me.tpGuideLines.UseVisualStyleBackColor = True
        '
        'pnlGraphics
        '
        Me.pnlGraphics.AutoScroll = True
        Me.pnlGraphics.Controls.Add(Me.GroupBox1)
        Me.pnlGraphics.Controls.Add(Me.lblGuideLines)
        Me.pnlGraphics.Controls.Add(Me.grbGuidelines)
        Me.pnlGraphics.Controls.Add(Me.gbGuideLines)
        Me.pnlGraphics.Controls.Add(Me.GroupBox5)
        Me.pnlGraphics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraphics.Location = New System.Drawing.Point(0, 0)
        Me.pnlGraphics.Name = "pnlGraphics"
        Me.pnlGraphics.Size = New System.Drawing.Size(159, 755)
        Me.pnlGraphics.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnUserGuidesColor)
        Me.GroupBox1.Controls.Add(Me.btnGuidelinesSelectColor)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(14, 347)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(132, 49)
        Me.GroupBox1.TabIndex = 124
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Border Color"
        '
        'btnUserGuidesColor
        '
        Me.btnUserGuidesColor.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnUserGuidesColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUserGuidesColor.ForeColor = System.Drawing.Color.Black
        Me.btnUserGuidesColor.Location = New System.Drawing.Point(9, 17)
        Me.btnUserGuidesColor.Name = "btnUserGuidesColor"
        Me.btnUserGuidesColor.Size = New System.Drawing.Size(92, 27)
        Me.btnUserGuidesColor.TabIndex = 47
        Me.btnUserGuidesColor.Text = "Apply"
        Me.btnUserGuidesColor.UseVisualStyleBackColor = False
        '
        'lblGuideLines
        '
        Me.lblGuideLines.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblGuideLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuideLines.ForeColor = System.Drawing.Color.White
        Me.lblGuideLines.Location = New System.Drawing.Point(3, 1)
        Me.lblGuideLines.Name = "lblGuideLines"
        Me.lblGuideLines.Size = New System.Drawing.Size(157, 20)
        Me.lblGuideLines.TabIndex = 122
        Me.lblGuideLines.Text = "Guidelines"
        Me.lblGuideLines.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grbGuidelines
        '
        Me.grbGuidelines.Controls.Add(Me.btnGuidelinesHorizontal)
        Me.grbGuidelines.Controls.Add(Me.btnGuidelineVertical)
        Me.grbGuidelines.Controls.Add(Me.btnGuidelineCircle)
        Me.grbGuidelines.Controls.Add(Me.btnGuidelineRectangle)
        Me.grbGuidelines.Location = New System.Drawing.Point(14, 93)
        Me.grbGuidelines.Name = "grbGuidelines"
        Me.grbGuidelines.Size = New System.Drawing.Size(132, 110)
        Me.grbGuidelines.TabIndex = 45
        Me.grbGuidelines.TabStop = False
        Me.grbGuidelines.Text = "Simple"
        '
        'gbGuideLines
        '
        Me.gbGuideLines.Controls.Add(Me.btnResetGuideLines)
        Me.gbGuideLines.Location = New System.Drawing.Point(14, 27)
        Me.gbGuideLines.Name = "gbGuideLines"
        Me.gbGuideLines.Size = New System.Drawing.Size(132, 56)
        Me.gbGuideLines.TabIndex = 123
        Me.gbGuideLines.TabStop = False
        Me.gbGuideLines.Text = "Guidelines"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnGuidelinesTableHorizontal)
        Me.GroupBox5.Controls.Add(Me.btnGuidelinesTableVertical)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.nudGuidesTableCols)
        Me.GroupBox5.Controls.Add(Me.nudGuidesTableRows)
        Me.GroupBox5.Controls.Add(Me.btnGuidelinesTable)
        Me.GroupBox5.Location = New System.Drawing.Point(14, 215)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(132, 119)
        Me.GroupBox5.TabIndex = 61
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tables"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Cols"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Rows"
        '
        'nudGuidesTableCols
        '
        Me.nudGuidesTableCols.Location = New System.Drawing.Point(67, 93)
        Me.nudGuidesTableCols.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudGuidesTableCols.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudGuidesTableCols.Name = "nudGuidesTableCols"
        Me.nudGuidesTableCols.Size = New System.Drawing.Size(43, 20)
        Me.nudGuidesTableCols.TabIndex = 4
        Me.nudGuidesTableCols.Tag = "3"
        Me.nudGuidesTableCols.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudGuidesTableRows
        '
        Me.nudGuidesTableRows.Location = New System.Drawing.Point(67, 67)
        Me.nudGuidesTableRows.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudGuidesTableRows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudGuidesTableRows.Name = "nudGuidesTableRows"
        Me.nudGuidesTableRows.Size = New System.Drawing.Size(45, 20)
        Me.nudGuidesTableRows.TabIndex = 3
        Me.nudGuidesTableRows.Tag = "3"
        Me.nudGuidesTableRows.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'tpCartouche
        '
        Me.tpCartouche.Controls.Add(Me.pnlGraphicsGuideLines)
        Me.tpCartouche.Location = New System.Drawing.Point(23, 4)
        Me.tpCartouche.Name = "tpCartouche"
        Me.tpCartouche.Size = New System.Drawing.Size(159, 755)
        Me.tpCartouche.TabIndex = 3
        Me.tpCartouche.Text = "Cartouche"
        Me.tpCartouche.UseVisualStyleBackColor = True
        '
        'pnlGraphicsGuideLines
        '
        Me.pnlGraphicsGuideLines.AutoScroll = True
        Me.pnlGraphicsGuideLines.Controls.Add(Me.GroupBox13)
        Me.pnlGraphicsGuideLines.Controls.Add(Me.lblCartouche)
        Me.pnlGraphicsGuideLines.Controls.Add(Me.grbCartouche)
        Me.pnlGraphicsGuideLines.Controls.Add(Me.btnCartoucheReverseEnd)
        Me.pnlGraphicsGuideLines.Controls.Add(Me.btnCartoucheNoEnd)
        Me.pnlGraphicsGuideLines.Controls.Add(Me.lblPreviewCartouche)
        Me.pnlGraphicsGuideLines.Controls.Add(Me.pbCartouchePreview)
        Me.pnlGraphicsGuideLines.Controls.Add(Me.GroupBox6)
        Me.pnlGraphicsGuideLines.Controls.Add(Me.GroupBox3)
        Me.pnlGraphicsGuideLines.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraphicsGuideLines.Location = New System.Drawing.Point(0, 0)
        Me.pnlGraphicsGuideLines.Name = "pnlGraphicsGuideLines"
        Me.pnlGraphicsGuideLines.Size = New System.Drawing.Size(159, 755)
        Me.pnlGraphicsGuideLines.TabIndex = 0
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.btnResetCartouche)
        Me.GroupBox13.Location = New System.Drawing.Point(15, 27)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(132, 56)
        Me.GroupBox13.TabIndex = 123
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Cartouche"
        '
        'lblCartouche
        '
        Me.lblCartouche.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblCartouche.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCartouche.ForeColor = System.Drawing.Color.White
        Me.lblCartouche.Location = New System.Drawing.Point(3, 1)
        Me.lblCartouche.Name = "lblCartouche"
        Me.lblCartouche.Size = New System.Drawing.Size(156, 20)
        Me.lblCartouche.TabIndex = 122
        Me.lblCartouche.Text = "Cartouche"
        Me.lblCartouche.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grbCartouche
        '
        Me.grbCartouche.Controls.Add(Me.btnObjectsCartouche)
        Me.grbCartouche.Controls.Add(Me.Label5)
        Me.grbCartouche.Controls.Add(Me.lblCartoucheCorner)
        Me.grbCartouche.Controls.Add(Me.tbCartoucheCornerRadius)
        Me.grbCartouche.Location = New System.Drawing.Point(15, 90)
        Me.grbCartouche.Name = "grbCartouche"
        Me.grbCartouche.Size = New System.Drawing.Size(132, 118)
        Me.grbCartouche.TabIndex = 45
        Me.grbCartouche.TabStop = False
        Me.grbCartouche.Text = "Cartouche"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Corner:"
        '
        'lblCartoucheCorner
        '
        Me.lblCartoucheCorner.AutoSize = True
        Me.lblCartoucheCorner.BackColor = System.Drawing.Color.White
        Me.lblCartoucheCorner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCartoucheCorner.Location = New System.Drawing.Point(62, 68)
        Me.lblCartoucheCorner.Name = "lblCartoucheCorner"
        Me.lblCartoucheCorner.Size = New System.Drawing.Size(21, 13)
        Me.lblCartoucheCorner.TabIndex = 61
        Me.lblCartoucheCorner.Tag = "75"
        Me.lblCartoucheCorner.Text = "75"
        Me.lblCartoucheCorner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbCartoucheCornerRadius
        '
        Me.tbCartoucheCornerRadius.AutoSize = False
        Me.tbCartoucheCornerRadius.BackColor = System.Drawing.Color.White
        Me.tbCartoucheCornerRadius.LargeChange = 1
        Me.tbCartoucheCornerRadius.Location = New System.Drawing.Point(2, 89)
        Me.tbCartoucheCornerRadius.Maximum = 100
        Me.tbCartoucheCornerRadius.Minimum = 10
        Me.tbCartoucheCornerRadius.Name = "tbCartoucheCornerRadius"
        Me.tbCartoucheCornerRadius.Size = New System.Drawing.Size(127, 23)
        Me.tbCartoucheCornerRadius.TabIndex = 9
        Me.tbCartoucheCornerRadius.Tag = "75"
        Me.tbCartoucheCornerRadius.TickFrequency = 5
        Me.tbCartoucheCornerRadius.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCartoucheCornerRadius.Value = 75
        '
        'btnCartoucheReverseEnd
        '
        Me.btnCartoucheReverseEnd.Location = New System.Drawing.Point(17, 224)
        Me.btnCartoucheReverseEnd.Name = "btnCartoucheReverseEnd"
        Me.btnCartoucheReverseEnd.Size = New System.Drawing.Size(127, 32)
        Me.btnCartoucheReverseEnd.TabIndex = 15
        Me.btnCartoucheReverseEnd.Text = "Reverse End"
        Me.btnCartoucheReverseEnd.UseVisualStyleBackColor = True
        '
        'btnCartoucheNoEnd
        '
        Me.btnCartoucheNoEnd.Location = New System.Drawing.Point(17, 262)
        Me.btnCartoucheNoEnd.Name = "btnCartoucheNoEnd"
        Me.btnCartoucheNoEnd.Size = New System.Drawing.Size(127, 32)
        Me.btnCartoucheNoEnd.TabIndex = 73
        Me.btnCartoucheNoEnd.Text = "No End"
        Me.btnCartoucheNoEnd.UseVisualStyleBackColor = True
        '
        'lblPreviewCartouche
        '
        Me.lblPreviewCartouche.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPreviewCartouche.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPreviewCartouche.Location = New System.Drawing.Point(15, 555)
        Me.lblPreviewCartouche.Name = "lblPreviewCartouche"
        Me.lblPreviewCartouche.Size = New System.Drawing.Size(132, 18)
        Me.lblPreviewCartouche.TabIndex = 68
        Me.lblPreviewCartouche.Text = "Preview"
        Me.lblPreviewCartouche.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbCartouchePreview
        '
        Me.pbCartouchePreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbCartouchePreview.Location = New System.Drawing.Point(15, 572)
        Me.pbCartouchePreview.Name = "pbCartouchePreview"
        Me.pbCartouchePreview.Size = New System.Drawing.Size(132, 98)
        Me.pbCartouchePreview.TabIndex = 67
        Me.pbCartouchePreview.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnCartoucheBorder)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 316)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(132, 60)
        Me.GroupBox6.TabIndex = 72
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Border"
        '
        'btnCartoucheBorder
        '
        Me.btnCartoucheBorder.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCartoucheBorder.Location = New System.Drawing.Point(6, 19)
        Me.btnCartoucheBorder.Name = "btnCartoucheBorder"
        Me.btnCartoucheBorder.Size = New System.Drawing.Size(117, 25)
        Me.btnCartoucheBorder.TabIndex = 71
        Me.btnCartoucheBorder.Text = "Properties"
        Me.btnCartoucheBorder.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnCartouchePatternNone)
        Me.GroupBox3.Controls.Add(Me.btnCartoucheFilling)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 382)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(132, 82)
        Me.GroupBox3.TabIndex = 70
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Filling"
        '
        'btnCartouchePatternNone
        '
        Me.btnCartouchePatternNone.BackColor = System.Drawing.Color.Transparent
        Me.btnCartouchePatternNone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCartouchePatternNone.Location = New System.Drawing.Point(6, 49)
        Me.btnCartouchePatternNone.Name = "btnCartouchePatternNone"
        Me.btnCartouchePatternNone.Size = New System.Drawing.Size(117, 24)
        Me.btnCartouchePatternNone.TabIndex = 58
        Me.btnCartouchePatternNone.Text = "None"
        Me.btnCartouchePatternNone.UseVisualStyleBackColor = False
        '
        'btnCartoucheFilling
        '
        Me.btnCartoucheFilling.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCartoucheFilling.Location = New System.Drawing.Point(6, 19)
        Me.btnCartoucheFilling.Name = "btnCartoucheFilling"
        Me.btnCartoucheFilling.Size = New System.Drawing.Size(117, 24)
        Me.btnCartoucheFilling.TabIndex = 57
        Me.btnCartoucheFilling.Text = "Brushes"
        Me.btnCartoucheFilling.UseVisualStyleBackColor = True
        '
        'tpRubric
        '
        Me.tpRubric.Controls.Add(Me.pnlGraphicsRubric)
        Me.tpRubric.Location = New System.Drawing.Point(23, 4)
        Me.tpRubric.Name = "tpRubric"
        Me.tpRubric.Size = New System.Drawing.Size(159, 755)
        Me.tpRubric.TabIndex = 8
        Me.tpRubric.Text = "Rubric"
        Me.tpRubric.UseVisualStyleBackColor = True
        '
        'pnlGraphicsRubric
        '
        Me.pnlGraphicsRubric.AutoScroll = True
        Me.pnlGraphicsRubric.Controls.Add(Me.gbRubric)
        Me.pnlGraphicsRubric.Controls.Add(Me.lblRubric)
        Me.pnlGraphicsRubric.Controls.Add(Me.gbRubricGray)
        Me.pnlGraphicsRubric.Controls.Add(Me.gbSelectRubric)
        Me.pnlGraphicsRubric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraphicsRubric.Location = New System.Drawing.Point(0, 0)
        Me.pnlGraphicsRubric.Name = "pnlGraphicsRubric"
        Me.pnlGraphicsRubric.Size = New System.Drawing.Size(159, 755)
        Me.pnlGraphicsRubric.TabIndex = 0
        '
        'gbRubric
        '
        Me.gbRubric.BackColor = System.Drawing.Color.Transparent
        Me.gbRubric.Controls.Add(Me.btnSelectedRubric)
        Me.gbRubric.Controls.Add(Me.btnResetRubric)
        Me.gbRubric.Location = New System.Drawing.Point(13, 24)
        Me.gbRubric.Name = "gbRubric"
        Me.gbRubric.Size = New System.Drawing.Size(128, 109)
        Me.gbRubric.TabIndex = 53
        Me.gbRubric.TabStop = False
        Me.gbRubric.Text = "Rubric"
        '
        'lblRubric
        '
        Me.lblRubric.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblRubric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRubric.ForeColor = System.Drawing.Color.White
        Me.lblRubric.Location = New System.Drawing.Point(3, 1)
        Me.lblRubric.Name = "lblRubric"
        Me.lblRubric.Size = New System.Drawing.Size(156, 20)
        Me.lblRubric.TabIndex = 124
        Me.lblRubric.Text = "Rubric"
        Me.lblRubric.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbRubricGray
        '
        Me.gbRubricGray.Controls.Add(Me.btnRubricGray)
        Me.gbRubricGray.Controls.Add(Me.tbRubricGray)
        Me.gbRubricGray.Location = New System.Drawing.Point(13, 322)
        Me.gbRubricGray.Name = "gbRubricGray"
        Me.gbRubricGray.Size = New System.Drawing.Size(128, 107)
        Me.gbRubricGray.TabIndex = 74
        Me.gbRubricGray.TabStop = False
        Me.gbRubricGray.Tag = "Gray: 190"
        Me.gbRubricGray.Text = "Gray: 190"
        '
        'gbSelectRubric
        '
        Me.gbSelectRubric.Controls.Add(Me.gbRubricPattern)
        Me.gbSelectRubric.Location = New System.Drawing.Point(13, 165)
        Me.gbSelectRubric.Name = "gbSelectRubric"
        Me.gbSelectRubric.Size = New System.Drawing.Size(128, 139)
        Me.gbSelectRubric.TabIndex = 76
        Me.gbSelectRubric.TabStop = False
        Me.gbSelectRubric.Text = "Select Rubric"
        '
        'gbRubricPattern
        '
        Me.gbRubricPattern.Controls.Add(Me.btnRubric7)
        Me.gbRubricPattern.Controls.Add(Me.btnRubric8)
        Me.gbRubricPattern.Controls.Add(Me.btnRubric34)
        Me.gbRubricPattern.Controls.Add(Me.btnRubric9)
        Me.gbRubricPattern.Location = New System.Drawing.Point(12, 19)
        Me.gbRubricPattern.Name = "gbRubricPattern"
        Me.gbRubricPattern.Size = New System.Drawing.Size(103, 108)
        Me.gbRubricPattern.TabIndex = 73
        Me.gbRubricPattern.TabStop = False
        Me.gbRubricPattern.Text = "Pattern"
        '
        'btnRubric7
        '
        Me.btnRubric7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRubric7.Location = New System.Drawing.Point(7, 19)
        Me.btnRubric7.Name = "btnRubric7"
        Me.btnRubric7.Size = New System.Drawing.Size(35, 35)
        Me.btnRubric7.TabIndex = 67
        Me.btnRubric7.Text = "7"
        Me.btnRubric7.UseVisualStyleBackColor = True
        '
        'btnRubric8
        '
        Me.btnRubric8.Location = New System.Drawing.Point(59, 19)
        Me.btnRubric8.Name = "btnRubric8"
        Me.btnRubric8.Size = New System.Drawing.Size(35, 35)
        Me.btnRubric8.TabIndex = 68
        Me.btnRubric8.Text = "8"
        Me.btnRubric8.UseVisualStyleBackColor = True
        '
        'btnRubric34
        '
        Me.btnRubric34.Location = New System.Drawing.Point(7, 67)
        Me.btnRubric34.Name = "btnRubric34"
        Me.btnRubric34.Size = New System.Drawing.Size(35, 35)
        Me.btnRubric34.TabIndex = 70
        Me.btnRubric34.Text = "34"
        Me.btnRubric34.UseVisualStyleBackColor = True
        '
        'btnRubric9
        '
        Me.btnRubric9.Location = New System.Drawing.Point(59, 67)
        Me.btnRubric9.Name = "btnRubric9"
        Me.btnRubric9.Size = New System.Drawing.Size(35, 35)
        Me.btnRubric9.TabIndex = 69
        Me.btnRubric9.Text = "9"
        Me.btnRubric9.UseVisualStyleBackColor = True
        '
        'tpImage
        '
        Me.tpImage.Controls.Add(Me.pnlGraphicsImage)
        Me.tpImage.Location = New System.Drawing.Point(23, 4)
        Me.tpImage.Name = "tpImage"
        Me.tpImage.Size = New System.Drawing.Size(159, 755)
        Me.tpImage.TabIndex = 5
        Me.tpImage.Text = "Image"
        Me.tpImage.UseVisualStyleBackColor = True
        '
        'pnlGraphicsImage
        '
        Me.pnlGraphicsImage.AutoScroll = True
        Me.pnlGraphicsImage.Controls.Add(Me.gbAlpha)
        Me.pnlGraphicsImage.Controls.Add(Me.lblImage)
        Me.pnlGraphicsImage.Controls.Add(Me.gbImage)
        Me.pnlGraphicsImage.Controls.Add(Me.lblImagePreviewTitle)
        Me.pnlGraphicsImage.Controls.Add(Me.gbTransparency)
        Me.pnlGraphicsImage.Controls.Add(Me.btnImageSelect)
        Me.pnlGraphicsImage.Controls.Add(Me.picImagePreview)
        Me.pnlGraphicsImage.Controls.Add(Me.btnImageImport)
        Me.pnlGraphicsImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraphicsImage.Location = New System.Drawing.Point(0, 0)
        Me.pnlGraphicsImage.Name = "pnlGraphicsImage"
        Me.pnlGraphicsImage.Size = New System.Drawing.Size(159, 755)
        Me.pnlGraphicsImage.TabIndex = 0
        '
        'gbAlpha
        '
        Me.gbAlpha.Controls.Add(Me.tbAlpha)
        Me.gbAlpha.Location = New System.Drawing.Point(14, 368)
        Me.gbAlpha.Name = "gbAlpha"
        Me.gbAlpha.Size = New System.Drawing.Size(132, 56)
        Me.gbAlpha.TabIndex = 128
        Me.gbAlpha.TabStop = False
        Me.gbAlpha.Tag = "Alpha: 100%"
        Me.gbAlpha.Text = "Alpha: 100%"
        '
        'tbAlpha
        '
        Me.tbAlpha.AutoSize = False
        Me.tbAlpha.BackColor = System.Drawing.Color.White
        Me.tbAlpha.Location = New System.Drawing.Point(6, 19)
        Me.tbAlpha.Maximum = 100
        Me.tbAlpha.Minimum = 10
        Me.tbAlpha.Name = "tbAlpha"
        Me.tbAlpha.Size = New System.Drawing.Size(119, 28)
        Me.tbAlpha.TabIndex = 126
        Me.tbAlpha.Tag = "100"
        Me.tbAlpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbAlpha.Value = 100
        '
        'lblImage
        '
        Me.lblImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImage.ForeColor = System.Drawing.Color.White
        Me.lblImage.Location = New System.Drawing.Point(3, 1)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.Size = New System.Drawing.Size(153, 20)
        Me.lblImage.TabIndex = 125
        Me.lblImage.Text = "Image"
        Me.lblImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblImagePreviewTitle
        '
        Me.lblImagePreviewTitle.BackColor = System.Drawing.Color.Gainsboro
        Me.lblImagePreviewTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblImagePreviewTitle.Location = New System.Drawing.Point(14, 500)
        Me.lblImagePreviewTitle.Name = "lblImagePreviewTitle"
        Me.lblImagePreviewTitle.Size = New System.Drawing.Size(132, 18)
        Me.lblImagePreviewTitle.TabIndex = 73
        Me.lblImagePreviewTitle.Text = "Preview"
        Me.lblImagePreviewTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbTransparency
        '
        Me.gbTransparency.Controls.Add(Me.rbTransparenscyNo)
        Me.gbTransparency.Controls.Add(Me.rbTransparenscyYes)
        Me.gbTransparency.Location = New System.Drawing.Point(14, 274)
        Me.gbTransparency.Name = "gbTransparency"
        Me.gbTransparency.Size = New System.Drawing.Size(132, 88)
        Me.gbTransparency.TabIndex = 53
        Me.gbTransparency.TabStop = False
        Me.gbTransparency.Text = "Transparent Background"
        '
        'rbTransparenscyNo
        '
        Me.rbTransparenscyNo.AutoSize = True
        Me.rbTransparenscyNo.Location = New System.Drawing.Point(13, 59)
        Me.rbTransparenscyNo.Name = "rbTransparenscyNo"
        Me.rbTransparenscyNo.Size = New System.Drawing.Size(41, 17)
        Me.rbTransparenscyNo.TabIndex = 1
        Me.rbTransparenscyNo.Text = "No"
        Me.rbTransparenscyNo.UseVisualStyleBackColor = True
        '
        'rbTransparenscyYes
        '
        Me.rbTransparenscyYes.AutoSize = True
        Me.rbTransparenscyYes.Checked = True
        Me.rbTransparenscyYes.Location = New System.Drawing.Point(13, 36)
        Me.rbTransparenscyYes.Name = "rbTransparenscyYes"
        Me.rbTransparenscyYes.Size = New System.Drawing.Size(46, 17)
        Me.rbTransparenscyYes.TabIndex = 0
        Me.rbTransparenscyYes.TabStop = True
        Me.rbTransparenscyYes.Text = "Yes"
        Me.rbTransparenscyYes.UseVisualStyleBackColor = True
        '
        'tpGlyphEditorBmp
        '
        Me.tpGlyphEditorBmp.Controls.Add(Me.pnlGraphicsBmpEditor)
        Me.tpGlyphEditorBmp.Location = New System.Drawing.Point(23, 4)
        Me.tpGlyphEditorBmp.Name = "tpGlyphEditorBmp"
        Me.tpGlyphEditorBmp.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGlyphEditorBmp.Size = New System.Drawing.Size(159, 755)
        Me.tpGlyphEditorBmp.TabIndex = 6
        Me.tpGlyphEditorBmp.Text = "Bmp Editor"
        Me.tpGlyphEditorBmp.UseVisualStyleBackColor = True
        '
        'pnlGraphicsBmpEditor
        '
        Me.pnlGraphicsBmpEditor.AutoScroll = True
        Me.pnlGraphicsBmpEditor.Controls.Add(Me.grbBmpDraw)
        Me.pnlGraphicsBmpEditor.Controls.Add(Me.lblEditorBML)
        Me.pnlGraphicsBmpEditor.Controls.Add(Me.btnNewGlyph)
        Me.pnlGraphicsBmpEditor.Controls.Add(Me.txtGlyphEditorFileName)
        Me.pnlGraphicsBmpEditor.Controls.Add(Me.grbBmpAction)
        Me.pnlGraphicsBmpEditor.Controls.Add(Me.grbBmpBackGround)
        Me.pnlGraphicsBmpEditor.Controls.Add(Me.lblGlyphEditorPreView)
        Me.pnlGraphicsBmpEditor.Controls.Add(Me.picGlyphEditorPreView)
        Me.pnlGraphicsBmpEditor.Controls.Add(Me.lblGlyphFileName)
        Me.pnlGraphicsBmpEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraphicsBmpEditor.Location = New System.Drawing.Point(3, 3)
        Me.pnlGraphicsBmpEditor.Name = "pnlGraphicsBmpEditor"
        Me.pnlGraphicsBmpEditor.Size = New System.Drawing.Size(153, 749)
        Me.pnlGraphicsBmpEditor.TabIndex = 0
        '
        'grbBmpDraw
        '
        Me.grbBmpDraw.Controls.Add(Me.btnResetDrawGlyph)
        Me.grbBmpDraw.Controls.Add(Me.btnDrawGlyph)
        Me.grbBmpDraw.Location = New System.Drawing.Point(12, 79)
        Me.grbBmpDraw.Name = "grbBmpDraw"
        Me.grbBmpDraw.Size = New System.Drawing.Size(131, 97)
        Me.grbBmpDraw.TabIndex = 129
        Me.grbBmpDraw.TabStop = False
        '
        'lblEditorBML
        '
        Me.lblEditorBML.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblEditorBML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditorBML.ForeColor = System.Drawing.Color.White
        Me.lblEditorBML.Location = New System.Drawing.Point(0, 0)
        Me.lblEditorBML.Name = "lblEditorBML"
        Me.lblEditorBML.Size = New System.Drawing.Size(148, 20)
        Me.lblEditorBML.TabIndex = 126
        Me.lblEditorBML.Text = "Bitmap Editor"
        Me.lblEditorBML.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtGlyphEditorFileName
        '
        Me.txtGlyphEditorFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGlyphEditorFileName.Location = New System.Drawing.Point(10, 403)
        Me.txtGlyphEditorFileName.Multiline = True
        Me.txtGlyphEditorFileName.Name = "txtGlyphEditorFileName"
        Me.txtGlyphEditorFileName.Size = New System.Drawing.Size(131, 53)
        Me.txtGlyphEditorFileName.TabIndex = 128
        '
        'grbBmpAction
        '
        Me.grbBmpAction.Controls.Add(Me.btnEditBitmapGlyph)
        Me.grbBmpAction.Controls.Add(Me.btnLoadBitmap)
        Me.grbBmpAction.Location = New System.Drawing.Point(9, 176)
        Me.grbBmpAction.Name = "grbBmpAction"
        Me.grbBmpAction.Size = New System.Drawing.Size(131, 102)
        Me.grbBmpAction.TabIndex = 76
        Me.grbBmpAction.TabStop = False
        Me.grbBmpAction.Text = "Bitmap"
        '
        'grbBmpBackGround
        '
        Me.grbBmpBackGround.Controls.Add(Me.rbBmpTransparenscyNo)
        Me.grbBmpBackGround.Controls.Add(Me.rbImgTransparenscyYes)
        Me.grbBmpBackGround.Location = New System.Drawing.Point(10, 281)
        Me.grbBmpBackGround.Name = "grbBmpBackGround"
        Me.grbBmpBackGround.Size = New System.Drawing.Size(132, 88)
        Me.grbBmpBackGround.TabIndex = 77
        Me.grbBmpBackGround.TabStop = False
        Me.grbBmpBackGround.Text = "Transparent White Background"
        '
        'rbBmpTransparenscyNo
        '
        Me.rbBmpTransparenscyNo.AutoSize = True
        Me.rbBmpTransparenscyNo.Location = New System.Drawing.Point(13, 59)
        Me.rbBmpTransparenscyNo.Name = "rbBmpTransparenscyNo"
        Me.rbBmpTransparenscyNo.Size = New System.Drawing.Size(41, 17)
        Me.rbBmpTransparenscyNo.TabIndex = 1
        Me.rbBmpTransparenscyNo.Text = "No"
        Me.rbBmpTransparenscyNo.UseVisualStyleBackColor = True
        '
        'rbImgTransparenscyYes
        '
        Me.rbImgTransparenscyYes.AutoSize = True
        Me.rbImgTransparenscyYes.Checked = True
        Me.rbImgTransparenscyYes.Location = New System.Drawing.Point(13, 36)
        Me.rbImgTransparenscyYes.Name = "rbImgTransparenscyYes"
        Me.rbImgTransparenscyYes.Size = New System.Drawing.Size(46, 17)
        Me.rbImgTransparenscyYes.TabIndex = 0
        Me.rbImgTransparenscyYes.TabStop = True
        Me.rbImgTransparenscyYes.Text = "Yes"
        Me.rbImgTransparenscyYes.UseVisualStyleBackColor = True
        '
        'lblGlyphEditorPreView
        '
        Me.lblGlyphEditorPreView.BackColor = System.Drawing.Color.Gainsboro
        Me.lblGlyphEditorPreView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGlyphEditorPreView.Location = New System.Drawing.Point(10, 460)
        Me.lblGlyphEditorPreView.Name = "lblGlyphEditorPreView"
        Me.lblGlyphEditorPreView.Size = New System.Drawing.Size(132, 18)
        Me.lblGlyphEditorPreView.TabIndex = 72
        Me.lblGlyphEditorPreView.Text = "Preview"
        Me.lblGlyphEditorPreView.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picGlyphEditorPreView
        '
        Me.picGlyphEditorPreView.BackColor = System.Drawing.Color.Transparent
        Me.picGlyphEditorPreView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picGlyphEditorPreView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picGlyphEditorPreView.Location = New System.Drawing.Point(10, 477)
        Me.picGlyphEditorPreView.Name = "picGlyphEditorPreView"
        Me.picGlyphEditorPreView.Size = New System.Drawing.Size(132, 102)
        Me.picGlyphEditorPreView.TabIndex = 50
        Me.picGlyphEditorPreView.TabStop = False
        '
        'lblGlyphFileName
        '
        Me.lblGlyphFileName.BackColor = System.Drawing.Color.Gainsboro
        Me.lblGlyphFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGlyphFileName.Location = New System.Drawing.Point(10, 384)
        Me.lblGlyphFileName.Name = "lblGlyphFileName"
        Me.lblGlyphFileName.Size = New System.Drawing.Size(131, 20)
        Me.lblGlyphFileName.TabIndex = 127
        Me.lblGlyphFileName.Text = "Filename"
        Me.lblGlyphFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpGlyphEditorVector
        '
        Me.tpGlyphEditorVector.Controls.Add(Me.pnlGraphicsFontEditor)
        Me.tpGlyphEditorVector.Location = New System.Drawing.Point(23, 4)
        Me.tpGlyphEditorVector.Name = "tpGlyphEditorVector"
        Me.tpGlyphEditorVector.Size = New System.Drawing.Size(159, 755)
        Me.tpGlyphEditorVector.TabIndex = 9
        Me.tpGlyphEditorVector.Text = "Font Editor"
        Me.tpGlyphEditorVector.UseVisualStyleBackColor = True
        '
        'pnlGraphicsFontEditor
        '
        Me.pnlGraphicsFontEditor.AutoScroll = True
        Me.pnlGraphicsFontEditor.Controls.Add(Me.grbVectorGlyphDraw)
        Me.pnlGraphicsFontEditor.Controls.Add(Me.txtVectorGlyphFileName)
        Me.pnlGraphicsFontEditor.Controls.Add(Me.lblEditorVector)
        Me.pnlGraphicsFontEditor.Controls.Add(Me.btnVectorGlyphNew)
        Me.pnlGraphicsFontEditor.Controls.Add(Me.lblVectorGlyphFileName)
        Me.pnlGraphicsFontEditor.Controls.Add(Me.grbVectorGlyphTitle)
        Me.pnlGraphicsFontEditor.Controls.Add(Me.picVectorGlyphPreView)
        Me.pnlGraphicsFontEditor.Controls.Add(Me.grbVectorGlyphProperties)
        Me.pnlGraphicsFontEditor.Controls.Add(Me.grbVectorGlyphAction)
        Me.pnlGraphicsFontEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraphicsFontEditor.Location = New System.Drawing.Point(0, 0)
        Me.pnlGraphicsFontEditor.Name = "pnlGraphicsFontEditor"
        Me.pnlGraphicsFontEditor.Size = New System.Drawing.Size(159, 755)
        Me.pnlGraphicsFontEditor.TabIndex = 0
        '
        'grbVectorGlyphDraw
        '
        Me.grbVectorGlyphDraw.Controls.Add(Me.btnResetVectorGlyph)
        Me.grbVectorGlyphDraw.Controls.Add(Me.btnVectorGlyphDrawGlyph)
        Me.grbVectorGlyphDraw.Location = New System.Drawing.Point(13, 67)
        Me.grbVectorGlyphDraw.Name = "grbVectorGlyphDraw"
        Me.grbVectorGlyphDraw.Size = New System.Drawing.Size(131, 79)
        Me.grbVectorGlyphDraw.TabIndex = 37
        Me.grbVectorGlyphDraw.TabStop = False
        '
        'txtVectorGlyphFileName
        '
        Me.txtVectorGlyphFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVectorGlyphFileName.Location = New System.Drawing.Point(14, 491)
        Me.txtVectorGlyphFileName.Multiline = True
        Me.txtVectorGlyphFileName.Name = "txtVectorGlyphFileName"
        Me.txtVectorGlyphFileName.Size = New System.Drawing.Size(131, 53)
        Me.txtVectorGlyphFileName.TabIndex = 87
        '
        'lblEditorVector
        '
        Me.lblEditorVector.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblEditorVector.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditorVector.ForeColor = System.Drawing.Color.White
        Me.lblEditorVector.Location = New System.Drawing.Point(3, 1)
        Me.lblEditorVector.Name = "lblEditorVector"
        Me.lblEditorVector.Size = New System.Drawing.Size(155, 20)
        Me.lblEditorVector.TabIndex = 127
        Me.lblEditorVector.Text = "Font Editor"
        Me.lblEditorVector.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVectorGlyphFileName
        '
        Me.lblVectorGlyphFileName.BackColor = System.Drawing.Color.Gainsboro
        Me.lblVectorGlyphFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVectorGlyphFileName.Location = New System.Drawing.Point(14, 472)
        Me.lblVectorGlyphFileName.Name = "lblVectorGlyphFileName"
        Me.lblVectorGlyphFileName.Size = New System.Drawing.Size(131, 20)
        Me.lblVectorGlyphFileName.TabIndex = 86
        Me.lblVectorGlyphFileName.Text = "Filename"
        Me.lblVectorGlyphFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grbVectorGlyphTitle
        '
        Me.grbVectorGlyphTitle.BackColor = System.Drawing.Color.Gainsboro
        Me.grbVectorGlyphTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grbVectorGlyphTitle.Location = New System.Drawing.Point(14, 546)
        Me.grbVectorGlyphTitle.Name = "grbVectorGlyphTitle"
        Me.grbVectorGlyphTitle.Size = New System.Drawing.Size(131, 18)
        Me.grbVectorGlyphTitle.TabIndex = 81
        Me.grbVectorGlyphTitle.Text = "Preview"
        Me.grbVectorGlyphTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picVectorGlyphPreView
        '
        Me.picVectorGlyphPreView.BackColor = System.Drawing.Color.Transparent
        Me.picVectorGlyphPreView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picVectorGlyphPreView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picVectorGlyphPreView.Location = New System.Drawing.Point(14, 563)
        Me.picVectorGlyphPreView.Name = "picVectorGlyphPreView"
        Me.picVectorGlyphPreView.Size = New System.Drawing.Size(131, 110)
        Me.picVectorGlyphPreView.TabIndex = 80
        Me.picVectorGlyphPreView.TabStop = False
        '
        'grbVectorGlyphProperties
        '
        Me.grbVectorGlyphProperties.Controls.Add(Me.grbVectorGlyphLineWidth)
        Me.grbVectorGlyphProperties.Controls.Add(Me.grbMirrorVectorGlyph)
        Me.grbVectorGlyphProperties.Controls.Add(Me.grbVectorGlyphStyle)
        Me.grbVectorGlyphProperties.Controls.Add(Me.grbVectorGlyphColor)
        Me.grbVectorGlyphProperties.Location = New System.Drawing.Point(14, 224)
        Me.grbVectorGlyphProperties.Name = "grbVectorGlyphProperties"
        Me.grbVectorGlyphProperties.Size = New System.Drawing.Size(130, 245)
        Me.grbVectorGlyphProperties.TabIndex = 85
        Me.grbVectorGlyphProperties.TabStop = False
        Me.grbVectorGlyphProperties.Tag = ""
        Me.grbVectorGlyphProperties.Text = "Properties"
        '
        'grbVectorGlyphLineWidth
        '
        Me.grbVectorGlyphLineWidth.Controls.Add(Me.tbVectorGlyphLineWidth)
        Me.grbVectorGlyphLineWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbVectorGlyphLineWidth.Location = New System.Drawing.Point(7, 18)
        Me.grbVectorGlyphLineWidth.Name = "grbVectorGlyphLineWidth"
        Me.grbVectorGlyphLineWidth.Size = New System.Drawing.Size(115, 51)
        Me.grbVectorGlyphLineWidth.TabIndex = 79
        Me.grbVectorGlyphLineWidth.TabStop = False
        Me.grbVectorGlyphLineWidth.Tag = "Line Width: 1"
        Me.grbVectorGlyphLineWidth.Text = "Line Width: 1"
        '
        'tbVectorGlyphLineWidth
        '
        Me.tbVectorGlyphLineWidth.AutoSize = False
        Me.tbVectorGlyphLineWidth.BackColor = System.Drawing.Color.White
        Me.tbVectorGlyphLineWidth.LargeChange = 1
        Me.tbVectorGlyphLineWidth.Location = New System.Drawing.Point(9, 19)
        Me.tbVectorGlyphLineWidth.Minimum = 1
        Me.tbVectorGlyphLineWidth.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbVectorGlyphLineWidth.Name = "tbVectorGlyphLineWidth"
        Me.tbVectorGlyphLineWidth.Size = New System.Drawing.Size(92, 23)
        Me.tbVectorGlyphLineWidth.TabIndex = 85
        Me.tbVectorGlyphLineWidth.Tag = "1"
        Me.tbVectorGlyphLineWidth.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbVectorGlyphLineWidth.Value = 1
        '
        'grbMirrorVectorGlyph
        '
        Me.grbMirrorVectorGlyph.Controls.Add(Me.btnMirrorVectorGlyphFalse)
        Me.grbMirrorVectorGlyph.Controls.Add(Me.btnMirrorVectorGlyphTrue)
        Me.grbMirrorVectorGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbMirrorVectorGlyph.Location = New System.Drawing.Point(19, 181)
        Me.grbMirrorVectorGlyph.Name = "grbMirrorVectorGlyph"
        Me.grbMirrorVectorGlyph.Size = New System.Drawing.Size(92, 54)
        Me.grbMirrorVectorGlyph.TabIndex = 47
        Me.grbMirrorVectorGlyph.TabStop = False
        Me.grbMirrorVectorGlyph.Tag = "False"
        Me.grbMirrorVectorGlyph.Text = "Mirror"
        '
        'btnMirrorVectorGlyphFalse
        '
        Me.btnMirrorVectorGlyphFalse.BackColor = System.Drawing.Color.Transparent
        Me.btnMirrorVectorGlyphFalse.Font = New System.Drawing.Font("vgPlus01", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
