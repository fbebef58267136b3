<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrint
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrint))
        Me.chkPrintGuides = New System.Windows.Forms.CheckBox()
        Me.chkDuplex = New System.Windows.Forms.CheckBox()
        Me.grbPrintRange = New System.Windows.Forms.GroupBox()
        Me.rbSelected = New System.Windows.Forms.RadioButton()
        Me.nudTo = New System.Windows.Forms.NumericUpDown()
        Me.nudFrom = New System.Windows.Forms.NumericUpDown()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.rbPages = New System.Windows.Forms.RadioButton()
        Me.rbCurrentPage = New System.Windows.Forms.RadioButton()
        Me.rbAll = New System.Windows.Forms.RadioButton()
        Me.cmbPrinter = New System.Windows.Forms.ComboBox()
        Me.lblPrinterName = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.nudZoom = New System.Windows.Forms.NumericUpDown()
        Me.nudDown = New System.Windows.Forms.NumericUpDown()
        Me.nudUp = New System.Windows.Forms.NumericUpDown()
        Me.nudRight = New System.Windows.Forms.NumericUpDown()
        Me.nudLeft = New System.Windows.Forms.NumericUpDown()
        Me.lblShift = New System.Windows.Forms.Label()
        Me.tcPrint = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.gbDocumentName = New System.Windows.Forms.GroupBox()
        Me.txtDocumentName = New System.Windows.Forms.TextBox()
        Me.lblDocumentName = New System.Windows.Forms.Label()
        Me.gbNumberOfCopies = New System.Windows.Forms.GroupBox()
        Me.lblNumberOfCopies = New System.Windows.Forms.Label()
        Me.nudNumberofCopies = New System.Windows.Forms.NumericUpDown()
        Me.grbDuplexMirror = New System.Windows.Forms.GroupBox()
        Me.chkDuplexMirror = New System.Windows.Forms.CheckBox()
        Me.lblBottom = New System.Windows.Forms.Label()
        Me.tpPosition = New System.Windows.Forms.TabPage()
        Me.btnPrintPosSize = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.chkCenter = New System.Windows.Forms.CheckBox()
        Me.btnCancelPosSize = New System.Windows.Forms.Button()
        Me.gbPosition = New System.Windows.Forms.GroupBox()
        Me.picDirection = New System.Windows.Forms.PictureBox()
        Me.lblBottomPosSize = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbResolution = New System.Windows.Forms.ComboBox()
        Me.lblResolution = New System.Windows.Forms.Label()
        Me.grbPrintRange.SuspendLayout()
        CType(Me.nudTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcPrint.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.gbDocumentName.SuspendLayout()
        Me.gbNumberOfCopies.SuspendLayout()
        CType(Me.nudNumberofCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbDuplexMirror.SuspendLayout()
        Me.tpPosition.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbPosition.SuspendLayout()
        CType(Me.picDirection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkPrintGuides
        '
        Me.chkPrintGuides.AutoSize = True
        Me.chkPrintGuides.BackColor = System.Drawing.Color.DarkRed
        Me.chkPrintGuides.ForeColor = System.Drawing.Color.White
        Me.chkPrintGuides.Location = New System.Drawing.Point(100, 278)
        Me.chkPrintGuides.Name = "chkPrintGuides"
        Me.chkPrintGuides.Size = New System.Drawing.Size(99, 17)
        Me.chkPrintGuides.TabIndex = 6
        Me.chkPrintGuides.Text = "Print Guidelines"
        Me.chkPrintGuides.UseVisualStyleBackColor = False
        Me.chkPrintGuides.Visible = False
        '
        'chkDuplex
        '
        Me.chkDuplex.AutoSize = True
        Me.chkDuplex.Location = New System.Drawing.Point(15, 18)
        Me.chkDuplex.Name = "chkDuplex"
        Me.chkDuplex.Size = New System.Drawing.Size(59, 17)
        Me.chkDuplex.TabIndex = 5
        Me.chkDuplex.Text = "Duplex"
        Me.chkDuplex.UseVisualStyleBackColor = True
        '
        'grbPrintRange
        '
        Me.grbPrintRange.Controls.Add(Me.rbSelected)
        Me.grbPrintRange.Controls.Add(Me.nudTo)
        Me.grbPrintRange.Controls.Add(Me.nudFrom)
        Me.grbPrintRange.Controls.Add(Me.lblTo)
        Me.grbPrintRange.Controls.Add(Me.lblFrom)
        Me.grbPrintRange.Controls.Add(Me.rbPages)
        Me.grbPrintRange.Controls.Add(Me.rbCurrentPage)
        Me.grbPrintRange.Controls.Add(Me.rbAll)
        Me.grbPrintRange.Location = New System.Drawing.Point(18, 58)
        Me.grbPrintRange.Name = "grbPrintRange"
        Me.grbPrintRange.Size = New System.Drawing.Size(257, 114)
        Me.grbPrintRange.TabIndex = 2
        Me.grbPrintRange.TabStop = False
        Me.grbPrintRange.Text = "Print Range"
        '
        'rbSelected
        '
        Me.rbSelected.AutoSize = True
        Me.rbSelected.Location = New System.Drawing.Point(16, 86)
        Me.rbSelected.Name = "rbSelected"
        Me.rbSelected.Size = New System.Drawing.Size(106, 17)
        Me.rbSelected.TabIndex = 10
        Me.rbSelected.Text = "Selected Objects"
        Me.rbSelected.UseVisualStyleBackColor = True
        '
        'nudTo
        '
        Me.nudTo.Location = New System.Drawing.Point(207, 62)
        Me.nudTo.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudTo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTo.Name = "nudTo"
        Me.nudTo.Size = New System.Drawing.Size(41, 20)
        Me.nudTo.TabIndex = 9
        Me.nudTo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudFrom
        '
        Me.nudFrom.Location = New System.Drawing.Point(131, 61)
        Me.nudFrom.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudFrom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFrom.Name = "nudFrom"
        Me.nudFrom.Size = New System.Drawing.Size(39, 20)
        Me.nudFrom.TabIndex = 8
        Me.nudFrom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(185, 64)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(16, 13)
        Me.lblTo.TabIndex = 5
        Me.lblTo.Text = "to"
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Location = New System.Drawing.Point(98, 63)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(27, 13)
        Me.lblFrom.TabIndex = 4
        Me.lblFrom.Text = "from"
        '
        'rbPages
        '
        Me.rbPages.AutoSize = True
        Me.rbPages.Location = New System.Drawing.Point(16, 61)
        Me.rbPages.Name = "rbPages"
        Me.rbPages.Size = New System.Drawing.Size(55, 17)
        Me.rbPages.TabIndex = 3
        Me.rbPages.TabStop = True
        Me.rbPages.Text = "Pages"
        Me.rbPages.UseVisualStyleBackColor = True
        '
        'rbCurrentPage
        '
        Me.rbCurrentPage.AutoSize = True
        Me.rbCurrentPage.Checked = True
        Me.rbCurrentPage.Location = New System.Drawing.Point(16, 38)
        Me.rbCurrentPage.Name = "rbCurrentPage"
        Me.rbCurrentPage.Size = New System.Drawing.Size(87, 17)
        Me.rbCurrentPage.TabIndex = 1
        Me.rbCurrentPage.TabStop = True
        Me.rbCurrentPage.Text = "Current Page"
        Me.rbCurrentPage.UseVisualStyleBackColor = True
        '
        'rbAll
        '
        Me.rbAll.AutoSize = True
        Me.rbAll.Location = New System.Drawing.Point(16, 19)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(36, 17)
        Me.rbAll.TabIndex = 0
        Me.rbAll.Text = "All"
        Me.rbAll.UseVisualStyleBackColor = True
        '
        'cmbPrinter
        '
        Me.cmbPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinter.FormattingEnabled = True
        Me.cmbPrinter.Location = New System.Drawing.Point(98, 3)
        Me.cmbPrinter.Name = "cmbPrinter"
        Me.cmbPrinter.Size = New System.Drawing.Size(205, 21)
        Me.cmbPrinter.TabIndex = 1
        '
        'lblPrinterName
        '
        Me.lblPrinterName.AutoSize = True
        Me.lblPrinterName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrinterName.Location = New System.Drawing.Point(11, 6)
        Me.lblPrinterName.Name = "lblPrinterName"
        Me.lblPrinterName.Size = New System.Drawing.Size(80, 13)
        Me.lblPrinterName.TabIndex = 0
        Me.lblPrinterName.Text = "Printer Name"
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(6, 276)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 22)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(212, 276)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 22)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'nudZoom
        '
        Me.nudZoom.DecimalPlaces = 1
        Me.nudZoom.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudZoom.Location = New System.Drawing.Point(66, 21)
        Me.nudZoom.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudZoom.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudZoom.Name = "nudZoom"
        Me.nudZoom.Size = New System.Drawing.Size(58, 20)
        Me.nudZoom.TabIndex = 13
        Me.nudZoom.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudDown
        '
        Me.nudDown.DecimalPlaces = 1
        Me.nudDown.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudDown.Location = New System.Drawing.Point(64, 97)
        Me.nudDown.Name = "nudDown"
        Me.nudDown.Size = New System.Drawing.Size(44, 20)
        Me.nudDown.TabIndex = 12
        '
        'nudUp
        '
        Me.nudUp.DecimalPlaces = 1
        Me.nudUp.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudUp.Location = New System.Drawing.Point(64, 19)
        Me.nudUp.Name = "nudUp"
        Me.nudUp.Size = New System.Drawing.Size(44, 20)
        Me.nudUp.TabIndex = 11
        '
        'nudRight
        '
        Me.nudRight.DecimalPlaces = 1
        Me.nudRight.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudRight.Location = New System.Drawing.Point(114, 59)
        Me.nudRight.Name = "nudRight"
        Me.nudRight.Size = New System.Drawing.Size(44, 20)
        Me.nudRight.TabIndex = 10
        '
        'nudLeft
        '
        Me.nudLeft.DecimalPlaces = 1
        Me.nudLeft.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLeft.Location = New System.Drawing.Point(11, 59)
        Me.nudLeft.Name = "nudLeft"
        Me.nudLeft.Size = New System.Drawing.Size(44, 20)
        Me.nudLeft.TabIndex = 9
        '
        'lblShift
        '
        Me.lblShift.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblShift.ForeColor = System.Drawing.SystemColors.Control
        Me.lblShift.Location = New System.Drawing.Point(67, 52)
        Me.lblShift.Name = "lblShift"
        Me.lblShift.Size = New System.Drawing.Size(31, 34)
        Me.lblShift.TabIndex = 1
        '
        'tcPrint
        '
        Me.tcPrint.Controls.Add(Me.tpGeneral)
        Me.tcPrint.Controls.Add(Me.tpPosition)
        Me.tcPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcPrint.Location = New System.Drawing.Point(0, 0)
        Me.tcPrint.Name = "tcPrint"
        Me.tcPrint.SelectedIndex = 0
        Me.tcPrint.Size = New System.Drawing.Size(308, 337)
        Me.tcPrint.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcPrint.TabIndex = 80
        '
        'tpGeneral
        '
        Me.tpGeneral.BackColor = System.Drawing.SystemColors.Control
        Me.tpGeneral.Controls.Add(Me.gbDocumentName)
        Me.tpGeneral.Controls.Add(Me.gbNumberOfCopies)
        Me.tpGeneral.Controls.Add(Me.grbDuplexMirror)
        Me.tpGeneral.Controls.Add(Me.grbPrintRange)
        Me.tpGeneral.Controls.Add(Me.btnCancel)
        Me.tpGeneral.Controls.Add(Me.chkPrintGuides)
        Me.tpGeneral.Controls.Add(Me.btnPrint)
        Me.tpGeneral.Controls.Add(Me.lblBottom)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(300, 311)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "General"
        '
        'gbDocumentName
        '
        Me.gbDocumentName.Controls.Add(Me.txtDocumentName)
        Me.gbDocumentName.Controls.Add(Me.lblDocumentName)
        Me.gbDocumentName.Location = New System.Drawing.Point(22, 13)
        Me.gbDocumentName.Name = "gbDocumentName"
        Me.gbDocumentName.Size = New System.Drawing.Size(251, 39)
        Me.gbDocumentName.TabIndex = 85
        Me.gbDocumentName.TabStop = False
        Me.gbDocumentName.Text = "Document Name"
        '
        'txtDocumentName
        '
        Me.txtDocumentName.Location = New System.Drawing.Point(76, 13)
        Me.txtDocumentName.Name = "txtDocumentName"
        Me.txtDocumentName.Size = New System.Drawing.Size(168, 20)
        Me.txtDocumentName.TabIndex = 13
        Me.txtDocumentName.Text = "document"
        Me.txtDocumentName.WordWrap = False
        '
        'lblDocumentName
        '
        Me.lblDocumentName.AutoSize = True
        Me.lblDocumentName.Location = New System.Drawing.Point(9, 16)
        Me.lblDocumentName.Name = "lblDocumentName"
        Me.lblDocumentName.Size = New System.Drawing.Size(61, 13)
        Me.lblDocumentName.TabIndex = 12
        Me.lblDocumentName.Text = "Doc. Name"
        '
        'gbNumberOfCopies
        '
        Me.gbNumberOfCopies.Controls.Add(Me.lblNumberOfCopies)
        Me.gbNumberOfCopies.Controls.Add(Me.nudNumberofCopies)
        Me.gbNumberOfCopies.Location = New System.Drawing.Point(16, 174)
        Me.gbNumberOfCopies.Name = "gbNumberOfCopies"
        Me.gbNumberOfCopies.Size = New System.Drawing.Size(258, 37)
        Me.gbNumberOfCopies.TabIndex = 84
        Me.gbNumberOfCopies.TabStop = False
        Me.gbNumberOfCopies.Text = "Number of Copies"
        '
        'lblNumberOfCopies
        '
        Me.lblNumberOfCopies.AutoSize = True
        Me.lblNumberOfCopies.Location = New System.Drawing.Point(15, 16)
        Me.lblNumberOfCopies.Name = "lblNumberOfCopies"
        Me.lblNumberOfCopies.Size = New System.Drawing.Size(143, 13)
        Me.lblNumberOfCopies.TabIndex = 11
        Me.lblNumberOfCopies.Text = "Number of Copies (max. 100)"
        '
        'nudNumberofCopies
        '
        Me.nudNumberofCopies.Location = New System.Drawing.Point(209, 9)
        Me.nudNumberofCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNumberofCopies.Name = "nudNumberofCopies"
        Me.nudNumberofCopies.Size = New System.Drawing.Size(41, 20)
        Me.nudNumberofCopies.TabIndex = 11
        Me.nudNumberofCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'grbDuplexMirror
        '
        Me.grbDuplexMirror.Controls.Add(Me.chkDuplexMirror)
        Me.grbDuplexMirror.Controls.Add(Me.chkDuplex)
        Me.grbDuplexMirror.Location = New System.Drawing.Point(18, 213)
        Me.grbDuplexMirror.Name = "grbDuplexMirror"
        Me.grbDuplexMirror.Size = New System.Drawing.Size(257, 46)
        Me.grbDuplexMirror.TabIndex = 7
        Me.grbDuplexMirror.TabStop = False
        Me.grbDuplexMirror.Text = "Duplex"
        '
        'chkDuplexMirror
        '
        Me.chkDuplexMirror.AutoSize = True
        Me.chkDuplexMirror.Location = New System.Drawing.Point(128, 19)
        Me.chkDuplexMirror.Name = "chkDuplexMirror"
        Me.chkDuplexMirror.Size = New System.Drawing.Size(120, 17)
        Me.chkDuplexMirror.TabIndex = 6
        Me.chkDuplexMirror.Text = "Mirror Second Page"
        Me.chkDuplexMirror.UseVisualStyleBackColor = True
        '
        'lblBottom
        '
        Me.lblBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblBottom.Location = New System.Drawing.Point(2, 270)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(295, 33)
        Me.lblBottom.TabIndex = 83
        '
        'tpPosition
        '
        Me.tpPosition.BackColor = System.Drawing.SystemColors.Control
        Me.tpPosition.Controls.Add(Me.btnPrintPosSize)
        Me.tpPosition.Controls.Add(Me.GroupBox1)
        Me.tpPosition.Controls.Add(Me.btnCancelPosSize)
        Me.tpPosition.Controls.Add(Me.gbPosition)
        Me.tpPosition.Controls.Add(Me.lblBottomPosSize)
        Me.tpPosition.Location = New System.Drawing.Point(4, 22)
        Me.tpPosition.Name = "tpPosition"
        Me.tpPosition.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPosition.Size = New System.Drawing.Size(300, 311)
        Me.tpPosition.TabIndex = 1
        Me.tpPosition.Text = "Position && Size  "
        '
        'btnPrintPosSize
        '
        Me.btnPrintPosSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintPosSize.Location = New System.Drawing.Point(212, 275)
        Me.btnPrintPosSize.Name = "btnPrintPosSize"
        Me.btnPrintPosSize.Size = New System.Drawing.Size(80, 22)
        Me.btnPrintPosSize.TabIndex = 84
        Me.btnPrintPosSize.Text = "Print"
        Me.btnPrintPosSize.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblSize)
        Me.GroupBox1.Controls.Add(Me.chkCenter)
        Me.GroupBox1.Controls.Add(Me.nudZoom)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(285, 58)
        Me.GroupBox1.TabIndex = 81
        Me.GroupBox1.TabStop = False
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Location = New System.Drawing.Point(12, 23)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(44, 13)
        Me.lblSize.TabIndex = 15
        Me.lblSize.Text = "Size (%)"
        '
        'chkCenter
        '
        Me.chkCenter.Checked = True
        Me.chkCenter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCenter.Location = New System.Drawing.Point(176, 19)
        Me.chkCenter.Name = "chkCenter"
        Me.chkCenter.Size = New System.Drawing.Size(88, 23)
        Me.chkCenter.TabIndex = 14
        Me.chkCenter.Text = "Center Page"
        Me.chkCenter.UseVisualStyleBackColor = True
        '
        'btnCancelPosSize
        '
        Me.btnCancelPosSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelPosSize.Location = New System.Drawing.Point(6, 275)
        Me.btnCancelPosSize.Name = "btnCancelPosSize"
        Me.btnCancelPosSize.Size = New System.Drawing.Size(80, 22)
        Me.btnCancelPosSize.TabIndex = 85
        Me.btnCancelPosSize.Text = "Cancel"
        Me.btnCancelPosSize.UseVisualStyleBackColor = True
        '
        'gbPosition
        '
        Me.gbPosition.Controls.Add(Me.picDirection)
        Me.gbPosition.Controls.Add(Me.nudUp)
        Me.gbPosition.Controls.Add(Me.lblShift)
        Me.gbPosition.Controls.Add(Me.nudRight)
        Me.gbPosition.Controls.Add(Me.nudLeft)
        Me.gbPosition.Controls.Add(Me.nudDown)
        Me.gbPosition.Location = New System.Drawing.Point(58, 103)
        Me.gbPosition.Name = "gbPosition"
        Me.gbPosition.Size = New System.Drawing.Size(169, 127)
        Me.gbPosition.TabIndex = 81
        Me.gbPosition.TabStop = False
        Me.gbPosition.Text = "Shift Position (mm)"
        '
        'picDirection
        '
        Me.picDirection.Image = CType(resources.GetObject("picDirection.Image"), System.Drawing.Image)
        Me.picDirection.Location = New System.Drawing.Point(72, 56)
        Me.picDirection.Name = "picDirection"
        Me.picDirection.Size = New System.Drawing.Size(23, 24)
        Me.picDirection.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDirection.TabIndex = 13
        Me.picDirection.TabStop = False
        '
        'lblBottomPosSize
        '
        Me.lblBottomPosSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblBottomPosSize.Location = New System.Drawing.Point(0, 270)
        Me.lblBottomPosSize.Name = "lblBottomPosSize"
        Me.lblBottomPosSize.Size = New System.Drawing.Size(299, 33)
        Me.lblBottomPosSize.TabIndex = 87
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.cmbPrinter)
        Me.pnlTop.Controls.Add(Me.lblPrinterName)
        Me.pnlTop.Location = New System.Drawing.Point(-2, 5)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(307, 33)
        Me.pnlTop.TabIndex = 81
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.tcPrint)
        Me.pnlMiddle.Location = New System.Drawing.Point(1, 73)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(308, 337)
        Me.pnlMiddle.TabIndex = 82
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbResolution)
        Me.Panel1.Controls.Add(Me.lblResolution)
        Me.Panel1.Location = New System.Drawing.Point(0, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(307, 33)
        Me.Panel1.TabIndex = 82
        '
        'cmbResolution
        '
        Me.cmbResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResolution.FormattingEnabled = True
        Me.cmbResolution.Location = New System.Drawing.Point(96, 5)
        Me.cmbResolution.Name = "cmbResolution"
        Me.cmbResolution.Size = New System.Drawing.Size(205, 21)
        Me.cmbResolution.TabIndex = 1
        '
        'lblResolution
        '
        Me.lblResolution.AutoSize = True
        Me.lblResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResolution.Location = New System.Drawing.Point(11, 6)
        Me.lblResolution.Name = "lblResolution"
        Me.lblResolution.Size = New System.Drawing.Size(67, 13)
        Me.lblResolution.TabIndex = 0
        Me.lblResolution.Text = "Resolution"
        '
        'frmPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(306, 408)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlMiddle)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print"
        Me.grbPrintRange.ResumeLayout(False)
        Me.grbPrintRange.PerformLayout()
        CType(Me.nudTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcPrint.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.gbDocumentName.ResumeLayout(False)
        Me.gbDocumentName.PerformLayout()
        Me.gbNumberOfCopies.ResumeLayout(False)
        Me.gbNumberOfCopies.PerformLayout()
        CType(Me.nudNumberofCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbDuplexMirror.ResumeLayout(False)
        Me.grbDuplexMirror.PerformLayout()
        Me.tpPosition.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbPosition.ResumeLayout(False)
        CType(Me.picDirection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlMiddle.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkPrintGuides As System.Windows.Forms.CheckBox
    Friend WithEvents chkDuplex As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents grbPrintRange As System.Windows.Forms.GroupBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents rbPages As System.Windows.Forms.RadioButton
    Friend WithEvents rbCurrentPage As System.Windows.Forms.RadioButton
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton
    Friend WithEvents cmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrinterName As System.Windows.Forms.Label
    Friend WithEvents nudTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblShift As System.Windows.Forms.Label
    Friend WithEvents nudDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUp As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents tcPrint As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tpPosition As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbPosition As System.Windows.Forms.GroupBox
    Friend WithEvents chkCenter As System.Windows.Forms.CheckBox
    Friend WithEvents picDirection As System.Windows.Forms.PictureBox
    Friend WithEvents rbSelected As System.Windows.Forms.RadioButton
    Friend WithEvents grbDuplexMirror As System.Windows.Forms.GroupBox
    Friend WithEvents chkDuplexMirror As System.Windows.Forms.CheckBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents lblBottom As System.Windows.Forms.Label
    Friend WithEvents btnPrintPosSize As System.Windows.Forms.Button
    Friend WithEvents btnCancelPosSize As System.Windows.Forms.Button
    Friend WithEvents lblBottomPosSize As System.Windows.Forms.Label
    Friend WithEvents gbNumberOfCopies As System.Windows.Forms.GroupBox
    Friend WithEvents lblNumberOfCopies As System.Windows.Forms.Label
    Friend WithEvents nudNumberofCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbDocumentName As System.Windows.Forms.GroupBox
    Friend WithEvents txtDocumentName As System.Windows.Forms.TextBox
    Friend WithEvents lblDocumentName As System.Windows.Forms.Label
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbResolution As System.Windows.Forms.ComboBox
    Friend WithEvents lblResolution As System.Windows.Forms.Label
End Class
