' Prints and previews document pages, paints the icons on the shape buttons, resizes or swaps the
' glyph of a selected object, and edits the page counter. The preview handler fills
' PrinterProperties and opens the modal preview, and the preview then calls pDoc_PrintPage once
' per page; that handler reads and advances the same PrinterProperties fields to decide whether
' another page follows. The glyph functions rewrite entries of ScreenObjects in place and copy the
' result into DragObjects. Each page counter edit is wrapped between PageCounterToStackBeforeEdit
' and PageCounterToStackAfterEdit with the same code. Option Compare Text makes string comparisons
' case-insensitive, so "a4" matches Case "A4" and "cf" matches the "CF" prefix tests.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports VisualGlyphPlus.modPageFormat
Imports VisualGlyphPlus.modPrint
Imports VisualGlyphPlus.modCurveBounds
Imports VisualGlyphPlus.modObjects
Imports VisualGlyphPlus.modVisualGlyph

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "print"
    ''' <summary>
    ''' Sets up a millimetre transform, draws one page, then moves
    ''' PrinterProperties.iArrPagesPointer forward and sets e.HasMorePages so the print system knows
    ''' whether to call again.
    ''' </summary>
    Private Sub pDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pDoc.PrintPage

        Dim PageBreak As Boolean = True

        Dim vgG2Printer As Graphics
        Dim Xmm, Ymm As Single
        Dim CorrectionMarginX, CorrectionMarginY As Single
        Dim LeftMargin As Single


        LeftMargin = e.PageSettings.Margins.Left
        ' Both hardware corrections are subtracted from the offsets in the manual branch and in
        ' the centred branch.
        CorrectionMarginX = getHardwareMarginXInMM()
        CorrectionMarginY = getHardwareMarginYInMM()

        vgG2Printer = e.Graphics

        ' With millimetre units, the translate offsets below are in millimetres.
        vgG2Printer.PageUnit = GraphicsUnit.Millimeter

        Dim PaperHeightMM As Single
        Dim PaperWidthMM As Single

        If PrinterProperties.Center = False Then
            ' Manual placement: with ShiftRight 10, ShiftLeft 0 and a correction of 4, the page
            ' moves 6 mm right.
            Xmm = PrinterProperties.ShiftRight - PrinterProperties.ShiftLeft - CorrectionMarginX
            Ymm = PrinterProperties.ShiftDown - PrinterProperties.ShiftUp - CorrectionMarginY
            vgG2Printer.TranslateTransform(Xmm, Ymm)
            Dim iscale As Decimal
            ' A zoom of 0 is treated as 100 and written back, so later pages of the same job also
            ' see 100; Zoom 80 gives a scale of 0.8.
            If PrinterProperties.Zoom = 0 Then PrinterProperties.Zoom = 100
            iscale = PrinterProperties.Zoom / 100
            vgG2Printer.ScaleTransform(iscale, iscale)
        ElseIf PrinterProperties.Center = True Then

            ' A format not listed leaves width and height at 0, so the centring offsets reduce to
            ' the negative hardware corrections.
            Select Case modPageFormat.Page.Format
                Case "A4"
                    PaperWidthMM = 210
                    PaperHeightMM = 297
                Case "A4Landscape"
                    PaperWidthMM = 297
                    PaperHeightMM = 210
                Case "Letter"
                    PaperWidthMM = 215.9
                    PaperHeightMM = 279.4
                Case "LetterLandscape"
                    PaperWidthMM = 279.4
                    PaperHeightMM = 215.9
            End Select

            If PrinterProperties.Zoom = 0 Then PrinterProperties.Zoom = 100
            Dim iscale As Decimal = PrinterProperties.Zoom / 100

            Dim printableWidth, printableHeight As Single

            printableWidth = PaperWidthMM * iscale
            printableHeight = PaperHeightMM * iscale

            ' Centres the scaled page on the sheet: A4 at zoom 80 gives a printable width of 168,
            ' so Xmm = 105 - 84 - correction = 21 - correction, and Ymm = 148.5 - 118.8 -
            ' correction = 29.7 - correction.
            Xmm = (PaperWidthMM / 2) - (printableWidth / 2) - CorrectionMarginX
            Ymm = (PaperHeightMM / 2) - (printableHeight / 2) - CorrectionMarginY

            vgG2Printer.TranslateTransform(Xmm, Ymm)
            vgG2Printer.ScaleTransform(iscale, iscale)
        End If

        ' Serialises the selection with pixel-to-millimetre scaling, parses that string back into
        ' print objects and draws them, always as a single page.
        If PrinterProperties.Range = 3 Then                         'selected objects
            Dim sb As New System.Text.StringBuilder
            modPrint.SelectedObjectsToString(sb, SizePixelToMM)
            modPrint.PrintstringToArrObjects("", sb.ToString)
            modPrint.PrintPageObjects(vgG2Printer)
            e.HasMorePages = False
        Else                                                        'content pages
            ' Draws the current page first; the code that follows only decides which page the next
            ' call will draw.
            modPrint.PrintPage(vgG2Printer)

            Dim iAddPages As Integer = 0

            ' Single-page layout advances one page per call. In double-page layout a page that is
            ' not the first is visited twice: on the first visit iLeftRightPage goes from 0 to 1
            ' and the pointer stays put, and on the second visit the pointer advances and the side
            ' resets to 0. Example: pointer 2 with ToPagePointer 5 is printed twice, then the
            ' pointer moves to 3.
            If PrinterProperties.DoublePage = False Then
                iAddPages = 1
            ElseIf PrinterProperties.DoublePage = True Then
                If isFirstPage(PrinterProperties.iArrPagesPointer) = False Then
                    Select Case PrinterProperties.iLeftRightPage
                        Case 0
                            PrinterProperties.iLeftRightPage = 1
                            If PrinterProperties.ToLeftRightPage = 1 Then
                                'go to right page
                            ElseIf PrinterProperties.iArrPagesPointer = PrinterProperties.ToPagePointer Then   'only one page
                                e.HasMorePages = False
                                Exit Sub
                            End If
                        Case 1
                            iAddPages = 1
                            PrinterProperties.iLeftRightPage = 0
                    End Select
                ElseIf isFirstPage(PrinterProperties.iArrPagesPointer) = True Then
                    iAddPages = 1
                    PrinterProperties.iLeftRightPage = 0
                End If
            End If
            PrinterProperties.iArrPagesPointer = PrinterProperties.iArrPagesPointer + iAddPages

            ' Once the pointer passes ToPagePointer the job ends; otherwise iArrPages is loaded
            ' from arrPagesPointer for the next call.
            If PrinterProperties.iArrPagesPointer > PrinterProperties.ToPagePointer Then
                e.HasMorePages = False

            Else
                PrinterProperties.iArrPages = arrPagesPointer(PrinterProperties.iArrPagesPointer)
                e.HasMorePages = True
            End If

            ' A single-page range ends after the first call, even if the pointer is still inside
            ' the range.
            If PrinterProperties.Range = 1 Then 'only one page
                e.HasMorePages = False
            End If
            If PrinterProperties.Range = 3 Then 'only selected objects
                e.HasMorePages = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Highest valid index of arrPagesPointer; an empty array gives -1.
    ''' </summary>
    Private Function getLastPage() As Integer
        Return arrPagesPointer.Length - 1
    End Function

    ''' <summary>
    ''' Builds a one-page preview of the current page. It serialises the editor objects, matches the
    ''' printer paper to the page format, points PrinterProperties at this page only, trims the
    ''' preview toolbar and shows the dialog modally.
    ''' </summary>
    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click

        hideFrmHieroglyphs()
        'copy editorIndex:
        PrinterProperties.iArrPagesPointer = modObjects.iArrPagesPointer

        ' Page type 0 and second pages use the first-page serialisation and data pages use the
        ' page serialisation; any other type serialises nothing here.
        Select Case getTypeOfCurrentPage(modObjects.iArrPagesPointer)
            Case 0, modPrint.vgSecondPage
                ObjectsToFirstPageString(modObjects.iArrPagesPointer)
            Case modPrint.vgDataPage
                ObjectsToPageString()
        End Select

        Dim FindPapertype As String
        Dim FindOrientation As String
        FindPapertype = ""
        FindOrientation = ""
        Select Case modPageFormat.Page.Format
            Case "A4"
                FindPapertype = "A4"
                FindOrientation = "Normal"
            Case "A4Landscape"
                FindPapertype = "A4"
                FindOrientation = "Landscape"
            Case "Letter"
                FindPapertype = "Letter"
                FindOrientation = "Normal"
            Case "LetterLandscape"
                FindPapertype = "Letter"
                FindOrientation = "Landscape"
        End Select
        Dim PapertypeOK As Boolean = False
        ' The loop never exits early, so if several sizes match by Kind name or PaperName, the
        ' last one found is the one kept.
        For Each Papersize As System.Drawing.Printing.PaperSize In pDoc.PrinterSettings.PaperSizes
            If Papersize.Kind.ToString = FindPapertype OrElse Papersize.PaperName = FindPapertype Then
                pDoc.DefaultPageSettings.PaperSize = Papersize
                PapertypeOK = True
            End If
        Next
        ' If the printer has no matching paper, an error is shown, the hieroglyph form and input
        ' focus are restored, and the preview is not opened.
        If PapertypeOK = False Then
            GeneralMessage("E02.15.01", "Papersize <" & FindPapertype & "> not defined (Printer: " & PrinterProperties.PrinterName & ")")
            showFrmHieroglyphs()
            tbInputGlyphFoot.Focus()
            Exit Sub

        End If
        Select Case FindOrientation
            Case "Normal"
                pDoc.DefaultPageSettings.Landscape = False
            Case "Landscape"
                pDoc.DefaultPageSettings.Landscape = True
        End Select

        ' CInt throws if tbCurrentPage holds text that is not a number. From and To are the same
        ' page, so the preview always shows exactly this page.
        PrinterProperties.FromUserPage = CInt(tbCurrentPage.Text)
        PrinterProperties.ToUserPage = PrinterProperties.FromUserPage

        PrinterProperties.FromPagePointer = modPageFormat.get_iArrPagesPointer(PrinterProperties.FromUserPage)
        PrinterProperties.ToPagePointer = PrinterProperties.FromPagePointer

        ' Both the starting side and the ending side come from the page's LeftRightPage; this is
        ' what drives the double-page branch in pDoc_PrintPage.
        PrinterProperties.iLeftRightPage = modPageFormat.Page.LeftRightPage
        PrinterProperties.iArrPagesPointer = PrinterProperties.FromPagePointer
        PrinterProperties.ToLeftRightPage = modPageFormat.Page.LeftRightPage

        PrinterProperties.DoublePage = modPageFormat.Page.DoublePage

        PrinterProperties.Status = modPrint.vgPrintContentPages
        PrinterProperties.PrintPreview = True
        ' The item indices refer to the built-in ToolStrip of the preview dialog; if that layout
        ' changes, the wrong buttons would be hidden or renamed.
        If TypeOf ppd.Controls.Item(1) Is ToolStrip Then
        CType(ppd.Controls.Item(1), ToolStrip).Items(0).Visible = False     'Button print
        CType(ppd.Controls.Item(1), ToolStrip).Items(2).Visible = False
        CType(ppd.Controls.Item(1), ToolStrip).Items(3).Visible = False
        CType(ppd.Controls.Item(1), ToolStrip).Items(4).Visible = False
        CType(ppd.Controls.Item(1), ToolStrip).Items(5).Visible = False     'Zoom
        CType(ppd.Controls.Item(1), ToolStrip).Items(6).Visible = False     'Zoom
        CType(ppd.Controls.Item(1), ToolStrip).Items(7).Visible = False     'Zoom
        CType(ppd.Controls.Item(1), ToolStrip).Items(9).Text = "Close"
        CType(ppd.Controls.Item(1), ToolStrip).Items(10).Visible = False    'margins
        CType(ppd.Controls.Item(1), ToolStrip).Items(11).Visible = False      'page
        Else
            ' Mono's preview has a ToolBar first; its first button prints, and printing is gated.
            CType(ppd.Controls.Item(0), ToolBar).Buttons(0).Visible = False
        End If
        ppd.FindForm.Text = "Preview"

        ' A Static local keeps its value between calls on the same form, so the dialog is doubled
        ' only on the first preview: 400x300 becomes 800x600, and later previews keep that size.
        Static bPreviewSized As Boolean
        Dim r As Rectangle
        r = ppd.Bounds

        If bPreviewSized = False Then
            ppd.Bounds = New System.Drawing.Rectangle(r.X, r.Y, r.Width * 2, r.Height * 2)
            bPreviewSized = True
        End If

        ' The first two ScreenObjects entries are saved before the modal preview and assigned back
        ' after it closes, so the editor resumes with the objects it held before the preview ran.
        Dim SaveScreenObject0, SaveScreenObject1 As arrScreenObjects
        SaveScreenObject0 = ScreenObjects(0)
        SaveScreenObject1 = ScreenObjects(1)
        ppd.ShowDialog()
        ScreenObjects(0) = SaveScreenObject0
        ScreenObjects(1) = SaveScreenObject1


        showFrmHieroglyphs()
        tbInputGlyphFoot.Focus()

    End Sub

    ''' <summary>
    ''' Converts a margin in hundredths of an inch to printer dots: 100 becomes 1 inch, then 25.4
    ''' mm, then 25.4 times SizeMMToPoints.Width divided by 100.
    ''' </summary>
    Private Function getHardMarginDots(ByVal PageSettingsMargin As Integer) As Single
        Dim iResult As Single
        iResult = CSng(PageSettingsMargin / 100)    'Calculate Inches
        iResult = CSng(iResult * 25.4)
        iResult = CSng((iResult * SizeMMToPoints.Width / 100))    'Inch * 25.4 = mm; mm * 2.83465 = dots (Postscript)
        Return iResult
    End Function


#End Region

#Region "Drawing Shapes"
    ''' <summary>
    ''' The button Text is cleared so that only the drawn shape shows. On a 40x40 button the
    ''' rectangle is (6, 12, 28, 16), leaving 6 pixels at the sides and 12 pixels above and below.
    ''' </summary>
    Private Sub btnShapesRectangle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnShapesRectangle.Paint
        Dim sPenMargin As Integer = 6        'for rectangle
        btnShapesRectangle.Text = ""

        e.Graphics.DrawRectangle(System.Drawing.Pens.Black, New Rectangle(sPenMargin, 2 * sPenMargin, btnShapesRectangle.Width - 2 * sPenMargin, btnShapesRectangle.Height - 4 * sPenMargin))

    End Sub

    ''' <summary>
    ''' The circle is round only when the button is square; each side is inset by 8 pixels.
    ''' </summary>
    Private Sub btnShapesCircle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnShapesCircle.Paint
        Dim sPenMargin As Integer = 8       'for circle
        btnShapesCircle.Text = ""

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.DrawEllipse(System.Drawing.Pens.Black, New Rectangle(sPenMargin, sPenMargin, btnShapesCircle.Width - 2 * sPenMargin, btnShapesCircle.Height - 2 * sPenMargin))

    End Sub

    ''' <summary>
    ''' The box is computed from btnShapesRectangle's size with the same 6 and 12 pixel insets, so
    ''' the ellipse icon has the rectangle icon's proportions.
    ''' </summary>
    Private Sub btnShapesEllipse_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnShapesEllipse.Paint
        Dim sPenMargin As Integer = 6
        btnShapesEllipse.Text = ""

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.DrawEllipse(System.Drawing.Pens.Black, New Rectangle(sPenMargin, 2 * sPenMargin, btnShapesRectangle.Width - 2 * sPenMargin, btnShapesRectangle.Height - 4 * sPenMargin))
    End Sub
    Private Sub btnShapesPie_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnShapesPie.Paint
        Dim sPenMargin As Integer = 7
        btnShapesPie.Text = ""

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        ' A start angle of 180 and a sweep of 180 draw the upper half of the ellipse, because GDI+
        ' measures angles clockwise from the positive x-axis with y pointing down.
        e.Graphics.DrawPie(System.Drawing.Pens.Black, New Rectangle(sPenMargin, sPenMargin + 3, btnShapesPie.Width - 2 * sPenMargin, btnShapesPie.Height - sPenMargin), 180, 180)

    End Sub
