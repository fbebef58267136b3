' Edits the page setup of the drawing document in a dialog with sections for page format, margins,
' row/column guides, grid, background and writing direction. On load, newPage is taken from the
' global Page, and every control is filled from Page while SuppressEvents is True, so the guarded
' change handlers do not write back during that fill. User edits go into newPage, tempGlyph,
' tempGuidesOrientation or the controls themselves. Nothing reaches Page or Glyph until one of the
' Apply buttons copies its section across and calls frmVisualGlyph and the shared drawing routines
' to rebuild and redraw. Each Cancel button only sets Cancel and hides the form, leaving Page
' untouched. Option Compare Text makes the string tests on page formats and on the Yes/No flag
' case-insensitive.
Option Compare Text
#Region "Imports"
Imports System.Drawing.Drawing2D.Matrix
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Drawing2D.PathGradientBrush
Imports System.Drawing.Printing
#End Region

Public Class frmPageFormat
    ''' <summary>
    ''' Starts True, is cleared by Load and is set again by every Cancel button; no Apply button
    ''' changes it.
    ''' </summary>
    Public Cancel As Boolean = True
    ''' <summary>
    ''' Receives the colour picked in btnPageColor_Click; the background Apply step reads the colour
    ''' from lblPageColor instead.
    ''' </summary>
    Public ScreenPageColor As Color

    Public BackgroundImagePath As String = ""
    ''' <summary>
    ''' Holds "Yes" or "No"; setImage and btnApplyBackgroundImage_Click act only on those two
    ''' strings, matched without regard to case.
    ''' </summary>
    Public BackgroundImageVisible As String = "No"

    Public penGrid As New Pen(Brushes.Khaki)
    ''' <summary>
    ''' Background of the page-format rectangles that are not selected; the selected one is painted
    ''' in the page colour.
    ''' </summary>
    Private ColorInactive As Color = Color.FromArgb(240, 240, 240)
    ''' <summary>
    ''' True until the end of Load, so the margin, margin-type and first-pages handlers ignore the
    ''' changes Load makes to their controls; the chkSnapToGrid, chkFitToPage and rbImageShow
    ''' handlers do not check it.
    ''' </summary>
    Private SuppressEvents As Boolean = True
    ''' <summary>
    ''' Writing direction chosen on the form but not yet applied; btnApplyGuides_Click copies it
    ''' into Glyph.
    ''' </summary>
    Private tempGlyph As tempStructGlyph
    ''' <summary>
    ''' 0 for direction codes 10 and 11 and 1 for codes 12 to 15; written to Page.GuidesOrientation
    ''' on apply.
    ''' </summary>
    Private tempGuidesOrientation As Integer
    Private tempMirror As Boolean
    ''' <summary>
    ''' Working set of page settings edited by the form; Load starts it from Page, and the Apply
    ''' buttons copy its fields into Page.
    ''' </summary>
    Private newPage As structPage

#Region "Form Pages"
#Region "Load"
    Private Sub frmPageFormat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' newPage must be set before the set* calls, because setLabelsPageFormat and
        ' setCheckBoxesFirstPages read newPage.Color and newPage.DoublePage.
        newPage = Page
        Cancel = False
        setLabelsPageFormat() 'Pagesize A4, A4Landscape, Letter, LetterLandscape  
        setCheckBoxesFirstPages() ' No One Two Pages
        setMargins()
        InitializeWritingDirection()
        setGuideLines()
        setGrid()
        lblPageColor.BackColor = Page.Color
        btnRowColGuidesColor.BackColor = Page.RowColGuidesColor
        setImage()
        ' Only from here on do the guarded change handlers write user edits into newPage.
        SuppressEvents = False
    End Sub
#End Region
#Region "KeyDown"
    Private Sub frmPageFormat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 opens help topic 1 through frmVisualGlyph; F3 passes this form to FormToClipboard.
        Select Case e.KeyCode
            Case Keys.F1 : frmVisualGlyph.ShowHelp(1)
            Case Keys.F3 : FormToClipboard(Me)
        End Select
    End Sub
#End Region

#Region "Page Format A4, A4Landscape, Letter, LetterLandscape"
#Region "setCheckBoxesFirstPages"
    Private Sub setCheckBoxesFirstPages()
        ' Every call starts from "no unformatted first pages" and then restores the stored count
        ' if the mode allows it. A single page allows 0 or 2 first pages and a double page allows
        ' 0 or 1, so the radio that does not fit is disabled. Example: DoublePage False with
        ' NumberOfFirstPages 2 checks the two-pages radio, while DoublePage True with 2 stays on
        ' none.
        rbNoPageUnformatted.Checked = True
        Select Case newPage.DoublePage
            Case False
                rbOnePageUnformatted.Enabled = False
                rbTwoPagesUnformatted.Enabled = True
                If Page.NumberOfFirstPages = 2 Then rbTwoPagesUnformatted.Checked = True
            Case True
                rbOnePageUnformatted.Enabled = True
                rbTwoPagesUnformatted.Enabled = False
                If Page.NumberOfFirstPages = 1 Then rbOnePageUnformatted.Checked = True
        End Select
    End Sub
#End Region
#Region "setLabelsPageFormat"
    Private Sub setLabelsPageFormat() 'Pagesize A4, A4Landscape, Letter, LetterLandscape
        ' Clears all eight rectangles first, then paints the current format in the page colour.
        ' Only A4 and Letter have left/right rectangles, so a double-page A4Landscape or
        ' LetterLandscape, or an unknown format string, leaves none highlighted and newPage.Format
        ' unchanged.
        resetRectPages() : Dim PageFormat As String
        If Page.DoublePage = False Then
            PageFormat = Page.Format
            If PageFormat = "A4" Then rectA4.BackColor = newPage.Color : newPage.Format = "A4"
            If PageFormat = "A4Landscape" Then rectA4Landscape.BackColor = newPage.Color : newPage.Format = "A4Landscape"
            If PageFormat = "Letter" Then rectLetter.BackColor = newPage.Color : newPage.Format = "Letter"
            If PageFormat = "LetterLandscape" Then rectLetterLandscape.BackColor = newPage.Color : newPage.Format = "LetterLandscape"
        ElseIf Page.DoublePage = True Then
            PageFormat = Page.Format
            If PageFormat = "A4" Then rectA4Left.BackColor = newPage.Color : rectA4Right.BackColor = newPage.Color : newPage.Format = "A4"
            If PageFormat = "Letter" Then rectLetterLeft.BackColor = newPage.Color : rectLetterRight.BackColor = newPage.Color : newPage.Format = "Letter"
        End If
    End Sub
#End Region
#End Region
#Region "Page Format A4 TwoPages"
    ''' <summary>
    ''' Clicking either half of the A4 pair selects A4 as a double page; TwoPagesSelected then
    ''' adjusts the first-pages radios to the new mode.
    ''' </summary>
    Private Sub rectA4LeftRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rectA4Left.Click, rectA4Right.Click
        newPage.Format = "A4" : newPage.DoublePage = True
        resetRectPages() : rectA4Left.BackColor = newPage.Color : rectA4Right.BackColor = newPage.Color
        TwoPagesSelected()
    End Sub
#End Region
#Region "Page Format A4 OnePage"
    ''' <summary>
    ''' This handler and the other single-page rectangle handlers set Format, clear DoublePage,
    ''' repaint their one rectangle and let OnePageSelected fix the first-pages radios.
    ''' </summary>
    Private Sub rectA4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rectA4.Click
        newPage.Format = "A4" : newPage.DoublePage = False
        resetRectPages() : rectA4.BackColor = newPage.Color
        OnePageSelected()
    End Sub
#End Region
#Region "Page Format A4Landscape OnePage"
    Private Sub rectA4Landscape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rectA4Landscape.Click
        newPage.Format = "A4Landscape" : newPage.DoublePage = False
        resetRectPages() : rectA4Landscape.BackColor = newPage.Color
        OnePageSelected()
    End Sub
#End Region
#End Region
#Region "Page Format Letter TwoPages"
#Region "Page Format LetterRightLeft TwoPages"
    ''' <summary>
    ''' Same as the A4 pair, for Letter as a double page.
    ''' </summary>
    Private Sub rectLetterLeftRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rectLetterLeft.Click, rectLetterRight.Click
        newPage.Format = "Letter" : newPage.DoublePage = True
        resetRectPages() : rectLetterLeft.BackColor = newPage.Color : rectLetterRight.BackColor = newPage.Color
        TwoPagesSelected()
    End Sub
