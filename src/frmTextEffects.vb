' A dialog that edits a piece of text together with its font, its draw mode (plain fill with an
' optional stepped shadow, or an outlined path), its outline and fill brushes and its line width,
' and shows a live preview. The caller sets TextString, FontString, ShadowAndBrushesString and
' TextBoundingRectangle before showing it; Load parses those strings into the TextEffects record,
' each control handler edits that record and invalidates the preview, and Apply writes the record
' back into the same public strings before hiding the form. Brushes are edited through the
' frmBrushes dialog, which setBrushes primes from a comma-separated brush string. A character grid
' lets the user insert code points from a chosen Unicode block, and KeyPress remaps typed keys
' into that block. Option Compare Text makes the string = and Select Case comparisons here
' case-insensitive, so "private area" also matches "Private Area".
Option Compare Text
Public Class frmTextEffects
    ''' <summary>
    ''' Working copy of every setting the dialog edits; the handlers change it and the preview and
    ''' Apply read it, so the serialized strings are only rebuilt on Apply.
    ''' </summary>
    Private Structure structTextEffects
        Dim Effect As Integer
        Dim SubFontPosition As Integer
        Dim SubFontLength As Integer
        Dim FontName As String
        Dim FontSize As Single
        Dim FontStyle As FontStyle
        Dim ShadowString As String
        Dim ShowShadow As Boolean
        Dim ShadowDepth As Integer
        Dim ShadowDarkness As Integer
        Dim LineWidth As Single
        Dim TypeOfOutLineBrush As Integer
        Dim TypeOfFillingBrush As Integer
        Dim TypeOfCurrentBrush As Integer
        Dim CurrentBrush As Brush
        Dim SelectedOutLineBrush As Brush
        Dim SelectedFillingBrush As Brush
        Dim OutlineBrushString As String
        Dim FillingBrushString As String
    End Structure

    ''' <summary>
    ''' Public fields are the dialog's contract with its caller: they are read in Load and rewritten
    ''' only by Apply, so after Cancel they still hold what the caller passed in.
    ''' </summary>
    Public Cancel As Boolean
    Public TextString As String
    Public FontString As String
    Public ShadowAndBrushesString As String
    Public TextBoundingRectangle As RectangleF
    ''' <summary>
    ''' Only nudWidth_ValueChanged checks this flag, so Load can set nudLineWidth.Value without that
    ''' handler forcing the outline effect.
    ''' </summary>
    Private SupressEvents As Boolean
    Private TextEffects As structTextEffects
    
    Private Sub frmTextEffects_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim Effects() As String
        Dim ShadowAttributes() As String
        '
        SupressEvents = True
        setSubFontPosition("Latin")
        FillListWithFontSizes(cbFontSizes)
        FillListWithFontNames(cbFontNames)
        FillListWithSubFonts("Arial", cbSubFonts)
        '
        Effects = Split(ShadowAndBrushesString, ";", , CompareMethod.Text)
        '
        TextEffects.Effect = CShort(Effects(0))
        TextEffects.ShadowString = Effects(1)
        TextEffects.OutlineBrushString = Effects(2)
        TextEffects.FillingBrushString = Effects(3)
        TextEffects.LineWidth = CInt(Effects(4))
        '
        ShadowAttributes = Split(Effects(1), ",", , CompareMethod.Text)
        ' The "True" or "False" text converts implicitly to Boolean.
        TextEffects.ShowShadow = ShadowAttributes(1)
        TextEffects.ShadowDepth = ShadowAttributes(2)
        TextEffects.ShadowDarkness = ShadowAttributes(3)
        TextEffects.SelectedOutLineBrush = getBrush(TextEffects.OutlineBrushString, TextBoundingRectangle)
        TextEffects.SelectedFillingBrush = getBrush(TextEffects.FillingBrushString, TextBoundingRectangle)
        '
        nudShadow.Value = TextEffects.ShadowDepth
        nudLineWidth.Value = TextEffects.LineWidth
        Select Case TextEffects.Effect
            Case vgNormal
                rbNormal.Checked = True
            Case vgOutline
                rbOutline.Checked = True
        End Select
        '
        tbInputText.Text = TextString
        '
        Dim FontAttributes() As String
        ' FontString is "name,size,style"; the style field is passed both to getFontStyle and,
        ' unchanged, to the style combo box text.
        FontAttributes = Split(FontString, ",", , CompareMethod.Text)
        TextEffects.FontName = FontAttributes(0)
        TextEffects.FontSize = FontAttributes(1)
        TextEffects.FontStyle = getFontStyle(FontAttributes(2))
        '
        cbFontNames.Text = TextEffects.FontName
        cbFontSizes.Text = TextEffects.FontSize
        cbFontStyle.Text = FontAttributes(2)
        SupressEvents = False
    End Sub

    Private Sub frmTextEffects_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case Keys.F3
                FormToClipboard(Me)
        End Select
    End Sub

    ''' <summary>
    ''' Repaints the preview whenever the form becomes active again, for example after the modal
    ''' brush dialog closes.
    ''' </summary>
    Private Sub frmTextEffects_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        picTextEffects.Invalidate()
    End Sub

    ''' <summary>
    ''' Rewrites each typed character before the text box accepts it, so typing on a normal keyboard
    ''' produces characters from the selected block.
    ''' </summary>
    Private Sub tbInputText_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbInputText.KeyPress
        Dim value As Integer = AscW(e.KeyChar)
        Select Case e.KeyChar
            ' These two characters are replaced by a space.
            Case ChrW(166), ChrW(172)
                e.KeyChar = " "c
            Case Else
                ' Control characters such as backspace pass through unchanged, so editing keys
                ' keep working in every block.
                If value < 32 Then
                    Exit Sub
                End If
                ' Blocks that start above 32 get the character shifted so that a space maps to the
                ' block's first code point; for example, in Cyrillic (start &H400 = 1024), "A"
                ' (65) becomes 65 + 1024 - 32 = 1057 (&H421). Latin starts at exactly 32 and
                ' Private Area at 0, so neither is remapped.
                If TextEffects.SubFontPosition > 32 Then
                    value = value + TextEffects.SubFontPosition - 32
                    e.KeyChar = ChrW(value)
                End If
        End Select
    End Sub

    Private Sub tbInputText_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbInputText.TextChanged
        picTextEffects.Invalidate()
    End Sub

    Private Sub rbNormal_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbNormal.CheckedChanged
        TextEffects.Effect = vgNormal
        gbNormal.Visible = True
        gbOutline.Visible = False
        picTextEffects.Invalidate()
    End Sub

    Private Sub rbOutline_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbOutline.CheckedChanged
        TextEffects.Effect = vgOutline
        gbNormal.Visible = False
        gbOutline.Visible = True
        ' Both option group boxes share one spot on the form, and only the one for the current
        ' effect is visible.
        gbOutline.Top = gbNormal.Top
        gbOutline.Left = gbNormal.Left
        picTextEffects.Invalidate()
    End Sub

    ''' <summary>
    ''' The text box keeps its current point size and takes only the new family and style, while
    ''' lblZoom shows the same face at a fixed 90 points for the character zoom under the mouse.
    ''' </summary>
    Private Sub cbFontNames_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbFontNames.SelectedIndexChanged
        Dim FontSize As Single = tbInputText.Font.Size
        TextEffects.FontName = cbFontNames.Text
        ' The style list must be rebuilt for the new family before its text is read, because the
        ' previous style may not exist in this family.
        setFontStyle(cbFontNames.Text, cbFontStyle)
        TextEffects.FontStyle = getFontStyleFromString(cbFontStyle.Text)
        '
        Dim Font As New Font(TextEffects.FontName, FontSize, TextEffects.FontStyle)
        Dim ZoomFont As New Font(TextEffects.FontName, 90, TextEffects.FontStyle)
        FillListWithSubFonts(cbFontNames.Text, cbSubFonts)
        tbInputText.Font = Font
        tbInputText.Focus()
        lblZoom.Font = ZoomFont
        picFontSigns.Invalidate()
    End Sub

    Private Sub cbFontSizes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbFontSizes.SelectedIndexChanged
        ' The chosen size is rounded to a whole number and used only by the preview; the text box
        ' font keeps its own size.
        TextEffects.FontSize = CInt(cbFontSizes.Text)
        Dim font As New Font(TextEffects.FontName, tbInputText.Font.Size, TextEffects.FontStyle)
        tbInputText.Font = font
        picTextEffects.Invalidate()
        tbInputText.Focus()
    End Sub

    Private Sub cbFontStyle_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbFontStyle.SelectedIndexChanged
        TextEffects.FontStyle = getFontStyleFromString(cbFontStyle.Text)
        Dim font As New Font(TextEffects.FontName, tbInputText.Font.Size, TextEffects.FontStyle)
        tbInputText.Font = font
        picTextEffects.Invalidate()
        tbInputText.Focus()
    End Sub

    ''' <summary>
    ''' Remembers the current style text, refills the list with the styles that the family reports
    ''' as available, and keeps the remembered style if it is still offered, otherwise falls back to
    ''' the first item. New FontFamily raises an ArgumentException for a name that is not installed.
    ''' </summary>
    Public Sub setFontStyle(fName As String, comboFontStyle As ComboBox)
        Dim F As FontFamily = New FontFamily(fName)
        Dim fStyle As String
        With comboFontStyle

            fStyle = .Text
            .Items.Clear()
            If F.IsStyleAvailable(FontStyle.Regular) Then .Items.Add("Regular")
            If F.IsStyleAvailable(FontStyle.Bold) Then .Items.Add("Bold")
            If F.IsStyleAvailable(FontStyle.Italic) Then .Items.Add("Italic")
            If F.IsStyleAvailable(FontStyle.Underline) Then comboFontStyle.Items.Add("Underline")

            ' Because of Option Compare Text, a match here is case-insensitive.
            Dim textFound As Boolean = False
            For i As Integer = 0 To .Items.Count - 1
                If .Items(i).ToString = fStyle Then textFound = True
            Next

            If Not textFound Then
                'changing the font change the text value.
                fStyle = .Items.Item(0).ToString
                TextEffects.FontStyle = getFontStyle(fStyle)
            End If

            .Text = fStyle

            'update font style
            TextEffects.FontStyle = getFontStyle(fStyle)
        End With

    End Sub


    Private Sub btnShadowNone_Click(sender As System.Object, e As System.EventArgs) Handles btnShadow.Click
        ' The button toggles the shadow; depth and darkness keep their values while it is hidden.
        TextEffects.ShowShadow = Not TextEffects.ShowShadow
        picTextEffects.Invalidate()
    End Sub

    Private Sub btnShadowLight_Click(sender As System.Object, e As System.EventArgs) Handles btnShadowLight.Click
        ' Darkness 1 draws the shadow in ControlLight and 2 in ControlDark; TextEffectsPaint draws
        ' no shadow for any other value.
        TextEffects.ShadowDarkness = 1
        picTextEffects.Invalidate()
    End Sub

    Private Sub btnShadowDark_Click(sender As System.Object, e As System.EventArgs) Handles btnShadowDark.Click
        TextEffects.ShadowDarkness = 2
        picTextEffects.Invalidate()
    End Sub

    Private Sub nudShadow_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudShadow.ValueChanged
        ' The Decimal value converts implicitly to Integer and sets how many offset copies make up
        ' the shadow.
        TextEffects.ShadowDepth = nudShadow.Value
        picTextEffects.Invalidate()
    End Sub

    Private Sub FillListWithFontSizes(cmb As ComboBox)
        Dim FontSizes As String = "14,16,18,20,22,24,26,28,36,48,72,100,125,150"
        Dim ArrayFontSizes() As String
        ArrayFontSizes = FontSizes.Split(",")
        Dim fontSize As String
        For Each fontSize In ArrayFontSizes
            cmb.Items.Add(fontSize)
        Next
        cmb.Text = "100"
    End Sub

    Private Sub picTextEffects_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles picTextEffects.Paint
        TextEffectsPaint(e.Graphics, tbInputText.Text)
    End Sub

    ''' <summary>
    ''' Public so the same rendering can be run on any Graphics; it also updates
    ''' TextBoundingRectangle to the measured size of the text, which the brush buttons pass to
    ''' getBrush.
    ''' </summary>
    Public Sub TextEffectsPaint(g As Graphics, txt As String)
        Dim br As Brush
        Dim i As Integer
        Dim p As Pen
        Dim zeroPoint As PointF
        Dim sizeOneGlyph1 As PointF
        Dim FontStyle As FontStyle
        Dim Font As Font
        Dim sizeOneGlyphF As SizeF
        Dim x As Integer
        Dim y As Integer
        Dim DrawingRectangle As Rectangle

        sizeOneGlyphF = New SizeF()
        zeroPoint = New PointF(0, 0)
        sizeOneGlyph1 = New PointF()
        ' Blank or whitespace-only text draws nothing and leaves TextBoundingRectangle unchanged.
        If Trim(txt) = "" Then Exit Sub
        Dim myPath As New System.Drawing.Drawing2D.GraphicsPath()

        '
        '   Draw Text
        '
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        FontStyle = TextEffects.FontStyle
        Font = New Font(TextEffects.FontName, TextEffects.FontSize, FontStyle)
        'get the size of the text
        sizeOneGlyphF = g.MeasureString(txt, Font)
        x = 0
        ' The text starts 30% of its own height down from the top, so a 150-pixel-high measurement
        ' is drawn at y = 45.
        y = 0.3 * sizeOneGlyphF.Height
        '
        Me.TextBoundingRectangle = New Rectangle(0, 0, sizeOneGlyphF.Width, sizeOneGlyphF.Height)
        'change the pointF to the glyph height
        sizeOneGlyph1.X = sizeOneGlyphF.Width
        sizeOneGlyph1.Y = sizeOneGlyphF.Height
        '
        '   draw text
        '
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        '
        '   Shadow
        '       
        DrawingRectangle = New Rectangle(0, 0, sizeOneGlyphF.Width, sizeOneGlyphF.Height)
        Select Case TextEffects.Effect
            Case vgNormal
                If TextEffects.ShowShadow = True Then
                    ' Each pass draws the text one more pixel down and to the right, so depth 3
                    ' puts copies at (1,1), (2,2) and (3,3) and forms a solid diagonal streak
                    ' under the filled text drawn afterwards.
                    For i = 1 To TextEffects.ShadowDepth
                        Select Case TextEffects.ShadowDarkness
                            Case 1
                                g.DrawString(txt, Font, SystemBrushes.ControlLight, x + i, y + i)
                            Case 2
                                g.DrawString(txt, Font, SystemBrushes.ControlDark, x + i, y + i)
                        End Select
                    Next i
                End If
                'the filling of line
                br = getBrush(TextEffects.FillingBrushString, DrawingRectangle)
                g.DrawString(txt, Font, br, x, y)
                br.Dispose()
            Case vgOutline
                ' GraphicsPath.AddString takes its size in world units rather than points, so the
                ' point size is scaled by 1.3; size 100 becomes an em size of 130.
                myPath.AddString(txt, Font.FontFamily, FontStyle, CSng(TextEffects.FontSize * 1.3), New Point(x, y), StringFormat.GenericDefault)

                ' The outline is stroked before the fill, so the fill covers the inner half of the
                ' pen stroke and only the outer half of LineWidth shows.
                br = getBrush(TextEffects.OutlineBrushString, DrawingRectangle)
                p = New Pen(br, TextEffects.LineWidth)
                g.DrawPath(p, myPath)
                p.Dispose()
                br.Dispose()
                br = getBrush(TextEffects.FillingBrushString, DrawingRectangle)
                g.FillPath(br, myPath)
                br.Dispose()
        End Select
        myPath.Dispose()
        Font.Dispose()

    End Sub

    ''' <summary>
    ''' Changing the line width switches the effect to outline without checking rbOutline, so the
    ''' preview changes mode while the radio buttons stay as they were.
    ''' </summary>
    Private Sub nudWidth_ValueChanged(sender As Object, e As System.EventArgs) Handles nudLineWidth.ValueChanged
        If Not SupressEvents Then
            TextEffects.Effect = vgOutline
            TextEffects.LineWidth = CInt(nudLineWidth.Value)
            picTextEffects.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Primes frmBrushes with the filling brush string and its type, clears its brushes, loads the
    ''' string's fields and shows it modally. On Cancel the default instance is disposed, so the
    ''' next use of frmBrushes creates a new one, and the stored brush stays unchanged.
    ''' </summary>
    Private Sub btnLineColor_Click(sender As Object, e As System.EventArgs) Handles btnLineColor.Click
        Dim colorOfBrush As Integer = getTypeOfBrush(TextEffects.FillingBrushString)
        '
        frmBrushes.TypeOfBrush = colorOfBrush
        frmBrushes.BrushString = TextEffects.FillingBrushString
        '
        ResetAllBrushes()
        setBrushes(TextEffects.FillingBrushString)

        frmBrushes.ShowDialog()

        If frmBrushes.Cancel Then
            frmBrushes.Dispose()
            Exit Sub
        End If
        TextEffects.FillingBrushString = frmBrushes.BrushString
        TextEffects.TypeOfFillingBrush = frmBrushes.TypeOfBrush
        TextEffects.TypeOfCurrentBrush = frmBrushes.TypeOfBrush
        ' The chosen hatch pattern number is also copied into the HatchBrushProperties held
        ' outside this form.
        HatchBrushProperties.PatternNumber = frmBrushes.HatchBrushProperties.PatternNumber
        TextEffects.SelectedOutLineBrush = getBrush(TextEffects.FillingBrushString, TextBoundingRectangle)
        picTextEffects.Invalidate()
    End Sub

    Private Sub btnOutline_Click(sender As Object, e As System.EventArgs) Handles btnOutline.Click
        Dim colorOfBrush As Integer = getTypeOfBrush(TextEffects.OutlineBrushString)
        '
        frmBrushes.TypeOfBrush = colorOfBrush
        setBrushes(TextEffects.OutlineBrushString)

        frmBrushes.ShowDialog()

        If frmBrushes.Cancel Then
            frmBrushes.Dispose()
            Exit Sub
        End If
        TextEffects.OutlineBrushString = frmBrushes.BrushString
        TextEffects.TypeOfOutLineBrush = frmBrushes.TypeOfBrush
        TextEffects.TypeOfCurrentBrush = frmBrushes.TypeOfBrush
        ' The line width is read again here, because changes made while SupressEvents was set were
        ' not stored.
        TextEffects.LineWidth = CInt(nudLineWidth.Value)
        picTextEffects.Invalidate()
    End Sub

    Private Sub btnFillingColor_Click(sender As System.Object, e As System.EventArgs) Handles btnFillingColor.Click
        Dim colorOfBrush As Integer = getTypeOfBrush(TextEffects.FillingBrushString)
        frmBrushes.BrushString = TextEffects.FillingBrushString
        frmBrushes.TypeOfBrush = colorOfBrush
        setBrushes(TextEffects.FillingBrushString)
        frmBrushes.ShowDialog()
        If frmBrushes.Cancel Then
            frmBrushes.Dispose()
            Exit Sub
        End If
        TextEffects.FillingBrushString = frmBrushes.BrushString
        TextEffects.TypeOfCurrentBrush = frmBrushes.TypeOfBrush
        TextEffects.TypeOfFillingBrush = frmBrushes.TypeOfBrush
        ' The stored string is what the preview uses; TextEffectsPaint rebuilds its own brush from
        ' it on every paint.
        TextEffects.CurrentBrush = getBrush(TextEffects.FillingBrushString, TextBoundingRectangle)
        picTextEffects.Invalidate()
    End Sub

    ''' <summary>
    ''' Maps the style names shown in cbFontStyle; any other name, including an empty one, returns
    ''' the enum's default of 0, which is FontStyle.Regular.
    ''' </summary>
    Public Function getFontStyleFromString(strFontStyle As String) As FontStyle
        Select Case strFontStyle
            Case "Regular"
                getFontStyleFromString = FontStyle.Regular
            Case "Bold"
                getFontStyleFromString = FontStyle.Bold
            Case "Italic"
                getFontStyleFromString = FontStyle.Italic
            Case "Underline"
                getFontStyleFromString = FontStyle.Underline
        End Select
    End Function

    ''' <summary>
    ''' Maps the digit codes "0" to "3"; any other text, including a style name, returns 0, which is
    ''' FontStyle.Regular.
    ''' </summary>
    Private Function getFontStyle(strFontStyle As String) As FontStyle
        Select Case strFontStyle
            Case "0"
                getFontStyle = FontStyle.Regular
            Case "1"
                getFontStyle = FontStyle.Bold
            Case "2"
                getFontStyle = FontStyle.Italic
            Case "3"
                getFontStyle = FontStyle.Underline
        End Select
    End Function

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        ' The form is only hidden, not closed, so a caller waiting on ShowDialog gets control back
        ' and can still read Cancel and the other public fields.
        Me.Visible = False
    End Sub

    Private Sub btnApply_Click(sender As System.Object, e As System.EventArgs) Handles btnApply.Click
        ' Builds the strings in the layout that Load parses, e.g. "E;E,True,3,2;outline;filling;2"
        ' and "Arial,100,Bold"; the effect is written twice, and ShowShadow is written as "True"
        ' or "False".
        Dim shadowString As String = TextEffects.Effect & "," & _
                              TextEffects.ShowShadow & "," & _
                              TextEffects.ShadowDepth & "," & _
                              TextEffects.ShadowDarkness

        ShadowAndBrushesString = TextEffects.Effect & ";" & _
                shadowString & ";" & _
                TextEffects.OutlineBrushString & ";" & _
                TextEffects.FillingBrushString & ";" & _
                TextEffects.LineWidth
        FontString = TextEffects.FontName & "," & _
                     TextEffects.FontSize & "," & _
                     FontStyleToString(TextEffects.FontStyle)
        TextString = tbInputText.Text
        Cancel = False
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Combined styles such as Bold Or Italic match no single Case and keep the default "Regular".
    ''' </summary>
    Public Function FontStyleToString(ByVal FontStyle As FontStyle) As String
        FontStyleToString = "Regular"
        Select Case FontStyle
            Case System.Drawing.FontStyle.Regular
                FontStyleToString = "Regular"
            Case System.Drawing.FontStyle.Bold
                FontStyleToString = "Bold"
            Case System.Drawing.FontStyle.Italic
                FontStyleToString = "Italic"
            Case System.Drawing.FontStyle.Underline
                FontStyleToString = "Underline"
        End Select
    End Function

    Private Sub nudX_ValueChanged(sender As Object, e As System.EventArgs)
        picTextEffects.Invalidate()
    End Sub

    Private Sub nudY_ValueChanged(sender As Object, e As System.EventArgs)
        picTextEffects.Invalidate()
    End Sub

    ''' <summary>
    ''' Works out which grid cell was clicked and inserts that cell's character at the caret in the
    ''' text box, using the same cell formula as the Paint and MouseMove handlers.
    ''' </summary>
    Private Sub picFontSigns_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFontSigns.MouseDown
        Dim yOffset As Integer
        Dim SelStart As Integer
        Dim FontSignsSize As Integer
        Dim BeforeText As String
        Dim AfterText As String
        Dim SingleFontSignSize As Integer
        Dim CharCode As Integer
        Dim x As Integer
        Dim y As Integer
        Dim SubFontName As String

        If Not tbInputText.Visible Then Exit Sub

        FontSignsSize = picFontSigns.Width
        ' Width divided by the column count gives the side of one square cell, rounded to an
        ' Integer when assigned.
        FontSignsSize = FontSignsSize / pbFontSigns.Columns 'FontSignsSize is now the size of one font sign
        SingleFontSignSize = FontSignsSize
        x = e.X
        y = e.Y
        yOffset = vsbText.Value
        'get the x and y with offsets
        x = Math.Round(x / FontSignsSize - 0.5, 0)
        y = Math.Round(y / FontSignsSize - 0.5, 0)
        'calculate the value of the actual sign showed
        SubFontName = cbSubFonts.Text
        If SubFontName = "Private Area" Then
            'private font sign
            CharCode = yOffset + y * pbFontSigns.Columns + x
            ' In Private Area the scrollbar starts at 32, so adding &HE000 - 32 puts the top-left
            ' cell at &HE000.
            CharCode += &HE000 - 32
            'get the selection position where the value of character is pasted
            SelStart = tbInputText.SelectionStart
            ' Mid is 1-based, so the first SelStart characters are those before the caret; setting
            ' Text raises TextChanged, which repaints the preview.
            BeforeText = Mid(tbInputText.Text, 1, SelStart)
            AfterText = Mid(tbInputText.Text, SelStart + 1)
            tbInputText.Text = BeforeText & ChrW(CharCode) & AfterText
            ' The caret moves past the inserted character so repeated clicks append in order.
            tbInputText.SelectionStart = SelStart + 1
        Else
            CharCode = yOffset + y * pbFontSigns.Columns + x
            'get the selection position where the value of character is pasted
            SelStart = tbInputText.SelectionStart
            BeforeText = Mid(tbInputText.Text, 1, SelStart)
            AfterText = Mid(tbInputText.Text, SelStart + 1)
            tbInputText.Text = BeforeText & ChrW(CharCode) & AfterText
            tbInputText.SelectionStart = SelStart + 1
        End If

    End Sub

    ''' <summary>
    ''' Shows the character under the mouse in lblZoom, using the same cell formula as MouseDown.
    ''' </summary>
    Private Sub picFontSigns_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picFontSigns.MouseMove
        Dim FontSignsSize As Integer
        Dim SingleFontSignSize As Integer
        Dim CharCode As Integer
        Dim DeltaY As Integer
        Dim DeltaX As Integer
        Dim SubFontName As String
        '
        If Not tbInputText.Visible Then Exit Sub

        FontSignsSize = picFontSigns.Width
        FontSignsSize = FontSignsSize / pbFontSigns.Columns 'FontSignsSize is now the size of one font sign
        SingleFontSignSize = FontSignsSize
        DeltaX = e.X
        DeltaY = e.Y
        CharCode = vsbText.Value
        'get the x and y with offsets
        DeltaX = Math.Round(DeltaX / FontSignsSize - 0.5, 0)
        DeltaY = Math.Round(DeltaY / FontSignsSize - 0.5, 0)
        'calculate the value of the actual sign showed
        SubFontName = cbSubFonts.Text
        If SubFontName = "Private Area" Then
            'private font sign
            CharCode = CharCode + DeltaY * pbFontSigns.Columns + DeltaX
            CharCode += &HE000 - 32
            lblZoom.Text = ChrW(CharCode)
        Else
            CharCode = CharCode + DeltaY * pbFontSigns.Columns + DeltaX
            lblZoom.Text = ChrW(CharCode)
        End If

    End Sub

    ''' <summary>
    ''' Draws the character grid in a 16-point version of the selected font, one character per cell,
    ''' with the top-left cell taken from the scrollbar.
    ''' </summary>
    Private Sub picFontSigns_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picFontSigns.Paint
        Dim Txt As String
        Dim Font As Font
        Dim SizeOfOneFontSign As Integer
        Dim FontSignsSize As Integer
        Dim SingleFontSignSize As Integer
        Dim NumRows As Integer
        Dim CharCode As Integer
        Dim x As Integer
        Dim y As Integer
        Dim PointX As Integer
        Dim PointY As Integer
        Dim SubFontName As String
        Dim fontFamily As FontFamily
        Dim fontStyle As FontStyle

        'paint font
        Try
            fontFamily = New FontFamily(cbFontNames.Text)
            fontStyle = getFontStyleFromString(cbFontStyle.Text)
            Font = New Font(cbFontNames.Text, 16, fontStyle)
            FontSignsSize = pbFontSigns.Width
            FontSignsSize = FontSignsSize / pbFontSigns.Columns 'FontSignsSize is now the size of one font sign
            SingleFontSignSize = FontSignsSize
            ' The last two rows that fit are dropped; with height 300 and 30-pixel cells, NumRows
            ' is 8, so rows 0 to 8 are drawn.
            NumRows = CInt(picFontSigns.Height / SingleFontSignSize) - 2
            'the offset which is calculated by the scrollbar value
            CharCode = vsbText.Value
            For y = 0 To NumRows
                ' Each row steps back one and then forward Columns + 1 times, so each row advances
                ' by Columns and cell (x, y) shows scroll + y * Columns + x, as in the mouse
                ' handlers. The extra cell at x = Columns repeats the next row's first code and is
                ' drawn starting at Columns * size - 2.
                CharCode -= 1
                'the row of font sign
                For x = 0 To pbFontSigns.Columns
                    'get the value of one font sign
                    CharCode += 1
                    Txt = ChrW(CharCode)
                    'calculate X and Y
                    PointX = x * FontSignsSize - 2
                    PointY = y * SingleFontSignSize

                    SubFontName = cbSubFonts.Text
                    If SubFontName = "Private Area" Then
                        Txt = ChrW(CharCode + (&HE000 - 32))
                        e.Graphics.DrawString(Txt, Font, Brushes.Black, PointX, PointY)
                    Else
                        Txt = ChrW(CharCode)
                        e.Graphics.DrawString(Txt, Font, Brushes.Black, PointX, PointY)
                    End If
                Next x
            Next y
            Font.Dispose()
            fontFamily.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only a user scroll reaches here; when code sets vsbText.Value, the Scroll event is not
    ''' raised, so cbSubFonts_SelectedIndexChanged repaints the grid itself.
    ''' </summary>
    Private Sub vsbText_Scroll(sender As Object, e As ScrollEventArgs) Handles vsbText.Scroll
        picFontSigns.Invalidate()
    End Sub

    Private Sub cbSubFonts_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbSubFonts.SelectedIndexChanged
        setSubFontPosition(cbSubFonts.Text)
        ' The grid never scrolls below 32, so Latin and Private Area (start 0) both start at 32,
        ' and Private Area then shows from &HE000 because of the offset added when its cells are
        ' drawn.
        If TextEffects.SubFontPosition >= 32 Then
            vsbText.Value = TextEffects.SubFontPosition
        Else
            vsbText.Value = 32
        End If
        tbInputText.Focus()
        picFontSigns.Invalidate()
    End Sub

    ''' <summary>
    ''' Stores the first code point of the named block and the distance to its last, e.g. Cyrillic
    ''' gives 1024 and &amp;H4FF - &amp;H400 = 255. An unknown name leaves both locals at 0, so the
    ''' start is 0 and KeyPress stops remapping.
    ''' </summary>
    Private Sub setSubFontPosition(SubFont As String)
        Dim startPos As Integer
        Dim endPos As Integer

        Select Case SubFont
            Case "Latin"
                startPos = 32
                endPos = 255
            Case "Greek and Coptic"
                startPos = &H370
                endPos = &H3FF
            Case "Cyrillic"
                startPos = &H400
                endPos = &H4FF
            Case "Hebrew"
                startPos = &H590
                endPos = &H5FF
            Case "Arabic"
                startPos = &H600
                endPos = &H6FF
            Case "Private Area"
                startPos = 0
                endPos = &HF00
        End Select
        TextEffects.SubFontPosition = startPos
        TextEffects.SubFontLength = endPos - startPos
    End Sub

    ''' <summary>
    ''' Copies the fields of a comma-separated brush string into the matching property set of
    ''' frmBrushes. The first field is the type, and the remaining fields depend on the type.
    ''' </summary>
    Private Sub setBrushes(BrushString As String)

        Dim myBrushes() As String
        Dim myColor As Color
        Dim typeOfBrush As Integer
        '
        frmBrushes.TypeOfBrush = typeOfBrush
        typeOfBrush = getTypeOfBrush(BrushString)
        frmBrushes.TypeOfBrush = typeOfBrush

        '   no filling
        Select Case typeOfBrush
            ' With no filling, the solid color is set to white with alpha 0, which is fully
            ' transparent.
            Case -1
                myColor = Color.White
                frmBrushes.SolidBrushProperties.BackColor = Color.FromArgb(0, myColor.R, myColor.G, myColor.B)

                '   Solid brush
            Case 0
                ' Solid brush: "0,argb", where the ARGB integer text converts implicitly for
                ' Color.FromArgb.
                myBrushes = BrushString.Split(",")
                myColor = Color.FromArgb(myBrushes(1))
                frmBrushes.SolidBrushProperties.BackColor = myColor

                '   hatch brush
            Case 1
                If BrushString = "" Then Exit Sub
                ' Hatch brush: "1,show,pattern,fore,back".
                myBrushes = BrushString.Split(",")

                With frmBrushes
                    .HatchBrushProperties.ShowPattern = myBrushes(1)
                    .HatchBrushProperties.PatternNumber = CShort(myBrushes(2))
                    .HatchBrushProperties.ForeColor = Color.FromArgb(myBrushes(3))
                    .HatchBrushProperties.BackColor = Color.FromArgb(myBrushes(4))
                End With

                '   Linear gradient brush
            Case 2
                If BrushString = "" Then Exit Sub
                ' Linear gradient brush: "2,direction,repeat,start,end".
                myBrushes = BrushString.Split(",")
                With frmBrushes
                    .LinearGradientBrushProperties.Direction = CInt(myBrushes(1))
                    .LinearGradientBrushProperties.Repeat = CInt(myBrushes(2))
                    .LinearGradientBrushProperties.StartColor = Color.FromArgb(myBrushes(3))
                    .LinearGradientBrushProperties.EndColor = Color.FromArgb(myBrushes(4))
                End With

                '   Path gradient brush
            Case 3
                If BrushString = "" Then Exit Sub
                ' Path gradient brush: "3,tile,center,c0,c1,c2,c3"; ReDim with upper bound 3 gives
                ' the four surrounding colors, at indices 0 to 3.
                myBrushes = BrushString.Split(",")
                With frmBrushes
                    .PathGradientBrushProperties.Tile = CInt(myBrushes(1))
                    .PathGradientBrushProperties.CenterColor = Color.FromArgb(myBrushes(2))
                    ReDim .PathGradientBrushProperties.Colors(3)
                    .PathGradientBrushProperties.Colors(0) = Color.FromArgb(myBrushes(3))
                    .PathGradientBrushProperties.Colors(1) = Color.FromArgb(myBrushes(4))
                    .PathGradientBrushProperties.Colors(2) = Color.FromArgb(myBrushes(5))
                    .PathGradientBrushProperties.Colors(3) = Color.FromArgb(myBrushes(6))
                End With

                '   userdefined brush
            Case 4
                'BrushString is the name of the bitmap file
                frmBrushes.UserDefinedBrushProperties.bmpFileName = BrushString
                ' A bitmap brush can be applied only when a file name is present.
                If BrushString = "" Then
                    frmBrushes.btnUserDefinedBrushApply.Enabled = False
                Else
                    frmBrushes.btnUserDefinedBrushApply.Enabled = True
                End If
                frmBrushes.TypeOfBrush = 4
        End Select

    End Sub

    ''' <summary>
    ''' The brush buttons and setBrushes both get the type from this function, so they agree on how
    ''' a brush string is classified; "-1" parses to -1, which means no filling.
    ''' </summary>
    Private Function getTypeOfBrush(BrushString As String) As Integer
        Dim myBrushes() As String
        '
        myBrushes = BrushString.Split(",")
        ' The type is the first comma field, so "2,..." gives 2. A bitmap file name or an empty
        ' string gives 4.
        Dim brushType As Integer
        If Integer.TryParse(myBrushes(0), brushType) Then
            getTypeOfBrush = brushType
        Else
            getTypeOfBrush = 4
        End If
    End Function

    Private Sub picTextEffects_Click(sender As Object, e As System.EventArgs) Handles picTextEffects.Click

    End Sub

End Class
