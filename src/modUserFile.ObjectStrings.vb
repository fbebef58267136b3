Option Compare Text

Partial Module modUserFile

    ''' <summary>
    ''' Appends one object as a record: the fields of structObjects in their declared order, joined
    ''' with "¦" and ended with "¬". Positions, boxes, LineWidth and the coordinates in Text1 (and
    ''' the arrow sizes in Text2 of type 202) are multiplied by SizeToMM, as MultiplyItemsOfOneObject
    ''' does. Line breaks in the texts are written as vbVerticalTab, so a page stays one line.
    ''' </summary>
    Public Sub OneObjectToString(ByRef sb As System.Text.StringBuilder, ByVal obj As structObjects, ByVal SizeToMM As SizeF)
        ScaleObject(obj, SizeToMM)
        With obj
            sb.Append(.Type & "¦" & .State & "¦" & Replace(.Text1 & "", vbCrLf, vbVerticalTab) & "¦" & Replace(.Text2 & "", vbCrLf, vbVerticalTab) & "¦" & Replace(.Text3 & "", vbCrLf, vbVerticalTab) & "¦" & _
                      .BorderColor & "¦" & .BackColor & "¦" & .LineWidth & "¦" & .FontSize & "¦" & .FontStyle & "¦" & .DashStyle & "¦" & .iFontName & "¦" & .Glyph & "¦" & _
                      .GlyphPosition.X & "¦" & .GlyphPosition.Y & "¦" & _
                      .BlackBox.X & "¦" & .BlackBox.Y & "¦" & .BlackBox.Width & "¦" & .BlackBox.Height & "¦" & _
                      .BoundingRectangle.X & "¦" & .BoundingRectangle.Y & "¦" & .BoundingRectangle.Width & "¦" & .BoundingRectangle.Height & "¦" & _
                      .Angle & "¦" & .Mirror & "¦" & .ActiveBrush & "¦" & .Layer & "¬")
        End With
    End Sub

    ''' <summary>
    ''' The reverse of OneObjectToString for one record split on "¦". The values are multiplied by
    ''' SizeToPixel (SizeMMToPixel for the screen, 1,1 to keep millimetres). False if the record
    ''' does not convert.
    ''' </summary>
    Public Function ConvertObjectStringToItems(ByVal Items() As String, ByRef obj As structObjects, ByVal SizeToPixel As SizeF) As Boolean
        Try
            With obj
                .Type = CInt(Items(0)) : .State = CInt(Items(1))
                .Text1 = Items(2).Replace(vbVerticalTab, vbCrLf) : .Text2 = Items(3).Replace(vbVerticalTab, vbCrLf) : .Text3 = Items(4).Replace(vbVerticalTab, vbCrLf)
                .BorderColor = CInt(Items(5)) : .BackColor = CInt(Items(6))
                .LineWidth = CSng(Items(7)) : .FontSize = CSng(Items(8)) : .FontStyle = Items(9)
                .DashStyle = CInt(Items(10)) : .iFontName = CInt(Items(11)) : .Glyph = CInt(Items(12))
                .GlyphPosition = New PointF(CSng(Items(13)), CSng(Items(14)))
                .BlackBox = New RectangleF(CSng(Items(15)), CSng(Items(16)), CSng(Items(17)), CSng(Items(18)))
                .BoundingRectangle = New RectangleF(CSng(Items(19)), CSng(Items(20)), CSng(Items(21)), CSng(Items(22)))
                .Angle = CInt(Items(23)) : .Mirror = CBool(Items(24)) : .ActiveBrush = CInt(Items(25)) : .Layer = CInt(Items(26))
            End With
        Catch ex As Exception
            Return False
        End Try
        ScaleObject(obj, SizeToPixel)
        Return True
    End Function

    ''' <summary>
    ''' Scales an object the way MultiplyItemsOfOneObject does, X values by Size.Width and Y values
    ''' by Size.Height.
    ''' </summary>
    Private Sub ScaleObject(ByRef obj As structObjects, ByVal Size As SizeF)
        With obj
            .GlyphPosition = New PointF(.GlyphPosition.X * Size.Width, .GlyphPosition.Y * Size.Height)
            .BlackBox = New RectangleF(.BlackBox.X * Size.Width, .BlackBox.Y * Size.Height, .BlackBox.Width * Size.Width, .BlackBox.Height * Size.Height)
            .BoundingRectangle = New RectangleF(.BoundingRectangle.X * Size.Width, .BoundingRectangle.Y * Size.Height, .BoundingRectangle.Width * Size.Width, .BoundingRectangle.Height * Size.Height)
            .LineWidth = .LineWidth * Size.Width
            Select Case .Type
                Case 1002, 1102, 1302, 1402, 202, 307, 1202, 1502, 204
                    ' "x,y;x,y" or "x,y,x,y;..." lists: even positions are X, odd ones Y.
                    Dim Groups() As String = Split(.Text1, ";")
                    For i As Integer = 0 To Groups.Length - 1
                        Dim Values() As String = Split(Groups(i), ",")
                        For j As Integer = 0 To Values.Length - 1
                            If Values(j) <> "" Then
                                If j Mod 2 = 0 Then
                                    Values(j) = CStr(CSng(Values(j)) * Size.Width)
                                Else
                                    Values(j) = CStr(CSng(Values(j)) * Size.Height)
                                End If
                            End If
                        Next
                        Groups(i) = Join(Values, ",")
                    Next
                    .Text1 = Join(Groups, ";")
            End Select
            Select Case .Type
                Case 200, 201 : .Text1 = ScaleArrowString(.Text1, Size)
                Case 202 : .Text2 = ScaleArrowString(.Text2, Size)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' "ends,length,width": the first field is kept, the two sizes are scaled.
    ''' </summary>
    Private Function ScaleArrowString(ByVal ArrowString As String, ByVal Size As SizeF) As String
        Dim Values() As String = Split(ArrowString, ",")
        If Values.Length < 3 Then Return ArrowString
        Return Values(0) & "," & CSng(Values(1)) * Size.Width & "," & CSng(Values(2)) * Size.Height
    End Function

    ''' <summary>
    ''' All objects of one page surface as records.
    ''' </summary>
    Public Sub PageObjectsToString(ByRef sb As System.Text.StringBuilder, ByVal iPage As Integer, ByVal SizeToMM As SizeF)
        If ScreenObjects(iPage).Objects Is Nothing Then Exit Sub
        For Each obj As structObjects In ScreenObjects(iPage).Objects
            OneObjectToString(sb, obj, SizeToMM)
        Next
    End Sub

    ''' <summary>
    ''' First and second pages are shown on surface 0 only; their objects are written the same way.
    ''' </summary>
    Public Sub FirstOrSecondPageToString(ByRef sb As System.Text.StringBuilder, ByVal iPage As Integer, ByVal SizeToMM As SizeF)
        PageObjectsToString(sb, iPage, SizeToMM)
    End Sub

    ''' <summary>
    ''' Replaces the objects of one page surface with the records of a page string. False (and no
    ''' objects) for an empty page.
    ''' </summary>
    Public Function PageToArrObjects(ByVal PageString As String, ByVal iPage As Integer, ByVal SizeToPixel As SizeF) As Boolean
        ScreenObjects(iPage).Objects = StringToObjects(PageString, SizeToPixel)
        Return ScreenObjects(iPage).Objects IsNot Nothing
    End Function

    Private Function StringToObjects(ByVal ObjectsString As String, ByVal SizeToPixel As SizeF) As structObjects()
        ' Every record ends with "¬", so the last piece of the split is empty.
        Dim Records() As String = Split(ObjectsString, "¬")
        If Records.Length < 2 Then Return Nothing
        Dim Objects(Records.Length - 2) As structObjects, Converted As Integer = 0
        ' A record that does not convert is left out.
        For i As Integer = 0 To Records.Length - 2
            If ConvertObjectStringToItems(Split(Records(i), "¦"), Objects(Converted), SizeToPixel) Then Converted += 1
        Next
        If Converted = 0 Then Return Nothing
        ReDim Preserve Objects(Converted - 1)
        Return Objects
    End Function

    ''' <summary>
    ''' Loads the first or second page (surface 0 only) of the current page pointer.
    ''' </summary>
    Public Sub FirstPageStringToObjects()
        PageToArrObjects(arrPages(arrPagesPointer(iArrPagesPointer)).Page0, 0, SizeMMToPixel)
    End Sub

    Public Sub ArrMarginObjectsToString(ByRef sb As System.Text.StringBuilder, ByVal iPage As Integer, ByVal SizeToMM As SizeF)
        If ScreenObjects(iPage).MarginObjects Is Nothing Then Exit Sub
        For Each obj As structObjects In ScreenObjects(iPage).MarginObjects
            OneObjectToString(sb, obj, SizeToMM)
        Next
    End Sub

    Public Sub MarginStringToMarginObjects(ByVal iPage As Integer, ByVal MarginObjectsString As String, ByVal SizeToPixel As SizeF)
        ScreenObjects(iPage).MarginObjects = StringToObjects(MarginObjectsString, SizeToPixel)
    End Sub

    ''' <summary>
    ''' Imports records written by the file or clipboard export: record 0 is the selection frame,
    ''' the others are kept relative to it and placed at the cursor as Paste places kept objects.
    ''' </summary>
    Public Sub ImportObjects(ByVal ObjectsString As String)
        SaveLoadObjects = StringToObjects(Replace(ObjectsString, vbNewLine, ""), New SizeF(1, 1))
        If SaveLoadObjects Is Nothing Then Exit Sub
        For i As Integer = 0 To SaveLoadObjects.Length - 1
            MultiplyItemsOfOneObject(i, SizeMMToPixel.Width)
        Next
        frmVisualGlyph.Paste()
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Writes the document: the objects on screen go to their page strings first, then header and
    ''' pages. With CreateBackupFiles the previous file is kept as *.bak.
    ''' </summary>
    Public Sub SaveFile(ByVal PathAndFileName As String)
        Dim sb As New System.Text.StringBuilder
        frmVisualGlyph.SaveOldPage()
        For i As Integer = 0 To 1
            sb.Clear()
            ArrMarginObjectsToString(sb, i, SizePixelToMM)
            MarginString(i) = sb.ToString
        Next
        If Options.CreateBackupFiles AndAlso IO.File.Exists(PathAndFileName) Then IO.File.Copy(PathAndFileName, PathAndFileName & ".bak", True)
        Dim sw As New System.IO.StreamWriter(PathAndFileName)
        WriteHeader(sw)
        WritePages(sw)
        sw.Close()
        FileSaved = True
    End Sub

    ''' <summary>
    ''' Save As: asks for the file, creates the asset folders beside it and saves.
    ''' </summary>
    Public Sub CreateDirectoriesAndSaveFiles()
        With frmVisualGlyph.sfd
            .DefaultExt = vgFileExtension
            .FileName = UserFilePathes.Name
            .OverwritePrompt = True
            .ValidateNames = True
            .Filter = "VisualGlyph.Net files (*.vgPlus)|*.vgPlus"
            .Title = "Save VisualGlyph.Net file as"
            If .ShowDialog() = DialogResult.Cancel Then Exit Sub
            Dim myFileinfo As New IO.FileInfo(.FileName)
            UserFilePathes.Name = myFileinfo.Name
            UserFilePathes.Path = myFileinfo.Directory.FullName
            UserFilePathes.PathAndFileName = UserFilePathes.Path & "\" & UserFilePathes.Name
        End With
        CreateSubfolders(UserFilePathes.Path)
        SaveFile(UserFilePathes.PathAndFileName)
        WriteToRegistry(regKeyLastFile, UserFilePathes.PathAndFileName)
    End Sub

End Module
