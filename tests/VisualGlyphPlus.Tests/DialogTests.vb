Imports System.IO
Imports System.Reflection

''' <summary>Shared by DialogTests and PrintTests: the main window and answering its modal windows.</summary>
Friend Module DialogTestHelpers

    Friend Function MainForm() As frmVisualGlyph
        ' The program works on the default instance (My.Forms.frmVisualGlyph).
        Dim MyProject As Type = GetType(frmVisualGlyph).Assembly.GetType("VisualGlyphPlus.My.MyProject")
        Dim Forms As Object = MyProject.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Dim f As frmVisualGlyph = CType(Forms.GetType().GetProperty("frmVisualGlyph").GetValue(Forms), frmVisualGlyph)
        If Not f.Visible Then f.Show()
        Application.DoEvents()
        Return f
    End Function

    Friend Sub Invoke(f As Object, Handler As String)
        f.GetType().GetMethod(Handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>Runs action. Every modal window it opens is handed once to answer (from the message
    ''' loop, so the answer may open further windows); file dialogs get FileName and OK; message
    ''' boxes are closed and their texts returned.</summary>
    Friend Function AnswerDialogs(action As Action, answer As Action(Of Form), Optional FileName As String = "") As List(Of String)
        Dim Texts As New List(Of String), Seen As New HashSet(Of Form), Failure As Exception = Nothing
        Dim main As Form = MainForm()
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each dlg As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If dlg Is main OrElse Not dlg.Visible OrElse Not dlg.Modal Then Continue For
                                   Dim fi As FieldInfo = dlg.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                   If fi IsNot Nothing Then
                                       Texts.Add(CStr(fi.GetValue(dlg)))
                                       dlg.DialogResult = DialogResult.Cancel
                                   ElseIf dlg.GetType().Namespace = "System.Windows.Forms" AndAlso TypeOf dlg IsNot PrintPreviewDialog Then
                                       FindControl(dlg, Function(c) TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                                       CType(FindControl(dlg, Function(c) TypeOf c Is Button AndAlso (c.Text.Contains("Save") OrElse c.Text.Contains("Open"))), Button).PerformClick()
                                   ElseIf Seen.Add(dlg) Then
                                       Dim d As Form = dlg
                                       d.BeginInvoke(Sub()
                                                         Try
                                                             answer(d)
                                                         Catch ex As Exception
                                                             Failure = ex : d.Close()
                                                         End Try
                                                     End Sub)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        If Failure IsNot Nothing Then Throw New Exception("Answering a dialog failed", Failure)
        Return Texts
    End Function

    Friend Function FindControl(parent As Control, match As Func(Of Control, Boolean)) As Control
        For Each c As Control In parent.Controls
            If match(c) Then Return c
            Dim inner As Control = FindControl(c, match)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Friend Function NewObject(Type As Integer, x As Single, y As Single, w As Single, h As Single) As structObjects
        Dim o As New structObjects With {.Type = Type, .Text1 = "", .Text2 = "", .Text3 = "", .FontStyle = "",
            .BorderColor = Color.Black.ToArgb, .BackColor = Color.Black.ToArgb, .LineWidth = 3, .ActiveBrush = 0, .iFontName = 1}
        o.BlackBox = New RectangleF(x, y, w, h) : o.BoundingRectangle = o.BlackBox : o.GlyphPosition = New PointF(x, y)
        Return o
    End Function

    ''' <summary>Two signs (type 1 font sign, type 2 drawn as contours) on the first page, at 100,120
    ''' and at 100,600; the first is selected with its frame.</summary>
    Friend Sub TwoSignsWithTheFirstSelected(Optional SignType As Integer = 1)
        Dim signs(1) As structObjects
        For i As Integer = 0 To 1
            signs(i) = NewObject(SignType, 100, 120 + 480 * i, 40, 50)
            signs(i).Glyph = &HE000 : signs(i).FontSize = 40
        Next
        ScreenObjects(0).Objects = signs
        ScreenObjects(0).iCurrentObject = 1
        pbDrawIndex = 0
        SelectedObjects.Pointer = {0}
        DragObjects(0).Objects(1).State = 0 : DragObjects(0).Objects(1).Rectangle = New RectangleF(90, 110, 70, 80)
    End Sub

End Module

' Options (29), page format (21), SVG export (26), clipboard (24), activation and admin (31). The
' gated buttons stay disabled in the test version, so those tests call the handlers' own code.
Public Class DialogTests

    <Fact>
    Public Sub Options_are_written_to_the_program_and_the_registry_and_shown_again()
        Dim f As frmVisualGlyph = MainForm()
        Dim shown As Decimal
        AnswerDialogs(Sub() Invoke(f, "btnOptions_Click"), Sub(dlg)
                                                                Dim o As frmOptions = CType(dlg, frmOptions)
                                                                o.nudCursorWidth.Value = 9 : o.tbSignSpacing.Value = 33
                                                                o.btnApplyScreenOptions.PerformClick()
                                                                o.btnCancelScreenOptions.PerformClick()
                                                            End Sub)
        Assert.Equal(9, modObjects.Options.CursorWidth)
        Assert.Equal(33, modObjects.Options.SignSpace)
        Assert.Equal("33", ReadFromRegistry(regKeySignSpace))
        AnswerDialogs(Sub() Invoke(f, "btnOptions_Click"), Sub(dlg)
                                                                shown = CType(dlg, frmOptions).nudCursorWidth.Value
                                                                CType(dlg, frmOptions).btnCancelScreenOptions.PerformClick()
                                                            End Sub)
        Assert.Equal(9D, shown)
    End Sub

    <Fact>
    Public Sub Page_format_landscape_turns_the_page()
        Dim f As frmVisualGlyph = MainForm()
        For Each pageFormat In {"rectA4Landscape_Click", "rectA4_Click"}
            AnswerDialogs(Sub() Invoke(f, "btnPageFormat_Click"), Sub(dlg)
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
    Public Sub SVG_export_writes_the_selected_sign_as_a_path()
        Dim f As frmVisualGlyph = MainForm()
        TwoSignsWithTheFirstSelected()
        Dim file As String = Path.Combine(Path.GetTempPath(), "vgDialogTests_" & Guid.NewGuid().ToString("N") & ".svg")
        AnswerDialogs(Sub() Invoke(f, "btnExportSVG_Click"), Sub(dlg) CType(dlg, frmExportSVG).btnFilled.PerformClick(), file)
        Dim svg As String = IO.File.ReadAllText(file)
        Assert.Contains("<svg", svg)
        Assert.Contains("<path", svg)
    End Sub

    <Fact>
    Public Sub Clipboard_buttons_put_a_bitmap_and_the_emf_file_of_the_selection_on_the_clipboard()
        Dim f As frmVisualGlyph = MainForm()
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
                          f.Activate() : f.tbInputGlyphFoot.Focus()
                          XKey("keydown @ ctrl") : XKey("key @ Home") : XKey("keyup @ ctrl")
                      End Sub,
                      Sub(dlg)
                          asked.Add(dlg.GetType().Name)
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
        Dim messages As List(Of String) = AnswerDialogs(Sub() f.ActivateVisualGlyph(), Sub(dlg)
                                                                                          Dim a As frmActivate = CType(dlg, frmActivate)
                                                                                          a.txtActivationCode.Text = "123456789012"
                                                                                          a.btnActivate.PerformClick()
                                                                                          a.btnClose.PerformClick()
                                                                                      End Sub)
        Assert.Equal({"Invalid Activation Code"}, messages)
        Assert.False(f.VisualGlyphActivated)
    End Sub

End Class
