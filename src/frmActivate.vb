' A dialog that checks an activation code against the identification value the caller places in
' the public Identification field before showing it. Load shows that value in a textbox that
' ignores typing, and the clipboard buttons copy it out and paste a code in. On Activate, the
' trimmed entry is compared, case-insensitively because of Option Compare Text, with a code
' derived from Identification. On a match the code is saved to the registry, and if that write
' succeeds the main form is switched to its activated state. ActivateCancelled tells the caller
' whether the dialog ended through Close.
Option Compare Text

Public Class frmActivate

    ''' <summary>
    ''' Becomes True only through Close and False once an entered code matches; after a mismatch it
    ''' keeps its earlier value.
    ''' </summary>
    Public ActivateCancelled As Boolean    ' <- Flag used to show to VisualGlyphPro if Activation was canceled.
    ''' <summary>
    ''' Must be set before the form loads, since Load displays it and Activate derives the expected
    ''' code from this field rather than from the textbox.
    ''' </summary>
    Public Identification As String         ' <- Passed Identification code

    Private Sub frmActivate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtIdentification.Text = Identification
    End Sub

    ''' <summary>
    ''' F1 opens help topic 1 through the main form, and F3 passes this form to
    ''' modVisualGlyph.FormToClipboard.
    ''' </summary>
    Private Sub frmActivate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)

            Case Keys.F3
                Call modVisualGlyph.FormToClipboard(Me)

        End Select
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        Dim OK, lActivationOK As Boolean
        Dim sMACAddressStr As String
        Dim sActivationCodeFromHD As String

        OK = True

        ' Trimming writes back to the box, so a pasted " AB12 " is compared and shown as "AB12".
        txtActivationCode.Text = Trim(txtActivationCode.Text)

        If txtActivationCode.Text = "" Then
            MsgBox("Missing Activation Code")

        Else
            ' Generate New Activation Code
            ' ****************************
            sMACAddressStr = modGeneral.getMACAddress()
            sActivationCodeFromHD = modVisualGlyph.GenerateActivationCode(Identification)

            ' Compare Activation Codes
            ' ************************
            If txtActivationCode.Text <> sActivationCodeFromHD Then
                ' A mismatch writes nothing to the registry and leaves the dialog open for another
                ' try.
                MsgBox("Invalid Activation Code")

            Else

                ' Write Activation Code to Registry
                ' *********************************
                lActivationOK = modRegistry.WriteToRegistry("ActivationCode", sActivationCodeFromHD)

                ' WriteToRegistry reports success as a Boolean, and the main form is changed only
                ' when it returns True.
                If lActivationOK = False Then
                    MsgBox("Activation Failed")

                Else
                    If lActivationOK = OK Then
                        MsgBox("VisualGlyph+ Activated")
                        ' Disabling the button stops the same code from being saved again from
                        ' this dialog.
                        btnActivate.Enabled = False

                        ' Unlocks the file, clipboard and export commands on the main form and
                        ' swaps the activate controls for deactivate.
                        With frmVisualGlyph
                            .VisualGlyphActivated = True    ' Flag used to Identify VisualGlyphProfessional Version
                            .Text = "VisualGlyph+"
                            .btnOpen.Enabled = True
                            .btnLoadLastFile.Enabled = True
                            .btnSave.Enabled = True
                            .btnSaveAs.Enabled = True
                            .btnClipBoardToWord.Enabled = True
                            .btnClipToBoardWordClip.Enabled = True
                            .btnClipBoardBitmap.Enabled = True

                            .btnActivate2.Enabled = False
                            .btnDeactivate.Enabled = True
                            .btnActivate1.Visible = False
                            .btnFileExport.Enabled = True
                            .btnFileImport.Enabled = True
                            .btnExportSVG.Enabled = True

                        End With
                    End If
                End If

                ' Set whenever the code matched, even if the registry write failed.
                ActivateCancelled = False
            End If
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' *********************************************************************
        ' * Activation has been cancelled. Flag returned to VisualGlyphProfessional
        ' *********************************************************************
        ActivateCancelled = True
        ' Hides instead of closing, so the caller can still read ActivateCancelled from this
        ' instance.
        Me.Visible = False
    End Sub

    Private Sub txtIdentification_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdentification.KeyPress
        ' Note. Avoid Changes to txtIdentification by Keyboard
        ' ****************************************************
        e.KeyChar = ChrW(0)
    End Sub


    Private Sub btnIdentificationToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIdentificationToClipboard.Click
        ' Copy to Clipboard
        ' *****************
        Clipboard.SetText(txtIdentification.Text)
    End Sub

    ''' <summary>
    ''' Overwrites any typed code, and surrounding spaces are removed only when Activate is pressed.
    ''' </summary>
    Private Sub btnActivationCodeToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivationCodeToClipboard.Click
        ' Paste from Clipboard
        ' ********************

        txtActivationCode.Text = Clipboard.GetText
    End Sub

End Class
