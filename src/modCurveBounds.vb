' Works out screen rectangles for drawing objects: selection frames, invalidation areas, size-grip
' squares, and the tight outline of shapes whose curves or thick pens run past their vertices. The
' exact-bounds functions draw a shape black on white into the module-level bitmap bmpBytes. They
' then call LockBitmap to copy its 24-bit pixels into ImageBytes, scan rows and columns for black
' bytes, and call UnlockBitmap. Because those fields are shared, each call must finish before the
' next one starts, and bmpWidth and bmpHeight must match bmpBytes before locking.
' getSelectionFrameForOneObject reads an object from ScreenObjects and, by its type, picks either
' one of these scans or a simpler arithmetic rule. Option Compare Text makes string tests such as
' "None", "L" and "LR" ignore letter case.
Option Compare Text
Partial Module modCurveBounds

    Private Const PixelDataSize As Integer = 24 '3 * 8 = 3 bytes per pixel (RGB) * 8 bits per byte
    ''' <summary>
    ''' Compared with single bytes of ImageBytes: a pixel counts as black when the first of its
    ''' three bytes is 0.
    ''' </summary>
    Private Const vgBlack As Integer = &H0 'in VB: RGB - to get RGB: do in VB shift the RGB-value 8 bit to the right.
    Private ImageBytes() As Byte 'variable data for the copy of the GDI bitmap
    ''' <summary>
    ''' Bitmap that every exact-bounds function draws into; each one disposes the previous instance
    ''' and creates a new one of its own size, so it stays alive until the next call replaces it.
    ''' </summary>
    Private bmpBytes As Bitmap
    Private NumberOfBytes As Integer
    ''' <summary>
    ''' Bytes per locked row (the stride), which can exceed three times the width because rows are
    ''' padded; e.g. a 190-pixel row needs 570 bytes and gets a stride of 572. Pixel (x, y) starts
    ''' at byte y * NumberOfCols + 3 * x.
    ''' </summary>
    Private NumberOfCols As Integer
    Private NumberOfRows As Integer
    ''' <summary>
    ''' Holds the lock taken by LockBitmap until UnlockBitmap releases it and sets it to Nothing.
    ''' </summary>
    Private bmpByteArray As Imaging.BitmapData 'Bitmap
    ''' <summary>
    ''' Size of bmpBytes; LockBitmap locks exactly this rectangle, so both must be set to the new
    ''' bitmap's size before it is called.
    ''' </summary>
    Private bmpWidth As Integer, bmpHeight As Integer

    ''' <summary>
    ''' Outlines myPath with a 1-pixel pen on a white bitmap of BmpSize, with no transform, and
    ''' returns the smallest rectangle holding the black pixels plus one pixel on each side, in the
    ''' path's own coordinates. Rows are scanned inward from the top and bottom, and columns inward
    ''' from the left and right, each scan stopping at the first line that holds black. Any
    ''' exception returns the whole BmpSize rectangle.
    ''' </summary>
    Public Function getExactBoundsVectorGlyph(ByVal myPath As System.Drawing.Drawing2D.GraphicsPath, ByVal BmpSize As Size) As RectangleF
        Try
            Dim ixRight As Integer = -1
            Dim ixLeft As Integer = -1
            Dim iyTop As Integer = -1
            Dim iyBottom As Integer = -1
            Dim iPixel As Integer
            Dim x As Integer
            Dim y As Integer
            Dim iCounter As Integer = 0
            ' Serves two roles below: the 3-byte step between pixels inside a row, and the gap
            ' between sampled rows in the column scans.
            Dim SkipPixels As Integer = 3
            ' Stored in module fields because LockBitmap reads them to lock the bitmap.
            bmpWidth = BmpSize.Width
            bmpHeight = BmpSize.Height
            'create the GDI+ Bitmap to fill polygon for getting exact boundaries (with LockBits recipe)
            If bmpBytes IsNot Nothing Then bmpBytes.Dispose()
            ' The previous bitmap was disposed just above, so only the newest one is kept alive.
            bmpBytes = New Bitmap(BmpSize.Width, BmpSize.Height)
            Dim g As Graphics = Graphics.FromImage(bmpBytes)
            g.PageUnit = GraphicsUnit.Pixel
            g.Clear(Color.White)
            g.DrawPath(Pens.Black, myPath)
            g.Dispose()

            ' Copies the pixels into ImageBytes; every scan below reads that copy, so the call
            ' must come after the drawing and g.Dispose and before UnlockBitmap.
            LockBitmap()

            'test top border
            iyTop = -1
            ' Rows 0 and bmpHeight - 1 are not tested. Each row is tested one pixel at a time (x
            ' steps by 3 bytes) up to byte NumberOfCols - 6, and the first row holding a black
            ' byte becomes iyTop.
            For y = 1 To bmpHeight - 2
                iPixel = y * NumberOfCols
                For x = 0 To NumberOfCols - 2 * SkipPixels Step SkipPixels
                    If ImageBytes(iPixel + x) = vgBlack Then
                        iyTop = y
                        Exit For 'border top found - exit for x
                    End If
                Next
                If (iyTop <> -1) Then Exit For 'for y
            Next

            'test bottom border
            For y = bmpHeight - 2 To 1 Step -1
                ' Same test as the top scan, but walking up from row bmpHeight - 2, so iyBottom is
                ' the lowest row holding black.
                iPixel = y * NumberOfCols
                For x = 0 To NumberOfCols - 2 * SkipPixels Step SkipPixels
                    If ImageBytes(iPixel + x) = vgBlack Then
                        iyBottom = y
                        Exit For 'border bottom found - exit for x
                    End If
                Next
                If (iyBottom <> -1) Then Exit For 'for y
            Next

            'test left border
            For x = 1 To bmpWidth
                ' Samples every third row of column x; x * SkipPixels turns the column number into
                ' a byte offset inside the row.
                For y = 0 To NumberOfRows - 2 * SkipPixels Step SkipPixels
                    iPixel = (y * NumberOfCols)
                    If ImageBytes(iPixel + (x * SkipPixels)) = vgBlack Then
                        ixLeft = x
                        Exit For 'border left found - exit for y
                    End If
                Next
                If (ixLeft <> -1) Then Exit For 'for x
            Next

            'test right border
            For x = bmpWidth - 2 To 1 Step -1
                ' Walks left from column bmpWidth - 2, giving the rightmost column in which a
                ' sampled row holds black.
                For y = 0 To NumberOfRows - 2 * SkipPixels Step SkipPixels
                    iPixel = (y * NumberOfCols)
                    If ImageBytes(iPixel + (x * SkipPixels)) = vgBlack Then
                        ixRight = x
                        Exit For 'border right found - exit for y
                    End If
                Next
                If (ixRight <> -1) Then Exit For 'for x
            Next

            ' Writes the unchanged bytes back and unlocks the bitmap; ImageBytes is Nothing
            ' afterwards.
            UnlockBitmap()


            Dim BoundingRectangle As New RectangleF
            ' One pixel of margin on each side: black in columns 10 to 20 gives X = 9 and Width =
            ' 12, ending at 21. If no black was found, all four values stay -1 and the result is
            ' (-2, -2, 2, 2).
            BoundingRectangle.X = ixLeft - 1
            BoundingRectangle.Y = iyTop - 1
            BoundingRectangle.Width = ixRight - ixLeft + 2
            BoundingRectangle.Height = iyBottom - iyTop + 2

            Dim PosRect As New Rectangle
            ' The Rectangle held in PosRect widens back to RectangleF on return.
            PosRect = RectFtoRect(BoundingRectangle)
            Return PosRect


        Catch ex As Exception
            ' Any exception raised in the drawing or the scans falls back to the full bitmap area.
            Return New RectangleF(0, 0, BmpSize.Width, BmpSize.Height)
        End Try
    End Function

    ''' <summary>
    ''' Fills a cardinal curve through PolygonPoints on a bitmap that adds a 75-pixel border around
    ''' the rounded vertex box. It then scans outward from each side of that box for the first line
    ''' holding no black, because the curve can bulge past its vertices. The result is widened by
    ''' LineWidth on every side and moved back to the points' coordinates. Types other than
    ''' CurveFilled and Curve draw nothing.
    ''' </summary>
    Public Function getExactBoundsCurve(ByVal Type As Integer, ByVal PolygonPoints() As PointF, ByVal LineWidth As Single) As RectangleF
        ' ixLeft and ixRight start at 0 and keep that value if their scans find no empty column.
        Dim ixRight As Integer
        Dim ixLeft As Integer
        Dim iyTop As Integer = -1
        Dim iyBottom As Integer = -1
        Dim iPixel As Integer
        Dim x As Integer
        Dim y As Integer
        Dim bhasColor As Boolean
        Dim SkipPixels As Integer = 3
        Dim BoundingRectangle As RectangleF
        Dim PosRect As Rectangle

        ' Vertex box only; the spline can run outside it, which the bitmap border and the outward
        ' scans allow for.
        BoundingRectangle = getBoundingRectanglePolygon(PolygonPoints)
        PosRect = RectFtoRect(BoundingRectangle)

        'next 4 lines:
        'create the GDI+ Bitmap to fill polygon including a mm-board for getting exact boundaries
        Dim difference As Integer = 75
        ' The 75-pixel border puts the vertex box at bitmap row and column 75: a box (100, 50, 40,
        ' 30) gives a 190 × 180 bitmap whose pixel (0, 0) is point (25, -25).
        BoundingRectangle.X = PosRect.X - difference
        BoundingRectangle.Y = PosRect.Y - difference
        BoundingRectangle.Width = PosRect.Width + 2 * difference
        BoundingRectangle.Height = PosRect.Height + 2 * difference
        bmpWidth = CInt(BoundingRectangle.Width)
        bmpHeight = CInt(BoundingRectangle.Height)
        'create the GDI+ Bitmap to fill polygon for getting exact boundaries (with LockBits recipe)
        If bmpBytes IsNot Nothing Then bmpBytes.Dispose()
        bmpBytes = New Bitmap(bmpWidth, bmpHeight)
        Dim g As Graphics = Graphics.FromImage(bmpBytes)
        g.PageUnit = GraphicsUnit.Pixel
        g.Clear(Color.White)
        ' The bitmap's corner in the points' coordinates; used for the translation and again at
        ' the end to map the result back.
        Dim OffsetX As Single = BoundingRectangle.X
        Dim OffsetY As Single = BoundingRectangle.Y
        ' With this translation the points can be drawn as they are; a point at (OffsetX, OffsetY)
        ' lands on pixel (0, 0).
        g.TranslateTransform(-OffsetX, -OffsetY) 'this is used to be able to cut pictures like 3x3 cm
        Select Case Type
            ' FillClosedCurve draws a closed cardinal spline; the Curve case instead adds an open
            ' spline and closes it with a straight edge from the last point back to the first, so
            ' the two cases can cover different areas.
            Case Enums.DrawingObject.CurveFilled
                'Translate points by the negative X and Y of the boundingbox to show the shape in location of the bitmap:
                g.FillClosedCurve(Brushes.Black, PolygonPoints)
            Case Enums.DrawingObject.Curve
                Dim myPath As New System.Drawing.Drawing2D.GraphicsPath
                myPath.AddCurve(PolygonPoints)
                myPath.CloseFigure()
                g.FillPath(Brushes.Black, myPath)
        End Select
        g.ResetTransform()
        g.Dispose()

        ' Called after g.Dispose so the drawing is complete when the bytes are copied.
        LockBitmap()

        'test top border
        For y = difference To 1 Step -1
            ' Walks up from row 75, the vertex box's top, and stops at the first row where no
            ' tested pixel is black. That row lies just outside the shape, unlike the vector-glyph
            ' scan, which stops on the first black row.
            iPixel = y * NumberOfCols
            bhasColor = False
            For x = 0 To NumberOfCols - 2 * SkipPixels Step SkipPixels
                If ImageBytes(iPixel + x) = vgBlack Then
                    bhasColor = True
                    Exit For 'found black at line y
                End If
            Next
            If Not bhasColor Then
                iyTop = y
                Exit For 'border top found - exit for y
            End If
        Next

        'test bottom border
        iyBottom = bmpHeight
        ' Starts at the vertex box's bottom row and walks down; iyBottom was preset to bmpHeight
        ' just above.
        For y = difference + PosRect.Height To bmpHeight
            iPixel = y * NumberOfCols
            bhasColor = False
            For x = 0 To NumberOfCols - 2 * SkipPixels Step SkipPixels
                If ImageBytes(iPixel + x) = vgBlack Then
                    bhasColor = True
                    Exit For 'found black at line y
                End If
            Next
            If Not bhasColor Then
                iyBottom = y
                Exit For 'border bottom found - exit for y
            End If
        Next

        'test left border
        For x = difference To 1 Step -1
            ' Left scan: from column 75 leftward, each column sampled every third row; the first
            ' column with no black sample becomes ixLeft.
            bhasColor = False
            For y = 0 To NumberOfRows - 2 * SkipPixels Step SkipPixels
                iPixel = (y * NumberOfCols)
                If ImageBytes(iPixel + (x * SkipPixels)) = vgBlack Then
                    bhasColor = True
                    Exit For 'found black at Col x
                End If
            Next
            If Not bhasColor Then
                ixLeft = x
                Exit For 'border left found - exit for x
            End If
        Next

        'test right border
        For x = difference + PosRect.Width To bmpWidth
            ' Right scan from the vertex box's right column out toward bmpWidth.
            bhasColor = False
            For y = 0 To NumberOfRows - 2 * SkipPixels Step SkipPixels
                iPixel = (y * NumberOfCols)
                If ImageBytes(iPixel + (x * SkipPixels)) = vgBlack Then
                    bhasColor = True
                    Exit For 'found black at Col x
                End If
            Next
            If Not bhasColor Then
                ixRight = x
                Exit For 'border right found - exit for x
            End If
        Next

        UnlockBitmap()

        ' Because the scans stop on empty lines, ixLeft to ixRight already reach one pixel beyond
        ' the black area on each side; the -1 and +2 add one more pixel.
        BoundingRectangle.X = ixLeft - 1
        BoundingRectangle.Y = iyTop - 1
        BoundingRectangle.Width = ixRight - ixLeft + 2
        BoundingRectangle.Height = iyBottom - iyTop + 2

        'add linewidth in each direction - eg. for 2-cm-bitmap / 5 px per cm / linewidth 7 px: 2*((5-7) *0.5) = -2
        BoundingRectangle.X = CInt(BoundingRectangle.X - LineWidth)
        BoundingRectangle.Y = CInt(BoundingRectangle.Y - LineWidth)
        BoundingRectangle.Width = CInt(BoundingRectangle.Width + 2 * LineWidth)
        BoundingRectangle.Height = CInt(BoundingRectangle.Height + 2 * LineWidth)

        PosRect = RectFtoRect(BoundingRectangle)
        ' Undoes the translation: with the example offset (25, -25), bitmap X 69 and Y 67 become
        ' 94 and 42.
        PosRect.X = CInt(PosRect.X + OffsetX)
        PosRect.Y = CInt(PosRect.Y + OffsetY)

        Return PosRect
    End Function

    ''' <summary>
    ''' Text1 holds ';'-separated segments of eight comma-separated integers: start, two control
    ''' points, end. An entry of exactly two numbers ends the list; any other shorter entry throws, and nothing here catches it. The closed path is filled
    ''' and outlined 1 px into a bitmap of OuterRectangle's size plus 2, shifted so that
    ''' OuterRectangle's corner lands at bitmap (0, 0). Scans then move outward from InnerRectangle.
    ''' </summary>
    Public Function getExactBoundsBeziers(ByVal Text1 As String, ByVal InnerRectangle As Rectangle, ByVal OuterRectangle As RectangleF, ByVal LineWidth As Single) As RectangleF
        Dim ixRight As Integer
        Dim ixLeft As Integer
        Dim iyTop As Integer = -1
        Dim iyBottom As Integer = -1
        Dim iPixel As Integer
        Dim x As Integer
        Dim y As Integer
        Dim myPath As New System.Drawing.Drawing2D.GraphicsPath
        Dim bhasColor As Boolean
        Dim SkipPixels As Integer = 3
        ' Points are structures passed by value, so reusing this buffer for the next segment
        ' leaves segments already in the path unchanged.
        Dim arrPoints() As Point = New Point(3) {}
        Dim arrString1() As String
        Dim arrString2() As String
        Dim BoundingRectangle As RectangleF = OuterRectangle
        Dim PosRect As Rectangle

        'next 4 lines:
        'create the GDI+ Bitmap to fill polygon including a mm-board for getting exact boundaries
        bmpWidth = CInt(OuterRectangle.Width) + 2
        bmpHeight = CInt(OuterRectangle.Height) + 2
        'create the GDI+ Bitmap to fill polygon for getting exact boundaries (with LockBits recipe)
        If bmpBytes IsNot Nothing Then bmpBytes.Dispose()
        bmpBytes = New Bitmap(bmpWidth, bmpHeight)
        Dim g As Graphics = Graphics.FromImage(bmpBytes)
        g.PageUnit = GraphicsUnit.Pixel
        g.Clear(Color.White)
        g.TranslateTransform(-OuterRectangle.X, -OuterRectangle.Y) 'this is used to be able to cut pictures like 3x3 cm
        'Translate points by the negative X and Y of the boundingbox to show the shape in location of the bitmap:
        arrString1 = Text1.Split(CChar(";"))
        ' E.g. "0,0,10,0,10,10,0,10;5,5" adds one segment and then stops at the two-number entry
        ' "5,5".
        For i As Integer = 0 To arrString1.Length - 1
            arrString2 = arrString1(i).Split(CChar(","))
            If arrString2.Length = 2 Then Exit For
            For ix As Integer = 0 To 3
                arrPoints(ix).X = CInt(arrString2(ix * 2))
                arrPoints(ix).Y = CInt(arrString2(ix * 2 + 1))
            Next
            myPath.AddBezier(arrPoints(0), arrPoints(1), arrPoints(2), arrPoints(3))
        Next
        ' CloseFigure joins the last end point back to the first start point with a straight line
        ' before filling.
        myPath.CloseFigure()
        g.FillPath(Brushes.Black, myPath)
        ' Outlining after filling makes the boundary pixels black as well as the interior.
        g.DrawPath(Pens.Black, myPath)


        g.ResetTransform()
        g.Dispose()
        ' Keeps the scan start lines in the same pixel grid as the drawing: inner X 150 with outer
        ' X 100.4 gives 50.
        InnerRectangle.X -= CInt(OuterRectangle.X) 'get from location in screen to location in bitmap
        InnerRectangle.Y -= CInt(OuterRectangle.Y) 'get from location in screen to location in bitmap

        LockBitmap()

        'test top border
        For y = InnerRectangle.Y To 1 Step -1
            ' Climbs from the inner box's top row to the first row with no black pixel, as in
            ' getExactBoundsCurve but starting from InnerRectangle instead of a fixed border.
            iPixel = y * NumberOfCols
            bhasColor = False
            For x = 0 To NumberOfCols - 2 * SkipPixels Step SkipPixels
                If ImageBytes(iPixel + x) = vgBlack Then
                    bhasColor = True
                    Exit For 'found black at line y
                End If
            Next
            If Not bhasColor Then
                iyTop = y
                Exit For 'border top found - exit for y
            End If
        Next

        'test bottom border
        iyBottom = bmpHeight
        ' Starts at the inner box's bottom row; iyBottom was preset to bmpHeight.
        For y = InnerRectangle.Y + InnerRectangle.Height To bmpHeight
            iPixel = y * NumberOfCols
            bhasColor = False
            For x = 0 To NumberOfCols - 2 * SkipPixels Step SkipPixels
                If ImageBytes(iPixel + x) = vgBlack Then
                    bhasColor = True
                    Exit For 'found black at line y
                End If
            Next
            If Not bhasColor Then
                iyBottom = y
                Exit For 'border bottom found - exit for y
            End If
        Next

        'test left border
        For x = InnerRectangle.X To 1 Step -1
            ' Column scans sample every third row, as in the other functions.
            bhasColor = False
            For y = 0 To NumberOfRows - 2 * SkipPixels Step SkipPixels
                iPixel = (y * NumberOfCols)
                If ImageBytes(iPixel + (x * SkipPixels)) = vgBlack Then
                    bhasColor = True
                    Exit For 'found black at Col x
                End If
            Next
            If Not bhasColor Then
                ixLeft = x
                Exit For 'border left found - exit for x
            End If
        Next

        'test right border
        For x = InnerRectangle.X + InnerRectangle.Width To bmpWidth
            bhasColor = False
            For y = 0 To NumberOfRows - 2 * SkipPixels Step SkipPixels
                iPixel = (y * NumberOfCols)
                If ImageBytes(iPixel + (x * SkipPixels)) = vgBlack Then
                    bhasColor = True
                    Exit For 'found black at Col x
                End If
            Next
            If Not bhasColor Then
                ixRight = x
                Exit For 'border right found - exit for x
            End If
        Next

        UnlockBitmap()

        ' Same margin as getExactBoundsCurve: the empty scan lines plus one more pixel.
        BoundingRectangle.X = ixLeft - 1
        BoundingRectangle.Y = iyTop - 1
        BoundingRectangle.Width = ixRight - ixLeft + 2
        BoundingRectangle.Height = iyBottom - iyTop + 2

        'add linewidth in each direction - eg. for 2-cm-bitmap / 5 px per cm / linewidth 7 px: 2*((5-7) *0.5) = -2
        BoundingRectangle.X = CInt(BoundingRectangle.X - LineWidth)
        BoundingRectangle.Y = CInt(BoundingRectangle.Y - LineWidth)
        BoundingRectangle.Width = CInt(BoundingRectangle.Width + 2 * LineWidth)
        BoundingRectangle.Height = CInt(BoundingRectangle.Height + 2 * LineWidth)

        PosRect = RectFtoRect(BoundingRectangle)
        ' Adds the unrounded OuterRectangle position back, so bitmap X 10 with outer X 100.4
        ' returns CInt(110.4) = 110.
        PosRect.X = CInt(PosRect.X + OuterRectangle.X)
        PosRect.Y = CInt(PosRect.Y + OuterRectangle.Y)

        Return PosRect

    End Function

    Public Function getExactBoundsPolygon(ByRef PolygonPoints() As PointF, ByVal LineWidth As Single) As RectangleF
        Try
            Dim myPath As New System.Drawing.Drawing2D.GraphicsPath
            Dim ixRight As Integer = -1
            Dim ixLeft As Integer = -1
            Dim iyTop As Integer = -1
            Dim iyBottom As Integer = -1
            Dim iPixel As Integer
            Dim x As Integer
            Dim y As Integer
            Dim bhasColor As Boolean
            Dim Rad As Integer
            Dim Dist As Integer
            Dim SkipPixels As Integer = 3
            Dim difference As Integer = 10
            bmpWidth = frmVisualGlyph.pbDraw0.Width
            bmpHeight = frmVisualGlyph.pbDraw0.Height
            'create the GDI+ Bitmap to fill polygon for getting exact boundaries (with LockBits recipe)
            If bmpBytes IsNot Nothing Then bmpBytes.Dispose()
            bmpBytes = New Bitmap(bmpWidth, bmpHeight)
            Dim g As Graphics = Graphics.FromImage(bmpBytes)
            g.PageUnit = GraphicsUnit.Pixel
            g.Clear(Color.White)
            'Translate points by the negative X and Y of the boundingbox to show the shape in location of the bitmap:
            myPath.AddPolygon(PolygonPoints)
            ' Bounds of the vertices only; a thick pen reaches beyond them, and the outward scans
            ' below pick that up.
            Dim BoundingRectangle As RectangleF = myPath.GetBounds
            Dim PosRect As Rectangle = RectFtoRect(BoundingRectangle)
            myPath.CloseFigure()
            BoundingRectangle = myPath.GetBounds
            g.FillPath(Brushes.Black, myPath)
            'required for thick lines:
            Dim myPen As New Pen(Brushes.Black)
            ' The pen is centred on the edges, so LineWidth 6 reaches about 3 pixels past each
            ' side of the vertex box; round joins keep sharp corners from spiking further out.
            myPen.Width = LineWidth
            myPen.LineJoin = System.Drawing.Drawing2D.LineJoin.Round
            g.DrawPath(myPen, myPath)
            Dim myBitmap As New Bitmap(CInt(g.VisibleClipBounds.Width), CInt(g.VisibleClipBounds.Height))
            myBitmap.Dispose()
            myPen.Dispose()
            g.Dispose()
            myPath.Dispose()

            LockBitmap()

            'test top border
            ixLeft = PosRect.X
            ixRight = PosRect.X + PosRect.Width
            iyTop = PosRect.Y
            ' Climbs at most 10 rows above the vertex box's top, never past row 0; if every one of
            ' them still holds black, iyTop keeps PosRect.Y.
            For y = iyTop To Math.Max(iyTop - difference, 0) Step -1
                iPixel = y * NumberOfCols
                bhasColor = False
                For x = 0 To NumberOfCols - 2 * SkipPixels Step SkipPixels
                    If ImageBytes(iPixel + x) = vgBlack Then
                        bhasColor = True
                        Exit For 'found black at line y
                    End If
                Next
                If Not bhasColor Then
                    iyTop = y
                    Exit For 'border top found - exit for y
                End If
            Next

            'test bottom border
            iyBottom = PosRect.Y + PosRect.Height
            ' Descends at most 10 rows below the vertex box; with no empty row found, iyBottom
            ' keeps PosRect.Y + PosRect.Height.
            For y = iyBottom To iyBottom + difference
                iPixel = y * NumberOfCols
                bhasColor = False
                For x = 0 To NumberOfCols - 2 * SkipPixels Step SkipPixels
                    If ImageBytes(iPixel + x) = vgBlack Then
                        bhasColor = True
                        Exit For 'found black at line y
                    End If
                Next
                If Not bhasColor Then
                    iyBottom = y
                    Exit For 'border bottom found - exit for y
                End If
            Next

            'test left border
            ixLeft = PosRect.X
            ' Rad and Dist hold the start and end columns: from PosRect.X = 100 the scan tests
            ' columns 100 down to 90, and ixLeft keeps 100 if all of them hold black.
            Rad = ixLeft 'get starting value from rectangle
            Dist = Math.Max(ixLeft - difference, 0)
            For x = Rad To Dist Step -1
                bhasColor = False
                For y = 0 To NumberOfRows - 2 * SkipPixels Step SkipPixels
                    iPixel = (y * NumberOfCols)
                    If ImageBytes(iPixel + (x * SkipPixels)) = vgBlack Then
                        bhasColor = True
                        Exit For 'found black at Col x
                    End If
                Next
                If Not bhasColor Then
                    ixLeft = x
                    Exit For 'border left found - exit for x
                End If
            Next

            'test right border
            ixRight = PosRect.X + PosRect.Width
            Rad = ixRight 'get starting value from rectangle
            Dist = ixRight + difference
            ' Tests columns from the vertex box's right edge to 10 beyond it, keeping the first
            ' empty one or, failing that, the box's right edge.
            For x = Rad To Dist
                bhasColor = False
                For y = 0 To NumberOfRows - 2 * SkipPixels Step SkipPixels
                    iPixel = (y * NumberOfCols)
                    If ImageBytes(iPixel + (x * SkipPixels)) = vgBlack Then
                        bhasColor = True
                        Exit For 'found black at Col x
                    End If
                Next
                If Not bhasColor Then
                    ixRight = x
                    Exit For 'border right found - exit for x
                End If
            Next

            UnlockBitmap()

            ' Two pixels of margin beyond the empty lines found: ixLeft 96, ixRight 146, iyTop 46
            ' and iyBottom 84 give (94, 44, 54, 42).
            Dim PosRectangle As New Rectangle(ixLeft - 2, iyTop - 2, ixRight - ixLeft + 4, iyBottom - iyTop + 4)


            Return CType(PosRectangle, RectangleF)

        Catch ex As Exception
            ' Any exception returns (1, 1, 1, 1). This includes a scan that reaches a row below
            ' the bottom of the bitmap.
            Dim PosRectangle As New Rectangle(1, 1, 1, 1)
            Return CType(PosRectangle, RectangleF)

            'this is used to prevent ArgumentException caused by negative width

        End Try
    End Function

    ''' <summary>
    ''' Locks the whole of bmpBytes as 24 bits per pixel and copies its rows into a fresh ImageBytes
    ''' array, setting NumberOfCols to the stride and NumberOfRows to the height. bmpWidth and
    ''' bmpHeight must already equal the bitmap's size, and UnlockBitmap must run before the next
    ''' lock.
    ''' </summary>
    Private Sub LockBitmap()
        Dim bmpBounds As Rectangle
        ' Requesting Format24bppRgb makes GDI+ hand back a 3-byte-per-pixel buffer whatever the
        ' bitmap's own format, which the 3-byte steps in the scans rely on; ReadWrite lets
        ' UnlockBitmap write the buffer back.
        bmpBounds = New Rectangle(0, 0, bmpWidth, bmpHeight)

        'Load bmp into Bitmap Data
        bmpByteArray = bmpBytes.LockBits(bmpBounds, System.Drawing.Imaging.ImageLockMode.ReadWrite, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        'Set the Global number of cols and rows
        NumberOfCols = bmpByteArray.Stride
        ' With a stride of 572 and 180 rows, NumberOfBytes is 102,960; the ReDim below sets that
        ' as the upper bound, so the array has one element more than the copy fills.
        NumberOfRows = bmpByteArray.Height

        'Calculate the number of bytes
        NumberOfBytes = NumberOfRows * NumberOfCols

        'Dim the Value byte array
        ReDim ImageBytes(NumberOfBytes)

        'Do bitmap to byte/value array conversion
        System.Runtime.InteropServices.Marshal.Copy(bmpByteArray.Scan0, ImageBytes, 0, NumberOfBytes)
    End Sub

    ''' <summary>
    ''' Copies ImageBytes back to the locked buffer, unlocks bmpBytes, and drops both the array and
    ''' the BitmapData. LockBitmap must have run first, and all pixel scans must finish before this
    ''' call.
    ''' </summary>
    Private Sub UnlockBitmap()
        'Set the amount of bytes to be worked with - note: stride is width in bytes
        Dim BmpDataLength As Integer = bmpByteArray.Stride * bmpByteArray.Height
        'Copy the value/byte array back to the Bitmap Data
        System.Runtime.InteropServices.Marshal.Copy(ImageBytes, 0, bmpByteArray.Scan0, BmpDataLength)
        'Unlock the Bitmap
        bmpBytes.UnlockBits(bmpByteArray)
        'Erase the Value byte array and the Bitmap Data
        ImageBytes = Nothing
        bmpByteArray = Nothing
    End Sub

    ''' <summary>
    ''' Bounds of the three triangle corners built from Text1's two points, passed through
    ''' getPositiveRectangle.
    ''' </summary>
    Public Function getBoundingRectangleTriangleRightAngled(ByVal Text1 As String) As RectangleF
        Dim PolygonPoints(2) As PointF 'Array to put the required coordinates in first
        Dim BoundingRectangle As RectangleF 'Rectangle required for converting to Pixel values for smoothing bounds and linewidth

        PolygonPoints = Text1ToThreeTrianglePoints(Text1)
        BoundingRectangle = getBoundingRectanglePolygon(PolygonPoints)
        BoundingRectangle = getPositiveRectangle(BoundingRectangle)

        Return BoundingRectangle
    End Function

    ''' <summary>
    ''' Integer bounds of PolygonPoints, with the minimum X and Y as the corner and the spreads as
    ''' the size: (3, 7), (10, 2) and (5, 9) give (3, 2, 7, 7). The array needs at least one
    ''' element.
    ''' </summary>
    Public Function getBoundingPoints(ByRef PolygonPoints() As Point) As Rectangle
        Dim ptmax(3) As Point
        Dim maxx As Integer
        Dim maxy As Integer
        Dim minx As Integer
        Dim miny As Integer
        Dim count As Integer

        minx = PolygonPoints(0).X
        maxx = PolygonPoints(0).X
        miny = PolygonPoints(0).Y
        maxy = PolygonPoints(0).Y

        ptmax(0) = PolygonPoints(0)
        ptmax(1) = PolygonPoints(0)
        ptmax(2) = PolygonPoints(0)
        ptmax(3) = PolygonPoints(0)
        For count = 1 To PolygonPoints.Length - 1
            If PolygonPoints(count).X < minx Then
                minx = PolygonPoints(count).X
                ptmax(0) = PolygonPoints(count)
            End If
            If PolygonPoints(count).X > maxx Then
                maxx = PolygonPoints(count).X
                ptmax(1) = PolygonPoints(count)
            End If
            If PolygonPoints(count).Y < miny Then
                miny = PolygonPoints(count).Y
                ptmax(2) = PolygonPoints(count)
            End If
            If PolygonPoints(count).Y > maxy Then
                maxy = PolygonPoints(count).Y
                ptmax(3) = PolygonPoints(count)
            End If
        Next

        Return New Rectangle(minx, miny, maxx - minx, maxy - miny)

    End Function

    ''' <summary>
    ''' Bounds of the first number pair of every ';' entry, i.e. each segment's start point plus the
    ''' closing two-number entry; every entry needs two numbers or the indexing throws. Minima start
    ''' at pbDraw0's size and maxima at 0, so minima never exceed that size and maxima are never
    ''' below 0. For "10,20,...;50,5,...;30,40" the result is (10, 5, 40, 35).
    ''' </summary>
    Public Function getInnerBoundsBeziers(ByRef Text1 As String) As RectangleF
        Dim ba() As String
        Dim pxy() As String
        Dim x As Single
        Dim y As Single
        Dim minx As Single
        Dim miny As Single
        Dim maxx As Single
        Dim maxy As Single
        Dim PxArray() As PointF

        miny = frmVisualGlyph.pbDraw0.Height
        minx = frmVisualGlyph.pbDraw0.Width
        maxy = 0.0
        maxx = 0.0
        ba = Text1.Split(CChar(";"))
        ReDim PxArray(ba.Length - 1)
        For count As Integer = 0 To ba.Length - 1
            pxy = ba(count).Split(CChar(","))
            x = CInt(pxy(0))
            y = CInt(pxy(1))
            If x < minx Then minx = x
            If x > maxx Then maxx = x
            If y < miny Then miny = y
            If y > maxy Then maxy = y
        Next

        Dim InnerBounds As New RectangleF
        InnerBounds.X = minx
        InnerBounds.Y = miny
        InnerBounds.Width = maxx - minx
        InnerBounds.Height = maxy - miny
        Return InnerBounds

    End Function

    ''' <summary>
    ''' Bounds of the closed path of Bézier segments, parsed as in getExactBoundsBeziers, taken from
    ''' GraphicsPath.GetBounds, so no pen width is included. If parsing throws, the exception is
    ''' swallowed and the function ends without Return, giving an all-zero RectangleF.
    ''' </summary>
    Public Function getOuterBoundsBeziers(ByVal g As Graphics, ByRef Text1 As String) As RectangleF
        Dim myPath As New System.Drawing.Drawing2D.GraphicsPath
        Dim PolygonPoints() As Point
        PolygonPoints = New Point(3) {}
        Try
            Dim arrString1() As String
            Dim arrString2() As String
            arrString1 = Text1.Split(CChar(";"))
            For i As Integer = 0 To arrString1.Length - 1
                arrString2 = arrString1(i).Split(CChar(","))
                If arrString2.Length = 2 Then Exit For
                For ix As Integer = 0 To 3
                    PolygonPoints(ix).X = CInt(arrString2(ix * 2))
                    PolygonPoints(ix).Y = CInt(arrString2(ix * 2 + 1))
                Next
                myPath.AddBezier(PolygonPoints(0), PolygonPoints(1), PolygonPoints(2), PolygonPoints(3))
            Next
            myPath.CloseFigure()
            Dim BoundingRectangle As RectangleF = myPath.GetBounds
            Return BoundingRectangle
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Floating-point vertex bounds; the array must hold at least one point. (1.5, 2) and (4, 0.5)
    ''' give (1.5, 0.5, 2.5, 1.5).
    ''' </summary>
    Public Function getBoundingRectanglePolygon(ByRef PolygonPoints() As PointF) As RectangleF
        Dim minx As Single
        Dim maxx As Single
        Dim miny As Single
        Dim maxy As Single

        minx = PolygonPoints(0).X
        maxx = PolygonPoints(0).X
        miny = PolygonPoints(0).Y
        maxy = PolygonPoints(0).Y

        For count As Integer = 1 To PolygonPoints.Length - 1
            If PolygonPoints(count).X < minx Then minx = PolygonPoints(count).X
            If PolygonPoints(count).X > maxx Then maxx = PolygonPoints(count).X
            If PolygonPoints(count).Y < miny Then miny = PolygonPoints(count).Y
            If PolygonPoints(count).Y > maxy Then maxy = PolygonPoints(count).Y
        Next

        Return New RectangleF(minx, miny, maxx - minx, maxy - miny)
    End Function

    ''' <summary>
    ''' Invalidation rectangle for the listed drawing types, taken from the region the points
    ''' enclose, measured in g's coordinates. One point gives a 1 × 1 box at that point, two points
    ''' an open curve, and more points a closed cardinal spline that can bulge past them. Any other
    ''' Type leaves the Select without a Return and yields an empty Rectangle.
    ''' </summary>
    Public Function getRectInvalidateFromPoints(ByVal g As Graphics, ByVal Type As Integer, ByVal Text1 As String) As Rectangle
        Dim myPath As New System.Drawing.Drawing2D.GraphicsPath

        Select Case Type
            Case Enums.DrawingObject.PolylineFilledDrawing, Enums.DrawingObject.PolylineDrawing, Enums.DrawingObject.CurveFilledDrawing, Enums.DrawingObject.BeziersFilledDrawing, Enums.DrawingObject.CurveDrawing, Enums.DrawingObject.BeziersDrawing
                Dim PolygonPoints As PointF() = getPointsFromText1(Text1)
                Dim BoundingRectangle2 As RectangleF
                Select Case PolygonPoints.Length - 1
                    Case 0
                        BoundingRectangle2 = New RectangleF(PolygonPoints(0).X, PolygonPoints(0).Y, 1, 1)
                    Case 1
                        myPath.AddCurve(PolygonPoints)
                        Dim rgn As New Region(myPath)
                        BoundingRectangle2 = rgn.GetBounds(g)
                        rgn.Dispose()
                    Case Else
                        myPath.AddClosedCurve(PolygonPoints)
                        Dim rgn As New Region(myPath)
                        BoundingRectangle2 = rgn.GetBounds(g)
                        rgn.Dispose()

                End Select
                myPath.Dispose()
                Return RectFtoRect(BoundingRectangle2)
        End Select

    End Function

    ''' <summary>
    ''' Grows RectF by 10 pixels on every side: (5, 5, 20, 20) becomes (-5, -5, 40, 40).
    ''' </summary>
    Public Function getRectInvalidateFromRectangle(ByVal RectF As RectangleF) As RectangleF
        Dim difference As Integer = 10
        Dim rectFInvalidate As RectangleF = RectF
        rectFInvalidate.X = rectFInvalidate.X - difference
        rectFInvalidate.Y = rectFInvalidate.Y - difference
        rectFInvalidate.Width = rectFInvalidate.Width + 2 * difference
        rectFInvalidate.Height = rectFInvalidate.Height + 2 * difference

        Return rectFInvalidate
    End Function

    ''' <summary>
    ''' Bounds of the four corners that getRotatedRectanglePoints returns for Blackbox turned by
    ''' Angle.
    ''' </summary>
    Public Function getBoundingRectangleRotatedText(ByVal Blackbox As RectangleF, ByVal Angle As Short) As RectangleF

        Dim MaxRadius As Single 'required for maximum radius for the boundary circle
        Dim PolygonPoints(3) As PointF

        MaxRadius = CSng(Math.Sqrt(Math.Pow(Blackbox.Width, 2) + Math.Pow(Blackbox.Height, 2)) / 2)

        PolygonPoints = getRotatedRectanglePoints(Blackbox, Angle)

        Return getBoundRectFromArrPoints(PolygonPoints)

    End Function

    ''' <summary>
    ''' Selection frame for the object at SelectedObjectPointer in ScreenObjects(pbDrawIndex),
    ''' chosen by its Type. Some types return a stored rectangle, some pad BlackBox by line width,
    ''' arrow size or a fixed margin, and curves, Béziers and polylines run a pixel scan. The
    ''' ConnectionCurve case also writes its result into the object and into DragObjects.
    ''' </summary>
    Public Function getSelectionFrameForOneObject(ByVal SelectedObjectPointer As Integer) As RectangleF
        Dim Angle As Short = 0
        Dim PolygonPoints() As PointF
        Dim LinePoints() As Point
        Dim arr() As String

        Dim BoundingRectangle As RectangleF
        Dim BlackBox As RectangleF
        Dim TmpBounds As RectangleF
        Dim FontSize As Single

        Dim col1 As String = ""
        ' Defaults used when Text1 is empty; col1 is then "" rather than "None", so such objects
        ' take the Case Else branches.
        Dim linewidthWidth As Integer = 0
        Dim arrowSize As Integer = 0
        Dim CircleRect As RectangleF

        Dim objStr As String
        Dim objStr2 As String
        Dim Type1 As Integer

        objStr = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).Text1
        objStr2 = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).Text2
        Type1 = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).Type
        BlackBox = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).BlackBox
        BoundingRectangle = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).BoundingRectangle
        FontSize = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).FontSize
        Angle = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).Angle
        Dim linewidth As Single = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).LineWidth

        Select Case Type1
            Case Enums.DrawingObject.FrameLine
                Return BoundingRectangle
            Case Enums.DrawingObject.FreeHandDot, Enums.DrawingObject.FreeHandLine, Enums.DrawingObject.Point
                Return extendSelectionFrame(FontSize, BoundingRectangle)

            Case Enums.DrawingObject.Rectangle, Enums.DrawingObject.FilledRectangle
                TmpBounds = BoundingRectangle
                ' Text1 is read as three comma-separated fields: a word compared with "None", then
                ' two integers.
                If objStr <> "" Then
                    arr = objStr.Split(CChar(","))
                    col1 = arr(0)
                    linewidthWidth = CInt(arr(1))
                    arrowSize = CInt(arr(2))
                End If

                Select Case col1
                    ' A strip along BlackBox's top edge, linewidth + 2 high and centred on that
                    ' edge: BlackBox (10, 20, 100, 0) with linewidth 4 gives (9, 17, 102, 6).
                    Case "None"
                        TmpBounds.X = BlackBox.X - 1
                        TmpBounds.Y = BlackBox.Y - linewidth / 2 - 1
                        TmpBounds.Width = BlackBox.Width + 2
                        TmpBounds.Height = linewidth + 2
                    ' The strip also grows by arrowSize above and below. A non-negative
                    ' linewidthWidth then widens it by half the line width on each side; a
                    ' negative one widens it by its magnitude plus half the line width on each
                    ' side.
                    Case Else
                        TmpBounds.X = BlackBox.X - 1
                        TmpBounds.Y = BlackBox.Y - arrowSize - linewidth / 2 - 1
                        TmpBounds.Width = BlackBox.Width + 2
                        TmpBounds.Height = CSng(linewidth + (2 * arrowSize) + 2)
                        If linewidthWidth >= 0 Then
                            TmpBounds.X = CSng(TmpBounds.X - linewidth / 2)
                            TmpBounds.Width = CSng(TmpBounds.Width + linewidth)
                        Else
                            TmpBounds.X = CSng(TmpBounds.X + linewidthWidth - linewidth / 2)
                            TmpBounds.Width = CSng(TmpBounds.Width - (2 * linewidthWidth) + linewidth)
                        End If
                End Select
                Return TmpBounds

            Case Enums.DrawingObject.Circle, Enums.DrawingObject.FilledCircle
                TmpBounds = BoundingRectangle
                If objStr <> "" Then
                    arr = objStr.Split(CChar(","))
                    col1 = arr(0)
                    linewidthWidth = CInt(arr(1))
                    arrowSize = CInt(arr(2))
                End If

                Select Case col1
                    ' A vertical strip on BlackBox's left edge, linewidth + 2 wide, spanning
                    ' BlackBox's height plus one pixel at each end.
                    Case "None"
                        TmpBounds.X = BlackBox.X - linewidth / 2 - 1
                        TmpBounds.Y = BlackBox.Y - 1
                        TmpBounds.Width = CSng(linewidth) + 2
                        TmpBounds.Height = BlackBox.Height + 2
                    Case Else
                        ' A non-negative linewidthWidth reaches that far on each side of
                        ' BlackBox.X, plus half the line width and a pixel: 20 with linewidth 2
                        ' and BlackBox.X 50 gives X 28 and Width 44. A negative one moves both X
                        ' and Y out by its magnitude.
                        If linewidthWidth >= 0 Then
                            TmpBounds.X = BlackBox.X - linewidthWidth - linewidth / 2 - 1
                            TmpBounds.Y = BlackBox.Y - linewidth / 2 - 1
                            TmpBounds.Width = CSng(2 * linewidthWidth + linewidth + 2)
                            TmpBounds.Height = CSng(BlackBox.Height + linewidth + 2)
                        Else
                            TmpBounds.X = BlackBox.X + linewidthWidth - linewidth / 2 - 1
                            TmpBounds.Y = BlackBox.Y + linewidthWidth - linewidth / 2 - 1
                            TmpBounds.Width = CSng(-2 * linewidthWidth + linewidth + 2)
                            TmpBounds.Height = CSng(BlackBox.Height - 2 * linewidthWidth + linewidth + 2)
                        End If

                End Select
                Return TmpBounds

            Case Enums.DrawingObject.Line
                ' Covers both line ends and any arrow-head wing ends, then widens by half the line
                ' width on every side.
                LinePoints = getLinePoints(objStr, objStr2)
                TmpBounds = getBoundingPoints(LinePoints)
                TmpBounds.X -= linewidth / 2
                TmpBounds.Y -= linewidth / 2
                TmpBounds.Width += linewidth
                TmpBounds.Height += linewidth
                Return TmpBounds

            Case Enums.DrawingObject.EllipseArc
                TmpBounds = BlackBox
                TmpBounds.X = TmpBounds.X - (linewidth / 2)
                TmpBounds.Y = TmpBounds.Y - (linewidth / 2)
                TmpBounds.Width = TmpBounds.Width + linewidth + 2
                TmpBounds.Height = TmpBounds.Height + (linewidth / 2) + 2
                Return TmpBounds

            Case Enums.DrawingObject.EllipseArcBows, Enums.DrawingObject.EllipseArcBowsFilled
                Return getBoundingRectFromBlackBox(BlackBox)

            Case Enums.DrawingObject.EllipseFilled, Enums.DrawingObject.EllipseSectorFilled, Enums.DrawingObject.EllipseSegmentFilled, Enums.DrawingObject.EllipseArcOwn, Enums.DrawingObject.EllipseArcSectorFilled, Enums.DrawingObject.Ellipse, Enums.DrawingObject.EllipseSector, Enums.DrawingObject.EllipseSegment, Enums.DrawingObject.EllipseArcSector, Enums.DrawingObject.CircleTripleLine, Enums.DrawingObject.CircleDoubleLine, Enums.DrawingObject.CircleTripleLineFilled, Enums.DrawingObject.CircleDoubleLineFilled
                TmpBounds = getBoundingRectFromBlackBox(BlackBox)
                TmpBounds = BlackBox
                Return TmpBounds

            Case Enums.DrawingObject.VectorGlyph, Enums.DrawingObject.ResizedGlyph, Enums.DrawingObject.RotatedGlyph
                Return BoundingRectangle

            Case Enums.DrawingObject.FrameText, Enums.DrawingObject.TextBox
                Return getBoundingRectFromBlackBox(BlackBox)

            Case Enums.DrawingObject.EllipseArcFilled
                ' Text1 holds two Boolean fields read with CBool, so both "True,False" and "1,0"
                ' are accepted.
                Dim arrFilled() As String = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).Text1.Split(CChar(","))
                Dim doDrawX As Boolean = CBool(arrFilled(0))
                Dim doDrawY As Boolean = CBool(arrFilled(1))
                ' With neither flag set: one pixel all round, plus half the line width on the
                ' right for a wide box or at the top for a tall one.
                If Not doDrawX AndAlso Not doDrawY Then
                    If BlackBox.Width > BlackBox.Height Then
                        BlackBox.X -= 1
                        BlackBox.Y -= 1
                        BlackBox.Width += linewidth / 2 + 2
                        BlackBox.Height += 2
                    Else
                        BlackBox.X -= 1
                        BlackBox.Y -= linewidth / 2 + 1
                        BlackBox.Width += 2
                        BlackBox.Height += linewidth / 2 + 2
                    End If
                ElseIf Not doDrawX AndAlso doDrawY Then
                    If BlackBox.Width > BlackBox.Height Then
                        BlackBox.X -= linewidth / 2 + 1
                        BlackBox.Y -= 1
                        BlackBox.Width += linewidth / 2 + 2
                        BlackBox.Height += 2
                    Else
                        BlackBox.X -= 1
                        BlackBox.Y -= 1
                        BlackBox.Width += 2
                        BlackBox.Height += linewidth / 2 + 2
                    End If
                ElseIf doDrawX Then
                    BlackBox = getBoundingRectFromBlackBox(BlackBox)
                End If
                Return BlackBox


            Case Enums.DrawingObject.BeziersFilled, Enums.DrawingObject.Beziers 'bezier with control points = leftmost and rightmost points
                ' The object is taken from the first selected entry rather than from the argument,
                ' and its Text1 and line width are read again from it.
                SelectedObjectPointer = SelectedObjects.Pointer(0)
                objStr = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).Text1
                linewidth = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).LineWidth
                Dim frameOuter As RectangleF
                Using gBounds As Graphics = pbDraw(pbDrawIndex).CreateGraphics()
                    ' Outer frame: the bounds of the whole Bézier path, which sets the bitmap
                    ' size. Inner frame: the vertex box of the points from
                    ' getPolygonPointsFromText1, where the outward scans start.
                    frameOuter = getOuterBoundsBeziers(gBounds, objStr)
                End Using
                Dim arrPoints() As PointF = getPolygonPointsFromText1(SelectedObjectPointer, objStr)
                Dim frameInner As Rectangle = RectFtoRect(getBoundingRectanglePolygon(arrPoints))
                Return getExactBoundsBeziers(objStr, frameInner, frameOuter, linewidth)

            Case Enums.DrawingObject.PolylineFilled, Enums.DrawingObject.Polyline
                PolygonPoints = getPointsFromText1(objStr)
                Return getExactBoundsPolygon(PolygonPoints, linewidth)

            Case Enums.DrawingObject.CurveFilled, Enums.DrawingObject.Curve
                PolygonPoints = getPointsFromText1(objStr)
                Return getExactBoundsCurve(Type1, PolygonPoints, linewidth)

            Case Enums.DrawingObject.ConnectionCurve
                SelectedObjectPointer = SelectedObjects.Pointer(0)
                linewidth = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).LineWidth
                objStr = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).Text1
                Dim frameOuter As RectangleF
                Using gBounds As Graphics = pbDraw(pbDrawIndex).CreateGraphics()
                    frameOuter = getOuterBoundsBeziers(gBounds, objStr)
                End Using
                ' The inner frame comes from this page's drag anchor points rather than from
                ' Text1.
                Dim frameInner As Rectangle = RectFtoRect(getBoundingRectanglePolygon(DragObjects(pbDrawIndex).AnchorPoints))
                CircleRect = getExactBoundsBeziers(objStr, frameInner, frameOuter, linewidth)
                'draw the frame for the 'DrawObjects:
                ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).BlackBox = CircleRect
                ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).BoundingRectangle = CircleRect
                With DragObjects(pbDrawIndex)
                    ' Drag object 1 takes the new frame with state None and MouseOnDragObject
                    ' becomes 1, so DragObjects holds the same frame as the returned value.
                    .MouseOnDragObject = 1
                    .Objects(1).State = CShort(Enums.DrawObjects.None)
                    .Objects(1).Rectangle = CircleRect
                End With
                Return CircleRect

            Case Enums.DrawingObject.Rectangle_
                TmpBounds = BlackBox
                ' Grows BlackBox by the full line width on each side, whereas the Line case uses
                ' half.
                TmpBounds.X = TmpBounds.X - linewidth
                TmpBounds.Y = TmpBounds.Y - linewidth
                TmpBounds.Width = TmpBounds.Width + 2 * linewidth
                TmpBounds.Height = TmpBounds.Height + 2 * linewidth
                Return TmpBounds
            Case Enums.DrawingObject.BoundingRectangle
                BoundingRectangle = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).BlackBox
            Case Enums.DrawingObject.Formbox
                BoundingRectangle = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).BlackBox
                ' Only the size grows, by 2; the position stays at BlackBox's corner.
                BoundingRectangle.Width = BoundingRectangle.Width + 2
                BoundingRectangle.Height = BoundingRectangle.Height + 2
                Return BoundingRectangle
            Case Enums.DrawingObject.RotatedText
                TmpBounds = getBoundingRectangleRotatedText(BlackBox, Angle)
                Return TmpBounds
            Case Enums.DrawingObject.RelatedGlyphs, Enums.DrawingObject.Picture
                Return BoundingRectangle
            Case Enums.DrawingObject.VectorGlyphWithinEllipse
                Return BoundingRectangle
        End Select
        ' Reached by the BoundingRectangle type and by any type not listed; CircleRect is set only
        ' in the ConnectionCurve case, so here it is still an all-zero RectangleF.
        Return CircleRect

    End Function

    ''' <summary>
    ''' Grows SelectionFrame by FontSize / 20 on every side: FontSize 10 adds 0.5 and FontSize 40
    ''' adds 2.
    ''' </summary>
    Public Function extendSelectionFrame(ByVal FontSize As Single, ByVal SelectionFrame As RectangleF) As RectangleF
        '20 pt FontSize = 1. Fraction of FontSize always multiplied by 10 but fraction of 1,000 pixels = (1/20)= fontsize/20
        Dim fraction As Single = CSng(FontSize / 20)
        SelectionFrame.X = SelectionFrame.X - fraction
        SelectionFrame.Y = SelectionFrame.Y - fraction
        SelectionFrame.Width = SelectionFrame.Width + 2 * fraction
        SelectionFrame.Height = SelectionFrame.Height + 2 * fraction
        Return SelectionFrame

    End Function

    ''' <summary>
    ''' Places the SizeGrip_Rotated square, SizeGripWidth on a side, inside the bottom-right corner
    ''' of BoundingRectangle: (10, 10, 100, 50) with SizeGripWidth 8 gives (102, 52, 8, 8).
    ''' </summary>
    Public Sub setSizeGripFrame1(ByVal BoundingRectangle As RectangleF)
        With DragObjects(pbDrawIndex).Objects(Enums.DragObjects.SizeGrip_Rotated)
            .State = CShort(Enums.DrawObjects.None)
            .Rectangle.X = (BoundingRectangle.X + BoundingRectangle.Width) - SizeGripWidth
            .Rectangle.Y = (BoundingRectangle.Y + BoundingRectangle.Height) - SizeGripWidth
            .Rectangle.Width = SizeGripWidth
            .Rectangle.Height = SizeGripWidth
        End With
    End Sub

    ''' <summary>
    ''' Places the SizeGrip_Rotated square at the second end of the first selected line, read from
    ''' its Text1 "x0,y0;x1,y1". It then shifts the square back toward the first end so that it
    ''' overhangs that end outward by half the line width.
    ''' </summary>
    Public Sub setSizeGripFrame1AnyLine(ByVal BoundingRectangle As RectangleF)
        Dim arr() As String

        Dim iCounter As Integer = SelectedObjects.Pointer(0)
        Dim objStr As String = ScreenObjects(pbDrawIndex).Objects(iCounter).Text1
        ' Already halved; all offsets below use this half value.
        Dim linewidth As Single = ScreenObjects(pbDrawIndex).Objects(iCounter).LineWidth / 2

        Dim RecPoint0 As Point 'First point of line
        Dim RecPoint1 As Point 'Second point of line - 0 and 1 are both used for determining the quadrant the gripsizeobject will be located
        Dim arrString() As String = objStr.Split(CChar(";")) 'The line is made of two points, separated by ";". Split them inm "arrString"
        arr = arrString(0).Split(CChar(",")) 'First point is separated by commata, split it into x- and y-value
        RecPoint0.X = CInt(arr(0)) 'Pointset 1, first value
        RecPoint0.Y = CInt(arr(1)) 'pointset 2, second value
        arr = arrString(1).Split(CChar(",")) 'same with the second point
        RecPoint1.X = CInt(arr(0))
        RecPoint1.Y = CInt(arr(1))

        With DragObjects(pbDrawIndex).Objects(Enums.DragObjects.SizeGrip_Rotated)
            'Adjust the gripsize to the size set by the settings

            .Rectangle.X = RecPoint1.X
            .Rectangle.Y = RecPoint1.Y
            .Rectangle.Width = SizeGripWidth
            .Rectangle.Height = SizeGripWidth

            DragObjects(pbDrawIndex).Objects(Enums.DragObjects.SizeGrip_Rotated).State = CShort(Enums.DrawObjects.None)

            'Now that a rectangle has been drawn: Adjust the position of the sizegrip when dragged into a different quadrant
            With DragObjects(pbDrawIndex).Objects(Enums.DragObjects.SizeGrip_Rotated)
                ' The square reaches back toward point 0: with SizeGripWidth 8, half width 2,
                ' point 1 at (100, 100) and point 0 at (50, 50), it covers 94 to 102 on both axes.
                ' Equal X or Y values take the Else branches.
                If RecPoint1.X > RecPoint0.X Then
                    If RecPoint1.Y > RecPoint0.Y Then
                        'Point1 is RIGHT BELOW point0 (1 is diagonal to the TOP LEFT, 0: diagonal to the BOTTOM RIGHT of 1 )
                        .Rectangle.X -= SizeGripWidth - linewidth
                        .Rectangle.Y -= SizeGripWidth - linewidth
                    Else
                        'Point1 is RIGHT diagonal to the BOTTOM LEFT, 0: diagonal to the TOP RIGHT of point 1)
                        .Rectangle.X -= SizeGripWidth - linewidth
                        .Rectangle.Y -= linewidth
                    End If
                Else
                    If RecPoint1.Y > RecPoint0.Y Then
                        'Point1 is LEFT diagonal to the TOP RIGHT, 0: diagonal to the BOTTOM LEFT of point 1)
                        .Rectangle.X -= linewidth
                        .Rectangle.Y -= SizeGripWidth - linewidth
                    Else
                        'Point1 is LEFT BELOW point0 (1 is DIAGONAL to the BOTTOM RIGHT , 0 is diagonal to the TOP LEFT of point 1)
                        .Rectangle.X -= linewidth
                        .Rectangle.Y -= linewidth
                    End If
                End If
            End With
        End With
    End Sub

    ''' <summary>
    ''' Places the SizeGrip_FontSize square at BoundingRectangle's top-right corner, moved left by
    ''' the font size read from the first selected object's Text1, which must hold a single number:
    ''' (10, 10, 100, 50) with Text1 "12" and SizeGripWidth 8 gives (90, 10, 8, 8). It also sets
    ''' SelectedObjects.newObjectType to -1.
    ''' </summary>
    Public Sub setSizeGripFrame2(ByVal BoundingRectangle As RectangleF)
        SelectedObjects.newObjectType = -1
        Dim i As Integer = SelectedObjects.Pointer(0)
        Dim FontSize As Single = CSng(ScreenObjects(pbDrawIndex).Objects(i).Text1)

        BoundingRectangle.X -= FontSize

        With DragObjects(pbDrawIndex).Objects(Enums.DragObjects.SizeGrip_FontSize)
            .State = CShort(Enums.DrawObjects.None)
            .Rectangle.X = (BoundingRectangle.X + BoundingRectangle.Width) - SizeGripWidth
            .Rectangle.Y = BoundingRectangle.Y
            .Rectangle.Width = SizeGripWidth
            .Rectangle.Height = SizeGripWidth
        End With

    End Sub

    ''' <summary>
    ''' Offsets chosen by the signs of rectF's size: both non-negative give (-SizeGripWidth,
    ''' -SizeGripWidth), a negative height alone gives (-SizeGripWidth, 0), a negative width alone
    ''' gives (0, -SizeGripWidth), and both negative give (0, 0). It also sets the SelectionFrame
    ''' drag object's state to None.
    ''' </summary>
    Private Function CorrectSizeGripPosition(ByVal rectF As RectangleF) As Size
        Dim halfGripWidth As Integer = 0
        Dim halfGripHeight As Integer = 0
        rectF.X += rectF.Width
        rectF.Y += rectF.Height

        With DragObjects(pbDrawIndex).Objects(Enums.DragObjects.SelectionFrame)
            .State = CShort(Enums.DrawObjects.None)
            If rectF.Width < 0 Then
                If rectF.Height < 0 Then
                Else
                    halfGripHeight = -SizeGripWidth
                End If
            Else
                If rectF.Height < 0 Then
                    halfGripWidth = -SizeGripWidth
                Else
                    halfGripWidth = -SizeGripWidth
                    halfGripHeight = -SizeGripWidth
                End If
            End If
        End With
        Return New Size(halfGripWidth, halfGripHeight)
    End Function


    ''' <summary>
    ''' Reads X, Y, Width and Height as integers from the second "¬" field, up to its first "¦",
    ''' split on commas: "a¬1,2,30,40¦b" gives (1, 2, 30, 40). A string without "¬" throws.
    ''' </summary>
    Public Function getBoundingRectangleFromVectorGlyphstring(ByVal VectorGlyphString As String) As RectangleF
        Dim arrBounds() As String
        arrBounds = VectorGlyphString.Split(CChar("¬"))
        arrBounds = arrBounds(1).Split(CChar("¦"))
        arrBounds = arrBounds(0).Split(CChar(","))
        Return New RectangleF(CInt(arrBounds(0)), CInt(arrBounds(1)), CInt(arrBounds(2)), CInt(arrBounds(3)))
    End Function

    ''' <summary>
    ''' Turns a negative width or height into its magnitude and moves the corner left by width + 2
    ''' or up by height + 1: (50, 40, -20, -10) becomes (28, 29, 20, 10). Non-negative sizes pass
    ''' through unchanged.
    ''' </summary>
    Public Function getPositiveRectangle(ByVal rectF As RectangleF) As RectangleF
        Dim x As Single
        Dim y As Single
        Dim Width As Single
        Dim Height As Single

        x = rectF.X
        y = rectF.Y
        Width = rectF.Width
        Height = rectF.Height

        If Width < 0 Then
            Width = Math.Abs(Width)
            x -= Width + 2 'In the moment the camera coordinates are created this distance is important for exact transformation between drawings (= + 1)
        End If
        If Height < 0 Then
            Height = Math.Abs(Height)
            y -= Height + 1
        End If

        Return New RectangleF(x, y, Width, Height)

    End Function

    ''' <summary>
    ''' ObjectRectangle grown by LineWidth on every side, using the function name as the result
    ''' variable: (10, 10, 50, 20) with LineWidth 3 gives (7, 7, 56, 26).
    ''' </summary>
    Public Function getBoundingRectFromObjectRect(ByVal ObjectRectangle As RectangleF, ByVal LineWidth As Single) As RectangleF
        getBoundingRectFromObjectRect = ObjectRectangle
        getBoundingRectFromObjectRect.X -= LineWidth
        getBoundingRectFromObjectRect.Y -= LineWidth
        getBoundingRectFromObjectRect.Width += 2 * LineWidth
        getBoundingRectFromObjectRect.Height += 2 * LineWidth

    End Function

    ''' <summary>
    ''' Rotates originalRect's corners by angle degrees about its top-left corner, which turns
    ''' clockwise on screen where Y grows down, and takes their bounds. It then shifts those bounds
    ''' by the gap between MiddlePoint of originalRect's corners and MiddlePoint of the new bounds'
    ''' corners.
    ''' </summary>
    Public Function getBoundsRotatedRectangle(ByVal originalRect As RectangleF, ByVal angle As Single) As RectangleF

        Dim newPoints(3) As PointF
        Dim tempRect As New RectangleF(0, 0, originalRect.Width, originalRect.Height)
        Dim i As Integer
        Dim angg As Double
        Dim sinus As Double
        Dim cosinus As Double
        Dim newCenter As PointF
        Dim originalCenter As PointF
        Dim offset As SizeF
        Dim RectangleFF As RectangleF

        newPoints(0).X = 0
        newPoints(0).Y = 0
        angg = angle * Math.PI / 180.0
        sinus = Math.Sin(angg)
        cosinus = Math.Cos(angg)
        ' Standard rotation (x cos - y sin, x sin + y cos) of the corners (0, H), (W, H) and (W,
        ' 0); at 90 degrees a 100 × 50 rectangle gives (-50, 0), (-50, 100) and (0, 100), so the
        ' bounds before the shift are 50 wide and 100 high.
        newPoints(1).X = 0 * CSng(cosinus) - tempRect.Height * CSng(sinus)
        newPoints(1).Y = 0 * CSng(sinus) + tempRect.Height * CSng(cosinus)

        newPoints(2).X = tempRect.Width * CSng(cosinus) - tempRect.Height * CSng(sinus)
        newPoints(2).Y = tempRect.Width * CSng(sinus) + tempRect.Height * CSng(cosinus)

        newPoints(3).X = tempRect.Width * CSng(cosinus)
        newPoints(3).Y = tempRect.Width * CSng(sinus)

        For i = 0 To 3
            newPoints(i).X = originalRect.X + newPoints(i).X
            newPoints(i).Y = originalRect.Y + newPoints(i).Y
        Next

        RectangleFF = getBoundingRectanglePolygon(newPoints)

        originalCenter = MiddlePoint(New PointF(originalRect.X, originalRect.Y), New PointF(originalRect.X + originalRect.Width, originalRect.Y + originalRect.Height))
        newCenter = MiddlePoint(New PointF(RectangleFF.X, RectangleFF.Y), New PointF(RectangleFF.X + RectangleFF.Width, RectangleFF.Y + RectangleFF.Height))

        offset = New SizeF(originalCenter.X - newCenter.X, originalCenter.Y - newCenter.Y)

        RectangleFF.X = RectangleFF.X + offset.Width
        RectangleFF.Y = RectangleFF.Y + offset.Height

        Return RectangleFF

    End Function

    ''' <summary>
    ''' The three corners of a right angled triangle whose Text1 holds the two points of its drag,
    ''' "x0,y0;x1,y1": the right angle lies at (x0, y1), below or above the first point.
    ''' </summary>
    Public Function Text1ToThreeTrianglePoints(ByVal Text1 As String) As PointF()
        ' getPointsFromText1 must return at least two points; "0,0;10,20" gives the corners (0,
        ' 0), (0, 20) and (10, 20).
        Dim P() As PointF = getPointsFromText1(Text1)
        Return New PointF() {P(0), New PointF(P(0).X, P(1).Y), P(1)}
    End Function

    ''' <summary>
    ''' The points a line of type 202 covers: its two ends from Text1 ("x,y;x,y") and, as Text2
    ''' ("ends,length,width") asks, the two wing ends of each arrow head, placed as DrawOneObject
    ''' draws them ("L" at the second point, "R" at the first, "LR" at both).
    ''' </summary>
    Public Function getLinePoints(ByVal Text1 As String, ByVal Text2 As String) As Point()
        Dim Ends() As PointF = getPointsFromText1(Text1)
        Dim Head() As String = Text2.Split(CChar(","))
        Dim LinePoints As New List(Of Point) From {Point.Round(Ends(0)), Point.Round(Ends(1))}
        If Head(0) <> "None" Then
            ' Wing length is the hypotenuse of Text2's length and width fields, rounded by CInt,
            ' and HeadAngle is the wing's angle off the shaft: "L,8,6" gives 10 and about 36.87
            ' degrees.
            Dim HeadLength As Single = CInt(Math.Sqrt(CSng(Head(1)) ^ 2 + CSng(Head(2)) ^ 2))
            Dim HeadAngle As Double = Math.Atan(CSng(Head(2)) / CSng(Head(1)))
            ' Option Compare Text lets "l", "r" and "lr" match as well.
            For Each Tip As Integer In New Integer() {1, 0}
                If (Tip = 1 And (Head(0) = "L" Or Head(0) = "LR")) Or (Tip = 0 And (Head(0) = "R" Or Head(0) = "LR")) Then
                    ' Back points from the tip toward the other end, and each wing end lies
                    ' HeadLength along Back turned by ±HeadAngle. For ends (0, 0) and (100, 0)
                    ' with "L,8,6", the tip is (100, 0), Back is pi, and the wings end at (92, -6)
                    ' and (92, 6).
                    Dim Back As Double = Math.Atan2(Ends(1 - Tip).Y - Ends(Tip).Y, Ends(1 - Tip).X - Ends(Tip).X)
                    For Each Side As Integer In New Integer() {-1, 1}
                        LinePoints.Add(Point.Round(New PointF(CSng(Ends(Tip).X + HeadLength * Math.Cos(Back + Side * HeadAngle)), CSng(Ends(Tip).Y + HeadLength * Math.Sin(Back + Side * HeadAngle)))))
                    Next
                End If
            Next
        End If
        Return LinePoints.ToArray
    End Function

    ''' <summary>
    ''' The frame around a black box: the box made positive and moved 1 px outward on each side.
    ''' </summary>
    Public Function getBoundingRectFromBlackBox(ByVal BlackBox As RectangleF) As RectangleF
        ' (50, 40, -20, -10) turns into (28, 29, 20, 10) and then into (27, 28, 22, 12).
        BlackBox = getPositiveRectangle(BlackBox)
        Return New RectangleF(BlackBox.X - 1, BlackBox.Y - 1, BlackBox.Width + 2, BlackBox.Height + 2)
    End Function
End Module
