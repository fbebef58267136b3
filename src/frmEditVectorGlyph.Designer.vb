<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditVectorGlyph
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditVectorGlyph))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.grbVectorGlyphProperties = New System.Windows.Forms.GroupBox()
        Me.grbVectorGlyphLineWidth = New System.Windows.Forms.GroupBox()
        Me.lblVectorGlyphLineWidth = New System.Windows.Forms.Label()
        Me.tbVectorGlyphLineWidth = New System.Windows.Forms.TrackBar()
        Me.grbMirrorVectorGlyph = New System.Windows.Forms.GroupBox()
        Me.btnMirrorVectorGlyphFalse = New System.Windows.Forms.Button()
        Me.btnMirrorVectorGlyphTrue = New System.Windows.Forms.Button()
        Me.grbVectorGlyphStyle = New System.Windows.Forms.GroupBox()
        Me.btnVectorGlyphFillOutline = New System.Windows.Forms.Button()
        Me.btnVectorGlyphOutline = New System.Windows.Forms.Button()
        Me.grbVectorGlyphColor = New System.Windows.Forms.GroupBox()
        Me.btnVectorGlyphColorBlack = New System.Windows.Forms.Button()
        Me.btnVectorGlyphSelectColor = New System.Windows.Forms.Button()
        Me.btnVectorGlyphAnyColor = New System.Windows.Forms.Button()
        Me.btnVectorGlyphColorRed = New System.Windows.Forms.Button()
        Me.grbVectorGlyphTitle = New System.Windows.Forms.Label()
        Me.picVectorGlyphPreView = New System.Windows.Forms.PictureBox()
        Me.lblEditVectorGlyphs = New System.Windows.Forms.Label()
        Me.grbVectorGlyphProperties.SuspendLayout()
        Me.grbVectorGlyphLineWidth.SuspendLayout()
        CType(Me.tbVectorGlyphLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbMirrorVectorGlyph.SuspendLayout()
        Me.grbVectorGlyphStyle.SuspendLayout()
        Me.grbVectorGlyphColor.SuspendLayout()
        CType(Me.picVectorGlyphPreView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(8, 439)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(56, 22)
        Me.btnCancel.TabIndex = 60
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(80, 439)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(56, 22)
        Me.btnApply.TabIndex = 59
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'grbVectorGlyphProperties
        '
        Me.grbVectorGlyphProperties.BackColor = System.Drawing.SystemColors.Control
        Me.grbVectorGlyphProperties.Controls.Add(Me.grbVectorGlyphLineWidth)
        Me.grbVectorGlyphProperties.Controls.Add(Me.grbMirrorVectorGlyph)
        Me.grbVectorGlyphProperties.Controls.Add(Me.grbVectorGlyphStyle)
        Me.grbVectorGlyphProperties.Controls.Add(Me.grbVectorGlyphColor)
        Me.grbVectorGlyphProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbVectorGlyphProperties.Location = New System.Drawing.Point(9, 8)
        Me.grbVectorGlyphProperties.Name = "grbVectorGlyphProperties"
        Me.grbVectorGlyphProperties.Size = New System.Drawing.Size(130, 266)
        Me.grbVectorGlyphProperties.TabIndex = 86
        Me.grbVectorGlyphProperties.TabStop = False
        Me.grbVectorGlyphProperties.Tag = ""
        Me.grbVectorGlyphProperties.Text = "Properties"
        '
        'grbVectorGlyphLineWidth
        '
        Me.grbVectorGlyphLineWidth.Controls.Add(Me.lblVectorGlyphLineWidth)
        Me.grbVectorGlyphLineWidth.Controls.Add(Me.tbVectorGlyphLineWidth)
        Me.grbVectorGlyphLineWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbVectorGlyphLineWidth.Location = New System.Drawing.Point(7, 19)
        Me.grbVectorGlyphLineWidth.Name = "grbVectorGlyphLineWidth"
        Me.grbVectorGlyphLineWidth.Size = New System.Drawing.Size(115, 51)
        Me.grbVectorGlyphLineWidth.TabIndex = 79
        Me.grbVectorGlyphLineWidth.TabStop = False
        Me.grbVectorGlyphLineWidth.Tag = "0.2"
        Me.grbVectorGlyphLineWidth.Text = "Line Width:"
        '
        'lblVectorGlyphLineWidth
        '
        Me.lblVectorGlyphLineWidth.AutoSize = True
        Me.lblVectorGlyphLineWidth.BackColor = System.Drawing.SystemColors.Control
        Me.lblVectorGlyphLineWidth.Location = New System.Drawing.Point(76, 1)
        Me.lblVectorGlyphLineWidth.Name = "lblVectorGlyphLineWidth"
        Me.lblVectorGlyphLineWidth.Size = New System.Drawing.Size(14, 13)
        Me.lblVectorGlyphLineWidth.TabIndex = 66
        Me.lblVectorGlyphLineWidth.Tag = "1"
        Me.lblVectorGlyphLineWidth.Text = "1"
        '
        'tbVectorGlyphLineWidth
        '
        Me.tbVectorGlyphLineWidth.AutoSize = False
        Me.tbVectorGlyphLineWidth.BackColor = System.Drawing.SystemColors.Control
        Me.tbVectorGlyphLineWidth.LargeChange = 1
        Me.tbVectorGlyphLineWidth.Location = New System.Drawing.Point(9, 19)
        Me.tbVectorGlyphLineWidth.Minimum = 1
        Me.tbVectorGlyphLineWidth.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbVectorGlyphLineWidth.Name = "tbVectorGlyphLineWidth"
        Me.tbVectorGlyphLineWidth.Size = New System.Drawing.Size(92, 23)
        Me.tbVectorGlyphLineWidth.TabIndex = 85
        Me.tbVectorGlyphLineWidth.Tag = "0"
        Me.tbVectorGlyphLineWidth.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbVectorGlyphLineWidth.Value = 1
        '
        'grbMirrorVectorGlyph
        '
        Me.grbMirrorVectorGlyph.Controls.Add(Me.btnMirrorVectorGlyphFalse)
        Me.grbMirrorVectorGlyph.Controls.Add(Me.btnMirrorVectorGlyphTrue)
        Me.grbMirrorVectorGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbMirrorVectorGlyph.Location = New System.Drawing.Point(19, 197)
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
        Me.grbVectorGlyphStyle.Location = New System.Drawing.Point(19, 141)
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
        Me.grbVectorGlyphColor.Location = New System.Drawing.Point(6, 74)
        Me.grbVectorGlyphColor.Name = "grbVectorGlyphColor"
        Me.grbVectorGlyphColor.Size = New System.Drawing.Size(116, 61)
        Me.grbVectorGlyphColor.TabIndex = 78
        Me.grbVectorGlyphColor.TabStop = False
        Me.grbVectorGlyphColor.Tag = "255,0,0,0"
        Me.grbVectorGlyphColor.Text = "Color"
        '
        'btnVectorGlyphColorBlack
        '
        Me.btnVectorGlyphColorBlack.BackColor = System.Drawing.Color.Black
        Me.btnVectorGlyphColorBlack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVectorGlyphColorBlack.Location = New System.Drawing.Point(6, 20)
        Me.btnVectorGlyphColorBlack.Name = "btnVectorGlyphColorBlack"
        Me.btnVectorGlyphColorBlack.Size = New System.Drawing.Size(27, 27)
        Me.btnVectorGlyphColorBlack.TabIndex = 47
        Me.btnVectorGlyphColorBlack.UseVisualStyleBackColor = False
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
        'grbVectorGlyphTitle
        '
        Me.grbVectorGlyphTitle.BackColor = System.Drawing.Color.Gainsboro
        Me.grbVectorGlyphTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grbVectorGlyphTitle.Location = New System.Drawing.Point(8, 277)
        Me.grbVectorGlyphTitle.Name = "grbVectorGlyphTitle"
        Me.grbVectorGlyphTitle.Size = New System.Drawing.Size(131, 18)
        Me.grbVectorGlyphTitle.TabIndex = 88
        Me.grbVectorGlyphTitle.Text = "Preview"
        Me.grbVectorGlyphTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picVectorGlyphPreView
        '
        Me.picVectorGlyphPreView.BackColor = System.Drawing.Color.Transparent
        Me.picVectorGlyphPreView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picVectorGlyphPreView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picVectorGlyphPreView.Location = New System.Drawing.Point(8, 294)
        Me.picVectorGlyphPreView.Name = "picVectorGlyphPreView"
        Me.picVectorGlyphPreView.Size = New System.Drawing.Size(131, 132)
        Me.picVectorGlyphPreView.TabIndex = 87
        Me.picVectorGlyphPreView.TabStop = False
        '
        'lblEditVectorGlyphs
        '
        Me.lblEditVectorGlyphs.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblEditVectorGlyphs.Location = New System.Drawing.Point(-3, 434)
        Me.lblEditVectorGlyphs.Name = "lblEditVectorGlyphs"
        Me.lblEditVectorGlyphs.Size = New System.Drawing.Size(147, 31)
        Me.lblEditVectorGlyphs.TabIndex = 89
        '
        'frmEditVectorGlyph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ' Text comes before ClientSize: Mono sizes a window without a control box and title as
        ' one without a title bar, and the client area would lose the bar's height.
        Me.Text = "Edit Vectorglyph"
        Me.ClientSize = New System.Drawing.Size(144, 465)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblEditVectorGlyphs)
        Me.Controls.Add(Me.grbVectorGlyphTitle)
        Me.Controls.Add(Me.picVectorGlyphPreView)
        Me.Controls.Add(Me.grbVectorGlyphProperties)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditVectorGlyph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.grbVectorGlyphProperties.ResumeLayout(False)
        Me.grbVectorGlyphLineWidth.ResumeLayout(False)
        Me.grbVectorGlyphLineWidth.PerformLayout()
        CType(Me.tbVectorGlyphLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbMirrorVectorGlyph.ResumeLayout(False)
        Me.grbVectorGlyphStyle.ResumeLayout(False)
        Me.grbVectorGlyphColor.ResumeLayout(False)
        CType(Me.picVectorGlyphPreView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents grbVectorGlyphProperties As System.Windows.Forms.GroupBox
    Friend WithEvents grbVectorGlyphLineWidth As System.Windows.Forms.GroupBox
    Friend WithEvents lblVectorGlyphLineWidth As System.Windows.Forms.Label
    Friend WithEvents tbVectorGlyphLineWidth As System.Windows.Forms.TrackBar
    Friend WithEvents grbMirrorVectorGlyph As System.Windows.Forms.GroupBox
    Friend WithEvents btnMirrorVectorGlyphFalse As System.Windows.Forms.Button
    Friend WithEvents btnMirrorVectorGlyphTrue As System.Windows.Forms.Button
    Friend WithEvents grbVectorGlyphStyle As System.Windows.Forms.GroupBox
    Friend WithEvents btnVectorGlyphFillOutline As System.Windows.Forms.Button
    Friend WithEvents btnVectorGlyphOutline As System.Windows.Forms.Button
    Friend WithEvents grbVectorGlyphColor As System.Windows.Forms.GroupBox
    Friend WithEvents btnVectorGlyphColorBlack As System.Windows.Forms.Button
    Friend WithEvents btnVectorGlyphSelectColor As System.Windows.Forms.Button
    Friend WithEvents btnVectorGlyphAnyColor As System.Windows.Forms.Button
    Friend WithEvents btnVectorGlyphColorRed As System.Windows.Forms.Button
    Friend WithEvents grbVectorGlyphTitle As System.Windows.Forms.Label
    Friend WithEvents picVectorGlyphPreView As System.Windows.Forms.PictureBox
    Friend WithEvents lblEditVectorGlyphs As System.Windows.Forms.Label
End Class
