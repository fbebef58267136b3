' Provides a color picker for the page background or the glyph foreground. The caller sets
' CurrentColor and ForeBackGroundColor, shows the form, then reads Cancel and CurrentColor once it
' hides. Load copies CurrentColor onto the alpha, red, green, blue and gray track bars. Each user
' scroll rebuilds CurrentColor from the bars and repaints the preview box, which draws a sample
' glyph against the chosen colors. Option Compare Text makes the "ForeGround"/"BackGround" matches
' case-insensitive.
Option Compare Text

Public Class frmColor

    ''' <summary>
    ''' Starts True, so a form that hides without Apply being clicked reads as cancelled.
    ''' </summary>
    Public Cancel As Boolean = True
    Public CurrentColor As Color
    Public ForeBackGroundColor As String

    Private Sub frmColor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load

        ' An unset mode falls back to background, so the preview paint always hits one of its two
        ' cases.
        If (ForeBackGroundColor = "") Then ForeBackGroundColor = "BackGround"
        setColor(CurrentColor)

    End Sub

    ''' <summary>
    ''' F1 opens help page 1 and F3 passes this form to FormToClipboard.
    ''' </summary>
    Private Sub frmColor_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case Keys.F3
                FormToClipboard(Me)
        End Select

    End Sub

    ''' <summary>
    ''' Loads a color into the controls without raising Scroll, so CurrentColor itself is not
    ''' rebuilt here.
    ''' </summary>
    Private Sub setColor(Color As Color)

        ' Alpha below the bar's minimum is raised to that minimum, because assigning an
        ' out-of-range Value to a TrackBar throws.
        If (Color.A < tbSolidBrushAlpha.Minimum) Then
            tbSolidBrushAlpha.Value = tbSolidBrushAlpha.Minimum
        Else
            tbSolidBrushAlpha.Value = Color.A
        End If

        tbSolidBrushRed.Value = Color.R
        tbSolidBrushGreen.Value = Color.G
        tbSolidBrushBlue.Value = Color.B

        ' Gray here is the plain mean. For pure red, (255+0+0)/3 gives 85.
        Dim Gray As Integer = CInt((CInt(Color.R) + CInt(Color.G) + CInt(Color.B)) / 3)

        tbSolidBrushGray.Value = Gray
        lblSolidBrushGray.Text = Gray.ToString

        lblSolidBrushAlpha.Text = "Alpha: " + Color.A.ToString
        lblSolidBrushRed.Text = "Red: " + Color.R.ToString
        lblSolidBrushGreen.Text = "Green: " + Color.G.ToString
        lblSolidBrushBlue.Text = "Blue: " + Color.B.ToString

    End Sub

    ''' <summary>
    ''' Hides rather than closes, so the caller can still read CurrentColor. It also marks the
    ''' document as changed.
    ''' </summary>
    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click

        Cancel = False
        Visible = False
        FileSaved = False

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Cancel = True
        Visible = False

    End Sub

