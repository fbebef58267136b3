' DrawOneObject draws one stored drawing object onto a Graphics, either for the screen or for the
' printer, and chooses its drawing by OneObject.Type. It first builds a pen from the border
' colour, line width and dash style, and picks a font name. Each Type branch then draws its own
' kind of object: a font glyph as text, as a filled or outlined path, or as selected contours;
' bitmaps; vector glyphs; charts; text; formatted text; hatch fills; lines with arrows; guides;
' curves; and polylines. The remaining shapes are filled through DrawShapeObject with a brush
' chosen by ActiveBrush. Glyph branches place a sign by stacking transforms around the centre of
' its BlackBox. They share module state such as Contours, BitmapImage, BitmapGlyph, Rubric,
' Destroyed and the pixel/millimetre size factors. Option Compare Text makes every string test
' below, such as "Printer", "True", "Yes" or "LR", case-insensitive.
Option Compare Text

Imports System.Math
Imports System.Drawing.Drawing2D

Partial Module modVisualGlyph

  ''' <summary>
  ''' OneObject is passed ByRef, so the zero-size guards in the 602 and 502 branches write their
  ''' width or height of 1 back into the caller's object. Only ScreenOrPrinter = "Printer" turns on
  ''' the unit scaling. Only "Screen" turns on the minimum-size check for text. Any other value is
  ''' treated like the screen for scaling but skips that check.
  ''' </summary>
  Public Sub DrawOneObject(ByVal g As Graphics, ByRef OneObject As structObjects, _
  ByVal ScreenOrPrinter As String)

    ' Zeichnet ein Objekt unter Berücksichtigung der Objekteigenschaften
    ' (oBlackBox).
    ' OneObject = Zeichenobjekt.
    ' ScreenOrPrinter = "Screen"|"Printer".
    ' Der PageUnit dient zur Unterscheidung von allgemeinen Grafikobjekten
    ' und Glyphobjekten.

    Dim myPathGradientBrush As PathGradientBrush = Nothing
    Dim Polyline() As String, _
    FillColor As Color, _
    FileName As String, _
    ObjectColor As Color, _
    PathCenterColor As Color, _
    GradientModeNr As Short, _
    GradientEndColor As Color, _
    myFont As Font, _
    fontFName As String, _
    GlyphColor As Color, _
    SignSize As Single, _
    lineweightF As Single, _
    CenterColorValue As Integer, _
    ColorValues() As Integer, _
    EndColorValue As Integer, _
    BrushImage As Image, _
    StartColorValue As Integer, _
    HatchBrush As HatchBrush, _
    myLinearGradientBrush As LinearGradientBrush, _
    MyPen As Pen, _
    MyBrush As SolidBrush, _
    myTextureBrush As TextureBrush, _
    MyColors(3) As Color

    ' Holds the four surround colour values read for a path gradient, one for each corner of the
    ' rectangle path.
    ColorValues = New Integer(3) {}

    ' FromArgb(Integer) unpacks a packed ARGB value with alpha in the top byte. For example,
    ' &HFF0000FF is opaque blue, and a value whose top byte is 0 gives an invisible pen.
    ObjectColor = Color.FromArgb(OneObject.BorderColor)
    MyPen = New Pen(ObjectColor)
    ' With Center alignment, the stroke straddles the outline, half inside and half outside it.
    ' The fill-after-outline order in the glyph branches relies on this.
    MyPen.Alignment = System.Drawing.Drawing2D.PenAlignment.Center
    MyPen.Width = OneObject.LineWidth
    Dim DashStyle As Integer = OneObject.DashStyle
    ' The stored dash style number is used as a key into vgDashStyles to get the pen's dash
    ' pattern.
    MyPen.DashStyle = vgDashStyles(DashStyle)

    ' The first two characters of Text3 tag where the font comes from. When they equal
    ' vgComputerFont, the font name is stored directly in Text2. Otherwise, iFontName picks an
    ' entry of the shared arrFontNames table.
    Dim FontSource As String = Mid(OneObject.Text3, 1, 2)
    If FontSource = vgComputerFont Then
      fontFName = OneObject.Text2
    Else
      fontFName = arrFontNames(OneObject.iFontName).FontName
    End If

    ' Branches that never return fall through to End Select. Several branches under Case Else
    ' return early so that they skip the brush fill at the end.
    Select Case OneObject.Type
      Case 1

        ' This Font constructor measures FontSize in points. The glyph is drawn as a single
        ' character from its code in Glyph.
        myFont = New Font(fontFName, OneObject.FontSize, getFontStyleFromFontName(fontFName))
        MyBrush = New SolidBrush(ObjectColor)
        ' Each sign is drawn at 0,0 of a transform that moves it: libgdiplus takes a text position
        ' as pixels under the printer's PageUnit = Millimeter but applies the transform right.
        If OneObject.Angle = 0 Then
          If OneObject.Mirror = False Then
            ' With no angle and no mirror, the origin is moved to GlyphPosition and the sign is
            ' drawn at the new 0,0.
            g.TranslateTransform(OneObject.GlyphPosition.X, OneObject.GlyphPosition.Y)
            g.DrawString(ChrW(OneObject.Glyph), myFont, MyBrush, 0, 0)
          Else
            If OneObject.Mirror = True Then
              ' The shift of 2*BlackBox.X + BlackBox.Width makes the flip happen in place. For
              ' example, with GlyphPosition.X = 100, BlackBox.X = 5 and BlackBox.Width = 20, the
              ' origin moves to 130. Local x 5 maps to 125 and local x 25 maps to 105. That is the
              ' same span, 105..125, that the unmirrored ink covers, now reversed.
              g.TranslateTransform(OneObject.GlyphPosition.X + 2 * OneObject.BlackBox.X + OneObject.BlackBox.Width, OneObject.GlyphPosition.Y)
              g.ScaleTransform(-1, 1) 'mirror horizontally
              g.DrawString(ChrW(OneObject.Glyph), myFont, MyBrush, 0, 0)
            End If
          End If
        ElseIf OneObject.Angle <> 0 Then
          If OneObject.Mirror = False Then
            ' The origin is moved to the centre of the ink box, the axes are rotated, and then
            ' everything is moved back by the centre offset. The sign therefore turns about its
            ' own ink centre rather than about GlyphPosition. For example, BlackBox.X = 5 and
            ' BlackBox.Width = 20 give a pivot 15 units right of GlyphPosition.X.
            g.TranslateTransform(OneObject.GlyphPosition.X + OneObject.BlackBox.X + OneObject.BlackBox.Width / 2, OneObject.GlyphPosition.Y + OneObject.BlackBox.Y + OneObject.BlackBox.Height / 2) 'translate x axis to center
            g.RotateTransform(OneObject.Angle)
            g.TranslateTransform(-OneObject.BlackBox.X - OneObject.BlackBox.Width / 2, -OneObject.BlackBox.Y - OneObject.BlackBox.Height / 2)
            g.DrawString(ChrW(OneObject.Glyph), myFont, MyBrush, 0, 0)
          Else
            If OneObject.Mirror = True Then
              g.TranslateTransform(OneObject.GlyphPosition.X + OneObject.BlackBox.X + OneObject.BlackBox.Width / 2, OneObject.GlyphPosition.Y + OneObject.BlackBox.Y + OneObject.BlackBox.Height / 2) 'translate x axis to center
              ' Graphics transform calls prepend, so a point is first moved back, then rotated,
              ' then mirrored. Mirroring after rotating makes the sign appear turned by -Angle
              ' compared with the unmirrored case.
              g.ScaleTransform(-1, 1) 'mirror horizontally
              g.RotateTransform(OneObject.Angle)
              g.TranslateTransform(-OneObject.BlackBox.X - OneObject.BlackBox.Width / 2, -OneObject.BlackBox.Y - OneObject.BlackBox.Height / 2)
              g.DrawString(ChrW(OneObject.Glyph), myFont, MyBrush, 0, 0)
            End If
          End If
        End If
        ' This clears the whole world transform so that the next object starts from identity. Any
        ' transform the caller set is dropped too, while PageUnit and PageScale are kept.
        g.ResetTransform()

      ' This draws the glyph as a closed path that is stroked with the pen and then filled. Pen
      ' and brush both use the border colour.
      Case 2

        ' **********************************************************************************************
        '  neuer eigener Code um vector glyph zu generieren als solide path geschlossenes Objekt,
        '  erfasst alle enthaltenen Konturen einschl Schrift, Innenlinien und Bounding Outside Contours
        ' **********************************************************************************************
        Dim gpPath As New Drawing2D.GraphicsPath
        ' 4/3 is 96/72. It turns the point size into pixels at 96 dpi, which is the unit AddString
        ' expects for emSize here. For example, 12 pt becomes 16.
        Dim resizeCorFak As Single = 4 / 3
        Dim dfontSize As Single = OneObject.FontSize * resizeCorFak
        MyBrush = New SolidBrush(ObjectColor)  ' vectgorGlyph wird mit LineColor gezeichnet

        ' The printer works in millimetres, so the pixel size is scaled again by
        ' SizePixelToMM.Width.
        If ScreenOrPrinter = "Printer" Then
          dfontSize *= SizePixelToMM.Width
        End If
        ' Here myFont only supplies the FontFamily. The size reaches AddString separately as
        ' dfontSize.
        myFont = New Font(fontFName, dfontSize, getFontStyleFromFontName(fontFName))
        gpPath.StartFigure()
        If OneObject.Angle = 0 Then
          If OneObject.Mirror = False Then
            ' With no transform involved, the path is built directly at GlyphPosition.
            gpPath.AddString(ChrW(OneObject.Glyph), myFont.FontFamily, getFontStyleFromFontName(fontFName), _
                             dfontSize, New PointF(OneObject.GlyphPosition.X, OneObject.GlyphPosition.Y), _
                             StringFormat.GenericDefault)
          Else
            If OneObject.Mirror = True Then

              g.TranslateTransform(OneObject.GlyphPosition.X + 2 * OneObject.BlackBox.X + OneObject.BlackBox.Width, OneObject.GlyphPosition.Y)
              g.ScaleTransform(-1, 1) 'mirror horizontally

              ' The path is built at 0,0 so that the mirror transform above places it, as in the
              ' text branch.
              gpPath.AddString(ChrW(OneObject.Glyph), myFont.FontFamily, FontStyle.Regular, dfontSize, _
                               New Point(0, 0), StringFormat.GenericDefault)
            End If
          End If
          ' The stroke is drawn first and the fill second. The fill covers the inner half of the
          ' centred stroke, so the outline only adds half a LineWidth of weight outside the glyph
          ' edge.
          g.DrawPath(MyPen, gpPath)
          g.FillPath(MyBrush, gpPath)
          ' Emptying the path is needed because gpPath is built afresh for each branch and is not
          ' reused afterwards.
          gpPath.Reset()
        ElseIf OneObject.Angle <> 0 Then
          If OneObject.Mirror = False Then
            ' The path is built at minus the ink-centre offset, so the transform origin sits at
            ' the glyph's centre and the rotation pivots there.
            g.TranslateTransform(OneObject.GlyphPosition.X + OneObject.BlackBox.X + OneObject.BlackBox.Width / 2, OneObject.GlyphPosition.Y + OneObject.BlackBox.Y + OneObject.BlackBox.Height / 2) 'translate x axis to center
            g.RotateTransform(OneObject.Angle)
            gpPath.AddString(ChrW(OneObject.Glyph), myFont.FontFamily, FontStyle.Regular, dfontSize, _
            New PointF(-OneObject.BlackBox.X - OneObject.BlackBox.Width / 2, -OneObject.BlackBox.Y - OneObject.BlackBox.Height / 2), _
            StringFormat.GenericDefault)
            ' As in the unrotated case, the outline comes before the fill so that the fill hides
            ' the inner half of the stroke.
            g.DrawPath(MyPen, gpPath)
            g.FillPath(MyBrush, gpPath)
            gpPath.Reset()

          Else
            If OneObject.Mirror = True Then

              g.TranslateTransform(OneObject.GlyphPosition.X + OneObject.BlackBox.X + OneObject.BlackBox.Width / 2, OneObject.GlyphPosition.Y + OneObject.BlackBox.Y + OneObject.BlackBox.Height / 2) 'translate x axis to center
              g.ScaleTransform(-1, 1) 'mirror horizontally
              g.RotateTransform(OneObject.Angle)

              gpPath.AddString(ChrW(OneObject.Glyph), myFont.FontFamily, getFontStyleFromFontName(fontFName), _
              dfontSize, New PointF(-OneObject.BlackBox.X - OneObject.BlackBox.Width / 2, -OneObject.BlackBox.Y - OneObject.BlackBox.Height / 2), _
              StringFormat.GenericDefault)
              g.DrawPath(MyPen, gpPath)
              g.FillPath(MyBrush, gpPath)
              gpPath.Reset()
            End If
          End If
        End If

      ' This uses the same sizing and placement as the filled path branch above, but only DrawPath
      ' is called. The glyph therefore appears as a hollow outline in the pen's colour, width and
      ' dash style.
      Case 3

        ' ------------------------- eigener Code um vector glyph zu generieren als solide path 
        ' geschlossenes Objekt, erfasst alle enthaltenen Konturen einschl Schrift, Innenlinien
        ' und Bounding Outside Contours
        ' **********************************************************************************************
        Dim gpPath As New Drawing2D.GraphicsPath

        Dim resizeCorFak As Single = 4 / 3
        Dim dfontSize As Single = OneObject.FontSize * resizeCorFak

        If ScreenOrPrinter = "Printer" Then
          dfontSize *= SizePixelToMM.Width
        End If
        myFont = New Font(fontFName, dfontSize, getFontStyleFromFontName(fontFName))
        gpPath.StartFigure()

        If OneObject.Angle = 0 Then
          If OneObject.Mirror = False Then
            gpPath.AddString(ChrW(OneObject.Glyph), myFont.FontFamily, getFontStyleFromFontName(fontFName), _
                             dfontSize, New PointF(OneObject.GlyphPosition.X, OneObject.GlyphPosition.Y), _
                             StringFormat.GenericDefault)
          Else
            If OneObject.Mirror = True Then

              g.TranslateTransform(OneObject.GlyphPosition.X + 2 * OneObject.BlackBox.X + OneObject.BlackBox.Width, OneObject.GlyphPosition.Y)
              g.ScaleTransform(-1, 1) 'mirror horizontally

              ' A style argument of 0 is FontStyle.Regular.
              gpPath.AddString(ChrW(OneObject.Glyph), myFont.FontFamily, 0, dfontSize, New Point(0, 0), StringFormat.GenericDefault)
            End If
          End If
          g.DrawPath(MyPen, gpPath)
          gpPath.Reset()
        ElseIf OneObject.Angle <> 0 Then
          If OneObject.Mirror = False Then
            g.TranslateTransform(OneObject.GlyphPosition.X + OneObject.BlackBox.X + OneObject.BlackBox.Width / 2, OneObject.GlyphPosition.Y + OneObject.BlackBox.Y + OneObject.BlackBox.Height / 2) 'translate x axis to center
            g.RotateTransform(OneObject.Angle)
            gpPath.AddString(ChrW(OneObject.Glyph), myFont.FontFamily, getFontStyleFromFontName(fontFName), dfontSize, _
            New PointF(-OneObject.BlackBox.X - OneObject.BlackBox.Width / 2, -OneObject.BlackBox.Y - OneObject.BlackBox.Height / 2), _
            StringFormat.GenericDefault)
            ' Only the stroke is drawn. There is no FillPath in this branch.
            g.DrawPath(MyPen, gpPath)
            gpPath.Reset()

          Else
            If OneObject.Mirror = True Then

              g.TranslateTransform(OneObject.GlyphPosition.X + OneObject.BlackBox.X + OneObject.BlackBox.Width / 2, OneObject.GlyphPosition.Y + OneObject.BlackBox.Y + OneObject.BlackBox.Height / 2) 'translate x axis to center
              g.ScaleTransform(-1, 1) 'mirror horizontally
              g.RotateTransform(OneObject.Angle)

              gpPath.AddString(ChrW(OneObject.Glyph), myFont.FontFamily, 0, _
              dfontSize, New PointF(-OneObject.BlackBox.X - OneObject.BlackBox.Width / 2, -OneObject.BlackBox.Y - OneObject.BlackBox.Height / 2), _
              StringFormat.GenericDefault)
              g.DrawPath(MyPen, gpPath)
              gpPath.Reset()
            End If
          End If
        End If

      ' This turns the glyph into contours and paints only the contours named by Text1.
      Case 4

        Dim resizeCorFak As Single = 4 / 3
        ' A first font is built from FontSize. Its Size is then scaled by 4/3, and by
        ' SizePixelToMM.Width on the printer, and the font is rebuilt at that size.
        myFont = New Font(fontFName, OneObject.FontSize, getFontStyleFromFontName(fontFName))
        Dim dfontSize As Single = myFont.Size * resizeCorFak
        If ScreenOrPrinter = "Printer" Then
          dfontSize *= SizePixelToMM.Width
          ' On the printer the pen width is scaled by the same factor as the font, so that stroke
          ' and glyph keep their proportions in millimetres.
          MyPen.Width = MyPen.Width * SizePixelToMM.Width
        End If
        myFont = New Font(fontFName, dfontSize, getFontStyleFromFontName(fontFName))

        ' Contours is cleared here. FillSelectedContours then reads it right after
        ' FontSignToVectorGraphic, so these calls must stay in this order.
        Contours = Nothing
        MyBrush = New SolidBrush(ObjectColor)
        If OneObject.Angle = 0 Then
          If OneObject.Mirror = False Then
            FontSignToVectorGraphic(myFont, ChrW(OneObject.Glyph), New PointF(OneObject.GlyphPosition.X, OneObject.GlyphPosition.Y), False, 0, 0)
            FillSelectedContours(g, Contours, OneObject.Text1, MyBrush)
          Else
            If OneObject.Mirror = True Then
              ' For the mirrored, unrotated case, the contours are made at 0,0. The same in-place
              ' flip transform as in the text branch then positions them.
              FontSignToVectorGraphic(myFont, ChrW(OneObject.Glyph), New PointF(0, 0), False, 0, 0)
              g.TranslateTransform(OneObject.GlyphPosition.X + 2 * OneObject.BlackBox.X + OneObject.BlackBox.Width, OneObject.GlyphPosition.Y)
              g.ScaleTransform(-1, 1)
              FillSelectedContours(g, Contours, OneObject.Text1, MyBrush)
              ' Only this Case 4 path resets the transform itself before leaving the branch.
              g.ResetTransform()
            End If
          End If
        ElseIf OneObject.Angle <> 0 Then
          If OneObject.Mirror = False Then
            ' The contours are made at minus the ink-centre offset, so the rotation set just after
            ' pivots about the glyph's centre.
            FontSignToVectorGraphic(myFont, ChrW(OneObject.Glyph), New PointF(-OneObject.BlackBox.X - OneObject.BlackBox.Width / 2, _
            -OneObject.BlackBox.Y - OneObject.BlackBox.Height / 2), False, 0, 0)
            g.TranslateTransform(OneObject.GlyphPosition.X + OneObject.BlackBox.X + OneObject.BlackBox.Width / 2, OneObject.GlyphPosition.Y + OneObject.BlackBox.Y + OneObject.BlackBox.Height / 2)
            g.RotateTransform(OneObject.Angle)
            FillSelectedContours(g, Contours, OneObject.Text1, MyBrush)
          Else
            If OneObject.Mirror = True Then
              FontSignToVectorGraphic(myFont, ChrW(OneObject.Glyph), New PointF(-OneObject.BlackBox.X - OneObject.BlackBox.Width / 2, _
              -OneObject.BlackBox.Y - OneObject.BlackBox.Height / 2), False, 0, 0)
              g.TranslateTransform(OneObject.GlyphPosition.X + OneObject.BlackBox.X + OneObject.BlackBox.Width / 2, _
              OneObject.GlyphPosition.Y + OneObject.BlackBox.Y + OneObject.BlackBox.Height / 2)
              g.ScaleTransform(-1, 1)
              g.RotateTransform(OneObject.Angle)
              FillSelectedContours(g, Contours, OneObject.Text1, MyBrush)
            End If
          End If
        End If
      ' This draws a picture file stretched into BlackBox, with its opacity taken from Text3.
      ' Text3 must hold at least two comma-separated parts: a transparency flag and a percentage.
      Case 601

        Dim ColorMatrix As New Imaging.ColorMatrix
        Dim ImageAttributes As New Imaging.ImageAttributes
        Dim arrParams As String()

        arrParams = OneObject.Text3.Split(",")
        ' The percentage becomes an alpha factor. For example, "Yes,50" gives 0.5, so the image is
        ' drawn at half opacity, while 100 leaves it opaque.
        Dim ScaleTransparency As Single = CSng(arrParams(1)) / 100
        Dim TransparentColor As String = arrParams(0)
        ' Ones on the diagonal leave red, green and blue unchanged. Matrix33 scales alpha, and
        ' Matrix44 is the homogeneous term of the 5×5 matrix.
        ColorMatrix.Matrix00 = 1
        ColorMatrix.Matrix11 = 1
        ColorMatrix.Matrix22 = 1
        ColorMatrix.Matrix33 = ScaleTransparency
        ColorMatrix.Matrix44 = 1
        ImageAttributes.SetColorMatrix(ColorMatrix)

        ' Eine Möglichkeit, dass eine Bilddatei fehlt, ist, dass ein Objekt oder
        ' die ganze Seite von einem anderen Benutzer kopiert worden ist.
        ' Die Alternative wäre, nur die Hyperlinks zu kopieren.
        ' 1999.11.24:

        ' 2001.04.22: Die Transparenz wird im String Text3
        ' des Bildes festgelegt (Vorher wurde sie begleitend
        ' als GROUND_TRANSPARENCY in den PDI gespeichert).
        If ReadBitmapImage(OneObject.Text2) = False Then
          ' When ReadBitmapImage reports failure, an error rectangle takes the picture's place in
          ' BlackBox.
          DrawErrorRectangle(g, OneObject.BlackBox)
        Else
          If TransparentColor = "Yes" Then
            ' This changes the loaded BitmapImage.Bitmap itself, not a copy.
            BitmapImage.Bitmap.MakeTransparent()
          End If
          ' The whole source bitmap, given in pixels, is scaled into BlackBox after RectFtoRect
          ' turns it into an integer rectangle. ImageAttributes applies the alpha factor while
          ' drawing.
          g.DrawImage(BitmapImage.Bitmap, RectFtoRect(OneObject.BlackBox), 0, 0, BitmapImage.BitmapSize.Width, BitmapImage.BitmapSize.Height, GraphicsUnit.Pixel, ImageAttributes)
        End If
      ' This draws a bitmap glyph from the bitmap folder stretched into BoundingRectangle, made
      ' transparent when Text3 is "True".
      Case 602
        Dim newBitmap As Bitmap
        ' Zero sizes are raised to 1 before drawing, and the change reaches the caller through
        ' ByRef.
        If OneObject.BoundingRectangle.Width = 0 Then
          OneObject.BoundingRectangle.Width = 1
        End If
        If OneObject.BoundingRectangle.Height = 0 Then
          OneObject.BoundingRectangle.Height = 1
        End If
        FileName = UserFilePathes.PathBitmaps & "\" & OneObject.Text2
        ' ReadBitmapFromFile reads into BitmapGlyph, the glyph Draw Bitmap places next; it is
        ' given back after drawing.
        Dim CurrentBitmapGlyph As structBitmapGlyph = BitmapGlyph
        ' Both the failure path and the success path end at the restore of BitmapGlyph below.
        If ReadBitmapFromFile(OneObject.Text2) = False Then
          DrawErrorRectangle(g, OneObject.BoundingRectangle)
        Else
          If IsNothing(BitmapGlyph.Bitmap) = False Then
            ' A copy of the bitmap read is drawn, so MakeTransparent leaves that one as it is;
            ' the copy is disposed right after drawing.
            newBitmap = New Bitmap(BitmapGlyph.Bitmap)
            If OneObject.Text3 = "True" Then
              newBitmap.MakeTransparent()
            End If
            ' The copy is stretched into the bounding rectangle.
            g.DrawImage(newBitmap, OneObject.BoundingRectangle)
            newBitmap.Dispose()
          Else
            DrawErrorRectangle(g, OneObject.BoundingRectangle)
          End If
        End If
        ' The saved BitmapGlyph is put back whatever happened above.
        BitmapGlyph = CurrentBitmapGlyph
      ' Text2 holds the vector glyph id. getVectorGlyphPointer gives -1 when there is no match,
      ' and that case draws an error rectangle and leaves the method.
      Case 603
        Dim iVectorGlyphPointer As Integer = getVectorGlyphPointer(OneObject.Text2)

        Select Case iVectorGlyphPointer
          Case -1 'not found or id=""
            DrawErrorRectangle(g, OneObject.BoundingRectangle)
            Return
          Case Else
            Dim VectorGlyphString As String = VectorGlyph(iVectorGlyphPointer).VectorGlyphString
            Select Case VectorGlyphString
              Case Nothing
                DrawErrorRectangle(g, OneObject.BoundingRectangle)
                Return
              Case ""
                g.DrawRectangle(MyPen, RectFtoRect(OneObject.BoundingRectangle))
                Return
              Case Else
                ' Text1 holds the glyph's original size as "width,height". For example, "200,100"
                ' makes rectOrig 0,0,200,100.
                Dim arOrigSize() As String = OneObject.Text1.Split(",")
                Dim rectOrig As New RectangleF(0, 0, CSng(arOrigSize(0)), CSng(arOrigSize(1)))
                Dim glyphContours() As structContour = getContoursFromVectorGlyphString(VectorGlyphString)
                ' The settings carry both the original rectangle and the destination rectangle, so
                ' DrawOrFillVectorGlyphContours can map the contours from one to the other. The
                ' object's FontStyle field carries the fill/outline choice, and Text3 carries the
                ' glyph colour.
                Dim SettingsVectorGlyph As structContourProperties
                SettingsVectorGlyph.FillOutLine = OneObject.FontStyle
                SettingsVectorGlyph.LineWidth = OneObject.LineWidth
                SettingsVectorGlyph.Mirror = OneObject.Mirror
                SettingsVectorGlyph.GlyphColor = OneObject.Text3
                SettingsVectorGlyph.OriginalBoundingRect = rectOrig
                SettingsVectorGlyph.DestinationBoundingRect = OneObject.BoundingRectangle
                DrawOrFillVectorGlyphContours(g, glyphContours, SettingsVectorGlyph)

            End Select
        End Select

      ' This draws a chart from comma-separated lists that are paired by index. Text2 holds packed
      ' ARGB colours and Text3 holds integer percentages. For example, Text2 "-65536,-16776961"
      ' with Text3 "60,40" gives opaque red at 60 and opaque blue at 40. Text3 needs at least as
      ' many entries as Text2.
      Case 502
        Dim chart As structChart
        Dim ArrColors() As String = Split(OneObject.Text2, ",", , CompareMethod.Text)
        Dim ArrPercents() As String = Split(OneObject.Text3, ",", , CompareMethod.Text)
        Dim DimSize As Integer = ArrColors.Length
        ' Both arrays are sized from the number of colours.
        ReDim chart.Colors(DimSize - 1)
        ReDim chart.Percent(DimSize - 1)
        For i As Integer = 0 To ArrColors.Length - 1
          chart.Colors(i) = Color.FromArgb(CInt(ArrColors(i)))
          chart.Percent(i) = CInt(ArrPercents(i))
        Next
        ' Ist die Breite = 0, ist die Division eine Fehlermeldung.
        If OneObject.BoundingRectangle.Width = 0 Then
          OneObject.BoundingRectangle.Width = 1
        End If
        If OneObject.BoundingRectangle.Height = 0 Then
          OneObject.BoundingRectangle.Height = 1
        End If
        ' The rectangle is copied only after the zero-size guards have run, so DrawChart always
        ' gets a width and height of at least 1.
        chart.BoundingRectangle = OneObject.BoundingRectangle
        DrawChart(g, chart, ScreenOrPrinter, OneObject.LineWidth)
      Case 500
        ' The argument order is Text1, Text3, Text2.
        DrawTextEffects(g, OneObject.Text1, OneObject.Text3, OneObject.Text2, OneObject.BoundingRectangle)

      ' This draws plain text from Text1 with the font named in Text2, the size given explicitly
      ' in points, and the style decoded from the FontStyle number.
      Case 100
        Dim StringFormat As New StringFormat
        fontFName = OneObject.Text2
        Dim Fntstyle As FontStyle = getFontstyle(OneObject.FontStyle)

        myFont = New Font(fontFName, OneObject.FontSize, Fntstyle, GraphicsUnit.Point)
        MyBrush = New SolidBrush(ObjectColor)
        Dim BlackBox As RectangleF = OneObject.BlackBox
        Dim Text As String = OneObject.Text1
        Dim Centered As String = OneObject.Text3
        Dim TextAngle As Short = OneObject.Angle
        ' libgdiplus lays out text drawn under the printer's PageUnit = Millimeter in screen pixels (the
        ' box's position and size) but applies the transform right: on the printer the box is drawn at
        ' 0,0 of a transform that moves it, sized in screen pixels (the unit it sizes the letters in).
        Dim BoxScale As Single = 1
        If ScreenOrPrinter = "Printer" Then BoxScale = SizeMMToPixel.Width
        ' On screen, a box narrower or shorter than SizeGripWidth leaves the method entirely
        ' without drawing anything.
        If ScreenOrPrinter = "Screen" Then
          If BlackBox.Width < SizeGripWidth Or _
             BlackBox.Height < SizeGripWidth Then
            Exit Sub
          End If
        End If
        If TextAngle = 0 Then
          ' Text3 = "True" centres the text both horizontally and vertically in the box.
          If Centered = "True" Then                    ' Zentrierter Text
            StringFormat.LineAlignment = StringAlignment.Center
            StringFormat.Alignment = StringAlignment.Center
          Else
            StringFormat.Alignment = StringAlignment.Near ' Standard.
          End If

          ' Unrotated text is placed in BoundingRectangle, while the rotation branch below pivots
          ' on BlackBox.
          BlackBox = OneObject.BoundingRectangle
          If OneObject.Mirror = False Then
            ' On the printer, the origin moves to the box corner and the box is redrawn at 0,0
            ' with its size scaled by BoxScale.
            If ScreenOrPrinter = "Printer" Then g.TranslateTransform(BlackBox.X, BlackBox.Y) : BlackBox = New RectangleF(0, 0, BlackBox.Width * BoxScale, BlackBox.Height * BoxScale)
            g.DrawString(Text, myFont, MyBrush, BlackBox, StringFormat)
          Else
            If OneObject.Mirror = True Then
              ' The origin moves to the box's right edge before the flip, so the local span
              ' 0..Width lands back on X..X+Width, reversed.
              g.TranslateTransform(BlackBox.X + BlackBox.Width, BlackBox.Y)
              g.ScaleTransform(-1, 1) 'mirror horizontally
              g.DrawString(Text, myFont, MyBrush, New RectangleF(0, 0, BlackBox.Width * BoxScale, BlackBox.Height * BoxScale))
            End If
          End If
        Else
          If TextAngle <> 0 Then
            ' RotateAt builds a rotation about the centre of BlackBox. Assigning it to g.Transform
            ' replaces the current transform instead of adding to it.
            Dim RotMatrix As New Drawing2D.Matrix
            If OneObject.Mirror = False Then
              RotMatrix.RotateAt(TextAngle, New PointF(BlackBox.X + BlackBox.Width / 2, BlackBox.Y + BlackBox.Height / 2), Drawing2D.MatrixOrder.Append)
              g.Transform = RotMatrix
              ' This translation is prepended, so it acts inside the rotated frame. The printer
              ' box at 0,0 is therefore still turned about the original centre.
              If ScreenOrPrinter = "Printer" Then g.TranslateTransform(BlackBox.X, BlackBox.Y) : BlackBox = New RectangleF(0, 0, BlackBox.Width * BoxScale, BlackBox.Height * BoxScale)
              g.DrawString(Text, myFont, MyBrush, New RectangleF(BlackBox.X, BlackBox.Y, BlackBox.Width, BlackBox.Height))
            Else
              If OneObject.Mirror = True Then
                RotMatrix.RotateAt(TextAngle, New PointF(BlackBox.X + BlackBox.Width / 2, BlackBox.Y + BlackBox.Height / 2), Drawing2D.MatrixOrder.Append)
                ' The rotation is set first, so the mirror below is kept and applied inside it.
                g.Transform = RotMatrix
                g.TranslateTransform(BlackBox.X + BlackBox.Width, BlackBox.Y)
                g.ScaleTransform(-1, 1) 'mirror horizontally
                g.DrawString(Text, myFont, MyBrush, New RectangleF(0, 0, BlackBox.Width * BoxScale, BlackBox.Height * BoxScale))
              End If
            End If
          End If
        End If
      ' This draws formatted text clipped to its bounding rectangle. The text string is turned
      ' into the shared text array first, taking the current PageUnit, and only then laid out and
      ' drawn. The clip is removed afterwards.
      Case 501
        ' 1999.05.21. Diese Version von interner Code-Formatierung wurde getestet aber
        ' die Version von 2 bis 5 Spitzen Pfeile kombiniert mit Linien, Kreise werden
        ' Ellipse sind vorläufig besser als Formatierungs Code.
        ' 2000.08.06: ClippingBound
        g.SetClip(OneObject.BoundingRectangle)
        ConvertTextstringToArray(OneObject.Text1, CInt(g.PageUnit))
        ' The cursor is switched off so that it is not drawn with the text.
        FormattedTextBackground.ShowCursor = False
        DrawAndFormatText(g, OneObject.BoundingRectangle)
        g.ResetClip()
      ' BlackBox starts as BoundingRectangle and is then replaced per type. Types 400, 401, 402
      ' and 204 do not return, so after drawing they go on to the ActiveBrush fill below. Every
      ' other listed type returns early.
      Case Else
        Dim BlackBox As RectangleF = OneObject.BoundingRectangle
        Select Case OneObject.Type
          ' With Rubric.Number = 0, the box is filled solidly in Rubric.Color. Any other number is
          ' used as a hatch style, drawn in black over a transparent background.
          Case 400
            ' --------------------------------------------------------
            ' 1997.01.31: ZB Negativ Fuellung Ausfuehrung. Die
            '             Fuellung traegt diesen Namen, weil
            '             Vordergrund und die Hintergrund Farben
            '             stimmen uebrein. Fuer das Zeichnen wird
            '             die Beschreibung der Schwarz-Weiss Fuel-
            '             lung benutzt, Aber Schwarz wird als
            '             Hintergrund Farbe gezeichnet und Weiss
            '             als Vordergrund. Folge, die Textfarbe
            '             beibhailte, nur die Hintergrundfarbe aen-
            '             ert. Der Grund, dies Art von Fuellung
            '             zu  Negativfuellung genannt wird.
            ' ********************************************************
            If Rubric.Number = 0 Then
              FillColor = Color.FromArgb(Rubric.Color)
              MyBrush = New SolidBrush(FillColor)
              g.FillRectangle(MyBrush, BlackBox)
            Else
              ObjectColor = Color.FromArgb(Rubric.Color)
              HatchBrush = New Drawing2D.HatchBrush(Rubric.Number, Color.Black, Color.Transparent)
              g.FillRectangle(HatchBrush, BlackBox)
            End If
            ' --------------------------------------------------------
          Case 401
            ' --------------------------------------------------------
            ' 1998.04.05: Text Color wird mit die Hatch color
            ' ausgefuehlt.
            ' ********************************************************
            If Destroyed.Number = 99 Then
              DrawDestroyed(g, BlackBox, Color.Black, ScreenOrPrinter)
            Else
              Dim TmpColor As Color
              TmpColor = Color.FromArgb(255, 0, 0, 0)
              ObjectColor = Color.FromArgb(Rubric.Color)
              HatchBrush = New Drawing2D.HatchBrush(Destroyed.Number, TmpColor, Color.Transparent)
              g.FillRectangle(HatchBrush, BlackBox)
            End If
            ' --------------------------------------------------------
          Case 402
            Dim TmpColor As Color
            ' This is the red counterpart of 401. NumberRed 99 selects DrawDestroyed in red, and
            ' any other value selects a red hatch style.
            If Destroyed.NumberRed = 99 Then
              DrawDestroyed(g, BlackBox, Color.Red, ScreenOrPrinter)
            Else
              TmpColor = Color.FromArgb(255, 255, 0, 0)
              ObjectColor = Color.FromArgb(Rubric.Color)
              HatchBrush = New Drawing2D.HatchBrush(Destroyed.NumberRed, TmpColor, Color.Transparent)
              g.FillRectangle(HatchBrush, BlackBox)
            End If
          ' This draws a horizontal line along the top edge of BlackBox, from its left corner to
          ' its right. Text1 is "type,length,width", and the type is "None", "L", "R" or "LR".
          Case 200
            ' --- Linie
            Polyline = OneObject.Text1.Split(",") ' Pfeilform.
            Dim LineEndType As String = Polyline(0)
            BlackBox = OneObject.BlackBox
            Dim p1 As PointF = New PointF(BlackBox.X, BlackBox.Y)
            Dim p2 As PointF = New PointF(BlackBox.X + BlackBox.Width, BlackBox.Y)
            ' Any end type other than "None" gives the line round caps.
            If LineEndType <> "None" Then
              ' 1999.06.12: StartCap / EndCap eingefuegt.
              MyPen.StartCap = Drawing2D.LineCap.Round    ' Pfeirform.
              MyPen.EndCap = Drawing2D.LineCap.Round      ' Pfeirform.
            End If

            g.DrawLine(MyPen, p1, p2)
            ' --- Pfeile
            If OneObject.Text1 <> "" Then
              lineweightF = Polyline(1) ' Pfeilenstrecken.
              SignSize = Polyline(2)    ' -/Pfeildicke.
              Select Case LineEndType
                Case "R", "LR"
                  MyPen.StartCap = Drawing2D.LineCap.Custom
                  MyPen.EndCap = Drawing2D.LineCap.Custom
                  g.DrawLine(MyPen, p2, New PointF(p2.X - lineweightF, p2.Y + SignSize))
                  g.DrawLine(MyPen, p2, New PointF(p2.X - lineweightF, p2.Y - SignSize))
              End Select
              Select Case LineEndType
                Case "L", "LR"
                  MyPen.StartCap = Drawing2D.LineCap.Custom
                  MyPen.EndCap = Drawing2D.LineCap.Custom
                  g.DrawLine(MyPen, p1, New PointF(p1.X + lineweightF, p1.Y - SignSize))
                  g.DrawLine(MyPen, p1, New PointF(p1.X + lineweightF, p1.Y + SignSize))
              End Select
            End If
            Return
          ' This is the vertical form of 200. It runs from the top of BlackBox down to its bottom,
          ' with "R" heads at the lower point and "L" heads at the upper point.
          Case 201
            ' --- Linie
            Polyline = OneObject.Text1.Split(",") ' Pfeilform.
            Dim LineEndType As String = Polyline(0)
            BlackBox = OneObject.BlackBox
            Dim p1 As PointF = New PointF(BlackBox.X, BlackBox.Y)
            Dim p2 As PointF = New PointF(BlackBox.X, BlackBox.Y + BlackBox.Height)
            If LineEndType <> "None" Then
              MyPen.StartCap = Drawing2D.LineCap.Round    ' Pfeirform.
              MyPen.EndCap = Drawing2D.LineCap.Round      ' Pfeirform.
            End If
            g.DrawLine(MyPen, p1, p2)
            ' --- Pfeile
            If OneObject.Text1 <> "" Then
              lineweightF = Polyline(1) ' Pfeilenstrecken.
              SignSize = Polyline(2)    ' -/Pfeildicke.
              Select Case LineEndType
                Case "R", "LR"
                  MyPen.StartCap = Drawing2D.LineCap.Custom
                  MyPen.EndCap = Drawing2D.LineCap.Custom
                  g.DrawLine(MyPen, p2, New PointF(p2.X + SignSize, p2.Y - lineweightF))
                  g.DrawLine(MyPen, p2, New PointF(p2.X - SignSize, p2.Y - lineweightF))
              End Select
              Select Case LineEndType
                Case "L", "LR"
                  MyPen.StartCap = Drawing2D.LineCap.Custom
                  MyPen.EndCap = Drawing2D.LineCap.Custom
                  g.DrawLine(MyPen, p1, New PointF(p1.X - SignSize, p1.Y + lineweightF))
                  g.DrawLine(MyPen, p1, New PointF(p1.X + SignSize, p1.Y + lineweightF))
              End Select
            End If
            Return
          ' Guide lines are skipped when PageUnit is Millimeter, which is how printer output is
          ' told apart here. On screen they are drawn as a dotted line in the page's guide colour.
          Case 900
            If g.PageUnit = GraphicsUnit.Millimeter Then
              Return
            End If
            ' --- Linie
            BlackBox = OneObject.BlackBox
            Dim p1 As PointF = New PointF(BlackBox.X, BlackBox.Y)
            Dim p2 As PointF = New PointF(BlackBox.X + BlackBox.Width, BlackBox.Y)
            MyPen.DashStyle = Drawing2D.DashStyle.Dot
            MyPen.Color = Page.UserGuidesColor
            MyPen.Width = OneObject.LineWidth
            g.DrawLine(MyPen, p1, p2)
            Return
          ' This is the vertical guide, with the same printer skip and the same dotted style as
          ' 900.
          Case 901
            If g.PageUnit = GraphicsUnit.Millimeter Then
              Return
            End If
            ' --- Linie
            BlackBox = OneObject.BlackBox
            Dim p1 As PointF = New PointF(BlackBox.X, BlackBox.Y)
            Dim p2 As PointF = New PointF(BlackBox.X, BlackBox.Y + BlackBox.Height)
            MyPen.DashStyle = Drawing2D.DashStyle.Dot
            MyPen.Color = Page.UserGuidesColor
            MyPen.Width = OneObject.LineWidth
            g.DrawLine(MyPen, p1, p2)
            Return
          ' This draws a free line between the two points in Text1, given as "x0,y0;x1,y1". Text2
          ' holds the arrow shape as "type,length,width".
          Case 202
            ' --- Linie
            Dim ArrowShape As String = OneObject.Text2
            Polyline = ArrowShape.Split(",")
            Dim LineEndType As String = Polyline(0)
            ' Koordinaten-Punkte.
            Dim Coord() As String = OneObject.Text1.Split(";")
            Dim ArrCord() As String = Coord(0).Split(",")
            Dim PA0 As PointF = New PointF(CSng(ArrCord(0)), CSng(ArrCord(1)))
            ArrCord = Coord(1).Split(",")
            Dim PA1 As PointF = New PointF(CSng(ArrCord(0)), CSng(ArrCord(1)))
            ' Checkfuer Richtung Pfeil.
            If LineEndType <> "None" Then
              ' 1999.06.12: StartCap / EndCap eingefuegt.
              MyPen.StartCap = Drawing2D.LineCap.Round    ' Pfeirform.
              MyPen.EndCap = Drawing2D.LineCap.Round      ' Pfeirform.
            End If
            g.DrawLine(MyPen, PA0, PA1)

            ' --- Pfeil.
            If LineEndType <> "None" Then
              Dim ArrowLength As Single = CSng(Polyline(1)) ' Pfeilenstrecken.
              Dim ArrowWidth As Single = CSng(Polyline(2))  ' -/Pfeildicke.
              Dim xStart As Single = PA0.X
              Dim yStart As Single = PA0.Y
              Dim xEnd As Single = PA1.X
              Dim yEnd As Single = PA1.Y
              Dim ArrowEnds As String = Polyline(0)
              Dim HeadLength As Single
              Dim Direction As Integer
              Dim LineAngle As Single
              Dim HeadAngle As Single
              Dim AngleDivisor As Single
              Dim HeadX1 As Single, HeadY1 As Single, HeadX2 As Single, HeadY2 As Single
              ' Each pass draws one head at xEnd,yEnd. "L" and the first pass of "LR" draw the
              ' head at PA1. "R", and the second pass of "LR", swap the ends first and draw the
              ' head at PA0. Clearing ArrowEnds ends the loop.
              Do While ArrowEnds <> ""
                ' The head strokes are as long as the hypotenuse of length and width, rounded by
                ' CInt. For example, 8 and 6 give 10, and 8 and 3 give sqrt(73), which rounds to
                ' 9.
                HeadLength = CInt(Math.Sqrt(ArrowLength ^ 2 + ArrowWidth ^ 2))
                Select Case ArrowEnds
                  Case "LR"
                    ArrowEnds = "R"
                  Case "L"
                    ArrowEnds = ""
                  Case "R"
                    ' Pfeilspitze am anderen Ende der Linie.
                    xStart = PA1.X
                    yStart = PA1.Y
                    xEnd = PA0.X
                    yEnd = PA0.Y
                    ArrowEnds = ""
                End Select
                ' Atan only returns angles between -π/2 and π/2. Direction = -1 when the end lies
                ' to the right turns the head vectors back toward the start.
                If xEnd >= xStart Then
                  Direction = -1
                Else
                  Direction = 1
                End If
                ' Winkel der Linie.
                If xEnd - xStart <> 0 Then
                  LineAngle = Math.Atan((yEnd - yStart) / (xEnd - xStart))
                Else
                  If yEnd > yStart Then
                    LineAngle = Math.PI / 2
                  Else
                    LineAngle = 3 * Math.PI / 2
                  End If
                End If
                ' Winkel der Pfeilspitze.
                HeadAngle = Math.Atan(ArrowWidth / ArrowLength)
                ' π divided by AngleDivisor gives back HeadAngle, so the strokes sit at ±HeadAngle
                ' around the line. For example, from (0,0) to (100,0) with length 8 and width 3:
                ' HeadAngle ≈ 0.359, HeadLength 9, Direction -1, which gives head points ≈ (91.57,
                ' 3.16) and (91.57, -3.16).
                AngleDivisor = Math.PI / HeadAngle
                HeadX1 = Direction * Math.Cos(LineAngle - Math.PI / AngleDivisor) * HeadLength + xEnd
                HeadY1 = Direction * Math.Sin(LineAngle - Math.PI / AngleDivisor) * HeadLength + yEnd
                HeadX2 = Direction * Math.Cos(LineAngle + Math.PI / AngleDivisor) * HeadLength + xEnd
                HeadY2 = Direction * Math.Sin(LineAngle + Math.PI / AngleDivisor) * HeadLength + yEnd
                g.DrawLine(MyPen, xEnd, yEnd, HeadX1, HeadY1)
                g.DrawLine(MyPen, xEnd, yEnd, HeadX2, HeadY2)
              Loop
            End If
            Return
          ' Text1 holds eight comma-separated numbers: start, control 1, control 2 and end.
          Case 204
            ' --- Bezierkurve
            Dim BezierCoords() As String = OneObject.Text1.Split(",")
            Dim BezierStart As New PointF(CSng(BezierCoords(0)), CSng(BezierCoords(1)))
            Dim Control1 As New PointF(CSng(BezierCoords(2)), CSng(BezierCoords(3)))
            Dim Control2 As New PointF(CSng(BezierCoords(4)), CSng(BezierCoords(5)))
            Dim BezierEnd As New PointF(CSng(BezierCoords(6)), CSng(BezierCoords(7)))
            g.DrawBezier(MyPen, BezierStart, Control1, Control2, BezierEnd)
          Case 203
            ' --- Bogen
            BlackBox = OneObject.BlackBox
            ' Boxes under 2 in either dimension are skipped. Doubling the height makes the upper
            ' half of the ellipse, swept from 180° through 180°, fill the original box. For
            ' example, a 40×10 box becomes a 40×20 ellipse whose top half spans the original 10.
            If Not (BlackBox.Height < 2 Or BlackBox.Width < 2) Then
              BlackBox.Height = 2 * BlackBox.Height
              g.DrawArc(MyPen, BlackBox, 180, 180)
            End If
            Return
          ' Text1 holds the points as "x,y;x,y;...". Type 1001 is a line still being drawn, and
          ' type 1002 is a finished one.
          Case 1001, 1002
            ' --- Polylinie
            Dim PointStrings() As String = OneObject.Text1.Split(";")
            Dim PolyPoints(PointStrings.Length - 1) As PointF
            Dim PointCoords() As String
            Dim PointCount As Integer
            Dim LastIndex As Integer
            For PointIndex As Integer = 0 To PointStrings.Length - 1
              PointCoords = PointStrings(PointIndex).Split(",")
              PolyPoints(PointIndex).X = CSng(PointCoords(0))
              PolyPoints(PointIndex).Y = CSng(PointCoords(1))
            Next
            If PointStrings.Length > 0 Then
              Select Case OneObject.Type
                Case 1001
                  ' Linie bis zur aktuellen Mausposition.
                  PointCount = PolyPoints.Length
                  ' For 1001, the form's mouse position before the last move is appended as an
                  ' extra point, so the last segment follows the mouse.
                  ReDim Preserve PolyPoints(PointCount)
                  PolyPoints(PointCount).X = My.Forms.frmVisualGlyph.MouseXY.xBeforeMove
                  PolyPoints(PointCount).Y = My.Forms.frmVisualGlyph.MouseXY.yBeforeMove
                  MyPen.LineJoin = Drawing2D.LineJoin.Round
                  g.DrawLines(MyPen, PolyPoints)
                Case 1002
                  MyPen.LineJoin = Drawing2D.LineJoin.Round
                  g.DrawLines(MyPen, PolyPoints)
              End Select
            End If
            ' After the mouse point has been appended, Length - 2 is the last stored point. A
            ' marker 8×8 in size is centred there only when LastIndex > 1. For example, three
            ' stored points plus the mouse point give LastIndex 2, and the marker sits on the
            ' third point.
            LastIndex = PolyPoints.Length - 2
            If OneObject.Type = 1001 Then
              If LastIndex > 1 Then
                BlackBox.X = PolyPoints(LastIndex).X - 4.0
                BlackBox.Y = PolyPoints(LastIndex).Y - 4.0
                BlackBox.Width = 8
                BlackBox.Height = 8
                g.FillRectangle(Brushes.CornflowerBlue, BlackBox)
                g.DrawRectangle(Pens.Black, BlackBox.X, BlackBox.Y, BlackBox.Width, BlackBox.Height)
              End If
            End If
            Return
        End Select

        ' ActiveBrush chooses the fill brush, and DrawShapeObject strokes and fills the shape with
        ' the pen and that brush.
        Select Case OneObject.ActiveBrush
          Case -1
            ' Transparent
            FillColor = Color.Transparent
            MyBrush = New SolidBrush(FillColor)
            DrawShapeObject(g, OneObject, MyPen, MyBrush)
          Case 0
            ' Hintergrundfarbe
            FillColor = Color.FromArgb(OneObject.BackColor)
            MyBrush = New SolidBrush(FillColor)
            DrawShapeObject(g, OneObject, MyPen, MyBrush)
          Case 1
            ' Schraffur
            Polyline = OneObject.Text2.Split(";")
            Dim HatchOn As Boolean = CBool(Polyline(0))
            Dim HatchStyleNr As Short = CShort(Polyline(1))
            GlyphColor = Color.FromArgb(CInt(Polyline(2)))
            FillColor = Color.FromArgb(CInt(Polyline(3)))
            HatchBrush = New Drawing2D.HatchBrush(HatchStyleNr, GlyphColor, FillColor)
            DrawShapeObject(g, OneObject, MyPen, HatchBrush)
          Case 2
            ' Linearer Verlauf
            Polyline = OneObject.Text2.Split(";")
            GradientModeNr = CShort(Polyline(0))
            Dim GradientSteps As Short = CShort(Polyline(1))
            StartColorValue = CInt(Polyline(2))
            EndColorValue = CInt(Polyline(3))
            Dim GradientStartColor As Color = Color.FromArgb(StartColorValue)
            GradientEndColor = Color.FromArgb(EndColorValue)
            FillColor = Color.FromArgb(OneObject.BackColor)
            ObjectColor = Color.FromArgb(OneObject.BorderColor)
            Select Case OneObject.Type
              Case 1302, 1402, 1502
                BlackBox = OneObject.BlackBox
            End Select
            ' The brush rectangle is one step wide, and a LinearGradientBrush tiles by default, so
            ' the gradient repeats once per step across the shape. For example, width 200 with 4
            ' steps gives a band 50 wide, repeated 4 times.
            BlackBox.Width = BlackBox.Width / GradientSteps
            ' Raising width and height to at least 1 keeps the brush rectangle from collapsing to
            ' nothing.
            If BlackBox.Width < 1 Then
              BlackBox.Width = 1
            End If
            If BlackBox.Height < 1 Then
              BlackBox.Height = 1
            End If
            Dim GradientRect As New RectangleF(BlackBox.X, BlackBox.Y, BlackBox.Width, BlackBox.Height)
            myLinearGradientBrush = New LinearGradientBrush(GradientRect, GradientStartColor, GradientEndColor, vgLinearGradientMode(GradientModeNr))
            DrawShapeObject(g, OneObject, MyPen, myLinearGradientBrush)
          Case 3
            ' Pfad-Verlauf
            Dim gradientPath As New Drawing2D.GraphicsPath
            ' At this point BlackBox is still BoundingRectangle, and a path gradient is built only
            ' when both sides exceed 1 in absolute size.
            If Math.Abs(BlackBox.Width) > 1 And Math.Abs(BlackBox.Height) > 1 Then
              ' Text2 is "tiles;centre;c0;c1;c2;c3", with all colours packed as ARGB.
              Polyline = OneObject.Text2.Split(";")
              Dim GradientTiles As Short = CShort(Polyline(0))
              CenterColorValue = CInt(Polyline(1))
              ColorValues(0) = CInt(Polyline(2))
              ColorValues(1) = CInt(Polyline(3))
              ColorValues(2) = CInt(Polyline(4))
              ColorValues(3) = CInt(Polyline(5))
              PathCenterColor = Color.FromArgb(CenterColorValue)
              MyColors(0) = Color.FromArgb(ColorValues(0))
              MyColors(1) = Color.FromArgb(ColorValues(1))
              MyColors(2) = Color.FromArgb(ColorValues(2))
              MyColors(3) = Color.FromArgb(ColorValues(3))
              BlackBox = OneObject.BoundingRectangle
              ' The tile side is the width divided by the tile count and rounded. For example,
              ' width 120 with 3 tiles gives squares of 40.
              Dim TileSize As Integer = CInt(OneObject.BlackBox.Width / GradientTiles)
              Dim SkipDrawing As Boolean = False
              If BlackBox.Width = 0 Or BlackBox.Height = 0 Then
                SkipDrawing = True
              End If
              If GradientTiles = 1 Then
                If Not (BlackBox.Width = 0 Or BlackBox.Height = 0) Then
                  ' With a single tile, one gradient spans the whole rectangle after it has been
                  ' normalised to positive width and height.
                  gradientPath.AddRectangle(getPositiveRectangle(BlackBox))
                  myPathGradientBrush = New PathGradientBrush(gradientPath)
                  myPathGradientBrush.CenterColor = PathCenterColor
                  myPathGradientBrush.SurroundColors = MyColors
                End If
              Else
                ' With more tiles, one square gradient is built at 0,0 and repeated across the
                ' shape through WrapMode.Tile.
                Dim TileRect As New RectangleF(0, 0, TileSize, TileSize)
                gradientPath.AddRectangle(TileRect)
                myPathGradientBrush = New PathGradientBrush(gradientPath)
                myPathGradientBrush.WrapMode = Drawing2D.WrapMode.Tile
                myPathGradientBrush.CenterColor = PathCenterColor
                myPathGradientBrush.SurroundColors = MyColors
              End If
              If SkipDrawing = False Then
                DrawShapeObject(g, OneObject, MyPen, myPathGradientBrush)
              End If
              ' The brush and pen are disposed in this branch only.
              myPathGradientBrush.Dispose()
              MyPen.Dispose()
            End If
          Case 4
            ' Textur
            FileName = UserFilePathes.PathBitmapBrushes & "\" & OneObject.Text2
            Dim BrushFile As New IO.FileInfo(FileName)
            If BrushFile.Exists = False Then
              myTextureBrush = Nothing
              DrawShapeObject(g, OneObject, MyPen, myTextureBrush)
            Else
              ' The file is read into memory first, so the image is built from a memory stream and
              ' the file itself is not held open.
              BrushImage = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(FileName)))
              myTextureBrush = New TextureBrush(BrushImage)
              BrushImage.Dispose()
              DrawShapeObject(g, OneObject, MyPen, myTextureBrush)
            End If
        End Select

    End Select
  End Sub


End Module
