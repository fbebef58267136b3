' Exports the current drawing's selection to SVG as either filled or outline shapes, using the
' line width shown in a label that the track bar sets. Each export button first stores LineWidth
' and Style, then calls SelectedObjectsToSvgObjects with the first drag object's rectangle, and
' then hides the form.
Option Strict Off
Option Explicit On

Public Class frmExportSVG

    Public Cancel As Boolean = True


    Private Sub btnFilled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilled.Click
        If (DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).State = True) Then Exit Sub
        Dim b As RectangleF = DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).Rectangle
        Dim r As New RectangleF
        r = b
        ' Option Strict Off lets the label's text convert implicitly into LineWidth.
        LineWidth = lblLineWidth.Text
        Style = "Filled"

        SelectedObjectsToSvgObjects(r)
        Cancel = True
        Me.Visible = False
    End Sub

    Private Sub btnOutline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutline.Click

        If (DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).State = True) Then Exit Sub
        Dim b As RectangleF = DragObjects(modVisualGlyph.pbDrawIndex).Objects(1).Rectangle
        Dim r As New RectangleF
        r = b

        LineWidth = lblLineWidth.Text
        Style = "Outline"
        SelectedObjectsToSvgObjects(r)
        Cancel = True
        Me.Visible = False
    End Sub

    Private Sub tbBackgroundImageAlpha_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBackgroundImageAlpha.Scroll
        ' The label shows tenths: a track bar value of 15 displays 1.5, which the export buttons
        ' then read back as the line width.
        lblLineWidth.Text = tbBackgroundImageAlpha.Value / 10
    End Sub


End Class
