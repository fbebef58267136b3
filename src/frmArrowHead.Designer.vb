<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArrowHead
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArrowHead))
        Me.btnNoHead = New System.Windows.Forms.Button()
        Me.btnBothHeads = New System.Windows.Forms.Button()
        Me.btnRightHead = New System.Windows.Forms.Button()
        Me.btnLeftHead = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnRight = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnLeft = New System.Windows.Forms.Button()
        Me.lblLinesPreview = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.pbPreview = New System.Windows.Forms.PictureBox()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        CType(Me.pbPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNoHead
        '
        Me.btnNoHead.BackgroundImage = CType(resources.GetObject("btnNoHead.BackgroundImage"), System.Drawing.Image)
        Me.btnNoHead.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNoHead.Location = New System.Drawing.Point(61, 33)
        Me.btnNoHead.Name = "btnNoHead"
        Me.btnNoHead.Size = New System.Drawing.Size(30, 15)
        Me.btnNoHead.TabIndex = 9
        Me.btnNoHead.UseVisualStyleBackColor = True
        '
        'btnBothHeads
        '
        Me.btnBothHeads.BackgroundImage = CType(resources.GetObject("btnBothHeads.BackgroundImage"), System.Drawing.Image)
        Me.btnBothHeads.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBothHeads.Location = New System.Drawing.Point(11, 33)
        Me.btnBothHeads.Name = "btnBothHeads"
        Me.btnBothHeads.Size = New System.Drawing.Size(30, 15)
        Me.btnBothHeads.TabIndex = 7
        Me.btnBothHeads.UseVisualStyleBackColor = True
        '
        'btnRightHead
        '
        Me.btnRightHead.BackgroundImage = CType(resources.GetObject("btnRightHead.BackgroundImage"), System.Drawing.Image)
        Me.btnRightHead.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRightHead.Location = New System.Drawing.Point(61, 12)
        Me.btnRightHead.Name = "btnRightHead"
        Me.btnRightHead.Size = New System.Drawing.Size(30, 15)
        Me.btnRightHead.TabIndex = 6
        Me.btnRightHead.UseVisualStyleBackColor = True
        '
        'btnLeftHead
        '
        Me.btnLeftHead.BackgroundImage = CType(resources.GetObject("btnLeftHead.BackgroundImage"), System.Drawing.Image)
        Me.btnLeftHead.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLeftHead.Location = New System.Drawing.Point(10, 12)
        Me.btnLeftHead.Name = "btnLeftHead"
        Me.btnLeftHead.Size = New System.Drawing.Size(30, 15)
        Me.btnLeftHead.TabIndex = 5
        Me.btnLeftHead.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.BackgroundImage = CType(resources.GetObject("btnDown.BackgroundImage"), System.Drawing.Image)
        Me.btnDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDown.Location = New System.Drawing.Point(76, 64)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(15, 15)
        Me.btnDown.TabIndex = 4
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnRight
        '
        Me.btnRight.BackgroundImage = CType(resources.GetObject("btnRight.BackgroundImage"), System.Drawing.Image)
        Me.btnRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRight.Location = New System.Drawing.Point(30, 64)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(15, 15)
        Me.btnRight.TabIndex = 3
        Me.btnRight.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.BackgroundImage = CType(resources.GetObject("btnUp.BackgroundImage"), System.Drawing.Image)
        Me.btnUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnUp.Location = New System.Drawing.Point(57, 64)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(15, 15)
        Me.btnUp.TabIndex = 2
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnLeft
        '
        Me.btnLeft.BackgroundImage = CType(resources.GetObject("btnLeft.BackgroundImage"), System.Drawing.Image)
        Me.btnLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLeft.Location = New System.Drawing.Point(11, 64)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(15, 15)
        Me.btnLeft.TabIndex = 1
        Me.btnLeft.UseVisualStyleBackColor = True
        '
        'lblLinesPreview
        '
        Me.lblLinesPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.lblLinesPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLinesPreview.Location = New System.Drawing.Point(11, 96)
        Me.lblLinesPreview.Name = "lblLinesPreview"
        Me.lblLinesPreview.Size = New System.Drawing.Size(80, 18)
        Me.lblLinesPreview.TabIndex = 58
        Me.lblLinesPreview.Text = "Preview"
        Me.lblLinesPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(10, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 22)
        Me.btnCancel.TabIndex = 62
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(9, 37)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(80, 23)
        Me.btnApply.TabIndex = 61
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'pbPreview
        '
        Me.pbPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPreview.Location = New System.Drawing.Point(11, 117)
        Me.pbPreview.Name = "pbPreview"
        Me.pbPreview.Size = New System.Drawing.Size(80, 53)
        Me.pbPreview.TabIndex = 63
        Me.pbPreview.TabStop = False
        '
        'lblWidth
        '
        Me.lblWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWidth.Location = New System.Drawing.Point(12, 184)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(78, 20)
        Me.lblWidth.TabIndex = 64
        Me.lblWidth.Text = "Width: "
        '
        'lblHeight
        '
        Me.lblHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeight.Location = New System.Drawing.Point(13, 204)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(78, 20)
        Me.lblHeight.TabIndex = 65
        Me.lblHeight.Text = "Height:"
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnApply)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 227)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(98, 66)
        Me.pnlBottom.TabIndex = 102
        '
        'frmArrowHead
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ' Text comes before ClientSize: Mono sizes a window without a control box and title as
        ' one without a title bar, and the client area would lose the bar's height.
        Me.Text = "Arrow Head"
        Me.ClientSize = New System.Drawing.Size(98, 293)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lblHeight)
        Me.Controls.Add(Me.lblWidth)
        Me.Controls.Add(Me.pbPreview)
        Me.Controls.Add(Me.lblLinesPreview)
        Me.Controls.Add(Me.btnNoHead)
        Me.Controls.Add(Me.btnRightHead)
        Me.Controls.Add(Me.btnBothHeads)
        Me.Controls.Add(Me.btnLeft)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnLeftHead)
        Me.Controls.Add(Me.btnRight)
        Me.Controls.Add(Me.btnDown)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmArrowHead"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.pbPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNoHead As System.Windows.Forms.Button
    Friend WithEvents btnBothHeads As System.Windows.Forms.Button
    Friend WithEvents btnRightHead As System.Windows.Forms.Button
    Friend WithEvents btnLeftHead As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnLeft As System.Windows.Forms.Button
    Friend WithEvents lblLinesPreview As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents pbPreview As System.Windows.Forms.PictureBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
End Class
