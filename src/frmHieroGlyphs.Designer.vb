<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHieroGlyphs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHieroGlyphs))
        Me.btnCloseZoomWindow = New System.Windows.Forms.Button()
        Me.pnZoom = New System.Windows.Forms.Panel()
        Me.lblZoomTitle = New System.Windows.Forms.Label()
        Me.lblZoom = New System.Windows.Forms.Label()
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.tsbZoomGlyph = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbWord = New System.Windows.Forms.ToolStripButton()
        Me.tsbHTML = New System.Windows.Forms.ToolStripButton()
        Me.tsbGlyphTitle = New System.Windows.Forms.ToolStripButton()
        Me.vsb = New System.Windows.Forms.VScrollBar()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.pDoc = New System.Drawing.Printing.PrintDocument()
        Me.lblGroupText = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sfd = New System.Windows.Forms.SaveFileDialog()
        Me.cbFontNames = New System.Windows.Forms.ComboBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.pnZoom.SuspendLayout()
        Me.ts.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCloseZoomWindow
        '
        Me.btnCloseZoomWindow.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCloseZoomWindow.BackgroundImage = CType(resources.GetObject("btnCloseZoomWindow.BackgroundImage"), System.Drawing.Image)
        Me.btnCloseZoomWindow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseZoomWindow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseZoomWindow.Location = New System.Drawing.Point(171, 0)
        Me.btnCloseZoomWindow.Name = "btnCloseZoomWindow"
        Me.btnCloseZoomWindow.Size = New System.Drawing.Size(19, 19)
        Me.btnCloseZoomWindow.TabIndex = 5
        Me.btnCloseZoomWindow.UseVisualStyleBackColor = True
        '
        'pnZoom
        '
        Me.pnZoom.Controls.Add(Me.btnCloseZoomWindow)
        Me.pnZoom.Controls.Add(Me.lblZoomTitle)
        Me.pnZoom.Controls.Add(Me.lblZoom)
        Me.pnZoom.Location = New System.Drawing.Point(441, 299)
        Me.pnZoom.Name = "pnZoom"
        Me.pnZoom.Size = New System.Drawing.Size(192, 153)
        Me.pnZoom.TabIndex = 13
        Me.pnZoom.Visible = False
        '
        'lblZoomTitle
        '
        Me.lblZoomTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZoomTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblZoomTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZoomTitle.ForeColor = System.Drawing.Color.Black
        Me.lblZoomTitle.Location = New System.Drawing.Point(3, 0)
        Me.lblZoomTitle.Name = "lblZoomTitle"
        Me.lblZoomTitle.Size = New System.Drawing.Size(168, 19)
        Me.lblZoomTitle.TabIndex = 0
        Me.lblZoomTitle.Text = "Zoom"
        Me.lblZoomTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZoom
        '
        Me.lblZoom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.lblZoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZoom.Font = New System.Drawing.Font("vgPlus01", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZoom.Location = New System.Drawing.Point(3, 19)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Size = New System.Drawing.Size(186, 134)
        Me.lblZoom.TabIndex = 4
        Me.lblZoom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblZoom.UseCompatibleTextRendering = True
        '
        'ts
        '
        Me.ts.BackColor = System.Drawing.SystemColors.Control
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbZoomGlyph, Me.tsbPrint, Me.tsbWord, Me.tsbHTML, Me.tsbGlyphTitle})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(658, 25)
        Me.ts.TabIndex = 12
        Me.ts.Text = "tsHead"
        '
        'tsbZoomGlyph
        '
        Me.tsbZoomGlyph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZoomGlyph.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbZoomGlyph.Image = CType(resources.GetObject("tsbZoomGlyph.Image"), System.Drawing.Image)
        Me.tsbZoomGlyph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbZoomGlyph.Name = "tsbZoomGlyph"
        Me.tsbZoomGlyph.Size = New System.Drawing.Size(23, 22)
        Me.tsbZoomGlyph.Text = "+"
        Me.tsbZoomGlyph.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tsbZoomGlyph.ToolTipText = "Zoom Glyph Window"
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrint.ToolTipText = "Print Group"
        Me.tsbPrint.Visible = True
        '
        'tsbWord
        '
        Me.tsbWord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbWord.Image = CType(resources.GetObject("tsbWord.Image"), System.Drawing.Image)
        Me.tsbWord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWord.Name = "tsbWord"
        Me.tsbWord.Size = New System.Drawing.Size(23, 22)
        Me.tsbWord.Text = "Print Font"
        Me.tsbWord.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.tsbWord.ToolTipText = "Export Highlighted Treeitem to Word File (.doc)"
        '
        'tsbHTML
        '
        Me.tsbHTML.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHTML.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbHTML.Image = CType(resources.GetObject("tsbHTML.Image"), System.Drawing.Image)
        Me.tsbHTML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHTML.Name = "tsbHTML"
        Me.tsbHTML.Size = New System.Drawing.Size(39, 22)
        Me.tsbHTML.Text = "Html"
        Me.tsbHTML.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.tsbHTML.ToolTipText = "Export Highlighted Treeitem to Html-File"
        '
        'tsbGlyphTitle
        '
        Me.tsbGlyphTitle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGlyphTitle.Enabled = False
        Me.tsbGlyphTitle.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbGlyphTitle.Image = CType(resources.GetObject("tsbGlyphTitle.Image"), System.Drawing.Image)
        Me.tsbGlyphTitle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGlyphTitle.Name = "tsbGlyphTitle"
        Me.tsbGlyphTitle.Size = New System.Drawing.Size(23, 22)
        Me.tsbGlyphTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbGlyphTitle.ToolTipText = "Switch Glyph Caption"
        '
        'vsb
        '
        Me.vsb.LargeChange = 5
        Me.vsb.Location = New System.Drawing.Point(635, 28)
        Me.vsb.Maximum = 500
        Me.vsb.Name = "vsb"
        Me.vsb.Size = New System.Drawing.Size(18, 427)
        Me.vsb.TabIndex = 15
        '
        'tv
        '
        Me.tv.BackColor = System.Drawing.Color.White
        Me.tv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tv.Location = New System.Drawing.Point(0, 28)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(281, 402)
        Me.tv.TabIndex = 14
        '
        'lblGroupText
        '
        Me.lblGroupText.AutoSize = True
        Me.lblGroupText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroupText.Location = New System.Drawing.Point(284, 7)
        Me.lblGroupText.Name = "lblGroupText"
        Me.lblGroupText.Size = New System.Drawing.Size(15, 13)
        Me.lblGroupText.TabIndex = 17
        Me.lblGroupText.Text = "  "
        '
        'cbFontNames
        '
        Me.cbFontNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontNames.FormattingEnabled = True
        Me.cbFontNames.Location = New System.Drawing.Point(75, 433)
        Me.cbFontNames.Name = "cbFontNames"
        Me.cbFontNames.Size = New System.Drawing.Size(205, 21)
        Me.cbFontNames.TabIndex = 18
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(2, 432)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(72, 23)
        Me.btnApply.TabIndex = 19
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'frmHieroGlyphs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 458)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.cbFontNames)
        Me.Controls.Add(Me.lblGroupText)
        Me.Controls.Add(Me.pnZoom)
        Me.Controls.Add(Me.ts)
        Me.Controls.Add(Me.vsb)
        Me.Controls.Add(Me.tv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHieroGlyphs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "FormClosed"
        Me.Text = "Sign List"
        Me.TopMost = True
        Me.pnZoom.ResumeLayout(False)
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCloseZoomWindow As System.Windows.Forms.Button
    Friend WithEvents pnZoom As System.Windows.Forms.Panel
    Friend WithEvents lblZoomTitle As System.Windows.Forms.Label
    Friend WithEvents lblZoom As System.Windows.Forms.Label
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbZoomGlyph As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGlyphTitle As System.Windows.Forms.ToolStripButton
    Friend WithEvents vsb As System.Windows.Forms.VScrollBar
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents pDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents lblGroupText As System.Windows.Forms.Label
    Friend WithEvents tsbHTML As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tsbWord As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbFontNames As System.Windows.Forms.ComboBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
End Class
