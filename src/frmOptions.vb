''' <summary>
''' Options dialog that loads settings from modObjects.Options into its controls, previews sign
''' spacing by drawing glyphs "d" and "e" from the "vgPlus01" font, and on apply copies the controls
''' back into Options. Load measures both glyphs once into Reed and Owl, which the Paint handler
''' reuses for every preview repaint. SupressEvent starts True so that control events raised while
''' Load fills the controls are ignored, and Load clears it at the end. Apply also writes the
''' options out, updates labels, the timer and drag objects on frmVisualGlyph, and repaints both
''' pbDraw boxes.
''' </summary>
Public Class frmOptions

    ''' <summary>
    ''' Metrics of the first preview glyph "d", character code 100.
    ''' </summary>
    Private Structure structReed
        Dim TypographicWidth As Single

        Dim Blackbox As RectangleF
        Dim RightPositionOfReed As Single
    End Structure
    ''' <summary>
    ''' Metrics of the second preview glyph "e", character code 101.
    ''' </summary>
    Private Structure structOwl
        Dim TypographicWidth As Single
        Dim Blackbox As RectangleF
        ''' <summary>
        ''' X at which "e" is drawn, found by subtracting its blackbox X from the right edge of the
        ''' blackbox of "d"; e.g. a right edge of 40 and an X of 5 give 35.
        ''' </summary>
        Dim LeftPositionOfOwl As Single
    End Structure
    Public Cancel As Boolean = True
    ''' <summary>
    ''' Stays True until Load has copied every option into the controls.
    ''' </summary>
    Private SupressEvent As Boolean = True
    Private Reed As structReed
    Private Owl As structOwl
    Dim GlyphFont As Font
    Dim GlyphFontHeight As Single

    Private Sub frmOptions_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim myGraphic As Graphics = picSignSpacing.CreateGraphics
        Dim stringSizeF As SizeF
        ' Preview font size; the slider percentage is taken of this value in the Paint handler.
        GlyphFontHeight = 72
        GlyphFont = New Font("vgPlus01", GlyphFontHeight, FontStyle.Regular)

        'Reed
        stringSizeF = myGraphic.MeasureString("d", GlyphFont, 2, StringFormat.GenericTypographic)
        Reed.TypographicWidth = stringSizeF.Width
        Reed.Blackbox = modGlyphMetric.getGlyphMetric("vgPlus01", GlyphFontHeight, 100, 0, False)
        ' Right edge of the blackbox of "d", the point the placement of "e" is measured from.
        Reed.RightPositionOfReed = Reed.Blackbox.Left + Reed.Blackbox.Width

        'Owl
        stringSizeF = myGraphic.MeasureString("e", GlyphFont, 2, StringFormat.GenericTypographic)
        Owl.TypographicWidth = stringSizeF.Width
        Owl.Blackbox = modGlyphMetric.getGlyphMetric("vgPlus01", GlyphFontHeight, 101, 0, False)
        Owl.LeftPositionOfOwl = Reed.RightPositionOfReed - Owl.Blackbox.X
        ' The Graphics came from CreateGraphics, so it is disposed here once measuring is done.
        myGraphic.Dispose()

        ' While SupressEvent is still True, cbSmoothLines_CheckedChanged returns at once, so
        ' loading does not write SmoothLines back.
        tbSignSpacing.Value = modObjects.Options.SignSpace
        cbShowRuler.Checked = modObjects.Options.ShowRuler
        nudCursorWidth.Value = modObjects.Options.CursorWidth
        cbObjectPosition.Checked = modObjects.Options.ShowObjectPosition
        cbPixelColor.Checked = modObjects.Options.ShowPixelColor
        cbSmoothLines.Checked = modObjects.Options.SmoothLines
        cbSmoothGlyphs.Checked = modObjects.Options.SmoothGlyphs
        lbSignSpacing.Text = "Sign Spacing: " & modObjects.Options.SignSpace & "%"
        txtEMFZoomFactor.Text = modObjects.Options.emfZoomFactor
        cbUseEMFZoomFactor.Checked = modObjects.Options.useEmfZoomFactor
        cbBackup.Checked = modObjects.Options.CreateBackupFiles
        nudTimer.Value = modObjects.Options.SaveInterval

        SupressEvent = False
        ' Repaints the preview now that the metrics and slider value are both loaded.
        picSignSpacing.Invalidate()
    End Sub

    Private Sub frmOptions_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case Keys.F3
                FormToClipboard(Me)
        End Select
    End Sub

    Private Sub btnApplyScreenOptions_Click(sender As System.Object, e As System.EventArgs) Handles btnApplyScreenOptions.Click
        Dim dummyBool As Boolean
        ' Sets CreateNewBmp on both bmp entries before the pbDraw repaints further down.
        bmp(0).CreateNewBmp = True

        bmp(1).CreateNewBmp = True

        ' Every control value goes into Options before WriteOptions, so the saved data holds the
        ' new settings.
        With modObjects.Options
            .CursorWidth = nudCursorWidth.Value
            .SignSpace = tbSignSpacing.Value
            .ShowRuler = cbShowRuler.Checked
            .ShowObjectPosition = cbObjectPosition.Checked
            .ShowPixelColor = cbPixelColor.Checked
            .SmoothGlyphs = cbSmoothGlyphs.Checked
            .SmoothLines = cbSmoothLines.Checked
            .emfZoomFactor = txtEMFZoomFactor.Text
            .useEmfZoomFactor = cbUseEMFZoomFactor.Checked
            .SaveInterval = nudTimer.Value
            .CreateBackupFiles = cbBackup.Checked
        End With
        modUserFile.WriteOptions()

        ' Objects 4 and 5 of both DragObjects entries get State -1 when ShowRuler is off and 0
        ' when it is on.
        Select Case modObjects.Options.ShowRuler
            Case False
                DragObjects(0).Objects(4).State = -1 : DragObjects(0).Objects(5).State = -1
                DragObjects(1).Objects(4).State = -1 : DragObjects(1).Objects(5).State = -1
            Case True
                DragObjects(0).Objects(4).State = 0 : DragObjects(0).Objects(5).State = 0
                DragObjects(1).Objects(4).State = 0 : DragObjects(1).Objects(5).State = 0
        End Select

        Select Case modObjects.Options.ShowObjectPosition
            Case False
                frmVisualGlyph.lblObjectXY.Visible = False
                frmVisualGlyph.lblObjectSize.Visible = False
            Case True
                frmVisualGlyph.lblObjectXY.Visible = True
                frmVisualGlyph.lblObjectSize.Visible = True
        End Select

        Select Case modObjects.Options.ShowPixelColor
            Case False
                frmVisualGlyph.lblRGB.Visible = False
            Case True
                frmVisualGlyph.lblRGB.Visible = True
        End Select

        ' SaveInterval is in minutes and the timer takes milliseconds: 5 gives 5 * 60 * 1000 =
        ' 300000; 0 stops the timer.
        Select Case modObjects.Options.SaveInterval
            Case 0
                frmVisualGlyph.vgTimer.Enabled = False
            Case Else
                frmVisualGlyph.vgTimer.Interval = modObjects.Options.SaveInterval * 60 * 1000
                frmVisualGlyph.vgTimer.Enabled = True
        End Select

        pbDraw(0).Invalidate()
        pbDraw(1).Invalidate()

        ' ClipBoardToWordWin runs only when the box is checked and SelectedObjects.Pointer(0) is
        ' not -1.
        Select Case cbUseEMFZoomFactor.Checked
            Case True
                If SelectedObjects.Pointer(0) <> -1 Then
                    Options.useEmfZoomFactor = True
                    frmVisualGlyph.ClipBoardToWordWin()
                End If
        End Select
        FileSaved = False
        ' Zoom factor, its use flag and sign space are also stored in the registry; the Boolean
        ' results are discarded.
        dummyBool = WriteToRegistry(regKeyZoomFactor, modObjects.Options.emfZoomFactor)
        dummyBool = WriteToRegistry(regKeyUseZoomFactor, modObjects.Options.useEmfZoomFactor.ToString)
        dummyBool = WriteToRegistry(regKeySignSpace, modObjects.Options.SignSpace.ToString)
    End Sub

    Private Sub btnCancelScreenOptions_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelScreenOptions.Click
        ' The form is hidden rather than closed, so the instance and its control values remain.
        Cancel = True
        Me.Visible = False
    End Sub

    Private Sub picSignSpacing_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picSignSpacing.Paint
        Dim gr As Graphics = e.Graphics

        Dim yPosSigns As Integer = 0
        Dim xPosReed As Integer = 0
        Dim glyph1 As String = "d"
        Dim glyph2 As String = "e"
        ' Percentage of the font height, converted to Integer: at 72 and 25% the extra gap is 72 /
        ' 100 * 25 = 18.
        Dim additionalSpace As Integer = GlyphFontHeight / 100 * tbSignSpacing.Value

        gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        ' "d" is drawn at the origin; "e" is placed relative to it by LeftPositionOfOwl plus the
        ' extra gap.
        gr.DrawString(glyph1, GlyphFont, System.Drawing.Brushes.Black, xPosReed, yPosSigns)
        gr.DrawString(glyph2, GlyphFont, System.Drawing.Brushes.Black, Owl.LeftPositionOfOwl + additionalSpace, yPosSigns)
    End Sub

    Private Sub tbSignSpacing_Scroll(sender As System.Object, e As System.EventArgs) Handles tbSignSpacing.Scroll
        ' Scroll fires only on user moves; the handler updates the label and preview.
        If SupressEvent Then : Exit Sub

        End If
        lbSignSpacing.Text = "Sign Spacing: " & tbSignSpacing.Value & "%"
        picSignSpacing.Invalidate()
    End Sub

    Private Sub cbSmoothLines_CheckedChanged(sender As Object, e As System.EventArgs) Handles cbSmoothLines.CheckedChanged
        If SupressEvent Then : Exit Sub

        End If
        ' This setting reaches Options as soon as the box changes, without waiting for Apply.
        Options.SmoothLines = cbSmoothLines.Checked
    End Sub

    Private Sub btnDefaultValues_Click(sender As Object, e As EventArgs) Handles btnDefaultValues.Click
        ' Each control keeps its default in Tag. Setting Value in code raises no Scroll event, so
        ' the label and preview are refreshed below by hand. Changing cbSmoothLines here does
        ' write SmoothLines to Options right away, since SupressEvent is False by now.
        tbSignSpacing.Value = tbSignSpacing.Tag
        nudCursorWidth.Value = nudCursorWidth.Tag
        cbSmoothLines.Checked = cbSmoothLines.Tag
        cbSmoothGlyphs.Checked = cbSmoothGlyphs.Tag
        cbObjectPosition.Checked = cbObjectPosition.Tag
        cbPixelColor.Checked = cbPixelColor.Tag
        cbShowRuler.Checked = cbShowRuler.Tag
        txtEMFZoomFactor.Text = txtEMFZoomFactor.Tag
        cbUseEMFZoomFactor.Checked = cbUseEMFZoomFactor.Tag
        nudTimer.Value = CInt(nudTimer.Tag)
        lbSignSpacing.Text = "Sign Spacing: " & tbSignSpacing.Value & "%"
        cbBackup.Checked = cbBackup.Tag
        picSignSpacing.Invalidate()
    End Sub

    Private Sub txtEMFZoomFactor_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEMFZoomFactor.KeyPress
        ' Digits, the period, backspace and carriage return are the only characters let through.
        Dim AllowableChars As String = "0123456789." & vbBack & vbCr, KeyChar As String

        With e
            KeyChar = .KeyChar
            ' InStr returns 0 when the character is absent, and such a character is replaced by
            ' ChrW(0).
            If InStr(AllowableChars, KeyChar, CompareMethod.Text) = 0 Then
                .KeyChar = ChrW(0)
            End If
        End With
    End Sub

    Private Sub cbShowRuler_CheckedChanged(sender As Object, e As EventArgs) Handles cbShowRuler.CheckedChanged

    End Sub
End Class
