' Collects the form's control references and the working state its handlers share between calls.
' Each control field is declared WithEvents, so any method of the class with a Handles clause
' naming that field is wired to its events. The plain fields hold editing, undo and mouse state.
' The undo block pairs an unsized array of snapshots with action and level constants, and the
' integer and rectangle fields keep their zero defaults until code assigns them.
Imports System.Drawing.Drawing2D

Imports VisualGlyphPlus.modGeneralDeclarations
Imports VisualGlyphPlus.modClipboard
Imports VisualGlyphPlus.modMain
Imports VisualGlyphPlus.modZoom

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is a System.ComponentModel container type; like every reference field declared here, it
    ''' stays Nothing until code assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because the field is WithEvents, assigning a new control to it moves every Handles-bound
    ''' handler to the new instance, and setting it to Nothing detaches them; the same holds for
    ''' each control field below.
    ''' </summary>
    Friend WithEvents rbNewlineManuel As System.Windows.Forms.RadioButton
    Friend WithEvents rbNewlineAutomatic As System.Windows.Forms.RadioButton
    Friend WithEvents chkCenterText As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch these controls
    ''' without marshalling.
    ''' </summary>
    Friend WithEvents vgTimer As System.Windows.Forms.Timer
    Friend WithEvents btnOftenUsedSigns As System.Windows.Forms.Button
    Friend WithEvents mnuGlyphAddToList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGoto As System.Windows.Forms.Button
    Friend WithEvents btnGlyphPropLeftRightClick As System.Windows.Forms.Button
    Friend WithEvents nudSetCursor As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnDetroyed99 As System.Windows.Forms.Button
    Friend WithEvents lbLineWidthDestroyedBlack As System.Windows.Forms.Label
    Friend WithEvents cbGapDestroyedBlack As System.Windows.Forms.ComboBox
    Friend WithEvents cbLineWidthDestroyedBlack As System.Windows.Forms.ComboBox
    Friend WithEvents lbDetroyed99 As System.Windows.Forms.Label
    Friend WithEvents lbGapWidthDestroyedBlack As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbGapWidthDestroyedred As System.Windows.Forms.Label
    Friend WithEvents cbGapDestroyedRed As System.Windows.Forms.ComboBox
    Friend WithEvents lbLineWidthDestroyedRed As System.Windows.Forms.Label
    Friend WithEvents cbLineWidthDestroyedRed As System.Windows.Forms.ComboBox
    Friend WithEvents btnDetroyed99Red As System.Windows.Forms.Button
    Friend WithEvents pnlGlyphNew As System.Windows.Forms.Panel
    Friend WithEvents pnlGlyphEdit As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphicsLines As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphicsShapes As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphics As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphicsGuideLines As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphicsDestroyed As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphicsRubric As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphicsImage As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphicsBmpEditor As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphicsFontEditor As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphicsPageCounter As System.Windows.Forms.Panel
    Friend WithEvents pnlTextText As System.Windows.Forms.Panel
    Friend WithEvents pnlTextFormattedText As System.Windows.Forms.Panel
    Friend WithEvents pnlVariaSetCursor As System.Windows.Forms.Panel
    Friend WithEvents pnlVariaGlyphProperties As System.Windows.Forms.Panel
    Friend WithEvents pnlTextTextEffects As System.Windows.Forms.Panel
    Friend WithEvents pnlVariaExportImport As System.Windows.Forms.Panel
    Friend WithEvents pnlVariaChart As System.Windows.Forms.Panel
    Friend WithEvents pnlVariaHexEditor As System.Windows.Forms.Panel
    Friend WithEvents pnlVariaActivateDeactivate As System.Windows.Forms.Panel
    Friend WithEvents lblActivateDeactivate As System.Windows.Forms.Label
    Friend WithEvents btnResetVectorGlyph As System.Windows.Forms.Button
    Friend WithEvents grbVectorGlyphDraw As System.Windows.Forms.GroupBox
    Friend WithEvents grbBmpDraw As System.Windows.Forms.GroupBox
    Friend WithEvents txtPageCounterPositionY As System.Windows.Forms.TextBox
    Friend WithEvents lblPageCounterPositionY As System.Windows.Forms.Label
    Friend WithEvents rbEditDesignDeselected As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' The field is Public, so code outside the form can read and overwrite the mouse data
    ''' directly.
    ''' </summary>
    Public MouseXY As structMouseXY

#Region "Global declarations"

    ''' <summary>
    ''' marks an action
    ''' </summary>
    Private StackAction As Integer

    ''' <summary>
    ''' RectangleF keeps single-precision coordinates; until assigned it is the empty rectangle at
    ''' the origin with zero width and height.
    ''' </summary>
    Private PreviousRectInvalidate As RectangleF
    Private bmpBackground As Image
    Private CursorLocationBeforeNew As RectangleF
    ''' <summary>
    ''' Integers start at 0, so the stack pointer, the group and the font size value are all zero on
    ''' a new form.
    ''' </summary>
    Private VisualGlypStackPointer As Integer
    Private VisualGlypStackGroup As Integer
    Private EditFontSizeValue As Integer
    Private emfWidth As Single
    Private emfHeight As Single
    Private oldBoundingRectangle As Rectangle

#End Region

    '########################################################################################



#Region "Advanced undo"
    ''' <summary>
    ''' The array is declared without bounds, so it is Nothing until ReDim sizes it; indexing it or
    ''' reading its Length before then throws NullReferenceException. The same holds for
    ''' ScreenObjectsBeforeEdit.
    ''' </summary>
    Private StackVisualGlyph() As structStackVisualGlyph
    Private ScreenObjectsBeforeEdit() As modObjects.structObjects

    ''' <summary>
    ''' These are action codes 1 to 3; only vgEdit is Public, so it is the one code other types can
    ''' name as frmVisualGlyph.vgEdit.
    ''' </summary>
    Private Const vgNew As Integer = 1
    Public Const vgEdit As Integer = 2
    Private Const vgDelete As Integer = 3
    ''' <summary>
    ''' The level codes 10 and 11 lie outside the 1 to 3 range of the action codes, so a value from
    ''' one set never equals a value from the other.
    ''' </summary>
    Private Const vgMarginObject As Integer = 10        'Undo/Redo at margin level
    Private Const vgPageObject As Integer = 11          'Undo/Redo at page level

#End Region

    '###########################################################################################

#Region "PreviewKeys"
#End Region

    '############################################################################################

#Region "Mouse Click"
    ''' <summary>
    ''' This Public RectangleF stays zero-sized at the origin until code stores a rectangle in it.
    ''' </summary>
    Public MouseDownObjectRectangle As RectangleF

#End Region

End Class