#End Region
#End Region
#Region "Page Format Letter OnePage"
    Private Sub rectLetter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rectLetter.Click
        newPage.Format = "Letter" : newPage.DoublePage = False
        resetRectPages() : rectLetter.BackColor = newPage.Color
        OnePageSelected()
    End Sub
#End Region
#Region "Page Format LetterLandscape OnePage"
    Private Sub rectLetterLandscape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rectLetterLandscape.Click
        newPage.Format = "LetterLandscape" : newPage.DoublePage = False
        resetRectPages() : rectLetterLandscape.BackColor = newPage.Color
        OnePageSelected()
    End Sub
#End Region
#Region "One Or Two One Page Selected"
    ''' <summary>
    ''' The radios are reset only when the chosen mode differs from the applied Page.DoublePage;
    ''' when the two match, they are left as the user set them. The reset checks "none", which after
    ''' Load sets newPage.NumberOfFirstPages to 0, and enables only the two-pages option, the only
    ''' non-zero count allowed for single pages.
    ''' </summary>
    Private Sub OnePageSelected()
        Select Case newPage.DoublePage = Page.DoublePage
            Case True
            Case False
                rbNoPageUnformatted.Checked = True
                rbOnePageUnformatted.Enabled = False
                rbTwoPagesUnformatted.Enabled = True
        End Select
    End Sub
    ''' <summary>
    ''' Counterpart for double pages: after a mode change, only the one-page option becomes
    ''' available, matching the 0 or 1 first pages that setNumericUpDownProperties handles.
    ''' </summary>
    Private Sub TwoPagesSelected()
        Select Case newPage.DoublePage = Page.DoublePage
            Case True
            Case False
                rbNoPageUnformatted.Checked = True
                rbOnePageUnformatted.Enabled = True
                rbTwoPagesUnformatted.Enabled = False
        End Select
    End Sub
