' Turns a string of hieroglyph codes into a group of positioned glyph objects at the cursor of the
' active drawing page, and also handles the button that opens the bitmap editor for a new glyph.
' CreateGlyphGroup checks the string, resolves each sign's font and position, measures each sign's
' ink box, and tests the result against the page or margin for the current writing direction. It
' then fills the shared sign location array, and a writer for that direction creates the objects.
' Afterwards it refreshes each selected object's bounding box, sizes the group frame with
' getBoundingFrameFromHieroglyphs, passes the action to ObjectsToStackAfterAction and repaints.
' All of this reads and writes module state indexed by pbDrawIndex, so that index must name the
' active page before the call.
Option Compare Text

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "declarations"

#End Region

#Region "CreateStringGlyph"

    'Procedure to create the GlyphGroup
    Public Function CreateGlyphGroup(ByVal HieroGlyphs As String) As Boolean
        Dim RetVal As Boolean
        Dim MaxObjectIndex As Integer
        Dim MaxGroupIndex As Integer
        Dim xy As PointF()
        Dim BoundingFrame As RectangleF
        Dim newY As Single
        Dim Font As Font
        Dim FontName As String
        Dim BlackBox As RectangleF
        Dim Cursor As RectangleF
        Dim indexFont As Integer
        Dim NumberOfBytes As Integer
        Dim newX As Single
        Dim checkScreenBorder As Single
        Dim checkOK As Boolean
        Dim oldX As Single
        Dim oldY As Single
        Dim PageWidth As Single
        Dim PageHeight As Single
        Dim Delimiters As String
        Dim CursorHeight As Single
        Dim ObjTyp As String
        Dim nextRowColIndex01 As Integer
        Dim PageBoarderLeft As Boolean
        Dim PageBoarderRight As Boolean
        Dim PageBoarderBottom As Boolean

        ' MaxObjectIndex becomes -1 when the page's object array has not been created yet, so an
        ' empty page never reaches Length on Nothing.
        Select Case IsNothing(modObjects.ScreenObjects(modVisualGlyph.pbDrawIndex).Objects)
            Case False
                MaxObjectIndex = modObjects.ScreenObjects(modVisualGlyph.pbDrawIndex).Objects.Length - 1
            Case True
                MaxObjectIndex = -1
        End Select

        ' Reading Pointer(0) here requires SelectedObjects.Pointer to hold at least one entry, or
        ' this line throws before any validation runs.
        MaxGroupIndex = modObjects.SelectedObjects.Pointer(0)
        BoundingFrame = modObjects.DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle
        Delimiters = ""
        CreateGlyphGroup = True

        ' The code relies on checkGlyphString to fill Delimiters and NumberOfBytes. NumberOfBytes
        ' is the highest sign index, not a count: three signs give 2, so NumberOfSigns becomes 3
        ' and each loop below runs 0 To 2.
        RetVal = checkGlyphString(HieroGlyphs, Delimiters, NumberOfBytes)
        If RetVal = False Then
            CreateGlyphGroup = False
        Else
            modVisualGlyph.Signs.NumberOfSigns = NumberOfBytes + 1
            modVisualGlyph.Signs.Delimiters = Delimiters

            ' A result of -1 means no sign was found, so nothing is measured or written and the
            ' function reports failure.
            If NumberOfBytes = -1 Then
                CreateGlyphGroup = False
            Else

                ' Every sign's font and font position is resolved before any geometry is computed.
                ' One unknown sign therefore aborts the whole group with a message naming that
                ' sign, and nothing is placed on the page.
                For indexFont = 0 To NumberOfBytes
                    RetVal = getFontAndFontPosition(indexFont)
                    If RetVal = False Then
                        hideFrmHieroglyphs()
                        GeneralMessage("E02.06.01", "Sign <" & Signs.GGSignOrValue(indexFont) & "> not found")
                        CreateGlyphGroup = False
                        Exit Function
                    End If
                Next

                ' oldX and oldY hold the cursor position at which the group is anchored. The
                ' border checks below may move the cursor rectangle itself, but placement uses
                ' these captured values unless a new row is started.
                oldX = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.X
                oldY = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Y
                CursorHeight = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Width
                ' For right-to-left and the mirrored directions, the anchor is moved one cursor
                ' width to the right, so that the group is measured from the cursor's far edge.
                Select Case Glyph.CurrentWritingDirection
                    Case 11, 13, 15
                        oldX = oldX + Options.CursorWidth
                End Select

                modVisualGlyph.Signs.maxWidth = 0
                modVisualGlyph.Signs.maxHeight = 0
                ' A reference glyph is measured in the pixel-sized vgPlus01 font. Its Height
                ' becomes the fixed line height for horizontal directions, and its Width the fixed
                ' column width for vertical ones. Only the name and size are passed on, so the
                ' font is disposed at once.
                Font = New Font("vgPlus01", Glyph.FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                Cursor = getGlyphMetric(Font.Name, Font.Size, 35, 0, False)
                Font.Dispose()

                Select Case Glyph.CurrentWritingDirection
                    Case 10 ' Left to right
                        modVisualGlyph.Signs.maxHeight = Cursor.Height
                        ' Each sign gets a font of its own name and style at the shared size, and
                        ' its ink box is measured at its font position. The widest box sets
                        ' maxWidth, which later decides both the fit test and how far the cursor
                        ' advances.
                        For indexFont = 0 To NumberOfBytes
                            FontName = modVisualGlyph.Signs.FontNames(indexFont)
                            Font = New Font(modVisualGlyph.Signs.FontNames(indexFont), Glyph.FontSize, modVisualGlyph.getFontStyleFromFontName(FontName))
                            BlackBox = getGlyphMetric(Font.Name, Font.Size, modVisualGlyph.Signs.FontPosition(indexFont), 0, False)
                            Font.Dispose()
                            If BlackBox.Width > modVisualGlyph.Signs.maxWidth Then
                                modVisualGlyph.Signs.maxWidth = BlackBox.Width
                            End If
                            modVisualGlyph.Signs.BlackBox(indexFont) = BlackBox
                        Next

                        ' Check, if the new Sign to write fit in the line
                        newX = oldX + modVisualGlyph.Signs.maxWidth + CursorHeight     ' Add the cursor height ( = width ) to the current cursor position
                        PageWidth = pbDraw(modVisualGlyph.pbDrawIndex).Width / ZoomFactor

                        ' In manual newline mode, a group that would pass the visible page width
                        ' is rejected outright. The second drag object is marked with State -1,
                        ' and the function returns False without writing anything.
                        If rbNewlineManuel.Checked = True Then
                            If newX > PageWidth Then
                                modObjects.DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).State = -1
                                Me_rbEditDesignDeselected_Checked = False
                                CreateGlyphGroup = False
                                Exit Function
                            End If
                        End If

                        PageBoarderRight = False
                        ' Because checkOK is always True, this If/ElseIf simply tests which
                        ' newline radio button is checked: automatic first, then manual.
                        checkOK = True
                        ' Insert a new line, if cursor is out of screen and Setting is automatic newline
                        If checkOK = rbNewlineAutomatic.Checked Then
                            ' The right margin is converted from millimetres to pixels. Example: a
                            ' 210 mm page with a 20 mm right margin and 3.78 pixels per mm gives a
                            ' border at 718.2.
                            checkScreenBorder = (modUserFile.PageSizeMM.Width - Page.MarginRightMM) * SizeMMToPixel.Width

                            If newX > checkScreenBorder Then
                                ' A new row is started only while the row selector is below its
                                ' maximum. On the last row the group is refused instead of
                                ' overflowing. SuppressEventSetCursor is True only for the time it
                                ' takes to set the selector's value.
                                If nudSetCursor.Value < nudSetCursor.Maximum Then
                                    RowColIndex01(modVisualGlyph.pbDrawIndex) = RowColIndex01(modVisualGlyph.pbDrawIndex) + 1
                                    nextRowColIndex01 = RowColIndex01(modVisualGlyph.pbDrawIndex)
                                    SuppressEventSetCursor = True
                                    nudSetCursor.Value = nextRowColIndex01
                                    SuppressEventSetCursor = False
                                Else
                                    CreateGlyphGroup = False
                                    Exit Function
                                End If
                                ' After the cursor moves to the next row, the anchor is re-read
                                ' from the cursor rectangle, so the group is placed at the start
                                ' of the new row.
                                setCursorToNextRowColumn(nextRowColIndex01)
                                oldX = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.X
                                oldY = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Y
                            End If

                        ElseIf checkOK = rbNewlineManuel.Checked Then

                            ' In manual mode, a group that fits the page but not the extra sign
                            ' spacing is still written. The cursor is parked 2 pixels inside the
                            ' right edge, and PageBoarderRight stops the cursor advance after
                            ' writing.
                            If newX + Options.SignSpace > PageWidth Then
                                DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.X = PageWidth - CursorHeight - 2
                                PageBoarderRight = True
                            End If

                        End If


                        For indexFont = 0 To NumberOfBytes

                            ' moving the boundingRectangle to the cursor position
                            BlackBox = modVisualGlyph.Signs.BlackBox(indexFont)
                            ' LocationXY is an array, so xy refers to the same array and these
                            ' assignments fill Signs.LocationXY directly for the writer.
                            xy = modVisualGlyph.Signs.LocationXY
                            ' The ink box offset is subtracted so that the ink, not the drawing
                            ' origin, sits on the cursor. Example: oldX 100, oldY 200 and a box at
                            ' (2, 10) with height 30 give (98, 160), putting the ink's left edge
                            ' at 100 and its bottom at 200.
                            xy(indexFont).X = oldX - BlackBox.X
                            xy(indexFont).Y = oldY - BlackBox.Y - BlackBox.Height
                        Next

                    Case 11 ' Right to left
                        modVisualGlyph.Signs.maxHeight = Cursor.Height
                        For indexFont = 0 To NumberOfBytes
                            FontName = modVisualGlyph.Signs.FontNames(indexFont)
                            Font = New Font(modVisualGlyph.Signs.FontNames(indexFont), Glyph.FontSize, modVisualGlyph.getFontStyleFromFontName(FontName))
                            BlackBox = getGlyphMetric(Font.Name, Font.Size, modVisualGlyph.Signs.FontPosition(indexFont), 0, False)
                            Font.Dispose()
                            If BlackBox.Width > modVisualGlyph.Signs.maxWidth Then
                                modVisualGlyph.Signs.maxWidth = BlackBox.Width
                            End If
                            modVisualGlyph.Signs.BlackBox(indexFont) = BlackBox
                        Next

                        ' Check, if the new Sign fit in the line
                        newX = oldX - modVisualGlyph.Signs.maxWidth - CursorHeight     ' Add the cursor height ( = width ) to the current cursor position
                        If rbNewlineManuel.Checked = True Then
                            If newX <= 0 Then
                                modObjects.DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).State = -1
                                Me_rbEditDesignDeselected_Checked = False
                                CreateGlyphGroup = False
                                Exit Function
                            End If

                        End If

                        PageBoarderLeft = False
                        checkOK = True
                        ' Insert a new line, if cursor is out of screen and Setting is automatic newline
                        If checkOK = rbNewlineAutomatic.Checked Then
                            ' The automatic border for this direction is the left margin in
                            ' pixels. A group whose far edge would pass it starts a new row.
                            checkScreenBorder = modPageFormat.Page.MarginLeftMM * modPageFormat.SizeMMToPixel.Width
                            If newX < checkScreenBorder Then
                                If nudSetCursor.Value < nudSetCursor.Maximum Then
                                    RowColIndex01(modVisualGlyph.pbDrawIndex) = RowColIndex01(modVisualGlyph.pbDrawIndex) + 1
                                    nextRowColIndex01 = RowColIndex01(modVisualGlyph.pbDrawIndex)
                                    SuppressEventSetCursor = True
                                    nudSetCursor.Value = nextRowColIndex01
                                    SuppressEventSetCursor = False
                                Else
                                    CreateGlyphGroup = False
                                    Exit Function
                                End If
                                setCursorToNextRowColumn(nextRowColIndex01)
                                ' On a new row, the anchor is shifted right by one cursor size,
                                ' for the same reason as the CursorWidth shift at the start of the
                                ' function.
                                oldX = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.X + CursorHeight
                                oldY = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Y
                            End If

                        ElseIf checkOK = rbNewlineManuel.Checked Then
                            ' In manual mode, a group that crosses zero only because of sign
                            ' spacing is written anyway. The cursor is parked 2 pixels in from the
                            ' left edge, and PageBoarderLeft stops the advance.
                            If newX - Options.SignSpace < 0 Then
                                DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.X = CursorHeight + 2
                                PageBoarderLeft = True
                            End If
                        End If

                        For indexFont = 0 To NumberOfBytes
                            BlackBox = modVisualGlyph.Signs.BlackBox(indexFont)
                            xy = modVisualGlyph.Signs.LocationXY
                            xy(indexFont).X = oldX - BlackBox.X
                            xy(indexFont).Y = oldY - BlackBox.Y - BlackBox.Height
                        Next

                    Case 12 ' up to down
                        ' For vertical writing the roles swap: the reference glyph's width fixes
                        ' the column width, and the tallest sign sets maxHeight for the fit test
                        ' and the cursor step.
                        modVisualGlyph.Signs.maxHeight = 0
                        modVisualGlyph.Signs.maxWidth = Cursor.Width
                        For indexFont = 0 To NumberOfBytes
                            FontName = modVisualGlyph.Signs.FontNames(indexFont)
                            Font = New Font(modVisualGlyph.Signs.FontNames(indexFont), Glyph.FontSize, modVisualGlyph.getFontStyleFromFontName(FontName))
                            BlackBox = getGlyphMetric(Font.Name, Font.Size, modVisualGlyph.Signs.FontPosition(indexFont), 0, False)
                            Font.Dispose()
                            If BlackBox.Height > modVisualGlyph.Signs.maxHeight Then
                                modVisualGlyph.Signs.maxHeight = BlackBox.Height
                            End If
                            modVisualGlyph.Signs.BlackBox(indexFont) = BlackBox
                        Next

                        ' Check, if the new Sign fit in the line
                        newY = oldY + modVisualGlyph.Signs.maxHeight + CursorHeight     ' Add the cursor height ( = width ) to the current cursor Y-position
                        ' The fit is tested against the visible picture height at the current
                        ' zoom, in the same way as the width for horizontal directions.
                        PageHeight = pbDraw(modVisualGlyph.pbDrawIndex).Height / ZoomFactor
                        If rbNewlineManuel.Checked = True Then
                            If newY > PageHeight Then
                                modObjects.DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).State = -1
                                Me_rbEditDesignDeselected_Checked = False
                                CreateGlyphGroup = False
                                Exit Function
                            End If
                        End If

                        PageBoarderBottom = False
                        checkOK = True
                        ' Insert a new line, if cursor is out of screen and Setting is automatic newline
                        If checkOK = rbNewlineAutomatic.Checked Then
                            ' The bottom margin border is converted to pixels with the horizontal
                            ' factor SizeMMToPixel.Width.
                            checkScreenBorder = (modUserFile.PageSizeMM.Height - Page.MarginBottomMM) * SizeMMToPixel.Width
                            If newY > checkScreenBorder Then
                                If nudSetCursor.Value < nudSetCursor.Maximum Then
                                    RowColIndex01(modVisualGlyph.pbDrawIndex) = RowColIndex01(modVisualGlyph.pbDrawIndex) + 1
                                    nextRowColIndex01 = RowColIndex01(modVisualGlyph.pbDrawIndex)
                                    SuppressEventSetCursor = True
                                    nudSetCursor.Value = nextRowColIndex01
                                    SuppressEventSetCursor = False
                                Else
                                    CreateGlyphGroup = False
                                    Exit Function
                                End If
                                setCursorToNextRowColumn(nextRowColIndex01)
                                oldX = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.X
                                oldY = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Y
                            End If

                        ElseIf checkOK = rbNewlineManuel.Checked Then
                            If newY + Options.SignSpace > PageHeight Then
                                DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Y = PageHeight - CursorHeight - 2
                                PageBoarderBottom = True
                            End If
                        End If


                        ' moving the boundingRectangle to the cursor position
                        For indexFont = 0 To NumberOfBytes
                            BlackBox = modVisualGlyph.Signs.BlackBox(indexFont)
                            xy = modVisualGlyph.Signs.LocationXY
                            xy(indexFont).X = oldX - BlackBox.X
                            xy(indexFont).Y = oldY - BlackBox.Y - BlackBox.Height
                        Next

                    ' This direction mirrors column changes: it needs the row selector above 1,
                    ' and a new column lowers RowColIndex01 instead of raising it.
                    Case 13 ' down to up left to right
                        modVisualGlyph.Signs.maxHeight = 0
                        modVisualGlyph.Signs.maxWidth = Cursor.Width
                        For indexFont = 0 To NumberOfBytes
                            FontName = modVisualGlyph.Signs.FontNames(indexFont)
                            Font = New Font(modVisualGlyph.Signs.FontNames(indexFont), Glyph.FontSize, modVisualGlyph.getFontStyleFromFontName(FontName))
                            BlackBox = getGlyphMetric(Font.Name, Font.Size, modVisualGlyph.Signs.FontPosition(indexFont), 0, False)
                            Font.Dispose()
                            If BlackBox.Height > modVisualGlyph.Signs.maxHeight Then
                                modVisualGlyph.Signs.maxHeight = BlackBox.Height
                            End If
                            modVisualGlyph.Signs.BlackBox(indexFont) = BlackBox
                        Next

                        ' Check, if the new Sign fit in the line
                        newY = oldY + modVisualGlyph.Signs.maxHeight + CursorHeight     ' Add the cursor height ( = width ) to the current cursor Y-position
                        PageHeight = pbDraw(modVisualGlyph.pbDrawIndex).Height / ZoomFactor
                        If rbNewlineManuel.Checked = True Then
                            If newY > PageHeight Then
                                modObjects.DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).State = -1
                                Me_rbEditDesignDeselected_Checked = False
                                CreateGlyphGroup = False
                                Exit Function
                            End If
                        End If

                        PageBoarderBottom = False
                        checkOK = True
                        ' Insert a new line, if cursor is out of screen and Setting is automatic newline
                        If checkOK = rbNewlineAutomatic.Checked Then
                            checkScreenBorder = (modUserFile.PageSizeMM.Height - Page.MarginBottomMM) * SizeMMToPixel.Width
                            If newY > checkScreenBorder Then
                                If nudSetCursor.Value > 1 Then
                                    RowColIndex01(modVisualGlyph.pbDrawIndex) = RowColIndex01(modVisualGlyph.pbDrawIndex) - 1
                                    ' RowColIndex01 is clamped at 1, so the selector is never set
                                    ' below its first column.
                                    If RowColIndex01(modVisualGlyph.pbDrawIndex) < 1 Then
                                        RowColIndex01(modVisualGlyph.pbDrawIndex) = 1
                                    End If
                                    nextRowColIndex01 = RowColIndex01(modVisualGlyph.pbDrawIndex)
                                    SuppressEventSetCursor = True
                                    nudSetCursor.Value = nextRowColIndex01
                                    SuppressEventSetCursor = False
                                Else
                                    CreateGlyphGroup = False
                                    Exit Function
                                End If
                                setCursorToNextRowColumn(nextRowColIndex01)
                                ' As in the right-to-left case, the re-read anchor is moved right
                                ' by one cursor size after the column change.
                                oldX = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.X + CursorHeight
                                oldY = DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Y
                            End If

                        ElseIf checkOK = rbNewlineManuel.Checked Then
                            If newY + Options.SignSpace > PageHeight Then
                                DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Y = PageHeight - CursorHeight - 2
                                PageBoarderBottom = True
                            End If
                        End If

                        ' moving the boundingRectangle to the cursor position
                        For indexFont = 0 To NumberOfBytes
                            BlackBox = modVisualGlyph.Signs.BlackBox(indexFont)
                            xy = modVisualGlyph.Signs.LocationXY
                            ' Here each sign is aligned to its right ink edge at oldX and its top
                            ' ink edge at oldY, unlike the bottom-left alignment of the other
                            ' directions.
                            xy(indexFont).X = oldX - BlackBox.X - BlackBox.Width
                            xy(indexFont).Y = oldY - BlackBox.Y
                        Next

                    ' This direction and the next both measure widths, with the line height taken
                    ' from the reference glyph. Their page height is reduced to 98 percent of the
                    ' visible height.
                    Case 15 ' top down right to left
                        modVisualGlyph.Signs.maxHeight = Cursor.Height
                        modVisualGlyph.Signs.maxWidth = 0
                        For indexFont = 0 To NumberOfBytes
                            FontName = modVisualGlyph.Signs.FontNames(indexFont)
                            Font = New Font(modVisualGlyph.Signs.FontNames(indexFont), Glyph.FontSize, modVisualGlyph.getFontStyleFromFontName(FontName))
                            BlackBox = getGlyphMetric(Font.Name, Font.Size, modVisualGlyph.Signs.FontPosition(indexFont), 0, False)
                            Font.Dispose()
                            If BlackBox.Width > modVisualGlyph.Signs.maxWidth Then
                                modVisualGlyph.Signs.maxWidth = BlackBox.Width
                            End If
                            modVisualGlyph.Signs.BlackBox(indexFont) = BlackBox
                        Next

                        ' Check, if the new Sign to write fit in the line
                        newY = oldY + modVisualGlyph.Signs.maxHeight + CursorHeight     ' Add the sign height ( = width ) to the current cursor Y-position
                        ' With a picture height 1000 at ZoomFactor 1, PageHeight is 980, so a
                        ' group whose bottom would reach 990 is treated as not fitting.
                        PageHeight = (pbDraw(modVisualGlyph.pbDrawIndex).Height / ZoomFactor) * 0.98
                        If rbNewlineManuel.Checked = True Then
                            If newY > PageHeight Then
                                modObjects.DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).State = -1
                                Me_rbEditDesignDeselected_Checked = False
                                CreateGlyphGroup = False
                                ' Unlike the other rejections, this one also parks the cursor 2
                                ' pixels above the reduced page bottom before returning.
                                DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Y = PageHeight - CursorHeight - 2
                                Exit Function
                            End If
                        End If

                        PageBoarderBottom = False
                        PageWidth = (modUserFile.PageSizeMM.Height - Page.MarginBottomMM) * SizeMMToPixel.Width
                        checkOK = True
                        ' Automatic mode starts no new column for this direction. Only the manual
                        ' spacing check below applies.
                        If checkOK = rbNewlineAutomatic.Checked Then
                        ElseIf checkOK = rbNewlineManuel.Checked Then
                            If newY + Options.SignSpace > PageHeight Then
                                DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Y = PageHeight - CursorHeight - 2
                                PageBoarderBottom = True
                            End If
                        End If

                        ' moving the boundingRectangle to the cursor position
                        For indexFont = 0 To NumberOfBytes
                            BlackBox = modVisualGlyph.Signs.BlackBox(indexFont)
                            xy = modVisualGlyph.Signs.LocationXY
                            ' Signs are placed one cursor size to the left of the anchor. The next
                            ' direction places them one cursor size to the right.
                            xy(indexFont).X = oldX - BlackBox.X - CursorHeight
                            xy(indexFont).Y = oldY - BlackBox.Y - BlackBox.Height
                        Next

                    Case 14 ' top down left to right
                        modVisualGlyph.Signs.maxHeight = Cursor.Height
                        modVisualGlyph.Signs.maxWidth = 0
                        For indexFont = 0 To NumberOfBytes
                            FontName = modVisualGlyph.Signs.FontNames(indexFont)
                            Font = New Font(modVisualGlyph.Signs.FontNames(indexFont), Glyph.FontSize, modVisualGlyph.getFontStyleFromFontName(FontName))
                            BlackBox = getGlyphMetric(Font.Name, Font.Size, modVisualGlyph.Signs.FontPosition(indexFont), 0, False)
                            Font.Dispose()
                            If BlackBox.Width > modVisualGlyph.Signs.maxWidth Then
                                modVisualGlyph.Signs.maxWidth = BlackBox.Width
                            End If
                            modVisualGlyph.Signs.BlackBox(indexFont) = BlackBox
                        Next

                        ' Check, if the new Sign to write fit in the line
                        newY = oldY + modVisualGlyph.Signs.maxHeight + CursorHeight     ' Add the sign height ( = width ) to the current cursor Y-position
                        PageHeight = (pbDraw(modVisualGlyph.pbDrawIndex).Height / ZoomFactor) * 0.98
                        If rbNewlineManuel.Checked = True Then
                            If newY > PageHeight Then
                                modObjects.DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).State = -1
                                Me_rbEditDesignDeselected_Checked = False
                                CreateGlyphGroup = False
                                Exit Function
                            End If
                        End If

                        PageBoarderBottom = False
                        checkOK = True
                        ' As in the previous direction, automatic mode does nothing here, and only
                        ' manual mode parks the cursor.
                        If checkOK = rbNewlineAutomatic.Checked Then
                        ElseIf checkOK = rbNewlineManuel.Checked Then
                            If newY + Options.SignSpace > PageHeight Then
                                DragObjects(modVisualGlyph.pbDrawIndex).Objects(0).Rectangle.Y = PageHeight - CursorHeight - 2
                                PageBoarderBottom = True
                            End If
                        End If

                        ' moving the boundingRectangle to the cursor position
                        For indexFont = 0 To NumberOfBytes
                            BlackBox = modVisualGlyph.Signs.BlackBox(indexFont)
                            xy = modVisualGlyph.Signs.LocationXY
                            xy(indexFont).X = oldX - BlackBox.X + CursorHeight
                            xy(indexFont).Y = oldY - BlackBox.Y - BlackBox.Height
                        Next

                End Select

                ' Set the right Type of object
                ObjTyp = Glyph.Design
                ' Option Compare Text makes these design comparisons case-insensitive. A design
                ' matching none of the four leaves newObjectType as it was.
                If ObjTyp = vgDesignStandard Then
                    modObjects.SelectedObjects.newObjectType = 1
                ElseIf ObjTyp = vgDesignStandardBold Then
                    modObjects.SelectedObjects.newObjectType = 2
                ElseIf ObjTyp = vgDesignOutline Then
                    modObjects.SelectedObjects.newObjectType = 3
                ElseIf ObjTyp = vgDesignInsideBlack Then
                    modObjects.SelectedObjects.newObjectType = 4
                End If

                ' Each direction has its own writer. The cursor advances by the measured extent
                ' only when the writer succeeds and no border flag was set, so a cursor parked at
                ' the page edge stays there.
                Select Case Glyph.CurrentWritingDirection
                    Case 10 ' Left to right
                        RetVal = WriteLeftToRight()
                        If PageBoarderRight = False Then
                            If RetVal = True Then
                                modCursor.setCursorHorizontal(modVisualGlyph.Signs.maxWidth)
                            End If
                        End If

                    Case 11 ' Right to left
                        RetVal = WriteRightToLeft()
                        If PageBoarderLeft = False Then
                            If RetVal = True Then
                                modCursor.setCursorHorizontalMirror(modVisualGlyph.Signs.maxWidth)
                            End If
                        End If

                    Case 12 ' up to down
                        RetVal = WriteVerticalLeftRight()
                        If PageBoarderBottom = False Then
                            If RetVal = True Then
                                ' Vertical directions advance by the tallest sign, with the font
                                ' size passed along. The rotated directions advance by the widest
                                ' sign, passed for both arguments.
                                modCursor.setCursorVertical(modVisualGlyph.Signs.maxHeight, Glyph.FontSize)
                            End If
                        End If

                    Case 13 ' down to up left to right
                        RetVal = WriteVerticalRightLeft()
                        If PageBoarderBottom = False Then
                            If RetVal = True Then
                                modCursor.setCursorVertical(modVisualGlyph.Signs.maxHeight, Glyph.FontSize)
                            End If
                        End If

                    Case 14 ' down to up
                        RetVal = WriteVertikalRotate90()
                        If PageBoarderBottom = False Then
                            If RetVal = True Then
                                modCursor.setCursorVertical90(modVisualGlyph.Signs.maxWidth, modVisualGlyph.Signs.maxWidth)
                            End If
                        End If

                    Case 15 ' down to up mirrored
                        RetVal = WriteVertikalRotate90Mirror()
                        If PageBoarderBottom = False AndAlso RetVal = True Then
                            modCursor.setCursorVertical90(modVisualGlyph.Signs.maxWidth, modVisualGlyph.Signs.maxWidth)
                        End If

                End Select

                ' A failed writer makes the whole call return False. The bounding boxes, group
                ' frame and second drag object are then left unchanged.
                If RetVal = False Then
                    CreateGlyphGroup = False
                Else
                    ' last check ist to correct the marked white Boxes,
                    ' wich are moved for automatic new line
                    For indexFont = 0 To modObjects.SelectedObjects.Pointer.Length - 1
                        ' Each selected object's bounding box is rebuilt from its glyph box at its
                        ' own angle, so boxes moved by an automatic new row match their final
                        ' place.
                        MaxGroupIndex = modObjects.SelectedObjects.Pointer(indexFont)
                        modObjects.ScreenObjects(modVisualGlyph.pbDrawIndex).Objects(MaxGroupIndex).BoundingRectangle = getRotatedBlackBox(MaxGroupIndex, modObjects.ScreenObjects(modVisualGlyph.pbDrawIndex).Objects(MaxGroupIndex).Angle)
                    Next
                    ' State 0 clears the -1 mark that the rejection paths set on this drag object.
                    modObjects.DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).State = 0

                    ' Set the size of the htmlBoundation
                    modObjects.DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).Rectangle = getBoundingFrameFromHieroglyphs()

                    ' The frame must be set before the action is passed on and the picture is
                    ' invalidated, so that the repaint shows the new group frame.
                    ObjectsToStackAfterAction(1)
                    pbDraw(modVisualGlyph.pbDrawIndex).Invalidate()
                End If
            End If
        End If

    End Function

    ' Returns the BoundingRectangle from the hieroglyphs 
    Private Function getBoundingFrameFromHieroglyphs() As RectangleF
        ' Returns the smallest rectangle that covers every selected object's bounding box.
        ' Example: boxes (10, 20, 30, 40) and (50, 5, 10, 10) give (10, 5, 50, 55).
        Dim BoundingRectangle As RectangleF
        ' The minimums start at 100000 and the maximums at 0, so the result is exact only for
        ' boxes within that range. With no selected objects, the result has a width and height of
        ' -100000.
        Dim BoundingX As Single = 100000
        Dim BoundingY As Single = 100000
        Dim NewX As Single = 0
        Dim NewY As Single = 0
        Dim RowIndex As Integer
        Dim ObjIndex As Integer

        For RowIndex = 0 To modObjects.SelectedObjects.Pointer.Length - 1
            ObjIndex = modObjects.SelectedObjects.Pointer(RowIndex)
            BoundingRectangle = modObjects.ScreenObjects(modVisualGlyph.pbDrawIndex).Objects(ObjIndex).BoundingRectangle
            If BoundingRectangle.X < BoundingX Then
                BoundingX = BoundingRectangle.X
            End If
            If BoundingRectangle.Y < BoundingY Then
                BoundingY = BoundingRectangle.Y
            End If
            If BoundingRectangle.X + BoundingRectangle.Width > NewX Then
                NewX = BoundingRectangle.X + BoundingRectangle.Width
            End If
            If BoundingRectangle.Y + BoundingRectangle.Height > NewY Then
                NewY = BoundingRectangle.Y + BoundingRectangle.Height
            End If
        Next
        Return New RectangleF(BoundingX, BoundingY, NewX - BoundingX, NewY - BoundingY)
    End Function

