<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdmin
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdmin))
        Me.btnDeActivationCodeToClipboardThis = New System.Windows.Forms.Button()
        Me.txtActivationCodeThis = New System.Windows.Forms.TextBox()
        Me.txtIdentificationThis = New System.Windows.Forms.TextBox()
        Me.lblActivationCodeThis = New System.Windows.Forms.Label()
        Me.lblIdentificationThis = New System.Windows.Forms.Label()
        Me.lblGenerateCodeTitleThis = New System.Windows.Forms.Label()
        Me.btnActivationCodeToClipboardThis = New System.Windows.Forms.Button()
        Me.txtDeActivationCodeThis = New System.Windows.Forms.TextBox()
        Me.lblDeActivationCodeThis = New System.Windows.Forms.Label()
        Me.btnIdentificationToClipboardThis = New System.Windows.Forms.Button()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnIdentificationToClipboardExternal = New System.Windows.Forms.Button()
        Me.btnActivationCodeToClipboardExternal = New System.Windows.Forms.Button()
        Me.btnDeActivationCodeToClipboardExternal = New System.Windows.Forms.Button()
        Me.tabActivate = New System.Windows.Forms.TabControl()
        Me.tpThisComputer = New System.Windows.Forms.TabPage()
        Me.tpExternalComputer = New System.Windows.Forms.TabPage()
        Me.btnGenerateExternal = New System.Windows.Forms.Button()
        Me.txtDeActivationCodeExternal = New System.Windows.Forms.TextBox()
        Me.lblDeActivationCodeExternal = New System.Windows.Forms.Label()
        Me.lblActivationCodeExternal = New System.Windows.Forms.Label()
        Me.txtActivationCodeExternal = New System.Windows.Forms.TextBox()
        Me.lblIdentificationExternal = New System.Windows.Forms.Label()
        Me.txtIdentificationExternal = New System.Windows.Forms.TextBox()
        Me.lblGenerateCodeTitleAny = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.btnCloseThis = New System.Windows.Forms.Button()
        Me.tabActivate.SuspendLayout()
        Me.tpThisComputer.SuspendLayout()
        Me.tpExternalComputer.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDeActivationCodeToClipboardThis
        '
        Me.btnDeActivationCodeToClipboardThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeActivationCodeToClipboardThis.Image = CType(resources.GetObject("btnDeActivationCodeToClipboardThis.Image"), System.Drawing.Image)
        Me.btnDeActivationCodeToClipboardThis.Location = New System.Drawing.Point(451, 134)
        Me.btnDeActivationCodeToClipboardThis.Name = "btnDeActivationCodeToClipboardThis"
        Me.btnDeActivationCodeToClipboardThis.Size = New System.Drawing.Size(28, 24)
        Me.btnDeActivationCodeToClipboardThis.TabIndex = 88
        Me.ToolTips.SetToolTip(Me.btnDeActivationCodeToClipboardThis, "Copy to Clipboard")
        Me.btnDeActivationCodeToClipboardThis.UseVisualStyleBackColor = True
        '
        'txtActivationCodeThis
        '
        Me.txtActivationCodeThis.BackColor = System.Drawing.Color.White
        Me.txtActivationCodeThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivationCodeThis.Location = New System.Drawing.Point(148, 95)
        Me.txtActivationCodeThis.Name = "txtActivationCodeThis"
        Me.txtActivationCodeThis.Size = New System.Drawing.Size(297, 22)
        Me.txtActivationCodeThis.TabIndex = 1
        '
        'txtIdentificationThis
        '
        Me.txtIdentificationThis.BackColor = System.Drawing.Color.White
        Me.txtIdentificationThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentificationThis.Location = New System.Drawing.Point(148, 55)
        Me.txtIdentificationThis.Name = "txtIdentificationThis"
        Me.txtIdentificationThis.Size = New System.Drawing.Size(297, 22)
        Me.txtIdentificationThis.TabIndex = 0
        '
        'lblActivationCodeThis
        '
        Me.lblActivationCodeThis.AutoSize = True
        Me.lblActivationCodeThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationCodeThis.Location = New System.Drawing.Point(6, 97)
        Me.lblActivationCodeThis.Name = "lblActivationCodeThis"
        Me.lblActivationCodeThis.Size = New System.Drawing.Size(117, 16)
        Me.lblActivationCodeThis.TabIndex = 82
        Me.lblActivationCodeThis.Text = "Activation Code"
        '
        'lblIdentificationThis
        '
        Me.lblIdentificationThis.AutoSize = True
        Me.lblIdentificationThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdentificationThis.Location = New System.Drawing.Point(6, 55)
        Me.lblIdentificationThis.Name = "lblIdentificationThis"
        Me.lblIdentificationThis.Size = New System.Drawing.Size(96, 16)
        Me.lblIdentificationThis.TabIndex = 81
        Me.lblIdentificationThis.Text = "Identification"
        '
        'lblGenerateCodeTitleThis
        '
        Me.lblGenerateCodeTitleThis.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblGenerateCodeTitleThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenerateCodeTitleThis.ForeColor = System.Drawing.Color.White
        Me.lblGenerateCodeTitleThis.Location = New System.Drawing.Point(9, 12)
        Me.lblGenerateCodeTitleThis.Name = "lblGenerateCodeTitleThis"
        Me.lblGenerateCodeTitleThis.Size = New System.Drawing.Size(469, 24)
        Me.lblGenerateCodeTitleThis.TabIndex = 90
        Me.lblGenerateCodeTitleThis.Text = "Codes for this Computer"
        Me.lblGenerateCodeTitleThis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnActivationCodeToClipboardThis
        '
        Me.btnActivationCodeToClipboardThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivationCodeToClipboardThis.Image = CType(resources.GetObject("btnActivationCodeToClipboardThis.Image"), System.Drawing.Image)
        Me.btnActivationCodeToClipboardThis.Location = New System.Drawing.Point(453, 93)
        Me.btnActivationCodeToClipboardThis.Name = "btnActivationCodeToClipboardThis"
        Me.btnActivationCodeToClipboardThis.Size = New System.Drawing.Size(28, 24)
        Me.btnActivationCodeToClipboardThis.TabIndex = 91
        Me.ToolTips.SetToolTip(Me.btnActivationCodeToClipboardThis, "Copy to Clipboard")
        Me.btnActivationCodeToClipboardThis.UseVisualStyleBackColor = True
        '
        'txtDeActivationCodeThis
        '
        Me.txtDeActivationCodeThis.BackColor = System.Drawing.Color.White
        Me.txtDeActivationCodeThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeActivationCodeThis.Location = New System.Drawing.Point(148, 135)
        Me.txtDeActivationCodeThis.Name = "txtDeActivationCodeThis"
        Me.txtDeActivationCodeThis.Size = New System.Drawing.Size(297, 22)
        Me.txtDeActivationCodeThis.TabIndex = 2
        '
        'lblDeActivationCodeThis
        '
        Me.lblDeActivationCodeThis.AutoSize = True
        Me.lblDeActivationCodeThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeActivationCodeThis.Location = New System.Drawing.Point(6, 136)
        Me.lblDeActivationCodeThis.Name = "lblDeActivationCodeThis"
        Me.lblDeActivationCodeThis.Size = New System.Drawing.Size(136, 16)
        Me.lblDeActivationCodeThis.TabIndex = 97
        Me.lblDeActivationCodeThis.Text = "Deactivation Code"
        '
        'btnIdentificationToClipboardThis
        '
        Me.btnIdentificationToClipboardThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIdentificationToClipboardThis.Image = CType(resources.GetObject("btnIdentificationToClipboardThis.Image"), System.Drawing.Image)
        Me.btnIdentificationToClipboardThis.Location = New System.Drawing.Point(453, 53)
        Me.btnIdentificationToClipboardThis.Name = "btnIdentificationToClipboardThis"
        Me.btnIdentificationToClipboardThis.Size = New System.Drawing.Size(28, 24)
        Me.btnIdentificationToClipboardThis.TabIndex = 98
        Me.ToolTips.SetToolTip(Me.btnIdentificationToClipboardThis, "Copy to Clipboard")
        Me.btnIdentificationToClipboardThis.UseVisualStyleBackColor = True
        '
        'btnIdentificationToClipboardExternal
        '
        Me.btnIdentificationToClipboardExternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIdentificationToClipboardExternal.Image = CType(resources.GetObject("btnIdentificationToClipboardExternal.Image"), System.Drawing.Image)
        Me.btnIdentificationToClipboardExternal.Location = New System.Drawing.Point(453, 53)
        Me.btnIdentificationToClipboardExternal.Name = "btnIdentificationToClipboardExternal"
        Me.btnIdentificationToClipboardExternal.Size = New System.Drawing.Size(28, 24)
        Me.btnIdentificationToClipboardExternal.TabIndex = 101
        Me.ToolTips.SetToolTip(Me.btnIdentificationToClipboardExternal, "Paste from Clipboard")
        Me.btnIdentificationToClipboardExternal.UseVisualStyleBackColor = True
        '
        'btnActivationCodeToClipboardExternal
        '
        Me.btnActivationCodeToClipboardExternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivationCodeToClipboardExternal.Image = CType(resources.GetObject("btnActivationCodeToClipboardExternal.Image"), System.Drawing.Image)
        Me.btnActivationCodeToClipboardExternal.Location = New System.Drawing.Point(453, 93)
        Me.btnActivationCodeToClipboardExternal.Name = "btnActivationCodeToClipboardExternal"
        Me.btnActivationCodeToClipboardExternal.Size = New System.Drawing.Size(28, 24)
        Me.btnActivationCodeToClipboardExternal.TabIndex = 104
        Me.ToolTips.SetToolTip(Me.btnActivationCodeToClipboardExternal, "Copy to Clipboard")
        Me.btnActivationCodeToClipboardExternal.UseVisualStyleBackColor = True
        '
        'btnDeActivationCodeToClipboardExternal
        '
        Me.btnDeActivationCodeToClipboardExternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeActivationCodeToClipboardExternal.Image = CType(resources.GetObject("btnDeActivationCodeToClipboardExternal.Image"), System.Drawing.Image)
        Me.btnDeActivationCodeToClipboardExternal.Location = New System.Drawing.Point(451, 134)
        Me.btnDeActivationCodeToClipboardExternal.Name = "btnDeActivationCodeToClipboardExternal"
        Me.btnDeActivationCodeToClipboardExternal.Size = New System.Drawing.Size(28, 24)
        Me.btnDeActivationCodeToClipboardExternal.TabIndex = 106
        Me.ToolTips.SetToolTip(Me.btnDeActivationCodeToClipboardExternal, "Copy to Clipboard")
        Me.btnDeActivationCodeToClipboardExternal.UseVisualStyleBackColor = True
        '
        'tabActivate
        '
        Me.tabActivate.Controls.Add(Me.tpThisComputer)
        Me.tabActivate.Controls.Add(Me.tpExternalComputer)
        Me.tabActivate.Location = New System.Drawing.Point(-1, 2)
        Me.tabActivate.Name = "tabActivate"
        Me.tabActivate.SelectedIndex = 0
        Me.tabActivate.Size = New System.Drawing.Size(498, 238)
        Me.tabActivate.TabIndex = 100
        '
        'tpThisComputer
        '
        Me.tpThisComputer.Controls.Add(Me.lblGenerateCodeTitleThis)
        Me.tpThisComputer.Controls.Add(Me.lblIdentificationThis)
        Me.tpThisComputer.Controls.Add(Me.btnIdentificationToClipboardThis)
        Me.tpThisComputer.Controls.Add(Me.lblActivationCodeThis)
        Me.tpThisComputer.Controls.Add(Me.txtDeActivationCodeThis)
        Me.tpThisComputer.Controls.Add(Me.txtIdentificationThis)
        Me.tpThisComputer.Controls.Add(Me.lblDeActivationCodeThis)
        Me.tpThisComputer.Controls.Add(Me.txtActivationCodeThis)
        Me.tpThisComputer.Controls.Add(Me.btnActivationCodeToClipboardThis)
        Me.tpThisComputer.Controls.Add(Me.btnDeActivationCodeToClipboardThis)
        Me.tpThisComputer.Location = New System.Drawing.Point(4, 22)
        Me.tpThisComputer.Name = "tpThisComputer"
        Me.tpThisComputer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpThisComputer.Size = New System.Drawing.Size(490, 212)
        Me.tpThisComputer.TabIndex = 0
        Me.tpThisComputer.Text = "Activate this Computer"
        Me.tpThisComputer.UseVisualStyleBackColor = True
        '
        'tpExternalComputer
        '
        Me.tpExternalComputer.Controls.Add(Me.btnGenerateExternal)
        Me.tpExternalComputer.Controls.Add(Me.txtDeActivationCodeExternal)
        Me.tpExternalComputer.Controls.Add(Me.lblDeActivationCodeExternal)
        Me.tpExternalComputer.Controls.Add(Me.btnDeActivationCodeToClipboardExternal)
        Me.tpExternalComputer.Controls.Add(Me.lblActivationCodeExternal)
        Me.tpExternalComputer.Controls.Add(Me.txtActivationCodeExternal)
        Me.tpExternalComputer.Controls.Add(Me.btnActivationCodeToClipboardExternal)
        Me.tpExternalComputer.Controls.Add(Me.lblIdentificationExternal)
        Me.tpExternalComputer.Controls.Add(Me.btnIdentificationToClipboardExternal)
        Me.tpExternalComputer.Controls.Add(Me.txtIdentificationExternal)
        Me.tpExternalComputer.Controls.Add(Me.lblGenerateCodeTitleAny)
        Me.tpExternalComputer.Location = New System.Drawing.Point(4, 22)
        Me.tpExternalComputer.Name = "tpExternalComputer"
        Me.tpExternalComputer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpExternalComputer.Size = New System.Drawing.Size(490, 212)
        Me.tpExternalComputer.TabIndex = 1
        Me.tpExternalComputer.Text = "Activate External Computer"
        Me.tpExternalComputer.UseVisualStyleBackColor = True
        '
        'btnGenerateExternal
        '
        Me.btnGenerateExternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerateExternal.Location = New System.Drawing.Point(377, 176)
        Me.btnGenerateExternal.Name = "btnGenerateExternal"
        Me.btnGenerateExternal.Size = New System.Drawing.Size(101, 25)
        Me.btnGenerateExternal.TabIndex = 109
        Me.btnGenerateExternal.Text = "Generate"
        Me.btnGenerateExternal.UseVisualStyleBackColor = True
        '
        'txtDeActivationCodeExternal
        '
        Me.txtDeActivationCodeExternal.BackColor = System.Drawing.Color.White
        Me.txtDeActivationCodeExternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeActivationCodeExternal.Location = New System.Drawing.Point(148, 135)
        Me.txtDeActivationCodeExternal.Name = "txtDeActivationCodeExternal"
        Me.txtDeActivationCodeExternal.Size = New System.Drawing.Size(297, 22)
        Me.txtDeActivationCodeExternal.TabIndex = 105
        '
        'lblDeActivationCodeExternal
        '
        Me.lblDeActivationCodeExternal.AutoSize = True
        Me.lblDeActivationCodeExternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeActivationCodeExternal.Location = New System.Drawing.Point(6, 136)
        Me.lblDeActivationCodeExternal.Name = "lblDeActivationCodeExternal"
        Me.lblDeActivationCodeExternal.Size = New System.Drawing.Size(136, 16)
        Me.lblDeActivationCodeExternal.TabIndex = 107
        Me.lblDeActivationCodeExternal.Text = "Deactivation Code"
        '
        'lblActivationCodeExternal
        '
        Me.lblActivationCodeExternal.AutoSize = True
        Me.lblActivationCodeExternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationCodeExternal.Location = New System.Drawing.Point(6, 97)
        Me.lblActivationCodeExternal.Name = "lblActivationCodeExternal"
        Me.lblActivationCodeExternal.Size = New System.Drawing.Size(117, 16)
        Me.lblActivationCodeExternal.TabIndex = 103
        Me.lblActivationCodeExternal.Text = "Activation Code"
        '
        'txtActivationCodeExternal
        '
        Me.txtActivationCodeExternal.BackColor = System.Drawing.Color.White
        Me.txtActivationCodeExternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivationCodeExternal.Location = New System.Drawing.Point(148, 95)
        Me.txtActivationCodeExternal.Name = "txtActivationCodeExternal"
        Me.txtActivationCodeExternal.Size = New System.Drawing.Size(297, 22)
        Me.txtActivationCodeExternal.TabIndex = 102
        '
        'lblIdentificationExternal
        '
        Me.lblIdentificationExternal.AutoSize = True
        Me.lblIdentificationExternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdentificationExternal.Location = New System.Drawing.Point(6, 55)
        Me.lblIdentificationExternal.Name = "lblIdentificationExternal"
        Me.lblIdentificationExternal.Size = New System.Drawing.Size(96, 16)
        Me.lblIdentificationExternal.TabIndex = 100
        Me.lblIdentificationExternal.Text = "Identification"
        '
        'txtIdentificationExternal
        '
        Me.txtIdentificationExternal.BackColor = System.Drawing.Color.White
        Me.txtIdentificationExternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentificationExternal.Location = New System.Drawing.Point(148, 55)
        Me.txtIdentificationExternal.Name = "txtIdentificationExternal"
        Me.txtIdentificationExternal.Size = New System.Drawing.Size(297, 22)
        Me.txtIdentificationExternal.TabIndex = 99
        '
        'lblGenerateCodeTitleAny
        '
        Me.lblGenerateCodeTitleAny.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblGenerateCodeTitleAny.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenerateCodeTitleAny.ForeColor = System.Drawing.Color.White
        Me.lblGenerateCodeTitleAny.Location = New System.Drawing.Point(9, 12)
        Me.lblGenerateCodeTitleAny.Name = "lblGenerateCodeTitleAny"
        Me.lblGenerateCodeTitleAny.Size = New System.Drawing.Size(469, 24)
        Me.lblGenerateCodeTitleAny.TabIndex = 91
        Me.lblGenerateCodeTitleAny.Text = "Generate Codes for external Computers"
        Me.lblGenerateCodeTitleAny.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.pnlBottom.Controls.Add(Me.btnActivate)
        Me.pnlBottom.Controls.Add(Me.btnCloseThis)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 248)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(496, 29)
        Me.pnlBottom.TabIndex = 101
        '
        'btnActivate
        '
        Me.btnActivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate.Location = New System.Drawing.Point(3, 2)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(242, 23)
        Me.btnActivate.TabIndex = 99
        Me.btnActivate.Text = "Activate VisualGlyph+ on this Computer"
        Me.btnActivate.UseVisualStyleBackColor = True
        '
        'btnCloseThis
        '
        Me.btnCloseThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseThis.Location = New System.Drawing.Point(380, 2)
        Me.btnCloseThis.Name = "btnCloseThis"
        Me.btnCloseThis.Size = New System.Drawing.Size(101, 25)
        Me.btnCloseThis.TabIndex = 99
        Me.btnCloseThis.Text = "Close"
        Me.btnCloseThis.UseVisualStyleBackColor = True
        '
        'frmAdmin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 277)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tabActivate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAdmin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Administrator"
        Me.tabActivate.ResumeLayout(False)
        Me.tpThisComputer.ResumeLayout(False)
        Me.tpThisComputer.PerformLayout()
        Me.tpExternalComputer.ResumeLayout(False)
        Me.tpExternalComputer.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDeActivationCodeToClipboardThis As System.Windows.Forms.Button
    Friend WithEvents txtActivationCodeThis As System.Windows.Forms.TextBox
    Friend WithEvents txtIdentificationThis As System.Windows.Forms.TextBox
    Friend WithEvents lblActivationCodeThis As System.Windows.Forms.Label
    Friend WithEvents lblIdentificationThis As System.Windows.Forms.Label
    Friend WithEvents lblGenerateCodeTitleThis As System.Windows.Forms.Label
    Friend WithEvents btnActivationCodeToClipboardThis As System.Windows.Forms.Button
    Friend WithEvents txtDeActivationCodeThis As System.Windows.Forms.TextBox
    Friend WithEvents lblDeActivationCodeThis As System.Windows.Forms.Label
    Friend WithEvents btnIdentificationToClipboardThis As System.Windows.Forms.Button
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents tabActivate As System.Windows.Forms.TabControl
    Friend WithEvents tpThisComputer As System.Windows.Forms.TabPage
    Friend WithEvents tpExternalComputer As System.Windows.Forms.TabPage
    Friend WithEvents lblGenerateCodeTitleAny As System.Windows.Forms.Label
    Friend WithEvents txtDeActivationCodeExternal As System.Windows.Forms.TextBox
    Friend WithEvents lblDeActivationCodeExternal As System.Windows.Forms.Label
    Friend WithEvents btnDeActivationCodeToClipboardExternal As System.Windows.Forms.Button
    Friend WithEvents lblActivationCodeExternal As System.Windows.Forms.Label
    Friend WithEvents txtActivationCodeExternal As System.Windows.Forms.TextBox
    Friend WithEvents btnActivationCodeToClipboardExternal As System.Windows.Forms.Button
    Friend WithEvents lblIdentificationExternal As System.Windows.Forms.Label
    Friend WithEvents btnIdentificationToClipboardExternal As System.Windows.Forms.Button
    Friend WithEvents txtIdentificationExternal As System.Windows.Forms.TextBox
    Friend WithEvents btnGenerateExternal As System.Windows.Forms.Button
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCloseThis As System.Windows.Forms.Button
    Friend WithEvents btnActivate As System.Windows.Forms.Button
End Class
