<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.btnApplyScreenOptions = New System.Windows.Forms.Button()
        Me.grSmooth = New System.Windows.Forms.GroupBox()
        Me.cbSmoothGlyphs = New System.Windows.Forms.CheckBox()
        Me.cbSmoothLines = New System.Windows.Forms.CheckBox()
        Me.picSignSpacing = New System.Windows.Forms.PictureBox()
        Me.gbHieroglyphs = New System.Windows.Forms.GroupBox()
        Me.lbSignSpacing = New System.Windows.Forms.Label()
        Me.tbSignSpacing = New System.Windows.Forms.TrackBar()
        Me.nudCursorWidth = New System.Windows.Forms.NumericUpDown()
        Me.lbCursorWidth = New System.Windows.Forms.Label()
        Me.gbCursor = New System.Windows.Forms.GroupBox()
        Me.gbShow = New System.Windows.Forms.GroupBox()
        Me.cbShowRuler = New System.Windows.Forms.CheckBox()
        Me.cbPixelColor = New System.Windows.Forms.CheckBox()
        Me.cbObjectPosition = New System.Windows.Forms.CheckBox()
        Me.btnCancelScreenOptions = New System.Windows.Forms.Button()
        Me.txtEMFZoomFactor = New System.Windows.Forms.TextBox()
        Me.gbEMF = New System.Windows.Forms.GroupBox()
        Me.cbUseEMFZoomFactor = New System.Windows.Forms.CheckBox()
        Me.lblEMF = New System.Windows.Forms.Label()
        Me.btnDefaultValues = New System.Windows.Forms.Button()
        Me.gbTimer = New System.Windows.Forms.GroupBox()
        Me.lblSaveInterval2 = New System.Windows.Forms.Label()
        Me.nudTimer = New System.Windows.Forms.NumericUpDown()
        Me.lblSaveInterval1 = New System.Windows.Forms.Label()
        Me.gbBackup = New System.Windows.Forms.GroupBox()
        Me.cbBackup = New System.Windows.Forms.CheckBox()
        Me.lblBackup = New System.Windows.Forms.Label()
        Me.lblBottom = New System.Windows.Forms.Label()
        Me.pnlOptions = New System.Windows.Forms.Panel()
        Me.grSmooth.SuspendLayout()
        CType(Me.picSignSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbHieroglyphs.SuspendLayout()
        CType(Me.tbSignSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCursorWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCursor.SuspendLayout()
        Me.gbShow.SuspendLayout()
        Me.gbEMF.SuspendLayout()
        Me.gbTimer.SuspendLayout()
        CType(Me.nudTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBackup.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnApplyScreenOptions
        '
        Me.btnApplyScreenOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyScreenOptions.Location = New System.Drawing.Point(254, 316)
        Me.btnApplyScreenOptions.Name = "btnApplyScreenOptions"
        Me.btnApplyScreenOptions.Size = New System.Drawing.Size(81, 24)
        Me.btnApplyScreenOptions.TabIndex = 9
        Me.btnApplyScreenOptions.Text = "Apply"
        Me.btnApplyScreenOptions.UseVisualStyleBackColor = True
        '
        'grSmooth
        '
        Me.grSmooth.Controls.Add(Me.cbSmoothGlyphs)
        Me.grSmooth.Controls.Add(Me.cbSmoothLines)
        Me.grSmooth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grSmooth.Location = New System.Drawing.Point(234, 3)
        Me.grSmooth.Name = "grSmooth"
        Me.grSmooth.Size = New System.Drawing.Size(108, 73)
        Me.grSmooth.TabIndex = 7
        Me.grSmooth.TabStop = False
        Me.grSmooth.Text = "Smooth"
        '
        'cbSmoothGlyphs
        '
        Me.cbSmoothGlyphs.AutoSize = True
        Me.cbSmoothGlyphs.Checked = True
        Me.cbSmoothGlyphs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSmoothGlyphs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSmoothGlyphs.Location = New System.Drawing.Point(6, 45)
        Me.cbSmoothGlyphs.Name = "cbSmoothGlyphs"
        Me.cbSmoothGlyphs.Size = New System.Drawing.Size(58, 17)
        Me.cbSmoothGlyphs.TabIndex = 1
        Me.cbSmoothGlyphs.Tag = "true"
        Me.cbSmoothGlyphs.Text = "Glyphs"
        Me.cbSmoothGlyphs.UseVisualStyleBackColor = True
        '
        'cbSmoothLines
        '
        Me.cbSmoothLines.AutoSize = True
        Me.cbSmoothLines.Checked = True
        Me.cbSmoothLines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSmoothLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSmoothLines.Location = New System.Drawing.Point(6, 22)
        Me.cbSmoothLines.Name = "cbSmoothLines"
        Me.cbSmoothLines.Size = New System.Drawing.Size(51, 17)
        Me.cbSmoothLines.TabIndex = 0
        Me.cbSmoothLines.Tag = "True"
        Me.cbSmoothLines.Text = "Lines"
        Me.cbSmoothLines.UseVisualStyleBackColor = True
        '
        'picSignSpacing
        '
        Me.picSignSpacing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSignSpacing.Location = New System.Drawing.Point(15, 49)
        Me.picSignSpacing.Name = "picSignSpacing"
        Me.picSignSpacing.Size = New System.Drawing.Size(191, 93)
        Me.picSignSpacing.TabIndex = 0
        Me.picSignSpacing.TabStop = False
        '
        'gbHieroglyphs
        '
        Me.gbHieroglyphs.Controls.Add(Me.lbSignSpacing)
        Me.gbHieroglyphs.Controls.Add(Me.tbSignSpacing)
        Me.gbHieroglyphs.Controls.Add(Me.picSignSpacing)
        Me.gbHieroglyphs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbHieroglyphs.Location = New System.Drawing.Point(6, 3)
        Me.gbHieroglyphs.Name = "gbHieroglyphs"
        Me.gbHieroglyphs.Size = New System.Drawing.Size(222, 201)
        Me.gbHieroglyphs.TabIndex = 8
        Me.gbHieroglyphs.TabStop = False
        Me.gbHieroglyphs.Text = "Hieroglyphs"
        '
        'lbSignSpacing
        '
        Me.lbSignSpacing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbSignSpacing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSignSpacing.Location = New System.Drawing.Point(15, 23)
        Me.lbSignSpacing.Name = "lbSignSpacing"
        Me.lbSignSpacing.Size = New System.Drawing.Size(191, 23)
        Me.lbSignSpacing.TabIndex = 15
        Me.lbSignSpacing.Text = "Sign Spacing"
        Me.lbSignSpacing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbSignSpacing
        '
        Me.tbSignSpacing.LargeChange = 1
        Me.tbSignSpacing.Location = New System.Drawing.Point(6, 152)
        Me.tbSignSpacing.Maximum = 50
        Me.tbSignSpacing.Minimum = 1
        Me.tbSignSpacing.Name = "tbSignSpacing"
        Me.tbSignSpacing.Size = New System.Drawing.Size(212, 45)
        Me.tbSignSpacing.TabIndex = 1
        Me.tbSignSpacing.Tag = "18"
        Me.tbSignSpacing.Value = 1
        '
        'nudCursorWidth
        '
        Me.nudCursorWidth.Location = New System.Drawing.Point(47, 19)
        Me.nudCursorWidth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudCursorWidth.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudCursorWidth.Name = "nudCursorWidth"
        Me.nudCursorWidth.Size = New System.Drawing.Size(35, 20)
        Me.nudCursorWidth.TabIndex = 12
        Me.nudCursorWidth.Tag = "6"
        Me.nudCursorWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCursorWidth.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lbCursorWidth
        '
        Me.lbCursorWidth.AutoSize = True
        Me.lbCursorWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCursorWidth.Location = New System.Drawing.Point(6, 21)
        Me.lbCursorWidth.Name = "lbCursorWidth"
        Me.lbCursorWidth.Size = New System.Drawing.Size(35, 13)
        Me.lbCursorWidth.TabIndex = 13
        Me.lbCursorWidth.Text = "Width"
        '
        'gbCursor
        '
        Me.gbCursor.Controls.Add(Me.nudCursorWidth)
        Me.gbCursor.Controls.Add(Me.lbCursorWidth)
        Me.gbCursor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCursor.Location = New System.Drawing.Point(234, 181)
        Me.gbCursor.Name = "gbCursor"
        Me.gbCursor.Size = New System.Drawing.Size(108, 49)
        Me.gbCursor.TabIndex = 14
        Me.gbCursor.TabStop = False
        Me.gbCursor.Text = "Cursor"
        '
        'gbShow
        '
        Me.gbShow.Controls.Add(Me.cbShowRuler)
        Me.gbShow.Controls.Add(Me.cbPixelColor)
        Me.gbShow.Controls.Add(Me.cbObjectPosition)
        Me.gbShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbShow.Location = New System.Drawing.Point(236, 82)
        Me.gbShow.Name = "gbShow"
        Me.gbShow.Size = New System.Drawing.Size(108, 93)
        Me.gbShow.TabIndex = 18
        Me.gbShow.TabStop = False
        Me.gbShow.Text = "Show"
        '
        'cbShowRuler
        '
        Me.cbShowRuler.AutoSize = True
        Me.cbShowRuler.Checked = True
        Me.cbShowRuler.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowRuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowRuler.Location = New System.Drawing.Point(6, 65)
        Me.cbShowRuler.Name = "cbShowRuler"
        Me.cbShowRuler.Size = New System.Drawing.Size(51, 17)
        Me.cbShowRuler.TabIndex = 0
        Me.cbShowRuler.Tag = "True"
        Me.cbShowRuler.Text = "Ruler"
        Me.cbShowRuler.UseVisualStyleBackColor = True
        '
        'cbPixelColor
        '
        Me.cbPixelColor.AutoSize = True
        Me.cbPixelColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPixelColor.Location = New System.Drawing.Point(6, 42)
        Me.cbPixelColor.Name = "cbPixelColor"
        Me.cbPixelColor.Size = New System.Drawing.Size(75, 17)
        Me.cbPixelColor.TabIndex = 1
        Me.cbPixelColor.Tag = "False"
        Me.cbPixelColor.Text = "Pixel Color"
        Me.cbPixelColor.UseVisualStyleBackColor = True
        '
        'cbObjectPosition
        '
        Me.cbObjectPosition.AutoSize = True
        Me.cbObjectPosition.Checked = True
        Me.cbObjectPosition.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbObjectPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbObjectPosition.Location = New System.Drawing.Point(6, 19)
        Me.cbObjectPosition.Name = "cbObjectPosition"
        Me.cbObjectPosition.Size = New System.Drawing.Size(97, 17)
        Me.cbObjectPosition.TabIndex = 0
        Me.cbObjectPosition.Tag = "True"
        Me.cbObjectPosition.Text = "Object Position"
        Me.cbObjectPosition.UseVisualStyleBackColor = True
        '
        'btnCancelScreenOptions
        '
        Me.btnCancelScreenOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelScreenOptions.Location = New System.Drawing.Point(8, 316)
        Me.btnCancelScreenOptions.Name = "btnCancelScreenOptions"
        Me.btnCancelScreenOptions.Size = New System.Drawing.Size(81, 24)
        Me.btnCancelScreenOptions.TabIndex = 19
        Me.btnCancelScreenOptions.Text = "Cancel"
        Me.btnCancelScreenOptions.UseVisualStyleBackColor = True
        '
        'txtEMFZoomFactor
        '
        Me.txtEMFZoomFactor.Location = New System.Drawing.Point(52, 19)
        Me.txtEMFZoomFactor.Name = "txtEMFZoomFactor"
        Me.txtEMFZoomFactor.Size = New System.Drawing.Size(50, 20)
        Me.txtEMFZoomFactor.TabIndex = 80
        Me.txtEMFZoomFactor.Tag = "1.75"
        Me.txtEMFZoomFactor.Text = "1.75"
        Me.txtEMFZoomFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gbEMF
        '
        Me.gbEMF.Controls.Add(Me.cbUseEMFZoomFactor)
        Me.gbEMF.Controls.Add(Me.lblEMF)
        Me.gbEMF.Controls.Add(Me.txtEMFZoomFactor)
        Me.gbEMF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEMF.Location = New System.Drawing.Point(232, 236)
        Me.gbEMF.Name = "gbEMF"
        Me.gbEMF.Size = New System.Drawing.Size(108, 74)
        Me.gbEMF.TabIndex = 15
        Me.gbEMF.TabStop = False
        Me.gbEMF.Text = "EMF Zoom"
        '
        'cbUseEMFZoomFactor
        '
        Me.cbUseEMFZoomFactor.AutoSize = True
        Me.cbUseEMFZoomFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUseEMFZoomFactor.Location = New System.Drawing.Point(10, 49)
        Me.cbUseEMFZoomFactor.Name = "cbUseEMFZoomFactor"
        Me.cbUseEMFZoomFactor.Size = New System.Drawing.Size(94, 17)
        Me.cbUseEMFZoomFactor.TabIndex = 82
        Me.cbUseEMFZoomFactor.Tag = "False"
        Me.cbUseEMFZoomFactor.Text = "Use this Value"
        Me.cbUseEMFZoomFactor.UseVisualStyleBackColor = True
        '
        'lblEMF
        '
        Me.lblEMF.AutoSize = True
        Me.lblEMF.Location = New System.Drawing.Point(3, 22)
        Me.lblEMF.Name = "lblEMF"
        Me.lblEMF.Size = New System.Drawing.Size(43, 13)
        Me.lblEMF.TabIndex = 81
        Me.lblEMF.Text = "Factor"
        '
        'btnDefaultValues
        '
        Me.btnDefaultValues.BackColor = System.Drawing.SystemColors.Control
        Me.btnDefaultValues.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDefaultValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefaultValues.Location = New System.Drawing.Point(109, 314)
        Me.btnDefaultValues.Name = "btnDefaultValues"
        Me.btnDefaultValues.Size = New System.Drawing.Size(125, 28)
        Me.btnDefaultValues.TabIndex = 20
        Me.btnDefaultValues.Text = "Set Default Values"
        Me.btnDefaultValues.UseVisualStyleBackColor = False
        '
        'gbTimer
        '
        Me.gbTimer.Controls.Add(Me.lblSaveInterval2)
        Me.gbTimer.Controls.Add(Me.nudTimer)
        Me.gbTimer.Controls.Add(Me.lblSaveInterval1)
        Me.gbTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTimer.Location = New System.Drawing.Point(6, 210)
        Me.gbTimer.Name = "gbTimer"
        Me.gbTimer.Size = New System.Drawing.Size(222, 46)
        Me.gbTimer.TabIndex = 15
        Me.gbTimer.TabStop = False
        Me.gbTimer.Text = "Timer"
        '
        'lblSaveInterval2
        '
        Me.lblSaveInterval2.AutoSize = True
        Me.lblSaveInterval2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveInterval2.Location = New System.Drawing.Point(139, 21)
        Me.lblSaveInterval2.Name = "lblSaveInterval2"
        Me.lblSaveInterval2.Size = New System.Drawing.Size(75, 13)
        Me.lblSaveInterval2.TabIndex = 14
        Me.lblSaveInterval2.Text = "(0: Not Active)"
        '
        'nudTimer
        '
        Me.nudTimer.Location = New System.Drawing.Point(82, 19)
        Me.nudTimer.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudTimer.Name = "nudTimer"
        Me.nudTimer.Size = New System.Drawing.Size(40, 20)
        Me.nudTimer.TabIndex = 12
        Me.nudTimer.Tag = "10"
        Me.nudTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTimer.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblSaveInterval1
        '
        Me.lblSaveInterval1.AutoSize = True
        Me.lblSaveInterval1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveInterval1.Location = New System.Drawing.Point(5, 21)
        Me.lblSaveInterval1.Name = "lblSaveInterval1"
        Me.lblSaveInterval1.Size = New System.Drawing.Size(70, 13)
        Me.lblSaveInterval1.TabIndex = 13
        Me.lblSaveInterval1.Text = "Save Interval"
        '
        'gbBackup
        '
        Me.gbBackup.Controls.Add(Me.cbBackup)
        Me.gbBackup.Controls.Add(Me.lblBackup)
        Me.gbBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbBackup.Location = New System.Drawing.Point(6, 261)
        Me.gbBackup.Name = "gbBackup"
        Me.gbBackup.Size = New System.Drawing.Size(222, 49)
        Me.gbBackup.TabIndex = 16
        Me.gbBackup.TabStop = False
        Me.gbBackup.Text = "Backup"
        '
        'cbBackup
        '
        Me.cbBackup.AutoSize = True
        Me.cbBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBackup.Location = New System.Drawing.Point(140, 21)
        Me.cbBackup.Name = "cbBackup"
        Me.cbBackup.Size = New System.Drawing.Size(56, 17)
        Me.cbBackup.TabIndex = 83
        Me.cbBackup.Tag = "False"
        Me.cbBackup.Text = "Active"
        Me.cbBackup.UseVisualStyleBackColor = True
        '
        'lblBackup
        '
        Me.lblBackup.AutoSize = True
        Me.lblBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackup.Location = New System.Drawing.Point(5, 21)
        Me.lblBackup.Name = "lblBackup"
        Me.lblBackup.Size = New System.Drawing.Size(102, 13)
        Me.lblBackup.TabIndex = 13
        Me.lblBackup.Text = "Create Backup Files"
        '
        'lblBottom
        '
        Me.lblBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblBottom.Location = New System.Drawing.Point(3, 313)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(337, 30)
        Me.lblBottom.TabIndex = 80
        '
        'pnlOptions
        '
        Me.pnlOptions.AutoScroll = True
        Me.pnlOptions.Controls.Add(Me.btnDefaultValues)
        Me.pnlOptions.Controls.Add(Me.gbHieroglyphs)
        Me.pnlOptions.Controls.Add(Me.btnApplyScreenOptions)
        Me.pnlOptions.Controls.Add(Me.gbCursor)
        Me.pnlOptions.Controls.Add(Me.btnCancelScreenOptions)
        Me.pnlOptions.Controls.Add(Me.grSmooth)
        Me.pnlOptions.Controls.Add(Me.lblBottom)
        Me.pnlOptions.Controls.Add(Me.gbShow)
        Me.pnlOptions.Controls.Add(Me.gbBackup)
        Me.pnlOptions.Controls.Add(Me.gbEMF)
        Me.pnlOptions.Controls.Add(Me.gbTimer)
        Me.pnlOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOptions.Location = New System.Drawing.Point(0, 0)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(348, 349)
        Me.pnlOptions.TabIndex = 81
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 349)
        Me.Controls.Add(Me.pnlOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.grSmooth.ResumeLayout(False)
        Me.grSmooth.PerformLayout()
        CType(Me.picSignSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbHieroglyphs.ResumeLayout(False)
        Me.gbHieroglyphs.PerformLayout()
        CType(Me.tbSignSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCursorWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCursor.ResumeLayout(False)
        Me.gbCursor.PerformLayout()
        Me.gbShow.ResumeLayout(False)
        Me.gbShow.PerformLayout()
        Me.gbEMF.ResumeLayout(False)
        Me.gbEMF.PerformLayout()
        Me.gbTimer.ResumeLayout(False)
        Me.gbTimer.PerformLayout()
        CType(Me.nudTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBackup.ResumeLayout(False)
        Me.gbBackup.PerformLayout()
        Me.pnlOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnApplyScreenOptions As System.Windows.Forms.Button
    Friend WithEvents grSmooth As System.Windows.Forms.GroupBox
    Friend WithEvents cbSmoothGlyphs As System.Windows.Forms.CheckBox
    Friend WithEvents cbSmoothLines As System.Windows.Forms.CheckBox
    Friend WithEvents picSignSpacing As System.Windows.Forms.PictureBox
    Friend WithEvents gbHieroglyphs As System.Windows.Forms.GroupBox
    Friend WithEvents tbSignSpacing As System.Windows.Forms.TrackBar
    Friend WithEvents nudCursorWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbCursorWidth As System.Windows.Forms.Label
    Friend WithEvents gbCursor As System.Windows.Forms.GroupBox
    Friend WithEvents lbSignSpacing As System.Windows.Forms.Label
    Friend WithEvents gbShow As System.Windows.Forms.GroupBox
    Friend WithEvents cbPixelColor As System.Windows.Forms.CheckBox
    Friend WithEvents cbObjectPosition As System.Windows.Forms.CheckBox
    Friend WithEvents cbShowRuler As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancelScreenOptions As System.Windows.Forms.Button
    Friend WithEvents txtEMFZoomFactor As System.Windows.Forms.TextBox
    Friend WithEvents gbEMF As System.Windows.Forms.GroupBox
    Friend WithEvents lblEMF As System.Windows.Forms.Label
    Friend WithEvents btnDefaultValues As System.Windows.Forms.Button
    Friend WithEvents cbUseEMFZoomFactor As System.Windows.Forms.CheckBox
    Friend WithEvents gbTimer As System.Windows.Forms.GroupBox
    Friend WithEvents lblSaveInterval2 As System.Windows.Forms.Label
    Friend WithEvents nudTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSaveInterval1 As System.Windows.Forms.Label
    Friend WithEvents gbBackup As System.Windows.Forms.GroupBox
    Friend WithEvents cbBackup As System.Windows.Forms.CheckBox
    Friend WithEvents lblBackup As System.Windows.Forms.Label
    Friend WithEvents lblBottom As System.Windows.Forms.Label
    Friend WithEvents pnlOptions As Panel
End Class
