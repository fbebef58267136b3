' Fills font, size and script-range combo boxes and renders the page background, margins, guides
' and page numbers for the layout editor. Option Compare Text makes every string match here
' case-insensitive, including the "vgPlus" prefix, "No" and the alignment names.
' FillListWithSubFonts offers range names that setSubFontPosition turns into
' TextProperties.SubFontPosition and SubFontLength. DrawScreenBackGround paints bmpDraw in
' millimetre units scaled by SizeMMToPixel and ZoomFactor, calling DrawTiledImages, DrawMarginsF
' and DrawPageGuides in that order; the tiler may clear the bitmap, which would wipe anything
' drawn before it. DrawPageGuides and CalculatePageGuides both rebuild the shared
' Page.PageGuidesXY pixel positions, and the two page counter routines share the PageCounter
' settings.
Option Compare Text

Imports System.Drawing.Drawing2D

Partial Module modVisualGlyph

    ''' <summary>
    ''' Appends every installed family name except those whose first six characters are "vgPlus",
    ''' and returns True when at least one such family was skipped. The list is not cleared first,
    ''' so a second call adds duplicates. Mid returns the whole name when it is shorter than six
    ''' characters, so short names need no guard.
    ''' </summary>
    Public Function FillListWithFontNames(ByVal cmb As ComboBox) As Boolean
        Dim vPresenceOfvgPlus As Boolean = False
        Dim Ifc As New System.Drawing.Text.InstalledFontCollection()
        Dim aFont As FontFamily
        Dim FontList() As FontFamily = Ifc.Families
        For i As Integer = 0 To FontList.Length - 1
            aFont = FontList(i)
            Dim FontCheck As String = Mid(aFont.Name, 1, 6)
            If FontCheck = "vgPlus" Then
                vPresenceOfvgPlus = True
            Else
                cmb.Items.Add(aFont.Name)
            End If
        Next
        cmb.Text = DefaultFontName
        Return vPresenceOfvgPlus
    End Function

    ''' <summary>
    ''' Lists the same names as FillListWithFontNames but keeps vgPlus families and returns nothing;
    ''' items are appended without clearing the box.
    ''' </summary>
    Public Sub FillListWithRegularFontNames(ByVal cmb As ComboBox)
        Dim Ifc As New System.Drawing.Text.InstalledFontCollection()
        Dim aFont As FontFamily
        Dim FontList() As FontFamily = Ifc.Families
        For i As Integer = 0 To FontList.Length - 1
            aFont = FontList(i)
            cmb.Items.Add(aFont.Name)
        Next
        cmb.Text = DefaultFontName
    End Sub

    ''' <summary>
    ''' Fills ComBox with Font Names excluding vgPlus
    ''' </summary>
    ''' <param name="cmb"></param>
    ''' <remarks></remarks>
    Public Sub FillListWithoutVgPlus(ByVal cmb As ComboBox)
        Dim Ifc As New System.Drawing.Text.InstalledFontCollection()
        Dim aFont As FontFamily
        Dim FontList() As FontFamily = Ifc.Families
        Dim csText As String
        For i As Integer = 0 To FontList.Length - 1
            aFont = FontList(i)
            csText = aFont.Name
            ' The empty Then branch does the skipping: only names not starting with "vgPlus" reach
            ' Add. Unlike FillListWithFontNames, the shown text is left unchanged.
            If Mid(csText, 1, 6) = "vgPlus" Then
            Else
                cmb.Items.Add(aFont.Name)
            End If
        Next
    End Sub

    ''' <summary>
    ''' SizeList 1 selects the short list ending at 72 and SizeList 2 the long list ending at 300;
    ''' in both cases "11" becomes the shown size.
    ''' </summary>
    Public Sub FillListWithFontSizes(ByVal cmb As ComboBox, ByVal SizeList As Integer)
        Dim FontSize As String
        Dim sarraySize() As String
        Dim sstr As String = ""
        Select Case SizeList
            Case 1
                sstr = "6,8,9,10,11,12,14,16,18,20,22,24,26,28,36,48,72"
            Case 2
                sstr = "6,8,9,10,11,12,14,16,18,20,22,24,26,28,36,48,72,100,150,200,250,300"
        End Select

        ' Any SizeList other than 1 or 2 leaves sstr empty, and splitting an empty string yields
        ' one empty element, so a single blank item is added.
        sarraySize = sstr.Split(",")
        For Each FontSize In sarraySize
            cmb.Items.Add(FontSize)
        Next
        cmb.Text = "11"
    End Sub

    ''' <summary>
    ''' Clears the box first, so switching fonts replaces the choices rather than extending them.
    ''' The offered names must match the Case labels in setSubFontPosition, apart from case, because
    ''' that is where they become a range.
    ''' </summary>
    Public Sub FillListWithSubFonts(ByVal FontName As String, ByRef cmb As ComboBox)
        Dim InitialText As String
        cmb.Items.Clear()
        ' A vgPlus family gets only "Private Area"; every other family gets the five script names,
        ' with "Latin" preselected.
        Select Case Mid(FontName, 1, 6)
            Case "vgPlus"
                InitialText = "Private Area"
                cmb.Items.Add("Private Area")
            Case Else
                InitialText = "Latin"
                cmb.Items.Add("Latin")
                cmb.Items.Add("Greek and Coptic")
                cmb.Items.Add("Cyrillic")
                cmb.Items.Add("Hebrew")
                cmb.Items.Add("Arabic")
        End Select
        cmb.Text = InitialText
    End Sub

    ''' <summary>
    ''' Converts a range name into a start value and a span stored on TextProperties. Each Case sets
    ''' the first and last value of the range, and the stored length is last minus first, not an
    ''' inclusive count. "Latin" gives position 32 and length 255 - 32 = 223, and "Private Area"
    ''' gives 0 and 3840. An unrecognised name leaves both array entries at 0, so position and
    ''' length both become 0.
    ''' </summary>
    Public Sub setSubFontPosition(ByVal SubFont As String)
        Dim lenarray() As Integer = New Integer() {0, 0}
        Select Case SubFont
            Case "Latin"
                lenarray(0) = 32
                lenarray(1) = 255
            Case "Greek and Coptic"
                lenarray(0) = 880
                lenarray(1) = 1023
            Case "Cyrillic"
                lenarray(0) = 1024
                lenarray(1) = 1279
            Case "Hebrew"
                lenarray(0) = 1424
                lenarray(1) = 1535
            Case "Arabic"
                lenarray(0) = 1536
                lenarray(1) = 1791
            Case "Private Area"
                lenarray(0) = 0
                lenarray(1) = 3840
        End Select
        TextProperties.SubFontPosition = lenarray(0)
        TextProperties.SubFontLength = lenarray(1) - lenarray(0)
    End Sub

    ''' <summary>
    ''' Maps a single style name to a FontStyle. DefaultFontStyle is tested first, so it wins if it
    ''' equals one of the literals. Combined names and unknown text fall back to Regular, so styles
    ''' cannot be combined through this function.
    ''' </summary>
    Public Function getFontstyle(ByVal FontStyleName As String) As FontStyle
        Select Case FontStyleName
            Case DefaultFontStyle
                Return FontStyle.Regular
            Case "Bold"
                Return FontStyle.Bold
            Case "Italic"
                Return FontStyle.Italic
            Case "Underline"
                Return FontStyle.Underline
            Case Else
                Return FontStyle.Regular
        End Select
    End Function


    ''' <summary>
    ''' Redraws the shared bitmap bmpDraw and hands it to both picture boxes.
    ''' </summary>
    Public Sub DrawScreenBackGround()
        Dim g As System.Drawing.Graphics
        Dim ScreenScaleFactor As Single = 8 / 6
        Dim PageType As Integer = getTypeOfCurrentPage(iArrPagesPointer)
        Dim MarginRectF As System.Drawing.RectangleF = getMarginRectMM(Page.Format)
        g = Graphics.FromImage(bmpDraw)
        ' Every page type is cleared with the page color. For pages of type 0 and vgSecondPage
        ' nothing else is drawn, and the picture boxes are not touched.
        g.Clear(Page.Color)
        ' A zero zoom would collapse the scale transform. Resetting it here also changes the
        ' shared ZoomFactor for later drawing.
        If ZoomFactor = 0 Then ZoomFactor = 1
        ' From here one drawing unit is one millimetre at the current zoom, so tiles, margins and
        ' guides are all given in millimetres.
        g.ScaleTransform(SizeMMToPixel.Width * ZoomFactor, SizeMMToPixel.Height * ZoomFactor)
        Select Case PageType
            Case 0, vgSecondPage
            Case Else
                DrawTiledImages(g)
                DrawMarginsF(g, MarginRectF)
                DrawPageGuides(g, MarginRectF)
                ' The grid is drawn in pixel units scaled only by zoom, so GridWidth acts as a
                ' pixel spacing. The grid rectangle is 1.7 times the bitmap size in each
                ' direction.
                g.ResetTransform()
                g.ScaleTransform(ZoomFactor, ZoomFactor)
                If Page.ShowGrid Then ControlPaint.DrawGrid(g, New Rectangle(0, 0, bmpDraw.Width * 1.7, bmpDraw.Height * 1.7), New Size(Page.GridWidth, Page.GridWidth), vgGuidesColor)
                pbDraw(0).Image = bmpDraw
                If frmVisualGlyph.pbDraw1.Visible Then
                End If
                ' The second box shows the same bitmap, aligned with the first vertically and
                ' placed at a left offset equal to the first box's width.
                With pbDraw(1)
                    .Image = bmpDraw
                    .Top = pbDraw(0).Top
                    .Left = pbDraw(0).Width
                End With
                ' Inside this branch PageType is never 0 or vgSecondPage, so the second box's
                ' visibility follows Page.DoublePage alone.
                Select Case PageType
                    Case 0, vgSecondPage
                        pbDraw(1).Visible = False
                    Case Else
                        If Page.DoublePage Then
                            pbDraw(1).Visible = True
                        Else
                            pbDraw(1).Visible = False
                        End If
                End Select
        End Select
        g.Dispose()
    End Sub


    ''' <summary>
    ''' Draws the margin rectangle in the caller's current units. MarginType -1 draws nothing, 1
    ''' draws a solid black frame and 2 a dotted frame in PageFrameColor; any other value keeps the
    ''' initial solid black pen. penWidthScreen is scaled by the caller's transform, and the
    ''' smoothing mode stays None on the caller's Graphics afterwards.
    ''' </summary>
    Public Sub DrawMarginsF(ByRef g As System.Drawing.Graphics, ByVal MarginRect As System.Drawing.RectangleF)
        Dim myPen As New System.Drawing.Pen(System.Drawing.Color.Black)
        Select Case Page.MarginType
            Case -1
                myPen.Dispose()
                Exit Sub
            Case 1
                myPen.Dispose()
                myPen = New System.Drawing.Pen(System.Drawing.Color.Black)
            Case 2
                myPen.Dispose()
                myPen = New System.Drawing.Pen(Page.PageFrameColor)
                myPen.DashStyle = Drawing2D.DashStyle.Dot
        End Select
        myPen.Width = penWidthScreen
        g.SmoothingMode = Drawing2D.SmoothingMode.None
        g.DrawRectangle(myPen, MarginRect.X, MarginRect.Y, MarginRect.Width, MarginRect.Height)
        myPen.Dispose()
    End Sub

    ''' <summary>
    ''' ShowPageGuides redesigned 
    ''' 
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Sub DrawPageGuides(ByRef g As System.Drawing.Graphics, ByVal MarginRectF As System.Drawing.RectangleF)

        ' Draws guide lines inside the margin rectangle and records their pixel positions in
        ' Page.PageGuidesXY for cursor movement. When guides are off, or when reserved first pages
        ' exist and the first array page is shown, nothing is drawn and PageGuidesXY keeps its old
        ' contents.
        If Page.GuidesType = -1 Then Exit Sub ' no guides to be displayed

        If Page.NumberOfFirstPages > 0 Then
            If iArrPagesPointer = 0 Then
                Exit Sub
            End If
        End If
        Dim Brush As Drawing.Brush
        Dim xpoint As Single
        Dim ypoint As Single
        g.SmoothingMode = SmoothingMode.None
        Dim myPen As Drawing.Pen = Nothing
        ' Only GuidesType 1 (dotted) and 0 (solid) create a pen, so once -1 has returned, the pen
        ' width line below relies on one of these two values.
        Select Case Page.GuidesType
            Case -1
            Case 1 'draft
                Brush = New SolidBrush(Page.RowColGuidesColor)
                myPen = New Pen(Brush)
                myPen.DashStyle = Drawing2D.DashStyle.Dot
            Case 0 'continuous
                Brush = New SolidBrush(Page.RowColGuidesColor)
                myPen = New Pen(Brush)
                myPen.DashStyle = Drawing2D.DashStyle.Solid
        End Select
        myPen.Width = penWidthScreen

        ' Sizes the array to GuidesNumberOfRows + 1 entries. Entry 0 holds the margin edge in
        ' pixels and entries 1 to i hold the drawn guides; entries past the last guide stay 0.
        ReDim Page.PageGuidesXY(Page.GuidesNumberOfRows)
        Dim i As Integer = 0
        Select Case Page.GuidesOrientation

            Case 1 'Vertical

                Page.PageGuidesXY(0) = MarginRectF.X * SizeMMToPixel.Width

                ' Fixed spacing places guides GuidesHeightOrWidth millimetres apart, capped at the
                ' number that fits in the margin width. Example: width 170 and spacing 20 give
                ' Truncate(8.5) = 8, so a request for 10 guides draws 8 lines, at X + 20 through X
                ' + 160.
                If Page.GuidesFitToPage = False Then
                    Dim numberofguides As Integer = Page.GuidesNumberOfRows
                    Dim ColSpacing As Single = Page.GuidesHeightOrWidth
                    Dim rectm As System.Drawing.RectangleF = getMarginRectMM(Page.Format)
                    Dim NumberOfCols As Integer = Math.Truncate(rectm.Width / ColSpacing)
                    If NumberOfCols < numberofguides Then numberofguides = NumberOfCols
                    Dim xln As Single
                    ColSpacing = Page.GuidesHeightOrWidth
                    For col As Integer = 1 To numberofguides
                        xln = MarginRectF.X + col * ColSpacing
                        i += 1
                        Page.PageGuidesXY(i) = xln * SizeMMToPixel.Width
                        g.DrawLine(myPen, xln, MarginRectF.Y, xln, MarginRectF.Y + MarginRectF.Height)
                    Next
                Else : If Page.GuidesFitToPage = True Then
                        ' Fit to page splits the margin width into GuidesNumberOfRows equal
                        ' columns and draws only the interior boundaries. Width 170 with 4 rows
                        ' gives spacing 42.5 and lines at X + 42.5, 85 and 127.5, so i ends at 3.
                        Dim ColSpacing As Single = MarginRectF.Width / Page.GuidesNumberOfRows
                        For col As Integer = 1 To Page.GuidesNumberOfRows - 1
                            xpoint = MarginRectF.X + col * ColSpacing
                            i += 1
                            Page.PageGuidesXY(i) = xpoint * SizeMMToPixel.Width
                            g.DrawLine(myPen, xpoint, MarginRectF.Y, xpoint, MarginRectF.Y + MarginRectF.Height)
                        Next
                    End If
                End If
            Case 0 'Horizontal
                Page.PageGuidesXY(0) = MarginRectF.Y * SizeMMToPixel.Width
                ' Works like the vertical case but along the height, with horizontal lines
                ' spanning the margin width. In the fixed-spacing case the count is capped by how
                ' many rows fit in the margin height.
                If Not Page.GuidesFitToPage Then
                    Dim numberofguides As Integer = Page.GuidesNumberOfRows
                    Dim Rowspacing As Single = Page.GuidesHeightOrWidth
                    Dim rectm As System.Drawing.RectangleF = getMarginRectMM(Page.Format)
                    Dim NumberOfRows As Integer = Math.Truncate(rectm.Height / Rowspacing)
                    If NumberOfRows < numberofguides Then numberofguides = NumberOfRows
                    Dim ypoint2 As Single

                    Rowspacing = Page.GuidesHeightOrWidth
                    For row As Integer = 1 To numberofguides
                        ypoint2 = MarginRectF.Y + row * Rowspacing
                        i += 1
                        Page.PageGuidesXY(i) = ypoint2 * SizeMMToPixel.Width
                        g.DrawLine(myPen, MarginRectF.X, ypoint2, MarginRectF.X + MarginRectF.Width, ypoint2)
                    Next
                Else : If Page.GuidesFitToPage Then
                        ' As in the vertical case, fit to page draws only the GuidesNumberOfRows -
                        ' 1 interior lines.
                        Dim Rowspacing As Single = MarginRectF.Height / Page.GuidesNumberOfRows
                        For row As Integer = 1 To Page.GuidesNumberOfRows - 1
                            ypoint = MarginRectF.Y + row * Rowspacing
                            i += 1
                            Page.PageGuidesXY(i) = ypoint * SizeMMToPixel.Width
                            g.DrawLine(myPen, MarginRectF.X, ypoint, MarginRectF.X + MarginRectF.Width, ypoint)
                        Next
                    End If
                End If
        End Select
        ' i is the number of guides written; the cursor spinner's maximum is i for horizontal
        ' guides and i + 1 for vertical ones.
        With frmVisualGlyph
            Select Case Page.GuidesOrientation
                Case 0
                    .nudSetCursor.Maximum = i
                Case 1
                    .nudSetCursor.Maximum = i + 1
            End Select
        End With
    End Sub


    ''' <summary>
    ''' CalculatePageGuides purpose defined in nudGuides_ValueChanged of frmVisualGlyph
    ''' </summary>
    ''' <param name="GuidesNumberOfRows"></param>
    ''' <remarks>calculates page guides for use with cursor movements</remarks>
    Public Sub CalculatePageGuides(ByVal GuidesNumberOfRows As Integer)
        ' Recomputes Page.PageGuidesXY for a given count without drawing anything. Unlike
        ' DrawPageGuides, the fixed-spacing loops are not capped by the available space. The
        ' horizontal fit-to-page loop runs up to GuidesNumberOfRows, so its last entry lies on the
        ' bottom margin edge: height 250 with 5 rows gives entries at Y + 50 through Y + 250. The
        ' vertical fit-to-page loop stops one short, as in DrawPageGuides.
        Dim Brush As Drawing.Brush
        Dim ypoint As Single
        Dim xpoint As Single

        Dim MarginRectF As RectangleF
        Dim TotalSizeMM As SizeF = getPageSizeMM(Page.Format)
        ' Builds the margin rectangle by subtracting the left margin twice from the page width and
        ' the top margin twice from the page height, so the right and bottom margins are treated
        ' as equal to the left and top ones.
        MarginRectF = New System.Drawing.RectangleF(Page.MarginLeftMM, Page.MarginTopMM, TotalSizeMM.Width - 2 * Page.MarginLeftMM,
                                                   TotalSizeMM.Height - 2 * Page.MarginTopMM)

        ' Returns before touching PageGuidesXY when guides are off. As in DrawPageGuides, only
        ' types 0 and 1 produce the pen whose width is set below.
        If Page.GuidesType = -1 Then Exit Sub ' no guides to be displayed
        Dim myPen As Drawing.Pen = Nothing
        Select Case Page.GuidesType
            Case -1
                'no steps before
            Case 1 'draft
                Brush = New SolidBrush(Color.Red)
                myPen = New Pen(Brush)
                myPen.DashStyle = Drawing2D.DashStyle.Dot
            Case 0 'continuous
                Brush = New SolidBrush(Color.Red)
                myPen = New Pen(Brush)
                myPen.DashStyle = Drawing2D.DashStyle.Solid
        End Select
        myPen.Width = penWidthScreen
        ReDim Page.PageGuidesXY(GuidesNumberOfRows)
        Dim i As Integer = 0
        Select Case Page.GuidesOrientation
            Case 1 'Vertical
                Page.PageGuidesXY(0) = MarginRectF.X * SizeMMToPixel.Width
                If Page.GuidesFitToPage = False Then
                    Dim ColSpacing As Single = Page.GuidesHeightOrWidth
                    For col As Integer = 1 To GuidesNumberOfRows
                        xpoint = MarginRectF.X + col * ColSpacing
                        i += 1
                        Page.PageGuidesXY(i) = xpoint * SizeMMToPixel.Width
                    Next
                Else : If Page.GuidesFitToPage Then
                        Dim ColSpacing As Single = MarginRectF.Width / GuidesNumberOfRows
                        For col As Integer = 1 To GuidesNumberOfRows - 1
                            xpoint = MarginRectF.X + col * ColSpacing
                            i += 1
                            Page.PageGuidesXY(i) = xpoint * SizeMMToPixel.Width
                        Next
                    End If
                End If
            Case 0 'Horizontal
                Page.PageGuidesXY(0) = MarginRectF.Y * SizeMMToPixel.Width
                If Page.GuidesFitToPage = False Then
                    Dim RowSpacing As Single = Page.GuidesHeightOrWidth
                    For row As Integer = 1 To GuidesNumberOfRows
                        ypoint = MarginRectF.Y + row * RowSpacing
                        i += 1
                        Page.PageGuidesXY(i) = ypoint * SizeMMToPixel.Width
                    Next
                Else : If Page.GuidesFitToPage Then
                        Dim RowSpacing As Single = MarginRectF.Height / GuidesNumberOfRows
                        For row As Integer = 1 To GuidesNumberOfRows
                            ypoint = MarginRectF.Y + row * RowSpacing
                            i += 1
                            Page.PageGuidesXY(i) = ypoint * SizeMMToPixel.Width
                        Next
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Covers the drawing with copies of the background image, or just clears it to the page color
    ''' when BackgroundImageVisible is "No".
    ''' </summary>
    Public Sub DrawTiledImages(ByRef g As System.Drawing.Graphics)
        If Page.BackgroundImageVisible = "No" Then
            g.Clear(Page.Color)
            Exit Sub
        End If
        Dim mImage As System.Drawing.Image
        Dim ImageSizeMM As Rectangle
        Dim NmbOfImagesX As Integer
        Dim NmbOfImagesY As Integer
        ' With no path set, the image shown in the page-format form is used and is not disposed
        ' here. With a path, the file is loaded and that image is disposed at the end.
        Select Case Page.BackgroundImagePath
            Case ""
                mImage = frmPageFormat.picBackgroundImage.BackgroundImage
            Case Else
                mImage = System.Drawing.Image.FromFile(Page.BackgroundImagePath)
        End Select
        ' The pixel size is converted to millimetres and stored in an integer Rectangle, so the
        ' tile size is rounded to whole units.
        ImageSizeMM.Width = mImage.Width * SizePixelToMM.Height
        ImageSizeMM.Height = mImage.Height * SizePixelToMM.Width

        '  pbDraw pbDraw(0) verwenden um BildGröße zu bestimmen
        NmbOfImagesY = pbDraw(0).Height / ImageSizeMM.Height
        NmbOfImagesX = pbDraw(0).Width / ImageSizeMM.Width
        ' The loops include their upper counts, which adds one extra row and column. Each tile is
        ' shifted back by its index, so neighbouring tiles overlap by one unit: a width of 30 puts
        ' column 2 at 60 - 2 = 58.
        For row As Integer = 0 To NmbOfImagesY
            For col As Integer = 0 To NmbOfImagesX
                ImageSizeMM.X = col * ImageSizeMM.Width - col
                ImageSizeMM.Y = row * ImageSizeMM.Height - row
                g.DrawImage(mImage, ImageSizeMM)
            Next
        Next
        If Page.BackgroundImagePath <> "" Then mImage.Dispose()
    End Sub

    Public Sub DrawPageCounterToScreen(ByVal g As Graphics, ByVal LeftRightPage As Integer)
        ' Draws the page number for the visible page. LeftRightPage is 0 for the left page and 1
        ' for the right page of a spread, and it is added to the user page number. Nothing is
        ' drawn when the counter is off (State -1) or when reserved first pages exist and the
        ' current page is one of them.
        If PageCounter.State = -1 Then Exit Sub
        If Page.NumberOfFirstPages <> 0 Then
            If isFirstPage(iArrPagesPointer) Then Exit Sub
        End If
        Dim pagecounteroutput As String = ""
        Dim FontStyle As FontStyle = getFontstyle(PageCounter.FontStyle)
        Dim FontPageCounter As New Font(PageCounter.FontName, PageCounter.FontSize, FontStyle)
        Dim UserPageNumber As Integer = getUserPageNumberFromArrPagesPointer(iArrPagesPointer) + LeftRightPage
        ' Called before FormatLeft and FormatRight are read, so the prefix and suffix around the
        ' number are built after it has run.
        frmVisualGlyph.CalculatePageCounterFormat()
        pagecounteroutput = PageCounter.FormatLeft & UserPageNumber & PageCounter.FormatRight
        Dim PageCounterPoint As PointF
        Select Case PageCounter.Alignment
            Case "Left"
                PageCounterPoint = New PointF(PageCounter.rectPageCounterLeft.X, PageCounter.rectPageCounterLeft.Y)
            Case "Middle"
                PageCounterPoint = New PointF(PageCounter.rectPageCounterMiddle.X, PageCounter.rectPageCounterMiddle.Y)
            Case "Right"
                PageCounterPoint = New PointF(PageCounter.rectPageCounterRight.X, PageCounter.rectPageCounterRight.Y)
            ' On single pages, Alternate puts even numbers at the left position and odd numbers at
            ' the right, so page 7 goes right; on double pages the side of the spread decides. An
            ' alignment that matches none of the cases leaves the point at 0,0.
            Case "Alternate"
                If Page.DoublePage = False Then
                    Select Case UserPageNumber Mod 2
                        Case 0
                            PageCounterPoint = New PointF(PageCounter.rectPageCounterLeft.X, PageCounter.rectPageCounterLeft.Y)
                        Case 1
                            PageCounterPoint = New PointF(PageCounter.rectPageCounterRight.X, PageCounter.rectPageCounterRight.Y)
                    End Select
                Else : If Page.DoublePage = True Then
                        Select Case LeftRightPage
                            Case 0
                                PageCounterPoint = New PointF(PageCounter.rectPageCounterLeft.X, PageCounter.rectPageCounterLeft.Y)
                            Case 1
                                pagecounteroutput = PageCounter.FormatLeft & UserPageNumber & PageCounter.FormatRight
                                PageCounterPoint = New PointF(PageCounter.rectPageCounterRight.X, PageCounter.rectPageCounterRight.Y)
                        End Select
                    End If
                End If
        End Select
        g.DrawString(pagecounteroutput, FontPageCounter, Brushes.Black, PageCounterPoint)
        FontPageCounter.Dispose()
    End Sub

    ''' <summary>
    ''' Printer counterpart of DrawPageCounterToScreen. It skips the State and first-page checks,
    ''' works out the position in pixels, and converts it to millimetres just before drawing.
    ''' </summary>
    Public Sub DrawPageCounterToPrinter(ByVal g As Graphics, ByVal arrPagesPointer As Integer, ByVal LeftRightPage As Integer)
        Dim pagecounteroutput As String = ""
        Dim UserPageNumber As Integer = getUserPageNumberFromArrPagesPointer(arrPagesPointer)
        frmVisualGlyph.CalculatePageCounterFormat()
        pagecounteroutput = PageCounter.FormatLeft & (UserPageNumber + LeftRightPage) & PageCounter.FormatRight
        Dim FontStyle As FontStyle = getFontstyle(PageCounter.FontStyle)
        Dim FontPageCounter As New Font(PageCounter.FontName, PageCounter.FontSize, FontStyle)

        Dim PageCounterPoint As PointF
        Dim rect As RectangleF

        Dim MarginRight As Single
        Select Case PageCounter.Alignment
            Case "Left"
                PageCounterPoint = New PointF(PageCounter.rectPageCounterLeft.X, PageCounter.rectPageCounterLeft.Y)
            Case "Middle"
                PageCounterPoint = New PointF(PageCounter.rectPageCounterMiddle.X, PageCounter.rectPageCounterMiddle.Y)
            Case "Right"
                PageCounterPoint = New PointF(PageCounter.rectPageCounterRight.X, PageCounter.rectPageCounterRight.Y)
            Case "Alternate"
                If Page.DoublePage = False Then
                    ' Parity here uses UserPageNumber without LeftRightPage added.
                    Select Case UserPageNumber Mod 2
                        Case 0
                            PageCounterPoint = New PointF(PageCounter.rectPageCounterLeft.X, PageCounter.rectPageCounterLeft.Y)
                        Case 1
                            PageCounterPoint = New PointF(PageCounter.rectPageCounterRight.X, PageCounter.rectPageCounterRight.Y)
                    End Select
                Else : If Page.DoublePage = True Then
                        Select Case LeftRightPage
                            Case 0
                                PageCounterPoint = New PointF(PageCounter.rectPageCounterLeft.X, PageCounter.rectPageCounterLeft.Y)
                            Case 1
                                ' The right page of a spread is right-aligned to the right margin.
                                ' MarginRight is the point 1 mm inside the margin, converted to
                                ' pixels; the measured text width is subtracted and one pixel
                                ' added back. Example: a page width of 210 and a right margin of
                                ' 20 put the edge at 189 mm before scaling by SizeMMToPixel.Width.
                                pagecounteroutput = PageCounter.FormatLeft & (UserPageNumber + 1) & PageCounter.FormatRight
                                rect = getPageCounterSize(pagecounteroutput, FontPageCounter)
                                MarginRight = (PageSizeMM.Width - Page.MarginRightMM - 1) * SizeMMToPixel.Width
                                PageCounterPoint = New PointF(MarginRight - rect.Width + 1, PageCounter.rectPageCounterRight.Y)
                        End Select
                    End If
                End If
        End Select

        ' The pixel point is scaled by SizePixelToMM, so the text is drawn at millimetre
        ' coordinates.
        PageCounterPoint.X = PageCounterPoint.X * SizePixelToMM.Width
        PageCounterPoint.Y = PageCounterPoint.Y * SizePixelToMM.Height
        g.DrawString(pagecounteroutput, FontPageCounter, Brushes.Black, PageCounterPoint)
        FontPageCounter.Dispose()
    End Sub

End Module
