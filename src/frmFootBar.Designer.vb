<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFootBar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFootBar))
        Me.lblObjectXY = New System.Windows.Forms.Label
        Me.lblObjectSize = New System.Windows.Forms.Label
        Me.btnOftenUsedSigns = New System.Windows.Forms.Button
        Me.btnHieroGlyphs = New System.Windows.Forms.Button
        Me.lblInputHieroGlyph = New System.Windows.Forms.Label
        Me.tbInputGlyphFoot = New System.Windows.Forms.TextBox
        Me.tbCurrentPage = New System.Windows.Forms.TextBox
        Me.lblPageCounter = New System.Windows.Forms.Label
        Me.btnNextPage = New System.Windows.Forms.Button
        Me.btnLastPage = New System.Windows.Forms.Button
        Me.btnFirst = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblObjectXY
        '
        Me.lblObjectXY.BackColor = System.Drawing.Color.Transparent
        Me.lblObjectXY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblObjectXY.ForeColor = System.Drawing.Color.White
        Me.lblObjectXY.Location = New System.Drawing.Point(435, 22)
        Me.lblObjectXY.Name = "lblObjectXY"
        Me.lblObjectXY.Size = New System.Drawing.Size(77, 24)
        Me.lblObjectXY.TabIndex = 11
        Me.lblObjectXY.Text = "x/y:"
        Me.lblObjectXY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblObjectSize
        '
        Me.lblObjectSize.BackColor = System.Drawing.Color.Transparent
        Me.lblObjectSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblObjectSize.ForeColor = System.Drawing.Color.White
        Me.lblObjectSize.Location = New System.Drawing.Point(518, 22)
        Me.lblObjectSize.Name = "lblObjectSize"
        Me.lblObjectSize.Size = New System.Drawing.Size(82, 24)
        Me.lblObjectSize.TabIndex = 12
        Me.lblObjectSize.Text = "w/h:"
        Me.lblObjectSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOftenUsedSigns
        '
        Me.btnOftenUsedSigns.Image = CType(resources.GetObject("btnOftenUsedSigns.Image"), System.Drawing.Image)
        Me.btnOftenUsedSigns.Location = New System.Drawing.Point(392, 21)
        Me.btnOftenUsedSigns.Name = "btnOftenUsedSigns"
        Me.btnOftenUsedSigns.Size = New System.Drawing.Size(25, 25)
        Me.btnOftenUsedSigns.TabIndex = 43
        Me.btnOftenUsedSigns.UseVisualStyleBackColor = True
        '
        'btnHieroGlyphs
        '
        Me.btnHieroGlyphs.Image = CType(resources.GetObject("btnHieroGlyphs.Image"), System.Drawing.Image)
        Me.btnHieroGlyphs.Location = New System.Drawing.Point(367, 21)
        Me.btnHieroGlyphs.Name = "btnHieroGlyphs"
        Me.btnHieroGlyphs.Size = New System.Drawing.Size(25, 25)
        Me.btnHieroGlyphs.TabIndex = 41
        Me.btnHieroGlyphs.UseVisualStyleBackColor = True
        '
        'lblInputHieroGlyph
        '
        Me.lblInputHieroGlyph.AutoSize = True
        Me.lblInputHieroGlyph.BackColor = System.Drawing.Color.Transparent
        Me.lblInputHieroGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputHieroGlyph.ForeColor = System.Drawing.Color.White
        Me.lblInputHieroGlyph.Location = New System.Drawing.Point(194, 5)
        Me.lblInputHieroGlyph.Name = "lblInputHieroGlyph"
        Me.lblInputHieroGlyph.Size = New System.Drawing.Size(106, 13)
        Me.lblInputHieroGlyph.TabIndex = 42
        Me.lblInputHieroGlyph.Text = "Input Hieroglyphs"
        '
        'tbInputGlyphFoot
        '
        Me.tbInputGlyphFoot.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbInputGlyphFoot.Location = New System.Drawing.Point(194, 21)
        Me.tbInputGlyphFoot.MaxLength = 15
        Me.tbInputGlyphFoot.Name = "tbInputGlyphFoot"
        Me.tbInputGlyphFoot.Size = New System.Drawing.Size(174, 24)
        Me.tbInputGlyphFoot.TabIndex = 40
        Me.tbInputGlyphFoot.Tag = ""
        Me.tbInputGlyphFoot.WordWrap = False
        '
        'tbCurrentPage
        '
        Me.tbCurrentPage.Location = New System.Drawing.Point(56, 22)
        Me.tbCurrentPage.Name = "tbCurrentPage"
        Me.tbCurrentPage.Size = New System.Drawing.Size(32, 20)
        Me.tbCurrentPage.TabIndex = 49
        Me.tbCurrentPage.Text = "1"
        Me.tbCurrentPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPageCounter
        '
        Me.lblPageCounter.BackColor = System.Drawing.Color.Transparent
        Me.lblPageCounter.ForeColor = System.Drawing.Color.White
        Me.lblPageCounter.Location = New System.Drawing.Point(135, 25)
        Me.lblPageCounter.Name = "lblPageCounter"
        Me.lblPageCounter.Size = New System.Drawing.Size(53, 17)
        Me.lblPageCounter.TabIndex = 48
        Me.lblPageCounter.Tag = "of 1"
        Me.lblPageCounter.Text = "1-1"
        '
        'btnNextPage
        '
        Me.btnNextPage.AutoSize = True
        Me.btnNextPage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnNextPage.Image = CType(resources.GetObject("btnNextPage.Image"), System.Drawing.Image)
        Me.btnNextPage.Location = New System.Drawing.Point(91, 22)
        Me.btnNextPage.Name = "btnNextPage"
        Me.btnNextPage.Size = New System.Drawing.Size(19, 21)
        Me.btnNextPage.TabIndex = 46
        Me.btnNextPage.UseVisualStyleBackColor = True
        '
        'btnLastPage
        '
        Me.btnLastPage.AutoSize = True
        Me.btnLastPage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnLastPage.Image = CType(resources.GetObject("btnLastPage.Image"), System.Drawing.Image)
        Me.btnLastPage.Location = New System.Drawing.Point(110, 22)
        Me.btnLastPage.Name = "btnLastPage"
        Me.btnLastPage.Size = New System.Drawing.Size(23, 21)
        Me.btnLastPage.TabIndex = 47
        Me.btnLastPage.UseVisualStyleBackColor = True
        '
        'btnFirst
        '
        Me.btnFirst.AutoSize = True
        Me.btnFirst.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirst.Image = CType(resources.GetObject("btnFirst.Image"), System.Drawing.Image)
        Me.btnFirst.Location = New System.Drawing.Point(9, 22)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(24, 22)
        Me.btnFirst.TabIndex = 44
        Me.btnFirst.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.AutoSize = True
        Me.btnPrevious.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.Location = New System.Drawing.Point(34, 22)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(19, 22)
        Me.btnPrevious.TabIndex = 45
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'frmFootBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(609, 56)
        Me.Controls.Add(Me.tbCurrentPage)
        Me.Controls.Add(Me.lblPageCounter)
        Me.Controls.Add(Me.btnNextPage)
        Me.Controls.Add(Me.btnLastPage)
        Me.Controls.Add(Me.btnFirst)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnOftenUsedSigns)
        Me.Controls.Add(Me.btnHieroGlyphs)
        Me.Controls.Add(Me.lblInputHieroGlyph)
        Me.Controls.Add(Me.tbInputGlyphFoot)
        Me.Controls.Add(Me.lblObjectSize)
        Me.Controls.Add(Me.lblObjectXY)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFootBar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Foot Bar Window"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblObjectXY As System.Windows.Forms.Label
    Friend WithEvents lblObjectSize As System.Windows.Forms.Label
    Friend WithEvents btnOftenUsedSigns As System.Windows.Forms.Button
    Friend WithEvents btnHieroGlyphs As System.Windows.Forms.Button
    Friend WithEvents lblInputHieroGlyph As System.Windows.Forms.Label
    Friend WithEvents tbInputGlyphFoot As System.Windows.Forms.TextBox
    Friend WithEvents tbCurrentPage As System.Windows.Forms.TextBox
    Friend WithEvents lblPageCounter As System.Windows.Forms.Label
    Friend WithEvents btnNextPage As System.Windows.Forms.Button
    Friend WithEvents btnLastPage As System.Windows.Forms.Button
    Friend WithEvents btnFirst As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
End Class
