<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputGlyph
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbInputGlyph = New System.Windows.Forms.TextBox()
        Me.btnHieroGlyphs = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tbInputGlyph
        '
        Me.tbInputGlyph.Location = New System.Drawing.Point(8, 10)
        Me.tbInputGlyph.Name = "tbInputGlyph"
        Me.tbInputGlyph.Size = New System.Drawing.Size(220, 20)
        Me.tbInputGlyph.TabIndex = 0
        '
        'btnHieroGlyphs
        '
        Me.btnHieroGlyphs.Location = New System.Drawing.Point(8, 38)
        Me.btnHieroGlyphs.Name = "btnHieroGlyphs"
        Me.btnHieroGlyphs.Size = New System.Drawing.Size(106, 25)
        Me.btnHieroGlyphs.TabIndex = 1
        Me.btnHieroGlyphs.Text = "Sign List"
        Me.btnHieroGlyphs.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(122, 38)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(106, 25)
        Me.btnApply.TabIndex = 2
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'frmInputGlyph
        '
        Me.ClientSize = New System.Drawing.Size(236, 72)
        Me.Controls.Add(Me.tbInputGlyph)
        Me.Controls.Add(Me.btnHieroGlyphs)
        Me.Controls.Add(Me.btnApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmInputGlyph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Glyph Group"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbInputGlyph As System.Windows.Forms.TextBox
    Friend WithEvents btnHieroGlyphs As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
End Class
