' Lets the user mark which contours of one font glyph are filled. On load, the glyph of the chosen
' screen object becomes vector contours centred in pbDraw, and a per-contour selection array is
' seeded from the comma-separated OuterContours. Clicking a contour toggles its entry. Each
' repaint fills the selected contours as one black region, then outlines every contour, with
' selected ones in red. Drawing and hit testing use the same optionally mirrored geometry, and
' Apply writes the selection back to OuterContours and clears Cancel for the caller to read after
' the form is hidden.
Option Compare Text
Imports System.Drawing.Drawing2D

Public Class frmEditFontContours
    ''' <summary>
    ''' Starts True, so hiding the form by any route other than Apply reports a cancel.
    ''' </summary>
    Public Cancel As Boolean = True
    ''' <summary>
    ''' Index into ScreenObjects(pbDrawIndex).Objects, which must be set before the form loads
    ''' because Load converts that object's glyph.
    ''' </summary>
    Public iCurrentObject As Integer
    ''' <summary>
    ''' Used both ways: comma-separated contour indices such as "0,2" on entry and after Apply,
    ''' where an empty string means no contour is selected.
    ''' </summary>
    Public OuterContours As String
    ''' <summary>
    ''' While True, MouseMove leaves the cursor alone, so it does not flicker during a click.
    ''' </summary>
    Private isMouseDown As Boolean
    ''' <summary>
    ''' Holds one entry per contour: -1 when not selected, otherwise the contour's own index, so
    ''' every selection test is just a comparison with -1.
    ''' </summary>
    Private arrContoursFilled() As Integer
    Private Sub frmEditFilledGlyph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        isMouseDown = False
        ConvertGlyphToVectorGlyph()
        ' Sized only after ConvertGlyphToVectorGlyph, because that call rebuilds Contours and so
        ' fixes the contour count.
        ReDim arrContoursFilled(0 To Contours.Length - 1)
        For i As Integer = 0 To Contours.Length - 1
            arrContoursFilled(i) = -1
        Next
        If OuterContours <> "" Then
            Dim s() As String = OuterContours.Split(","c)
            Dim iCont As Integer
            For i As Integer = 0 To s.Length - 1
                ' Each entry must parse as an integer from 0 to Contours.Length - 1, or CInt or
                ' the array index throws. For example, "0,2" with three contours gives {0, -1, 2}.
                iCont = CInt(s(i))
                arrContoursFilled(iCont) = iCont
            Next
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Visible = False
        Cancel = True
    End Sub
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Me.Visible = False
        Cancel = False
        OuterContours = ""
        Dim sComma As String = ""
        ' Scans in index order, so the result is ascending whatever the click order. {0, -1, 2}
        ' becomes "0,2", and all -1 becomes "".
        For i As Integer = 0 To arrContoursFilled.Length - 1
            If arrContoursFilled(i) <> -1 Then
                OuterContours = OuterContours & sComma & CStr(arrContoursFilled(i))
                sComma = ","
            End If
        Next
    End Sub
    Private Sub pbDraw_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw.MouseDown
        isMouseDown = True
        ' Only a press near a contour's outline counts. A press deep inside a filled area hits
        ' nothing and toggles nothing.
        Dim iCont As Integer = isHitContour(e.X, e.Y)
        If iCont = -1 Then Exit Sub
        Dim iValue As Integer = arrContoursFilled(iCont)
        ' Toggles the entry between unselected (-1) and selected (its own index).
        If iValue = iCont Then
            arrContoursFilled(iCont) = -1
        Else
            arrContoursFilled(iCont) = iCont
        End If
        pbDraw.Invalidate()
    End Sub
    Private Sub pbDraw_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw.MouseMove
        ' The hand cursor only shows while no button is held, marking which outline a click would
        ' toggle.
        If isMouseDown = True Then Exit Sub
        Dim iCont As Integer = isHitContour(e.X, e.Y)
        If iCont = -1 Then
            pbDraw.Cursor = Cursors.Default
            Exit Sub
        End If
        pbDraw.Cursor = Cursors.Hand
    End Sub
    Private Sub pbDraw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbDraw.MouseUp
        isMouseDown = False
    End Sub
    Private Sub pbDraw_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbDraw.Paint
        ' The region is filled first so that the outlines drawn afterwards stay visible on top of
        ' the black fill.
        DrawRegion(e.Graphics)
        DrawPath(e.Graphics)
    End Sub
    Private Sub DrawPath(ByRef g As Graphics)

        Dim gPath As New GraphicsPath
        Dim ptChange As PointF
        Dim isFill As Boolean
        Dim arrContours() As structContour = Nothing

        ' Uses the same mirror choice as DrawRegion and isHitContour, so what is drawn and what is
        ' clicked always match.
        If ContourProperties.Mirror = True Then
            arrContours = MirrorContours(Contours, ContourProperties.OriginalBoundingRect)
        ElseIf ContourProperties.Mirror = False Then
            arrContours = Contours
        End If

        isFill = ContourProperties.FillOutLine

        Dim myPen As New Pen(Brushes.Red)
        myPen.Width = 2
        Dim myPenE As New Pen(Brushes.LightGray)
        myPenE.Width = 1

        For iCur As Integer = 0 To Contours.Length - 1

            gPath.StartFigure()

            For j As Integer = 0 To arrContours(iCur).LineBezier.Length - 1

                ' The last segment ends at the first segment's P1, which closes the loop. With
                ' three segments, segment 2 runs to segment 0's P1.
                If j = arrContours(iCur).LineBezier.Length - 1 Then
                    ptChange = arrContours(iCur).LineBezier(0).P1
                Else
                    ptChange = arrContours(iCur).LineBezier(j + 1).P1
                End If

                With Contours(iCur).LineBezier(j)
                    If .Type = "L" Then
                        gPath.AddLine(arrContours(iCur).LineBezier(j).P1, ptChange)
                    ElseIf .Type = "B" Then
                        With arrContours(iCur).LineBezier(j)
                            gPath.AddBezier(.P1, .P2, .P3, ptChange)
                        End With
                    End If
                End With

            Next

            ' Selected contours are stroked in a 2-pixel red pen and the rest in a 1-pixel light
            ' gray pen.
            Dim iValue As Integer = arrContoursFilled(iCur)
            If iValue = -1 Then
                g.DrawPath(myPenE, gPath)
            Else

                g.DrawPath(myPen, gPath)
            End If
            gPath.CloseFigure()
            ' Reset empties the path, so each contour is stroked alone with its own pen instead of
            ' redrawing earlier contours.
            gPath.Reset()
            gPath.StartFigure()
        Next

        gPath.CloseFigure()
        myPen.Dispose()
        myPenE.Dispose()
        gPath.Dispose()

    End Sub
    Private Sub DrawRegion(ByRef g As Graphics)

        Dim gPath As New GraphicsPath
        Dim ptChange As PointF
        Dim isFill As Boolean
        Dim arrContours() As structContour = Nothing

        If ContourProperties.Mirror = True Then
            arrContours = MirrorContours(Contours, ContourProperties.OriginalBoundingRect)
        ElseIf ContourProperties.Mirror = False Then
            arrContours = Contours
        End If

        isFill = ContourProperties.FillOutLine

        Dim myPen As New Pen(Brushes.Red)
        myPen.Width = 1
        For iCur As Integer = 0 To Contours.Length - 1

            ' Only selected contours are added, and all of them go into one shared path.
            If arrContoursFilled(iCur) <> -1 Then

                gPath.StartFigure()

                For j As Integer = 0 To arrContours(iCur).LineBezier.Length - 1

                    If j = arrContours(iCur).LineBezier.Length - 1 Then
                        ptChange = arrContours(iCur).LineBezier(0).P1
                    Else
                        ptChange = arrContours(iCur).LineBezier(j + 1).P1
                    End If

                    With Contours(iCur).LineBezier(j)
                        If .Type = "L" Then
                            gPath.AddLine(arrContours(iCur).LineBezier(j).P1, ptChange)
                        ElseIf .Type = "B" Then
                            With arrContours(iCur).LineBezier(j)
                                gPath.AddBezier(.P1, .P2, .P3, ptChange)
                            End With
                        End If
                    End With

                Next

                gPath.CloseFigure()
                gPath.StartFigure()

            End If

        Next

        gPath.CloseFigure()

        Dim myRegion As Region
        ' The region comes from one path with GraphicsPath's default alternate fill mode, so a
        ' selected contour lying inside another selected one is left unfilled as a hole. With no
        ' selection the path is empty and nothing is filled.
        myRegion = New Region(gPath)

        g.FillRegion(Brushes.Black, myRegion)
        myRegion.Dispose()
        gPath.Dispose()
        myPen.Dispose()

    End Sub
    Private Sub ConvertGlyphToVectorGlyph()
        With ScreenObjects(pbDrawIndex).Objects(iCurrentObject)
            Dim iType As Int16 = .Type
            Dim iChr As Integer = .Glyph
            Dim iFontName As Integer = .iFontName
            Dim BlackBox As RectangleF = .BlackBox
            BlackBox.X += .BoundingRectangle.X
            BlackBox.Y += .BoundingRectangle.Y
            Dim sFontName As String = arrFontNames(iFontName).FontName
            ' The glyph is converted at size 500 and then positioned in pbDraw by translation, not
            ' by scaling.
            Dim myFont As New Font(sFontName, 500, FontStyle.Regular)
            Dim g As Graphics = pbDraw.CreateGraphics()
            ' Contours is cleared so that it can be rebuilt from the glyph; getRegionBounds then
            ' measures the rebuilt outline.
            Contours = Nothing
            FontSignToVectorGraphic(myFont, ChrW(iChr), New PointF(0, 0), False, 0, 0)
            BlackBox = getRegionBounds()
            ' Shifts the outline so its bounds are centred. For example, a 400-wide box with
            ' bounds X = 30 and width 200 gives dx = 200 - 100 - 30 = 70, so the bounds move to
            ' span 100 to 300.
            Contours = TranslateContours(Contours, pbDraw.Width / 2 - BlackBox.Width / 2 - BlackBox.X, _
                                                   pbDraw.Height / 2 - BlackBox.Height / 2 - BlackBox.Y)
            g.Dispose()
            myFont.Dispose()
            ' The glyph is centred in pbDraw, so a mirrored view flips it within pbDraw in place.
            ContourProperties.OriginalBoundingRect = New RectangleF(0, 0, pbDraw.Width, pbDraw.Height)

        End With
    End Sub
    Private Function isHitContour(ByVal e_x As Single, ByVal e_y As Single) As Integer

        Dim gPath As New GraphicsPath
        Dim lines As Integer
        Dim ptChange As PointF
        Dim iContourCount As Integer
        Dim iCont As Integer = -1

        ' This transparent 4-pixel pen is never drawn; it only sets the hit tolerance around each
        ' outline for IsOutlineVisible.
        Dim myPen As New Pen(Brushes.Transparent)
        myPen.Alignment = PenAlignment.Inset
        myPen.Width = 4

        Dim arrContours() As structContour = Nothing
        If ContourProperties.Mirror = True Then
            arrContours = MirrorContours(Contours, ContourProperties.OriginalBoundingRect)
        ElseIf ContourProperties.Mirror = False Then
            arrContours = Contours
        End If

        'Loop thru all contours
        iContourCount = Contours.Length
        ' Each contour is tested alone, and the path is reset after a miss, so outlines of earlier
        ' contours cannot produce a hit.
        For i As Integer = 0 To iContourCount - 1
            'Start a figure for new contour
            gPath.StartFigure()
            'Get number lines & bezier
            lines = arrContours(i).LineBezier.Length
            'Loop thru all lines & bezier
            For j As Integer = 0 To lines - 1
                'calculate new point to link to line
                ptChange = getNextFirstPoint(arrContours(i), j)
                'Create the next line or beziers
                With arrContours(i).LineBezier(j)
                    If .Type = "L" Then
                        'Add a line to the path
                        gPath.AddLine(.P1, ptChange)
                    ElseIf .Type = "B" Then
                        'Add a bezier to the path
                        gPath.AddBezier(.P1, .P2, .P3, ptChange)
                    End If
                End With
            Next
            'Determine if point e.X, e.Y hits a Contour of the path
            If gPath.IsOutlineVisible(e_x, e_y, myPen) Then
                iCont = i
                ' The first hit wins, so where outlines overlap, the lowest-indexed contour is
                ' returned.
                Exit For
            End If

            'Close the figure
            gPath.CloseFigure()
            gPath.Reset()
            gPath.StartFigure()
        Next
        Return iCont
    End Function

    ''' <summary>
    ''' Empty handler; the toggling happens in pbDraw_MouseDown.
    ''' </summary>
    Private Sub pbDraw_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbDraw.Click

    End Sub

End Class
