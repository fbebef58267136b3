Namespace My

    ' The start: with MyType WindowsForms the compiler writes Sub Main, which runs the main form set here.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.VisualGlyphPlus.frmVisualGlyph
        End Sub

    End Class

End Namespace
