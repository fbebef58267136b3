' Designer-marked partial form that keeps brush-selection state: one public property structure per
' brush kind, an integer brush type starting at 1, a Cancel flag starting True, and the resulting
' Brush and string. Private fields hold bitmap grid counts, a two-dimensional file-name array, a
' selection-frame row and column, and colors. Dispose releases the components container before the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBrushes
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not on the finalizer path where
            ' disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally means the base form is still disposed if components.Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Public SolidBrushProperties As frmBrushes.structSolidBrushProperties
    Public HatchBrushProperties As frmBrushes.structHatchBrushProperties
    Public LinearGradientBrushProperties As frmBrushes.structLinearGradientBrushProperties
    Public PathGradientBrushProperties As frmBrushes.structPathGradientBrushProperties
    Public UserDefinedBrushProperties As frmBrushes.structUserDefinedBrushProperties
    Public TypeOfBrush As Integer = 1

    ''' <summary>
    ''' Starting True means a caller sees a cancelled result unless other code sets this to False.
    ''' </summary>
    Public Cancel As Boolean = True
    Public SelectedBrush As Brush
    Public BrushString As String

    ''' <summary>
    ''' These four constants give the indexes 0 to 3 for the left, top, right and bottom sides.
    ''' </summary>
    Private Const vgLeft As Integer = 0
    Private Const vgTop As Integer = 1
    Private Const vgRight As Integer = 2
    Private Const vgBottom As Integer = 3

    Private Const imgWidth As Integer = 50

    Private NumberOfBitmaps As Integer
    Private NumberOfBitmapsRows As Integer
    Private NumberOfBitmapsCols As Integer

    Private rbColor As Color = Color.Yellow
    Private CurrentColor As Color

    Private arrFileNames(,) As String

    Private iRowDrawSelectionFrame As Integer
    Private iColDrawSelectionFrame As Integer

    Private UserDefinedPathAndFileName As String

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