#End Region

#Region "sign"

    ''' <summary>
    ''' Changes the font size of one object by incrFontsize, with a floor of 10, and keeps the new
    ''' glyph centred on the old black box. Returns False with a beep and leaves the object
    ''' unchanged if the new box would start above y = 0.
    ''' </summary>
    Public Function DisplayNewFontSize(ByVal SelectedObjectPointer As Integer, ByVal incrFontsize As Single) As Boolean
        Dim g As Graphics = pbDraw(pbDrawIndex).CreateGraphics
        Dim FontName As String
        Dim iFontname As Int16
        Dim FontIndex As Int16
        Dim Glyph As Integer
        Dim Fontsize As Single
        Dim oldGlyphMetric As RectangleF
        Dim rectBlackBox As RectangleF
        Dim origin As PointF
        Dim rectBoundingRect As RectangleF
        Dim NEWmarginLeft, NEWmarginTop As Single
        Dim iFootObject As Integer

        With ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer)
            iFontname = .iFontName
            Glyph = .Glyph
            Fontsize = .FontSize + incrFontsize
            If Fontsize < 10 Then Fontsize = 10
            iFootObject = Glyph
            ' An object whose Text3 begins with "CF" takes its font name from Text2; in that case
            ' FontIndex keeps its default of 0, and that value is what gets stored in .iFontName.
            If Mid(.Text3, 1, 2) = "CF" Then
                FontName = .Text2
            Else
                FontIndex = iFontname
                FontName = arrFontNames(iFontname).FontName
            End If
            rectBlackBox = .BlackBox
            oldGlyphMetric = modGlyphMetric.getGlyphMetric(FontName, Fontsize, Glyph, .Angle, .Mirror)
            NEWmarginLeft = oldGlyphMetric.Width / 2 - rectBlackBox.Width / 2
            NEWmarginTop = oldGlyphMetric.Height / 2 - rectBlackBox.Height / 2
            ' First aligns the new glyph's left edge and bottom edge with the old black box, using
            ' GlyphPosition as the base for the black box offsets.
            origin.X = .GlyphPosition.X + rectBlackBox.X - oldGlyphMetric.X
            origin.Y = .GlyphPosition.Y + rectBlackBox.Y + rectBlackBox.Height - oldGlyphMetric.Y - oldGlyphMetric.Height
            rectBoundingRect.X = origin.X + oldGlyphMetric.X
            rectBoundingRect.Y = origin.Y + oldGlyphMetric.Y

            ' Then shifts by half the size change to centre it: growing a 20x20 box to 30x30 gives
            ' margins of 5, so the box moves 5 left, and its top ends up 5 above the old top (old
            ' top + 20 - 30 + 5).
            origin.X = origin.X - NEWmarginLeft
            origin.Y = origin.Y + NEWmarginTop
            rectBoundingRect.X = rectBoundingRect.X - NEWmarginLeft
            rectBoundingRect.Y = rectBoundingRect.Y + NEWmarginTop

            rectBoundingRect.Width = oldGlyphMetric.Width
            rectBoundingRect.Height = oldGlyphMetric.Height
            ' The off-page test uses the box before rotation; any rotation is applied only after
            ' the object has been accepted.
            If rectBoundingRect.Y < 0 Then
                Beep()
                g.Dispose()
                Return False
            End If
            .Glyph = Glyph
            .iFontName = FontIndex
            .FontSize = Fontsize
            ' The new metric becomes the black box, so the next resize measures from this size.
            .BlackBox = oldGlyphMetric                ' Old GlyphMetrix 20060722
            .GlyphPosition = origin
            .BoundingRectangle = rectBoundingRect
            If .Angle <> 0 Then
                .BoundingRectangle = modCurveBounds.getBoundsRotatedRectangle(.BoundingRectangle, .Angle)
            End If
            ' Keeps the drag handle rectangle in step with the object's new bounds.
            DragObjects(pbDrawIndex).Objects(1).Rectangle = .BoundingRectangle
        End With
        g.Dispose()
        Return True

    End Function
    ''' <summary>
    ''' Replaces the glyph, font and size of the first selected object. The new glyph keeps the old
    ''' black box's left edge and bottom edge, with no centring; the same off-page check and rotated
    ''' bounds apply as in DisplayNewFontSize.
    ''' </summary>
    Public Function DisplayNewSign(ByVal iFontName As Int16, ByVal newFontsize As Single, ByVal Glyph As Integer) As Boolean

        Dim g As Graphics = pbDraw(pbDrawIndex).CreateGraphics
        Dim FontName As String
        Dim FontIndex As Int16
        Dim oldGlyphMetric As RectangleF
        Dim iFootObject As Integer
        Dim rectBlackBox As RectangleF
        Dim origin As PointF
        Dim rectBoundingRect As RectangleF


        Dim SelectedObjectPointer As Integer
        SelectedObjectPointer = SelectedObjects.Pointer(0)
        With ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer)


            iFootObject = Glyph
            If Mid(.Text3, 1, 2) = "CF" Then
                FontName = .Text2
            Else
                FontIndex = iFontName
                FontName = arrFontNames(iFontName).FontName
            End If
            rectBlackBox = .BlackBox
            oldGlyphMetric = modGlyphMetric.getGlyphMetric(FontName, newFontsize, Glyph, .Angle, .Mirror)

            origin.X = .GlyphPosition.X + rectBlackBox.X - oldGlyphMetric.X
            origin.Y = .GlyphPosition.Y + rectBlackBox.Y + rectBlackBox.Height - oldGlyphMetric.Y - oldGlyphMetric.Height

            rectBoundingRect.X = origin.X + oldGlyphMetric.X
            rectBoundingRect.Y = origin.Y + oldGlyphMetric.Y
            rectBoundingRect.Width = oldGlyphMetric.Width
            rectBoundingRect.Height = oldGlyphMetric.Height
            If rectBoundingRect.Y < 0 Then
                Beep()
                g.Dispose()
                Return False
            End If
            .Glyph = Glyph
            .iFontName = FontIndex
            .FontSize = newFontsize
            .BlackBox = oldGlyphMetric                ' Old GlyphMetrix 20060722
            .GlyphPosition = origin
            .BoundingRectangle = rectBoundingRect
            If .Angle <> 0 Then
                .BoundingRectangle = modCurveBounds.getBoundsRotatedRectangle(.BoundingRectangle, .Angle)
            End If

            DragObjects(pbDrawIndex).Objects(1).Rectangle = .BoundingRectangle

        End With
        g.Dispose()
        Return True
    End Function