#Region "Solid Brush Color Changes"

    Private Sub tbSolidBrushAlpha_Scroll(sender As Object, e As EventArgs) Handles tbSolidBrushAlpha.Scroll

        lblSolidBrushAlpha.Text = "Alpha: " + CStr(tbSolidBrushAlpha.Value)
        setSolidBrushColor()
        pbPreviewColor.Invalidate()

    End Sub

    Private Sub tbSolidBrushRed_Scroll(sender As Object, e As EventArgs) Handles tbSolidBrushRed.Scroll

        lblSolidBrushRed.Text = "Red: " + CStr(tbSolidBrushRed.Value)
        setSolidBrushColor()
        pbPreviewColor.Invalidate()

    End Sub

    Private Sub tbSolidBrushGreen_Scroll(sender As Object, e As EventArgs) Handles tbSolidBrushGreen.Scroll

        lblSolidBrushGreen.Text = "Green: " + CStr(tbSolidBrushGreen.Value)
        setSolidBrushColor()
        pbPreviewColor.Invalidate()

    End Sub

    Private Sub tbSolidBrushBlue_Scroll(sender As Object, e As EventArgs) Handles tbSolidBrushBlue.Scroll

        lblSolidBrushBlue.Text = "Blue: " + CStr(tbSolidBrushBlue.Value)
        setSolidBrushColor()
        pbPreviewColor.Invalidate()

    End Sub

    Private Sub btnColorDialog_Click(sender As Object, e As EventArgs) Handles btnColorDialog.Click

        ' The ShowDialog result is cast to Integer and compared with DialogResult.OK.
        Dim Dialog As Integer = CInt(cd.ShowDialog())

        If Dialog = DialogResult.OK Then

            CurrentColor = cd.Color

            ' Alpha is reset to fully opaque whenever a dialog color is accepted.
            tbSolidBrushAlpha.Value = 255
            tbSolidBrushRed.Value = CurrentColor.R
            tbSolidBrushGreen.Value = CurrentColor.G
            tbSolidBrushBlue.Value = CurrentColor.B

            lblSolidBrushAlpha.Text = "Alpha: " + CStr(tbSolidBrushAlpha.Value)
            lblSolidBrushRed.Text = "Red: " + CurrentColor.R.ToString
            lblSolidBrushGreen.Text = "Green: " + CurrentColor.G.ToString
            lblSolidBrushBlue.Text = "Blue: " + CurrentColor.B.ToString

            Dim Gray As Integer = CInt((CInt(CurrentColor.R) + CInt(CurrentColor.G) + CInt(CurrentColor.B)) / 3)
            tbSolidBrushGray.Value = Gray
            lblSolidBrushGray.Text = Gray.ToString

            pbPreviewColor.Invalidate()

        End If

    End Sub

    ''' <summary>
    ''' Collapses red, green and blue onto the gray value and keeps the current alpha. Setting the
    ''' RGB bars in code raises no Scroll event, so this does not loop back into setSolidBrushColor.
    ''' </summary>
    Private Sub tbSolidBrushGray_Scroll(sender As Object, e As EventArgs) Handles tbSolidBrushGray.Scroll

        Dim Alpha As Integer = tbSolidBrushAlpha.Value
        Dim Gray As Integer = tbSolidBrushGray.Value

        tbSolidBrushGray.Value = Gray
        lblSolidBrushGray.Text = Gray.ToString
        CurrentColor = Color.FromArgb(Alpha, Gray, Gray, Gray)

        tbSolidBrushRed.Value = Gray
        tbSolidBrushGreen.Value = Gray
        tbSolidBrushBlue.Value = Gray

        lblSolidBrushRed.Text = "Red: " + Gray.ToString
        lblSolidBrushGreen.Text = "Green: " + Gray.ToString
        lblSolidBrushBlue.Text = "Blue: " + Gray.ToString

        pbPreviewColor.Invalidate()

    End Sub

    ''' <summary>
    ''' Shared by the four RGBA scroll handlers. It rebuilds CurrentColor from the bars and then
    ''' moves the gray bar to match.
    ''' </summary>
    Private Sub setSolidBrushColor()

        Dim Alpha As Integer = tbSolidBrushAlpha.Value
        Dim Red As Integer = tbSolidBrushRed.Value
        Dim Green As Integer = tbSolidBrushGreen.Value
        Dim Blue As Integer = tbSolidBrushBlue.Value

        CurrentColor = Color.FromArgb(Alpha, Red, Green, Blue)

        'alternate way to get gray
        'http://en.wikipedia.org/wiki/Grayscale
        Dim Gray As Integer = CInt(0.3 * Red + 0.59 * Green + 0.11 * Blue)
        tbSolidBrushGray.Value = Gray
        lblSolidBrushGray.Text = Gray.ToString

    End Sub

#End Region

    Private Sub pbPreviewColor_Paint(sender As Object, e As PaintEventArgs) _
    Handles pbPreviewColor.Paint

        Dim Offset As Single = 10
        Dim Glyph As String = "a"
        Dim Font As Font
        Dim Brush As Brush
        Dim Page As Brush
        Dim GraphicsObj As Graphics
        Dim Rectangle As RectangleF
        Dim GlyphSize As SizeF
        Dim GlyphPlace As PointF
        GraphicsObj = e.Graphics

        ' The page area is inset 10 pixels from each edge of the preview box.
        Rectangle = New RectangleF(Offset, Offset, pbPreviewColor.Width - (2 * Offset), _
                                   pbPreviewColor.Height - (2 * Offset))

        Font = New Font("vgPlus01", 125, FontStyle.Regular)
        GlyphSize = GraphicsObj.MeasureString(Glyph, Font)
        GraphicsObj.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        ' Centers the measured glyph, then nudges it 2 pixels right and 11 down.
        GlyphPlace = New PointF(pbPreviewColor.Width / 2 - GlyphSize.Width / 2 + 2, _
                                pbPreviewColor.Height / 2 - GlyphSize.Height / 2 + 11)

        Select Case ForeBackGroundColor
            Case "ForeGround"
                ' In foreground mode the sample glyph takes the chosen color over the page color
                ' from modPageFormat.
                Brush = New SolidBrush(CurrentColor)
                Page = New SolidBrush(modPageFormat.Page.Color)
                GraphicsObj.FillRectangle(Page, Rectangle)
                GraphicsObj.DrawString(Glyph, Font, Brush, GlyphPlace)
                Brush.Dispose()
                Page.Dispose()
            Case "BackGround"
                Page = New SolidBrush(CurrentColor)
                GraphicsObj.FillRectangle(Page, Rectangle)
                ' Brushes.Black is a shared system brush, so only the brush created here is
                ' disposed.
                GraphicsObj.DrawString(Glyph, Font, Brushes.Black, GlyphPlace)
                Page.Dispose()
        End Select

        Font.Dispose()

    End Sub

End Class
