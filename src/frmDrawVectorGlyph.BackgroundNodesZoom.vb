' Handles the glyph editor's background image, node and segment editing, clipboard export and zoom
' buttons. The outline lives in Contours, where each contour is an array of segments of Type "L"
' (line) or "B" (cubic Bezier with control points P2 and P3). Each segment runs from its own P1 to
' the next segment's P1, and the last segment wraps back to the first. Edit handlers act on the
' contour and segment picked in Selected, change the arrays in place by shifting entries and using
' ReDim Preserve, then refresh the counters with setNumberOfContoursAndPoints, call
' ContoursToStack and repaint pbDraw.
Option Compare Text

Partial Public Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the end point of segment iLineBezier in contour iContours, which is the start point
    ''' P1 of the segment after it.
    ''' </summary>
    Private Function getNextContourPoint(ByRef fontContours() As structContour, ByVal iContours As Integer, ByVal iLineBezier As Integer) As PointF

        If (iContours > UBound(fontContours)) Then
            Return fontContours(iContours).LineBezier(iLineBezier).P1 ' previus point !!
        End If

        ' The last segment closes the contour, so it ends at the first segment's start. With 4
        ' segments, index 3 returns LineBezier(0).P1.
        If (iLineBezier >= UBound(fontContours(iContours).LineBezier)) Then
            Return fontContours(iContours).LineBezier(0).P1
        End If

        Return fontContours(iContours).LineBezier(iLineBezier + 1).P1

    End Function


#Region "Background Image"
    ''' <summary>
    ''' Shows the loaded background image with its selection frame and switches DrawingMode to "B".
    ''' All contours are deselected so that later mouse actions go to the image rather than the
    ''' outline. Nothing happens until a file name has been set.
    ''' </summary>
    Private Sub btnBackgroundImageSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackgroundImageSelect.Click
        If (Background.BackgroundImageFileName = "") Then
            Exit Sub
        End If
        Background.Show = True
        Background.ShowSelectionFrame = True
        Selected.AllContoursSelected = False
        DrawBackgroundImage()
        DrawingMode = "B"
        ContoursToStack(1)

    End Sub

    ''' <summary>
    ''' Clears the picture box background and hides the image. DrawingMode goes back to "N" so that
    ''' mouse actions edit contours again.
    ''' </summary>
    Private Sub btnBackgroundImageDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackgroundImageDelete.Click
        Me.pbDraw.BackgroundImage = Nothing
        Background.Show = False
        Background.ShowSelectionFrame = False
        DrawBackgroundImage()
        ContoursToStack(1)
        DrawingMode = "N"
    End Sub

    ''' <summary>
    ''' Shows the stored bitmap again without the selection frame. Nothing happens when no bitmap is
    ''' held.
    ''' </summary>
    Private Sub btnBackgroundImageRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackgroundImageRestore.Click
        If (IsNothing(Background.BackGroundBitmap)) Then
            Exit Sub
        End If
        Background.Show = True
        Background.ShowSelectionFrame = False
        DrawBackgroundImage()
        ContoursToStack(1)
    End Sub

    ''' <summary>
    ''' The alpha is applied and redrawn only on mouse release, and only while the image is visible.
    ''' This keeps a full redraw from running on every scroll step.
    ''' </summary>
    Private Sub tbBackgroundImageAlpha_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbBackgroundImageAlpha.MouseUp

        If (Background.Show = False) Then
            Exit Sub
        End If

        Background.Alpha = tbBackgroundImageAlpha.Value
        DrawBackgroundImage()
        ContoursToStack(1)

    End Sub

    ''' <summary>
    ''' Updates the value and the group box caption live while dragging, with no redraw.
    ''' </summary>
    Private Sub tbBackgroundImageAlpha_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBackgroundImageAlpha.Scroll
        Background.Alpha = tbBackgroundImageAlpha.Value
        gbALpha.Text = "Alpha: " & Background.Alpha
    End Sub

    ''' <summary>
    ''' Draws the selected character centred in the preview box, at a font size of 60% of the box
    ''' height. With a box width of 100 and a measured text width of 40, the text starts at x = 30.
    ''' </summary>
    Private Sub picPreViewSign_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picPreViewSign.Paint
        Dim g As Graphics = e.Graphics
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Dim fontSize As Single = picPreViewSign.Height * 0.6
        Dim printFont As New Font(cbFonts.Text, fontSize, SelectedTextFontStyle)
        Dim OutputTextSize As SizeF = e.Graphics.MeasureString(ChrW(SelectedTextFontPos), printFont)
        Dim pt As New Point(picPreViewSign.Width / 2 - OutputTextSize.Width / 2, 0)
        g.DrawString(ChrW(SelectedTextFontPos), printFont, Brushes.Black, pt)
        ' The font is built on each paint, so it is disposed here.
        printFont.Dispose()
    End Sub