#End Region

#Region "Footer"
    ''' <summary>
    ''' Invalidate only queues a repaint, so the repaint runs after State has already become -1.
    ''' </summary>
    Private Sub btnResetPageCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetPageCounter.Click
        If PageCounter.State = 0 Then
            pbDraw(0).Invalidate()
            If modPageFormat.Page.DoublePage = True Then
                ' In double-page layout the second canvas is placed directly right of the first
                ' before it is redrawn; every handler below repeats this step.
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
        End If
        PageCounter.State = -1
        tbInputGlyphFoot.Focus()
    End Sub
    Private Sub btnPageCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageCount.Click
        ' Exits when State is already 0, so clicking again adds no empty undo step.
        If PageCounter.State = 0 Then Exit Sub
        PageCounterToStackBeforeEdit(10004)
        PageCounter.State = 0
        CalculatePageCounterFormat()
        pbDraw(0).Invalidate()
        If modPageFormat.Page.DoublePage = True Then
            pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
            pbDraw(1).Invalidate()
        End If
        txtPageCounterPositionY.Text = CInt(PageCounter.rectPageCounterLeft.Y).ToString
        PageCounterToStackAfterEdit(10004)
        modObjects.FileSaved = False
        tbInputGlyphFoot.Focus()

    End Sub
    ''' <summary>
    ''' setFontStyle refills the style combo for the chosen font, and the stored style is then taken
    ''' from that combo's current text.
    ''' </summary>
    Private Sub cbPagecountFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPagecountFont.SelectedIndexChanged
        PageCounterToStackBeforeEdit(10004)
        setFontStyle(cbPagecountFont.Text, cbPagecountFontStyle)
        PageCounter.FontName = cbPagecountFont.Text
        PageCounter.FontStyle = getFontstyle(cbPagecountFontStyle.Text).ToString
        CalculatePageCounterFormat()
        pbPreViewPagecount.Invalidate()
        If PageCounter.State = 0 Then
            pbDraw(0).Invalidate()
            If modPageFormat.Page.DoublePage = True Then
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
            modObjects.FileSaved = False

        End If
        PageCounterToStackAfterEdit(10004)

    End Sub
    Private Sub cbPagecountFontSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPagecountFontSize.SelectedIndexChanged

        ' SuppressEvent is a one-shot flag: the first event after it is set is swallowed and the
        ' flag is cleared. CInt throws on non-numeric size text.
        If SuppressEvent = True Then
            SuppressEvent = False
            Exit Sub
        End If

        PageCounterToStackBeforeEdit(10004)
        PageCounter.FontSize = CInt(cbPagecountFontSize.Text)
        CalculatePageCounterFormat()
        pbPreViewPagecount.Invalidate()
        ' The canvases are redrawn and the file marked unsaved only when State is 0; otherwise
        ' just the small preview is repainted.
        If PageCounter.State = 0 Then
            pbDraw(0).Invalidate()
            If modPageFormat.Page.DoublePage = True Then
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
            modObjects.FileSaved = False
        End If
        PageCounterToStackAfterEdit(10004)

    End Sub
    Private Sub cbPagecountFontStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPagecountFontStyle.SelectedIndexChanged
        PageCounterToStackBeforeEdit(10004)
        PageCounter.FontStyle = cbPagecountFontStyle.Text
        CalculatePageCounterFormat()
        pbPreViewPagecount.Invalidate()
        If PageCounter.State = 0 Then
            pbDraw(0).Invalidate()
            If modPageFormat.Page.DoublePage = True Then
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
            modObjects.FileSaved = False
        End If
        PageCounterToStackAfterEdit(10004)

    End Sub
    Private Sub cbPagecountAlignment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPagecountAlignment.SelectedIndexChanged
        PageCounterToStackBeforeEdit(10004)
        PageCounter.Alignment = cbPagecountAlignment.Text

        CalculatePageCounterFormat()
        If PageCounter.State = 0 Then
            pbDraw(0).Invalidate()
            If modPageFormat.Page.DoublePage = True Then
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
            modObjects.FileSaved = False
        End If
        PageCounterToStackAfterEdit(10004)

    End Sub
    ''' <summary>
    ''' Validating runs when the box loses focus; e.Cancel is never set, so focus always moves on.
    ''' </summary>
    Private Sub tbPagecountFormatLeft_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbPagecountFormatLeft.Validating
        PageCounterToStackBeforeEdit(10004)
        PageCounter.FormatLeft = tbPagecountFormatLeft.Text

        CalculatePageCounterFormat()
        pbPreViewPagecount.Invalidate()
        If PageCounter.State = 0 Then
            pbDraw(0).Invalidate()
            If modPageFormat.Page.DoublePage = True Then
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
            modObjects.FileSaved = False
        End If
        PageCounterToStackAfterEdit(10004)

    End Sub
    Private Sub tbPagecountFormatRight_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbPagecountFormatRight.Validating
        PageCounterToStackBeforeEdit(10004)
        PageCounter.FormatRight = tbPagecountFormatRight.Text
        CalculatePageCounterFormat()
        pbPreViewPagecount.Invalidate()
        If PageCounter.State = 0 Then
            pbDraw(0).Invalidate()
            If modPageFormat.Page.DoublePage = True Then
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
            modObjects.FileSaved = False
        End If
        PageCounterToStackAfterEdit(10004)

    End Sub
    ''' <summary>
    ''' The spinner value is read on mouse-up, after the arrow click has changed it; KeyDown below
    ''' discards every key press, so the value can only change through the mouse. Afterwards the
    ''' object selection and rotation pointers are cleared to -1.
    ''' </summary>
    Private Sub nudPagecountInitialPagenumber_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nudPagecountInitialPagenumber.MouseUp
        PageCounterToStackBeforeEdit(10004)
        SetInitialPageNumber(CInt(nudPagecountInitialPagenumber.Text))
        PageCounterToStackAfterEdit(10004)

        If PageCounter.State = 0 Then
            pbDraw(0).Invalidate()
            If modPageFormat.Page.DoublePage = True Then
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
            modObjects.FileSaved = False
        End If

        modObjects.SelectedObjects.Pointer(0) = -1
        modObjects.SelectedObjects.RotatePointer = -1
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub nudPagecountInitialPagenumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPagecountInitialPagenumber.KeyDown
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' After the counter is recalculated, the current page box and the page-range label are
    ''' refreshed, because the user page numbers are computed from the initial page number.
    ''' </summary>
    Public Sub SetInitialPageNumber(ByVal InitialPageNumber As Integer)

        PageCounter.InitialPageNumber = InitialPageNumber
        CalculatePageCounterFormat()
        pbPreViewPagecount.Invalidate()

        If PageCounter.State = 0 Then
            pbDraw(0).Invalidate()
            If modPageFormat.Page.DoublePage = True Then
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
            modObjects.FileSaved = False
        End If
        tbCurrentPage.Text = modPageFormat.getUserPageNumberFromArrPagesPointer(modObjects.iArrPagesPointer)
        lblPageCounter.Text = modPageFormat.getFirstToLastPageNumber

    End Sub

    Private Sub btnPageCounterUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageCounterUp.Click
        PageCounterToStackBeforeEdit(10004)
        ' Only the left rectangle's Y is tested, and all three rectangles move together so they
        ' stay level. Moves 2 pixels while Y is above 4: for example 6 becomes 4, and then the
        ' button has no effect.
        If PageCounter.rectPageCounterLeft.Y > 4 Then
            PageCounter.rectPageCounterLeft.Y = PageCounter.rectPageCounterLeft.Y - 2
            PageCounter.rectPageCounterMiddle.Y = PageCounter.rectPageCounterMiddle.Y - 2
            PageCounter.rectPageCounterRight.Y = PageCounter.rectPageCounterRight.Y - 2
        End If
        txtPageCounterPositionY.Text = CInt(PageCounter.rectPageCounterLeft.Y).ToString
        If PageCounter.State = 0 Then
            pbDraw(0).Invalidate()
            If modPageFormat.Page.DoublePage = True Then
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
            modObjects.FileSaved = False
        End If
        tbInputGlyphFoot.Focus()
        PageCounterToStackAfterEdit(10004)

    End Sub
    Private Sub btnPageCounterDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageCounterDown.Click
        PageCounterToStackBeforeEdit(10004)
        ' Moves down 2 pixels only while the counter's bottom is above the top margin converted to
        ' pixels. With a margin of 80 pixels and a height of 10, Y = 68 moves to 70, and after
        ' that the button has no effect.
        If PageCounter.rectPageCounterLeft.Y + PageCounter.rectPageCounterLeft.Height < modPageFormat.Page.MarginTopMM * SizeMMToPixel.Height Then
            PageCounter.rectPageCounterLeft.Y = PageCounter.rectPageCounterLeft.Y + 2
            PageCounter.rectPageCounterMiddle.Y = PageCounter.rectPageCounterMiddle.Y + 2
            PageCounter.rectPageCounterRight.Y = PageCounter.rectPageCounterRight.Y + 2
            txtPageCounterPositionY.Text = CInt(PageCounter.rectPageCounterLeft.Y).ToString
        End If

        ' Unlike the other handlers, this one redraws and marks the file unsaved whatever the
        ' value of State.
        pbDraw(0).Invalidate()
        If modPageFormat.Page.DoublePage = True Then
            pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
            pbDraw(1).Invalidate()
        End If
        modObjects.FileSaved = False
        tbInputGlyphFoot.Focus()
        PageCounterToStackAfterEdit(10004)

    End Sub

#End Region


End Class
