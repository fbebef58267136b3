Option Compare Text

Public Class frmAdmin

    ''' <summary>
    ''' On load, identifies this machine by its encoded MAC address, or by its encoded computer name
    ''' when the MAC encoding comes back empty. It then fills the three "This" boxes with that
    ''' identification and with the activation and deactivation codes derived from it.
    ''' </summary>
    Private Sub frmActivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strMacAddress As String = getMACAddress()
        Dim strEncodedMacAddress As String = EncodeMacAddress(strMacAddress)
        Dim strComputerName, strEncodedComputerName As String
        Dim strIdentification As String

        ' Option Compare Text at file level makes string comparisons with = and <> in this file
        ' case-insensitive.
        If strEncodedMacAddress = "" Then
            strComputerName = getComputerName()
            strEncodedComputerName = EncodeComputerName(strComputerName)
            strIdentification = strEncodedComputerName
        Else
            strIdentification = strEncodedMacAddress
        End If

        txtIdentificationThis.Text = strIdentification
        txtActivationCodeThis.Text = getActivationCode(strIdentification)
        txtDeActivationCodeThis.Text = GenerateDeActivationCode(strIdentification)


    End Sub

    Private Sub btnCloseThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Returns the activation code for an identification belonging to this machine. It decodes the
    ''' identification and compares it with the current MAC address; on a mismatch, it compares the
    ''' current computer name with its encoded form. Every failure shows a coded message and returns
    ''' an empty string.
    ''' </summary>
    Private Function getActivationCode(ByVal Identification As String) As String

        Dim strDeocdedIdentification As String
        Dim strNewIdentification As String
        Dim strCurrentIdentification As String
        Dim strCurentComputerName As String

        ' Default return value, so each early Exit Function yields an empty string, which the load
        ' handler then places in the activation box.
        getActivationCode = ""

        If Identification = "" Then
            GeneralMessage("E08.02.01", "Identification missing")
            Exit Function
        End If

        ' The identification is decoded as a MAC address even when the load handler built it from
        ' the computer name.
        strDeocdedIdentification = DeCodeEncodeMacAddress(Identification)
        strCurrentIdentification = getMACAddress()
        If strCurrentIdentification <> strDeocdedIdentification Then
            strCurentComputerName = getComputerName()
            strNewIdentification = EncodeComputerName(strCurentComputerName)
            If strCurentComputerName <> strNewIdentification Then
                GeneralMessage("E08.02.02", "Wrong Identification")
                Exit Function
            End If
        End If

        ' The code is generated from the identification as passed in, not from the decoded value.
        strNewIdentification = GenerateActivationCode(Identification)
        getActivationCode = strNewIdentification

    End Function

    Private Sub btnActivationCodeToClipboardThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnActivationCodeToClipboardThis.Click

        Clipboard.SetText(Me.txtActivationCodeThis.Text)

    End Sub

    Private Sub btnDeActivationCodeToClipboardThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnDeActivationCodeToClipboardThis.Click

        Clipboard.SetText(Me.txtDeActivationCodeThis.Text)

    End Sub

    Private Sub btnIdentificationToClipboardThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnIdentificationToClipboardThis.Click

        Clipboard.SetText(Me.txtIdentificationThis.Text)

    End Sub

    ''' <summary>
    ''' Overwrites each typed character, so this box and the other two "This" boxes are read and
    ''' copied through the clipboard buttons rather than edited.
    ''' </summary>
    Private Sub txtDeActivationCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtDeActivationCodeThis.KeyPress

        e.KeyChar = ""

    End Sub

    Private Sub txtActivationCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtActivationCodeThis.KeyPress

        e.KeyChar = ""

    End Sub

    Private Sub txtIdentification_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtIdentificationThis.KeyPress

        e.KeyChar = ""

    End Sub

    ''' <summary>
    ''' This button copies in the reverse direction from the other clipboard buttons: it pastes
    ''' clipboard text into the external identification box.
    ''' </summary>
    Private Sub btnIdentificationToClipboardExternal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnIdentificationToClipboardExternal.Click

        Me.txtIdentificationExternal.Text = Clipboard.GetText

    End Sub

    Private Sub btnActivationCodeToClipboardExternal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnActivationCodeToClipboardExternal.Click

        Clipboard.SetText(Me.txtActivationCodeExternal.Text)

    End Sub

    Private Sub btnDeActivationCodeToClipboardExternal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnDeActivationCodeToClipboardExternal.Click

        Clipboard.SetText(Me.txtDeActivationCodeExternal.Text)

    End Sub

    ''' <summary>
    ''' Generates codes for an identification from another machine, pasted into the external box.
    ''' Unlike getActivationCode, it does not compare the identification with the current machine.
    ''' It checks only that the trimmed text is not empty and has exactly 24 characters.
    ''' </summary>
    Private Sub btnGenerateExternal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateExternal.Click

        Dim strIdentification As String

        strIdentification = Trim$(Me.txtIdentificationExternal.Text)
        If strIdentification = "" Then
            GeneralMessage("E08.01.01", "Identification Missing")
            Exit Sub
        End If

        If strIdentification.Length <> 24 Then
            GeneralMessage("E08.01.02", "Invalid Identification")
            Exit Sub
        End If

        Me.txtActivationCodeExternal.Text = GenerateActivationCode(strIdentification)
        Me.txtDeActivationCodeExternal.Text = GenerateDeActivationCode(strIdentification)

    End Sub

    ''' <summary>
    ''' Hides the form instead of closing it, so its text boxes keep their values if the form is
    ''' shown again.
    ''' </summary>
    Private Sub btnCloseThis_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseThis.Click

        Me.Visible = False

    End Sub

    ''' <summary>
    ''' Saves the code from the "This" activation box under the registry value ActivationCode. A
    ''' write failure stops here with a message; on success, features on the main form are unlocked.
    ''' </summary>
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnActivate.Click
        ' update the registry and enable commandbuttons
        
        Dim blnSuccess As Boolean = True
        Dim strActivationCode As String

        strActivationCode = Me.txtActivationCodeThis.Text
        blnSuccess = WriteToRegistry("ActivationCode", strActivationCode)
        If blnSuccess = False Then
            MsgBox("Activation Failed")
            Exit Sub
        End If

        If blnSuccess = True Then
            MsgBox("VisualGlyph+ Activated")
            btnActivate.Enabled = False
            Dim frmvg As frmVisualGlyph
            ' Assigning the form's type name yields the VB default instance, so these changes
            ' apply to the main form already open rather than to a new copy. Setting the variable
            ' to Nothing afterward clears only this local reference.
            frmvg = frmVisualGlyph
            frmvg.VisualGlyphActivated = True
            frmvg.Text = "VisualGlyph+"
            frmvg.btnOpen.Enabled = True
            frmvg.btnLoadLastFile.Enabled = True
            frmvg.btnSave.Enabled = True
            frmvg.btnSaveAs.Enabled = True
            frmvg.btnClipBoardToWord.Enabled = True
            frmvg.btnClipToBoardWordClip.Enabled = True
            frmvg.btnClipBoardBitmap.Enabled = True
            ' Swaps the activation controls: the second activate button is disabled, deactivate is
            ' enabled, and the first activate button is hidden.
            frmvg.btnActivate2.Enabled = False
            frmvg.btnDeactivate.Enabled = True
            frmvg.btnActivate1.Visible = False
            frmvg = Nothing
            Exit Sub

        End If


    End Sub

End Class