#End Region
#Region "Page Margins"
#Region "setMargins"
    Private Sub setMargins()
        ' Assigning NumericUpDown.Value outside its Minimum..Maximum throws
        ' ArgumentOutOfRangeException, so stored margins must fit these controls' ranges;
        ' SuppressEvents is still True, so these assignments leave newPage alone.
        nudLeft.Value = CDec(Page.MarginLeftMM)
        nudTop.Value = CDec(Page.MarginTopMM)
        nudRight.Value = CDec(Page.MarginRightMM)
        nudBottom.Value = CDec(Page.MarginBottomMM)
        ' MarginType codes are -1 none (frame colour Transparent), 2 guide line and 1 solid; any
        ' other value checks no radio and keeps newPage.PageFrameColor as taken from Page.
        Select Case Page.MarginType
            Case -1 : rbMarginsNone.Checked = True : newPage.PageFrameColor = Color.Transparent
            Case 2 : rbMarginsGuideLine.Checked = True : newPage.PageFrameColor = Page.PageFrameColor
            Case 1 : rbMarginsSolid.Checked = True : newPage.PageFrameColor = Page.PageFrameColor
        End Select
    End Sub
#End Region
#End Region
#Region "Guides Outside Margins"

#Region "setGuides"
    Private Sub setGuideLines()
        btnRowColGuidesColor.BackColor = Page.RowColGuidesColor
        ' GuidesType uses different codes from MarginType: -1 none, 1 guide line, 0 solid.
        Select Case Page.GuidesType
            Case -1 : rbBorderTypeNone.Checked = True
            Case 1 : rbBorderTypeGuideLine.Checked = True
            Case 0 : rbBorderTypeSolid.Checked = True
        End Select
        nudRowsColums.Value = CDec(Page.GuidesNumberOfRows)
        nudHeightOrWidth.Value = CDec(Page.GuidesHeightOrWidth)
        chkFitToPage.Checked = Page.GuidesFitToPage
        ' With fit to page, the height/width value is not used, so its input is disabled;
        ' chkFitToPage_CheckStateChanged keeps the same rule for later clicks.
        Select Case Page.GuidesFitToPage
            Case False : nudHeightOrWidth.Enabled = True
            Case True : nudHeightOrWidth.Enabled = False
        End Select
    End Sub
#End Region
#End Region
#Region "Grid"

    Private Sub setGrid()
        lblGridWidth.Text = "Grid Width: " & Page.GridWidth
        ' TrackBar.Value outside Minimum..Maximum throws ArgumentOutOfRangeException, so a stored
        ' GridWidth must fit the track bar's range.
        tbGrid.Value = Page.GridWidth
        chkShowGrid.Checked = Page.ShowGrid
        chkSnapToGrid.Checked = Page.SnapToGrid
    End Sub
#End Region
#Region "setImage"
    Private Sub setImage()
        ' Any value other than Yes or No leaves the radio in its designer state.
        Select Case BackgroundImageVisible
            Case "Yes" : rbImageShow.Checked = True
            Case "No" : rbImageShow.Checked = False
        End Select
    End Sub
#End Region

#Region "Common Functions"
#Region "frmPageFormat"

#Region "ResetRectPages"
    Private Sub resetRectPages()
        rectA4.BackColor = ColorInactive
        rectA4Landscape.BackColor = ColorInactive
        rectA4Left.BackColor = ColorInactive
        rectA4Right.BackColor = ColorInactive
        rectLetter.BackColor = ColorInactive
        rectLetterLandscape.BackColor = ColorInactive
        rectLetterLeft.BackColor = ColorInactive
        rectLetterRight.BackColor = ColorInactive
    End Sub
