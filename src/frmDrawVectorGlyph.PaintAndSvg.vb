' Draws the glyph editor's canvas and handles the form's related clicks: contours as outlines or
' filled, selection boxes, Bézier handle lines, and a dotted rubber band while Ctrl is held. It
' also builds a new contour one segment at a time, closes it into the Contours array, turns a
' character picked from a font grid into contours, and imports and exports SVG. The handlers share
' form state such as Contours, Selected, Mouse, NewContourInProgress and ZoomFactor. After an edit
' they usually call ContoursToStack(0) and then pbDraw.Invalidate so that pbDraw_Paint redraws
' from that state. Option Compare Text makes string tests case-insensitive, so segment types and
' font-name prefixes match in any case.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.Text

Partial Public Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

''' <summary>
''' Marks every point of the selected contour that lies inside rectF. Line segments test only P1,
''' while Bézier segments test P1, P2 and P3. Flags are only ever set to True, so points selected
''' earlier stay selected. Selected.ContourIndex must be a valid index into Contours.
''' </summary>
Private Sub SelectPointsInsideRectangle(rectF As RectangleF)
    Dim i, j, z, ic As Integer
    Dim cp As PointF

    z = Contours(Selected.ContourIndex).LineBezier.Length
    ic = z - 1
    For i = 0 To ic
        With Contours(Selected.ContourIndex).LineBezier(i)
            Select Case .Type
                Case "L"
                    cp = Contours(Selected.ContourIndex).LineBezier(i).P1
                    If rectF.Contains(cp) Then
                        Contours(Selected.ContourIndex).LineBezier(i).P1Selected = True
                    End If
                Case "B"
                    cp = Contours(Selected.ContourIndex).LineBezier(i).P1
                    If rectF.Contains(cp) Then
                        Contours(Selected.ContourIndex).LineBezier(i).P1Selected = True
                    End If
                    cp = Contours(Selected.ContourIndex).LineBezier(i).P2
                    If rectF.Contains(cp) Then
                        Contours(Selected.ContourIndex).LineBezier(i).P2Selected = True
                    End If
                    cp = Contours(Selected.ContourIndex).LineBezier(i).P3
                    If rectF.Contains(cp) Then
                        Contours(Selected.ContourIndex).LineBezier(i).P3Selected = True
                    End If
            End Select
        End With
    Next
End Sub

''' <summary>
''' Drawing order sets the stacking: contours first, then the all-contours box and the offset
''' contour, then drag points and handles, and last the in-progress contour or the rubber band on
''' top.
''' </summary>
Private Sub pbDraw_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pbDraw.Paint
    Dim g As Graphics
    Dim p As Pen
    Dim rectF As RectangleF

    Try
        g = e.Graphics
        ' Everything drawn after this line is scaled by ZoomFactor, so coordinates stay in
        ' unzoomed glyph units and pen widths scale too.
        g.ScaleTransform(ZoomFactor, ZoomFactor)

        If Not IsNothing(Contours) Then
            If FillOutLine = False Then
                DrawContours(g)
            ElseIf FillOutLine = True Then
                DrawRegion(g)
            End If
        End If

        If Selected.AllContoursSelected = True Then
            p = New Pen(Color.LightGray)
            p.Width = 2
            p.DashStyle = Drawing2D.DashStyle.Dot
            ' Grows the stored bounding box by 2 units on each side so the dotted frame does not
            ' cover the outline. For example, X=10, Y=20, W=100, H=50 draws at 8, 18, 104, 54.
            rectF = New RectangleF(Selected.RectAllContours.X - 2, Selected.RectAllContours.Y - 2, Selected.RectAllContours.Width + 4, Selected.RectAllContours.Height + 4)

            g.DrawRectangle(p, RectFtoRect(rectF))
            p.Dispose()
        End If


        If IsNothing(OffsetLineBeziers) = False Then DrawOffsetContour(g) 'Zarys/Offset

        If Selected.ContourSelected = True Then
            DrawDragPoints(g, Selected.ContourIndex)
            DrawControlVector(g, Selected.ContourIndex)
        End If

        If newObjectType = vgDrawContour Then
            DrawContourInProgress(g)

        ElseIf My.Computer.Keyboard.CtrlKeyDown Then
            ' With no button pressed there is no rubber band to draw. Leaving the Sub is harmless
            ' here because this is the last drawing step.
            If Mouse.ButtonDown = -1 Then Exit Sub
            p = New Pen(Color.LightGray)
            p.Width = 2
            p.DashStyle = Drawing2D.DashStyle.Dot
            ' Dragging up or left gives a negative width or height, so the rectangle goes through
            ' getPositiveRectangle before DrawRectangle.
            rectF = New RectangleF(Mouse.xDown, Mouse.yDown, Mouse.xMove - Mouse.xDown, Mouse.yMove - Mouse.yDown)

            rectF = getPositiveRectangle(rectF)
            g.DrawRectangle(p, rectF.X, rectF.Y, rectF.Width, rectF.Height)
            p.Dispose()
        End If

    Catch ex As Exception
        ' Errors during painting are reported with the code "S11.04" instead of leaving the Paint
        ' event.
        GeneralMessage("S11.04", ex.Message)
    End Try


