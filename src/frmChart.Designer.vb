<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChart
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblChartNumberOfPies = New System.Windows.Forms.Label()
        Me.nudChartNumberOfPies = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pbChart = New System.Windows.Forms.PictureBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSelectColor = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnCreateChart = New System.Windows.Forms.Button()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        CType(Me.nudChartNumberOfPies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblChartNumberOfPies
        '
        Me.lblChartNumberOfPies.AutoSize = True
        Me.lblChartNumberOfPies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChartNumberOfPies.Location = New System.Drawing.Point(8, 12)
        Me.lblChartNumberOfPies.Name = "lblChartNumberOfPies"
        Me.lblChartNumberOfPies.Size = New System.Drawing.Size(50, 13)
        Me.lblChartNumberOfPies.TabIndex = 72
        Me.lblChartNumberOfPies.Text = "Number"
        '
        'nudChartNumberOfPies
        '
        Me.nudChartNumberOfPies.Location = New System.Drawing.Point(68, 15)
        Me.nudChartNumberOfPies.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudChartNumberOfPies.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudChartNumberOfPies.Name = "nudChartNumberOfPies"
        Me.nudChartNumberOfPies.ReadOnly = True
        Me.nudChartNumberOfPies.Size = New System.Drawing.Size(36, 20)
        Me.nudChartNumberOfPies.TabIndex = 71
        Me.nudChartNumberOfPies.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Gainsboro
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Location = New System.Drawing.Point(268, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(230, 18)
        Me.Label14.TabIndex = 75
        Me.Label14.Text = "Preview"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbChart
        '
        Me.pbChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbChart.Location = New System.Drawing.Point(268, 29)
        Me.pbChart.Name = "pbChart"
        Me.pbChart.Size = New System.Drawing.Size(230, 230)
        Me.pbChart.TabIndex = 74
        Me.pbChart.TabStop = False
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNo, Me.colPercent, Me.colColor, Me.colSelectColor})
        Me.dgv.Location = New System.Drawing.Point(118, 8)
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowHeadersWidth = 35
        Me.dgv.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgv.Size = New System.Drawing.Size(144, 251)
        Me.dgv.TabIndex = 89
        '
        'colNo
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.colNo.DefaultCellStyle = DataGridViewCellStyle1
        Me.colNo.HeaderText = "No"
        Me.colNo.Name = "colNo"
        Me.colNo.ReadOnly = True
        Me.colNo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colNo.Width = 30
        '
        'colPercent
        '
        DataGridViewCellStyle2.NullValue = "0"
        Me.colPercent.DefaultCellStyle = DataGridViewCellStyle2
        Me.colPercent.HeaderText = "%"
        Me.colPercent.MaxInputLength = 2
        Me.colPercent.Name = "colPercent"
        Me.colPercent.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colPercent.Width = 30
        '
        'colColor
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.colColor.DefaultCellStyle = DataGridViewCellStyle3
        Me.colColor.HeaderText = "Color"
        Me.colColor.Name = "colColor"
        Me.colColor.ReadOnly = True
        Me.colColor.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colColor.Width = 50
        '
        'colSelectColor
        '
        Me.colSelectColor.HeaderText = ""
        Me.colSelectColor.Name = "colSelectColor"
        Me.colSelectColor.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colSelectColor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSelectColor.Width = 30
        '
        'btnCreateChart
        '
        Me.btnCreateChart.Location = New System.Drawing.Point(12, 121)
        Me.btnCreateChart.Name = "btnCreateChart"
        Me.btnCreateChart.Size = New System.Drawing.Size(94, 31)
        Me.btnCreateChart.TabIndex = 90
        Me.btnCreateChart.Text = "Refresh Chart"
        Me.btnCreateChart.UseVisualStyleBackColor = True
        Me.btnCreateChart.Visible = False
        '
        'txtTotal
        '
        Me.txtTotal.Enabled = False
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(54, 239)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(46, 20)
        Me.txtTotal.TabIndex = 91
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(6, 242)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(42, 13)
        Me.lblTotal.TabIndex = 92
        Me.lblTotal.Text = "Total %"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 93
        Me.Label1.Text = "of Slices"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnApply)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 269)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 30)
        Me.Panel1.TabIndex = 94
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(11, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(53, 24)
        Me.btnCancel.TabIndex = 58
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(445, 3)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(53, 24)
        Me.btnApply.TabIndex = 57
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'frmChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ' Text comes before ClientSize: Mono sizes a window without a control box and title as
        ' one without a title bar, and the client area would lose the bar's height.
        Me.Text = "Chart"
        Me.ClientSize = New System.Drawing.Size(504, 299)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.btnCreateChart)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.pbChart)
        Me.Controls.Add(Me.lblChartNumberOfPies)
        Me.Controls.Add(Me.nudChartNumberOfPies)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.nudChartNumberOfPies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblChartNumberOfPies As System.Windows.Forms.Label
    Friend WithEvents nudChartNumberOfPies As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pbChart As System.Windows.Forms.PictureBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnCreateChart As System.Windows.Forms.Button
    Friend WithEvents colNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSelectColor As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
End Class