#End Region

#Region "Nodes and Lines"
    ''' <summary>
    ''' Splits the selected segment by its type. Lines get a new node from InsertLine, and Beziers
    ''' are cut into two curves by InsertBezierPoint.
    ''' </summary>
    Private Sub mnuSplitLineBezier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSplitLineBezier.Click
        Dim contourIndex As Integer = Selected.ContourIndex
        Dim lineBezierIndex As Integer = Selected.LineBezierIndex
        ' -1 means no contour is selected, and the segment index is not used in that case.
        If (contourIndex = -1) Then
            Exit Sub
        End If
        Select Case Contours(contourIndex).LineBezier(lineBezierIndex).Type

            Case "L"
                InsertLine()
                ResetSelectedPoints()
                ContoursToStack(0)
                pbDraw.Invalidate()

            Case "B"
                InsertBezierPoint()
                Selected.ContourSelected = True
                ResetSelectedPoints()
                ContoursToStack(0)
                pbDraw.Invalidate()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles the selected segment between line and Bezier.
    ''' </summary>
    Private Sub mnuConvertToLineBezier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConvertToLineBezier.Click
        Dim lineBezierIndex As Integer = Selected.LineBezierIndex
        Dim newPoint As PointF

        With Contours(Selected.ContourIndex).LineBezier(lineBezierIndex)
            Select Case .Type
                Case "L"

                    ' A line becomes a curve whose control points are derived from its start P1
                    ' and its end point (the next segment's start).
                    .Type = "B"
                    newPoint = getNextFirstPoint(Contours(Selected.ContourIndex), lineBezierIndex)
                    getTwoLineMiddlePoints(.P1, .P2, .P3, newPoint)
                    ResetSelectedPoints()
                    ContoursToStack(0)

                Case "B"

                    ' Only the type changes; P2 and P3 keep their old values but are ignored for
                    ' lines.
                    .Type = "L"
                    ResetSelectedPoints()
                    ContoursToStack(0)

            End Select
        End With
        pbDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then removes the selected contour.
    ''' </summary>
    Private Sub DeleteContour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteContour.Click

        Dim answer As Integer = MsgBox("Delete Contour", MsgBoxStyle.YesNo, "Question")
        If (answer = MsgBoxResult.No) Then
            Exit Sub
        End If

        Dim iNumberOfContours As Integer = Contours.Length

        Select Case iNumberOfContours

            ' Deleting the only contour sets the whole array to Nothing rather than leaving an
            ' empty array. Other code tests this with IsNothing(Contours).
            Case 1
                Selected.ContourSelected = False
                Selected.ContourIndex = -1
                Mouse.xDown = 0
                newObjectType = Nothing
                Contours = Nothing
                ContoursToStack(0)

            Case Else

                ' Moves every later contour down one place over the deleted one. With 3 contours
                ' and index 0 deleted, entries 1 and 2 move to 0 and 1, and the ReDim keeps upper
                ' bound 1.
                For iContours As Integer = Selected.ContourIndex To iNumberOfContours - 2
                    Contours(iContours) = Contours(iContours + 1)
                Next

                Selected.ContourSelected = False
                Selected.ContourIndex = -1

                ReDim Preserve Contours(iNumberOfContours - 2)

                ' Draws at once on a temporary Graphics, and the Invalidate below then repaints
                ' through the normal paint path.
                Using gContours As Graphics = pbDraw.CreateGraphics
                    DrawContours(gContours)
                End Using
                ContoursToStack(0)

        End Select

        setNumberOfContoursAndPoints()
        Selected.LineBezierIndex = 0

        pbDraw.Invalidate()

    End Sub

    Private Sub mnuDeletePoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeletePoint.Click
        DeleteSelectedDragPoint(Selected.LineBezierIndex)
        ContoursToStack(0)
    End Sub

    ''' <summary>
    ''' Deletes the node at LineBezierIndex in the selected contour. If a Bezier control point is
    ''' selected instead, it only turns that segment into a line.
    ''' </summary>
    Private Sub DeleteSelectedDragPoint(ByVal LineBezierIndex As Integer)
        If (IsNothing(Contours)) Then
            Exit Sub
        End If

        With Contours(Selected.ContourIndex).LineBezier(LineBezierIndex)
            If (.Type = "B") Then
                Dim DownPointNumber As Boolean = True

                ' DownPointNumber is True, so these tests read as "P2 is selected" and "P3 is
                ' selected". Removing a control point flattens the curve and keeps the node.
                If (DownPointNumber = .P2Selected) Then
                    .Type = "L"
                    Exit Sub
                ElseIf (DownPointNumber = .P3Selected) Then
                    .Type = "L"
                    Exit Sub
                End If
            End If
        End With

        Dim LineBezierCount As Integer = Contours(Selected.ContourIndex).LineBezier.Length

        ' A contour keeps at least three segments. With 3 segments, the delete is ignored.
        If (LineBezierCount < 4) Then
            Exit Sub
        End If

        Dim i, ContourIndex As Integer
        ContourIndex = Selected.ContourIndex
        ' This reads the type of the segment before the deleted one (the last segment for index 0),
        ' before the shift below changes the array.
        Dim TypeBehindDeleteObject As String = Contours(Selected.ContourIndex).LineBezier(LineBezierCount - 1).Type
        If LineBezierIndex > 0 Then TypeBehindDeleteObject = Contours(Selected.ContourIndex).LineBezier(LineBezierIndex - 1).Type
        ' The end point is read before the shift, while index LineBezierIndex + 1 still holds the
        ' segment after the deleted one. After the shift, that segment sits at LineBezierIndex and
        ' becomes the new end of the previous segment.
        Dim newPoint As PointF = getNextFirstPoint(Contours(Selected.ContourIndex), LineBezierIndex)

        ' Shifts later segments down by one. The ReDim then drops the now duplicated last entry.
        For i = LineBezierIndex To LineBezierCount - 2
            Contours(Selected.ContourIndex).LineBezier(i) = Contours(Selected.ContourIndex).LineBezier(i + 1)
        Next
        ReDim Preserve Contours(Selected.ContourIndex).LineBezier(LineBezierCount - 2)
        ' A Bezier before the deleted node now ends somewhere else, so its control points are
        ' rebuilt from its start and its new end.
        If (TypeBehindDeleteObject = "B") Then
            Select Case LineBezierIndex
                Case 0
                    LineBezierCount = Contours(Selected.ContourIndex).LineBezier.Length
                    ' With index 0 deleted, the previous segment is the last one, which wraps to
                    ' the new first segment. Its end point is fetched again after the array has
                    ' shrunk.
                    newPoint = getNextFirstPoint(Contours(Selected.ContourIndex), -1)
                    With Contours(Selected.ContourIndex).LineBezier(LineBezierCount - 1)
                        getTwoLineMiddlePoints(.P1, .P2, .P3, newPoint)
                    End With
                Case Else
                    With Contours(Selected.ContourIndex).LineBezier(LineBezierIndex - 1)
                        getTwoLineMiddlePoints(.P1, .P2, .P3, newPoint)
                    End With
            End Select
        End If

        setNumberOfContoursAndPoints()
        ' Indices are reset to -1 because the old segment index may now point at a different
        ' segment or past the end.
        Selected.DragPointIndex = -1
        Selected.LineBezierIndex = -1

        pbDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Removes every selected node from the selected contour in one pass. It does not redraw, so
    ''' the caller must repaint.
    ''' </summary>
    Private Sub DeleteAllSelectedDragPoint()

        If (IsNothing(Contours)) Then
            Exit Sub
        End If

        Dim fontContour As New structContour
        ReDim fontContour.LineBezier(0)
        Dim iLineBezier As Integer = -1
        Dim LineBezierIndex As Integer
        ' dragPoint selcted -> convert to dummy 
        For LineBezierIndex = 0 To UBound(Contours(Selected.ContourIndex).LineBezier)

            With Contours(Selected.ContourIndex).LineBezier(LineBezierIndex)
                Dim DownPointNumber As Boolean = True
                ' The checks run in the order P1, P2, P3. A segment with its node P1 selected is
                ' marked "D" for deletion, even if a control point is also selected. A selected
                ' control point only flattens the segment to a line.
                If (DownPointNumber = .P1Selected) Then
                    .Type = "D"
                ElseIf (DownPointNumber = .P2Selected) Then
                    .Type = "L"
                ElseIf (DownPointNumber = .P3Selected) Then
                    .Type = "L"
                End If
            End With
        Next

        ' Copies the segments not marked "D" into a temporary contour, in their original order. If
        ' every segment is marked, the temporary keeps the single default entry from the ReDim
        ' above.
        For LineBezierIndex = 0 To UBound(Contours(Selected.ContourIndex).LineBezier)
            With Contours(Selected.ContourIndex).LineBezier(LineBezierIndex)
                If (Not (.Type = "D")) Then
                    iLineBezier += 1
                    ReDim Preserve fontContour.LineBezier(iLineBezier)
                    fontContour.LineBezier(iLineBezier).Type = .Type
                    fontContour.LineBezier(iLineBezier).P1 = .P1
                    fontContour.LineBezier(iLineBezier).P2 = .P2
                    fontContour.LineBezier(iLineBezier).P3 = .P3
                End If
            End With
        Next

        ' ReDim without Preserve rebuilds the array. Only Type and P1 to P3 are copied back, so
        ' selection flags on the kept segments start cleared.
        ReDim Contours(Selected.ContourIndex).LineBezier(UBound(fontContour.LineBezier))
        For LineBezierIndex = 0 To UBound(fontContour.LineBezier)
            With Contours(Selected.ContourIndex).LineBezier(LineBezierIndex)
                .Type = fontContour.LineBezier(LineBezierIndex).Type
                .P1 = fontContour.LineBezier(LineBezierIndex).P1
                .P2 = fontContour.LineBezier(LineBezierIndex).P2
                .P3 = fontContour.LineBezier(LineBezierIndex).P3
            End With

        Next

        setNumberOfContoursAndPoints()
        Selected.DragPointIndex = -1
        Selected.LineBezierIndex = -1

    End Sub

    ''' <summary>
    ''' Splits the selected Bezier, either at the clicked place on the curve or at the selected
    ''' node.
    ''' </summary>
    Private Sub InsertBezierPoint()
        Dim MouseDown As Boolean = True

        If (Selected.LineBezierIndex = -1) Then
            Exit Sub
        End If

        Select Case Mouse.DownOnDragPoint

            Case False

                InsertBezierPointAtLine()

            ' MouseDown is True, so this branch runs when the mouse went down on a drag point.
            Case MouseDown

                InsertBezierPointAtNode()

        End Select

        setNumberOfContoursAndPoints()

    End Sub

    ''' <summary>
    ''' Splits the selected Bezier into two curves with SplitBezier and stores them at the old index
    ''' and the index after it.
    ''' </summary>
    Private Sub InsertBezierPointAtNode()

        Dim iContours As Integer = Selected.ContourIndex
        Dim iLineBezier As Integer = Selected.LineBezierIndex
        ' The end point must be read before the shift below, because index + 1 then holds a copy
        ' of this same segment.
        Dim MiddlePoint As PointF = getNextFirstPoint(Contours(iContours), iLineBezier)

        With Contours(Selected.ContourIndex).LineBezier(iLineBezier)
            Dim BezierToBeSplit As New structOneBezier
            BezierToBeSplit.P1 = .P1
            BezierToBeSplit.P2 = .P2
            BezierToBeSplit.P3 = .P3
            BezierToBeSplit.P4 = MiddlePoint

            With Contours(Selected.ContourIndex)
                Dim iNumberLineBeziers As Integer = .LineBezier.Length
                ReDim Preserve .LineBezier(iNumberLineBeziers)
                ' Opens a slot after iLineBezier by moving entries up from the end. With 4
                ' segments and a split at index 1, entries 3, 2 and 1 move to 4, 3 and 2. The copy
                ' at index 2 keeps Type "B" for the second half.
                For i As Integer = iNumberLineBeziers To iLineBezier + 1 Step -1
                    .LineBezier(i) = .LineBezier(i - 1)
                Next i
            End With

            Dim TwoBeziers As structTwoBeziers = SplitBezier(BezierToBeSplit)
            With Contours(Selected.ContourIndex).LineBezier(iLineBezier)
                .P1 = TwoBeziers.P1_1
                .P2 = TwoBeziers.P2_1
                .P3 = TwoBeziers.P3_1
            End With
            With Contours(Selected.ContourIndex).LineBezier(iLineBezier + 1)
                .P1 = TwoBeziers.P1_2
                .P2 = TwoBeziers.P2_2
                .P3 = TwoBeziers.P3_2
            End With
            setNumberOfContoursAndPoints()
        End With
    End Sub

    ''' <summary>
    ''' Splits the Bezier under the mouse-down point at that point's curve parameter t, so the new
    ''' node lands where the user clicked.
    ''' </summary>
    Private Sub InsertBezierPointAtLine()

        Dim mousePoint As PointF = Selected.MouseDownPoint
        Dim iContours As Integer = Selected.ContourIndex
        ' The segment is found again by hit test at the mouse-down point, not taken from
        ' Selected.LineBezierIndex.
        Dim iLineBezier As Integer = isHitLineBezier(mousePoint.X, mousePoint.Y)
        Dim MiddlePoint As PointF = getNextFirstPoint(Contours(iContours), iLineBezier)
        Dim t As Single

        With Contours(Selected.ContourIndex).LineBezier(iLineBezier)

            Dim BezierToBeSplit As New structOneBezier
            BezierToBeSplit.P1 = .P1
            BezierToBeSplit.P2 = .P2
            BezierToBeSplit.P3 = .P3
            BezierToBeSplit.P4 = MiddlePoint
            t = getBezierTByPoint(mousePoint, BezierToBeSplit.P1, BezierToBeSplit.P2, BezierToBeSplit.P3, MiddlePoint)
            ' -1 means no parameter matches the clicked point, and the contour is left unchanged.
            If (t = -1) Then
                Exit Sub
            End If

            With Contours(Selected.ContourIndex)
                Dim intNumberLineBeziers As Integer = .LineBezier.Length
                ReDim Preserve .LineBezier(intNumberLineBeziers)
                For i As Integer = intNumberLineBeziers To iLineBezier + 1 Step -1
                    .LineBezier(i) = .LineBezier(i - 1)
                Next i
            End With

            Dim TwoBeziers As structTwoBeziers = SplitBezierAt(BezierToBeSplit, t)
            With Contours(Selected.ContourIndex).LineBezier(iLineBezier)
                .P1 = TwoBeziers.P1_1
                .P2 = TwoBeziers.P2_1
                .P3 = TwoBeziers.P3_1
            End With
            With Contours(Selected.ContourIndex).LineBezier(iLineBezier + 1)
                .P1 = TwoBeziers.P1_2
                .P2 = TwoBeziers.P2_2
                .P3 = TwoBeziers.P3_2
            End With
            setNumberOfContoursAndPoints()
        End With

    End Sub

    ''' <summary>
    ''' Inserts a new node after the selected segment. A click on the segment puts the node at the
    ''' mouse-down point, and a click on a node puts it at the middle of the segment.
    ''' </summary>
    Private Sub InsertLine()

        If (Selected.LineBezierIndex = -1) Then
            Exit Sub
        End If
        Dim MouseDown As Boolean = True

        Select Case Mouse.DownOnDragPoint
            Case False
                With Selected
                    Dim iContours As Integer = .ContourIndex
                    Dim iLineBezier As Integer = .LineBezierIndex
                    Dim MiddleBezierPoint As PointF = getNextFirstPoint(Contours(iContours), iLineBezier)
                    Dim NewMiddlePoint As PointF = MiddlePoint(Contours(iContours).LineBezier(iLineBezier).P1, MiddleBezierPoint)
                    ' The midpoint is computed in both branches but used only when the mouse went
                    ' down on a drag point.
                    Dim MaxILineBezier As Integer = Contours(iContours).LineBezier.Length

                    ReDim Preserve Contours(iContours).LineBezier(MaxILineBezier)
                    ' Moves entries up to free index iLineBezier + 1. Only P1 of the new entry is
                    ' set, so it keeps Type, P2 and P3 from the copied segment.
                    For i As Integer = MaxILineBezier To iLineBezier + 1 Step -1
                        Contours(iContours).LineBezier(i) = Contours(iContours).LineBezier(i - 1)
                    Next i
                    Contours(iContours).LineBezier(iLineBezier + 1).P1 = Selected.MouseDownPoint
                End With
            Case MouseDown
                With Selected
                    Dim iContours As Integer = .ContourIndex
                    Dim iLineBezier As Integer = .LineBezierIndex
                    Dim MiddleBezierPoint As PointF = getNextFirstPoint(Contours(iContours), iLineBezier)
                    Dim NewMiddlePoint As PointF = MiddlePoint(Contours(iContours).LineBezier(iLineBezier).P1, MiddleBezierPoint)
                    Dim MaxILineBezier As Integer = Contours(iContours).LineBezier.Length

                    ReDim Preserve Contours(iContours).LineBezier(MaxILineBezier)
                    For i As Integer = MaxILineBezier To iLineBezier + 1 Step -1
                        Contours(iContours).LineBezier(i) = Contours(iContours).LineBezier(i - 1)
                    Next i
                    Contours(iContours).LineBezier(iLineBezier + 1).P1 = NewMiddlePoint
                End With
        End Select

        ContoursToStack(0)
        setNumberOfContoursAndPoints()

        pbDraw.Invalidate()
    End Sub
