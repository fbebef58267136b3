Namespace My

    ' The start: with MyType WindowsForms the compiler writes Sub Main, which runs the main form set here.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            ' No page counter until one is set; under Mono the page is painted while Load runs.
            PageCounter.State = -1
            Me.MainForm = Global.VisualGlyphPlus.frmVisualGlyph
        End Sub

        ' Under Mono, Load runs while the maximized main form is being shown. When Load ends the
        ' program (Application.Exit after E02.27.01 or E02.27.02), showing the disposed form throws.
        Protected Overrides Sub OnRun()
            Try
                MyBase.OnRun()
            Catch ex As ObjectDisposedException When ex.ObjectName = GetType(frmVisualGlyph).FullName
            End Try
        End Sub

    End Class

End Namespace
