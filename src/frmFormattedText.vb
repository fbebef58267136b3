Option Compare Text

Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Text

Public Class frmFormattedText

    ''' <summary>
    ''' Stays True unless btnApply_Click runs, so a caller that reads it after the form is hidden
    ''' can tell Apply from Cancel.
    ''' </summary>
    Public Cancel As Boolean = True
    Public ItemString As String 'Wird übergeben

    Private Const vgRegular As Integer = 1000
    Private Const vgBold As Integer = 1001
    Private Const vgItalic As Integer = 1002

    ''' <summary>
    ''' Created once in the Load handler from pbDraw.CreateGraphics and reused outside painting: the
    ''' typing and font-size paths pass it to calculateSignMetric, calculateLines and
    ''' ResizeGlyphGroupLeftToRight, and getSignWidth measures with it. Until Load has run it is
    ''' Nothing.
    ''' </summary>
    Public gPbDraw As System.Drawing.Graphics
    Private bmpPixelFormat As PixelFormat = PixelFormat.Format24bppRgb
    Private Alignment As String

    ''' <summary>
    ''' Links the two key events: tbDraw_KeyDown stores "ControlMinus" on Ctrl+Minus, and the next
    ''' tbDraw_KeyPress reads and clears it, because KeyPress receives only the character and not
    ''' the modifier state.
    ''' </summary>
    Private CtrlPlusSignPressed As String = ""

    ''' <summary>
    ''' Start code point of the chosen Unicode block, set by setSubFontPosition. tbDraw_KeyPress
    ''' adds SubFontPosition - &amp;H20 to each printable key. With Latin (&amp;H20) a key is
    ''' unchanged. With Cyrillic (&amp;H400), "A" (&amp;H41) becomes &amp;H41 + &amp;H400 - &amp;H20
    ''' = &amp;H421.
    ''' </summary>
    Private SubFontPosition As Integer = &H20
    ''' <summary>
    ''' Block span from setSubFontPosition, end minus start; for Latin this is &amp;HFF - &amp;H20 =
    ''' &amp;HDF.
    ''' </summary>
    Private SubFontLength As Integer

    ''' <summary>
    ''' Press point recorded by pbDraw_MouseDown; pbDraw_MouseMove measures the drag distance
    ''' against it.
    ''' </summary>
    Private xDown As Integer
    Private yDown As Integer

    ''' <summary>
    ''' One-shot guard for the combo-box handlers. Code sets it True before assigning a combo's
    ''' Text, and the SelectedIndexChanged handler that sees True resets it to False and returns
    ''' without inserting a tag. It starts True and clears only when such a handler runs or when
    ''' code sets it False.
    ''' </summary>
    Private suppressEvent As Boolean = True

    ''' <summary>
    ''' Fills the size and font lists and chooses Arial, 14 and the Latin block as defaults. It then
    ''' creates gPbDraw, builds the item list from the stored string and puts a collapsed cursor at
    ''' the position seekFirstSign returns. Everything runs in one Try with an empty Catch, so an
    ''' exception stops initialisation at that step without any message.
    ''' </summary>
    Private Sub frmFormattedText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strFontsize As String
        Try

            ' Seventeen sizes, each added as a string entry; the size combo's Text is later
            ' converted with CType to Single, so entries must stay numeric.
            strFontsize = "6,8,9,10,11,12,14,16,18,20,22,24,26,28,36,48,72"
            'cbFontSize with Fontsizes
            Dim arrFontSize() As String = strFontsize.Split(CType(",", Char))
            ' strFontsize is reused as the loop variable after being split.
            For Each strFontsize In arrFontSize
                suppressEvent = True
                cbFontSize.Items.Add(strFontsize)
                suppressEvent = False
            Next
            cbFontSize.Text = "14"

            'cbFontNames with Fontnames
            Dim ifc As Drawing.Text.InstalledFontCollection = New System.Drawing.Text.InstalledFontCollection

            ' InstalledFontCollection enumerates the families installed on the machine, so the
            ' list differs between computers; the default "Arial" is then set as Text rather than
            ' selected by index.
            For Each ff As FontFamily In ifc.Families
                suppressEvent = True
                cbFontNames.Items.Add(ff.Name)
                suppressEvent = False
            Next
            suppressEvent = False


            cbFontNames.Text = "Arial"
            ' FillListWithSubFonts receives the font name and the combo to fill. The subfont Text
            ' "Latin" must match one of setSubFontPosition's cases for SubFontPosition to change.
            FillListWithSubFonts(cbFontNames.Text, cbSubFonts)
            cbSubFonts.Text = "Latin"


            'The drawing surface
            With pbDraw
                ' The control's Graphics is kept for measuring outside Paint. Its page unit is set
                ' to Pixel, as in pbDraw_Paint, so sizes taken here use the same unit as the
                ' drawing.
                gPbDraw = .CreateGraphics
                gPbDraw.PageUnit = Drawing.GraphicsUnit.Pixel
            End With

            'Standard
            btnRegular.BackColor = Color.Gold
            suppressEvent = False

            ' KeyPreview lets the form's KeyDown see F1 and F3 before the focused tbDraw receives
            ' them.
            Me.KeyPreview = True

            With tbDraw
                .BackColor = Color.FromArgb(255, 72, 92, 127)
            End With


            ' When no string is stored, a default string is stored first so the conversion below
            ' always has input.
            If IsNothing(modFormattedText.FormattedTextBackground.FormattedTextString) Then
                modFormattedText.FormattedTextBackground.FormattedTextString = "tx¤ "
            End If


            ' All editing below works on modFormattedText.ArrayListTextItem. This call receives
            ' the stored string and 2, and btnApply_Click writes the list back through
            ' ConvertArrayToTextstring.
            ConvertTextstringToArray(modFormattedText.FormattedTextBackground.FormattedTextString, 2)

            ' From and To are set equal, which the handlers treat as a cursor with no selection.
            modFormattedText.FormattedTextBackground.SignPositionFrom = seekFirstSign()
            modFormattedText.FormattedTextBackground.SignPositionTo = modFormattedText.FormattedTextBackground.SignPositionFrom

            modFormattedText.FormattedTextBackground.ShowCursor = True
            modFormattedText.FormattedTextBackground.SignsSelected = False
            ' tbDraw only collects keystrokes; keeping focus on it routes typing into the KeyDown,
            ' KeyPress and KeyUp handlers below.
            tbDraw.Focus()

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' F1 opens help page 1 through frmVisualGlyph.ShowHelp, and F3 passes this form to
    ''' FormToClipboard. Other keys go on to tbDraw's own handlers.
    ''' </summary>
    Private Sub frmFormattedText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        'Sonderzeichen
        Try
            Select Case e.KeyCode
                Case Keys.F1
                    Call frmVisualGlyph.ShowHelp(1)
                Case Keys.F3
                    FormToClipboard(Me)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' All drawing of the text happens here. The Paint Graphics gets pixel units and anti-aliasing,
    ''' then DrawAndFormatText lays out and paints the items within the whole client box. Other
    ''' handlers only change state and call Invalidate. Errors while drawing are swallowed, which
    ''' can leave the box partly drawn.
    ''' </summary>
    Private Sub pbDraw_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbDraw.Paint

        Try
            With e.Graphics
                .PageUnit = System.Drawing.GraphicsUnit.Pixel
                .TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

                .SmoothingMode = SmoothingMode.AntiAlias

                Dim drawBounds As New Rectangle(0, 0, pbDraw.Width, pbDraw.Height)

                DrawAndFormatText(e.Graphics, drawBounds)
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A press sets both ends of the selection to the item index under the pointer, so a click
    ''' without a drag just places the cursor. When no character is hit, getTextSignPosition returns
    ''' count - 1.
    ''' </summary>
    Private Sub pbDraw_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw.MouseDown

        xDown = e.X
        yDown = e.Y

        ' TEXT
        modFormattedText.FormattedTextBackground.SignPositionFrom = getTextSignPosition(e.X, e.Y)
        modFormattedText.FormattedTextBackground.SignPositionTo = modFormattedText.FormattedTextBackground.SignPositionFrom
        modFormattedText.FormattedTextBackground.ShowCursor = True

    End Sub

    ''' <summary>
    ''' Extends the selection while the left button is held. A move that stays within 4 pixels of
    ''' the press point on both axes counts as a click: the cursor is hidden and nothing else
    ''' changes. For example, after a press at (10, 10), a move to (14, 13) is ignored, while a move
    ''' to (15, 10) sets SignPositionTo to the hit index and marks the selection.
    ''' </summary>
    Private Sub pbDraw_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw.MouseMove

        Dim increment, x, y As Integer

        Try
            If e.Button <> System.Windows.Forms.MouseButtons.Left Then
                Exit Sub
            End If

            x = e.X : y = e.Y
            If Math.Abs(x - xDown) < 5 And Math.Abs(y - yDown) < 5 Then
                modFormattedText.FormattedTextBackground.ShowCursor = False
                Exit Sub
            Else

                ' TEXT
                modFormattedText.FormattedTextBackground.SignPositionTo = getTextSignPosition(e.X, e.Y)
                modFormattedText.FormattedTextBackground.SignsSelected = True

                increment = 1
                If modFormattedText.FormattedTextBackground.SignPositionTo + increment >= modFormattedText.ArrayListTextItem.Count Then
                    increment = -1
                End If
                modFormattedText.FormattedTextBackground.SignsSelected = True

                pbDraw.Invalidate()

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' On release, the font controls are set from the tags before SignPositionFrom. If press and
    ''' release resolve to the same index, the selection flag is cleared so only a cursor is shown.
    ''' </summary>
    Private Sub pbDraw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw.MouseUp
        Try
            Call setFontProperties(modFormattedText.FormattedTextBackground.SignPositionFrom)
            modFormattedText.FormattedTextBackground.ShowCursor = True

            If modFormattedText.FormattedTextBackground.SignPositionFrom = modFormattedText.FormattedTextBackground.SignPositionTo Then
                modFormattedText.FormattedTextBackground.SignsSelected = False
            End If

            pbDraw.Invalidate()
            tbDraw.Focus()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps a pointer position to an item index. Only type-1 items take part, using their stored
    ''' xPosition, yPosition, SignWidth and SignHeight, so it relies on an earlier layout having set
    ''' them. A hit in a character's left half returns its index (cursor before it), and a hit in
    ''' the right half returns the next index; on the last item the right half returns that item's
    ''' own index. With no hit the result is count - 1, or -1 for an empty list. For a character at
    ''' x = 100 with width 20, x = 105 gives n and x = 115 gives n + 1.
    ''' </summary>
    Private Function getTextSignPosition(ByVal e_x As Integer, ByVal e_y As Integer) As Integer
        Dim rect As New RectangleF
        Dim structTextItem As New structTextItem

        Dim TextPositionFound As Boolean = True
        Dim tp As Integer = 0

        Try
            Dim count As Integer = modFormattedText.ArrayListTextItem.Count
            tp = count - 1
            For n As Integer = 0 To count - 1
                Dim Item As Object = modFormattedText.ArrayListTextItem(n)
                structTextItem = CType(Item, structTextItem)
                Select Case structTextItem.Type
                    Case 1 ' Sign

                        rect.X = structTextItem.xPosition
                        rect.Y = structTextItem.yPosition
                        rect.Width = structTextItem.SignWidth
                        rect.Height = structTextItem.SignHeight

                        If rect.Contains(CType(e_x, Single), CType(e_y, Single)) Then

                            ' Narrowing the rectangle to the left half decides which side of the
                            ' character the cursor takes. RectangleF.Contains includes the left
                            ' edge but excludes the right, so an x exactly at the midpoint counts
                            ' as the right half.
                            rect.Width = structTextItem.SignWidth / 2
                            If rect.Contains(CType(e_x, Single), CType(e_y, Single)) = False Then
                                '   rechte Hälfte des Zeichens
                                If n = count - 1 Then
                                    tp = n
                                Else

                                    tp = n + 1 : Exit For

                                End If

                            Else
                                ' linke Hälfte des Zeichens
                                If TextPositionFound = True Then
                                    tp = n
                                    Exit For
                                End If

                            End If
                        End If
                    Case 2

                End Select

            Next

        Catch ex As Exception
        End Try
        Return tp
    End Function
    ''' <summary>
    ''' Blinks the cursor. When nothing is selected, each tick repaints, flips ShowCursor and sets
    ''' the interval back to 500 ms. Handlers that set the interval to 1 make the next flip happen
    ''' almost at once, after which the 500 ms rhythm resumes. While a selection is shown the timer
    ''' leaves ShowCursor alone.
    ''' </summary>
    Private Sub tmrCursor_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCursor.Tick

        If modFormattedText.FormattedTextBackground.SignsSelected = True Then
            '***** ansonsten wird der cursor als leerzeichen angezeigt Problem !!!! ****
        Else
            pbDraw.Invalidate()
            modFormattedText.FormattedTextBackground.ShowCursor = Not modFormattedText.FormattedTextBackground.ShowCursor

            tmrCursor.Interval = 500
        End If

    End Sub
    ''' <summary>
    ''' Handles arrow-key navigation. Left and Right step to the nearest item of type 1, 2 or 6,
    ''' skipping tag items (3, 4, 5) and breaks (7). With Shift, Left moves SignPositionFrom back
    ''' and Right moves SignPositionTo forward, keeping the other end. Without Shift, both ends
    ''' collapse to the new index and the font controls are refreshed for it. Return, Up and Down do
    ''' nothing here; tbDraw_KeyUp handles Return.
    ''' </summary>
    Private Sub tbDraw_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbDraw.KeyDown

        Dim i As Integer
        Dim structTextItem As New structTextItem
        Dim textItem As structTextItem

        Try
            Select Case e.KeyCode

                Case Keys.Return

                ' Left does nothing when the cursor is already at index 0.
                Case Keys.Left
                    ' nach LINKS, CURSOR, glyph zu text
                    If modFormattedText.FormattedTextBackground.SignPositionFrom <= 0 Then Exit Sub

                    ' Both branches search backwards from the item before the cursor, and the
                    ' position stays put if no visible item is found. With items [size tag, "a",
                    ' font tag, "b"] and the cursor at 3, index 2 is a tag and is skipped, so the
                    ' cursor lands on 1.
                    Select Case e.Modifiers
                        Case Keys.Shift

                            ''''''''''''''''''''''''SHIFT:
                            For i = modFormattedText.FormattedTextBackground.SignPositionFrom - 1 To 0 Step -1
                                Dim objItem As Object = modFormattedText.ArrayListTextItem.Item(i)
                                textItem = CType(objItem, structTextItem)
                                Select Case textItem.Type
                                    Case 1, 2, 6
                                        modFormattedText.FormattedTextBackground.SignPositionFrom = i
                                        modFormattedText.FormattedTextBackground.ShowCursor = True
                                        modFormattedText.FormattedTextBackground.SignsSelected = True
                                        pbDraw.Invalidate()
                                        Exit For
                                End Select
                            Next

                        Case Else
                            ''''''''''''''''''''''''''''''''''''''''''' ohne SHIFT
                            For i = modFormattedText.FormattedTextBackground.SignPositionFrom - 1 To 0 Step -1
                                Dim objItem As Object = modFormattedText.ArrayListTextItem.Item(i)
                                textItem = CType(objItem, structTextItem)
                                Select Case textItem.Type
                                    Case 1, 2, 6

                                        modFormattedText.FormattedTextBackground.SignPositionFrom = i
                                        modFormattedText.FormattedTextBackground.SignPositionTo = modFormattedText.FormattedTextBackground.SignPositionFrom
                                        modFormattedText.FormattedTextBackground.ShowCursor = True
                                        modFormattedText.FormattedTextBackground.SignsSelected = False
                                        setFontProperties(modFormattedText.FormattedTextBackground.SignPositionFrom)
                                        pbDraw.Invalidate()
                                        Exit For
                                End Select
                            Next


                    End Select


                Case Keys.Right
                    ' nach RECHTS, CURSOR, text zu glyph

                    Dim count As Integer = modFormattedText.ArrayListTextItem.Count

                    ' The loops below stop at count - 1, so the right arrow can bring either end
                    ' at most onto the last item, never to index count.
                    If modFormattedText.FormattedTextBackground.SignPositionFrom >= count Then Exit Sub
                    Select Case e.Modifiers
                        Case Keys.Shift
                            ' Shift+Right grows the selection from its far end, SignPositionTo,
                            ' not from the cursor.
                            For i = (modFormattedText.FormattedTextBackground.SignPositionTo + 1) To count - 1
                                Dim objItem As Object = modFormattedText.ArrayListTextItem.Item(i)
                                textItem = CType(objItem, structTextItem)
                                Select Case textItem.Type
                                    Case 1, 2, 6
                                        modFormattedText.FormattedTextBackground.SignPositionTo = i
                                        modFormattedText.FormattedTextBackground.SignsSelected = True
                                        modFormattedText.FormattedTextBackground.ShowCursor = True
                                        pbDraw.Invalidate()
                                        Exit For
                                End Select
                            Next

                        Case Else
                            ''''''''''''''''''''''''''''''''''''''''''' ohne SHIFT

                            For i = (modFormattedText.FormattedTextBackground.SignPositionFrom + 1) To count - 1
                                Dim objItem As Object = modFormattedText.ArrayListTextItem.Item(i)
                                textItem = CType(objItem, structTextItem)
                                Select Case textItem.Type
                                    Case 1, 2, 6
                                        modFormattedText.FormattedTextBackground.SignPositionFrom = i
                                        modFormattedText.FormattedTextBackground.SignPositionTo = modFormattedText.FormattedTextBackground.SignPositionFrom
                                        modFormattedText.FormattedTextBackground.ShowCursor = True
                                        modFormattedText.FormattedTextBackground.SignsSelected = False
                                        modFormattedText.FormattedTextBackground.ShowCursor = True
                                        pbDraw.Invalidate()
                                        setFontProperties(modFormattedText.FormattedTextBackground.SignPositionFrom)
                                        Exit For
                                End Select
                            Next


                    End Select

                Case Keys.Up

                Case Keys.Down

                Case Else


                    ' Ctrl+Minus is remembered in CtrlPlusSignPressed for the following KeyPress,
                    ' and the handler returns before refocusing. Other Ctrl, Alt and Shift
                    ' combinations are left to KeyPress.
                    Select Case e.Modifiers
                        Case Keys.Control
                            Select Case e.KeyCode
                                Case Keys.OemMinus
                                    CtrlPlusSignPressed = "ControlMinus"
                                Case Else

                            End Select
                            Exit Sub

                        Case Keys.Alt
                        Case Keys.Shift
                    End Select
            End Select
            ' Keeps keyboard input on tbDraw after arrow handling.
            tbDraw.Focus()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Turns each typed character into a type-1 item inserted at SignPositionFrom. A few special
    ''' characters are mapped first, and printable ones are shifted into the chosen Unicode block.
    ''' It then recomputes metrics and line layout and moves the cursor one step right. If
    ''' Ctrl+Minus came just before, a type-6 "-" item is inserted instead.
    ''' </summary>
    Private Sub tbDraw_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDraw.KeyPress

        '############### jetzt mit tbdraw
        Dim ascCode As Integer

        Dim c As String = ""
        Dim str As String
        Dim textItem2 As structTextItem
        Dim structTextItem As New structTextItem
        Dim key As String

        Try

            str = e.KeyChar

            FontProperties.FontName = "" ' set empty Name to set currentFont if sign was selected by inputwindow

            ' The flag is read and cleared in one step, so only the KeyPress directly after
            ' Ctrl+Minus takes the hyphen path.
            key = CtrlPlusSignPressed
            CtrlPlusSignPressed = ""

            Select Case key
                Case "ControlMinus"


                    ' The item at the cursor is taken, its Type set to 6 and its Item to "-", and
                    ' it is inserted at the cursor position. Nothing is inserted when the item
                    ' there already has type 6, which limits each spot to one marker. Unlike
                    ' normal typing, the cursor is not moved and no metrics or lines are
                    ' recalculated. At the end of the list the index is out of range and the Catch
                    ' ends the handler.
                    Dim objItem As Object = modFormattedText.ArrayListTextItem(modFormattedText.FormattedTextBackground.SignPositionFrom)
                    textItem2 = CType(objItem, structTextItem)
                    If textItem2.Type = 6 Then
                        Exit Sub
                    End If

                    textItem2.Type = 6
                    textItem2.Item = "-"

                    modFormattedText.ArrayListTextItem.Insert(modFormattedText.FormattedTextBackground.SignPositionFrom, textItem2)

                    pbDraw.Invalidate()


                Case Else


                    Select Case str
                        ' Return and Backspace also raise KeyPress. They are dropped here because
                        ' tbDraw_KeyUp inserts the break and performs the deletion.
                        Case vbCr : Exit Sub
                        Case vbBack : Exit Sub
                        ' These replacements bypass the block shift, so "¬" becomes an ordinary
                        ' "-" character item even when another block is chosen.
                        Case "¦" : str = "|" 'Unix
                        Case "¬" : str = "-"
                        Case "°" : str = " "

                            ' Hier könnten andere Sonderzeichen verarbeitet werden

                        Case "¤" 'Cursor
                            str = " "
                        Case Else


                            ' Control characters below &H20 are ignored. Printable keys move into
                            ' the chosen block: in Greek and Coptic (&H370), "a" (&H61) becomes
                            ' &H61 + &H370 - &H20 = &H3B1.
                            If AscW(str) < &H20 Then Exit Sub
                            ascCode = Asc(str) + SubFontPosition - &H20
                            str = (ChrW(ascCode))


                    End Select

                    structTextItem.Type = 1
                    structTextItem.Item = str

                    ' The item is inserted before metrics and lines are recomputed, and the cursor
                    ' advances only afterwards, so it ends up just right of the new character.
                    modFormattedText.ArrayListTextItem.Insert(modFormattedText.FormattedTextBackground.SignPositionFrom, structTextItem)
                    Call calculateSignMetric(gPbDraw)


                    Call calculateLines(gPbDraw, New Rectangle(0, 0, pbDraw.Width, pbDraw.Height))
                    modFormattedText.FormattedTextBackground.SignPositionFrom = modFormattedText.FormattedTextBackground.SignPositionFrom + 1

                    modFormattedText.FormattedTextBackground.ShowCursor = True

                    pbDraw.Invalidate()

            End Select

            CtrlPlusSignPressed = ""

            ' An interval of 1 makes the blink timer fire at once, so the cursor reacts straight
            ' after typing.
            tmrCursor.Interval = 1
            ' Clearing the box keeps tbDraw a pure key sink; the text lives only in the item list.
            tbDraw.Text = ""

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Handles the editing keys on release. Return inserts a type-7 "Cr" item followed by a type-1
    ''' space and moves the cursor past both. Backspace moves the cursor one raw index left and
    ''' removes the item now under it, and Delete removes the item at the cursor. Both deletions
    ''' step by raw index, so unlike the arrow keys they also remove tag items.
    ''' </summary>
    Private Sub tbDraw_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbDraw.KeyUp

        Dim c As String = ""
        Dim Position As Integer
        Dim textItem As New structTextItem

        Try
            Select Case e.KeyCode

                Case Keys.Return


                    textItem.Type = 7
                    textItem.Item = "Cr"
                    modFormattedText.ArrayListTextItem.Insert(modFormattedText.FormattedTextBackground.SignPositionFrom, textItem)
                    ' Each insert moves the cursor by one, so the space lands after the break and
                    ' typing continues after the space.
                    modFormattedText.FormattedTextBackground.SignPositionFrom += 1
                    textItem.Type = 1
                    textItem.Item = " "
                    modFormattedText.ArrayListTextItem.Insert(modFormattedText.FormattedTextBackground.SignPositionFrom, textItem)
                    modFormattedText.FormattedTextBackground.SignPositionFrom += 1

                    modFormattedText.FormattedTextBackground.ShowCursor = True
                    pbDraw.Invalidate()

                Case Keys.Back

                    Position = modFormattedText.FormattedTextBackground.SignPositionFrom - 1

                    If Position >= 0 Then
                        modFormattedText.FormattedTextBackground.SignPositionFrom -= 1
                        modFormattedText.FormattedTextBackground.SignPositionTo = modFormattedText.FormattedTextBackground.SignPositionFrom
                        modFormattedText.FormattedTextBackground.SignsSelected = False

                        deleteItem()

                        modFormattedText.FormattedTextBackground.ShowCursor = True
                        setFontProperties(modFormattedText.FormattedTextBackground.SignPositionFrom)
                        pbDraw.Invalidate()
                    End If

                Case Keys.Delete
                    Position = modFormattedText.FormattedTextBackground.SignPositionFrom

                    ' The check lets Position equal Count; in that case deleteItem removes nothing
                    ' and only the cursor state below is reset.
                    If Position <= modFormattedText.ArrayListTextItem.Count Then
                        deleteItem()
                        tmrCursor.Interval = 1
                        modFormattedText.FormattedTextBackground.ShowCursor = True
                        modFormattedText.FormattedTextBackground.SignsSelected = False
                        modFormattedText.FormattedTextBackground.SignPositionTo = modFormattedText.FormattedTextBackground.SignPositionFrom
                        setFontProperties(modFormattedText.FormattedTextBackground.SignPositionFrom)
                        pbDraw.Invalidate()

                    End If

                Case Keys.NumPad0

                Case Else

            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Works out the format in effect at SignPosition by replaying every tag item from index 0 up
    ''' to SignPosition - 1. The last name (3), size (4) and style (5) seen win, with Arial, 14 and
    ''' Regular as defaults. The result is shown in the combos and style buttons and stored in
    ''' FontProperties. For items [font "Times", "a", size "20", "b"] and SignPosition 3, the result
    ''' is Times, 20, Regular.
    ''' </summary>
    Private Sub setFontProperties(ByVal SignPosition As Integer)

        Dim structTextItem As New structTextItem
        Dim FontName As String = "Arial"
        Dim FontSize As Single = 14
        Dim FontStyle As String = "Regular"
        Dim i As Integer
        Try

            For i = &H0 To SignPosition - 1

                Dim Item As Object = modFormattedText.ArrayListTextItem(i)
                structTextItem = CType(Item, structTextItem)

                Select Case structTextItem.Type
                    Case 3
                        FontName = CStr(structTextItem.Item)
                    Case 4
                        ' A size item that cannot be converted to Single raises here, and the
                        ' Catch returns before any control or FontProperties field is updated.
                        FontSize = CType(structTextItem.Item, Single)
                    Case 5
                        FontStyle = CStr(structTextItem.Item)
                End Select


            Next

            ' The guard is armed before each Text assignment so the combo handlers skip tag
            ' insertion. It is then forced False so it does not linger if an assignment raised no
            ' event.
            suppressEvent = True
            cbFontNames.Text = FontName.ToString
            suppressEvent = True
            cbFontSize.Text = FontSize.ToString
            suppressEvent = False

            FontProperties.FontName = FontName
            FontProperties.FontSize = FontSize


            ' Gold marks the active style button and Gainsboro the inactive ones. The style-button
            ' handlers use the same two colours, and setButtonsFontStyle reads BackColor to learn
            ' the current style.
            btnRegular.BackColor = Color.Gainsboro
            btnBold.BackColor = Color.Gainsboro
            btnItalic.BackColor = Color.Gainsboro

            ' Unless the style name matches one of the three cases, all buttons stay grey and
            ' FontProperties.FontStyle keeps its old value.
            Select Case FontStyle
                Case "Regular"
                    btnRegular.BackColor = Color.Gold
                    FontProperties.FontStyle = "Regular"
                Case "Bold"
                    btnBold.BackColor = Color.Gold
                    FontProperties.FontStyle = "Bold"
                Case "Italic"
                    btnItalic.BackColor = Color.Gold
                    FontProperties.FontStyle = "Italic"
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Removes the item at SignPositionFrom, so callers set the cursor first. An index equal to
    ''' Count passes the guard, and the resulting RemoveAt exception is ignored by the Catch.
    ''' </summary>
    Private Sub deleteItem()
        Try
            Dim SignPosition As Integer = modFormattedText.FormattedTextBackground.SignPositionFrom
            If SignPosition > modFormattedText.ArrayListTextItem.Count Then Exit Sub
            modFormattedText.ArrayListTextItem.RemoveAt(SignPosition)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The form is hidden, not closed, so the instance and its Cancel value stay readable by the
    ''' caller.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' The list is written back to the stored string before Cancel is cleared and the form hidden;
    ''' FileSaved is then set False.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        Call ConvertArrayToTextstring()
        Cancel = False
        Me.Visible = False
        FileSaved = False
    End Sub

    ''' <summary>
    ''' frmInputGlyph is shown modally, so focus returns and its default instance is disposed only
    ''' after it closes.
    ''' </summary>
    Private Sub btnGlyphGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlyphGroup.Click
        Try
            frmInputGlyph.ShowDialog()
            tbDraw.Focus()
            frmInputGlyph.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A size chosen by the user puts a size tag (type 4) at the cursor or around the selection,
    ''' and then metrics and lines are recomputed on gPbDraw. When the change came from code,
    ''' suppressEvent is True and is consumed here instead.
    ''' </summary>
    Private Sub cbFontSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFontSize.SelectedIndexChanged
        Try

            If suppressEvent = True Then
                suppressEvent = False
                Exit Sub
            End If

            insertTagBeforeAndAfterSelection(4, cbFontSize.Text)
            Call calculateSignMetric(gPbDraw)
            Call calculateLines(gPbDraw, New Rectangle(0, 0, pbDraw.Width, pbDraw.Height))
            modFormattedText.FormattedTextBackground.ShowCursor = True
            pbDraw.Invalidate()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies one format tag (3 name, 4 size, 5 style) at the cursor or to the selection. It first
    ''' finds the same-type tag before SignPositionFrom, or builds the default (Arial, 14 or
    ''' Regular), and keeps it in structTextItem as the format to restore after the selection. If
    ''' the item just before the cursor already has this type, its content is overwritten; otherwise
    ''' a new tag is inserted at the cursor and both selection ends shift by one. Without a
    ''' selection, a size change resizes glyph groups and the method ends. With a selection, the
    ''' kept tag is reinserted after the range and same-type tags inside it are removed.
    ''' </summary>
    Private Sub insertTagBeforeAndAfterSelection(ByVal TagType As Integer, ByVal TagContent As String)

        Dim structTextItem As New structTextItem
        Dim i As Integer
        Dim ii As Integer
        Dim deleteCount As Integer = 0
        Dim SignPositionBefore As Integer
        Dim SignPositionFrom As Integer = modFormattedText.FormattedTextBackground.SignPositionFrom
        Dim SignPositionTo As Integer = modFormattedText.FormattedTextBackground.SignPositionTo
        Try

            ' 1. Abfrage Tag davor
            SignPositionBefore = seekPreviousSpecifiedTag(TagType, SignPositionFrom - 1)

            If SignPositionBefore = -1 Then
                '   es existiert kein Tag des Typs TagType vor der Position SignpositionFrom, da es am anfang ist, wird der Tag-Default eingefügt
                structTextItem.Type = TagType
                Select Case TagType
                    Case 3 : structTextItem.Item = "Arial"
                    Case 4 : Dim FontSize As Integer = 14 : structTextItem.Item = FontSize.ToString
                    Case 5 : structTextItem.Item = "Regular"

                End Select
            Else
                ' es wird der Tag aus der Liste übernommen
                Dim objItem As Object = modFormattedText.ArrayListTextItem.Item(SignPositionBefore)
                structTextItem = CType(objItem, structTextItem)
            End If


            '   Hinzufügen oder Tausch
            '   nach dem vorherigen Tag kommt ein anderer Tag, oder der Text


            Dim vorEinfuege As Integer = 0

            ' At the very start there is no item before the cursor, so index 0 itself is examined.
            If SignPositionFrom > 0 Then vorEinfuege = 1


            Dim textItem2 As structTextItem
            Dim objItem2 As Object = modFormattedText.ArrayListTextItem.Item(SignPositionFrom - vorEinfuege)
            textItem2 = CType(objItem2, structTextItem)


            Dim aktuellerTyp As Integer
            aktuellerTyp = textItem2.Type

            ' Overwriting keeps two tags of the same type from standing side by side.
            If aktuellerTyp = TagType Then
                ' nach dem Aufsuchen des vorherigen Tags kommt der gleiche Typ noch einmal, Tag wird ersetzt, da Dubletten vermieden werden sollen
                textItem2.Item = TagContent
                modFormattedText.ArrayListTextItem(SignPositionFrom - vorEinfuege) = textItem2


            Else    ' Tausch bzw. Einfügen

                ' nach dem Aufsuchen des vorherigen Tags kommt ein anderer Tag, der eingefügt oder ersetzt wird, da 2 Tags des gleichen Typs in Folge nicht sein dürfen
                textItem2.Type = TagType
                textItem2.Item = TagContent
                ' Inserting at the cursor shifts everything right, so both stored ends move along
                ' to keep covering the same characters.
                modFormattedText.ArrayListTextItem.Insert(SignPositionFrom, textItem2)


                modFormattedText.FormattedTextBackground.SignPositionFrom = modFormattedText.FormattedTextBackground.SignPositionFrom + 1
                modFormattedText.FormattedTextBackground.SignPositionTo = modFormattedText.FormattedTextBackground.SignPositionTo + 1

            End If

            If Not modFormattedText.FormattedTextBackground.SignsSelected Then


                ' 2. Abfrage: keine Selektion, dann wird der gosuchte Tag vor SignpositionFrom an der neuen position ausgewuertet

                ''''''''''''''''''''''''''''''''Abfrage nach Fontsize und Aktualisierung der Glyphgroups''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                If TagType = 4 Then
                    SignPositionBefore = seekPreviousSpecifiedTag(4, SignPositionFrom - vorEinfuege)
                    Dim newFontSize As Single
                    If SignPositionBefore = -1 Then
                        '   es existiert kein Tag des Typs TagType bzw Glyphheight vor der Position SignpositionFrom, da es am anfang ist, wird der Tag-Default eingefügt
                        newFontSize = 14
                    Else
                        ' es wird der Tag aus der Liste übernommen
                        Dim objItem As Object = modFormattedText.ArrayListTextItem.Item(SignPositionBefore)
                        structTextItem = CType(objItem, structTextItem)
                        newFontSize = CType(structTextItem.Item, Single)

                    End If

                    ' The size applied to the glyph groups is the new TagContent.
                    newFontSize = CType(TagContent, Single)
                    ' This is the first item after the tag just written. It is From + 1 after an
                    ' insert at From, or From when the tag before the cursor was overwritten
                    ' (vorEinfuege = 1). With the cursor at 5, an inserted tag sits at 5 and the
                    ' start is 6; an overwritten tag at 4 gives a start of 5.
                    Dim firstAfterTag As Integer = SignPositionFrom + 1
                    If aktuellerTyp = TagType Then firstAfterTag = firstAfterTag - vorEinfuege
                    ' The scan stops at the next size tag. If there is none, i ends as Count,
                    ' which ResizeGlyphGroupsFromTo lowers to Count - 1.
                    For i = firstAfterTag To modFormattedText.ArrayListTextItem.Count - 1
                        Dim objItem As Object = modFormattedText.ArrayListTextItem.Item(i)
                        structTextItem = CType(objItem, structTextItem)
                        If structTextItem.Type = 4 Then
                            Exit For
                        End If
                    Next

                    ResizeGlyphGroupsFromTo(firstAfterTag, i, newFontSize)

                    '''''''''''''''''''''''''''' Ende Abfrage nach Fontsize und Aktualisierung der Glyphgroups''''''''''''''''''''''''''''''''''''''''''''''
                End If
                tbDraw.Focus()
                pbDraw.Invalidate()
                Exit Sub
            End If

            ' 3. Abfrage Selektion vorhanden, dann wird der gesuchte Tag vor SignpositionTo (letzte) an der neuen Position eingesetzt

            SignPositionTo = modFormattedText.FormattedTextBackground.SignPositionTo - 1


            ' ist der nächste Tag schon Tag des Typs?
            Dim textItem3 As structTextItem
            ' SignPositionTo is now the shifted end minus one, the index just before the
            ' selection's end. Example: with items "a", "b", "c", From 1, To 2 and Bold, a Bold
            ' tag goes in at 1 and the ends become 2 and 3. Index 2 holds "b", so the kept Regular
            ' tag is inserted at 3, giving "a", Bold, "b", Regular, "c".
            Dim objItem3 As Object = modFormattedText.ArrayListTextItem.Item(SignPositionTo)
            textItem3 = CType(objItem3, structTextItem)
            Dim nachTagTyp As Integer
            nachTagTyp = textItem3.Type
            ' No restore tag is added when the item there already has this tag type.
            If nachTagTyp <> TagType Then
                'nachfolgender Tag ist nicht gleich Tagtype dann wird er eingefügt
                modFormattedText.ArrayListTextItem.Insert(SignPositionTo + 1, structTextItem)
            Else
                'nachfolgender Tag ist gleich TagType, bereits eingefügter Tag wird nicht noch einmal eingefügt
            End If

            ' Same-type tags between the new tag and the end are removed, and the stored end is
            ' reduced by the number removed so the later indexes stay aligned with the shortened
            ' list.
            deleteCount = removeAllSpecifiedTagsFromTo(TagType, modFormattedText.FormattedTextBackground.SignPositionFrom, modFormattedText.FormattedTextBackground.SignPositionTo - 1)
            modFormattedText.FormattedTextBackground.SignPositionTo = modFormattedText.FormattedTextBackground.SignPositionTo - deleteCount

            'zusätzliche Fontsize-Aktion
            If TagType = 4 Then
                ' The size used here is read from cbFontSize.Text.
                ResizeGlyphGroupsFromTo(SignPositionFrom + 1, SignPositionTo, CType(cbFontSize.Text, Single))
            End If
            modFormattedText.FormattedTextBackground.SignsSelected = True
            tbDraw.Focus()
            pbDraw.Invalidate()


        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds every glyph-group item (type 2) in the inclusive range From to To for a new font
    ''' size. It stops early at the first size tag (type 4), since later items fall under that tag.
    ''' Only the first ";"-separated field is passed to ResizeGlyphGroupLeftToRight with gPbDraw,
    ''' and the returned item replaces the old one in place. A To equal to Count is lowered to Count
    ''' - 1.
    ''' </summary>
    Private Sub ResizeGlyphGroupsFromTo(ByVal SignPositionFrom As Integer, ByVal SignPositionTo As Integer, ByVal newFontSize As Single)
        Dim structTextItem As New structTextItem
        Dim arrHieroglyphs() As String
        Dim hieroglyphs As String
        Try
            If modFormattedText.ArrayListTextItem.Count = SignPositionTo Then
                '   at last: textitem
                SignPositionTo = SignPositionTo - 1
            End If
            'bereits FormattedText.ArraylistTextitem geändert
            For i As Integer = SignPositionFrom To SignPositionTo
                Dim objItem As Object = modFormattedText.ArrayListTextItem(i)
                structTextItem = CType(objItem, structTextItem)
                Select Case structTextItem.Type
                    Case 4
                        Exit For
                    Case 2
                        'glyph only
                        arrHieroglyphs = structTextItem.Item.Split(CType(";", Char))
                        hieroglyphs = arrHieroglyphs(0)

                        structTextItem = ResizeGlyphGroupLeftToRight(gPbDraw, hieroglyphs, newFontSize)
                        modFormattedText.ArrayListTextItem(i) = structTextItem

                End Select

            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A font chosen by the user puts a font-name tag (type 3) at the cursor or around the
    ''' selection and repaints the character chart, which draws with cbFontNames.Text. A change made
    ''' by code only consumes suppressEvent.
    ''' </summary>
    Private Sub cbFontNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFontNames.SelectedIndexChanged

        ' font wird nicht gewechselt wenn die sub von Statusfont00 kommt
        If suppressEvent = True Then

            suppressEvent = False

        Else
            insertTagBeforeAndAfterSelection(3, cbFontNames.Text)
            picFontSigns.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Starting at SignPosition, removes each item of the given Type up to the first character item
    ''' (type 1) and returns that character's index, or -1 if the list ends first. After a removal
    ''' the index steps back, so the item that moved into its place is checked next. With [size,
    ''' size, "a"], start 0 and Type 4, both tags go and 0 is returned. Case 1 is tested first, so
    ''' Type 1 removes nothing.
    ''' </summary>
    Private Function deleteTags(ByVal SignPosition As Integer, ByVal Type As Integer) As Integer

        Dim structTextItem As structTextItem
        Dim count As Integer
        Dim c As Integer = 0
        Try

            count = modFormattedText.ArrayListTextItem.Count
            c = 0


            Do While True
                If SignPosition >= count Then
                    c = -1
                    Exit Do
                End If

                Dim Item As Object = modFormattedText.ArrayListTextItem(SignPosition)
                structTextItem = CType(Item, structTextItem)
                Select Case structTextItem.Type
                    Case 1 'leerzeichen gefunden
                        c = SignPosition
                        Exit Do
                    Case Type
                        modFormattedText.ArrayListTextItem.RemoveAt(SignPosition)
                        SignPosition = SignPosition - 1
                        count = count - 1
                End Select
                SignPosition = SignPosition + 1
            Loop
        Catch ex As Exception
        End Try
        Return c
    End Function
    ''' <summary>
    ''' Returns the letters of the available styles in the fixed order R, B, I; for example, "RB"
    ''' means regular and bold but no italic. A name that is not an installed family makes the
    ''' FontFamily constructor throw, and nothing here catches it.
    ''' </summary>
    Private Function getAvailableFontStyles(ByVal FontName As String) As String

        Dim ffFont As FontFamily
        Dim validFontStyle As String = ""

        ffFont = New FontFamily(FontName)

        If ffFont.IsStyleAvailable(FontStyle.Regular) = True Then
            validFontStyle = "R"
        End If

        If ffFont.IsStyleAvailable(FontStyle.Bold) = True Then
            validFontStyle = validFontStyle & "B"
        End If

        If ffFont.IsStyleAvailable(FontStyle.Italic) = True Then
            validFontStyle = validFontStyle & "I"
        End If
        Return validFontStyle

    End Function

    ''' <summary>
    ''' Keeps the current style button when the family supports that style, and this early exit
    ''' leaves every button's Enabled state unchanged. Otherwise all three are disabled and greyed,
    ''' and those the family supports are enabled again. The first enabled one, in the order
    ''' Regular, Bold, Italic, becomes active and is written to FontProperties.FontStyle.
    ''' </summary>
    Private Sub setButtonsFontStyle(ByVal FontName As String)

        Dim ffFont As FontFamily

        Try

            ffFont = New FontFamily(FontName)

            If btnRegular.BackColor = Color.Gold And ffFont.IsStyleAvailable(FontStyle.Regular) Then Exit Sub
            If btnBold.BackColor = Color.Gold And ffFont.IsStyleAvailable(FontStyle.Bold) Then Exit Sub
            If btnItalic.BackColor = Color.Gold And ffFont.IsStyleAvailable(FontStyle.Italic) Then Exit Sub

            btnRegular.Enabled = False
            btnBold.Enabled = False
            btnItalic.Enabled = False

            btnRegular.BackColor = Color.Gainsboro
            btnBold.BackColor = Color.Gainsboro
            btnItalic.BackColor = Color.Gainsboro

            If ffFont.IsStyleAvailable(FontStyle.Regular) = True Then
                btnRegular.Enabled = True

            End If

            If ffFont.IsStyleAvailable(FontStyle.Bold) = True Then
                btnBold.Enabled = True
            End If

            If ffFont.IsStyleAvailable(FontStyle.Italic) = True Then
                btnItalic.Enabled = True
            End If


            ' b is always True, so each test asks whether that button is enabled.
            Dim b As Boolean = True
            If b = btnRegular.Enabled Then
                btnRegular.BackColor = Color.Gold
                FontProperties.FontStyle = "Regular"
            ElseIf b = btnBold.Enabled Then
                btnBold.BackColor = Color.Gold
                FontProperties.FontStyle = "Bold"

            ElseIf b = btnItalic.Enabled Then
                btnItalic.BackColor = Color.Gold
                FontProperties.FontStyle = "Italic"

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The three style buttons differ only in which button turns Gold and which style string goes
    ''' into the type-5 tag.
    ''' </summary>
    Private Sub btnRegular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegular.Click
        btnRegular.BackColor = Color.Gold
        btnBold.BackColor = Color.Gainsboro
        btnItalic.BackColor = Color.Gainsboro

        insertTagBeforeAndAfterSelection(5, "Regular")
    End Sub

    Private Sub btnBold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBold.Click
        btnRegular.BackColor = Color.Gainsboro
        btnBold.BackColor = Color.Gold
        btnItalic.BackColor = Color.Gainsboro

        insertTagBeforeAndAfterSelection(5, "Bold")
    End Sub

    Private Sub btnItalic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItalic.Click
        btnRegular.BackColor = Color.Gainsboro
        btnBold.BackColor = Color.Gainsboro
        btnItalic.BackColor = Color.Gold
        insertTagBeforeAndAfterSelection(5, "Italic")
    End Sub

    ''' <summary>
    ''' Walks from toPosition down to fromPosition, both included, so RemoveAt only shifts items
    ''' already visited. It returns how many tags were removed; with fromPosition greater than
    ''' toPosition the loop does not run and 0 is returned.
    ''' </summary>
    Private Function removeAllSpecifiedTagsFromTo(ByVal TagType As Integer, ByVal fromPosition As Integer, ByVal toPosition As Integer) As Integer

        Dim textItem As New structTextItem
        Dim i As Integer

        Dim deleteCount As Integer = 0

        For i = toPosition To fromPosition Step -1
            Dim objItem As Object = modFormattedText.ArrayListTextItem.Item(i)
            textItem = CType(objItem, structTextItem)


            If textItem.Type = TagType Then
                modFormattedText.ArrayListTextItem.RemoveAt(i)
                deleteCount = deleteCount + 1
            End If

        Next
        Return deleteCount

    End Function
    ''' <summary>
    ''' Builds a Regular font sized in pixels and returns its Height, the line spacing in pixels, as
    ''' a Single.
    ''' </summary>
    Private Function getFontHeight(ByVal FontName As String, ByVal FontSize As Integer) As Single

        Dim Font As Font = New Font(FontName, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)

        getFontHeight = Font.Height
    End Function

    ''' <summary>
    ''' Gives the width of one character in FontProperties.currentFont. Ten copies are measured and
    ''' the result divided by 10, spreading MeasureString's fixed padding over ten characters; if
    ''' ten copies measure 83 pixels, the result is 8.3. A space is measured as "-", so it gets a
    ''' hyphen's width.
    ''' </summary>
    Private Function getSignWidth(ByVal Sign As String) As Single


        Dim sb As StringBuilder
        Dim i As Integer
        Dim r As SizeF

        sb = New StringBuilder()

        If Sign = " " Then Sign = "-"

        i = 0

        ' Runs ten times: i counts from 1 to 10 and the loop exits once i passes 9.
        Do While True
            sb.Append(Sign)
            i = i + 1
            If i > 9 Then Exit Do
        Loop
        r = gPbDraw.MeasureString(sb.ToString, FontProperties.currentFont)
        r.Width = r.Width / 10
        Return r.Width
    End Function

    ''' <summary>
    ''' Chooses the Unicode block for typing and scrolls the chart to its start, never below
    ''' &amp;H20. If the name matches none of setSubFontPosition's cases, SubFontPosition becomes 0.
    ''' The chart then shows &amp;H20, and typed keys shift down by &amp;H20, so "a" (&amp;H61)
    ''' turns into "A" (&amp;H41).
    ''' </summary>
    Private Sub cbSubFonts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubFonts.SelectedIndexChanged
        setSubFontPosition(cbSubFonts.Text)
        If SubFontPosition >= &H20 Then
            vsbText.Value = SubFontPosition
        Else
            vsbText.Value = &H20
        End If

        tbDraw.Focus()
        picFontSigns.Invalidate()
    End Sub
    ''' <summary>
    ''' Inserts the character under a click in the chart at the cursor. The cell size is
    ''' picFontSigns.Width divided by pbFontSigns.Columns, and column and row come from the click
    ''' position divided by that size. The code point is vsbText.Value + row × Columns + column, the
    ''' same layout picFontSigns_Paint draws. With width 320, 16 columns and Value &amp;H20, a click
    ''' at (45, 30) gives cell 20, column 2, row 1 and code point &amp;H20 + 16 + 2 = &amp;H32.
    ''' </summary>
    Private Sub picFontSigns_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFontSigns.MouseDown

        Dim t As Integer
        Dim s As String
        Dim sSize As Integer
        Dim x, y As Integer
        Dim position As Integer
        Dim Value As Integer

        Dim structTextItem As New structTextItem
        Try

            sSize = picFontSigns.Width
            sSize = sSize / pbFontSigns.Columns
            t = sSize

            x = e.X
            y = e.Y
            Value = vsbText.Value

            ' Subtracting 0.5 before rounding turns the division into a cell index counted from 0
            ' at the left and top edges.
            x = Math.Round(x / sSize - 0.5, 0)
            y = Math.Round(y / sSize - 0.5, 0)

            position = Value + y * pbFontSigns.Columns + x

            Select Case ChrW(position)

                ' Clicks on these two code points insert a space (32).
                Case ChrW(&HA6), ChrW(&HAC) : position = 32
                    ' Put "a better sign here" if you want to change the coding according to wikipedia Manuel de Codification page 159 keep &HA6 -> includes 2 times
                Case Else
            End Select

            s = ChrW(position)

            structTextItem.Type = 1
            structTextItem.Item = s
            ' Unlike typing, this insert does not move the cursor or recalculate metrics and
            ' lines.
            modFormattedText.ArrayListTextItem.Insert(modFormattedText.FormattedTextBackground.SignPositionFrom, structTextItem)

            tmrCursor.Interval = 1
            pbDraw.Invalidate()

            tbDraw.Focus()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The scrollbar value is the first code point shown, so each scroll repaints the chart.
    ''' </summary>
    Private Sub vsbText_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbText.Scroll
        picFontSigns.Invalidate()
        tbDraw.Focus()
    End Sub


    ''' <summary>
    ''' Draws the character chart as rows of characters from vsbText.Value upward, in
    ''' cbFontNames.Text at size 16. The style checks run Bold, then Italic, then Regular, each
    ''' overwriting the last, so Regular wins when available, then Italic, then Bold.
    ''' </summary>
    Private Sub picFontSigns_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picFontSigns.Paint

        Dim drawChar As String
        Dim c As Integer
        Dim i As Integer
        Dim sSize As Integer
        Dim f As Integer
        Dim rows As Integer
        Dim cSgFont As FontFamily = Nothing
        Dim FontName As String
        Dim FontStyle As FontStyle = Nothing
        Dim drawFont As Font = Nothing
        Dim x, y As Integer

        Try

            FontName = cbFontNames.Text
            cSgFont = New FontFamily(FontName)
            cSgFont.Dispose()

            cSgFont = New FontFamily(FontName)

            If cSgFont.IsStyleAvailable(FontStyle.Bold) = True Then FontStyle = Drawing.FontStyle.Bold
            If cSgFont.IsStyleAvailable(FontStyle.Italic) = True Then FontStyle = Drawing.FontStyle.Italic
            If cSgFont.IsStyleAvailable(FontStyle.Regular) = True Then FontStyle = Drawing.FontStyle.Regular


            drawFont = New Font(FontName, 16, FontStyle)


            sSize = pbFontSigns.Width
            sSize = sSize / pbFontSigns.Columns
            f = sSize

            ' Rows 0 to rows are drawn, both included; a 400-pixel-high chart with 20-pixel cells
            ' gives rows = 18, so 19 rows.
            rows = CInt(picFontSigns.Height / f) - 2

            c = vsbText.Value

            For i = 0 To rows
                ' The inner loop runs ii from 0 to Columns, one cell more than the column count.
                ' The step back at each row start cancels that extra cell, so each row begins at
                ' Value + row × Columns, matching picFontSigns_MouseDown. The extra cell at index
                ' Columns repeats the next row's first character.
                c = c - 1

                For ii As Integer = 0 To pbFontSigns.Columns

                    c = c + 1
                    drawChar = ChrW(c)

                    x = ii * f - 2
                    y = i * sSize
                    '  "ð" wird nicht richtig angezeigt
                    e.Graphics.DrawString(drawChar, drawFont, Brushes.Black, x, y)

                Next

            Next
            tbDraw.Focus()
        Catch ex As Exception

        Finally
            ' Finally disposes the font and the family whether drawing succeeded or not.
            If drawFont IsNot Nothing Then drawFont.Dispose()
            If cSgFont IsNot Nothing Then cSgFont.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Maps a block name to its code range. Latin covers &amp;H20 to &amp;HFF, printable Basic
    ''' Latin plus Latin-1 Supplement, and the other bounds are the standard Unicode block bounds. A
    ''' name matching no case leaves both bounds 0.
    ''' </summary>
    Public Sub setSubFontPosition(ByVal SubFont As String)

        Dim StartPosition, EndPosition As Integer

        Dim SubFontParameter(1) As Integer
        Select Case SubFont

            Case "Latin"
                StartPosition = &H20
                EndPosition = &HFF

            Case "Greek and Coptic" ' coptic abschneiden?
                StartPosition = &H370
                EndPosition = &H3FF

            Case "Cyrillic"
                StartPosition = &H400
                EndPosition = &H4FF

            Case "Hebrew"
                StartPosition = &H590
                EndPosition = &H5FF

            Case "Arabic"
                StartPosition = &H600
                EndPosition = &H6FF


        End Select
        ' Anpassung der Hexpositionsangaben
        SubFontPosition = StartPosition
        SubFontLength = EndPosition - StartPosition

    End Sub
End Class
