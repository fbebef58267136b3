' Lets the user edit a selected glyph's properties: writing direction, font size, rotation angle,
' design and mirror. It also draws a sample sign in the preview box. Each edit handler follows the
' same steps. It checks isGlyphSelected(0), takes an undo snapshot with
' ObjectsToStackBeforeAction(2), and changes
' ScreenObjects(pbDrawIndex).Objects(SelectedObjects.Pointer(0)). Then it takes a second snapshot
' with ObjectsToStackAfterAction(2), clears FileSaved, repaints pbDraw and moves focus. The
' handlers share state: SelectedObjects.Pointer, the selection frame in
' DragObjects(pbDrawIndex).Objects(1).Rectangle, EditFontSizeValue for rolling back a failed size
' change, and the SuppressEvent flags. Option Compare Text makes string comparisons in this file
' ignore case.
Option Compare Text

Imports System.Math
Imports System.Drawing.Drawing2D


Partial Public Class frmVisualGlyph
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Reuses the direction buttons' click handlers instead of separate setup code, so any handler
  ''' reached this way runs with a null sender and null event args.
  ''' </summary>
  Public Sub InitializeWritingDirection()
    ' Writing directions are stored offset by vgLeftToRight, so 0 to 5 map to the six buttons.
    ' Any other value does nothing.
    Select Case Glyph.CurrentWritingDirection - vgLeftToRight
      Case 0
        btnLeftToRight_Click(Nothing, Nothing)

      Case 1
        btnRightToLeft_Click(Nothing, Nothing)

      Case 2
        btnDownLeftRight_Click(Nothing, Nothing)

      Case 3
        btnDownRightLeft_Click(Nothing, Nothing)

      Case 4
        btnVertikal90_Click(Nothing, Nothing)

      Case 5
        btnVertikalRotate90Mirror_Click(Nothing, Nothing)
    End Select
  End Sub

  ''' <summary>
  ''' Copies Glyph.RotationAngle into the trackbar and its group caption, then repaints the preview
  ''' so pbPreviewGlyph_Paint draws at the new angle. The angle must lie within the trackbar's
  ''' Minimum..Maximum, or assigning Value throws.
  ''' </summary>
  Public Sub setRotationAngle()
    With Me
      .tbRotationAngle.Value = Glyph.RotationAngle
      .grbRotationAngle.Text = "Rotation Angle: " & Glyph.RotationAngle
      .pbPreviewGlyph.Invalidate()
    End With
  End Sub

  ''' <summary>
  ''' Greys all six direction buttons, then blackens only the current one. Each direction also
  ''' chooses how new lines are made: the four horizontal and downward directions use
  ''' setNewLineAutomatic, and the two vertical ones use setNewLineManual. A value outside 0..5
  ''' leaves every button grey and calls neither.
  ''' </summary>
  Public Sub setButtonsWritingDirection()
    With Me
      .btnRightToLeft.ForeColor = Color.DarkGray
      .btnLeftToRight.ForeColor = Color.DarkGray
      .btnDownRightLeft.ForeColor = Color.DarkGray
      .btnDownLeftRight.ForeColor = Color.DarkGray
      .btnVertikal90.ForeColor = Color.DarkGray
      .btnVertikalRotate90Mirror.ForeColor = Color.DarkGray

      ' For example, a CurrentWritingDirection of vgLeftToRight + 4 lands in Case 4, which
      ' blackens btnVertikal90 and switches to manual new lines.
      Select Case Glyph.CurrentWritingDirection - vgLeftToRight
        Case 0
          .btnLeftToRight.ForeColor = Color.Black
          setNewLineAutomatic()
        Case 1
          .btnRightToLeft.ForeColor = Color.Black
          setNewLineAutomatic()
        Case 2
          .btnDownLeftRight.ForeColor = Color.Black
          setNewLineAutomatic()
        Case 3
          .btnDownRightLeft.ForeColor = Color.Black
          setNewLineAutomatic()
        Case 4
          .btnVertikal90.ForeColor = Color.Black
          setNewLineManual()
        Case 5
          .btnVertikalRotate90Mirror.ForeColor = Color.Black
          setNewLineManual()
      End Select
    End With
  End Sub

  ''' <summary>
  ''' Draws the sign "a" of font "vgPlus01" at 50 pt, centred in the preview box, in Glyph.Color,
  ''' applying Glyph's design, mirror and rotation. Only the four design constants below draw
  ''' anything. Any other design still disposes the GDI+ objects at the end.
  ''' </summary>
  Private Sub pbPreviewGlyph_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbPreviewGlyph.Paint
    ' Always True, so comparing Glyph.Mirror with it is the same as testing Mirror = True, and the
    ' ElseIf branches below catch every mirrored case.
    Dim verticalMirror As Boolean = True

    Dim CharWidth As Single, CharHeight As Single
    Dim GlyphPoint As PointF
    Dim g As System.Drawing.Graphics
    Dim brush As SolidBrush
    Dim path As New GraphicsPath()
    Dim font As Font
    Dim pen As Pen
    Dim emFontSize As Single
    Dim GlyphName As String
    Dim Converter As Single

    ' Converts points to pixels at 96 DPI: 96 / 72 = 1.333. GraphicsPath.AddString takes its em
    ' size in world units, while Font takes points. A 50 pt font therefore becomes a 66.67 px
    ' path, so outline and filled previews match the size of the DrawString designs.
    Converter = 96 / 72
    g = e.Graphics
    g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
    brush = New SolidBrush(Glyph.Color)
    pen = New Pen(brush)
    GlyphName = "a"
    emFontSize = 50
    font = New Font("vgPlus01", emFontSize)

    ' MeasureString returns the layout box including GDI+ padding. Half of it is used as the
    ' offset that centres the box on the origin. For example, a 60x80 box gives GlyphPoint
    ' (-30,-40).
    Dim sizeSign As SizeF = g.MeasureString(GlyphName, font)
    CharWidth = sizeSign.Width
    CharHeight = sizeSign.Height
    GlyphPoint = New PointF(-CharWidth / 2, -CharHeight / 2)

    Select Case Glyph.Design
      Case vgDesignStandard
        ' Moves the origin to the centre of the preview so that mirroring and rotation pivot
        ' there. Graphics transforms prepend by default, so each point is rotated first, then
        ' flipped, then moved to the centre.
        g.TranslateTransform(pbPreviewGlyph.Width / 2, pbPreviewGlyph.Height / 2)
        If Glyph.Mirror Then
          g.ScaleTransform(-1, 1)
        End If
        ' Only a positive angle rotates the sign; zero or a negative angle draws it upright.
        If Glyph.RotationAngle > 0 Then
          GlyphPoint = New PointF(-CharWidth / 2, -CharHeight / 2)
          g.RotateTransform(Glyph.RotationAngle)
        End If
        g.DrawString("a", font, brush, GlyphPoint)
        ' Clears the transform so the GDI+ calls after this Select run untransformed.
        g.ResetTransform()

      Case vgDesignStandardBold
        ' The old font is disposed before being replaced. CharWidth and CharHeight keep the size
        ' measured with the regular font, so the bold sign is centred using the regular box.
        font.Dispose()
        font = New Font("vgPlus01", emFontSize, FontStyle.Bold)
        g.TranslateTransform(pbPreviewGlyph.Width / 2, pbPreviewGlyph.Height / 2)
        If Glyph.Mirror Then
          g.ScaleTransform(-1, 1)
        End If
        If Glyph.RotationAngle > 0 Then
          GlyphPoint = New PointF(-CharWidth / 2, -CharHeight / 2)
          g.RotateTransform(Glyph.RotationAngle)
        End If
        g.DrawString("a", font, brush, GlyphPoint)
        g.ResetTransform()

      Case vgDesignOutline
        ' The outline design works in absolute preview coordinates instead of translating to the
        ' centre, so GlyphPoint here is the top-left of the centred character box.
        GlyphPoint = New PointF(pbPreviewGlyph.Width / 2 - CharWidth / 2, pbPreviewGlyph.Height / 2 - CharHeight / 2)
        path.StartFigure()
        Select Case Glyph.RotationAngle
          Case 0
            If Glyph.Mirror = False Then
              ' Style 0 is FontStyle.Regular. The path's em size is the font's point size times
              ' Converter, so the outline has the same size as the filled designs.
              path.AddString(GlyphName, font.FontFamily, 0, font.Size * Converter, GlyphPoint, StringFormat.GenericDefault)
              g.DrawPath(pen, path)
            ElseIf Glyph.Mirror = verticalMirror Then
              path.StartFigure()
              'Glyph.mirror
              path.AddString(GlyphName, font.FontFamily, 0, font.Size * Converter, New Point(0, 0), StringFormat.GenericDefault)
              ' The path is built at the origin. It is moved to the right edge of the character
              ' box and then flipped, so the mirrored sign fills the same box. For example, in a
              ' 200 px wide box with CharWidth 60, GlyphPoint.X is 70, and the flipped sign spans
              ' x = 130 back to 70.
              g.TranslateTransform(GlyphPoint.X + CharWidth, GlyphPoint.Y)
              g.ScaleTransform(-1, 1)
              g.DrawPath(pen, path)
            End If

          Case Is <> 0
            If Glyph.Mirror = False Then
              ' Because transforms prepend, each path point is first shifted by half the character
              ' box, then rotated, then moved to the box centre. The sign therefore turns about
              ' its own centre.
              g.TranslateTransform(GlyphPoint.X + (CharWidth / 2), GlyphPoint.Y + (CharHeight / 2))
              g.RotateTransform(Glyph.RotationAngle)
              path.AddString(GlyphName, font.FontFamily, 0, font.Size * Converter, New PointF(0, 0), StringFormat.GenericDefault)
              g.TranslateTransform(-CharWidth / 2, -CharHeight / 2)
              g.DrawPath(pen, path)
            ElseIf Glyph.Mirror = verticalMirror Then
              g.TranslateTransform(GlyphPoint.X + (CharWidth / 2), GlyphPoint.Y + (CharHeight / 2))
              g.RotateTransform(Glyph.RotationAngle)
              path.AddString(GlyphName, font.FontFamily, 0, font.Size * Converter, New PointF(0, 0), StringFormat.GenericDefault)
              ' Here the flip comes after the half-box shift in point order, so the sign is
              ' mirrored about its own centre and then rotated.
              g.ScaleTransform(-1, 1)
              g.TranslateTransform(-CharWidth / 2, -CharHeight / 2)
              g.DrawPath(pen, path)
            End If
        End Select
        ' Clears the figures added above. The path object itself is disposed after the Select.
        path.Reset()

      Case vgDesignInsideBlack
        GlyphPoint = New PointF(pbPreviewGlyph.Width / 2 - CharWidth / 2, pbPreviewGlyph.Height / 2 - CharHeight / 2)
        Dim OuterContours As String
        ' Reads the outer contour selection from the font's name and the character code of "a". It
        ' must run before the font is disposed on the next line.
        OuterContours = getOuterContours(font.Name, AscW(GlyphName))
        font.Dispose()
        font = New Font("vgPlus01", emFontSize * Converter)
        ' The shared Contours field is cleared just before FontSignToVectorGraphic runs.
        ' FillSelectedContours then receives whatever that call leaves in Contours, filled with
        ' the brush for the contours listed in OuterContours.
        Contours = Nothing
        Select Case Glyph.RotationAngle
          Case 0
            If Glyph.Mirror = False Then
              FontSignToVectorGraphic(font, GlyphName, New PointF(0, 0), False, 0, 0)
              g.TranslateTransform(GlyphPoint.X, GlyphPoint.Y)
              FillSelectedContours(g, Contours, OuterContours, brush)
            ElseIf Glyph.Mirror = verticalMirror Then
              FontSignToVectorGraphic(font, GlyphName, New PointF(0, 0), False, 0, 0)
              g.TranslateTransform(GlyphPoint.X + CharWidth, GlyphPoint.Y)
              g.ScaleTransform(-1, 1)
              FillSelectedContours(g, Contours, OuterContours, brush)
            End If

          Case Is <> 0
            If Glyph.Mirror = False Then
              ' The sign is placed at minus half the character box, centring it on the origin. The
              ' translate and rotate that follow turn it about its centre at the preview's middle.
              FontSignToVectorGraphic(font, GlyphName, New PointF(-CharWidth / 2, -CharHeight / 2), False, 0, 0)
              g.TranslateTransform(GlyphPoint.X + (CharWidth / 2), GlyphPoint.Y + (CharHeight / 2))
              g.RotateTransform(Glyph.RotationAngle)
              FillSelectedContours(g, Contours, OuterContours, brush)
            ElseIf Glyph.Mirror = verticalMirror Then
              FontSignToVectorGraphic(font, GlyphName, New PointF(-CharWidth / 2, -CharHeight / 2), False, 0, 0)
              g.TranslateTransform(GlyphPoint.X + (CharWidth / 2), GlyphPoint.Y + (CharHeight / 2))
              ' Scale is called before rotate, so with prepended transforms each point is rotated
              ' first and then flipped.
              g.ScaleTransform(-1, 1)
              g.RotateTransform(Glyph.RotationAngle)
              FillSelectedContours(g, Contours, OuterContours, brush)
            End If
        End Select
    End Select
    ' Disposes whichever font is current, including the bold or enlarged replacements made above.
    path.Dispose()
    pen.Dispose()
    brush.Dispose()
    font.Dispose()
  End Sub

  ''' <summary>
  ''' Records the values needed before a trackbar size change: the selected object's bounds as an
  ''' integer Rectangle, and the current numeric value. EditFontSizeValue is the value restored if
  ''' EditFontSize fails. The undo snapshot is taken here so the matching after-snapshot comes on
  ''' MouseUp.
  ''' </summary>
  Private Sub tbEditFontSize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If isGlyphSelected(0) = False Then Exit Sub

    Dim Pointer As Integer = SelectedObjects.Pointer(0)
    oldBoundingRectangle = RectFtoRect(ScreenObjects(pbDrawIndex).Objects(Pointer).BoundingRectangle)
    EditFontSizeValue = CType(nudEditFontSize.Value, Integer)
    ObjectsToStackBeforeAction(2)
  End Sub

  Private Sub tbEditFontSize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If isGlyphSelected(0) = False Then Exit Sub

    Dim result As Boolean
    ' The new size comes from nudEditFontSize, not from the trackbar. Convert.ToInt16 rounds a
    ' decimal to the nearest whole number and throws outside the Short range.
    result = EditFontSize(Convert.ToInt16(nudEditFontSize.Value))

    If result = False Then
      nudEditFontSize.Value = EditFontSizeValue
      gbEditFontSize.Text = "Edit Font Size: " & EditFontSizeValue
    Else
      ObjectsToStackAfterAction(2)
    End If
  End Sub

  ''' <summary>
  ''' Updates only the caption while dragging. The sign is resized once, on MouseUp.
  ''' </summary>
  Private Sub tbEditFontSize_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If isGlyphSelected(0) = False Then Exit Sub

    Dim FontSize As Short = Convert.ToInt16(nudEditFontSize.Value)
    gbEditFontSize.Text = "Edit Font Size: " & FontSize
    tbEditGlyph.Focus()
  End Sub

  ''' <summary>
  ''' Saves the value on entering the field, so a failed edit, whether by spinner or by keyboard,
  ''' can be rolled back to it.
  ''' </summary>
  Private Sub nudEditFontSize_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudEditFontSize.Enter
    EditFontSizeValue = CType(nudEditFontSize.Value, Integer)
  End Sub

  ''' <summary>
  ''' Takes the same snapshot as the trackbar's MouseDown but leaves EditFontSizeValue alone, since
  ''' Enter has already set it.
  ''' </summary>
  Private Sub nudEditFontSize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nudEditFontSize.MouseDown
    If isGlyphSelected(0) = False Then Exit Sub
    Dim Pointer As Integer = SelectedObjects.Pointer(0)
    oldBoundingRectangle = RectFtoRect(ScreenObjects(pbDrawIndex).Objects(Pointer).BoundingRectangle)
    ObjectsToStackBeforeAction(2)
  End Sub

  Private Sub nudEditFontSize_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nudEditFontSize.MouseUp
    If isGlyphSelected(0) = False Then Exit Sub

    Dim result As Boolean
    Dim fontSize As Short = Convert.ToInt16(nudEditFontSize.Value)

    result = EditFontSize(fontSize)
    If result = False Then
      nudEditFontSize.Value = EditFontSizeValue
      gbEditFontSize.Text = "Edit Font Size: " & EditFontSizeValue
    Else
      If isGlyphSelected(0) Then
        ' On success, refreshes the property display, shows the object's new bounds and moves
        ' focus to the foot input box.
        setGlyphProperties(SelectedObjects.Pointer(0))
        FileSaved = False
      End If
      Dim Pointer As Integer = SelectedObjects.Pointer(0)
      ObjectsToStackAfterAction(2)
      ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(Pointer).BoundingRectangle)
      tbInputGlyphFoot.Focus()
    End If
  End Sub

  ''' <summary>
  ''' Returns True when no glyph is selected, because the function's value is set at the start and
  ''' kept on that exit path. Otherwise it returns DisplayNewSign's result for the object's own font
  ''' index and glyph at the new size. The selection frame is recomputed only for a single
  ''' selection. FileSaved is cleared and the canvas repainted even when DisplayNewSign returns
  ''' False.
  ''' </summary>
  Public Function EditFontSize(ByVal newFontSize As Short) As Boolean
    EditFontSize = True
    gbEditFontSize.Text = "Edit Font Size: " & newFontSize

    If isGlyphSelected(0) = False Then
      tbEditGlyph.Focus()
      Exit Function
    Else
      tbEditGlyph.Focus()
      Dim Pointer As Integer = SelectedObjects.Pointer(0)
      EditFontSize = DisplayNewSign(ScreenObjects(pbDrawIndex).Objects(Pointer).iFontName, newFontSize, ScreenObjects(pbDrawIndex).Objects(Pointer).Glyph)
      If SelectedObjects.Pointer.Length = 1 Then
        DragObjects(pbDrawIndex).Objects(1).Rectangle = getSelectionFrameForOneObject(Pointer)
      End If
      FileSaved = False
      pbDraw(pbDrawIndex).Invalidate()
    End If
  End Function

  ''' <summary>
  ''' With a glyph selected, every key is swallowed, so the angle changes only by mouse, where
  ''' MouseDown and MouseUp take the undo snapshots. With no glyph selected, focus leaves the
  ''' trackbar.
  ''' </summary>
  Private Sub tbEditRotationAngle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbEditRotationAngle.KeyDown
    If isGlyphSelected(0) = False Then
      tbEditGlyph.Focus()
    Else
      e.SuppressKeyPress = True
    End If
  End Sub

  ''' <summary>
  ''' Applies the angle live while dragging and repaints only the region around the new bounds,
  ''' instead of the whole canvas.
  ''' </summary>
  Private Sub tbEditRotationAngle_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbEditRotationAngle.Scroll
    If isGlyphSelected(0) = False Then
      tbEditGlyph.Focus()
      Exit Sub
    End If

    Dim newAngle As Short = tbEditRotationAngle.Value
    gbEditRotationAngle.Text = "Edit Rot. Angle: " & newAngle

    setEditRotationAngle(newAngle)
    Dim rect As Rectangle = getRectInvalidate()
    pbDraw(pbDrawIndex).Invalidate(rect)
    FileSaved = False
    Dim Pointer As Integer = SelectedObjects.Pointer(0)
    ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(Pointer).BoundingRectangle)
    tbInputGlyphFoot.Focus()
  End Sub

  ''' <summary>
  ''' Takes the invalidation area from the first selected object's current BoundingRectangle, so the
  ''' result depends on whether it is called before or after the angle changes.
  ''' </summary>
  Private Function getRectInvalidate() As Rectangle
    Dim Pointer As Integer = SelectedObjects.Pointer(0)
    Return getRectInvalidateFromRect(ScreenObjects(pbDrawIndex).Objects(Pointer).BoundingRectangle)
  End Function

  Private Sub tbEditRotationAngle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbEditRotationAngle.MouseDown
    If isGlyphSelected(0) = False Then
      tbEditGlyph.Focus()
    Else
      ObjectsToStackBeforeAction(2)
    End If
  End Sub

  ''' <summary>
  ''' Applies the final angle, repaints the whole canvas, and closes the undo pair opened in
  ''' MouseDown.
  ''' </summary>
  Private Sub tbEditRotationAngle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbEditRotationAngle.MouseUp
    If isGlyphSelected(0) = False Then
      tbEditGlyph.Focus() : Exit Sub
    End If

    Dim newAngle As Short = tbEditRotationAngle.Value
    If isGlyphSelected(0) = False Then tbEditGlyph.Focus() : Exit Sub

    gbEditRotationAngle.Text = "Edit Rot. Angle: " & newAngle
    setEditRotationAngle(newAngle)
    pbDraw(pbDrawIndex).Invalidate()
    ObjectsToStackAfterAction(2)
    tbInputGlyphFoot.Focus()
  End Sub

  ''' <summary>
  ''' Looks up the font name from the object's font index in arrFontNames. It then asks
  ''' getGlyphMetric for the bounds at the object's size, glyph, angle and mirror state.
  ''' </summary>
  Private Function getGlyphBoundingRect() As RectangleF
    Dim Pointer As Integer = SelectedObjects.Pointer(0)
    Dim FontName As String
    With ScreenObjects(pbDrawIndex).Objects(Pointer)
      FontName = arrFontNames(.iFontName).FontName
      Return getGlyphMetric(FontName, .FontSize, .Glyph, .Angle, .Mirror)
    End With
  End Function

  Private Sub btnEditRotate0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditRotate0.Click
    btnEditRotate0_90_180_270_Click(0)
  End Sub

  Private Sub btnEditRotate90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditRotate90.Click
    btnEditRotate0_90_180_270_Click(90)
  End Sub

  Private Sub btnEditRotate180_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditRotate180.Click
    btnEditRotate0_90_180_270_Click(180)
  End Sub

  Private Sub btnEditRotate270_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditRotate270.Click
    btnEditRotate0_90_180_270_Click(270)
  End Sub

  ''' <summary>
  ''' Serves all four fixed-angle buttons. Choosing the angle the object already has does nothing,
  ''' so no undo entry is recorded for a no-op.
  ''' </summary>
  Private Sub btnEditRotate0_90_180_270_Click(ByVal newAngle As Short)
    If isGlyphSelected(0) = False Then
      tbEditGlyph.Focus() : Exit Sub
    End If
    Dim Pointer As Integer = SelectedObjects.Pointer(0)

    If ScreenObjects(pbDrawIndex).Objects(Pointer).Angle = newAngle Then tbEditGlyph.Focus() : Exit Sub

    ObjectsToStackBeforeAction(2)
    gbEditRotationAngle.Text = "Edit Rot. Angle: " & newAngle
    pbDraw(pbDrawIndex).Invalidate(getRectInvalidate())
    setEditRotationAngle(newAngle)
    Dim rect As Rectangle = getRectInvalidate()
    ' The rectangle comes from the bounds after the new angle is set. Each side is widened by 50
    ' px, so a 40x60 rect at (100,100) becomes 140x160 at (50,50). The earlier footprint is
    ' invalidated separately before the angle changes.
    rect.X -= 50
    rect.Y -= 50
    rect.Height += 100
    rect.Width += 100
    pbDraw(pbDrawIndex).Invalidate(rect)
    ObjectsToStackAfterAction(2)
    ShowObjectPosition(ScreenObjects(pbDrawIndex).Objects(Pointer).BoundingRectangle)
    tbInputGlyphFoot.Focus()
  End Sub

  ''' <summary>
  ''' Rebuilds the bounds from the unrotated black box placed at GlyphPosition plus the BlackBox
  ''' offset. For example, GlyphPosition (100,50) with BlackBox (5,10,40,60) gives (105,60,40,60),
  ''' which getBoundsRotatedRectangle then turns by newAngle. It stores the angle and bounds on the
  ''' first selected object only and always returns True.
  ''' </summary>
  Public Function setEditRotationAngle(ByVal newAngle As Short) As Boolean
    Dim Pointer As Integer = SelectedObjects.Pointer(0)
    setEditRotationAngle = True
    Dim yPoint As PointF
    With ScreenObjects(pbDrawIndex).Objects(Pointer)
      yPoint.X = .GlyphPosition.X + .BlackBox.X
      yPoint.Y = .GlyphPosition.Y + .BlackBox.Y
      .Angle = newAngle
      Dim BoundingRectangle As RectangleF = New RectangleF(yPoint.X, yPoint.Y, .BlackBox.Width, .BlackBox.Height)
      BoundingRectangle = getBoundsRotatedRectangle(BoundingRectangle, newAngle)
      .BoundingRectangle = BoundingRectangle
      ' The frame first matches the rotated bounds. A single selection then replaces it with the
      ' frame from getSelectionFrameForOneObject.
      DragObjects(pbDrawIndex).Objects(1).Rectangle = BoundingRectangle
      If SelectedObjects.Pointer.Length = 1 Then
        DragObjects(pbDrawIndex).Objects(1).Rectangle = getSelectionFrameForOneObject(Pointer)
      End If
      setTabProperties()
      FileSaved = False
    End With
  End Function

  ''' <summary>
  ''' Computes the same rotated rectangle as setEditRotationAngle and returns it without storing it
  ''' as BoundingRectangle. It does write newAngle into the object's Angle.
  ''' </summary>
  Public Function getRotatedBlackBox(ByVal SelectedObjectPointer As Integer, ByVal newAngle As Short) As RectangleF
    Dim yPoint As New PointF
    With ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer)
      yPoint.X = .GlyphPosition.X + .BlackBox.X
      yPoint.Y = .GlyphPosition.Y + .BlackBox.Y
      .Angle = newAngle
      Dim BoundingRectangle As RectangleF = New RectangleF(yPoint.X, yPoint.Y, .BlackBox.Width, .BlackBox.Height)
      BoundingRectangle = getBoundsRotatedRectangle(BoundingRectangle, newAngle)
      Return BoundingRectangle
    End With
  End Function

  ''' <summary>
  ''' Shrinks the selection to its first entry by resizing the pointer array to one element. It then
  ''' recomputes that object's bounds at its current angle and makes the selection frame match.
  ''' </summary>
  Private Sub MultiSelectedtoOneSelected()
    Dim Pointer As Integer = SelectedObjects.Pointer(0)
    ReDim Preserve SelectedObjects.Pointer(0)
    Dim yPoint As New PointF
    With ScreenObjects(pbDrawIndex).Objects(Pointer)
      yPoint.X = .GlyphPosition.X + .BlackBox.X
      yPoint.Y = .GlyphPosition.Y + .BlackBox.Y
      Dim BoundingRectangle As RectangleF = New RectangleF(yPoint.X, yPoint.Y, .BlackBox.Width, .BlackBox.Height)
      BoundingRectangle = getBoundsRotatedRectangle(BoundingRectangle, .Angle)
      .BoundingRectangle = BoundingRectangle
      DragObjects(pbDrawIndex).Objects(1).Rectangle = BoundingRectangle
    End With
  End Sub

  ''' <summary>
  ''' CheckedChanged fires for the button being cleared as well as the one being set. Unlike the
  ''' other three design handlers, this one leaves SuppressEvent as it is when it exits on it.
  ''' </summary>
  Private Sub rbEditDesignNormal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEditDesignStandard.CheckedChanged
    If SuppressEventInitialize Then Exit Sub
    If SuppressEvent Then Exit Sub

    ' In the deselected mode, the design code is written straight into every selected glyph, with
    ' no undo snapshot.
    If Me_rbEditDesignDeselected_Checked Then
      setRbEditDesign(1)
    Else
      If isGlyphSelected(0) = False Then
        tbEditGlyph.Focus()
        Exit Sub
      Else
        btnEditFilledGlyph.Visible = False
        grbEditBold.Enabled = False
        ' Only the newly checked button applies the design. The control changes above run for
        ' either event.
        If rbEditDesignStandard.Checked Then
          MultiSelectedtoOneSelected()
          EditDesign(1)
        End If
        FileSaved = False
        tbInputGlyphFoot.Focus()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Design codes used by the handlers: 1 standard, 2 bold, 3 outline, 4 filled. Selected objects
  ''' that are not glyphs are skipped.
  ''' </summary>
  Private Sub setRbEditDesign(ByVal Design As Short)
    If Me_rbEditDesignDeselected_Checked = False Then Exit Sub

    For index As Integer = 0 To SelectedObjects.Pointer.Length - 1
      Dim Pointer As Integer = SelectedObjects.Pointer(index)
      If isGlyph(Pointer) Then
        ScreenObjects(pbDrawIndex).Objects(Pointer).Type = Design
      End If
    Next
    pbDraw(pbDrawIndex).Invalidate()
  End Sub

  Private Sub rbEditDesignNormalBold_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEditDesignNormalBold.CheckedChanged
    ' SuppressEvent is consumed once: it is reset and the event is ignored, so exactly one
    ' programmatic check change is swallowed.
    If SuppressEvent Then SuppressEvent = False : Exit Sub

    If Me_rbEditDesignDeselected_Checked Then
      setRbEditDesign(2)
    Else
      If isGlyphSelected(0) = False Then
        tbEditGlyph.Focus()
        Exit Sub
      Else
        btnEditFilledGlyph.Visible = False
        grbEditBold.Enabled = True
        If rbEditDesignNormalBold.Checked Then
          MultiSelectedtoOneSelected()
          EditDesign(2)
        End If
        tbInputGlyphFoot.Focus()
        FileSaved = False
        tbEditStyleLineWidth.Enabled = True
      End If
    End If
  End Sub

  ''' <summary>
  ''' Outline works like bold: it enables the bold group and the line-width control and hides the
  ''' contour button.
  ''' </summary>
  Private Sub rbEditDesignOutline_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEditDesignOutline.CheckedChanged
    If SuppressEvent Then SuppressEvent = False : Exit Sub

    If Me_rbEditDesignDeselected_Checked Then
      setRbEditDesign(3)
    Else
      If isGlyphSelected(0) = False Then
        tbEditGlyph.Focus()
        Exit Sub
      Else
        btnEditFilledGlyph.Visible = False
        grbEditBold.Enabled = True
        tbEditStyleLineWidth.Enabled = True
        If rbEditDesignOutline.Checked Then
          MultiSelectedtoOneSelected()
          EditDesign(3)
        End If
        FileSaved = False
        tbInputGlyphFoot.Focus()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Filled is the only design that shows the contour button. After the change, a checked filled
  ''' object has Text1 reset to "0", even if it was already filled with another contour selection.
  ''' </summary>
  Private Sub rbEditDesignFilled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEditDesignFilled.CheckedChanged
    If SuppressEvent Then SuppressEvent = False : Exit Sub

    If Me_rbEditDesignDeselected_Checked Then
      setRbEditDesign(4)
    Else
      If isGlyphSelected(0) = False Then
        tbEditGlyph.Focus()
        Exit Sub
      Else
        btnEditFilledGlyph.Visible = True
        grbEditBold.Enabled = False
        If rbEditDesignFilled.Checked Then
          MultiSelectedtoOneSelected()
          EditDesign(4)
        End If
        Dim Pointer As Integer = SelectedObjects.Pointer(0)
        If Pointer <> -1 Then
          With ScreenObjects(pbDrawIndex).Objects(Pointer)
            If .Type = 4 AndAlso rbEditDesignFilled.Checked Then .Text1 = "0"
          End With
        End If
        FileSaved = False
        tbInputGlyphFoot.Focus()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Applies the design to the first selected object between two undo snapshots. It updates the
  ''' contour button's visibility and, for a single selection, the selection frame.
  ''' </summary>
  Public Sub EditDesign(ByVal Design As Short)

    ObjectsToStackBeforeAction(2)
    Dim result As Boolean = setGlyphStyle(0, Design)
    If result = False Then
      tbEditGlyph.Focus()
      Exit Sub
    End If

    If Design = 4 Then
      btnEditFilledGlyph.Visible = True
    Else
      btnEditFilledGlyph.Visible = False
    End If

    If SelectedObjects.Pointer.Length = 1 Then
      Dim Pointer As Integer = SelectedObjects.Pointer(0)
      DragObjects(pbDrawIndex).Objects(1).Rectangle = getSelectionFrameForOneObject(Pointer)
    End If

    ObjectsToStackAfterAction(2)
    FileSaved = False
    pbDraw(pbDrawIndex).Invalidate()
    tbInputGlyphFoot.Focus()

  End Sub

  ''' <summary>
  ''' The selection check always looks at entry 0, while the object changed is at
  ''' SelectedObjectPointerIndex; callers in this file pass 0.
  ''' </summary>
  Private Function setGlyphStyle(ByVal SelectedObjectPointerIndex As Integer, ByVal GlyphDesign As Short) As Boolean
    If isGlyphSelected(0) = False Then
      tbEditGlyph.Focus()
      Return False
    End If

    Dim Pointer As Integer = SelectedObjects.Pointer(SelectedObjectPointerIndex)
    With ScreenObjects(pbDrawIndex).Objects(Pointer)
      ' A sign made filled fills contour "0", as the Edit tab's Filled button sets it.
      If GlyphDesign = 4 And .Type <> 4 Then .Text1 = "0"
      ' Type is set after the check above, so an object that was already filled keeps its existing
      ' contour string.
      .Type = GlyphDesign
    End With
    Return True
  End Function

  ''' <summary>
  ''' Opens the contour dialog as a modal window for the first selected object. The dialog receives
  ''' the object's index and its current contour string in Text1. The object is forced to type 4
  ''' before the undo snapshot, so the snapshot already holds the filled type.
  ''' </summary>
  Public Sub btnEditFilledGlyph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFilledGlyph.Click
    If isGlyphSelected(0) = False Then tbEditGlyph.Focus() : Exit Sub

    hideFrmHieroglyphs()
    Dim Pointer As Integer = SelectedObjects.Pointer(0)
    With frmEditFontContours
      .iCurrentObject = Pointer
      .OuterContours = ScreenObjects(pbDrawIndex).Objects(Pointer).Text1
      ScreenObjects(pbDrawIndex).Objects(Pointer).Type = 4
    End With
    ObjectsToStackBeforeAction(2)
    frmEditFontContours.ShowDialog()
    ' A cancelled dialog leaves Text1 unchanged and records no after-snapshot.
    If frmEditFontContours.Cancel = False Then
      ScreenObjects(pbDrawIndex).Objects(Pointer).Text1 = frmEditFontContours.OuterContours
      ObjectsToStackAfterAction(2)
      pbDraw(pbDrawIndex).Invalidate()
    End If
    ' Disposing the form's default instance makes the next access create a fresh one, so each
    ' click starts the dialog with new state.
    frmEditFontContours.Dispose()
    showFrmHieroglyphs()
    tbInputGlyphFoot.Focus()
  End Sub

  ''' <summary>
  ''' Turns mirroring off through MirrorGlyph and marks the selected state on the two mirror
  ''' buttons: Black for the active one, DarkGray for the other.
  ''' </summary>
  Private Sub btnEditMirrorFalse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditMirrorFalse.Click
    If isGlyphSelected(0) = False Then
      tbEditGlyph.Focus() : Exit Sub
    End If
    MirrorGlyph(False)
    btnEditMirrorTrue.ForeColor = Color.DarkGray
    btnEditMirrorFalse.ForeColor = Color.Black
    FileSaved = False
    tbInputGlyphFoot.Focus()
  End Sub

End Class
