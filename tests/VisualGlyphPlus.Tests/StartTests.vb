Imports System.IO

' The start and help: the main window as My.MyApplication opens it, the sign
' definitions Load reads, and the help file F1 opens.
Public Class StartTests

    <Fact>
    Public Sub Start_opens_the_test_version_on_an_empty_A4_page_with_the_red_cursor()
        ' MainForm records TitleAtStart and PagesAtStart on the window's first show. These checks
        ' therefore see what Load set, even if earlier tests changed the window since.
        Dim f As frmVisualGlyph = MainForm()

        Assert.Equal("VisualGlyph+ (Test Version)", TitleAtStart)
        Assert.False(f.btnSave.Enabled)
        Assert.Equal(New SizeF(210, 297), PageSizeMM)
        Assert.Equal(1, PagesAtStart)
        With DragObjects(pbDrawIndex).Objects(0)
            Assert.Equal(vgSet, .State)
            Assert.Equal(Color.Red.ToArgb, .BackColor)
            Assert.Equal(CSng(Options.CursorWidth), .Rectangle.Width)
        End With
        Assert.Equal(8, DragObjects(1).Objects.Length)
        Assert.Equal("vgPlus01", getFontName(1))
    End Sub

    <Fact>
    Public Sub Without_vgGlyphDefinitions_the_reader_returns_the_message_instead_of_OK()
        MainForm()
        Dim KeepPath As String = AppPath
        Try
            ' AppPath is module state. Pointing it at a new, empty temporary folder makes the
            ' definitions file absent for the reader.
            AppPath = Path.Combine(Path.GetTempPath(), "vgStartTests_" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(AppPath)
            Dim sMessage As String = ReadGlyphDefinitions()
            Assert.NotEqual("OK", sMessage)
            Assert.Contains("vgGlyphDefinitions.txt> not found", sMessage)
        Finally
            AppPath = KeepPath
            ' Reading again after restoring AppPath reloads the definitions for later tests and
            ' confirms the reader recovers.
            Assert.Equal("OK", ReadGlyphDefinitions())
        End Try
    End Sub

    <Fact>
    Public Sub Help_file_beside_the_program_has_every_HelpTOC_topic()
        ' The help file is read from the folder of the program's assembly, with CodeBase turned
        ' into a local path. Every HelpTOC name must appear there as an id attribute.
        Dim sHelp As String = File.ReadAllText(Path.Combine(Path.GetDirectoryName(New Uri(GetType(frmVisualGlyph).Assembly.CodeBase).LocalPath), frmVisualGlyph.HelpFileName))
        For Each Topic As String In [Enum].GetNames(GetType(HelpTOC))
            Assert.Contains("id=""" & Topic & """", sHelp)
        Next
    End Sub

End Class
