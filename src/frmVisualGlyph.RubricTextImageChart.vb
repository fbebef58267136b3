' Handles the frmVisualGlyph tool panels for rubric shading, plain text, images, text effects,
' formatted text and charts. Each panel's draw button stores a numeric type in
' SelectedObjects.newObjectType (100 text, 400 rubric, 500 text effects, 501 formatted text, 502
' chart, 600 image), calls DeactivateAllDragObjects and repaints pbDraw(pbDrawIndex). Each reset
' button calls ResetCurrentObject and returns focus to tbInputGlyphFoot. Rubric changes are
' bracketed by DestroyedOrRubricToStackBeforeEdit and DestroyedOrRubricToStackAfterEdit calls with
' code 10000, and the glyph grid's click and paint handlers share one code formula, so a clicked
' cell inserts the glyph drawn there. Modal dialogs sit between hideFrmHieroglyphs and
' showFrmHieroglyphs, and their results go into shared state (pbFormattedText.Tag, chart) that the
' preview paint handlers read. Option Compare Text makes string comparisons here, such as the
' "Private Area" case and the style match, case-insensitive.
Option Compare Text
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal
Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the current rubric number and colour to the before-edit call. It then takes the
    ''' number from the selected-rubric button's Tag and the colour from the gray button, and arms
    ''' type 400, the type isRubricOnPage searches for. Last it makes the after-edit call, so the
    ''' two calls bracket exactly this change.
    ''' </summary>
    Private Sub btnSelectedRubric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectedRubric.Click
        Call DestroyedOrRubricToStackBeforeEdit(10000, Rubric.Number, Rubric.Color)            'dt104

        ' Tag holds whatever setRubric last stored, so the most recently chosen hatch or solid
        ' value is what gets applied.
        Rubric.Number = btnSelectedRubric.Tag
        Rubric.Color = btnRubricGray.BackColor.ToArgb
        SelectedObjects.newObjectType = 400
        Call DeactivateAllDragObjects()
        Call DestroyedOrRubricToStackAfterEdit(10000, Rubric.Number, Rubric.Color)           'dt104

        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub btnResetRubric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetRubric.Click
        Call ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Paints the preview inside a 5-pixel margin. Tag 0 means solid colour: the rubric colour is
    ''' redrawn at alpha 200 with an "Apply" label whose ink depends on the red channel alone, white
    ''' below 128 and black otherwise, so a gray of 100 gets white text. Any other Tag is passed
    ''' straight to HatchBrush as its HatchStyle, drawn in black over transparent.
    ''' </summary>
    Private Sub btnSelectedRubric_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnSelectedRubric.Paint
        Dim m As Integer = 5
        Dim g As Graphics = e.Graphics
        Dim r As Rectangle = New Rectangle(m, m, btnSelectedRubric.Width - 2 * m, btnSelectedRubric.Height - 2 * m)
        Dim rType As Short = btnSelectedRubric.Tag

        If CShort(btnSelectedRubric.Tag) = 0 Then
            Dim c As Color = Color.FromArgb(Rubric.Color)
            c = Color.FromArgb(200, c.R, c.G, c.B)
            Dim b As New SolidBrush(c)
            g.FillRectangle(b, r)
            Dim f As New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
            If c.R < 128 Then
                g.DrawString("Apply", f, Brushes.White, New Point(45, 11))
            Else
                g.DrawString("Apply", f, Brushes.Black, New Point(45, 11))
            End If
            f.Dispose()
            b.Dispose()
        Else
            Dim b As New Drawing2D.HatchBrush(rType, Color.Black, Color.Transparent)
            g.FillRectangle(b, r)
            b.Dispose()
        End If
    End Sub

    Private Sub btnRubric7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRubric7.Click
        Call setRubric(7)
    End Sub

    Private Sub btnRubric8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRubric8.Click
        Call setRubric(8)
    End Sub

    Private Sub btnRubric34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRubric34.Click
        Call setRubric(34)
    End Sub

    Private Sub btnRubric9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRubric9.Click
        Call setRubric(9)
    End Sub

    Private Sub btnRubricGray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRubricGray.Click
        Rubric.Color = btnRubricGray.BackColor.ToArgb
        Call setRubric(0)
    End Sub

    ''' <summary>
    ''' Makes Number the current rubric and stores it as the Tag that btnSelectedRubric_Paint reads.
    ''' The before-edit call and the after-edit calls all pass -1 for colour. An after-edit call and
    ''' a repaint happen once for each page that already holds a type-400 object, so on a double
    ''' page with rubrics on both sides the call is made twice. With no rubric on either page, only
    ''' the before-edit call runs. FileSaved is cleared in every case.
    ''' </summary>
    Public Sub setRubric(ByVal Number As Integer)
        Call DestroyedOrRubricToStackBeforeEdit(10000, Rubric.Number, -1)                                        'dt104
        btnSelectedRubric.Tag = Number
        btnSelectedRubric.Invalidate()
        Rubric.Number = Number

        If isRubricOnPage(0) Then
            Call DestroyedOrRubricToStackAfterEdit(10000, Rubric.Number, -1)            'dt104
            pbDraw(0).Invalidate()
        End If
        If Page.DoublePage Then
            If isRubricOnPage(1) Then
                Call DestroyedOrRubricToStackAfterEdit(10000, Rubric.Number, -1)            'dt104

                ' Before the right page is repainted, its picture box is moved to sit flush
                ' against the left one.
                pbDraw(1).Left = pbDraw(0).Left + pbDraw(0).Width
                pbDraw(1).Invalidate()
            End If
        End If
        FileSaved = False
    End Sub

    Private Sub btnRubric7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnRubric7.Paint
        btnRubric7.Text = ""
        DrawDestroyedButton(e.Graphics, 7)
    End Sub

    Private Sub btnRubric8_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnRubric8.Paint
        btnRubric8.Text = ""
        DrawDestroyedButton(e.Graphics, 8)
    End Sub

    Private Sub btnRubric9_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnRubric9.Paint
        btnRubric9.Text = ""
        DrawDestroyedButton(e.Graphics, 9)
    End Sub

    Private Sub btnRubric34_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles btnRubric34.Paint
        btnRubric34.Text = ""
        DrawDestroyedButton(e.Graphics, 34)
    End Sub

    ''' <summary>
    ''' Returns True as soon as any object on the given page has Type 400, the type armed by the
    ''' rubric buttons. A page whose Objects array is Nothing counts as having none.
    ''' </summary>
    Private Function isRubricOnPage(ByVal LeftRightPage As Integer) As Boolean                  'dt99

        isRubricOnPage = False
        If IsNothing(ScreenObjects(LeftRightPage).Objects) = True Then
            Exit Function                                                                       'dt99
        End If
        For i = 0 To ScreenObjects(LeftRightPage).Objects.Length - 1
            If ScreenObjects(LeftRightPage).Objects(i).Type = 400 Then                          'dt99
                isRubricOnPage = True
                Exit Function
            End If
        Next i
    End Function

    ''' <summary>
    ''' Fills a black-on-transparent hatch of the given style, inset 5 pixels from each edge, with
    ''' the rectangle sized from btnDetroyed3's width and height.
    ''' </summary>
    Private Sub DrawRubricButton(ByVal g As Graphics, ByVal HatchStyle As Integer)
        Dim m As Integer = 5
        Dim myBrush As Brush = New Drawing2D.HatchBrush(HatchStyle, Color.Black, Color.Transparent)
        g.FillRectangle(myBrush, New Rectangle(m, m, btnDetroyed3.Width - 2 * m, btnDetroyed3.Height - 2 * m))
    End Sub

    ''' <summary>
    ''' Turns the slider value into an opaque gray with equal R, G and B, so 128 gives
    ''' (128,128,128). The value reaches Rubric.Color only when btnRubricGray or btnSelectedRubric
    ''' is clicked.
    ''' </summary>
    Private Sub tbRubricGray_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRubricGray.Scroll
        Dim v As Integer = tbRubricGray.Value                                                       'dt105
        Dim c As Color = Color.FromArgb(255, v, v, v)
        btnRubricGray.BackColor = c
        gbRubricGray.Text = "Gray: " & v
    End Sub

