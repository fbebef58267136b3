Imports System.Reflection

' The program keeps its state in modules and default form instances, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The main window as the program opens it, and answering its modal windows.</summary>
Friend Module TestProgram

    ''' <summary>The title Load gave the main window, before any test opened a document.</summary>
    Friend TitleAtStart As String
    ''' <summary>The number of pages Load gave, before any test added one.</summary>
    Friend PagesAtStart As Integer

    Friend Function MainForm() As frmVisualGlyph
        ' The program works on the default instance (My.Forms.frmVisualGlyph).
        Dim MyProject As Type = GetType(frmVisualGlyph).Assembly.GetType("VisualGlyphPlus.My.MyProject")
        Dim Forms As Object = MyProject.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Dim f As frmVisualGlyph = CType(Forms.GetType().GetProperty("frmVisualGlyph").GetValue(Forms), frmVisualGlyph)
        If Not f.Visible Then
            f.Show()
            If TitleAtStart Is Nothing Then TitleAtStart = f.Text : PagesAtStart = arrPages.Length
        End If
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Calls a form's own (private) method: a handler with Sender and e, or one without arguments.</summary>
    Friend Function Invoke(f As Object, Name As String, Optional e As EventArgs = Nothing, Optional Sender As Object = Nothing) As Object
        Dim m As MethodInfo = f.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If m.GetParameters().Length = 0 Then Return m.Invoke(f, Nothing)
        Return m.Invoke(f, {Sender, If(e, EventArgs.Empty)})
    End Function

    ''' <summary>Runs action. Every modal window it opens is handed once to answer (from the message
    ''' loop, so the answer may open further windows); without answer it is closed and its title
    ''' returned; file dialogs get FileName and OK; message boxes are closed and their texts returned.</summary>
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
                                   ElseIf answer Is Nothing Then
                                       Texts.Add(dlg.Text)
                                       dlg.DialogResult = DialogResult.Cancel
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

    ''' <summary>Runs act with Name as the culture of numbers, as on a machine set to it.</summary>
    Friend Sub InCulture(Name As String, act As Action)
        Dim Keep As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(Name)
        Try
            act()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Keep
        End Try
    End Sub

End Module
