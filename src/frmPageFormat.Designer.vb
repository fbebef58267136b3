<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPageFormat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPageFormat))
        Me.tc = New System.Windows.Forms.TabControl()
        Me.tpPage = New System.Windows.Forms.TabPage()
        Me.btnApplyPageFormat = New System.Windows.Forms.Button()
        Me.btnCancelPageFormat = New System.Windows.Forms.Button()
        Me.gbFirstPage = New System.Windows.Forms.GroupBox()
        Me.rbTwoPagesUnformatted = New System.Windows.Forms.RadioButton()
        Me.rbOnePageUnformatted = New System.Windows.Forms.RadioButton()
        Me.rbNoPageUnformatted = New System.Windows.Forms.RadioButton()
        Me.grbLetter = New System.Windows.Forms.GroupBox()
        Me.rectLetterLandscape = New System.Windows.Forms.Label()
        Me.rectLetter = New System.Windows.Forms.Label()
        Me.rectLetterRight = New System.Windows.Forms.Label()
        Me.rectLetterLeft = New System.Windows.Forms.Label()
        Me.grbA4 = New System.Windows.Forms.GroupBox()
        Me.rectA4Landscape = New System.Windows.Forms.Label()
        Me.rectA4 = New System.Windows.Forms.Label()
        Me.rectA4Right = New System.Windows.Forms.Label()
        Me.rectA4Left = New System.Windows.Forms.Label()
        Me.grbMargins = New System.Windows.Forms.GroupBox()
        Me.rbMarginsNone = New System.Windows.Forms.RadioButton()
        Me.rbMarginsGuideLine = New System.Windows.Forms.RadioButton()
        Me.rbMarginsSolid = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudLeft = New System.Windows.Forms.NumericUpDown()
        Me.nudRight = New System.Windows.Forms.NumericUpDown()
        Me.nudBottom = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudTop = New System.Windows.Forms.NumericUpDown()
        Me.lblBottom = New System.Windows.Forms.Label()
        Me.tpGuideLines = New System.Windows.Forms.TabPage()
        Me.btnApplyGuides = New System.Windows.Forms.Button()
        Me.btnCancelGuides = New System.Windows.Forms.Button()
        Me.lblRowsColums = New System.Windows.Forms.Label()
        Me.grbWritingDirection = New System.Windows.Forms.GroupBox()
        Me.btnLeftToRight = New System.Windows.Forms.Button()
        Me.btnRightToLeft = New System.Windows.Forms.Button()
        Me.btnDownLeftRight = New System.Windows.Forms.Button()
        Me.btnDownRightLeft = New System.Windows.Forms.Button()
        Me.btnVertikal90 = New System.Windows.Forms.Button()
        Me.btnVertikalRotate90Mirror = New System.Windows.Forms.Button()
        Me.lblLines = New System.Windows.Forms.Label()
        Me.grbNumberOfRows = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudHeightOrWidth = New System.Windows.Forms.NumericUpDown()
        Me.chkFitToPage = New System.Windows.Forms.CheckBox()
        Me.lblWidthOrHeight = New System.Windows.Forms.Label()
        Me.lblRowsOrColumnsCount = New System.Windows.Forms.Label()
        Me.nudRowsColums = New System.Windows.Forms.NumericUpDown()
        Me.grbBorderType = New System.Windows.Forms.GroupBox()
        Me.btnRowColGuidesColor = New System.Windows.Forms.Button()
        Me.btnSelectGuidesSolidColor = New System.Windows.Forms.Button()
        Me.rbBorderTypeSolid = New System.Windows.Forms.RadioButton()
        Me.rbBorderTypeNone = New System.Windows.Forms.RadioButton()
        Me.rbBorderTypeGuideLine = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tpGrid = New System.Windows.Forms.TabPage()
        Me.btnApplyGrid = New System.Windows.Forms.Button()
        Me.btnCancelGrid = New System.Windows.Forms.Button()
        Me.lblGridWidth = New System.Windows.Forms.Label()
        Me.chkSnapToGrid = New System.Windows.Forms.CheckBox()
        Me.chkShowGrid = New System.Windows.Forms.CheckBox()
        Me.tbGrid = New System.Windows.Forms.TrackBar()
        Me.picGrid = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tpBackGround = New System.Windows.Forms.TabPage()
        Me.btnApplyBackgroundImage = New System.Windows.Forms.Button()
        Me.btnCancelBackgroundImage = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gbPageColor = New System.Windows.Forms.GroupBox()
        Me.lblPageColor = New System.Windows.Forms.Label()
        Me.btnPageColor = New System.Windows.Forms.Button()
        Me.rbImageShow = New System.Windows.Forms.CheckBox()
        Me.grbImageLayOut = New System.Windows.Forms.GroupBox()
        Me.rbImageLayoutZoom = New System.Windows.Forms.RadioButton()
        Me.rbImageLayoutStretch = New System.Windows.Forms.RadioButton()
        Me.rbImageLayoutNone = New System.Windows.Forms.RadioButton()
        Me.btnImage = New System.Windows.Forms.Button()
        Me.picBackgroundImage = New System.Windows.Forms.PictureBox()
        Me.cd = New System.Windows.Forms.ColorDialog()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.tc.SuspendLayout()
        Me.tpPage.SuspendLayout()
        Me.gbFirstPage.SuspendLayout()
        Me.grbLetter.SuspendLayout()
        Me.grbA4.SuspendLayout()
        Me.grbMargins.SuspendLayout()
        CType(Me.nudLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpGuideLines.SuspendLayout()
        Me.grbWritingDirection.SuspendLayout()
        Me.grbNumberOfRows.SuspendLayout()
        CType(Me.nudHeightOrWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRowsColums, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbBorderType.SuspendLayout()
        Me.tpGrid.SuspendLayout()
        CType(Me.tbGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpBackGround.SuspendLayout()
        Me.gbPageColor.SuspendLayout()
        Me.grbImageLayOut.SuspendLayout()
        CType(Me.picBackgroundImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpPage)
        Me.tc.Controls.Add(Me.tpGuideLines)
        Me.tc.Controls.Add(Me.tpGrid)
        Me.tc.Controls.Add(Me.tpBackGround)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.Location = New System.Drawing.Point(0, 0)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(263, 466)
        Me.tc.TabIndex = 2
        '
        'tpPage
        '
        Me.tpPage.Controls.Add(Me.btnApplyPageFormat)
        Me.tpPage.Controls.Add(Me.btnCancelPageFormat)
        Me.tpPage.Controls.Add(Me.gbFirstPage)
        Me.tpPage.Controls.Add(Me.grbLetter)
        Me.tpPage.Controls.Add(Me.grbA4)
        Me.tpPage.Controls.Add(Me.grbMargins)
        Me.tpPage.Controls.Add(Me.lblBottom)
        Me.tpPage.Location = New System.Drawing.Point(4, 22)
        Me.tpPage.Name = "tpPage"
        Me.tpPage.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPage.Size = New System.Drawing.Size(255, 440)
        Me.tpPage.TabIndex = 0
        Me.tpPage.Text = "Page Format"
        Me.tpPage.UseVisualStyleBackColor = True
        '
        'btnApplyPageFormat
        '
        Me.btnApplyPageFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyPageFormat.Location = New System.Drawing.Point(179, 411)
        Me.btnApplyPageFormat.Name = "btnApplyPageFormat"
        Me.btnApplyPageFormat.Size = New System.Drawing.Size(68, 21)
        Me.btnApplyPageFormat.TabIndex = 5
        Me.btnApplyPageFormat.Text = "Apply"
        Me.btnApplyPageFormat.UseVisualStyleBackColor = True
        '
        'btnCancelPageFormat
        '
        Me.btnCancelPageFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelPageFormat.Location = New System.Drawing.Point(9, 412)
        Me.btnCancelPageFormat.Name = "btnCancelPageFormat"
        Me.btnCancelPageFormat.Size = New System.Drawing.Size(68, 21)
        Me.btnCancelPageFormat.TabIndex = 13
        Me.btnCancelPageFormat.Text = "Cancel"
        Me.btnCancelPageFormat.UseVisualStyleBackColor = True
        '
        'gbFirstPage
        '
        Me.gbFirstPage.Controls.Add(Me.rbTwoPagesUnformatted)
        Me.gbFirstPage.Controls.Add(Me.rbOnePageUnformatted)
        Me.gbFirstPage.Controls.Add(Me.rbNoPageUnformatted)
        Me.gbFirstPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFirstPage.Location = New System.Drawing.Point(8, 351)
        Me.gbFirstPage.Name = "gbFirstPage"
        Me.gbFirstPage.Size = New System.Drawing.Size(239, 53)
        Me.gbFirstPage.TabIndex = 12
        Me.gbFirstPage.TabStop = False
        Me.gbFirstPage.Text = "First Unformatted  Pages"
        '
        'rbTwoPagesUnformatted
        '
        Me.rbTwoPagesUnformatted.AutoSize = True
        Me.rbTwoPagesUnformatted.Location = New System.Drawing.Point(173, 19)
        Me.rbTwoPagesUnformatted.Name = "rbTwoPagesUnformatted"
        Me.rbTwoPagesUnformatted.Size = New System.Drawing.Size(49, 17)
        Me.rbTwoPagesUnformatted.TabIndex = 2
        Me.rbTwoPagesUnformatted.Text = "Two"
        Me.rbTwoPagesUnformatted.UseVisualStyleBackColor = True
        '
        'rbOnePageUnformatted
        '
        Me.rbOnePageUnformatted.AutoSize = True
        Me.rbOnePageUnformatted.Location = New System.Drawing.Point(101, 19)
        Me.rbOnePageUnformatted.Name = "rbOnePageUnformatted"
        Me.rbOnePageUnformatted.Size = New System.Drawing.Size(48, 17)
        Me.rbOnePageUnformatted.TabIndex = 1
        Me.rbOnePageUnformatted.Text = "One"
        Me.rbOnePageUnformatted.UseVisualStyleBackColor = True
        '
        'rbNoPageUnformatted
        '
        Me.rbNoPageUnformatted.AutoSize = True
        Me.rbNoPageUnformatted.Checked = True
        Me.rbNoPageUnformatted.Location = New System.Drawing.Point(14, 19)
        Me.rbNoPageUnformatted.Name = "rbNoPageUnformatted"
        Me.rbNoPageUnformatted.Size = New System.Drawing.Size(55, 17)
        Me.rbNoPageUnformatted.TabIndex = 0
        Me.rbNoPageUnformatted.TabStop = True
        Me.rbNoPageUnformatted.Text = "None"
        Me.rbNoPageUnformatted.UseVisualStyleBackColor = True
        '
        'grbLetter
        '
        Me.grbLetter.Controls.Add(Me.rectLetterLandscape)
        Me.grbLetter.Controls.Add(Me.rectLetter)
        Me.grbLetter.Controls.Add(Me.rectLetterRight)
        Me.grbLetter.Controls.Add(Me.rectLetterLeft)
        Me.grbLetter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbLetter.Location = New System.Drawing.Point(8, 109)
        Me.grbLetter.Name = "grbLetter"
        Me.grbLetter.Size = New System.Drawing.Size(239, 108)
        Me.grbLetter.TabIndex = 11
        Me.grbLetter.TabStop = False
        Me.grbLetter.Text = "Legal"
        '
        'rectLetterLandscape
        '
        Me.rectLetterLandscape.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rectLetterLandscape.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rectLetterLandscape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rectLetterLandscape.Location = New System.Drawing.Point(157, 25)
        Me.rectLetterLandscape.Name = "rectLetterLandscape"
        Me.rectLetterLandscape.Size = New System.Drawing.Size(70, 44)
        Me.rectLetterLandscape.TabIndex = 20
        '
        'rectLetter
        '
        Me.rectLetter.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rectLetter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rectLetter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rectLetter.Location = New System.Drawing.Point(107, 25)
        Me.rectLetter.Name = "rectLetter"
        Me.rectLetter.Size = New System.Drawing.Size(44, 70)
        Me.rectLetter.TabIndex = 19
        '
        'rectLetterRight
        '
        Me.rectLetterRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rectLetterRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rectLetterRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rectLetterRight.Location = New System.Drawing.Point(57, 25)
        Me.rectLetterRight.Name = "rectLetterRight"
        Me.rectLetterRight.Size = New System.Drawing.Size(44, 70)
        Me.rectLetterRight.TabIndex = 18
        '
        'rectLetterLeft
        '
        Me.rectLetterLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rectLetterLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rectLetterLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rectLetterLeft.Location = New System.Drawing.Point(14, 25)
        Me.rectLetterLeft.Name = "rectLetterLeft"
        Me.rectLetterLeft.Size = New System.Drawing.Size(44, 70)
        Me.rectLetterLeft.TabIndex = 17
        '
        'grbA4
        '
        Me.grbA4.Controls.Add(Me.rectA4Landscape)
        Me.grbA4.Controls.Add(Me.rectA4)
        Me.grbA4.Controls.Add(Me.rectA4Right)
        Me.grbA4.Controls.Add(Me.rectA4Left)
        Me.grbA4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbA4.Location = New System.Drawing.Point(8, 6)
        Me.grbA4.Name = "grbA4"
        Me.grbA4.Size = New System.Drawing.Size(239, 97)
        Me.grbA4.TabIndex = 10
        Me.grbA4.TabStop = False
        Me.grbA4.Text = "A4"
        '
        'rectA4Landscape
        '
        Me.rectA4Landscape.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rectA4Landscape.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rectA4Landscape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rectA4Landscape.Location = New System.Drawing.Point(157, 22)
        Me.rectA4Landscape.Name = "rectA4Landscape"
        Me.rectA4Landscape.Size = New System.Drawing.Size(58, 42)
        Me.rectA4Landscape.TabIndex = 16
        '
        'rectA4
        '
        Me.rectA4.BackColor = System.Drawing.Color.LightYellow
        Me.rectA4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rectA4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rectA4.Location = New System.Drawing.Point(107, 21)
        Me.rectA4.Name = "rectA4"
        Me.rectA4.Size = New System.Drawing.Size(42, 58)
        Me.rectA4.TabIndex = 15
        '
        'rectA4Right
        '
        Me.rectA4Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rectA4Right.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rectA4Right.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rectA4Right.Location = New System.Drawing.Point(57, 21)
        Me.rectA4Right.Name = "rectA4Right"
        Me.rectA4Right.Size = New System.Drawing.Size(42, 58)
        Me.rectA4Right.TabIndex = 14
        '
        'rectA4Left
        '
        Me.rectA4Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rectA4Left.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rectA4Left.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rectA4Left.Location = New System.Drawing.Point(16, 21)
        Me.rectA4Left.Name = "rectA4Left"
        Me.rectA4Left.Size = New System.Drawing.Size(42, 58)
        Me.rectA4Left.TabIndex = 13
        '
        'grbMargins
        '
        Me.grbMargins.Controls.Add(Me.rbMarginsNone)
        Me.grbMargins.Controls.Add(Me.rbMarginsGuideLine)
        Me.grbMargins.Controls.Add(Me.rbMarginsSolid)
        Me.grbMargins.Controls.Add(Me.Label4)
        Me.grbMargins.Controls.Add(Me.nudLeft)
        Me.grbMargins.Controls.Add(Me.nudRight)
        Me.grbMargins.Controls.Add(Me.nudBottom)
        Me.grbMargins.Controls.Add(Me.Label1)
        Me.grbMargins.Controls.Add(Me.Label2)
        Me.grbMargins.Controls.Add(Me.Label3)
        Me.grbMargins.Controls.Add(Me.nudTop)
        Me.grbMargins.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbMargins.Location = New System.Drawing.Point(8, 223)
        Me.grbMargins.Name = "grbMargins"
        Me.grbMargins.Size = New System.Drawing.Size(239, 113)
        Me.grbMargins.TabIndex = 9
        Me.grbMargins.TabStop = False
        Me.grbMargins.Text = "Margins (mm)"
        '
        'rbMarginsNone
        '
        Me.rbMarginsNone.AutoSize = True
        Me.rbMarginsNone.Location = New System.Drawing.Point(10, 23)
        Me.rbMarginsNone.Name = "rbMarginsNone"
        Me.rbMarginsNone.Size = New System.Drawing.Size(55, 17)
        Me.rbMarginsNone.TabIndex = 10
        Me.rbMarginsNone.Text = "None"
        Me.rbMarginsNone.UseVisualStyleBackColor = True
        '
        'rbMarginsGuideLine
        '
        Me.rbMarginsGuideLine.AutoSize = True
        Me.rbMarginsGuideLine.Location = New System.Drawing.Point(79, 23)
        Me.rbMarginsGuideLine.Name = "rbMarginsGuideLine"
        Me.rbMarginsGuideLine.Size = New System.Drawing.Size(78, 17)
        Me.rbMarginsGuideLine.TabIndex = 9
        Me.rbMarginsGuideLine.Text = "Guideline"
        Me.rbMarginsGuideLine.UseVisualStyleBackColor = True
        '
        'rbMarginsSolid
        '
        Me.rbMarginsSolid.AutoSize = True
        Me.rbMarginsSolid.Checked = True
        Me.rbMarginsSolid.Location = New System.Drawing.Point(174, 23)
        Me.rbMarginsSolid.Name = "rbMarginsSolid"
        Me.rbMarginsSolid.Size = New System.Drawing.Size(53, 17)
        Me.rbMarginsSolid.TabIndex = 8
        Me.rbMarginsSolid.TabStop = True
        Me.rbMarginsSolid.Text = "Solid"
        Me.rbMarginsSolid.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(122, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Bottom"
        '
        'nudLeft
        '
        Me.nudLeft.Location = New System.Drawing.Point(58, 55)
        Me.nudLeft.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudLeft.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLeft.Name = "nudLeft"
        Me.nudLeft.Size = New System.Drawing.Size(49, 20)
        Me.nudLeft.TabIndex = 0
        Me.nudLeft.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'nudRight
        '
        Me.nudRight.Location = New System.Drawing.Point(58, 81)
        Me.nudRight.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudRight.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudRight.Name = "nudRight"
        Me.nudRight.Size = New System.Drawing.Size(49, 20)
        Me.nudRight.TabIndex = 2
        Me.nudRight.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'nudBottom
        '
        Me.nudBottom.Location = New System.Drawing.Point(174, 81)
        Me.nudBottom.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudBottom.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudBottom.Name = "nudBottom"
        Me.nudBottom.Size = New System.Drawing.Size(49, 20)
        Me.nudBottom.TabIndex = 6
        Me.nudBottom.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Left"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Right"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(122, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Top"
        '
        'nudTop
        '
        Me.nudTop.Location = New System.Drawing.Point(172, 55)
        Me.nudTop.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudTop.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudTop.Name = "nudTop"
        Me.nudTop.Size = New System.Drawing.Size(49, 20)
        Me.nudTop.TabIndex = 4
        Me.nudTop.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'lblBottom
        '
        Me.lblBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblBottom.Location = New System.Drawing.Point(6, 407)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(249, 30)
        Me.lblBottom.TabIndex = 80
        '
        'tpGuideLines
        '
        Me.tpGuideLines.Controls.Add(Me.btnApplyGuides)
        Me.tpGuideLines.Controls.Add(Me.btnCancelGuides)
        Me.tpGuideLines.Controls.Add(Me.lblRowsColums)
        Me.tpGuideLines.Controls.Add(Me.grbWritingDirection)
        Me.tpGuideLines.Controls.Add(Me.lblLines)
        Me.tpGuideLines.Controls.Add(Me.grbNumberOfRows)
        Me.tpGuideLines.Controls.Add(Me.grbBorderType)
        Me.tpGuideLines.Controls.Add(Me.Label7)
        Me.tpGuideLines.Location = New System.Drawing.Point(4, 22)
        Me.tpGuideLines.Name = "tpGuideLines"
        Me.tpGuideLines.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGuideLines.Size = New System.Drawing.Size(255, 440)
        Me.tpGuideLines.TabIndex = 1
        Me.tpGuideLines.Text = "Rows / Cols"
        Me.tpGuideLines.UseVisualStyleBackColor = True
        '
        'btnApplyGuides
        '
        Me.btnApplyGuides.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyGuides.Location = New System.Drawing.Point(178, 414)
        Me.btnApplyGuides.Name = "btnApplyGuides"
        Me.btnApplyGuides.Size = New System.Drawing.Size(68, 21)
        Me.btnApplyGuides.TabIndex = 13
        Me.btnApplyGuides.Text = "Apply"
        Me.btnApplyGuides.UseVisualStyleBackColor = True
        '
        'btnCancelGuides
        '
        Me.btnCancelGuides.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelGuides.Location = New System.Drawing.Point(9, 414)
        Me.btnCancelGuides.Name = "btnCancelGuides"
        Me.btnCancelGuides.Size = New System.Drawing.Size(68, 21)
        Me.btnCancelGuides.TabIndex = 14
        Me.btnCancelGuides.Text = "Cancel"
        Me.btnCancelGuides.UseVisualStyleBackColor = True
        '
        'lblRowsColums
        '
        Me.lblRowsColums.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblRowsColums.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowsColums.ForeColor = System.Drawing.Color.White
        Me.lblRowsColums.Location = New System.Drawing.Point(8, 187)
        Me.lblRowsColums.Name = "lblRowsColums"
        Me.lblRowsColums.Size = New System.Drawing.Size(240, 20)
        Me.lblRowsColums.TabIndex = 125
        Me.lblRowsColums.Text = "Rows / Colums"
        Me.lblRowsColums.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.grbWritingDirection.Location = New System.Drawing.Point(11, 40)
        Me.grbWritingDirection.Name = "grbWritingDirection"
        Me.grbWritingDirection.Size = New System.Drawing.Size(235, 133)
        Me.grbWritingDirection.TabIndex = 124
        Me.grbWritingDirection.TabStop = False
        Me.grbWritingDirection.Text = "Writing Direction"
        '
        'btnLeftToRight
        '
        Me.btnLeftToRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLeftToRight.Font = New System.Drawing.Font("vgPlus01", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeftToRight.Location = New System.Drawing.Point(19, 19)
        Me.btnLeftToRight.Name = "btnLeftToRight"
        Me.btnLeftToRight.Size = New System.Drawing.Size(82, 35)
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
        Me.btnRightToLeft.Location = New System.Drawing.Point(135, 19)
        Me.btnRightToLeft.Name = "btnRightToLeft"
        Me.btnRightToLeft.Size = New System.Drawing.Size(82, 35)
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
        Me.btnDownLeftRight.Location = New System.Drawing.Point(19, 60)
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
        Me.btnDownRightLeft.Location = New System.Drawing.Point(66, 60)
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
        Me.btnVertikal90.Location = New System.Drawing.Point(184, 60)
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
        Me.btnVertikalRotate90Mirror.Location = New System.Drawing.Point(135, 60)
        Me.btnVertikalRotate90Mirror.Name = "btnVertikalRotate90Mirror"
        Me.btnVertikalRotate90Mirror.Size = New System.Drawing.Size(33, 60)
        Me.btnVertikalRotate90Mirror.TabIndex = 10
        Me.btnVertikalRotate90Mirror.Text = "Q"
        Me.btnVertikalRotate90Mirror.UseCompatibleTextRendering = True
        Me.btnVertikalRotate90Mirror.UseVisualStyleBackColor = True
        '
        'lblLines
        '
        Me.lblLines.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLines.ForeColor = System.Drawing.Color.White
        Me.lblLines.Location = New System.Drawing.Point(11, 11)
        Me.lblLines.Name = "lblLines"
        Me.lblLines.Size = New System.Drawing.Size(235, 20)
        Me.lblLines.TabIndex = 122
        Me.lblLines.Text = "Writing Direction"
        Me.lblLines.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grbNumberOfRows
        '
        Me.grbNumberOfRows.Controls.Add(Me.Label5)
        Me.grbNumberOfRows.Controls.Add(Me.nudHeightOrWidth)
        Me.grbNumberOfRows.Controls.Add(Me.chkFitToPage)
        Me.grbNumberOfRows.Controls.Add(Me.lblWidthOrHeight)
        Me.grbNumberOfRows.Controls.Add(Me.lblRowsOrColumnsCount)
        Me.grbNumberOfRows.Controls.Add(Me.nudRowsColums)
        Me.grbNumberOfRows.Location = New System.Drawing.Point(9, 310)
        Me.grbNumberOfRows.Name = "grbNumberOfRows"
        Me.grbNumberOfRows.Size = New System.Drawing.Size(236, 89)
        Me.grbNumberOfRows.TabIndex = 12
        Me.grbNumberOfRows.TabStop = False
        Me.grbNumberOfRows.Text = "Rows / Columns"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(201, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "mm"
        '
        'nudHeightOrWidth
        '
        Me.nudHeightOrWidth.Enabled = False
        Me.nudHeightOrWidth.Location = New System.Drawing.Point(160, 51)
        Me.nudHeightOrWidth.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudHeightOrWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudHeightOrWidth.Name = "nudHeightOrWidth"
        Me.nudHeightOrWidth.Size = New System.Drawing.Size(35, 20)
        Me.nudHeightOrWidth.TabIndex = 11
        Me.nudHeightOrWidth.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkFitToPage
        '
        Me.chkFitToPage.AutoSize = True
        Me.chkFitToPage.Location = New System.Drawing.Point(121, 26)
        Me.chkFitToPage.Name = "chkFitToPage"
        Me.chkFitToPage.Size = New System.Drawing.Size(77, 17)
        Me.chkFitToPage.TabIndex = 7
        Me.chkFitToPage.Text = "Fit to Page"
        Me.chkFitToPage.UseVisualStyleBackColor = True
        '
        'lblWidthOrHeight
        '
        Me.lblWidthOrHeight.Location = New System.Drawing.Point(116, 48)
        Me.lblWidthOrHeight.Name = "lblWidthOrHeight"
        Me.lblWidthOrHeight.Size = New System.Drawing.Size(38, 32)
        Me.lblWidthOrHeight.TabIndex = 10
        Me.lblWidthOrHeight.Text = "Height Width"
        '
        'lblRowsOrColumnsCount
        '
        Me.lblRowsOrColumnsCount.AutoSize = True
        Me.lblRowsOrColumnsCount.Location = New System.Drawing.Point(11, 26)
        Me.lblRowsOrColumnsCount.Name = "lblRowsOrColumnsCount"
        Me.lblRowsOrColumnsCount.Size = New System.Drawing.Size(35, 13)
        Me.lblRowsOrColumnsCount.TabIndex = 9
        Me.lblRowsOrColumnsCount.Text = "Count"
        '
        'nudRowsColums
        '
        Me.nudRowsColums.Location = New System.Drawing.Point(55, 25)
        Me.nudRowsColums.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudRowsColums.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudRowsColums.Name = "nudRowsColums"
        Me.nudRowsColums.Size = New System.Drawing.Size(36, 20)
        Me.nudRowsColums.TabIndex = 8
        Me.nudRowsColums.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'grbBorderType
        '
        Me.grbBorderType.Controls.Add(Me.btnRowColGuidesColor)
        Me.grbBorderType.Controls.Add(Me.btnSelectGuidesSolidColor)
        Me.grbBorderType.Controls.Add(Me.rbBorderTypeSolid)
        Me.grbBorderType.Controls.Add(Me.rbBorderTypeNone)
        Me.grbBorderType.Controls.Add(Me.rbBorderTypeGuideLine)
        Me.grbBorderType.Location = New System.Drawing.Point(9, 210)
        Me.grbBorderType.Name = "grbBorderType"
        Me.grbBorderType.Size = New System.Drawing.Size(239, 90)
        Me.grbBorderType.TabIndex = 6
        Me.grbBorderType.TabStop = False
        Me.grbBorderType.Text = "Type"
        '
        'btnRowColGuidesColor
        '
        Me.btnRowColGuidesColor.BackColor = System.Drawing.Color.Black
        Me.btnRowColGuidesColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRowColGuidesColor.Location = New System.Drawing.Point(122, 39)
        Me.btnRowColGuidesColor.Name = "btnRowColGuidesColor"
        Me.btnRowColGuidesColor.Size = New System.Drawing.Size(48, 23)
        Me.btnRowColGuidesColor.TabIndex = 50
        Me.btnRowColGuidesColor.UseVisualStyleBackColor = False
        '
        'btnSelectGuidesSolidColor
        '
        Me.btnSelectGuidesSolidColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSelectGuidesSolidColor.Image = CType(resources.GetObject("btnSelectGuidesSolidColor.Image"), System.Drawing.Image)
        Me.btnSelectGuidesSolidColor.Location = New System.Drawing.Point(169, 39)
        Me.btnSelectGuidesSolidColor.Name = "btnSelectGuidesSolidColor"
        Me.btnSelectGuidesSolidColor.Size = New System.Drawing.Size(17, 23)
        Me.btnSelectGuidesSolidColor.TabIndex = 49
        Me.btnSelectGuidesSolidColor.UseVisualStyleBackColor = True
        '
        'rbBorderTypeSolid
        '
        Me.rbBorderTypeSolid.AutoSize = True
        Me.rbBorderTypeSolid.Checked = True
        Me.rbBorderTypeSolid.Location = New System.Drawing.Point(18, 19)
        Me.rbBorderTypeSolid.Name = "rbBorderTypeSolid"
        Me.rbBorderTypeSolid.Size = New System.Drawing.Size(48, 17)
        Me.rbBorderTypeSolid.TabIndex = 3
        Me.rbBorderTypeSolid.TabStop = True
        Me.rbBorderTypeSolid.Text = "Solid"
        Me.rbBorderTypeSolid.UseVisualStyleBackColor = True
        '
        'rbBorderTypeNone
        '
        Me.rbBorderTypeNone.AutoSize = True
        Me.rbBorderTypeNone.Location = New System.Drawing.Point(18, 65)
        Me.rbBorderTypeNone.Name = "rbBorderTypeNone"
        Me.rbBorderTypeNone.Size = New System.Drawing.Size(51, 17)
        Me.rbBorderTypeNone.TabIndex = 2
        Me.rbBorderTypeNone.Text = "None"
        Me.rbBorderTypeNone.UseVisualStyleBackColor = True
        '
        'rbBorderTypeGuideLine
        '
        Me.rbBorderTypeGuideLine.AutoSize = True
        Me.rbBorderTypeGuideLine.Location = New System.Drawing.Point(18, 42)
        Me.rbBorderTypeGuideLine.Name = "rbBorderTypeGuideLine"
        Me.rbBorderTypeGuideLine.Size = New System.Drawing.Size(69, 17)
        Me.rbBorderTypeGuideLine.TabIndex = 1
        Me.rbBorderTypeGuideLine.Text = "Guideline"
        Me.rbBorderTypeGuideLine.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(3, 409)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(249, 30)
        Me.Label7.TabIndex = 126
        '
        'tpGrid
        '
        Me.tpGrid.Controls.Add(Me.btnApplyGrid)
        Me.tpGrid.Controls.Add(Me.btnCancelGrid)
        Me.tpGrid.Controls.Add(Me.lblGridWidth)
        Me.tpGrid.Controls.Add(Me.chkSnapToGrid)
        Me.tpGrid.Controls.Add(Me.chkShowGrid)
        Me.tpGrid.Controls.Add(Me.tbGrid)
        Me.tpGrid.Controls.Add(Me.picGrid)
        Me.tpGrid.Controls.Add(Me.Label8)
        Me.tpGrid.Location = New System.Drawing.Point(4, 22)
        Me.tpGrid.Name = "tpGrid"
        Me.tpGrid.Size = New System.Drawing.Size(255, 440)
        Me.tpGrid.TabIndex = 3
        Me.tpGrid.Text = "Grid"
        Me.tpGrid.UseVisualStyleBackColor = True
        '
        'btnApplyGrid
        '
        Me.btnApplyGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyGrid.Location = New System.Drawing.Point(179, 414)
        Me.btnApplyGrid.Name = "btnApplyGrid"
        Me.btnApplyGrid.Size = New System.Drawing.Size(68, 21)
        Me.btnApplyGrid.TabIndex = 12
        Me.btnApplyGrid.Text = "Apply"
        Me.btnApplyGrid.UseVisualStyleBackColor = True
        '
        'btnCancelGrid
        '
        Me.btnCancelGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelGrid.Location = New System.Drawing.Point(8, 414)
        Me.btnCancelGrid.Name = "btnCancelGrid"
        Me.btnCancelGrid.Size = New System.Drawing.Size(68, 21)
        Me.btnCancelGrid.TabIndex = 16
        Me.btnCancelGrid.Text = "Cancel"
        Me.btnCancelGrid.UseVisualStyleBackColor = True
        '
        'lblGridWidth
        '
        Me.lblGridWidth.AutoSize = True
        Me.lblGridWidth.BackColor = System.Drawing.Color.White
        Me.lblGridWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGridWidth.Location = New System.Drawing.Point(27, 9)
        Me.lblGridWidth.Name = "lblGridWidth"
        Me.lblGridWidth.Size = New System.Drawing.Size(71, 13)
        Me.lblGridWidth.TabIndex = 15
        Me.lblGridWidth.Text = "Grid Width:"
        '
        'chkSnapToGrid
        '
        Me.chkSnapToGrid.AutoSize = True
        Me.chkSnapToGrid.Location = New System.Drawing.Point(36, 263)
        Me.chkSnapToGrid.Name = "chkSnapToGrid"
        Me.chkSnapToGrid.Size = New System.Drawing.Size(85, 17)
        Me.chkSnapToGrid.TabIndex = 14
        Me.chkSnapToGrid.Text = "Snap to Grid"
        Me.chkSnapToGrid.UseVisualStyleBackColor = True
        '
        'chkShowGrid
        '
        Me.chkShowGrid.AutoSize = True
        Me.chkShowGrid.Location = New System.Drawing.Point(36, 240)
        Me.chkShowGrid.Name = "chkShowGrid"
        Me.chkShowGrid.Size = New System.Drawing.Size(75, 17)
        Me.chkShowGrid.TabIndex = 13
        Me.chkShowGrid.Text = "Show Grid"
        Me.chkShowGrid.UseVisualStyleBackColor = True
        '
        'tbGrid
        '
        Me.tbGrid.BackColor = System.Drawing.Color.White
        Me.tbGrid.LargeChange = 1
        Me.tbGrid.Location = New System.Drawing.Point(25, 161)
        Me.tbGrid.Maximum = 20
        Me.tbGrid.Minimum = 2
        Me.tbGrid.Name = "tbGrid"
        Me.tbGrid.Size = New System.Drawing.Size(210, 45)
        Me.tbGrid.TabIndex = 1
        Me.tbGrid.Value = 4
        '
        'picGrid
        '
        Me.picGrid.BackColor = System.Drawing.Color.White
        Me.picGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picGrid.Location = New System.Drawing.Point(24, 18)
        Me.picGrid.Name = "picGrid"
        Me.picGrid.Size = New System.Drawing.Size(211, 137)
        Me.picGrid.TabIndex = 0
        Me.picGrid.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(3, 409)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(249, 30)
        Me.Label8.TabIndex = 81
        '
        'tpBackGround
        '
        Me.tpBackGround.Controls.Add(Me.btnApplyBackgroundImage)
        Me.tpBackGround.Controls.Add(Me.btnCancelBackgroundImage)
        Me.tpBackGround.Controls.Add(Me.Label9)
        Me.tpBackGround.Controls.Add(Me.Label6)
        Me.tpBackGround.Controls.Add(Me.gbPageColor)
        Me.tpBackGround.Controls.Add(Me.rbImageShow)
        Me.tpBackGround.Controls.Add(Me.grbImageLayOut)
        Me.tpBackGround.Controls.Add(Me.btnImage)
        Me.tpBackGround.Controls.Add(Me.picBackgroundImage)
        Me.tpBackGround.Location = New System.Drawing.Point(4, 22)
        Me.tpBackGround.Name = "tpBackGround"
        Me.tpBackGround.Size = New System.Drawing.Size(255, 440)
        Me.tpBackGround.TabIndex = 4
        Me.tpBackGround.Text = "Background"
        Me.tpBackGround.UseVisualStyleBackColor = True
        '
        'btnApplyBackgroundImage
        '
        Me.btnApplyBackgroundImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyBackgroundImage.Location = New System.Drawing.Point(179, 414)
        Me.btnApplyBackgroundImage.Name = "btnApplyBackgroundImage"
        Me.btnApplyBackgroundImage.Size = New System.Drawing.Size(68, 21)
        Me.btnApplyBackgroundImage.TabIndex = 12
        Me.btnApplyBackgroundImage.Text = "Apply"
        Me.btnApplyBackgroundImage.UseVisualStyleBackColor = True
        '
        'btnCancelBackgroundImage
        '
        Me.btnCancelBackgroundImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelBackgroundImage.Location = New System.Drawing.Point(7, 414)
        Me.btnCancelBackgroundImage.Name = "btnCancelBackgroundImage"
        Me.btnCancelBackgroundImage.Size = New System.Drawing.Size(68, 21)
        Me.btnCancelBackgroundImage.TabIndex = 52
        Me.btnCancelBackgroundImage.Text = "Cancel"
        Me.btnCancelBackgroundImage.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(3, 409)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(249, 30)
        Me.Label9.TabIndex = 125
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(9, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(233, 20)
        Me.Label6.TabIndex = 123
        Me.Label6.Text = "Page Background"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbPageColor
        '
        Me.gbPageColor.Controls.Add(Me.lblPageColor)
        Me.gbPageColor.Controls.Add(Me.btnPageColor)
        Me.gbPageColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPageColor.Location = New System.Drawing.Point(10, 332)
        Me.gbPageColor.Name = "gbPageColor"
        Me.gbPageColor.Size = New System.Drawing.Size(235, 61)
        Me.gbPageColor.TabIndex = 51
        Me.gbPageColor.TabStop = False
        Me.gbPageColor.Text = "Page Color"
        '
        'lblPageColor
        '
        Me.lblPageColor.BackColor = System.Drawing.Color.LightYellow
        Me.lblPageColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPageColor.Location = New System.Drawing.Point(10, 22)
        Me.lblPageColor.Name = "lblPageColor"
        Me.lblPageColor.Size = New System.Drawing.Size(193, 28)
        Me.lblPageColor.TabIndex = 45
        '
        'btnPageColor
        '
        Me.btnPageColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPageColor.Image = CType(resources.GetObject("btnPageColor.Image"), System.Drawing.Image)
        Me.btnPageColor.Location = New System.Drawing.Point(209, 22)
        Me.btnPageColor.Name = "btnPageColor"
        Me.btnPageColor.Size = New System.Drawing.Size(17, 30)
        Me.btnPageColor.TabIndex = 44
        Me.btnPageColor.UseVisualStyleBackColor = True
        '
        'rbImageShow
        '
        Me.rbImageShow.AutoSize = True
        Me.rbImageShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbImageShow.Location = New System.Drawing.Point(127, 236)
        Me.rbImageShow.Name = "rbImageShow"
        Me.rbImageShow.Size = New System.Drawing.Size(95, 17)
        Me.rbImageShow.TabIndex = 15
        Me.rbImageShow.Text = "Show Image"
        Me.rbImageShow.UseVisualStyleBackColor = True
        '
        'grbImageLayOut
        '
        Me.grbImageLayOut.Controls.Add(Me.rbImageLayoutZoom)
        Me.grbImageLayOut.Controls.Add(Me.rbImageLayoutStretch)
        Me.grbImageLayOut.Controls.Add(Me.rbImageLayoutNone)
        Me.grbImageLayOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbImageLayOut.Location = New System.Drawing.Point(10, 224)
        Me.grbImageLayOut.Name = "grbImageLayOut"
        Me.grbImageLayOut.Size = New System.Drawing.Size(108, 99)
        Me.grbImageLayOut.TabIndex = 14
        Me.grbImageLayOut.TabStop = False
        Me.grbImageLayOut.Text = "Image Layout"
        '
        'rbImageLayoutZoom
        '
        Me.rbImageLayoutZoom.AutoSize = True
        Me.rbImageLayoutZoom.Checked = True
        Me.rbImageLayoutZoom.Location = New System.Drawing.Point(12, 72)
        Me.rbImageLayoutZoom.Name = "rbImageLayoutZoom"
        Me.rbImageLayoutZoom.Size = New System.Drawing.Size(56, 17)
        Me.rbImageLayoutZoom.TabIndex = 2
        Me.rbImageLayoutZoom.TabStop = True
        Me.rbImageLayoutZoom.Text = "Zoom"
        Me.rbImageLayoutZoom.UseVisualStyleBackColor = True
        '
        'rbImageLayoutStretch
        '
        Me.rbImageLayoutStretch.AutoSize = True
        Me.rbImageLayoutStretch.Location = New System.Drawing.Point(13, 49)
        Me.rbImageLayoutStretch.Name = "rbImageLayoutStretch"
        Me.rbImageLayoutStretch.Size = New System.Drawing.Size(66, 17)
        Me.rbImageLayoutStretch.TabIndex = 1
        Me.rbImageLayoutStretch.Text = "Stretch"
        Me.rbImageLayoutStretch.UseVisualStyleBackColor = True
        '
        'rbImageLayoutNone
        '
        Me.rbImageLayoutNone.AutoSize = True
        Me.rbImageLayoutNone.Location = New System.Drawing.Point(13, 26)
        Me.rbImageLayoutNone.Name = "rbImageLayoutNone"
        Me.rbImageLayoutNone.Size = New System.Drawing.Size(68, 17)
        Me.rbImageLayoutNone.TabIndex = 0
        Me.rbImageLayoutNone.TabStop = True
        Me.rbImageLayoutNone.Text = "Original"
        Me.rbImageLayoutNone.UseVisualStyleBackColor = True
        '
        'btnImage
        '
        Me.btnImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImage.Location = New System.Drawing.Point(127, 273)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(118, 49)
        Me.btnImage.TabIndex = 13
        Me.btnImage.Text = "Load Image"
        Me.btnImage.UseVisualStyleBackColor = True
        '
        'picBackgroundImage
        '
        Me.picBackgroundImage.BackgroundImage = CType(resources.GetObject("picBackgroundImage.BackgroundImage"), System.Drawing.Image)
        Me.picBackgroundImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picBackgroundImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackgroundImage.Location = New System.Drawing.Point(10, 28)
        Me.picBackgroundImage.Name = "picBackgroundImage"
        Me.picBackgroundImage.Size = New System.Drawing.Size(232, 190)
        Me.picBackgroundImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picBackgroundImage.TabIndex = 1
        Me.picBackgroundImage.TabStop = False
        '
        'frmPageFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(263, 466)
        Me.Controls.Add(Me.tc)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPageFormat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Page Settings"
        Me.tc.ResumeLayout(False)
        Me.tpPage.ResumeLayout(False)
        Me.gbFirstPage.ResumeLayout(False)
        Me.gbFirstPage.PerformLayout()
        Me.grbLetter.ResumeLayout(False)
        Me.grbA4.ResumeLayout(False)
        Me.grbMargins.ResumeLayout(False)
        Me.grbMargins.PerformLayout()
        CType(Me.nudLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpGuideLines.ResumeLayout(False)
        Me.grbWritingDirection.ResumeLayout(False)
        Me.grbNumberOfRows.ResumeLayout(False)
        Me.grbNumberOfRows.PerformLayout()
        CType(Me.nudHeightOrWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRowsColums, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbBorderType.ResumeLayout(False)
        Me.grbBorderType.PerformLayout()
        Me.tpGrid.ResumeLayout(False)
        Me.tpGrid.PerformLayout()
        CType(Me.tbGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpBackGround.ResumeLayout(False)
        Me.tpBackGround.PerformLayout()
        Me.gbPageColor.ResumeLayout(False)
        Me.grbImageLayOut.ResumeLayout(False)
        Me.grbImageLayOut.PerformLayout()
        CType(Me.picBackgroundImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpPage As System.Windows.Forms.TabPage
    Friend WithEvents grbMargins As System.Windows.Forms.GroupBox
    Friend WithEvents rbMarginsNone As System.Windows.Forms.RadioButton
    Friend WithEvents rbMarginsGuideLine As System.Windows.Forms.RadioButton
    Friend WithEvents rbMarginsSolid As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents tpGuideLines As System.Windows.Forms.TabPage
    Friend WithEvents grbNumberOfRows As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudHeightOrWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkFitToPage As System.Windows.Forms.CheckBox
    Friend WithEvents lblWidthOrHeight As System.Windows.Forms.Label
    Friend WithEvents lblRowsOrColumnsCount As System.Windows.Forms.Label
    Friend WithEvents nudRowsColums As System.Windows.Forms.NumericUpDown
    Friend WithEvents grbBorderType As System.Windows.Forms.GroupBox
    Friend WithEvents rbBorderTypeSolid As System.Windows.Forms.RadioButton
    Friend WithEvents rbBorderTypeNone As System.Windows.Forms.RadioButton
    Friend WithEvents rbBorderTypeGuideLine As System.Windows.Forms.RadioButton
    Friend WithEvents tpGrid As System.Windows.Forms.TabPage
    Friend WithEvents lblGridWidth As System.Windows.Forms.Label
    Friend WithEvents chkSnapToGrid As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowGrid As System.Windows.Forms.CheckBox
    Friend WithEvents btnApplyGrid As System.Windows.Forms.Button
    Friend WithEvents tbGrid As System.Windows.Forms.TrackBar
    Friend WithEvents picGrid As System.Windows.Forms.PictureBox
    Friend WithEvents tpBackGround As System.Windows.Forms.TabPage
    Friend WithEvents rbImageShow As System.Windows.Forms.CheckBox
    Friend WithEvents grbImageLayOut As System.Windows.Forms.GroupBox
    Friend WithEvents rbImageLayoutZoom As System.Windows.Forms.RadioButton
    Friend WithEvents rbImageLayoutStretch As System.Windows.Forms.RadioButton
    Friend WithEvents rbImageLayoutNone As System.Windows.Forms.RadioButton
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents btnApplyBackgroundImage As System.Windows.Forms.Button
    Friend WithEvents picBackgroundImage As System.Windows.Forms.PictureBox
    Friend WithEvents grbLetter As System.Windows.Forms.GroupBox
    Friend WithEvents grbA4 As System.Windows.Forms.GroupBox
    Friend WithEvents gbFirstPage As System.Windows.Forms.GroupBox
    Friend WithEvents cd As System.Windows.Forms.ColorDialog
    Friend WithEvents gbPageColor As System.Windows.Forms.GroupBox
    Friend WithEvents lblPageColor As System.Windows.Forms.Label
    Friend WithEvents btnPageColor As System.Windows.Forms.Button
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnApplyGuides As System.Windows.Forms.Button
    Friend WithEvents rectA4Right As System.Windows.Forms.Label
    Friend WithEvents rectA4Left As System.Windows.Forms.Label
    Friend WithEvents rectA4 As System.Windows.Forms.Label
    Friend WithEvents rectA4Landscape As System.Windows.Forms.Label
    Friend WithEvents rectLetterRight As System.Windows.Forms.Label
    Friend WithEvents rectLetterLeft As System.Windows.Forms.Label
    Friend WithEvents rectLetterLandscape As System.Windows.Forms.Label
    Friend WithEvents rectLetter As System.Windows.Forms.Label
    Friend WithEvents rbOnePageUnformatted As System.Windows.Forms.RadioButton
    Friend WithEvents rbNoPageUnformatted As System.Windows.Forms.RadioButton
    Friend WithEvents rbTwoPagesUnformatted As System.Windows.Forms.RadioButton
    Friend WithEvents btnRowColGuidesColor As System.Windows.Forms.Button
    Friend WithEvents btnSelectGuidesSolidColor As System.Windows.Forms.Button
    Friend WithEvents btnCancelGuides As System.Windows.Forms.Button
    Friend WithEvents btnCancelGrid As System.Windows.Forms.Button
    Friend WithEvents btnCancelBackgroundImage As System.Windows.Forms.Button
    Friend WithEvents lblLines As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblRowsColums As System.Windows.Forms.Label
    Friend WithEvents grbWritingDirection As System.Windows.Forms.GroupBox
    Friend WithEvents btnLeftToRight As System.Windows.Forms.Button
    Friend WithEvents btnRightToLeft As System.Windows.Forms.Button
    Friend WithEvents btnDownLeftRight As System.Windows.Forms.Button
    Friend WithEvents btnDownRightLeft As System.Windows.Forms.Button
    Friend WithEvents btnVertikal90 As System.Windows.Forms.Button
    Friend WithEvents btnVertikalRotate90Mirror As System.Windows.Forms.Button
    Friend WithEvents lblBottom As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnApplyPageFormat As System.Windows.Forms.Button
    Friend WithEvents btnCancelPageFormat As System.Windows.Forms.Button
End Class
