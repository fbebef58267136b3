Partial Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisualGlyph))
        Me.btnGuidelinesTableVertical.UseVisualStyleBackColor = True
        Me.btnGuidelinesTable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGuidelinesTable.Font = New System.Drawing.Font("vgPlus01", 24.0!)
        Me.btnGuidelinesTable.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.btnGuidelinesTable.Location = New System.Drawing.Point(10, 19)
        Me.btnGuidelinesTable.Name = "btnGuidelinesTable"
        Me.btnGuidelinesTable.Size = New System.Drawing.Size(35, 35)
        Me.btnGuidelinesTable.TabIndex = 2
        Me.btnGuidelinesTable.Text = "A"
        Me.ToolTips.SetToolTip(Me.btnGuidelinesTable, "Table")
        Me.btnGuidelinesTable.UseCompatibleTextRendering = True
        Me.btnGuidelinesTable.UseVisualStyleBackColor = True
        Me.btnLinesBeziers.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLinesBeziers.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnLinesBeziers.Location = New System.Drawing.Point(72, 20)
        Me.btnLinesBeziers.Name = "btnLinesBeziers"
        Me.btnLinesBeziers.Size = New System.Drawing.Size(35, 35)
        Me.btnLinesBeziers.TabIndex = 45
        Me.btnLinesBeziers.Text = "2"
        Me.ToolTips.SetToolTip(Me.btnLinesBeziers, "Poly Beziers")
        Me.btnLinesBeziers.UseCompatibleTextRendering = True
        Me.btnLinesBeziers.UseVisualStyleBackColor = True
        Me.btnLinesLines.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLinesLines.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnLinesLines.Location = New System.Drawing.Point(37, 15)
        Me.btnLinesLines.Name = "btnLinesLines"
        Me.btnLinesLines.Size = New System.Drawing.Size(35, 35)
        Me.btnLinesLines.TabIndex = 46
        Me.btnLinesLines.Text = "0"
        Me.ToolTips.SetToolTip(Me.btnLinesLines, "PolyLines")
        Me.btnLinesLines.UseCompatibleTextRendering = True
        Me.btnLinesLines.UseVisualStyleBackColor = True
        Me.btnTextEffectsDraw.AutoSize = True
        Me.btnTextEffectsDraw.Enabled = False
        Me.btnTextEffectsDraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextEffectsDraw.Location = New System.Drawing.Point(5, 59)
        Me.btnTextEffectsDraw.Name = "btnTextEffectsDraw"
        Me.btnTextEffectsDraw.Size = New System.Drawing.Size(124, 35)
        Me.btnTextEffectsDraw.TabIndex = 45
        Me.btnTextEffectsDraw.Text = "Draw"
        Me.ToolTips.SetToolTip(Me.btnTextEffectsDraw, "Pointer")
        Me.btnTextEffectsDraw.UseVisualStyleBackColor = True
        Me.btnTextEffectsReset.AutoSize = True
        Me.btnTextEffectsReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextEffectsReset.Location = New System.Drawing.Point(5, 16)
        Me.btnTextEffectsReset.Name = "btnTextEffectsReset"
        Me.btnTextEffectsReset.Size = New System.Drawing.Size(124, 35)
        Me.btnTextEffectsReset.TabIndex = 44
        Me.btnTextEffectsReset.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnTextEffectsReset, "Reset")
        Me.btnTextEffectsReset.UseVisualStyleBackColor = True
        Me.btnChartDraw.AutoSize = True
        Me.btnChartDraw.Enabled = False
        Me.btnChartDraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChartDraw.Location = New System.Drawing.Point(9, 59)
        Me.btnChartDraw.Name = "btnChartDraw"
        Me.btnChartDraw.Size = New System.Drawing.Size(118, 35)
        Me.btnChartDraw.TabIndex = 45
        Me.btnChartDraw.Text = "Draw"
        Me.ToolTips.SetToolTip(Me.btnChartDraw, "Pointer")
        Me.btnChartDraw.UseVisualStyleBackColor = True
        Me.btnChartReset.AutoSize = True
        Me.btnChartReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChartReset.Location = New System.Drawing.Point(9, 16)
        Me.btnChartReset.Name = "btnChartReset"
        Me.btnChartReset.Size = New System.Drawing.Size(118, 35)
        Me.btnChartReset.TabIndex = 44
        Me.btnChartReset.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnChartReset, "Reset")
        Me.btnChartReset.UseVisualStyleBackColor = True
        Me.btnResetDestroyedRed.AutoSize = True
        Me.btnResetDestroyedRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetDestroyedRed.ForeColor = System.Drawing.Color.Red
        Me.btnResetDestroyedRed.Location = New System.Drawing.Point(7, 19)
        Me.btnResetDestroyedRed.Name = "btnResetDestroyedRed"
        Me.btnResetDestroyedRed.Size = New System.Drawing.Size(118, 35)
        Me.btnResetDestroyedRed.TabIndex = 77
        Me.btnResetDestroyedRed.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetDestroyedRed, "Reset")
        Me.btnResetDestroyedRed.UseVisualStyleBackColor = True
        Me.btnLinesBezier.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLinesBezier.Font = New System.Drawing.Font("vgPlus01", 20.25!)
        Me.btnLinesBezier.Location = New System.Drawing.Point(68, 19)
        Me.btnLinesBezier.Name = "btnLinesBezier"
        Me.btnLinesBezier.Size = New System.Drawing.Size(35, 35)
        Me.btnLinesBezier.TabIndex = 46
        Me.btnLinesBezier.Text = "D"
        Me.ToolTips.SetToolTip(Me.btnLinesBezier, "Bezier")
        Me.btnLinesBezier.UseCompatibleTextRendering = True
        Me.btnLinesBezier.UseVisualStyleBackColor = True
        Me.btnZoom100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZoom100.Location = New System.Drawing.Point(61, 14)
        Me.btnZoom100.Name = "btnZoom100"
        Me.btnZoom100.Size = New System.Drawing.Size(46, 25)
        Me.btnZoom100.TabIndex = 4
        Me.btnZoom100.Text = "100%"
        Me.ToolTips.SetToolTip(Me.btnZoom100, "Zoom In")
        Me.btnZoom100.UseVisualStyleBackColor = True
        Me.btnSelectedRubric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectedRubric.Location = New System.Drawing.Point(8, 65)
        Me.btnSelectedRubric.Name = "btnSelectedRubric"
        Me.btnSelectedRubric.Size = New System.Drawing.Size(118, 35)
        Me.btnSelectedRubric.TabIndex = 75
        Me.btnSelectedRubric.Tag = "7"
        Me.btnSelectedRubric.Text = "Draw"
        Me.ToolTips.SetToolTip(Me.btnSelectedRubric, "Draw Rubric")
        Me.btnSelectedRubric.UseVisualStyleBackColor = True
        Me.btnDirectHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDirectHelp.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDirectHelp.ForeColor = System.Drawing.Color.Blue
        Me.btnDirectHelp.Location = New System.Drawing.Point(33, 14)
        Me.btnDirectHelp.Name = "btnDirectHelp"
        Me.btnDirectHelp.Size = New System.Drawing.Size(25, 25)
        Me.btnDirectHelp.TabIndex = 19
        Me.btnDirectHelp.Tag = "Info"
        Me.btnDirectHelp.Text = "i"
        Me.ToolTips.SetToolTip(Me.btnDirectHelp, "Info")
        Me.btnDirectHelp.UseVisualStyleBackColor = True
        Me.btnNotes.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnNotes.BackgroundImage = CType(resources.GetObject("btnNotes.BackgroundImage"), System.Drawing.Image)
        Me.btnNotes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnNotes.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNotes.ForeColor = System.Drawing.Color.Blue
        Me.btnNotes.Location = New System.Drawing.Point(6, 12)
        Me.btnNotes.Name = "btnNotes"
        Me.btnNotes.Size = New System.Drawing.Size(25, 25)
        Me.btnNotes.TabIndex = 18
        Me.ToolTips.SetToolTip(Me.btnNotes, "Notes")
        Me.btnNotes.UseVisualStyleBackColor = True
        Me.btnBackground.Image = CType(resources.GetObject("btnBackground.Image"), System.Drawing.Image)
        Me.btnBackground.Location = New System.Drawing.Point(33, 15)
        Me.btnBackground.Name = "btnBackground"
        Me.btnBackground.Size = New System.Drawing.Size(25, 25)
        Me.btnBackground.TabIndex = 4
        Me.ToolTips.SetToolTip(Me.btnBackground, "Selected Object to Background")
        Me.btnBackground.UseVisualStyleBackColor = True
        Me.btnForeground.Image = CType(resources.GetObject("btnForeground.Image"), System.Drawing.Image)
        Me.btnForeground.Location = New System.Drawing.Point(6, 15)
        Me.btnForeground.Name = "btnForeground"
        Me.btnForeground.Size = New System.Drawing.Size(25, 25)
        Me.btnForeground.TabIndex = 3
        Me.ToolTips.SetToolTip(Me.btnForeground, "Selected Object to Foreground")
        Me.btnForeground.UseVisualStyleBackColor = True
        Me.btnZoomIn.Image = CType(resources.GetObject("btnZoomIn.Image"), System.Drawing.Image)
        Me.btnZoomIn.Location = New System.Drawing.Point(33, 14)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomIn.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.btnZoomIn, "Zoom Out")
        Me.btnZoomIn.UseVisualStyleBackColor = True
        Me.btnZoomOut.Image = CType(resources.GetObject("btnZoomOut.Image"), System.Drawing.Image)
        Me.btnZoomOut.Location = New System.Drawing.Point(6, 14)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomOut.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.btnZoomOut, "Zoom In")
        Me.btnZoomOut.UseVisualStyleBackColor = True
        Me.btnRedo.Enabled = False
        Me.btnRedo.Image = CType(resources.GetObject("btnRedo.Image"), System.Drawing.Image)
        Me.btnRedo.Location = New System.Drawing.Point(47, 14)
        Me.btnRedo.Name = "btnRedo"
        Me.btnRedo.Size = New System.Drawing.Size(25, 25)
        Me.btnRedo.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.btnRedo, "Redo")
        Me.btnRedo.UseVisualStyleBackColor = True
        Me.btnUndo.Image = CType(resources.GetObject("btnUndo.Image"), System.Drawing.Image)
        Me.btnUndo.Location = New System.Drawing.Point(6, 14)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(25, 25)
        Me.btnUndo.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.btnUndo, "Undo")
        Me.btnUndo.UseVisualStyleBackColor = True
        Me.btnDeletePage.Image = CType(resources.GetObject("btnDeletePage.Image"), System.Drawing.Image)
        Me.btnDeletePage.Location = New System.Drawing.Point(59, 14)
        Me.btnDeletePage.Name = "btnDeletePage"
        Me.btnDeletePage.Size = New System.Drawing.Size(25, 25)
        Me.btnDeletePage.TabIndex = 3
        Me.ToolTips.SetToolTip(Me.btnDeletePage, "Delete Page")
        Me.btnDeletePage.UseVisualStyleBackColor = True
        Me.btnAppendPage.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAppendPage.Image = CType(resources.GetObject("btnAppendPage.Image"), System.Drawing.Image)
        Me.btnAppendPage.Location = New System.Drawing.Point(32, 14)
        Me.btnAppendPage.Name = "btnAppendPage"
        Me.btnAppendPage.Size = New System.Drawing.Size(25, 25)
        Me.btnAppendPage.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.btnAppendPage, "Append Page")
        Me.btnAppendPage.UseVisualStyleBackColor = True
        Me.btnInsertPageBefore.Image = CType(resources.GetObject("btnInsertPageBefore.Image"), System.Drawing.Image)
        Me.btnInsertPageBefore.Location = New System.Drawing.Point(5, 14)
        Me.btnInsertPageBefore.Name = "btnInsertPageBefore"
        Me.btnInsertPageBefore.Size = New System.Drawing.Size(25, 25)
        Me.btnInsertPageBefore.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.btnInsertPageBefore, "Insert Page before")
        Me.btnInsertPageBefore.UseVisualStyleBackColor = True
        Me.btnOptions.Image = CType(resources.GetObject("btnOptions.Image"), System.Drawing.Image)
        Me.btnOptions.Location = New System.Drawing.Point(64, 14)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(25, 25)
        Me.btnOptions.TabIndex = 5
        Me.ToolTips.SetToolTip(Me.btnOptions, "Screen Options")
        Me.btnOptions.UseVisualStyleBackColor = True
        Me.btnPageFormat.Image = CType(resources.GetObject("btnPageFormat.Image"), System.Drawing.Image)
        Me.btnPageFormat.Location = New System.Drawing.Point(35, 14)
        Me.btnPageFormat.Name = "btnPageFormat"
        Me.btnPageFormat.Size = New System.Drawing.Size(25, 25)
        Me.btnPageFormat.TabIndex = 4
        Me.ToolTips.SetToolTip(Me.btnPageFormat, "Pageformat etc.")
        Me.btnPageFormat.UseVisualStyleBackColor = True
        Me.btnTools.Image = CType(resources.GetObject("btnTools.Image"), System.Drawing.Image)
        Me.btnTools.Location = New System.Drawing.Point(6, 14)
        Me.btnTools.Name = "btnTools"
        Me.btnTools.Size = New System.Drawing.Size(25, 25)
        Me.btnTools.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.btnTools, "Show / Hide Tools")
        Me.btnTools.UseVisualStyleBackColor = True
        Me.btnPrintPreview.Image = CType(resources.GetObject("btnPrintPreview.Image"), System.Drawing.Image)
        Me.btnPrintPreview.Location = New System.Drawing.Point(164, 14)
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(25, 25)
        Me.btnPrintPreview.TabIndex = 6
        Me.ToolTips.SetToolTip(Me.btnPrintPreview, "Print Preview (Current Page)")
        Me.btnPrintPreview.UseVisualStyleBackColor = True
        Me.btnSaveAs.Image = CType(resources.GetObject("btnSaveAs.Image"), System.Drawing.Image)
        Me.btnSaveAs.Location = New System.Drawing.Point(109, 14)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(25, 25)
        Me.btnSaveAs.TabIndex = 4
        Me.ToolTips.SetToolTip(Me.btnSaveAs, "Save File As")
        Me.btnSaveAs.UseVisualStyleBackColor = True
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(137, 14)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(25, 25)
        Me.btnPrint.TabIndex = 5
        Me.ToolTips.SetToolTip(Me.btnPrint, "Print File")
        Me.btnPrint.UseVisualStyleBackColor = True
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(83, 14)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(25, 25)
        Me.btnSave.TabIndex = 3
        Me.ToolTips.SetToolTip(Me.btnSave, "Save File")
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.Location = New System.Drawing.Point(31, 14)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(25, 25)
        Me.btnOpen.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.btnOpen, "Open File")
        Me.btnOpen.UseVisualStyleBackColor = True
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.Location = New System.Drawing.Point(4, 14)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(25, 25)
        Me.btnNew.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.btnNew, "New File")
        Me.btnNew.UseVisualStyleBackColor = True
        Me.btnClipBoardBitmap.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClipBoardBitmap.BackgroundImage = CType(resources.GetObject("btnClipBoardBitmap.BackgroundImage"), System.Drawing.Image)
        Me.btnClipBoardBitmap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClipBoardBitmap.Location = New System.Drawing.Point(64, 14)
        Me.btnClipBoardBitmap.Name = "btnClipBoardBitmap"
        Me.btnClipBoardBitmap.Size = New System.Drawing.Size(25, 25)
        Me.btnClipBoardBitmap.TabIndex = 10
        Me.ToolTips.SetToolTip(Me.btnClipBoardBitmap, "Copy as Bitmap")
        Me.btnClipBoardBitmap.UseVisualStyleBackColor = True
        Me.btnClipBoardToWord.AutoSize = True
        Me.btnClipBoardToWord.Image = CType(resources.GetObject("btnClipBoardToWord.Image"), System.Drawing.Image)
        Me.btnClipBoardToWord.Location = New System.Drawing.Point(6, 14)
        Me.btnClipBoardToWord.Name = "btnClipBoardToWord"
        Me.btnClipBoardToWord.Size = New System.Drawing.Size(27, 26)
        Me.btnClipBoardToWord.TabIndex = 9
        Me.ToolTips.SetToolTip(Me.btnClipBoardToWord, "Copy as Vector Graphics (EMF)")
        Me.btnClipBoardToWord.UseVisualStyleBackColor = True
        Me.btnPaste.Image = CType(resources.GetObject("btnPaste.Image"), System.Drawing.Image)
        Me.btnPaste.Location = New System.Drawing.Point(63, 14)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(25, 25)
        Me.btnPaste.TabIndex = 3
        Me.ToolTips.SetToolTip(Me.btnPaste, "Paste")
        Me.btnPaste.UseVisualStyleBackColor = True
        Me.btnCut.Image = CType(resources.GetObject("btnCut.Image"), System.Drawing.Image)
        Me.btnCut.Location = New System.Drawing.Point(34, 14)
        Me.btnCut.Name = "btnCut"
        Me.btnCut.Size = New System.Drawing.Size(25, 25)
        Me.btnCut.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.btnCut, "Cut")
        Me.btnCut.UseVisualStyleBackColor = True
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.Location = New System.Drawing.Point(6, 14)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(25, 25)
        Me.btnCopy.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.btnCopy, "Copy")
        Me.btnCopy.UseVisualStyleBackColor = True
        Me.btnGlyphColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnGlyphColor.Image = CType(resources.GetObject("btnGlyphColor.Image"), System.Drawing.Image)
        Me.btnGlyphColor.Location = New System.Drawing.Point(124, 17)
        Me.btnGlyphColor.Name = "btnGlyphColor"
        Me.btnGlyphColor.Size = New System.Drawing.Size(17, 27)
        Me.btnGlyphColor.TabIndex = 44
        Me.ToolTips.SetToolTip(Me.btnGlyphColor, "Select Glyph Color")
        Me.btnGlyphColor.UseVisualStyleBackColor = True
        Me.btnClipToBoardWordClip.AutoSize = True
        Me.btnClipToBoardWordClip.Image = CType(resources.GetObject("btnClipToBoardWordClip.Image"), System.Drawing.Image)
        Me.btnClipToBoardWordClip.Location = New System.Drawing.Point(35, 14)
        Me.btnClipToBoardWordClip.Name = "btnClipToBoardWordClip"
        Me.btnClipToBoardWordClip.Size = New System.Drawing.Size(27, 26)
        Me.btnClipToBoardWordClip.TabIndex = 11
        Me.ToolTips.SetToolTip(Me.btnClipToBoardWordClip, "Copy as Vector Graphics (All Visible Objects in Frame)")
        Me.btnClipToBoardWordClip.UseVisualStyleBackColor = True
        Me.btnImageSelect.BackColor = System.Drawing.Color.Transparent
        Me.btnImageSelect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnImageSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImageSelect.Location = New System.Drawing.Point(19, 215)
        Me.btnImageSelect.Name = "btnImageSelect"
        Me.btnImageSelect.Size = New System.Drawing.Size(120, 37)
        Me.btnImageSelect.TabIndex = 50
        Me.btnImageSelect.Text = "Select Imported Image"
        Me.ToolTips.SetToolTip(Me.btnImageSelect, "Select  Image")
        Me.btnImageSelect.UseCompatibleTextRendering = True
        Me.btnImageSelect.UseVisualStyleBackColor = False
        Me.btnDrawGlyph.Enabled = False
        Me.btnDrawGlyph.Location = New System.Drawing.Point(8, 52)
        Me.btnDrawGlyph.Name = "btnDrawGlyph"
        Me.btnDrawGlyph.Size = New System.Drawing.Size(114, 35)
        Me.btnDrawGlyph.TabIndex = 51
        Me.btnDrawGlyph.Text = "Draw Bitmap"
        Me.ToolTips.SetToolTip(Me.btnDrawGlyph, "Draw a Glyph")
        Me.btnDrawGlyph.UseVisualStyleBackColor = True
        Me.btnLoadBitmap.Location = New System.Drawing.Point(8, 17)
        Me.btnLoadBitmap.Name = "btnLoadBitmap"
        Me.btnLoadBitmap.Size = New System.Drawing.Size(115, 35)
        Me.btnLoadBitmap.TabIndex = 73
        Me.btnLoadBitmap.Text = "Load Bitmap"
        Me.ToolTips.SetToolTip(Me.btnLoadBitmap, "Load an Existing Bitmap")
        Me.btnLoadBitmap.UseVisualStyleBackColor = True
        Me.btnEditBitmapGlyph.Location = New System.Drawing.Point(7, 59)
        Me.btnEditBitmapGlyph.Name = "btnEditBitmapGlyph"
        Me.btnEditBitmapGlyph.Size = New System.Drawing.Size(116, 35)
        Me.btnEditBitmapGlyph.TabIndex = 75
        Me.btnEditBitmapGlyph.Text = "Edit Bitmap"
        Me.ToolTips.SetToolTip(Me.btnEditBitmapGlyph, "Edit an Existing Glyph")
        Me.btnEditBitmapGlyph.UseVisualStyleBackColor = True
        Me.btnFormattedTextDraw.AutoSize = True
        Me.btnFormattedTextDraw.Enabled = False
        Me.btnFormattedTextDraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFormattedTextDraw.Location = New System.Drawing.Point(9, 59)
        Me.btnFormattedTextDraw.Name = "btnFormattedTextDraw"
        Me.btnFormattedTextDraw.Size = New System.Drawing.Size(117, 35)
        Me.btnFormattedTextDraw.TabIndex = 45
        Me.btnFormattedTextDraw.Text = "Draw"
        Me.ToolTips.SetToolTip(Me.btnFormattedTextDraw, "Pointer")
        Me.btnFormattedTextDraw.UseVisualStyleBackColor = True
        Me.btnFormattedTextReset.AutoSize = True
        Me.btnFormattedTextReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFormattedTextReset.Location = New System.Drawing.Point(9, 16)
        Me.btnFormattedTextReset.Name = "btnFormattedTextReset"
        Me.btnFormattedTextReset.Size = New System.Drawing.Size(117, 35)
        Me.btnFormattedTextReset.TabIndex = 44
        Me.btnFormattedTextReset.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnFormattedTextReset, "Reset")
        Me.btnFormattedTextReset.UseVisualStyleBackColor = True
        Me.btnLoadLastFile.Image = CType(resources.GetObject("btnLoadLastFile.Image"), System.Drawing.Image)
        Me.btnLoadLastFile.Location = New System.Drawing.Point(58, 14)
        Me.btnLoadLastFile.Name = "btnLoadLastFile"
        Me.btnLoadLastFile.Size = New System.Drawing.Size(25, 25)
        Me.btnLoadLastFile.TabIndex = 35
        Me.ToolTips.SetToolTip(Me.btnLoadLastFile, "Open Last File")
        Me.btnLoadLastFile.UseVisualStyleBackColor = True
        Me.btnVectorGlyphColorBlack.BackColor = System.Drawing.Color.Black
        Me.btnVectorGlyphColorBlack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVectorGlyphColorBlack.Location = New System.Drawing.Point(6, 20)
        Me.btnVectorGlyphColorBlack.Name = "btnVectorGlyphColorBlack"
        Me.btnVectorGlyphColorBlack.Size = New System.Drawing.Size(27, 27)
        Me.btnVectorGlyphColorBlack.TabIndex = 47
        Me.ToolTips.SetToolTip(Me.btnVectorGlyphColorBlack, "btnVectorGlyphColorBlack")
        Me.btnVectorGlyphColorBlack.UseVisualStyleBackColor = False
        Me.btnVectorGlyphEdit.Location = New System.Drawing.Point(7, 47)
        Me.btnVectorGlyphEdit.Name = "btnVectorGlyphEdit"
        Me.btnVectorGlyphEdit.Size = New System.Drawing.Size(116, 23)
        Me.btnVectorGlyphEdit.TabIndex = 75
        Me.btnVectorGlyphEdit.Text = "Edit Glyph"
        Me.ToolTips.SetToolTip(Me.btnVectorGlyphEdit, "Edit an Existing Glyph")
        Me.btnVectorGlyphEdit.UseVisualStyleBackColor = True
        Me.btnVectorGlyphLoad.Location = New System.Drawing.Point(8, 20)
        Me.btnVectorGlyphLoad.Name = "btnVectorGlyphLoad"
        Me.btnVectorGlyphLoad.Size = New System.Drawing.Size(115, 23)
        Me.btnVectorGlyphLoad.TabIndex = 73
        Me.btnVectorGlyphLoad.Text = "Load Glyph"
        Me.ToolTips.SetToolTip(Me.btnVectorGlyphLoad, "Load an Existing VectorGlyph")
        Me.btnVectorGlyphLoad.UseVisualStyleBackColor = True
        Me.btnVectorGlyphNew.Location = New System.Drawing.Point(19, 29)
        Me.btnVectorGlyphNew.Name = "btnVectorGlyphNew"
        Me.btnVectorGlyphNew.Size = New System.Drawing.Size(123, 35)
        Me.btnVectorGlyphNew.TabIndex = 19
        Me.btnVectorGlyphNew.Text = "New Glyph"
        Me.ToolTips.SetToolTip(Me.btnVectorGlyphNew, "Create a New Vector Glyph")
        Me.btnVectorGlyphNew.UseVisualStyleBackColor = True
        Me.btnVectorGlyphDrawGlyph.Enabled = False
        Me.btnVectorGlyphDrawGlyph.Location = New System.Drawing.Point(5, 36)
        Me.btnVectorGlyphDrawGlyph.Name = "btnVectorGlyphDrawGlyph"
        Me.btnVectorGlyphDrawGlyph.Size = New System.Drawing.Size(123, 37)
        Me.btnVectorGlyphDrawGlyph.TabIndex = 83
        Me.btnVectorGlyphDrawGlyph.Text = "Draw Selected Vector Glyph"
        Me.ToolTips.SetToolTip(Me.btnVectorGlyphDrawGlyph, "Draw Vector Glyph")
        Me.btnVectorGlyphDrawGlyph.UseVisualStyleBackColor = True
        Me.btnEditGlyphColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnEditGlyphColor.Image = CType(resources.GetObject("btnEditGlyphColor.Image"), System.Drawing.Image)
        Me.btnEditGlyphColor.Location = New System.Drawing.Point(117, 19)
        Me.btnEditGlyphColor.Name = "btnEditGlyphColor"
        Me.btnEditGlyphColor.Size = New System.Drawing.Size(17, 27)
        Me.btnEditGlyphColor.TabIndex = 44
        Me.ToolTips.SetToolTip(Me.btnEditGlyphColor, "Select Glyph Color")
        Me.btnEditGlyphColor.UseVisualStyleBackColor = True
        Me.btnGetStandardFontSize.Location = New System.Drawing.Point(6, 19)
        Me.btnGetStandardFontSize.Name = "btnGetStandardFontSize"
        Me.btnGetStandardFontSize.Size = New System.Drawing.Size(45, 22)
        Me.btnGetStandardFontSize.TabIndex = 21
        Me.btnGetStandardFontSize.Text = "Get ►"
        Me.ToolTips.SetToolTip(Me.btnGetStandardFontSize, "Get Standard Font Size")
        Me.btnGetStandardFontSize.UseVisualStyleBackColor = True
        Me.btnSetStandardFontSize.Location = New System.Drawing.Point(102, 19)
        Me.btnSetStandardFontSize.Name = "btnSetStandardFontSize"
        Me.btnSetStandardFontSize.Size = New System.Drawing.Size(45, 22)
        Me.btnSetStandardFontSize.TabIndex = 20
        Me.btnSetStandardFontSize.Text = "►Set"
        Me.ToolTips.SetToolTip(Me.btnSetStandardFontSize, "Set Standard Font Size")
        Me.btnSetStandardFontSize.UseVisualStyleBackColor = True
        Me.btnExportSVG.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExportSVG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnExportSVG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnExportSVG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnExportSVG.Location = New System.Drawing.Point(4, 13)
        Me.btnExportSVG.Name = "btnExportSVG"
        Me.btnExportSVG.Size = New System.Drawing.Size(44, 25)
        Me.btnExportSVG.TabIndex = 18
        Me.btnExportSVG.Text = "SVG"
        Me.ToolTips.SetToolTip(Me.btnExportSVG, "Export as SVG")
        Me.btnExportSVG.UseVisualStyleBackColor = True
        Me.btnGuidelinesSelectColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnGuidelinesSelectColor.Image = CType(resources.GetObject("btnGuidelinesSelectColor.Image"), System.Drawing.Image)
        Me.btnGuidelinesSelectColor.Location = New System.Drawing.Point(108, 17)
        Me.btnGuidelinesSelectColor.Name = "btnGuidelinesSelectColor"
        Me.btnGuidelinesSelectColor.Size = New System.Drawing.Size(17, 27)
        Me.btnGuidelinesSelectColor.TabIndex = 44
        Me.ToolTips.SetToolTip(Me.btnGuidelinesSelectColor, "Select Glyph Color")
        Me.btnGuidelinesSelectColor.UseVisualStyleBackColor = True
        Me.btnGlyphPropLeftRightClick.Location = New System.Drawing.Point(134, 211)
        Me.btnGlyphPropLeftRightClick.Name = "btnGlyphPropLeftRightClick"
        Me.btnGlyphPropLeftRightClick.Size = New System.Drawing.Size(21, 20)
        Me.btnGlyphPropLeftRightClick.TabIndex = 147
        Me.btnGlyphPropLeftRightClick.Text = "<"
        Me.ToolTips.SetToolTip(Me.btnGlyphPropLeftRightClick, "Glyph Name ->Input Hieroglyphs")
        Me.btnGlyphPropLeftRightClick.UseVisualStyleBackColor = True
        Me.btnResetVectorGlyph.AutoSize = True
        Me.btnResetVectorGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetVectorGlyph.Location = New System.Drawing.Point(5, 10)
        Me.btnResetVectorGlyph.Name = "btnResetVectorGlyph"
        Me.btnResetVectorGlyph.Size = New System.Drawing.Size(122, 23)
        Me.btnResetVectorGlyph.TabIndex = 44
        Me.btnResetVectorGlyph.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetVectorGlyph, "Reset")
        Me.btnResetVectorGlyph.UseVisualStyleBackColor = True
        Me.btnTextEffects.AutoSize = True
        Me.btnTextEffects.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextEffects.Location = New System.Drawing.Point(9, 178)
        Me.btnTextEffects.Name = "btnTextEffects"
        Me.btnTextEffects.Size = New System.Drawing.Size(135, 35)
        Me.btnTextEffects.TabIndex = 65
        Me.btnTextEffects.Text = "Create Text Effect"
        Me.btnTextEffects.UseVisualStyleBackColor = True
        Me.gbImage.Controls.Add(Me.btnDrawImage)
        Me.gbImage.Controls.Add(Me.btnResetImage)
        Me.gbImage.Location = New System.Drawing.Point(14, 34)
        Me.gbImage.Name = "gbImage"
        Me.gbImage.Size = New System.Drawing.Size(132, 105)
        Me.gbImage.TabIndex = 51
        Me.gbImage.TabStop = False
        Me.gbImage.Text = "Image"
        Me.picImagePreview.BackColor = System.Drawing.Color.White
        Me.picImagePreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picImagePreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picImagePreview.Location = New System.Drawing.Point(14, 517)
        Me.picImagePreview.Name = "picImagePreview"
        Me.picImagePreview.Size = New System.Drawing.Size(132, 102)
        Me.picImagePreview.TabIndex = 49
        Me.picImagePreview.TabStop = False
        Me.grbExportSVG.Controls.Add(Me.btnExportSVG)
        Me.grbExportSVG.Location = New System.Drawing.Point(424, 3)
        Me.grbExportSVG.Name = "grbExportSVG"
        Me.grbExportSVG.Size = New System.Drawing.Size(50, 45)
        Me.grbExportSVG.TabIndex = 19
        Me.grbExportSVG.TabStop = False
        Me.grbExportSVG.Text = "SVG"
        Me.gbNotes.Controls.Add(Me.btnNotes)
        Me.gbNotes.Location = New System.Drawing.Point(997, 3)
        Me.gbNotes.Name = "gbNotes"
        Me.gbNotes.Size = New System.Drawing.Size(50, 45)
        Me.gbNotes.TabIndex = 7
        Me.gbNotes.TabStop = False
        Me.gbNotes.Text = "Notes"
        Me.gbHelp.Controls.Add(Me.btnHelpPDF)
        Me.gbHelp.Controls.Add(Me.btnDirectHelp)
        Me.gbHelp.Location = New System.Drawing.Point(1053, 3)
        Me.gbHelp.Name = "gbHelp"
        Me.gbHelp.Size = New System.Drawing.Size(73, 45)
        Me.gbHelp.TabIndex = 6
        Me.gbHelp.TabStop = False
        Me.gbHelp.Text = "Help"
        Me.gbPosition.Controls.Add(Me.btnBackground)
        Me.gbPosition.Controls.Add(Me.btnForeground)
        Me.gbPosition.Location = New System.Drawing.Point(679, 3)
        Me.gbPosition.Name = "gbPosition"
        Me.gbPosition.Size = New System.Drawing.Size(66, 45)
        Me.gbPosition.TabIndex = 17
        Me.gbPosition.TabStop = False
        Me.gbPosition.Text = "Position"
        Me.grbZoom.Controls.Add(Me.btnZoom100)
        Me.grbZoom.Controls.Add(Me.lblZoomFactor)
        Me.grbZoom.Controls.Add(Me.btnZoomIn)
        Me.grbZoom.Controls.Add(Me.btnZoomOut)
        Me.grbZoom.Location = New System.Drawing.Point(751, 3)
        Me.grbZoom.Name = "grbZoom"
        Me.grbZoom.Size = New System.Drawing.Size(156, 45)
        Me.grbZoom.TabIndex = 6
        Me.grbZoom.TabStop = False
        Me.grbZoom.Text = "Zoom"
        Me.lblZoomFactor.AutoSize = True
        Me.lblZoomFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZoomFactor.Location = New System.Drawing.Point(111, 19)
        Me.lblZoomFactor.Name = "lblZoomFactor"
        Me.lblZoomFactor.Size = New System.Drawing.Size(37, 13)
        Me.lblZoomFactor.TabIndex = 3
        Me.lblZoomFactor.Text = "100%"
        Me.grbPages.Controls.Add(Me.btnDeletePage)
        Me.grbPages.Controls.Add(Me.btnAppendPage)
        Me.grbPages.Controls.Add(Me.btnInsertPageBefore)
        Me.grbPages.Location = New System.Drawing.Point(584, 3)
        Me.grbPages.Name = "grbPages"
        Me.grbPages.Size = New System.Drawing.Size(89, 45)
        Me.grbPages.TabIndex = 4
        Me.grbPages.TabStop = False
        Me.grbPages.Text = "Pages"
        Me.grbToolBoxes.Controls.Add(Me.btnOptions)
        Me.grbToolBoxes.Controls.Add(Me.btnPageFormat)
        Me.grbToolBoxes.Controls.Add(Me.btnTools)
        Me.grbToolBoxes.Location = New System.Drawing.Point(480, 3)
        Me.grbToolBoxes.Name = "grbToolBoxes"
        Me.grbToolBoxes.Size = New System.Drawing.Size(98, 45)
        Me.grbToolBoxes.TabIndex = 3
        Me.grbToolBoxes.TabStop = False
        Me.grbToolBoxes.Text = "Toolboxes"
        Me.grbFile.Controls.Add(Me.btnPrintPreview)
        Me.grbFile.Controls.Add(Me.btnSaveAs)
        Me.grbFile.Controls.Add(Me.btnPrint)
        Me.grbFile.Controls.Add(Me.btnSave)
        Me.grbFile.Controls.Add(Me.btnOpen)
        Me.grbFile.Controls.Add(Me.btnLoadLastFile)
        Me.grbFile.Controls.Add(Me.btnNew)
        Me.grbFile.Location = New System.Drawing.Point(3, 3)
        Me.grbFile.Name = "grbFile"
        Me.grbFile.Size = New System.Drawing.Size(193, 45)
        Me.grbFile.TabIndex = 1
        Me.grbFile.TabStop = False
        Me.grbFile.Text = "File"
        Me.grbClipboardExternal.Controls.Add(Me.btnClipToBoardWordClip)
        Me.grbClipboardExternal.Controls.Add(Me.btnClipBoardBitmap)
        Me.grbClipboardExternal.Controls.Add(Me.btnClipBoardToWord)
        Me.grbClipboardExternal.Location = New System.Drawing.Point(311, 3)
        Me.grbClipboardExternal.Name = "grbClipboardExternal"
        Me.grbClipboardExternal.Size = New System.Drawing.Size(107, 45)
        Me.grbClipboardExternal.TabIndex = 2
        Me.grbClipboardExternal.TabStop = False
        Me.grbClipboardExternal.Text = "External Clipboard"
        Me.grbUndoRedo.BackColor = System.Drawing.Color.Transparent
        Me.grbUndoRedo.Controls.Add(Me.btnUndo)
        Me.grbUndoRedo.Controls.Add(Me.btnRedo)
        Me.grbUndoRedo.Location = New System.Drawing.Point(913, 3)
        Me.grbUndoRedo.Name = "grbUndoRedo"
        Me.grbUndoRedo.Size = New System.Drawing.Size(78, 45)
        Me.grbUndoRedo.TabIndex = 5
        Me.grbUndoRedo.TabStop = False
        Me.grbUndoRedo.Text = "Undo/Redo"
        Me.grbClipboardInternal.Controls.Add(Me.btnPaste)
        Me.grbClipboardInternal.Controls.Add(Me.btnCut)
        Me.grbClipboardInternal.Controls.Add(Me.btnCopy)
        Me.grbClipboardInternal.Location = New System.Drawing.Point(202, 3)
        Me.grbClipboardInternal.Name = "grbClipboardInternal"
        Me.grbClipboardInternal.Size = New System.Drawing.Size(103, 45)
        Me.grbClipboardInternal.TabIndex = 20
        Me.grbClipboardInternal.TabStop = False
        Me.grbClipboardInternal.Text = "Internal Clipboard"
        Me.btnRotate0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate0.Location = New System.Drawing.Point(6, 19)
        Me.btnRotate0.Name = "btnRotate0"
        Me.btnRotate0.Size = New System.Drawing.Size(25, 27)
        Me.btnRotate0.TabIndex = 8
        Me.btnRotate0.Text = "0"
        Me.btnRotate0.UseVisualStyleBackColor = True
        Me.GroupBox2.Controls.Add(Me.btnGlyphAnyColor)
        Me.GroupBox2.Controls.Add(Me.btnGlyphColorBlack)
        Me.GroupBox2.Controls.Add(Me.btnGlyphColorRed)
        Me.GroupBox2.Controls.Add(Me.btnGlyphColor)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 81)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(150, 49)
        Me.GroupBox2.TabIndex = 49
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Glyph Color"
        Me.btnGlyphAnyColor.BackColor = System.Drawing.Color.Black
        Me.btnGlyphAnyColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGlyphAnyColor.Location = New System.Drawing.Point(98, 17)
        Me.btnGlyphAnyColor.Name = "btnGlyphAnyColor"
        Me.btnGlyphAnyColor.Size = New System.Drawing.Size(27, 27)
        Me.btnGlyphAnyColor.TabIndex = 48
        Me.btnGlyphAnyColor.UseVisualStyleBackColor = False
        Me.btnGlyphColorBlack.BackColor = System.Drawing.Color.Black
        Me.btnGlyphColorBlack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGlyphColorBlack.Location = New System.Drawing.Point(13, 17)
        Me.btnGlyphColorBlack.Name = "btnGlyphColorBlack"
        Me.btnGlyphColorBlack.Size = New System.Drawing.Size(27, 27)
        Me.btnGlyphColorBlack.TabIndex = 47
        Me.btnGlyphColorBlack.UseVisualStyleBackColor = False
        Me.btnGlyphColorRed.BackColor = System.Drawing.Color.Red
        Me.btnGlyphColorRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGlyphColorRed.Location = New System.Drawing.Point(41, 17)
        Me.btnGlyphColorRed.Name = "btnGlyphColorRed"
        Me.btnGlyphColorRed.Size = New System.Drawing.Size(27, 27)
        Me.btnGlyphColorRed.TabIndex = 46
        Me.btnGlyphColorRed.Tag = "220"
        Me.btnGlyphColorRed.UseVisualStyleBackColor = False
        Me.grbRotationAngle.Controls.Add(Me.btnRotate0)
        Me.grbRotationAngle.Controls.Add(Me.btnRotate90)
        Me.grbRotationAngle.Controls.Add(Me.btnRotate180)
        Me.grbRotationAngle.Controls.Add(Me.btnRotate270)
        Me.grbRotationAngle.Controls.Add(Me.tbRotationAngle)
        Me.grbRotationAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbRotationAngle.Location = New System.Drawing.Point(8, 131)
        Me.grbRotationAngle.Name = "grbRotationAngle"
        Me.grbRotationAngle.Size = New System.Drawing.Size(150, 76)
        Me.grbRotationAngle.TabIndex = 41
        Me.grbRotationAngle.TabStop = False
        Me.grbRotationAngle.Text = "Rotation Angle: 0"
        Me.btnRotate90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate90.Location = New System.Drawing.Point(33, 19)
        Me.btnRotate90.Name = "btnRotate90"
        Me.btnRotate90.Size = New System.Drawing.Size(33, 27)
        Me.btnRotate90.TabIndex = 9
        Me.btnRotate90.Text = "90"
        Me.btnRotate90.UseVisualStyleBackColor = True
        Me.btnRotate180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate180.Location = New System.Drawing.Point(67, 19)
        Me.btnRotate180.Name = "btnRotate180"
        Me.btnRotate180.Size = New System.Drawing.Size(37, 27)
        Me.btnRotate180.TabIndex = 10
        Me.btnRotate180.Text = "180"
        Me.btnRotate180.UseVisualStyleBackColor = True
        Me.btnRotate270.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate270.Location = New System.Drawing.Point(105, 19)
        Me.btnRotate270.Name = "btnRotate270"
        Me.btnRotate270.Size = New System.Drawing.Size(37, 27)
        Me.btnRotate270.TabIndex = 11
        Me.btnRotate270.Text = "270"
        Me.btnRotate270.UseVisualStyleBackColor = True
        Me.tbRotationAngle.AutoSize = False
        Me.tbRotationAngle.BackColor = System.Drawing.Color.White
        Me.tbRotationAngle.LargeChange = 1
        Me.tbRotationAngle.Location = New System.Drawing.Point(8, 50)
        Me.tbRotationAngle.Maximum = 360
        Me.tbRotationAngle.MinimumSize = New System.Drawing.Size(10, 10)
        Me.tbRotationAngle.Name = "tbRotationAngle"
        Me.tbRotationAngle.Size = New System.Drawing.Size(141, 23)
        Me.tbRotationAngle.TabIndex = 14
        Me.tbRotationAngle.Tag = "0"
        Me.tbRotationAngle.TickStyle = System.Windows.Forms.TickStyle.None
        Me.btnMirrorFalse.BackColor = System.Drawing.Color.Transparent
        Me.btnMirrorFalse.Font = New System.Drawing.Font("vgPlus01", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMirrorFalse.ForeColor = System.Drawing.Color.Black
        Me.btnMirrorFalse.Location = New System.Drawing.Point(11, 18)
        Me.btnMirrorFalse.Name = "btnMirrorFalse"
        Me.btnMirrorFalse.Size = New System.Drawing.Size(55, 40)
        Me.btnMirrorFalse.TabIndex = 27
        Me.btnMirrorFalse.Text = "a"
        Me.btnMirrorFalse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMirrorFalse.UseCompatibleTextRendering = True
        Me.btnMirrorFalse.UseVisualStyleBackColor = False
        Me.btnMirrorTrue.Font = New System.Drawing.Font("vgPlus01", 24.0!)
        Me.btnMirrorTrue.ForeColor = System.Drawing.Color.DarkGray
        Me.btnMirrorTrue.Location = New System.Drawing.Point(83, 18)
        Me.btnMirrorTrue.Name = "btnMirrorTrue"
        Me.btnMirrorTrue.Size = New System.Drawing.Size(55, 40)
        Me.btnMirrorTrue.TabIndex = 28
        Me.btnMirrorTrue.Text = "b"
        Me.btnMirrorTrue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMirrorTrue.UseCompatibleTextRendering = True
        Me.btnMirrorTrue.UseVisualStyleBackColor = True
        Me.grbFontSize.Controls.Add(Me.btnGetStandardFontSize)
        Me.grbFontSize.Controls.Add(Me.nudFontSize)
        Me.grbFontSize.Controls.Add(Me.btnSetStandardFontSize)
        Me.grbFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbFontSize.Location = New System.Drawing.Point(8, 35)
        Me.grbFontSize.Name = "grbFontSize"
        Me.grbFontSize.Size = New System.Drawing.Size(150, 46)
        Me.grbFontSize.TabIndex = 42
        Me.grbFontSize.TabStop = False
        Me.grbFontSize.Tag = ""
        Me.grbFontSize.Text = "Font Size"
        Me.nudFontSize.Location = New System.Drawing.Point(51, 20)
        Me.nudFontSize.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nudFontSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudFontSize.Name = "nudFontSize"
        Me.nudFontSize.Size = New System.Drawing.Size(49, 20)
        Me.nudFontSize.TabIndex = 19
        Me.nudFontSize.Tag = "22"
        Me.nudFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudFontSize.Value = New Decimal(New Integer() {22, 0, 0, 0})
        Me.tbGlyphs.Controls.Add(Me.tcGlyphs)
        Me.tbGlyphs.Location = New System.Drawing.Point(4, 22)
        Me.tbGlyphs.Name = "tbGlyphs"
        Me.tbGlyphs.Padding = New System.Windows.Forms.Padding(3)
        Me.tbGlyphs.Size = New System.Drawing.Size(192, 769)
        Me.tbGlyphs.TabIndex = 0
        Me.tbGlyphs.Text = "Glyphs"
        Me.tbGlyphs.UseVisualStyleBackColor = True
        Me.tcGlyphs.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tcGlyphs.Controls.Add(Me.tpNew)
        Me.tcGlyphs.Controls.Add(Me.tpEdit)
        Me.tcGlyphs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcGlyphs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcGlyphs.Location = New System.Drawing.Point(3, 3)
        Me.tcGlyphs.Multiline = True
        Me.tcGlyphs.Name = "tcGlyphs"
        Me.tcGlyphs.SelectedIndex = 0
        Me.tcGlyphs.Size = New System.Drawing.Size(186, 763)
        Me.tcGlyphs.TabIndex = 0
        Me.tpNew.Controls.Add(Me.pnlGlyphNew)
        Me.tpNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpNew.Location = New System.Drawing.Point(4, 4)
        Me.tpNew.Name = "tpNew"
        Me.tpNew.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNew.Size = New System.Drawing.Size(178, 737)
        Me.tpNew.TabIndex = 0
        Me.tpNew.Text = "New"
    End Sub
End Class
