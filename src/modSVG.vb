Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.IO
Imports System.Globalization

Partial Module modSVG

    ''' <summary>
    ''' One closed contour. Each segment ends at the next segment's P1, and the last one wraps back
    ''' to the first.
    ''' </summary>
    Private Structure structContour
        Dim LineBezier() As structLineBezier
    End Structure

    ''' <summary>
    ''' Type is "L" or "B". For "B", P2 and P3 are the control points. The end point is read from
    ''' the next segment's P1, not from P2.
    ''' </summary>
    Private Structure structLineBezier
        Dim Type As String
        Dim P1 As PointF
        Dim P2 As PointF
        Dim P3 As PointF

        Dim P1Selected As Boolean
        Dim P2Selected As Boolean
        Dim P3Selected As Boolean
    End Structure

    Private sb As New StringBuilder
    Public Style As String

    Public LineWidth As Single

    Private svgBoundingRectF As RectangleF
    Private svgObjects() As modObjects.structObjects
    Private svgString As String
    Private svgContours() As structContour
    Private ContourLeft, ContourWidth As Integer

    ''' <summary>
    ''' Every selected object is copied and shifted, whatever its type, but only type 1 is turned
    ''' into a path. One path is written per glyph.
    ''' </summary>
    Public Sub SelectedObjectsToSvgObjects(ByVal SelectionFrameF As RectangleF)
        Dim FontName As String, GlyphCode As Integer, FontSz As Single
        Dim SelectionDeteted As Boolean = False
        Dim myFont As System.Drawing.Font
        Dim i, indexName, Index As Integer
        Dim drawLoc As PointF
        Dim U_Bound As Integer
        Dim types As Short

        If SelectedObjects.Pointer.Length <= 0 Then Exit Sub

        svgBoundingRectF = SelectionFrameF
        Dim svgCount As Integer = -1
        '
        'Identify the objects
        For i = 0 To SelectedObjects.Pointer.Length - 1
            Index = SelectedObjects.Pointer(i)
            types = ScreenObjects(pbDrawIndex).Objects(Index).Type
            If types = 1 Then
                svgCount += 1
                ReDim Preserve svgObjects(svgCount)
                svgObjects(svgCount) = ScreenObjects(pbDrawIndex).Objects(Index)
                ' The copy is moved relative to the selection frame and its glyph position is
                ' scaled; the page object is unchanged.
                setXY_Coordinates(svgCount)
                SelectionDeteted = True
            Else
                svgCount += 1
                ReDim Preserve svgObjects(svgCount)
                svgObjects(svgCount) = ScreenObjects(pbDrawIndex).Objects(Index)
                setXY_Coordinates(svgCount)
                SelectionDeteted = True
            End If
        Next

        If SelectionDeteted = False Then Exit Sub

        Call addHeader(SelectionFrameF)
        '
        U_Bound = svgObjects.Length - 1
        For i = 0 To U_Bound
            With svgObjects(i)
                'Save polygons
                If .Type = 1 Then
                    indexName = .iFontName
                    GlyphCode = .Glyph
                    FontSz = .FontSize
                    FontName = arrFontNames(indexName).FontName

                    drawLoc = New PointF(.GlyphPosition.X, .GlyphPosition.Y)
                    ' The font is in pixel units, so f.Size is passed to AddString as a pixel em
                    ' size.
                    myFont = New Font(FontName, FontSz, getFontStyleFromFontName(FontName), GraphicsUnit.Pixel)

                    FontSignToVectorGraphic(myFont, ChrW(GlyphCode), drawLoc, True, svgBoundingRectF.Width, svgBoundingRectF.Height)
                    ' This runs before mirroring, so ContourLeft and ContourWidth describe the
                    ' unmirrored glyph.
                    getContourLeftandWidth()
                    If .Mirror Then
                        MirrorContours()
                    End If
                    CreateSvgPath(.BorderColor)
                End If
            End With
        Next
        Call closeSVG()

        'Save the File
        Call saveSVGString()

        'Reset Stringbuilder
        sb.Clear()
    End Sub
    Private Sub saveSVGString()
        svgString = sb.ToString

        Call hideFrmHieroglyphs()
        With frmVisualGlyph.sfd
            .DefaultExt = "vgPlus"
            .FileName = "Noname.svg"
            .OverwritePrompt = True
            .ValidateNames = True
            .Filter = "SVG Files (*.SVG)|*.SVG"
            .Title = "Save SVG File as"

            ' On cancel no file is written, but the form hidden above is shown again.
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Call showFrmHieroglyphs()
                Exit Sub
            End If

            'Create the folder
            Dim path As New FileInfo(.FileName)
            Dim folder As String = path.DirectoryName
            ' A missing folder in the chosen path is created before writing.
            If Directory.Exists(folder) = False Then Directory.CreateDirectory(folder)

            'Save file
            IO.File.WriteAllText(.FileName, svgString)
        End With

        Call showFrmHieroglyphs()
    End Sub
    Private Sub addHeader(ByVal SelectionFrameF As RectangleF)
        Dim SelectionFrame As Rectangle, WidthMM, HeightMM As Integer
        SelectionFrame = RectFtoRect(SelectionFrameF)

        WidthMM = Math.Round(SelectionFrame.Width * SizePixelToMM.Width, 2)
        HeightMM = Math.Round(SelectionFrame.Height * SizePixelToMM.Height, 2)

        ' Clearing sb here drops anything appended earlier, so the header must be written before
        ' any path.
        sb.Clear()
        sb.Append("<!-- Created with VisualGlyph+ -->")
        sb.Append("<svg xmlns=""http://www.w3.org/2000/svg""")
        sb.Append(" width=""" & SelectionFrame.Width & """")
        sb.Append(" height=""" & SelectionFrame.Height & """")
        ' The viewBox starts at 0,0 because setXY_Coordinates moves every glyph relative to the
        ' selection frame's top-left. It is in points (0.75 of a pixel), as setXY_Coordinates and
        ' the glyph outlines are, so the signs fill the box of the frame's pixel size.
        sb.Append(" viewBox=""0 0 " & (SelectionFrame.Width * 0.75).ToString(CultureInfo.InvariantCulture) & " " & (SelectionFrame.Height * 0.75).ToString(CultureInfo.InvariantCulture) & """")
        sb.Append(">")
    End Sub
    Private Sub closeSVG()
        sb.Append("</svg>")
    End Sub
    Private Function CreateSvgPath(ByVal BorderColor As Integer) As String
        '===========================================================
        'http://www.w3.org/Graphics/SVG/IG/resources/svgprimer.html
        '===========================================================
        Dim n, j, m As Integer
        Dim First As PointF
        Dim Point As PointF
        Dim str As String = ""
        Dim hexString As String
        Dim vectorType As String

        '<path d="M 40,10 C 0,50 0,60 20,60 C 30,90 60,120 80,120 C 50,110 50,30 80,20 C 90,20 100,30 110,60 C 130,60 130,50 90,10 z" style="fill:#000000"/>
        '<path d="M 40,10 C 0,50 0,60 20,60 C 30,90 60,120 80,120 C 50,110 50,30 80,20 C 90,20 100,30 110,60 C 130,60 130,50 90,10 z" style="fill:#000000;stroke:#000000;stroke-width:0" />
        If IsNothing(svgContours) Then Return str

        sb.Append("<path ")
        ' Any Style other than these two writes no style attribute.
        Select Case Style
            Case "Filled"
                ' ToString("X") gives AARRGGBB and Mid drops the first two digits. Example:
                ' &HFF112233 gives "FF112233", written as "112233".
                hexString = BorderColor.ToString("X")
                hexString = Mid(hexString, 3)
                sb.Append("style = """ & _
                          "fill:#" & hexString & _
                          ";stroke:#" & hexString & _
                          ";stroke-width:" & LineWidth.ToString(CultureInfo.InvariantCulture) & _
                          ";fill-opacity:1""")

            Case "Outline"
                hexString = BorderColor.ToString("X")
                hexString = Mid(hexString, 3)
                sb.Append("style = """ & _
                          "stroke:#" & hexString & _
                          ";stroke-width:" & LineWidth.ToString(CultureInfo.InvariantCulture) & _
                          ";fill-opacity:0""")
        End Select

        sb.Append(" d=""")

        str = ""
        For m = 0 To svgContours.Length - 1
            'MoveTo
            First = svgContours(m).LineBezier(0).P1
            sb.Append(" M " & First.X.ToString(CultureInfo.InvariantCulture) & "," & First.Y.ToString(CultureInfo.InvariantCulture) & " ")

            Point = New PointF(0, 0)
            For n = 0 To svgContours(m).LineBezier.Length - 1
                With svgContours(m).LineBezier(n)
                    vectorType = .Type

                    ' The end point comes from the next segment's P1, so only P1 of an L segment
                    ' is written to the file.
                    If vectorType = "L" Then
                        sb.Append(" L ")
                        Point = getNextContourPoint(m, n)
                        sb.Append(" " & Point.X.ToString(CultureInfo.InvariantCulture) & "," & Point.Y.ToString(CultureInfo.InvariantCulture) & " ")

                    ElseIf vectorType = "B" Then
                        ' The curve's end is the next segment's P1. For the last segment this is
                        ' the contour's first point, and z then closes it.
                        sb.Append(" C ")
                        sb.Append(" " & .P2.X.ToString(CultureInfo.InvariantCulture) & "," & .P2.Y.ToString(CultureInfo.InvariantCulture) & " ")
                        sb.Append(" " & .P3.X.ToString(CultureInfo.InvariantCulture) & "," & .P3.Y.ToString(CultureInfo.InvariantCulture) & " ")
                        Point = getNextContourPoint(m, n)
                        sb.Append(" " & Point.X.ToString(CultureInfo.InvariantCulture) & "," & Point.Y.ToString(CultureInfo.InvariantCulture) & " ")
                    End If
                End With
            Next n
            'Close the contours
            sb.Append(" z ")
        Next m

        sb.Append("""/>")
        ' str is never filled, so the result is always empty. The path goes into sb.
        Return str
    End Function
    Private Function getNextContourPoint(ByVal iContours As Integer, ByVal iLineBezier As Integer) As PointF
        If iContours > svgContours.Length - 1 Then Return svgContours(iContours).LineBezier(iLineBezier).P1
        ' The last segment wraps to the first segment's start.
        If iLineBezier >= svgContours(iContours).LineBezier.Length - 1 Then
            Return svgContours(iContours).LineBezier(0).P1
        Else
            Return svgContours(iContours).LineBezier(iLineBezier + 1).P1
        End If
    End Function
    Private Sub setXY_Coordinates(ByVal iLoop As Integer)
        Dim xy() As String = New String(1) {}
        Dim currStr As String = ""
        Dim tmpStr As String = ""
        Dim dX, dY As Single

        dX = svgBoundingRectF.X
        dY = svgBoundingRectF.Y

        currStr = ""
        tmpStr = ""

        'Correct X, Y, positions
        With svgObjects(iLoop)
            Select Case .Type

                ' Only types 1 to 4 are moved; other types keep their page coordinates.
                Case 1 To 4
                    .GlyphPosition.X -= dX
                    .GlyphPosition.Y -= dY
                    .BoundingRectangle.X -= dX
                    .BoundingRectangle.Y -= dY

                    'Convert to Points 
                    .GlyphPosition.X *= 0.75F
                    .GlyphPosition.Y *= 0.75F

            End Select
        End With
    End Sub
    ''' <summary>
    ''' Turns one glyph's outline into svgContours. A new contour starts after each closing point.
    ''' </summary>
    Private Sub FontSignToVectorGraphic(ByVal f As Font, _
                                    ByVal Glyph As String, _
                                    ByVal GlyphLocation As PointF, _
                                    ByVal CenterGlyph As Boolean, _
                                    Optional ByVal SizeWidth As Integer = 0, _
                                    Optional ByVal SizeHeight As Integer = 0)

        Dim PathD As New GraphicsPath
        Dim ptFirst As PointF
        Dim ptLast As PointF
        Dim FirstFound As Boolean = False
        Dim LineNumber As Integer
        Dim currContour As Integer
        Dim C1 As PointF
        Dim C2 As PointF
        Dim ptEnd As PointF

        Selected.ContourSelected = False
        currContour = 0
        ' Contours of any earlier glyph are discarded; svgContours holds one glyph at a time.
        ReDim svgContours(currContour)

        PathD.StartFigure()
        PathD.AddString(Glyph, f.FontFamily, f.Style, f.Size, GlyphLocation, StringFormat.GenericDefault)
        ' CloseAllFigures gives every figure's last point the CloseSubpath flag. The loop below
        ' relies on that flag to end each contour.
        PathD.CloseAllFigures()
        ' A glyph without an outline, such as a blank character, leaves no contours to write.
        If PathD.PointCount = 0 Then svgContours = Nothing : Exit Sub

        Dim i As Integer

        Dim byteTypes() As Byte
        Dim PointF() As System.Drawing.PointF
        Dim count_Types_and_Points As Integer = PathD.PathPoints.Length

        ReDim byteTypes(count_Types_and_Points)
        ReDim PointF(count_Types_and_Points)

        byteTypes = PathD.PathData.Types
        PointF = PathD.PathPoints
        PathD.Reset()

        'Calculate Contours and LineBezier Points
        ptFirst = PointF(0)
        FirstFound = False
        LineNumber = -1
        i = -1
        Do While True
            i += 1
            Dim btype As Byte = byteTypes(i)
            ' ptEnd keeps the contour's first point so the closing segment can return to it.
            If btype = PathPointType.Start Then
                ptFirst = PointF(i)
                ptEnd = ptFirst
            ElseIf btype = PathPointType.Line Then
                ptLast = PointF(i)
                'Contours
                LineNumber += 1
                ReDim Preserve svgContours(currContour).LineBezier(LineNumber)
                With svgContours(currContour).LineBezier(LineNumber)
                    .Type = "L"
                    .P1 = ptFirst
                    .P2 = ptLast
                End With

                ptFirst = ptLast
            ElseIf btype = PathPointType.Bezier Then

                ' A curve takes three consecutive points: two control points, then its end. i is
                ' left on the end point.
                C1 = PointF(i)
                i += 1
                C2 = PointF(i)
                i += 1
                ptLast = PointF(i)

                'Contours
                LineNumber += 1
                ReDim Preserve svgContours(currContour).LineBezier(LineNumber)
                With svgContours(currContour).LineBezier(LineNumber)
                    .Type = "B"
                    .P1 = ptFirst
                    .P2 = C1
                    .P3 = C2
                End With

                'If three curve types are together make sure last one is type 3
                btype = byteTypes(i)
                If btype = PathPointType.Bezier Then
                    Select Case byteTypes(i + 1)
                        Case PathPointType.Bezier
                        Case Else
                            byteTypes(i) = PathPointType.Line
                            i -= 1
                    End Select
                End If

                ptFirst = ptLast
                ' This reads the current point's type, which after a step back is the second
                ' control point, so that curve is not taken as closing.
                btype = byteTypes(i)
                Select Case btype
                    Case (PathPointType.Line Or PathPointType.CloseSubpath), _
                         (PathPointType.Bezier Or PathPointType.CloseSubpath), _
                         (PathPointType.Line Or PathPointType.PathMarker Or PathPointType.CloseSubpath), _
                         (PathPointType.Bezier Or PathPointType.PathMarker Or PathPointType.CloseSubpath)
                        FirstFound = True
                End Select

            ElseIf btype = (PathPointType.Line Or PathPointType.CloseSubpath) Or btype = (PathPointType.Bezier Or _
                               PathPointType.CloseSubpath) Then
                FirstFound = True
                ptLast = PointF(i)
            Else
                Select Case btype
                    Case PathPointType.Line Or _
                         PathPointType.PathMarker Or _
                         PathPointType.CloseSubpath, _
                         PathPointType.Bezier Or _
                         PathPointType.PathMarker Or _
                         PathPointType.CloseSubpath

                        FirstFound = True
                        ptLast = PointF(i)
                End Select
            End If

            If FirstFound Then
                FirstFound = False
                'Do next contour
                Select Case byteTypes(i - 1)
                    Case PathPointType.Line
                        LineNumber += 1
                        ReDim Preserve svgContours(currContour).LineBezier(LineNumber)
                        With svgContours(currContour).LineBezier(LineNumber)
                            .Type = "L"
                            .P1 = ptFirst
                            .P2 = ptLast
                        End With

                        ' The line back to the contour's start is added only when the last point
                        ' differs from it, so no zero-length closing segment is made.
                        If ptLast <> ptEnd Then
                            'Contours
                            LineNumber += 1
                            ReDim Preserve svgContours(currContour).LineBezier(LineNumber)
                            With svgContours(currContour).LineBezier(LineNumber)
                                .Type = "L"
                                .P1 = ptLast
                                .P2 = ptEnd
                            End With
                        End If

                    Case PathPointType.Bezier
                        If ptLast <> ptEnd Then
                            'Contours
                            LineNumber += 1
                            ReDim Preserve svgContours(currContour).LineBezier(LineNumber)
                            With svgContours(currContour).LineBezier(LineNumber)
                                .Type = "L"
                                .P1 = ptLast
                                .P2 = ptEnd
                            End With
                        End If
                End Select
                ' A closing point that also carries PathMarker is taken as the last of the glyph.
                ' The loop has no other exit.
                Select Case byteTypes(i)
                    Case PathPointType.Line Or PathPointType.PathMarker Or PathPointType.CloseSubpath, _
                         PathPointType.Bezier Or PathPointType.PathMarker Or PathPointType.CloseSubpath
                        Exit Sub
                End Select
                ' libgdiplus (Mono) sets no PathMarker, so the glyph also ends at the last point.
                If i = byteTypes.Length - 1 Then Exit Sub

                currContour += 1
                LineNumber = -1
                ReDim Preserve svgContours(currContour)
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Only P1 of an L segment is moved, because its end is taken from the next segment's P1.
    ''' </summary>
    Private Sub MoveContour(ByVal xDiff As Single, ByVal yDiff As Single, ByVal ContourIndex As Integer)
        Dim PathD As New GraphicsPath, iBounds As Integer, iCounter As Integer
        Dim LineBezierType As String

        If IsNothing(svgContours) Then Exit Sub

        iBounds = svgContours(ContourIndex).LineBezier.Length - 1
        For iCounter = 0 To iBounds
            With svgContours(ContourIndex).LineBezier(iCounter)
                LineBezierType = .Type
                If LineBezierType = "L" Then
                    .P1.X += xDiff
                    .P1.Y += yDiff

                ElseIf LineBezierType = "B" Then
                    .P1.X += xDiff
                    .P1.Y += yDiff
                    .P2.X += xDiff
                    .P2.Y += yDiff
                    .P3.X += xDiff
                    .P3.Y += yDiff
                End If
            End With
        Next
    End Sub
    ''' <summary>
    ''' Fills all contours of the current glyph in black on g, closing each figure before the next
    ''' starts.
    ''' </summary>
    Private Sub DrawRegion(ByVal g As Graphics)
        '===========================================================
        'http://www.w3.org/Graphics/SVG/IG/resources/svgprimer.html
        '===========================================================

        Dim PathD As New GraphicsPath, iBounds As Integer, iCounter As Integer
        Dim reg As New Region
        Dim FirstPoint As PointF
        Dim iOpposite As Integer
        Dim LineBezierType As String

        If IsNothing(svgContours) Then Exit Sub

        'Close the contours
        For i As Integer = 0 To svgContours.Length - 1

            'First the Polygon List
            PathD.StartFigure()
            ' This is the segment count of the contour.
            iOpposite = svgContours(i).LineBezier.Length

            'Close the contours
            For i2 As Integer = 0 To iOpposite - 1

                FirstPoint = getNextFirstPoint(svgContours(i), i2)

                With svgContours(i).LineBezier(i2)
                    LineBezierType = .Type
                    If LineBezierType = "L" Then
                        PathD.AddLine(.P1, FirstPoint)
                    ElseIf LineBezierType = "B" Then
                        PathD.AddBezier(.P1, .P2, .P3, FirstPoint)
                    End If
                End With
            Next

            'Page 53 of the 3.0 Windows GDI+ Programmer's reference book
            'The API PathD.CloseFigure doesn't work like the help file says
            'Must close it first.
            PathD.CloseFigure()
            PathD.StartFigure()
        Next
        'Display the region and free the memory
        reg = New Region(PathD)
        g.FillRegion(Brushes.Black, reg)

        ' Dispose of the paths, regions, and brushes.
        PathD.Dispose()
        reg.Dispose()

    End Sub
    ''' <summary>
    ''' Same wrap rule as getNextContourPoint, applied to a passed-in contour.
    ''' </summary>
    Private Function getNextFirstPoint(ByVal Contour As structContour, ByVal LineBezierIndex As Integer) As PointF
        Dim n As Integer

        If IsNothing(svgContours) Then Exit Function

        n = Contour.LineBezier.Length

        If LineBezierIndex = n - 1 Then
            getNextFirstPoint = Contour.LineBezier(0).P1
        Else
            getNextFirstPoint = Contour.LineBezier(LineBezierIndex + 1).P1
        End If
    End Function
    ''' <summary>
    ''' The scan covers X of every P1 plus both control points of curves, so the width can exceed
    ''' the drawn outline. MaxWidth starts at 0, so it never falls below 0.
    ''' </summary>
    Private Sub getContourLeftandWidth()
        Dim i, j As Integer
        Dim MinWidth, MaxWidth As Single

        If IsNothing(svgContours) Then Exit Sub

        MinWidth = 99999
        MaxWidth = 0
        For i = 0 To svgContours.Length - 1

            For j = 0 To svgContours(i).LineBezier.Length - 1
                With svgContours(i).LineBezier(j)
                    'Get Min Max values
                    If .P1.X < MinWidth Then MinWidth = .P1.X
                    If .P1.X > MaxWidth Then MaxWidth = .P1.X
                    If .Type = "B" Then
                        If .P2.X < MinWidth Then MinWidth = .P2.X
                        If .P2.X > MaxWidth Then MaxWidth = .P2.X
                        If .P3.X < MinWidth Then MinWidth = .P3.X
                        If .P3.X > MaxWidth Then MaxWidth = .P3.X
                    End If
                End With
            Next j
        Next i
        ' Assigning to Integer rounds. Example: X from 12.4 to 57.8 gives left 12 and width 45.
        ContourLeft = MinWidth
        ContourWidth = MaxWidth - MinWidth
    End Sub
    ''' <summary>
    ''' Mirrors the current glyph's svgContours within ContourLeft .. ContourLeft + ContourWidth.
    ''' </summary>
    Private Sub MirrorContours()
        If IsNothing(svgContours) Then Exit Sub
        For i As Integer = 0 To svgContours.Length - 1
            For j As Integer = 0 To svgContours(i).LineBezier.Length - 1
                With svgContours(i).LineBezier(j)
                    .P1.X = 2 * ContourLeft + ContourWidth - .P1.X
                    .P2.X = 2 * ContourLeft + ContourWidth - .P2.X
                    .P3.X = 2 * ContourLeft + ContourWidth - .P3.X
                End With
            Next j
        Next i
    End Sub

End Module
