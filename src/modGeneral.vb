' Holds program-wide drawing constants and shared pen, dash and gradient lists. It also has
' helpers for unit conversion, for parsing point and colour text, and for finding the per-user
' image folder and the start folder. Integer constants such as vgDashStyleDot or vgVertical are
' indices into the matching shared lists, so list order and constant values must stay in step.
' setUnits reads SizeMMToPixel, which must already hold values, and derives the reciprocal and
' point factors from it.
Option Compare Text

Imports System.Drawing.Drawing2D

Module modGeneral

    Public Const BasicFont = "vgPlus01"

    ''' <summary>
    ''' All three sentinels are -1, so a comparison against any of them treats none, nothing and
    ''' nothing selected alike.
    ''' </summary>
    Public Const vgNone = -1
    Public Const vgNothing = -1
    Public Const vgNothingSelected = -1

    Public vgNormal As Integer = 0
    Public vgOutline As Integer = 1
    Public vgFillOutline As Integer = 2

    Public vgDesignStandard As String = "S"
    Public vgDesignStandardBold As String = "SB"
    Public vgDesignOutline As String = "O"
    Public vgDesignInsideBlack As String = "I"

    Public vgBorderWidth As Integer = 1
    ''' <summary>
    ''' The pens are built once, with the width vgBorderWidth holds at that moment, so changing
    ''' vgBorderWidth later leaves them unchanged. Index 0 is black, 1 is red and 2 is light gray.
    ''' </summary>
    Public vgPens As New List(Of System.Drawing.Pen)(New System.Drawing.Pen() {New System.Drawing.Pen(System.Drawing.Brushes.Black, vgBorderWidth), _
                                                                               New System.Drawing.Pen(System.Drawing.Brushes.Red, vgBorderWidth), _
                                                                               New System.Drawing.Pen(System.Drawing.Brushes.LightGray, vgBorderWidth)})

    Public Const vbChecked As Boolean = True

    ''' <summary>
    ''' vgDashStyleSolid through vgDashStyleDashDot (0 to 3) index this list, so vgDashStyleNone
    ''' (-1) must be handled before indexing.
    ''' </summary>
    Public vgDashStyles As New List(Of Drawing2D.DashStyle)(New DashStyle() {DashStyle.Solid, DashStyle.Dot, DashStyle.Dash, DashStyle.DashDot})
    Public Const vgDashStyleNone = -1
    Public Const vgDashStyleSolid = 0
    Public Const vgDashStyleDot = 1
    Public Const vgDashStyleDash = 2
    Public Const vgDashStyleDashDot = 3

    Public vgLinearGradientMode As New List(Of Drawing2D.LinearGradientMode)(New LinearGradientMode() {LinearGradientMode.Horizontal, _
                                                                                                       LinearGradientMode.Vertical, _
                                                                                                       LinearGradientMode.ForwardDiagonal})
    ''' <summary>
    ''' These index vgLinearGradientMode, so vgDiagonal (2) selects ForwardDiagonal.
    ''' </summary>
    Public Const vgHorizontal = 0
    Public Const vgVertical = 1
    Public Const vgDiagonal = 2

    Public Const vgAlignLeft = 0
    Public Const vgAlignCenter = 1
    Public Const vgAlignRight = 2

    Public Const vgSolidLine = 1
    Public Const vgGuideLine = 2

    Public Const vgLeftToRight = 10
    Public Const vgRightToLeft = 11
    Public Const vgDownLeftRight = 12
    Public Const vgDownRightLeft = 13
    Public Const vgVertikalRotate90 = 14
    Public Const vgVertikalRotate90Mirror = 15

    Public Const vgLeft = 20
    Public Const vgRight = 21

    Public Const vgUnMirrored As Byte = 0
    Public Const vgMirrored As Byte = 1


    Public Const SignValues As String = "[SignValues]"
    Public Const vgFalse = 0
    Public Const TreeDefinitions As String = "[TreeDefinitions]"
    Public Const vgGlyphdefinitions = "vgGlyphDefinitions.txt"
    Public Sub setUnits()
        'Einheiten fürs Zoom
        'VBNet ist dpi-orientiert, dh soviele Pixel auf dem Bildschirm entsprechen 1 inch

        SizePixelToMM.Width = 1 / SizeMMToPixel.Width
        ' SizeMMToPixel must be set before this call. A zero there gives infinity in Single
        ' division.
        SizePixelToMM.Height = 1 / SizeMMToPixel.Height

        ' 0.35277777777778 equals 25.4/72, the millimetres in a 1/72-inch point, so this gives
        ' about 2.835 points per millimetre. The next two lines invert it back to about 0.3528.
        SizeMMToPoints.Width = 1 / 0.35277777777778
        SizeMMToPoints.Height = 1 / 0.35277777777778
        SizePointsToMM.Width = 1 / SizeMMToPoints.Width
        SizePointsToMM.Height = 1 / SizeMMToPoints.Height

    End Sub

    Public Function ConvertMMToGraphicsUnit(ByVal g As System.Drawing.Graphics) As SizeF
        'Einheiten des Graphic Devices in mm:
        Dim MMPerInch As Single = 25.4
        Dim UnitSize As SizeF
        ' At 96 dpi each axis gives 96 / 25.4, about 3.78 device units per millimetre.
        UnitSize.Width = g.DpiX / MMPerInch
        UnitSize.Height = g.DpiY / MMPerInch
        ConvertMMToGraphicsUnit = UnitSize
    End Function

    Public Const vgGridWidth4 = 4

    Public Const vgYes As String = "Yes"
    Public Const vgNo As String = "No"

    Public Const vgWritingDirectionRight As String = "K"
    Public Const vgWritingDirectionLeft As String = "L"
    Public Const vgWritingDirectionDown As String = "M"

    Public Function getPathImages() As String
        'Es wird kein Imageverzeichnis fuer jede Einheit eingerichtet
        'alle Bilder werden in ein einzelnes Verzeichnis abgelegt - das aber getrennt pro Benutzer:
        Dim VgpFile As New System.IO.FileInfo(UserFilePathes.PathAndFileName)
        Dim SourcePath As String = VgpFile.DirectoryName
        Dim VgpFileName = VgpFile.Name

        ' For folder\Sample.vgp the result is folder\Sample_vgpImages, so the images sit next to
        ' the project file.
        Dim displayName As String = Replace(VgpFileName, ".", "_") + "Images"
        getPathImages = SourcePath + "\" + displayName
    End Function

    ''' <summary>
    ''' Parses text like 10,20;30,40 into two points, taking the first two comma fields of each
    ''' semicolon item as X and Y. Values pass through an integer Point, so they become whole
    ''' numbers. Every item needs at least two fields, otherwise reading field 1 throws.
    ''' </summary>
    Public Function getPointsFromText1(ByVal Text1 As String) As PointF()
        Dim PointsStr As String() = Text1.Split(";")
        Dim i As Integer
        Dim PointTemp As New Point
        Dim Points As PointF()
        Dim PointTempF As PointF
        Dim PointIndex As Integer = -1
        Dim j As Integer
        Dim PointsStr1 As String()
        i = PointsStr.Length - 1
        ReDim Points(i)
        For j = 0 To i
            PointsStr1 = PointsStr(j).Split(",")
            PointTemp = New Point(PointsStr1(0), PointsStr1(1))
            PointTempF = PointTemp
            PointIndex = PointIndex + 1
            Points(PointIndex) = PointTempF
        Next
        getPointsFromText1 = Points
    End Function

    Public Function getAllBezierPointsFromText1(ByVal Text1 As String) As PointF()
        Dim PointsStr As String() = Text1.Split(";")

        Dim i As Integer
        Dim PointTemp As New Point
        Dim Points As PointF()
        Dim PointTempF As PointF
        Dim PointIndex As Integer = -1
        Dim j As Integer
        Dim PointsStr1 As String()

        i = PointsStr.Length - 1
        ReDim Points(i)
        For j = 0 To i
            PointsStr1 = PointsStr(j).Split(",")
            ' Items with two fields are plain points. Longer Bezier items keep only fields 6 and
            ' 7, the fourth X,Y pair, so they need at least eight fields. A one-field item repeats
            ' the previous point, or gives (0,0) first, because PointTempF keeps its last value.
            If PointsStr1.Length = 2 Then
                PointTemp = New Point(PointsStr1(0), PointsStr1(1))
                PointTempF = PointTemp
            ElseIf PointsStr1.Length > 2 Then
                'we need only one point from each group of 3 bezier points
                '(all other 4 points are the same from the other 3 groups - obviously:))
                PointTemp = New Point(PointsStr1(6), PointsStr1(7))
                PointTempF = PointTemp
            End If
            PointIndex = PointIndex + 1
            Points(PointIndex) = PointTempF
        Next
        getAllBezierPointsFromText1 = Points
    End Function

    Public Function ConvertStringToColor(ByVal ColorString As String) As Color
        Dim ColorValueStrings As String() = ColorString.Split(",")
        ' Expects A,R,G,B in that order, each from 0 to 255.
        ConvertStringToColor = Color.FromArgb(ColorValueStrings(0), _
                                              ColorValueStrings(1), _
                                              ColorValueStrings(2), _
                                              ColorValueStrings(3))
    End Function

    Public Function ConvertColorToString(ByVal Color As Color) As String
        ' Alpha is always written as 255, so a colour passed through ConvertStringToColor and back
        ' loses its transparency.
        ConvertColorToString = 255 & "," & Color.R & "," & Color.G & "," & Color.B
    End Function

    Public Function getFilenameFromFullname(ByVal PathAndFileName As String) As String
        Dim f As New System.IO.FileInfo(PathAndFileName)
        getFilenameFromFullname = f.Name
    End Function

    Public Function getComputerName() As String
        Dim MyAddr As String = ""

        Try
            ' Any failure yields an empty string rather than an exception.
            MyAddr = SystemInformation.ComputerName.ToString
        Catch exp As Exception
        End Try
        Return (MyAddr)
    End Function

    Public Function getMACAddress() As String
        Dim info As System.Net.NetworkInformation.NetworkInterface
        Dim MACAddr As String = ""

        Try
            ' Only the first interface listed is used. With no interfaces, or on error, the result
            ' is empty.
            For Each info In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                MACAddr = String.Format("{0}", info.GetPhysicalAddress())
                Exit For
            Next
        Catch exp As Exception
        End Try
        Return (MACAddr)
    End Function

    Public Sub setAppPath()
        modUserFile.AppPath = Application.StartupPath
        ' Removes \bin\Debug wherever it occurs, so starting from that build folder resolves to
        ' the folder that holds bin. Other paths stay as they are.
        modUserFile.AppPath = modUserFile.AppPath.Replace("\bin\Debug", "")
    End Sub

    Public Function MyCsng(ByVal Value As String) As Single
        ' 1,5 becomes 1.5 and parses to 1.5 under the invariant culture. Text such as 1,234.5
        ' turns into 1.234.5 and fails to parse.
        Value = Replace(Value, ",", ".")
        MyCsng = Single.Parse(Value, System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
