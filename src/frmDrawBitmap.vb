' Declares the controls and shared state of a drawing form: WithEvents buttons, group boxes, text
' boxes, labels, a picture box and PowerPacks rectangle shapes, plus the integer codes and editing
' fields the form's drawing logic reads. The integer constants fall into groups (image slot
' indexes, object type codes 0 to 14, call modes 100 to 104, glyph reset modes, mirror modes, cut
' and paste codes), and values repeat across groups, so a value only means something when compared
' with constants from its own group. Mutable state covers the selected object, mouse-down and
' mouse-move positions, drag points, the new and current object, and a bitmap stack with its
' pointer. The constructor only runs InitializeComponent, and Dispose releases the component
' container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDrawBitmap
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True) and only if
            ' it was created; when disposing is False, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new control to a
    ''' field moves its handlers to that control.
    ''' </summary>
    Friend WithEvents btnLoadBitmapGlyph As System.Windows.Forms.Button
    Friend WithEvents grpOpen As System.Windows.Forms.GroupBox
    Friend WithEvents btnFloodFill As System.Windows.Forms.Button
    Friend WithEvents btnSelectGlyph As System.Windows.Forms.Button
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnGlyphColor As System.Windows.Forms.Button
    ''' <summary>
    ''' A PowerPacks RectangleShape is drawn only inside a ShapeContainer, which is why each color
    ''' swatch shape comes with a container field.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents rsGlyphColor As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents btnGlyphAnyColor As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnObjectAnyColor As System.Windows.Forms.Button
    Friend WithEvents btnObjectColor As System.Windows.Forms.Button
    Friend WithEvents btnObjectColorBlack As System.Windows.Forms.Button
    Friend WithEvents btnObjectColorRed As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents rsObjectColor As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTextAnyColor As System.Windows.Forms.Button
    Friend WithEvents btnTextColor As System.Windows.Forms.Button
    Friend WithEvents btnTextColorBlack As System.Windows.Forms.Button
    Friend WithEvents btnTextColorRed As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents rsTextColor As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents btnObjectColorWhite As System.Windows.Forms.Button
    Friend WithEvents gbObjects As System.Windows.Forms.GroupBox
    Friend WithEvents btnFreehandCircle As System.Windows.Forms.Button
    Friend WithEvents picPreviewSquareCircle As System.Windows.Forms.PictureBox
    Friend WithEvents btnFreehandSquare As System.Windows.Forms.Button
    Friend WithEvents tbInputGlyph As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents grbSmooth As System.Windows.Forms.GroupBox
    Friend WithEvents btnSmooth As System.Windows.Forms.Button
    Friend WithEvents lblMouseXY As System.Windows.Forms.Label
    Friend WithEvents lblMouseXYTitle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClearImage As System.Windows.Forms.Button
    Friend WithEvents grbUndoRedo As System.Windows.Forms.GroupBox
    Friend WithEvents btnRedo As System.Windows.Forms.Button
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents lblGlyphTitle As System.Windows.Forms.Label
    Friend WithEvents lblTitleText As System.Windows.Forms.Label
    Friend WithEvents lblTitleObject As System.Windows.Forms.Label
    Friend WithEvents btnResetSelectedObject As System.Windows.Forms.Button
    Friend WithEvents grbDeleteObject As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteSelectedObject As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents tbFilename As System.Windows.Forms.TextBox
    Friend WithEvents btnBitmapGlyph As System.Windows.Forms.Button

#Region "Declarations"

#Region "Constants"
    ''' <summary>
    ''' Image slot indexes: 0 selects the foreground image and 1 the background image.
    ''' </summary>
    Private Const vgForegroundImage As Integer = 0                          ' Foreground - vgForegroundImage
    Private Const vgBackgroundImage As Integer = 1                          ' Background - vgBackgroundImage
    ''' <summary>
    ''' vgPreviousBackgroundImage has the same value as vgBackgroundImage (1), so both constants
    ''' name the same slot.
    ''' </summary>
    Private Const vgPreviousBackgroundImage As Integer = 1                  ' PreviousBackground - vgPreviousBackgroundImage
    ' Objecttyp
    Private Const vgNoObject As Integer = 0
    ''' <summary>
    ''' Object type codes run from 1 to 14, with vgNoObject (0) meaning no object.
    ''' </summary>
    Private Const vgRectangle As Integer = 1
    Private Const vgCircle As Integer = 2
    Private Const vgLine As Integer = 3
    Private Const vgBezier As Integer = 4
    Private Const vgHieroGlyph As Integer = 5
    Private Const vgGlyphFromFile As Integer = 6
    Private Const vgComputerFontSign As Integer = 7
    Private Const vgBackGroundBitmap As Integer = 8
    Private Const vgFreeHand As Integer = 9
    Private Const vgBrush As Integer = 10
    Private Const vgDeletePointArray As Integer = 11
    Private Const vgFillVertical As Integer = 12
    Private Const vgFillHorizontal As Integer = 13
    Private Const vgFloodFill As Integer = 14

    ''' <summary>
    ''' Call modes use the range 100 to 104, which does not overlap the object type codes 0 to 14.
    ''' </summary>
    Private Const vgActive As Integer = 100                                 ' Form callmode activ
    Private Const vgInActive As Integer = 101                               ' Form callmode inActive
    Private Const vgVectorGraphic As Integer = 102
    Private Const vgBackGroundBitmapDS As Integer = 103                     ' Form callmode is BackgroundBitmap
    Private Const vgVectorGraphicDS As Integer = 104

    ' GetGlyphFromtextFromstring()
    Private Const vgNewObject As Integer = 1                                ' resteGlyph
    ''' <summary>
    ''' The values 1 to 4 are also used by vgRectangle through vgBezier and by the mirror codes, so
    ''' compare them only against constants from this group.
    ''' </summary>
    Private Const vgNewGlyph As Integer = 2                                 ' resteGlyph
    Private Const vgNewBitmapGlyph As Integer = 3                           ' resteGlyph
    Private Const vgNewVectorGraphic As Integer = 4                         ' resteGlyph
    ' MirrorBackground()
    Private Const vgRotate270FlipXY As Integer = 1                          ' rotate 270, FlipXY
    ''' <summary>
    ''' The mirror codes 1 to 3 repeat vgNewObject through vgNewBitmapGlyph.
    ''' </summary>
    Private Const vgRotate180FlipY As Integer = 2                           ' rotate 180, FlipY
    Private Const vgRotate180FlipX As Integer = 3                           ' rotate 180, FlipX
    'UndoReDoButton
    Private Const vgCut As Integer = 4                                      ' Cut Object
    Private Const vgPaste As Integer = 5                                    ' Paste Object
#End Region

    Public EditMode As String
    ''' <summary>
    ''' Cancel starts as True, so the form counts as cancelled unless code sets it to False.
    ''' </summary>
    Public Cancel As Boolean = True
    ''' <summary>
    ''' Holds the file name of the bitmap currently rendered.
    ''' </summary>
    Public SelectedFileName As String                                       ' current reddered bitmapfile

    ''' <summary>
    ''' Drag handles are 5 pixels wide, and the rotate handle (next constant) is 8 pixels wide,
    ''' which makes it easier to tell the two apart.
    ''' </summary>
    Private Const DragPointWidth As Integer = 5
    Private Const DragPointRotateWidth As Integer = 8
    ''' <summary>
    ''' Inside this class the field name Keys hides the System.Windows.Forms.Keys enumeration, so
    ''' code here must qualify the enumeration to use it.
    ''' </summary>
    Private WithEvents Keys As New Microsoft.VisualBasic.Devices.Keyboard
    Private Const MinimumHeight As Integer = 10
    Private SuppressMouseUp As Boolean = False
    Private isGrid As Boolean = False
    Private BrushColor As Color = Color.Black
    Private FillBrush As Boolean = True
    Private BrushOutline As String = "Circle"
    Private penLightBlue As New Pen(Brushes.LightBlue)
    Private vgGuideLineColor As Color = Color.LightBlue
    Private SelectionFrameBorderWidth As Integer = 2
    Private SelectedDrawingObject As structSelectedDrawingObject
    Private PreviousPoint As Point
    ''' <summary>
    ''' Multiplying a point size by 1.3333334 scales it by 4/3, so 12 points gives 16 pixels.
    ''' </summary>
    Private PointToPixel As Single = 1.3333334F
    Private bmpColor As String = "Black"
    Private tbBorderWidthValue As Integer
    Private bmpClipWidth As Integer
    Private bmpClipHeight As Integer
    Private gBackGroundImage As Graphics
    Private gBitmapPicDraw As Graphics
    ''' <summary>
    ''' 32bppRgb has no alpha channel, so anything drawn into these bitmaps ends up opaque. (It was
    ''' 24bppRgb, which libgdiplus under Mono does not show as a control's BackgroundImage.)
    ''' </summary>
    Private bmpPixelFormat As System.Drawing.Imaging.PixelFormat = System.Drawing.Imaging.PixelFormat.Format32bppRgb
    ''' <summary>
    ''' The freehand pixel step is 5, the distance used by the freehand drawing code.
    ''' </summary>
    Private FreehandPixelDifference As Integer = 5
    Private yFillMin As Integer
    Private yFillMax As Integer
    Private MirrorGlyph As String = "Left"
    Private CurrentBitmap As structBitmaps
    Private xyMouseMove As structxyMouse
    Private xyMouseDown As structxyMouse
    Private DragPoints As structDragPoints
    Private newObject As structObject
    Private currentObject As structObject
    ''' <summary>
    ''' BitmapStack(0) declares an array whose upper bound is 0, so it starts with one element at
    ''' index 0, and BitmapStackPointer starts at its default value of 0.
    ''' </summary>
    Private BitmapStack(0) As structStackBitmap
    Private BitmapStackPointer As Integer

#End Region

    ''' <summary>
    ''' InitializeComponent creates the controls held in the WithEvents fields, so it must run
    ''' before any of them is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
