<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActivate))
        Me.lblIdentification = New System.Windows.Forms.Label()
        Me.lblActivationCode = New System.Windows.Forms.Label()
        Me.txtIdentification = New System.Windows.Forms.TextBox()
        Me.txtActivationCode = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.lblRequest = New System.Windows.Forms.Label()
        Me.btnIdentificationToClipboard = New System.Windows.Forms.Button()
        Me.btnActivationCodeToClipboard = New System.Windows.Forms.Button()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblIdentification
        '
        Me.lblIdentification.AutoSize = True
        Me.lblIdentification.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdentification.Location = New System.Drawing.Point(6, 56)
        Me.lblIdentification.Name = "lblIdentification"
        Me.lblIdentification.Size = New System.Drawing.Size(96, 16)
        Me.lblIdentification.TabIndex = 0
        Me.lblIdentification.Text = "Identification"
        '
        'lblActivationCode
        '
        Me.lblActivationCode.AutoSize = True
        Me.lblActivationCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationCode.Location = New System.Drawing.Point(6, 109)
        Me.lblActivationCode.Name = "lblActivationCode"
        Me.lblActivationCode.Size = New System.Drawing.Size(117, 16)
        Me.lblActivationCode.TabIndex = 1
        Me.lblActivationCode.Text = "Activation Code"
        '
        'txtIdentification
        '
        Me.txtIdentification.BackColor = System.Drawing.Color.White
        Me.txtIdentification.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentification.Location = New System.Drawing.Point(129, 56)
        Me.txtIdentification.Name = "txtIdentification"
        Me.txtIdentification.Size = New System.Drawing.Size(323, 22)
        Me.txtIdentification.TabIndex = 2
        '
        'txtActivationCode
        '
        Me.txtActivationCode.BackColor = System.Drawing.Color.White
        Me.txtActivationCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivationCode.Location = New System.Drawing.Point(129, 106)
        Me.txtActivationCode.Name = "txtActivationCode"
        Me.txtActivationCode.Size = New System.Drawing.Size(323, 22)
        Me.txtActivationCode.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(9, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(79, 22)
        Me.btnClose.TabIndex = 62
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnActivate
        '
        Me.btnActivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate.Location = New System.Drawing.Point(407, 3)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(80, 23)
        Me.btnActivate.TabIndex = 61
        Me.btnActivate.Text = "Activate"
        Me.btnActivate.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnActivate)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 200)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(494, 30)
        Me.Panel1.TabIndex = 79
        '
        'lblComment
        '
        Me.lblComment.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComment.ForeColor = System.Drawing.Color.White
        Me.lblComment.Location = New System.Drawing.Point(9, 9)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(480, 24)
        Me.lblComment.TabIndex = 91
        Me.lblComment.Text = "Activate Full Version"
        Me.lblComment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRequest
        '
        Me.lblRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequest.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRequest.Location = New System.Drawing.Point(9, 152)
        Me.lblRequest.Name = "lblRequest"
        Me.lblRequest.Size = New System.Drawing.Size(473, 21)
        Me.lblRequest.TabIndex = 92
        Me.lblRequest.Text = "Send a Mail to Northwind Press (Sampletown) to get the Activation Code"
        Me.lblRequest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnIdentificationToClipboard
        '
        Me.btnIdentificationToClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIdentificationToClipboard.Image = CType(resources.GetObject("btnIdentificationToClipboard.Image"), System.Drawing.Image)
        Me.btnIdentificationToClipboard.Location = New System.Drawing.Point(458, 55)
        Me.btnIdentificationToClipboard.Name = "btnIdentificationToClipboard"
        Me.btnIdentificationToClipboard.Size = New System.Drawing.Size(28, 24)
        Me.btnIdentificationToClipboard.TabIndex = 99
        Me.ToolTips.SetToolTip(Me.btnIdentificationToClipboard, "Copy To Clipboard")
        Me.btnIdentificationToClipboard.UseVisualStyleBackColor = True
        '
        'btnActivationCodeToClipboard
        '
        Me.btnActivationCodeToClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivationCodeToClipboard.Image = CType(resources.GetObject("btnActivationCodeToClipboard.Image"), System.Drawing.Image)
        Me.btnActivationCodeToClipboard.Location = New System.Drawing.Point(458, 104)
        Me.btnActivationCodeToClipboard.Name = "btnActivationCodeToClipboard"
        Me.btnActivationCodeToClipboard.Size = New System.Drawing.Size(28, 24)
        Me.btnActivationCodeToClipboard.TabIndex = 100
        Me.ToolTips.SetToolTip(Me.btnActivationCodeToClipboard, "Paste from Clipboard")
        Me.btnActivationCodeToClipboard.UseVisualStyleBackColor = True
        '
        'frmActivate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 230)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnActivationCodeToClipboard)
        Me.Controls.Add(Me.btnIdentificationToClipboard)
        Me.Controls.Add(Me.lblRequest)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtActivationCode)
        Me.Controls.Add(Me.txtIdentification)
        Me.Controls.Add(Me.lblActivationCode)
        Me.Controls.Add(Me.lblIdentification)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmActivate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "VisualGlyph+: Activation"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIdentification As System.Windows.Forms.Label
    Friend WithEvents lblActivationCode As System.Windows.Forms.Label
    Friend WithEvents txtIdentification As System.Windows.Forms.TextBox
    Friend WithEvents txtActivationCode As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents lblRequest As System.Windows.Forms.Label
    Friend WithEvents btnIdentificationToClipboard As System.Windows.Forms.Button
    Friend WithEvents btnActivationCodeToClipboard As System.Windows.Forms.Button
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
End Class
