Option Compare Text
Option Explicit On
Option Infer On
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Form Global Variables"
    Public VisualGlyphActivated As Boolean = False '[Global Variables]
    Public SelectedFontName As String = "" '[font selection]
    Dim ApplicationCancelled As Boolean = False '[check application for changes before closing]
    Dim MeActiveControl As String = "New" '[replacement for Me.ActiveControl]
    Dim WithEvents Keys As New Microsoft.VisualBasic.Devices.Keyboard '[used to see if shift, ctrl or alt are pressed]
    Dim xDownHelpOnMouseMove As Single = -1 '[help for omniusing in xpgView with MouseMove]
    Dim yDownHelpOnMouseMove As Single = -1 '[help for omniusing in xpgView with MouseMove]
    Friend SuppressEvent As Boolean = False '[To change controls in the screen]
    Friend SuppressEventSetCursor As Boolean = False '[To change controls in the screen (lblSetCursor)]
    Dim SuppressEventInitialize As Boolean = False '[To change controls and prevent unwanted change events]
    Dim SuppressDelete As Boolean = False '[To prevent a Delete Key being trapped as a result of a control change]
    Dim ControlPressed As Boolean = False '[To check whether control is pressed]
    Friend Me_rbEditDesignDeselected_Checked As Boolean = False '(To re-enable if rbEditDesignDeselected.CheckedChanged)
    Dim iKeyPressed As Integer = 0 '[To remember the last key pressed on frmVisualGlyph]
#End Region

#Region "Form Load , Activate"
    '-------------------------------------------------------------------------------------------
    'frmVisualGlyph constructor
    '-------------------------------------------------------------------------------------------
    Sub New()

        ' Raised before InitializeComponent so that change events fired while the designer sets
        ' initial control values are ignored; it must stay ahead of that call.
        SuppressEventInitialize = True
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Dim lResult As Boolean = isVisualGlyphActivated()
        ' The activation state is read once, at construction; nothing shown here updates it after
        ' the activate or deactivate dialogs close.
        Select Case lResult
            Case False
                VisualGlyphActivated = False
            Case True
                VisualGlyphActivated = True
        End Select
        ' Cleared only after setup, so later user edits fire their change handlers normally.
        SuppressEventInitialize = False
    End Sub

    '-----------------------------------------------------------------------------------------------------
    Private Sub btnActivate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate1.Click
        ' SelectTab takes zero-based indexes, so reordering the tabs in the designer changes which
        ' pages are shown here.
        tcTools.SelectTab(3)
        tpOthers.SelectTab(2)
        ActivateVisualGlyph()
    End Sub

    '-----------------------------------------------------------------------------------------------------
    Private Sub btnActivate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate2.Click
        ' Unlike btnActivate1, this leaves the tab selection alone and returns focus to the glyph
        ' input box afterwards.
        ActivateVisualGlyph()
        tbInputGlyphFoot.Focus()
    End Sub

    '-----------------------------------------------------------------------------------------------------
    Sub ActivateVisualGlyph()
        ' The identification handed to the dialog is the encoded MAC address; the encoded computer
        ' name is used only when the MAC encoding comes back as an empty string.
        Dim slMacAddress As String = getMACAddress()
        Dim sEncodedMAcAddress As String = EncodeMacAddress(slMacAddress)
        Select Case sEncodedMAcAddress
            Case ""
                Dim slComputerName As String = getComputerName()
                Dim m_sEncodedComputerName = EncodeComputerName(slComputerName)
                Dim m_sIdentification = m_sEncodedComputerName
                ' Identification must be set before ShowDialog, since the dialog is shown modally
                ' and this method waits until it closes.
                frmActivate.Identification = m_sIdentification
                frmActivate.ShowDialog()
                ' ShowDialog does not dispose a form when it closes, so the dialog is disposed
                ' explicitly once it returns.
                frmActivate.Dispose()
            Case Else
                Dim m_sIdentification = sEncodedMAcAddress
                frmActivate.Identification = m_sIdentification
                frmActivate.ShowDialog()
                frmActivate.Dispose()
        End Select
    End Sub
    '-----------------------------------------------------------------------------------------------------
    Private Sub btnDeactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeactivate.Click

        ' Uses the same rule as ActivateVisualGlyph for choosing the identification, MAC first and
        ' computer name second, so both dialogs are given it in the same way.
        Dim slMacAddress As String = getMACAddress()
        Dim sEncodedMAcAddress As String = EncodeMacAddress(slMacAddress)
        Select Case sEncodedMAcAddress
            Case ""
                Dim slComputerName As String = getComputerName()
                Dim m_sEncodedComputerName = EncodeComputerName(slComputerName)
                Dim m_sIdentification = m_sEncodedComputerName
                frmDeactivate.Identification = m_sIdentification
                frmDeactivate.ShowDialog()
                ' Focus goes back to the input box while the dialog is still alive; it is disposed
                ' right after.
                tbInputGlyphFoot.Focus()
                frmDeactivate.Dispose()
            Case Else
                Dim m_sIdentification = sEncodedMAcAddress
                frmDeactivate.Identification = m_sIdentification
                frmDeactivate.ShowDialog()
                tbInputGlyphFoot.Focus()
                frmDeactivate.Dispose()
        End Select

    End Sub
    '-----------------------------------------------------------------------------------------------------
    Private Sub CorrectDecimalSeparator(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'always noted decimals with a 'point' and not with a comma: the comma serves only as thousandsseparator
        Application.CurrentCulture = New Globalization.CultureInfo("EN-US")
    End Sub

#End Region

End Class
