' A footer toolbar whose handlers mostly pass page navigation, page-number entry and glyph input
' on to the main form frmVisualGlyph, which does the actual work. The page box keeps its last
' accepted text in its Tag, so Escape or a rejected entry can put it back. Enter in the page box
' validates the number before GotoPage is called. The glyph box hands its trimmed text to
' InputGlyphKeyPress on Enter and clears itself only on success. Two buttons open sign-picker
' forms, giving them the page's color or often-used signs and, for one, this form's glyph box.
Option Compare Text

Public Class frmFootBar

#Region "Form - Events, Method"

    ''' <summary>
    ''' F1 opens help topic 1 through the main form, and F3 passes this form to FormToClipboard;
    ''' other keys are ignored here.
    ''' </summary>
    Private Sub frmFootBar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case Keys.F3
                FormToClipboard(Me)
        End Select
    End Sub

#End Region

#Region "Page formating"
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        ' The main form's handlers are called with Nothing for sender and e, so they must not use
        ' either; only its key handler (tbInputGlyphFoot_KeyDown) is handed the key event.
        frmVisualGlyph.btnFirst_Click(Nothing, Nothing)
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        frmVisualGlyph.btnPrevious_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' The main form's handler runs first, then the current text is saved in Tag as the value to
    ''' restore on Escape or invalid input.
    ''' </summary>
    Private Sub tbCurrentPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCurrentPage.Enter
        frmVisualGlyph.tbCurrentPage_Enter(Nothing, Nothing)
        tbCurrentPage.Tag = tbCurrentPage.Text
    End Sub

    Private Sub tbCurrentPage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCurrentPage.Leave
        frmVisualGlyph.tbCurrentPage_Leave(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Only digits, Backspace, Escape and Enter get through; any other character is cancelled by
    ''' setting KeyChar to Chr(0).
    ''' </summary>
    Private Sub tbCurrentPage_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbCurrentPage.KeyPress
        Const cstrAllowedCharacters = "0123456789"
        Dim strKeyChar As String
        Dim longAscData As Integer
        Dim blnOk As Boolean
        Dim strErrorMsg As String

        strKeyChar = CStr(e.KeyChar)
        ' The character code is compared with Keys values because Escape (27) and Enter (13) have
        ' the same numbers as their characters.
        longAscData = Asc(strKeyChar)

        ' Allow the Backspace to pass
        If longAscData = 8 Then
            Exit Sub
        ElseIf longAscData = Keys.Escape Then   ' Escape
            tbCurrentPage.Text = tbCurrentPage.Tag.ToString
            Exit Sub
        ElseIf longAscData = Keys.Enter Then   ' Enter
            'check input and goto pagenumber
            tbCurrentPage.BackColor = Color.White
            'check for valid input
            blnOk = checkPagenumberFromUserInput(tbCurrentPage.Text)
            ' The message gives the bounds as PageCounter.InitialPageNumber and the label text, so
            ' with 1 and 12 it reads "between 1 and 12", and the box goes back to the saved page.
            If Not blnOk Then
                tbCurrentPage.BackColor = Color.Red
                strErrorMsg = "Wrong Pagenumber: " & tbCurrentPage.Text & vbCrLf
                strErrorMsg = strErrorMsg & "Type a valid pagenumber between " & PageCounter.InitialPageNumber & " and " & lblPageCounter.Text
                GeneralMessage("E02.18.02", strErrorMsg)
                tbCurrentPage.Text = tbCurrentPage.Tag.ToString
                Exit Sub
            Else
                'giving new pagenumber
                frmVisualGlyph.GotoPage(tbCurrentPage.Text)
                ' Tag is updated only after the jump, so a later Escape returns to this page and
                ' not the one before it.
                tbCurrentPage.Tag = tbCurrentPage.Text

            End If
            Exit Sub
        Else
            ' Ignore all Non-numeric characters
            If InStr(1, cstrAllowedCharacters, strKeyChar, CompareMethod.Text) = 0 Then
                ' Cancel the keystroke
                e.KeyChar = Chr(0)
                Exit Sub
            End If
        End If
    End Sub
    Private Sub btnNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextPage.Click
        frmVisualGlyph.btnNextPage_Click(Nothing, Nothing)
    End Sub

    Private Sub btnLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastPage.Click
        frmVisualGlyph.btnLastPage_Click(Nothing, Nothing)
    End Sub

#End Region

#Region "tbInputGlyphFoot Events"
    Private Sub tbInputGlyphFoot_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInputGlyphFoot.GotFocus
        frmVisualGlyph.tbInputGlyphFoot_GotFocus(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Unlike the other forwarded handlers, this one passes the real KeyEventArgs, so the main form
    ''' sees which key was pressed.
    ''' </summary>
    Private Sub tbInputGlyphFoot_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbInputGlyphFoot.KeyDown
        frmVisualGlyph.tbInputGlyphFoot_KeyDown(Nothing, e)

    End Sub

    Private Sub tbInputGlyphFoot_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbInputGlyphFoot.KeyPress
        Dim blnOk As Boolean

        ' Only Enter submits; every other key is typed normally.
        If CStr(e.KeyChar) <> vbCr Then Exit Sub
        ' Enter is replaced with Chr(1) before any other check, so it is not passed on as Enter
        ' even when the input is blank.
        e.KeyChar = Chr(1)

        ' Input that is empty or only spaces is ignored, and the text is trimmed before it is sent
        ' on.
        If Trim(tbInputGlyphFoot.Text) = "" Then Exit Sub

        blnOk = frmVisualGlyph.InputGlyphKeyPress(Trim(tbInputGlyphFoot.Text))

        ' On failure the text stays in the box so the user can correct it.
        If blnOk Then
            tbInputGlyphFoot.Text = ""
        Else
            'error: string does not fit
            'do nothing
        End If

    End Sub
#End Region

    Private Sub btnHieroGlyphs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHieroGlyphs.Click
        With frmHieroGlyphs
            ' The picker is hidden while it is given its caller name, the page color for its tree,
            ' a title and the FormOpen tag, then it is shown again.
            hideFrmHieroglyphs()
            .CallingForm = "frmFootbar"
            .tv.BackColor = Page.Color
            .Text = "New Sign"
            .Tag = "FormOpen"
            .Show()

            showFrmHieroglyphs()
        End With
    End Sub

    Private Sub btnOftenUsedSigns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOftenUsedSigns.Click
        With frmOftenUsedSigns
            ' The picker gets this form's glyph box and the page's often-used signs; it is
            ' minimized and then set to Normal so a minimized window comes back up.
            .tbInputGlyphFoot = Me.tbInputGlyphFoot
            .WindowState = FormWindowState.Minimized
            .dgv.Tag = Page.OftenUsedSigns
            .Tag = "FormOpen"
            .WindowState = FormWindowState.Normal
            .Show()
        End With
        ' Focus goes back to the glyph box with nothing selected, so typing continues there.
        tbInputGlyphFoot.Focus()
        tbInputGlyphFoot.DeselectAll()
    End Sub

    Private Sub lblPageCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPageCounter.Click

    End Sub
End Class