#End Region
#Region "btnApplyPageFormat_Click"
    ''' <summary>
    ''' Applies the page-format section. DoublePage and the frame colour are written before
    ''' ResetPage and SaveOldPage run, while margins, format and first-page count are written after
    ''' them. index starts at the current page and falls back to page 0 when the format or the
    ''' first-page count changes; the main view is then sent to that page with its cursors reset.
    ''' </summary>
    Private Sub btnApplyPageFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyPageFormat.Click
        ' DoublePage is written here, so the change is recorded first for the row/column reset
        ' further down.
        Dim doublePageChanged As Boolean = Page.DoublePage <> newPage.DoublePage
        Page.DoublePage = newPage.DoublePage
        Page.PageFrameColor = newPage.PageFrameColor
        frmVisualGlyph.ResetPage()
        frmVisualGlyph.SaveOldPage()
        If Page.MarginType <> newPage.MarginType Then Page.MarginType = newPage.MarginType

        Page.MarginLeftMM = newPage.MarginLeftMM
        Page.MarginRightMM = newPage.MarginRightMM
        Page.MarginTopMM = newPage.MarginTopMM
        Page.MarginBottomMM = newPage.MarginBottomMM
        Dim index As Integer = iArrPagesPointer
        ' On a format change, the page size is looked up from newPage.Format and passed to the
        ' paper and rulers, and the view returns to 100 % zoom; Page.Format still holds the old
        ' format during these calls and is updated just after.
        If Page.Format <> newPage.Format Then
            index = 0
            PageSizeMM = getPageSizeMM(newPage.Format)
            setPbDrawPaperSize(PageSizeMM)
            SetRulerSizes()
            frmVisualGlyph.Zoom100()
        End If
        Page.Format = newPage.Format
        ' AddDeleteFirstPages receives the old and the new count, so Page.NumberOfFirstPages must
        ' still hold the old count at this call. Example: going from 0 to 2 passes (0, 2) and then
        ' stores 2.
        If Page.NumberOfFirstPages <> newPage.NumberOfFirstPages Then
            frmVisualGlyph.AddDeleteFirstPages(Page.NumberOfFirstPages, newPage.NumberOfFirstPages)
            Page.NumberOfFirstPages = newPage.NumberOfFirstPages
            index = 0
        End If
        ' Both row/column indexes restart at 1 when the page mode changed; the DoublePage write
        ' repeats the assignment made earlier in this method.
        If doublePageChanged Then
            Page.DoublePage = newPage.DoublePage : RowColIndex01(0) = 1 : RowColIndex01(1) = 1
        End If

        ' SuppressEventSetCursor is raised only around this one assignment, the same guard
        ' btnApplyGuides_Click uses when it sets the cursor spinner.
        frmVisualGlyph.SuppressEventSetCursor = True
        frmVisualGlyph.nudSetCursor.Value = 1
        frmVisualGlyph.SuppressEventSetCursor = False
        ' Drawing continues on draw area 0; the cursors of areas 0 and 1 are then moved to the
        ' line start, and the red cursor goes to area 0.
        pbDrawIndex = 0
        With frmVisualGlyph
            .CalculatePageCounterFormat()
            setNumericUpDownProperties() ' Startpage Increment
            .GotoPage(index)
            FormatCursor()
            SetCursorToLineBegin(0, -1)
            setRedCursor(0)
            SetCursorToLineBegin(1, -1)
        End With
        frmVisualGlyph.pnlWritingArea.HorizontalScroll.Value = 0
        ' Marks the document as changed since the last save.
        FileSaved = False
    End Sub
#End Region
#Region "setNumericUpDownProperties"
    ''' <summary>
    ''' Sets the start value and step of the main form's initial page-number spinner and
    ''' PageCounter.InitialPageNumber from newPage. Single pages count 1, 2, 3. Double pages step by
    ''' 2: with no unformatted first page, numbering starts at 2 (2, 4, 6), and with one it starts
    ''' at 1 (1, 3, 5). A double page with any other first-page count leaves both unchanged.
    ''' </summary>
    Private Sub setNumericUpDownProperties()
        frmVisualGlyph.SuppressEvent = True
        With frmVisualGlyph.nudPagecountInitialPagenumber
            Select Case newPage.DoublePage
                Case False
                    PageCounter.InitialPageNumber = 1
                    ' Minimum is set before Value because NumericUpDown throws when Value is set
                    ' below the current Minimum; lowering Minimum first lets Value drop to 1.
                    .Minimum = 1 : .Increment = 1 : .Value = 1
                Case True
                    Select Case newPage.NumberOfFirstPages
                        Case 0
                            .Minimum = 2 : .Increment = 2 : .Value = 2
                            PageCounter.InitialPageNumber = 2
                        Case 1
                            .Minimum = 1 : .Increment = 2 : .Value = 1
                            PageCounter.InitialPageNumber = 1

                    End Select
            End Select

        End With
        frmVisualGlyph.SuppressEvent = False
        ' Repaints the page-count preview with the new start values.
        frmVisualGlyph.pbPreViewPagecount.Invalidate()
    End Sub
#End Region

#End Region
    ''' <summary>
    ''' Same rule as in setGuideLines: the height/width can be edited only when the guides are not
    ''' fitted to the page.
    ''' </summary>
    Private Sub chkFitToPage_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFitToPage.CheckStateChanged
        Select Case chkFitToPage.Checked
            Case False : nudHeightOrWidth.Enabled = True
            Case True : nudHeightOrWidth.Enabled = False
        End Select
    End Sub
#End Region

