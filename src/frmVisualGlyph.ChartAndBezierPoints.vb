' Builds the stored data for chart objects and for Bezier path areas drawn click by click, and
' shows the selected object's position in status labels. A path is kept as text: segments
' separated by ";", each a comma list of coordinates written in the invariant culture.
' getBezierPoints adds a segment from the path's current end to a new point, and closeBezierPoints
' adds the segment back to the first point and records an anchor in DragObjects.
' calculateTwoBezierDragpoints resets the control points of a single segment. Every new segment
' puts its control points on the chord, so it draws straight until reshaped.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Runtime.InteropServices
Imports System.Drawing.Text
Imports System.Globalization
Imports System.Threading.Thread
Imports VisualGlyphPlus.modVisualGlyph
Imports VisualGlyphPlus.frmPageSetup
Imports VisualGlyphPlus.frmFootBar
Imports VisualGlyphPlus.frmHeadBar

Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Create Chart"
    ''' <summary>
    ''' Fills the current object slot of ScreenObjects(pbDrawIndex), which must already exist, and
    ''' starts its black box as a SizeGripWidth square at the click point; chart.Percent needs at
    ''' least as many entries as chart.Colors.
    ''' </summary>
    Private Sub CreateChart(ByVal xDown As Single, ByVal yDown As Single)
        Dim DataColors As String = ""
        Dim DataPercent As String = ""
        Dim seporator As String = ""
        Dim f As Integer
        For f = 0 To chart.Colors.Length - 1
            ' Colors are stored as ARGB integers and percents in the same order, so entry f of
            ' Text2 pairs with entry f of Text3; percents 30 and 70 become "30,70".
            DataColors = DataColors & seporator & chart.Colors(f).ToArgb()
            DataPercent = DataPercent & seporator & chart.Percent(f)
            ' The separator stays empty for the first entry, so neither list starts with a comma.
            seporator = ","
        Next
        Dim iActualObject As Integer = ScreenObjects(pbDrawIndex).iCurrentObject
        With ScreenObjects(pbDrawIndex).Objects(iActualObject)
            .State = 0
            .Layer = 0
            .Type = 502
            .BlackBox.X = xDown
            .BlackBox.Y = yDown
            .BlackBox.Width = SizeGripWidth
            .BlackBox.Height = SizeGripWidth
            .BoundingRectangle = .BlackBox
            .Text2 = DataColors
            .Text3 = DataPercent
        End With
    End Sub
#End Region

#Region "Get Bezier Points"
    ''' <summary>
    ''' The last two numbers of the last segment are the path's current end. For Text1 "0,0" and a
    ''' click at (30,60) it returns "0,0,10,20,20,40,30,60", which replaces the lone start point
    ''' rather than following it. Text1 is not changed despite ByRef.
    ''' </summary>
    Private Function getBezierPoints(ByRef Text1 As String, ByVal e_x As Single, ByVal e_y As Single) As String
        Dim BezierData() As String = Text1.Split(";")
        Dim ContinueAreadData As String = BezierData(BezierData.Length - 1)

        Dim Punkte() As String = ContinueAreadData.Split(",")
        Dim startX As Single = Single.Parse(Punkte(Punkte.Length - 2), CultureInfo.InvariantCulture)
        Dim startY As Single = Single.Parse(Punkte(Punkte.Length - 1), CultureInfo.InvariantCulture)

        ' Control points at one and two thirds of the chord make the cubic curve a straight line.
        Dim b1X As Single = startX + ((e_x - startX) / 3)
        Dim b1Y As Single = startY + ((e_y - startY) / 3)
        Dim b2X As Single = startX + ((e_x - startX) / 3) * 2
        Dim b2Y As Single = startY + ((e_y - startY) / 3) * 2
        ' The invariant culture writes "." as the decimal mark, so a comma never appears inside a
        ' number and the "," split stays correct.
        Dim BezierPoints As String = String.Join(",", New String() {startX.ToString(CultureInfo.InvariantCulture), startY.ToString(CultureInfo.InvariantCulture), b1X.ToString(CultureInfo.InvariantCulture), b1Y.ToString(CultureInfo.InvariantCulture), b2X.ToString(CultureInfo.InvariantCulture), b2Y.ToString(CultureInfo.InvariantCulture), e_x.ToString(CultureInfo.InvariantCulture), e_y.ToString(CultureInfo.InvariantCulture)})

        If Punkte.Length = 2 Then Return BezierPoints
        Return Text1 & ";" & BezierPoints
    End Function
