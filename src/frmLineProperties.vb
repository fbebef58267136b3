''' <summary>
''' Lets the user choose a line's width, dash style and color, with a live preview. The caller sets
''' LineWidth, LineDashStyle and LineColor before showing the form, and Load copies them into the
''' controls. Each control handler writes back into those same public fields and invalidates
''' pbPreviewLine, whose Paint handler draws only from the fields. OK and Cancel just set Cancel and
''' hide the form, so the caller can still read the chosen values afterwards.
''' </summary>
Public Class frmLineProperties

    ''' <summary>
    ''' Starts True, and only OK sets it False.
    ''' </summary>
    Public Cancel As Boolean = True
    Public LineWidth As Single = 1.0F
    ''' <summary>
    ''' Index 0 to 3 into vgDashStyles: solid, dot, dash and dash-dot, matching the four style
    ''' labels.
    ''' </summary>
    Public LineDashStyle As Short = 0
    Public LineColor As Color = Color.LightGray


    Private Sub frmLineProperties_Load(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles MyBase.Load

        setLineBorderStyle(LineDashStyle)
        ' LineWidth must lie within the NumericUpDown's Minimum and Maximum, or setting Value
        ' throws; if the value changes, ValueChanged writes it back into LineWidth.
        nudDesignLineWidth.Value = LineWidth
        ' btnAnyColor's back color holds the custom color, so clicking the button later reapplies
        ' it.
        btnAnyColor.BackColor = LineColor

    End Sub

    Private Sub frmLineProperties_KeyDown(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)

            Case Keys.F3
                FormToClipboard(Me)

        End Select

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Cancel = True
        Me.Visible = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Cancel = False
        Me.Visible = False
        ' Only OK marks the document as having unsaved changes.
        FileSaved = False

    End Sub

    Private Sub nudDesignLineWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDesignLineWidth.ValueChanged
        ' Converts the control's Decimal value to Single.
        LineWidth = nudDesignLineWidth.Value
        pbPreviewLine.Invalidate()
    End Sub

    Private Sub lblStyleSolid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStyleSolid.Click

        setLineBorderStyle(0)

    End Sub

    Private Sub lblStyleDot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStyleDot.Click

        setLineBorderStyle(1)

    End Sub

    Private Sub lblStyleDash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStyleDash.Click

        setLineBorderStyle(2)

    End Sub

    Private Sub lblStyleDashDot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStyleDashDot.Click

        setLineBorderStyle(3)

    End Sub

    Private Sub tbGray_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbGray.Scroll

        Dim vFillValue As Integer = tbGray.Value
        ' The trackbar value feeds equal red, green and blue channels: 128 gives an opaque
        ' (128,128,128). The gray also becomes the reusable custom swatch.
        LineColor = Color.FromArgb(255I, vFillValue, vFillValue, vFillValue)
        btnAnyColor.BackColor = LineColor
        lblGray.Text = "Gray: " & vFillValue.ToString
        pbPreviewLine.Invalidate()

    End Sub

    Private Sub btnBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlack.Click

        ' Black and Red leave btnAnyColor unchanged, so the custom swatch keeps its last color.
        LineColor = Color.Black
        pbPreviewLine.Invalidate()

    End Sub

    Private Sub btnRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRed.Click

        LineColor = Color.Red
        pbPreviewLine.Invalidate()

    End Sub

    Private Sub btnAnyColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnyColor.Click

        LineColor = btnAnyColor.BackColor
        pbPreviewLine.Invalidate()

    End Sub

    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click

        ' Presets the picker with the current custom color.
        frmColor.CurrentColor = btnAnyColor.BackColor
        frmColor.ForeBackGroundColor = "ForeGround"

        frmColor.ShowDialog()

        ' On cancel nothing changes and the picker is not disposed.
        If frmColor.Cancel Then
            Exit Sub
        End If

        LineColor = frmColor.CurrentColor
        btnAnyColor.BackColor = frmColor.CurrentColor
        pbPreviewLine.Invalidate()

        ' Disposing after CurrentColor has been read means the next reference to frmColor gets a
        ' fresh default instance.
        frmColor.Dispose()

    End Sub

    Private Sub setLineBorderStyle(ByVal DashStyle As Short)

        ResetLineBorderStyle()
        ' Values outside 0 to 3 highlight no label but are still stored.
        Select Case DashStyle
            Case 0
                lblStyleSolid.BackColor = SystemColors.GradientInactiveCaption
            Case 1
                lblStyleDot.BackColor = SystemColors.GradientInactiveCaption
            Case 2
                lblStyleDash.BackColor = SystemColors.GradientInactiveCaption
            Case 3
                lblStyleDashDot.BackColor = SystemColors.GradientInactiveCaption
        End Select
        LineDashStyle = DashStyle
        pbPreviewLine.Invalidate()

    End Sub

    Private Sub ResetLineBorderStyle()

        lblStyleSolid.BackColor = Color.Transparent
        lblStyleDot.BackColor = Color.Transparent
        lblStyleDash.BackColor = Color.Transparent
        lblStyleDashDot.BackColor = Color.Transparent

    End Sub

    Private Sub pbPreviewLine_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbPreviewLine.Paint

        Dim G As Graphics = e.Graphics
        Dim B As Brush = New SolidBrush(LineColor)
        Dim P As Pen = New Pen(B)
        ' Height / 2 yields a Double that is rounded to Integer: 25 gives 12.5, which rounds to
        ' 12.
        Dim vCenter As Integer = pbPreviewLine.Height / 2
        Dim pt1 As Point = New Point(5, vCenter)
        ' The preview line runs from x = 5 to 7 pixels short of the right edge.
        Dim pt2 As Point = New Point(pbPreviewLine.Width - 7, vCenter)

        P.DashStyle = vgDashStyles(LineDashStyle)
        P.Width = LineWidth
        G.DrawLine(P, pt1, pt2)
        ' A new pen and brush are made on each paint and released here.
        P.Dispose()
        B.Dispose()

    End Sub

    Private Sub Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

End Class