End Sub
''' <summary>
''' Draws dotted handle lines for the selected Bézier segment. P1 is its start anchor, P2 and P3 are
''' its control points, and the next segment's P1 is its end anchor. The Try/Finally disposes the
''' pen on every early Exit Sub.
''' </summary>
Private Sub DrawControlVector(g As Graphics, iContour As Integer)
    Dim cpt1, cpt2, cpt3 As PointF
    Dim p As New Pen(Color.LightBlue)
    Dim i As Integer

    Try
    p.DashStyle = Drawing2D.DashStyle.Dot
    ' Divides by ZoomFactor so the line stays about 2 device pixels wide after ScaleTransform. For
    ' example, ZoomFactor 4 gives a pen width of 0.5.
    p.Width = 2 / ZoomFactor

    If IsNothing(Contours) Then Exit Sub
    If Selected.ContourSelected = False Then Exit Sub
    i = Selected.LineBezierIndex
    If i = -1 Then Exit Sub

    ' Straight segments have no control points, so there are no handles to draw.
    If Contours(Selected.ContourIndex).LineBezier(i).Type = "L" Then Exit Sub

    Select Case Selected.DragPointIndex
        Case -1
            Exit Sub
        Case 0
            'now we have to draw from P1 to P2 and from (in next Bezier!) P1 to P3

            cpt1 = Contours(Selected.ContourIndex).LineBezier(i).P1
            cpt2 = Contours(Selected.ContourIndex).LineBezier(i).P2
            g.DrawLine(p, cpt1, cpt2)

            cpt2 = Contours(Selected.ContourIndex).LineBezier(i).P3
            ' Wraps to segment 0 when the anchor's segment is the last one. With 5 segments and
            ' index 4, i becomes 5, which equals Length, so segment 0's P1 is used.
            i = Selected.LineBezierIndex + 1
            If i = Contours(Selected.ContourIndex).LineBezier.Length Then
                cpt1 = Contours(Selected.ContourIndex).LineBezier(0).P1
            Else
                cpt1 = Contours(Selected.ContourIndex).LineBezier(i).P1
            End If
            g.DrawLine(p, cpt1, cpt2)
        Case 1
            cpt1 = Contours(Selected.ContourIndex).LineBezier(Selected.LineBezierIndex).P1
            cpt2 = Contours(Selected.ContourIndex).LineBezier(Selected.LineBezierIndex).P2
            g.DrawLine(p, cpt1, cpt2)
        ' When P3 is selected, the handle runs from P3 to the end anchor, which is the next
        ' segment's P1, wrapping to segment 0 after the last segment.
        Case 2
            i = Selected.LineBezierIndex
            If i = Contours(Selected.ContourIndex).LineBezier.Length - 1 Then
                cpt1 = Contours(Selected.ContourIndex).LineBezier(0).P1
            Else
                cpt1 = Contours(Selected.ContourIndex).LineBezier(Selected.LineBezierIndex + 1).P1
            End If
            cpt2 = Contours(Selected.ContourIndex).LineBezier(Selected.LineBezierIndex).P3
            g.DrawLine(p, cpt1, cpt2)
    End Select

    Finally
        p.Dispose()
    End Try
End Sub
''' <summary>
''' Returns 2 when the point is in Background.resizeRectF, 1 when it is only in Background.rectf,
''' and 0 otherwise. resizeRectF is tested first, so it wins where the two overlap.
''' </summary>
Private Function isMouseOnBitmap(e_x As Single, e_y As Single) As Integer
    Dim isIt As Boolean
    Dim retValue As Integer = 0

    isIt = Background.resizeRectF.Contains(e_x, e_y)
    If isIt = False Then
        isIt = Background.rectf.Contains(e_x, e_y)
        If isIt = False Then
            retValue = 0
        ElseIf isIt = True Then
            retValue = 1
        End If
    Else
        If isIt = True Then retValue = 2
    End If
    Return retValue

End Function

''' <summary>
''' Stores the press position inside the title label, which starts dragging pnlAction.
''' </summary>
Private Sub lblActionTitle_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblActionTitle.MouseDown
    Mouse.xDown = e.X
    Mouse.yDown = e.Y