#Region "Rows / Colums"
    ''' <summary>
    ''' Shows frmColor seeded with the current guide colour. A cancelled dialog changes nothing;
    ''' otherwise the colour is stored on the button and in newPage. frmColor is disposed on both
    ''' paths.
    ''' </summary>
    Private Sub btnSelectGuidesColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectGuidesSolidColor.Click
        frmColor.CurrentColor = btnRowColGuidesColor.BackColor
        frmColor.ForeBackGroundColor = "BackGround"
        frmColor.ShowDialog()
        If frmColor.Cancel = True Then
            frmColor.Dispose()
            Exit Sub
        End If
        btnRowColGuidesColor.BackColor = frmColor.CurrentColor
        newPage.RowColGuidesColor = frmColor.CurrentColor
        frmColor.Dispose()

    End Sub

    ''' <summary>
    ''' Applies the guides section together with the staged writing direction. Guide type, colour,
    ''' fit flag, height/width and row count go to Page; tempGlyph and tempGuidesOrientation go to
    ''' Glyph and Page. The cursor is then placed at the first or last row and the main view is
    ''' redrawn.
    ''' </summary>
    Private Sub btnApplyGuides_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyGuides.Click
        ' This first colour is replaced below whenever one of the three guide radios is checked:
        ' the button colour for solid or guide-line guides, and Transparent for none.
        Page.RowColGuidesColor = newPage.RowColGuidesColor
        ' CreateNewBmp is set on both entries, as the grid and background Apply handlers also do,
        ' before DrawScreenBackGround runs.
        bmp(0).CreateNewBmp = True
        bmp(1).CreateNewBmp = True
        Dim count As Integer
        ' Select Case True takes the first checked radio; with none checked, GuidesType and the
        ' colour keep their earlier values.
        Select Case True
            Case rbBorderTypeSolid.Checked = True
                Page.GuidesType = 0
                Page.RowColGuidesColor = btnRowColGuidesColor.BackColor
            Case rbBorderTypeGuideLine.Checked = True
                Page.GuidesType = 1
                Page.RowColGuidesColor = btnRowColGuidesColor.BackColor
            Case rbBorderTypeNone.Checked = True
                Page.GuidesType = -1
                Page.RowColGuidesColor = Color.Transparent
        End Select
        Select Case chkFitToPage.Checked
            Case False : Page.GuidesFitToPage = False
            Case True : Page.GuidesFitToPage = True
        End Select

        count = CInt(nudRowsColums.Value)
        Page.GuidesHeightOrWidth = CInt(nudHeightOrWidth.Value)
        ' CalculatePageGuides runs only when the row count changes, and before
        ' Page.GuidesNumberOfRows is updated, so Page still holds the old count next to the new
        ' count passed in.
        If Page.GuidesNumberOfRows <> count Then
            Dim index As Integer = getTypeOfCurrentPage(iArrPagesPointer)
            CalculatePageGuides(count)
        End If
        Page.GuidesNumberOfRows = count
        ' The staged direction replaces Glyph's writing direction, mirror and rotation even when
        ' no direction button was clicked, because Load filled tempGlyph through the direction
        ' presets.
        Glyph.DefinedWritingDirection = tempGlyph.DefinedWritingDirection
        Glyph.CurrentWritingDirection = tempGlyph.CurrentWritingDirection
        Glyph.Mirror = tempGlyph.Mirror
        Glyph.RotationAngle = tempGlyph.RotationAngle
        setButtonMirror()
        Page.GuidesOrientation = tempGuidesOrientation
        ' The cursor row/column starts at 1, except for direction codes 13 and 14, which start at
        ' the last row. Example: 12 rows with code 13 puts both indexes at 12.
        RowColIndex01(0) = 1 : RowColIndex01(1) = 1
        Select Case Glyph.CurrentWritingDirection
            Case 13
                RowColIndex01(0) = Page.GuidesNumberOfRows : RowColIndex01(1) = Page.GuidesNumberOfRows
            Case 14
                RowColIndex01(0) = Page.GuidesNumberOfRows : RowColIndex01(1) = Page.GuidesNumberOfRows
        End Select
        With frmVisualGlyph
            .txtSetCursorNumberOfLines.Text = Page.GuidesNumberOfRows.ToString
            .setRotationAngle()
            .setButtonsWritingDirection()
            DrawScreenBackGround()
            ' The spinner is set to the starting index under SuppressEventSetCursor; then the
            ' cursor of area 0 is moved, and for double pages that of area 1 as well.
            frmVisualGlyph.SuppressEventSetCursor = True
            frmVisualGlyph.nudSetCursor.Value = RowColIndex01(0)
            frmVisualGlyph.SuppressEventSetCursor = False
            SetCursorToLineBegin(0, RowColIndex01(0))
            SetCursorToNewRowCol(0, RowColIndex01(0))
            If Page.DoublePage = True Then
                SetCursorToLineBegin(1, RowColIndex01(0))
                SetCursorToNewRowCol(1, RowColIndex01(1))
            End If
            setRedCursor(pbDrawIndex)
            frmVisualGlyph.pnlWritingArea.HorizontalScroll.Value = 0
        End With
    End Sub
#End Region
#Region "Grid"
    ''' <summary>
    ''' Updates only the label and the preview; Page.GridWidth changes on Apply.
    ''' </summary>
    Private Sub tbGrid_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbGrid.Scroll
        lblGridWidth.Text = "Grid Width: " & tbGrid.Value.ToString
        picGrid.Invalidate()
    End Sub

    Private Sub chkShowGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowGrid.CheckedChanged
        picGrid.Invalidate()
    End Sub

    Private Sub picGrid_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGrid.Paint
        ' Each grid cell is square, with the track bar value as its side in pixels;
        ' Color.LightBlue is passed as the grid's background colour argument.
        ControlPaint.DrawGrid(e.Graphics, New Rectangle(0, 0, picGrid.Width, picGrid.Height), New Size(tbGrid.Value, tbGrid.Value), Color.LightBlue)
    End Sub

    ''' <summary>
    ''' Page.SnapToGrid is set twice, and the checkbox state written further down is the value that
    ''' stays. With snapping on, the cursor is moved to a grid point before the background is
    ''' redrawn.
    ''' </summary>
    Private Sub btnApplyGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyGrid.Click
        Page.SnapToGrid = newPage.SnapToGrid
        bmp(0).CreateNewBmp = True : bmp(1).CreateNewBmp = True
        Page.GridWidth = tbGrid.Value
        Page.ShowGrid = chkShowGrid.Checked
        Page.SnapToGrid = chkSnapToGrid.Checked
        If chkSnapToGrid.Checked = True Then setCursorToGridPoint()
        DrawScreenBackGround()
    End Sub
#End Region
#Region "Background"

#Region "btnPageColor_Click"
    Private Sub btnPageColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageColor.Click
        ' ShowDialog returns a DialogResult in which 1 is OK, so any other result leaves the
        ' colour unchanged. The colour is shown only on lblPageColor here and reaches Page.Color
        ' in btnApplyBackgroundImage_Click.
        Dim result As Integer = cd.ShowDialog()
        If result <> 1 Then Exit Sub
        lblPageColor.BackColor = cd.Color
        ScreenPageColor = cd.Color
    End Sub
#End Region
#Region "btnImage_Click"
    Private Sub btnImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImage.Click
        Dim img As Image
        Dim strPath As String
        Dim result As Integer
        Dim fileLength As Long

        ' Only an OK result (1) loads a file. The image is loaded before the size check, and a
        ' file over 2,000,000 bytes is rejected with its image disposed: 2,000,000 bytes passes
        ' and 2,000,001 does not. Image.FromFile keeps the file open until its Image is disposed,
        ' and the previous preview image is disposed before it is replaced.
        With ofd
            .DefaultExt = "jpg"
            .ValidateNames = True
            .Filter = "Image Files|*.jpg;*.bmp;*.png"
            strPath = Application.ExecutablePath
            .Title = "Open Image File"
            result = .ShowDialog()
            If result = 1 Then
                img = Image.FromFile(.FileName)
                fileLength = New System.IO.FileInfo(ofd.FileName).Length
                If fileLength > 2000000 Then img.Dispose() : MsgBox("Large files (> 2 MB) are not accepted") : Exit Sub
                BackgroundImagePath = .FileName
                If picBackgroundImage.BackgroundImage IsNot Nothing Then picBackgroundImage.BackgroundImage.Dispose()
                picBackgroundImage.BackgroundImage = img
            End If
        End With
    End Sub
#End Region
#Region "btnImageLayoutNone_CheckedChanged"
    ''' <summary>
    ''' The three layout radios change only how the preview shows the image; none of them is stored
    ''' in newPage or Page.
    ''' </summary>
    Private Sub rbImageLayoutNone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbImageLayoutNone.CheckedChanged
        picBackgroundImage.BackgroundImageLayout = ImageLayout.None : picBackgroundImage.Invalidate()
    End Sub
#End Region
#Region "btnImageLayoutStretch_CheckedChanged"
    Private Sub rbImageLayoutStretch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbImageLayoutStretch.CheckedChanged
        picBackgroundImage.BackgroundImageLayout = ImageLayout.Stretch : picBackgroundImage.Invalidate()
    End Sub
#End Region
#Region "btnImageLayoutZoom_CheckedChanged"
    Private Sub rbImageLayoutZoom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbImageLayoutZoom.CheckedChanged
        picBackgroundImage.BackgroundImageLayout = ImageLayout.Zoom : picBackgroundImage.Invalidate()
    End Sub
#End Region
#Region "btnShowImage_CheckedChanged"
    Private Sub rbImageShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbImageShow.CheckedChanged
        ' Keeps the form's public flag and newPage in step; both become Page values only on Apply.
        Select Case rbImageShow.Checked
            Case False : BackgroundImageVisible = "No" : newPage.BackgroundImageVisible = "No"
            Case True : BackgroundImageVisible = "Yes" : newPage.BackgroundImageVisible = "Yes"
        End Select
    End Sub
#End Region
#Region "btnApplyBackgroundImage_Click"
    ''' <summary>
    ''' Applies the background section, and Page.Color always comes from lblPageColor. With Yes,
    ''' both bitmaps are flagged for rebuild and the image path and flag are copied; with No, only
    ''' the flag is cleared. A flag other than Yes or No applies only newPage.BackgroundImageVisible
    ''' and the scroll reset.
    ''' </summary>
    Private Sub btnApplyBackgroundImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyBackgroundImage.Click

        Page.BackgroundImageVisible = newPage.BackgroundImageVisible
        Select Case BackgroundImageVisible
            Case "Yes"
                bmp(0).CreateNewBmp = True : bmp(1).CreateNewBmp = True
                Page.Color = lblPageColor.BackColor
                Page.BackgroundImagePath = BackgroundImagePath
                Page.BackgroundImageVisible = BackgroundImageVisible
                DrawScreenBackGround()
            Case "No"
                Page.Color = lblPageColor.BackColor
                Page.BackgroundImageVisible = "No"
                DrawScreenBackGround()
        End Select
        frmVisualGlyph.pnlWritingArea.HorizontalScroll.Value = 0
    End Sub
#End Region
#End Region

#Region "frmPageFormat"

#Region "chkSnapToGrid_CheckedChanged"
    Private Sub chkSnapToGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSnapToGrid.CheckedChanged
        ' The pending value is the inverse of the applied one, whichever way the box was changed;
        ' btnApplyGrid_Click reads the checkbox itself in the end.
        newPage.SnapToGrid = Not Page.SnapToGrid
    End Sub
#End Region
#Region "nudMargins_ValueChanged"
    ''' <summary>
    ''' The margin spinners convert Decimal to Single millimetres into newPage; like the margin-type
    ''' radios below, they ignore changes made during Load.
    ''' </summary>
    Private Sub nudLeft_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLeft.ValueChanged
        If SuppressEvents = True Then Exit Sub
        newPage.MarginLeftMM = CSng(nudLeft.Value)
    End Sub
    Private Sub nudRight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRight.ValueChanged
        If SuppressEvents = True Then Exit Sub
        newPage.MarginRightMM = CSng(nudRight.Value)
    End Sub
    Private Sub nudTop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTop.ValueChanged
        If SuppressEvents = True Then Exit Sub
        newPage.MarginTopMM = CSng(nudTop.Value)
    End Sub
    Private Sub nudBottom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBottom.ValueChanged
        If SuppressEvents = True Then Exit Sub
        newPage.MarginBottomMM = CSng(nudBottom.Value)
    End Sub
    ''' <summary>
    ''' Margin-type codes stored in newPage: -1 none, 2 guide line, 1 solid, the same as in
    ''' setMargins.
    ''' </summary>
    Private Sub rbMarginsNone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMarginsNone.CheckedChanged
        If SuppressEvents = True Then Exit Sub
        newPage.MarginType = -1
    End Sub
    Private Sub rbMarginsGuideLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMarginsGuideLine.CheckedChanged
        If SuppressEvents = True Then Exit Sub
        newPage.MarginType = 2
    End Sub
    Private Sub rbMarginsSolid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMarginsSolid.CheckedChanged
        If SuppressEvents = True Then Exit Sub
        newPage.MarginType = 1
    End Sub
#End Region
#Region "btnCancelPageFormat_Click"
    ''' <summary>
    ''' Every Cancel button does the same thing: it sets Cancel and hides the form without disposing
    ''' it, so newPage and the staged values stay in the instance while Page is unchanged.
    ''' </summary>
    Private Sub btnCancelPageFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelPageFormat.Click
        Cancel = True : Me.Visible = False
    End Sub
#End Region
#Region "btnCancelGuides_Click"
    Private Sub btnCancelGuides_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelGuides.Click
        Cancel = True : Me.Visible = False
    End Sub
#End Region
#Region "btnCancelGrid_Click"
    Private Sub btnCancelGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelGrid.Click
        Cancel = True : Me.Visible = False
    End Sub
#End Region
#Region "btnCancelBackgroundImage_Click"
    Private Sub btnCancelBackgroundImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelBackgroundImage.Click
        Cancel = True : Me.Visible = False
    End Sub
#End Region

#End Region
#Region "rowsCols tpWritingDirection"

#Region "OnePageRowColCharacterCodes_CheckedChanged"
    ''' <summary>
    ''' The first-pages radios store 0, 1 or 2 in newPage.NumberOfFirstPages;
    ''' btnApplyPageFormat_Click adds or removes pages when this differs from Page.
    ''' </summary>
    Private Sub rbNoPageUnformatted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNoPageUnformatted.CheckedChanged
        If SuppressEvents = True Then Exit Sub
        newPage.NumberOfFirstPages = 0
    End Sub
    Private Sub rbOnePageUnformatted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOnePageUnformatted.CheckedChanged
        If SuppressEvents = True Then Exit Sub
        newPage.NumberOfFirstPages = 1
    End Sub
#End Region
#Region "TwoPagesRowColCharacterCodes_CheckedChanged"
    Private Sub rbTwoPagesUnformatted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTwoPagesUnformatted.CheckedChanged
        If SuppressEvents = True Then Exit Sub
        newPage.NumberOfFirstPages = 2
    End Sub
#End Region
#Region "WritingDirection"

#Region "LeftToRight"
    ''' <summary>
    ''' Direction buttons only stage a preset in tempGlyph and tempGuidesOrientation. Code 10 is
    ''' unmirrored and 11 mirrored, 12 and 13 are the same pair going down, and 14 and 15 add a 90
    ''' degree rotation. Codes 10 and 11 use guide orientation 0, and the rest use 1.
    ''' </summary>
    Private Sub btnLeftToRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftToRight.Click
        tempGlyph.DefinedWritingDirection = 10 : tempGlyph.CurrentWritingDirection = 10 : tempGlyph.Mirror = False : tempGlyph.RotationAngle = 0 : tempGuidesOrientation = 0
        setButtonsWritingDirection()
    End Sub
