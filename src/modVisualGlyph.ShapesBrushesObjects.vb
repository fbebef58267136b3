Option Compare Text

Imports System.Math
Imports System.Drawing.Drawing2D

Partial Module modVisualGlyph

    ''' <summary>
    ''' Draws the shape types that DrawOneObject hands over with their brush: rectangles, tables,
    ''' star, circle, ellipse, triangles, trapeze, rhombus, pie and cartouche (300-312), the guide
    ''' shapes (902-906) and the multi-point shapes (1101-1502). Other types (400-402, 204) are
    ''' already drawn by the caller. A brush of Nothing draws the outline only.
    ''' </summary>
    Public Sub DrawShapeObject(ByVal g As Graphics, ByRef OneObject As structObjects, ByVal MyPen As Pen, ByVal MyBrush As Brush)
        Dim r As RectangleF = getPositiveRectangle(OneObject.BlackBox)
        Dim cx As Single = r.X + r.Width / 2, cy As Single = r.Y + r.Height / 2
        Dim Points() As PointF = Nothing, Items() As String, i As Integer
        Dim ShapePath As New GraphicsPath

        Select Case OneObject.Type
            Case 902 To 906
                ' Guides, like 900 and 901, are dotted in the page's guide colour, not filled and
                ' not printed.
                If g.PageUnit = GraphicsUnit.Millimeter Then Return
                MyPen.DashStyle = DashStyle.Dot : MyPen.Color = Page.UserGuidesColor : MyBrush = Nothing
        End Select

        Select Case OneObject.Type
            Case 300, 301, 302, 305, 902, 904, 905, 906
                ShapePath.AddRectangle(r)
            Case 303
                ' Five-pointed star; Text3 scales the inner radius (1 = 0.4 of the outer radius).
                ReDim Points(9)
                For i = 0 To 9
                    Dim Factor As Single = 1.0!
                    If i Mod 2 <> 0 Then Factor = 0.4! * CSng(OneObject.Text3)
                    Points(i) = New PointF(cx + Factor * r.Width / 2 * CSng(Cos(-PI / 2 + i * PI / 5)), cy + Factor * r.Height / 2 * CSng(Sin(-PI / 2 + i * PI / 5)))
                Next
            Case 304, 310, 903
                ShapePath.AddEllipse(r)
            Case 306
                Points = New PointF() {New PointF(cx, r.Y), New PointF(r.Right, r.Bottom), New PointF(r.X, r.Bottom)}
            Case 307
                ' Text1 holds the two points of the drag; the right angle lies between them.
                Points = Text1ToThreeTrianglePoints(OneObject.Text1)
            Case 308
                ' Text1 is how far the top edge is set in from each side.
                Dim Inset As Single = CSng(OneObject.Text1)
                Points = New PointF() {New PointF(r.X + Inset, r.Y), New PointF(r.Right - Inset, r.Y), New PointF(r.Right, r.Bottom), New PointF(r.X, r.Bottom)}
            Case 309
                Points = New PointF() {New PointF(cx, r.Y), New PointF(r.Right, cy), New PointF(cx, r.Bottom), New PointF(r.X, cy)}
            Case 311
                ' A half disc, as the pie tool's icon shows; AddPie refuses an empty box, as a new
                ' pie has at the press.
                If r.Width > 0 And r.Height > 0 Then ShapePath.AddPie(r.X, r.Y, r.Width, r.Height, 180, 180)
            Case 312
                ' Text1 holds "NoEnd,ReverseEnd,Radius,..." as the cartouche menus edit it.
                Items = OneObject.Text1.Split(","c)
                DrawCartouche(g, MyPen, MyBrush, CBool(Items(0)), CBool(Items(1)), r, CSng(Items(2)))
                Return
            Case 1101, 1102, 1301, 1401
                ' Open curves and the shapes still in progress are strokes through Text1's points.
                Points = getPointsFromText1(OneObject.Text1)
                If Points.Length < 2 Then Return
                If OneObject.Type = 1301 Then g.DrawLines(MyPen, Points) Else g.DrawCurve(MyPen, Points)
                Return
            Case 1302
                ShapePath.AddPolygon(getPointsFromText1(OneObject.Text1))
            Case 1402
                ShapePath.AddClosedCurve(getPointsFromText1(OneObject.Text1))
            Case 1201, 1202, 1501, 1502
                ' ";"-separated segments of eight numbers (start, two control points, end); a lone
                ' "x,y" is the first click of a shape in progress.
                For Each Segment As String In OneObject.Text1.Split(";"c)
                    Items = Segment.Split(","c)
                    If Items.Length = 8 Then ShapePath.AddBezier(CSng(Items(0)), CSng(Items(1)), CSng(Items(2)), CSng(Items(3)), CSng(Items(4)), CSng(Items(5)), CSng(Items(6)), CSng(Items(7)))
                Next
                If OneObject.Type <> 1502 Then
                    g.DrawPath(MyPen, ShapePath)
                    Return
                End If
                ShapePath.CloseFigure()
            Case Else
                Return
        End Select

        If Points IsNot Nothing Then ShapePath.AddPolygon(Points)
        If MyBrush IsNot Nothing Then g.FillPath(MyBrush, ShapePath)
        g.DrawPath(MyPen, ShapePath)

        ' Tables: Text1 holds "rows,cols"; 301/905 draw only the rows, 302/906 only the columns.
        Select Case OneObject.Type
            Case 300, 301, 302, 904, 905, 906
                Items = OneObject.Text1.Split(","c)
                Select Case OneObject.Type
                    Case 300, 301, 904, 905
                        For i = 1 To CInt(Items(0)) - 1
                            g.DrawLine(MyPen, r.X, r.Y + i * r.Height / CInt(Items(0)), r.Right, r.Y + i * r.Height / CInt(Items(0)))
                        Next
                End Select
                Select Case OneObject.Type
                    Case 300, 302, 904, 906
                        For i = 1 To CInt(Items(1)) - 1
                            g.DrawLine(MyPen, r.X + i * r.Width / CInt(Items(1)), r.Y, r.X + i * r.Width / CInt(Items(1)), r.Bottom)
                        Next
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Makes the brush a frmBrushes brush string names: "-1," none, "0,argb" solid, "1,show
    ''' pattern,pattern,fore,back" hatch, "2,direction,repeat,start,end" linear gradient, "3,tile,
    ''' centre,c0,c1,c2,c3" path gradient; any other string is the file name of a bitmap brush in
    ''' the vgBitmapBrushes folder. Gradients are laid over rect.
    ''' </summary>
    Public Function getBrush(ByVal BrushString As String, ByVal rect As RectangleF) As Brush
        Dim f() As String = BrushString.Split(","c)
        ' A gradient rectangle of zero width or height is rejected, so sizes below 1 become 1.
        If rect.Width < 1 Then rect.Width = 1
        If rect.Height < 1 Then rect.Height = 1

        If Not IsNumeric(f(0)) Then
            Using BrushImage As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(UserFilePathes.PathBitmapBrushes & "\" & BrushString)))
                Return New TextureBrush(BrushImage)
            End Using
        End If

        Select Case CInt(f(0))
            Case 0
                Return New SolidBrush(Color.FromArgb(CInt(f(1))))
            Case 1
                If CBool(f(1)) = False Then Return New SolidBrush(Color.FromArgb(CInt(f(4))))
                Return New HatchBrush(CType(CInt(f(2)), HatchStyle), Color.FromArgb(CInt(f(3))), Color.FromArgb(CInt(f(4))))
            Case 2
                ' The gradient repeats "repeat" times across the width, as for shapes.
                Return New LinearGradientBrush(New RectangleF(rect.X, rect.Y, Max(1, rect.Width / CInt(f(2))), rect.Height), Color.FromArgb(CInt(f(3))), Color.FromArgb(CInt(f(4))), vgLinearGradientMode(CInt(f(1))))
            Case 3
                ' Tile 1 spreads one gradient over rect; otherwise squares of rect.Width / tile are
                ' repeated from the origin.
                Dim GradientPath As New GraphicsPath
                Dim PathBrush As PathGradientBrush
                If CInt(f(1)) = 1 Then
                    GradientPath.AddRectangle(rect)
                    PathBrush = New PathGradientBrush(GradientPath)
                Else
                    GradientPath.AddRectangle(New RectangleF(0, 0, Max(1, rect.Width / CInt(f(1))), Max(1, rect.Width / CInt(f(1)))))
                    PathBrush = New PathGradientBrush(GradientPath)
                    PathBrush.WrapMode = WrapMode.Tile
                End If
                PathBrush.CenterColor = Color.FromArgb(CInt(f(2)))
                PathBrush.SurroundColors = New Color() {Color.FromArgb(CInt(f(3))), Color.FromArgb(CInt(f(4))), Color.FromArgb(CInt(f(5))), Color.FromArgb(CInt(f(6)))}
                Return PathBrush
            Case Else
                Return New SolidBrush(Color.Transparent)
        End Select
    End Function

    ''' <summary>Puts the default settings into every brush type of frmBrushes.</summary>
    Public Sub ResetAllBrushes()
        frmVisualGlyph.InitializeBrushes(-1)
    End Sub

    ''' <summary>
    ''' Appends an empty object to the current page, makes it the current object and returns its
    ''' index.
    ''' </summary>
    Public Function addEmptyObject() As Integer
        If ScreenObjects(pbDrawIndex).Objects Is Nothing Then
            ReDim ScreenObjects(pbDrawIndex).Objects(0)
        Else
            ReDim Preserve ScreenObjects(pbDrawIndex).Objects(ScreenObjects(pbDrawIndex).Objects.Length)
        End If
        ScreenObjects(pbDrawIndex).iCurrentObject = ScreenObjects(pbDrawIndex).Objects.Length - 1
        Return ScreenObjects(pbDrawIndex).iCurrentObject
    End Function

    ''' <summary>
    ''' Fills the current object with sign i of the group: its font position, font and code from
    ''' Signs, its place from Signs.LocationXY and Signs.BlackBox, the design type the group set in
    ''' newObjectType, and size, colour, line, rotation and mirror from Glyph.
    ''' </summary>
    Public Sub CreateGlyphObject(ByVal i As Integer)
        With ScreenObjects(pbDrawIndex).Objects(ScreenObjects(pbDrawIndex).iCurrentObject)
            .State = 0
            .Type = SelectedObjects.newObjectType
            .Glyph = Signs.FontPosition(i)
            .iFontName = Signs.iFontNames(i)
            .Text2 = Signs.FontNames(i)
            .Text3 = Signs.GGSignOrValue(i)
            .GlyphPosition = Signs.LocationXY(i)
            .BlackBox = Signs.BlackBox(i)
            .BoundingRectangle = New RectangleF(.GlyphPosition.X + .BlackBox.X, .GlyphPosition.Y + .BlackBox.Y, .BlackBox.Width, .BlackBox.Height)
            .FontSize = Glyph.FontSize
            .BorderColor = Glyph.Color.ToArgb
            .LineWidth = Glyph.LineWidth
            .DashStyle = Glyph.DashStyle
            .Angle = Glyph.RotationAngle
            ' Space, sic, ? and other markers are never mirrored.
            .Mirror = Glyph.Mirror And MirrorGlyph(.Type, .Text3)
            If .Type = 4 Then .Text1 = getOuterContours(.Text2, .Glyph)
        End With
    End Sub

    ''' <summary>
    ''' Fills the current object (from addEmptyObject) as a new line of the given type at x, y with
    ''' the line settings: colour, width, dash style and, in Text1 (Text2 for 202), the arrow heads
    ''' "ends,length,width".
    ''' </summary>
    Public Sub CreateScreenObject(ByVal ObjectType As Integer, ByVal Properties As structLineProperties, ByVal x As Single, ByVal y As Single)
        With ScreenObjects(pbDrawIndex).Objects(ScreenObjects(pbDrawIndex).iCurrentObject)
            .Type = ObjectType : .State = 0 : .ActiveBrush = -1
            .BlackBox = New RectangleF(x, y, 0, 0) : .BoundingRectangle = .BlackBox
            .BorderColor = Properties.BorderColor.ToArgb : .LineWidth = Properties.BorderWidth : .DashStyle = Properties.BorderDashStyle
            .Text1 = Properties.HeadVisible & "," & Properties.HeadWidth & "," & Properties.HeadHeight
            Select Case ObjectType
                Case 202
                    .Text2 = .Text1 : .Text1 = x & "," & y & ";" & x & "," & y
                Case 204
                    .Text1 = x & "," & y & "," & x & "," & y & "," & x & "," & y & "," & x & "," & y
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Fills the current object as a new shape (or cartouche) of the given type at x, y with the
    ''' border and brush settings; Text2 holds the brush fields as the Filling dialog writes them.
    ''' </summary>
    Public Sub CreateScreenObject(ByVal ObjectType As Integer, ByVal Properties As structShapeProperties, ByVal x As Single, ByVal y As Single)
        With ScreenObjects(pbDrawIndex).Objects(ScreenObjects(pbDrawIndex).iCurrentObject)
            .Type = ObjectType : .State = 0
            .BlackBox = New RectangleF(x, y, 0, 0) : .BoundingRectangle = .BlackBox
            .BorderColor = Properties.BorderColor.ToArgb : .LineWidth = Properties.BorderWidth : .DashStyle = Properties.BorderDashStyle
            .ActiveBrush = Properties.TypeOfBrush : .BackColor = Properties.BackColor.ToArgb
            Select Case Properties.TypeOfBrush
                Case 1 : .Text2 = Properties.ShowPattern & ";" & Properties.PatternNumber & ";" & Properties.ForeColor.ToArgb & ";" & Properties.BackColor.ToArgb
                Case 2 : .Text2 = Properties.Direction & ";" & Properties.Repeat & ";" & Properties.StartColor.ToArgb & ";" & Properties.EndColor.ToArgb
                Case 3 : .Text2 = Properties.Tile & ";" & Properties.CenterColor.ToArgb & ";" & Properties.Colors(0).ToArgb & ";" & Properties.Colors(1).ToArgb & ";" & Properties.Colors(2).ToArgb & ";" & Properties.Colors(3).ToArgb
                Case 4 : .Text2 = Properties.bmpFileName
            End Select
            Select Case ObjectType
                Case 300, 301, 302 : .Text1 = frmVisualGlyph.nudTableRows.Value & "," & frmVisualGlyph.nudTableCols.Value
                Case 904, 905, 906 : .Text1 = frmVisualGlyph.nudGuidesTableRows.Value & "," & frmVisualGlyph.nudGuidesTableCols.Value
                Case 303 : .Text3 = "1"
                Case 307 : .Text1 = x & "," & y & ";" & x & "," & y
                Case 308 : .Text1 = "10"
                Case 312 : .Text1 = Properties.NoEnd & "," & Properties.ReverseEnd & "," & Properties.Radius & ",0"
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Returns the indices of the glyph's outer contours, those lying inside no other contour, as
    ''' "0,2". Filling only these fills the glyph's holes as well. Contours is left as it was.
    ''' </summary>
    Public Function getOuterContours(ByVal FontName As String, ByVal FontPosition As Integer) As String
        Dim SavedContours() As modDrawVectorGlyph.structContour = Contours
        Dim Paths As New List(Of GraphicsPath), Result As String = ""
        FontSignToVectorGraphic(New Font(FontName, 100), ChrW(FontPosition), New PointF(0, 0), False, 0, 0)
        For Each Contour As modDrawVectorGlyph.structContour In Contours
            Dim ContourPath As New GraphicsPath
            If Contour.LineBezier IsNot Nothing AndAlso Contour.LineBezier.Length > 1 Then
                Dim ContourPoints(Contour.LineBezier.Length - 1) As PointF
                For LineBezierIndex As Integer = 0 To Contour.LineBezier.Length - 1
                    ContourPoints(LineBezierIndex) = Contour.LineBezier(LineBezierIndex).P1
                Next
                ContourPath.AddPolygon(ContourPoints)
            End If
            Paths.Add(ContourPath)
        Next
        For i As Integer = 0 To Paths.Count - 1
            If Paths(i).PointCount = 0 Then Continue For
            Dim Inside As Boolean = False
            For j As Integer = 0 To Paths.Count - 1
                If j <> i AndAlso Paths(j).IsVisible(Paths(i).PathPoints(0)) Then Inside = True
            Next
            If Not Inside Then
                If Result <> "" Then Result &= ","
                Result &= i
            End If
        Next
        Contours = SavedContours
        Return Result
    End Function

    ''' <summary>Loads BitmapImage from the images folder; False when the file is missing.</summary>
    Public Function ReadBitmapImage(ByVal FileName As String) As Boolean
        Dim Path As String = UserFilePathes.PathImages & "\" & FileName
        If FileName = "" OrElse Not IO.File.Exists(Path) Then Return False
        ' Read through a copy, so the file stays free.
        Using FileImage As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Path)))
            BitmapImage.Bitmap = New Bitmap(FileImage)
        End Using
        BitmapImage.FileName = FileName
        BitmapImage.BitmapSize = BitmapImage.Bitmap.Size
        Return True
    End Function

    ''' <summary>
    ''' Loads BitmapGlyph (FileName, Bitmap, BoundingRectangle at 0,0 in the bitmap's size) from the
    ''' vgBitmaps folder; False when the file is missing.
    ''' </summary>
    Public Function ReadBitmapFromFile(ByVal FileName As String) As Boolean
        Dim Path As String = UserFilePathes.PathBitmaps & "\" & FileName
        If FileName = "" OrElse Not IO.File.Exists(Path) Then Return False
        Using FileImage As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Path)))
            BitmapGlyph.Bitmap = New Bitmap(FileImage)
        End Using
        BitmapGlyph.FileName = FileName
        BitmapGlyph.BoundingRectangle = New RectangleF(0, 0, BitmapGlyph.Bitmap.Width, BitmapGlyph.Bitmap.Height)
        Return True
    End Function

    ''' <summary>True when the "width,height" a bitmap glyph was placed with differs from BitmapSize.</summary>
    Public Function hasBitmapSizeChanged(ByVal Text1 As String, ByVal BitmapSize As SizeF) As Boolean
        Dim Size() As String = Text1.Split(","c)
        Return CSng(Size(0)) <> BitmapSize.Width Or CSng(Size(1)) <> BitmapSize.Height
    End Function

    ''' <summary>
    ''' Resizes a placed bitmap glyph in proportion to its bitmap's new size, keeping its scale,
    ''' and stores the new size in Text1.
    ''' </summary>
    Public Sub setBitmapGlyphSize(ByRef OneObject As structObjects, ByVal BitmapSize As SizeF)
        Dim Size() As String = OneObject.Text1.Split(","c)
        OneObject.BoundingRectangle.Width = OneObject.BoundingRectangle.Width * BitmapSize.Width / CSng(Size(0))
        OneObject.BoundingRectangle.Height = OneObject.BoundingRectangle.Height * BitmapSize.Height / CSng(Size(1))
        OneObject.Text1 = BitmapSize.Width & "," & BitmapSize.Height
    End Sub

    ''' <summary>
    ''' Index of the vector glyph FileName in VectorGlyph; a glyph not yet loaded is read from the
    ''' vgVectorGlyphs folder and appended. -1 when the name is empty or the file is missing.
    ''' </summary>
    Public Function getVectorGlyphPointer(ByVal FileName As String) As Integer
        If FileName = "" Then Return -1
        If VectorGlyph IsNot Nothing Then
            For i As Integer = 0 To VectorGlyph.Length - 1
                If VectorGlyph(i).FileName = FileName Then Return i
            Next
        End If
        If Not IO.File.Exists(UserFilePathes.PathVectorGlyphs & "\" & FileName) Then Return -1
        Dim GlyphString As String = readVectorGlyphString(FileName)
        If VectorGlyph Is Nothing Then ReDim VectorGlyph(0) Else ReDim Preserve VectorGlyph(VectorGlyph.Length)
        With VectorGlyph(VectorGlyph.Length - 1)
            .FileName = FileName
            .VectorGlyphString = GlyphString
            .BackgroundImageFileName = GlyphString.Split(";"c)(0)
            If GlyphString <> "" Then .BoundingRectangle = getBoundingRectangleFromVectorGlyphstring(GlyphString)
        End With
        Return VectorGlyph.Length - 1
    End Function

End Module
