Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Globalization

''' <summary>
''' Every routine in this module works on the shared ArrayListTextItem, GlyphGroup and
''' FormattedTextBackground fields. Parsing another string replaces the list for every caller.
''' </summary>
Module modFormattedText
    'The formattedTextString consists of text item providing information about
    'the textstring, the fonts, the font size, the font style, the hyphens, ...
    'to process those information the text items are placed in an System.Collections.ArrayList
    '(ArrayListTextItem). The textstring until vgSign, vgGlyphGroup, au vgCr is
    'called "Item", the other three "Tags".
    'Item and Tags are separated by the delimiter ¤ (vgTagTypeDelimiter)
    'The Tags are separated by the delimiter ° (vgSubitemdelimiter)
    'With vgFontSize, vgFontStyle and vgFontName the corresponding Tag is tested
    'and at the next call of the textstring the tag sets the corresponding
    'Font information.

    'All Types of text groups in the formattedTextString
    'the numbers correspont to the array index= type; they should run consequently
    'from 1 up to the biggest index
    Public Const vgSign As Integer = 1
    Public Const vgGlyphGroup As Integer = 2
    Public Const vgFontName As Integer = 3
    Public Const vgFontSize As Integer = 4
    Public Const vgFontStyle As Integer = 5
    Public Const vgHyphen As Integer = 6
    Public Const vgCr As Integer = 7

    Public Const vgPixel As Integer = 2
    Public Const vgMillimeter As Integer = 6

    'The backgrounFormattedText collects informations about the background
    Public FormattedTextBackground As structFormattedTextBackground
    Structure structFormattedTextBackground
        Dim rectCursor As Rectangle
        Dim ShowCursor As Boolean 'shows the cursor
        Dim SignsSelected As Boolean 'shows if a text passage is selected
        Dim SignPositionFrom As Integer
        Dim SignPositionTo As Integer
        Dim FormattedTextString As String
        Dim ZoomFactor As SizeF
    End Structure

    'Textitems contains all informations around a vgSign, vgSignGroup or vgCr
    'The textitems are places in an SystemCollections.arraylist, the TextItemArray
    Public ArrayListTextItem As New System.Collections.ArrayList
    Structure structTextItem
        Dim Type As Integer 'Type is one of the identifier vgSign, vgGlyphGroup, vgCr, ...
        Dim Item As String 'Item carries the conte t of the vgSign, respectiveel vgGlyphGroup, ...
        Dim LineNumber As Integer 'The lineNumber supports the calculation the text positions and sizes.
        Dim xPosition As Single
        Dim yPosition As Single
        Dim SignHeight As Single 'is the specific sign height (GlyphGroup width)
        Dim SignWidth As Single 'is the specific sign width (GlyphGroup height)
        Dim SignAscent As Single 'is the ascent of the sign
        Dim HighestAscentInLine As Single 'is the highest SignAscent in this line
        Dim HighestSignInLine As Single 'is the highest SignHeight in this line
    End Structure

    Structure structGlyphGroup
        Dim Delimiters As String 'This string stores the previous found delimiters.
        Dim Width As Single 'Shows the real width of the glyphgroup
        Dim Height As Single 'Shows the real height of the glyphgroup
        Dim NumberOfSigns As Integer
        Dim FontSize As Single
        Dim Glyph() As structGlyph
    End Structure
    Public GlyphGroup As structGlyphGroup
    'Collects the informations of one sign of the GlyphGroup
    Structure structGlyph
        Dim GGSignOrValue As String 'Stores the GlyphSign or its value
        Dim FontName As String 'Stores the Font name which cont ains the GlyphSign
        Dim iFontName As Short 'Stores the Numeric value of the Font containing the GlyphSign
        Dim FontPosition As Integer 'Stores the Font Code identifying the sign in the Font.
        Dim BlackBox As RectangleF 'Stores the size in order to get the LocationXY
        Dim LocationXY As PointF 'Stores the LeftTop corner of the Glyph
    End Structure

    'Collects informations about the actual font.
    Structure structFontProperties
        Dim Alignment As String
        Dim FontFamily As FontFamily
        Dim currentFont As Font
        Dim FontName As String
        Dim FontStyle As String
        Dim FontSize As Single
    End Structure

    Public Const vgSubItemDelimiter As Char = "°"
    Public Const vgTagTypeDelimiter As Char = "¤"

    '***************************************************************************
    'This modul drives the text formatting and handling in the Graphic subsystem, 
    'stores the selected text in the TextItemArray
    '***************************************************************************

    '***************************************************************************
    'This procedure returns the basic font information.
    'It is called by DrawFormattedText at every formatting procedure and by the
    'GlyhHyroGlyph formular before drawing the text into the text box
    '***************************************************************************
    Public Sub DrawAndFormatText(ByVal g As Graphics, ByVal rectF As RectangleF)
        ' Saving the state keeps changes made while drawing, such as the SmoothingMode set for
        ' glyph groups, from reaching the caller's Graphics.
        Dim gstate As System.Drawing.Drawing2D.GraphicsState
        gstate = g.Save()

        ' The selection is drawn first, so the text paints over it. It uses the positions from the
        ' previous layout pass, because calculateLines runs after it.
        If FormattedTextBackground.SignsSelected = True Then _
            DrawSelectedArea(g, New SizeF(rectF.Width, rectF.Height))

        'This method returns the signheigth and signwidth
        'from which the yLineposition can be calculated in the calculateLines routine.
        calculateSignMetric(g)
        'Sign position is defined by a left-bottom corner
        'The bottom of the sign glyph contains yLinePosition
        calculateLines(g, rectF)
        DrawFormattedText(g, rectF)

        If FormattedTextBackground.ShowCursor = True Then
            ' The cursor is drawn last, so it lies on top of the text.
            setCursor(g)
        End If
        g.Restore(gstate)
    End Sub

    '***************************************************************************
    Public Sub calculateSignMetric(ByVal g As Graphics)
        ' These defaults apply until the first fn, fs or st tag. They must match those in
        ' DrawFormattedText, or measured and drawn widths differ.
        Dim FontName As String = "Arial"
        Dim FontSize As Single = 14
        Dim FontStyle As FontStyle = FontStyle.Regular
        Dim GlyphFont As Font
        Dim Sign As String
        Dim fontFamily As FontFamily
        Dim style As System.Drawing.FontStyle
        Dim signAscent As Single
        Dim fAscent As Single
        Dim measurement As SizeF
        Dim iTextItem As Integer
        Dim TextItem As structTextItem
        Dim GlyphGroupHeight As Single

        ' Only the default size is converted for millimetre pages. A size read from a vgFontSize
        ' tag is used as it stands.
        If g.PageUnit = GraphicsUnit.Millimeter Then FontSize *= SizePixelToMM.Height

        FontStyle = FontStyle.Regular
        ' Font name, size and style carry forward from item to item, so the order of tags in the
        ' list decides how each later sign is measured.
        For iTextItem = 0 To ArrayListTextItem.Count - 1
            ' structTextItem is a structure, so the list holds a boxed copy. A change counts only
            ' after it is written back with ArrayListTextItem(i) = TextItem.
            TextItem = ArrayListTextItem(iTextItem)
            Select Case TextItem.Type
                Case modFormattedText.vgSign, modFormattedText.vgHyphen
                    'Determine the ascent of the sign
                    fontFamily = New FontFamily(FontName)
                    style = FontStyle
                    ' Found is always True, so each test asks whether that style exists. The first
                    ' of Regular, Bold and Italic the family has replaces an unavailable style.
                    If fontFamily.IsStyleAvailable(FontStyle) = False Then
                        Dim Found As Boolean
                        Found = True
                        'Font is undefined -> change the style
                        If Found = fontFamily.IsStyleAvailable(FontStyle.Regular) Then
                            style = FontStyle.Regular
                        ElseIf Found = fontFamily.IsStyleAvailable(FontStyle.Bold) Then
                            style = FontStyle.Bold
                        ElseIf Found = fontFamily.IsStyleAvailable(FontStyle.Italic) Then
                            style = FontStyle.Italic
                        End If
                    End If
                    fAscent = fontFamily.GetCellAscent(style) 'gives the ascent space in font units of the capital M
                    ' Cell ascent is scaled from font units to the font size. Example: an ascent
                    ' of 1854 in a 2048-unit em at size 14 gives 14 * 1854 / 2048 ≈ 12.67.
                    signAscent = FontSize * fAscent / fontFamily.GetEmHeight(style)
                    GlyphFont = New Font(FontName, FontSize, style, g.PageUnit) 'defines the font
                    Sign = TextItem.Item 'Take the sign for further processing
                    Select Case Sign
                        Case " "
                            ' A space is measured as "-". GenericTypographic leaves trailing
                            ' whitespace out of MeasureString, so a lone space would measure 0
                            ' wide.
                            measurement = g.MeasureString("-", GlyphFont, g.PageUnit, StringFormat.GenericTypographic)
                        Case Else
                            measurement = g.MeasureString(Sign, GlyphFont, g.PageUnit, StringFormat.GenericTypographic)
                    End Select
                    GlyphFont.Dispose()
                    fontFamily.Dispose()
                    If TextItem.Type = modFormattedText.vgHyphen Then
                        ' A hyphen takes no room on the line unless calculateLines ends a line on
                        ' it.
                        TextItem.SignWidth = 0
                    Else
                        TextItem.SignWidth = measurement.Width
                    End If
                    TextItem.SignHeight = measurement.Height
                    TextItem.SignAscent = signAscent
                    ArrayListTextItem(iTextItem) = TextItem

                Case modFormattedText.vgGlyphGroup
                Case modFormattedText.vgFontName
                    FontName = TextItem.Item
                Case modFormattedText.vgFontSize
                    ' Option Strict Off converts the tag text to Single with the current culture.
                    ' Text that is not a number throws an InvalidCastException.
                    FontSize = TextItem.Item 'Size in VGlyph-units, the distance in inches between 2 rows in a textbox with 12 row at the font size one (object size one)
                Case modFormattedText.vgFontStyle
                    FontStyle = modVisualGlyph.getFontstyle(TextItem.Item)
                Case modFormattedText.vgCr
            End Select
        Next iTextItem

        '!!! This part is not treated in formattedTextbox
        'it is for invisible characters and should be treated later
        'All arrayListTextItems with a width of 0 pixel/mm are
        'excluded from further handling
        '(e.g. Line and page no., date, time, language code and the field names)
        'So all these items are added to the first space.
        'A trailing space is also added to the first space
        If ArrayListTextItem.Count = 0 Then Exit Sub
        TextItem = ArrayListTextItem(iTextItem - 1)
        If TextItem.Type = modFormattedText.vgSign Then
            ' The appended space is a copy of the last sign and carries its metrics until the next
            ' measuring pass. Once the list ends in a space, later calls add nothing more. The
            ' space is also kept when the list is converted back to the string.
            If TextItem.Item <> " " Then
                TextItem.Type = modFormattedText.vgSign
                TextItem.Item = " " 'Trailing space
                ArrayListTextItem.Add(TextItem)
            End If
        End If 'if not visible character at the end
    End Sub

    '***************************************************************************
    Public Sub calculateLines(ByVal g As Graphics, ByVal rectF As RectangleF)
        Dim signPosition As Single
        Dim TextItem As structTextItem
        Dim nextTextItem As structTextItem
        Dim iTextItem As Integer
        Dim CrHy As Boolean = False
        Dim NewLine As Boolean = False
        Dim LineNumber As Integer = 0
        Dim LineAscent As Single = 0
        Dim LineSignHeight As Single

        Dim LineOffset As Single = 0

        'auxiliary variable
        Dim AscentTextItem As Single
        Dim SignHeightTextItem As Single
        Dim LineAscentTextItem As Integer
        Dim LineAscentSpace As Single
        Dim WordWrapFound As Integer
        Dim fSign As Integer

        'Sign position is defined by a left-bottom corner
        'The bottom of the sign glyph contains yLinePosition
        WordWrapFound = -1
        AscentTextItem = 0 'Stores the heighest AscentSpace of the actual line
        LineSignHeight = 0 'Stores the heighest SignHeigth of the actual line

        ' The loop runs one index past the end. That extra pass applies the metrics of the last
        ' line, which no wrap closes.
        For iTextItem = 0 To ArrayListTextItem.Count
            If iTextItem >= ArrayListTextItem.Count Then 'The last word in the text is not followed by a blank
                'The all elements of the last line with the last yLinePosition and hightestAscentInline must be written
                For LineAscentTextItem = ArrayListTextItem.Count - 1 To 0 Step -1
                    TextItem = ArrayListTextItem(LineAscentTextItem)
                    If TextItem.LineNumber <> LineNumber Then Exit For
                    Select Case TextItem.Type

                        Case modFormattedText.vgSign
                            TextItem.HighestAscentInLine = AscentTextItem
                            TextItem.HighestSignInLine = LineSignHeight
                            'Calculate the yLinePosition in order to draw the signs on one base line
                            TextItem.yPosition = LineOffset + AscentTextItem - TextItem.SignAscent
                            ArrayListTextItem(LineAscentTextItem) = TextItem

                        Case modFormattedText.vgGlyphGroup
                            TextItem.HighestAscentInLine = AscentTextItem
                            TextItem.HighestSignInLine = LineSignHeight
                            'Calculate the yLinePosition in order to draw the signs on one base line
                            TextItem.yPosition = LineOffset
                            ArrayListTextItem(LineAscentTextItem) = TextItem
                    End Select
                Next LineAscentTextItem

                Exit For 'End of the textstring

            Else 'Always the first loop - iTextItem=0 or get next sign
                TextItem = ArrayListTextItem(iTextItem) 'Takes the signs and group of signs
                Select Case TextItem.Type
                    Case modFormattedText.vgSign, modFormattedText.vgGlyphGroup, modFormattedText.vgHyphen, modFormattedText.vgCr

                        'BlanksWordWrap removes the space as last visible character of the line
                        Select Case TextItem.Item
                            Case " " 'Set the Wordwrap
                                WordWrapFound = iTextItem
                            Case "-"
                                WordWrapFound = iTextItem
                            Case "Cr"
                                NewLine = True
                                WordWrapFound = iTextItem
                        End Select
                        TextItem.LineNumber = LineNumber
                        TextItem.xPosition = signPosition
                        ArrayListTextItem(iTextItem) = TextItem

                        'The details of the following segment is not logic at all
                        'It assumes that at toplevel a fontsize is always defined, even the vgSign and vgGlyphGroup
                        'receive always a vgFontSize
                        signPosition += TextItem.SignWidth
                        'Collect the AscentSpace with the biggest ascentSpace of the actual line
                        If TextItem.SignAscent > AscentTextItem Then AscentTextItem = TextItem.SignAscent
                        'Collect the LineSignHeight with the biggest LineSignHeight of the actual line
                        If TextItem.SignHeight > LineSignHeight Then LineSignHeight = TextItem.SignHeight

                        ' The position already includes this item's width, so it is the item's
                        ' right edge. Example: a rectangle 100 wide, a position of 95
                        ' after adding an 8-wide sign, gives 95 <= 100, so the sign stays on
                        ' the line. A vgCr item always breaks through NewLine.
                        If (signPosition > rectF.Width) Or NewLine = True Then
                            NewLine = False
                            ' The backward walk starts at the item that overflowed, not at the
                            ' wrap point. Items already placed past the wrap point also receive
                            ' this line's metrics before they are laid out again on the next line.
                            fSign = iTextItem 'Stores the actual sign to which the line is cut
                            'WordWrapFound = 0 or vgSpace
                            If WordWrapFound > -1 Then 'changes the sign to word wrap
                                ' This rewinds the loop index to the wrap point. The For loop then
                                ' continues from iTextItem + 1, so the items after the wrap point
                                ' are placed again on the next line, with fresh x positions and
                                ' the new line number.
                                iTextItem = WordWrapFound
                                TextItem = ArrayListTextItem(iTextItem)
                            End If
                            WordWrapFound = -1
                            'Remove the space as first sign of the line
                            If iTextItem + 1 < ArrayListTextItem.Count Then
                                nextTextItem = ArrayListTextItem(iTextItem + 1)
                                If nextTextItem.Item = " " Then
                                    iTextItem += 1
                                End If
                            End If

                            ' A hyphen that ends a line gets width 1, so DrawFormattedText draws
                            ' it. calculateSignMetric sets hyphen widths back to 0 on every pass,
                            ' so the hyphen shows only while a break still falls on it.
                            If TextItem.Type = modFormattedText.vgHyphen Then 'Type vgHyphen
                                TextItem.SignWidth = 1
                                ArrayListTextItem(iTextItem) = TextItem
                            End If

                            'Go back the finished line and correct the yLinePosition
                            For LineAscentTextItem = fSign To 0 Step -1
                                TextItem = ArrayListTextItem(LineAscentTextItem)
                                If TextItem.LineNumber <> LineNumber Then Exit For
                                Select Case TextItem.Type
                                    Case modFormattedText.vgSign, modFormattedText.vgHyphen
                                        TextItem.HighestAscentInLine = AscentTextItem
                                        TextItem.HighestSignInLine = LineSignHeight
                                        'Calculate the yLinePosition in order to draw the signs on one base line
                                        TextItem.yPosition = LineOffset + AscentTextItem - TextItem.SignAscent
                                        ArrayListTextItem(LineAscentTextItem) = TextItem

                                    Case modFormattedText.vgGlyphGroup
                                        TextItem.HighestAscentInLine = AscentTextItem
                                        TextItem.HighestSignInLine = LineSignHeight
                                        'Calculate the yLinePosition in order to draw the signs on one base line
                                        TextItem.yPosition = LineOffset
                                        ArrayListTextItem(LineAscentTextItem) = TextItem
                                End Select
                            Next LineAscentTextItem

                            ' Lines differ in height. The next line starts below the tallest
                            ' SignHeight of this one.
                            LineOffset += LineSignHeight
                            signPosition = 0

                            'The reset passage must go after the variable LineSignHeight has been used
                            'for yLinePosition = LineOffset - AscentTextItem - LineSignHeight
                            AscentTextItem = 0
                            LineSignHeight = 0

                            'Change the linenumber at wordwrap
                            LineNumber += 1
                        End If
                    Case Else
                        TextItem.LineNumber = LineNumber
                        ' Tag items get the current line number too. The backward walks that apply
                        ' line metrics therefore pass through them and stop only at the first item
                        ' of an earlier line.
                        ArrayListTextItem(iTextItem) = TextItem
                End Select
            End If 'iTextItem >= ArrayListTextItem.Count Then
        Next iTextItem
    End Sub

    '***************************************************************************
    Public Sub DrawFormattedText(ByVal g As Graphics, ByVal rectFClip As RectangleF)
        Dim FontName As String = "Arial"
        Dim FontSize As Single = 14
        Dim FontStyle As FontStyle = FontStyle.Regular
        Dim GlyphFont As Font
        Dim GroupFont As Font
        Dim Sign As String
        Dim fontFamily As FontFamily
        Dim style As System.Drawing.FontStyle
        Dim measurement As SizeF
        Dim iTextItem As Integer
        Dim TextItem As structTextItem

        Dim GlyphUnits() As String
        Dim GlyphElements() As String
        Dim StringGlyph As String
        Dim GlyphFontName As String
        Dim GlyphFontSize As Single
        Dim GlyphSign As String
        Dim lineAscent, yBaseLine As Single
        Dim Cx, Cy, signAscent, signDy, signHeight, signWidth, signMaxHeight As Single
        Dim i, j As Integer 'Normally i counts the signs and j the subitem (GlyphElements
        'but here only the sub-items are
        'counted because the text could start with a blank or a tab -> separator
        Dim firstFont As Boolean

        If g.PageUnit = GraphicsUnit.Millimeter Then FontSize *= SizePixelToMM.Height

        FontStyle = FontStyle.Regular
        GlyphFont = New Font(FontName, FontSize, FontStyle, g.PageUnit)
        firstFont = True
        For iTextItem = 0 To ArrayListTextItem.Count - 1
            TextItem = ArrayListTextItem(iTextItem)
            Select Case TextItem.Type
                Case modFormattedText.vgSign, modFormattedText.vgHyphen
                    'Determine the caracteristics of the font (Regularm Bold, Italic, ...)
                    'This part should be done for every different font in every interation
                    fontFamily = New FontFamily(FontName)
                    style = FontStyle
                    If fontFamily.IsStyleAvailable(FontStyle) = False Then
                        Dim Found As Boolean
                        Found = True
                        'Font is undefined -> change the style
                        If Found = fontFamily.IsStyleAvailable(FontStyle.Regular) Then
                            style = FontStyle.Regular
                        ElseIf Found = fontFamily.IsStyleAvailable(FontStyle.Bold) Then
                            style = FontStyle.Bold
                        ElseIf Found = fontFamily.IsStyleAvailable(FontStyle.Italic) Then
                            style = FontStyle.Italic
                        End If
                    End If
                    fontFamily.Dispose()
                    GlyphFont.Dispose()
                    GlyphFont = New Font(FontName, FontSize, style, g.PageUnit)
                    ' Layout positions are relative to the layout rectangle. Its origin is added
                    ' only here.
                    Cx = TextItem.xPosition + rectFClip.X
                    Cy = TextItem.yPosition + rectFClip.Y
                    If TextItem.Type = modFormattedText.vgHyphen Then
                        ' Hyphens are drawn only where calculateLines gave them a width at a line
                        ' break.
                        If TextItem.SignWidth <> 0 Then
                            g.DrawString(TextItem.Item, GlyphFont, Brushes.Black, New PointF(Cx, Cy), StringFormat.GenericTypographic)
                        End If
                    Else
                        g.DrawString(TextItem.Item, GlyphFont, Brushes.Black, New PointF(Cx, Cy), StringFormat.GenericTypographic)
                    End If

                Case modFormattedText.vgGlyphGroup
                    ' The item holds units separated by ";". Unit 0 is the hieroglyph string and
                    ' is skipped. Each later unit is font name, size, decimal character code,
                    ' LocationXY.X, LocationXY.Y and black-box height, as written by
                    ' CreateGlyphGroupLeftToRight.
                    StringGlyph = TextItem.Item
                    Cx = TextItem.xPosition + rectFClip.X
                    Cy = TextItem.yPosition + rectFClip.Y
                    signMaxHeight = TextItem.HighestSignInLine
                    lineAscent = TextItem.HighestAscentInLine
                    'Signs are defined with top left pos., String signs with bottom left po.
                    signAscent = TextItem.SignAscent
                    GlyphUnits = StringGlyph.Split(";"c)
                    For i = 1 To GlyphUnits.Length - 1
                        GlyphElements = GlyphUnits(i).Split(","c)
                        GlyphFontName = GlyphElements(0)
                        GlyphFontSize = Single.Parse(GlyphElements(1), CultureInfo.InvariantCulture)
                        GlyphSign = ChrW(CInt(GlyphElements(2)))
                        signDy = Single.Parse(GlyphElements(3), CultureInfo.InvariantCulture)
                        signHeight = Single.Parse(GlyphElements(4), CultureInfo.InvariantCulture)
                        signWidth = Single.Parse(GlyphElements(5), CultureInfo.InvariantCulture)

                        GroupFont = New Font(GlyphFontName, GlyphFontSize, FontStyle.Regular, g.PageUnit)
                        ' y grows downward, and LocationXY.Y counts upward from the group's
                        ' bottom. Example: Cy 20, line ascent 12, group ascent 12 and Y 5 give a
                        ' top-left y of 20 + 12 − 12 − 5 = 15.
                        yBaseLine = Cy + lineAscent 'GlyphFontAscent
                        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                        g.DrawString(GlyphSign, GroupFont, Brushes.Black, New PointF(Cx + signDy, yBaseLine - signAscent - signHeight), StringFormat.GenericTypographic)
                        GroupFont.Dispose()
                    Next i

                Case modFormattedText.vgFontName
                    FontName = TextItem.Item
                    firstFont = True
                Case modFormattedText.vgFontSize
                    FontSize = TextItem.Item 'Size in VGlyph-units, the distance in inches between 2 rows in a textbox with 12 row at the font size one (object size one)
                    firstFont = True
                Case modFormattedText.vgFontStyle
                    FontStyle = modVisualGlyph.getFontstyle(TextItem.Item)
                    firstFont = True
                Case modFormattedText.vgCr
            End Select
        Next iTextItem
        GlyphFont.Dispose()
    End Sub

    '***************************************************************************
    'Draw the RectCursor at the end (or the only one) of selected area
    '***************************************************************************
    Public Sub setCursor(ByVal g As Graphics)

        Dim signHeight As Single
        Dim offsetItalic As Single
        Dim TextItem As structTextItem

        ' SignPositionFrom must be a valid index into the list. The cursor is drawn at the left
        ' edge of that item.
        TextItem = ArrayListTextItem(FormattedTextBackground.SignPositionFrom) 'Sign where the cursor will be drawn

        signHeight = TextItem.SignHeight
        offsetItalic = 0
        ' The slant follows modVisualGlyph.FontProperties, not the style tags in the text. Option
        ' Compare Text makes the match ignore case.
        If modVisualGlyph.FontProperties.FontStyle = "Italic" Then
            offsetItalic = CInt(signHeight * 0.25)
            TextItem.xPosition = TextItem.xPosition - CInt(signHeight * 0.15)
        End If
        g.DrawLine(Pens.Blue, TextItem.xPosition + offsetItalic, TextItem.yPosition, TextItem.xPosition, TextItem.yPosition + signHeight + 1) 'draws the FormattedText cursor

    End Sub

    '***************************************************************************
    'Draw a rectangle at background of selected text
    'AreaSize : Returns the size or area covered by the selection
    '***************************************************************************
    Public Sub DrawSelectedArea(ByVal g As Graphics, ByVal AreaSize As SizeF)

        Dim signBrush As Brush
        Dim signColor As Color

        Dim signHeightHighest As Single 'Height of the highest TextItem of the respective line
        Dim lineNumberFrom As Integer
        Dim yLinePositionFrom As Single
        Dim xPositionFrom As Single
        Dim lineNumberTo As Integer
        Dim yPositionTo As Single
        Dim xPositionTo As Single
        Dim AscentHighest As Single 'Ascent of the highest TextItem of the respective line

        Dim signPositionFrom As Integer
        Dim signPositionTo As Integer
        Dim i As Integer
        Dim TextItemFrom As structTextItem
        Dim TextItemTo As structTextItem
        Dim grayWert As Integer = 210

        'SignPositionFrom contains the lower signPosition and SignPositionTo the higher one
        'Define which sign position is lower
        signPositionFrom = FormattedTextBackground.SignPositionFrom
        signPositionTo = FormattedTextBackground.SignPositionTo
        ' The bounds are ordered, and the end becomes the index of the last selected item.
        ' Example: From 8, To 3 gives the items 3 to 7. From 3, To 8 gives 3 to 7.
        If signPositionTo < signPositionFrom Then
            i = signPositionFrom
            signPositionFrom = signPositionTo
            signPositionTo = i - 1
        Else
            signPositionTo = FormattedTextBackground.SignPositionTo - 1
        End If
        TextItemFrom = ArrayListTextItem(signPositionFrom)
        TextItemTo = ArrayListTextItem(signPositionTo)

        If lineNumberFrom < lineNumberTo Then
            i = lineNumberFrom
            lineNumberFrom = lineNumberTo
            lineNumberTo = i
        End If

        lineNumberFrom = TextItemFrom.LineNumber
        xPositionFrom = TextItemFrom.xPosition

        'yLinePositionFrom is the ascent of the Line
        yLinePositionFrom = TextItemFrom.yPosition - TextItemFrom.HighestAscentInLine + TextItemFrom.SignAscent

        signHeightHighest = TextItemFrom.HighestSignInLine
        lineNumberTo = TextItemTo.LineNumber
        ' This is the right edge of the last selected item.
        xPositionTo = TextItemTo.xPosition + TextItemTo.SignWidth
        yPositionTo = TextItemTo.yPosition
        AscentHighest = TextItemTo.HighestSignInLine

        ' Alpha 150 of 255 leaves the gray fill partly transparent.
        signColor = Color.FromArgb(150, grayWert, grayWert, grayWert)
        signBrush = New SolidBrush(signColor)
        Select Case (lineNumberFrom)

            Case (lineNumberTo)
                'Draw only one line
                g.FillRectangle(signBrush, xPositionFrom, yLinePositionFrom, xPositionTo - xPositionFrom, signHeightHighest)

            Case Is < lineNumberTo
                ' For several lines, the first line is filled from the start to the right edge and
                ' the last line from the left edge to the end. Any band between them is filled at
                ' full width.
                g.FillRectangle(signBrush, xPositionFrom, yLinePositionFrom, AreaSize.Width - xPositionFrom, signHeightHighest)
                If lineNumberFrom + 1 < lineNumberTo Then
                    g.FillRectangle(signBrush, 0, yLinePositionFrom + signHeightHighest, AreaSize.Width, yPositionTo - _
                                    (yLinePositionFrom + signHeightHighest))
                End If
                g.FillRectangle(signBrush, 0, yPositionTo, xPositionTo, AscentHighest)

            Case Is > lineNumberTo
                'This case should not happens

        End Select
        signBrush.Dispose()

    End Sub

    '***************************************************************************
    'Convert the array to the formattedTextString
    '***************************************************************************
    Public Sub ConvertArrayToTextstring()

        Dim TextItem As structTextItem
        Dim iTextItem As Integer
        Dim newItem As Boolean
        Dim TextBuilder As System.Text.StringBuilder
        TextBuilder = New System.Text.StringBuilder()
        Dim lastValidDelimiter As String
        Dim GlyphGroupHeight As Single

        TextBuilder.Clear()
        lastValidDelimiter = ""
        newItem = True
        ' A run of consecutive vgSign items is written as one tx item. Any other item ends the
        ' run, so the next sign starts a new tx item. vgHyphen items are not written.
        For iTextItem = 0 To ArrayListTextItem.Count - 1
            TextItem = ArrayListTextItem(iTextItem)
            Select Case TextItem.Type
                Case modFormattedText.vgSign
                    If newItem = True Then
                        newItem = False
                        ' lastValidDelimiter is empty before the first item, so the string never
                        ' starts with °.
                        TextBuilder.Append(lastValidDelimiter)
                        TextBuilder.Append("tx" & vgTagTypeDelimiter)
                        lastValidDelimiter = vgSubItemDelimiter
                    End If
                    ' A sign equal to ° or ¤ would split the item when the string is parsed again.
                    TextBuilder.Append(TextItem.Item)
                Case modFormattedText.vgGlyphGroup
                    newItem = True
                    TextBuilder.Append(lastValidDelimiter)
                    lastValidDelimiter = vgSubItemDelimiter
                    TextBuilder.Append("hg" & vgTagTypeDelimiter)
                    ' The numbers are written with the invariant culture, as
                    ' ConvertTextstringToArray reads them back.
                    TextBuilder.Append(TextItem.SignAscent.ToString(CultureInfo.InvariantCulture))
                    TextBuilder.Append(",")
                    TextBuilder.Append(TextItem.SignHeight.ToString(CultureInfo.InvariantCulture))
                    TextBuilder.Append(",")
                    TextBuilder.Append(TextItem.SignWidth.ToString(CultureInfo.InvariantCulture))
                    TextBuilder.Append(";")
                    TextBuilder.Append(TextItem.Item)
                Case modFormattedText.vgFontName
                    newItem = True
                    TextBuilder.Append(lastValidDelimiter)
                    lastValidDelimiter = vgSubItemDelimiter
                    TextBuilder.Append("fn" & vgTagTypeDelimiter)
                    TextBuilder.Append(TextItem.Item)
                Case modFormattedText.vgFontSize
                    newItem = True
                    TextBuilder.Append(lastValidDelimiter)
                    lastValidDelimiter = vgSubItemDelimiter
                    TextBuilder.Append("fs" & vgTagTypeDelimiter)
                    TextBuilder.Append(TextItem.Item)
                Case modFormattedText.vgFontStyle
                    newItem = True
                    TextBuilder.Append(lastValidDelimiter)
                    lastValidDelimiter = vgSubItemDelimiter
                    TextBuilder.Append("st" & vgTagTypeDelimiter)
                    TextBuilder.Append(TextItem.Item)
                Case modFormattedText.vgCr
                    newItem = True
                    TextBuilder.Append(lastValidDelimiter)
                    lastValidDelimiter = vgSubItemDelimiter
                    TextBuilder.Append("Cr" & vgTagTypeDelimiter)
                    TextBuilder.Append(TextItem.Item)
                Case modFormattedText.vgHyphen
            End Select
        Next iTextItem
        FormattedTextBackground.FormattedTextString = TextBuilder.ToString()
    End Sub

    '***************************************************************************
    'Convert the formattedTextString into the array
    '***************************************************************************
    Public Sub ConvertTextstringToArray(ByRef FormattedTextString As String, ByVal PixelOrMM As Integer)

        Dim FormattedText() As String
        Dim GlyphUnits() As String
        Dim TextItem As structTextItem
        Dim iTextItem As Integer
        Dim GlyphGroupHeight As Single
        Dim GlyphElement() As String
        Dim Hi, Item As String
        Dim SingleSingHeigth As Single
        Dim TextScaleMetricToUnitsFromTo As SizeF
        Dim ia As Integer

        ' The same TextItem is reused for every item, so fields not set for a type keep the values
        ' of the previous item. calculateSignMetric overwrites the metrics of signs. Parsing
        ' replaces the whole list.
        TextItem = New structTextItem 'Without this line you get an error
        ArrayListTextItem.Clear()
        ' Items are split on ° first, then on ¤. Option Compare Text makes the keys ignore case,
        ' and unknown keys are skipped.
        FormattedText = FormattedTextString.Split(vgSubItemDelimiter)
        For iTextItem = 0 To FormattedText.Length - 1
            GlyphElement = FormattedText(iTextItem).Split(vgTagTypeDelimiter)
            Select Case GlyphElement(0)

                'Processing the text item contains the pure textstring of type vgSign
                'The array is investigated and cleaned by the subroutine ConvertTextstringToGlyph
                'Tagstring sequenze processing :  !referncepoint vgSign âtag-key  ('°') and itemstring-key ('tx' & vgTagTypeDelimiter)
                Case "tx"
                    ' Keys tx, hg, fn, fs and st read the part after ¤, so an item with one of
                    ' these keys needs a ¤. Each character becomes its own vgSign item, and an
                    ' empty text adds none.
                    Item = GlyphElement(1)
                    For ia = 1 To Item.Length
                        TextItem.Type = modFormattedText.vgSign
                        TextItem.Item = Mid(Item, ia, 1)
                        ArrayListTextItem.Add(TextItem)
                    Next ia

                    'Processing the GlyphGroup going from right to left
                    'The function splitGlyphPlusString checks the string for syntaxe and returns a
                    'an array of structure of type GlyphGroup
                    'Tagstring sequenze processing :  !referncepoint vgSignGroup âtag-key ('°')item-key ('hg' & vgTagTypeDelimiter)
                Case "hg"
                    TextItem.Type = modFormattedText.vgGlyphGroup
                    'splits the GlyphString with ";"; 
                    'the last unit is as a complete sign with all subinformations, except the last ";" which is added later to form 
                    'a complete item.Item='its own' & ";"
                    GlyphUnits = GlyphElement(1).Split(New Char() {";"c})
                    GlyphElement = GlyphUnits(0).Split(New Char() {","c})
                    ' vgPixel and vgMillimeter equal the GraphicsUnit values Pixel (2) and
                    ' Millimeter (6). Any other value leaves the scale at 0,0, which zeroes every
                    ' glyph-group metric.
                    Select Case PixelOrMM
                        Case 2
                            TextScaleMetricToUnitsFromTo = New SizeF(1, 1)
                        Case 6
                            TextScaleMetricToUnitsFromTo = SizePixelToMM
                    End Select
                    TextItem.SignAscent = Single.Parse(GlyphElement(0), CultureInfo.InvariantCulture) * TextScaleMetricToUnitsFromTo.Height
                    TextItem.SignHeight = Single.Parse(GlyphElement(1), CultureInfo.InvariantCulture) * TextScaleMetricToUnitsFromTo.Height
                    TextItem.SignWidth = Single.Parse(GlyphElement(2), CultureInfo.InvariantCulture) * TextScaleMetricToUnitsFromTo.Width
                    ' The item starts with the hieroglyph string and ";". Hi is empty for the
                    ' first unit, so no double ";" appears.
                    TextItem.Item = GlyphUnits(1) & ";"
                    'Concatenates the group information and the signs information to a unit
                    Hi = ""
                    For ia = 2 To GlyphUnits.Length - 1
                        GlyphElement = GlyphUnits(ia).Split(New Char() {","c})
                        ' Font name and character code are copied. The four numbers are scaled by
                        ' the height factor and written back with the invariant culture.
                        TextItem.Item = TextItem.Item & Hi & GlyphElement(0) & "," & ScaleInvariant(GlyphElement(1), TextScaleMetricToUnitsFromTo.Height) _
                            & "," & GlyphElement(2) & "," & ScaleInvariant(GlyphElement(3), TextScaleMetricToUnitsFromTo.Height) _
                            & "," & ScaleInvariant(GlyphElement(4), TextScaleMetricToUnitsFromTo.Height) _
                            & "," & ScaleInvariant(GlyphElement(5), TextScaleMetricToUnitsFromTo.Height)
                        Hi = ";"
                    Next ia
                    ArrayListTextItem.Add(TextItem)

                    'Tagstring sequenze processing :  !referncepoint vgFontName âtag-key ('°') and item-key ('fn' & vgTagTypeDelimiter)
                Case "fn"
                    TextItem.Type = modFormattedText.vgFontName
                    TextItem.Item = GlyphElement(1)
                    ArrayListTextItem.Add(TextItem)

                    'Tagstring sequenze processing :  !referncepoint vgFontSize âtag-key ('°') and item-key ('fs' & vgTagTypeDelimiter)
                Case "fs"
                    TextItem.Type = modFormattedText.vgFontSize
                    TextItem.Item = GlyphElement(1)
                    ArrayListTextItem.Add(TextItem)

                    'Tagstring sequenze processing :  !referncepoint vgFontStyle âtag-key ('°') and item-key ('st' & vgTagTypeDelimiter)
                Case "st"
                    TextItem.Type = modFormattedText.vgFontStyle
                    TextItem.Item = GlyphElement(1)
                    ArrayListTextItem.Add(TextItem)

                    'Tagstring sequenze processing :  !referncepoint vgCr âtag-key ('°') and item-key ('Cr' & vgTagTypeDelimiter)
                Case "Cr"
                    TextItem.Type = modFormattedText.vgCr
                    TextItem.Item = "Cr"
                    ArrayListTextItem.Add(TextItem)

                Case "Hy"
                    TextItem.Type = modFormattedText.vgHyphen
                    TextItem.Item = "-"
                    ArrayListTextItem.Add(TextItem)
            End Select
        Next iTextItem
    End Sub

    '***************************************************************************
    Private Function ScaleInvariant(ByVal value As String, ByVal factor As Single) As String
        Return (Single.Parse(value, CultureInfo.InvariantCulture) * factor).ToString(CultureInfo.InvariantCulture)
    End Function

    '***************************************************************************
    Public Function getBlackBox(ByVal newFont As Font, ByVal Sign As String) As RectangleF

        'newFont.Height: Get the line spacing of this font
        Dim GrPth As New System.Drawing.Drawing2D.GraphicsPath
        Dim FontFmly As FontFamily = New FontFamily(newFont.Name)
        ' The bounds are those of the outline at the origin, in the units of newFont.Size.
        GrPth.StartFigure() : GrPth.AddString(Sign, FontFmly, newFont.Style, newFont.Size, New Point(0, 0), StringFormat.GenericTypographic)
        getBlackBox = GrPth.GetBounds
        GrPth.Dispose()
        FontFmly.Dispose()

    End Function

    '***************************************************************************
    'Returns also the font name, font position in the font, the blackbox and the location of
    'the left-bottom corner of every sign in the glyphGroup
    'As input it gets the sign(s) in the glyphgroup like: s, s/, //s or //s+/s/s
    'Delimiters are:
    'one sign: - only one sign
    '/ two sign / sing over sing
    'two signs: / + the one sign lowered
    '   +/ the two signs are set side by side (top alligned)
    'three signs: //+/+/
    '/+/+/+ horizontal
    'The delimiters are one sign (/s) or two signs (s+s, s/s, //s, s/+s/s)
    ''The Delimiter is saved to allow further analysis with the addition of signs..
    'And it is saved in signIndex(0)
    '***************************************************************************
    Public Function getFontAndSignPosition(ByVal Index As Integer) As Boolean
        Dim GoOn As Boolean
        Dim ExitLoop As Boolean
        Dim iLevel2 As Integer
        Dim iLevel3 As Integer
        Dim LenStr As Integer
        Dim signSubFont As Integer
        Dim signPosInFont As Integer
        Dim GGNumber As String
        Dim signs(3) As String
        Dim ValueInsideDelimiters, gsString As String
        Dim gValue As Integer
        Dim Found As Boolean

        'If the InputString is RamsesNumber => getSignNameGardiner reads the GGSignOrValue
        'which is the GGSign or the Gardiner code pr unicode hex value
        GoOn = True
        ValueInsideDelimiters = ""
        GGNumber = ""
        'The sign name in GlyphGroup is a Gardiner or Unicode name
        Found = False
        ' String.Compare here is case-sensitive, whatever Option Compare says. A value with no
        ' phonetic match is taken as the sign code itself.
        For iLevel2 = 0 To arrPhoneticValues.Length - 1
            If String.Compare(GlyphGroup.Glyph(Index).GGSignOrValue, arrPhoneticValues(iLevel2).PhoneticValue) = 0 Then
                GGNumber = arrPhoneticValues(iLevel2).GGNumber
                Found = True
                Exit For
            End If
        Next
        If Found = False Then GGNumber = GlyphGroup.Glyph(Index).GGSignOrValue

        ValueInsideDelimiters = ""
        ' The code is split at its first digit into a prefix and a number. Example: "G43" gives
        ' prefix "G" and value 43. The rest must be numeric for CInt. A code that starts with a
        ' digit or has no digit gets no prefix and returns False.
        For LenStr = 1 To Len(GGNumber)
            gsString = Mid(GGNumber, LenStr, 1)
            If gsString >= "0" And gsString <= "9" Then
                ValueInsideDelimiters = Mid(GGNumber, 1, LenStr - 1)
                gValue = CInt(Mid(GGNumber, LenStr))
                Exit For
            End If
        Next LenStr

        ExitLoop = False
        'Search the right font and sign position and store the results in arrGlyphGroupSingleton
        If ValueInsideDelimiters = "" Then
            GoOn = False
        Else
            Found = False
            ' Entry 0 of arrSignList is never searched.
            For iLevel2 = 1 To arrSignList.Length - 1
                If arrSignList(iLevel2).GGPrefix = ValueInsideDelimiters Then
                    If gValue >= arrSignList(iLevel2).SubRangeFrom Then
                        For iLevel3 = 0 To arrSignList(iLevel2).GroupDefinition.Length - 1
                            With arrSignList(iLevel2).GroupDefinition(iLevel3)
                                If gValue >= .SubRangeFrom And gValue <= .SubRangeTo Then
                                    signSubFont = .FontNumber
                                    ' The offset counts from the sub-range's own SubRangeFrom. Example: SubRangeFrom 1, FontPosFrom
                                    ' 100 and value 5 give position 104.
                                    signPosInFont = .FontPosFrom + (gValue - .SubRangeFrom)
                                    Found = True
                                    Exit For
                                End If
                            End With
                        Next iLevel3
                    End If
                    'Search to the right FontVGlyph
                End If 'String.Compare(arrSignList(iLevel2).GGPrefix, ValueInsideDelimiters) = 0 Then
                If Found = True Then
                    ExitLoop = True
                    Exit For
                End If
            Next iLevel2
            If ExitLoop = False Then
                GoOn = False
            Else
                GlyphGroup.Glyph(Index).iFontName = CShort(signSubFont)
                GlyphGroup.Glyph(Index).FontName = arrFontNames(signSubFont).FontName
                GlyphGroup.Glyph(Index).FontPosition = signPosInFont
            End If
        End If
        Return GoOn
    End Function

    '***************************************************************************
    Public Function ResizeGlyphGroupLeftToRight(ByVal g As Graphics, ByVal HieroGlyphs As String, ByVal newFontSize As Single) As structTextItem

        ResizeGlyphGroupLeftToRight = New structTextItem 'delete the previous group
        ' This uses the same 0.87 factor as InsertGlyphGroupLeftToRight. Example: size 14 becomes
        ' 12.18.
        ResizeGlyphGroupLeftToRight = CreateGlyphGroupLeftToRight(g, HieroGlyphs, newFontSize * 0.87)

    End Function

    '***************************************************************************
    'vmmSignHeight and NewFontSize are changed when the signheight has changed
    'the text line with signheight is not stored in the arraylist but only a new font with
    'another signlight
    'Returns a left top rectangle
    'xValue and yValue are the measures for the glyphgraup (normally by cursor position)
    'xValue contains the later left position in the text box
    'yValue contains the later ascent space height in the text box
    'yMaxValue contains the later ascent space height in the text box
    'This height defines the maximal height of the input line
    'The glyph in the glyphGroup are in this height are alligned to:
    'bottom if greater than this height
    'bottom if emaller than this height
    '****************************************************************************
    Public Function InsertGlyphGroupLeftToRight(ByVal g As Graphics, ByVal HieroGlyphs As String) As Boolean
        Dim GoOn As Boolean
        Dim FontProperties As structFontProperties
        Dim TextItem, TextItemPrevious As structTextItem
        Dim newFontSize As Single
        Dim nowSignPosition As Integer

        GoOn = True
        'Determine the current fontsize
        newFontSize = 14
        'seekPreviousSpecifiedTag returns the position of the previous vgFontSize. if not found, the return value is -1 and 
        'the font size of 14 is used
        nowSignPosition = seekPreviousSpecifiedTag(modFormattedText.vgFontSize, FormattedTextBackground.SignPositionFrom)
        If Not nowSignPosition = -1 Then
            TextItemPrevious = ArrayListTextItem(nowSignPosition)
            ' Only a size found in a tag is scaled by 0.87. The default 14 is used as it stands.
            newFontSize = TextItemPrevious.Item * 0.87
        End If
        TextItem = CreateGlyphGroupLeftToRight(g, HieroGlyphs, newFontSize)

        ' Type −1 marks a group that could not be built. The function then returns False and the
        ' list is unchanged.
        If TextItem.Type = -1 Then
            GoOn = False
            Exit Function

        End If
        'Add the Hyeroglyph Text the the array
        ArrayListTextItem.Insert(FormattedTextBackground.SignPositionFrom, TextItem)
        FormattedTextBackground.SignPositionFrom += 1
        FormattedTextBackground.ShowCursor = True
        My.Forms.frmFormattedText.pbDraw.Invalidate()
        Return GoOn

    End Function

    '***************************************************************************
    'formattedText consists of text item providing information about the fonts, the font size, the font style,
    'the hyphens,...
    '
    '****************************************************************************
    Public Function CreateGlyphGroupLeftToRight(ByVal g As Graphics, ByVal HieroGlyphs As String, ByVal newFontSize As Single) As structTextItem
        'Gets a string in the format: 0123.55.123.123.66.12.12.12g/63a
        '- Normally the font size in pixels shows the size distance between two rows in a formatted textbox.
        'But for the zoom level 1 the formattedText, glyphGroup and the later glyphFontSize are equal
        'and the graphicsunit is Pixel, so  the distance in text is equal to the distance in the fonts ruler.
        'For a font size other than one, the glyphFontSize equals the glyphGroup * the zoomfactor.

        'If the glyphGroup has two ore more rows, the glyphGroupSize will be reduced so that to glyphGroupSize
        'is constant and does not depend of the number of rows.
        'The glyphGroupSize depends only on the fontSize (in pixels)
        'If the glyphGroupSize is e.g. 14, the size of Arial is 12 and the glypgruop has two rows
        'the reduced size is e.g. 12*0.67=8 for both rows in order to have a distance of 14 between the two rows

        Dim signFont As Font
        Dim fontFamily As FontFamily
        Dim GGnumber As String
        Dim groupBearingY As Single
        Dim groupBearingX As Single 'Where the blackbox begins before a successfull alignment
        Dim groupLocationXY_FromTop As PointF
        Dim FontProperties As structFontProperties
        Dim LastGlyphIndex As Integer
        Dim carDelim As Char
        Dim signNumber As String
        Dim i As Integer
        Dim fAscent As Single
        Dim signAscent As Single
        Dim newLine As Boolean
        Dim scaleUnit As SizeF
        Dim TextItem As structTextItem
        Dim blackBox As RectangleF
        Dim FontSize As Single

        groupLocationXY_FromTop = New PointF
        GGnumber = ""
        ' splitGlyphString refills the shared GlyphGroup, so every later step reads the glyphs of
        ' this call.
        If splitGlyphString(HieroGlyphs) = False Then
            TextItem.Type = -1
            Return TextItem
        Else
            ' n delimiters separate n + 1 signs, so the length is the index of the last glyph.
            ' Example: "a/b" has one delimiter and glyphs 0 and 1.
            LastGlyphIndex = GlyphGroup.Delimiters.Length
            'Determine the ascender height for a yAligmnent of the glyphgroup to be better recognizeable
            ' and stores the yFactor to transform the fontnames units into vgUnits
            'An italic style will be treated secondary and depends on the font size
            fontFamily = New FontFamily("vgPlus01")
            fAscent = fontFamily.GetCellAscent(FontStyle.Regular) 'gives the ascent space in font units 
            signAscent = newFontSize * fAscent / fontFamily.GetEmHeight(FontStyle.Regular)

            signFont = New Font(currentFontName, newFontSize, FontStyle.Regular, GraphicsUnit.Pixel)

            'Get the Space size for a twice Space distance
            scaleUnit = g.MeasureString("d", signFont, GraphicsUnit.Pixel, StringFormat.GenericTypographic)
            'Search the right font and sign position
            'Get the font name, font position and the blackbox 
            'for every sign or subitem receive

            GlyphGroup.FontSize = newFontSize
            ' The group height is its ascent. getGlyphLocations stacks the glyphs within 0.89 of
            ' it.
            GlyphGroup.Height = signAscent
            GlyphGroup.Width = 0
            For i = 0 To LastGlyphIndex
                If getFontAndSignPosition(i) = False Then
                    GeneralMessage("E07.01.02", "Sign <" & GlyphGroup.Glyph(i).GGSignOrValue & "> not found")
                    TextItem.Type = -1
                    Return TextItem
                End If
                'Gets the blackbox by knowing the font name and font position in this font
                With GlyphGroup.Glyph(i)
                    signFont = New Font(.FontName, newFontSize, GraphicsUnit.Pixel)
                    .BlackBox = getBlackBox(signFont, ChrW(.FontPosition))
                    If groupBearingY < .BlackBox.Width Then groupBearingY = .BlackBox.Width
                End With
            Next

            ' Locations need every black box, so this runs only after the loop has measured all
            ' glyphs.
            GlyphGroup.Width = getGlyphLocations() 'calculate the next glyph locations along the x-axle
            If GlyphGroup.Width = -1 Then TextItem.Type = -1 : Return TextItem

            'This the central part of the function, where all
            'information are collected and the function compresses it to an unit
            Dim signGroup, sHi As String
            sHi = ""
            signGroup = ""
            For i = 0 To LastGlyphIndex
                ' Every unit is font name, size, code, x, y and black-box height, as
                ' DrawFormattedText reads them. The hieroglyph string is put in front as unit 0,
                ' so it must not hold ";" or ",".
                signGroup &= sHi _
                    & GlyphGroup.Glyph(i).FontName & "," _
                    & GlyphGroup.FontSize.ToString(CultureInfo.InvariantCulture) & "," _
                    & CStr(GlyphGroup.Glyph(i).FontPosition) & "," _
                    & GlyphGroup.Glyph(i).LocationXY.X.ToString(CultureInfo.InvariantCulture) & "," _
                    & GlyphGroup.Glyph(i).LocationXY.Y.ToString(CultureInfo.InvariantCulture) & "," _
                    & GlyphGroup.Glyph(i).BlackBox.Height.ToString(CultureInfo.InvariantCulture)
                sHi = ";"
            Next
            HieroGlyphs = HieroGlyphs.Replace(" ", "")

            signGroup = HieroGlyphs & sHi & signGroup
            TextItem.Type = modFormattedText.vgGlyphGroup
            TextItem.Item = signGroup
            TextItem.SignWidth = GlyphGroup.Width
            TextItem.SignHeight = GlyphGroup.Height
            TextItem.SignAscent = signAscent 'The ascent is saved to align the groupglyph with the textline
            Return TextItem
        End If

    End Function

    '***************************************************************************
    Private Function getGlyphLocations() As Single
        Dim GlyphLocationsWidth As Single
        Dim GroupWidth, Cx As Single
        Dim yLocationFromTop As Single
        Dim yMax As Single
        Dim ha As Single

        GroupWidth = 0 : ha = 0 'Height (real)
        ' Y counts upward from the group's bottom: Y = 0 sits on the bottom, and yMax − height
        ' puts a glyph's top at yMax. Example: height 12 gives yMax 10.68 and a left margin Cx of
        ' 1.068.
        yMax = GlyphGroup.Height * 0.89
        Cx = yMax * 0.1 'glyph space for the italic letters

        Select Case GlyphGroup.Delimiters
            Case ""

                'A simple sign
                GlyphGroup.Glyph(0).LocationXY.Y = 0
                ha = GlyphGroup.Glyph(0).BlackBox.Width

            ' Two signs stacked and centred on the wider one: glyph 0 on top, glyph 1 at the
            ' bottom.
            Case "/"
                'Measure the width of the glyph group
                '(width of the sign is not important but is normally the same)
                ha = GlyphGroup.Glyph(0).BlackBox.Width
                If ha < GlyphGroup.Glyph(1).BlackBox.Width Then ha = GlyphGroup.Glyph(1).BlackBox.Width
                'Aligns the two signs horizontally to the centre and vertically to the top/bottom
                'of the glyphgroup
                With GlyphGroup.Glyph(0)
                    'Glyph 0 has a LaLo posistion
                    .LocationXY.X = (ha / 2) - (.BlackBox.Width / 2) + Cx
                    .LocationXY.Y = yMax - GlyphGroup.Glyph(0).BlackBox.Height
                End With
                With GlyphGroup.Glyph(1)
                    'Glyph 1 has to been moved by the X/Y-coordinates
                    .LocationXY.X = (ha / 2) - (.BlackBox.Width / 2) + Cx
                    .LocationXY.Y = 0
                End With

            Case "//"
                ha = GlyphGroup.Glyph(0).BlackBox.Width
                If ha < GlyphGroup.Glyph(1).BlackBox.Width Then ha = GlyphGroup.Glyph(1).BlackBox.Width
                If ha < GlyphGroup.Glyph(2).BlackBox.Width Then ha = GlyphGroup.Glyph(2).BlackBox.Width
                'top
                With GlyphGroup.Glyph(0)
                    .LocationXY.X = (ha / 2) - (.BlackBox.Width / 2) + Cx
                    .LocationXY.Y = yMax - GlyphGroup.Glyph(0).BlackBox.Height
                End With
                'middel
                yLocationFromTop = yMax - GlyphGroup.Glyph(0).BlackBox.Height - GlyphGroup.Glyph(2).BlackBox.Height
                With GlyphGroup.Glyph(1)
                    .LocationXY.X = (ha / 2) - (.BlackBox.Width / 2) + Cx
                    .LocationXY.Y = GlyphGroup.Glyph(2).BlackBox.Height + _
                        (yLocationFromTop / 2) - (.BlackBox.Height / 2)
                End With
                'bottom
                With GlyphGroup.Glyph(2)
                    .LocationXY.X = (ha / 2) - (.BlackBox.Width / 2) + Cx
                    .LocationXY.Y = 0
                End With

            ' Glyph 0 is centred on top, with glyphs 1 and 2 at the bottom-left and bottom-right
            ' edges. The width is at least both bottom widths plus Cx.
            Case "/+"
                'Aligns left sign to the bottom of the LaLo coordinate ot the bottom of the glyphgroup
                'and the right sign besides it above the bottom of the LaLo coordinate or bottom of the glyphgroup
                ha = GlyphGroup.Glyph(0).BlackBox.Width
                'The +/ delimiter covers two signs placed beorse each other.
                'The 0 sign is available in the Hieroglyph string and the following signs are inserted in the hieroglyt string
                GroupWidth = GlyphGroup.Glyph(1).BlackBox.Width + GlyphGroup.Glyph(2).BlackBox.Width + Cx
                If ha < GroupWidth Then ha = GroupWidth

                'top
                With GlyphGroup.Glyph(0)
                    .LocationXY.X = (ha / 2) - (.BlackBox.Width / 2) + Cx
                    .LocationXY.Y = yMax - GlyphGroup.Glyph(0).BlackBox.Height
                End With
                'middel
                With GlyphGroup.Glyph(1)
                    .LocationXY.X = 0 + Cx
                    .LocationXY.Y = 0
                End With
                'bottom
                With GlyphGroup.Glyph(2)
                    .LocationXY.X = ha - .BlackBox.Width + Cx
                    .LocationXY.Y = 0
                End With

            ' Glyphs 0 and 1 sit side by side, and glyph 2 at the bottom-left. The taller of 0 and
            ' 1 reaches yMax, and both share its bottom. Example: yMax 10, heights 6 and 4 put
            ' both bottoms at 4.
            Case "+/"
                'Aligns top and bottom sign to the left of the bottom of the glyphgroup and the sign in the
                'centre depends of the heights of the signs
                'If the width of the last the sign (centre) is greater as the first sign, the second centre of the sign must be
                'lifted by the offset of both signs
                'If the width of the last the sign (centre) is shorter as the first sign, the first sign must be
                'lifted by the offset of both signs
                ha = GlyphGroup.Glyph(2).BlackBox.Width
                'The +/ delimiter covers two signs placed beorse each other.
                'The 0 sign is available in the Hieroglyph string and the following signs are inserted in the hieroglyt string
                GroupWidth = GlyphGroup.Glyph(0).BlackBox.Width + GlyphGroup.Glyph(1).BlackBox.Width + Cx
                If ha < GroupWidth Then ha = GroupWidth

                'Align the two signs verticaly (according to the height of the signs)
                Select Case GlyphGroup.Glyph(0).BlackBox.Height > GlyphGroup.Glyph(1).BlackBox.Height
                    Case True
                        'top and bottom
                        'centre
                        yLocationFromTop = GlyphGroup.Glyph(1).BlackBox.Height - GlyphGroup.Glyph(0).BlackBox.Height
                        With GlyphGroup.Glyph(0)
                            .LocationXY.X = 0 + Cx
                            .LocationXY.Y = yMax - .BlackBox.Height
                        End With
                        'bottom
                        With GlyphGroup.Glyph(1)
                            .LocationXY.X = ha - .BlackBox.Width + Cx
                            .LocationXY.Y = yMax - .BlackBox.Height + yLocationFromTop
                        End With

                    Case False

                        'top and bottom
                        'centre
                        yLocationFromTop = GlyphGroup.Glyph(1).BlackBox.Height - GlyphGroup.Glyph(0).BlackBox.Height
                        With GlyphGroup.Glyph(0)
                            .LocationXY.X = 0 + Cx
                            .LocationXY.Y = yMax - .BlackBox.Height - yLocationFromTop
                        End With
                        'bottom
                        With GlyphGroup.Glyph(1)
                            .LocationXY.X = ha - .BlackBox.Width + Cx
                            .LocationXY.Y = yMax - .BlackBox.Height
                        End With
                End Select
                With GlyphGroup.Glyph(2)
                    .LocationXY.X = 0 + Cx
                    .LocationXY.Y = 0
                End With

            ' Other delimiter strings raise the message and give -1, so the group is not built.
            Case Else
                GeneralMessage("E07.01.01", "Only two Delimiters (/ +) are allowed")
                Return -1
        End Select

        'Round off the width of the glyphgroup
        GlyphLocationsWidth = ha * 1.2
        Return GlyphLocationsWidth
    End Function

    '***************************************************************************
    'Splits the glyphgroup into the single glyphs and the delimiter(s) to prepare the glypgroup
    'either in GlyphGroupleftToRight or in GlyphGroupUpDown
    'first delimiter is always searchd before the glyph when the glyphgroup starts with the first delimiter
    'The function splitGlyphString checks the syntaxe of HieroGlyph string
    'to prepare the glyphGroup either right to left (vertical stacking) or
    'top-bottom (horizontal stacking) 
    'Return the string without the delimiter into the stuctuure array GlyphGroup.Glyph
    'Return the delimiters into the Var Delimiters
    '***************************************************************************
    Public Function splitGlyphString(InputString As String) As Boolean
        Dim i, ia, letterPosition As Integer
        Dim sDelimiters, letterString, signString As String
        Dim Zweig As Integer
        splitGlyphString = True 'No error

        i = -1 : sDelimiters = "" : Zweig = 1
        ' The array has room for 4 glyphs and replaces those of the previous group.
        ReDim GlyphGroup.Glyph(3)

        ' All spaces are removed, and one space is appended as a terminator so the last sign is
        ' stored. Trim drops that space from the delimiters again.
        InputString = Trim(InputString) : InputString = InputString.Replace(" ", "") : InputString &= " " 'Space surrounded some puntuation marks
        letterPosition = 0
        ia = -1
        Do While True
            letterPosition += 1
            letterString = Mid(InputString, letterPosition, 1)
            'Searching for delimiters
            Select Case letterString
                Case "/", "+", " "
                    ' A delimiter after the fourth sign is rejected, so a group holds at most 4
                    ' signs.
                    If ia > 2 Then
                        GeneralMessage("E07.01.01", "Only two Delimiters (/ +) are allowed")
                        splitGlyphString = False
                        Exit Function
                    End If
                    sDelimiters &= letterString
                    signString = Mid(InputString, Zweig, letterPosition - Zweig)
                    signString = Trim(signString) 'if no string found and i = vbcr then no string should be found
                    ' An empty sign, as in a leading or doubled delimiter or an empty input, makes
                    ' the result False. The scan still goes on.
                    If signString = "" Then
                        GeneralMessage("E07.01.02", "Sign <" & letterString & "> not found")
                        splitGlyphString = False
                    End If
                    'searching for the glyph
                    ia += 1
                    GlyphGroup.Glyph(ia).GGSignOrValue = signString
                    Zweig = letterPosition + 1
                Case Else
            End Select
            ' The terminating space is the last character, so it is handled before the loop ends.
            If letterPosition > InputString.Length Then Exit Do
        Loop
        GlyphGroup.Delimiters = Trim(sDelimiters)

    End Function

    '***************************************************************************
    'Returns the first index of the previous tag of the corresponding type
    'If the tag was not found, the result is -1
    'otherwise the searching variable has the nearest sign position to the cursor position
    'the signposition in the ArrayListTextItem = typeSign LineNumber
    '***************************************************************************
    Public Function seekPreviousSpecifiedTag(ByVal TagType As Integer, ByVal SignPosition As Integer) As Integer
        Dim i As Integer
        Dim TextItem As structTextItem
        seekPreviousSpecifiedTag = -1
        ' The search includes SignPosition itself, which must be below Count. A negative start
        ' returns −1 at once.
        i = SignPosition
        Do While i >= 0
            TextItem = ArrayListTextItem(i)
            If TextItem.Type = TagType Then
                Return i
            End If
            i -= 1
        Loop
    End Function

    '***************************************************************************
    'Returns the first index of the tag of tge type vgSign 
    'If the tag was not found, the result is 0
    'otherwise the searching variable has the nearest sign position to the cursor position
    'the signposition in the ArrayListTextItem = typeSign LineNumber
    '***************************************************************************
    Public Function seekFirstSign() As Integer
        Dim i As Integer
        Dim TextItem As structTextItem
        ' 0 is returned both when the first sign is at index 0 and when the list has no sign.
        seekFirstSign = 0
        For i = 0 To ArrayListTextItem.Count - 1
            TextItem = ArrayListTextItem(i)
            If TextItem.Type = vgSign Then
                Return i
            End If
        Next i
    End Function

    '***************************************************************************
    'Debug print for all ArrayList elements
    'show the item string and if charactereristic. The character equals to the
    'exact sign position given a font type and font size (ASCED FontsSite)
    '***************************************************************************
    Public Sub DebugPrintAllItems()
        Dim i As Integer
        Dim TextItem As structTextItem
        Dim beginItem As String
        For i = 0 To ArrayListTextItem.Count - 1
            TextItem = ArrayListTextItem(i)
            beginItem = TextItem.xPosition.ToString()
            ' Short values are padded to 8 characters so the columns line up.
            If beginItem.Length < 8 Then beginItem = beginItem.PadRight(8)
            Debug.Print(i & " - " & TextItem.Type & " - " & TextItem.Item _
                & " -LNr: " & TextItem.LineNumber _
                & vbTab & " -xPos: " & beginItem _
                & " -yPos: " & TextItem.yPosition _
                & " -Width: " & TextItem.SignWidth _
                & " -Ascent: " & TextItem.SignAscent)
        Next i
    End Sub

    '***************************************************************************
    'Tests the formattedText by converting the formattedtext into the ArrayList
    '***************************************************************************
    Public Sub TestStringToArray(ByVal PixelOrMM As Integer)
        Dim FormattedTextString As String
        ' This yields 3 tag items followed by 37 vgSign items: 10 digits, the space and 26
        ' letters.
        FormattedTextString = "fn¤Calibri°fs¤25°st¤Regular°tx¤0123456789 ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        ConvertTextstringToArray(FormattedTextString, PixelOrMM)
    End Sub

End Module
