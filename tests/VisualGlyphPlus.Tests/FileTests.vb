Imports System.IO

' Documents and object export/import. The gated buttons stay disabled in the
' test version, so the tests call the handlers' own code: SaveFile, ReadFile and the export and
' import handlers of the main window.
Public Class FileTests

    ''' <summary>A sign, a line with arrow heads, a filled rectangle and a two-line text.</summary>
    Private Shared Function SamplePage() As structObjects()
        ' Each object gets fields the save must carry: turn, mirror and black box for the sign;
        ' end points, heads and dash style for the line; brush and layer for the shape; two lines
        ' of text and a font for the text.
        Dim sign As structObjects = NewObject(1, 100, 120, 30, 40)
        sign.Glyph = &HE000 : sign.FontSize = 22 : sign.Angle = 90 : sign.Mirror = True : sign.BlackBox = New RectangleF(3, 5, 30, 40)
        Dim line As structObjects = NewObject(202, 50, 300, 200, 10)
        line.Text1 = "50,300;250,310" : line.Text2 = "LR,8,6" : line.DashStyle = 1
        Dim shape As structObjects = NewObject(300, 60, 400, 150, 80)
        shape.ActiveBrush = 0 : shape.Layer = 1
        Dim text As structObjects = NewObject(100, 300, 500, 200, 60)
        text.Text1 = "VisualGlyph" & vbCrLf & "Text" : text.Text2 = "Arial" : text.Text3 = "True" : text.FontSize = 11 : text.FontStyle = "Bold"
        Return {sign, line, shape, text}
    End Function

    Private Shared Sub AssertSameObject(expected As structObjects, actual As structObjects, Optional dx As Single = 0, Optional dy As Single = 0)
        Assert.Equal(expected.Type, actual.Type)
        Assert.Equal(expected.State, actual.State)
        ' The three text fields are split on commas and semicolons. The part counts must match,
        ' numeric parts may differ by 0.01, and all other parts must match exactly.
        For Each pair In {({expected.Text1, actual.Text1}), ({expected.Text2, actual.Text2}), ({expected.Text3, actual.Text3})}
            Dim e() As String = pair(0).Split(","c, ";"c), a() As String = pair(1).Split(","c, ";"c)
            Assert.Equal(e.Length, a.Length)
            For i As Integer = 0 To e.Length - 1
                ' If an expected part is numeric but the actual one is not, CSng throws and the
                ' comparison fails.
                If IsNumeric(e(i)) Then Assert.InRange(CSng(a(i)), CSng(e(i)) - 0.01F, CSng(e(i)) + 0.01F) Else Assert.Equal(e(i), a(i))
            Next
        Next
        Assert.Equal(expected.BorderColor, actual.BorderColor) : Assert.Equal(expected.BackColor, actual.BackColor)
        Assert.Equal(expected.FontSize, actual.FontSize) : Assert.Equal(expected.FontStyle, actual.FontStyle)
        Assert.Equal(expected.DashStyle, actual.DashStyle) : Assert.Equal(expected.iFontName, actual.iFontName)
        Assert.Equal(expected.Glyph, actual.Glyph) : Assert.Equal(expected.Angle, actual.Angle)
        Assert.Equal(expected.Mirror, actual.Mirror) : Assert.Equal(expected.ActiveBrush, actual.ActiveBrush) : Assert.Equal(expected.Layer, actual.Layer)
        Assert.InRange(actual.LineWidth, expected.LineWidth - 0.01F, expected.LineWidth + 0.01F)
        ' Places are compared after subtracting dx and dy from the expected ones, while widths and
        ' heights are compared as they are. With both at 0, the objects must stand where they
        ' were.
        Dim ev() As Single = {expected.GlyphPosition.X - dx, expected.GlyphPosition.Y - dy, expected.BoundingRectangle.X - dx, expected.BoundingRectangle.Y - dy, expected.BoundingRectangle.Width, expected.BoundingRectangle.Height,
                              expected.BlackBox.X - dx, expected.BlackBox.Y - dy, expected.BlackBox.Width, expected.BlackBox.Height}
        Dim av() As Single = {actual.GlyphPosition.X, actual.GlyphPosition.Y, actual.BoundingRectangle.X, actual.BoundingRectangle.Y, actual.BoundingRectangle.Width, actual.BoundingRectangle.Height,
                              actual.BlackBox.X, actual.BlackBox.Y, actual.BlackBox.Width, actual.BlackBox.Height}
        For i As Integer = 0 To ev.Length - 1
            Assert.InRange(av(i), ev(i) - 0.01F, ev(i) + 0.01F)
        Next
    End Sub

    <Fact>
    Public Sub SaveFile_then_ReadFile_in_a_fresh_document_gives_the_same_objects()
        Dim f As frmVisualGlyph = MainForm()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "vgFileTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, "Page.vgPlus")
        Dim expected() As structObjects = SamplePage()
        ScreenObjects(0).Objects = CType(expected.Clone(), structObjects())

        ' The part of Save As after its dialog.
        UserFilePathes.Name = "Page.vgPlus" : UserFilePathes.Path = dir : UserFilePathes.PathAndFileName = file
        ' The bitmap and vector-glyph subfolders asserted below exist after CreateSubfolders and
        ' SaveFile.
        CreateSubfolders(dir)
        SaveFile(file)
        Assert.True(FileSaved)
        Assert.True(Directory.Exists(Path.Combine(dir, DirName_Bitmaps)) AndAlso Directory.Exists(Path.Combine(dir, DirName_VectorGlyphs)))
        Assert.StartsWith("*", IO.File.ReadAllText(file))

        ' New clears the page, so the read below has to bring back every object.
        Invoke(f, "btnNew_Click")
        Assert.Null(ScreenObjects(0).Objects)

        f.ReadFile(file)
        ' ReadNewFile keeps the path in the form Path\Name.
        Assert.Equal(dir & "\Page.vgPlus", UserFilePathes.PathAndFileName)
        Assert.Equal(expected.Length, ScreenObjects(0).Objects.Length)
        For i As Integer = 0 To expected.Length - 1
            AssertSameObject(expected(i), ScreenObjects(0).Objects(i))
        Next
    End Sub

    <Fact>
    Public Sub Notes_are_a_text_file_beside_the_document_and_ask_for_a_saved_one()
        Dim f As frmVisualGlyph = MainForm()
        ' A folder with a unique name holds only the document and what Notes adds to it.
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "vgNotes_" & Guid.NewGuid().ToString("N"))).FullName
        Dim file As String = Path.Combine(dir, "Page.vgPlus")
        ScreenObjects(0).Objects = SamplePage()
        UserFilePathes.PathAndFileName = file
        SaveFile(file)
        Invoke(f, "btnNew_Click")

        ' With no saved file after New, Notes answers with message M02.17.01 instead of opening
        ' notes.
        Dim messages As List(Of String) = AnswerDialogs(Sub() Invoke(f, "btnNotes_Click"), Nothing)
        Assert.Contains(messages, Function(m) m.Contains("M02.17.01"))

        f.ReadFile(file)
        AnswerDialogs(Sub() Invoke(f, "btnNotes_Click"), Nothing)
        ' After the document is read back, Notes leaves Page.txt, the document's name with .txt,
        ' as the only other file in its folder.
        Assert.Equal({"Page.txt", "Page.vgPlus"}, Directory.GetFiles(dir).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub Selected_objects_go_to_a_vgObjects_file_and_the_clipboard_and_come_back_by_import()
        Dim f As frmVisualGlyph = MainForm()
        Dim page() As structObjects = SamplePage()
        Dim file As String = Path.Combine(Path.GetTempPath(), "vgFileTests_" & Guid.NewGuid().ToString("N") & ".vgObjects")
        Dim frame As New RectangleF(40, 290, 300, 200)
        ' The same export and import check runs once through a .vgObjects file and once through
        ' the clipboard.
        For Each route In {({"btnExportImportSave_Click", "btnFileImport_Click"}), ({"btnClipboardExport_Click", "btnClipboardImport_Click"})}
            ScreenObjects(0).Objects = CType(page.Clone(), structObjects())
            SelectedObjects.Pointer = {1, 2}
            ' The line and the shape are selected, with (40,290,300,200) as the selection frame.
            DragObjects(0).Objects(1).State = 0 : DragObjects(0).Objects(1).Rectangle = frame
            AnswerDialogs(Sub() Invoke(f, route(0)), Nothing, file)
            ScreenObjects(0).Objects = Nothing
            ' The page is emptied and the cursor put at (500,700) before the import.
            DragObjects(0).Objects(0).Rectangle.Location = New PointF(500, 700)

            AnswerDialogs(Sub() Invoke(f, route(1)), Nothing, file)
            ' Import places the objects as Paste does: their frame's corner at the cursor,
            ' selected with their frame, as one undo step.
            Assert.Equal(2, ScreenObjects(0).Objects.Length)
            Assert.Equal({0, 1}, SelectedObjects.Pointer)
            Assert.Equal(0, DragObjects(0).Objects(1).State)
            Assert.True(DragObjects(0).Objects(1).Rectangle.Contains(ScreenObjects(0).Objects(1).BoundingRectangle))
            Assert.False(FileSaved)
            Dim line As structObjects = page(1)
            line.Text1 = "510,710;710,720"
            ' Each object moves by the cursor minus the frame corner, (460,410), so the line's
            ' 50,300;250,310 becomes 510,710;710,720.
            AssertSameObject(line, ScreenObjects(0).Objects(0), frame.X - 500, frame.Y - 700)
            AssertSameObject(page(2), ScreenObjects(0).Objects(1), frame.X - 500, frame.Y - 700)
            ' One undo marks both imported objects as deleted.
            Invoke(f, "btnUndo_Click")
            Assert.Equal({-1, -1}, {ScreenObjects(0).Objects(0).State, ScreenObjects(0).Objects(1).State})
        Next
        ' After the clipboard pass, the clipboard holds the export text, which begins with
        ' #VisualGlyph=.
        Assert.StartsWith("#VisualGlyph=", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub Records_that_do_not_convert_are_not_imported()
        Dim f As frmVisualGlyph = MainForm()
        ScreenObjects(0).Objects = Nothing
        ' The clipboard text has the header, but its records do not convert.
        Clipboard.SetText("#VisualGlyph=x¬y¬z¬")
        Invoke(f, "btnClipboardImport_Click")
        Assert.Null(ScreenObjects(0).Objects)
    End Sub

    <Fact>
    Public Sub A_file_that_is_no_document_is_refused_and_leaves_a_new_document()
        Dim f As frmVisualGlyph = MainForm()
        Dim file As String = Path.Combine(Path.GetTempPath(), "vgFileTests_" & Guid.NewGuid().ToString("N") & ".txt")
        IO.File.WriteAllText(file, "Not a VisualGlyph+ document")
        FileSaved = True

        ' Reading a plain text file raises two messages, one for the missing header and one for no
        ' valid pages.
        Dim messages As List(Of String) = AnswerDialogs(Sub() f.ReadFile(file), Nothing)

        Assert.Contains(messages, Function(m) m.Contains("E01.01.01") AndAlso m.Contains("Header not found"))
        Assert.Contains(messages, Function(m) m.Contains("E02.28.01") AndAlso m.Contains("Invalid or no pages"))
        ' The failed read leaves a new document: no path, no objects and the bare window title.
        Assert.Equal("", UserFilePathes.PathAndFileName)
        Assert.Null(ScreenObjects(0).Objects)
        Assert.Equal("VisualGlyph+", f.Text)
    End Sub

    <Fact>
    Public Sub Printer_and_start_settings_with_fractions_are_read_back_in_a_comma_culture()
        Dim f As frmVisualGlyph = MainForm()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "vgFileTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, "Page.vgPlus")
        Dim Keep As structPrinterProperties = PrinterProperties
        ScreenObjects(0).Objects = Nothing
        UserFilePathes.Name = "Page.vgPlus" : UserFilePathes.Path = dir : UserFilePathes.PathAndFileName = file
        CreateSubfolders(dir)
        ' Saving and reading run in de-DE, where the decimals would be written with a comma. The
        ' read must give the fractional values back without any message.
        InCulture("de-DE", Sub()
                               PrinterProperties.Zoom = 87.5D : PrinterProperties.ShiftLeft = 2.5D : PrinterProperties.Duplex = True
                               ZoomFactor = 1.25F
                               SaveFile(file)
                               ' The values are reset between the save and the read, so the
                               ' asserts show they came from the file.
                               PrinterProperties.Zoom = 100 : PrinterProperties.ShiftLeft = 0 : PrinterProperties.Duplex = False
                               Assert.Empty(AnswerDialogs(Sub() f.ReadFile(file), Nothing))
                           End Sub)
        Try
            Assert.Equal(87.5D, PrinterProperties.Zoom)
            Assert.Equal(2.5D, PrinterProperties.ShiftLeft)
            Assert.True(PrinterProperties.Duplex)
            ' The zoom factor 1.25 is saved and comes back as a start parameter.
            Assert.Equal(1.25D, StartParameters.frmVisualGlyph_Zoomfactor)
        Finally
            ' The printer settings are restored and the zoom set back to 100%, so later tests
            ' start unchanged.
            PrinterProperties = Keep
            Invoke(f, "btnZoom100_Click")
        End Try
    End Sub

End Class
