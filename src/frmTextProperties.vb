' A dialog for choosing how text is drawn: rotation angle, mirroring, color and centering, with a
' preview of a sample letter. The caller sets the public fields before showing it and reads them
' back afterwards. Every control handler updates a field and invalidates the preview box, whose
' Paint handler redraws from the current field values. Option Compare Text makes string
' comparisons case-insensitive, which affects the CenterText check on load.
Option Compare Text

Public Class frmTextProperties
    ''' <summary>
    ''' Angle in degrees. Stored as Int16, so the trackbar value is narrowed with CShort when it is
    ''' read back.
    ''' </summary>
    Public RotationAngle As Int16
    Public Mirror As Boolean
    Public Color As Color
    Public CenterText As String
    ''' <summary>
    ''' Reads True unless Apply was clicked.
    ''' </summary>
    Public Cancel As Boolean

    Private Sub frmTextProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tmpStr As String

        Color = Color
        RotationAngle = RotationAngle

        ' RotationAngle
        tbEditRotationAngle.Value = RotationAngle
        lblRotationAngle.Text = RotationAngle.ToString

        grbRotationAngle.Text = "Rotation Angle:"

        ' CenterText
        tmpStr = CenterText
        ' Because of Option Compare Text, "true" or "TRUE" also tick the box; any other value,
        ' including Nothing, leaves it unticked.
        Select Case tmpStr
            Case "True"
                chkCenterText.Checked = True
            Case Else
                chkCenterText.Checked = False
        End Select


        ' Set here so that leaving the dialog by any route other than Apply reports a cancel to
        ' the caller.
        Cancel = True

    End Sub
    ''' <summary>
    ''' Only fires while a child control has focus if the form's KeyPreview is enabled.
    ''' </summary>
    Private Sub frmTextProperties_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1 'Help
                frmVisualGlyph.ShowHelp(HelpTOC.VG_TextProperties)
            Case Keys.F3 'Screenshot
                FormToClipboard(Me) 'copies this form to the clipboard
        End Select
    End Sub
    Private Sub btnRotate0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate0.Click
        ' Rotation Angle = 0
        RotationAngle = 0
        lblRotationAngle.Text = RotationAngle.ToString
        grbRotationAngle.Text = "Rotation Angle:"
        pbPreviewText.Invalidate()
    End Sub


    Private Sub btnRotate90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate90.Click
        ' Rotation Angle = 90
        RotationAngle = 90
        lblRotationAngle.Text = RotationAngle.ToString
        grbRotationAngle.Text = "Rotation Angle:"
        pbPreviewText.Invalidate()
    End Sub

    Private Sub btnRotate180_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate180.Click
        ' Rotation Angle = 180
        RotationAngle = 180
        lblRotationAngle.Text = RotationAngle.ToString
        grbRotationAngle.Text = "Rotation Angle:"
        pbPreviewText.Invalidate()
    End Sub

    Private Sub btnRotate270_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate270.Click
        ' Rotation Angle = 270
        RotationAngle = 270
        lblRotationAngle.Text = RotationAngle.ToString
        grbRotationAngle.Text = "Rotation Angle:"
        pbPreviewText.Invalidate()
    End Sub

    Private Sub tbEditRotationAngle_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbEditRotationAngle.Scroll
        ' The trackbar's own Minimum and Maximum bound the angle here, unlike the fixed
        ' 0/90/180/270 buttons.
        RotationAngle = CShort(tbEditRotationAngle.Value)
        lblRotationAngle.Text = RotationAngle.ToString
        grbRotationAngle.Text = "Rotation Angle:"
        pbPreviewText.Invalidate()
    End Sub

    Private Sub btnEditMirrorText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditMirrorText.Click
        ' A toggle, so two clicks restore the original orientation.
        Mirror = Not Mirror
        pbPreviewText.Invalidate()
    End Sub

    Private Sub btnTextBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextBlack.Click
        Color = System.Drawing.Color.Black
        pbPreviewText.Invalidate()
    End Sub

    Private Sub btnTextRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextRed.Click
        Color = System.Drawing.Color.Red
        pbPreviewText.Invalidate()
    End Sub

    Private Sub btnTextColorSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextColorSelected.Click
        Color = btnTextColorSelected.BackColor
        pbPreviewText.Invalidate()
    End Sub

    Private Sub btnTextSelectUserColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextSelectUserColor.Click
        Dim result As Integer

        ' A result of 1 is DialogResult.OK, so dismissing the color dialog keeps the previous
        ' color and swatch.
        result = cd.ShowDialog()
        If result = 1 Then
            btnTextColorSelected.BackColor = cd.Color
            Color = cd.Color
        End If
        pbPreviewText.Invalidate()

    End Sub

    ''' <summary>
    ''' Hides rather than closes, so the form and its fields survive for the caller to read.
    ''' Clearing FileSaved marks the document as changed.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Cancel = False

        Me.Visible = False

        FileSaved = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        Me.Visible = False
    End Sub

    Private Sub pbPreviewText_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbPreviewText.Paint
        Dim previewText As String = "B"
        Dim gfx As Graphics
        Dim arialFont As Font
        Dim textSize As SizeF
        Dim textWidth As Single
        Dim textHeight As Single
        Dim startingPoint As PointF
        Dim drawTextBrush As SolidBrush
        Dim drawTextPen As Pen

        gfx = e.Graphics

        gfx.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        arialFont = New Font("Arial", 60)
        ' The measured size centers the letter on the origin. For example, a size of 60 by 90
        ' gives a starting point of (-30, -45), so the glyph's middle lands on the translated
        ' origin.
        textSize = gfx.MeasureString(previewText, arialFont)
        textWidth = textSize.Width
        textHeight = textSize.Height

        ' Default Rotation Angle = 0
        startingPoint = New PointF(-textWidth / 2, -textHeight / 2)

        ' Move the origin to the center of the picture box.
        gfx.TranslateTransform(pbPreviewText.Width / 2, pbPreviewText.Height / 2)


        ' Mirror Text
        If Mirror Then
            ' Applied after the translation, so the flip is about the box's center and the letter
            ' stays in view.
            gfx.ScaleTransform(-1, 1)
        End If

        'Rotate the text
        If RotationAngle > 0 Then
            startingPoint = New PointF(-textWidth / 2, -textHeight / 2)
            ' Each transform call prepends to the matrix. Drawn points are therefore rotated
            ' first, then mirrored, then moved to the center. With Mirror set, the visible turn
            ' runs opposite to the angle. At 0 the rotation is skipped, which gives the same
            ' result as rotating by 0.
            gfx.RotateTransform(RotationAngle)

        End If

        ' Draw the text.
        drawTextBrush = New SolidBrush(Color)
        drawTextPen = New Pen(drawTextBrush)
        ' Draws with the brush; the pen is created and disposed without ever being used for
        ' drawing.
        gfx.DrawString(previewText, arialFont, drawTextBrush, startingPoint)
        drawTextPen.Dispose()
        drawTextBrush.Dispose()
        ' The font, brush and pen are created on every paint, so each one is disposed here to
        ' release its GDI handle.
        arialFont.Dispose()

        ' Restore the graphics state.
        gfx.ResetTransform()

    End Sub

    Private Sub pbPreviewText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbPreviewText.Click

    End Sub

    Private Sub lblBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBottom.Click

    End Sub

End Class