#End Region

#Region "Close Bezier Points"
    ''' <summary>
    ''' Works like getBezierPoints but ends at the first two numbers of the first segment, which
    ''' closes the area. It also appends the last end point to
    ''' DragObjects(pbDrawIndex).AnchorPoints, which must not be Nothing.
    ''' </summary>
    Private Function closeBezierPoints(ByRef Text1 As String) As String
        Dim ClosedAreaData As String
        Dim iLength As Integer
        Dim BezierData() As String = Text1.Split(";")
        'StartX StartY
        Dim FirstPunkt As String = BezierData(0)
        Dim FirsPunkte() As String = FirstPunkt.Split(",")
        Dim FirstX As Single = Single.Parse(FirsPunkte(0), CultureInfo.InvariantCulture)
        Dim FirstY As Single = Single.Parse(FirsPunkte(1), CultureInfo.InvariantCulture)

        'Drag Points
        Dim ContinueAreadData As String = BezierData(BezierData.Length - 1)

        Dim Punkte() As String = ContinueAreadData.Split(",")
        Dim startX As Single = Single.Parse(Punkte(Punkte.Length - 2), CultureInfo.InvariantCulture)
        Dim startY As Single = Single.Parse(Punkte(Punkte.Length - 1), CultureInfo.InvariantCulture)

        Dim b1X As Single = startX + ((FirstX - startX) / 3)
        Dim b1Y As Single = startY + ((FirstY - startY) / 3)
        Dim b2X As Single = startX + ((FirstX - startX) / 3) * 2
        Dim b2Y As Single = startY + ((FirstY - startY) / 3) * 2
        Dim BezierPoints As String = String.Join(",", New String() {startX.ToString(CultureInfo.InvariantCulture), startY.ToString(CultureInfo.InvariantCulture), b1X.ToString(CultureInfo.InvariantCulture), b1Y.ToString(CultureInfo.InvariantCulture), b2X.ToString(CultureInfo.InvariantCulture), b2Y.ToString(CultureInfo.InvariantCulture), FirstX.ToString(CultureInfo.InvariantCulture), FirstY.ToString(CultureInfo.InvariantCulture)})

        ' With only the start point stored, the closing segment runs from that point to itself and
        ' replaces the text.
        If Punkte.Length = 2 Then
            ClosedAreaData = BezierPoints
        Else
            ClosedAreaData = Text1 & ";" & BezierPoints
        End If

        iLength = DragObjects(pbDrawIndex).AnchorPoints.Length
        ' ReDim Preserve with upper bound iLength grows the array by one, so the new anchor sits
        ' at index iLength.
        ReDim Preserve DragObjects(pbDrawIndex).AnchorPoints(iLength)
        DragObjects(pbDrawIndex).AnchorPoints(iLength).X = startX
        DragObjects(pbDrawIndex).AnchorPoints(iLength).Y = startY

        Return ClosedAreaData
    End Function
#End Region

#Region "Calculate Two Bezier Dragpoints"
    ''' <summary>
    ''' Keeps the start (items 0 and 1) and end (items 6 and 7) of one 8-number segment and
    ''' recomputes items 2 to 5. "0,0,5,5,5,5,9,3" becomes "0,0,3,1,6,2,9,3", and any items past
    ''' index 7 are dropped.
    ''' </summary>
    Private Function calculateTwoBezierDragpoints(ByRef Text1 As String) As String
        Dim Punkte() As String = Text1.Split(",")
        Dim startX, startY, endx, endy, b1X, b1y, b2x, b2y As Single
        Dim TwoBezierPoints As String

        startX = Single.Parse(Punkte(0), CultureInfo.InvariantCulture)
        startY = Single.Parse(Punkte(1), CultureInfo.InvariantCulture)
        endx = Single.Parse(Punkte(6), CultureInfo.InvariantCulture)
        endy = Single.Parse(Punkte(7), CultureInfo.InvariantCulture)

        b1X = startX + ((endx - startX) / 3)
        b1y = startY + ((endy - startY) / 3)
        b2x = startX + ((endx - startX) / 3) * 2
        b2y = startY + ((endy - startY) / 3) * 2
        TwoBezierPoints = String.Join(",", New String() {startX.ToString(CultureInfo.InvariantCulture), startY.ToString(CultureInfo.InvariantCulture), b1X.ToString(CultureInfo.InvariantCulture), b1y.ToString(CultureInfo.InvariantCulture), b2x.ToString(CultureInfo.InvariantCulture), b2y.ToString(CultureInfo.InvariantCulture), endx.ToString(CultureInfo.InvariantCulture), endy.ToString(CultureInfo.InvariantCulture)})

        Return TwoBezierPoints
    End Function
