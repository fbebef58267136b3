Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows.Forms.ToolStripButton
Imports System.Drawing.Drawing2D


Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Code"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisualGlyph))


        '
        'btnShapePatternNone
        '
        Me.btnShapePatternNone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShapePatternNone.Location = New System.Drawing.Point(7, 49)
        Me.btnShapePatternNone.Name = "btnShapePatternNone"
        Me.btnShapePatternNone.Size = New System.Drawing.Size(118, 24)
        Me.btnShapePatternNone.TabIndex = 58
        Me.btnShapePatternNone.Text = "None"
        Me.btnShapePatternNone.UseVisualStyleBackColor = False
        '
        'btnShapeFilling
        '
        Me.btnShapeFilling.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnShapeFilling.Location = New System.Drawing.Point(7, 19)
        Me.btnShapeFilling.Name = "btnShapeFilling"
        Me.btnShapeFilling.Size = New System.Drawing.Size(118, 24)
        Me.btnShapeFilling.TabIndex = 57
        Me.btnShapeFilling.Text = "Brushes"
        Me.btnShapeFilling.UseVisualStyleBackColor = True
        '
        'grpComplexShapes
        '
        Me.grpComplexShapes.Controls.Add(Me.btnShapesClosedBeziers)
        Me.grpComplexShapes.Controls.Add(Me.btnShapesClosedCurve)
        Me.grpComplexShapes.Controls.Add(Me.btnShapesPolygon)
        Me.grpComplexShapes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpComplexShapes.Location = New System.Drawing.Point(11, 222)
        Me.grpComplexShapes.Name = "grpComplexShapes"
        Me.grpComplexShapes.Size = New System.Drawing.Size(132, 60)

        Me.grpComplexShapes.TabIndex = 43
        Me.grpComplexShapes.TabStop = False
        Me.grpComplexShapes.Text = "Complex Shapes"
        '
        'btnShapesClosedBeziers
        '
        Me.btnShapesClosedBeziers.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesClosedBeziers.Font = New System.Drawing.Font("vgPlus01", 21.75!)
        Me.btnShapesClosedBeziers.Location = New System.Drawing.Point(88, 18)
        Me.btnShapesClosedBeziers.Name = "btnShapesClosedBeziers"
        Me.btnShapesClosedBeziers.Size = New System.Drawing.Size(35, 35)
        Me.btnShapesClosedBeziers.TabIndex = 51
        Me.btnShapesClosedBeziers.Text = "F"
        Me.ToolTips.SetToolTip(Me.btnShapesClosedBeziers, "Closed Beziers")
        Me.btnShapesClosedBeziers.UseCompatibleTextRendering = True
        Me.btnShapesClosedBeziers.UseVisualStyleBackColor = True
        '
        'btnShapesClosedCurve
        '
        Me.btnShapesClosedCurve.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesClosedCurve.Font = New System.Drawing.Font("vgPlus01", 21.75!)
        Me.btnShapesClosedCurve.Location = New System.Drawing.Point(47, 18)
        Me.btnShapesClosedCurve.Name = "btnShapesClosedCurve"
        Me.btnShapesClosedCurve.Size = New System.Drawing.Size(35, 35)
        Me.btnShapesClosedCurve.TabIndex = 46
        Me.btnShapesClosedCurve.Text = "@"
        Me.ToolTips.SetToolTip(Me.btnShapesClosedCurve, "Closed Cardinal Splines")
        Me.btnShapesClosedCurve.UseCompatibleTextRendering = True
        Me.btnShapesClosedCurve.UseVisualStyleBackColor = True
        '
        'btnShapesPolygon
        '
        Me.btnShapesPolygon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesPolygon.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnShapesPolygon.Location = New System.Drawing.Point(5, 19)
        Me.btnShapesPolygon.Name = "btnShapesPolygon"
        Me.btnShapesPolygon.Size = New System.Drawing.Size(35, 35)
        Me.btnShapesPolygon.TabIndex = 44
        Me.btnShapesPolygon.Text = "?"
        Me.ToolTips.SetToolTip(Me.btnShapesPolygon, "Polygon")
        Me.btnShapesPolygon.UseCompatibleTextRendering = True
        Me.btnShapesPolygon.UseVisualStyleBackColor = True
        '
        'gbTableFrame
        '
        Me.gbTableFrame.Controls.Add(Me.btnShapeTableHorizontal)
        Me.gbTableFrame.Controls.Add(Me.btnShapeTableVertical)
        Me.gbTableFrame.Controls.Add(Me.lblTableCols)
        Me.gbTableFrame.Controls.Add(Me.lblTableRows)
        Me.gbTableFrame.Controls.Add(Me.nudTableCols)
        Me.gbTableFrame.Controls.Add(Me.nudTableRows)
        Me.gbTableFrame.Controls.Add(Me.btnShapeTable)
        Me.gbTableFrame.Location = New System.Drawing.Point(11, 284)
        Me.gbTableFrame.Name = "gbTableFrame"
        Me.gbTableFrame.Size = New System.Drawing.Size(132, 119)

        Me.gbTableFrame.TabIndex = 60
        Me.gbTableFrame.TabStop = False
        Me.gbTableFrame.Text = "Tables"
        '
        'btnShapeTableHorizontal
        '
        Me.btnShapeTableHorizontal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapeTableHorizontal.Font = New System.Drawing.Font("vgPlus01", 24.0!)
        Me.btnShapeTableHorizontal.Location = New System.Drawing.Point(88, 19)
        Me.btnShapeTableHorizontal.Name = "btnShapeTableHorizontal"
        Me.btnShapeTableHorizontal.Size = New System.Drawing.Size(35, 35)
        Me.btnShapeTableHorizontal.TabIndex = 8
        Me.btnShapeTableHorizontal.Text = "C"
        Me.ToolTips.SetToolTip(Me.btnShapeTableHorizontal, "Table")
        Me.btnShapeTableHorizontal.UseCompatibleTextRendering = True
        Me.btnShapeTableHorizontal.UseVisualStyleBackColor = True
        '
        'btnShapeTableVertical
        '
        Me.btnShapeTableVertical.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapeTableVertical.Font = New System.Drawing.Font("vgPlus01", 24.0!)
        Me.btnShapeTableVertical.Location = New System.Drawing.Point(47, 19)
        Me.btnShapeTableVertical.Name = "btnShapeTableVertical"
        Me.btnShapeTableVertical.Size = New System.Drawing.Size(35, 35)
        Me.btnShapeTableVertical.TabIndex = 7
        Me.btnShapeTableVertical.Text = "B"
        Me.ToolTips.SetToolTip(Me.btnShapeTableVertical, "Table")
        Me.btnShapeTableVertical.UseCompatibleTextRendering = True
        Me.btnShapeTableVertical.UseVisualStyleBackColor = True
        '
        'lblTableCols
        '
        Me.lblTableCols.AutoSize = True
        Me.lblTableCols.Location = New System.Drawing.Point(13, 93)
        Me.lblTableCols.Name = "lblTableCols"
        Me.lblTableCols.Size = New System.Drawing.Size(31, 13)
        Me.lblTableCols.TabIndex = 6
        Me.lblTableCols.Text = "Cols"
        '
        'lblTableRows
        '
        Me.lblTableRows.AutoSize = True
        Me.lblTableRows.Location = New System.Drawing.Point(13, 67)
        Me.lblTableRows.Name = "lblTableRows"
        Me.lblTableRows.Size = New System.Drawing.Size(38, 13)
        Me.lblTableRows.TabIndex = 5
        Me.lblTableRows.Text = "Rows"
        '
        'nudTableCols
        '
        Me.nudTableCols.Location = New System.Drawing.Point(57, 93)
        Me.nudTableCols.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudTableCols.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTableCols.Name = "nudTableCols"
        Me.nudTableCols.Size = New System.Drawing.Size(45, 20)

        Me.nudTableCols.TabIndex = 4
        Me.nudTableCols.Tag = "3"
        Me.nudTableCols.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudTableRows
        '
        Me.nudTableRows.Location = New System.Drawing.Point(57, 67)
        Me.nudTableRows.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudTableRows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTableRows.Name = "nudTableRows"
        Me.nudTableRows.Size = New System.Drawing.Size(45, 20)

        Me.nudTableRows.TabIndex = 3
        Me.nudTableRows.Tag = "3"
        Me.nudTableRows.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'btnShapeTable
        '
        Me.btnShapeTable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapeTable.Font = New System.Drawing.Font("vgPlus01", 24.0!)
        Me.btnShapeTable.Location = New System.Drawing.Point(5, 19)
        Me.btnShapeTable.Name = "btnShapeTable"
        Me.btnShapeTable.Size = New System.Drawing.Size(35, 35)
        Me.btnShapeTable.TabIndex = 2
        Me.btnShapeTable.Text = "A"
        Me.ToolTips.SetToolTip(Me.btnShapeTable, "Table")
        Me.btnShapeTable.UseCompatibleTextRendering = True
        Me.btnShapeTable.UseVisualStyleBackColor = True
        '
        'gbShapeFrame
        '
        Me.gbShapeFrame.Controls.Add(Me.btnShapesLineProperties)
        Me.gbShapeFrame.Location = New System.Drawing.Point(11, 404)
        Me.gbShapeFrame.Name = "gbShapeFrame"
        Me.gbShapeFrame.Size = New System.Drawing.Size(132, 51)

        Me.gbShapeFrame.TabIndex = 59
        Me.gbShapeFrame.TabStop = False
        Me.gbShapeFrame.Text = "Border"
        '
        'btnShapesLineProperties
        '
        Me.btnShapesLineProperties.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnShapesLineProperties.Location = New System.Drawing.Point(7, 19)
        Me.btnShapesLineProperties.Name = "btnShapesLineProperties"
        Me.btnShapesLineProperties.Size = New System.Drawing.Size(118, 25)
        Me.btnShapesLineProperties.TabIndex = 54
        Me.btnShapesLineProperties.Text = "Properties"
        Me.btnShapesLineProperties.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBottom.Controls.Add(Me.btnOftenUsedSigns)
        Me.pnlBottom.Controls.Add(Me.lblRGB)
        Me.pnlBottom.Controls.Add(Me.btnHieroGlyphs)
        Me.pnlBottom.Controls.Add(Me.tbCurrentPage)
        Me.pnlBottom.Controls.Add(Me.lblPageCounter)
        Me.pnlBottom.Controls.Add(Me.lblObjectXY)
        Me.pnlBottom.Controls.Add(Me.lblObjectSize)
        Me.pnlBottom.Controls.Add(Me.lblInputHieroGlyph)
        Me.pnlBottom.Controls.Add(Me.btnNextPage)
        Me.pnlBottom.Controls.Add(Me.lblResetInfo)
        Me.pnlBottom.Controls.Add(Me.tbInputGlyphFoot)
        Me.pnlBottom.Controls.Add(Me.btnLastPage)
        Me.pnlBottom.Controls.Add(Me.btnFirst)
        Me.pnlBottom.Controls.Add(Me.btnPrevious)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 769)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1287, 26)

        Me.pnlBottom.TabIndex = 30
        '
        'btnOftenUsedSigns
        '
        Me.btnOftenUsedSigns.Image = CType(resources.GetObject("btnOftenUsedSigns.Image"), System.Drawing.Image)
        Me.btnOftenUsedSigns.Location = New System.Drawing.Point(488, 0)
        Me.btnOftenUsedSigns.Name = "btnOftenUsedSigns"
        Me.btnOftenUsedSigns.Size = New System.Drawing.Size(25, 25)
        Me.btnOftenUsedSigns.TabIndex = 39
        Me.ToolTips.SetToolTip(Me.btnOftenUsedSigns, "Often Used Signs")
        Me.btnOftenUsedSigns.UseVisualStyleBackColor = True
        '
        'btnHieroGlyphs
        '
        Me.btnHieroGlyphs.Image = CType(resources.GetObject("btnHieroGlyphs.Image"), System.Drawing.Image)
        Me.btnHieroGlyphs.Location = New System.Drawing.Point(463, 0)
        Me.btnHieroGlyphs.Name = "btnHieroGlyphs"
        Me.btnHieroGlyphs.Size = New System.Drawing.Size(25, 25)
        Me.btnHieroGlyphs.TabIndex = 3
        Me.ToolTips.SetToolTip(Me.btnHieroGlyphs, "Select Hieroglyph")
        Me.btnHieroGlyphs.UseVisualStyleBackColor = True
        '
        'btnNextPage
        '
        Me.btnNextPage.AutoSize = True
        Me.btnNextPage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnNextPage.Image = CType(resources.GetObject("btnNextPage.Image"), System.Drawing.Image)
        Me.btnNextPage.Location = New System.Drawing.Point(85, 1)
        Me.btnNextPage.Name = "btnNextPage"
        Me.btnNextPage.Size = New System.Drawing.Size(19, 21)
        Me.btnNextPage.TabIndex = 5
        Me.ToolTips.SetToolTip(Me.btnNextPage, "Next Page")
        Me.btnNextPage.UseVisualStyleBackColor = True
        '
        'lblResetInfo
        '
        Me.lblResetInfo.BackColor = System.Drawing.Color.DarkRed
        Me.lblResetInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResetInfo.ForeColor = System.Drawing.Color.White
        Me.lblResetInfo.Location = New System.Drawing.Point(287, 1)
        Me.lblResetInfo.Name = "lblResetInfo"
        Me.lblResetInfo.Size = New System.Drawing.Size(147, 24)
        Me.lblResetInfo.TabIndex = 37
        Me.lblResetInfo.Text = "ESC: Reset Action"
        Me.lblResetInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblResetInfo.Visible = False
        '
        'btnLastPage
        '
        Me.btnLastPage.AutoSize = True
        Me.btnLastPage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnLastPage.Image = CType(resources.GetObject("btnLastPage.Image"), System.Drawing.Image)
        Me.btnLastPage.Location = New System.Drawing.Point(104, 1)
        Me.btnLastPage.Name = "btnLastPage"
        Me.btnLastPage.Size = New System.Drawing.Size(23, 21)
        Me.btnLastPage.TabIndex = 6
        Me.ToolTips.SetToolTip(Me.btnLastPage, "Last Page")
        Me.btnLastPage.UseVisualStyleBackColor = True
        '
        'btnFirst
        '
        Me.btnFirst.AutoSize = True
        Me.btnFirst.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirst.Image = CType(resources.GetObject("btnFirst.Image"), System.Drawing.Image)
        Me.btnFirst.Location = New System.Drawing.Point(3, 1)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(24, 22)
        Me.btnFirst.TabIndex = 3
        Me.ToolTips.SetToolTip(Me.btnFirst, "First Page")
        Me.btnFirst.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.AutoSize = True
        Me.btnPrevious.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.Location = New System.Drawing.Point(28, 1)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(19, 22)
        Me.btnPrevious.TabIndex = 4
        Me.ToolTips.SetToolTip(Me.btnPrevious, "Previous Page")
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnNewGlyph
        '
        Me.btnNewGlyph.Location = New System.Drawing.Point(18, 34)
        Me.btnNewGlyph.Name = "btnNewGlyph"
        Me.btnNewGlyph.Size = New System.Drawing.Size(116, 35)
        Me.btnNewGlyph.TabIndex = 19
        Me.btnNewGlyph.Text = "New Bitmap"
        Me.ToolTips.SetToolTip(Me.btnNewGlyph, "Create a New Glyph")
        Me.btnNewGlyph.UseVisualStyleBackColor = True
        '
        'btnPageCount
        '
        Me.btnPageCount.AutoSize = True
        Me.btnPageCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPageCount.Location = New System.Drawing.Point(8, 75)
        Me.btnPageCount.Name = "btnPageCount"
        Me.btnPageCount.Size = New System.Drawing.Size(132, 38)
        Me.btnPageCount.TabIndex = 86
        Me.btnPageCount.Text = "Set Page Counter"
        Me.ToolTips.SetToolTip(Me.btnPageCount, "Reset")
        Me.btnPageCount.UseVisualStyleBackColor = True
        '
        'btnResetPageCounter
        '
        Me.btnResetPageCounter.AutoSize = True
        Me.btnResetPageCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetPageCounter.Location = New System.Drawing.Point(8, 31)
        Me.btnResetPageCounter.Name = "btnResetPageCounter"
        Me.btnResetPageCounter.Size = New System.Drawing.Size(132, 38)
        Me.btnResetPageCounter.TabIndex = 85
        Me.btnResetPageCounter.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetPageCounter, "Reset")
        Me.btnResetPageCounter.UseVisualStyleBackColor = True
        '
        'btnResetDrawGlyph
        '
        Me.btnResetDrawGlyph.AutoSize = True
        Me.btnResetDrawGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetDrawGlyph.Location = New System.Drawing.Point(8, 11)
        Me.btnResetDrawGlyph.Name = "btnResetDrawGlyph"
        Me.btnResetDrawGlyph.Size = New System.Drawing.Size(112, 35)
        Me.btnResetDrawGlyph.TabIndex = 57
        Me.btnResetDrawGlyph.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetDrawGlyph, "Reset")
        Me.btnResetDrawGlyph.UseVisualStyleBackColor = True
        '
        'tpPageCount
        '
        Me.tpPageCount.Controls.Add(Me.pnlGraphicsPageCounter)
        Me.tpPageCount.Location = New System.Drawing.Point(23, 4)
        Me.tpPageCount.Name = "tpPageCount"
        Me.tpPageCount.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPageCount.Size = New System.Drawing.Size(159, 755)
        Me.tpPageCount.TabIndex = 7
        Me.tpPageCount.Text = "Page Counter"
        Me.tpPageCount.UseVisualStyleBackColor = True
        '
        'pnlGraphicsPageCounter
        '
        Me.pnlGraphicsPageCounter.AutoScroll = True
        Me.pnlGraphicsPageCounter.Controls.Add(Me.lblPageCounterFontName)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.lblPageCount)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.gbUpDown)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.nudPagecountInitialPagenumber)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.pbPreViewPagecount)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.btnResetPageCounter)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.lblPreViewPagecount)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.lblPageCounterInitialPN3)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.cbPagecountFont)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.btnPageCount)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.Label3)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.cbPagecountFontSize)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.lblPageCounterFontSize)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.lblPageCounterInitialPN2)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.lblPageCounterAlignment)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.lblPageCounterFormat)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.lblPageCounterInitialPN1)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.cbPagecountFontStyle)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.lblPageCounterForamt1)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.Label7)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.tbPagecountFormatLeft)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.cbPagecountAlignment)
        Me.pnlGraphicsPageCounter.Controls.Add(Me.tbPagecountFormatRight)
        Me.pnlGraphicsPageCounter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraphicsPageCounter.Location = New System.Drawing.Point(3, 3)
        Me.pnlGraphicsPageCounter.Name = "pnlGraphicsPageCounter"
        Me.pnlGraphicsPageCounter.Size = New System.Drawing.Size(153, 749)
        Me.pnlGraphicsPageCounter.TabIndex = 0
        '
        'lblPageCounterFontName
        '
        Me.lblPageCounterFontName.AutoSize = True
        Me.lblPageCounterFontName.Location = New System.Drawing.Point(8, 151)
        Me.lblPageCounterFontName.Name = "lblPageCounterFontName"
        Me.lblPageCounterFontName.Size = New System.Drawing.Size(68, 13)
        Me.lblPageCounterFontName.TabIndex = 129
        Me.lblPageCounterFontName.Text = "Font Name"
        '
        'lblPageCount
        '
        Me.lblPageCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblPageCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageCount.ForeColor = System.Drawing.Color.White
        Me.lblPageCount.Location = New System.Drawing.Point(2, 0)
        Me.lblPageCount.Name = "lblPageCount"
        Me.lblPageCount.Size = New System.Drawing.Size(148, 20)
        Me.lblPageCount.TabIndex = 128
        Me.lblPageCount.Text = "Page Counter"
        Me.lblPageCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbUpDown
        '
        Me.gbUpDown.Controls.Add(Me.txtPageCounterPositionY)
        Me.gbUpDown.Controls.Add(Me.lblPageCounterPositionY)
        Me.gbUpDown.Controls.Add(Me.btnPageCounterDown)
        Me.gbUpDown.Controls.Add(Me.btnPageCounterUp)
        Me.gbUpDown.Location = New System.Drawing.Point(8, 454)
        Me.gbUpDown.Name = "gbUpDown"
        Me.gbUpDown.Size = New System.Drawing.Size(132, 81)
        Me.gbUpDown.TabIndex = 95
        Me.gbUpDown.TabStop = False
        Me.gbUpDown.Text = "Position"
        '
        'txtPageCounterPositionY
        '
        Me.txtPageCounterPositionY.Enabled = False
        Me.txtPageCounterPositionY.Location = New System.Drawing.Point(63, 53)
        Me.txtPageCounterPositionY.Name = "txtPageCounterPositionY"
        Me.txtPageCounterPositionY.Size = New System.Drawing.Size(54, 20)
        Me.txtPageCounterPositionY.TabIndex = 96
        Me.txtPageCounterPositionY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPageCounterPositionY
        '
        Me.lblPageCounterPositionY.AutoSize = True
        Me.lblPageCounterPositionY.Location = New System.Drawing.Point(19, 57)
        Me.lblPageCounterPositionY.Name = "lblPageCounterPositionY"
        Me.lblPageCounterPositionY.Size = New System.Drawing.Size(19, 13)
        Me.lblPageCounterPositionY.TabIndex = 95
        Me.lblPageCounterPositionY.Text = "Y:"
        '
        'btnPageCounterDown
        '
        Me.btnPageCounterDown.BackgroundImage = CType(resources.GetObject("btnPageCounterDown.BackgroundImage"), System.Drawing.Image)
        Me.btnPageCounterDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPageCounterDown.Location = New System.Drawing.Point(93, 19)
        Me.btnPageCounterDown.Name = "btnPageCounterDown"
        Me.btnPageCounterDown.Size = New System.Drawing.Size(25, 25)
        Me.btnPageCounterDown.TabIndex = 92
        Me.ToolTips.SetToolTip(Me.btnPageCounterDown, "Down")
        Me.btnPageCounterDown.UseVisualStyleBackColor = True
        '
        'btnPageCounterUp
        '
        Me.btnPageCounterUp.BackgroundImage = CType(resources.GetObject("btnPageCounterUp.BackgroundImage"), System.Drawing.Image)
        Me.btnPageCounterUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPageCounterUp.Location = New System.Drawing.Point(15, 19)
        Me.btnPageCounterUp.Name = "btnPageCounterUp"
        Me.btnPageCounterUp.Size = New System.Drawing.Size(25, 25)
        Me.btnPageCounterUp.TabIndex = 94
        Me.ToolTips.SetToolTip(Me.btnPageCounterUp, "Up")
        Me.btnPageCounterUp.UseVisualStyleBackColor = True
        '
        'nudPagecountInitialPagenumber
        '
        Me.nudPagecountInitialPagenumber.Location = New System.Drawing.Point(77, 405)
        Me.nudPagecountInitialPagenumber.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudPagecountInitialPagenumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPagecountInitialPagenumber.Name = "nudPagecountInitialPagenumber"
        Me.nudPagecountInitialPagenumber.Size = New System.Drawing.Size(59, 20)
        Me.nudPagecountInitialPagenumber.TabIndex = 89
        Me.nudPagecountInitialPagenumber.Tag = "1"
        Me.nudPagecountInitialPagenumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudPagecountInitialPagenumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pbPreViewPagecount
        '
        Me.pbPreViewPagecount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPreViewPagecount.Location = New System.Drawing.Point(8, 561)
        Me.pbPreViewPagecount.Name = "pbPreViewPagecount"
        Me.pbPreViewPagecount.Size = New System.Drawing.Size(132, 112)
        Me.pbPreViewPagecount.TabIndex = 87
        Me.pbPreViewPagecount.TabStop = False
        '
        'lblPreViewPagecount
        '
        Me.lblPreViewPagecount.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPreViewPagecount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPreViewPagecount.Location = New System.Drawing.Point(8, 544)
        Me.lblPreViewPagecount.Name = "lblPreViewPagecount"
        Me.lblPreViewPagecount.Size = New System.Drawing.Size(132, 18)
        Me.lblPreViewPagecount.TabIndex = 88
        Me.lblPreViewPagecount.Text = "Preview"
        Me.lblPreViewPagecount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPageCounterInitialPN3
        '
        Me.lblPageCounterInitialPN3.AutoSize = True
        Me.lblPageCounterInitialPN3.Location = New System.Drawing.Point(8, 431)
        Me.lblPageCounterInitialPN3.Name = "lblPageCounterInitialPN3"
        Me.lblPageCounterInitialPN3.Size = New System.Drawing.Size(48, 13)
        Me.lblPageCounterInitialPN3.TabIndex = 90
        Me.lblPageCounterInitialPN3.Text = "number"
        '
        'cbPagecountFont
        '
        Me.cbPagecountFont.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbPagecountFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPagecountFont.FormattingEnabled = True
        Me.cbPagecountFont.Location = New System.Drawing.Point(8, 168)
        Me.cbPagecountFont.Name = "cbPagecountFont"
        Me.cbPagecountFont.Size = New System.Drawing.Size(132, 21)
        Me.cbPagecountFont.TabIndex = 70
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "Font"
        '
        'cbPagecountFontSize
        '
        Me.cbPagecountFontSize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbPagecountFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPagecountFontSize.FormattingEnabled = True
        Me.cbPagecountFontSize.Location = New System.Drawing.Point(8, 214)
        Me.cbPagecountFontSize.Name = "cbPagecountFontSize"
        Me.cbPagecountFontSize.Size = New System.Drawing.Size(132, 21)
        Me.cbPagecountFontSize.TabIndex = 72
        Me.cbPagecountFontSize.Tag = "22"
        '
        'lblPageCounterFontSize
        '
        Me.lblPageCounterFontSize.AutoSize = True
        Me.lblPageCounterFontSize.Location = New System.Drawing.Point(8, 197)
        Me.lblPageCounterFontSize.Name = "lblPageCounterFontSize"
        Me.lblPageCounterFontSize.Size = New System.Drawing.Size(60, 13)
        Me.lblPageCounterFontSize.TabIndex = 73
        Me.lblPageCounterFontSize.Text = "Font Size"
        '
        'lblPageCounterInitialPN2
        '
        Me.lblPageCounterInitialPN2.AutoSize = True
        Me.lblPageCounterInitialPN2.Location = New System.Drawing.Point(8, 418)
        Me.lblPageCounterInitialPN2.Name = "lblPageCounterInitialPN2"
        Me.lblPageCounterInitialPN2.Size = New System.Drawing.Size(40, 13)
        Me.lblPageCounterInitialPN2.TabIndex = 83
        Me.lblPageCounterInitialPN2.Text = "Page-"
        '
        'lblPageCounterAlignment
        '
        Me.lblPageCounterAlignment.AutoSize = True
        Me.lblPageCounterAlignment.Location = New System.Drawing.Point(8, 289)
        Me.lblPageCounterAlignment.Name = "lblPageCounterAlignment"
        Me.lblPageCounterAlignment.Size = New System.Drawing.Size(62, 13)
        Me.lblPageCounterAlignment.TabIndex = 77
        Me.lblPageCounterAlignment.Text = "Alignment"
        '
        'lblPageCounterFormat
        '
        Me.lblPageCounterFormat.AutoSize = True
        Me.lblPageCounterFormat.Location = New System.Drawing.Point(8, 358)
        Me.lblPageCounterFormat.Name = "lblPageCounterFormat"
        Me.lblPageCounterFormat.Size = New System.Drawing.Size(45, 13)
        Me.lblPageCounterFormat.TabIndex = 78
        Me.lblPageCounterFormat.Text = "Format"
        '
        'lblPageCounterInitialPN1
        '
        Me.lblPageCounterInitialPN1.AutoSize = True
        Me.lblPageCounterInitialPN1.Location = New System.Drawing.Point(8, 405)
        Me.lblPageCounterInitialPN1.Name = "lblPageCounterInitialPN1"
        Me.lblPageCounterInitialPN1.Size = New System.Drawing.Size(38, 13)
        Me.lblPageCounterInitialPN1.TabIndex = 82
        Me.lblPageCounterInitialPN1.Text = "Initial"
        '
        'cbPagecountFontStyle
        '
        Me.cbPagecountFontStyle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbPagecountFontStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPagecountFontStyle.FormattingEnabled = True
        Me.cbPagecountFontStyle.Location = New System.Drawing.Point(8, 260)
        Me.cbPagecountFontStyle.Name = "cbPagecountFontStyle"
        Me.cbPagecountFontStyle.Size = New System.Drawing.Size(132, 21)
        Me.cbPagecountFontStyle.TabIndex = 74
        Me.cbPagecountFontStyle.Tag = "Regular"
        '
        'lblPageCounterForamt1
        '
        Me.lblPageCounterForamt1.AutoSize = True
        Me.lblPageCounterForamt1.Location = New System.Drawing.Point(65, 377)
        Me.lblPageCounterForamt1.Name = "lblPageCounterForamt1"
        Me.lblPageCounterForamt1.Size = New System.Drawing.Size(14, 13)
        Me.lblPageCounterForamt1.TabIndex = 79
        Me.lblPageCounterForamt1.Text = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 243)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "Font Style"
        '
        'tbPagecountFormatLeft
        '
        Me.tbPagecountFormatLeft.Location = New System.Drawing.Point(8, 374)
        Me.tbPagecountFormatLeft.MaxLength = 3
        Me.tbPagecountFormatLeft.Name = "tbPagecountFormatLeft"
        Me.tbPagecountFormatLeft.Size = New System.Drawing.Size(48, 20)
        Me.tbPagecountFormatLeft.TabIndex = 81
        Me.tbPagecountFormatLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbPagecountAlignment
        '
        Me.cbPagecountAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPagecountAlignment.FormattingEnabled = True
        Me.cbPagecountAlignment.Items.AddRange(New Object() {"Left", "Middle", "Right", "Alternate"})
        Me.cbPagecountAlignment.Location = New System.Drawing.Point(8, 306)
        Me.cbPagecountAlignment.Name = "cbPagecountAlignment"
        Me.cbPagecountAlignment.Size = New System.Drawing.Size(132, 21)
        Me.cbPagecountAlignment.TabIndex = 76
        Me.cbPagecountAlignment.Tag = "Left"
        '
        'tbPagecountFormatRight
        '
        Me.tbPagecountFormatRight.Location = New System.Drawing.Point(89, 374)
        Me.tbPagecountFormatRight.Name = "tbPagecountFormatRight"
        Me.tbPagecountFormatRight.Size = New System.Drawing.Size(48, 20)
        Me.tbPagecountFormatRight.TabIndex = 80
        '
        'btnDrawImage
        '
        Me.btnDrawImage.BackColor = System.Drawing.Color.Transparent
        Me.btnDrawImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDrawImage.Enabled = False
        Me.btnDrawImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrawImage.Location = New System.Drawing.Point(6, 60)
        Me.btnDrawImage.Name = "btnDrawImage"
        Me.btnDrawImage.Size = New System.Drawing.Size(120, 37)
        Me.btnDrawImage.TabIndex = 53
        Me.btnDrawImage.Text = "Draw Image"
        Me.ToolTips.SetToolTip(Me.btnDrawImage, "Image")
        Me.btnDrawImage.UseCompatibleTextRendering = True
        Me.btnDrawImage.UseVisualStyleBackColor = False
        '
        'btnResetImage
        '
        Me.btnResetImage.AutoSize = True
        Me.btnResetImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetImage.Location = New System.Drawing.Point(6, 18)
        Me.btnResetImage.Name = "btnResetImage"
        Me.btnResetImage.Size = New System.Drawing.Size(120, 37)
        Me.btnResetImage.TabIndex = 52
        Me.btnResetImage.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetImage, "Reset")
        Me.btnResetImage.UseVisualStyleBackColor = True
        '
        'btnImageImport
        '
        Me.btnImageImport.BackColor = System.Drawing.Color.Transparent
        Me.btnImageImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImageImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImageImport.Location = New System.Drawing.Point(20, 172)
        Me.btnImageImport.Name = "btnImageImport"
        Me.btnImageImport.Size = New System.Drawing.Size(119, 37)
        Me.btnImageImport.TabIndex = 48
        Me.btnImageImport.Text = "Import Image"
        Me.ToolTips.SetToolTip(Me.btnImageImport, "Import Image")
        Me.btnImageImport.UseCompatibleTextRendering = True
        Me.btnImageImport.UseVisualStyleBackColor = False
        '
        'btnResetDestroyed
        '
        Me.btnResetDestroyed.AutoSize = True
        Me.btnResetDestroyed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetDestroyed.Location = New System.Drawing.Point(8, 19)
        Me.btnResetDestroyed.Name = "btnResetDestroyed"
        Me.btnResetDestroyed.Size = New System.Drawing.Size(118, 35)
        Me.btnResetDestroyed.TabIndex = 53
        Me.btnResetDestroyed.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetDestroyed, "Reset")
        Me.btnResetDestroyed.UseVisualStyleBackColor = True
        '
        'btnLinesHorizontal
        '
        Me.btnLinesHorizontal.BackColor = System.Drawing.Color.Transparent
        Me.btnLinesHorizontal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLinesHorizontal.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnLinesHorizontal.Location = New System.Drawing.Point(42, 19)
        Me.btnLinesHorizontal.Name = "btnLinesHorizontal"
        Me.btnLinesHorizontal.Size = New System.Drawing.Size(35, 35)

        Me.btnLinesHorizontal.TabIndex = 2
        Me.btnLinesHorizontal.Text = "4"
        Me.ToolTips.SetToolTip(Me.btnLinesHorizontal, "Horizontal Line")
        Me.btnLinesHorizontal.UseCompatibleTextRendering = True
        Me.btnLinesHorizontal.UseVisualStyleBackColor = False
        '
        'btnLinesVertical
        '
        Me.btnLinesVertical.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLinesVertical.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnLinesVertical.Location = New System.Drawing.Point(6, 19)
        Me.btnLinesVertical.Name = "btnLinesVertical"
        Me.btnLinesVertical.Size = New System.Drawing.Size(35, 35)
        Me.btnLinesVertical.TabIndex = 5
        Me.btnLinesVertical.Text = "3"
        Me.btnLinesVertical.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTips.SetToolTip(Me.btnLinesVertical, "Vertical Line")
        Me.btnLinesVertical.UseCompatibleTextRendering = True
        Me.btnLinesVertical.UseVisualStyleBackColor = True
        '
        'btnLinesAny
        '
        Me.btnLinesAny.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLinesAny.Font = New System.Drawing.Font("vgPlus01", 27.75!)
        Me.btnLinesAny.Location = New System.Drawing.Point(78, 19)
        Me.btnLinesAny.Name = "btnLinesAny"
        Me.btnLinesAny.Size = New System.Drawing.Size(35, 35)
        Me.btnLinesAny.TabIndex = 36
        Me.btnLinesAny.Text = "5"
        Me.ToolTips.SetToolTip(Me.btnLinesAny, "Any Line")
        Me.btnLinesAny.UseCompatibleTextRendering = True
        Me.btnLinesAny.UseVisualStyleBackColor = True

        '
        'btnLinesCurves
        '
        Me.btnLinesCurves.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLinesCurves.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnLinesCurves.Location = New System.Drawing.Point(6, 19)
        Me.btnLinesCurves.Name = "btnLinesCurves"
        Me.btnLinesCurves.Size = New System.Drawing.Size(35, 35)
        Me.btnLinesCurves.TabIndex = 44
        Me.btnLinesCurves.Text = "1"
        Me.ToolTips.SetToolTip(Me.btnLinesCurves, "Cardinal Splines")
        Me.btnLinesCurves.UseCompatibleTextRendering = True
        Me.btnLinesCurves.UseVisualStyleBackColor = True
        '
        'btnLinesArc
        '
        Me.btnLinesArc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLinesArc.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnLinesArc.Location = New System.Drawing.Point(6, 19)
        Me.btnLinesArc.Name = "btnLinesArc"
        Me.btnLinesArc.Size = New System.Drawing.Size(35, 35)
        Me.btnLinesArc.TabIndex = 6
        Me.btnLinesArc.Text = "6"
        Me.ToolTips.SetToolTip(Me.btnLinesArc, "Arc")
        Me.btnLinesArc.UseCompatibleTextRendering = True
        Me.btnLinesArc.UseVisualStyleBackColor = True
        '
        'btnResetLines
        '
        Me.btnResetLines.AutoSize = True
        Me.btnResetLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetLines.Location = New System.Drawing.Point(8, 16)
        Me.btnResetLines.Name = "btnResetLines"
        Me.btnResetLines.Size = New System.Drawing.Size(117, 35)
        Me.btnResetLines.TabIndex = 43
        Me.btnResetLines.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetLines, "Reset")
        Me.btnResetLines.UseVisualStyleBackColor = True
        '
        'btnGuidelinesHorizontal
        '
        Me.btnGuidelinesHorizontal.BackColor = System.Drawing.Color.Transparent
        Me.btnGuidelinesHorizontal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGuidelinesHorizontal.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnGuidelinesHorizontal.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnGuidelinesHorizontal.Location = New System.Drawing.Point(10, 20)
        Me.btnGuidelinesHorizontal.Name = "btnGuidelinesHorizontal"
        Me.btnGuidelinesHorizontal.Size = New System.Drawing.Size(37, 37)
        Me.btnGuidelinesHorizontal.TabIndex = 42
        Me.btnGuidelinesHorizontal.Text = ";"
        Me.ToolTips.SetToolTip(Me.btnGuidelinesHorizontal, "Guideline: Horizontal Line")
        Me.btnGuidelinesHorizontal.UseCompatibleTextRendering = True
        Me.btnGuidelinesHorizontal.UseVisualStyleBackColor = False
        '
        'btnResetGuideLines
        '
        Me.btnResetGuideLines.AutoSize = True
        Me.btnResetGuideLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetGuideLines.Location = New System.Drawing.Point(7, 13)
        Me.btnResetGuideLines.Name = "btnResetGuideLines"
        Me.btnResetGuideLines.Size = New System.Drawing.Size(118, 35)
        Me.btnResetGuideLines.TabIndex = 44
        Me.btnResetGuideLines.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetGuideLines, "Reset")
        Me.btnResetGuideLines.UseVisualStyleBackColor = True
        '
        'btnGuidelineVertical
        '
        Me.btnGuidelineVertical.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGuidelineVertical.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnGuidelineVertical.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnGuidelineVertical.Location = New System.Drawing.Point(82, 18)
        Me.btnGuidelineVertical.Name = "btnGuidelineVertical"
        Me.btnGuidelineVertical.Size = New System.Drawing.Size(37, 37)
        Me.btnGuidelineVertical.TabIndex = 43
        Me.btnGuidelineVertical.Text = "<"
        Me.btnGuidelineVertical.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTips.SetToolTip(Me.btnGuidelineVertical, "Guideline: Vertical Line")
        Me.btnGuidelineVertical.UseCompatibleTextRendering = True
        Me.btnGuidelineVertical.UseVisualStyleBackColor = True
        '
        'btnGuidelineCircle
        '
        Me.btnGuidelineCircle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGuidelineCircle.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnGuidelineCircle.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnGuidelineCircle.Location = New System.Drawing.Point(82, 63)
        Me.btnGuidelineCircle.Name = "btnGuidelineCircle"
        Me.btnGuidelineCircle.Size = New System.Drawing.Size(37, 37)
        Me.btnGuidelineCircle.TabIndex = 36
        Me.btnGuidelineCircle.Text = ">"
        Me.btnGuidelineCircle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTips.SetToolTip(Me.btnGuidelineCircle, "Guideline: Circle")
        Me.btnGuidelineCircle.UseCompatibleTextRendering = True
        Me.btnGuidelineCircle.UseVisualStyleBackColor = True
        '
        'btnGuidelineRectangle
        '
        Me.btnGuidelineRectangle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGuidelineRectangle.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnGuidelineRectangle.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnGuidelineRectangle.Location = New System.Drawing.Point(10, 63)
        Me.btnGuidelineRectangle.Name = "btnGuidelineRectangle"
        Me.btnGuidelineRectangle.Size = New System.Drawing.Size(37, 37)
        Me.btnGuidelineRectangle.TabIndex = 36
        Me.btnGuidelineRectangle.Text = "="
        Me.ToolTips.SetToolTip(Me.btnGuidelineRectangle, "Guideline: Rectangle")
        Me.btnGuidelineRectangle.UseCompatibleTextRendering = True
        Me.btnGuidelineRectangle.UseVisualStyleBackColor = True
        '
        'btnResetCartouche
        '
        Me.btnResetCartouche.AutoSize = True
        Me.btnResetCartouche.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetCartouche.Location = New System.Drawing.Point(8, 14)
        Me.btnResetCartouche.Name = "btnResetCartouche"
        Me.btnResetCartouche.Size = New System.Drawing.Size(117, 35)
        Me.btnResetCartouche.TabIndex = 44
        Me.btnResetCartouche.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetCartouche, "Reset")
        Me.btnResetCartouche.UseVisualStyleBackColor = True
        '
        'btnObjectsCartouche
        '
        Me.btnObjectsCartouche.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnObjectsCartouche.Font = New System.Drawing.Font("vgPlus01", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnObjectsCartouche.Location = New System.Drawing.Point(9, 19)
        Me.btnObjectsCartouche.Name = "btnObjectsCartouche"
        Me.btnObjectsCartouche.Size = New System.Drawing.Size(117, 35)
        Me.btnObjectsCartouche.TabIndex = 17
        Me.btnObjectsCartouche.Text = "7"
        Me.ToolTips.SetToolTip(Me.btnObjectsCartouche, "Cartouche")
        Me.btnObjectsCartouche.UseCompatibleTextRendering = True
        Me.btnObjectsCartouche.UseVisualStyleBackColor = True
        '
        'btnText
        '
        Me.btnText.AutoSize = True
        Me.btnText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnText.Location = New System.Drawing.Point(73, 16)
        Me.btnText.Name = "btnText"
        Me.btnText.Size = New System.Drawing.Size(60, 27)
        Me.btnText.TabIndex = 45
        Me.btnText.Text = "Draw"
        Me.ToolTips.SetToolTip(Me.btnText, "Pointer")
        Me.btnText.UseVisualStyleBackColor = True
        '
        'btnResetText
        '
        Me.btnResetText.AutoSize = True
        Me.btnResetText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetText.Location = New System.Drawing.Point(6, 16)
        Me.btnResetText.Name = "btnResetText"
        Me.btnResetText.Size = New System.Drawing.Size(60, 27)
        Me.btnResetText.TabIndex = 44
        Me.btnResetText.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetText, "Reset")
        Me.btnResetText.UseVisualStyleBackColor = True
        '
        'btnHelpPDF
        '
        Me.btnHelpPDF.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnHelpPDF.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelpPDF.ForeColor = System.Drawing.Color.Blue
        Me.btnHelpPDF.Location = New System.Drawing.Point(8, 14)
        Me.btnHelpPDF.Name = "btnHelpPDF"
        Me.btnHelpPDF.Size = New System.Drawing.Size(25, 25)
        Me.btnHelpPDF.TabIndex = 16
        Me.btnHelpPDF.Text = "?"
        Me.ToolTips.SetToolTip(Me.btnHelpPDF, "Help")
        Me.btnHelpPDF.UseVisualStyleBackColor = True
        '
        'tbRubricGray
        '
        Me.tbRubricGray.AutoSize = False
        Me.tbRubricGray.BackColor = System.Drawing.Color.White
        Me.tbRubricGray.Location = New System.Drawing.Point(7, 74)
        Me.tbRubricGray.Maximum = 255
        Me.tbRubricGray.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbRubricGray.Name = "tbRubricGray"
        Me.tbRubricGray.Size = New System.Drawing.Size(115, 20)
        Me.tbRubricGray.TabIndex = 56
        Me.tbRubricGray.Tag = "190"
        Me.tbRubricGray.TickFrequency = 10
        Me.tbRubricGray.TickStyle = System.Windows.Forms.TickStyle.None
        Me.ToolTips.SetToolTip(Me.tbRubricGray, "Change Gray")
        Me.tbRubricGray.Value = 190
        '
        'btnResetRubric
        '
        Me.btnResetRubric.AutoSize = True
        Me.btnResetRubric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetRubric.Location = New System.Drawing.Point(8, 19)
        Me.btnResetRubric.Name = "btnResetRubric"
        Me.btnResetRubric.Size = New System.Drawing.Size(118, 35)
        Me.btnResetRubric.TabIndex = 71
        Me.btnResetRubric.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetRubric, "Reset")
        Me.btnResetRubric.UseVisualStyleBackColor = True
        '
        'btnRubricGray
        '
        Me.btnRubricGray.AutoSize = True
        Me.btnRubricGray.BackColor = System.Drawing.Color.Silver
        Me.btnRubricGray.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRubricGray.Location = New System.Drawing.Point(9, 19)
        Me.btnRubricGray.Name = "btnRubricGray"
        Me.btnRubricGray.Size = New System.Drawing.Size(113, 38)
        Me.btnRubricGray.TabIndex = 72
        Me.ToolTips.SetToolTip(Me.btnRubricGray, "Select Gray")
        Me.btnRubricGray.UseVisualStyleBackColor = False
        '
        'btnGuidelinesTableHorizontal
        '
        Me.btnGuidelinesTableHorizontal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGuidelinesTableHorizontal.Font = New System.Drawing.Font("vgPlus01", 24.0!)
        Me.btnGuidelinesTableHorizontal.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.btnGuidelinesTableHorizontal.Location = New System.Drawing.Point(85, 19)
        Me.btnGuidelinesTableHorizontal.Name = "btnGuidelinesTableHorizontal"
        Me.btnGuidelinesTableHorizontal.Size = New System.Drawing.Size(35, 35)
        Me.btnGuidelinesTableHorizontal.TabIndex = 8
        Me.btnGuidelinesTableHorizontal.Text = "C"
        Me.ToolTips.SetToolTip(Me.btnGuidelinesTableHorizontal, "Table")
        Me.btnGuidelinesTableHorizontal.UseCompatibleTextRendering = True
        Me.btnGuidelinesTableHorizontal.UseVisualStyleBackColor = True
        '
        'btnGuidelinesTableVertical
        '
        Me.btnGuidelinesTableVertical.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGuidelinesTableVertical.Font = New System.Drawing.Font("vgPlus01", 24.0!)
        Me.btnGuidelinesTableVertical.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.btnGuidelinesTableVertical.Location = New System.Drawing.Point(48, 19)
        Me.btnGuidelinesTableVertical.Name = "btnGuidelinesTableVertical"
        Me.btnGuidelinesTableVertical.Size = New System.Drawing.Size(35, 35)
        Me.btnGuidelinesTableVertical.TabIndex = 7
        Me.btnGuidelinesTableVertical.Text = "B"
        Me.ToolTips.SetToolTip(Me.btnGuidelinesTableVertical, "Table")
        Me.btnGuidelinesTableVertical.UseCompatibleTextRendering = True
        '
        End Sub
#End Region

End Class