#Region "text"
    '*************************************************************************************************************************************************
    '                                                   text
    '*************************************************************************************************************************************************
    Private Sub btnResetText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetText.Click
        ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnText.Click
        ' Empty or space-only input returns before the object type or the page changes.
        If Trim(tbInputText.Text) = "" Then Exit Sub
        SelectedObjects.newObjectType = 100
        DeactivateAllDragObjects()
        tbInputGlyphFoot.Focus()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' The style list is rebuilt for the new family before the style is read back, because
    ''' setFontStyle may replace a style the family lacks. The input box keeps its current point
    ''' size, and the sub-font list and glyph grid are refreshed for the new family.
    ''' </summary>
    Private Sub cbFontNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFontNames.SelectedIndexChanged

        Dim s As Single
        s = tbInputText.Font.Size
        TextProperties.FontName = cbFontNames.Text

        setFontStyle(cbFontNames.Text, cbFontStyle)
        TextProperties.FontStyle = getFontstyle(cbFontStyle.Text)
        Dim f = New Font(TextProperties.FontName, s, TextProperties.FontStyle)

        FillListWithSubFonts(cbFontNames.Text, cbSubFonts)
        tbInputText.Font = f
        tbInputText.Focus()
        picFontSigns.Invalidate()
    End Sub

    Private Sub cbSubFonts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubFonts.SelectedIndexChanged

        ' After setSubFontPosition, the grid's scroll value follows
        ' TextProperties.SubFontPosition, but anything below 32 is raised to 32, so this selection
        ' never starts the grid below 32.
        Call setSubFontPosition(cbSubFonts.Text)
        If TextProperties.SubFontPosition >= 32 Then
            vsbText.Value = TextProperties.SubFontPosition
        Else : vsbText.Value = 32
        End If
        tbInputText.Focus()
        picFontSigns.Invalidate()
    End Sub

    ''' <summary>
    ''' The chosen size is stored only in TextEffects.FontSize. The input box is rebuilt at its
    ''' existing size with the current family and style, so its displayed size does not change here.
    ''' </summary>
    Private Sub cbFontSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFontSizes.SelectedIndexChanged
        Dim f As FontStyle = getFontstyle(cbFontStyle.Text)
        TextEffects.FontSize = cbFontSizes.Text
        Dim s As Single = tbInputText.Font.Size
        Dim nfont = New Font(TextProperties.FontName, s, f)

        tbInputText.Font = nfont
        tbInputText.Focus()
        picFontSigns.Invalidate()
    End Sub

    Private Sub cbFontStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFontStyle.SelectedIndexChanged
        Dim s As Single = tbInputText.Font.Size
        TextProperties.FontStyle = getFontstyle(cbFontStyle.Text)
        Dim nfont = New Font(TextProperties.FontName, s, TextProperties.FontStyle)
        tbInputText.Font = nfont
        tbInputText.Focus()
    End Sub

    ''' <summary>
    ''' Codes 166 and 172 become a space, and other codes below 32, such as Backspace (8), pass
    ''' untouched. When SubFontPosition is above 32, each typed code is shifted by SubFontPosition -
    ''' 32. With SubFontPosition 288, typing "A" (65) inserts code 321, keeping the key's offset of
    ''' 33 inside the sub-font block.
    ''' </summary>
    Private Sub tbInputText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbInputText.KeyPress
        Dim cc As Integer = AscW(e.KeyChar)
        Select Case cc
            Case 166, 172
                e.KeyChar = Chr(32)
            Case Else
                If cc < 32 Then Exit Sub
                If TextProperties.SubFontPosition > 32 Then
                    cc = cc + TextProperties.SubFontPosition - 32
                    e.KeyChar = ChrW(cc)
                End If
        End Select
    End Sub

    Private Sub btnTextBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextBlack.Click
        TextProperties.Color = Color.Black
        tbInputText.ForeColor = Color.Black
    End Sub

    Private Sub btnTextRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextRed.Click
        TextProperties.Color = Color.Red
        tbInputText.ForeColor = Color.Red
    End Sub

    Private Sub btnTextColorSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextColorSelected.Click
        TextProperties.Color = btnTextColorSelected.BackColor
        tbInputText.ForeColor = btnTextColorSelected.BackColor
    End Sub

    ''' <summary>
    ''' Only an OK result copies the dialog colour to the swatch button and TextProperties. The
    ''' input box's ForeColor is left as it was, unlike the black and red buttons.
    ''' </summary>
    Private Sub btnTextSelectUserColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextSelectUserColor.Click
        Call hideFrmHieroglyphs()                           'dt122
        Dim DialogResult As Integer = cd.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            btnTextColorSelected.BackColor = cd.Color
            TextProperties.Color = cd.Color
        End If
        Call showFrmHieroglyphs()                           'dt122
    End Sub

    ''' <summary>
    ''' Inserts the glyph under the mouse at the caret, and does nothing while the input box is
    ''' hidden. Cells are square, with a side equal to the control width divided by
    ''' pbFontSigns.Columns. With 20-pixel cells, X = 45 gives Round(2.25 - 0.5) = 2. The code is
    ''' the scroll value plus y * Columns + x, so Columns 16, scroll 32 and cell (2, 1) give 50.
    ''' </summary>
    Private Sub picFontSigns_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFontSigns.MouseDown
        Dim c, p, x, y, w, h As Integer
        Dim s1, s2, s As String
        If tbInputText.Visible = False Then Exit Sub
        w = picFontSigns.Width
        w = w / pbFontSigns.Columns
        h = w                                                                                       'dt107 

        x = e.X
        y = e.Y
        p = vsbText.Value

        x = Math.Round(CDbl(x) / CDbl(w) - 0.5, 0)
        y = Math.Round(CDbl(y) / CDbl(h) - 0.5, 0)
        Select Case cbSubFonts.Text
            Case "Private Area"
                'exception for adobe
                c = p + y * pbFontSigns.Columns + x
                ' This 57312 offset equals the 57344 - 32 that picFontSigns_Paint adds for the
                ' same sub-font, so click and display agree.
                c = c + 57312
                ' x is reused as the caret index: the text is split into its first x characters
                ' and the rest, the glyph goes between them, and the caret lands just after it.
                x = tbInputText.SelectionStart
                s1 = Mid(tbInputText.Text, 1, x)
                s2 = Mid(tbInputText.Text, x + 1)
                tbInputText.Text = s1 & ChrW(c) & s2
                tbInputText.SelectionStart = x + 1
            Case Else
                c = p + y * pbFontSigns.Columns + x
                ' Same splice as the Private Area branch, without the offset.
                x = tbInputText.SelectionStart
                s1 = Mid(tbInputText.Text, 1, x)
                s2 = Mid(tbInputText.Text, x + 1)
                tbInputText.Text = s1 & ChrW(c) & s2
                tbInputText.SelectionStart = x + 1
        End Select

    End Sub

    ''' <summary>
    ''' Draws the glyph grid in the selected family at 16 points. c is decremented once per row and
    ''' then incremented Columns + 1 times, so row y, column x shows scroll + y * Columns + x,
    ''' matching the mouse handler. The last cell of each row repeats the next row's first code. Any
    ''' exception, such as an unknown family name in FontFamily, ends drawing and leaves the rest of
    ''' the grid blank.
    ''' </summary>
    Private Sub picFontSigns_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picFontSigns.Paint
        Dim s As String
        Dim c As Integer
        Dim g As Graphics = e.Graphics
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Try
            Dim ff As New FontFamily(cbFontNames.Text)
            Dim fStyle As FontStyle = getFontstyle(cbFontStyle.Text)
            Dim ffont As Font = New Font(cbFontNames.Text, 16, fStyle)
            Dim w, h As Integer
            w = pbFontSigns.Width
            w = w / pbFontSigns.Columns
            h = w                                                                                   'dt107 
            Dim r, x, y As Integer                                                                                   'dt107
            ' Rows 0 to r are drawn, where r is the number of cells fitting in the height less
            ' two. With a 300-pixel height and 20-pixel cells, r is 13, so 14 rows are drawn.
            r = CInt(picFontSigns.Height / h) - 2
            c = vsbText.Value
            For y = 0 To r
                c = c - 1
                For x = 0 To pbFontSigns.Columns
                    c = c + 1
                    s = ChrW(c)
                    Dim xd, yd As Integer
                    xd = x * w - 2
                    yd = y * h
                    Select Case cbSubFonts.Text
                        Case "Private Area"
                            s = ChrW(c + 57344 - 32) 'workaround adobe 
                            g.DrawString(s, ffont, Brushes.Black, xd, yd)
                        Case Else
                            s = ChrW(c)
                            g.DrawString(s, ffont, Brushes.Black, xd, yd)
                    End Select
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub vsbText_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbText.Scroll
        picFontSigns.Invalidate()
    End Sub

    ''' <summary>
    ''' Refills the combo with whichever of Regular, Bold and Italic the family supports. It keeps
    ''' the previous choice when that is still listed and otherwise falls back to the first entry,
    ''' so "Italic" on a family offering only Regular and Bold becomes "Regular".
    ''' TextProperties.FontStyle is set from the final choice either way.
    ''' </summary>
    Public Sub setFontStyle(ByVal fName As String, ByVal comboFontStyle As ComboBox)
        Dim ff As New FontFamily(fName)
        Dim cFontStyle As String = comboFontStyle.Text
        Dim i As Integer
        comboFontStyle.Items.Clear()
        If ff.IsStyleAvailable(FontStyle.Regular) Then comboFontStyle.Items.Add("Regular")
        If ff.IsStyleAvailable(FontStyle.Bold) Then comboFontStyle.Items.Add("Bold")
        If ff.IsStyleAvailable(FontStyle.Italic) Then comboFontStyle.Items.Add("Italic")

        Dim b As Boolean = False
        For i = 0 To comboFontStyle.Items.Count - 1
            If comboFontStyle.Items(i).ToString = cFontStyle Then b = True
        Next
        If b = False Then                                                                   'dt101
            cFontStyle = comboFontStyle.Items(0).ToString
            TextProperties.FontStyle = getFontstyle(cFontStyle)
        End If
        comboFontStyle.Text = cFontStyle
        TextProperties.FontStyle = getFontstyle(cFontStyle)
    End Sub

