Partial Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents grbUndoRedo As System.Windows.Forms.GroupBox
    Friend WithEvents btnRedo As System.Windows.Forms.Button
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents grbClipboard As System.Windows.Forms.GroupBox
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents grbGrid As System.Windows.Forms.GroupBox
    Friend WithEvents btnGrid As System.Windows.Forms.Button
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpNewContour As System.Windows.Forms.TabPage
    Friend WithEvents tpFontsign As System.Windows.Forms.TabPage
    Friend WithEvents pbDraw As System.Windows.Forms.PictureBox
    Friend WithEvents btnHieroGlyphs As System.Windows.Forms.Button
    Friend WithEvents lblInputHieroGlyph As System.Windows.Forms.Label
    Friend WithEvents tbInputGlyphFoot As System.Windows.Forms.TextBox
    Friend WithEvents btnShapesRectangle As System.Windows.Forms.Button
    Friend WithEvents btnResetShapes As System.Windows.Forms.Button
    Friend WithEvents btnContourLineBezier As System.Windows.Forms.Button
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents btnShapesCircle As System.Windows.Forms.Button
    Friend WithEvents grbStyle As System.Windows.Forms.GroupBox
    Friend WithEvents btnOutlineFill As System.Windows.Forms.Button
    Friend WithEvents cmsEditContour As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSplitLineBezier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConvertToLineBezier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeletePoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnActionReset As System.Windows.Forms.Button
    Friend WithEvents pnlAction As System.Windows.Forms.Panel
    Friend WithEvents lblActionTitle As System.Windows.Forms.Label
    Friend WithEvents btnActionClose As System.Windows.Forms.Button

    Friend WithEvents grbType As System.Windows.Forms.GroupBox
    Friend WithEvents rbTypeBezier As System.Windows.Forms.RadioButton
    Friend WithEvents rbTypeLine As System.Windows.Forms.RadioButton
    Friend WithEvents nudGridWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblGridWidth As System.Windows.Forms.Label
    Friend WithEvents btnOutline As System.Windows.Forms.Button
    Friend WithEvents grbSelectSign As System.Windows.Forms.GroupBox
    Friend WithEvents picFontSigns As System.Windows.Forms.PictureBox
    Friend WithEvents cbFonts As System.Windows.Forms.ComboBox
    Friend WithEvents vsbText As System.Windows.Forms.VScrollBar
    Friend WithEvents btnDrawSign As System.Windows.Forms.Button
    Friend WithEvents picPreViewSign As System.Windows.Forms.PictureBox
    Friend WithEvents lblPreViewSign As System.Windows.Forms.Label
    Friend WithEvents gbContour As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteAllContours As System.Windows.Forms.Button
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grbZoom As System.Windows.Forms.GroupBox
    Friend WithEvents btnZoom100 As System.Windows.Forms.Button
    Friend WithEvents lblZoomFactor As System.Windows.Forms.Label
    Friend WithEvents btnZoomIn As System.Windows.Forms.Button

End Class
