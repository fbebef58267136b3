Imports System.Drawing.Printing
Imports System.Reflection

' Print preview and print, printing a sign group. The printed pages are caught with a
' PreviewPrintController on the program's PrintDocument, so they can be looked at.
Public Class PrintTests

    ''' <summary>True when the page image has dark pixels inside the rectangle given in screen pixels
    ''' of the page (96 per inch; the page image is in hundredths of an inch).</summary>
    Private Shared Function HasInk(page As Image, r As RectangleF) As Boolean
        Dim bmp As New Bitmap(page)
        Dim k As Single = bmp.Width / (page.PhysicalDimension.Width / 100.0F * 96.0F)
        For x As Integer = CInt(r.Left * k) To CInt(r.Right * k)
            For y As Integer = CInt(r.Top * k) To CInt(r.Bottom * k)
                If x < bmp.Width AndAlso y < bmp.Height AndAlso bmp.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    Private Shared Function PreviewPages(ppd As PrintPreviewDialog) As PreviewPageInfo()
        For Each fi As FieldInfo In GetType(PrintPreviewControl).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
            If fi.FieldType Is GetType(PreviewPageInfo()) Then Return CType(fi.GetValue(ppd.PrintPreviewControl), PreviewPageInfo())
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub Preview_draws_the_standard_signs_of_the_page_where_they_stand()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        ' The preview keeps the range of the last print; here the whole document, as at the start.
        PrinterProperties.Range = vgPrintRange.All
        For Each Code As String In {"A1", "G17", "N35"}
            SignsTests.TypeCodes(f, Code)
        Next
        ' A text from the Text tab, dragged into a box; the loop below looks for its ink in that box.
        f.tbInputText.Text = "Text in a box"
        Invoke(f, "btnText_Click")
        CanvasTests.Mouse(f, 200, 300, 500, 400)
        Dim pages() As PreviewPageInfo = Nothing, page As Bitmap = Nothing
        Dim messages As List(Of String) = AnswerDialogs(Sub() Invoke(f, "btnPrintPreview_Click"), Sub(dlg)
                                                                    ' The preview makes its pages when it first paints.
                                                                    For i As Integer = 1 To 50
                                                                        pages = PreviewPages(CType(dlg, PrintPreviewDialog))
                                                                        If pages IsNot Nothing Then Exit For
                                                                        Application.DoEvents() : Threading.Thread.Sleep(50)
                                                                    Next
                                                                    page = New Bitmap(pages(0).Image)
                                                                    dlg.Close()
                                                                End Sub)
        Assert.Empty(messages)
        Assert.Single(pages)
        For Each Sign As structObjects In ScreenObjects(0).Objects
            Assert.True(HasInk(page, Sign.BoundingRectangle))
        Next
        ' Nothing lands near the page corner (the signs stand lower, from about 28 mm).
        Assert.False(HasInk(page, New RectangleF(0, 0, 90, 90)))
    End Sub

    ''' <summary>Print through frmPrint, whose Print button is disabled in the test version: the answer
    ''' stores what that button stores (Range sets the range and copies), then hides the form. The pages of
    ''' the last copy are caught; messages gets what the program said.</summary>
    Private Shared Function PrintedPages(f As frmVisualGlyph, Range As Action(Of frmPrint), ByRef messages As List(Of String)) As PreviewPageInfo()
        Dim pc As New PreviewPrintController
        f.pDoc.PrintController = pc
        Try
            messages = AnswerDialogs(Sub() Invoke(f, "btnPrint_Click"), Sub(dlg)
                                                                 Dim p As frmPrint = CType(dlg, frmPrint)
                                                                 With PrinterProperties
                                                                     .PrinterName = p.cmbPrinter.Text : .Zoom = 100 : .Center = False
                                                                     .PrintPreview = False : .NumberOfCopies = 1 : .DocumentName = "vgPrintTests"
                                                                 End With
                                                                 Range(p)
                                                                 p.Cancel = False : p.Visible = False
                                                             End Sub)
        Finally
            f.pDoc.PrintController = New StandardPrintController
        End Try
        Return pc.GetPreviewPageInfo()
    End Function

    <Fact>
    Public Sub Print_range_selected_prints_only_the_selected_sign()
        Dim f As frmVisualGlyph = MainForm()
        TwoSignsWithTheFirstSelected(2)
        Dim messages As List(Of String) = Nothing
        Dim pages() As PreviewPageInfo = PrintedPages(f, Sub(p) p.rbSelected.Checked = True, messages)
        Assert.Empty(messages)
        Assert.Single(pages)
        Assert.True(HasInk(pages(0).Image, New RectangleF(105, 125, 20, 30)))
        Assert.False(HasInk(pages(0).Image, New RectangleF(105, 605, 20, 30)))
    End Sub

    <Fact>
    Public Sub Two_copies_of_pages_2_to_3_print_both_pages_each_time()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        Invoke(f, "btnAppendPage_Click") : Invoke(f, "btnAppendPage_Click")
        Dim messages As List(Of String) = Nothing
        Dim pages() As PreviewPageInfo = PrintedPages(f, Sub(p)
                                                             p.rbPages.Checked = True
                                                             ' pages 2 to 3, two copies
                                                             With PrinterProperties
                                                                 .NumberOfCopies = 2 : .DoublePage = False
                                                                 .FromPagePointer = get_iArrPagesPointerPrint(2) : .ToPagePointer = get_iArrPagesPointerPrint(3)
                                                                 .iArrPagesPointer = .FromPagePointer : .iLeftRightPage = 0 : .ToLeftRightPage = 0
                                                             End With
                                                         End Sub, messages)
        ' The controller keeps the pages of the last copy; the screen shows page 3.
        Assert.Equal("3", f.tbCurrentPage.Text)
        Assert.Equal(2, pages.Length)
    End Sub

    <Fact>
    Public Sub Print_group_in_the_sign_list_prints_the_signs_of_the_group()
        MainForm()
        Dim h As frmHieroGlyphs = frmHieroGlyphsInstance()
        h.Show()
        ' The sign list swallows its first selection.
        h.tv.SelectedNode = h.tv.Nodes(0).Nodes(0) : h.tv.SelectedNode = h.tv.Nodes(0) : h.tv.SelectedNode = h.tv.Nodes(0).Nodes(0)
        Dim pc As New PreviewPrintController
        h.pDoc.PrintController = pc
        AnswerDialogs(Sub() Invoke(h, "tsbPrint_Click"), Sub(dlg) CType(dlg, frmSelectPrinter).btnPrint.PerformClick())
        h.Close()
        Dim pages() As PreviewPageInfo = pc.GetPreviewPageInfo()
        Assert.Single(pages)
        ' Title and the first row of signs.
        Assert.True(HasInk(pages(0).Image, New RectangleF(40, 120, 700, 100)))
    End Sub

    Private Shared Function frmHieroGlyphsInstance() As frmHieroGlyphs
        Dim MyProject As Type = GetType(frmVisualGlyph).Assembly.GetType("VisualGlyphPlus.My.MyProject")
        Dim Forms As Object = MyProject.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Return CType(Forms.GetType().GetProperty("frmHieroGlyphs").GetValue(Forms), frmHieroGlyphs)
    End Function

End Class
