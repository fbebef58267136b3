''' <summary>
''' Apply and Cancel only set Cancel and hide the form, so the caller reads the public fields after
''' the dialog is gone from view.
''' </summary>
Public Class frmEditVectorGlyph

    Public Cancel As Boolean
    Public Mirror As Boolean
    ''' <summary>
    ''' Held as "alpha,red,green,blue" text. Every value set in this form has alpha 255, e.g.
    ''' "255,255,0,0" for red.
    ''' </summary>
    Public GlyphColor As String
    Public LineWidth As Single
    Public FillOutLine As Boolean
    Public VectorGlyphString As String
    Public FileName As String

    Private Sub frmEditVectorGlyph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' CInt rounds to even on .5, so 2.5 gives 2 and 3.5 gives 4. The result must lie between
        ' the slider's Minimum 1 and Maximum (default 10), otherwise setting Value throws.
        tbVectorGlyphLineWidth.Value = CInt(LineWidth)
        lblVectorGlyphLineWidth.Text = CInt(LineWidth).ToString

        ' Each handler below ends with Invalidate because the Paint handler reads the public
        ' fields directly. Without it the preview keeps the old state until the next repaint.
        picVectorGlyphPreView.Invalidate()

    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        LineWidth = tbVectorGlyphLineWidth.Value

        Cancel = False
        Me.Visible = False

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        Me.Visible = False
    End Sub
    Private Sub tbVectorGlyphLineWidth_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbVectorGlyphLineWidth.Scroll

        ' The slider value is whole, so any fractional LineWidth passed in is lost once the user
        ' moves it.
        LineWidth = tbVectorGlyphLineWidth.Value
        lblVectorGlyphLineWidth.Text = LineWidth.ToString

        picVectorGlyphPreView.Invalidate()

    End Sub

    Private Sub btnVectorGlyphColorBlack_Click(sender As System.Object, e As System.EventArgs) Handles btnVectorGlyphColorBlack.Click

        GlyphColor = "255,0,0,0"

        picVectorGlyphPreView.Invalidate()

    End Sub

    Private Sub btnVectorGlyphColorRed_Click(sender As System.Object, e As System.EventArgs) Handles btnVectorGlyphColorRed.Click

        GlyphColor = "255,255,0,0"

        picVectorGlyphPreView.Invalidate()

    End Sub

    Private Sub btnVectorGlyphAnyColor_Click(sender As System.Object, e As System.EventArgs) Handles btnVectorGlyphAnyColor.Click

        Dim AnyVectorGlyphColor As Color

        ' This button's BackColor holds the last picked color. Before any pick it is LightGray,
        ' giving "255,211,211,211".
        AnyVectorGlyphColor = btnVectorGlyphAnyColor.BackColor

        ' Alpha is forced to 255 whatever the stored color's alpha is.
        GlyphColor = "255," & CStr(AnyVectorGlyphColor.R) & "," & CStr(AnyVectorGlyphColor.G) & "," & CStr(AnyVectorGlyphColor.B)

        picVectorGlyphPreView.Invalidate()

    End Sub

    Private Sub btnVectorGlyphSelectColor_Click(sender As System.Object, e As System.EventArgs) Handles btnVectorGlyphSelectColor.Click


        frmColor.CurrentColor = btnVectorGlyphSelectColor.BackColor
        frmColor.ForeBackGroundColor = "ForeGround"
        frmColor.ShowDialog()

        ' On cancel nothing changes and the preview is not redrawn.
        If frmColor.Cancel = True Then
        Else

            ' Store the pick on the any-color button so a later click on it reapplies this color.
            btnVectorGlyphAnyColor.BackColor = frmColor.CurrentColor

            GlyphColor = ConvertColorToString(frmColor.CurrentColor)

            frmColor.Dispose()

            picVectorGlyphPreView.Invalidate()

        End If

    End Sub

    Private Sub btnVectorGlyphFillOutline_Click(sender As System.Object, e As System.EventArgs) Handles btnVectorGlyphFillOutline.Click

        FillOutLine = True

        picVectorGlyphPreView.Invalidate()

    End Sub

    Private Sub btnVectorGlyphOutline_Click(sender As System.Object, e As System.EventArgs) Handles btnVectorGlyphOutline.Click

        FillOutLine = False

        picVectorGlyphPreView.Invalidate()

    End Sub

    Private Sub btnMirrorVectorGlyphFalse_Click(sender As System.Object, e As System.EventArgs) Handles btnMirrorVectorGlyphFalse.Click

        Mirror = False

        picVectorGlyphPreView.Invalidate()

    End Sub

    Private Sub btnMirrorVectorGlyphTrue_Click(sender As System.Object, e As System.EventArgs) Handles btnMirrorVectorGlyphTrue.Click

        Mirror = True

        picVectorGlyphPreView.Invalidate()

    End Sub

    Private Sub picVectorGlyphPreView_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picVectorGlyphPreView.Paint

        Dim GR As System.Drawing.Graphics

        '' get the graphics object to draw on the picturebox


        GR = e.Graphics


        ''  define overall graphics properties and reset control
        Dim MatchingSingleVectorGlyphProperties As modDrawVectorGlyph.structContourProperties  'an object to remember the properties 
        Dim MatchingSingleVectorGlyphContours() As modDrawVectorGlyph.structContour 'an array for the contours of a special glyph

        Dim VectorGlyphBoundingRect As RectangleF 'generate rectangle RectF to create bounding rectangle

        MatchingSingleVectorGlyphContours = Nothing
        VectorGlyphBoundingRect = modCurveBounds.getBoundingRectangleFromVectorGlyphstring(VectorGlyphString)
        '  get the contours of the current vectorglyph
        MatchingSingleVectorGlyphContours = modDrawVectorGlyph.getContoursFromVectorGlyphString(VectorGlyphString)

        '' draw the contours

        Dim PreviewGlyphWidth As Single = 0
        Dim PreviewGlyphHeight As Single = 0
        Dim scaleResultValue As Single

        ''  height and width of the vectorglyph boundingrectangle
        PreviewGlyphWidth = VectorGlyphBoundingRect.Width
        PreviewGlyphHeight = VectorGlyphBoundingRect.Height


        ' The longer side of the glyph takes 85% of the preview box. A 200x100 glyph in the
        ' 131x132 box gives scale 131/200*0.85 = 0.55675, size 111.35x55.675, placed at X 9.825
        ' and Y 38.16. An empty bounding rectangle divides by zero here, which in Single gives
        ' Infinity, and the sizes become NaN.
        If VectorGlyphBoundingRect.Width >= VectorGlyphBoundingRect.Height Then
            'starting to scale glyph to fit into previewboundsbox (width or height > towards to bounds
            'scale them down or up if needed (calculating factor to decrease 

            scaleResultValue = Me.picVectorGlyphPreView.Width / VectorGlyphBoundingRect.Width * 0.85!


            ''  Define new valued According on Scaling for preview bounds

            PreviewGlyphWidth = PreviewGlyphWidth * scaleResultValue
            PreviewGlyphHeight = PreviewGlyphHeight * scaleResultValue


            ''   end scaling
        Else

            scaleResultValue = Me.picVectorGlyphPreView.Height / VectorGlyphBoundingRect.Height * 0.85!


            ''  Define new valued According on Scaling for preview bounds

            PreviewGlyphWidth = PreviewGlyphWidth * scaleResultValue
            PreviewGlyphHeight = PreviewGlyphHeight * scaleResultValue

        End If
        ''  Scale if the glyphheight is still to high for the preview picture Bounds
        If PreviewGlyphHeight >= Me.picVectorGlyphPreView.Height Then


            scaleResultValue = Me.picVectorGlyphPreView.Height / PreviewGlyphHeight * 0.85!

            ''  Define glyph dimensions according to new Scaling Values of  Preview bounds

            PreviewGlyphWidth = MatchingSingleVectorGlyphProperties.OriginalBoundingRect.Width * scaleResultValue
            PreviewGlyphHeight = MatchingSingleVectorGlyphProperties.OriginalBoundingRect.Height * scaleResultValue
        End If


        ''  the size of the preview boundingrectangle width becomes the measured width
        MatchingSingleVectorGlyphProperties.DestinationBoundingRect.Width = PreviewGlyphWidth
        ''  the size of the preview boundingrectangle height becomes the measured height -> and the boundingrectangle fits once
        MatchingSingleVectorGlyphProperties.DestinationBoundingRect.Height = PreviewGlyphHeight
        ''  x-dimension to the half of the preview picturebox width and minus half of the glyph previewboundingrectangle 
        ''  it is possible to ensure that the glyph will be painted from tthe start-position of the half of the actual width 
        MatchingSingleVectorGlyphProperties.DestinationBoundingRect.X = CSng(Me.picVectorGlyphPreView.Width / 2 - MatchingSingleVectorGlyphProperties.DestinationBoundingRect.Width / 2)
        ''  start-position of the glyph is half of the height of the preview picturebox(onceagain) minus the glyphheight
        MatchingSingleVectorGlyphProperties.DestinationBoundingRect.Y = CSng(Me.picVectorGlyphPreView.Height / 2 - MatchingSingleVectorGlyphProperties.DestinationBoundingRect.Height / 2)
        MatchingSingleVectorGlyphProperties.LineWidth = LineWidth
        MatchingSingleVectorGlyphProperties.GlyphColor = GlyphColor
        MatchingSingleVectorGlyphProperties.FillOutLine = FillOutLine
        MatchingSingleVectorGlyphProperties.Mirror = Mirror
        MatchingSingleVectorGlyphProperties.OriginalBoundingRect = VectorGlyphBoundingRect

        ' e.Graphics is new for every paint, so smoothing must be set on each call.
        GR.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        modDrawVectorGlyph.DrawOrFillVectorGlyphContours(GR, MatchingSingleVectorGlyphContours, MatchingSingleVectorGlyphProperties)

    End Sub

End Class
