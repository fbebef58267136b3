' Handles the drawing form's colour pickers, grid and smoothing toggles, clearing and deleting,
' the character picker with its preview, simple fills, and committing objects onto the background
' bitmap. Shared state runs through newObject, currentObject, SelectedDrawingObject,
' CurrentBitmap.BackGroundImage (the master bitmap), gBackGroundImage (a Graphics over it) and
' picDraw.BackgroundImage (what is displayed). Each commit routine calls
' ReplaceBackGroundGraphics, draws into gBackGroundImage, then hands a clone of the master to
' ShowBackGroundImage, which disposes the previously displayed image. Option Compare Text makes
' every string comparison here ignore case, including the "On"/"Off" and "vgPlus" tests.
Option Compare Text

Partial Public Class frmDrawBitmap
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Seeds the shared colour dialog with the current swatch; on cancel nothing changes. Otherwise
    ''' the pick goes to the any-colour button, the swatch, newObject and currentObject, and picDraw
    ''' repaints so an active object shows the new colour at once.
    ''' </summary>
    Private Sub btnGlyphColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlyphColor.Click
        frmColor.CurrentColor = rsGlyphColor.BackColor
        frmColor.ForeBackGroundColor = "ForeGround"
        frmColor.ShowDialog()
        If frmColor.Cancel = True Then Exit Sub
        btnGlyphAnyColor.BackColor = frmColor.CurrentColor
        rsGlyphColor.BackColor = frmColor.CurrentColor
        newObject.GlyphColor = frmColor.CurrentColor
        frmColor.Dispose()
        currentObject.GlyphColor = newObject.GlyphColor
        Me.picDraw.Invalidate()
    End Sub


    ''' <summary>
    ''' Touches only newObject, so the active currentObject keeps its old glyph colour.
    ''' </summary>
    Private Sub ChangeColor(ByVal currentColor As Color)
        newObject.GlyphColor = currentColor
    End Sub


    ''' <summary>
    ''' The flag flips on each click; Invalidate forces the repaint in which the new value can be
    ''' used.
    ''' </summary>
    Private Sub btnGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrid.Click
        Me.isGrid = Not Me.isGrid
        picDraw.Invalidate()
    End Sub
    ''' <summary>
    ''' The button caption is the only stored smoothing state; SetSmooth reads it back, so the text
    ''' must stay "On" or "Off". Any other caption is left as is.
    ''' </summary>
    Private Sub btnSmooth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSmooth.Click
        Dim State As String
        State = Me.btnSmooth.Text
        If State = "On" Then
            Me.btnSmooth.Text = "Off"
        ElseIf State = "Off" Then
            Me.btnSmooth.Text = "On"
        End If
        Dim gSmooth As Graphics = picDraw.CreateGraphics
        SetSmooth(gSmooth)
        gSmooth.Dispose()
        picDraw.Invalidate()
    End Sub
    ''' <summary>
    ''' Confirms first. The active object is committed into the background before the form and
    ''' objects are reset, so no half-placed object survives into the cleared state.
    ''' </summary>
    Private Sub btnClearImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearImage.Click
        Dim CurrentBTM As Bitmap
        Dim currentG As Graphics
        Dim InValue As Integer = MsgBox("Clear Image", MsgBoxStyle.YesNo, "Clear Image")
        If InValue = vbNo Then Exit Sub
        ReplaceBackGroundGraphics()
        ObjectToBackGround(currentObject.ObjectType)
        CurrentBTM = picDraw.BackgroundImage.Clone()
        CurrentBTM.Dispose()
        ResetForm()
        InitializeObjects()

        ' gBackGroundImage was rebuilt over the master bitmap by ReplaceBackGroundGraphics above,
        ' so this whitens the master itself.
        gBackGroundImage.Clear(Color.White)

        ' The display gets a fresh white bitmap sized to picDraw in bmpPixelFormat;
        ' ShowBackGroundImage disposes the image it replaces unless that image is the master.
        Dim newBTM As New Bitmap(picDraw.Width, picDraw.Height, bmpPixelFormat)
        Dim newG As Graphics
        newG = Graphics.FromImage(newBTM)
        newG.Clear(Color.White)
        newG.Dispose()
        ShowBackGroundImage(newBTM)
    End Sub

    ''' <summary>
    ''' Nothing happens unless a selection rectangle is showing and the user answers Yes; the wait
    ''' cursor covers DeleteSelectedObjects.
    ''' </summary>
    Private Sub btnDeleteSelectedObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSelectedObject.Click
        Dim InValue As Integer
        If Me.DragPoints.SelectionRectangleVisible = True Then
            InValue = MsgBox("Delete Selected Area?", vbYesNo + vbQuestion, "Question")
            If InValue = vbYes Then
                Me.Cursor = Cursors.WaitCursor
                DeleteSelectedObjects()
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state: the stack pointer goes to 0, both objects get Action
    ''' -1, the object type goes to 0, and every drag, rotate and selection handle is hidden.
    ''' </summary>
    Private Sub ResetForm()
        Dim TextIsNothing As Boolean = True
        Dim gStackImage As Graphics
        BitmapStackPointer = 0
        newObject.Action = -1
        currentObject.Action = -1
        currentObject.ObjectType = 0
        Me.DragPoints.DragPointVisible = False
        Me.DragPoints.RotatePointVisible = False
        Me.DragPoints.RotateDragPointVisible = False
        Me.DragPoints.SelectionRectangleVisible = False
        ' Only when the bottom stack entry holds a bitmap is it whitened together with
        ' gBackGroundImage; if it holds none, the display is left untouched.
        If IsNothing(BitmapStack(0).currentBitmap.BackGroundImage) = False Then
            gStackImage = Graphics.FromImage(BitmapStack(0).currentBitmap.BackGroundImage)
            gStackImage.Clear(Color.White)
            gStackImage.Dispose()
            Me.gBackGroundImage.Clear(Color.White)
            ' A clone is shown so the displayed image is never the stack bitmap itself, which
            ' ShowBackGroundImage would otherwise be allowed to dispose.
            ShowBackGroundImage(BitmapStack(0).currentBitmap.BackGroundImage.Clone())
        ElseIf IsNothing(BitmapStack(0).currentBitmap.BackGroundImage) = TextIsNothing Then
        End If
    End Sub

    ''' <summary>
    ''' Commits the active object into the background, then deactivates it and hides the selection
    ''' frame, polygon and Bezier handles. DragPoints.State finishes as vgInActive.
    ''' </summary>
    Private Sub ResetSelectedObject()
        ReplaceBackGroundGraphics()
        ObjectToBackGround(currentObject.ObjectType)
        DragPoints.State = vgBackGroundBitmapDS
        DragPoints.Action = "DrawSelectionFrame"
        currentObject.State = "InActive"
        currentObject.Action = -1
        currentObject.ObjectType = 0
        DragPoints.SelectionRectangleVisible = False
        DragPoints.SelectionPolygonVisible = False
        DragPoints.State = vgInActive
        DragPoints.BezierPointsVisible = False

    End Sub
    ''' <summary>
    ''' Anti-aliasing for both shapes and text with "On", none and one bit per pixel with "Off".
    ''' With any other caption, g keeps its settings.
    ''' </summary>
    Private Sub SetSmooth(ByRef g As Graphics)
        Dim State As String
        State = Me.btnSmooth.Text
        If State = "On" Then
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        ElseIf State = "Off" Then
            g.SmoothingMode = Drawing2D.SmoothingMode.None
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixel
        End If

    End Sub

    ''' <summary>
    ''' Arms newObject for placing the picked character: state InActive, Action 1, and both
    ''' ObjectType and FontsignOrFromFile set to 7. This button is enabled only after a character is
    ''' clicked in picFontSigns.
    ''' </summary>
    Private Sub btnDrawComputerGlyph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrawComputerGlyph.Click
        SimulateMouseDownUp()
        newObject.State = "InActive"
        newObject.Action = 1
        newObject.ObjectType = 7
        newObject.FontsignOrFromFile = 7
    End Sub

    ''' <summary>
    ''' The repaint redraws the character grid in the newly chosen font.
    ''' </summary>
    Private Sub cbFonts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFonts.SelectedIndexChanged
        SelectedDrawingObject.ComputerFontName = cbFonts.Text
        picFontSigns.Invalidate()

    End Sub




    ''' <summary>
    ''' Each fixed colour button copies its own BackColor to the swatch, newObject and
    ''' currentObject, and repaints the preview and the drawing.
    ''' </summary>
    Private Sub btnTextColorBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextColorBlack.Click
        rsTextColor.BackColor = btnTextColorBlack.BackColor
        newObject.TextColor = btnTextColorBlack.BackColor
        picPreViewSign.Invalidate()
        currentObject.TextColor = newObject.TextColor
        picDraw.Invalidate()
    End Sub

    Private Sub btnTextColorRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextColorRed.Click
        rsTextColor.BackColor = btnTextColorRed.BackColor
        newObject.TextColor = btnTextColorRed.BackColor
        picPreViewSign.Invalidate()
        currentObject.TextColor = newObject.TextColor
        picDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Reuses whatever colour the last dialog pick left on this button.
    ''' </summary>
    Private Sub btnTextAnyColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextAnyColor.Click
        rsTextColor.BackColor = btnTextAnyColor.BackColor
        newObject.TextColor = btnTextAnyColor.BackColor
        picPreViewSign.Invalidate()
        currentObject.TextColor = newObject.TextColor
        picDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Works like the glyph colour dialog but sets the text colour, and also refreshes the preview.
    ''' </summary>
    Private Sub btnTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextColor.Click
        frmColor.CurrentColor = rsTextColor.BackColor
        frmColor.ForeBackGroundColor = "ForeGround"
        frmColor.ShowDialog()
        If frmColor.Cancel = True Then Exit Sub
        btnTextAnyColor.BackColor = frmColor.CurrentColor
        rsTextColor.BackColor = frmColor.CurrentColor
        newObject.TextColor = frmColor.CurrentColor
        frmColor.Dispose()
        picPreViewSign.Invalidate()
        currentObject.TextColor = newObject.TextColor
        picDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' Draws the scrollable character grid. A cell is picFontSigns.Width / picFontSignsColMax wide
    ''' and just as high. For example, 320 / 10 gives 32-pixel cells, and a 320-pixel-high box gives
    ''' maxRows 320 / 32 - 2 = 8, so rows 0 to 8 are drawn. The cell sizes stored here are what
    ''' MouseDown later uses to hit-test.
    ''' </summary>
    Private Sub picFontSigns_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picFontSigns.Paint
        Dim computerFont As FontFamily
        Dim computerFontSign As String
        Dim SignFont As Font
        Dim maxRows As Integer
        Dim sIdx, sIdx1, j, i As Integer
        'Draw signs in picFontSigns
        SelectedDrawingObject.ComputerFontName = Me.cbFonts.Text

        computerFont = New FontFamily(SelectedDrawingObject.ComputerFontName)
        SignFont = New Font(SelectedDrawingObject.ComputerFontName, 16, FontStyle.Regular)
        picFontSignsWidth = Me.picFontSigns.Width
        picFontSignWidth = picFontSignsWidth / picFontSignsColMax
        picFontSignHeight = picFontSignWidth
        maxRows = picFontSigns.Height / picFontSignHeight - 2

        sIdx = Me.vsbText.Value

        'Draw signs
        For i = 0 To maxRows
            ' The decrement and the per-column increment make row i start at vsbText.Value + i *
            ' pbFontSigns.Columns, with Columns + 1 codes per row.
            sIdx = sIdx - 1
            For j = 0 To pbFontSigns.Columns
                sIdx = sIdx + 1
                computerFontSign = ChrW(sIdx)
                ' Each glyph is shifted 2 pixels left of its cell edge.
                sIdx1 = j * picFontSignWidth - 2
                Dim y As Integer = i * picFontSignHeight
                ' Names starting with "vgPlus" are mapped into the private use area: scroll value
                ' 0x20 shows U+E000, and 0x21 shows U+E001.
                If Mid(SelectedDrawingObject.ComputerFontName, 1, 6) = "vgPlus" Then
                    computerFontSign = ChrW(sIdx + &HE000 - &H20)
                    e.Graphics.DrawString(computerFontSign, SignFont, Brushes.Black, sIdx1, y)
                Else
                    computerFontSign = ChrW(sIdx)
                    e.Graphics.DrawString(computerFontSign, SignFont, Brushes.Black, sIdx1, y)
                End If
            Next j
        Next i
        SignFont.Dispose()
        computerFont.Dispose()
        ' A selected character outside the shown font's range, after a change between a vgPlus
        ' font and another font, is reset to the first code point of the range. A repaint keeps a
        ' character picked in this range.
        If Mid(SelectedDrawingObject.ComputerFontName, 1, 6) = "vgPlus" Then
            If SelectedDrawingObject.ComputerFontPos < &HE000 Then SelectedDrawingObject.ComputerFontPos = &HE000
        Else
            If SelectedDrawingObject.ComputerFontPos >= &HE000 Then SelectedDrawingObject.ComputerFontPos = &H20
        End If

        ' The preview repaints after any reset of ComputerFontPos made above.
        picPreViewSign.Invalidate()
    End Sub

    ''' <summary>
    ''' Scrolling only repaints; the paint handler reads vsbText.Value as the first code.
    ''' </summary>
    Private Sub vsbText_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbText.Scroll
        picFontSigns.Invalidate()
    End Sub

    ''' <summary>
    ''' Turns a click into a character code with the same mapping the grid paint uses. It relies on
    ''' picFontSignsWidth having been set by an earlier paint.
    ''' </summary>
    Private Sub picFontSigns_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFontSigns.MouseDown

        Dim sIdx, sIdx1, sX, sY As Integer
        Dim GlyphColor As Color
        sX = e.X
        sY = e.Y
        picFontSignWidth = picFontSignsWidth / picFontSignsColMax
        picFontSignHeight = picFontSignWidth

        ' Assigning to Integer rounds, so subtracting 0.5 first gives the cell index. For example,
        ' x 70 with 32-pixel cells gives 2.1875 - 0.5 = 1.6875, which rounds to column 2.
        sX = (sX / picFontSignWidth) - 0.5
        sY = (sY / picFontSignHeight) - 0.5

        Select Case Mid(Me.cbFonts.Text, 1, 6)
            Case "vgPlus" 'Private use area (U+E000-U+F8FF)
                sIdx = Me.vsbText.Value
                ' The code is Value + row * picFontSignsColMax + column. For example, Value 0x20,
                ' row 1, column 3 and 10 columns give 0x2D.
                sIdx1 = sIdx + sY * picFontSignsColMax + sX
                ' This is the same private use offset as in painting: 0x20 becomes U+E000.
                sIdx1 = sIdx1 + &HE000 - &H20

            Case Else
                sIdx = Me.vsbText.Value
                sIdx1 = sIdx + sY * picFontSignsColMax + sX
                ' Code 0xA6 or 0xAC is replaced by 0x20.
                If ChrW(sIdx1) = ChrW(&HA6) Or ChrW(sIdx1) = ChrW(&HAC) Then
                    sIdx1 = &H20
                End If
        End Select
        ' A ComputerFontPos of -1 means nothing has been picked yet, so the previous position
        ' becomes the new pick itself.
        If SelectedDrawingObject.ComputerFontPos = -1 Then
            SelectedDrawingObject.PreviousComputerFontPos = sIdx1
        Else
            SelectedDrawingObject.PreviousComputerFontPos = SelectedDrawingObject.ComputerFontPos
        End If
        SelectedDrawingObject.ComputerFontPos = sIdx1
        ' A valid pick enables placing the character on the drawing.
        btnDrawComputerGlyph.Enabled = True


        GlyphColor = rsTextColor.BackColor
        ' The alpha is forced to 255, so the preview and the placed glyph are opaque whatever
        ' alpha the swatch holds.
        newObject.TextColor = Color.FromArgb(255, GlyphColor.R, GlyphColor.G, GlyphColor.B)
        picPreViewSign.Invalidate()

    End Sub

    ''' <summary>
    ''' Previews the picked character at 60% of the box height, centred horizontally from its
    ''' measured width and placed at the top. It is always anti-aliased, whatever the smoothing
    ''' button says, and takes its font from cbFonts.Text.
    ''' </summary>
    Private Sub picPreViewSign_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picPreViewSign.Paint
        Dim g As Graphics
        Dim fntVGDraw As Font
        Dim ImageHeight As Single
        Dim position As Point
        Dim glyphSize As SizeF

        g = e.Graphics
        ImageHeight = picPreViewSign.Height * 0.6
        fntVGDraw = New Font(Me.cbFonts.Text, ImageHeight, FontStyle.Regular)
        glyphSize = e.Graphics.MeasureString(ChrW(SelectedDrawingObject.ComputerFontPos), fntVGDraw)

        position = New Point((picPreViewSign.Width / 2) - (glyphSize.Width / 2), 0)
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Dim brText As New SolidBrush(newObject.TextColor)
        g.DrawString(ChrW(SelectedDrawingObject.ComputerFontPos), fntVGDraw, brText, position)
        brText.Dispose()
        fntVGDraw.Dispose()

    End Sub

    ''' <summary>
    ''' Fills rows of the master bitmap in place; newBTM refers to CurrentBitmap.BackGroundImage,
    ''' not a copy. In each row, pixels are painted rightward from e_x and leftward from e_x - 1 to
    ''' x = 1. A run stops after the first non-white pixel, which is itself overwritten with the
    ''' fill colour. e_y must be from 1 to picDraw.Height - 2.
    ''' </summary>
    Private Sub FillHorizontal(ByVal e_x As Integer, ByVal e_y As Integer, ByVal yDiff As Integer)
        Dim WhiteArgb As Integer
        Dim BlackArgb As Integer
        Dim x As Integer
        Dim y As Integer
        Dim xyPixel As Color
        Dim myRect As Rectangle
        Dim FillColor As Color
        Dim newBTM As Bitmap

        If e_y > picDraw.Height - 2 Then Exit Sub
        If e_y < 1 Then Exit Sub
        WhiteArgb = System.Drawing.Color.White.ToArgb
        BlackArgb = System.Drawing.Color.Black.ToArgb
        FillColor = newObject.ObjectColor
        newBTM = CurrentBitmap.BackGroundImage
        ' A positive yDiff fills rows e_y - 1 to e_y + yDiff, clamped to the bitmap: e_y 10 with
        ' yDiff 3 covers rows 9 to 13.
        If yDiff > 0 Then

            For y = e_y - 1 To Math.Min(e_y - 1 + yDiff + 1, newBTM.Height - 1)
                For x = e_x To picDraw.Width - 1
                    xyPixel = newBTM.GetPixel(x, y)
                    newBTM.SetPixel(x, y, FillColor)
                    If xyPixel.ToArgb <> WhiteArgb Then Exit For
                Next x
            Next y

            For y = e_y - 1 To Math.Min(e_y - 1 + yDiff + 1, newBTM.Height - 1)
                For x = e_x - 1 To 1 Step -1
                    xyPixel = newBTM.GetPixel(x, y)
                    newBTM.SetPixel(x, y, FillColor)
                    If xyPixel.ToArgb <> WhiteArgb Then Exit For
                Next x
            Next y

        Else

            ' Otherwise rows e_y + 1 to e_y - yDiff are filled: yDiff -3 at e_y 10 covers rows 11
            ' to 13, and yDiff 0 gives an empty range and fills nothing.
            For y = e_y + 1 To Math.Min(e_y + 1 - yDiff - 1, newBTM.Height - 1)
                For x = e_x To picDraw.Width - 1
                    xyPixel = newBTM.GetPixel(x, y)
                    newBTM.SetPixel(x, y, FillColor)
                    If xyPixel.ToArgb <> WhiteArgb Then Exit For
                Next x
            Next y

            For y = e_y + 1 To Math.Min(e_y + 1 - yDiff - 1, newBTM.Height - 1)
                For x = e_x - 1 To 1 Step -1
                    xyPixel = newBTM.GetPixel(x, y)
                    newBTM.SetPixel(x, y, FillColor)
                    If xyPixel.ToArgb <> WhiteArgb Then Exit For
                Next x
            Next y

        End If

        myRect.X = 0
        myRect.Y = 0
        myRect.Width = picDraw.Width
        myRect.Height = picDraw.Height

        ' The display gets a picDraw-sized copy in bmpPixelFormat, while the master keeps the
        ' filled pixels.
        picDraw.BackgroundImage = newBTM.Clone(myRect, bmpPixelFormat)

        newBTM = Nothing


    End Sub

    ''' <summary>
    ''' Column version of FillHorizontal. In each column, pixels are painted downward from e_y to
    ''' the bottom and upward from e_y - 1 to y = 1, and each run stops after the first non-white
    ''' pixel. e_x must be from 1 to picDraw.Width - 2.
    ''' </summary>
    Private Sub FillVertical(ByVal e_x As Integer, ByVal e_y As Integer, ByVal xDiff As Integer)
        Dim WhiteArgb As Integer
        Dim BlackArgb As Integer
        Dim x As Integer
        Dim y As Integer
        Dim xyPixel As Color
        Dim myRect As Rectangle
        Dim FillColor As Color
        Dim newBTM As Bitmap

        If e_x > picDraw.Width - 2 Then Exit Sub
        If e_x < 1 Then Exit Sub
        WhiteArgb = System.Drawing.Color.White.ToArgb
        BlackArgb = System.Drawing.Color.Black.ToArgb
        FillColor = newObject.ObjectColor
        newBTM = CurrentBitmap.BackGroundImage
        If xDiff > 0 Then
            ' After this increment the range is e_x - 1 to e_x + xDiff + 1 of the original value,
            ' clamped to the bitmap: e_x 10 with xDiff 3 fills columns 9 to 14.
            xDiff = xDiff + 1
            For x = e_x - 1 To Math.Min(e_x - 1 + xDiff + 1, newBTM.Width - 1)
                For y = e_y To picDraw.Height - 1
                    xyPixel = newBTM.GetPixel(x, y)
                    newBTM.SetPixel(x, y, FillColor)
                    If xyPixel.ToArgb <> WhiteArgb Then Exit For
                Next y
            Next x

            For x = e_x - 1 To Math.Min(e_x - 1 + xDiff + 1, newBTM.Width - 1)
                For y = e_y - 1 To 1 Step -1
                    xyPixel = newBTM.GetPixel(x, y)
                    newBTM.SetPixel(x, y, FillColor)

                    If xyPixel.ToArgb <> WhiteArgb Then Exit For
                Next y
            Next x


        Else
            ' After this decrement the range is e_x + 1 to e_x - xDiff of the original value:
            ' xDiff -3 at e_x 10 fills columns 11 to 14, and xDiff 0 fills column 11 only.
            xDiff = xDiff - 1
            For x = e_x + 1 To e_x + 1 - xDiff - 1
                For y = e_y To picDraw.Height - 1
                    xyPixel = newBTM.GetPixel(x, y)
                    newBTM.SetPixel(x, y, FillColor)
                    If xyPixel.ToArgb <> WhiteArgb Then Exit For
                Next y
            Next x


            For x = e_x + 1 To e_x + 1 - xDiff - 1
                For y = e_y - 1 To 1 Step -1
                    xyPixel = newBTM.GetPixel(x, y)
                    newBTM.SetPixel(x, y, FillColor)
                    If xyPixel.ToArgb <> WhiteArgb Then Exit For
                Next y
            Next x

        End If

        myRect.X = 0
        myRect.Y = 0
        myRect.Width = picDraw.Width
        myRect.Height = picDraw.Height

        ' The display gets a picDraw-sized clone, as in FillHorizontal.
        picDraw.BackgroundImage = newBTM.Clone(myRect, bmpPixelFormat)

        newBTM = Nothing


    End Sub

    ''' <summary>
    ''' Does nothing when there is no master bitmap. Otherwise it draws the current object into the
    ''' master through DrawObject and shows a clone.
    ''' </summary>
    Private Sub SaveVectorObjectToBackGround()
        If IsNothing(CurrentBitmap.BackGroundImage) = True Then Exit Sub
        ReplaceBackGroundGraphics()
        DrawObject(gBackGroundImage)
        ShowBackGroundImage(CurrentBitmap.BackGroundImage.Clone())
    End Sub

    ''' <summary>
    ''' A zero-width or zero-height frame is skipped. The frame contents are drawn into the master,
    ''' clipped by CurrentBitmap.Clip, and the angle is set back to 0 so the committed object starts
    ''' unrotated.
    ''' </summary>
    Private Sub SaveImageObjectToBackGround()
        If currentObject.rect.Width = 0 Or currentObject.rect.Height = 0 Then Exit Sub
        ReplaceBackGroundGraphics()
        RotateFrameContents(gBackGroundImage, CurrentBitmap.Clip)

        currentObject.RotationAngle = 0
        ShowBackGroundImage(CurrentBitmap.BackGroundImage.Clone())

    End Sub

    ''' <summary>
    ''' Same path as the vector commit, but without the check for a missing master bitmap.
    ''' </summary>
    Private Sub SaveTextObjectToBackGround()
        ReplaceBackGroundGraphics()
        DrawObject(gBackGroundImage)
        ShowBackGroundImage(CurrentBitmap.BackGroundImage.Clone())

    End Sub

    ''' <summary>
    ''' Stamps the brush straight into the master through gBackGroundImage; g only receives the
    ''' smoothing settings. The frame is shifted up and left by half the border width, rounded to an
    ''' Integer: X 100 with BorderWidth 9 gives 95.5, stored as 96.
    ''' </summary>
    Private Sub DrawBrush(ByVal g As Graphics)
        Dim brsColor As Brush
        Dim pn, pnColor As Pen
        Dim dRect As Rectangle


        dRect.X = currentObject.rect.X - currentObject.BorderWidth / 2
        dRect.Y = currentObject.rect.Y - currentObject.BorderWidth / 2
        dRect.Width = currentObject.rect.Width
        dRect.Height = currentObject.rect.Height
        SetSmooth(g)
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        brsColor = New SolidBrush(currentObject.ObjectColor)
        pn = New Pen(Color.White)
        pnColor = New Pen(currentObject.ObjectColor)
        pnColor.Width = 1

        ' "Square" and "Circle" paint in the object colour when FillBrush is set and in white
        ' otherwise, which erases. Any other outline value draws nothing.
        Select Case BrushOutline
            Case "Square"
                If FillBrush = True Then
                    gBackGroundImage.FillRectangle(brsColor, dRect)
                    gBackGroundImage.DrawRectangle(pnColor, dRect)
                    ShowBackGroundImage(CurrentBitmap.BackGroundImage.Clone())
                Else
                    gBackGroundImage.FillRectangle(Brushes.White, dRect)
                    ShowBackGroundImage(CurrentBitmap.BackGroundImage.Clone())
                End If
            Case "Circle"
                If FillBrush = True Then
                    gBackGroundImage.DrawEllipse(pnColor, dRect)
                    gBackGroundImage.FillEllipse(brsColor, dRect)

                    ShowBackGroundImage(CurrentBitmap.BackGroundImage.Clone())
                Else
                    gBackGroundImage.FillEllipse(Brushes.White, dRect)
                    ShowBackGroundImage(CurrentBitmap.BackGroundImage.Clone())
                End If
        End Select
        brsColor.Dispose()
        pn.Dispose()
        pnColor.Dispose()
    End Sub

    ''' <summary>
    ''' Each of the four Bezier points gets a 5 by 5 handle centred on it, covering point - 2 to
    ''' point + 2.
    ''' </summary>
    Private Sub DrawBezierPoints(ByVal g As Graphics)
        Dim bezierPoints(3) As Point
        Dim p As Integer
        Dim dRect As Rectangle

        bezierPoints(0) = DragPoints.Bezier0
        bezierPoints(1) = DragPoints.Bezier1
        bezierPoints(2) = DragPoints.Bezier2
        bezierPoints(3) = DragPoints.Bezier3

        For p = 0 To 3

            dRect.X = bezierPoints(p).X - 2
            dRect.Y = bezierPoints(p).Y - 2
            dRect.Width = 5
            dRect.Height = 5
            g.FillRectangle(Brushes.LightBlue, dRect)
            g.DrawRectangle(Pens.Black, dRect)

        Next p
    End Sub

    ''' <summary>
    ''' Unlike the Bezier handles, this handle's top-left corner sits at LineEnd, so it is not
    ''' centred on the point.
    ''' </summary>
    Private Sub DrawLineDragPoint(ByVal g As Graphics)
        Dim dRect As Rectangle
        dRect.X = DragPoints.LineEnd.X
        dRect.Y = DragPoints.LineEnd.Y
        dRect.Width = 5
        dRect.Height = 5
        g.FillRectangle(Brushes.LightBlue, dRect)
        g.DrawRectangle(Pens.Black, dRect)

    End Sub

    ''' <summary>
    ''' Sizes the picked character to fit the object's height. It is measured at size 100, then the
    ''' font is rebuilt at rect.Height * 100 / measured height. For example, a 50-pixel rect with a
    ''' 150-pixel measured height gives size 33.33. Heights under 10 are raised to 10 in
    ''' currentObject itself.
    ''' </summary>
    Private Sub DrawText(ByVal g As Graphics, Optional ByVal BoundRectangle As Boolean = False)
        Dim currentFontSize As Integer
        Dim glyphSize As SizeF
        Dim SignFont As Font
        Dim Scale As Single
        Dim position As Point
        Dim currentColor As Color
        Dim br As Brush
        Dim pn As Pen

        currentColor = currentObject.TextColor
        br = New SolidBrush(currentColor)
        pn = New Pen(br)
        pn.Width = currentObject.BorderWidth
        SetSmooth(g)

        If currentObject.rect.Height < 10 Then currentObject.rect.Height = 10
        currentFontSize = 100
        SignFont = New Font(SelectedDrawingObject.ComputerFontName, currentFontSize, FontStyle.Regular)
        glyphSize = g.MeasureString(ChrW(SelectedDrawingObject.ComputerFontPos), SignFont)
        Scale = (currentObject.rect.Height * currentFontSize) / glyphSize.Height
        SignFont.Dispose()
        SignFont = New Font(SelectedDrawingObject.ComputerFontName, Scale, FontStyle.Regular)
        glyphSize = g.MeasureString(ChrW(SelectedDrawingObject.ComputerFontPos), SignFont)

        position.X = currentObject.rect.X
        position.Y = currentObject.rect.Y
        g.DrawString(ChrW(SelectedDrawingObject.ComputerFontPos), SignFont, br, position)


        ' The object's width is made to follow the drawn glyph, so later hit-tests and frames
        ' match what was drawn.
        currentObject.rect.Width = glyphSize.Width
        SignFont.Dispose()
        br.Dispose()
        pn.Dispose()


    End Sub

    ''' <summary>
    ''' Draws CurrentBitmap.newBitmap into the object rectangle with white made transparent. Only a
    ''' local copy of the rect gets the minimum height of 10. The width is derived from the height
    ''' to keep the aspect ratio: height 40 with bmpQuotientWidthHeight 1.5 gives width 60.
    ''' </summary>
    Private Sub DrawHGlyphFromFile(ByVal g As Graphics)
        Dim currentBTM As Bitmap
        Dim dRect As Rectangle

        dRect = currentObject.rect
        If dRect.Height < 10 Then dRect.Height = 10
        currentBTM = CurrentBitmap.newBitmap
        dRect.Width = dRect.Height * SelectedDrawingObject.bmpQuotientWidthHeight

        ' MakeTransparent changes newBitmap itself, so its white stays transparent in later uses
        ' as well.
        currentBTM.MakeTransparent(Color.White)
        g.DrawImage(currentBTM, dRect)


    End Sub

    ''' <summary>
    ''' Every commit path calls this before drawing, so gBackGroundImage always draws into the
    ''' bitmap that CurrentBitmap.BackGroundImage holds at that moment. The old Graphics is disposed
    ''' first.
    ''' </summary>
    Private Sub ReplaceBackGroundGraphics()
        If IsNothing(gBackGroundImage) = False Then gBackGroundImage.Dispose()
        gBackGroundImage = Graphics.FromImage(CurrentBitmap.BackGroundImage)
    End Sub

    ''' <summary>
    ''' Swaps the displayed image and disposes the old one unless it is the master bitmap. That is
    ''' why callers pass clones or new bitmaps: a caller that passes the master keeps it safe from
    ''' later disposal by the identity test.
    ''' </summary>
    Private Sub ShowBackGroundImage(ByVal newImage As Image)
        Dim oldImage As Image = picDraw.BackgroundImage
        picDraw.BackgroundImage = newImage
        If IsNothing(oldImage) = False AndAlso Not oldImage Is CurrentBitmap.BackGroundImage Then oldImage.Dispose()
    End Sub


End Class
