Partial Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDrawVectorGlyph))
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnHieroGlyphs = New System.Windows.Forms.Button
        Me.lblInputHieroGlyph = New System.Windows.Forms.Label
        Me.tbInputGlyphFoot = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnApply = New System.Windows.Forms.Button
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.grbZoom = New System.Windows.Forms.GroupBox
        Me.btnZoom100 = New System.Windows.Forms.Button
        Me.lblZoomFactor = New System.Windows.Forms.Label
        Me.btnZoomIn = New System.Windows.Forms.Button
        Me.btnZoomOut = New System.Windows.Forms.Button
        Me.grbStyle = New System.Windows.Forms.GroupBox
        Me.btnOutline = New System.Windows.Forms.Button
        Me.btnOutlineFill = New System.Windows.Forms.Button
        Me.grbUndoRedo = New System.Windows.Forms.GroupBox
        Me.btnRedo = New System.Windows.Forms.Button
        Me.btnUndo = New System.Windows.Forms.Button
        Me.grbClipboard = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnCopy = New System.Windows.Forms.Button
        Me.grbGrid = New System.Windows.Forms.GroupBox
        Me.lblGridWidth = New System.Windows.Forms.Label
        Me.nudGridWidth = New System.Windows.Forms.NumericUpDown
        Me.btnGrid = New System.Windows.Forms.Button
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpNewContour = New System.Windows.Forms.TabPage
        Me.lblNewContour = New System.Windows.Forms.Label
        Me.grbParallelPath = New System.Windows.Forms.GroupBox
        Me.btnReverseContours = New System.Windows.Forms.Button
        Me.btnResetParalellPath = New System.Windows.Forms.Button
        Me.btnAddToContours = New System.Windows.Forms.Button
        Me.nudOffset = New System.Windows.Forms.NumericUpDown
        Me.cmdShowParallelPath = New System.Windows.Forms.Button
        Me.lblDistance = New System.Windows.Forms.Label
        Me.gbContour = New System.Windows.Forms.GroupBox
        Me.btnDeselectAllPoints = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnDeleteAllContours = New System.Windows.Forms.Button
        Me.btnShapesRectangle = New System.Windows.Forms.Button
        Me.btnContourLineBezier = New System.Windows.Forms.Button
        Me.btnShapesCircle = New System.Windows.Forms.Button
        Me.btnResetShapes = New System.Windows.Forms.Button
        Me.tpBackgroundImage = New System.Windows.Forms.TabPage
        Me.lblBackgroundImage = New System.Windows.Forms.Label
        Me.grbBackgroundImage = New System.Windows.Forms.GroupBox
        Me.gbALpha = New System.Windows.Forms.GroupBox
        Me.tbBackgroundImageAlpha = New System.Windows.Forms.TrackBar
        Me.btnBackgroundImageSelect = New System.Windows.Forms.Button
        Me.btnLoadImage = New System.Windows.Forms.Button
        Me.btnBackgroundImageRestore = New System.Windows.Forms.Button
        Me.btnBackgroundImageDelete = New System.Windows.Forms.Button
        Me.tpFontsign = New System.Windows.Forms.TabPage
        Me.lblFontSign = New System.Windows.Forms.Label
        Me.btnDrawSign = New System.Windows.Forms.Button
        Me.grbSelectSign = New System.Windows.Forms.GroupBox
        Me.txtPosition = New System.Windows.Forms.TextBox
        Me.lblPosition = New System.Windows.Forms.Label
        Me.picFontSigns = New System.Windows.Forms.PictureBox
        Me.picPreViewSign = New System.Windows.Forms.PictureBox
        Me.cbFonts = New System.Windows.Forms.ComboBox
        Me.lblPreViewSign = New System.Windows.Forms.Label
        Me.vsbText = New System.Windows.Forms.VScrollBar
        Me.tpSVG = New System.Windows.Forms.TabPage
        Me.lblSVG = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPointCount = New System.Windows.Forms.Label
        Me.lblContourCount = New System.Windows.Forms.Label
        Me.gbSVGFile = New System.Windows.Forms.GroupBox
        Me.btnExportSVG = New System.Windows.Forms.Button
        Me.btnImportSVG = New System.Windows.Forms.Button
        Me.pbDraw = New System.Windows.Forms.PictureBox
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsEditContour = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSplitLineBezier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvertToLineBezier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeletePoint = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteContour = New System.Windows.Forms.ToolStripMenuItem
        Me.btnActionReset = New System.Windows.Forms.Button
        Me.pnlAction = New System.Windows.Forms.Panel
        Me.grbType = New System.Windows.Forms.GroupBox
        Me.rbTypeBezier = New System.Windows.Forms.RadioButton
        Me.rbTypeLine = New System.Windows.Forms.RadioButton
        Me.btnActionClose = New System.Windows.Forms.Button
        Me.lblActionTitle = New System.Windows.Forms.Label
        Me.sfd = New System.Windows.Forms.SaveFileDialog
        Me.vsbPage = New System.Windows.Forms.VScrollBar
        Me.hsbPage = New System.Windows.Forms.HScrollBar
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.pnlBottom.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.grbZoom.SuspendLayout()
        Me.grbStyle.SuspendLayout()
        Me.grbUndoRedo.SuspendLayout()
        Me.grbClipboard.SuspendLayout()
        Me.grbGrid.SuspendLayout()
        CType(Me.nudGridWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tc.SuspendLayout()
        Me.tpNewContour.SuspendLayout()
        Me.grbParallelPath.SuspendLayout()
        CType(Me.nudOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbContour.SuspendLayout()
        Me.tpBackgroundImage.SuspendLayout()
        Me.grbBackgroundImage.SuspendLayout()
        Me.gbALpha.SuspendLayout()
        CType(Me.tbBackgroundImageAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpFontsign.SuspendLayout()
        Me.grbSelectSign.SuspendLayout()
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreViewSign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpSVG.SuspendLayout()
        Me.gbSVGFile.SuspendLayout()
        CType(Me.pbDraw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsEditContour.SuspendLayout()
        Me.pnlAction.SuspendLayout()
        Me.grbType.SuspendLayout()
        Me.SuspendLayout()
        'pnlBottom
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.pnlBottom.Controls.Add(Me.btnHieroGlyphs)
        Me.pnlBottom.Controls.Add(Me.lblInputHieroGlyph)
        Me.pnlBottom.Controls.Add(Me.tbInputGlyphFoot)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnApply)
        Me.pnlBottom.Location = New System.Drawing.Point(0, 607)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(789, 30)
        Me.pnlBottom.TabIndex = 78
        'btnHieroGlyphs
        Me.btnHieroGlyphs.Image = CType(resources.GetObject("btnHieroGlyphs.Image"), System.Drawing.Image)
        Me.btnHieroGlyphs.Location = New System.Drawing.Point(313, 3)
        Me.btnHieroGlyphs.Name = "btnHieroGlyphs"
        Me.btnHieroGlyphs.Size = New System.Drawing.Size(25, 25)
        Me.btnHieroGlyphs.TabIndex = 60
        Me.btnHieroGlyphs.UseVisualStyleBackColor = True
        'lblInputHieroGlyph
        Me.lblInputHieroGlyph.AutoSize = True
        Me.lblInputHieroGlyph.BackColor = System.Drawing.Color.Transparent
        Me.lblInputHieroGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputHieroGlyph.ForeColor = System.Drawing.Color.White
        Me.lblInputHieroGlyph.Location = New System.Drawing.Point(132, 7)
        Me.lblInputHieroGlyph.Name = "lblInputHieroGlyph"
        Me.lblInputHieroGlyph.Size = New System.Drawing.Size(100, 13)
        Me.lblInputHieroGlyph.TabIndex = 61
        Me.lblInputHieroGlyph.Text = "Input Hieroglyph"
        'tbInputGlyphFoot
        Me.tbInputGlyphFoot.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbInputGlyphFoot.Location = New System.Drawing.Point(238, 3)
        Me.tbInputGlyphFoot.MaxLength = 15
        Me.tbInputGlyphFoot.Name = "tbInputGlyphFoot"
        Me.tbInputGlyphFoot.Size = New System.Drawing.Size(76, 24)
        Me.tbInputGlyphFoot.TabIndex = 59
        Me.tbInputGlyphFoot.WordWrap = False
        'btnCancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(4, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(61, 24)
        Me.btnCancel.TabIndex = 58
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        'btnApply
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(706, 3)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(53, 24)
        Me.btnApply.TabIndex = 57
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        'pnlTop
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.grbZoom)
        Me.pnlTop.Controls.Add(Me.grbStyle)
        Me.pnlTop.Controls.Add(Me.grbUndoRedo)
        Me.pnlTop.Controls.Add(Me.grbClipboard)
        Me.pnlTop.Controls.Add(Me.grbGrid)
        Me.pnlTop.Location = New System.Drawing.Point(0, 2)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(789, 49)
        Me.pnlTop.TabIndex = 79
        'grbZoom
        Me.grbZoom.Controls.Add(Me.btnZoom100)
        Me.grbZoom.Controls.Add(Me.lblZoomFactor)
        Me.grbZoom.Controls.Add(Me.btnZoomIn)
        Me.grbZoom.Controls.Add(Me.btnZoomOut)
        Me.grbZoom.Location = New System.Drawing.Point(332, 0)
        Me.grbZoom.Name = "grbZoom"
        Me.grbZoom.Size = New System.Drawing.Size(156, 45)
        Me.grbZoom.TabIndex = 75
        Me.grbZoom.TabStop = False
        Me.grbZoom.Text = "Zoom"
        'btnZoom100
        Me.btnZoom100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZoom100.Location = New System.Drawing.Point(61, 14)
        Me.btnZoom100.Name = "btnZoom100"
        Me.btnZoom100.Size = New System.Drawing.Size(46, 25)
        Me.btnZoom100.TabIndex = 4
        Me.btnZoom100.Text = "100%"
        Me.ToolTips.SetToolTip(Me.btnZoom100, "Zoom In")
        Me.btnZoom100.UseVisualStyleBackColor = True
        'lblZoomFactor
        Me.lblZoomFactor.AutoSize = True
        Me.lblZoomFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZoomFactor.Location = New System.Drawing.Point(111, 19)
        Me.lblZoomFactor.Name = "lblZoomFactor"
        Me.lblZoomFactor.Size = New System.Drawing.Size(37, 13)
        Me.lblZoomFactor.TabIndex = 3
        Me.lblZoomFactor.Text = "100%"
        'btnZoomIn
        Me.btnZoomIn.Image = CType(resources.GetObject("btnZoomIn.Image"), System.Drawing.Image)
        Me.btnZoomIn.Location = New System.Drawing.Point(33, 14)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomIn.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.btnZoomIn, "Zoom In")
        Me.btnZoomIn.UseVisualStyleBackColor = True
        'btnZoomOut
        Me.btnZoomOut.Image = CType(resources.GetObject("btnZoomOut.Image"), System.Drawing.Image)
        Me.btnZoomOut.Location = New System.Drawing.Point(6, 14)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomOut.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.btnZoomOut, "Zoom Out")
        Me.btnZoomOut.UseVisualStyleBackColor = True
        'grbStyle
        Me.grbStyle.BackColor = System.Drawing.SystemColors.Control
        Me.grbStyle.Controls.Add(Me.btnOutline)
        Me.grbStyle.Controls.Add(Me.btnOutlineFill)
        Me.grbStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbStyle.Location = New System.Drawing.Point(247, 0)
        Me.grbStyle.Name = "grbStyle"
        Me.grbStyle.Size = New System.Drawing.Size(64, 45)
        Me.grbStyle.TabIndex = 68
        Me.grbStyle.TabStop = False
        Me.grbStyle.Text = "Style"
        'btnOutline
        Me.btnOutline.AutoSize = True
        Me.btnOutline.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOutline.BackColor = System.Drawing.SystemColors.Control
        Me.btnOutline.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOutline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOutline.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnOutline.Image = CType(resources.GetObject("btnOutline.Image"), System.Drawing.Image)
        Me.btnOutline.Location = New System.Drawing.Point(35, 13)
        Me.btnOutline.Name = "btnOutline"
        Me.btnOutline.Size = New System.Drawing.Size(21, 23)
        Me.btnOutline.TabIndex = 35
        Me.ToolTips.SetToolTip(Me.btnOutline, "Outline")
        Me.btnOutline.UseVisualStyleBackColor = False
        'btnOutlineFill
        Me.btnOutlineFill.AutoSize = True
        Me.btnOutlineFill.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOutlineFill.BackColor = System.Drawing.SystemColors.Control
        Me.btnOutlineFill.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOutlineFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOutlineFill.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnOutlineFill.Image = CType(resources.GetObject("btnOutlineFill.Image"), System.Drawing.Image)
        Me.btnOutlineFill.Location = New System.Drawing.Point(10, 13)
        Me.btnOutlineFill.Name = "btnOutlineFill"
        Me.btnOutlineFill.Size = New System.Drawing.Size(21, 23)
        Me.btnOutlineFill.TabIndex = 34
        Me.ToolTips.SetToolTip(Me.btnOutlineFill, "Filled Outline")
        Me.btnOutlineFill.UseVisualStyleBackColor = False
        'grbUndoRedo
        Me.grbUndoRedo.Controls.Add(Me.btnRedo)
        Me.grbUndoRedo.Controls.Add(Me.btnUndo)
        Me.grbUndoRedo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbUndoRedo.Location = New System.Drawing.Point(673, 0)
        Me.grbUndoRedo.Name = "grbUndoRedo"
        Me.grbUndoRedo.Size = New System.Drawing.Size(90, 45)
        Me.grbUndoRedo.TabIndex = 6
        Me.grbUndoRedo.TabStop = False
        Me.grbUndoRedo.Text = "Undo/Redo"
        'btnRedo
        Me.btnRedo.Image = CType(resources.GetObject("btnRedo.Image"), System.Drawing.Image)
        Me.btnRedo.Location = New System.Drawing.Point(49, 13)
        Me.btnRedo.Name = "btnRedo"
        Me.btnRedo.Size = New System.Drawing.Size(25, 25)
        Me.btnRedo.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.btnRedo, "Redo")
        Me.btnRedo.UseVisualStyleBackColor = True
        'btnUndo
        Me.btnUndo.Image = CType(resources.GetObject("btnUndo.Image"), System.Drawing.Image)
        Me.btnUndo.Location = New System.Drawing.Point(6, 13)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(25, 25)
        Me.btnUndo.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.btnUndo, "Undo")
        Me.btnUndo.UseVisualStyleBackColor = True
        'grbClipboard
        Me.grbClipboard.Controls.Add(Me.Label3)
        Me.grbClipboard.Controls.Add(Me.btnCopy)
        Me.grbClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbClipboard.Location = New System.Drawing.Point(4, 0)
        Me.grbClipboard.Name = "grbClipboard"
        Me.grbClipboard.Size = New System.Drawing.Size(75, 45)
        Me.grbClipboard.TabIndex = 8
        Me.grbClipboard.TabStop = False
        Me.grbClipboard.Text = "Clipboard"
        'Label3
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 27)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "Copy EMF"
        'btnCopy
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.Location = New System.Drawing.Point(43, 14)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(25, 25)
        Me.btnCopy.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.btnCopy, "Copy Metafile")
        Me.btnCopy.UseVisualStyleBackColor = True
        'grbGrid
        Me.grbGrid.BackColor = System.Drawing.SystemColors.Control
        Me.grbGrid.Controls.Add(Me.lblGridWidth)
        Me.grbGrid.Controls.Add(Me.nudGridWidth)
        Me.grbGrid.Controls.Add(Me.btnGrid)
        Me.grbGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbGrid.Location = New System.Drawing.Point(106, 0)
        Me.grbGrid.Name = "grbGrid"
        Me.grbGrid.Size = New System.Drawing.Size(120, 45)
        Me.grbGrid.TabIndex = 67
        Me.grbGrid.TabStop = False
        Me.grbGrid.Text = "Grid"
        'lblGridWidth
        Me.lblGridWidth.AutoSize = True
        Me.lblGridWidth.Location = New System.Drawing.Point(32, 19)
        Me.lblGridWidth.Name = "lblGridWidth"
        Me.lblGridWidth.Size = New System.Drawing.Size(44, 13)
        Me.lblGridWidth.TabIndex = 36
        Me.lblGridWidth.Text = "Number"
        'nudGridWidth
        Me.nudGridWidth.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudGridWidth.Location = New System.Drawing.Point(77, 16)
        Me.nudGridWidth.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudGridWidth.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudGridWidth.Name = "nudGridWidth"
        Me.nudGridWidth.Size = New System.Drawing.Size(38, 20)
        Me.nudGridWidth.TabIndex = 35
        Me.nudGridWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        'btnGrid
        Me.btnGrid.AutoSize = True
        Me.btnGrid.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnGrid.BackColor = System.Drawing.SystemColors.Control
        Me.btnGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrid.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnGrid.Image = CType(resources.GetObject("btnGrid.Image"), System.Drawing.Image)
        Me.btnGrid.Location = New System.Drawing.Point(6, 14)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(22, 22)
        Me.btnGrid.TabIndex = 34
        Me.ToolTips.SetToolTip(Me.btnGrid, "Show Grid")
        Me.btnGrid.UseVisualStyleBackColor = False
        'tc
        Me.tc.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tc.Controls.Add(Me.tpNewContour)
        Me.tc.Controls.Add(Me.tpBackgroundImage)
        Me.tc.Controls.Add(Me.tpFontsign)
        Me.tc.Controls.Add(Me.tpSVG)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Right
        Me.tc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc.Location = New System.Drawing.Point(789, 0)
        Me.tc.Multiline = True
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(203, 654)
        Me.tc.TabIndex = 80
        'tpNewContour
        Me.tpNewContour.Controls.Add(Me.lblNewContour)
        Me.tpNewContour.Controls.Add(Me.grbParallelPath)
        Me.tpNewContour.Controls.Add(Me.gbContour)
        Me.tpNewContour.Controls.Add(Me.btnResetShapes)
        Me.tpNewContour.Location = New System.Drawing.Point(23, 4)
        Me.tpNewContour.Name = "tpNewContour"
        Me.tpNewContour.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNewContour.Size = New System.Drawing.Size(176, 646)
        Me.tpNewContour.TabIndex = 0
        Me.tpNewContour.Text = "New Contour"
        Me.tpNewContour.UseVisualStyleBackColor = True
        'lblNewContour
        Me.lblNewContour.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblNewContour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewContour.ForeColor = System.Drawing.Color.White
        Me.lblNewContour.Location = New System.Drawing.Point(3, 1)
        Me.lblNewContour.Name = "lblNewContour"
        Me.lblNewContour.Size = New System.Drawing.Size(173, 20)
        Me.lblNewContour.TabIndex = 119
        Me.lblNewContour.Text = "New Contour"
        Me.lblNewContour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'grbParallelPath
        Me.grbParallelPath.Controls.Add(Me.btnReverseContours)
        Me.grbParallelPath.Controls.Add(Me.btnResetParalellPath)
        Me.grbParallelPath.Controls.Add(Me.btnAddToContours)
        Me.grbParallelPath.Controls.Add(Me.nudOffset)
        Me.grbParallelPath.Controls.Add(Me.cmdShowParallelPath)
        Me.grbParallelPath.Controls.Add(Me.lblDistance)
        Me.grbParallelPath.Location = New System.Drawing.Point(13, 310)
        Me.grbParallelPath.Name = "grbParallelPath"
        Me.grbParallelPath.Size = New System.Drawing.Size(152, 206)
        Me.grbParallelPath.TabIndex = 76
        Me.grbParallelPath.TabStop = False
        Me.grbParallelPath.Text = "Parallel Contour"
        'btnReverseContours
        Me.btnReverseContours.AutoSize = True
        Me.btnReverseContours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReverseContours.Location = New System.Drawing.Point(11, 125)
        Me.btnReverseContours.Name = "btnReverseContours"
        Me.btnReverseContours.Size = New System.Drawing.Size(135, 32)
        Me.btnReverseContours.TabIndex = 83
        Me.btnReverseContours.Text = "Reverse Contour"
        Me.btnReverseContours.UseVisualStyleBackColor = True
        'btnResetParalellPath
        Me.btnResetParalellPath.AutoSize = True
        Me.btnResetParalellPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetParalellPath.Location = New System.Drawing.Point(11, 166)
        Me.btnResetParalellPath.Name = "btnResetParalellPath"
        Me.btnResetParalellPath.Size = New System.Drawing.Size(135, 32)
        Me.btnResetParalellPath.TabIndex = 81
        Me.btnResetParalellPath.Text = "Reset"
        Me.btnResetParalellPath.UseVisualStyleBackColor = True
        'btnAddToContours
        Me.btnAddToContours.AutoSize = True
        Me.btnAddToContours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddToContours.Location = New System.Drawing.Point(11, 87)
        Me.btnAddToContours.Name = "btnAddToContours"
        Me.btnAddToContours.Size = New System.Drawing.Size(135, 32)
        Me.btnAddToContours.TabIndex = 80
        Me.btnAddToContours.Text = "Add to Contours"
        Me.btnAddToContours.UseVisualStyleBackColor = True
        'nudOffset
        Me.nudOffset.Location = New System.Drawing.Point(84, 23)
        Me.nudOffset.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOffset.Name = "nudOffset"
        Me.nudOffset.Size = New System.Drawing.Size(60, 20)
        Me.nudOffset.TabIndex = 79
        Me.nudOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudOffset.Value = New Decimal(New Integer() {10, 0, 0, 0})
        'cmdShowParallelPath
        Me.cmdShowParallelPath.AutoSize = True
        Me.cmdShowParallelPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowParallelPath.Location = New System.Drawing.Point(11, 49)
        Me.cmdShowParallelPath.Name = "cmdShowParallelPath"
        Me.cmdShowParallelPath.Size = New System.Drawing.Size(135, 32)
        Me.cmdShowParallelPath.TabIndex = 77
        Me.cmdShowParallelPath.Text = "Show"
        Me.cmdShowParallelPath.UseVisualStyleBackColor = True
        'lblDistance
        Me.lblDistance.AutoSize = True
        Me.lblDistance.Location = New System.Drawing.Point(13, 25)
        Me.lblDistance.Name = "lblDistance"
        Me.lblDistance.Size = New System.Drawing.Size(41, 13)
        Me.lblDistance.TabIndex = 78
        Me.lblDistance.Text = "Offset"
        'gbContour
        Me.gbContour.Controls.Add(Me.btnDeselectAllPoints)
        Me.gbContour.Controls.Add(Me.btnSelectAll)
        Me.gbContour.Controls.Add(Me.btnDeleteAllContours)
        Me.gbContour.Controls.Add(Me.btnShapesRectangle)
        Me.gbContour.Controls.Add(Me.btnContourLineBezier)
        Me.gbContour.Controls.Add(Me.btnShapesCircle)
        Me.gbContour.Location = New System.Drawing.Point(11, 94)
        Me.gbContour.Name = "gbContour"
        Me.gbContour.Size = New System.Drawing.Size(155, 182)
        Me.gbContour.TabIndex = 75
        Me.gbContour.TabStop = False
        Me.gbContour.Text = "Contour"
        'btnDeselectAllPoints
        Me.btnDeselectAllPoints.AutoSize = True
        Me.btnDeselectAllPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeselectAllPoints.Location = New System.Drawing.Point(11, 139)
        Me.btnDeselectAllPoints.Name = "btnDeselectAllPoints"
        Me.btnDeselectAllPoints.Size = New System.Drawing.Size(135, 32)
        Me.btnDeselectAllPoints.TabIndex = 83
        Me.btnDeselectAllPoints.Text = "Deselect All Points"
        Me.btnDeselectAllPoints.UseVisualStyleBackColor = True
        'btnSelectAll
        Me.btnSelectAll.AutoSize = True
        Me.btnSelectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAll.Location = New System.Drawing.Point(11, 100)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(135, 32)
        Me.btnSelectAll.TabIndex = 82
        Me.btnSelectAll.Text = "Select All Contours"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        'btnDeleteAllContours
        Me.btnDeleteAllContours.AutoSize = True
        Me.btnDeleteAllContours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteAllContours.Location = New System.Drawing.Point(11, 62)
        Me.btnDeleteAllContours.Name = "btnDeleteAllContours"
        Me.btnDeleteAllContours.Size = New System.Drawing.Size(135, 32)
        Me.btnDeleteAllContours.TabIndex = 76
        Me.btnDeleteAllContours.Text = "Delete All Contours"
        Me.btnDeleteAllContours.UseVisualStyleBackColor = True
        'btnShapesRectangle
        Me.btnShapesRectangle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesRectangle.Font = New System.Drawing.Font("vgPlus01", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShapesRectangle.Location = New System.Drawing.Point(12, 19)
        Me.btnShapesRectangle.Name = "btnShapesRectangle"
        Me.btnShapesRectangle.Size = New System.Drawing.Size(35, 35)
        Me.btnShapesRectangle.TabIndex = 70
        Me.btnShapesRectangle.Text = "+"
        Me.ToolTips.SetToolTip(Me.btnShapesRectangle, "Rectangle")
        Me.btnShapesRectangle.UseCompatibleTextRendering = True
        Me.btnShapesRectangle.UseVisualStyleBackColor = True
        'btnContourLineBezier
        Me.btnContourLineBezier.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnContourLineBezier.Font = New System.Drawing.Font("vgPlus01", 21.75!)
        Me.btnContourLineBezier.Location = New System.Drawing.Point(113, 19)
        Me.btnContourLineBezier.Name = "btnContourLineBezier"
        Me.btnContourLineBezier.Size = New System.Drawing.Size(33, 35)
        Me.btnContourLineBezier.TabIndex = 73
        Me.btnContourLineBezier.Text = "F"
        Me.ToolTips.SetToolTip(Me.btnContourLineBezier, "Complex Contour")
        Me.btnContourLineBezier.UseCompatibleTextRendering = True
        Me.btnContourLineBezier.UseVisualStyleBackColor = True
        'btnShapesCircle
        Me.btnShapesCircle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesCircle.Font = New System.Drawing.Font("vgPlus01", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShapesCircle.Location = New System.Drawing.Point(62, 19)
        Me.btnShapesCircle.Name = "btnShapesCircle"
        Me.btnShapesCircle.Size = New System.Drawing.Size(35, 34)
        Me.btnShapesCircle.TabIndex = 74
        Me.btnShapesCircle.Text = ","
        Me.ToolTips.SetToolTip(Me.btnShapesCircle, "Circle")
        Me.btnShapesCircle.UseCompatibleTextRendering = True
        Me.btnShapesCircle.UseVisualStyleBackColor = True
        'btnResetShapes
        Me.btnResetShapes.AutoSize = True
        Me.btnResetShapes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetShapes.Location = New System.Drawing.Point(11, 32)
        Me.btnResetShapes.Name = "btnResetShapes"
        Me.btnResetShapes.Size = New System.Drawing.Size(155, 37)
        Me.btnResetShapes.TabIndex = 72
        Me.btnResetShapes.Text = "Reset Action"
        Me.btnResetShapes.UseVisualStyleBackColor = True
        'tpBackgroundImage
        Me.tpBackgroundImage.Controls.Add(Me.lblBackgroundImage)
        Me.tpBackgroundImage.Controls.Add(Me.grbBackgroundImage)
        Me.tpBackgroundImage.Location = New System.Drawing.Point(23, 4)
        Me.tpBackgroundImage.Name = "tpBackgroundImage"
        Me.tpBackgroundImage.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBackgroundImage.Size = New System.Drawing.Size(176, 646)
        Me.tpBackgroundImage.TabIndex = 3
        Me.tpBackgroundImage.Text = "Background Image"
        Me.tpBackgroundImage.UseVisualStyleBackColor = True
        'lblBackgroundImage
        Me.lblBackgroundImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblBackgroundImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackgroundImage.ForeColor = System.Drawing.Color.White
        Me.lblBackgroundImage.Location = New System.Drawing.Point(0, 1)
        Me.lblBackgroundImage.Name = "lblBackgroundImage"
        Me.lblBackgroundImage.Size = New System.Drawing.Size(176, 20)
        Me.lblBackgroundImage.TabIndex = 120
        Me.lblBackgroundImage.Text = "Background Image"
        Me.lblBackgroundImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'grbBackgroundImage
        Me.grbBackgroundImage.Controls.Add(Me.gbALpha)
        Me.grbBackgroundImage.Controls.Add(Me.btnBackgroundImageSelect)
        Me.grbBackgroundImage.Controls.Add(Me.btnLoadImage)
        Me.grbBackgroundImage.Controls.Add(Me.btnBackgroundImageRestore)
        Me.grbBackgroundImage.Controls.Add(Me.btnBackgroundImageDelete)
        Me.grbBackgroundImage.Location = New System.Drawing.Point(8, 49)
        Me.grbBackgroundImage.Name = "grbBackgroundImage"
        Me.grbBackgroundImage.Size = New System.Drawing.Size(160, 276)
        Me.grbBackgroundImage.TabIndex = 3
        Me.grbBackgroundImage.TabStop = False
        Me.grbBackgroundImage.Text = "Background Image"
        'gbALpha
        Me.gbALpha.Controls.Add(Me.tbBackgroundImageAlpha)
        Me.gbALpha.Location = New System.Drawing.Point(14, 65)
        Me.gbALpha.Name = "gbALpha"
        Me.gbALpha.Size = New System.Drawing.Size(135, 62)
        Me.gbALpha.TabIndex = 5
        Me.gbALpha.TabStop = False
        Me.gbALpha.Text = "Alpha: 128"
        'tbBackgroundImageAlpha
        Me.tbBackgroundImageAlpha.AutoSize = False
        Me.tbBackgroundImageAlpha.BackColor = System.Drawing.Color.White
        Me.tbBackgroundImageAlpha.Location = New System.Drawing.Point(4, 24)
        Me.tbBackgroundImageAlpha.Maximum = 128
        Me.tbBackgroundImageAlpha.Minimum = 10
        Me.tbBackgroundImageAlpha.Name = "tbBackgroundImageAlpha"
        Me.tbBackgroundImageAlpha.Size = New System.Drawing.Size(130, 28)
        Me.tbBackgroundImageAlpha.TabIndex = 121
        Me.tbBackgroundImageAlpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbBackgroundImageAlpha.Value = 128
        'btnBackgroundImageSelect
        Me.btnBackgroundImageSelect.Location = New System.Drawing.Point(10, 225)
        Me.btnBackgroundImageSelect.Name = "btnBackgroundImageSelect"
        Me.btnBackgroundImageSelect.Size = New System.Drawing.Size(140, 37)
        Me.btnBackgroundImageSelect.TabIndex = 4
        Me.btnBackgroundImageSelect.Text = "Select Background Image"
        Me.btnBackgroundImageSelect.UseVisualStyleBackColor = True
        'btnLoadImage
        Me.btnLoadImage.Location = New System.Drawing.Point(10, 19)
        Me.btnLoadImage.Name = "btnLoadImage"
        Me.btnLoadImage.Size = New System.Drawing.Size(140, 37)
        Me.btnLoadImage.TabIndex = 3
        Me.btnLoadImage.Text = "Load Image"
        Me.btnLoadImage.UseVisualStyleBackColor = True
        'btnBackgroundImageRestore
        Me.btnBackgroundImageRestore.Location = New System.Drawing.Point(10, 182)
        Me.btnBackgroundImageRestore.Name = "btnBackgroundImageRestore"
        Me.btnBackgroundImageRestore.Size = New System.Drawing.Size(140, 37)
        Me.btnBackgroundImageRestore.TabIndex = 2
        Me.btnBackgroundImageRestore.Text = "Restore Background Image"
        Me.btnBackgroundImageRestore.UseVisualStyleBackColor = True
        'btnBackgroundImageDelete
        Me.btnBackgroundImageDelete.Location = New System.Drawing.Point(10, 139)
        Me.btnBackgroundImageDelete.Name = "btnBackgroundImageDelete"
        Me.btnBackgroundImageDelete.Size = New System.Drawing.Size(140, 37)
        Me.btnBackgroundImageDelete.TabIndex = 1
        Me.btnBackgroundImageDelete.Text = "Delete Background Image"
        Me.btnBackgroundImageDelete.UseVisualStyleBackColor = True
        'tpFontsign
        Me.tpFontsign.Controls.Add(Me.lblFontSign)
        Me.tpFontsign.Controls.Add(Me.btnDrawSign)
        Me.tpFontsign.Controls.Add(Me.grbSelectSign)
        Me.tpFontsign.Location = New System.Drawing.Point(23, 4)
        Me.tpFontsign.Name = "tpFontsign"
        Me.tpFontsign.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFontsign.Size = New System.Drawing.Size(176, 646)
        Me.tpFontsign.TabIndex = 1
        Me.tpFontsign.Text = "Font Signs"
        Me.tpFontsign.UseVisualStyleBackColor = True
        'lblFontSign
        Me.lblFontSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblFontSign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFontSign.ForeColor = System.Drawing.Color.White
        Me.lblFontSign.Location = New System.Drawing.Point(0, 1)
        Me.lblFontSign.Name = "lblFontSign"
        Me.lblFontSign.Size = New System.Drawing.Size(176, 20)
        Me.lblFontSign.TabIndex = 120
        Me.lblFontSign.Text = "Font Sign"
        Me.lblFontSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'btnDrawSign
        Me.btnDrawSign.Enabled = False
        Me.btnDrawSign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnDrawSign.Location = New System.Drawing.Point(8, 56)
        Me.btnDrawSign.Name = "btnDrawSign"
        Me.btnDrawSign.Size = New System.Drawing.Size(162, 37)
        Me.btnDrawSign.TabIndex = 69
        Me.btnDrawSign.Text = "Draw Selected Sign"
        Me.btnDrawSign.UseVisualStyleBackColor = True
        'grbSelectSign
        Me.grbSelectSign.Controls.Add(Me.txtPosition)
        Me.grbSelectSign.Controls.Add(Me.lblPosition)
        Me.grbSelectSign.Controls.Add(Me.picFontSigns)
        Me.grbSelectSign.Controls.Add(Me.picPreViewSign)
        Me.grbSelectSign.Controls.Add(Me.cbFonts)
        Me.grbSelectSign.Controls.Add(Me.lblPreViewSign)
        Me.grbSelectSign.Controls.Add(Me.vsbText)
        Me.grbSelectSign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbSelectSign.Location = New System.Drawing.Point(8, 125)
        Me.grbSelectSign.Name = "grbSelectSign"
        Me.grbSelectSign.Size = New System.Drawing.Size(162, 497)
        Me.grbSelectSign.TabIndex = 68
        Me.grbSelectSign.TabStop = False
        Me.grbSelectSign.Text = "Select Sign"
        'txtPosition
        Me.txtPosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPosition.Location = New System.Drawing.Point(51, 437)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(84, 20)
        Me.txtPosition.TabIndex = 63
        Me.txtPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblPosition
        Me.lblPosition.AutoSize = True
        Me.lblPosition.Location = New System.Drawing.Point(11, 441)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(32, 13)
        Me.lblPosition.TabIndex = 62
        Me.lblPosition.Text = "Pos."
        'picFontSigns
        Me.picFontSigns.BackColor = System.Drawing.Color.White
        Me.picFontSigns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontSigns.Location = New System.Drawing.Point(6, 53)
        Me.picFontSigns.Name = "picFontSigns"
        Me.picFontSigns.Size = New System.Drawing.Size(130, 275)
        Me.picFontSigns.TabIndex = 12
        Me.picFontSigns.TabStop = False
        'picPreViewSign
        Me.picPreViewSign.BackColor = System.Drawing.Color.White
        Me.picPreViewSign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPreViewSign.Location = New System.Drawing.Point(51, 345)
        Me.picPreViewSign.Name = "picPreViewSign"
        Me.picPreViewSign.Size = New System.Drawing.Size(84, 82)
        Me.picPreViewSign.TabIndex = 60
        Me.picPreViewSign.TabStop = False
        'cbFonts
        Me.cbFonts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbFonts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFonts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFonts.FormattingEnabled = True
        Me.cbFonts.Location = New System.Drawing.Point(6, 26)
        Me.cbFonts.Name = "cbFonts"
        Me.cbFonts.Size = New System.Drawing.Size(152, 21)
        Me.cbFonts.Sorted = True
        Me.cbFonts.TabIndex = 2
        'lblPreViewSign
        Me.lblPreViewSign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreViewSign.Location = New System.Drawing.Point(7, 345)
        Me.lblPreViewSign.Name = "lblPreViewSign"
        Me.lblPreViewSign.Size = New System.Drawing.Size(42, 36)
        Me.lblPreViewSign.TabIndex = 61
        Me.lblPreViewSign.Text = "Pre- view"
        'vsbText
        Me.vsbText.LargeChange = 5
        Me.vsbText.Location = New System.Drawing.Point(139, 53)
        Me.vsbText.Maximum = 5000
        Me.vsbText.Minimum = 32
        Me.vsbText.Name = "vsbText"
        Me.vsbText.Size = New System.Drawing.Size(19, 275)
        Me.vsbText.SmallChange = 5
        Me.vsbText.TabIndex = 51
        Me.vsbText.Value = 32
        'tpSVG
        Me.tpSVG.Controls.Add(Me.lblSVG)
        Me.tpSVG.Controls.Add(Me.Label2)
        Me.tpSVG.Controls.Add(Me.Label1)
        Me.tpSVG.Controls.Add(Me.lblPointCount)
        Me.tpSVG.Controls.Add(Me.lblContourCount)
        Me.tpSVG.Controls.Add(Me.gbSVGFile)
        Me.tpSVG.Location = New System.Drawing.Point(23, 4)
        Me.tpSVG.Name = "tpSVG"
        Me.tpSVG.Size = New System.Drawing.Size(176, 646)
        Me.tpSVG.TabIndex = 2
        Me.tpSVG.Text = "SVG"
        Me.tpSVG.UseVisualStyleBackColor = True
        'lblSVG
        Me.lblSVG.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblSVG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSVG.ForeColor = System.Drawing.Color.White
        Me.lblSVG.Location = New System.Drawing.Point(0, 1)
        Me.lblSVG.Name = "lblSVG"
        Me.lblSVG.Size = New System.Drawing.Size(176, 20)
        Me.lblSVG.TabIndex = 121
        Me.lblSVG.Text = "Scalable Vector Graphics"
        Me.lblSVG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 222)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Points"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 180)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Contours"
        'lblPointCount
        Me.lblPointCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPointCount.Location = New System.Drawing.Point(86, 220)
        Me.lblPointCount.Name = "lblPointCount"
        Me.lblPointCount.Size = New System.Drawing.Size(62, 20)
        Me.lblPointCount.TabIndex = 8
        Me.lblPointCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblContourCount
        Me.lblContourCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblContourCount.Location = New System.Drawing.Point(86, 180)
        Me.lblContourCount.Name = "lblContourCount"
        Me.lblContourCount.Size = New System.Drawing.Size(62, 20)
        Me.lblContourCount.TabIndex = 7
        Me.lblContourCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'gbSVGFile
        Me.gbSVGFile.Controls.Add(Me.btnExportSVG)
        Me.gbSVGFile.Controls.Add(Me.btnImportSVG)
        Me.gbSVGFile.Location = New System.Drawing.Point(21, 33)
        Me.gbSVGFile.Name = "gbSVGFile"
        Me.gbSVGFile.Size = New System.Drawing.Size(134, 130)
        Me.gbSVGFile.TabIndex = 2
        Me.gbSVGFile.TabStop = False
        Me.gbSVGFile.Text = "SVG File"
        'btnExportSVG
        Me.btnExportSVG.Location = New System.Drawing.Point(8, 77)
        Me.btnExportSVG.Name = "btnExportSVG"
        Me.btnExportSVG.Size = New System.Drawing.Size(119, 37)
        Me.btnExportSVG.TabIndex = 1
        Me.btnExportSVG.Text = "Export"
        Me.btnExportSVG.UseVisualStyleBackColor = True
        'btnImportSVG
        Me.btnImportSVG.Location = New System.Drawing.Point(8, 31)
        Me.btnImportSVG.Name = "btnImportSVG"
        Me.btnImportSVG.Size = New System.Drawing.Size(119, 37)
        Me.btnImportSVG.TabIndex = 0
        Me.btnImportSVG.Text = "Import"
        Me.btnImportSVG.UseVisualStyleBackColor = True
        'pbDraw
        Me.pbDraw.BackColor = System.Drawing.Color.White
        Me.pbDraw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbDraw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbDraw.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbDraw.Location = New System.Drawing.Point(0, 51)
        Me.pbDraw.Name = "pbDraw"
        Me.pbDraw.Size = New System.Drawing.Size(768, 560)
        Me.pbDraw.TabIndex = 81
        Me.pbDraw.TabStop = False
        'cmsEditContour
        Me.cmsEditContour.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSplitLineBezier, Me.mnuConvertToLineBezier, Me.mnuDeletePoint, Me.DeleteContour})
        Me.cmsEditContour.MaximumSize = New System.Drawing.Size(130, 136)
        Me.cmsEditContour.Name = "cmsEditGlyphs"
        Me.cmsEditContour.ShowImageMargin = False
        Me.cmsEditContour.Size = New System.Drawing.Size(130, 92)
        'mnuSplitLineBezier
        Me.mnuSplitLineBezier.Name = "mnuSplitLineBezier"
        Me.mnuSplitLineBezier.Size = New System.Drawing.Size(172, 22)
        Me.mnuSplitLineBezier.Text = "Split Line / Bezier"
        'mnuConvertToLineBezier
        Me.mnuConvertToLineBezier.Name = "mnuConvertToLineBezier"
        Me.mnuConvertToLineBezier.Size = New System.Drawing.Size(172, 22)
        Me.mnuConvertToLineBezier.Text = "Convert to Line / Bezier"
        'mnuDeletePoint
        Me.mnuDeletePoint.Name = "mnuDeletePoint"
        Me.mnuDeletePoint.Size = New System.Drawing.Size(172, 22)
        Me.mnuDeletePoint.Text = "Delete Point"
        'DeleteContour
        Me.DeleteContour.Name = "DeleteContour"
        Me.DeleteContour.Size = New System.Drawing.Size(172, 22)
        Me.DeleteContour.Text = "Delete Contour"
        'btnActionReset
        Me.btnActionReset.AutoSize = True
        Me.btnActionReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActionReset.Location = New System.Drawing.Point(3, 96)
        Me.btnActionReset.Name = "btnActionReset"
        Me.btnActionReset.Size = New System.Drawing.Size(80, 35)
        Me.btnActionReset.TabIndex = 82
        Me.btnActionReset.Text = "Reset"
        Me.btnActionReset.UseVisualStyleBackColor = True
        'pnlAction
        Me.pnlAction.BackColor = System.Drawing.SystemColors.Control
        Me.pnlAction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAction.Controls.Add(Me.grbType)
        Me.pnlAction.Controls.Add(Me.btnActionClose)
        Me.pnlAction.Controls.Add(Me.lblActionTitle)
        Me.pnlAction.Controls.Add(Me.btnActionReset)
        Me.pnlAction.Location = New System.Drawing.Point(8, 60)
        Me.pnlAction.Name = "pnlAction"
        Me.pnlAction.Size = New System.Drawing.Size(89, 175)
        Me.pnlAction.TabIndex = 83
        Me.pnlAction.Visible = False
        'grbType
        Me.grbType.Controls.Add(Me.rbTypeBezier)
        Me.grbType.Controls.Add(Me.rbTypeLine)
        Me.grbType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbType.Location = New System.Drawing.Point(3, 24)
        Me.grbType.Name = "grbType"
        Me.grbType.Size = New System.Drawing.Size(80, 66)
        Me.grbType.TabIndex = 84
        Me.grbType.TabStop = False
        Me.grbType.Text = "Type"
        'rbTypeBezier
        Me.rbTypeBezier.AutoSize = True
        Me.rbTypeBezier.Location = New System.Drawing.Point(12, 39)
        Me.rbTypeBezier.Name = "rbTypeBezier"
        Me.rbTypeBezier.Size = New System.Drawing.Size(60, 17)
        Me.rbTypeBezier.TabIndex = 1
        Me.rbTypeBezier.Text = "Bézier"
        Me.rbTypeBezier.UseVisualStyleBackColor = True
        'rbTypeLine
        Me.rbTypeLine.AutoSize = True
        Me.rbTypeLine.Checked = True
        Me.rbTypeLine.Location = New System.Drawing.Point(12, 18)
        Me.rbTypeLine.Name = "rbTypeLine"
        Me.rbTypeLine.Size = New System.Drawing.Size(49, 17)
        Me.rbTypeLine.TabIndex = 0
        Me.rbTypeLine.TabStop = True
        Me.rbTypeLine.Text = "Line"
        Me.rbTypeLine.UseVisualStyleBackColor = True
        'btnActionClose
        Me.btnActionClose.AutoSize = True
        Me.btnActionClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActionClose.Location = New System.Drawing.Point(3, 132)
        Me.btnActionClose.Name = "btnActionClose"
        Me.btnActionClose.Size = New System.Drawing.Size(80, 35)
        Me.btnActionClose.TabIndex = 83
        Me.btnActionClose.Text = "Close"
        Me.btnActionClose.UseVisualStyleBackColor = True
        'lblActionTitle
        Me.lblActionTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblActionTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblActionTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblActionTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActionTitle.ForeColor = System.Drawing.Color.Black
        Me.lblActionTitle.Location = New System.Drawing.Point(-1, -1)
        Me.lblActionTitle.Name = "lblActionTitle"
        Me.lblActionTitle.Size = New System.Drawing.Size(89, 22)
        Me.lblActionTitle.TabIndex = 0
        Me.lblActionTitle.Text = "Action"
        Me.lblActionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'vsbPage
        Me.vsbPage.Location = New System.Drawing.Point(771, 54)
        Me.vsbPage.Minimum = 1
        Me.vsbPage.Name = "vsbPage"
        Me.vsbPage.Size = New System.Drawing.Size(18, 582)
        Me.vsbPage.TabIndex = 84
        Me.vsbPage.Value = 1
        'hsbPage
        Me.hsbPage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.hsbPage.Location = New System.Drawing.Point(0, 636)
        Me.hsbPage.Minimum = 1
        Me.hsbPage.Name = "hsbPage"
        Me.hsbPage.Size = New System.Drawing.Size(789, 18)
        Me.hsbPage.TabIndex = 85
        Me.hsbPage.Value = 1
        'frmDrawVectorGlyph
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(992, 654)
        Me.ControlBox = False
        Me.Controls.Add(Me.vsbPage)
        Me.Controls.Add(Me.hsbPage)
        Me.Controls.Add(Me.pnlAction)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.pbDraw)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDrawVectorGlyph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Font Editor"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.grbZoom.ResumeLayout(False)
        Me.grbZoom.PerformLayout()
        Me.grbStyle.ResumeLayout(False)
        Me.grbStyle.PerformLayout()
        Me.grbUndoRedo.ResumeLayout(False)
        Me.grbClipboard.ResumeLayout(False)
        Me.grbGrid.ResumeLayout(False)
        Me.grbGrid.PerformLayout()
        CType(Me.nudGridWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tc.ResumeLayout(False)
        Me.tpNewContour.ResumeLayout(False)
        Me.tpNewContour.PerformLayout()
        Me.grbParallelPath.ResumeLayout(False)
        Me.grbParallelPath.PerformLayout()
        CType(Me.nudOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbContour.ResumeLayout(False)
        Me.gbContour.PerformLayout()
        Me.tpBackgroundImage.ResumeLayout(False)
        Me.grbBackgroundImage.ResumeLayout(False)
        Me.gbALpha.ResumeLayout(False)
        CType(Me.tbBackgroundImageAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpFontsign.ResumeLayout(False)
        Me.grbSelectSign.ResumeLayout(False)
        Me.grbSelectSign.PerformLayout()
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreViewSign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpSVG.ResumeLayout(False)
        Me.tpSVG.PerformLayout()
        Me.gbSVGFile.ResumeLayout(False)
        CType(Me.pbDraw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsEditContour.ResumeLayout(False)
        Me.pnlAction.ResumeLayout(False)
        Me.pnlAction.PerformLayout()
        Me.grbType.ResumeLayout(False)
        Me.grbType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
