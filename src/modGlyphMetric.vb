' Finds the inked bounding box of one character or of a string by drawing it black on a white
' 24-bit bitmap and scanning its bytes for values other than 255. Both measuring functions share
' module state. They replace bmpBytes, then LockBitmap copies its pixels into ImageBytes and sets
' NumberOfCols and NumberOfRows. The scans read those values, and UnlockBitmap releases the lock
' and clears the buffer. Calls must therefore not overlap, and each LockBitmap needs its
' UnlockBitmap before the next drawing.
Option Compare Text

Option Explicit On

Option Strict Off

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Module modGlyphMetric

    Private Const PixelDataSize = 24  ' in Bits even though the constant name implies bytes!!

    Private ImageBytes() As Byte
    Private bmpBytes As Bitmap
    Private NumberOfBytes As Integer
    Private NumberOfCols As Integer
    Private NumberOfRows As Integer
    Private bmpByteArray As System.Drawing.Imaging.BitmapData

    Public Function getGlyphMetric(ByVal FontName As String, ByVal FontSize As Single, ByVal GlyphPosition As Integer, ByVal RotationAngle As Integer, ByVal Mirror As Boolean) As RectangleF
        getGlyphMetric = New RectangleF

        Dim s As String = ChrW(GlyphPosition)
        ' This graphics object only measures the string so the bitmap can be sized, and it is
        ' disposed right after.
        Dim g0 As Graphics = frmVisualGlyph.pbDraw0.CreateGraphics 'Graphics oject needed for measurestring (just formality)

        Dim Szf As New System.Drawing.SizeF

        'das muss kleiner sein, 10 Vielfaches damit besser behandelt wird in GetPsymHwMetric
        'und nach dem Auslesen wird es dann korrekt gebracht:

        Dim ZoomFactor As Integer

        ' Enlarges drawing to about 250. For example, FontSize 12 gives 21 and draws at 252. A
        ' FontSize of 500 or more would round to 0, so the factor is kept at 1 or more.
        ZoomFactor = Math.Max(1, CInt(250 / FontSize))

        Dim f As Font = New Font(FontName, FontSize * ZoomFactor, getFontStyleFromFontName(FontName))
        Szf = g0.MeasureString(s, f)
        g0.Dispose()

        Dim h As Single = Szf.Height
        Dim w As Single = Szf.Width

        ' The bitmap left by an earlier call is disposed before it is replaced.
        If bmpBytes IsNot Nothing Then bmpBytes.Dispose()
        bmpBytes = New Bitmap(CInt(w), CInt(h))
        Dim g As Graphics = Graphics.FromImage(bmpBytes)
        g.PageUnit = GraphicsUnit.Pixel

        g.Clear(Color.White)
        g.SmoothingMode = SmoothingMode.AntiAlias

        ' Anti-aliased edges produce gray bytes, and the scans count these as ink.
        g.DrawString(s, f, Brushes.Black, New PointF(0, 0))
        g.ResetTransform()

        LockBitmap()

        Dim c As Integer
        Dim Top As Integer = -1
        Dim Left As Integer = NumberOfCols

        Dim res As RectangleF

        Dim x As Integer
        Dim y As Integer
        Dim Bottom As Integer = -1
        Dim Right As Integer

        ' NumberOfCols is the stride in bytes and a pixel is three bytes, so stepping by 3 tests
        ' one colour byte per pixel. Left and Right are byte offsets until they are divided by 3.
        Dim SampleWidth As Integer = 3

        'Top
        For x = 0 To (NumberOfRows - 1)
            y = x * NumberOfCols
            ' Stops 2*SampleWidth bytes short of the row end, so the last pixel and any stride
            ' padding are never tested. Top is the first inked row, and Left is the smallest inked
            ' offset over all rows.
            For c = 0 To NumberOfCols - 2 * SampleWidth Step SampleWidth
                If ImageBytes(y + c) <> 255 Then
                    If Top = -1 Then Top = x
                    If c < Left Then
                        Left = c
                        Exit For
                    End If
                End If
            Next
        Next
        ' Mirrors the top scan from the bottom. Bottom is the first inked row from below, and
        ' Right, starting at 0, becomes the largest inked offset.
        For x = NumberOfRows - 1 To 0 Step -1
            y = x * NumberOfCols
            For c = NumberOfCols - 2 * SampleWidth To SampleWidth Step -SampleWidth
                If ImageBytes(y + c) <> 255 Then
                    If Bottom = -1 Then Bottom = x
                    If c > Right Then
                        Right = c
                        Exit For
                    End If
                End If
            Next
        Next
        UnlockBitmap()
        ' A glyph without ink, such as a space, gives the empty rectangle.
        If Top = -1 Then g.Dispose() : f.Dispose() : Exit Function

        ' Divides by 3 for pixels and by ZoomFactor to return to the requested size, adding
        ' margins of 4 bytes left, 8 right, 2 rows above and 4 below. With ZoomFactor 21, Left 63,
        ' Right 300, Top 10 and Bottom 100, X is 59/3/21 ≈ 0.94, Width is about 4.89 - 0.94 =
        ' 3.95, Y is 8/21 ≈ 0.38 and Height is about 4.95 - 0.38 = 4.57.
        res.X = CSng((Left - 4) / SampleWidth / ZoomFactor)
        res.Y = CSng((Top - 2) / ZoomFactor)

        res.Width = CSng(((Right + 8) / SampleWidth / ZoomFactor)) - res.X
        res.Height = CSng((Bottom + 4) / ZoomFactor) - res.Y

        getGlyphMetric = res
        g.Dispose()
        f.Dispose()
    End Function

    Public Sub LockBitmap()
        Dim r As New Rectangle(0, 0, bmpBytes.Width, bmpBytes.Height)

        ' Format24bppRgb fixes three bytes per pixel, which the SampleWidth of 3 relies on. Stride
        ' may include padding beyond width times 3.
        bmpByteArray = bmpBytes.LockBits(r, ImageLockMode.ReadWrite, PixelFormat.Format24bppRgb)

        NumberOfCols = bmpByteArray.Stride
        NumberOfRows = bmpByteArray.Height
        NumberOfBytes = NumberOfRows * NumberOfCols
        ' ReDim takes an upper bound, so one spare byte follows the NumberOfBytes that are copied.
        ReDim ImageBytes(NumberOfBytes)
        System.Runtime.InteropServices.Marshal.Copy(bmpByteArray.Scan0, ImageBytes, 0, NumberOfBytes)
    End Sub

    Public Sub UnlockBitmap()
        Dim bmBytes As Integer = bmpByteArray.Stride * bmpByteArray.Height
        ' Writes the unchanged buffer back and unlocks the bitmap. Afterwards ImageBytes and
        ' bmpByteArray are Nothing, so scans must finish before this call.
        System.Runtime.InteropServices.Marshal.Copy(ImageBytes, 0, bmpByteArray.Scan0, bmBytes)
        bmpBytes.UnlockBits(bmpByteArray)
        ImageBytes = Nothing
        bmpByteArray = Nothing
    End Sub

    ''' <summary>
    ''' Runs the same scan for a whole string in the caller's font, with no zoom and no left or
    ''' right margins. The font belongs to the caller and is not disposed here.
    ''' </summary>
    Public Function getPageCounterSize(ByVal Str As String, ByVal f As Font) As RectangleF
        Getpagecountersize = New RectangleF

        Dim g0 As Graphics = frmVisualGlyph.pbDraw0.CreateGraphics

        Dim Szf As New System.Drawing.SizeF

        Szf = g0.MeasureString(Str, f)
        g0.Dispose()

        Dim h As Single = Szf.Height
        Dim w As Single = Szf.Width

        If bmpBytes IsNot Nothing Then bmpBytes.Dispose()
        bmpBytes = New Bitmap(CInt(w), CInt(h))
        Dim g As Graphics = Graphics.FromImage(bmpBytes)
        g.PageUnit = GraphicsUnit.Pixel

        g.Clear(Color.White)
        g.SmoothingMode = SmoothingMode.AntiAlias

        g.DrawString(Str, f, Brushes.Black, New PointF(0, 0))
        g.ResetTransform()

        LockBitmap()

        Dim c As Integer
        Dim Top As Integer = -1
        Dim Left As Integer = NumberOfCols

        Dim res As RectangleF

        Dim x As Integer
        Dim y As Integer
        Dim Bottom As Integer = -1
        Dim Right As Integer

        Dim SampleWidth As Integer = 3
        ' With a divisor of 1, the pixel and row values below pass through unchanged.
        Dim PixelDepth As Integer = 1

        'Oberkante
        For x = 0 To (NumberOfRows - 1)
            y = x * NumberOfCols
            For c = 0 To NumberOfCols - 2 * SampleWidth Step SampleWidth
                If ImageBytes(y + c) <> 255 Then
                    If Top = -1 Then Top = x
                    If c < Left Then
                        Left = c
                        Exit For
                    End If
                End If
            Next
        Next
        For x = NumberOfRows - 1 To 0 Step -1
            y = x * NumberOfCols
            For c = NumberOfCols - 2 * SampleWidth To SampleWidth Step -SampleWidth
                If ImageBytes(y + c) <> 255 Then
                    If Bottom = -1 Then Bottom = x
                    If c > Right Then
                        Right = c
                        Exit For
                    End If
                End If
            Next
        Next
        UnlockBitmap()

        res.X = CSng(Left / SampleWidth / PixelDepth)
        res.Y = CSng((Top - 2) / PixelDepth)

        res.Width = CSng(Right / SampleWidth / PixelDepth) - res.X
        res.Height = CSng(((Bottom + 4) / PixelDepth)) - res.Y

        getPageCounterSize = res
        g.Dispose()
    End Function

End Module
