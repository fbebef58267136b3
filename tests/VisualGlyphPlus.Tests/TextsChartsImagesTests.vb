Imports System.IO

' Text effects, formatted text and charts and images: each is made through
' its button on the main window, then its Draw button is enabled and places it on the page.
Public Class TextsChartsImagesTests

    Private Shared Function PlaceWith(f As frmVisualGlyph, DrawButton As Button) As structObjects
        ' What the program does when idle after its dialogs (Mono leaves the main window disabled).
        Invoke(f, "EnableWindowsAfterDialogs")
        ' Draw is only enabled once its dialog produced an object, so the test fails here if the
        ' dialog step did not take effect.
        Assert.True(DrawButton.Enabled)
        ' Each Draw handler is named after its button, so the button's Name gives the private
        ' handler to invoke.
        Invoke(f, DrawButton.Name & "_Click")
        ' The drag from 100,100 to 160,150 places the object. It is appended, so the last element
        ' of page 0's objects is the one just drawn.
        CanvasTests.Mouse(f, 100, 100, 160, 150)
        Return ScreenObjects(0).Objects(ScreenObjects(0).Objects.Length - 1)
    End Function

    <Fact>
    Public Sub Text_effects_are_placed_with_their_text()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        AnswerDialogs(Sub() Invoke(f, "btnTextEffects_Click"),
                      Sub(d)
                          ' The effects window is answered by entering the text and applying,
                          ' which leaves the object ready for the Draw button.
                          CType(d, frmTextEffects).tbInputText.Text = "Maat"
                          Invoke(d, "btnApply_Click")
                      End Sub)
        Dim o As structObjects = PlaceWith(f, f.btnTextEffectsDraw)
        Assert.Equal(ObjTextWithEffects, o.Type)
        Assert.Equal("Maat", o.Text1)
    End Sub

    <Fact>
    Public Sub A_group_confirmed_with_Enter_in_frmInputGlyph_is_placed_in_the_formatted_text()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        AnswerDialogs(Sub() Invoke(f, "btnFormattedTextCreate_Click"),
                      Sub(d)
                          ' AnswerDialogs hands every modal window to the same answer. It must
                          ' therefore tell frmInputGlyph, opened by the group button, apart from
                          ' the formatted text window.
                          If TypeOf d Is frmInputGlyph Then
                              CType(d, frmInputGlyph).tbInputGlyph.Text = "G17"
                              Invoke(d, "tbInputGlyph_KeyUp", New KeyEventArgs(Keys.Return))
                              d.Close() ' Enter closed it already; if it did not, the test ends instead of waiting
                          Else
                              Invoke(d, "btnGlyphGroup_Click")
                              Invoke(d, "btnApply_Click")
                          End If
                      End Sub)
        Dim o As structObjects = PlaceWith(f, f.btnFormattedTextDraw)
        Assert.Equal(ObjFormattedText, o.Type)
        ' The stored text starts with the hg tag and carries G17 between semicolons, so the group
        ' from frmInputGlyph reached the formatted text.
        Assert.StartsWith("hg", o.Text1)
        Assert.Contains(";G17;", o.Text1)
    End Sub

    <Fact>
    Public Sub An_empty_formatted_text_and_a_selection_back_to_its_start_are_drawn()
        MainForm()
        Using bmp As New Bitmap(200, 100), g As Graphics = Graphics.FromImage(bmp)
            g.PageUnit = GraphicsUnit.Pixel
            ' There are no asserts: the test passes when none of these calls throws. An empty
            ' string is converted and measured first, then a tx item is laid out in a 200 by 100
            ' area.
            ConvertTextstringToArray("", 2)
            calculateSignMetric(g)
            ConvertTextstringToArray("tx" & vgTagTypeDelimiter & "abc", 2)
            calculateSignMetric(g)
            calculateLines(g, New RectangleF(0, 0, 200, 100))
            ' SignPositionFrom 3 with SignPositionTo 0 is a selection running backwards, from
            ' after the text to its start.
            FormattedTextBackground.SignPositionFrom = 3 : FormattedTextBackground.SignPositionTo = 0
            DrawSelectedArea(g, New SizeF(200, 100))
        End Using
    End Sub

    <Fact>
    Public Sub A_chart_is_placed_with_its_parts()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        AnswerDialogs(Sub() Invoke(f, "btnCreateChart_Click"),
                      Sub(d)
                          CType(d, frmChart).nudChartNumberOfPies.Value = 3
                          Invoke(d, "btnApply_Click")
                      End Sub)
        Dim o As structObjects = PlaceWith(f, f.btnChartDraw)
        Assert.Equal(502, o.Type)
        Assert.Equal("50,50,1", o.Text3)
    End Sub

    <Fact>
    Public Sub An_imported_image_is_placed_with_Draw_Image_and_its_background_transparent()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        ' A unique temporary folder keeps runs from sharing or overwriting each other's files.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "vgImageTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' The saved document (as Save As does after its dialog) gives the images folder.
        UserFilePathes.Name = "Page.vgPlus" : UserFilePathes.Path = dir : UserFilePathes.PathAndFileName = Path.Combine(dir, "Page.vgPlus")
        CreateSubfolders(dir)
        SaveFile(UserFilePathes.PathAndFileName)
        Dim ImageFile As String = Path.Combine(dir, "Red.png")
        ' A 40 by 40 white image with a red 20 by 20 square in the middle: the margins are white,
        ' the centre is red.
        Using bmp As New Bitmap(40, 40), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White) : g.FillRectangle(Brushes.Red, 10, 10, 20, 20)
            bmp.Save(ImageFile, Imaging.ImageFormat.Png)
        End Using
        ' AnswerDialogs fills the import's file dialog with ImageFile and presses its Open button.
        AnswerDialogs(Sub() Invoke(f, "btnImageImport_Click"), Nothing, ImageFile)
        ' Transparency is switched on after the import and before Draw. The placed object's Text3
        ' then begins with Yes.
        f.rbTransparenscyYes.Checked = True

        Dim o As structObjects = PlaceWith(f, f.btnDrawImage)
        Assert.Equal(ObjObjectImage, o.Type)
        Assert.Equal("Red.png", o.Text2)
        Assert.StartsWith("Yes,", o.Text3)
        ' Drawn on blue: the white background lets the blue through, the red square stays.
        Using bmp As New Bitmap(300, 300), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Blue)
            DrawOneObject(g, o, "Screen")
            Dim Box As RectangleF = o.BlackBox
            ' Two pixels in from the box corner lies in the image's white margin, and the box
            ' centre lies in its red square. This assumes the drawn image fills BlackBox.
            Assert.Equal(Color.Blue.ToArgb, bmp.GetPixel(CInt(Box.X + 2), CInt(Box.Y + 2)).ToArgb)
            Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(CInt(Box.X + Box.Width / 2), CInt(Box.Y + Box.Height / 2)).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub Text_effects_keep_their_font_style_when_opened_again()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        ' FontString is shared module state. It is set before the window opens, and after Apply it
        ' must be unchanged, font style included.
        TextEffectsPreview.FontString = "DejaVu Sans,48,Bold"
        AnswerDialogs(Sub() Invoke(f, "btnTextEffects_Click"),
                      Sub(d)
                          CType(d, frmTextEffects).tbInputText.Text = "Maat"
                          Invoke(d, "btnApply_Click")
                      End Sub)
        Assert.Equal("DejaVu Sans,48,Bold", TextEffectsPreview.FontString)
    End Sub

    <Fact>
    Public Sub A_group_of_two_signs_joined_by_a_single_plus_is_refused()
        MainForm()
        Dim Item As structTextItem
        Using bmp As New Bitmap(100, 100), g As Graphics = Graphics.FromImage(bmp)
            ' Item is assigned inside the lambda. The refusal opens a message box, which
            ' AnswerDialogs closes and whose text it collects.
            Dim Messages As List(Of String) = AnswerDialogs(Sub() Item = CreateGlyphGroupLeftToRight(g, "G17+N35", 14), Nothing)
            Assert.Contains(Messages, Function(m) m.StartsWith("E07.01.01"))
        End Using
        ' The returned item keeps Type -1 when the group is refused.
        Assert.Equal(-1, Item.Type)
    End Sub

End Class
