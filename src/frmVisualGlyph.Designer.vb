Partial Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblRGB = New System.Windows.Forms.Label()
        Me.tbCurrentPage = New System.Windows.Forms.TextBox()
        Me.lblPageCounter = New System.Windows.Forms.Label()
        Me.lblObjectXY = New System.Windows.Forms.Label()
        Me.lblObjectSize = New System.Windows.Forms.Label()
        Me.lblInputHieroGlyph = New System.Windows.Forms.Label()
        Me.tbInputGlyphFoot = New System.Windows.Forms.TextBox()
        Me.tpShapes = New System.Windows.Forms.TabPage()
        Me.pnlGraphicsShapes = New System.Windows.Forms.Panel()
        Me.lblShapes = New System.Windows.Forms.Label()
        Me.gbSimpleShapes = New System.Windows.Forms.GroupBox()
        Me.btnShapesRightAngledTriangle = New System.Windows.Forms.Button()
        Me.btnShapesRectangle = New System.Windows.Forms.Button()
        Me.btnShapesRhombus = New System.Windows.Forms.Button()
        Me.btnShapesPie = New System.Windows.Forms.Button()
        Me.btnShapesTrapeze = New System.Windows.Forms.Button()
        Me.btnShapesCircle = New System.Windows.Forms.Button()
        Me.btnShapesTriangle = New System.Windows.Forms.Button()
        Me.btnShapesStar = New System.Windows.Forms.Button()
        Me.btnShapesEllipse = New System.Windows.Forms.Button()
        Me.lblShapesPreview = New System.Windows.Forms.Label()
        Me.pbShapesPreview = New System.Windows.Forms.PictureBox()
        Me.gbShapes = New System.Windows.Forms.GroupBox()
        Me.btnResetShapes = New System.Windows.Forms.Button()
        Me.gbPattern = New System.Windows.Forms.GroupBox()
        Me.btnShapePatternNone = New System.Windows.Forms.Button()
        Me.btnShapeFilling = New System.Windows.Forms.Button()
        Me.grpComplexShapes = New System.Windows.Forms.GroupBox()
        Me.btnShapesClosedBeziers = New System.Windows.Forms.Button()
        Me.btnShapesClosedCurve = New System.Windows.Forms.Button()
        Me.btnShapesPolygon = New System.Windows.Forms.Button()
        Me.gbTableFrame = New System.Windows.Forms.GroupBox()
        Me.btnShapeTableHorizontal = New System.Windows.Forms.Button()
        Me.btnShapeTableVertical = New System.Windows.Forms.Button()
        Me.lblTableCols = New System.Windows.Forms.Label()
        Me.lblTableRows = New System.Windows.Forms.Label()
        Me.nudTableCols = New System.Windows.Forms.NumericUpDown()
        Me.nudTableRows = New System.Windows.Forms.NumericUpDown()
        Me.btnShapeTable = New System.Windows.Forms.Button()
        Me.gbShapeFrame = New System.Windows.Forms.GroupBox()
        Me.btnShapesLineProperties = New System.Windows.Forms.Button()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnOftenUsedSigns = New System.Windows.Forms.Button()
        Me.btnHieroGlyphs = New System.Windows.Forms.Button()
        Me.btnNextPage = New System.Windows.Forms.Button()
        Me.lblResetInfo = New System.Windows.Forms.Label()
        Me.btnLastPage = New System.Windows.Forms.Button()
        Me.btnFirst = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNewGlyph = New System.Windows.Forms.Button()
        Me.btnPageCount = New System.Windows.Forms.Button()
        Me.btnResetPageCounter = New System.Windows.Forms.Button()
        Me.btnResetDrawGlyph = New System.Windows.Forms.Button()
        Me.tpPageCount = New System.Windows.Forms.TabPage()
        Me.pnlGraphicsPageCounter = New System.Windows.Forms.Panel()
        Me.lblPageCounterFontName = New System.Windows.Forms.Label()
        Me.lblPageCount = New System.Windows.Forms.Label()
        Me.gbUpDown = New System.Windows.Forms.GroupBox()
        Me.txtPageCounterPositionY = New System.Windows.Forms.TextBox()
        Me.lblPageCounterPositionY = New System.Windows.Forms.Label()
        Me.btnPageCounterDown = New System.Windows.Forms.Button()
        Me.btnPageCounterUp = New System.Windows.Forms.Button()
        Me.nudPagecountInitialPagenumber = New System.Windows.Forms.NumericUpDown()
        Me.pbPreViewPagecount = New System.Windows.Forms.PictureBox()
        Me.lblPreViewPagecount = New System.Windows.Forms.Label()
        Me.lblPageCounterInitialPN3 = New System.Windows.Forms.Label()
        Me.cbPagecountFont = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbPagecountFontSize = New System.Windows.Forms.ComboBox()
        Me.lblPageCounterFontSize = New System.Windows.Forms.Label()
        Me.lblPageCounterInitialPN2 = New System.Windows.Forms.Label()
        Me.lblPageCounterAlignment = New System.Windows.Forms.Label()
        Me.lblPageCounterFormat = New System.Windows.Forms.Label()
        Me.lblPageCounterInitialPN1 = New System.Windows.Forms.Label()
        Me.cbPagecountFontStyle = New System.Windows.Forms.ComboBox()
        Me.lblPageCounterForamt1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbPagecountFormatLeft = New System.Windows.Forms.TextBox()
        Me.cbPagecountAlignment = New System.Windows.Forms.ComboBox()
        Me.tbPagecountFormatRight = New System.Windows.Forms.TextBox()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDrawImage = New System.Windows.Forms.Button()
        Me.btnResetImage = New System.Windows.Forms.Button()
        Me.btnImageImport = New System.Windows.Forms.Button()
        Me.btnResetDestroyed = New System.Windows.Forms.Button()
        Me.btnLinesHorizontal = New System.Windows.Forms.Button()
        Me.btnLinesVertical = New System.Windows.Forms.Button()
        Me.btnLinesAny = New System.Windows.Forms.Button()
        Me.btnLinesCurves = New System.Windows.Forms.Button()
        Me.btnLinesArc = New System.Windows.Forms.Button()
        Me.btnResetLines = New System.Windows.Forms.Button()
        Me.btnGuidelinesHorizontal = New System.Windows.Forms.Button()
        Me.btnResetGuideLines = New System.Windows.Forms.Button()
        Me.btnGuidelineVertical = New System.Windows.Forms.Button()
        Me.btnGuidelineCircle = New System.Windows.Forms.Button()
        Me.btnGuidelineRectangle = New System.Windows.Forms.Button()
        Me.btnResetCartouche = New System.Windows.Forms.Button()
        Me.btnObjectsCartouche = New System.Windows.Forms.Button()
        Me.btnText = New System.Windows.Forms.Button()
        Me.btnResetText = New System.Windows.Forms.Button()
        Me.btnHelpPDF = New System.Windows.Forms.Button()
        Me.tbRubricGray = New System.Windows.Forms.TrackBar()
        Me.btnResetRubric = New System.Windows.Forms.Button()
        Me.btnRubricGray = New System.Windows.Forms.Button()
        Me.btnGuidelinesTableHorizontal = New System.Windows.Forms.Button()
        Me.btnGuidelinesTableVertical = New System.Windows.Forms.Button()
        Me.btnGuidelinesTable = New System.Windows.Forms.Button()
        Me.btnLinesBeziers = New System.Windows.Forms.Button()
        Me.btnLinesLines = New System.Windows.Forms.Button()
        Me.btnTextEffectsDraw = New System.Windows.Forms.Button()
        Me.btnTextEffectsReset = New System.Windows.Forms.Button()
        Me.btnChartDraw = New System.Windows.Forms.Button()
        Me.btnChartReset = New System.Windows.Forms.Button()
        Me.btnResetDestroyedRed = New System.Windows.Forms.Button()
        Me.btnLinesBezier = New System.Windows.Forms.Button()
        Me.btnZoom100 = New System.Windows.Forms.Button()
        Me.btnSelectedRubric = New System.Windows.Forms.Button()
        Me.btnDirectHelp = New System.Windows.Forms.Button()
        Me.btnNotes = New System.Windows.Forms.Button()
        Me.btnBackground = New System.Windows.Forms.Button()
        Me.btnForeground = New System.Windows.Forms.Button()
        Me.btnZoomIn = New System.Windows.Forms.Button()
        Me.btnZoomOut = New System.Windows.Forms.Button()
        Me.btnRedo = New System.Windows.Forms.Button()
        Me.btnUndo = New System.Windows.Forms.Button()
        Me.btnDeletePage = New System.Windows.Forms.Button()
        Me.btnAppendPage = New System.Windows.Forms.Button()
        Me.btnInsertPageBefore = New System.Windows.Forms.Button()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.btnPageFormat = New System.Windows.Forms.Button()
        Me.btnTools = New System.Windows.Forms.Button()
        Me.btnPrintPreview = New System.Windows.Forms.Button()
        Me.btnSaveAs = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnClipBoardBitmap = New System.Windows.Forms.Button()
        Me.btnClipBoardToWord = New System.Windows.Forms.Button()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.btnCut = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnGlyphColor = New System.Windows.Forms.Button()
        Me.btnClipToBoardWordClip = New System.Windows.Forms.Button()
        Me.btnImageSelect = New System.Windows.Forms.Button()
        Me.btnDrawGlyph = New System.Windows.Forms.Button()
        Me.btnLoadBitmap = New System.Windows.Forms.Button()
        Me.btnEditBitmapGlyph = New System.Windows.Forms.Button()
        Me.btnFormattedTextDraw = New System.Windows.Forms.Button()
        Me.btnFormattedTextReset = New System.Windows.Forms.Button()
        Me.btnLoadLastFile = New System.Windows.Forms.Button()
        Me.btnVectorGlyphColorBlack = New System.Windows.Forms.Button()
        Me.btnVectorGlyphEdit = New System.Windows.Forms.Button()
        Me.btnVectorGlyphLoad = New System.Windows.Forms.Button()
        Me.btnVectorGlyphNew = New System.Windows.Forms.Button()
        Me.btnVectorGlyphDrawGlyph = New System.Windows.Forms.Button()
        Me.btnEditGlyphColor = New System.Windows.Forms.Button()
        Me.btnGetStandardFontSize = New System.Windows.Forms.Button()
        Me.btnSetStandardFontSize = New System.Windows.Forms.Button()
        Me.btnExportSVG = New System.Windows.Forms.Button()
        Me.btnGuidelinesSelectColor = New System.Windows.Forms.Button()
        Me.btnGlyphPropLeftRightClick = New System.Windows.Forms.Button()
        Me.btnResetVectorGlyph = New System.Windows.Forms.Button()
        Me.btnTextEffects = New System.Windows.Forms.Button()
        Me.gbImage = New System.Windows.Forms.GroupBox()
        Me.picImagePreview = New System.Windows.Forms.PictureBox()
        Me.grbExportSVG = New System.Windows.Forms.GroupBox()
        Me.gbNotes = New System.Windows.Forms.GroupBox()
        Me.gbHelp = New System.Windows.Forms.GroupBox()
        Me.gbPosition = New System.Windows.Forms.GroupBox()
        Me.grbZoom = New System.Windows.Forms.GroupBox()
        Me.lblZoomFactor = New System.Windows.Forms.Label()
        Me.grbPages = New System.Windows.Forms.GroupBox()
        Me.grbToolBoxes = New System.Windows.Forms.GroupBox()
        Me.grbFile = New System.Windows.Forms.GroupBox()
        Me.grbClipboardExternal = New System.Windows.Forms.GroupBox()
        Me.grbUndoRedo = New System.Windows.Forms.GroupBox()
        Me.grbClipboardInternal = New System.Windows.Forms.GroupBox()
        Me.btnRotate0 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnGlyphAnyColor = New System.Windows.Forms.Button()
        Me.btnGlyphColorBlack = New System.Windows.Forms.Button()
        Me.btnGlyphColorRed = New System.Windows.Forms.Button()
        Me.grbRotationAngle = New System.Windows.Forms.GroupBox()
        Me.btnRotate90 = New System.Windows.Forms.Button()
        Me.btnRotate180 = New System.Windows.Forms.Button()
        Me.btnRotate270 = New System.Windows.Forms.Button()
        Me.tbRotationAngle = New System.Windows.Forms.TrackBar()
        Me.btnMirrorFalse = New System.Windows.Forms.Button()
        Me.btnMirrorTrue = New System.Windows.Forms.Button()
        Me.grbFontSize = New System.Windows.Forms.GroupBox()
        Me.nudFontSize = New System.Windows.Forms.NumericUpDown()
        Me.tbGlyphs = New System.Windows.Forms.TabPage()
        Me.tcGlyphs = New System.Windows.Forms.TabControl()
        Me.tpNew = New System.Windows.Forms.TabPage()
        Me.pnlGlyphNew = New System.Windows.Forms.Panel()
        Me.grbWritingDirection = New System.Windows.Forms.GroupBox()
        Me.btnLeftToRight = New System.Windows.Forms.Button()
        Me.btnRightToLeft = New System.Windows.Forms.Button()
        Me.btnDownLeftRight = New System.Windows.Forms.Button()
        Me.btnDownRightLeft = New System.Windows.Forms.Button()
        Me.btnVertikal90 = New System.Windows.Forms.Button()
        Me.btnVertikalRotate90Mirror = New System.Windows.Forms.Button()
        Me.lblNewGlyph = New System.Windows.Forms.Label()
        Me.gbMirror = New System.Windows.Forms.GroupBox()
        Me.pbPreviewGlyph = New System.Windows.Forms.PictureBox()
        Me.grbDesign = New System.Windows.Forms.GroupBox()
        Me.grbBold = New System.Windows.Forms.GroupBox()
        Me.tbStyleLineWidth = New System.Windows.Forms.TrackBar()
        Me.rbDesignStandardBold = New System.Windows.Forms.RadioButton()
        Me.rbDesignFilled = New System.Windows.Forms.RadioButton()
        Me.rbDesignOutline = New System.Windows.Forms.RadioButton()
        Me.rbDesignStandard = New System.Windows.Forms.RadioButton()
        Me.lblPreviewGlyph = New System.Windows.Forms.Label()
        Me.tpEdit = New System.Windows.Forms.TabPage()
        Me.pnlGlyphEdit = New System.Windows.Forms.Panel()
        Me.lblEditGlyph = New System.Windows.Forms.Label()
        Me.grbEditColor = New System.Windows.Forms.GroupBox()
        Me.btnEditGlyphAnyColor = New System.Windows.Forms.Button()
        Me.btnEditGlyphColorBlack = New System.Windows.Forms.Button()
        Me.btnEditGlyphColorRed = New System.Windows.Forms.Button()
        Me.gbEditRotationAngle = New System.Windows.Forms.GroupBox()
        Me.btnEditRotate0 = New System.Windows.Forms.Button()
        Me.tbEditRotationAngle = New System.Windows.Forms.TrackBar()
        Me.btnEditRotate90 = New System.Windows.Forms.Button()
        Me.btnEditRotate180 = New System.Windows.Forms.Button()
        Me.btnEditRotate270 = New System.Windows.Forms.Button()
        Me.gbEditFontSize = New System.Windows.Forms.GroupBox()
        Me.lblEditFontSize = New System.Windows.Forms.Label()
        Me.nudEditFontSize = New System.Windows.Forms.NumericUpDown()
        Me.grbEditMirror = New System.Windows.Forms.GroupBox()
        Me.btnEditMirrorFalse = New System.Windows.Forms.Button()
        Me.btnEditMirrorTrue = New System.Windows.Forms.Button()
        Me.gbEditGlyph = New System.Windows.Forms.GroupBox()
        Me.btnEdtHieroGlyphs = New System.Windows.Forms.Button()
        Me.tbEditGlyph = New System.Windows.Forms.TextBox()
        Me.grbEditStyle = New System.Windows.Forms.GroupBox()
        Me.rbEditDesignDeselected = New System.Windows.Forms.RadioButton()
        Me.grbEditBold = New System.Windows.Forms.GroupBox()
        Me.tbEditStyleLineWidth = New System.Windows.Forms.TrackBar()
        Me.rbEditDesignNormalBold = New System.Windows.Forms.RadioButton()
        Me.rbEditDesignStandard = New System.Windows.Forms.RadioButton()
        Me.btnEditFilledGlyph = New System.Windows.Forms.Button()
        Me.rbEditDesignFilled = New System.Windows.Forms.RadioButton()
        Me.rbEditDesignOutline = New System.Windows.Forms.RadioButton()
        Me.tpDestroyed = New System.Windows.Forms.TabPage()
        Me.pnlGraphicsDestroyed = New System.Windows.Forms.Panel()
        Me.lblDestroyed = New System.Windows.Forms.Label()
        Me.gbDestroyedRed = New System.Windows.Forms.GroupBox()
        Me.btnSelectDestroyedRed = New System.Windows.Forms.Button()
        Me.gbDestroyed = New System.Windows.Forms.GroupBox()
        Me.btnSelectDestroyed = New System.Windows.Forms.Button()
        Me.gbDestroyedBlackPattern = New System.Windows.Forms.GroupBox()
        Me.lbGapWidthDestroyedBlack = New System.Windows.Forms.Label()
        Me.lbDetroyed99 = New System.Windows.Forms.Label()
        Me.cbGapDestroyedBlack = New System.Windows.Forms.ComboBox()
        Me.lbLineWidthDestroyedBlack = New System.Windows.Forms.Label()
        Me.btnDetroyed3 = New System.Windows.Forms.Button()
        Me.btnDetroyed23 = New System.Windows.Forms.Button()
        Me.cbLineWidthDestroyedBlack = New System.Windows.Forms.ComboBox()
        Me.btnDetroyed19 = New System.Windows.Forms.Button()
        Me.btnDetroyed99 = New System.Windows.Forms.Button()
        Me.btnDetroyed21 = New System.Windows.Forms.Button()
        Me.gbDestroyedRedPattern = New System.Windows.Forms.GroupBox()
        Me.lbGapWidthDestroyedred = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbGapDestroyedRed = New System.Windows.Forms.ComboBox()
        Me.btnDetroyed3Red = New System.Windows.Forms.Button()
        Me.lbLineWidthDestroyedRed = New System.Windows.Forms.Label()
        Me.btnDetroyed23Red = New System.Windows.Forms.Button()
        Me.cbLineWidthDestroyedRed = New System.Windows.Forms.ComboBox()
        Me.btnDetroyed19Red = New System.Windows.Forms.Button()
        Me.btnDetroyed99Red = New System.Windows.Forms.Button()
        Me.btnDetroyed21Red = New System.Windows.Forms.Button()
        Me.tbObjects = New System.Windows.Forms.TabPage()
        Me.tcShapes = New System.Windows.Forms.TabControl()
        Me.tpLines = New System.Windows.Forms.TabPage()
        Me.pnlGraphicsLines = New System.Windows.Forms.Panel()
        Me.gbéLines = New System.Windows.Forms.GroupBox()
        Me.lblLines = New System.Windows.Forms.Label()
        Me.gbLineFrame = New System.Windows.Forms.GroupBox()
        Me.btnLinesProperties = New System.Windows.Forms.Button()
        Me.grpLines = New System.Windows.Forms.GroupBox()
        Me.gbLinesComplex = New System.Windows.Forms.GroupBox()
        Me.gbLinesSLSimple = New System.Windows.Forms.GroupBox()
        Me.btnArrowHead = New System.Windows.Forms.Button()
        Me.grbLineColor = New System.Windows.Forms.GroupBox()
        Me.gbLinesSimple = New System.Windows.Forms.GroupBox()
        Me.grbPolyCurves = New System.Windows.Forms.GroupBox()
        Me.lblLinesPreview = New System.Windows.Forms.Label()
        Me.pbLinesPreview = New System.Windows.Forms.PictureBox()
        Me.tpGuideLines = New System.Windows.Forms.TabPage()
        Me.pnlGraphics = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnUserGuidesColor = New System.Windows.Forms.Button()
        Me.lblGuideLines = New System.Windows.Forms.Label()
        Me.grbGuidelines = New System.Windows.Forms.GroupBox()
        Me.gbGuideLines = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudGuidesTableCols = New System.Windows.Forms.NumericUpDown()
        Me.nudGuidesTableRows = New System.Windows.Forms.NumericUpDown()
        Me.tpCartouche = New System.Windows.Forms.TabPage()
        Me.pnlGraphicsGuideLines = New System.Windows.Forms.Panel()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.lblCartouche = New System.Windows.Forms.Label()
        Me.grbCartouche = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCartoucheCorner = New System.Windows.Forms.Label()
        Me.tbCartoucheCornerRadius = New System.Windows.Forms.TrackBar()
        Me.btnCartoucheReverseEnd = New System.Windows.Forms.Button()
        Me.btnCartoucheNoEnd = New System.Windows.Forms.Button()
        Me.lblPreviewCartouche = New System.Windows.Forms.Label()
        Me.pbCartouchePreview = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnCartoucheBorder = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnCartouchePatternNone = New System.Windows.Forms.Button()
        Me.btnCartoucheFilling = New System.Windows.Forms.Button()
        Me.tpRubric = New System.Windows.Forms.TabPage()
        Me.pnlGraphicsRubric = New System.Windows.Forms.Panel()
        Me.gbRubric = New System.Windows.Forms.GroupBox()
        Me.lblRubric = New System.Windows.Forms.Label()
        Me.gbRubricGray = New System.Windows.Forms.GroupBox()
        Me.gbSelectRubric = New System.Windows.Forms.GroupBox()
        Me.gbRubricPattern = New System.Windows.Forms.GroupBox()
        Me.btnRubric7 = New System.Windows.Forms.Button()
        Me.btnRubric8 = New System.Windows.Forms.Button()
        Me.btnRubric34 = New System.Windows.Forms.Button()
        Me.btnRubric9 = New System.Windows.Forms.Button()
        Me.tpImage = New System.Windows.Forms.TabPage()
        Me.pnlGraphicsImage = New System.Windows.Forms.Panel()
        Me.gbAlpha = New System.Windows.Forms.GroupBox()
        Me.tbAlpha = New System.Windows.Forms.TrackBar()
        Me.lblImage = New System.Windows.Forms.Label()
        Me.lblImagePreviewTitle = New System.Windows.Forms.Label()
        Me.gbTransparency = New System.Windows.Forms.GroupBox()
        Me.rbTransparenscyNo = New System.Windows.Forms.RadioButton()
        Me.rbTransparenscyYes = New System.Windows.Forms.RadioButton()
        Me.tpGlyphEditorBmp = New System.Windows.Forms.TabPage()
        Me.pnlGraphicsBmpEditor = New System.Windows.Forms.Panel()
        Me.grbBmpDraw = New System.Windows.Forms.GroupBox()
        Me.lblEditorBML = New System.Windows.Forms.Label()
        Me.txtGlyphEditorFileName = New System.Windows.Forms.TextBox()
        Me.grbBmpAction = New System.Windows.Forms.GroupBox()
        Me.grbBmpBackGround = New System.Windows.Forms.GroupBox()
        Me.rbBmpTransparenscyNo = New System.Windows.Forms.RadioButton()
        Me.rbImgTransparenscyYes = New System.Windows.Forms.RadioButton()
        Me.lblGlyphEditorPreView = New System.Windows.Forms.Label()
        Me.picGlyphEditorPreView = New System.Windows.Forms.PictureBox()
        Me.lblGlyphFileName = New System.Windows.Forms.Label()
        Me.tpGlyphEditorVector = New System.Windows.Forms.TabPage()
        Me.pnlGraphicsFontEditor = New System.Windows.Forms.Panel()
        Me.grbVectorGlyphDraw = New System.Windows.Forms.GroupBox()
        Me.txtVectorGlyphFileName = New System.Windows.Forms.TextBox()
        Me.lblEditorVector = New System.Windows.Forms.Label()
        Me.lblVectorGlyphFileName = New System.Windows.Forms.Label()
        Me.grbVectorGlyphTitle = New System.Windows.Forms.Label()
        Me.picVectorGlyphPreView = New System.Windows.Forms.PictureBox()
        Me.grbVectorGlyphProperties = New System.Windows.Forms.GroupBox()
        Me.grbVectorGlyphLineWidth = New System.Windows.Forms.GroupBox()
        Me.tbVectorGlyphLineWidth = New System.Windows.Forms.TrackBar()
        Me.grbMirrorVectorGlyph = New System.Windows.Forms.GroupBox()
        Me.btnMirrorVectorGlyphFalse = New System.Windows.Forms.Button()
        Me.btnMirrorVectorGlyphTrue = New System.Windows.Forms.Button()
        Me.grbVectorGlyphStyle = New System.Windows.Forms.GroupBox()
        Me.btnVectorGlyphFillOutline = New System.Windows.Forms.Button()
        Me.btnVectorGlyphOutline = New System.Windows.Forms.Button()
        Me.grbVectorGlyphColor = New System.Windows.Forms.GroupBox()
        Me.btnVectorGlyphSelectColor = New System.Windows.Forms.Button()
        Me.btnVectorGlyphAnyColor = New System.Windows.Forms.Button()
        Me.btnVectorGlyphColorRed = New System.Windows.Forms.Button()
        Me.grbVectorGlyphAction = New System.Windows.Forms.GroupBox()
        Me.sfd = New System.Windows.Forms.SaveFileDialog()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.tbInputText = New System.Windows.Forms.TextBox()
        Me.grbFonts = New System.Windows.Forms.GroupBox()
        Me.cbSubFonts = New System.Windows.Forms.ComboBox()
        Me.vsbText = New System.Windows.Forms.VScrollBar()
        Me.picFontSigns = New System.Windows.Forms.PictureBox()
        Me.cbFontNames = New System.Windows.Forms.ComboBox()
        Me.cbFontStyle = New System.Windows.Forms.ComboBox()
        Me.cbFontSizes = New System.Windows.Forms.ComboBox()
        Me.grbInputText = New System.Windows.Forms.GroupBox()
        Me.tbVaria = New System.Windows.Forms.TabPage()
        Me.tpOthers = New System.Windows.Forms.TabControl()
        Me.tpSetCursor = New System.Windows.Forms.TabPage()
        Me.pnlVariaSetCursor = New System.Windows.Forms.Panel()
        Me.gbNewLine = New System.Windows.Forms.GroupBox()
        Me.rbNewlineManuel = New System.Windows.Forms.RadioButton()
        Me.rbNewlineAutomatic = New System.Windows.Forms.RadioButton()
        Me.lblSetCursor = New System.Windows.Forms.Label()
        Me.gbSetCursorSettings = New System.Windows.Forms.GroupBox()
        Me.lblSetCursorNumberOfLines = New System.Windows.Forms.Label()
        Me.txtSetCursorNumberOfLines = New System.Windows.Forms.TextBox()
        Me.txtSetCursorStandardFontSize = New System.Windows.Forms.TextBox()
        Me.lblSetCursorFontSize = New System.Windows.Forms.Label()
        Me.gbSetCursorLineBeginning = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudSetCursorMargin = New System.Windows.Forms.NumericUpDown()
        Me.btnSetCursorToLineBegin = New System.Windows.Forms.Button()
        Me.gbSetCursorRowColumn = New System.Windows.Forms.GroupBox()
        Me.nudSetCursor = New System.Windows.Forms.NumericUpDown()
        Me.btnGoto = New System.Windows.Forms.Button()
        Me.tbGlyphProperties = New System.Windows.Forms.TabPage()
        Me.pnlVariaGlyphProperties = New System.Windows.Forms.Panel()
        Me.lblGlyphProperties = New System.Windows.Forms.Label()
        Me.lblGlyphSelectedGlyph = New System.Windows.Forms.Label()
        Me.txtGlyphMirror = New System.Windows.Forms.TextBox()
        Me.txtGlyphColor = New System.Windows.Forms.TextBox()
        Me.lblGlyphFontSize = New System.Windows.Forms.Label()
        Me.lblGlyphMirror = New System.Windows.Forms.Label()
        Me.lblGlyphColor = New System.Windows.Forms.Label()
        Me.txtGlyphFontSize = New System.Windows.Forms.TextBox()
        Me.txtGlyphFontPosition = New System.Windows.Forms.TextBox()
        Me.txtGlyphFontname = New System.Windows.Forms.TextBox()
        Me.lblGlyphFontPosition = New System.Windows.Forms.Label()
        Me.lblGlyphRotationAngle = New System.Windows.Forms.Label()
        Me.lblGlyphName = New System.Windows.Forms.Label()
        Me.lblGlyphFontname = New System.Windows.Forms.Label()
        Me.txtGlyphRotationAngle = New System.Windows.Forms.TextBox()
        Me.txtGlyphName = New System.Windows.Forms.TextBox()
        Me.tpSaveLoad = New System.Windows.Forms.TabPage()
        Me.pnlVariaExportImport = New System.Windows.Forms.Panel()
        Me.gbClipboardExportImport = New System.Windows.Forms.GroupBox()
        Me.btnClipboardImport = New System.Windows.Forms.Button()
        Me.btnClipboardExport = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gbFileExportImport = New System.Windows.Forms.GroupBox()
        Me.btnFileImport = New System.Windows.Forms.Button()
        Me.btnFileExport = New System.Windows.Forms.Button()
        Me.tpChart = New System.Windows.Forms.TabPage()
        Me.pnlVariaChart = New System.Windows.Forms.Panel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lblChart = New System.Windows.Forms.Label()
        Me.pbChart = New System.Windows.Forms.PictureBox()
        Me.btnCreateChart = New System.Windows.Forms.Button()
        Me.lblChartPreviewTitle = New System.Windows.Forms.Label()
        Me.tpHex2Dec = New System.Windows.Forms.TabPage()
        Me.pnlVariaHexEditor = New System.Windows.Forms.Panel()
        Me.lblHexConverter = New System.Windows.Forms.Label()
        Me.txtHexConverterTitle = New System.Windows.Forms.TextBox()
        Me.tbHex = New System.Windows.Forms.TextBox()
        Me.tbDec = New System.Windows.Forms.TextBox()
        Me.lbHex = New System.Windows.Forms.Label()
        Me.lbDecimal = New System.Windows.Forms.Label()
        Me.tbActivation = New System.Windows.Forms.TabPage()
        Me.pnlVariaActivateDeactivate = New System.Windows.Forms.Panel()
        Me.lblActivateDeactivate = New System.Windows.Forms.Label()
        Me.btnDeactivate = New System.Windows.Forms.Button()
        Me.btnActivate2 = New System.Windows.Forms.Button()
        Me.lblActivate = New System.Windows.Forms.Label()
        Me.grbText = New System.Windows.Forms.GroupBox()
        Me.pDoc = New System.Drawing.Printing.PrintDocument()
        Me.tcTools = New System.Windows.Forms.TabControl()
        Me.tbText = New System.Windows.Forms.TabPage()
        Me.tcVaria = New System.Windows.Forms.TabControl()
        Me.tpText = New System.Windows.Forms.TabPage()
        Me.pnlTextText = New System.Windows.Forms.Panel()
        Me.chkCenterText = New System.Windows.Forms.CheckBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.grbTextColor = New System.Windows.Forms.GroupBox()
        Me.btnTextRed = New System.Windows.Forms.Button()
        Me.btnTextSelectUserColor = New System.Windows.Forms.Button()
        Me.btnTextColorSelected = New System.Windows.Forms.Button()
        Me.btnTextBlack = New System.Windows.Forms.Button()
        Me.tpFormattedText = New System.Windows.Forms.TabPage()
        Me.pnlTextFormattedText = New System.Windows.Forms.Panel()
        Me.btnFormattedTextCreate = New System.Windows.Forms.Button()
        Me.lblFormattedText = New System.Windows.Forms.Label()
        Me.gbFormattedText = New System.Windows.Forms.GroupBox()
        Me.lblFormattedTextPreview = New System.Windows.Forms.Label()
        Me.pbFormattedText = New System.Windows.Forms.PictureBox()
        Me.tpWordArt = New System.Windows.Forms.TabPage()
        Me.pnlTextTextEffects = New System.Windows.Forms.Panel()
        Me.lblTextEffect = New System.Windows.Forms.Label()
        Me.lblTextEditor = New System.Windows.Forms.Label()
        Me.txtTextEffect = New System.Windows.Forms.TextBox()
        Me.gbWordArt = New System.Windows.Forms.GroupBox()
        Me.pbGradientText = New System.Windows.Forms.PictureBox()
        Me.lblGradientTextPreview = New System.Windows.Forms.Label()
        Me.cd = New System.Windows.Forms.ColorDialog()
        Me.cmsEditObjects = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuObjects01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjects02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjects03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjects04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjects05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjects06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjects07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsEditGlyphs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuGlyphsDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGlyphsFontSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGlyphsColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGlyphsMirror = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGlyphsRotate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGlyphsChangeGlyphValue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGlyphsChangeDesign = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGlyphsLineWidth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGlyphAddToList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsText = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTextDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTextEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTextProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ppd = New System.Windows.Forms.PrintPreviewDialog()
        Me.pbDraw1 = New System.Windows.Forms.PictureBox()
        Me.pbDraw0 = New System.Windows.Forms.PictureBox()
        Me.cmsEditDragPoint = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDragPoint1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDragPoint2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsFormattedText = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuFormattedTextDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormattedTextEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMultiSelectedObjects = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuMultiSelectedDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMultiSelectedChangeColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMultiSelectedFontsize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMultiSelectedGlyphStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMultiSelectedMirror = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnActivate1 = New System.Windows.Forms.Button()
        Me.pnlTop = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlWritingArea = New System.Windows.Forms.Panel()
        Me.vgTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tpShapes.SuspendLayout()
        Me.pnlGraphicsShapes.SuspendLayout()
        Me.gbSimpleShapes.SuspendLayout()
        CType(Me.pbShapesPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbShapes.SuspendLayout()
        Me.gbPattern.SuspendLayout()
        Me.grpComplexShapes.SuspendLayout()
        Me.gbTableFrame.SuspendLayout()
        CType(Me.nudTableCols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTableRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbShapeFrame.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.tpPageCount.SuspendLayout()
        Me.pnlGraphicsPageCounter.SuspendLayout()
        Me.gbUpDown.SuspendLayout()
        CType(Me.nudPagecountInitialPagenumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPreViewPagecount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRubricGray, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbImage.SuspendLayout()
        CType(Me.picImagePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbExportSVG.SuspendLayout()
        Me.gbNotes.SuspendLayout()
        Me.gbHelp.SuspendLayout()
        Me.gbPosition.SuspendLayout()
        Me.grbZoom.SuspendLayout()
        Me.grbPages.SuspendLayout()
        Me.grbToolBoxes.SuspendLayout()
        Me.grbFile.SuspendLayout()
        Me.grbClipboardExternal.SuspendLayout()
        Me.grbUndoRedo.SuspendLayout()
        Me.grbClipboardInternal.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grbRotationAngle.SuspendLayout()
        CType(Me.tbRotationAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbFontSize.SuspendLayout()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbGlyphs.SuspendLayout()
        Me.tcGlyphs.SuspendLayout()
        Me.tpNew.SuspendLayout()
        Me.pnlGlyphNew.SuspendLayout()
        Me.grbWritingDirection.SuspendLayout()
        Me.gbMirror.SuspendLayout()
        CType(Me.pbPreviewGlyph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbDesign.SuspendLayout()
        Me.grbBold.SuspendLayout()
        CType(Me.tbStyleLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpEdit.SuspendLayout()
        Me.pnlGlyphEdit.SuspendLayout()
        Me.grbEditColor.SuspendLayout()
        Me.gbEditRotationAngle.SuspendLayout()
        CType(Me.tbEditRotationAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEditFontSize.SuspendLayout()
        CType(Me.nudEditFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbEditMirror.SuspendLayout()
        Me.gbEditGlyph.SuspendLayout()
        Me.grbEditStyle.SuspendLayout()
        Me.grbEditBold.SuspendLayout()
        CType(Me.tbEditStyleLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpDestroyed.SuspendLayout()
        Me.pnlGraphicsDestroyed.SuspendLayout()
        Me.gbDestroyedRed.SuspendLayout()
        Me.gbDestroyed.SuspendLayout()
        Me.gbDestroyedBlackPattern.SuspendLayout()
        Me.gbDestroyedRedPattern.SuspendLayout()
        Me.tbObjects.SuspendLayout()
        Me.tcShapes.SuspendLayout()
        Me.tpLines.SuspendLayout()
        Me.pnlGraphicsLines.SuspendLayout()
        Me.gbéLines.SuspendLayout()
        Me.gbLineFrame.SuspendLayout()
        Me.grpLines.SuspendLayout()
        Me.gbLinesComplex.SuspendLayout()
        Me.gbLinesSLSimple.SuspendLayout()
        Me.grbLineColor.SuspendLayout()
        Me.gbLinesSimple.SuspendLayout()
        Me.grbPolyCurves.SuspendLayout()
        CType(Me.pbLinesPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpGuideLines.SuspendLayout()
        Me.pnlGraphics.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grbGuidelines.SuspendLayout()
        Me.gbGuideLines.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudGuidesTableCols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGuidesTableRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCartouche.SuspendLayout()
        Me.pnlGraphicsGuideLines.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.grbCartouche.SuspendLayout()
        CType(Me.tbCartoucheCornerRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCartouchePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tpRubric.SuspendLayout()
        Me.pnlGraphicsRubric.SuspendLayout()
        Me.gbRubric.SuspendLayout()
        Me.gbRubricGray.SuspendLayout()
        Me.gbSelectRubric.SuspendLayout()
        Me.gbRubricPattern.SuspendLayout()
        Me.tpImage.SuspendLayout()
        Me.pnlGraphicsImage.SuspendLayout()
        Me.gbAlpha.SuspendLayout()
        CType(Me.tbAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTransparency.SuspendLayout()
        Me.tpGlyphEditorBmp.SuspendLayout()
        Me.pnlGraphicsBmpEditor.SuspendLayout()
        Me.grbBmpDraw.SuspendLayout()
        Me.grbBmpAction.SuspendLayout()
        Me.grbBmpBackGround.SuspendLayout()
        CType(Me.picGlyphEditorPreView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpGlyphEditorVector.SuspendLayout()
        Me.pnlGraphicsFontEditor.SuspendLayout()
        Me.grbVectorGlyphDraw.SuspendLayout()
        CType(Me.picVectorGlyphPreView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbVectorGlyphProperties.SuspendLayout()
        Me.grbVectorGlyphLineWidth.SuspendLayout()
        CType(Me.tbVectorGlyphLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbMirrorVectorGlyph.SuspendLayout()
        Me.grbVectorGlyphStyle.SuspendLayout()
        Me.grbVectorGlyphColor.SuspendLayout()
        Me.grbVectorGlyphAction.SuspendLayout()
        Me.grbFonts.SuspendLayout()
        CType(Me.picFontSigns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbInputText.SuspendLayout()
        Me.tbVaria.SuspendLayout()
        Me.tpOthers.SuspendLayout()
        Me.tpSetCursor.SuspendLayout()
        Me.pnlVariaSetCursor.SuspendLayout()
        Me.gbNewLine.SuspendLayout()
        Me.gbSetCursorSettings.SuspendLayout()
        Me.gbSetCursorLineBeginning.SuspendLayout()
        CType(Me.nudSetCursorMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSetCursorRowColumn.SuspendLayout()
        CType(Me.nudSetCursor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbGlyphProperties.SuspendLayout()
        Me.pnlVariaGlyphProperties.SuspendLayout()
        Me.tpSaveLoad.SuspendLayout()
        Me.pnlVariaExportImport.SuspendLayout()
        Me.gbClipboardExportImport.SuspendLayout()
        Me.gbFileExportImport.SuspendLayout()
        Me.tpChart.SuspendLayout()
        Me.pnlVariaChart.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.pbChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHex2Dec.SuspendLayout()
        Me.pnlVariaHexEditor.SuspendLayout()
        Me.tbActivation.SuspendLayout()
        Me.pnlVariaActivateDeactivate.SuspendLayout()
        Me.grbText.SuspendLayout()
        Me.tcTools.SuspendLayout()
        Me.tbText.SuspendLayout()
        Me.tcVaria.SuspendLayout()
        Me.tpText.SuspendLayout()
        Me.pnlTextText.SuspendLayout()
        Me.grbTextColor.SuspendLayout()
        Me.tpFormattedText.SuspendLayout()
        Me.pnlTextFormattedText.SuspendLayout()
        Me.gbFormattedText.SuspendLayout()
        CType(Me.pbFormattedText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpWordArt.SuspendLayout()
        Me.pnlTextTextEffects.SuspendLayout()
        Me.gbWordArt.SuspendLayout()
        CType(Me.pbGradientText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsEditObjects.SuspendLayout()
        Me.cmsEditGlyphs.SuspendLayout()
        Me.cmsText.SuspendLayout()
        CType(Me.pbDraw1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDraw0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsEditDragPoint.SuspendLayout()
        Me.cmsFormattedText.SuspendLayout()
        Me.cmsMultiSelectedObjects.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlWritingArea.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblRGB
        '
        Me.lblRGB.BackColor = System.Drawing.Color.Transparent
        Me.lblRGB.ForeColor = System.Drawing.Color.White
        Me.lblRGB.Location = New System.Drawing.Point(718, -1)
        Me.lblRGB.Name = "lblRGB"
        Me.lblRGB.Size = New System.Drawing.Size(159, 24)
        Me.lblRGB.TabIndex = 14
        Me.lblRGB.Text = " RGB:"
        Me.lblRGB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRGB.Visible = False
        '
        'tbCurrentPage
        '
        Me.tbCurrentPage.Location = New System.Drawing.Point(50, 1)
        Me.tbCurrentPage.Name = "tbCurrentPage"
        Me.tbCurrentPage.Size = New System.Drawing.Size(32, 20)
        Me.tbCurrentPage.TabIndex = 13
        Me.tbCurrentPage.Text = "1"
        Me.tbCurrentPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPageCounter
        '
        Me.lblPageCounter.BackColor = System.Drawing.Color.Transparent
        Me.lblPageCounter.ForeColor = System.Drawing.Color.White
        Me.lblPageCounter.Location = New System.Drawing.Point(129, 4)
        Me.lblPageCounter.Name = "lblPageCounter"
        Me.lblPageCounter.Size = New System.Drawing.Size(46, 21)
        Me.lblPageCounter.TabIndex = 12
        Me.lblPageCounter.Tag = "of 1"
        Me.lblPageCounter.Text = "1-1"
        '
        'lblObjectXY
        '
        Me.lblObjectXY.BackColor = System.Drawing.Color.Transparent
        Me.lblObjectXY.ForeColor = System.Drawing.Color.White
        Me.lblObjectXY.Location = New System.Drawing.Point(532, 0)
        Me.lblObjectXY.Name = "lblObjectXY"
        Me.lblObjectXY.Size = New System.Drawing.Size(77, 24)
        Me.lblObjectXY.TabIndex = 10
        Me.lblObjectXY.Text = "x/y:"
        Me.lblObjectXY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblObjectSize
        '
        Me.lblObjectSize.BackColor = System.Drawing.Color.Transparent
        Me.lblObjectSize.ForeColor = System.Drawing.Color.White
        Me.lblObjectSize.Location = New System.Drawing.Point(615, 0)
        Me.lblObjectSize.Name = "lblObjectSize"
        Me.lblObjectSize.Size = New System.Drawing.Size(82, 24)
        Me.lblObjectSize.TabIndex = 9
        Me.lblObjectSize.Text = "w/h:"
        Me.lblObjectSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInputHieroGlyph
        '
        Me.lblInputHieroGlyph.AutoSize = True
        Me.lblInputHieroGlyph.BackColor = System.Drawing.Color.Transparent
        Me.lblInputHieroGlyph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputHieroGlyph.ForeColor = System.Drawing.Color.White
        Me.lblInputHieroGlyph.Location = New System.Drawing.Point(178, 4)
        Me.lblInputHieroGlyph.Name = "lblInputHieroGlyph"
        Me.lblInputHieroGlyph.Size = New System.Drawing.Size(106, 13)
        Me.lblInputHieroGlyph.TabIndex = 7
        Me.lblInputHieroGlyph.Text = "Input Hieroglyphs"
        '
        'tbInputGlyphFoot
        '
        Me.tbInputGlyphFoot.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbInputGlyphFoot.Location = New System.Drawing.Point(290, 0)
        Me.tbInputGlyphFoot.MaxLength = 15
        Me.tbInputGlyphFoot.Name = "tbInputGlyphFoot"
        Me.tbInputGlyphFoot.Size = New System.Drawing.Size(174, 24)
        Me.tbInputGlyphFoot.TabIndex = 2
        Me.tbInputGlyphFoot.Tag = ""
        Me.tbInputGlyphFoot.WordWrap = False
        '
        'tpShapes
        '
        Me.tpShapes.Controls.Add(Me.pnlGraphicsShapes)
        Me.tpShapes.Location = New System.Drawing.Point(23, 4)
        Me.tpShapes.Name = "tpShapes"
        Me.tpShapes.Padding = New System.Windows.Forms.Padding(3)
        Me.tpShapes.Size = New System.Drawing.Size(159, 755)
        Me.tpShapes.TabIndex = 1
        Me.tpShapes.Text = "Shapes"
        Me.tpShapes.UseVisualStyleBackColor = True
        '
        'pnlGraphicsShapes
        '
        Me.pnlGraphicsShapes.AutoScroll = True
        Me.pnlGraphicsShapes.Controls.Add(Me.lblShapes)
        Me.pnlGraphicsShapes.Controls.Add(Me.gbSimpleShapes)
        Me.pnlGraphicsShapes.Controls.Add(Me.lblShapesPreview)
        Me.pnlGraphicsShapes.Controls.Add(Me.pbShapesPreview)
        Me.pnlGraphicsShapes.Controls.Add(Me.gbShapes)
        Me.pnlGraphicsShapes.Controls.Add(Me.gbPattern)
        Me.pnlGraphicsShapes.Controls.Add(Me.grpComplexShapes)
        Me.pnlGraphicsShapes.Controls.Add(Me.gbTableFrame)
        Me.pnlGraphicsShapes.Controls.Add(Me.gbShapeFrame)
        Me.pnlGraphicsShapes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraphicsShapes.Location = New System.Drawing.Point(3, 3)
        Me.pnlGraphicsShapes.Name = "pnlGraphicsShapes"
        Me.pnlGraphicsShapes.Size = New System.Drawing.Size(153, 749)
        Me.pnlGraphicsShapes.TabIndex = 0
        '
        'lblShapes
        '
        Me.lblShapes.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.lblShapes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShapes.ForeColor = System.Drawing.Color.White
        Me.lblShapes.Location = New System.Drawing.Point(0, 0)
        Me.lblShapes.Name = "lblShapes"
        Me.lblShapes.Size = New System.Drawing.Size(148, 20)
        Me.lblShapes.TabIndex = 122
        Me.lblShapes.Text = "Shapes"
        Me.lblShapes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbSimpleShapes
        '
        Me.gbSimpleShapes.Controls.Add(Me.btnShapesRightAngledTriangle)
        Me.gbSimpleShapes.Controls.Add(Me.btnShapesRectangle)
        Me.gbSimpleShapes.Controls.Add(Me.btnShapesRhombus)
        Me.gbSimpleShapes.Controls.Add(Me.btnShapesPie)
        Me.gbSimpleShapes.Controls.Add(Me.btnShapesTrapeze)
        Me.gbSimpleShapes.Controls.Add(Me.btnShapesCircle)
        Me.gbSimpleShapes.Controls.Add(Me.btnShapesTriangle)
        Me.gbSimpleShapes.Controls.Add(Me.btnShapesStar)
        Me.gbSimpleShapes.Controls.Add(Me.btnShapesEllipse)
        Me.gbSimpleShapes.Location = New System.Drawing.Point(11, 86)
        Me.gbSimpleShapes.Name = "gbSimpleShapes"
        Me.gbSimpleShapes.Size = New System.Drawing.Size(132, 136)
        Me.gbSimpleShapes.TabIndex = 62
        Me.gbSimpleShapes.TabStop = False
        Me.gbSimpleShapes.Text = "Simple Shapes"
        '
        'btnShapesRightAngledTriangle
        '
        Me.btnShapesRightAngledTriangle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesRightAngledTriangle.Font = New System.Drawing.Font("Arial Narrow", 8.25!)
        Me.btnShapesRightAngledTriangle.Location = New System.Drawing.Point(88, 18)
        Me.btnShapesRightAngledTriangle.Name = "btnShapesRightAngledTriangle"
        Me.btnShapesRightAngledTriangle.Size = New System.Drawing.Size(35, 35)
        Me.btnShapesRightAngledTriangle.TabIndex = 50
        Me.btnShapesRightAngledTriangle.Text = "Right angled"
        Me.ToolTips.SetToolTip(Me.btnShapesRightAngledTriangle, "Triangle (Right angled)")
        Me.btnShapesRightAngledTriangle.UseCompatibleTextRendering = True
        Me.btnShapesRightAngledTriangle.UseVisualStyleBackColor = True
        '
        'btnShapesRectangle
        '
        Me.btnShapesRectangle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesRectangle.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShapesRectangle.Location = New System.Drawing.Point(6, 19)
        Me.btnShapesRectangle.Name = "btnShapesRectangle"
        Me.btnShapesRectangle.Size = New System.Drawing.Size(35, 35)
        Me.btnShapesRectangle.TabIndex = 1
        Me.btnShapesRectangle.Text = "Rectangle"
        Me.ToolTips.SetToolTip(Me.btnShapesRectangle, "Rectangle")
        Me.btnShapesRectangle.UseCompatibleTextRendering = True
        Me.btnShapesRectangle.UseVisualStyleBackColor = True
        '
        'btnShapesRhombus
        '
        Me.btnShapesRhombus.BackColor = System.Drawing.Color.Transparent
        Me.btnShapesRhombus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesRhombus.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShapesRhombus.Location = New System.Drawing.Point(5, 59)
        Me.btnShapesRhombus.Name = "btnShapesRhombus"
        Me.btnShapesRhombus.Size = New System.Drawing.Size(35, 35)
        Me.btnShapesRhombus.TabIndex = 49
        Me.btnShapesRhombus.Text = "Rhombus"
        Me.ToolTips.SetToolTip(Me.btnShapesRhombus, "Rhombus")
        Me.btnShapesRhombus.UseCompatibleTextRendering = True
        Me.btnShapesRhombus.UseVisualStyleBackColor = False
        '
        'btnShapesPie
        '
        Me.btnShapesPie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesPie.Font = New System.Drawing.Font("Arial Narrow", 8.25!)
        Me.btnShapesPie.Location = New System.Drawing.Point(88, 97)
        Me.btnShapesPie.Name = "btnShapesPie"
        Me.btnShapesPie.Size = New System.Drawing.Size(35, 35)
        Me.btnShapesPie.TabIndex = 43
        Me.btnShapesPie.Text = "Pie"
        Me.btnShapesPie.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTips.SetToolTip(Me.btnShapesPie, "Pie")
        Me.btnShapesPie.UseCompatibleTextRendering = True
        Me.btnShapesPie.UseVisualStyleBackColor = True
        '
        'btnShapesTrapeze
        '
        Me.btnShapesTrapeze.BackColor = System.Drawing.Color.Transparent
        Me.btnShapesTrapeze.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesTrapeze.Font = New System.Drawing.Font("Arial Narrow", 8.25!)
        Me.btnShapesTrapeze.Location = New System.Drawing.Point(47, 19)
        Me.btnShapesTrapeze.Name = "btnShapesTrapeze"
        Me.btnShapesTrapeze.Size = New System.Drawing.Size(35, 34)
        Me.btnShapesTrapeze.TabIndex = 48
        Me.btnShapesTrapeze.Text = "Trapeze"
        Me.ToolTips.SetToolTip(Me.btnShapesTrapeze, "Trapeze")
        Me.btnShapesTrapeze.UseCompatibleTextRendering = True
        Me.btnShapesTrapeze.UseVisualStyleBackColor = False
        '
        'btnShapesCircle
        '
        Me.btnShapesCircle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesCircle.Font = New System.Drawing.Font("Arial Narrow", 8.25!)
        Me.btnShapesCircle.Location = New System.Drawing.Point(47, 98)
        Me.btnShapesCircle.Name = "btnShapesCircle"
        Me.btnShapesCircle.Size = New System.Drawing.Size(35, 34)
        Me.btnShapesCircle.TabIndex = 0
        Me.btnShapesCircle.Text = "Circle"
        Me.ToolTips.SetToolTip(Me.btnShapesCircle, "Circle")
        Me.btnShapesCircle.UseCompatibleTextRendering = True
        Me.btnShapesCircle.UseVisualStyleBackColor = True
        '
        'btnShapesTriangle
        '
        Me.btnShapesTriangle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesTriangle.Font = New System.Drawing.Font("Arial Narrow", 8.25!)
        Me.btnShapesTriangle.Location = New System.Drawing.Point(47, 59)
        Me.btnShapesTriangle.Name = "btnShapesTriangle"
        Me.btnShapesTriangle.Size = New System.Drawing.Size(35, 34)
        Me.btnShapesTriangle.TabIndex = 47
        Me.btnShapesTriangle.Text = "Triangle"
        Me.ToolTips.SetToolTip(Me.btnShapesTriangle, "Triangle")
        Me.btnShapesTriangle.UseCompatibleTextRendering = True
        Me.btnShapesTriangle.UseVisualStyleBackColor = True
        '
        'btnShapesStar
        '
        Me.btnShapesStar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesStar.Font = New System.Drawing.Font("vgPlus01", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShapesStar.Location = New System.Drawing.Point(88, 56)
        Me.btnShapesStar.Name = "btnShapesStar"
        Me.btnShapesStar.Size = New System.Drawing.Size(35, 35)
        Me.btnShapesStar.TabIndex = 35
        Me.btnShapesStar.Text = "G"
        Me.ToolTips.SetToolTip(Me.btnShapesStar, "Star")
        Me.btnShapesStar.UseCompatibleTextRendering = True
        Me.btnShapesStar.UseVisualStyleBackColor = True
        '
        'btnShapesEllipse
        '
        Me.btnShapesEllipse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnShapesEllipse.Font = New System.Drawing.Font("Arial Narrow", 8.25!)
        Me.btnShapesEllipse.Location = New System.Drawing.Point(6, 97)
        Me.btnShapesEllipse.Name = "btnShapesEllipse"
        Me.btnShapesEllipse.Size = New System.Drawing.Size(35, 35)
        Me.btnShapesEllipse.TabIndex = 33
        Me.btnShapesEllipse.Text = "Ellipse"
        Me.ToolTips.SetToolTip(Me.btnShapesEllipse, "Ellipse")
        Me.btnShapesEllipse.UseCompatibleTextRendering = True
        Me.btnShapesEllipse.UseVisualStyleBackColor = True
        '
        'lblShapesPreview
        '
        Me.lblShapesPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.lblShapesPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShapesPreview.Location = New System.Drawing.Point(11, 538)
        Me.lblShapesPreview.Name = "lblShapesPreview"
        Me.lblShapesPreview.Size = New System.Drawing.Size(132, 18)
        Me.lblShapesPreview.TabIndex = 55
        Me.lblShapesPreview.Text = "Preview Properties"
        Me.lblShapesPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbShapesPreview
        '
        Me.pbShapesPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbShapesPreview.Location = New System.Drawing.Point(11, 555)
        Me.pbShapesPreview.Name = "pbShapesPreview"
        Me.pbShapesPreview.Size = New System.Drawing.Size(132, 96)
        Me.pbShapesPreview.TabIndex = 0
        Me.pbShapesPreview.TabStop = False
        '
        'gbShapes
        '
        Me.gbShapes.Controls.Add(Me.btnResetShapes)
        Me.gbShapes.Location = New System.Drawing.Point(11, 26)
        Me.gbShapes.Name = "gbShapes"
        Me.gbShapes.Size = New System.Drawing.Size(132, 56)
        Me.gbShapes.TabIndex = 61
        Me.gbShapes.TabStop = False
        Me.gbShapes.Text = "Shapes"
        '
        'btnResetShapes
        '
        Me.btnResetShapes.AutoSize = True
        Me.btnResetShapes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetShapes.Location = New System.Drawing.Point(7, 15)
        Me.btnResetShapes.Name = "btnResetShapes"
        Me.btnResetShapes.Size = New System.Drawing.Size(118, 35)
        Me.btnResetShapes.TabIndex = 42
        Me.btnResetShapes.Text = "Reset"
        Me.ToolTips.SetToolTip(Me.btnResetShapes, "Reset")
        Me.btnResetShapes.UseVisualStyleBackColor = True
        '
        'gbPattern
        '
        Me.gbPattern.Controls.Add(Me.btnShapePatternNone)
        Me.gbPattern.Controls.Add(Me.btnShapeFilling)
        Me.gbPattern.Location = New System.Drawing.Point(11, 456)
        Me.gbPattern.Name = "gbPattern"
        Me.gbPattern.Size = New System.Drawing.Size(132, 82)
        Me.gbPattern.TabIndex = 58
        Me.gbPattern.TabStop = False
        Me.gbPattern.Text = "Filling"
        '
        'btnShapePatternNone
        '
        Me.btnShapePatternNone.BackColor = System.Drawing.Color.Transparent
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