End Sub

Private Sub lblActionTitle_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblActionTitle.MouseMove
    Dim p As Panel

    ' Mouse.xDown doubles as the drag flag: 0 means no drag. A press exactly at x = 0 therefore
    ' does not start one.
    If Mouse.xDown = 0 Then Exit Sub

    p = pnlAction
    ' Moves the panel by the distance from the press point. The label moves with the panel, so e.X
    ' stays relative to the same point.
    p.Left = p.Left + e.X - Mouse.xDown
    p.Top = p.Top + e.Y - Mouse.yDown

    ' Each clamp puts the panel back inside the drawing area and also ends the drag by zeroing
    ' Mouse.xDown.
    If p.Left < 0 Then p.Left = 1 : Mouse.xDown = 0
    If p.Top < pnlTop.Height Then p.Top = pnlTop.Height + 1 : Mouse.xDown = 0
    If p.Left + p.Width > pbDraw.Width Then p.Left = pbDraw.Width - p.Width - 8 : Mouse.xDown = 0
    If p.Top + p.Height > Me.Height Then p.Top = Me.Height - p.Height - 20 : Mouse.xDown = 0

    p = Nothing
End Sub

Private Sub lblActionTitle_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblActionTitle.MouseUp
    Mouse.xDown = 0 'now the panel stops to follow the mouse cursor
End Sub

''' <summary>
''' Sets the type for later segments and retypes the last segment of the contour being drawn, then
''' repaints to show the change.
''' </summary>
Private Sub rbTypeLine_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbTypeLine.CheckedChanged
    Dim l As Integer
    NewContourInProgress.LineBezierType = "L"
        If IsNothing(NewContourInProgress.LineBezier) Then Exit Sub
        l = NewContourInProgress.LineBezier.Length
        NewContourInProgress.LineBezier(l - 1).Type = "L"
        pbDraw.Invalidate()
End Sub

Private Sub rbTypeBezier_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbTypeBezier.CheckedChanged
    Dim lon As Integer
    NewContourInProgress.LineBezierType = "B"
        If IsNothing(NewContourInProgress.LineBezier) Then Exit Sub
        lon = NewContourInProgress.LineBezier.Length
        NewContourInProgress.LineBezier(lon - 1).Type = "B"
        pbDraw.Invalidate()
End Sub