#End Region

#Region "Image"
    Private Sub btnDrawImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrawImage.Click
        SelectedObjects.newObjectType = 600
        DeactivateAllDragObjects()
        tbInputGlyphFoot.Focus()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub btnResetImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetImage.Click
        Call ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' The preview's colour matrix reads this same slider value, so the repaint shows the new
    ''' opacity.
    ''' </summary>
    Private Sub tbAlpha_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAlpha.Scroll
        gbAlpha.Text = "Alpha: " & tbAlpha.Value & "%"
        picImagePreview.Invalidate()
    End Sub

    ''' <summary>
    ''' Scales the bitmap to fill 90 percent of the preview along its longer side and centres it
    ''' along the other side, 3 pixels from the edge. A 400 x 800 bitmap in a 200 x 200 box gives a
    ''' divisor of 800 / 200 / 0.9 ≈ 4.44 and a 90 x 180 rectangle at (55, 3). Square bitmaps take
    ''' the first branch, and with nothing loaded the handler returns at once.
    ''' </summary>
    Private Sub picImagePreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImagePreview.Paint

        Dim alpha As Single

        Dim cm As New ColorMatrix
        Dim ia As New ImageAttributes
        If IsNothing(CreateBitmapImage.Bitmap) Then ia.Dispose() : Exit Sub
        Dim g As Graphics = e.Graphics
        Dim bmp As Bitmap = CreateBitmapImage.Bitmap
        Dim rectF As RectangleF
        If bmp.Height >= bmp.Width Then                                                                                                             'dt130
            Dim newBmpHeight As Single = bmp.Height / picImagePreview.Height / 0.9
            Dim newBmpWidth = bmp.Width / newBmpHeight
            Dim newBmpX = bmp.Height / newBmpHeight
            Dim newX As Single = picImagePreview.Width / 2 - newBmpWidth / 2
            Dim newY As Single = 3
            rectF = New RectangleF(newX, newY, newBmpWidth, newBmpX)
        ElseIf bmp.Height < bmp.Width Then
            Dim newBmpWidth As Single = bmp.Width / picImagePreview.Width / 0.9
            Dim newBmpHeight = bmp.Width / newBmpWidth
            Dim newBmpX = bmp.Height / newBmpWidth
            Dim newX As Single = 3
            Dim newY As Single = picImagePreview.Height / 2 - newBmpX / 2
            rectF = New RectangleF(newX, newY, newBmpHeight, newBmpX)
        End If

        ' Only the local reference is cleared; the drawing below reads CreateBitmapImage.Bitmap
        ' again.
        bmp = Nothing
        '-----------------------------------------
        ' set the opacity  
        alpha = tbAlpha.Value / 100

        ' draw the transparent image with the image attributes      
        Dim MyMatrix(4)() As Single
        ' This identity matrix, with the alpha entry set to the slider fraction, multiplies each
        ' pixel's alpha by that fraction. At 40 percent an opaque pixel's 255 becomes 102, and the
        ' colours stay unchanged.
        MyMatrix(0) = New Single() {1, 0, 0, 0, 0}
        MyMatrix(1) = New Single() {0, 1, 0, 0, 0}
        MyMatrix(2) = New Single() {0, 0, 1, 0, 0}
        MyMatrix(3) = New Single() {0, 0, 0, alpha, 0}
        MyMatrix(4) = New Single() {0, 0, 0, 0, 1}

        cm = New ColorMatrix(MyMatrix)
        ia.SetColorMatrix(cm)
        ' The source rectangle spans CreateBitmapImage.BitmapSize in pixels, not the dimensions of
        ' the bitmap object.
        g.DrawImage(CreateBitmapImage.Bitmap, RectFtoRect(rectF),
                    0, 0, CreateBitmapImage.BitmapSize.Width, CreateBitmapImage.BitmapSize.Height,
                    GraphicsUnit.Pixel, ia)
        ia.Dispose()
    End Sub

