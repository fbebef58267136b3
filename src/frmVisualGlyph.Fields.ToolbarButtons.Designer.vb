Partial Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnResetImage As System.Windows.Forms.Button
    Friend WithEvents btnImageImport As System.Windows.Forms.Button
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents btnDeletePage As System.Windows.Forms.Button
    Friend WithEvents btnAppendPage As System.Windows.Forms.Button
    Friend WithEvents btnInsertPageBefore As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnPageFormat As System.Windows.Forms.Button
    Friend WithEvents btnHieroGlyphs As System.Windows.Forms.Button
    Friend WithEvents btnTools As System.Windows.Forms.Button
    Friend WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnPaste As System.Windows.Forms.Button
    Friend WithEvents btnCut As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnGlyphColor As System.Windows.Forms.Button
    Friend WithEvents btnResetDestroyed As System.Windows.Forms.Button
    Friend WithEvents btnLinesHorizontal As System.Windows.Forms.Button
    Friend WithEvents btnLinesVertical As System.Windows.Forms.Button
    Friend WithEvents btnLinesAny As System.Windows.Forms.Button
    Friend WithEvents btnLinesCurves As System.Windows.Forms.Button
    Friend WithEvents btnLinesArc As System.Windows.Forms.Button
    Friend WithEvents btnResetLines As System.Windows.Forms.Button
    Friend WithEvents btnGuidelinesHorizontal As System.Windows.Forms.Button
    Friend WithEvents btnResetGuideLines As System.Windows.Forms.Button
    Friend WithEvents btnGuidelineVertical As System.Windows.Forms.Button
    Friend WithEvents btnGuidelineCircle As System.Windows.Forms.Button
    Friend WithEvents btnGuidelineRectangle As System.Windows.Forms.Button
    Friend WithEvents btnResetCartouche As System.Windows.Forms.Button
    Friend WithEvents btnObjectsCartouche As System.Windows.Forms.Button
    Friend WithEvents btnText As System.Windows.Forms.Button
    Friend WithEvents btnResetText As System.Windows.Forms.Button
    Friend WithEvents gbImage As System.Windows.Forms.GroupBox
    Friend WithEvents picImagePreview As System.Windows.Forms.PictureBox
    Friend WithEvents btnDrawGlyph As System.Windows.Forms.Button
    Friend WithEvents picGlyphEditorPreView As System.Windows.Forms.PictureBox
    Friend WithEvents grbZoom As System.Windows.Forms.GroupBox
    Friend WithEvents lblZoomFactor As System.Windows.Forms.Label
    Friend WithEvents grbUndoRedo As System.Windows.Forms.GroupBox
    Friend WithEvents grbPages As System.Windows.Forms.GroupBox
    Friend WithEvents grbToolBoxes As System.Windows.Forms.GroupBox
    Friend WithEvents grbFile As System.Windows.Forms.GroupBox
    Friend WithEvents grbClipboardExternal As System.Windows.Forms.GroupBox
    Friend WithEvents btnRotate0 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grbRotationAngle As System.Windows.Forms.GroupBox
    Friend WithEvents btnRotate90 As System.Windows.Forms.Button
    Friend WithEvents btnRotate180 As System.Windows.Forms.Button
    Friend WithEvents btnRotate270 As System.Windows.Forms.Button

End Class