''' <summary>
''' Leaves contour-drawing mode, which re-enables the other controls and hides the action panel.
''' </summary>
Private Sub btnActionReset_Click(sender As System.Object, e As System.EventArgs) Handles btnActionReset.Click
    newObjectType = ""
    setDrawContour(False)
    pbDraw.Invalidate()
End Sub

Private Sub btnActionClose_Click(sender As System.Object, e As System.EventArgs) Handles btnActionClose.Click

    ' Needs at least two entries, because CloseContour drops the last one.
    If IsNothing(NewContourInProgress.LineBezier) OrElse NewContourInProgress.LineBezier.Length < 2 Then Exit Sub
    CloseContour()
    ContoursToStack(0)
    pbDraw.Invalidate()
End Sub
''' <summary>
''' Appends the contour being drawn to Contours as a new entry, selects it, and leaves drawing mode.
''' </summary>
Private Sub CloseContour()
    Dim l, lastindex As Integer
    Dim startPoint As PointF

    lastindex = NewContourInProgress.LineBezier.Length - 1
    If IsNothing(Contours) = False Then
        ' l ends up as Contours.Length, the index of the new slot, or 0 when no contours exist
        ' yet.
        l = Contours.Length - 1
        l = l + 1
    ElseIf IsNothing(Contours) = True Then
        l = 0
    End If


    startPoint = NewContourInProgress.LineBezier(0).P1  'A copy of the first point (P1)
    ' Looks at the segment before the dropped last entry. If it is a Bézier,
    ' getTwoLineMiddlePoints receives its P1, P2 and P3 together with the start point.
    Select Case NewContourInProgress.LineBezier(lastindex - 1).Type
        Case "L"
        Case "B"
            With NewContourInProgress.LineBezier(lastindex - 1)
                getTwoLineMiddlePoints(.P1, .P2, .P3, startPoint)
            End With
    End Select

    ReDim Preserve Contours(l)
    ' Removes the last entry. For example, 4 entries keep indices 0 to 2, and segment 2 then ends
    ' at segment 0's P1.
    ReDim Preserve NewContourInProgress.LineBezier(lastindex - 1)

    ' Assigns the array reference, so the new contour and NewContourInProgress.LineBezier now
    ' refer to the same array.
    Contours(l).LineBezier = NewContourInProgress.LineBezier


    Selected.ContourIndex = l
    Selected.LineBezierIndex = 0
    DrawingMode = "N"
    newObjectType = ""
    Selected.ContourSelected = True
    Selected.LineBezierIndex = 0
    pnlAction.Visible = False
    setDrawContour(False)
End Sub
''' <summary>
''' True enters drawing mode: it disables the clipboard, style, undo/redo, bottom panel and tab
''' control, and shows the action panel. False reverses all of this.
''' </summary>
Private Sub setDrawContour(TrueFalse As Boolean)
    grbClipboard.Enabled = Not TrueFalse
    grbStyle.Enabled = Not TrueFalse
    grbUndoRedo.Enabled = Not TrueFalse
    pnlBottom.Enabled = Not TrueFalse
    tc.Enabled = Not TrueFalse
    pnlAction.Visible = TrueFalse


End Sub
''' <summary>
''' Replaces every contour with the outline of the character picked in the font grid, after
''' confirmation when contours already exist.
''' </summary>
Private Sub btnDrawSign_Click(sender As System.Object, e As System.EventArgs) Handles btnDrawSign.Click
    Dim iCount(2) As Integer
    Dim f As Font
    Dim response As Integer
    Dim startPoint As PointF

    If Not IsNothing(Contours) Then
        response = MsgBox("Replace existing Contours", MsgBoxStyle.YesNo, "Question")
        If response = vbNo Then Exit Sub
    End If
    Zoom100()
    Signs.NumberOfSigns = 1
    Signs.GGSignOrValue(0) = ChrW(SelectedTextFontPos)
    Signs.FontNames(0) = cbFonts.Text
    Signs.FontPosition(0) = SelectedTextFontPos

    SelectedGlyph.FontsignOrFromFile = "FontSign"
    SelectedGlyph.FontName = Signs.FontNames(0)
    SelectedGlyph.FontPos = Signs.FontPosition(0)
    ' Uses a 500-unit font drawn from (50, 50) at 100% zoom, so the outline is large compared with
    ' the canvas.
    f = New Font(SelectedGlyph.FontName, 500, FontStyle.Regular)

    Selected.ContourIndex = -1
    ' Contours is cleared before FontSignToVectorGraphic runs and is read again afterwards for the
    ' bounding box.
    Contours = Nothing

    startPoint = New PointF(50, 50)
    FontSignToVectorGraphic(f, ChrW(SelectedGlyph.FontPos), startPoint, True, pbDraw.Width, pbDraw.Height)
    f.Dispose()

    ' The whole new glyph starts selected as a group, and its state is pushed with
    ' ContoursToStack(0).
    Selected.RectAllContours = getBoundingRectAllContours(Contours)
    Selected.AllContoursSelected = True
    Selected.ContourSelected = False
    Selected.ContourIndex = 0
    ContoursToStack(0)
    newObjectType = ""
    DrawingMode = "N"

    iCount = CountContoursAndPoints(Contours)
    
    pbDraw.Invalidate()
