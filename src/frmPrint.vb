' Lets the user choose a printer, resolution, page range, offsets, zoom and copies, and stores the
' choices in the shared PrinterProperties record for the print code to use. On Load the form fills
' its controls from PrinterProperties and the page counter. The range radio buttons write Range as
' soon as they change. btnPrint_Click checks the page range and copies every control back, turning
' user page numbers into page pointers. Both buttons hide the form rather than close it, and the
' Cancel field tells the caller which one was pressed.
Option Compare Text

Imports System.Drawing.Printing
Imports System.Security.Permissions

Public Class frmPrint

    Public Structure structPrinterProperties
        Dim PrinterName As String
        Dim Range As Integer
        Dim FromPage As Integer
        Dim ToPage As Integer
        Dim Duplex As Boolean
        Dim PrintGuidelines As Boolean
        Dim ShiftLeft As Decimal
        Dim ShiftRight As Decimal
        Dim ShiftUp As Decimal
        Dim ShiftDown As Decimal
        Dim Zoom As Decimal
        Dim Center As Boolean
        Dim PrinterLineThickness As Single
    End Structure

    ''' <summary>
    ''' Gets the names of all installed printers from PrinterSettings.InstalledPrinters and sorts
    ''' them, so the combo box shows them in alphabetical order.
    ''' </summary>
    Public Shared Function ListPrinters() As String()
        Dim list As New List(Of String)()
        Dim perms As New PrintingPermission(PermissionState.Unrestricted)
        perms.Level = PrintingPermissionLevel.AllPrinting
        For Each item As String In PrinterSettings.InstalledPrinters
            list.Add(item)
        Next item
        list.Sort()
        Return list.ToArray()
    End Function

    Private Sub frmPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With PrinterProperties
            Dim blnChanged As Boolean = True
            Dim PrinterDefault As String = New PrintDocument().PrinterSettings.PrinterName
            Dim Printers() As String = ListPrinters()

            ' Adds the printer names only while the combo is empty, so the list is never filled a
            ' second time.
            If cmbPrinter.Items.Count = 0 Then
                For Each Printer As String In Printers
                    cmbPrinter.Items.Add(Printer)
                Next Printer
            End If


            With Me
                .nudZoom.Value = PrinterProperties.Zoom
                .chkCenter.Checked = PrinterProperties.Center
                .nudLeft.Value = PrinterProperties.ShiftLeft
                .nudRight.Value = PrinterProperties.ShiftRight
                .nudUp.Value = PrinterProperties.ShiftUp
                .nudDown.Value = PrinterProperties.ShiftDown
                .chkDuplex.Checked = False
                .chkDuplexMirror.Checked = PrinterProperties.DuplexMirror
            End With

            ' The system default printer is set first and the stored name second, so the stored
            ' name wins whenever it is in the list. Selecting a listed name raises
            ' cmbPrinter_SelectedIndexChanged, which refills the resolutions.
            cmbPrinter.Text = PrinterDefault

            cmbPrinter.Text = PrinterProperties.PrinterName
            chkPrintGuides.Checked = PrinterProperties.PrintGuidelines

            ' Value is set before Minimum, so From covers InitialPageNumber up to the page count
            ' and starts at the first page. With a first page of 1 and 12 pages, the range is 1 to
            ' 12 and the start value is 1.
            With nudFrom
                .Value = PageCounter.InitialPageNumber
                .Minimum = .Value
                .Maximum = getPageCounter()
            End With

            ' Minimum and Maximum are set before Value, so To always starts inside its range, on
            ' the last page. In the 12-page example it starts at 12.
            With nudTo
                Dim iPageCounter As Integer
                iPageCounter = getPageCounter()
                .Minimum = PageCounter.InitialPageNumber
                .Maximum = iPageCounter
                .Value = iPageCounter
            End With


            nudLeft.Value = PrinterProperties.ShiftLeft
            nudRight.Value = PrinterProperties.ShiftRight
            nudUp.Value = PrinterProperties.ShiftUp
            nudDown.Value = PrinterProperties.ShiftDown
            nudZoom.Value = PrinterProperties.Zoom
            chkCenter.Checked = PrinterProperties.Center

            ' Checking a radio button raises its CheckedChanged handler, which sets Range again
            ' and sets whether nudFrom and nudTo are enabled. For All, ToUserPage is set to the
            ' upper bound of arrPagesPointer.
            Select Case PrinterProperties.Range
                Case vgPrintRange.All
                    rbAll.Checked = True
                    PrinterProperties.ToUserPage = UBound(arrPagesPointer)
                Case vgPrintRange.Current
                    rbCurrentPage.Checked = True
                Case vgPrintRange.Pages
                    rbPages.Checked = True
                    nudFrom.Enabled = True
                    nudTo.Enabled = True
            End Select

            ' blnChanged is always True, so printing is enabled only when
            ' frmVisualGlyph.VisualGlyphActivated is True.
            Select Case frmVisualGlyph.VisualGlyphActivated
                Case Is = False
                    btnPrint.Enabled = False
                Case Is = blnChanged
                    btnPrint.Enabled = True
            End Select
        End With
    End Sub


    ''' <summary>
    ''' Applies the chosen printer to the shared print document and to PrinterProperties, then lists
    ''' that printer's resolutions as text.
    ''' </summary>
    Private Sub cmbPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrinter.SelectedIndexChanged
        Dim I As Integer

        frmVisualGlyph.pDoc.PrinterSettings.PrinterName = cmbPrinter.SelectedItem.ToString
        PrinterProperties.PrinterName = cmbPrinter.SelectedItem.ToString

        cmbResolution.Items.Clear()

        For I = 0 To frmVisualGlyph.pDoc.DefaultPageSettings.PrinterSettings.PrinterResolutions.Count - 1

            cmbResolution.Items.Add(frmVisualGlyph.pDoc.DefaultPageSettings.PrinterSettings.PrinterResolutions.Item(I).ToString())


        Next
        ' Selecting index 0 raises cmbResolution_SelectedIndexChanged. Resolution holds an index
        ' into this printer's PrinterResolutions, not a resolution value, so it has to be read
        ' against the same printer.
        cmbResolution.SelectedIndex = 0
        PrinterProperties.Resolution = 0
    End Sub

    Private Sub cmbResolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbResolution.SelectedIndexChanged
        PrinterProperties.Resolution = cmbResolution.SelectedIndex
    End Sub


    ''' <summary>
    ''' F1 opens help topic 1. F3 copies this form to the clipboard.
    ''' </summary>
    Private Sub frmPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Is = Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case Is = Keys.F3
                modVisualGlyph.FormToClipboard(Me)
        End Select
    End Sub

    ''' <summary>
    ''' Read by the caller after the form hides: True after Cancel, False after a successful Print.
    ''' </summary>
    Public Cancel As Boolean = False

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Cancel = True
        Me.Visible = False

    End Sub

    ''' <summary>
    ''' Does nothing unless VisualGlyph is activated. If From is greater than To, it marks From in
    ''' red, shows a message and leaves the form open. Otherwise it copies the controls into
    ''' PrinterProperties, works out the page span for the chosen Range, and hides the form.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim blnChanged As Boolean = True
        With PrinterProperties

            Select Case frmVisualGlyph.VisualGlyphActivated
                Case Is = False
                Case Else
                    If CInt(nudFrom.Value) > CInt(nudTo.Value) Then
                        nudFrom.BackColor = Color.Red
                        MsgBox("<Pages from> greater than <Pages to>")

                    Else

                        .PrinterName = cmbPrinter.Text
                        .Duplex = chkDuplex.Checked
                        .DuplexMirror = chkDuplexMirror.Checked
                        .PrintGuidelines = chkPrintGuides.Checked
                        .ShiftLeft = nudLeft.Value
                        .ShiftRight = nudRight.Value
                        .ShiftUp = nudUp.Value
                        .ShiftDown = nudDown.Value
                        .Zoom = nudZoom.Value
                        .Center = chkCenter.Checked
                        .PrintPreview = False


                        .DoublePage = Page.DoublePage
                        .NumberOfFirstPages = Page.NumberOfFirstPages
                        .Status = vgPrintContentPages

                        .DoublePage = Page.DoublePage
                        ' The pointer is reset to 0 on this line, so iArrPages on the next line
                        ' reads arrPagesPointer(0).
                        .iArrPagesPointer = 0
                        .iArrPages = arrPagesPointer(PrinterProperties.iArrPagesPointer)

                        ' For each range, the user page numbers are turned into array pointers by
                        ' get_iArrPagesPointerPrint. iArrPagesPointer starts at FromPagePointer,
                        ' and iLeftRightPage and ToLeftRightPage give the first and last
                        ' half-page.
                        Select Case .Range
                            Case vgPrintRange.All
                                .FromUserPage = PageCounter.InitialPageNumber
                                .ToUserPage = getPageCounter()
                                .FromPagePointer = get_iArrPagesPointerPrint(.FromUserPage)
                                .ToPagePointer = get_iArrPagesPointerPrint(.ToUserPage)
                                PrinterProperties.iArrPagesPointer = PrinterProperties.FromPagePointer
                                .iLeftRightPage = 0
                                ' With double pages, a full job ends on half 1, the second page of
                                ' the sheet. With single pages it ends on half 0.
                                Select Case Page.DoublePage
                                    Case False
                                        .ToLeftRightPage = 0
                                    Case blnChanged
                                        .ToLeftRightPage = 1
                                End Select
                            Case vgPrintRange.Pages
                                .FromUserPage = nudFrom.Value
                                .ToUserPage = nudTo.Value
                                .FromPagePointer = get_iArrPagesPointerPrint(nudFrom.Value)
                                .ToPagePointer = get_iArrPagesPointerPrint(nudTo.Value)
                                .iLeftRightPage = isLeftRightPage(.FromUserPage)
                                PrinterProperties.iArrPagesPointer = PrinterProperties.FromPagePointer
                                .ToLeftRightPage = isLeftRightPage(.ToUserPage)
                            ' Current and Selected work out the same fields from the main form's
                            ' current-page text; only the stored Range value differs between them.
                            Case vgPrintRange.Current

                                .FromUserPage = frmVisualGlyph.tbCurrentPage.Text
                                .ToUserPage = .FromUserPage
                                .FromPagePointer = get_iArrPagesPointerPrint(.FromUserPage)
                                .ToPagePointer = .FromPagePointer
                                .iArrPagesPointer = .FromPagePointer
                                .iLeftRightPage = isLeftRightPage(.FromUserPage)
                                .ToLeftRightPage = .iLeftRightPage
                            Case vgPrintRange.Selected
                                .FromUserPage = frmVisualGlyph.tbCurrentPage.Text
                                .ToUserPage = .FromUserPage
                                .FromPagePointer = get_iArrPagesPointerPrint(frmVisualGlyph.tbCurrentPage.Text)
                                .ToPagePointer = .FromPagePointer
                                ' This runs after FromPagePointer is computed for this job.
                                .iArrPagesPointer = .FromPagePointer
                                .iLeftRightPage = isLeftRightPage(.FromUserPage)
                                .ToLeftRightPage = .iLeftRightPage
                        End Select
                        .NumberOfCopies = nudNumberofCopies.Value
                        .DocumentName = txtDocumentName.Text
                        ' The name is also given to the shared print document, which is the name a
                        ' print queue shows for the job.
                        frmVisualGlyph.pDoc.DocumentName = PrinterProperties.DocumentName
                        Me.Cancel = False
                        Me.Visible = False
                    End If

            End Select


        End With
    End Sub

    ''' <summary>
    ''' Goes to the main Print handler. Passing Nothing is fine because btnPrint_Click does not use
    ''' its arguments.
    ''' </summary>
    Private Sub btnPrintPosSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPosSize.Click
        btnPrint_Click(Nothing, Nothing)
    End Sub

    Private Sub btnCancelPosSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelPosSize.Click
        btnCancel_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Each range button stores its Range value. Only the Pages range enables the From and To
    ''' spinners.
    ''' </summary>
    Private Sub rbAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAll.CheckedChanged
        PrinterProperties.Range = vgPrintRange.All
        nudFrom.Enabled = False
        nudTo.Enabled = False
    End Sub

    Private Sub rbCurrentPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCurrentPage.CheckedChanged

        PrinterProperties.Range = vgPrintRange.Current
        nudFrom.Enabled = False
        nudTo.Enabled = False
    End Sub

    Private Sub rbPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPages.CheckedChanged
        PrinterProperties.Range = vgPrintRange.Pages
        nudFrom.Enabled = True
        nudTo.Enabled = True
    End Sub

    Private Sub rbSelected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSelected.CheckedChanged
        PrinterProperties.Range = vgPrintRange.Selected
        nudFrom.Enabled = False
        nudTo.Enabled = False
    End Sub

    ''' <summary>
    ''' Typing into From moves the dialog to the Pages range. A '.' is turned into the null
    ''' character, so no decimal point is typed into the page number.
    ''' </summary>
    Private Sub nudFrom_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudFrom.KeyPress
        rbPages.Checked = True
        If e.KeyChar = "." Then e.KeyChar = Chr(0)
    End Sub

    Private Sub nudTo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudTo.KeyPress
        rbPages.Checked = True
        If e.KeyChar = "." Then e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' The position offsets can be edited only when centering is off.
    ''' </summary>
    Private Sub chkCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCenter.CheckedChanged
        Dim blnChanged As Boolean = True
        Select Case chkCenter.Checked
            Case Is = False
                gbPosition.Enabled = True
            Case Is = blnChanged
                gbPosition.Enabled = False
        End Select
    End Sub


    Private AllowedChars As String = "0123456789" & Chr(8)

    ''' <summary>
    ''' Keeps To no higher than the current page count, which is read again on each change. With 12
    ''' pages, a value of 15 becomes 12, and the event raised again by that change does nothing
    ''' further.
    ''' </summary>
    Private Sub nudTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTo.ValueChanged
        Dim iPageCounter As Integer
        iPageCounter = getPageCounter()

        If nudTo.Value > iPageCounter Then
            nudTo.Value = iPageCounter
        End If
    End Sub

    ''' <summary>
    ''' Same limit as nudTo_ValueChanged, applied to the first page of the range.
    ''' </summary>
    Private Sub nudFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFrom.ValueChanged
        Dim iPageCounter As Integer
        iPageCounter = getPageCounter()

        If nudFrom.Value > iPageCounter Then
            nudFrom.Value = iPageCounter
        End If

    End Sub
End Class
