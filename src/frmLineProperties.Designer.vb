<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLineProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLineProperties))
        Me.gbStyle = New System.Windows.Forms.GroupBox()
        Me.lblStyleSolid = New System.Windows.Forms.Label()
        Me.lblStyleDot = New System.Windows.Forms.Label()
        Me.lblStyleDash = New System.Windows.Forms.Label()
        Me.lblStyleDashDot = New System.Windows.Forms.Label()
        Me.gbBorderStyle = New System.Windows.Forms.GroupBox()
        Me.gbWidth = New System.Windows.Forms.GroupBox()
        Me.nudDesignLineWidth = New System.Windows.Forms.NumericUpDown()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.gbColor = New System.Windows.Forms.GroupBox()
        Me.btnAnyColor = New System.Windows.Forms.Button()
        Me.btnRed = New System.Windows.Forms.Button()
        Me.lblGray = New System.Windows.Forms.Label()
        Me.tbGray = New System.Windows.Forms.TrackBar()
        Me.btnBlack = New System.Windows.Forms.Button()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.lblPreviewGlyph = New System.Windows.Forms.Label()
        Me.pbPreviewLine = New System.Windows.Forms.PictureBox()
        Me.pnlMiddle2 = New System.Windows.Forms.Panel()
        Me.lblBottom = New System.Windows.Forms.Label()
        Me.gbStyle.SuspendLayout()
        Me.gbWidth.SuspendLayout()
        CType(Me.nudDesignLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbColor.SuspendLayout()
        CType(Me.tbGray, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPreviewLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbStyle
        '
        Me.gbStyle.BackColor = System.Drawing.Color.Transparent
        Me.gbStyle.Controls.Add(Me.lblStyleSolid)
        Me.gbStyle.Controls.Add(Me.lblStyleDot)
        Me.gbStyle.Controls.Add(Me.lblStyleDash)
        Me.gbStyle.Controls.Add(Me.lblStyleDashDot)
        Me.gbStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbStyle.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.gbStyle.Location = New System.Drawing.Point(112, 11)
        Me.gbStyle.Name = "gbStyle"
        Me.gbStyle.Size = New System.Drawing.Size(100, 90)
        Me.gbStyle.TabIndex = 55
        Me.gbStyle.TabStop = False
        Me.gbStyle.Text = "Style"
        '
        'lblStyleSolid
        '
        Me.lblStyleSolid.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblStyleSolid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStyleSolid.Image = CType(resources.GetObject("lblStyleSolid.Image"), System.Drawing.Image)
        Me.lblStyleSolid.Location = New System.Drawing.Point(6, 20)
        Me.lblStyleSolid.Name = "lblStyleSolid"
        Me.lblStyleSolid.Size = New System.Drawing.Size(80, 15)
        Me.lblStyleSolid.TabIndex = 20
        '
        'lblStyleDot
        '
        Me.lblStyleDot.Image = CType(resources.GetObject("lblStyleDot.Image"), System.Drawing.Image)
        Me.lblStyleDot.Location = New System.Drawing.Point(7, 34)
        Me.lblStyleDot.Name = "lblStyleDot"
        Me.lblStyleDot.Size = New System.Drawing.Size(80, 15)
        Me.lblStyleDot.TabIndex = 22
        '
        'lblStyleDash
        '
        Me.lblStyleDash.Image = CType(resources.GetObject("lblStyleDash.Image"), System.Drawing.Image)
        Me.lblStyleDash.Location = New System.Drawing.Point(9, 48)
        Me.lblStyleDash.Name = "lblStyleDash"
        Me.lblStyleDash.Size = New System.Drawing.Size(80, 15)
        Me.lblStyleDash.TabIndex = 21
        '
        'lblStyleDashDot
        '
        Me.lblStyleDashDot.Image = CType(resources.GetObject("lblStyleDashDot.Image"), System.Drawing.Image)
        Me.lblStyleDashDot.Location = New System.Drawing.Point(7, 62)
        Me.lblStyleDashDot.Name = "lblStyleDashDot"
        Me.lblStyleDashDot.Size = New System.Drawing.Size(80, 15)
        Me.lblStyleDashDot.TabIndex = 23
        '
        'gbBorderStyle
        '
        Me.gbBorderStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbBorderStyle.Location = New System.Drawing.Point(130, 84)
        Me.gbBorderStyle.Name = "gbBorderStyle"
        Me.gbBorderStyle.Size = New System.Drawing.Size(131, 129)
        Me.gbBorderStyle.TabIndex = 57
        Me.gbBorderStyle.TabStop = False
        Me.gbBorderStyle.Text = "Style"
        '
        'gbWidth
        '
        Me.gbWidth.Controls.Add(Me.gbBorderStyle)
        Me.gbWidth.Controls.Add(Me.nudDesignLineWidth)
        Me.gbWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbWidth.Location = New System.Drawing.Point(5, 11)
        Me.gbWidth.Name = "gbWidth"
        Me.gbWidth.Size = New System.Drawing.Size(100, 90)
        Me.gbWidth.TabIndex = 58
        Me.gbWidth.TabStop = False
        Me.gbWidth.Text = "Width"
        '
        'nudDesignLineWidth
        '
        Me.nudDesignLineWidth.DecimalPlaces = 2
        Me.nudDesignLineWidth.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudDesignLineWidth.Location = New System.Drawing.Point(19, 37)
        Me.nudDesignLineWidth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDesignLineWidth.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudDesignLineWidth.Name = "nudDesignLineWidth"
        Me.nudDesignLineWidth.Size = New System.Drawing.Size(66, 20)
        Me.nudDesignLineWidth.TabIndex = 65
        Me.nudDesignLineWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDesignLineWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(4, 300)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 22)
        Me.btnCancel.TabIndex = 60
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(135, 300)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 23)
        Me.btnOK.TabIndex = 59
        Me.btnOK.Text = "Apply"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'gbColor
        '
        Me.gbColor.BackColor = System.Drawing.Color.Transparent
        Me.gbColor.Controls.Add(Me.btnAnyColor)
        Me.gbColor.Controls.Add(Me.btnRed)
        Me.gbColor.Controls.Add(Me.lblGray)
        Me.gbColor.Controls.Add(Me.tbGray)
        Me.gbColor.Controls.Add(Me.btnBlack)
        Me.gbColor.Controls.Add(Me.btnColor)
        Me.gbColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbColor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.gbColor.Location = New System.Drawing.Point(5, 107)
        Me.gbColor.Name = "gbColor"
        Me.gbColor.Size = New System.Drawing.Size(208, 111)
        Me.gbColor.TabIndex = 62
        Me.gbColor.TabStop = False
        Me.gbColor.Text = "Color"
        '
        'btnAnyColor
        '
        Me.btnAnyColor.BackColor = System.Drawing.Color.LightGray
        Me.btnAnyColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnyColor.Location = New System.Drawing.Point(142, 29)
        Me.btnAnyColor.Name = "btnAnyColor"
        Me.btnAnyColor.Size = New System.Drawing.Size(35, 27)
        Me.btnAnyColor.TabIndex = 49
        Me.btnAnyColor.UseVisualStyleBackColor = False
        '
        'btnRed
        '
        Me.btnRed.BackColor = System.Drawing.Color.Red
        Me.btnRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRed.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRed.Location = New System.Drawing.Point(57, 26)
        Me.btnRed.Name = "btnRed"
        Me.btnRed.Size = New System.Drawing.Size(38, 32)
        Me.btnRed.TabIndex = 34
        Me.btnRed.UseVisualStyleBackColor = False
        '
        'lblGray
        '
        Me.lblGray.AutoSize = True
        Me.lblGray.Location = New System.Drawing.Point(10, 65)
        Me.lblGray.Name = "lblGray"
        Me.lblGray.Size = New System.Drawing.Size(33, 13)
        Me.lblGray.TabIndex = 33
        Me.lblGray.Text = "Gray"
        '
        'tbGray
        '
        Me.tbGray.AutoSize = False
        Me.tbGray.LargeChange = 1
        Me.tbGray.Location = New System.Drawing.Point(6, 81)
        Me.tbGray.Maximum = 255
        Me.tbGray.Name = "tbGray"
        Me.tbGray.Size = New System.Drawing.Size(192, 20)
        Me.tbGray.TabIndex = 32
        Me.tbGray.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbGray.Value = 211
        '
        'btnBlack
        '
        Me.btnBlack.BackColor = System.Drawing.Color.Black
        Me.btnBlack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBlack.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBlack.Location = New System.Drawing.Point(13, 26)
        Me.btnBlack.Name = "btnBlack"
        Me.btnBlack.Size = New System.Drawing.Size(38, 32)
        Me.btnBlack.TabIndex = 28
        Me.btnBlack.UseVisualStyleBackColor = False
        '
        'btnColor
        '
        Me.btnColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnColor.Image = CType(resources.GetObject("btnColor.Image"), System.Drawing.Image)
        Me.btnColor.Location = New System.Drawing.Point(176, 29)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(22, 27)
        Me.btnColor.TabIndex = 29
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'lblPreviewGlyph
        '
        Me.lblPreviewGlyph.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPreviewGlyph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPreviewGlyph.Location = New System.Drawing.Point(3, 5)
        Me.lblPreviewGlyph.Name = "lblPreviewGlyph"
        Me.lblPreviewGlyph.Size = New System.Drawing.Size(208, 18)
        Me.lblPreviewGlyph.TabIndex = 64
        Me.lblPreviewGlyph.Text = "Preview"
        Me.lblPreviewGlyph.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbPreviewLine
        '
        Me.pbPreviewLine.BackColor = System.Drawing.Color.White
        Me.pbPreviewLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPreviewLine.Location = New System.Drawing.Point(3, 26)
        Me.pbPreviewLine.Name = "pbPreviewLine"
        Me.pbPreviewLine.Size = New System.Drawing.Size(208, 35)
        Me.pbPreviewLine.TabIndex = 63
        Me.pbPreviewLine.TabStop = False
        '
        'pnlMiddle2
        '
        Me.pnlMiddle2.Controls.Add(Me.lblPreviewGlyph)
        Me.pnlMiddle2.Controls.Add(Me.pbPreviewLine)
        Me.pnlMiddle2.Location = New System.Drawing.Point(4, 223)
        Me.pnlMiddle2.Name = "pnlMiddle2"
        Me.pnlMiddle2.Size = New System.Drawing.Size(216, 67)
        Me.pnlMiddle2.TabIndex = 81
        '
        'lblBottom
        '
        Me.lblBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblBottom.Location = New System.Drawing.Point(2, 296)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(220, 29)
        Me.lblBottom.TabIndex = 82
        '
        'frmLineProperties
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        ' Text comes before ClientSize: Mono sizes a window without a control box and title as
        ' one without a title bar, and the client area would lose the bar's height.
        Me.Text = "Line Properties"
        Me.ClientSize = New System.Drawing.Size(222, 327)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.gbWidth)
        Me.Controls.Add(Me.gbStyle)
        Me.Controls.Add(Me.gbColor)
        Me.Controls.Add(Me.pnlMiddle2)
        Me.Controls.Add(Me.lblBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLineProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.gbStyle.ResumeLayout(False)
        Me.gbWidth.ResumeLayout(False)
        CType(Me.nudDesignLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbColor.ResumeLayout(False)
        Me.gbColor.PerformLayout()
        CType(Me.tbGray, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPreviewLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbStyle As System.Windows.Forms.GroupBox
    Friend WithEvents lblStyleSolid As System.Windows.Forms.Label
    Friend WithEvents lblStyleDot As System.Windows.Forms.Label
    Friend WithEvents lblStyleDash As System.Windows.Forms.Label
    Friend WithEvents lblStyleDashDot As System.Windows.Forms.Label
    Friend WithEvents gbBorderStyle As System.Windows.Forms.GroupBox
    Friend WithEvents gbWidth As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents gbColor As System.Windows.Forms.GroupBox
    Friend WithEvents btnAnyColor As System.Windows.Forms.Button
    Friend WithEvents btnRed As System.Windows.Forms.Button
    Friend WithEvents lblGray As System.Windows.Forms.Label
    Friend WithEvents tbGray As System.Windows.Forms.TrackBar
    Friend WithEvents btnBlack As System.Windows.Forms.Button
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents lblPreviewGlyph As System.Windows.Forms.Label
    Friend WithEvents pbPreviewLine As System.Windows.Forms.PictureBox
    Friend WithEvents nudDesignLineWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlMiddle2 As System.Windows.Forms.Panel
    Friend WithEvents lblBottom As System.Windows.Forms.Label
End Class
