Partial Class frmBrushes
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrushes))
        Me.tcBrushes = New System.Windows.Forms.TabControl()
        Me.tpSolidBrush = New System.Windows.Forms.TabPage()
        Me.btnSolidBrushApply = New System.Windows.Forms.Button()
        Me.btnSolidBrushCancel = New System.Windows.Forms.Button()
        Me.btnColorDialog = New System.Windows.Forms.Button()
        Me.gbSolidBrushGray = New System.Windows.Forms.GroupBox()
        Me.lblSolidBrushGray = New System.Windows.Forms.Label()
        Me.tbSolidBrushGray = New System.Windows.Forms.TrackBar()
        Me.gbSolidBrushColor = New System.Windows.Forms.GroupBox()
        Me.lblSolidBrushGreen = New System.Windows.Forms.Label()
        Me.tbSolidBrushAlpha = New System.Windows.Forms.TrackBar()
        Me.lblSolidBrushAlpha = New System.Windows.Forms.Label()
        Me.tbSolidBrushRed = New System.Windows.Forms.TrackBar()
        Me.lblSolidBrushRed = New System.Windows.Forms.Label()
        Me.lblSolidBrushBlue = New System.Windows.Forms.Label()
        Me.tbSolidBrushGreen = New System.Windows.Forms.TrackBar()
        Me.tbSolidBrushBlue = New System.Windows.Forms.TrackBar()
        Me.pbPreviewSolidBrush = New System.Windows.Forms.PictureBox()
        Me.lblSolidBrush = New System.Windows.Forms.Label()
        Me.tpHatchBrush = New System.Windows.Forms.TabPage()
        Me.btnHatchBrushApply = New System.Windows.Forms.Button()
        Me.btnHatchBrushCancel = New System.Windows.Forms.Button()
        Me.gbPattern = New System.Windows.Forms.GroupBox()
        Me.tbHatchBrushPattern = New System.Windows.Forms.TrackBar()
        Me.pbPreviewHatchBrush = New System.Windows.Forms.PictureBox()
        Me.gbHatchBrushColor = New System.Windows.Forms.GroupBox()
        Me.lblHatchBrushBlue = New System.Windows.Forms.Label()
        Me.lblHatchBrushAlpha = New System.Windows.Forms.Label()
        Me.tbHatchBrushBlue = New System.Windows.Forms.TrackBar()
        Me.rbHatchBrushColorBackGround = New System.Windows.Forms.RadioButton()
        Me.lblHatchBrushGreen = New System.Windows.Forms.Label()
        Me.tbHatchBrushAlpha = New System.Windows.Forms.TrackBar()
        Me.tbHatchBrushGreen = New System.Windows.Forms.TrackBar()
        Me.rbHatchBrushColorLines = New System.Windows.Forms.RadioButton()
        Me.tbHatchBrushRed = New System.Windows.Forms.TrackBar()
        Me.lblHatchBrushRed = New System.Windows.Forms.Label()
        Me.lblHatchBrush = New System.Windows.Forms.Label()
        Me.tpLinearGradientBrush = New System.Windows.Forms.TabPage()
        Me.btnLinearGradientBrushApply = New System.Windows.Forms.Button()
        Me.btnLinearGradientBrushCancel = New System.Windows.Forms.Button()
        Me.gbLinearGradientBrushRepeat = New System.Windows.Forms.GroupBox()
        Me.lblLinearGradientBrushRepeat = New System.Windows.Forms.Label()
        Me.tbLinearGradientBrushRepeat = New System.Windows.Forms.TrackBar()
        Me.gbLinearGradientBrushDirectionColors = New System.Windows.Forms.GroupBox()
        Me.gbLinearGradientBrushColors = New System.Windows.Forms.GroupBox()
        Me.lblLinearGradientBrushAlpha = New System.Windows.Forms.Label()
        Me.rbLinearGradientBrushStart = New System.Windows.Forms.RadioButton()
        Me.rbLinearGradientBrushEnd = New System.Windows.Forms.RadioButton()
        Me.tbLinearGradientBrushAlpha = New System.Windows.Forms.TrackBar()
        Me.lblLinearGradientBrushRed = New System.Windows.Forms.Label()
        Me.lblLinearGradientBrushBlue = New System.Windows.Forms.Label()
        Me.tbLinearGradientBrushGreen = New System.Windows.Forms.TrackBar()
        Me.tbLinearGradientBrushRed = New System.Windows.Forms.TrackBar()
        Me.tbLinearGradientBrushBlue = New System.Windows.Forms.TrackBar()
        Me.lblLinearGradientBrushGreen = New System.Windows.Forms.Label()
        Me.gbLinearGradientBrushDirection = New System.Windows.Forms.GroupBox()
        Me.rbLinearGradientBrushDiagonal = New System.Windows.Forms.RadioButton()
        Me.rbLinearGradientBrushHorizontal = New System.Windows.Forms.RadioButton()
        Me.rbLinearGradientBrushVertical = New System.Windows.Forms.RadioButton()
        Me.pbLinearGradientBrushPreview = New System.Windows.Forms.PictureBox()
        Me.lblLinearGradientBrush = New System.Windows.Forms.Label()
        Me.tpPathGradientBrush = New System.Windows.Forms.TabPage()
        Me.btnPathGradientBrushApply = New System.Windows.Forms.Button()
        Me.btnPathGradientBrushCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblPathGradientBrushTile = New System.Windows.Forms.Label()
        Me.tbPathGradientBrushTile = New System.Windows.Forms.TrackBar()
        Me.gbColor = New System.Windows.Forms.GroupBox()
        Me.lblPathGradientBrushAlpha = New System.Windows.Forms.Label()
        Me.rbPathGradientBrushBottom = New System.Windows.Forms.RadioButton()
        Me.tbPathGradientBrushAlpha = New System.Windows.Forms.TrackBar()
        Me.rbPathGradientBrushRight = New System.Windows.Forms.RadioButton()
        Me.lblPathGradientBrushBlue = New System.Windows.Forms.Label()
        Me.rbPathGradientBrushTop = New System.Windows.Forms.RadioButton()
        Me.tbPathGradientBrushBlue = New System.Windows.Forms.TrackBar()
        Me.rbPathGradientBrushLeft = New System.Windows.Forms.RadioButton()
        Me.lblPathGradientBrushGreen = New System.Windows.Forms.Label()
        Me.rbPathGradientBrushCenter = New System.Windows.Forms.RadioButton()
        Me.tbPathGradientBrushGreen = New System.Windows.Forms.TrackBar()
        Me.tbPathGradientBrushRed = New System.Windows.Forms.TrackBar()
        Me.lblPathGradientBrushRed = New System.Windows.Forms.Label()
        Me.pbPathGradientBrushPreview = New System.Windows.Forms.PictureBox()
        Me.lblPathGradientBrush = New System.Windows.Forms.Label()
        Me.tpUserDefinedBrush = New System.Windows.Forms.TabPage()
        Me.btnUserDefinedBrushCancel = New System.Windows.Forms.Button()
        Me.btnUserDefinedBrushApply = New System.Windows.Forms.Button()
        Me.pbPapyrus = New System.Windows.Forms.PictureBox()
        Me.lblPreviewGlyph = New System.Windows.Forms.Label()
        Me.pbUserDefinedBrushPreview = New System.Windows.Forms.PictureBox()
        Me.btnNewImage = New System.Windows.Forms.Button()
        Me.pnlUserdefined = New System.Windows.Forms.Panel()
        Me.pbUserDefined = New System.Windows.Forms.PictureBox()
        Me.vscUserDefined = New System.Windows.Forms.VScrollBar()
        Me.lblUserDefined = New System.Windows.Forms.Label()
        Me.tpNoBrush = New System.Windows.Forms.TabPage()
        Me.btnNoFilling = New System.Windows.Forms.Button()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.cd = New System.Windows.Forms.ColorDialog()
        Me.tcBrushes.SuspendLayout()
        Me.tpSolidBrush.SuspendLayout()
        Me.gbSolidBrushGray.SuspendLayout()
        CType(Me.tbSolidBrushGray, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSolidBrushColor.SuspendLayout()
        CType(Me.tbSolidBrushAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSolidBrushRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSolidBrushGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSolidBrushBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPreviewSolidBrush, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHatchBrush.SuspendLayout()
        Me.gbPattern.SuspendLayout()
        CType(Me.tbHatchBrushPattern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPreviewHatchBrush, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbHatchBrushColor.SuspendLayout()
        CType(Me.tbHatchBrushBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbHatchBrushAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbHatchBrushGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbHatchBrushRed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLinearGradientBrush.SuspendLayout()
        Me.gbLinearGradientBrushRepeat.SuspendLayout()
        CType(Me.tbLinearGradientBrushRepeat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLinearGradientBrushDirectionColors.SuspendLayout()
        Me.gbLinearGradientBrushColors.SuspendLayout()
        CType(Me.tbLinearGradientBrushAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLinearGradientBrushGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLinearGradientBrushRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLinearGradientBrushBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLinearGradientBrushDirection.SuspendLayout()
        CType(Me.pbLinearGradientBrushPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPathGradientBrush.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.tbPathGradientBrushTile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbColor.SuspendLayout()
        CType(Me.tbPathGradientBrushAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbPathGradientBrushBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbPathGradientBrushGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbPathGradientBrushRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPathGradientBrushPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpUserDefinedBrush.SuspendLayout()
        CType(Me.pbPapyrus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbUserDefinedBrushPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUserdefined.SuspendLayout()
        CType(Me.pbUserDefined, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNoBrush.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcBrushes
        '
        Me.tcBrushes.Controls.Add(Me.tpSolidBrush)
        Me.tcBrushes.Controls.Add(Me.tpHatchBrush)
        Me.tcBrushes.Controls.Add(Me.tpLinearGradientBrush)
        Me.tcBrushes.Controls.Add(Me.tpPathGradientBrush)
        Me.tcBrushes.Controls.Add(Me.tpUserDefinedBrush)
        Me.tcBrushes.Controls.Add(Me.tpNoBrush)
        Me.tcBrushes.Location = New System.Drawing.Point(-7, 3)
        Me.tcBrushes.Name = "tcBrushes"
        Me.tcBrushes.SelectedIndex = 0
        Me.tcBrushes.Size = New System.Drawing.Size(556, 432)
        Me.tcBrushes.TabIndex = 0
        '
        'tpSolidBrush
        '
        Me.tpSolidBrush.BackColor = System.Drawing.SystemColors.Control
        Me.tpSolidBrush.Controls.Add(Me.btnSolidBrushApply)
        Me.tpSolidBrush.Controls.Add(Me.btnSolidBrushCancel)
        Me.tpSolidBrush.Controls.Add(Me.btnColorDialog)
        Me.tpSolidBrush.Controls.Add(Me.gbSolidBrushGray)
        Me.tpSolidBrush.Controls.Add(Me.gbSolidBrushColor)
        Me.tpSolidBrush.Controls.Add(Me.pbPreviewSolidBrush)
        Me.tpSolidBrush.Controls.Add(Me.lblSolidBrush)
        Me.tpSolidBrush.Location = New System.Drawing.Point(4, 22)
        Me.tpSolidBrush.Name = "tpSolidBrush"
        Me.tpSolidBrush.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSolidBrush.Size = New System.Drawing.Size(548, 406)
        Me.tpSolidBrush.TabIndex = 0
        Me.tpSolidBrush.Text = "Solid Brush"
        '
        'btnSolidBrushApply
        '
        Me.btnSolidBrushApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSolidBrushApply.Location = New System.Drawing.Point(381, 374)
        Me.btnSolidBrushApply.Name = "btnSolidBrushApply"
        Me.btnSolidBrushApply.Size = New System.Drawing.Size(159, 25)
        Me.btnSolidBrushApply.TabIndex = 110
        Me.btnSolidBrushApply.Text = "Apply"
        Me.btnSolidBrushApply.UseVisualStyleBackColor = True
        '
        'btnSolidBrushCancel
        '
        Me.btnSolidBrushCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSolidBrushCancel.Location = New System.Drawing.Point(7, 375)
        Me.btnSolidBrushCancel.Name = "btnSolidBrushCancel"
        Me.btnSolidBrushCancel.Size = New System.Drawing.Size(159, 25)
        Me.btnSolidBrushCancel.TabIndex = 111
        Me.btnSolidBrushCancel.Text = "Cancel"
        Me.btnSolidBrushCancel.UseVisualStyleBackColor = True
        '
        'btnColorDialog
        '
        Me.btnColorDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnColorDialog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColorDialog.Location = New System.Drawing.Point(6, 196)
        Me.btnColorDialog.Name = "btnColorDialog"
        Me.btnColorDialog.Size = New System.Drawing.Size(279, 23)
        Me.btnColorDialog.TabIndex = 112
        Me.btnColorDialog.Text = "W i n d o w s   C o l o r    D i a l o g"
        Me.btnColorDialog.UseVisualStyleBackColor = True
        '
        'gbSolidBrushGray
        '
        Me.gbSolidBrushGray.BackColor = System.Drawing.SystemColors.Control
        Me.gbSolidBrushGray.Controls.Add(Me.lblSolidBrushGray)
        Me.gbSolidBrushGray.Controls.Add(Me.tbSolidBrushGray)
        Me.gbSolidBrushGray.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSolidBrushGray.Location = New System.Drawing.Point(6, 237)
        Me.gbSolidBrushGray.Name = "gbSolidBrushGray"
        Me.gbSolidBrushGray.Size = New System.Drawing.Size(280, 60)
        Me.gbSolidBrushGray.TabIndex = 109
        Me.gbSolidBrushGray.TabStop = False
        Me.gbSolidBrushGray.Text = "Gray"
        '
        'lblSolidBrushGray
        '
        Me.lblSolidBrushGray.AutoSize = True
        Me.lblSolidBrushGray.Location = New System.Drawing.Point(8, 19)
        Me.lblSolidBrushGray.Name = "lblSolidBrushGray"
        Me.lblSolidBrushGray.Size = New System.Drawing.Size(14, 13)
        Me.lblSolidBrushGray.TabIndex = 86
        Me.lblSolidBrushGray.Text = "0"
        '
        'tbSolidBrushGray
        '
        Me.tbSolidBrushGray.AutoSize = False
        Me.tbSolidBrushGray.LargeChange = 1
        Me.tbSolidBrushGray.Location = New System.Drawing.Point(85, 19)
        Me.tbSolidBrushGray.Maximum = 255
        Me.tbSolidBrushGray.Name = "tbSolidBrushGray"
        Me.tbSolidBrushGray.Size = New System.Drawing.Size(186, 30)
        Me.tbSolidBrushGray.TabIndex = 68
        Me.tbSolidBrushGray.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'gbSolidBrushColor
        '
        Me.gbSolidBrushColor.BackColor = System.Drawing.SystemColors.Control
        Me.gbSolidBrushColor.Controls.Add(Me.lblSolidBrushGreen)
        Me.gbSolidBrushColor.Controls.Add(Me.tbSolidBrushAlpha)
        Me.gbSolidBrushColor.Controls.Add(Me.lblSolidBrushAlpha)
        Me.gbSolidBrushColor.Controls.Add(Me.tbSolidBrushRed)
        Me.gbSolidBrushColor.Controls.Add(Me.lblSolidBrushRed)
        Me.gbSolidBrushColor.Controls.Add(Me.lblSolidBrushBlue)
        Me.gbSolidBrushColor.Controls.Add(Me.tbSolidBrushGreen)
        Me.gbSolidBrushColor.Controls.Add(Me.tbSolidBrushBlue)
        Me.gbSolidBrushColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSolidBrushColor.Location = New System.Drawing.Point(6, 5)
        Me.gbSolidBrushColor.Name = "gbSolidBrushColor"
        Me.gbSolidBrushColor.Size = New System.Drawing.Size(279, 174)
        Me.gbSolidBrushColor.TabIndex = 108
        Me.gbSolidBrushColor.TabStop = False
        Me.gbSolidBrushColor.Text = "Color"
        '
        'lblSolidBrushGreen
        '
        Me.lblSolidBrushGreen.AutoSize = True
        Me.lblSolidBrushGreen.Location = New System.Drawing.Point(8, 100)
        Me.lblSolidBrushGreen.Name = "lblSolidBrushGreen"
        Me.lblSolidBrushGreen.Size = New System.Drawing.Size(56, 13)
        Me.lblSolidBrushGreen.TabIndex = 83
        Me.lblSolidBrushGreen.Text = "Green: 0"
        '
        'tbSolidBrushAlpha
        '
        Me.tbSolidBrushAlpha.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbSolidBrushAlpha.AutoSize = False
        Me.tbSolidBrushAlpha.BackColor = System.Drawing.SystemColors.Control
        Me.tbSolidBrushAlpha.LargeChange = 1
        Me.tbSolidBrushAlpha.Location = New System.Drawing.Point(85, 33)
        Me.tbSolidBrushAlpha.Maximum = 255
        Me.tbSolidBrushAlpha.Name = "tbSolidBrushAlpha"
        Me.tbSolidBrushAlpha.Size = New System.Drawing.Size(188, 24)
        Me.tbSolidBrushAlpha.TabIndex = 86
        Me.tbSolidBrushAlpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbSolidBrushAlpha.Value = 255
        '
        'lblSolidBrushAlpha
        '
        Me.lblSolidBrushAlpha.AutoSize = True
        Me.lblSolidBrushAlpha.Location = New System.Drawing.Point(8, 40)
        Me.lblSolidBrushAlpha.Name = "lblSolidBrushAlpha"
        Me.lblSolidBrushAlpha.Size = New System.Drawing.Size(54, 13)
        Me.lblSolidBrushAlpha.TabIndex = 87
        Me.lblSolidBrushAlpha.Text = "Alpha: 0"
        '
        'tbSolidBrushRed
        '
        Me.tbSolidBrushRed.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbSolidBrushRed.AutoSize = False
        Me.tbSolidBrushRed.LargeChange = 1
        Me.tbSolidBrushRed.Location = New System.Drawing.Point(85, 63)
        Me.tbSolidBrushRed.Maximum = 255
        Me.tbSolidBrushRed.Name = "tbSolidBrushRed"
        Me.tbSolidBrushRed.Size = New System.Drawing.Size(188, 24)
        Me.tbSolidBrushRed.TabIndex = 80
        Me.tbSolidBrushRed.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblSolidBrushRed
        '
        Me.lblSolidBrushRed.AutoSize = True
        Me.lblSolidBrushRed.Location = New System.Drawing.Point(8, 70)
        Me.lblSolidBrushRed.Name = "lblSolidBrushRed"
        Me.lblSolidBrushRed.Size = New System.Drawing.Size(45, 13)
        Me.lblSolidBrushRed.TabIndex = 81
        Me.lblSolidBrushRed.Text = "Red: 0"
        '
        'lblSolidBrushBlue
        '
        Me.lblSolidBrushBlue.AutoSize = True
        Me.lblSolidBrushBlue.Location = New System.Drawing.Point(8, 130)
        Me.lblSolidBrushBlue.Name = "lblSolidBrushBlue"
        Me.lblSolidBrushBlue.Size = New System.Drawing.Size(47, 13)
        Me.lblSolidBrushBlue.TabIndex = 85
        Me.lblSolidBrushBlue.Text = "Blue: 0"
        '
        'tbSolidBrushGreen
        '
        Me.tbSolidBrushGreen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbSolidBrushGreen.AutoSize = False
        Me.tbSolidBrushGreen.LargeChange = 1
        Me.tbSolidBrushGreen.Location = New System.Drawing.Point(85, 93)
        Me.tbSolidBrushGreen.Maximum = 255
        Me.tbSolidBrushGreen.Name = "tbSolidBrushGreen"
        Me.tbSolidBrushGreen.Size = New System.Drawing.Size(188, 24)
        Me.tbSolidBrushGreen.TabIndex = 82
        Me.tbSolidBrushGreen.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbSolidBrushBlue
        '
        Me.tbSolidBrushBlue.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbSolidBrushBlue.AutoSize = False
        Me.tbSolidBrushBlue.LargeChange = 1
        Me.tbSolidBrushBlue.Location = New System.Drawing.Point(85, 123)
        Me.tbSolidBrushBlue.Maximum = 255
        Me.tbSolidBrushBlue.Name = "tbSolidBrushBlue"
        Me.tbSolidBrushBlue.Size = New System.Drawing.Size(188, 24)
        Me.tbSolidBrushBlue.TabIndex = 84
        Me.tbSolidBrushBlue.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'pbPreviewSolidBrush
        '
        Me.pbPreviewSolidBrush.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPreviewSolidBrush.Location = New System.Drawing.Point(296, 5)
        Me.pbPreviewSolidBrush.Name = "pbPreviewSolidBrush"
        Me.pbPreviewSolidBrush.Size = New System.Drawing.Size(238, 292)
        Me.pbPreviewSolidBrush.TabIndex = 107
        Me.pbPreviewSolidBrush.TabStop = False
        '
        'lblSolidBrush
        '
        Me.lblSolidBrush.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblSolidBrush.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSolidBrush.Location = New System.Drawing.Point(3, 371)
        Me.lblSolidBrush.Name = "lblSolidBrush"
        Me.lblSolidBrush.Size = New System.Drawing.Size(542, 32)
        Me.lblSolidBrush.TabIndex = 113
        '
        'tpHatchBrush
        '
        Me.tpHatchBrush.BackColor = System.Drawing.SystemColors.Control
        Me.tpHatchBrush.Controls.Add(Me.btnHatchBrushApply)
        Me.tpHatchBrush.Controls.Add(Me.btnHatchBrushCancel)
        Me.tpHatchBrush.Controls.Add(Me.gbPattern)
        Me.tpHatchBrush.Controls.Add(Me.pbPreviewHatchBrush)
        Me.tpHatchBrush.Controls.Add(Me.gbHatchBrushColor)
        Me.tpHatchBrush.Controls.Add(Me.lblHatchBrush)
        Me.tpHatchBrush.Location = New System.Drawing.Point(4, 22)
        Me.tpHatchBrush.Name = "tpHatchBrush"
        Me.tpHatchBrush.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHatchBrush.Size = New System.Drawing.Size(548, 406)
        Me.tpHatchBrush.TabIndex = 1
        Me.tpHatchBrush.Text = "Hatch Brush"
        '
        'btnHatchBrushApply
        '
        Me.btnHatchBrushApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHatchBrushApply.Location = New System.Drawing.Point(381, 374)
        Me.btnHatchBrushApply.Name = "btnHatchBrushApply"
        Me.btnHatchBrushApply.Size = New System.Drawing.Size(159, 25)
        Me.btnHatchBrushApply.TabIndex = 111
        Me.btnHatchBrushApply.Text = "Apply"
        Me.btnHatchBrushApply.UseVisualStyleBackColor = True
        '
        'btnHatchBrushCancel
        '
        Me.btnHatchBrushCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHatchBrushCancel.Location = New System.Drawing.Point(7, 375)
        Me.btnHatchBrushCancel.Name = "btnHatchBrushCancel"
        Me.btnHatchBrushCancel.Size = New System.Drawing.Size(159, 25)
        Me.btnHatchBrushCancel.TabIndex = 112
        Me.btnHatchBrushCancel.Text = "Cancel"
        Me.btnHatchBrushCancel.UseVisualStyleBackColor = True
        '
        'gbPattern
        '
        Me.gbPattern.BackColor = System.Drawing.SystemColors.Control
        Me.gbPattern.Controls.Add(Me.tbHatchBrushPattern)
        Me.gbPattern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPattern.Location = New System.Drawing.Point(6, 247)
        Me.gbPattern.Name = "gbPattern"
        Me.gbPattern.Size = New System.Drawing.Size(280, 60)
        Me.gbPattern.TabIndex = 109
        Me.gbPattern.TabStop = False
        Me.gbPattern.Text = "Pattern: 0"
        '
        'tbHatchBrushPattern
        '
        Me.tbHatchBrushPattern.AutoSize = False
        Me.tbHatchBrushPattern.LargeChange = 1
        Me.tbHatchBrushPattern.Location = New System.Drawing.Point(6, 19)
        Me.tbHatchBrushPattern.Maximum = 52
        Me.tbHatchBrushPattern.Name = "tbHatchBrushPattern"
        Me.tbHatchBrushPattern.Size = New System.Drawing.Size(265, 30)
        Me.tbHatchBrushPattern.TabIndex = 68
        Me.tbHatchBrushPattern.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbHatchBrushPattern.Value = 1
        '
        'pbPreviewHatchBrush
        '
        Me.pbPreviewHatchBrush.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPreviewHatchBrush.Location = New System.Drawing.Point(296, 12)
        Me.pbPreviewHatchBrush.Name = "pbPreviewHatchBrush"
        Me.pbPreviewHatchBrush.Size = New System.Drawing.Size(234, 302)
        Me.pbPreviewHatchBrush.TabIndex = 110
        Me.pbPreviewHatchBrush.TabStop = False
        '
        'gbHatchBrushColor
        '
        Me.gbHatchBrushColor.BackColor = System.Drawing.SystemColors.Control
        Me.gbHatchBrushColor.Controls.Add(Me.lblHatchBrushBlue)
        Me.gbHatchBrushColor.Controls.Add(Me.lblHatchBrushAlpha)
        Me.gbHatchBrushColor.Controls.Add(Me.tbHatchBrushBlue)
        Me.gbHatchBrushColor.Controls.Add(Me.rbHatchBrushColorBackGround)
        Me.gbHatchBrushColor.Controls.Add(Me.lblHatchBrushGreen)
        Me.gbHatchBrushColor.Controls.Add(Me.tbHatchBrushAlpha)
        Me.gbHatchBrushColor.Controls.Add(Me.tbHatchBrushGreen)
        Me.gbHatchBrushColor.Controls.Add(Me.rbHatchBrushColorLines)
        Me.gbHatchBrushColor.Controls.Add(Me.tbHatchBrushRed)
        Me.gbHatchBrushColor.Controls.Add(Me.lblHatchBrushRed)
        Me.gbHatchBrushColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbHatchBrushColor.Location = New System.Drawing.Point(6, 12)
        Me.gbHatchBrushColor.Name = "gbHatchBrushColor"
        Me.gbHatchBrushColor.Size = New System.Drawing.Size(280, 236)
        Me.gbHatchBrushColor.TabIndex = 108
        Me.gbHatchBrushColor.TabStop = False
        Me.gbHatchBrushColor.Text = "Colors"
        '
        'lblHatchBrushBlue
        '
        Me.lblHatchBrushBlue.AutoSize = True
        Me.lblHatchBrushBlue.Location = New System.Drawing.Point(15, 189)
        Me.lblHatchBrushBlue.Name = "lblHatchBrushBlue"
        Me.lblHatchBrushBlue.Size = New System.Drawing.Size(47, 13)
        Me.lblHatchBrushBlue.TabIndex = 85
        Me.lblHatchBrushBlue.Text = "Blue: 0"
        '
        'lblHatchBrushAlpha
        '
        Me.lblHatchBrushAlpha.AutoSize = True
        Me.lblHatchBrushAlpha.Location = New System.Drawing.Point(15, 95)
        Me.lblHatchBrushAlpha.Name = "lblHatchBrushAlpha"
        Me.lblHatchBrushAlpha.Size = New System.Drawing.Size(54, 13)
        Me.lblHatchBrushAlpha.TabIndex = 87
        Me.lblHatchBrushAlpha.Text = "Alpha: 0"
        '
        'tbHatchBrushBlue
        '
        Me.tbHatchBrushBlue.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbHatchBrushBlue.AutoSize = False
        Me.tbHatchBrushBlue.LargeChange = 1
        Me.tbHatchBrushBlue.Location = New System.Drawing.Point(83, 185)
        Me.tbHatchBrushBlue.Maximum = 255
        Me.tbHatchBrushBlue.Name = "tbHatchBrushBlue"
        Me.tbHatchBrushBlue.Size = New System.Drawing.Size(188, 24)
        Me.tbHatchBrushBlue.TabIndex = 84
        Me.tbHatchBrushBlue.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbHatchBrushBlue.Value = 255
        '
        'rbHatchBrushColorBackGround
        '
        Me.rbHatchBrushColorBackGround.BackColor = System.Drawing.Color.Transparent
        Me.rbHatchBrushColorBackGround.Checked = True
        Me.rbHatchBrushColorBackGround.Location = New System.Drawing.Point(21, 57)
        Me.rbHatchBrushColorBackGround.Name = "rbHatchBrushColorBackGround"
        Me.rbHatchBrushColorBackGround.Size = New System.Drawing.Size(99, 18)
        Me.rbHatchBrushColorBackGround.TabIndex = 3
        Me.rbHatchBrushColorBackGround.TabStop = True
        Me.rbHatchBrushColorBackGround.Text = "Filling"
        Me.rbHatchBrushColorBackGround.UseVisualStyleBackColor = False
        '
        'lblHatchBrushGreen
        '
        Me.lblHatchBrushGreen.AutoSize = True
        Me.lblHatchBrushGreen.Location = New System.Drawing.Point(15, 158)
        Me.lblHatchBrushGreen.Name = "lblHatchBrushGreen"
        Me.lblHatchBrushGreen.Size = New System.Drawing.Size(56, 13)
        Me.lblHatchBrushGreen.TabIndex = 83
        Me.lblHatchBrushGreen.Text = "Green: 0"
        '
        'tbHatchBrushAlpha
        '
        Me.tbHatchBrushAlpha.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbHatchBrushAlpha.AutoSize = False
        Me.tbHatchBrushAlpha.LargeChange = 1
        Me.tbHatchBrushAlpha.Location = New System.Drawing.Point(83, 95)
        Me.tbHatchBrushAlpha.Maximum = 255
        Me.tbHatchBrushAlpha.Name = "tbHatchBrushAlpha"
        Me.tbHatchBrushAlpha.Size = New System.Drawing.Size(188, 24)
        Me.tbHatchBrushAlpha.TabIndex = 86
        Me.tbHatchBrushAlpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbHatchBrushAlpha.Value = 255
        '
        'tbHatchBrushGreen
        '
        Me.tbHatchBrushGreen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbHatchBrushGreen.AutoSize = False
        Me.tbHatchBrushGreen.LargeChange = 1
        Me.tbHatchBrushGreen.Location = New System.Drawing.Point(83, 155)
        Me.tbHatchBrushGreen.Maximum = 255
        Me.tbHatchBrushGreen.Name = "tbHatchBrushGreen"
        Me.tbHatchBrushGreen.Size = New System.Drawing.Size(188, 24)
        Me.tbHatchBrushGreen.TabIndex = 82
        Me.tbHatchBrushGreen.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbHatchBrushGreen.Value = 255
        '
        'rbHatchBrushColorLines
        '
        Me.rbHatchBrushColorLines.BackColor = System.Drawing.Color.Transparent
        Me.rbHatchBrushColorLines.Location = New System.Drawing.Point(21, 26)
        Me.rbHatchBrushColorLines.Name = "rbHatchBrushColorLines"
        Me.rbHatchBrushColorLines.Size = New System.Drawing.Size(99, 18)
        Me.rbHatchBrushColorLines.TabIndex = 2
        Me.rbHatchBrushColorLines.Text = "Lines"
        Me.rbHatchBrushColorLines.UseVisualStyleBackColor = False
        '
        'tbHatchBrushRed
        '
        Me.tbHatchBrushRed.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbHatchBrushRed.AutoSize = False
        Me.tbHatchBrushRed.LargeChange = 1
        Me.tbHatchBrushRed.Location = New System.Drawing.Point(83, 125)
        Me.tbHatchBrushRed.Maximum = 255
        Me.tbHatchBrushRed.Name = "tbHatchBrushRed"
        Me.tbHatchBrushRed.Size = New System.Drawing.Size(188, 24)
        Me.tbHatchBrushRed.TabIndex = 80
        Me.tbHatchBrushRed.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbHatchBrushRed.Value = 255
        '
        'lblHatchBrushRed
        '
        Me.lblHatchBrushRed.AutoSize = True
        Me.lblHatchBrushRed.Location = New System.Drawing.Point(15, 125)
        Me.lblHatchBrushRed.Name = "lblHatchBrushRed"
        Me.lblHatchBrushRed.Size = New System.Drawing.Size(45, 13)
        Me.lblHatchBrushRed.TabIndex = 81
        Me.lblHatchBrushRed.Text = "Red: 0"
        '
        'lblHatchBrush
        '
        Me.lblHatchBrush.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblHatchBrush.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHatchBrush.Location = New System.Drawing.Point(3, 371)
        Me.lblHatchBrush.Name = "lblHatchBrush"
        Me.lblHatchBrush.Size = New System.Drawing.Size(542, 32)
        Me.lblHatchBrush.TabIndex = 113
        '
        'tpLinearGradientBrush
        '
        Me.tpLinearGradientBrush.BackColor = System.Drawing.SystemColors.Control
        Me.tpLinearGradientBrush.Controls.Add(Me.btnLinearGradientBrushApply)
        Me.tpLinearGradientBrush.Controls.Add(Me.btnLinearGradientBrushCancel)
        Me.tpLinearGradientBrush.Controls.Add(Me.gbLinearGradientBrushRepeat)
        Me.tpLinearGradientBrush.Controls.Add(Me.gbLinearGradientBrushDirectionColors)
        Me.tpLinearGradientBrush.Controls.Add(Me.pbLinearGradientBrushPreview)
        Me.tpLinearGradientBrush.Controls.Add(Me.lblLinearGradientBrush)
        Me.tpLinearGradientBrush.Location = New System.Drawing.Point(4, 22)
        Me.tpLinearGradientBrush.Name = "tpLinearGradientBrush"
        Me.tpLinearGradientBrush.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLinearGradientBrush.Size = New System.Drawing.Size(548, 406)
        Me.tpLinearGradientBrush.TabIndex = 2
        Me.tpLinearGradientBrush.Text = "Linear Gradient Brush"
        '
        'btnLinearGradientBrushApply
        '
        Me.btnLinearGradientBrushApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinearGradientBrushApply.Location = New System.Drawing.Point(381, 374)
        Me.btnLinearGradientBrushApply.Name = "btnLinearGradientBrushApply"
        Me.btnLinearGradientBrushApply.Size = New System.Drawing.Size(159, 25)
        Me.btnLinearGradientBrushApply.TabIndex = 112
        Me.btnLinearGradientBrushApply.Text = "Apply"
        Me.btnLinearGradientBrushApply.UseVisualStyleBackColor = True
        '
        'btnLinearGradientBrushCancel
        '
        Me.btnLinearGradientBrushCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinearGradientBrushCancel.Location = New System.Drawing.Point(7, 375)
        Me.btnLinearGradientBrushCancel.Name = "btnLinearGradientBrushCancel"
        Me.btnLinearGradientBrushCancel.Size = New System.Drawing.Size(159, 25)
        Me.btnLinearGradientBrushCancel.TabIndex = 113
        Me.btnLinearGradientBrushCancel.Text = "Cancel"
        Me.btnLinearGradientBrushCancel.UseVisualStyleBackColor = True
        '
        'gbLinearGradientBrushRepeat
        '
        Me.gbLinearGradientBrushRepeat.BackColor = System.Drawing.SystemColors.Control
        Me.gbLinearGradientBrushRepeat.Controls.Add(Me.lblLinearGradientBrushRepeat)
        Me.gbLinearGradientBrushRepeat.Controls.Add(Me.tbLinearGradientBrushRepeat)
        Me.gbLinearGradientBrushRepeat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLinearGradientBrushRepeat.Location = New System.Drawing.Point(7, 298)
        Me.gbLinearGradientBrushRepeat.Name = "gbLinearGradientBrushRepeat"
        Me.gbLinearGradientBrushRepeat.Size = New System.Drawing.Size(262, 58)
        Me.gbLinearGradientBrushRepeat.TabIndex = 111
        Me.gbLinearGradientBrushRepeat.TabStop = False
        Me.gbLinearGradientBrushRepeat.Text = "Repeat"
        '
        'lblLinearGradientBrushRepeat
        '
        Me.lblLinearGradientBrushRepeat.AutoSize = True
        Me.lblLinearGradientBrushRepeat.Location = New System.Drawing.Point(13, 26)
        Me.lblLinearGradientBrushRepeat.Name = "lblLinearGradientBrushRepeat"
        Me.lblLinearGradientBrushRepeat.Size = New System.Drawing.Size(14, 13)
        Me.lblLinearGradientBrushRepeat.TabIndex = 91
        Me.lblLinearGradientBrushRepeat.Text = "1"
        '
        'tbLinearGradientBrushRepeat
        '
        Me.tbLinearGradientBrushRepeat.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbLinearGradientBrushRepeat.AutoSize = False
        Me.tbLinearGradientBrushRepeat.LargeChange = 1
        Me.tbLinearGradientBrushRepeat.Location = New System.Drawing.Point(33, 26)
        Me.tbLinearGradientBrushRepeat.Maximum = 50
        Me.tbLinearGradientBrushRepeat.Minimum = 1
        Me.tbLinearGradientBrushRepeat.Name = "tbLinearGradientBrushRepeat"
        Me.tbLinearGradientBrushRepeat.Size = New System.Drawing.Size(217, 24)
        Me.tbLinearGradientBrushRepeat.TabIndex = 90
        Me.tbLinearGradientBrushRepeat.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbLinearGradientBrushRepeat.Value = 1
        '
        'gbLinearGradientBrushDirectionColors
        '
        Me.gbLinearGradientBrushDirectionColors.Controls.Add(Me.gbLinearGradientBrushColors)
        Me.gbLinearGradientBrushDirectionColors.Controls.Add(Me.gbLinearGradientBrushDirection)
        Me.gbLinearGradientBrushDirectionColors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLinearGradientBrushDirectionColors.Location = New System.Drawing.Point(6, -1)
        Me.gbLinearGradientBrushDirectionColors.Name = "gbLinearGradientBrushDirectionColors"
        Me.gbLinearGradientBrushDirectionColors.Size = New System.Drawing.Size(265, 274)
        Me.gbLinearGradientBrushDirectionColors.TabIndex = 110
        Me.gbLinearGradientBrushDirectionColors.TabStop = False
        Me.gbLinearGradientBrushDirectionColors.Text = "Colors"
        '
        'gbLinearGradientBrushColors
        '
        Me.gbLinearGradientBrushColors.BackColor = System.Drawing.SystemColors.Control
        Me.gbLinearGradientBrushColors.Controls.Add(Me.lblLinearGradientBrushAlpha)
        Me.gbLinearGradientBrushColors.Controls.Add(Me.rbLinearGradientBrushStart)
        Me.gbLinearGradientBrushColors.Controls.Add(Me.rbLinearGradientBrushEnd)
        Me.gbLinearGradientBrushColors.Controls.Add(Me.tbLinearGradientBrushAlpha)
        Me.gbLinearGradientBrushColors.Controls.Add(Me.lblLinearGradientBrushRed)
        Me.gbLinearGradientBrushColors.Controls.Add(Me.lblLinearGradientBrushBlue)
        Me.gbLinearGradientBrushColors.Controls.Add(Me.tbLinearGradientBrushGreen)
        Me.gbLinearGradientBrushColors.Controls.Add(Me.tbLinearGradientBrushRed)
        Me.gbLinearGradientBrushColors.Controls.Add(Me.tbLinearGradientBrushBlue)
        Me.gbLinearGradientBrushColors.Controls.Add(Me.lblLinearGradientBrushGreen)
        Me.gbLinearGradientBrushColors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLinearGradientBrushColors.Location = New System.Drawing.Point(10, 99)
        Me.gbLinearGradientBrushColors.Name = "gbLinearGradientBrushColors"
        Me.gbLinearGradientBrushColors.Size = New System.Drawing.Size(249, 166)
        Me.gbLinearGradientBrushColors.TabIndex = 82
        Me.gbLinearGradientBrushColors.TabStop = False
        Me.gbLinearGradientBrushColors.Text = "Colors"
        '
        'lblLinearGradientBrushAlpha
        '
        Me.lblLinearGradientBrushAlpha.AutoSize = True
        Me.lblLinearGradientBrushAlpha.Location = New System.Drawing.Point(6, 50)
        Me.lblLinearGradientBrushAlpha.Name = "lblLinearGradientBrushAlpha"
        Me.lblLinearGradientBrushAlpha.Size = New System.Drawing.Size(54, 13)
        Me.lblLinearGradientBrushAlpha.TabIndex = 89
        Me.lblLinearGradientBrushAlpha.Text = "Alpha: 0"
        '
        'rbLinearGradientBrushStart
        '
        Me.rbLinearGradientBrushStart.AutoSize = True
        Me.rbLinearGradientBrushStart.BackColor = System.Drawing.Color.Transparent
        Me.rbLinearGradientBrushStart.Checked = True
        Me.rbLinearGradientBrushStart.Location = New System.Drawing.Point(17, 19)
        Me.rbLinearGradientBrushStart.Name = "rbLinearGradientBrushStart"
        Me.rbLinearGradientBrushStart.Size = New System.Drawing.Size(52, 17)
        Me.rbLinearGradientBrushStart.TabIndex = 81
        Me.rbLinearGradientBrushStart.TabStop = True
        Me.rbLinearGradientBrushStart.Text = "Start"
        Me.rbLinearGradientBrushStart.UseVisualStyleBackColor = False
        '
        'rbLinearGradientBrushEnd
        '
        Me.rbLinearGradientBrushEnd.AutoSize = True
        Me.rbLinearGradientBrushEnd.BackColor = System.Drawing.Color.Transparent
        Me.rbLinearGradientBrushEnd.Location = New System.Drawing.Point(122, 19)
        Me.rbLinearGradientBrushEnd.Name = "rbLinearGradientBrushEnd"
        Me.rbLinearGradientBrushEnd.Size = New System.Drawing.Size(47, 17)
        Me.rbLinearGradientBrushEnd.TabIndex = 80
        Me.rbLinearGradientBrushEnd.Text = "End"
        Me.rbLinearGradientBrushEnd.UseVisualStyleBackColor = False
        '
        'tbLinearGradientBrushAlpha
        '
        Me.tbLinearGradientBrushAlpha.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbLinearGradientBrushAlpha.AutoSize = False
        Me.tbLinearGradientBrushAlpha.LargeChange = 1
        Me.tbLinearGradientBrushAlpha.Location = New System.Drawing.Point(79, 47)
        Me.tbLinearGradientBrushAlpha.Maximum = 255
        Me.tbLinearGradientBrushAlpha.Name = "tbLinearGradientBrushAlpha"
        Me.tbLinearGradientBrushAlpha.Size = New System.Drawing.Size(164, 24)
        Me.tbLinearGradientBrushAlpha.TabIndex = 88
        Me.tbLinearGradientBrushAlpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbLinearGradientBrushAlpha.Value = 255
        '
        'lblLinearGradientBrushRed
        '
        Me.lblLinearGradientBrushRed.AutoSize = True
        Me.lblLinearGradientBrushRed.Location = New System.Drawing.Point(6, 77)
        Me.lblLinearGradientBrushRed.Name = "lblLinearGradientBrushRed"
        Me.lblLinearGradientBrushRed.Size = New System.Drawing.Size(45, 13)
        Me.lblLinearGradientBrushRed.TabIndex = 75
        Me.lblLinearGradientBrushRed.Text = "Red: 0"
        '
        'lblLinearGradientBrushBlue
        '
        Me.lblLinearGradientBrushBlue.AutoSize = True
        Me.lblLinearGradientBrushBlue.Location = New System.Drawing.Point(6, 134)
        Me.lblLinearGradientBrushBlue.Name = "lblLinearGradientBrushBlue"
        Me.lblLinearGradientBrushBlue.Size = New System.Drawing.Size(47, 13)
        Me.lblLinearGradientBrushBlue.TabIndex = 79
        Me.lblLinearGradientBrushBlue.Text = "Blue: 0"
        '
        'tbLinearGradientBrushGreen
        '
        Me.tbLinearGradientBrushGreen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbLinearGradientBrushGreen.AutoSize = False
        Me.tbLinearGradientBrushGreen.LargeChange = 1
        Me.tbLinearGradientBrushGreen.Location = New System.Drawing.Point(79, 100)
        Me.tbLinearGradientBrushGreen.Maximum = 255
        Me.tbLinearGradientBrushGreen.Name = "tbLinearGradientBrushGreen"
        Me.tbLinearGradientBrushGreen.Size = New System.Drawing.Size(164, 24)
        Me.tbLinearGradientBrushGreen.TabIndex = 76
        Me.tbLinearGradientBrushGreen.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbLinearGradientBrushGreen.Value = 255
        '
        'tbLinearGradientBrushRed
        '
        Me.tbLinearGradientBrushRed.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbLinearGradientBrushRed.AutoSize = False
        Me.tbLinearGradientBrushRed.LargeChange = 1
        Me.tbLinearGradientBrushRed.Location = New System.Drawing.Point(79, 74)
        Me.tbLinearGradientBrushRed.Maximum = 255
        Me.tbLinearGradientBrushRed.Name = "tbLinearGradientBrushRed"
        Me.tbLinearGradientBrushRed.Size = New System.Drawing.Size(164, 24)
        Me.tbLinearGradientBrushRed.TabIndex = 74
        Me.tbLinearGradientBrushRed.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbLinearGradientBrushRed.Value = 255
        '
        'tbLinearGradientBrushBlue
        '
        Me.tbLinearGradientBrushBlue.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbLinearGradientBrushBlue.AutoSize = False
        Me.tbLinearGradientBrushBlue.LargeChange = 1
        Me.tbLinearGradientBrushBlue.Location = New System.Drawing.Point(79, 127)
        Me.tbLinearGradientBrushBlue.Maximum = 255
        Me.tbLinearGradientBrushBlue.Name = "tbLinearGradientBrushBlue"
        Me.tbLinearGradientBrushBlue.Size = New System.Drawing.Size(164, 24)
        Me.tbLinearGradientBrushBlue.TabIndex = 78
        Me.tbLinearGradientBrushBlue.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbLinearGradientBrushBlue.Value = 255
        '
        'lblLinearGradientBrushGreen
        '
        Me.lblLinearGradientBrushGreen.AutoSize = True
        Me.lblLinearGradientBrushGreen.Location = New System.Drawing.Point(6, 104)
        Me.lblLinearGradientBrushGreen.Name = "lblLinearGradientBrushGreen"
        Me.lblLinearGradientBrushGreen.Size = New System.Drawing.Size(56, 13)
        Me.lblLinearGradientBrushGreen.TabIndex = 77
        Me.lblLinearGradientBrushGreen.Text = "Green: 0"
        '
        'gbLinearGradientBrushDirection
        '
        Me.gbLinearGradientBrushDirection.BackColor = System.Drawing.SystemColors.Control
        Me.gbLinearGradientBrushDirection.Controls.Add(Me.rbLinearGradientBrushDiagonal)
        Me.gbLinearGradientBrushDirection.Controls.Add(Me.rbLinearGradientBrushHorizontal)
        Me.gbLinearGradientBrushDirection.Controls.Add(Me.rbLinearGradientBrushVertical)
        Me.gbLinearGradientBrushDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLinearGradientBrushDirection.Location = New System.Drawing.Point(10, 19)
        Me.gbLinearGradientBrushDirection.Name = "gbLinearGradientBrushDirection"
        Me.gbLinearGradientBrushDirection.Size = New System.Drawing.Size(249, 74)
        Me.gbLinearGradientBrushDirection.TabIndex = 81
        Me.gbLinearGradientBrushDirection.TabStop = False
        Me.gbLinearGradientBrushDirection.Text = "Direction"
        '
        'rbLinearGradientBrushDiagonal
        '
        Me.rbLinearGradientBrushDiagonal.AutoSize = True
        Me.rbLinearGradientBrushDiagonal.BackColor = System.Drawing.Color.Transparent
        Me.rbLinearGradientBrushDiagonal.Location = New System.Drawing.Point(17, 43)
        Me.rbLinearGradientBrushDiagonal.Name = "rbLinearGradientBrushDiagonal"
        Me.rbLinearGradientBrushDiagonal.Size = New System.Drawing.Size(75, 17)
        Me.rbLinearGradientBrushDiagonal.TabIndex = 3
        Me.rbLinearGradientBrushDiagonal.Text = "Diagonal"
        Me.rbLinearGradientBrushDiagonal.UseVisualStyleBackColor = False
        '
        'rbLinearGradientBrushHorizontal
        '
        Me.rbLinearGradientBrushHorizontal.BackColor = System.Drawing.Color.Transparent
        Me.rbLinearGradientBrushHorizontal.Checked = True
        Me.rbLinearGradientBrushHorizontal.Location = New System.Drawing.Point(17, 19)
        Me.rbLinearGradientBrushHorizontal.Name = "rbLinearGradientBrushHorizontal"
        Me.rbLinearGradientBrushHorizontal.Size = New System.Drawing.Size(99, 18)
        Me.rbLinearGradientBrushHorizontal.TabIndex = 1
        Me.rbLinearGradientBrushHorizontal.TabStop = True
        Me.rbLinearGradientBrushHorizontal.Text = "Horizontal"
        Me.rbLinearGradientBrushHorizontal.UseVisualStyleBackColor = False
        '
        'rbLinearGradientBrushVertical
        '
        Me.rbLinearGradientBrushVertical.AutoSize = True
        Me.rbLinearGradientBrushVertical.BackColor = System.Drawing.Color.Transparent
        Me.rbLinearGradientBrushVertical.Location = New System.Drawing.Point(122, 20)
        Me.rbLinearGradientBrushVertical.Name = "rbLinearGradientBrushVertical"
        Me.rbLinearGradientBrushVertical.Size = New System.Drawing.Size(68, 17)
        Me.rbLinearGradientBrushVertical.TabIndex = 5
        Me.rbLinearGradientBrushVertical.Text = "Vertical"
        Me.rbLinearGradientBrushVertical.UseVisualStyleBackColor = False
        '
        'pbLinearGradientBrushPreview
        '
        Me.pbLinearGradientBrushPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbLinearGradientBrushPreview.Location = New System.Drawing.Point(277, 5)
        Me.pbLinearGradientBrushPreview.Name = "pbLinearGradientBrushPreview"
        Me.pbLinearGradientBrushPreview.Size = New System.Drawing.Size(257, 351)
        Me.pbLinearGradientBrushPreview.TabIndex = 109
        Me.pbLinearGradientBrushPreview.TabStop = False
        '
        'lblLinearGradientBrush
        '
        Me.lblLinearGradientBrush.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblLinearGradientBrush.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLinearGradientBrush.Location = New System.Drawing.Point(3, 371)
        Me.lblLinearGradientBrush.Name = "lblLinearGradientBrush"
        Me.lblLinearGradientBrush.Size = New System.Drawing.Size(542, 32)
        Me.lblLinearGradientBrush.TabIndex = 114
        '
        'tpPathGradientBrush
        '
        Me.tpPathGradientBrush.BackColor = System.Drawing.SystemColors.Control
        Me.tpPathGradientBrush.Controls.Add(Me.btnPathGradientBrushApply)
        Me.tpPathGradientBrush.Controls.Add(Me.btnPathGradientBrushCancel)
        Me.tpPathGradientBrush.Controls.Add(Me.GroupBox1)
        Me.tpPathGradientBrush.Controls.Add(Me.gbColor)
        Me.tpPathGradientBrush.Controls.Add(Me.pbPathGradientBrushPreview)
        Me.tpPathGradientBrush.Controls.Add(Me.lblPathGradientBrush)
        Me.tpPathGradientBrush.Location = New System.Drawing.Point(4, 22)
        Me.tpPathGradientBrush.Name = "tpPathGradientBrush"
        Me.tpPathGradientBrush.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPathGradientBrush.Size = New System.Drawing.Size(548, 406)
        Me.tpPathGradientBrush.TabIndex = 3
        Me.tpPathGradientBrush.Text = "Path Gradient Brush"
        '
        'btnPathGradientBrushApply
        '
        Me.btnPathGradientBrushApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPathGradientBrushApply.Location = New System.Drawing.Point(381, 374)
        Me.btnPathGradientBrushApply.Name = "btnPathGradientBrushApply"
        Me.btnPathGradientBrushApply.Size = New System.Drawing.Size(159, 25)
        Me.btnPathGradientBrushApply.TabIndex = 113
        Me.btnPathGradientBrushApply.Text = "Apply"
        Me.btnPathGradientBrushApply.UseVisualStyleBackColor = True
        '
        'btnPathGradientBrushCancel
        '
        Me.btnPathGradientBrushCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPathGradientBrushCancel.Location = New System.Drawing.Point(7, 375)
        Me.btnPathGradientBrushCancel.Name = "btnPathGradientBrushCancel"
        Me.btnPathGradientBrushCancel.Size = New System.Drawing.Size(159, 25)
        Me.btnPathGradientBrushCancel.TabIndex = 114
        Me.btnPathGradientBrushCancel.Text = "Cancel"
        Me.btnPathGradientBrushCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.lblPathGradientBrushTile)
        Me.GroupBox1.Controls.Add(Me.tbPathGradientBrushTile)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 285)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 65)
        Me.GroupBox1.TabIndex = 112
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tile"
        '
        'lblPathGradientBrushTile
        '
        Me.lblPathGradientBrushTile.AutoSize = True
        Me.lblPathGradientBrushTile.Location = New System.Drawing.Point(13, 25)
        Me.lblPathGradientBrushTile.Name = "lblPathGradientBrushTile"
        Me.lblPathGradientBrushTile.Size = New System.Drawing.Size(14, 13)
        Me.lblPathGradientBrushTile.TabIndex = 91
        Me.lblPathGradientBrushTile.Text = "1"
        '
        'tbPathGradientBrushTile
        '
        Me.tbPathGradientBrushTile.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbPathGradientBrushTile.AutoSize = False
        Me.tbPathGradientBrushTile.LargeChange = 1
        Me.tbPathGradientBrushTile.Location = New System.Drawing.Point(74, 21)
        Me.tbPathGradientBrushTile.Maximum = 50
        Me.tbPathGradientBrushTile.Minimum = 1
        Me.tbPathGradientBrushTile.Name = "tbPathGradientBrushTile"
        Me.tbPathGradientBrushTile.Size = New System.Drawing.Size(164, 24)
        Me.tbPathGradientBrushTile.TabIndex = 90
        Me.tbPathGradientBrushTile.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbPathGradientBrushTile.Value = 1
        '
        'gbColor
        '
        Me.gbColor.BackColor = System.Drawing.SystemColors.Control
        Me.gbColor.Controls.Add(Me.lblPathGradientBrushAlpha)
        Me.gbColor.Controls.Add(Me.rbPathGradientBrushBottom)
        Me.gbColor.Controls.Add(Me.tbPathGradientBrushAlpha)
        Me.gbColor.Controls.Add(Me.rbPathGradientBrushRight)
        Me.gbColor.Controls.Add(Me.lblPathGradientBrushBlue)
        Me.gbColor.Controls.Add(Me.rbPathGradientBrushTop)
        Me.gbColor.Controls.Add(Me.tbPathGradientBrushBlue)
        Me.gbColor.Controls.Add(Me.rbPathGradientBrushLeft)
        Me.gbColor.Controls.Add(Me.lblPathGradientBrushGreen)
        Me.gbColor.Controls.Add(Me.rbPathGradientBrushCenter)
        Me.gbColor.Controls.Add(Me.tbPathGradientBrushGreen)
        Me.gbColor.Controls.Add(Me.tbPathGradientBrushRed)
        Me.gbColor.Controls.Add(Me.lblPathGradientBrushRed)
        Me.gbColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbColor.Location = New System.Drawing.Point(8, 2)
        Me.gbColor.Name = "gbColor"
        Me.gbColor.Size = New System.Drawing.Size(253, 282)
        Me.gbColor.TabIndex = 111
        Me.gbColor.TabStop = False
        Me.gbColor.Text = "Colors"
        '
        'lblPathGradientBrushAlpha
        '
        Me.lblPathGradientBrushAlpha.AutoSize = True
        Me.lblPathGradientBrushAlpha.Location = New System.Drawing.Point(9, 140)
        Me.lblPathGradientBrushAlpha.Name = "lblPathGradientBrushAlpha"
        Me.lblPathGradientBrushAlpha.Size = New System.Drawing.Size(54, 13)
        Me.lblPathGradientBrushAlpha.TabIndex = 91
        Me.lblPathGradientBrushAlpha.Text = "Alpha: 0"
        '
        'rbPathGradientBrushBottom
        '
        Me.rbPathGradientBrushBottom.AutoSize = True
        Me.rbPathGradientBrushBottom.Location = New System.Drawing.Point(111, 90)
        Me.rbPathGradientBrushBottom.Name = "rbPathGradientBrushBottom"
        Me.rbPathGradientBrushBottom.Size = New System.Drawing.Size(64, 17)
        Me.rbPathGradientBrushBottom.TabIndex = 4
        Me.rbPathGradientBrushBottom.Tag = "0"
        Me.rbPathGradientBrushBottom.Text = "Bottom"
        Me.rbPathGradientBrushBottom.UseVisualStyleBackColor = True
        '
        'tbPathGradientBrushAlpha
        '
        Me.tbPathGradientBrushAlpha.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbPathGradientBrushAlpha.AutoSize = False
        Me.tbPathGradientBrushAlpha.LargeChange = 1
        Me.tbPathGradientBrushAlpha.Location = New System.Drawing.Point(77, 142)
        Me.tbPathGradientBrushAlpha.Maximum = 255
        Me.tbPathGradientBrushAlpha.Name = "tbPathGradientBrushAlpha"
        Me.tbPathGradientBrushAlpha.Size = New System.Drawing.Size(159, 24)
        Me.tbPathGradientBrushAlpha.TabIndex = 90
        Me.tbPathGradientBrushAlpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbPathGradientBrushAlpha.Value = 255
        '
        'rbPathGradientBrushRight
        '
        Me.rbPathGradientBrushRight.AutoSize = True
        Me.rbPathGradientBrushRight.Location = New System.Drawing.Point(111, 67)
        Me.rbPathGradientBrushRight.Name = "rbPathGradientBrushRight"
        Me.rbPathGradientBrushRight.Size = New System.Drawing.Size(55, 17)
        Me.rbPathGradientBrushRight.TabIndex = 3
        Me.rbPathGradientBrushRight.Tag = "0"
        Me.rbPathGradientBrushRight.Text = "Right"
        Me.rbPathGradientBrushRight.UseVisualStyleBackColor = True
        '
        'lblPathGradientBrushBlue
        '
        Me.lblPathGradientBrushBlue.AutoSize = True
        Me.lblPathGradientBrushBlue.Location = New System.Drawing.Point(9, 226)
        Me.lblPathGradientBrushBlue.Name = "lblPathGradientBrushBlue"
        Me.lblPathGradientBrushBlue.Size = New System.Drawing.Size(47, 13)
        Me.lblPathGradientBrushBlue.TabIndex = 72
        Me.lblPathGradientBrushBlue.Text = "Blue: 0"
        '
        'rbPathGradientBrushTop
        '
        Me.rbPathGradientBrushTop.AutoSize = True
        Me.rbPathGradientBrushTop.Location = New System.Drawing.Point(111, 44)
        Me.rbPathGradientBrushTop.Name = "rbPathGradientBrushTop"
        Me.rbPathGradientBrushTop.Size = New System.Drawing.Size(47, 17)
        Me.rbPathGradientBrushTop.TabIndex = 2
        Me.rbPathGradientBrushTop.Tag = "0"
        Me.rbPathGradientBrushTop.Text = "Top"
        Me.rbPathGradientBrushTop.UseVisualStyleBackColor = True
        '
        'tbPathGradientBrushBlue
        '
        Me.tbPathGradientBrushBlue.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbPathGradientBrushBlue.AutoSize = False
        Me.tbPathGradientBrushBlue.LargeChange = 1
        Me.tbPathGradientBrushBlue.Location = New System.Drawing.Point(77, 232)
        Me.tbPathGradientBrushBlue.Maximum = 255
        Me.tbPathGradientBrushBlue.Name = "tbPathGradientBrushBlue"
        Me.tbPathGradientBrushBlue.Size = New System.Drawing.Size(159, 24)
        Me.tbPathGradientBrushBlue.TabIndex = 71
        Me.tbPathGradientBrushBlue.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'rbPathGradientBrushLeft
        '
        Me.rbPathGradientBrushLeft.AutoSize = True
        Me.rbPathGradientBrushLeft.Location = New System.Drawing.Point(111, 21)
        Me.rbPathGradientBrushLeft.Name = "rbPathGradientBrushLeft"
        Me.rbPathGradientBrushLeft.Size = New System.Drawing.Size(47, 17)
        Me.rbPathGradientBrushLeft.TabIndex = 1
        Me.rbPathGradientBrushLeft.Tag = "0"
        Me.rbPathGradientBrushLeft.Text = "Left"
        Me.rbPathGradientBrushLeft.UseVisualStyleBackColor = True
        '
        'lblPathGradientBrushGreen
        '
        Me.lblPathGradientBrushGreen.AutoSize = True
        Me.lblPathGradientBrushGreen.Location = New System.Drawing.Point(9, 200)
        Me.lblPathGradientBrushGreen.Name = "lblPathGradientBrushGreen"
        Me.lblPathGradientBrushGreen.Size = New System.Drawing.Size(56, 13)
        Me.lblPathGradientBrushGreen.TabIndex = 70
        Me.lblPathGradientBrushGreen.Text = "Green: 0"
        '
        'rbPathGradientBrushCenter
        '
        Me.rbPathGradientBrushCenter.AutoSize = True
        Me.rbPathGradientBrushCenter.Checked = True
        Me.rbPathGradientBrushCenter.Location = New System.Drawing.Point(16, 21)
        Me.rbPathGradientBrushCenter.Name = "rbPathGradientBrushCenter"
        Me.rbPathGradientBrushCenter.Size = New System.Drawing.Size(62, 17)
        Me.rbPathGradientBrushCenter.TabIndex = 0
        Me.rbPathGradientBrushCenter.TabStop = True
        Me.rbPathGradientBrushCenter.Tag = "0"
        Me.rbPathGradientBrushCenter.Text = "Center"
        Me.rbPathGradientBrushCenter.UseVisualStyleBackColor = True
        '
        'tbPathGradientBrushGreen
        '
        Me.tbPathGradientBrushGreen.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbPathGradientBrushGreen.AutoSize = False
        Me.tbPathGradientBrushGreen.LargeChange = 1
        Me.tbPathGradientBrushGreen.Location = New System.Drawing.Point(77, 202)
        Me.tbPathGradientBrushGreen.Maximum = 255
        Me.tbPathGradientBrushGreen.Name = "tbPathGradientBrushGreen"
        Me.tbPathGradientBrushGreen.Size = New System.Drawing.Size(159, 24)
        Me.tbPathGradientBrushGreen.TabIndex = 69
        Me.tbPathGradientBrushGreen.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tbPathGradientBrushRed
        '
        Me.tbPathGradientBrushRed.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tbPathGradientBrushRed.AutoSize = False
        Me.tbPathGradientBrushRed.LargeChange = 1
        Me.tbPathGradientBrushRed.Location = New System.Drawing.Point(77, 172)
        Me.tbPathGradientBrushRed.Maximum = 255
        Me.tbPathGradientBrushRed.Name = "tbPathGradientBrushRed"
        Me.tbPathGradientBrushRed.Size = New System.Drawing.Size(159, 24)
        Me.tbPathGradientBrushRed.TabIndex = 67
        Me.tbPathGradientBrushRed.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblPathGradientBrushRed
        '
        Me.lblPathGradientBrushRed.AutoSize = True
        Me.lblPathGradientBrushRed.Location = New System.Drawing.Point(9, 170)
        Me.lblPathGradientBrushRed.Name = "lblPathGradientBrushRed"
        Me.lblPathGradientBrushRed.Size = New System.Drawing.Size(45, 13)
        Me.lblPathGradientBrushRed.TabIndex = 68
        Me.lblPathGradientBrushRed.Text = "Red: 0"
        '
        'pbPathGradientBrushPreview
        '
        Me.pbPathGradientBrushPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPathGradientBrushPreview.Location = New System.Drawing.Point(271, 2)
        Me.pbPathGradientBrushPreview.Name = "pbPathGradientBrushPreview"
        Me.pbPathGradientBrushPreview.Size = New System.Drawing.Size(263, 348)
        Me.pbPathGradientBrushPreview.TabIndex = 110
        Me.pbPathGradientBrushPreview.TabStop = False
        '
        'lblPathGradientBrush
        '
        Me.lblPathGradientBrush.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblPathGradientBrush.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPathGradientBrush.Location = New System.Drawing.Point(3, 371)
        Me.lblPathGradientBrush.Name = "lblPathGradientBrush"
        Me.lblPathGradientBrush.Size = New System.Drawing.Size(542, 32)
        Me.lblPathGradientBrush.TabIndex = 115
        '
        'tpUserDefinedBrush
        '
        Me.tpUserDefinedBrush.BackColor = System.Drawing.SystemColors.Control
        Me.tpUserDefinedBrush.Controls.Add(Me.btnUserDefinedBrushCancel)
        Me.tpUserDefinedBrush.Controls.Add(Me.btnUserDefinedBrushApply)
        Me.tpUserDefinedBrush.Controls.Add(Me.pbPapyrus)
        Me.tpUserDefinedBrush.Controls.Add(Me.lblPreviewGlyph)
        Me.tpUserDefinedBrush.Controls.Add(Me.pbUserDefinedBrushPreview)
        Me.tpUserDefinedBrush.Controls.Add(Me.btnNewImage)
        Me.tpUserDefinedBrush.Controls.Add(Me.pnlUserdefined)
        Me.tpUserDefinedBrush.Controls.Add(Me.lblUserDefined)
        Me.tpUserDefinedBrush.Location = New System.Drawing.Point(4, 22)
        Me.tpUserDefinedBrush.Name = "tpUserDefinedBrush"
        Me.tpUserDefinedBrush.Padding = New System.Windows.Forms.Padding(3)
        Me.tpUserDefinedBrush.Size = New System.Drawing.Size(548, 406)
        Me.tpUserDefinedBrush.TabIndex = 4
        Me.tpUserDefinedBrush.Text = "User Defined Brush"
        '
        'btnUserDefinedBrushCancel
        '
        Me.btnUserDefinedBrushCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUserDefinedBrushCancel.Location = New System.Drawing.Point(7, 375)
        Me.btnUserDefinedBrushCancel.Name = "btnUserDefinedBrushCancel"
        Me.btnUserDefinedBrushCancel.Size = New System.Drawing.Size(159, 25)
        Me.btnUserDefinedBrushCancel.TabIndex = 115
        Me.btnUserDefinedBrushCancel.Text = "Cancel"
        Me.btnUserDefinedBrushCancel.UseVisualStyleBackColor = True
        '
        'btnUserDefinedBrushApply
        '
        Me.btnUserDefinedBrushApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUserDefinedBrushApply.Location = New System.Drawing.Point(381, 374)
        Me.btnUserDefinedBrushApply.Name = "btnUserDefinedBrushApply"
        Me.btnUserDefinedBrushApply.Size = New System.Drawing.Size(159, 25)
        Me.btnUserDefinedBrushApply.TabIndex = 111
        Me.btnUserDefinedBrushApply.Text = "Apply"
        Me.btnUserDefinedBrushApply.UseVisualStyleBackColor = True
        '
        'pbPapyrus
        '
        Me.pbPapyrus.Image = CType(resources.GetObject("pbPapyrus.Image"), System.Drawing.Image)
        Me.pbPapyrus.Location = New System.Drawing.Point(417, 227)
        Me.pbPapyrus.Name = "pbPapyrus"
        Me.pbPapyrus.Size = New System.Drawing.Size(125, 128)
        Me.pbPapyrus.TabIndex = 116
        Me.pbPapyrus.TabStop = False
        Me.pbPapyrus.Visible = False
        '
        'lblPreviewGlyph
        '
        Me.lblPreviewGlyph.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPreviewGlyph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPreviewGlyph.Location = New System.Drawing.Point(413, 6)
        Me.lblPreviewGlyph.Name = "lblPreviewGlyph"
        Me.lblPreviewGlyph.Size = New System.Drawing.Size(130, 18)
        Me.lblPreviewGlyph.TabIndex = 114
        Me.lblPreviewGlyph.Text = "Preview"
        Me.lblPreviewGlyph.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbUserDefinedBrushPreview
        '
        Me.pbUserDefinedBrushPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbUserDefinedBrushPreview.Location = New System.Drawing.Point(413, 27)
        Me.pbUserDefinedBrushPreview.Name = "pbUserDefinedBrushPreview"
        Me.pbUserDefinedBrushPreview.Size = New System.Drawing.Size(130, 130)
        Me.pbUserDefinedBrushPreview.TabIndex = 113
        Me.pbUserDefinedBrushPreview.TabStop = False
        '
        'btnNewImage
        '
        Me.btnNewImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewImage.Location = New System.Drawing.Point(413, 163)
        Me.btnNewImage.Name = "btnNewImage"
        Me.btnNewImage.Size = New System.Drawing.Size(130, 25)
        Me.btnNewImage.TabIndex = 112
        Me.btnNewImage.Text = "Import Image"
        Me.btnNewImage.UseVisualStyleBackColor = True
        '
        'pnlUserdefined
        '
        Me.pnlUserdefined.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlUserdefined.Controls.Add(Me.pbUserDefined)
        Me.pnlUserdefined.Controls.Add(Me.vscUserDefined)
        Me.pnlUserdefined.Location = New System.Drawing.Point(11, 2)
        Me.pnlUserdefined.Name = "pnlUserdefined"
        Me.pnlUserdefined.Size = New System.Drawing.Size(390, 356)
        Me.pnlUserdefined.TabIndex = 110
        '
        'pbUserDefined
        '
        Me.pbUserDefined.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.pbUserDefined.Location = New System.Drawing.Point(3, 3)
        Me.pbUserDefined.Name = "pbUserDefined"
        Me.pbUserDefined.Size = New System.Drawing.Size(362, 348)
        Me.pbUserDefined.TabIndex = 66
        Me.pbUserDefined.TabStop = False
        '
        'vscUserDefined
        '
        Me.vscUserDefined.Location = New System.Drawing.Point(368, -1)
        Me.vscUserDefined.Name = "vscUserDefined"
        Me.vscUserDefined.Size = New System.Drawing.Size(20, 352)
        Me.vscUserDefined.TabIndex = 67
        '
        'lblUserDefined
        '
        Me.lblUserDefined.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblUserDefined.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblUserDefined.Location = New System.Drawing.Point(3, 371)
        Me.lblUserDefined.Name = "lblUserDefined"
        Me.lblUserDefined.Size = New System.Drawing.Size(542, 32)
        Me.lblUserDefined.TabIndex = 117
        '
        'tpNoBrush
        '
        Me.tpNoBrush.BackColor = System.Drawing.SystemColors.Control
        Me.tpNoBrush.Controls.Add(Me.btnNoFilling)
        Me.tpNoBrush.Location = New System.Drawing.Point(4, 22)
        Me.tpNoBrush.Name = "tpNoBrush"
        Me.tpNoBrush.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNoBrush.Size = New System.Drawing.Size(548, 406)
        Me.tpNoBrush.TabIndex = 5
        Me.tpNoBrush.Text = "No Brush"
        '
        'btnNoFilling
        '
        Me.btnNoFilling.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoFilling.Location = New System.Drawing.Point(152, 172)
        Me.btnNoFilling.Name = "btnNoFilling"
        Me.btnNoFilling.Size = New System.Drawing.Size(245, 63)
        Me.btnNoFilling.TabIndex = 1
        Me.btnNoFilling.Text = "No Filling"
        Me.btnNoFilling.UseVisualStyleBackColor = True
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'frmBrushes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 436)
        Me.ControlBox = False
        Me.Controls.Add(Me.tcBrushes)
        Me.Name = "frmBrushes"
        Me.Text = "frmBrushes"
        Me.tcBrushes.ResumeLayout(False)
        Me.tpSolidBrush.ResumeLayout(False)
        Me.gbSolidBrushGray.ResumeLayout(False)
        Me.gbSolidBrushGray.PerformLayout()
        CType(Me.tbSolidBrushGray, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSolidBrushColor.ResumeLayout(False)
        Me.gbSolidBrushColor.PerformLayout()
        CType(Me.tbSolidBrushAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSolidBrushRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSolidBrushGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSolidBrushBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPreviewSolidBrush, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHatchBrush.ResumeLayout(False)
        Me.gbPattern.ResumeLayout(False)
        CType(Me.tbHatchBrushPattern, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPreviewHatchBrush, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbHatchBrushColor.ResumeLayout(False)
        Me.gbHatchBrushColor.PerformLayout()
        CType(Me.tbHatchBrushBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbHatchBrushAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbHatchBrushGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbHatchBrushRed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLinearGradientBrush.ResumeLayout(False)
        Me.gbLinearGradientBrushRepeat.ResumeLayout(False)
        Me.gbLinearGradientBrushRepeat.PerformLayout()
        CType(Me.tbLinearGradientBrushRepeat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLinearGradientBrushDirectionColors.ResumeLayout(False)
        Me.gbLinearGradientBrushColors.ResumeLayout(False)
        Me.gbLinearGradientBrushColors.PerformLayout()
        CType(Me.tbLinearGradientBrushAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLinearGradientBrushGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLinearGradientBrushRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLinearGradientBrushBlue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLinearGradientBrushDirection.ResumeLayout(False)
        Me.gbLinearGradientBrushDirection.PerformLayout()
        CType(Me.pbLinearGradientBrushPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPathGradientBrush.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.tbPathGradientBrushTile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbColor.ResumeLayout(False)
        Me.gbColor.PerformLayout()
        CType(Me.tbPathGradientBrushAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPathGradientBrushBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPathGradientBrushGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPathGradientBrushRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPathGradientBrushPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpUserDefinedBrush.ResumeLayout(False)
        CType(Me.pbPapyrus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbUserDefinedBrushPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUserdefined.ResumeLayout(False)
        CType(Me.pbUserDefined, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNoBrush.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