#End Region

#Region "Get First Point"
    ''' <summary>
    ''' Returns an 8 by 8 square centred on the path's first point; "10,20;..." gives (6,16,8,8).
    ''' CSng parses with the current culture.
    ''' </summary>
    Private Function getFirstPoint(ByVal Text As String) As RectangleF
        Dim DataOrder() As String = Text.Split(";")
        Dim f() As String = DataOrder(0).Split(",")
        Return New RectangleF(CSng(f(0)) - 4, CSng(f(1)) - 4, 8, 8)
    End Function
#End Region

#Region "Object Positions"
    ''' <summary>
    ''' Returns at once when the option is off. During MouseAction 3 the rectangle comes from
    ''' DragObjects(pbDrawIndex).Objects(1); otherwise an object list and a selection are needed.
    ''' Only a non-empty Blackbox argument updates the labels, and a call without one clears them.
    ''' </summary>
    Public Sub ShowObjectPosition(Optional ByVal Blackbox As RectangleF = Nothing)
        Dim JustCleared As Boolean = True
        If Options.ShowObjectPosition = False Then Exit Sub

        Dim p As RectangleF
        If MouseAction = 3 Then
            p = DragObjects(pbDrawIndex).Objects(1).Rectangle
        Else
            If IsNothing(ScreenObjects(pbDrawIndex).Objects) Then Exit Sub
            If SelectedObjects.Pointer(0) = -1 Then Exit Sub
            If Blackbox.IsEmpty Then
                p = DragObjects(pbDrawIndex).Objects(1).Rectangle
            Else
                p = Blackbox
            End If
        End If
        If Not Blackbox.IsEmpty Then
            ' Values are rounded to whole pixels by CInt, and the same text goes to this form's
            ' labels and to frmFootBar's.
            lblObjectXY.Text = "x/y: " & CInt(p.X) & "/" & CInt(p.Y)
            lblObjectSize.Text = "w/h: " & CInt(p.Width) & "/" & CInt(p.Height)

            frmFootBar.lblObjectXY.Text = "x/y: " & CInt(p.X) & "/" & CInt(p.Y)
            frmFootBar.lblObjectSize.Text = "w/h: " & CInt(p.Width) & "/" & CInt(p.Height)
        Else
            ' JustCleared stays True, so in this branch the test always holds and the labels are
            ' cleared.
            If Blackbox.IsEmpty = JustCleared Then ClearObjectPosition()
        End If
    End Sub
    ''' <summary>
    ''' Resets only this form's labels, lblRGB included; frmFootBar's labels keep their last values.
    ''' </summary>
    Private Sub ClearObjectPosition()
        lblObjectXY.Text = "x/y: "
        lblObjectSize.Text = "w/h: "
        lblRGB.Text = "RGB: "
    End Sub
#End Region
End Class
