' Handles zoom and scroll placement of the drawing picture box, an undo/redo stack of outline and
' background states, a dashed grid, and toolbar buttons that pick shapes or select, reverse,
' offset and delete outlines. ContoursToStack snapshots the current Contours array (or the
' Background placement) plus the Selected state into StackVectorGraphics at the next pointer slot.
' btnUndo and btnRedo move StackVectorGraphicsPointer, and ContoursFromStack copies that entry
' back into the live state. Many handlers first hide the background selection frame and redraw the
' background image, then set DrawingMode or newObjectType and invalidate pbDraw so it repaints.
' Option Compare Text makes string tests, such as the "L"/"B" Select Case below, case-insensitive.
Option Compare Text

Imports System.Drawing.Drawing2D

Partial Public Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns to 1:1 by restoring pbDraw's position and size from originalPageRect, showing the
    ''' background without its frame, then recomputing the scrollbars to fit the restored size.
    ''' </summary>
    Private Sub Zoom100()
        ZoomFactor = 1
        lblZoomFactor.Text = "100%"
        With pbDraw
            .Left = CInt(originalPageRect.X)
            .Top = CInt(originalPageRect.Y)
            .Width = CInt(originalPageRect.Width)
            .Height = CInt(originalPageRect.Height)
        End With
        With Background
            .Show = True
            .ShowSelectionFrame = False
        End With
        DrawBackgroundImage()
        Call setSrollbars()
        pbDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' Scales only the size of pbDraw from originalPageRect and leaves its position alone; for
    ''' example, a 400x300 page at ZoomFactor 1.5 becomes 600x450, and the scrollbars are then
    ''' recomputed for that size.
    ''' </summary>
    Private Sub setZoom()

        With pbDraw
            .Width = CInt(originalPageRect.Width * ZoomFactor)
            .Height = CInt(originalPageRect.Height * ZoomFactor)
        End With

        Call setSrollbars()
    End Sub

    ''' <summary>
    ''' Steps back one snapshot; if the pointer falls below entry 0, it is held at -1 and the
    ''' outlines are cleared, so a later redo starts again at entry 0.
    ''' </summary>
    Private Sub btnUndo_Click(sender As System.Object, e As System.EventArgs) Handles btnUndo.Click
        StackVectorGraphicsPointer -= 1

        If StackVectorGraphicsPointer < 0 Then
            StackVectorGraphicsPointer = -1
            Selected.AllContoursSelected = False
            Erase Contours

        Else
            ContoursFromStack(StackVectorGraphicsPointer)

        End If

        ' Any parallel-path preview is dropped so it is not drawn against the restored outlines.
        Erase OffsetLineBeziers
        newObjectType = ""
        pbDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Moves forward one snapshot but clamps at the last entry; at the end it simply reloads the
    ''' last entry. From -1 it loads entry 0.
    ''' </summary>
    Private Sub btnRedo_Click(sender As System.Object, e As System.EventArgs) Handles btnRedo.Click
        If IsNothing(StackVectorGraphics) Then Exit Sub

        If StackVectorGraphicsPointer >= StackVectorGraphics.Length - 1 Then
            StackVectorGraphicsPointer = StackVectorGraphics.Length - 1
        Else
            StackVectorGraphicsPointer += 1
        End If
        ContoursFromStack(StackVectorGraphicsPointer)
        Erase OffsetLineBeziers
        newObjectType = ""
        pbDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Pass 0 to store the outlines or 1 to store the background placement; the selection state is
    ''' stored either way. The stack is resized to the new pointer, so any redo entries beyond it
    ''' are discarded: with entries 0..4 and the pointer at 2 after two undos, a new snapshot goes
    ''' to 3 and entry 4 is dropped.
    ''' </summary>
    Public Sub ContoursToStack(ByVal VectorGraphicsOrBackgroundBitmap As Integer)

        Dim i As Integer

        StackVectorGraphicsPointer += 1
        ReDim Preserve StackVectorGraphics(StackVectorGraphicsPointer)

        ' With no contours an outline entry stays empty: no outlines and no selection are stored.
        ' A background entry is still stored, with an empty outline list.
        If IsNothing(Contours) Then
            If VectorGraphicsOrBackgroundBitmap = 0 Then Exit Sub
            ' An upper bound of -1 gives a zero-length outline list, which ContoursFromStack later
            ' uses to tell that the background was stored with no outlines.
            i = -1
        Else
            i = Contours.Length - 1
        End If

        ReDim Preserve StackVectorGraphics(StackVectorGraphicsPointer).Contours(i)


        Select Case VectorGraphicsOrBackgroundBitmap

            Case 0

                StackVectorGraphics(StackVectorGraphicsPointer).VectorGraphicsOrBimap = 0

                ' Contours is not Nothing here because the empty case has already exited; each
                ' contour must have a LineBezier array, or its Length throws.
                For iContour As Integer = 0 To Contours.Length - 1

                    Dim LineBezierCount As Integer = Contours(iContour).LineBezier.Length - 1

                    ' ReDim without Preserve gives the entry a new LineBezier array, and elements
                    ' are copied field by field, so later edits to Contours do not change the
                    ' snapshot.
                    ReDim StackVectorGraphics(StackVectorGraphicsPointer).Contours(iContour).LineBezier(LineBezierCount)

                    For iLineBezier As Integer = 0 To Contours(iContour).LineBezier.Length - 1

                        With Contours(iContour).LineBezier(iLineBezier)
                            Dim Type As String = .Type

                            Dim pp1 As PointF = .P1
                            Dim p1IsChecked As Boolean = .P1Selected

                            Dim pp2 As PointF = .P2
                            Dim p2IsChecked As Boolean = .P2Selected

                            Dim pp3 As PointF = .P3
                            Dim p3IsChecked As Boolean = .P3Selected

                            With StackVectorGraphics(StackVectorGraphicsPointer).Contours(iContour).LineBezier(iLineBezier)
                                .Type = Type
                                .P1 = pp1
                                .P1Selected = p1IsChecked
                                .P2 = pp2
                                .P2Selected = p2IsChecked
                                .P3 = pp3
                                .P3Selected = p3IsChecked
                            End With
                        End With
                    Next
                Next
            ' A background entry sizes its outline list to the current count but does not fill it;
            ' only the bitmap placement fields are copied.
            Case 1
                StackVectorGraphics(StackVectorGraphicsPointer).VectorGraphicsOrBimap = 1
                With StackVectorGraphics(StackVectorGraphicsPointer)
                    .Background.Alpha = Background.Alpha
                    .Background.CursorLocation = Background.CursorLocation
                    .Background.OriginalSizeF = Background.OriginalSizeF
                    .Background.rectf = Background.rectf
                    .Background.Show = Background.Show
                    .Background.ShowSelectionFrame = Background.ShowSelectionFrame
                    .Background.xOffset = Background.xOffset
                    .Background.yOffset = Background.yOffset

                End With
        End Select

        ' The selection is saved for both entry kinds, so indices such as ContourIndex match the
        ' outlines that are current when the snapshot is taken.
        With StackVectorGraphics(StackVectorGraphicsPointer)

            .Selected.AllContoursSelected = Selected.AllContoursSelected
            .Selected.ContourIndex = Selected.ContourIndex
            .Selected.ContourSelected = Selected.ContourSelected
            .Selected.DragPointIndex = Selected.DragPointIndex
            .Selected.LineBezierIndex = Selected.LineBezierIndex
            .Selected.MouseDownPoint = Selected.MouseDownPoint
            .Selected.RectAllContours = Selected.RectAllContours
        End With
    End Sub

    ''' <summary>
    ''' iStack must be a valid index into StackVectorGraphics. An outline entry with no stored
    ''' outline list exits before anything is restored, leaving the current outlines and selection
    ''' unchanged.
    ''' </summary>
    Public Sub ContoursFromStack(ByVal iStack As Integer)

        Dim i As Integer

        ' A background entry restores the bitmap placement and leaves the current outlines as
        ' they are, unless it was stored with no outlines.
        Select Case StackVectorGraphics(iStack).VectorGraphicsOrBimap
            Case 0

                If IsNothing(StackVectorGraphics(iStack).Contours) Then Exit Sub

                i = StackVectorGraphics(iStack).Contours.Length - 1

                ' Resizes the live array to the snapshot's outline count, creating it if it is
                ' Nothing. Each contour's segments are then resized and every field is overwritten
                ' from the entry.
                ReDim Preserve Contours(i)

                For iContour As Integer = 0 To StackVectorGraphics(iStack).Contours.Length - 1

                    Dim LineBezierCount As Integer = StackVectorGraphics(iStack).Contours(iContour).LineBezier.Length - 1

                    ReDim Preserve Contours(iContour).LineBezier(LineBezierCount)

                    For iLineBezier As Integer = 0 To StackVectorGraphics(iStack).Contours(iContour).LineBezier.Length - 1

                        With StackVectorGraphics(iStack).Contours(iContour).LineBezier(iLineBezier)
                            Dim Type As String = .Type

                            Dim pp1 As PointF = .P1
                            Dim p1IsChecked As Boolean = .P1Selected

                            Dim pp2 As PointF = .P2
                            Dim p2IsChecked As Boolean = .P2Selected

                            Dim pp3 As PointF = .P3
                            Dim p3IsChecked As Boolean = .P3Selected

                            With Contours(iContour).LineBezier(iLineBezier)
                                .Type = Type
                                .P1 = pp1
                                .P1Selected = p1IsChecked
                                .P2 = pp2
                                .P2Selected = p2IsChecked
                                .P3 = pp3
                                .P3Selected = p3IsChecked
                            End With
                        End With
                    Next
                Next
            Case 1
                With Background
                    .Alpha = StackVectorGraphics(iStack).Background.Alpha
                    .CursorLocation = StackVectorGraphics(iStack).Background.CursorLocation
                    .OriginalSizeF = StackVectorGraphics(iStack).Background.OriginalSizeF
                    .rectf = StackVectorGraphics(iStack).Background.rectf
                    .Show = StackVectorGraphics(iStack).Background.Show
                    .ShowSelectionFrame = StackVectorGraphics(iStack).Background.ShowSelectionFrame
                    .xOffset = StackVectorGraphics(iStack).Background.xOffset
                    .yOffset = StackVectorGraphics(iStack).Background.yOffset
                End With
                If Not IsNothing(StackVectorGraphics(iStack).Contours) AndAlso StackVectorGraphics(iStack).Contours.Length = 0 Then
                    Erase Contours
                End If
                ' The background is redrawn after its placement fields are restored, so the new
                ' alpha and position are used.
                Call DrawBackgroundImage()
        End Select

        ' Selection is restored for both entry kinds, matching the outlines that were current when
        ' the entry was stored.
        With StackVectorGraphics(iStack)
            Selected.AllContoursSelected = .Selected.AllContoursSelected
            Selected.ContourIndex = .Selected.ContourIndex
            Selected.ContourSelected = .Selected.ContourSelected
            Selected.DragPointIndex = .Selected.DragPointIndex
            Selected.LineBezierIndex = .Selected.LineBezierIndex
            Selected.MouseDownPoint = .Selected.MouseDownPoint
            Selected.RectAllContours = .Selected.RectAllContours
        End With
    End Sub

    ''' <summary>
    ''' Moves the picture box left by the scroll value; a value of 120 gives Left = -120.
    ''' </summary>
    Private Sub hscPage_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles hsbPage.Scroll
        pbDraw.Left = 0 - hsbPage.Value
    End Sub

    Private Sub vscPage_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles vsbPage.Scroll
        ' At value 0, the page sits one pixel below the top panel; with pnlTop 40 high and a value
        ' of 100, Top is -59.
        pbDraw.Top = -vsbPage.Value + pnlTop.Height + 1
    End Sub

    ''' <summary>
    ''' nudGridWidth is used as a count of divisions, not as a spacing. Spacing is size divided by
    ''' count, so a 600-wide box with count 10 gives vertical lines at 60, 120 and so on up to 600.
    ''' Horizontal lines use the height the same way. A count of 0 makes the division infinite, and
    ''' CInt then throws.
    ''' </summary>
    Private Sub DrawGrid(ByVal g As Graphics)
        Dim gridColor As System.Drawing.Color
        Dim gridWidth As Integer

        Dim y%, y1%, y2%, plus%
        Dim x%, x1%, x2%


        Dim pStart As Point
        Dim PEnd As Point

        ' An alpha of 25 out of 255 keeps the dashed lines faint behind the drawing.
        gridColor = System.Drawing.Color.FromArgb(25, 50, 50, 50)
        Dim b As System.Drawing.Brush = New System.Drawing.SolidBrush(gridColor)
        Dim p As New Pen(b)
        p.DashStyle = Drawing2D.DashStyle.Dash

        gridWidth = CInt(nudGridWidth.Value)

        plus = CInt(pbDraw.Width / gridWidth)

        pStart.Y = 0
        PEnd.Y = pbDraw.Height

        For x = 1 To gridWidth
            pStart.X = x * plus
            PEnd.X = x * plus

            g.DrawLine(p, pStart, PEnd)
        Next

        pStart.X = 0
        PEnd.X = pbDraw.Width
        plus = CInt(pbDraw.Height / gridWidth)

        For y = 1 To gridWidth

            pStart.Y = y * plus
            PEnd.Y = y * plus

            g.DrawLine(p, pStart, PEnd)
        Next

        ' The pen and brush are created on each call, so they are disposed here.
        p.Dispose()
        b.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the hieroglyph picker and tells it which form called it.
    ''' </summary>
    Private Sub btnHieroGlyphs_Click(sender As System.Object, e As System.EventArgs) Handles btnHieroGlyphs.Click
        With frmHieroGlyphs
            .CallingForm = "frmDrawVectorGlyph"
            .Text = "Select Hieroglyph"
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Replaces all outlines with the outline of one sign. The sign is put in slot 0 of Signs, its
    ''' font name and position are read back from slot 0, and that character is converted at size
    ''' 500 into Contours, starting at the origin and using the page size. The selection is cleared
    ''' first so no stale index points into the new outlines.
    ''' </summary>
    Public Sub CreateGlyphGroup(ByVal GGSigle As String)

        Dim f As Font
        Dim countContour_countLineBezier(2) As Integer


        ' The frame is hidden and the background redrawn before the outlines change, as in the
        ' other drawing buttons.
        If Background.ShowSelectionFrame = True Then
            Background.ShowSelectionFrame = False
            DrawBackgroundImage()
        End If


        Signs.NumberOfSigns = 1
        Signs.GGSignOrValue(0) = GGSigle

        Dim x As Boolean = getFontAndFontPosition(0)

        SelectedGlyph.FontsignOrFromFile = "FontSign"
        SelectedGlyph.FontName = Signs.FontNames(0)
        SelectedGlyph.FontPos = Signs.FontPosition(0)

        f = New Font(SelectedGlyph.FontName, 500, System.Drawing.FontStyle.Regular)

        Erase Contours

        Selected.ContourSelected = False
        Selected.ContourIndex = -1

        newObjectType = Nothing
        FontSignToVectorGraphic(f, ChrW(SelectedGlyph.FontPos), New PointF(0, 0), True, pbDraw.Width, pbDraw.Height)
        f.Dispose()

        newObjectType = ""
        DrawingMode = "N"
        countContour_countLineBezier = CountContoursAndPoints(Contours)
        pbDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' Only cancels a pending shape choice; DrawingMode is left as it is.
    ''' </summary>
    Private Sub btnResetShapes_Click(sender As System.Object, e As System.EventArgs) Handles btnResetShapes.Click
        newObjectType = ""

    End Sub

    Private Sub btnShapesRectangle_Click(sender As System.Object, e As System.EventArgs) Handles btnShapesRectangle.Click
        If Background.ShowSelectionFrame = True Then
            Background.ShowSelectionFrame = False
            DrawBackgroundImage()
        End If
        ' "V" with newObjectType "R" arms a rectangle to be drawn next; the circle button below
        ' uses "C".
        DrawingMode = "V"
        newObjectType = "R"
    End Sub

    Private Sub btnShapesCircle_Click(sender As System.Object, e As System.EventArgs) Handles btnShapesCircle.Click
        If Background.ShowSelectionFrame = True Then
            Background.ShowSelectionFrame = False
            DrawBackgroundImage()
        End If
        DrawingMode = "V"
        newObjectType = "C"
    End Sub

    ''' <summary>
    ''' Starts a new freehand outline with an empty in-progress segment list, and the line type is
    ''' preselected.
    ''' </summary>
    Private Sub btnContourLineBezier_Click(sender As System.Object, e As System.EventArgs) Handles btnContourLineBezier.Click
        If Background.ShowSelectionFrame = True Then
            Background.ShowSelectionFrame = False
            DrawBackgroundImage()
        End If
        DrawingMode = "V"
        newObjectType = vgDrawContour
        Erase NewContourInProgress.LineBezier
        rbTypeLine.Checked = True
        setDrawContour(True)

    End Sub

    ''' <summary>
    ''' Clears everything after confirmation, without taking a snapshot. The pointer goes to -1, but
    ''' the stack array is kept, so redo can bring entry 0 back.
    ''' </summary>
    Private Sub btnDeleteAllContours_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteAllContours.Click
        Dim msg As Integer
        If IsNothing(Contours) Then Exit Sub

        msg = MsgBox("Delete All Contours", MsgBoxStyle.YesNo)

        If msg = vbNo Then Exit Sub

        ' Calling the reset handler also drops any parallel-path preview and hides the background
        ' frame.
        Call btnResetParalellPath_Click(Nothing, Nothing)
        Selected.ContourSelected = False
        Selected.AllContoursSelected = False
        Selected.ContourIndex = -1
        Erase Contours
        newObjectType = ""
        StackVectorGraphicsPointer = -1
        DrawingMode = "N"
        pbDraw.Invalidate()
    End Sub

    Private Sub btnSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectAll.Click
        If IsNothing(Contours) Then Exit Sub
        If Background.ShowSelectionFrame = True Then
            Background.ShowSelectionFrame = False
            DrawBackgroundImage()
        End If

        ' The bounding rectangle of every outline is computed now and saved with the snapshot
        ' below.
        Selected.RectAllContours = getBoundingRectAllContours(Contours)
        Selected.AllContoursSelected = True
        Selected.ContourSelected = False
        Mouse.OnDragPoint = False
        ContoursToStack(0)
        DrawingMode = "N"
        pbDraw.Invalidate()
    End Sub

    Private Sub btnDeselectAllPoints_Click(sender As System.Object, e As System.EventArgs) Handles btnDeselectAllPoints.Click
        If Background.ShowSelectionFrame = True Then
            Background.ShowSelectionFrame = False
            DrawBackgroundImage()
        End If

        ' Snapshots after clearing point selections so undo can bring the earlier point selection
        ' back.
        ResetSelectedPoints()
        ContoursToStack(0)
        DrawingMode = "N"
        pbDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' Reverses the direction of the selected outline in place, keeping its first point. Each
    ''' element's P1 is read as a point on the closed path. Walking backwards, each new element
    ''' takes the previous carry point, starting from element 0's P1, so points A, B, C become A, C,
    ''' B. For Beziers, P2 and P3 are swapped so the curve keeps its shape in the new direction. All
    ''' selection flags are cleared.
    ''' </summary>
    Private Sub btnReverseContours_Click(sender As System.Object, e As System.EventArgs) Handles btnReverseContours.Click
        Dim iContour As Integer
        Dim orgStartPoint As PointF
        Dim newEndPoint As PointF
        Dim reversedContour As structContour

        With reversedContour
            Dim j As Integer
            Dim lastContourpoint As PointF

            If IsNothing(Contours) Then Exit Sub

            ' Only a selected outline can be reversed; Selected.ContourIndex names it.
            If Not Selected.ContourSelected Then Exit Sub

            If Background.ShowSelectionFrame = True Then
                Background.ShowSelectionFrame = False
                DrawBackgroundImage()
            End If


            iContour = Selected.ContourIndex
            ReDim .LineBezier(0)

            j = -1
            orgStartPoint = Contours(iContour).LineBezier(0).P1

            For i As Integer = Contours(iContour).LineBezier.Length - 1 To 0 Step -1

                With Contours(iContour).LineBezier(i)
                    Select Case .Type
                        Case "L"
                            j += 1
                            ReDim Preserve reversedContour.LineBezier(j)
                            reversedContour.LineBezier(j).Type = "L"
                            lastContourpoint = Contours(iContour).LineBezier(i).P1
                            reversedContour.LineBezier(j).P1 = orgStartPoint
                            reversedContour.LineBezier(j).P1Selected = False
                            orgStartPoint = lastContourpoint

                        Case "B"
                            j += 1
                            ReDim Preserve reversedContour.LineBezier(j)
                            reversedContour.LineBezier(j).Type = "B"
                            lastContourpoint = Contours(iContour).LineBezier(i).P1
                            reversedContour.LineBezier(j).P1 = orgStartPoint
                            reversedContour.LineBezier(j).P1Selected = False
                            orgStartPoint = lastContourpoint

                            reversedContour.LineBezier(j).P2 = .P3
                            reversedContour.LineBezier(j).P2Selected = False
                            reversedContour.LineBezier(j).P3 = .P2
                            reversedContour.LineBezier(j).P3Selected = False


                    End Select
                End With
            Next

            ' The reversed segments overwrite the original ones by index, and the result is then
            ' saved as a new undo step.
            For iLineBez As Integer = 0 To .LineBezier.Length - 1
                Contours(iContour).LineBezier(iLineBez) = .LineBezier(iLineBez)
            Next

        End With

        ContoursToStack(0)
        DrawingMode = "N"
        pbDraw.Invalidate()
    End Sub

    ''' <summary>
    ''' Computes an offset copy of the selected outline at the distance in nudOffset and keeps it
    ''' only as a preview in OffsetLineBeziers. It is not added to the outlines until
    ''' btnAddToContours is pressed.
    ''' </summary>
    Private Sub cmdShowParallelPath_Click(sender As System.Object, e As System.EventArgs) Handles cmdShowParallelPath.Click
        Dim iContour As Integer, dThick As Integer

        If IsNothing(Contours) Then Exit Sub
        If Background.ShowSelectionFrame = True Then
            Background.ShowSelectionFrame = False
            DrawBackgroundImage()
        End If

        dThick = CInt(nudOffset.Value)
        iContour = Selected.ContourIndex
        If iContour = -1 Then Exit Sub

        OffsetLineBeziers = CreateOffsetContour(Contours(iContour), CSng(nudOffset.Value), False)
        pbDraw.Invalidate()

    End Sub

    ''' <summary>
    ''' Appends the previewed offset path as a new last outline; with 3 outlines it becomes index 3.
    ''' Only Type and P1 to P3 are copied, so its point selection flags stay False.
    ''' </summary>
    Private Sub btnAddToContours_Click(sender As System.Object, e As System.EventArgs) Handles btnAddToContours.Click
        Dim contCount As Integer

        If IsNothing(OffsetLineBeziers) Then Exit Sub
        If IsNothing(Contours) Then Exit Sub
        If Background.ShowSelectionFrame = True Then
            Background.ShowSelectionFrame = False
            DrawBackgroundImage()
        End If

        contCount = Contours.Length
        ReDim Preserve Contours(contCount)

        For i As Integer = 0 To OffsetLineBeziers.Length - 1
            With Contours(contCount)
                ReDim Preserve .LineBezier(i)
                With .LineBezier(i)
                    .Type = OffsetLineBeziers(i).Type
                    .P1 = OffsetLineBeziers(i).P1
                    .P2 = OffsetLineBeziers(i).P2
                    .P3 = OffsetLineBeziers(i).P3

                End With
            End With
        Next

        ' The preview is cleared and the selection dropped before the snapshot, so undo returns to
        ' the state without the added outline.
        Erase OffsetLineBeziers
        Selected.ContourIndex = -1
        Selected.ContourSelected = False

        ContoursToStack(0)
        DrawingMode = "N"
        pbDraw.Invalidate()


    End Sub

    ''' <summary>
    ''' Drops the parallel-path preview without touching the outlines or the undo stack.
    ''' </summary>
    Private Sub btnResetParalellPath_Click(sender As System.Object, e As System.EventArgs) Handles btnResetParalellPath.Click
        If Background.ShowSelectionFrame = True Then
            Background.ShowSelectionFrame = False
            DrawBackgroundImage()
        End If

        Erase OffsetLineBeziers
        pbDraw.Invalidate()
    End Sub

End Class