#End Region

#Region "frmTextEffets"
    '*******************************************************************************************************************************************************************************************
    '                                                               frmTextEffets  - 
    '******************************************************************************************************************************************************************************************
    Private Sub btnTextEffectsReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextEffectsReset.Click
        Call ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnTextEffectsDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextEffectsDraw.Click
        ' Arms text-effects placement on the active page.
        SelectedObjects.newObjectType = 500
        DeactivateAllDragObjects()
        tbInputGlyphFoot.Focus()

        pbDraw(pbDrawIndex).Invalidate()
    End Sub
    ''' <summary>
    ''' Copies the first selected object's BlackBox and its three text fields from the active page
    ''' into frmTextEffects. SelectedObjects.Pointer(0) must index an existing object in
    ''' ScreenObjects(pbDrawIndex).Objects.
    ''' </summary>
    Private Sub setFrmTextEffects()
        Dim pin As Integer = SelectedObjects.Pointer(0)
        Dim ts, sf, ff As String

        Dim rf As RectangleF
        With ScreenObjects(pbDrawIndex).Objects(pin)
            rf = .BlackBox
            ts = .Text1
            sf = .Text2
            ff = .Text3
        End With
        With frmTextEffects
            .TextString = ts
            .ShadowAndBrushesString = sf
            .FontString = ff
            .TextBoundingRectangle = rf
        End With
    End Sub
    ''' <summary>
    ''' Splits the string on commas, takes the family from field 0 and passes field 2 to
    ''' getFontstyle, while the size comes from the argument; field 1 is never read. "name,12,Bold"
    ''' with size 20 gives a 20-point font, and a string with fewer than three fields raises an
    ''' index error.
    ''' </summary>
    Private Function getFontFromFontString(ByVal FontString As String, ByVal newFonSize As Single) As Font
        Dim s = Split(FontString, ",", -1, CompareMethod.Text)
        Return New Font(s(0), newFonSize, getFontstyle(s(2)))
    End Function
#End Region
#Region "frmFormattedText"
    '*******************************************************************************************************************************************************************************************
    '                                                               frmFormattedText  - 
    '******************************************************************************************************************************************************************************************

    Private Sub btnFormattedTextReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormattedTextReset.Click
        Call ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    Private Sub btnFormattedTextDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormattedTextDraw.Click
        ' The FormattedTextBackground cursor and sign selection are switched off before the page
        ' repaints.
        SelectedObjects.newObjectType = 501
        FormattedTextBackground.ShowCursor = False
        FormattedTextBackground.SignsSelected = False
        DeactivateAllDragObjects()
        tbInputGlyphFoot.Focus()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Clears FormattedTextBackground.FormattedTextString before the modal editor opens, so a
    ''' string from an earlier session is not carried into this one. Cancel returns without touching
    ''' the preview. Otherwise the string is kept in pbFormattedText.Tag for pbFormattedText_Paint
    ''' and the draw button is enabled. Both paths dispose the form and set frmFormattedText to
    ''' Nothing.
    ''' </summary>
    Private Sub btnFormattedTextCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormattedTextCreate.Click
        Call hideFrmHieroglyphs()
        With frmFormattedText
            FormattedTextBackground.FormattedTextString = Nothing
            .ShowDialog()
            If .Cancel Then
                .Dispose()
                frmFormattedText = Nothing
                Call showFrmHieroglyphs()
                Exit Sub
            End If
        End With

        pbFormattedText.Tag = FormattedTextBackground.FormattedTextString
        btnFormattedTextDraw.Enabled = True
        frmFormattedText.Dispose()
        frmFormattedText = Nothing
        pbFormattedText.Invalidate()
        Call showFrmHieroglyphs()
    End Sub

    ''' <summary>
    ''' Nothing is drawn until a formatted string sits in Tag. The string goes through
    ''' ConvertTextstringToArray with argument 2 before DrawAndFormatText paints it into the whole
    ''' box, with the cursor hidden.
    ''' </summary>
    Private Sub pbFormattedText_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbFormattedText.Paint
        If IsNothing(pbFormattedText.Tag) Then Exit Sub
        Dim g As Graphics = e.Graphics
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.PageUnit = GraphicsUnit.Pixel
        Dim r As New Rectangle(0, 0, pbFormattedText.Width, pbFormattedText.Height)
        ConvertTextstringToArray(pbFormattedText.Tag.ToString, 2)
        FormattedTextBackground.ShowCursor = False
        DrawAndFormatText(g, r)
    End Sub
#End Region

#Region "Chart"
    Private Sub btnChartDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChartDraw.Click
        ' Arms chart placement on the active page.
        SelectedObjects.newObjectType = 502
        DeactivateAllDragObjects()
        tbInputGlyphFoot.Focus()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub btnChartReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChartReset.Click
        Call ResetCurrentObject()
        tbInputGlyphFoot.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the previous chart in ch, then seeds chart with two 50 percent slices in light gray
    ''' and gray and hands those arrays to frmChart. Cancel restores ch. OK copies the dialog's
    ''' percentages and colours into chart, enables the draw button and repaints pbChart.
    ''' </summary>
    Private Sub btnCreateChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateChart.Click
        Dim ch As structChart = chart
        Call hideFrmHieroglyphs()
        ReDim chart.Percent(1)
        ReDim chart.Colors(1)
        chart.Percent(0) = 50
        chart.Percent(1) = 50
        chart.Colors(0) = Color.LightGray
        chart.Colors(1) = Color.Gray
        With frmChart
            .Chart.Percent = chart.Percent
            .Chart.Colors = chart.Colors
            frmChart.ShowDialog()
            If frmChart.Cancel Then
                frmChart.Dispose()
                Call showFrmHieroglyphs()
                chart = ch
                Exit Sub
            End If
            btnChartDraw.Enabled = True
            chart.Percent = frmChart.Chart.Percent
            chart.Colors = frmChart.Chart.Colors
            frmChart.Dispose()
            pbChart.Invalidate()
            tbInputGlyphFoot.Focus()
            Call showFrmHieroglyphs()
        End With

    End Sub
    Private Sub pbChart_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbChart.Paint
        ' Until a chart has been created, Percent is Nothing and the box stays empty.
        If chart.Percent Is Nothing Then Exit Sub
        ' The rectangle is inset 5 pixels on each side, and 10 is the two margins
        ' together. The rectangle is written back into chart on every paint.
        Dim r As New Rectangle(5, 5, pbChart.Width - 10, pbChart.Height - 10)
        chart.BoundingRectangle = r
        DrawChart(e.Graphics, chart, "Screen", 1)
    End Sub
#End Region
End Class