#End Region
#Region "RightToLeft"
    Private Sub btnRightToLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRightToLeft.Click
        tempGlyph.DefinedWritingDirection = 11 : tempGlyph.CurrentWritingDirection = 11 : tempGlyph.Mirror = True : tempGlyph.RotationAngle = 0 : tempGuidesOrientation = 0
        setButtonsWritingDirection()
    End Sub
#End Region
#Region "DownLeftToRight"
    Private Sub btnDownLeftRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownLeftRight.Click
        tempGlyph.DefinedWritingDirection = 12 : tempGlyph.CurrentWritingDirection = 12 : tempGlyph.Mirror = False : tempGlyph.RotationAngle = 0 : tempGuidesOrientation = 1
        setButtonsWritingDirection()
    End Sub
#End Region
#Region "DownRightToLeft"
    Private Sub btnDownRightLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownRightLeft.Click
        tempGlyph.DefinedWritingDirection = 13 : tempGlyph.CurrentWritingDirection = 13 : tempGlyph.Mirror = True : tempGlyph.RotationAngle = 0 : tempGuidesOrientation = 1
        setButtonsWritingDirection()
    End Sub
#End Region
#Region "Vertikal90"
    Private Sub btnVertikal90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVertikal90.Click
        tempGlyph.DefinedWritingDirection = 14 : tempGlyph.CurrentWritingDirection = 14 : tempGlyph.Mirror = False : tempGlyph.RotationAngle = 90 : tempGuidesOrientation = 1
        setButtonsWritingDirection()
    End Sub
