' Builds an offset copy of a glyph contour and handles this editor form's glyph input box and its
' Cancel and Apply buttons. CreateOffsetContour first turns straight-looking Beziers into lines
' and splits every remaining Bezier in two. It then offsets each segment through
' getParallel/getParallelPoint or calculateOneOffsetBezier, joins neighbours at "T" separator
' entries, and drops zero-length and short pieces. Apply serializes Contours with the background
' settings into a .vgGlyph file and mirrors the result into the VectorGlyph array. Both buttons
' only hide the form and report the outcome through Cancel. Option Compare Text makes every = and
' <> string comparison here case-insensitive, including the segment type letters, EditMode and
' file names.
Option Compare Text

Imports System.Globalization

Partial Public Class frmDrawVectorGlyph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Input segments store only their start point P1, plus control points P2 and P3 for Beziers,
    ''' and each segment ends at the next segment's P1, wrapping from the last to the first. The
    ''' returned array instead holds explicit ends: P1-P2 for "L" entries and P1-P4 for "B" entries.
    ''' </summary>
    Private Function CreateOffsetContour(ByVal OriginalContour As structContour, ByVal Distance As Single, ByVal Mirror As Boolean) As structOffsetLineBezier()
        Dim nr1, nr2, nr3 As Integer
        Dim i, j, k, m As Integer
        Dim P1_1_In, P2_1_In As PointF
        Dim p1_1_Out, p2_1_Out As PointF
        ' nr1 is the index of the last filled slot. If no segment produces output, the single
        ' default element created here is what the later steps receive.
        Dim OffsetLineBezier(0) As structOffsetLineBezier
        Dim OneBezier As structOneBezier
        Dim P2Offset(), P3Offset() As PointF

        ReDim P2Offset(1)
        ReDim P3Offset(1)
        nr1 = -1

        Dim dx, dy, dl As Double


        'change Bezier to straight line if two first points are on the straight line
        For i = 0 To OriginalContour.LineBezier.Length - 1 Step 1
            ' A Bezier counts as straight when both control points lie on the slope from P1 to its
            ' implicit end p0. It is then retyped "L" in place, so the splitting step below copies
            ' it as a line.
            If OriginalContour.LineBezier(i).Type = "B" Then
                Dim p0 As PointF
                With OriginalContour.LineBezier(i)
                    If i = OriginalContour.LineBezier.Length - 1 Then
                        p0 = OriginalContour.LineBezier(0).P1
                    Else
                        p0 = OriginalContour.LineBezier(i + 1).P1
                    End If
                    If isPointOnStraightLine(.P1, p0, .P2) Then
                        If isPointOnStraightLine(.P1, p0, .P3) Then
                            OriginalContour.LineBezier(i).Type = "L"
                            .P2 = p0
                        End If
                    End If
                End With
            End If
        Next




        Dim OrgBezs As structContour
        Dim ig As Integer
        Dim n As Integer
        Dim K_B As structTwoBeziers


        nr3 = -1
        ReDim OrgBezs.LineBezier(0)
        ' Expands the contour: each Bezier becomes two "B" entries and each other entry is copied
        ' as "L" with only P1. For example, one line followed by one Bezier gives three entries.
        For i = 0 To OriginalContour.LineBezier.Length - 1 Step 1
            Select Case OriginalContour.LineBezier(i).Type
                Case "B"
                    OneBezier.P1 = OriginalContour.LineBezier(i).P1
                    OneBezier.P2 = OriginalContour.LineBezier(i).P2
                    OneBezier.P3 = OriginalContour.LineBezier(i).P3
                    Select Case i
                        Case OriginalContour.LineBezier.Length - 1
                            OneBezier.P4 = OriginalContour.LineBezier(0).P1
                        Case Else
                            OneBezier.P4 = OriginalContour.LineBezier(i + 1).P1
                    End Select
                    ' Ends stay implicit, so the first half ends at K_B.P1_2, stored as the next
                    ' entry's P1. The second half ends at the original next segment's P1.
                    K_B = SplitBezier(OneBezier)
                    nr3 += 1
                    ReDim Preserve OrgBezs.LineBezier(nr3)
                    With OrgBezs.LineBezier(nr3)
                        .Type = "B"
                        .P1 = K_B.P1_1
                        .P2 = K_B.P2_1
                        .P3 = K_B.P3_1
                    End With
                    nr3 += 1
                    ReDim Preserve OrgBezs.LineBezier(nr3)
                    With OrgBezs.LineBezier(nr3)
                        .Type = "B"
                        .P1 = K_B.P1_2
                        .P2 = K_B.P2_2
                        .P3 = K_B.P3_2
                    End With
                ' Any type other than "B" lands here and is written as "L". Only its start point
                ' is kept, since the end is taken from the following entry.
                Case Else
                    nr3 += 1
                    ReDim Preserve OrgBezs.LineBezier(nr3)
                    OrgBezs.LineBezier(nr3).Type = "L"
                    OrgBezs.LineBezier(nr3).P1 = OriginalContour.LineBezier(i).P1
            End Select
        Next

        ' The local contour is replaced by the expanded list, so the offset loop below works on
        ' the Bezier halves.
        ReDim OriginalContour.LineBezier(OrgBezs.LineBezier.Length - 1)
        For i = 0 To OrgBezs.LineBezier.Length - 1 Step 1
            OriginalContour.LineBezier(i) = OrgBezs.LineBezier(i)
        Next

        Dim P1, P2 As PointF


        '**********************************************************************************
        'build offset straight lines and delete lines that have length = 0
        '**********************************************************************************
        For i = 0 To OriginalContour.LineBezier.Length - 1 Step 1
            Select Case OriginalContour.LineBezier(i).Type
                Case "L"
                    P1 = OriginalContour.LineBezier(i).P1
                    Select Case i
                        Case OriginalContour.LineBezier.Length - 1
                            P2 = OriginalContour.LineBezier(0).P1
                        Case Else
                            P2 = OriginalContour.LineBezier(i + 1).P1
                    End Select
                    ' A zero-length line adds neither an offset line nor a separator.
                    If P1.X = P2.X And P1.Y = P2.Y Then
                    Else
                        nr1 += 1
                        ReDim Preserve OffsetLineBezier(nr1)
                        OffsetLineBezier(nr1).Type = "L"
                        Dim P() As PointF
                        ' The two returned points become the offset line's endpoints. Mirror is
                        ' passed as False regardless of this function's own argument.
                        P = getParallel(P1, P2, Distance, False)
                        With OffsetLineBezier(nr1)
                            .Type = "L"
                            .P1 = P(0)
                            .P2 = P(1)
                        End With
                        'Add Trenner
                        nr1 += 1
                        ReDim Preserve OffsetLineBezier(nr1)
                        OffsetLineBezier(nr1).Type = "T"
                    End If
                Case "B"
                    ' OneOriginalBezier and OneOffsetBezier are class members rather than locals,
                    ' so their values outlive this call.
                    OneOriginalBezier.P1 = OriginalContour.LineBezier(i).P1
                    OneOriginalBezier.P2 = OriginalContour.LineBezier(i).P2
                    OneOriginalBezier.P3 = OriginalContour.LineBezier(i).P3
                    Select Case OriginalContour.LineBezier.Length
                        Case i + 1
                            OneOriginalBezier.P4 = OriginalContour.LineBezier(0).P1
                        Case Else
                            OneOriginalBezier.P4 = OriginalContour.LineBezier(i + 1).P1
                    End Select
                    ' P4 is filled here because calculateOneOffsetBezier needs an explicit end
                    ' point.
                    OneOffsetBezier = calculateOneOffsetBezier(OneOriginalBezier, Distance)
                    ' A P1.X of 1000000 marks an offset Bezier that could not be built. The curve
                    ' is then replaced by a straight parallel to its chord P1-P4, followed by a "T"
                    ' separator.
                    If OneOffsetBezier.P1.X = 1000000 Then
                        Dim P() As PointF
                        P = getParallel(OneOriginalBezier.P1, OneOriginalBezier.P4, Distance, False)
                        nr1 += 1
                        ReDim Preserve OffsetLineBezier(nr1)
                        With OffsetLineBezier(nr1)
                            .Type = "L"
                            .P1 = P(0)
                            .P2 = P(1)
                        End With
                        'Add Trenner
                        nr1 += 1
                        ReDim Preserve OffsetLineBezier(nr1)
                        OffsetLineBezier(nr1).Type = "T"
                    Else
                        ' A successfully offset Bezier keeps all four points, including its
                        ' explicit end P4.
                        nr1 += 1
                        ReDim Preserve OffsetLineBezier(nr1)
                        With OffsetLineBezier(nr1)
                            .Type = "B"
                            .P1 = OneOffsetBezier.P1
                            .P2 = OneOffsetBezier.P2
                            .P3 = OneOffsetBezier.P3
                            .P4 = OneOffsetBezier.P4
                        End With
                        'Add Trenner
                        nr1 += 1
                        ReDim Preserve OffsetLineBezier(nr1)
                        OffsetLineBezier(nr1).Type = "T"

                    End If

            End Select
        Next


        '*******************************************************************************
        'this code fit the precedent and the next offset line at the begin and end points
        '********************************************************************************
        Dim nrPrevious As Integer
        Dim nrNext As Integer
        Dim PreviousType As String


        Dim nextType As String




        ' After the loop above, entries alternate segment, "T", segment, "T", so the last "T"
        ' wraps to entry 0 as its next neighbour. Each "T" is either removed ("D") or turned into
        ' a bridging "L".
        For i = 0 To OffsetLineBezier.Length - 1 Step 1
            If OffsetLineBezier(i).Type = "T" Then
                Select Case i
                    Case 0  'if first line
                        nrPrevious = OffsetLineBezier.Length - 1
                        nrNext = 1
                    Case OffsetLineBezier.Length - 1  'if last line
                        nrPrevious = i - 1
                        nrNext = 0
                    Case Else 'if line between first and last one
                        nrPrevious = i - 1
                        nrNext = i + 1
                End Select


                With OffsetLineBezier(nrPrevious)
                    PreviousType = .Type
                    P2Offset(0) = .P1
                    P2Offset(1) = .P2
                End With

                With OffsetLineBezier(nrNext)
                    nextType = .Type
                    P3Offset(0) = .P1
                    P3Offset(1) = .P2
                End With


                Dim ok As Boolean = True
                ' ok is always True here, so each test reduces to the bracketed type condition.
                If ok = ((PreviousType = "L" And nextType = "L")) Then
                    OffsetLineBezier(i).Type = "D"
                    ' Both offset lines are cut or extended to meet at their intersection. Moving
                    ' an endpoint along its own line keeps that line's direction, so a later "T"
                    ' that uses the moved P1 still intersects the same line.
                    Dim MiddlePoint As PointF = getPointOfIntersectionG1G2(P2Offset(0), P2Offset(1), P3Offset(0), P3Offset(1))


                    OffsetLineBezier(nrPrevious).P2 = MiddlePoint
                    OffsetLineBezier(nrNext).P1 = MiddlePoint
                ElseIf ok = ((PreviousType = "B" And nextType = "L")) Then
                    'calculate end Point of bezier
                    OffsetLineBezier(i).Type = "L"
                    ' A Bezier's offset end rarely meets the next offset line's start. The gap is
                    ' closed with a straight "L" from the Bezier's P4 to the line's P1.
                    OffsetLineBezier(i).P1 = OffsetLineBezier(nrPrevious).P4
                    OffsetLineBezier(i).P2 = OffsetLineBezier(nrNext).P1
                ElseIf ok = ((PreviousType = "L" And nextType = "B")) Then
                    'calculate start Point of bezier
                    OffsetLineBezier(i).Type = "L"
                    ' The previous line's P2 has not been moved by any earlier "T", because only
                    ' this separator touches it.
                    OffsetLineBezier(i).P1 = OffsetLineBezier(nrPrevious).P2
                    OffsetLineBezier(i).P2 = OffsetLineBezier(nrNext).P1
                ElseIf ok = ((PreviousType = "B" And nextType = "B")) Then
                    'calculate start Point of bezier
                    'calculate end Point of bezier
                    OffsetLineBezier(i).Type = "L"
                    OffsetLineBezier(i).P1 = OffsetLineBezier(nrPrevious).P4
                    OffsetLineBezier(i).P2 = OffsetLineBezier(nrNext).P1
                End If
            End If
        Next




        'delete straight lines that have length = 0
        Dim TempLineBezier() As structOffsetLineBezier
        nr2 = -1
        ReDim TempLineBezier(0)
        ' Marks zero-length lines as "D" and copies everything not marked "D" into a new array.
        ' That drops the separators consumed by line-to-line joins. If every entry is dropped, one
        ' default element remains.
        For i = 0 To OffsetLineBezier.Length - 1 Step 1
            If OffsetLineBezier(i).Type = "L" Then
                If OffsetLineBezier(i).P1.X = OffsetLineBezier(i).P2.X Then
                    If OffsetLineBezier(i).P1.Y = OffsetLineBezier(i).P2.Y Then OffsetLineBezier(i).Type = "D"
                End If
            End If
            If OffsetLineBezier(i).Type <> "D" Then
                nr2 += 1
                ReDim Preserve TempLineBezier(nr2)
                TempLineBezier(nr2) = OffsetLineBezier(i)
            End If
        Next

        OffsetLineBezier = TempLineBezier


        Dim PStart As PointF
        Dim PEnd As PointF
        Dim distance3 As Double


        'delete lines with length < 3
        nr2 = -1
        ReDim TempLineBezier(0)
        ' Removes any entry whose start-to-end distance is below 3. For a Bezier this is the chord
        ' P1-P4, not the curve length. For example, a line from (0,0) to (2,2) has length 2.83 and
        ' is dropped, and short bridging lines usually go this way too.
        For i = 0 To OffsetLineBezier.Length - 1 Step 1
            Select Case OffsetLineBezier(i).Type
                Case "L"
                    PStart = OffsetLineBezier(i).P1
                    PEnd = OffsetLineBezier(i).P2

                Case "B"
                    PStart = OffsetLineBezier(i).P1
                    PEnd = OffsetLineBezier(i).P4

            End Select

            dx = PEnd.X - PStart.X
            dy = PEnd.Y - PStart.Y
            distance3 = Math.Sqrt(Math.Pow(dx, 2) + Math.Pow(dy, 2))
            Select Case distance3
                Case Is < 3

                Case Else
                    nr2 += 1
                    ReDim Preserve TempLineBezier(nr2)
                    TempLineBezier(nr2) = OffsetLineBezier(i)
            End Select
        Next


        Return TempLineBezier


    End Function
    ''' <summary>
    ''' Compares the slope FirstPoint-EndPoint with the slope p-EndPoint, both rounded to two
    ''' decimals. Slopes 0.5 and 0.504 both round to 0.5 and count as collinear. Only slopes are
    ''' compared, so for FirstPoint (0,0) and EndPoint (2,1), p (4,2) beyond the end also gives 0.5
    ''' and returns True.
    ''' </summary>
    Private Function isPointOnStraightLine(ByVal FirstPoint As PointF, ByVal EndPoint As PointF, ByVal p As PointF) As Boolean
        Dim a, b As Double


        a = (EndPoint.Y - FirstPoint.Y) / (EndPoint.X - FirstPoint.X)
        b = (EndPoint.Y - p.Y) / (EndPoint.X - p.X)

        isPointOnStraightLine = False
        If Math.Round(a, 2) = Math.Round(b, 2) Then isPointOnStraightLine = True


    End Function
    ''' <summary>
    ''' The offset start point from getParallelPoint and the original segment are handed to
    ''' shiftStraightLine. Its two returned points serve callers as the offset line's endpoints.
    ''' </summary>
    Private Function getParallel(ByVal p0 As PointF, ByVal p1 As PointF, ByVal Distance As Single, ByVal Mirror As Boolean) As PointF()
        Dim pp As PointF
        pp = getParallelPoint(p0, p1, Distance, Mirror)
        Return shiftStraightLine(pp, p0, p1)
    End Function

    Public Function getParallelPoint(ByVal pStart As PointF, ByVal pEnd As PointF, ByVal Distance As Single, ByVal Mirror As Boolean) As PointF
        Dim pp(1) As PointF
        Dim distance1 As Single = Distance
        Dim ph(0) As PointF
        Dim dx, dy As Single

        ' Mirror only swaps the order of the points given to getPerpendicular.
        Select Case Mirror
            Case False
                ph = getPerpendicular(pStart, pEnd)
            Case True
                ph = getPerpendicular(pEnd, pStart)
        End Select
        pp = shiftPerpendicular(pStart, ph(0), ph(1))

        ' (dx, dy) is the vector between the two perpendicular points. Its length, distance2,
        ' normalizes it below.
        dx = ph(0).X - ph(1).X
        dy = ph(0).Y - ph(1).Y
        Dim distance2 As Single = Math.Sqrt(dx ^ 2 + dy ^ 2)


        ' Scales that vector to length Distance. A vector of (3,4), with length 5, at Distance 10
        ' gives a shift of (6,8) added to pStart. A negative Distance shifts to the opposite side.
        Dim StrahlensatzX As Single = distance1 / distance2 * dx
        Dim StrahlensatzY As Single = distance1 / distance2 * dy

        Dim pStart2 As New PointF(pStart.X + StrahlensatzX, pStart.Y + StrahlensatzY)


        getParallelPoint = pStart2



    End Function



    ''' <summary>
    ''' Acts only on Enter. Blank input is ignored, and text containing "/" or "+" is refused with a
    ''' message, so only a single glyph reaches CreateGlyphGroup.
    ''' </summary>
    Private Sub tbInputGlyphFoot_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbInputGlyphFoot.KeyPress
        If e.KeyChar <> vbCr Then Exit Sub
        Dim tmp As String = Trim(tbInputGlyphFoot.Text)
        If tmp = "" Then Exit Sub
        If InStr(tmp, "/") > 0 Then MsgBox("Input One Glyph") : Exit Sub
        If InStr(tmp, "+") > 0 Then MsgBox("Input One Glyph") : Exit Sub

        ' Turns the selection frame off and redraws the background before the glyph group is
        ' built, so the redrawn background no longer shows the frame.
        If Background.ShowSelectionFrame Then
            Background.ShowSelectionFrame = False
            DrawBackgroundImage()
        End If

        CreateGlyphGroup(tmp)
    End Sub
    ''' <summary>
    ''' The form is hidden rather than closed, so the caller can still read Cancel afterwards.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the drawn glyph. The form is hidden with Cancel = False only after a file has been
    ''' written; every other early exit either sets Cancel = True or, when the file name prompt is
    ''' cancelled, leaves the form open.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        If IsNothing(Contours) Then
            GeneralMessage("E11.01.04", "No Vector Glyph found")
            Me.Visible = False
            Cancel = True
            Exit Sub
        End If
        pbDraw.Cursor = Cursors.WaitCursor
        Dim RectangleF As RectangleF = getRegionBounds()
        Dim GraphGroup As System.Drawing.Graphics = pbDraw.CreateGraphics()

        Dim pathOriginalGD As System.Drawing.Drawing2D.GraphicsPath = getPath(GraphGroup)
        Dim StringBd As New System.Text.StringBuilder

        ' The canvas size passed for exact bounds reaches 10 units past the region's right and
        ' bottom edges. A region at X 5 with Width 100 gives a width of 115.
        Dim newSize As Size = New Size(RectangleF.X + RectangleF.Width + 10, RectangleF.Y + RectangleF.Height + 10)
        Dim GDFoot As System.Drawing.Drawing2D.GraphicsPath = pathOriginalGD
        Dim BoundsF As RectangleF = getExactBoundsVectorGlyph(GDFoot, newSize)
        RectangleF = BoundsF
        GraphGroup.Dispose()
        ' An empty drawing has zero width or height, so nothing is saved and the dialog closes as
        ' cancelled.
        If RectangleF.Width = 0 Or RectangleF.Height = 0 Then
            pbDraw.Cursor = Cursors.Default
            Cancel = True
            Me.Visible = False
            Exit Sub
        End If
        If Not (System.IO.Directory.Exists(UserFilePathes.PathVectorGlyphs)) Then
            System.IO.Directory.CreateDirectory(UserFilePathes.PathVectorGlyphs)
        End If

        StringBd.Clear()
        ' Contours are serialized into StringBd using the exact bounds just computed.
        ContoursToString(StringBd, RectangleF)
        pbDraw.Cursor = Cursors.Default

        Select Case EditMode
            Case "New"

                Dim DirInfo As New System.IO.DirectoryInfo(UserFilePathes.PathVectorGlyphs)
                Dim ArrFile() As System.IO.FileInfo = DirInfo.GetFiles("*.vgGlyph")
                Dim FileName As String
                Dim LastFileNumber As String
                ' Finds the highest number among files named VectorGlyph<number>.vgGlyph. Files
                ' VectorGlyph3, VectorGlyph12 and Notes give 12, so VectorGlyph13 is suggested.
                ' With no files, or no numbered ones, the suggestion is VectorGlyph1.
                If ArrFile.Length = 0 Then
                    LastFileNumber = "000"
                Else
                    LastFileNumber = "0"
                    For j As Integer = 0 To ArrFile.Length - 1 Step 1
                        FileName = ArrFile(j).Name
                        FileName = Replace(FileName, ".vgGlyph", "")
                        Dim Tempname As String = Replace(FileName, "VectorGlyph", "")
                        If IsNumeric(Tempname) Then
                            If CInt(Tempname) > CInt(LastFileNumber) Then
                                LastFileNumber = Tempname
                            End If
                        End If

                    Next
                End If
                Dim nr As Integer = CInt(LastFileNumber) + 1


                SelectedFileName = InputBox("Glyph Filename:", "Save this Glyph as", "VectorGlyph" + CStr(nr))
                ' An empty answer, including a cancelled prompt, returns with the form still
                ' visible and Cancel unchanged.
                If SelectedFileName = "" Then Exit Sub
                SelectedFileName += ".vgGlyph"
                Dim path As String = UserFilePathes.PathVectorGlyphs + "\" + SelectedFileName
                Dim GlyphSizeString As String = Background.rectf.X.ToString(CultureInfo.InvariantCulture) + "," + Background.rectf.Y.ToString(CultureInfo.InvariantCulture) + "," + Background.rectf.Width.ToString(CultureInfo.InvariantCulture) + "," + Background.rectf.Height.ToString(CultureInfo.InvariantCulture) + ";" + Background.OriginalSizeF.Width.ToString(CultureInfo.InvariantCulture) + "," + Background.OriginalSizeF.Height.ToString(CultureInfo.InvariantCulture)
                Dim bg As String = Background.BackgroundImageFileName
                Dim ContourString As String = StringBd.ToString
                ' The saved text is: background file name; X,Y,Width,Height of rectf; original
                ' width,height; Show; Alpha. A "¬" separator then divides this from the contour
                ' string. The rectangle and size values are written with invariant culture.
                Dim backgroundString As String = bg + ";" + GlyphSizeString + ";" + CStr(Background.Show) + ";" + CStr(Background.Alpha)
                VectorGlyphString = backgroundString + "¬" + ContourString

                ' WriteAllText replaces any existing file with the chosen name.
                System.IO.File.WriteAllText(path, VectorGlyphString)
                ' An entry with the same file name is reused. Otherwise the in-memory list grows
                ' by exactly one entry, and the new glyph is placed in the last slot.
                Dim nr1 As Integer = -1
                If Not IsNothing(VectorGlyph) Then
                    For m As Integer = 0 To VectorGlyph.Length - 1 Step 1
                        ' Option Compare Text makes this name match case-insensitive, so
                        ' "Glyph1.vgGlyph" reuses an entry stored as "glyph1.VGGLYPH".
                        If VectorGlyph(m).FileName = SelectedFileName Then nr1 = m
                    Next
                End If
                If nr1 = -1 Then
                    If IsNothing(VectorGlyph) Then
                        ReDim VectorGlyph(0)
                    ElseIf Not IsNothing(VectorGlyph) Then
                        ReDim Preserve VectorGlyph(VectorGlyph.Length)
                    End If
                    nr1 = VectorGlyph.Length - 1
                End If
                With VectorGlyph(nr1)
                    .VectorGlyphString = VectorGlyphString
                    .BoundingRectangle = RectangleF
                    .FileName = SelectedFileName
                    .BackgroundImageFileName = Background.BackgroundImageFileName
                End With


            ' Edit overwrites the file already selected and updates its in-memory entry in place,
            ' keeping the existing file name.
            Case "Edit"
                Dim path As String = UserFilePathes.PathVectorGlyphs + "\" + SelectedFileName

                Dim GlyphSizeString As String = Background.rectf.X.ToString(CultureInfo.InvariantCulture) + "," + Background.rectf.Y.ToString(CultureInfo.InvariantCulture) + "," + Background.rectf.Width.ToString(CultureInfo.InvariantCulture) + "," + Background.rectf.Height.ToString(CultureInfo.InvariantCulture) + ";" + Background.OriginalSizeF.Width.ToString(CultureInfo.InvariantCulture) + "," + Background.OriginalSizeF.Height.ToString(CultureInfo.InvariantCulture)

                Dim bg As String = Background.BackgroundImageFileName
                Dim ContourString As String = StringBd.ToString
                Dim backgroundString As String = bg + ";" + GlyphSizeString + ";" + CStr(Background.Show) + ";" + CStr(Background.Alpha)
                VectorGlyphString = backgroundString + "¬" + ContourString
                System.IO.File.WriteAllText(path, VectorGlyphString)
                ' getVectorGlyphPointer locates the entry for SelectedFileName. Its bounds, string
                ' and background file are replaced.
                Dim nr As Integer = getVectorGlyphPointer(SelectedFileName)
                With VectorGlyph(nr)
                    .BoundingRectangle = RectangleF
                    .VectorGlyphString = VectorGlyphString
                    .BackgroundImageFileName = Background.BackgroundImageFileName
                End With
        End Select

        ' Reached only after a file was written, and Cancel = False tells the caller the glyph was
        ' saved.
        Me.Visible = False

        Cancel = False
    End Sub


End Class
