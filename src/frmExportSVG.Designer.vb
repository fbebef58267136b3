<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportSVG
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
        Me.gbALpha = New System.Windows.Forms.GroupBox
        Me.lblLineWidth = New System.Windows.Forms.Label
        Me.tbBackgroundImageAlpha = New System.Windows.Forms.TrackBar
        Me.btnFilled = New System.Windows.Forms.Button
        Me.btnOutline = New System.Windows.Forms.Button
        Me.lblSVGTitle = New System.Windows.Forms.Label
        Me.gbExport = New System.Windows.Forms.GroupBox
        Me.gbALpha.SuspendLayout()
        CType(Me.tbBackgroundImageAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbALpha
        '
        Me.gbALpha.Controls.Add(Me.lblLineWidth)
        Me.gbALpha.Controls.Add(Me.tbBackgroundImageAlpha)
        Me.gbALpha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbALpha.Location = New System.Drawing.Point(10, 103)
        Me.gbALpha.Name = "gbALpha"
        Me.gbALpha.Size = New System.Drawing.Size(206, 54)
        Me.gbALpha.TabIndex = 81
        Me.gbALpha.TabStop = False
        Me.gbALpha.Text = "Line Width"
        '
        'lblLineWidth
        '
        Me.lblLineWidth.AutoSize = True
        Me.lblLineWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineWidth.Location = New System.Drawing.Point(76, 0)
        Me.lblLineWidth.Name = "lblLineWidth"
        Me.lblLineWidth.Size = New System.Drawing.Size(25, 13)
        Me.lblLineWidth.TabIndex = 122
        Me.lblLineWidth.Text = "0.1"
        '
        'tbBackgroundImageAlpha
        '
        Me.tbBackgroundImageAlpha.AutoSize = False
        Me.tbBackgroundImageAlpha.BackColor = System.Drawing.SystemColors.Control
        Me.tbBackgroundImageAlpha.LargeChange = 1
        Me.tbBackgroundImageAlpha.Location = New System.Drawing.Point(4, 20)
        Me.tbBackgroundImageAlpha.Minimum = 1
        Me.tbBackgroundImageAlpha.Name = "tbBackgroundImageAlpha"
        Me.tbBackgroundImageAlpha.Size = New System.Drawing.Size(196, 23)
        Me.tbBackgroundImageAlpha.TabIndex = 121
        Me.tbBackgroundImageAlpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbBackgroundImageAlpha.Value = 1
        '
        'btnFilled
        '
        Me.btnFilled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilled.Location = New System.Drawing.Point(6, 19)
        Me.btnFilled.Name = "btnFilled"
        Me.btnFilled.Size = New System.Drawing.Size(93, 34)
        Me.btnFilled.TabIndex = 82
        Me.btnFilled.Text = "Standard"
        Me.btnFilled.UseVisualStyleBackColor = True
        '
        'btnOutline
        '
        Me.btnOutline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOutline.Location = New System.Drawing.Point(107, 19)
        Me.btnOutline.Name = "btnOutline"
        Me.btnOutline.Size = New System.Drawing.Size(93, 34)
        Me.btnOutline.TabIndex = 83
        Me.btnOutline.Text = "Outline"
        Me.btnOutline.UseVisualStyleBackColor = True
        '
        'lblSVGTitle
        '
        Me.lblSVGTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblSVGTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSVGTitle.ForeColor = System.Drawing.Color.White
        Me.lblSVGTitle.Location = New System.Drawing.Point(9, 6)
        Me.lblSVGTitle.Name = "lblSVGTitle"
        Me.lblSVGTitle.Size = New System.Drawing.Size(208, 20)
        Me.lblSVGTitle.TabIndex = 121
        Me.lblSVGTitle.Text = "Export as SVG"
        Me.lblSVGTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbExport
        '
        Me.gbExport.Controls.Add(Me.btnOutline)
        Me.gbExport.Controls.Add(Me.btnFilled)
        Me.gbExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbExport.Location = New System.Drawing.Point(10, 29)
        Me.gbExport.Name = "gbExport"
        Me.gbExport.Size = New System.Drawing.Size(207, 68)
        Me.gbExport.TabIndex = 122
        Me.gbExport.TabStop = False
        Me.gbExport.Text = "Export"
        '
        'frmExportSVG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(224, 176)
        Me.Controls.Add(Me.gbExport)
        Me.Controls.Add(Me.lblSVGTitle)
        Me.Controls.Add(Me.gbALpha)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportSVG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export as SVG"
        Me.gbALpha.ResumeLayout(False)
        Me.gbALpha.PerformLayout()
        CType(Me.tbBackgroundImageAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbExport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbALpha As System.Windows.Forms.GroupBox
    Friend WithEvents tbBackgroundImageAlpha As System.Windows.Forms.TrackBar
    Friend WithEvents btnFilled As System.Windows.Forms.Button
    Friend WithEvents btnOutline As System.Windows.Forms.Button
    Friend WithEvents lblSVGTitle As System.Windows.Forms.Label
    Friend WithEvents lblLineWidth As System.Windows.Forms.Label
    Friend WithEvents gbExport As System.Windows.Forms.GroupBox
End Class