#End Region

#Region "Character & Contours"

    ''' <summary>Copy Glyph Graphics to Clpbrd  for Drag and Drop to other Programms</summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        Dim PictureName As String
        Dim OutlinePath As New Drawing2D.GraphicsPath
        Dim OutlineRegion As New Region
        Dim g As Graphics = Me.CreateGraphics
        ' The screen device context is the reference for the metafile. It is released on every
        ' exit path, including the early returns.
        Dim hDC As IntPtr = g.GetHdc
        Dim sc As New System.Collections.Specialized.StringCollection
        If (IsNothing(Contours)) Then
            g.ReleaseHdc(hDC)
            g.Dispose()
            Exit Sub
        End If

        Dim mf As Imaging.Metafile
        Dim gMetaFile As Graphics

        With OutlinePath

            If (UserFilePathes.PathAndFileName = "") Then
                Try
                    Dim path As String
                    path = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                    PictureName = path & "\Metafile.emf"

                Catch e1 As Exception
                    GeneralMessage("S11.05", e1.Message)
                    g.ReleaseHdc(hDC)
                    g.Dispose()
                    Exit Sub
                End Try

            Else
                Dim fiUserFilePath As New IO.FileInfo(UserFilePathes.PathAndFileName)
                PictureName = fiUserFilePath.Directory.FullName & "\vgImages\" & "Metafile.emf"
            End If

            ' Every point is drawn 1 pixel right and down, and the frame is enlarged by 3 pixels.
            ' This keeps strokes at the edge of the glyph inside the image.
            Dim rfBounds As RectangleF = getRegionBounds()
            rfBounds.Width = rfBounds.Width + 3
            rfBounds.Height = rfBounds.Height + 3
            mf = New Imaging.Metafile(PictureName, hDC, rfBounds, Imaging.MetafileFrameUnit.Pixel)

            g.ReleaseHdc(hDC)
            g.Dispose()
            gMetaFile = Graphics.FromImage(mf)
            gMetaFile.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            gMetaFile.PageUnit = GraphicsUnit.Pixel

            ' OutlinePath collects all contours, one closed figure each. Each segment ends at the
            ' next segment's start, moved by the same 1-pixel offset.
            For intContours As Integer = 0 To Contours.Length - 1
                .StartFigure()

                For intcontourPoint As Integer = 0 To Contours(intContours).LineBezier.Length - 1
                    Dim nextP1 As PointF = getNextFirstPoint(Contours(intContours), intcontourPoint)
                    nextP1.X = nextP1.X + 1
                    nextP1.Y = nextP1.Y + 1

                    With Contours(intContours).LineBezier(intcontourPoint)
                        Select Case .Type

                            Case "L"
                                Dim P1 As New PointF(.P1.X + 1, .P1.Y + 1)
                                OutlinePath.AddLine(P1, nextP1)

                            Case "B"
                                With Contours(intContours).LineBezier(intcontourPoint)
                                    Dim P1 As New PointF(.P1.X + 1, .P1.Y + 1)
                                    Dim P2 As New PointF(.P2.X + 1, .P2.Y + 1)
                                    Dim P3 As New PointF(.P3.X + 1, .P3.Y + 1)
                                    OutlinePath.AddBezier(P1, P2, P3, nextP1)
                                End With
                        End Select
                    End With
                Next

                .CloseFigure()

                If (FillOutLine = False) Then
                    gMetaFile.DrawPath(Pens.Black, OutlinePath)
                    .StartFigure()

                ElseIf (FillOutLine = True) Then
                    OutlineRegion.Dispose()
                    OutlineRegion = New Region(OutlinePath)

                End If

            Next

            If (FillOutLine = True) Then
                gMetaFile.FillRegion(System.Drawing.Brushes.Black, OutlineRegion)
            End If

        End With

        sc.Add(PictureName)
        Clipboard.SetFileDropList(sc)

        gMetaFile.Dispose()
        mf.Dispose()
        OutlineRegion.Dispose()
    End Sub

    ''' <summary>
    ''' Toggles the grid and redraws the background layer, where the grid is drawn.
    ''' </summary>
    Private Sub btnGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrid.Click
        Grid.Show = Not (Grid.Show)
        DrawBackgroundImage()
    End Sub

    ''' <summary>
    ''' The new width is stored always, but the grid is redrawn only while it is visible.
    ''' </summary>
    Private Sub nudGridWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGridWidth.ValueChanged
        Grid.Width = CInt(nudGridWidth.Value)
        If (Grid.Show = True) Then
            DrawBackgroundImage()
        End If
    End Sub


    ''' <summary>
    ''' Switches the canvas between a filled glyph and an outline only. The same flag also controls
    ''' how btnCopy exports the glyph.
    ''' </summary>
    Private Sub btnFillOutline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutlineFill.Click
        FillOutLine = True
        pbDraw.Invalidate()
    End Sub

    Private Sub btnOutline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutline.Click
        FillOutLine = False
        pbDraw.Invalidate()
    End Sub

#End Region

#Region "Toolbar designer"

#Region "Zoom"

    ''' <summary>
    ''' This button raises ZoomFactor by 0.1 with the left button or by 0.5 with the right button,
    ''' up to ZoomFactorMax. From 1.0, a right click gives 1.5, shown as "150%".
    ''' </summary>
    Private Sub btnZoomOut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZoomOut.MouseDown

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ZoomFactor = ZoomFactor + 0.1F
            Case Windows.Forms.MouseButtons.Right
                ZoomFactor = ZoomFactor + 0.5F
        End Select

        If (ZoomFactor > ZoomFactorMax) Then
            ZoomFactor = ZoomFactorMax
        End If
        lblZoomFactor.Text = CInt(ZoomFactor * 100) & "%"

        setZoom()
        ' The background selection frame is hidden after zooming, and the image is redrawn at the
        ' new scale before the canvas repaints.
        Background.ShowSelectionFrame = False
        DrawBackgroundImage()
        pbDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' This button lowers ZoomFactor by 0.1 or 0.5, down to ZoomFactorMin, then redraws in the same
    ''' order as the other zoom button.
    ''' </summary>
    Private Sub btnZoomIn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnZoomIn.MouseDown

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ZoomFactor = ZoomFactor - 0.1F
            Case Windows.Forms.MouseButtons.Right
                ZoomFactor = ZoomFactor - 0.5F
        End Select

        If (ZoomFactor < ZoomFactorMin) Then
            ZoomFactor = ZoomFactorMin
        End If
        lblZoomFactor.Text = CInt(ZoomFactor * 100) & "%"

        setZoom()
        Background.ShowSelectionFrame = False
        DrawBackgroundImage()
        pbDraw.Invalidate()
    End Sub

    Private Sub btnZoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoom100.Click
        Zoom100()
    End Sub
#End Region


#End Region

End Class