End Sub

Private Sub cbFonts_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbFonts.SelectedIndexChanged
    picFontSigns.Invalidate()
End Sub

''' <summary>
''' Draws the character grid of the chosen font. The first available style is used, tried in the
''' order Regular, Italic, Bold, Strikeout. If none of these exists, nothing is drawn.
''' </summary>
Private Sub picFontSigns_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles picFontSigns.Paint
    Dim fp As FontFamily
    Dim f As Font
    Dim ch As String

    Dim i, ic, j, jc As Integer, x As Integer, y As Integer

    SelectedTextFontName = cbFonts.Text
    fp = New FontFamily(SelectedTextFontName)

    If fp.IsStyleAvailable(FontStyle.Regular) Then
        SelectedTextFontStyle = FontStyle.Regular
    ElseIf fp.IsStyleAvailable(FontStyle.Italic) Then
        SelectedTextFontStyle = FontStyle.Italic
    ElseIf fp.IsStyleAvailable(FontStyle.Bold) Then
        SelectedTextFontStyle = FontStyle.Bold
    ElseIf fp.IsStyleAvailable(FontStyle.Strikeout) Then
        SelectedTextFontStyle = FontStyle.Strikeout
    Else
        If fp.IsStyleAvailable(FontStyle.Underline) Then SelectedTextFontStyle = FontStyle.Underline
        fp.Dispose()
        Exit Sub
    End If
    fp.Dispose()

    f = New Font(SelectedTextFontName, 16, SelectedTextFontStyle)

        picFontSignsWidth = picFontSigns.Width
        ' Cells are square: the width is split into picFontSignsColMax columns. The click handler
        ' reuses picFontSignsWidth, so this paint must run before a click can be mapped.
        picFontSignWidth = picFontSignsWidth / picFontSignsColMax
        picFontSignHeight = picFontSignWidth

        ' Leaves two rows' worth of space unused. For example, height 400 and cell size 25 give 16
        ' - 2 = 14, so rows 0 to 14 are drawn.
        jc = CInt(picFontSigns.Height / picFontSignHeight) - 2

    i = vsbText.Value
    For j = 0 To jc
        i = i - 1
        For ic = 0 To pbFontSigns.Columns

            i = i + 1
            ch = ChrW(i)
        x = (ic * picFontSignWidth) - 2
        y = j * picFontSignHeight

        ' Fonts whose names begin with vgPlus are shifted into the Private Use Area. Code 32 maps
        ' to U+E000, since 32 + &HE000 - &H20 = &HE000.
        If Mid(SelectedTextFontName, 1, 6) = "vgPlus" Then
            ch = ChrW(i + &HE000 - &H20)
            e.Graphics.DrawString(ch, f, Brushes.Black, CSng(x), CSng(y))
        Else
            ch = ChrW(i)
            e.Graphics.DrawString(ch, f, Brushes.Black, CSng(x), CSng(y))
        End If
        Next ic
    Next j
    f.Dispose()

End Sub

Private Sub vsbText_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles vsbText.Scroll
    picFontSigns.Invalidate()
End Sub

