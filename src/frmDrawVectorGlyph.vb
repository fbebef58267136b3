' Designer half of a form for drawing vector glyphs: the constructor builds the controls through
' InitializeComponent, and Dispose releases the designer's component container before the base
' form. The WithEvents controls can bind event handlers with Handles clauses. The public fields
' hand results back to the caller: Cancel, SelectedFileName, EditMode, FillOutLine and
' VectorGlyphString. The private constants and fields hold the editor's shared state, such as
' zoom, mouse, grid, selection, the current path and a bitmap stack.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In VB the field initializers (pens, brushes, Keys) run before this body, so they already
    ''' exist when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' On the finalizer path (disposing False), or when no designer components were
            ' created, the container is left alone and only the base class cleans up.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach through Handles clauses, and reassigning one of these fields
    ''' moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents btnZoomOut As System.Windows.Forms.Button
    Friend WithEvents vsbPage As System.Windows.Forms.VScrollBar
    Friend WithEvents hsbPage As System.Windows.Forms.HScrollBar
    Friend WithEvents DeleteContour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tpSVG As System.Windows.Forms.TabPage
    Friend WithEvents btnImportSVG As System.Windows.Forms.Button
    Friend WithEvents gbSVGFile As System.Windows.Forms.GroupBox
    Friend WithEvents btnExportSVG As System.Windows.Forms.Button
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPointCount As System.Windows.Forms.Label
    Friend WithEvents lblContourCount As System.Windows.Forms.Label
    Friend WithEvents cmdShowParallelPath As System.Windows.Forms.Button
    Friend WithEvents nudOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDistance As System.Windows.Forms.Label
    Friend WithEvents grbParallelPath As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddToContours As System.Windows.Forms.Button
    Friend WithEvents btnResetParalellPath As System.Windows.Forms.Button
    Friend WithEvents tpBackgroundImage As System.Windows.Forms.TabPage
    Friend WithEvents btnBackgroundImageDelete As System.Windows.Forms.Button
    Friend WithEvents btnBackgroundImageRestore As System.Windows.Forms.Button
    Friend WithEvents grbBackgroundImage As System.Windows.Forms.GroupBox
    Friend WithEvents lblNewContour As System.Windows.Forms.Label
    Friend WithEvents lblFontSign As System.Windows.Forms.Label
    Friend WithEvents lblSVG As System.Windows.Forms.Label
    Friend WithEvents lblBackgroundImage As System.Windows.Forms.Label
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnReverseContours As System.Windows.Forms.Button
    Friend WithEvents btnDeselectAllPoints As System.Windows.Forms.Button
    Friend WithEvents btnLoadImage As System.Windows.Forms.Button
    Friend WithEvents btnBackgroundImageSelect As System.Windows.Forms.Button
    Friend WithEvents tbBackgroundImageAlpha As System.Windows.Forms.TrackBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents gbALpha As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Cancel starts as True, so the caller sees a cancelled result unless something sets it to
    ''' False before the form closes.
    ''' </summary>
    Public Cancel As Boolean = True
    Public SelectedFileName As String

    'EditMode: Specifies if a newly created glyph is Vector or Bitmap
    Public EditMode As String
    'FillOutline: Specifies if a newly created glyph (vector only) is outline filled
    Public FillOutLine As Boolean
    'VectorGlyphString: Returns sting that hold vector glyph data
    Public VectorGlyphString As String
    ''' <summary>
    ''' These counters run alongside maxNumberOfPoints, which sets a fixed upper limit of 500 on the
    ''' point count.
    ''' </summary>
    Private NumberOfContours As Integer
    Private NumberOfPoints As Integer
    Private Const maxNumberOfPoints As Integer = 500
    Private WithEvents Keys As Microsoft.VisualBasic.Devices.Keyboard = New Microsoft.VisualBasic.Devices.Keyboard

    ''' <summary>
    ''' The integer codes 0 and 1 pick between the vector layer and the background bitmap layer; the
    ''' string codes that follow tag object types and segment kinds.
    ''' </summary>
    Private Const vgVectorGraphics As Integer = 0
    Private Const vgBackgroundBitmap As Integer = 1
    Private Const vgNoObject As String = ""
    Private Const vgDrawRectangle As String = "R"
    Private Const vgDrawCircle As String = "C"
    Private Const vgDrawContour As String = "DC"
    Private Const vgDrawFontSign As String = "FS"
    Private Const vgDrawBitmap As String = "B"
    Private Const vgDrawVector As String = "V"
    Private Const vgDrawNothing As String = "N"
    ''' <summary>
    ''' vgBezier has the same value "B" as vgDrawBitmap, so a stored "B" can only be read correctly
    ''' by knowing which field it came from.
    ''' </summary>
    Private Const vgBezier As String = "B"
    Private Const vgLine As String = "L"
    Private Const vgLastPoint As String = "E"
    Private Const vgCursorDefault As Integer = 0
    Private Const vgCursorOnBitmap As Integer = 1
    Private Const vgCursorOnDragPoint As Integer = 2
    ''' <summary>
    ''' Mouse-button state uses -1 for no button, 1 for left and 2 for right; the -1 sentinels below
    ''' likewise mean no contour selected or no hit.
    ''' </summary>
    Private Const vgNoButtonDown As Integer = -1
    Private Const vgLeftButtonDown As Integer = 1
    Private Const vgRightButtonDown As Integer = 2
    Private Const vgNoContourSelected As Integer = -1
    Private Const vgNoHit As Integer = -1
    Private Const vgBezierNode As Integer = 1
    Private Const vgBezierLine As Integer = 2
    ''' <summary>
    ''' These are the marker sizes for anchor points, drag points and bitmap handles, and the
    ''' hit-test pen width sets how close a click must land to count as hitting a line.
    ''' </summary>
    Private Const AnchorPointWidth As Single = 6.0F
    Private Const DragPointWidth As Single = 5.0F
    Private Const BitmapPointWidth As Single = 8.0F
    Private Const hitPenWidth As Integer = 6
    Private Const vgOutsideContoursFrame As Integer = 1
    Private Const vgOutsideBackgroundImageFrame As Integer = 2

    ''' <summary>
    ''' StackBitmap is paired with StackBitmapPointer, which marks the current position in the
    ''' array.
    ''' </summary>
    Public StackBitmap As structStackBitmap()
    Public StackBitmapPointer As Integer
    Private newObjectType As String
    Private bmpClipWidth As Integer
    Private bmpClipHeight As Integer
    Private gBackGroundImage As System.Drawing.Graphics
    Private CurrentPathIsVisible As Boolean
    Private DrawingMode As String
    Private ArrowLineLength As Single
    Private CurrentPath As System.Drawing.Drawing2D.GraphicsPath
    Private MovePath As Boolean
    ''' <summary>
    ''' Point markers get an opaque outline pen plus a fill brush with alpha 50 of 255, so the
    ''' drawing stays visible under the markers.
    ''' </summary>
    Private AnchorPointPen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Brushes.Red)
    Private DragPointPen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Brushes.Blue)
    Private AnchorPointBrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(50, 255, 0, 0))
    Private DragPointBrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(50, 0, 0, 255))
    Private SelectedTextFontStyle As System.Drawing.FontStyle
    Private SelectedTextFontName As String = ""
    Private SelectedTextFontPos As Integer
    ''' <summary>
    ''' Zoom starts at 1 and has bounds of 1 to 4, held in ZoomFactorMin and ZoomFactorMax.
    ''' </summary>
    Private ZoomFactor As Single = 1.0F
    Private ZoomFactorMin As Single = 1.0F
    Private ZoomFactorMax As Single = 4.0F
    Private ZoomedPageSize As System.Drawing.SizeF
    Private originalPageRect As System.Drawing.RectangleF
    Private pbDrawSize100Prozent As System.Drawing.Size
    ''' <summary>
    ''' These structure fields group related editor state (mouse, contour being drawn, grid,
    ''' selected glyph, right-click), so each one is copied by value when assigned.
    ''' </summary>
    Private Mouse As structMouse
    Private NewContourInProgress As structNewContourInProgress
    Private Grid As structGrid
    Private SelectedGlyph As structSelectedGlyph
    Private RightClick As structRightClick

End Class