#End Region


#Region "newGlyph"

    ' Menu: Draw a new Glyph
    Private Sub btnNewGlyph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewGlyph.Click
        ' The hieroglyph form is hidden while the editor dialog is open. It is shown again on
        ' every exit path.
        hideFrmHieroglyphs()
        Dim myfrmDrawBitmap As frmDrawBitmap
        ' The editor needs a saved user file, so with no path the user is told to save first and
        ' nothing opens.
        If UserFilePathes.PathAndFileName = "" Then
            GeneralMessage("M02.07.01", "Save your file before using this function")
            showFrmHieroglyphs()
            Exit Sub
        End If

        ' frmDrawBitmap is the form's default instance, so the local variable and the later direct
        ' references refer to the same form until it is disposed.
        myfrmDrawBitmap = frmDrawBitmap
        myfrmDrawBitmap.EditMode = "New"

        myfrmDrawBitmap.ShowDialog()
        ' On cancel the dialog is disposed and the editor file name is left untouched.
        If myfrmDrawBitmap.Cancel = True Then
            myfrmDrawBitmap.Dispose()
            showFrmHieroglyphs()
            Exit Sub
        End If

        myfrmDrawBitmap = Nothing

        Me.btnDrawGlyph.Enabled = True
        ' The selected file name must be read before Dispose. The text box shows only the file
        ' name, while Tag keeps the full path for later use.
        Me.txtGlyphEditorFileName.Text = getFilenameFromFullname(frmDrawBitmap.SelectedFileName)
        Me.txtGlyphEditorFileName.Tag = frmDrawBitmap.SelectedFileName
        frmDrawBitmap.Dispose()
        showFrmHieroglyphs()
        ' Invalidating the preview box makes it repaint, now that the new file name is stored in
        ' the text box and its Tag.
        Me.picGlyphEditorPreView.Invalidate()

    End Sub

#End Region


End Class