#End Region
#Region "VertikalRotate90Mirror"
    Private Sub btnVertikalRotate90Mirror_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVertikalRotate90Mirror.Click
        tempGlyph.DefinedWritingDirection = 15 : tempGlyph.CurrentWritingDirection = 15 : tempGlyph.Mirror = True : tempGlyph.RotationAngle = 90 : tempGuidesOrientation = 1
        setButtonsWritingDirection()
    End Sub
#End Region

    ''' <summary>
    ''' Greys all six direction buttons and blackens the one for tempGlyph.DefinedWritingDirection;
    ''' a code outside 10 to 15 leaves all of them grey.
    ''' </summary>
    Private Sub setButtonsWritingDirection()
        With Me
            .btnRightToLeft.ForeColor = Color.DarkGray
            .btnLeftToRight.ForeColor = Color.DarkGray
            .btnDownRightLeft.ForeColor = Color.DarkGray
            .btnDownLeftRight.ForeColor = Color.DarkGray
            .btnVertikal90.ForeColor = Color.DarkGray
            .btnVertikalRotate90Mirror.ForeColor = Color.DarkGray
            Select Case tempGlyph.DefinedWritingDirection
                Case 10 : .btnLeftToRight.ForeColor = Color.Black
                Case 11 : .btnRightToLeft.ForeColor = Color.Black
                Case 12 : .btnDownLeftRight.ForeColor = Color.Black
                Case 13 : .btnDownRightLeft.ForeColor = Color.Black
                Case 14 : .btnVertikal90.ForeColor = Color.Black
                Case 15 : .btnVertikalRotate90Mirror.ForeColor = Color.Black

            End Select
        End With
    End Sub
    ''' <summary>
    ''' Fills tempGlyph from Glyph by replaying the matching direction button. That also overwrites
    ''' Mirror, RotationAngle and tempGuidesOrientation with the button's preset rather than Glyph's
    ''' current values. For a code outside 10 to 15, only the two direction fields are copied.
    ''' </summary>
    Public Sub InitializeWritingDirection()
        tempGlyph.DefinedWritingDirection = Glyph.DefinedWritingDirection
        tempGlyph.CurrentWritingDirection = Glyph.CurrentWritingDirection
        Select Case Glyph.DefinedWritingDirection
            Case 10 : btnLeftToRight_Click(Nothing, Nothing)
            Case 11 : btnRightToLeft_Click(Nothing, Nothing)
            Case 12 : btnDownLeftRight_Click(Nothing, Nothing)
            Case 13 : btnDownRightLeft_Click(Nothing, Nothing)
            Case 14 : btnVertikal90_Click(Nothing, Nothing)
            Case 15 : btnVertikalRotate90Mirror_Click(Nothing, Nothing)
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Staging copy of the four Glyph fields that btnApplyGuides_Click writes back.
    ''' </summary>
    Private Structure tempStructGlyph
        Public CurrentWritingDirection As Integer
        Public DefinedWritingDirection As Integer
        Public Mirror As Boolean
        Public RotationAngle As Int16
    End Structure
#End Region
End Class
