Imports System.IO

' Options, page format, SVG export, clipboard, activation and admin. The
' gated buttons stay disabled in the test version, so those tests call the handlers' own code.
Public Class DialogTests

    <Fact>
    Public Sub Options_are_written_to_the_program_and_the_registry_and_shown_again()
        Dim f As frmVisualGlyph = MainForm()
        Dim shown As Decimal
        ' The callback gets the dialog the click opens. Apply stores cursor width 9 and sign
        ' spacing 33, and Cancel then closes the dialog.
        AnswerDialogs(Sub() Invoke(f, "btnOptions_Click"), Sub(dlg)
                                                                Dim o As frmOptions = CType(dlg, frmOptions)
                                                                o.nudCursorWidth.Value = 9 : o.tbSignSpacing.Value = 33
                                                                o.btnApplyScreenOptions.PerformClick()
                                                                o.btnCancelScreenOptions.PerformClick()
                                                            End Sub)
        Assert.Equal(9, modObjects.Options.CursorWidth)
        Assert.Equal(33, modObjects.Options.SignSpace)
        ' The registry keeps the spacing as the text 33.
        Assert.Equal("33", ReadFromRegistry(regKeySignSpace))
        ' Opening the dialog again must show the stored width 9.
        AnswerDialogs(Sub() Invoke(f, "btnOptions_Click"), Sub(dlg)
                                                                shown = CType(dlg, frmOptions).nudCursorWidth.Value
                                                                CType(dlg, frmOptions).btnCancelScreenOptions.PerformClick()
                                                            End Sub)
        Assert.Equal(9D, shown)
    End Sub

    <Fact>
    Public Sub Autosave_timer_saves_nothing_in_the_test_version()
        Dim f As frmVisualGlyph = MainForm()
        Dim KeepPath As String = UserFilePathes.PathAndFileName
        Dim file As String = Path.Combine(Path.GetTempPath(), "vgAutosave_" & Guid.NewGuid().ToString("N") & ".vgPlus")
        Try
            ' The document path points at a file that does not exist yet, and FileSaved is
            ' cleared. The tick is then checked both for a written file and for a set flag.
            UserFilePathes.PathAndFileName = file
            FileSaved = False
            Invoke(f, "vgTimer_Tick")
            Assert.False(IO.File.Exists(file))
            Assert.False(FileSaved)
        Finally
            UserFilePathes.PathAndFileName = KeepPath
            FileSaved = True
        End Try
    End Sub

    <Fact>
    Public Sub Page_format_landscape_turns_the_page()
        Dim f As frmVisualGlyph = MainForm()
        ' Landscape is applied first and checked by a page wider than it is high. A4 is applied
        ' last, so the page ends upright with Format A4.
        For Each pageFormat In {"rectA4Landscape_Click", "rectA4_Click"}
            AnswerDialogs(Sub() Invoke(f, "btnPageFormat_Click"), Sub(dlg)
                                                                       ' The format is chosen through the dialog's own
                                                                       ' click handler, then applied, and then the dialog
                                                                       ' is closed.
                                                                       Invoke(dlg, pageFormat)
                                                                       CType(dlg, frmPageFormat).btnApplyPageFormat.PerformClick()
                                                                       CType(dlg, frmPageFormat).btnCancelPageFormat.PerformClick()
                                                                   End Sub)
            If pageFormat = "rectA4Landscape_Click" Then
                Assert.Equal("A4Landscape", modPageFormat.Page.Format)
                Assert.True(pbDraw(0).Width > pbDraw(0).Height)
            End If
        Next
        Assert.Equal("A4", modPageFormat.Page.Format)
    End Sub

    <Fact>
    Public Sub SVG_export_writes_the_selected_signs_as_paths_that_fill_their_box()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        ' G17/N35 types two signs, hence two path elements.
        SignsTests.TypeCodes(f, "G17/N35")
        Dim file As String = Path.Combine(Path.GetTempPath(), "vgDialogTests_" & Guid.NewGuid().ToString("N") & ".svg")
        AnswerDialogs(Sub() Invoke(f, "btnExportSVG_Click"), Sub(dlg) CType(dlg, frmExportSVG).btnFilled.PerformClick(), file)
        ' A browser draws only an svg element of the SVG namespace.
        Dim svg As XElement = XElement.Load(file)
        Assert.Equal("{http://www.w3.org/2000/svg}svg", svg.Name.ToString())
        Dim paths As List(Of XElement) = svg.Elements("{http://www.w3.org/2000/svg}path").ToList()
        Assert.Equal(2, paths.Count)
        ' The signs reach the right and lower edges of the viewBox (the frame is their bounds).
        Dim box() As Single = svg.Attribute("viewBox").Value.Split(" "c).Select(Function(v) CSng(v)).ToArray()
        ' The regex takes every signed x,y pair with a decimal point from the d attribute of each
        ' path.
        Dim points = paths.SelectMany(Function(p) Text.RegularExpressions.Regex.Matches(p.Attribute("d").Value, "(-?[\d.]+),(-?[\d.]+)").Cast(Of Text.RegularExpressions.Match)())
        Assert.InRange(points.Max(Function(m) CSng(m.Groups(1).Value)), box(2) * 0.95F, box(2) + 1)
        Assert.InRange(points.Max(Function(m) CSng(m.Groups(2).Value)), box(3) * 0.95F, box(3) + 1)
    End Sub

    <Fact>
    Public Sub Clipboard_buttons_put_a_bitmap_and_the_emf_file_of_the_selection_on_the_clipboard()
        Dim f As frmVisualGlyph = MainForm()
        ' With the first sign selected, the bitmap button must leave an image on the clipboard.
        ' The Word button must leave a file drop list whose first entry is an existing
        ' vgClipboard.emf.
        TwoSignsWithTheFirstSelected()
        Invoke(f, "btnClipBoardBitmap_Click")
        Assert.True(Clipboard.ContainsImage())
        Invoke(f, "btnClipBoardToWord_Click")
        Dim files As Specialized.StringCollection = Clipboard.GetFileDropList()
        Assert.EndsWith("vgClipboard.emf", files(0))
        Assert.True(IO.File.Exists(files(0)))
    End Sub

    <Fact>
    Public Sub Ctrl_Home_asks_the_password_and_a_wrong_one_opens_no_admin_form()
        Dim f As frmVisualGlyph = MainForm()
        Dim asked As New List(Of String)
        ' The keys go through the X server (xdotool), so the program sees Ctrl held down.
        Dim XKey = Sub(args As String)
                       Process.Start("xdotool", args.Replace("@", "--window " & f.Handle.ToInt64())).WaitForExit()
                       For i As Integer = 1 To 10 : Application.DoEvents() : Threading.Thread.Sleep(30) : Next
                   End Sub
        AnswerDialogs(Sub()
                          ' Focus is put in tbInputGlyphFoot before the keys are sent, and Ctrl is
                          ' held by a separate keydown and keyup around Home.
                          f.Activate() : f.tbInputGlyphFoot.Focus()
                          XKey("keydown @ ctrl") : XKey("key @ Home") : XKey("keyup @ ctrl")
                      End Sub,
                      Sub(dlg)
                          asked.Add(dlg.GetType().Name)
                          ' The password box gets a wrong password. Any other dialog is closed but
                          ' still recorded, so the assert below fails if an admin form or anything
                          ' else appears.
                          If TypeOf dlg Is frmInputBox Then
                              CType(dlg, frmInputBox).txtInput.Text = "wrong"
                              CType(dlg, frmInputBox).btnOK.PerformClick()
                          Else
                              dlg.Close()
                          End If
                      End Sub)
        Assert.Equal({"frmInputBox"}, asked)
    End Sub

    <Fact>
    Public Sub Activate_with_a_wrong_code_says_Invalid_Activation_Code_and_stays_a_test_version()
        Dim f As frmVisualGlyph = MainForm()
        ' A wrong 12-digit code must produce exactly one message, Invalid Activation Code, and
        ' leave VisualGlyphActivated False.
        Dim messages As List(Of String) = AnswerDialogs(Sub() f.ActivateVisualGlyph(), Sub(dlg)
                                                                                          Dim a As frmActivate = CType(dlg, frmActivate)
                                                                                          a.txtActivationCode.Text = "123456789012"
                                                                                          a.btnActivate.PerformClick()
                                                                                          a.btnClose.PerformClick()
                                                                                      End Sub)
        Assert.Equal({"Invalid Activation Code"}, messages)
        Assert.False(f.VisualGlyphActivated)
    End Sub

    <Fact>
    Public Sub The_background_colour_preview_shows_the_black_glyph_on_the_colour()
        MainForm()
        Dim GlyphPixels As Integer = 0
        Using d As New frmColor(), bmp As New Bitmap(d.pbPreviewColor.Width, d.pbPreviewColor.Height), g As Graphics = Graphics.FromImage(bmp)
            ' The preview is for the background with red as the colour, painted by its Paint
            ' handler into a bitmap of the box's size.
            d.ForeBackGroundColor = "BackGround" : d.CurrentColor = Color.Red
            Invoke(d, "pbPreviewColor_Paint", New PaintEventArgs(g, New Rectangle(0, 0, bmp.Width, bmp.Height)))
            ' Inside the coloured area, 10 pixels in from each side.
            For x As Integer = 10 To bmp.Width - 11
                For y As Integer = 10 To bmp.Height - 11
                    If bmp.GetPixel(x, y).ToArgb = Color.Black.ToArgb Then GlyphPixels += 1
                Next
            Next
        End Using
        Assert.True(GlyphPixels > 0)
    End Sub

    <Fact>
    Public Sub SVG_export_writes_its_numbers_with_a_point_in_a_comma_culture_and_leaves_out_a_blank_sign()
        Dim f As frmVisualGlyph = SignsTests.NewDocument()
        SignsTests.TypeCodes(f, "G17/N35")
        ' Glyph 32 on the second sign makes it the blank sign, so the export must write only one
        ' path.
        ScreenObjects(0).Objects(1).Glyph = 32
        Dim file As String = Path.Combine(Path.GetTempPath(), "vgDialogTests_" & Guid.NewGuid().ToString("N") & ".svg")
        ' InCulture runs the export under de-DE, whose decimal separator is a comma. Numbers
        ' written with the current culture would then carry commas and fail the checks below.
        InCulture("de-DE", Sub() AnswerDialogs(Sub() Invoke(f, "btnExportSVG_Click"), Sub(dlg) CType(dlg, frmExportSVG).btnFilled.PerformClick(), file))
        Dim svg As XElement = XElement.Load(file)
        Dim paths As List(Of XElement) = svg.Elements("{http://www.w3.org/2000/svg}path").ToList()
        Assert.Equal(1, paths.Count)
        ' Exactly four space-separated values means each viewBox number came out as a single
        ' token.
        Assert.Equal(4, svg.Attribute("viewBox").Value.Split(" "c).Length)
        ' Each token of the path data is a command letter or one x,y pair.
        For Each Token As String In paths(0).Attribute("d").Value.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Matches("^([A-Za-z]|-?[\d.]+(E-?\d+)?,-?[\d.]+(E-?\d+)?)$", Token)
        Next
        ' The stroke-width entry of the style must hold no comma, so its width was written with a
        ' point.
        Assert.DoesNotContain(",", paths(0).Attribute("style").Value.Split(";"c).First(Function(s) s.StartsWith("stroke-width")))
    End Sub

End Class
