Partial Class frmDrawBitmap
    Inherits System.Windows.Forms.Form

    'NOTE: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDrawBitmap))
        Me.lblMirror = New System.Windows.Forms.Label()
        Me.picDraw = New System.Windows.Forms.PictureBox()
        Me.btnUnMirrowedGlyph = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnFloodFill = New System.Windows.Forms.Button()
        Me.btnFillVertical = New System.Windows.Forms.Button()
        Me.btnFillHorizontal = New System.Windows.Forms.Button()
        Me.btnBrush = New System.Windows.Forms.Button()
        Me.tpObjects = New System.Windows.Forms.TabPage()
        Me.btnResetSelectedObject = New System.Windows.Forms.Button()
        Me.lblTitleObject = New System.Windows.Forms.Label()
        Me.gbObjects = New System.Windows.Forms.GroupBox()
        Me.btnRectangle = New System.Windows.Forms.Button()
        Me.btnCircle = New System.Windows.Forms.Button()
        Me.btnLine = New System.Windows.Forms.Button()
        Me.btnBezier = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnObjectColorWhite = New System.Windows.Forms.Button()
        Me.btnObjectAnyColor = New System.Windows.Forms.Button()
        Me.btnObjectColor = New System.Windows.Forms.Button()
        Me.btnObjectColorBlack = New System.Windows.Forms.Button()
        Me.btnObjectColorRed = New System.Windows.Forms.Button()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.rsObjectColor = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gbRubber = New System.Windows.Forms.GroupBox()
        Me.btnFreehandCircle = New System.Windows.Forms.Button()
        Me.picPreviewSquareCircle = New System.Windows.Forms.PictureBox()
        Me.btnFreehandSquare = New System.Windows.Forms.Button()
        Me.grbFreehand = New System.Windows.Forms.GroupBox()
        Me.btnDrawFreeHand = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblSmooth = New System.Windows.Forms.Label()
        Me.tbFreehand = New System.Windows.Forms.TrackBar()
        Me.grbLineWidth = New System.Windows.Forms.GroupBox()
        Me.lblLineWidth = New System.Windows.Forms.Label()
        Me.tbBorderWidth = New System.Windows.Forms.TrackBar()
        Me.tcTools = New System.Windows.Forms.TabControl()
        Me.tpHieroglyph = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.btnBitmapGlyph = New System.Windows.Forms.Button()
        Me.tbFilename = New System.Windows.Forms.TextBox()
        Me.btnLoadBitmapGlyph = New System.Windows.Forms.Button()
        Me.lblGlyphTitle = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.tbInputGlyph = New System.Windows.Forms.TextBox()
        Me.btnSelectGlyph = New System.Windows.Forms.Button()
        Me.btnGlyph = New System.Windows.Forms.Button()
        Me.picGlyph = New System.Windows.Forms.PictureBox()
        Me.grbOrientation = New System.Windows.Forms.GroupBox()
        Me.btnMirrorGlyph = New System.Windows.Forms.Button()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.grbGlyphColor = New System.Windows.Forms.GroupBox()
        Me.btnGlyphAnyColor = New System.Windows.Forms.Button()
        Me.btnGlyphColor = New System.Windows.Forms.Button()
        Me.btnGlyphColorBlack = New System.Windows.Forms.Button()
        Me.btnGlyphColorRed = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.rsGlyphColor = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.tpFontSign = New System.Windows.Forms.TabPage()
        Me.lblTitleText = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnTextAnyColor = New System.Windows.Forms.Button()
        Me.btnTextColor = New System.Windows.Forms.Button()
        Me.btnTextColorBlack = New System.Windows.Forms.Button()
        Me.btnTextColorRed = New System.Windows.Forms.Button()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.rsTextColor = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.grbSelectSign = New System.Windows.Forms.GroupBox()
        Me.picFontSigns = New System.Windows.Forms.PictureBox()
        Me.picPreViewSign = New System.Windows.Forms.PictureBox()
        Me.cbFonts = New System.Windows.Forms.ComboBox()
        Me.lblPreViewSign = New System.Windows.Forms.Label()
        Me.vsbText = New System.Windows.Forms.VScrollBar()
        Me.btnDrawComputerGlyph = New System.Windows.Forms.Button()
        Me.grbGrid = New System.Windows.Forms.GroupBox()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.grbMirror = New System.Windows.Forms.GroupBox()
        Me.btnRotate90 = New System.Windows.Forms.Button()
        Me.btnMirrorHorizontal = New System.Windows.Forms.Button()
        Me.btnMirrorVertikal = New System.Windows.Forms.Button()
        Me.grbClipboard = New System.Windows.Forms.GroupBox()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.btnCut = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.grbSelect = New System.Windows.Forms.GroupBox()
        Me.btnSelectionFrameRectangle = New System.Windows.Forms.Button()
        Me.btnSelectionFrameFree = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grbDeleteObject = New System.Windows.Forms.GroupBox()
        Me.btnDeleteSelectedObject = New System.Windows.Forms.Button()
        Me.grbUndoRedo = New System.Windows.Forms.GroupBox()
        Me.btnRedo = New System.Windows.Forms.Button()
        Me.btnUndo = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnClearImage = New System.Windows.Forms.Button()
        Me.grbSmooth = New System.Windows.Forms.GroupBox()
        Me.btnSmooth = New System.Windows.Forms.Button()
        Me.ttDrawGlyph = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpOpen = New System.Windows.Forms.GroupBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblMouseXY = New System.Windows.Forms.Label()
        Me.lblMouseXYTitle = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        CType(Me.picDraw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.tpObjects.SuspendLayout()
        Me.gbObjects.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbRubber.SuspendLayout()
        CType(Me.picPreviewSquareCircle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbFreehand.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.tbFreehand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbLineWidth.SuspendLayout()
        CType(Me.tbBorderWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcTools.SuspendLayout()
        Me.tpHieroglyph.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.picGlyph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbOrientation.SuspendLayout()
        Me.grbGlyphColor.SuspendLayout()
        Me.tpFontSign.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grbSelectSign.SuspendLayout()
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreViewSign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbGrid.SuspendLayout()
        Me.grbMirror.SuspendLayout()
        Me.grbClipboard.SuspendLayout()
        Me.grbSelect.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grbDeleteObject.SuspendLayout()
        Me.grbUndoRedo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grbSmooth.SuspendLayout()
        Me.grpOpen.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMirror
        '
        Me.lblMirror.AutoSize = True
        Me.lblMirror.BackColor = System.Drawing.SystemColors.Control
        Me.lblMirror.Location = New System.Drawing.Point(74, 0)
        Me.lblMirror.Name = "lblMirror"
        Me.lblMirror.Size = New System.Drawing.Size(29, 13)
        Me.lblMirror.TabIndex = 18
        Me.lblMirror.Tag = "Left"
        Me.lblMirror.Text = "Left"
        '
        'picDraw
        '
        Me.picDraw.BackColor = System.Drawing.Color.White
        Me.picDraw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picDraw.Cursor = System.Windows.Forms.Cursors.Default
        Me.picDraw.Location = New System.Drawing.Point(1, 51)
        Me.picDraw.Name = "picDraw"
        Me.picDraw.Size = New System.Drawing.Size(812, 576)
        Me.picDraw.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDraw.TabIndex = 69
        Me.picDraw.TabStop = False
        '
        'btnUnMirrowedGlyph
        '
        Me.btnUnMirrowedGlyph.Font = New System.Drawing.Font("vgPlus01", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnMirrowedGlyph.Location = New System.Drawing.Point(11, 18)
        Me.btnUnMirrowedGlyph.Name = "btnUnMirrowedGlyph"
        Me.btnUnMirrowedGlyph.Size = New System.Drawing.Size(40, 40)
        Me.btnUnMirrowedGlyph.TabIndex = 27
        Me.btnUnMirrowedGlyph.Text = "a"
        Me.btnUnMirrowedGlyph.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnUnMirrowedGlyph.UseCompatibleTextRendering = True
        Me.btnUnMirrowedGlyph.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnFloodFill)
        Me.GroupBox2.Controls.Add(Me.btnFillVertical)
        Me.GroupBox2.Controls.Add(Me.btnFillHorizontal)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(9, 266)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(150, 52)
        Me.GroupBox2.TabIndex = 67
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fill Object"
        '
        'btnFloodFill
        '
        Me.btnFloodFill.AutoSize = True
        Me.btnFloodFill.Image = CType(resources.GetObject("btnFloodFill.Image"), System.Drawing.Image)
        Me.btnFloodFill.Location = New System.Drawing.Point(16, 17)
        Me.btnFloodFill.Name = "btnFloodFill"
        Me.btnFloodFill.Size = New System.Drawing.Size(38, 29)
        Me.btnFloodFill.TabIndex = 67
        Me.ttDrawGlyph.SetToolTip(Me.btnFloodFill, "Fill Shape")
        Me.btnFloodFill.UseVisualStyleBackColor = True
        '
        'btnFillVertical
        '
        Me.btnFillVertical.AutoSize = True
        Me.btnFillVertical.Image = CType(resources.GetObject("btnFillVertical.Image"), System.Drawing.Image)
        Me.btnFillVertical.Location = New System.Drawing.Point(55, 17)
        Me.btnFillVertical.Name = "btnFillVertical"
        Me.btnFillVertical.Size = New System.Drawing.Size(38, 29)
        Me.btnFillVertical.TabIndex = 4
        Me.ttDrawGlyph.SetToolTip(Me.btnFillVertical, "Fill White Shape Vertically")
        Me.btnFillVertical.UseVisualStyleBackColor = True
        '
        'btnFillHorizontal
        '
        Me.btnFillHorizontal.AutoSize = True
        Me.btnFillHorizontal.Image = CType(resources.GetObject("btnFillHorizontal.Image"), System.Drawing.Image)
        Me.btnFillHorizontal.Location = New System.Drawing.Point(94, 17)
        Me.btnFillHorizontal.Name = "btnFillHorizontal"
        Me.btnFillHorizontal.Size = New System.Drawing.Size(38, 29)
        Me.btnFillHorizontal.TabIndex = 66
        Me.ttDrawGlyph.SetToolTip(Me.btnFillHorizontal, "Fill White Shape Horizontally")
        Me.btnFillHorizontal.UseVisualStyleBackColor = True
        '
        'btnBrush
        '
        Me.btnBrush.AutoSize = True
        Me.btnBrush.Image = CType(resources.GetObject("btnBrush.Image"), System.Drawing.Image)
        Me.btnBrush.Location = New System.Drawing.Point(61, 19)
        Me.btnBrush.Name = "btnBrush"
        Me.btnBrush.Size = New System.Drawing.Size(38, 29)
        Me.btnBrush.TabIndex = 7
        Me.ttDrawGlyph.SetToolTip(Me.btnBrush, "Select Brush")
        Me.btnBrush.UseVisualStyleBackColor = True
        '
        'tpObjects
        '
        Me.tpObjects.BackColor = System.Drawing.SystemColors.Control
        Me.tpObjects.Controls.Add(Me.btnResetSelectedObject)
        Me.tpObjects.Controls.Add(Me.lblTitleObject)
        Me.tpObjects.Controls.Add(Me.gbObjects)
        Me.tpObjects.Controls.Add(Me.GroupBox4)
        Me.tpObjects.Controls.Add(Me.GroupBox2)
        Me.tpObjects.Controls.Add(Me.gbRubber)
        Me.tpObjects.Controls.Add(Me.grbFreehand)
        Me.tpObjects.Controls.Add(Me.grbLineWidth)
        Me.tpObjects.Location = New System.Drawing.Point(4, 22)
        Me.tpObjects.Name = "tpObjects"
        Me.tpObjects.Padding = New System.Windows.Forms.Padding(3)
        Me.tpObjects.Size = New System.Drawing.Size(173, 632)
        Me.tpObjects.TabIndex = 1
        Me.tpObjects.Text = "Objects"
        '
        'btnResetSelectedObject
        '
        Me.btnResetSelectedObject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnResetSelectedObject.Location = New System.Drawing.Point(10, 28)
        Me.btnResetSelectedObject.Name = "btnResetSelectedObject"
        Me.btnResetSelectedObject.Size = New System.Drawing.Size(149, 29)
        Me.btnResetSelectedObject.TabIndex = 122
        Me.btnResetSelectedObject.Text = "Reset Selected Object"
        Me.btnResetSelectedObject.UseVisualStyleBackColor = True
        '
        'lblTitleObject
        '
        Me.lblTitleObject.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblTitleObject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleObject.ForeColor = System.Drawing.Color.White
        Me.lblTitleObject.Location = New System.Drawing.Point(2, 1)
        Me.lblTitleObject.Name = "lblTitleObject"
        Me.lblTitleObject.Size = New System.Drawing.Size(167, 20)
        Me.lblTitleObject.TabIndex = 121
        Me.lblTitleObject.Text = "Objects"
        Me.lblTitleObject.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbObjects
        '
        Me.gbObjects.Controls.Add(Me.btnRectangle)
        Me.gbObjects.Controls.Add(Me.btnCircle)
        Me.gbObjects.Controls.Add(Me.btnLine)
        Me.gbObjects.Controls.Add(Me.btnBezier)
        Me.gbObjects.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbObjects.Location = New System.Drawing.Point(9, 66)
        Me.gbObjects.Name = "gbObjects"
        Me.gbObjects.Size = New System.Drawing.Size(150, 90)
        Me.gbObjects.TabIndex = 70
        Me.gbObjects.TabStop = False
        Me.gbObjects.Text = "Objects"
        '
        'btnRectangle
        '
        Me.btnRectangle.AutoSize = True
        Me.btnRectangle.Image = CType(resources.GetObject("btnRectangle.Image"), System.Drawing.Image)
        Me.btnRectangle.Location = New System.Drawing.Point(15, 19)
        Me.btnRectangle.Name = "btnRectangle"
        Me.btnRectangle.Size = New System.Drawing.Size(38, 29)
        Me.btnRectangle.TabIndex = 3
        Me.ttDrawGlyph.SetToolTip(Me.btnRectangle, "Select Rectangle")
        Me.btnRectangle.UseVisualStyleBackColor = True
        '
        'btnCircle
        '
        Me.btnCircle.AutoSize = True
        Me.btnCircle.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.btnCircle.Image = CType(resources.GetObject("btnCircle.Image"), System.Drawing.Image)
        Me.btnCircle.Location = New System.Drawing.Point(56, 19)
        Me.btnCircle.Name = "btnCircle"
        Me.btnCircle.Size = New System.Drawing.Size(38, 29)
        Me.btnCircle.TabIndex = 2
        Me.ttDrawGlyph.SetToolTip(Me.btnCircle, "Select Ellipse")
        Me.btnCircle.UseVisualStyleBackColor = False
        '
        'btnLine
        '
        Me.btnLine.Font = New System.Drawing.Font("vgPlus01", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLine.Image = CType(resources.GetObject("btnLine.Image"), System.Drawing.Image)
        Me.btnLine.Location = New System.Drawing.Point(99, 19)
        Me.btnLine.Name = "btnLine"
        Me.btnLine.Size = New System.Drawing.Size(38, 29)
        Me.btnLine.TabIndex = 1
        Me.btnLine.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ttDrawGlyph.SetToolTip(Me.btnLine, "Select Line")
        Me.btnLine.UseVisualStyleBackColor = True
        '
        'btnBezier
        '
        Me.btnBezier.AutoSize = True
        Me.btnBezier.Image = CType(resources.GetObject("btnBezier.Image"), System.Drawing.Image)
        Me.btnBezier.Location = New System.Drawing.Point(56, 54)
        Me.btnBezier.Name = "btnBezier"
        Me.btnBezier.Size = New System.Drawing.Size(38, 29)
        Me.btnBezier.TabIndex = 0
        Me.ttDrawGlyph.SetToolTip(Me.btnBezier, "Select Bezier")
        Me.btnBezier.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.btnObjectColorWhite)
        Me.GroupBox4.Controls.Add(Me.btnObjectAnyColor)
        Me.GroupBox4.Controls.Add(Me.btnObjectColor)
        Me.GroupBox4.Controls.Add(Me.btnObjectColorBlack)
        Me.GroupBox4.Controls.Add(Me.btnObjectColorRed)
        Me.GroupBox4.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 532)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(156, 87)
        Me.GroupBox4.TabIndex = 69
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Color"
        '
        'btnObjectColorWhite
        '
        Me.btnObjectColorWhite.BackColor = System.Drawing.Color.White
        Me.btnObjectColorWhite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnObjectColorWhite.Location = New System.Drawing.Point(58, 13)
        Me.btnObjectColorWhite.Name = "btnObjectColorWhite"
        Me.btnObjectColorWhite.Size = New System.Drawing.Size(23, 25)
        Me.btnObjectColorWhite.TabIndex = 99
        Me.btnObjectColorWhite.UseVisualStyleBackColor = False
        '
        'btnObjectAnyColor
        '
        Me.btnObjectAnyColor.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.btnObjectAnyColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnObjectAnyColor.Location = New System.Drawing.Point(86, 13)
        Me.btnObjectAnyColor.Name = "btnObjectAnyColor"
        Me.btnObjectAnyColor.Size = New System.Drawing.Size(40, 25)
        Me.btnObjectAnyColor.TabIndex = 98
        Me.btnObjectAnyColor.UseVisualStyleBackColor = False
        '
        'btnObjectColor
        '
        Me.btnObjectColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnObjectColor.Image = CType(resources.GetObject("btnObjectColor.Image"), System.Drawing.Image)
        Me.btnObjectColor.Location = New System.Drawing.Point(130, 13)
        Me.btnObjectColor.Name = "btnObjectColor"
        Me.btnObjectColor.Size = New System.Drawing.Size(22, 25)
        Me.btnObjectColor.TabIndex = 96
        Me.ttDrawGlyph.SetToolTip(Me.btnObjectColor, "Select any Color")
        Me.btnObjectColor.UseVisualStyleBackColor = True
        '
        'btnObjectColorBlack
        '
        Me.btnObjectColorBlack.BackColor = System.Drawing.Color.Black
        Me.btnObjectColorBlack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnObjectColorBlack.Location = New System.Drawing.Point(7, 13)
        Me.btnObjectColorBlack.Name = "btnObjectColorBlack"
        Me.btnObjectColorBlack.Size = New System.Drawing.Size(24, 25)
        Me.btnObjectColorBlack.TabIndex = 34
        Me.btnObjectColorBlack.UseVisualStyleBackColor = False
        '
        'btnObjectColorRed
        '
        Me.btnObjectColorRed.BackColor = System.Drawing.Color.Red
        Me.btnObjectColorRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnObjectColorRed.Location = New System.Drawing.Point(33, 13)
        Me.btnObjectColorRed.Name = "btnObjectColorRed"
        Me.btnObjectColorRed.Size = New System.Drawing.Size(23, 25)
        Me.btnObjectColorRed.TabIndex = 33
        Me.btnObjectColorRed.UseVisualStyleBackColor = False
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.rsObjectColor})
        Me.ShapeContainer2.Size = New System.Drawing.Size(150, 68)
        Me.ShapeContainer2.TabIndex = 97
        Me.ShapeContainer2.TabStop = False
        '
        'rsObjectColor
        '
        Me.rsObjectColor.BackColor = System.Drawing.Color.Black
        Me.rsObjectColor.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.rsObjectColor.BorderColor = System.Drawing.Color.Black
        Me.rsObjectColor.Location = New System.Drawing.Point(4, 31)
        Me.rsObjectColor.Name = "rsObjectColor"
        Me.rsObjectColor.Size = New System.Drawing.Size(143, 32)
        '
        'gbRubber
        '
        Me.gbRubber.Controls.Add(Me.btnBrush)
        Me.gbRubber.Controls.Add(Me.btnFreehandCircle)
        Me.gbRubber.Controls.Add(Me.picPreviewSquareCircle)
        Me.gbRubber.Controls.Add(Me.btnFreehandSquare)
        Me.gbRubber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRubber.Location = New System.Drawing.Point(9, 326)
        Me.gbRubber.Name = "gbRubber"
        Me.gbRubber.Size = New System.Drawing.Size(150, 142)
        Me.gbRubber.TabIndex = 65
        Me.gbRubber.TabStop = False
        Me.gbRubber.Text = "Brush / Rubber"
        '
        'btnFreehandCircle
        '
        Me.btnFreehandCircle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFreehandCircle.Font = New System.Drawing.Font("vgPlus01", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFreehandCircle.Location = New System.Drawing.Point(103, 101)
        Me.btnFreehandCircle.Name = "btnFreehandCircle"
        Me.btnFreehandCircle.Size = New System.Drawing.Size(30, 30)
        Me.btnFreehandCircle.TabIndex = 63
        Me.btnFreehandCircle.Text = "9"
        Me.ttDrawGlyph.SetToolTip(Me.btnFreehandCircle, "Circle Brush")
        Me.btnFreehandCircle.UseCompatibleTextRendering = True
        Me.btnFreehandCircle.UseVisualStyleBackColor = True
        '
        'picPreviewSquareCircle
        '
        Me.picPreviewSquareCircle.BackColor = System.Drawing.Color.White
        Me.picPreviewSquareCircle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPreviewSquareCircle.Location = New System.Drawing.Point(19, 65)
        Me.picPreviewSquareCircle.Name = "picPreviewSquareCircle"
        Me.picPreviewSquareCircle.Size = New System.Drawing.Size(65, 66)
        Me.picPreviewSquareCircle.TabIndex = 8
        Me.picPreviewSquareCircle.TabStop = False
        '
        'btnFreehandSquare
        '
        Me.btnFreehandSquare.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFreehandSquare.Font = New System.Drawing.Font("vgPlus01", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFreehandSquare.Location = New System.Drawing.Point(102, 65)
        Me.btnFreehandSquare.Name = "btnFreehandSquare"
        Me.btnFreehandSquare.Size = New System.Drawing.Size(30, 30)
        Me.btnFreehandSquare.TabIndex = 64
        Me.btnFreehandSquare.Text = "8"
        Me.ttDrawGlyph.SetToolTip(Me.btnFreehandSquare, "Square Brush")
        Me.btnFreehandSquare.UseCompatibleTextRendering = True
        Me.btnFreehandSquare.UseVisualStyleBackColor = True
        '
        'grbFreehand
        '
        Me.grbFreehand.Controls.Add(Me.btnDrawFreeHand)
        Me.grbFreehand.Controls.Add(Me.GroupBox3)
        Me.grbFreehand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grbFreehand.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbFreehand.Location = New System.Drawing.Point(9, 160)
        Me.grbFreehand.Name = "grbFreehand"
        Me.grbFreehand.Size = New System.Drawing.Size(151, 100)
        Me.grbFreehand.TabIndex = 64
        Me.grbFreehand.TabStop = False
        Me.grbFreehand.Text = "Freehand"
        '
        'btnDrawFreeHand
        '
        Me.btnDrawFreeHand.AutoSize = True
        Me.btnDrawFreeHand.Image = CType(resources.GetObject("btnDrawFreeHand.Image"), System.Drawing.Image)
        Me.btnDrawFreeHand.Location = New System.Drawing.Point(61, 15)
        Me.btnDrawFreeHand.Name = "btnDrawFreeHand"
        Me.btnDrawFreeHand.Size = New System.Drawing.Size(38, 29)
        Me.btnDrawFreeHand.TabIndex = 6
        Me.ttDrawGlyph.SetToolTip(Me.btnDrawFreeHand, "Select Freehand Drawing")
        Me.btnDrawFreeHand.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblSmooth)
        Me.GroupBox3.Controls.Add(Me.tbFreehand)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(9, 50)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(133, 43)
        Me.GroupBox3.TabIndex = 67
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Smooth"
        '
        'lblSmooth
        '
        Me.lblSmooth.AutoSize = True
        Me.lblSmooth.Location = New System.Drawing.Point(58, 0)
        Me.lblSmooth.Name = "lblSmooth"
        Me.lblSmooth.Size = New System.Drawing.Size(21, 13)
        Me.lblSmooth.TabIndex = 63
        Me.lblSmooth.Text = "10"
        '
        'tbFreehand
        '
        Me.tbFreehand.AutoSize = False
        Me.tbFreehand.LargeChange = 1
        Me.tbFreehand.Location = New System.Drawing.Point(1, 13)
        Me.tbFreehand.Maximum = 25
        Me.tbFreehand.Minimum = 1
        Me.tbFreehand.Name = "tbFreehand"
        Me.tbFreehand.Size = New System.Drawing.Size(135, 24)
        Me.tbFreehand.TabIndex = 62
        Me.tbFreehand.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbFreehand.Value = 10
        '
        'grbLineWidth
        '
        Me.grbLineWidth.Controls.Add(Me.lblLineWidth)
        Me.grbLineWidth.Controls.Add(Me.tbBorderWidth)
        Me.grbLineWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbLineWidth.Location = New System.Drawing.Point(9, 478)
        Me.grbLineWidth.Name = "grbLineWidth"
        Me.grbLineWidth.Size = New System.Drawing.Size(151, 51)
        Me.grbLineWidth.TabIndex = 62
        Me.grbLineWidth.TabStop = False
        Me.grbLineWidth.Text = "Border Width:"
        '
        'lblLineWidth
        '
        Me.lblLineWidth.AutoSize = True
        Me.lblLineWidth.Location = New System.Drawing.Point(86, 1)
        Me.lblLineWidth.Name = "lblLineWidth"
        Me.lblLineWidth.Size = New System.Drawing.Size(14, 13)
        Me.lblLineWidth.TabIndex = 62
        Me.lblLineWidth.Text = "8"
        '
        'tbBorderWidth
        '
        Me.tbBorderWidth.AutoSize = False
        Me.tbBorderWidth.LargeChange = 1
        Me.tbBorderWidth.Location = New System.Drawing.Point(6, 17)
        Me.tbBorderWidth.Maximum = 30
        Me.tbBorderWidth.Minimum = 3
        Me.tbBorderWidth.Name = "tbBorderWidth"
        Me.tbBorderWidth.Size = New System.Drawing.Size(142, 28)
        Me.tbBorderWidth.TabIndex = 61
        Me.tbBorderWidth.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbBorderWidth.Value = 8
        '
        'tcTools
        '
        Me.tcTools.Controls.Add(Me.tpHieroglyph)
        Me.tcTools.Controls.Add(Me.tpObjects)
        Me.tcTools.Controls.Add(Me.tpFontSign)
        Me.tcTools.Dock = System.Windows.Forms.DockStyle.Right
        Me.tcTools.Location = New System.Drawing.Point(814, 0)
        Me.tcTools.Name = "tcTools"
        Me.tcTools.SelectedIndex = 0
        Me.tcTools.Size = New System.Drawing.Size(181, 658)
        Me.tcTools.TabIndex = 70
        '
        'tpHieroglyph
        '
        Me.tpHieroglyph.BackColor = System.Drawing.SystemColors.Control
        Me.tpHieroglyph.Controls.Add(Me.GroupBox7)
        Me.tpHieroglyph.Controls.Add(Me.lblGlyphTitle)
        Me.tpHieroglyph.Controls.Add(Me.GroupBox6)
        Me.tpHieroglyph.Controls.Add(Me.picGlyph)
        Me.tpHieroglyph.Controls.Add(Me.grbOrientation)
        Me.tpHieroglyph.Controls.Add(Me.lblPreview)
        Me.tpHieroglyph.Controls.Add(Me.grbGlyphColor)
        Me.tpHieroglyph.Location = New System.Drawing.Point(4, 22)
        Me.tpHieroglyph.Name = "tpHieroglyph"
        Me.tpHieroglyph.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHieroglyph.Size = New System.Drawing.Size(173, 632)
        Me.tpHieroglyph.TabIndex = 0
        Me.tpHieroglyph.Text = "Hieroglyphs"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnBitmapGlyph)
        Me.GroupBox7.Controls.Add(Me.tbFilename)
        Me.GroupBox7.Controls.Add(Me.btnLoadBitmapGlyph)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(8, 141)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(155, 135)
        Me.GroupBox7.TabIndex = 80
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Select Bitmap File"
        '
        'btnBitmapGlyph
        '
        Me.btnBitmapGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnBitmapGlyph.Location = New System.Drawing.Point(6, 19)
        Me.btnBitmapGlyph.Name = "btnBitmapGlyph"
        Me.btnBitmapGlyph.Size = New System.Drawing.Size(142, 29)
        Me.btnBitmapGlyph.TabIndex = 122
        Me.btnBitmapGlyph.Text = "Draw Bitmap Glyph"
        Me.btnBitmapGlyph.UseVisualStyleBackColor = True
        '
        'tbFilename
        '
        Me.tbFilename.Enabled = False
        Me.tbFilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFilename.Location = New System.Drawing.Point(6, 54)
        Me.tbFilename.MaxLength = 15
        Me.tbFilename.Multiline = True
        Me.tbFilename.Name = "tbFilename"
        Me.tbFilename.Size = New System.Drawing.Size(118, 73)
        Me.tbFilename.TabIndex = 76
        Me.tbFilename.WordWrap = False
        '
        'btnLoadBitmapGlyph
        '
        Me.btnLoadBitmapGlyph.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnLoadBitmapGlyph.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadBitmapGlyph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoadBitmapGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadBitmapGlyph.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnLoadBitmapGlyph.Image = CType(resources.GetObject("btnLoadBitmapGlyph.Image"), System.Drawing.Image)
        Me.btnLoadBitmapGlyph.Location = New System.Drawing.Point(123, 53)
        Me.btnLoadBitmapGlyph.Name = "btnLoadBitmapGlyph"
        Me.btnLoadBitmapGlyph.Size = New System.Drawing.Size(25, 25)
        Me.btnLoadBitmapGlyph.TabIndex = 34
        Me.ttDrawGlyph.SetToolTip(Me.btnLoadBitmapGlyph, "Load Existing Bitmap Glyph")
        Me.btnLoadBitmapGlyph.UseVisualStyleBackColor = False
        '
        'lblGlyphTitle
        '
        Me.lblGlyphTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblGlyphTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGlyphTitle.ForeColor = System.Drawing.Color.White
        Me.lblGlyphTitle.Location = New System.Drawing.Point(2, 1)
        Me.lblGlyphTitle.Name = "lblGlyphTitle"
        Me.lblGlyphTitle.Size = New System.Drawing.Size(167, 20)
        Me.lblGlyphTitle.TabIndex = 121
        Me.lblGlyphTitle.Text = "Hieroglyph"
        Me.lblGlyphTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.tbInputGlyph)
        Me.GroupBox6.Controls.Add(Me.btnSelectGlyph)
        Me.GroupBox6.Controls.Add(Me.btnGlyph)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(7, 32)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(155, 93)
        Me.GroupBox6.TabIndex = 79
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Select Hieroglyph"
        '
        'tbInputGlyph
        '
        Me.tbInputGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbInputGlyph.Location = New System.Drawing.Point(10, 63)
        Me.tbInputGlyph.MaxLength = 15
        Me.tbInputGlyph.Name = "tbInputGlyph"
        Me.tbInputGlyph.Size = New System.Drawing.Size(115, 24)
        Me.tbInputGlyph.TabIndex = 76
        Me.tbInputGlyph.WordWrap = False
        '
        'btnSelectGlyph
        '
        Me.btnSelectGlyph.Image = CType(resources.GetObject("btnSelectGlyph.Image"), System.Drawing.Image)
        Me.btnSelectGlyph.Location = New System.Drawing.Point(124, 62)
        Me.btnSelectGlyph.Name = "btnSelectGlyph"
        Me.btnSelectGlyph.Size = New System.Drawing.Size(25, 25)
        Me.btnSelectGlyph.TabIndex = 75
        Me.ttDrawGlyph.SetToolTip(Me.btnSelectGlyph, "Select Hieroglyph (Font Sign)")
        Me.btnSelectGlyph.UseVisualStyleBackColor = True
        '
        'btnGlyph
        '
        Me.btnGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnGlyph.Location = New System.Drawing.Point(10, 23)
        Me.btnGlyph.Name = "btnGlyph"
        Me.btnGlyph.Size = New System.Drawing.Size(139, 29)
        Me.btnGlyph.TabIndex = 58
        Me.btnGlyph.Text = "Draw Hieroglyph"
        Me.btnGlyph.UseVisualStyleBackColor = True
        '
        'picGlyph
        '
        Me.picGlyph.BackColor = System.Drawing.Color.White
        Me.picGlyph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picGlyph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picGlyph.Location = New System.Drawing.Point(4, 490)
        Me.picGlyph.Name = "picGlyph"
        Me.picGlyph.Size = New System.Drawing.Size(159, 133)
        Me.picGlyph.TabIndex = 68
        Me.picGlyph.TabStop = False
        '
        'grbOrientation
        '
        Me.grbOrientation.Controls.Add(Me.lblMirror)
        Me.grbOrientation.Controls.Add(Me.btnUnMirrowedGlyph)
        Me.grbOrientation.Controls.Add(Me.btnMirrorGlyph)
        Me.grbOrientation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbOrientation.Location = New System.Drawing.Point(6, 288)
        Me.grbOrientation.Name = "grbOrientation"
        Me.grbOrientation.Size = New System.Drawing.Size(156, 66)
        Me.grbOrientation.TabIndex = 67
        Me.grbOrientation.TabStop = False
        Me.grbOrientation.Tag = "Left"
        Me.grbOrientation.Text = "Orientation: "
        '
        'btnMirrorGlyph
        '
        Me.btnMirrorGlyph.Font = New System.Drawing.Font("vgPlus01", 24.0!)
        Me.btnMirrorGlyph.Location = New System.Drawing.Point(110, 18)
        Me.btnMirrorGlyph.Name = "btnMirrorGlyph"
        Me.btnMirrorGlyph.Size = New System.Drawing.Size(40, 40)
        Me.btnMirrorGlyph.TabIndex = 28
        Me.btnMirrorGlyph.Text = "b"
        Me.btnMirrorGlyph.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMirrorGlyph.UseCompatibleTextRendering = True
        Me.btnMirrorGlyph.UseVisualStyleBackColor = True
        '
        'lblPreview
        '
        Me.lblPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreview.Location = New System.Drawing.Point(4, 466)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(159, 25)
        Me.lblPreview.TabIndex = 66
        Me.lblPreview.Text = "Preview"
        Me.lblPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grbGlyphColor
        '
        Me.grbGlyphColor.BackColor = System.Drawing.SystemColors.Control
        Me.grbGlyphColor.Controls.Add(Me.btnGlyphAnyColor)
        Me.grbGlyphColor.Controls.Add(Me.btnGlyphColor)
        Me.grbGlyphColor.Controls.Add(Me.btnGlyphColorBlack)
        Me.grbGlyphColor.Controls.Add(Me.btnGlyphColorRed)
        Me.grbGlyphColor.Controls.Add(Me.ShapeContainer1)
        Me.grbGlyphColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbGlyphColor.Location = New System.Drawing.Point(6, 365)
        Me.grbGlyphColor.Name = "grbGlyphColor"
        Me.grbGlyphColor.Size = New System.Drawing.Size(156, 87)
        Me.grbGlyphColor.TabIndex = 64
        Me.grbGlyphColor.TabStop = False
        Me.grbGlyphColor.Text = "Color"
        '
        'btnGlyphAnyColor
        '
        Me.btnGlyphAnyColor.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.btnGlyphAnyColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGlyphAnyColor.Location = New System.Drawing.Point(86, 12)
        Me.btnGlyphAnyColor.Name = "btnGlyphAnyColor"
        Me.btnGlyphAnyColor.Size = New System.Drawing.Size(40, 25)
        Me.btnGlyphAnyColor.TabIndex = 98
        Me.btnGlyphAnyColor.UseVisualStyleBackColor = False
        '
        'btnGlyphColor
        '
        Me.btnGlyphColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnGlyphColor.Image = CType(resources.GetObject("btnGlyphColor.Image"), System.Drawing.Image)
        Me.btnGlyphColor.Location = New System.Drawing.Point(130, 12)
        Me.btnGlyphColor.Name = "btnGlyphColor"
        Me.btnGlyphColor.Size = New System.Drawing.Size(22, 25)
        Me.btnGlyphColor.TabIndex = 96
        Me.ttDrawGlyph.SetToolTip(Me.btnGlyphColor, "Select any Color")
        Me.btnGlyphColor.UseVisualStyleBackColor = True
        '
        'btnGlyphColorBlack
        '
        Me.btnGlyphColorBlack.BackColor = System.Drawing.Color.Black
        Me.btnGlyphColorBlack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGlyphColorBlack.Location = New System.Drawing.Point(6, 12)
        Me.btnGlyphColorBlack.Name = "btnGlyphColorBlack"
        Me.btnGlyphColorBlack.Size = New System.Drawing.Size(40, 25)
        Me.btnGlyphColorBlack.TabIndex = 34
        Me.btnGlyphColorBlack.UseVisualStyleBackColor = False
        '
        'btnGlyphColorRed
        '
        Me.btnGlyphColorRed.BackColor = System.Drawing.Color.Red
        Me.btnGlyphColorRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGlyphColorRed.Location = New System.Drawing.Point(46, 12)
        Me.btnGlyphColorRed.Name = "btnGlyphColorRed"
        Me.btnGlyphColorRed.Size = New System.Drawing.Size(40, 25)
        Me.btnGlyphColorRed.TabIndex = 33
        Me.btnGlyphColorRed.UseVisualStyleBackColor = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.rsGlyphColor})
        Me.ShapeContainer1.Size = New System.Drawing.Size(150, 68)
        Me.ShapeContainer1.TabIndex = 97
        Me.ShapeContainer1.TabStop = False
        '
        'rsGlyphColor
        '
        Me.rsGlyphColor.BackColor = System.Drawing.Color.Black
        Me.rsGlyphColor.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.rsGlyphColor.BorderColor = System.Drawing.Color.Black
        Me.rsGlyphColor.Location = New System.Drawing.Point(4, 31)
        Me.rsGlyphColor.Name = "rsGlyphColor"
        Me.rsGlyphColor.Size = New System.Drawing.Size(143, 32)
        '
        'tpFontSign
        '
        Me.tpFontSign.BackColor = System.Drawing.SystemColors.Control
        Me.tpFontSign.Controls.Add(Me.lblTitleText)
        Me.tpFontSign.Controls.Add(Me.GroupBox5)
        Me.tpFontSign.Controls.Add(Me.grbSelectSign)
        Me.tpFontSign.Controls.Add(Me.btnDrawComputerGlyph)
        Me.tpFontSign.Location = New System.Drawing.Point(4, 22)
        Me.tpFontSign.Name = "tpFontSign"
        Me.tpFontSign.Size = New System.Drawing.Size(173, 632)
        Me.tpFontSign.TabIndex = 2
        Me.tpFontSign.Text = "Font Signs"
        '
        'lblTitleText
        '
        Me.lblTitleText.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblTitleText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleText.ForeColor = System.Drawing.Color.White
        Me.lblTitleText.Location = New System.Drawing.Point(2, 1)
        Me.lblTitleText.Name = "lblTitleText"
        Me.lblTitleText.Size = New System.Drawing.Size(167, 20)
        Me.lblTitleText.TabIndex = 120
        Me.lblTitleText.Text = "Font Sign"
        Me.lblTitleText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.btnTextAnyColor)
        Me.GroupBox5.Controls.Add(Me.btnTextColor)
        Me.GroupBox5.Controls.Add(Me.btnTextColorBlack)
        Me.GroupBox5.Controls.Add(Me.btnTextColorRed)
        Me.GroupBox5.Controls.Add(Me.ShapeContainer3)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(4, 74)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(162, 87)
        Me.GroupBox5.TabIndex = 70
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Color"
        '
        'btnTextAnyColor
        '
        Me.btnTextAnyColor.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.btnTextAnyColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextAnyColor.Location = New System.Drawing.Point(86, 14)
        Me.btnTextAnyColor.Name = "btnTextAnyColor"
        Me.btnTextAnyColor.Size = New System.Drawing.Size(40, 25)
        Me.btnTextAnyColor.TabIndex = 98
        Me.btnTextAnyColor.UseVisualStyleBackColor = False
        '
        'btnTextColor
        '
        Me.btnTextColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTextColor.Image = CType(resources.GetObject("btnTextColor.Image"), System.Drawing.Image)
        Me.btnTextColor.Location = New System.Drawing.Point(130, 14)
        Me.btnTextColor.Name = "btnTextColor"
        Me.btnTextColor.Size = New System.Drawing.Size(22, 25)
        Me.btnTextColor.TabIndex = 96
        Me.ttDrawGlyph.SetToolTip(Me.btnTextColor, "Select any Color")
        Me.btnTextColor.UseVisualStyleBackColor = True
        '
        'btnTextColorBlack
        '
        Me.btnTextColorBlack.BackColor = System.Drawing.Color.Black
        Me.btnTextColorBlack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextColorBlack.Location = New System.Drawing.Point(6, 14)
        Me.btnTextColorBlack.Name = "btnTextColorBlack"
        Me.btnTextColorBlack.Size = New System.Drawing.Size(40, 25)
        Me.btnTextColorBlack.TabIndex = 34
        Me.btnTextColorBlack.UseVisualStyleBackColor = False
        '
        'btnTextColorRed
        '
        Me.btnTextColorRed.BackColor = System.Drawing.Color.Red
        Me.btnTextColorRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextColorRed.Location = New System.Drawing.Point(46, 14)
        Me.btnTextColorRed.Name = "btnTextColorRed"
        Me.btnTextColorRed.Size = New System.Drawing.Size(40, 25)
        Me.btnTextColorRed.TabIndex = 33
        Me.btnTextColorRed.UseVisualStyleBackColor = False
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.rsTextColor})
        Me.ShapeContainer3.Size = New System.Drawing.Size(156, 68)
        Me.ShapeContainer3.TabIndex = 97
        Me.ShapeContainer3.TabStop = False
        '
        'rsTextColor
        '
        Me.rsTextColor.BackColor = System.Drawing.Color.Black
        Me.rsTextColor.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.rsTextColor.BorderColor = System.Drawing.Color.Black
        Me.rsTextColor.Location = New System.Drawing.Point(4, 31)
        Me.rsTextColor.Name = "rsTextColor"
        Me.rsTextColor.Size = New System.Drawing.Size(143, 32)
        '
        'grbSelectSign
        '
        Me.grbSelectSign.Controls.Add(Me.picFontSigns)
        Me.grbSelectSign.Controls.Add(Me.picPreViewSign)
        Me.grbSelectSign.Controls.Add(Me.cbFonts)
        Me.grbSelectSign.Controls.Add(Me.lblPreViewSign)
        Me.grbSelectSign.Controls.Add(Me.vsbText)
        Me.grbSelectSign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbSelectSign.Location = New System.Drawing.Point(3, 181)
        Me.grbSelectSign.Name = "grbSelectSign"
        Me.grbSelectSign.Size = New System.Drawing.Size(162, 442)
        Me.grbSelectSign.TabIndex = 67
        Me.grbSelectSign.TabStop = False
        Me.grbSelectSign.Text = "Select Sign"
        '
        'picFontSigns
        '
        Me.picFontSigns.BackColor = System.Drawing.Color.White
        Me.picFontSigns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontSigns.Location = New System.Drawing.Point(6, 53)
        Me.picFontSigns.Name = "picFontSigns"
        Me.picFontSigns.Size = New System.Drawing.Size(130, 275)
        Me.picFontSigns.TabIndex = 12
        Me.picFontSigns.TabStop = False
        '
        'picPreViewSign
        '
        Me.picPreViewSign.BackColor = System.Drawing.Color.White
        Me.picPreViewSign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPreViewSign.Location = New System.Drawing.Point(51, 354)
        Me.picPreViewSign.Name = "picPreViewSign"
        Me.picPreViewSign.Size = New System.Drawing.Size(84, 82)
        Me.picPreViewSign.TabIndex = 60
        Me.picPreViewSign.TabStop = False
        '
        'cbFonts
        '
        Me.cbFonts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbFonts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFonts.FormattingEnabled = True
        Me.cbFonts.Location = New System.Drawing.Point(6, 26)
        Me.cbFonts.Name = "cbFonts"
        Me.cbFonts.Size = New System.Drawing.Size(152, 21)
        Me.cbFonts.Sorted = True
        Me.cbFonts.TabIndex = 2
        '
        'lblPreViewSign
        '
        Me.lblPreViewSign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreViewSign.Location = New System.Drawing.Point(7, 354)
        Me.lblPreViewSign.Name = "lblPreViewSign"
        Me.lblPreViewSign.Size = New System.Drawing.Size(42, 36)
        Me.lblPreViewSign.TabIndex = 61
        Me.lblPreViewSign.Text = "Pre- view"
        '
        'vsbText
        '
        Me.vsbText.LargeChange = 5
        Me.vsbText.Location = New System.Drawing.Point(139, 53)
        Me.vsbText.Maximum = 5000
        Me.vsbText.Minimum = 32
        Me.vsbText.Name = "vsbText"
        Me.vsbText.Size = New System.Drawing.Size(19, 275)
        Me.vsbText.SmallChange = 5
        Me.vsbText.TabIndex = 51
        Me.vsbText.Value = 32
        '
        'btnDrawComputerGlyph
        '
        Me.btnDrawComputerGlyph.Enabled = False
        Me.btnDrawComputerGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnDrawComputerGlyph.Location = New System.Drawing.Point(6, 39)
        Me.btnDrawComputerGlyph.Name = "btnDrawComputerGlyph"
        Me.btnDrawComputerGlyph.Size = New System.Drawing.Size(156, 29)
        Me.btnDrawComputerGlyph.TabIndex = 59
        Me.btnDrawComputerGlyph.Text = "Draw Selected Sign"
        Me.btnDrawComputerGlyph.UseVisualStyleBackColor = True
        '
        'grbGrid
        '
        Me.grbGrid.BackColor = System.Drawing.SystemColors.Control
        Me.grbGrid.Controls.Add(Me.btnGrid)
        Me.grbGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbGrid.Location = New System.Drawing.Point(201, 0)
        Me.grbGrid.Name = "grbGrid"
        Me.grbGrid.Size = New System.Drawing.Size(40, 45)
        Me.grbGrid.TabIndex = 67
        Me.grbGrid.TabStop = False
        Me.grbGrid.Text = "Grid"
        '
        'btnGrid
        '
        Me.btnGrid.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnGrid.BackColor = System.Drawing.SystemColors.Control
        Me.btnGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrid.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnGrid.Image = CType(resources.GetObject("btnGrid.Image"), System.Drawing.Image)
        Me.btnGrid.Location = New System.Drawing.Point(6, 13)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(25, 25)
        Me.btnGrid.TabIndex = 34
        Me.ttDrawGlyph.SetToolTip(Me.btnGrid, "Grid")
        Me.btnGrid.UseVisualStyleBackColor = False
        '
        'grbMirror
        '
        Me.grbMirror.BackColor = System.Drawing.SystemColors.Control
        Me.grbMirror.Controls.Add(Me.btnRotate90)
        Me.grbMirror.Controls.Add(Me.btnMirrorHorizontal)
        Me.grbMirror.Controls.Add(Me.btnMirrorVertikal)
        Me.grbMirror.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbMirror.Location = New System.Drawing.Point(43, 0)
        Me.grbMirror.Name = "grbMirror"
        Me.grbMirror.Size = New System.Drawing.Size(102, 46)
        Me.grbMirror.TabIndex = 65
        Me.grbMirror.TabStop = False
        Me.grbMirror.Text = "Flip / Rotate"
        '
        'btnRotate90
        '
        Me.btnRotate90.BackColor = System.Drawing.Color.Transparent
        Me.btnRotate90.BackgroundImage = CType(resources.GetObject("btnRotate90.BackgroundImage"), System.Drawing.Image)
        Me.btnRotate90.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRotate90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate90.Location = New System.Drawing.Point(68, 15)
        Me.btnRotate90.Name = "btnRotate90"
        Me.btnRotate90.Size = New System.Drawing.Size(25, 25)
        Me.btnRotate90.TabIndex = 9
        Me.ttDrawGlyph.SetToolTip(Me.btnRotate90, "Rotate ")
        Me.btnRotate90.UseVisualStyleBackColor = False
        '
        'btnMirrorHorizontal
        '
        Me.btnMirrorHorizontal.BackColor = System.Drawing.SystemColors.Control
        Me.btnMirrorHorizontal.BackgroundImage = CType(resources.GetObject("btnMirrorHorizontal.BackgroundImage"), System.Drawing.Image)
        Me.btnMirrorHorizontal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMirrorHorizontal.Font = New System.Drawing.Font("vgPlus01", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMirrorHorizontal.Location = New System.Drawing.Point(6, 15)
        Me.btnMirrorHorizontal.Name = "btnMirrorHorizontal"
        Me.btnMirrorHorizontal.Size = New System.Drawing.Size(25, 25)
        Me.btnMirrorHorizontal.TabIndex = 34
        Me.btnMirrorHorizontal.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ttDrawGlyph.SetToolTip(Me.btnMirrorHorizontal, "Flip Horizontal")
        Me.btnMirrorHorizontal.UseVisualStyleBackColor = False
        '
        'btnMirrorVertikal
        '
        Me.btnMirrorVertikal.BackColor = System.Drawing.SystemColors.Control
        Me.btnMirrorVertikal.BackgroundImage = CType(resources.GetObject("btnMirrorVertikal.BackgroundImage"), System.Drawing.Image)
        Me.btnMirrorVertikal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMirrorVertikal.Font = New System.Drawing.Font("vgPlus01", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMirrorVertikal.Location = New System.Drawing.Point(37, 15)
        Me.btnMirrorVertikal.Name = "btnMirrorVertikal"
        Me.btnMirrorVertikal.Size = New System.Drawing.Size(25, 25)
        Me.btnMirrorVertikal.TabIndex = 33
        Me.btnMirrorVertikal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ttDrawGlyph.SetToolTip(Me.btnMirrorVertikal, "Flip Vertical")
        Me.btnMirrorVertikal.UseVisualStyleBackColor = False
        '
        'grbClipboard
        '
        Me.grbClipboard.Controls.Add(Me.btnPaste)
        Me.grbClipboard.Controls.Add(Me.btnCut)
        Me.grbClipboard.Controls.Add(Me.btnCopy)
        Me.grbClipboard.Location = New System.Drawing.Point(11, 0)
        Me.grbClipboard.Name = "grbClipboard"
        Me.grbClipboard.Size = New System.Drawing.Size(107, 45)
        Me.grbClipboard.TabIndex = 8
        Me.grbClipboard.TabStop = False
        Me.grbClipboard.Text = "Clipboard"
        '
        'btnPaste
        '
        Me.btnPaste.Image = CType(resources.GetObject("btnPaste.Image"), System.Drawing.Image)
        Me.btnPaste.Location = New System.Drawing.Point(68, 13)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(25, 25)
        Me.btnPaste.TabIndex = 3
        Me.ttDrawGlyph.SetToolTip(Me.btnPaste, "Insert Bitmap from Clipboard")
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'btnCut
        '
        Me.btnCut.Image = CType(resources.GetObject("btnCut.Image"), System.Drawing.Image)
        Me.btnCut.Location = New System.Drawing.Point(37, 13)
        Me.btnCut.Name = "btnCut"
        Me.btnCut.Size = New System.Drawing.Size(25, 25)
        Me.btnCut.TabIndex = 2
        Me.ttDrawGlyph.SetToolTip(Me.btnCut, "Cut and Copy to Clipboard")
        Me.btnCut.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.Location = New System.Drawing.Point(6, 13)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(25, 25)
        Me.btnCopy.TabIndex = 1
        Me.ttDrawGlyph.SetToolTip(Me.btnCopy, "Copy to Clipboard")
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'grbSelect
        '
        Me.grbSelect.BackColor = System.Drawing.SystemColors.Control
        Me.grbSelect.Controls.Add(Me.btnSelectionFrameRectangle)
        Me.grbSelect.Controls.Add(Me.btnSelectionFrameFree)
        Me.grbSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbSelect.Location = New System.Drawing.Point(127, 0)
        Me.grbSelect.Name = "grbSelect"
        Me.grbSelect.Size = New System.Drawing.Size(65, 45)
        Me.grbSelect.TabIndex = 73
        Me.grbSelect.TabStop = False
        Me.grbSelect.Text = "Select"
        '
        'btnSelectionFrameRectangle
        '
        Me.btnSelectionFrameRectangle.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSelectionFrameRectangle.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectionFrameRectangle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectionFrameRectangle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectionFrameRectangle.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnSelectionFrameRectangle.Image = CType(resources.GetObject("btnSelectionFrameRectangle.Image"), System.Drawing.Image)
        Me.btnSelectionFrameRectangle.Location = New System.Drawing.Point(6, 13)
        Me.btnSelectionFrameRectangle.Name = "btnSelectionFrameRectangle"
        Me.btnSelectionFrameRectangle.Size = New System.Drawing.Size(25, 25)
        Me.btnSelectionFrameRectangle.TabIndex = 34
        Me.ttDrawGlyph.SetToolTip(Me.btnSelectionFrameRectangle, "Rectangle")
        Me.btnSelectionFrameRectangle.UseVisualStyleBackColor = False
        '
        'btnSelectionFrameFree
        '
        Me.btnSelectionFrameFree.AutoSize = True
        Me.btnSelectionFrameFree.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectionFrameFree.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectionFrameFree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectionFrameFree.Image = CType(resources.GetObject("btnSelectionFrameFree.Image"), System.Drawing.Image)
        Me.btnSelectionFrameFree.Location = New System.Drawing.Point(34, 13)
        Me.btnSelectionFrameFree.Name = "btnSelectionFrameFree"
        Me.btnSelectionFrameFree.Size = New System.Drawing.Size(25, 25)
        Me.btnSelectionFrameFree.TabIndex = 33
        Me.ttDrawGlyph.SetToolTip(Me.btnSelectionFrameFree, "Free")
        Me.btnSelectionFrameFree.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.grbDeleteObject)
        Me.Panel1.Controls.Add(Me.grbUndoRedo)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.grbSmooth)
        Me.Panel1.Controls.Add(Me.grbSelect)
        Me.Panel1.Controls.Add(Me.grbClipboard)
        Me.Panel1.Controls.Add(Me.grbGrid)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(812, 49)
        Me.Panel1.TabIndex = 71
        '
        'grbDeleteObject
        '
        Me.grbDeleteObject.Controls.Add(Me.btnDeleteSelectedObject)
        Me.grbDeleteObject.Location = New System.Drawing.Point(378, -2)
        Me.grbDeleteObject.Name = "grbDeleteObject"
        Me.grbDeleteObject.Size = New System.Drawing.Size(54, 45)
        Me.grbDeleteObject.TabIndex = 78
        Me.grbDeleteObject.TabStop = False
        Me.grbDeleteObject.Text = "Delete"
        '
        'btnDeleteSelectedObject
        '
        Me.btnDeleteSelectedObject.Image = CType(resources.GetObject("btnDeleteSelectedObject.Image"), System.Drawing.Image)
        Me.btnDeleteSelectedObject.Location = New System.Drawing.Point(6, 13)
        Me.btnDeleteSelectedObject.Name = "btnDeleteSelectedObject"
        Me.btnDeleteSelectedObject.Size = New System.Drawing.Size(25, 25)
        Me.btnDeleteSelectedObject.TabIndex = 3
        Me.ttDrawGlyph.SetToolTip(Me.btnDeleteSelectedObject, "Delete Selected Object")
        Me.btnDeleteSelectedObject.UseVisualStyleBackColor = True
        '
        'grbUndoRedo
        '
        Me.grbUndoRedo.Controls.Add(Me.btnRedo)
        Me.grbUndoRedo.Controls.Add(Me.btnUndo)
        Me.grbUndoRedo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbUndoRedo.Location = New System.Drawing.Point(713, -2)
        Me.grbUndoRedo.Name = "grbUndoRedo"
        Me.grbUndoRedo.Size = New System.Drawing.Size(81, 45)
        Me.grbUndoRedo.TabIndex = 77
        Me.grbUndoRedo.TabStop = False
        Me.grbUndoRedo.Text = "Undo/Redo"
        '
        'btnRedo
        '
        Me.btnRedo.Image = CType(resources.GetObject("btnRedo.Image"), System.Drawing.Image)
        Me.btnRedo.Location = New System.Drawing.Point(49, 14)
        Me.btnRedo.Name = "btnRedo"
        Me.btnRedo.Size = New System.Drawing.Size(25, 25)
        Me.btnRedo.TabIndex = 2
        Me.ttDrawGlyph.SetToolTip(Me.btnRedo, "Redo")
        Me.btnRedo.UseVisualStyleBackColor = True
        '
        'btnUndo
        '
        Me.btnUndo.Image = CType(resources.GetObject("btnUndo.Image"), System.Drawing.Image)
        Me.btnUndo.Location = New System.Drawing.Point(6, 14)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(25, 25)
        Me.btnUndo.TabIndex = 1
        Me.ttDrawGlyph.SetToolTip(Me.btnUndo, "Undo")
        Me.btnUndo.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnClearImage)
        Me.GroupBox1.Location = New System.Drawing.Point(319, -2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(47, 45)
        Me.GroupBox1.TabIndex = 76
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Clear"
        '
        'btnClearImage
        '
        Me.btnClearImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearImage.Image = CType(resources.GetObject("btnClearImage.Image"), System.Drawing.Image)
        Me.btnClearImage.Location = New System.Drawing.Point(9, 13)
        Me.btnClearImage.Name = "btnClearImage"
        Me.btnClearImage.Size = New System.Drawing.Size(25, 25)
        Me.btnClearImage.TabIndex = 2
        Me.ttDrawGlyph.SetToolTip(Me.btnClearImage, "Clear Image")
        Me.btnClearImage.UseVisualStyleBackColor = True
        '
        'grbSmooth
        '
        Me.grbSmooth.Controls.Add(Me.btnSmooth)
        Me.grbSmooth.Location = New System.Drawing.Point(250, 0)
        Me.grbSmooth.Name = "grbSmooth"
        Me.grbSmooth.Size = New System.Drawing.Size(60, 45)
        Me.grbSmooth.TabIndex = 75
        Me.grbSmooth.TabStop = False
        Me.grbSmooth.Text = "Smooth"
        '
        'btnSmooth
        '
        Me.btnSmooth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSmooth.Location = New System.Drawing.Point(9, 13)
        Me.btnSmooth.Name = "btnSmooth"
        Me.btnSmooth.Size = New System.Drawing.Size(38, 25)
        Me.btnSmooth.TabIndex = 2
        Me.btnSmooth.Text = "Off"
        Me.ttDrawGlyph.SetToolTip(Me.btnSmooth, "Smooth Lines")
        Me.btnSmooth.UseVisualStyleBackColor = True
        '
        'grpOpen
        '
        Me.grpOpen.BackColor = System.Drawing.SystemColors.Control
        Me.grpOpen.Controls.Add(Me.grbMirror)
        Me.grpOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOpen.Location = New System.Drawing.Point(75, 0)
        Me.grpOpen.Name = "grpOpen"
        Me.grpOpen.Size = New System.Drawing.Size(50, 45)
        Me.grpOpen.TabIndex = 74
        Me.grpOpen.TabStop = False
        Me.grpOpen.Text = "Load"
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.pnlBottom.Controls.Add(Me.lblMouseXY)
        Me.pnlBottom.Controls.Add(Me.lblMouseXYTitle)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnApply)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 628)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(814, 30)
        Me.pnlBottom.TabIndex = 95
        '
        'lblMouseXY
        '
        Me.lblMouseXY.AutoSize = True
        Me.lblMouseXY.ForeColor = System.Drawing.Color.White
        Me.lblMouseXY.Location = New System.Drawing.Point(164, 8)
        Me.lblMouseXY.Name = "lblMouseXY"
        Me.lblMouseXY.Size = New System.Drawing.Size(60, 13)
        Me.lblMouseXY.TabIndex = 60
        Me.lblMouseXY.Text = "0.00 / 0.00"
        '
        'lblMouseXYTitle
        '
        Me.lblMouseXYTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblMouseXYTitle.ForeColor = System.Drawing.Color.White
        Me.lblMouseXYTitle.Location = New System.Drawing.Point(77, 2)
        Me.lblMouseXYTitle.Name = "lblMouseXYTitle"
        Me.lblMouseXYTitle.Size = New System.Drawing.Size(82, 24)
        Me.lblMouseXYTitle.TabIndex = 59
        Me.lblMouseXYTitle.Text = "Width / Height:"
        Me.lblMouseXYTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(3, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 58
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(746, 2)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(58, 24)
        Me.btnApply.TabIndex = 57
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'frmDrawBitmap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(995, 658)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.picDraw)
        Me.Controls.Add(Me.tcTools)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpOpen)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDrawBitmap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bitmap Editor"
        CType(Me.picDraw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tpObjects.ResumeLayout(False)
        Me.gbObjects.ResumeLayout(False)
        Me.gbObjects.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.gbRubber.ResumeLayout(False)
        Me.gbRubber.PerformLayout()
        CType(Me.picPreviewSquareCircle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbFreehand.ResumeLayout(False)
        Me.grbFreehand.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.tbFreehand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbLineWidth.ResumeLayout(False)
        Me.grbLineWidth.PerformLayout()
        CType(Me.tbBorderWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcTools.ResumeLayout(False)
        Me.tpHieroglyph.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.picGlyph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbOrientation.ResumeLayout(False)
        Me.grbOrientation.PerformLayout()
        Me.grbGlyphColor.ResumeLayout(False)
        Me.tpFontSign.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.grbSelectSign.ResumeLayout(False)
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreViewSign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbGrid.ResumeLayout(False)
        Me.grbMirror.ResumeLayout(False)
        Me.grbClipboard.ResumeLayout(False)
        Me.grbSelect.ResumeLayout(False)
        Me.grbSelect.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.grbDeleteObject.ResumeLayout(False)
        Me.grbUndoRedo.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.grbSmooth.ResumeLayout(False)
        Me.grpOpen.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