''' <summary>
''' Turns a click into a character code using the same cell layout and scroll offset as the grid
''' paint, then stores the code for btnDrawSign.
''' </summary>
Private Sub picFontSigns_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picFontSigns.MouseDown
    Dim ix1, iy1, i, ip, iTextOffset As Integer


    'Now Translate the x/y coordinated to Signs Column/Row
    ix1 = e.X
    iy1 = e.Y

    picFontSignWidth = picFontSignsWidth / picFontSignsColMax
    picFontSignHeight = picFontSignWidth


    ' Subtracting 0.5 before rounding gives the cell the click falls in. With a cell width of 25
    ' and x = 60, 2.4 - 0.5 = 1.9 rounds to column 2.
    ix1 = Math.Round(ix1 / picFontSignWidth - 0.5, 0)
    iy1 = Math.Round(iy1 / picFontSignHeight - 0.5, 0)

    'Now translate the RC to the correct sign position as a
    '32 characters font

    Select Case Mid(cbFonts.Text, 1, 6)

        Case "vgPlus"
            iTextOffset = vsbText.Value
            ' The code is the scroll value plus row × columns plus column. For example, scroll 32,
            ' row 1, column 2 and 16 columns give 50.
            ip = iTextOffset + iy1 * picFontSignsColMax + ix1
            ip = ip + &HE000 - &H20

        Case Else
            iTextOffset = vsbText.Value
            ip = iTextOffset + iy1 * picFontSignsColMax + ix1

        Select Case ChrW(ip)

                ' Codes 166 and 172 are replaced by 32.
                Case ChrW(166), ChrW(172)
                    ip = 32
                Case Else
            End Select

    End Select

    SelectedTextFontPos = ip
    txtPosition.Text = ip.ToString

    btnDrawSign.Enabled = True
        picPreViewSign.Invalidate()


End Sub

''' <summary>
''' Loads an SVG through importSVG, which returns a glyph string. An empty string means nothing
''' usable was found. It replaces all contours, places the shape near the canvas centre, and records
''' it for undo.
''' </summary>
Private Sub btnImportSVG_Click(sender As System.Object, e As System.EventArgs) Handles btnImportSVG.Click
    Dim iCount(2) As Integer
    Dim rv As Integer
    Dim s As String
    Dim rectF As RectangleF
    Dim lastContour As Integer
    Dim startPoint As PointF

    With ofd

        .DefaultExt = "svg"
        .ValidateNames = True
        .Filter = "SVG Files|*.svg"
        .Title = "Open SVG File"
        rv = .ShowDialog
        If rv <> vbOK Then Exit Sub

        s = importSVG(.FileName)
        If s = "" Then
            MsgBox("No Contour Found or Invalid SVG File")
            Exit Sub 'No Contour imported
        End If
        Contours = Nothing
        Selected.ContourSelected = False
        Selected.AllContoursSelected = False
        Selected.ContourIndex = -1

        rectF = getBoundingRectangleFromVectorGlyphstring(s) 'Gets the Boundingbox of all shapes
        Contours = getContoursFromVectorGlyphString(s)
        lastContour = Contours.Length - 1
        ' Shifts by half of the free space. For example, a canvas 800 wide and a shape 200 wide
        ' give an X offset of 300.
        Contours = TranslateContours(Contours, (pbDraw.Width / 2 - rectF.Width / 2), (pbDraw.Height / 2 - rectF.Height / 2))

        ContoursToStack(0)

        newObjectType = ""
        DrawingMode = "N"
        'Now count Contours and Points and set label CountersPoints.Text

        iCount = CountContoursAndPoints(Contours)
        lblContourCount.Text = iCount(0).ToString
        lblPointCount.Text = iCount(1).ToString
        NumberOfContours = iCount(0)
        NumberOfPoints = iCount(1)
        newObjectType = ""
        pbDraw.Invalidate()
    End With
End Sub

''' <summary>
''' Refreshes the stored totals from Contours without touching the labels.
''' </summary>
Private Sub setNumberOfContoursAndPoints()
    Dim iCount(2) As Integer
    iCount = CountContoursAndPoints(Contours)
    NumberOfContours = iCount(0)
    NumberOfPoints = iCount(1)

End Sub

