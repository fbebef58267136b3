Option Compare Text

Imports System.Drawing.Imaging

Partial Public Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form opens. It captures the page size at 100 percent zoom, resets the
    ''' shared editor state, loads the stored glyph in Edit mode, and only then sets the scrollbars
    ''' and draws the background, so both see any loaded image.
    ''' </summary>
    Private Sub frmDrawVectorGlyph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FillComboWithRegularFontNames(cbFonts)
        ' Taken before any zooming, so btnLoadImage_Click can fit and centre an image in unzoomed
        ' page coordinates.
        originalPageRect = New RectangleF(pbDraw.Left, pbDraw.Top, pbDraw.Width, pbDraw.Height)
        pbDrawSize100Prozent = pbDraw.Size

        ' The module keeps the contours, the selection, the background and the undo stack: each
        ' editor starts from nothing.
        Contours = Nothing
        OffsetLineBeziers = Nothing
        StackVectorGraphics = Nothing
        ' The pointer starts at -1, in front of the empty stack.
        StackVectorGraphicsPointer = -1
        Selected = New structSelected
        ' All three indices are cleared, so no contour, segment or drag point counts as selected.
        Selected.ContourIndex = vgNoContourSelected : Selected.LineBezierIndex = -1 : Selected.DragPointIndex = -1
        Background = New structBackGround
        Background.Alpha = tbBackgroundImageAlpha.Value
        Mouse.ButtonDown = vgNoButtonDown
        Grid.Width = CInt(nudGridWidth.Value)
        DrawingMode = vgDrawNothing
        newObjectType = vgNoObject
        ' New contours take their segment type from the radio button's state at load.
        If rbTypeBezier.Checked Then
            NewContourInProgress.LineBezierType = vgBezier
        Else
            NewContourInProgress.LineBezierType = vgLine
        End If

        If EditMode = "Edit" Then ReadVectorGlyphFile()
        setSrollbars()
        DrawBackgroundImage()
    End Sub

    ''' <summary>
    ''' Loads PathVectorGlyphs\SelectedFileName: the contours go back to where they were drawn
    ''' (the string holds them relative to its bounding rectangle), the background as stored.
    ''' </summary>
    Private Sub ReadVectorGlyphFile()
        ' The text before "¬" is split on ";" into background fields: 0 file name, 1 rect
        ' "X,Y,W,H", 2 original size "W,H", 3 Show, 4 Alpha. This is the layout btnApply_Click
        ' writes.
        Dim s As String = IO.File.ReadAllText(UserFilePathes.PathVectorGlyphs & "\" & SelectedFileName)
        Dim rectF As RectangleF = getBoundingRectangleFromVectorGlyphstring(s)
        Dim bg() As String = s.Split("¬"c)(0).Split(";"c)
        Dim r() As String = bg(1).Split(","c)
        Dim o() As String = bg(2).Split(","c)

        ' The contours are shifted by the bounding rectangle's X and Y, which puts them back on
        ' the page where they were drawn.
        Contours = TranslateContours(getContoursFromVectorGlyphString(s), rectF.X, rectF.Y)
        ' If the image file no longer exists, BackGroundBitmap stays Nothing, so
        ' DrawBackgroundImage skips the image while its name is still kept.
        If bg(0) <> "" AndAlso IO.File.Exists(bg(0)) Then LoadBackgroundImage(bg(0))
        With Background
            .BackgroundImageFileName = bg(0)
            .rectf = New RectangleF(CSng(r(0)), CSng(r(1)), CSng(r(2)), CSng(r(3)))
            ' This runs after LoadBackgroundImage, so the stored original size replaces the one
            ' taken from the bitmap.
            .OriginalSizeF = New SizeF(CSng(o(0)), CSng(o(1)))
            .Show = CBool(bg(3))
            .Alpha = CSng(bg(4))
        End With
        ContoursToStack(0)
        setNumberOfContoursAndPoints()
    End Sub

    Private Sub LoadBackgroundImage(ByVal FileName As String)
        ' A copy is kept so that the file is not locked while the editor is open.
        Using img As Image = Image.FromFile(FileName)
            Background.BackGroundBitmap = New Bitmap(img)
        End Using
        Background.BackgroundImageFileName = FileName
        ' The bitmap's pixel size is the aspect ratio that the fit in btnLoadImage_Click and the
        ' proportional resize in MouseMove rely on.
        Background.OriginalSizeF = Background.BackGroundBitmap.Size
    End Sub

    Private Sub btnLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadImage.Click
        Dim scale As Single
        With ofd
            .DefaultExt = "png"
            .FileName = ""
            .Filter = "Image Files|*.bmp;*.png;*.jpg;*.jpeg;*.gif;*.tif;*.tiff"
            .Title = "Open Image File"
            If .ShowDialog <> DialogResult.OK Then Exit Sub
            LoadBackgroundImage(.FileName)
        End With
        ' The image is shown at its own size, made smaller if needed to fit the page, and centred.
        With Background
            ' The fit uses the smaller of the two page-to-image ratios, capped at 1 so images are
            ' never enlarged. For example, a 400x300 page and an 800x400 image give min(0.5, 0.75)
            ' = 0.5, so the image becomes 400x200 at (0, 50).
            scale = Math.Min(1.0F, Math.Min(originalPageRect.Width / .OriginalSizeF.Width, originalPageRect.Height / .OriginalSizeF.Height))
            .rectf.Width = .OriginalSizeF.Width * scale
            .rectf.Height = .OriginalSizeF.Height * scale
            ' Centring is relative to the page origin (0,0), not to pbDraw's position on the form.
            .rectf.X = (originalPageRect.Width - .rectf.Width) / 2
            .rectf.Y = (originalPageRect.Height - .rectf.Height) / 2
            .Alpha = tbBackgroundImageAlpha.Value
            .Show = True
            .ShowSelectionFrame = True
        End With
        Selected.AllContoursSelected = False
        ' In this mode, mouse drags move or resize the image instead of the contours.
        DrawingMode = vgDrawBitmap
        DrawBackgroundImage()
        ContoursToStack(1)
        pbDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Composes pbDraw.BackgroundImage at the current zoom: the background bitmap with its alpha,
    ''' the grid, and the selection frame with its resize square (resizeRectF, unzoomed).
    ''' </summary>
    Private Sub DrawBackgroundImage()
        ' A fresh bitmap the size of pbDraw at the current zoom is composed on every call.
        Dim bmp As New Bitmap(pbDraw.Width, pbDraw.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim r As RectangleF = Background.rectf
        ' Background.rectf stays in unzoomed units and is scaled only for drawing. The mouse
        ' handlers divide by ZoomFactor to match.
        r = New RectangleF(r.X * ZoomFactor, r.Y * ZoomFactor, r.Width * ZoomFactor, r.Height * ZoomFactor)
        ' The square is cleared first, so when no frame is drawn, isMouseOnBitmap has no resize
        ' square to hit.
        Background.resizeRectF = RectangleF.Empty

        If Background.Show AndAlso Not IsNothing(Background.BackGroundBitmap) Then
            Dim cm As New ColorMatrix
            ' Matrix33 scales each pixel's alpha. The 0 to 255 Alpha becomes 0 to 1, so for
            ' example 128 gives about 0.5 opacity.
            cm.Matrix33 = Background.Alpha / 255
            Dim ia As New ImageAttributes
            ia.SetColorMatrix(cm)
            With Background.BackGroundBitmap
                g.DrawImage(Background.BackGroundBitmap, RectFtoRect(r), 0, 0, .Width, .Height, GraphicsUnit.Pixel, ia)
            End With
            If Background.ShowSelectionFrame Then
                Dim p As New Pen(Color.Gray)
                p.DashStyle = Drawing2D.DashStyle.Dash
                g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                ' The hit square is kept in unzoomed coordinates, centred on the image's
                ' bottom-right corner, so it can be tested against unzoomed mouse positions. The
                ' drawn square below uses zoomed coordinates.
                Background.resizeRectF = New RectangleF(Background.rectf.Right - BitmapPointWidth / 2, Background.rectf.Bottom - BitmapPointWidth / 2, BitmapPointWidth, BitmapPointWidth)
                g.FillRectangle(Brushes.Gray, r.Right - BitmapPointWidth / 2, r.Bottom - BitmapPointWidth / 2, BitmapPointWidth, BitmapPointWidth)
            End If
        End If
        ' The grid is drawn after the image, so it stays visible over it.
        If Grid.Show Then DrawGrid(g)
        g.Dispose()
        pbDraw.BackgroundImage = bmp
    End Sub

    Private Sub pbDraw_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw.MouseDown
        ' Mouse positions are converted to unzoomed page units. For example, at zoom 2 a click at
        ' pixel 100 becomes 50.
        Dim x As Single = e.X / ZoomFactor
        Dim y As Single = e.Y / ZoomFactor
        Dim lbi, pIndex As Integer
        Try
            With Mouse
                ' The previous position is set to the down point, so the first MouseMove delta is
                ' measured from here.
                .xDown = x : .yDown = y : .xMove = x : .yMove = y : .PreviousX = x : .PreviousY = y
                .OnDragPoint = False : .OnSelectedContour = False : .OnRectAllContours = False
                If e.Button = MouseButtons.Right Then
                    .ButtonDown = vgRightButtonDown
                Else
                    .ButtonDown = vgLeftButtonDown
                End If
            End With
            Selected.MouseDownPoint = New PointF(x, y)

            ' Ctrl: points are toggled or framed in MouseUp.
            If My.Computer.Keyboard.CtrlKeyDown Then Exit Sub

            ' While a contour is being drawn, a left click adds a point. A right click does
            ' nothing, and no selection logic runs in either case.
            If newObjectType = vgDrawContour Then
                If e.Button = MouseButtons.Left Then AddContourPoint(x, y)
                Exit Sub
            End If
            ' A rectangle or circle is made in MouseUp from the down and up positions.
            If newObjectType = vgDrawRectangle Or newObjectType = vgDrawCircle Then Exit Sub

            If DrawingMode = vgDrawBitmap Then
                Background.CursorLocation = isMouseOnBitmap(x, y)
                ' isMouseOnBitmap returns 1 on the image (move) or 2 on the resize square, as used
                ' in MouseMove. On either, the drag is left to MouseMove.
                If Background.CursorLocation <> vgCursorDefault Then Exit Sub
                ' A click beside the image ends the image mode.
                DrawingMode = vgDrawNothing
                Background.ShowSelectionFrame = False
                DrawBackgroundImage()
            End If

            ' The right-click menu is only reached after image mode has been handled.
            If e.Button = MouseButtons.Right Then
                ShowContourMenu(x, y, e.Location)
                Exit Sub
            End If

            ' The tests run in priority order: the all-contours frame first, then a drag point of
            ' the selected contour, then any contour, and otherwise everything is deselected.
            If Selected.AllContoursSelected AndAlso Selected.RectAllContours.Contains(x, y) Then
                Mouse.OnRectAllContours = True
            ElseIf Selected.ContourSelected AndAlso isMouseOnDragPoint(New PointF(x, y), lbi, pIndex) Then
                ' A point that is not yet selected becomes the only selected one; a selected one
                ' is dragged with the others.
                If Not isContourSelected(x, y) Then
                    ResetSelectedPoints()
                    SelectPoint(x, y)
                End If
                Selected.LineBezierIndex = lbi
                ' isMouseOnDragPoint reports 1 to 3 for P1 to P3, while DragPointIndex is
                ' zero-based.
                Selected.DragPointIndex = pIndex - 1
                Mouse.OnDragPoint = True
                Mouse.DownOnDragPoint = True
            ElseIf isHitContour(x, y, True) Then
                Selected.ContourSelected = True
                Selected.AllContoursSelected = False
                Selected.LineBezierIndex = isHitLineBezier(x, y)
                Mouse.OnSelectedContour = True
                Mouse.DownOnDragPoint = False
            Else
                Selected.ContourSelected = False
                Selected.AllContoursSelected = False
                Selected.ContourIndex = vgNoContourSelected
            End If
            setNumberOfContoursAndPoints()
            pbDraw.Invalidate()
        Catch ex As Exception
            ' Exceptions are only reported under this code, so a failed click leaves the editor
            ' running.
            GeneralMessage("S11.01", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Right click on the selected contour: on a point or on a line/curve, cmsEditContour opens
    ''' for that point or segment.
    ''' </summary>
    Private Sub ShowContourMenu(ByVal x As Single, ByVal y As Single, ByVal Location As Point)
        Dim lbi, pIndex As Integer
        ' The menu needs a selected contour with a valid index.
        If Not Selected.ContourSelected Or Selected.ContourIndex = vgNoContourSelected Then Exit Sub
        If isMouseOnDragPoint(New PointF(x, y), lbi, pIndex) Then
            ResetSelectedPoints()
            With Contours(Selected.ContourIndex).LineBezier(lbi)
                ' Exactly the clicked point of that segment ends up selected.
                .P1Selected = (pIndex = 1) : .P2Selected = (pIndex = 2) : .P3Selected = (pIndex = 3)
            End With
            Selected.DragPointIndex = pIndex - 1
            Mouse.DownOnDragPoint = True
        Else
            lbi = isHitLineBezier(x, y)
            ' A click that hits neither a point nor a segment of the selected contour opens no
            ' menu.
            If lbi = vgNoHit Then Exit Sub
            Mouse.DownOnDragPoint = False
        End If
        Selected.LineBezierIndex = lbi
        With RightClick
            ' The menu handlers read the click from RightClick. PointIndex only matters when a
            ' point was hit.
            .ClickPoint = New PointF(x, y) : .ContourIndex = Selected.ContourIndex : .LineBezierIndex = lbi : .PointIndex = pIndex
        End With
        pbDraw.Invalidate()
        cmsEditContour.Show(pbDraw, Location)
    End Sub

    ''' <summary>
    ''' Each click starts a new segment of the contour in progress; the last one runs to the mouse.
    ''' A click on the first point closes the contour (CloseContour drops that last segment).
    ''' </summary>
    Private Sub AddContourPoint(ByVal x As Single, ByVal y As Single)
        ' n becomes the index of the new segment, which is 0 on the first click.
        Dim n As Integer = -1
        Dim first As PointF
        If Not IsNothing(NewContourInProgress.LineBezier) Then n = NewContourInProgress.LineBezier.Length - 1
        n += 1
        ReDim Preserve NewContourInProgress.LineBezier(n)
        With NewContourInProgress.LineBezier(n)
            .Type = NewContourInProgress.LineBezierType
            .P1 = New PointF(x, y)
        End With
        NewContourInProgress.MouseMovePoint = New PointF(x, y)
        If n = 0 Then NewContourInProgress.FirstLineBezierPoint = New PointF(x, y)
        first = NewContourInProgress.FirstLineBezierPoint
        ' Closing needs n >= 3, meaning at least three points plus the closing click. The click
        ' must land inside an AnchorPointWidth square centred on the first point, for example
        ' within ±4 when the width is 8.
        If n >= 3 AndAlso New RectangleF(first.X - AnchorPointWidth / 2, first.Y - AnchorPointWidth / 2, AnchorPointWidth, AnchorPointWidth).Contains(x, y) Then
            CloseContour()
            ContoursToStack(0)
            setNumberOfContoursAndPoints()
        End If
        pbDraw.Invalidate()
    End Sub

    Private Sub pbDraw_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw.MouseMove
        ' The deltas use PreviousX/Y, which advance only while the left button is held, so each
        ' delta is the step since the last move.
        Dim x As Single = e.X / ZoomFactor
        Dim y As Single = e.Y / ZoomFactor
        Dim dx As Single = x - Mouse.PreviousX
        Dim dy As Single = y - Mouse.PreviousY
        Try
            Mouse.xMove = x : Mouse.yMove = y
            If newObjectType = vgDrawContour Then
                NewContourInProgress.MouseMovePoint = New PointF(x, y)
                pbDraw.Invalidate()
                Exit Sub
            End If
            ' Hover cursors in image mode: SizeAll over the image, SizeNWSE over the resize
            ' square.
            If DrawingMode = vgDrawBitmap And Mouse.ButtonDown = vgNoButtonDown Then
                Select Case isMouseOnBitmap(x, y)
                    Case 2 : pbDraw.Cursor = Cursors.SizeNWSE
                    Case 1 : pbDraw.Cursor = Cursors.SizeAll
                    Case Else : pbDraw.Cursor = Cursors.Default
                End Select
            End If
            If Mouse.ButtonDown <> vgLeftButtonDown Then Exit Sub
            Mouse.PreviousX = x : Mouse.PreviousY = y
            ' With Ctrl held, the drag only repaints and moves nothing.
            If My.Computer.Keyboard.CtrlKeyDown Then pbDraw.Invalidate() : Exit Sub

            ' The first true case wins, so image mode takes priority over any contour drag.
            Select Case True
                Case DrawingMode = vgDrawBitmap
                    Select Case Background.CursorLocation
                        Case 1
                            Background.rectf.Offset(dx, dy)
                        Case 2
                            ' Resizing keeps the image's proportions.
                            Background.rectf.Width = x - Background.rectf.X
                            Background.rectf.Height = Background.rectf.Width * Background.OriginalSizeF.Height / Background.OriginalSizeF.Width
                        Case Else
                            Exit Sub
                    End Select
                    DrawBackgroundImage()
                Case Mouse.OnRectAllContours
                    ' Every contour and the frame around them move by the same delta, so the frame
                    ' keeps enclosing them.
                    For i As Integer = 0 To Contours.Length - 1
                        MoveContour(dx, dy, i)
                    Next
                    Selected.RectAllContours.Offset(dx, dy)
                Case Mouse.OnDragPoint
                    MoveSelectedContourPoints(dx, dy)
                Case Mouse.OnSelectedContour
                    MoveContour(dx, dy, Selected.ContourIndex)
                Case Else
                    Exit Sub
            End Select
            pbDraw.Invalidate()
        Catch ex As Exception
            ' Errors during a drag are reported and the handler returns, leaving any moves already
            ' applied.
            GeneralMessage("S11.02", ex.Message)
        End Try
    End Sub

End Class
