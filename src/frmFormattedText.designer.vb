<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormattedText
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormattedText))
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnGlyphGroup = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.tbDraw = New System.Windows.Forms.TextBox()
        Me.btnJustified = New System.Windows.Forms.Button()
        Me.tmrCursor = New System.Windows.Forms.Timer(Me.components)
        Me.pbDraw = New System.Windows.Forms.PictureBox()
        Me.cbFontSize = New System.Windows.Forms.ComboBox()
        Me.gbFormat = New System.Windows.Forms.GroupBox()
        Me.btnRegular = New System.Windows.Forms.Button()
        Me.btnItalic = New System.Windows.Forms.Button()
        Me.btnBold = New System.Windows.Forms.Button()
        Me.cbFontNames = New System.Windows.Forms.ComboBox()
        Me.gb = New System.Windows.Forms.GroupBox()
        Me.btnAlignRight = New System.Windows.Forms.Button()
        Me.btnAlignLeft = New System.Windows.Forms.Button()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.gbFont = New System.Windows.Forms.GroupBox()
        Me.cbSubFonts = New System.Windows.Forms.ComboBox()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.vsbText = New System.Windows.Forms.VScrollBar()
        Me.picFontSigns = New System.Windows.Forms.PictureBox()
        Me.pnlBottom.SuspendLayout()
        CType(Me.pbDraw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFormat.SuspendLayout()
        Me.gb.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.gbFont.SuspendLayout()
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.pnlBottom.Controls.Add(Me.btnGlyphGroup)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnApply)
        Me.pnlBottom.Controls.Add(Me.tbDraw)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 319)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(498, 27)
        Me.pnlBottom.TabIndex = 99
        '
        'btnGlyphGroup
        '
        Me.btnGlyphGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGlyphGroup.Location = New System.Drawing.Point(156, 2)
        Me.btnGlyphGroup.Name = "btnGlyphGroup"
        Me.btnGlyphGroup.Size = New System.Drawing.Size(116, 24)
        Me.btnGlyphGroup.TabIndex = 62
        Me.btnGlyphGroup.Text = "Input Hieroglyphs"
        Me.btnGlyphGroup.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(3, 1)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 24)
        Me.btnCancel.TabIndex = 58
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(437, 1)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(58, 24)
        Me.btnApply.TabIndex = 57
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'tbDraw
        '
        Me.tbDraw.BackColor = System.Drawing.Color.White
        Me.tbDraw.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbDraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDraw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.tbDraw.Location = New System.Drawing.Point(55, 4)
        Me.tbDraw.Name = "tbDraw"
        Me.tbDraw.Size = New System.Drawing.Size(70, 19)
        Me.tbDraw.TabIndex = 60
        Me.tbDraw.Tag = "EIngabefeld, Cursor nicht sichtbar"
        '
        'btnJustified
        '
        Me.btnJustified.BackColor = System.Drawing.Color.Gainsboro
        Me.btnJustified.Image = CType(resources.GetObject("btnJustified.Image"), System.Drawing.Image)
        Me.btnJustified.Location = New System.Drawing.Point(35, 14)
        Me.btnJustified.Name = "btnJustified"
        Me.btnJustified.Size = New System.Drawing.Size(26, 26)
        Me.btnJustified.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.btnJustified, "Justified")
        Me.btnJustified.UseVisualStyleBackColor = False
        '
        'tmrCursor
        '
        Me.tmrCursor.Interval = 500
        '
        'pbDraw
        '
        Me.pbDraw.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.pbDraw.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.pbDraw.Location = New System.Drawing.Point(1, 54)
        Me.pbDraw.Name = "pbDraw"
        Me.pbDraw.Size = New System.Drawing.Size(366, 263)
        Me.pbDraw.TabIndex = 98
        Me.pbDraw.TabStop = False
        '
        'cbFontSize
        '
        Me.cbFontSize.BackColor = System.Drawing.SystemColors.Info
        Me.cbFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFontSize.FormattingEnabled = True
        Me.cbFontSize.Location = New System.Drawing.Point(96, 15)
        Me.cbFontSize.Name = "cbFontSize"
        Me.cbFontSize.Size = New System.Drawing.Size(41, 21)
        Me.cbFontSize.TabIndex = 12
        '
        'gbFormat
        '
        Me.gbFormat.Controls.Add(Me.cbFontSize)
        Me.gbFormat.Controls.Add(Me.btnRegular)
        Me.gbFormat.Controls.Add(Me.btnItalic)
        Me.gbFormat.Controls.Add(Me.btnBold)
        Me.gbFormat.Location = New System.Drawing.Point(-2, 2)
        Me.gbFormat.Name = "gbFormat"
        Me.gbFormat.Size = New System.Drawing.Size(146, 45)
        Me.gbFormat.TabIndex = 10
        Me.gbFormat.TabStop = False
        Me.gbFormat.Text = "Format"
        '
        'btnRegular
        '
        Me.btnRegular.AutoSize = True
        Me.btnRegular.BackColor = System.Drawing.Color.Gainsboro
        Me.btnRegular.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegular.Location = New System.Drawing.Point(7, 12)
        Me.btnRegular.Name = "btnRegular"
        Me.btnRegular.Size = New System.Drawing.Size(26, 26)
        Me.btnRegular.TabIndex = 14
        Me.btnRegular.Text = "R"
        Me.ToolTips.SetToolTip(Me.btnRegular, "Regular")
        Me.btnRegular.UseVisualStyleBackColor = False
        '
        'btnItalic
        '
        Me.btnItalic.AutoSize = True
        Me.btnItalic.BackColor = System.Drawing.Color.Gainsboro
        Me.btnItalic.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItalic.Location = New System.Drawing.Point(66, 12)
        Me.btnItalic.Name = "btnItalic"
        Me.btnItalic.Size = New System.Drawing.Size(26, 26)
        Me.btnItalic.TabIndex = 11
        Me.btnItalic.Text = "I"
        Me.ToolTips.SetToolTip(Me.btnItalic, "Italic")
        Me.btnItalic.UseVisualStyleBackColor = False
        '
        'btnBold
        '
        Me.btnBold.AutoSize = True
        Me.btnBold.BackColor = System.Drawing.Color.Gainsboro
        Me.btnBold.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBold.Location = New System.Drawing.Point(36, 12)
        Me.btnBold.Name = "btnBold"
        Me.btnBold.Size = New System.Drawing.Size(26, 26)
        Me.btnBold.TabIndex = 10
        Me.btnBold.Text = "B"
        Me.ToolTips.SetToolTip(Me.btnBold, "Bold")
        Me.btnBold.UseVisualStyleBackColor = False
        '
        'cbFontNames
        '
        Me.cbFontNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontNames.FormattingEnabled = True
        Me.cbFontNames.Location = New System.Drawing.Point(8, 15)
        Me.cbFontNames.Name = "cbFontNames"
        Me.cbFontNames.Size = New System.Drawing.Size(193, 21)
        Me.cbFontNames.TabIndex = 13
        '
        'gb
        '
        Me.gb.Controls.Add(Me.btnAlignRight)
        Me.gb.Controls.Add(Me.btnJustified)
        Me.gb.Controls.Add(Me.btnAlignLeft)
        Me.gb.Location = New System.Drawing.Point(211, 383)
        Me.gb.Name = "gb"
        Me.gb.Size = New System.Drawing.Size(95, 45)
        Me.gb.TabIndex = 4
        Me.gb.TabStop = False
        Me.gb.Text = "Alignment"
        Me.gb.Visible = False
        '
        'btnAlignRight
        '
        Me.btnAlignRight.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAlignRight.Image = CType(resources.GetObject("btnAlignRight.Image"), System.Drawing.Image)
        Me.btnAlignRight.Location = New System.Drawing.Point(64, 14)
        Me.btnAlignRight.Name = "btnAlignRight"
        Me.btnAlignRight.Size = New System.Drawing.Size(26, 26)
        Me.btnAlignRight.TabIndex = 3
        Me.ToolTips.SetToolTip(Me.btnAlignRight, "Right ragged")
        Me.btnAlignRight.UseVisualStyleBackColor = False
        '
        'btnAlignLeft
        '
        Me.btnAlignLeft.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAlignLeft.Image = CType(resources.GetObject("btnAlignLeft.Image"), System.Drawing.Image)
        Me.btnAlignLeft.Location = New System.Drawing.Point(6, 14)
        Me.btnAlignLeft.Name = "btnAlignLeft"
        Me.btnAlignLeft.Size = New System.Drawing.Size(26, 26)
        Me.btnAlignLeft.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.btnAlignLeft, "Ragged")
        Me.btnAlignLeft.UseVisualStyleBackColor = False
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTop.Controls.Add(Me.gbFont)
        Me.pnlTop.Controls.Add(Me.gbFormat)
        Me.pnlTop.Location = New System.Drawing.Point(3, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(493, 53)
        Me.pnlTop.TabIndex = 97
        '
        'gbFont
        '
        Me.gbFont.Controls.Add(Me.cbSubFonts)
        Me.gbFont.Controls.Add(Me.cbFontNames)
        Me.gbFont.Location = New System.Drawing.Point(150, 2)
        Me.gbFont.Name = "gbFont"
        Me.gbFont.Size = New System.Drawing.Size(322, 45)
        Me.gbFont.TabIndex = 103
        Me.gbFont.TabStop = False
        Me.gbFont.Text = "Fonts"
        '
        'cbSubFonts
        '
        Me.cbSubFonts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbSubFonts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbSubFonts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSubFonts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSubFonts.FormattingEnabled = True
        Me.cbSubFonts.Location = New System.Drawing.Point(211, 15)
        Me.cbSubFonts.Name = "cbSubFonts"
        Me.cbSubFonts.Size = New System.Drawing.Size(105, 21)
        Me.cbSubFonts.TabIndex = 53
        '
        'vsbText
        '
        Me.vsbText.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.vsbText.CausesValidation = False
        Me.vsbText.LargeChange = 5
        Me.vsbText.Location = New System.Drawing.Point(473, 54)
        Me.vsbText.Maximum = 10000
        Me.vsbText.Minimum = 32
        Me.vsbText.Name = "vsbText"
        Me.vsbText.Size = New System.Drawing.Size(19, 263)
        Me.vsbText.SmallChange = 0
        Me.vsbText.TabIndex = 4
        Me.vsbText.Value = 32
        '
        'picFontSigns
        '
        Me.picFontSigns.BackColor = System.Drawing.Color.White
        Me.picFontSigns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontSigns.Location = New System.Drawing.Point(366, 54)
        Me.picFontSigns.Name = "picFontSigns"
        Me.picFontSigns.Size = New System.Drawing.Size(105, 263)
        Me.picFontSigns.TabIndex = 101
        Me.picFontSigns.TabStop = False
        Me.picFontSigns.Tag = "105; 314"
        '
        'frmFormattedText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 346)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.gb)
        Me.Controls.Add(Me.vsbText)
        Me.Controls.Add(Me.picFontSigns)
        Me.Controls.Add(Me.pbDraw)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormattedText"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Formatted Text"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.pbDraw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFormat.ResumeLayout(False)
        Me.gbFormat.PerformLayout()
        Me.gb.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.gbFont.ResumeLayout(False)
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnJustified As System.Windows.Forms.Button
    Friend WithEvents tmrCursor As System.Windows.Forms.Timer
    Friend WithEvents pbDraw As System.Windows.Forms.PictureBox
    Friend WithEvents cbFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents gbFormat As System.Windows.Forms.GroupBox
    Friend WithEvents cbFontNames As System.Windows.Forms.ComboBox
    Friend WithEvents btnItalic As System.Windows.Forms.Button
    Friend WithEvents btnBold As System.Windows.Forms.Button
    Friend WithEvents gb As System.Windows.Forms.GroupBox
    Friend WithEvents btnAlignLeft As System.Windows.Forms.Button
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents btnRegular As System.Windows.Forms.Button
    Friend WithEvents cbSubFonts As System.Windows.Forms.ComboBox
    Friend WithEvents vsbText As System.Windows.Forms.VScrollBar
    Friend WithEvents picFontSigns As System.Windows.Forms.PictureBox
    Friend WithEvents gbFont As System.Windows.Forms.GroupBox
    Friend WithEvents btnAlignRight As System.Windows.Forms.Button
    Friend WithEvents btnGlyphGroup As System.Windows.Forms.Button
    Friend WithEvents tbDraw As System.Windows.Forms.TextBox
End Class