''' <summary>
''' Saves the current contours as SVG text, creating the target folder first when it does not exist.
''' </summary>
Private Sub btnExportSVG_Click(sender As System.Object, e As System.EventArgs) Handles btnExportSVG.Click
    Dim s As String
    Dim i As Integer
    Dim fi As IO.FileInfo
    Dim strPath As String

    If IsNothing(Contours) Then
        MsgBox("No Contour found")
        Exit Sub
    Else
        With sfd

            .DefaultExt = "vgPlus"
            .FileName = "Noname.svg"
            .OverwritePrompt = True
            .ValidateNames = True
            .Filter = "SVG Files (*.SVG)|*.SVG"
            .Title = "Save SVG File as"
            i = .ShowDialog
            If i = vbCancel Then Exit Sub

            fi = New IO.FileInfo(.FileName)
            strPath = fi.DirectoryName
            If Not IO.Directory.Exists(strPath) Then IO.Directory.CreateDirectory(strPath)

            s = CreateSvgString()

            If s = "" Then
                MsgBox("No Contour Found")
            Else
                IO.File.WriteAllText(.FileName, s)
            End If
        End With
    End If

End Sub
''' <summary>
''' Builds one SVG path element in which each contour is a subpath. Every subpath starts with M at
''' the first P1 and ends with z. A line segment writes L plus its end point; a Bézier writes C,
''' then P2, P3 and its end point.
''' </summary>
Private Function CreateSvgString() As String
    Dim sb As StringBuilder = New StringBuilder()
    Dim ss As String = ""
    Dim ic, ip, i, j As Integer
    Dim pt As PointF
    Dim rectF As RectangleF
    Dim pf, ptcyan, ptmagenta As PointF


    Dim c() As structContour

    If IsNothing(Contours) Then Return ss

    ss = ""
    ' Works on separate arrays c and translates c, not Contours, so the editor's coordinates stay
    ' unchanged.
    ReDim c(Contours.Length - 1)
    For ic = 0 To Contours.Length - 1

        ReDim Preserve c(ic).LineBezier(Contours(ic).LineBezier.Length - 1)
        For ip = 0 To Contours(ic).LineBezier.Length - 1
            c(ic).LineBezier(ip) = Contours(ic).LineBezier(ip)
        Next
    Next
    rectF = getBoundingRectAllContours(c)
    ' Moves the shape so its bounding box starts at 0,0. With a box at X = 50, Y = 80, the point
    ' (60, 90) becomes (10, 10).
    c = TranslateContours(c, -rectF.X, -rectF.Y)

    sb.Clear()
    sb.Append("<!-- Created with VisualGlyph+ -->")
    sb.Append("<svg xmlns=""http://www.w3.org/2000/svg""")
    ' The page size is fixed at A4, whatever the size of the shape.
    sb.Append(" width=""210mm"" height=""297mm""")
    sb.Append(">")
    sb.Append("<path ")
    sb.Append(" style=""fill:#ffffff;stroke:#000000""")
    sb.Append(" d=""")

    For i = 0 To c.Length - 1

        pf = c(i).LineBezier(0).P1
        ' InvariantCulture forces a period as the decimal separator, as SVG path data requires,
        ' whatever the system locale.
        sb.Append(" M " & pf.X.ToString(CultureInfo.InvariantCulture) & "," & pf.Y.ToString(CultureInfo.InvariantCulture) & " ") 'MoveTo P1
        pt = New PointF(0, 0)
        For j = 0 To c(i).LineBezier.Length - 1
            Select Case c(i).LineBezier(j).Type
                Case "L"
                    sb.Append(" L ")
                    ' The end point of segment j is fetched through getNextContourPoint rather
                    ' than being stored in the segment itself.
                    pt = getNextContourPoint(c, i, j)
                    sb.Append(" " & pt.X.ToString(CultureInfo.InvariantCulture) & "," & pt.Y.ToString(CultureInfo.InvariantCulture) & " ")

                Case "B"
                    sb.Append(" C ")
                    sb.Append(" " & c(i).LineBezier(j).P2.X.ToString(CultureInfo.InvariantCulture) & "," & c(i).LineBezier(j).P2.Y.ToString(CultureInfo.InvariantCulture) & " ")
                    sb.Append(" " & c(i).LineBezier(j).P3.X.ToString(CultureInfo.InvariantCulture) & "," & c(i).LineBezier(j).P3.Y.ToString(CultureInfo.InvariantCulture) & " ")
                    pt = getNextContourPoint(c, i, j)
                    sb.Append(" " & pt.X.ToString(CultureInfo.InvariantCulture) & "," & pt.Y.ToString(CultureInfo.InvariantCulture) & " ")

            End Select

        Next
        sb.Append(" z ") 'closing curve

    Next
    sb.Append("""/>")
    sb.Append("</svg>")

    ss = sb.ToString()
    Return ss

End Function

End Class
