<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditRowsColumns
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
        Me.btnApply = New System.Windows.Forms.Button()
        Me.gbTableFrame = New System.Windows.Forms.GroupBox()
        Me.lblTableCols = New System.Windows.Forms.Label()
        Me.lblTableRows = New System.Windows.Forms.Label()
        Me.nudTableCols = New System.Windows.Forms.NumericUpDown()
        Me.nudTableRows = New System.Windows.Forms.NumericUpDown()
        Me.lblCancelApply = New System.Windows.Forms.Label()
        Me.gbTableFrame.SuspendLayout()
        CType(Me.nudTableCols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTableRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(9, 105)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(127, 23)
        Me.btnApply.TabIndex = 68
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'gbTableFrame
        '
        Me.gbTableFrame.Controls.Add(Me.lblTableCols)
        Me.gbTableFrame.Controls.Add(Me.lblTableRows)
        Me.gbTableFrame.Controls.Add(Me.nudTableCols)
        Me.gbTableFrame.Controls.Add(Me.nudTableRows)
        Me.gbTableFrame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTableFrame.Location = New System.Drawing.Point(3, 12)
        Me.gbTableFrame.Name = "gbTableFrame"
        Me.gbTableFrame.Size = New System.Drawing.Size(140, 76)
        Me.gbTableFrame.TabIndex = 106
        Me.gbTableFrame.TabStop = False
        Me.gbTableFrame.Text = "Tables"
        '
        'lblTableCols
        '
        Me.lblTableCols.AutoSize = True
        Me.lblTableCols.Location = New System.Drawing.Point(13, 47)
        Me.lblTableCols.Name = "lblTableCols"
        Me.lblTableCols.Size = New System.Drawing.Size(31, 13)
        Me.lblTableCols.TabIndex = 6
        Me.lblTableCols.Text = "Cols"
        '
        'lblTableRows
        '
        Me.lblTableRows.AutoSize = True
        Me.lblTableRows.Location = New System.Drawing.Point(13, 19)
        Me.lblTableRows.Name = "lblTableRows"
        Me.lblTableRows.Size = New System.Drawing.Size(38, 13)
        Me.lblTableRows.TabIndex = 5
        Me.lblTableRows.Text = "Rows"
        '
        'nudTableCols
        '
        Me.nudTableCols.Location = New System.Drawing.Point(80, 45)
        Me.nudTableCols.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudTableCols.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTableCols.Name = "nudTableCols"
        Me.nudTableCols.Size = New System.Drawing.Size(43, 20)
        Me.nudTableCols.TabIndex = 4
        Me.nudTableCols.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudTableRows
        '
        Me.nudTableRows.Location = New System.Drawing.Point(78, 19)
        Me.nudTableRows.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudTableRows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTableRows.Name = "nudTableRows"
        Me.nudTableRows.Size = New System.Drawing.Size(43, 20)
        Me.nudTableRows.TabIndex = 3
        Me.nudTableRows.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblCancelApply
        '
        Me.lblCancelApply.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblCancelApply.Location = New System.Drawing.Point(-1, 100)
        Me.lblCancelApply.Name = "lblCancelApply"
        Me.lblCancelApply.Size = New System.Drawing.Size(150, 33)
        Me.lblCancelApply.TabIndex = 108
        '
        'frmEditRowsColumns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(149, 133)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.lblCancelApply)
        Me.Controls.Add(Me.gbTableFrame)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditRowsColumns"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edit Rows / Columns"
        Me.gbTableFrame.ResumeLayout(False)
        Me.gbTableFrame.PerformLayout()
        CType(Me.nudTableCols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTableRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents gbTableFrame As System.Windows.Forms.GroupBox
    Friend WithEvents lblTableCols As System.Windows.Forms.Label
    Friend WithEvents lblTableRows As System.Windows.Forms.Label
    Friend WithEvents nudTableCols As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTableRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCancelApply As System.Windows.Forms.Label
End Class
