' Places and colours the text cursor, which is Objects(0) of each page's DragObjects entry; page 0
' and page 1 of a double page each keep their own cursor. Positions come from the page margins and
' the guides in Page.PageGuidesXY, converted to pixels with SizeMMToPixel. They depend on
' Glyph.CurrentWritingDirection: horizontal directions run along X within a row and vertical ones
' along Y within a column. Moving to a row takes SetCursorToNewRowCol for the cross-row coordinate
' and then SetCursorToLineBegin for the start of the line, as setCursorToNextRowColumn does. The
' advance routines then step the cursor on the page pbDrawIndex.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VisualGlyphPlus.modPageFormat

Module modCursor
    ''' <summary>
    ''' Makes both cursors a light blue square with CursorWidth sides; only size and fill change,
    ''' not position.
    ''' </summary>
    Public Sub FormatCursor()
        With DragObjects(0).Objects(0)
            .Rectangle.Width = Options.CursorWidth
            .Rectangle.Height = Options.CursorWidth
            .BackColor = System.Drawing.Color.LightBlue.ToArgb
        End With
        With DragObjects(1).Objects(0)
            .Rectangle.Width = Options.CursorWidth
            .Rectangle.Height = Options.CursorWidth
            .BackColor = System.Drawing.Color.LightBlue.ToArgb
        End With
    End Sub

    ''' <summary>
    ''' Colours the active page's cursor red with a black border and gives the other a light blue
    ''' border matching its fill; values other than 0 and 1 change nothing.
    ''' </summary>
    Public Sub setRedCursor(ByVal pbDrawIndex As Integer)
        Select Case pbDrawIndex
            Case 0
                DragObjects(0).Objects(0).BackColor = System.Drawing.Color.Red.ToArgb
                DragObjects(0).Objects(0).BorderColor = System.Drawing.Color.Black.ToArgb
                DragObjects(1).Objects(0).BackColor = System.Drawing.Color.LightBlue.ToArgb
                DragObjects(1).Objects(0).BorderColor = System.Drawing.Color.LightBlue.ToArgb
            Case 1
                DragObjects(1).Objects(0).BackColor = System.Drawing.Color.Red.ToArgb
                DragObjects(1).Objects(0).BorderColor = System.Drawing.Color.Black.ToArgb
                DragObjects(0).Objects(0).BackColor = System.Drawing.Color.LightBlue.ToArgb
                DragObjects(0).Objects(0).BorderColor = System.Drawing.Color.LightBlue.ToArgb
        End Select
    End Sub

    ''' <summary>
    ''' Moves the given page's cursor to the start of a row, or to row 1 when RowColIndex is -1, and
    ''' shows that row in nudSetCursor.
    ''' </summary>
    Public Sub SetCursorToLineBegin(ByVal pbDrawIndex As Integer, Optional ByVal RowColIndex As Integer = -1)
        Dim X As Single
        Dim iCursorSignMargin As Integer
        Select Case RowColIndex
            Case -1
                ' SuppressEventSetCursor is True only around the assignment, so this update can be
                ' told apart from one the user makes.
                frmVisualGlyph.SuppressEventSetCursor = True
                frmVisualGlyph.nudSetCursor.Value = 1
                frmVisualGlyph.SuppressEventSetCursor = False
                DragObjects(pbDrawIndex).Objects(0).Rectangle.Y = Page.PageGuidesXY(1)
            Case Else
                frmVisualGlyph.SuppressEventSetCursor = True
                frmVisualGlyph.nudSetCursor.Value = RowColIndex
                frmVisualGlyph.SuppressEventSetCursor = False
                DragObjects(pbDrawIndex).Objects(0).Rectangle.Y = Page.PageGuidesXY(RowColIndex)
        End Select

        iCursorSignMargin = CInt(frmVisualGlyph.nudSetCursorMargin.Value)

        ' LeftToRight adds the extra margin from nudSetCursorMargin to the left margin. The
        ' vertical directions overwrite the Y set above with the top margin, so for them only
        ' SetCursorToNewRowCol chooses the column.
        Select Case Glyph.CurrentWritingDirection
            Case eWritingDirection.LeftToRight
                X = Page.MarginLeftMM * SizeMMToPixel.Height + iCursorSignMargin
                DragObjects(pbDrawIndex).Objects(0).Rectangle.X = X
                pbDraw(pbDrawIndex).Invalidate()
            Case eWritingDirection.RightToLeft
                ' Places the right edge the extra margin inside the right side. Page width 210 mm,
                ' MarginLeftMM 20, scale 4, margin 5 and cursor width 10 give (210-20)*4-5-10 =
                ' 745.
                X = (PageSizeMM.Width - Page.MarginLeftMM) * SizeMMToPixel.Height - iCursorSignMargin - DragObjects(pbDrawIndex).Objects(0).Rectangle.Width
                DragObjects(pbDrawIndex).Objects(0).Rectangle.X = X
                pbDraw(pbDrawIndex).Invalidate()
            Case eWritingDirection.TopDown
                X = Page.MarginTopMM * SizeMMToPixel.Height + iCursorSignMargin
                DragObjects(pbDrawIndex).Objects(0).Rectangle.Y = X
                pbDraw(pbDrawIndex).Invalidate()
            Case eWritingDirection.TopDown90Left
                X = Page.MarginTopMM * SizeMMToPixel.Height + iCursorSignMargin
                DragObjects(pbDrawIndex).Objects(0).Rectangle.Y = X
                pbDraw(pbDrawIndex).Invalidate()
            Case eWritingDirection.TopDown90Right
                X = Page.MarginTopMM * SizeMMToPixel.Height + iCursorSignMargin
                DragObjects(pbDrawIndex).Objects(0).Rectangle.Y = X
                pbDraw(pbDrawIndex).Invalidate()
            Case eWritingDirection.TopDownLR
                X = Page.MarginTopMM * SizeMMToPixel.Height + iCursorSignMargin
                DragObjects(pbDrawIndex).Objects(0).Rectangle.Y = X
                pbDraw(pbDrawIndex).Invalidate()
        End Select
        frmVisualGlyph.tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Moves right by maxWidth plus a gap of SignSpace percent of Signs.maxHeight; maxHeight 40,
    ''' SignSpace 10 and maxWidth 30 move X by 30+4 = 34.
    ''' </summary>
    Public Sub setCursorHorizontal(ByVal maxWidth As Single)
        Dim spaceBetweenSigns As Single
        Dim Distance As Single

        spaceBetweenSigns = (Signs.maxHeight / 100) * Options.SignSpace
        Distance = spaceBetweenSigns
        With DragObjects(pbDrawIndex).Objects(0)
            .Rectangle.X = .Rectangle.X + maxWidth + Distance
        End With
    End Sub
    ''' <summary>
    ''' Takes the same step as setCursorHorizontal, but to the left.
    ''' </summary>
    Public Sub setCursorHorizontalMirror(ByVal maxWidth As Single)
        Dim spaceBetweenSigns As Single
        Dim Distance As Single

        spaceBetweenSigns = (Signs.maxHeight / 100) * Options.SignSpace
        Distance = spaceBetweenSigns
        With DragObjects(pbDrawIndex).Objects(0)
            .Rectangle.X = .Rectangle.X - maxWidth - Distance
        End With
    End Sub
    ''' <summary>
    ''' Moves down by WritingSquareHeight. Here the gap is a percentage of GlyphFontSize, not of
    ''' Signs.maxHeight, so size 50 with SignSpace 10 adds 5.
    ''' </summary>
    Public Sub setCursorVertical(ByVal WritingSquareHeight As Single, ByVal GlyphFontSize As Single)
        Dim spaceBetweenSigns As Single
        Dim Distance As Single

        spaceBetweenSigns = (GlyphFontSize / 100) * Options.SignSpace
        Distance = spaceBetweenSigns
        With DragObjects(pbDrawIndex).Objects(0)
            .Rectangle.Y = .Rectangle.Y + WritingSquareHeight + Distance
        End With
    End Sub
    ''' <summary>
    ''' Moves down by maxWidth plus a gap of SignSpace percent of Signs.maxHeight.
    ''' </summary>
    Public Sub setCursorVertical90(ByVal maxWidth As Single, ByVal GlyphFontSize As Single)
        Dim spaceBetweenSigns As Single
        Dim Distance As Single

        spaceBetweenSigns = (Signs.maxHeight / 100) * Options.SignSpace
        Distance = spaceBetweenSigns
        With DragObjects(pbDrawIndex).Objects(0)
            .Rectangle.Y = .Rectangle.Y + maxWidth + Distance
        End With
    End Sub
    ''' <summary>
    ''' Runs the line-begin button handler with pbDrawIndex 0 and then with 1, and places page 0 on
    ''' row 1, plus page 1 on a double page. It then marks page 0 active, scrolls the panel back to
    ''' the left and leaves pbDrawIndex at 0.
    ''' </summary>
    Public Sub resetDoublePageCursor()
        With frmVisualGlyph
            pbDrawIndex = 0
            .btnSetCursorToLineBegin_Click(Nothing, Nothing)
            pbDrawIndex = 1
            .btnSetCursorToLineBegin_Click(Nothing, Nothing)

            pbDrawIndex = 0
            .txtSetCursorNumberOfLines.Text = Page.GuidesNumberOfRows.ToString
            SetCursorToNewRowCol(0, 1)


            If Page.DoublePage = True Then
                SetCursorToNewRowCol(1, 1)
            End If
            setRedCursor(0)

            .pnlWritingArea.HorizontalScroll.Value = 0

            pbDrawIndex = 0

        End With
    End Sub


    ''' <summary>
    ''' The pbDrawIndex parameter shadows the shared one, so only the given page's cursor moves. The
    ''' outer Select has only Case Else, so every value reaches the direction switch.
    ''' </summary>
    Public Sub SetCursorToNewRowCol(ByVal pbDrawIndex As Integer, ByVal newRowCol As Integer)
        Dim SpaceBetweenRows As Single
        Dim RowWidth As Single
        Select Case newRowCol
            Case Else
                ' Every row gets the width of the first one, and SpaceBetweenRows is the gap that
                ' centres a sign of StandardFontHeight in it. Guides 100 and 160 with height 40
                ' give width 60 and space 10.
                RowWidth = Page.PageGuidesXY(1) - Page.PageGuidesXY(0)
                SpaceBetweenRows = RowWidth / 2 - Page.StandardFontHeight / 2
                Select Case Glyph.CurrentWritingDirection
                    Case eWritingDirection.LeftToRight
                        DragObjects(pbDrawIndex).Objects(0).Rectangle.Y = Page.PageGuidesXY(newRowCol)
                    Case eWritingDirection.RightToLeft
                        DragObjects(pbDrawIndex).Objects(0).Rectangle.Y = Page.PageGuidesXY(newRowCol)
                    ' Vertical directions take guide newRowCol-1 as the column's left edge, so
                    ' newRowCol must be at least 1. With the numbers above, column 1 gives X 110
                    ' for TopDown and 150 for TopDownLR, and the two 90-degree variants also
                    ' subtract the cursor width.
                    Case eWritingDirection.TopDown
                        DragObjects(pbDrawIndex).Objects(0).Rectangle.X = Page.PageGuidesXY(newRowCol - 1) + SpaceBetweenRows
                    Case eWritingDirection.TopDown90Left
                        DragObjects(pbDrawIndex).Objects(0).Rectangle.X = Page.PageGuidesXY(newRowCol - 1) + RowWidth - SpaceBetweenRows - DragObjects(pbDrawIndex).Objects(0).Rectangle.Width
                    Case eWritingDirection.TopDown90Right
                        DragObjects(pbDrawIndex).Objects(0).Rectangle.X = Page.PageGuidesXY(newRowCol - 1) + SpaceBetweenRows - DragObjects(pbDrawIndex).Objects(0).Rectangle.Width
                    Case eWritingDirection.TopDownLR
                        DragObjects(pbDrawIndex).Objects(0).Rectangle.X = Page.PageGuidesXY(newRowCol - 1) + RowWidth - SpaceBetweenRows
                End Select
        End Select
        frmVisualGlyph.tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Restores both cursors to the rows saved in RowColIndex01, then marks the page named by
    ''' StartParameters.pbDrawIndex active and shows its row in nudSetCursor.
    ''' </summary>
    Public Sub setCursorOnLoadFile()
        SetCursorToNewRowCol(0, RowColIndex01(0))
        SetCursorToNewRowCol(1, RowColIndex01(1))
        Select Case StartParameters.pbDrawIndex
            Case 0
                setRedCursor(0)
                frmVisualGlyph.SuppressEventSetCursor = True
                frmVisualGlyph.nudSetCursor.Value = RowColIndex01(0)
                frmVisualGlyph.SuppressEventSetCursor = False
            Case 1
                setRedCursor(1)
                frmVisualGlyph.SuppressEventSetCursor = True
                frmVisualGlyph.nudSetCursor.Value = RowColIndex01(1)
                frmVisualGlyph.SuppressEventSetCursor = False
        End Select
    End Sub

    ''' <summary>
    ''' Does nothing for a row past GuidesNumberOfRows. Otherwise it sets the cross-row coordinate
    ''' first, then SetCursorToLineBegin resets the coordinate along the line and the row counter.
    ''' </summary>
    Public Sub setCursorToNextRowColumn(ByVal newRowCol As Integer)
        Select Case newRowCol > Page.GuidesNumberOfRows
            Case True
            Case False
                SetCursorToNewRowCol(pbDrawIndex, newRowCol)
                SetCursorToLineBegin(pbDrawIndex, newRowCol)
                pbDraw(pbDrawIndex).Invalidate()
        End Select

    End Sub



End Module
