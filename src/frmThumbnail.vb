' Shows the image or glyph files in one folder as a scrollable 3-by-5 grid of 80-pixel thumbnails
' and returns the user's pick to the caller. On load the form builds 15 fixed picture boxes,
' collects matching file names into an array, and fills the boxes from a start index that the
' scroll bar moves one row of five at a time. Each filled box stores its file's full path in Tag,
' which hover, click and Apply read back. The caller must set PathImagesOrGlyphs and
' BitmapOrVectorGraphic before showing the form, then read Cancel and SelectedFileName after it
' hides itself. Option Compare Text makes every string comparison here case-insensitive, so ".PNG"
' matches "png".
Option Compare Text

Imports System.IO
Imports System.Drawing.Drawing2D

Public Class frmThumbnail

    ''' <summary>
    ''' Starts True so any way of hiding the form other than Apply reports a cancel.
    ''' </summary>
    Public Cancel As Boolean = True
    Public FormTitle As String = "Thumbnails"
    Public PathImagesOrGlyphs As String
    Public SelectedFileName As String
    Public NumberOfImages As Integer
    ''' <summary>
    ''' Compared against "Bitmap" or "Vector" when files are collected; any other value leaves no
    ''' matching files, and the form closes on load.
    ''' </summary>
    Public BitmapOrVectorGraphic As String

    Private pbArrThumbnails() As PictureBox
    Private pbIndex As Integer
    Const maxRowsOnForm As Integer = 3
    Const maxColsOnForm As Integer = 5
    Const PicBoxesOnForm As Integer = maxRowsOnForm * maxColsOnForm
    Const iWidth As Integer = 80
    Const iHeight As Integer = 80
    Private arrFilesInDir() As String
    ''' <summary>
    ''' Number of collected file names; set only when at least one file matched.
    ''' </summary>
    Private arrFilesInDirLength As Integer
    Private PathAndFileNameCurrentGlyph As String
    ''' <summary>
    ''' Index of the last collected file, or -1 when none matched.
    ''' </summary>
    Private iFilesInDir As Integer
    Private files() As String
    Private WithEvents pb As PictureBox

    Private Sub frmThumbnail_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        CreatePictureBoxes()
        ' Must run before FillPictureBoxes, which reads arrFilesInDir and iFilesInDir.
        NumberOfImages = getFilesInDir()

        If NumberOfImages = -1 Then
            Close()
            Exit Sub
        End If
        FillPictureBoxes(0)

        ' One scroll step per row of five, with CInt rounding half to even: 12 files give
        ' CInt(2.4) - 1 = 1, 13 give CInt(2.6) - 1 = 2, and 2 give CInt(0.4) - 1 = -1, which the
        ' next test turns into 0.
        Dim maxNumber As Integer = CInt(arrFilesInDirLength / maxColsOnForm) - 1
        Dim val As Integer = maxNumber
        If val = -1 Then
            vsb.Maximum = 0
        Else
            vsb.Maximum = maxNumber
        End If

        vsb.LargeChange = 1
        vsb.SmallChange = 1
        vsb.Value = 0

        ' 400 and 240 are the grid of 5 by 3 boxes of 80 pixels, plus room for the scroll bar and
        ' bottom panel.
        Me.ClientSize = New Size(400 + vsb.Width, 240 + pnlBottom.Height)
        btnApply.Left = Me.ClientSize.Width - btnApply.Width - 10

        Text = FormTitle

    End Sub

    Private Sub frmThumbnail_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)

            Case Keys.F3
                modVisualGlyph.FormToClipboard(Me)

        End Select


    End Sub

    Private Sub vsb_ValueChanged(sender As System.Object, e As System.EventArgs) Handles vsb.ValueChanged

        ' Persists across calls, so only the first ValueChanged raised on this form is ignored.
        Static Dim01 As Boolean = True

        If Dim01 = True Then
            Dim01 = False
            Exit Sub
        End If

        ' Values above the file count divided by three plus one, or below zero, leave the grid
        ' unchanged.
        If vsb.Value > ((arrFilesInDirLength / maxRowsOnForm) + 1) Then
            Exit Sub
        ElseIf vsb.Value < 0 Then
            Exit Sub
        End If

        ' Each scroll step moves by one row, so value 2 starts the grid at file index 10.
        Dim iFirstPicBox As Integer = vsb.Value * maxColsOnForm

        FillPictureBoxes(iFirstPicBox)

    End Sub

    Private Sub CreatePictureBoxes()

        ' Sized up one element per box in the loop below, leaving exactly PicBoxesOnForm entries.
        ReDim Preserve pbArrThumbnails(0)

        Dim pbIndex As Integer = -1

        For r = 0 To maxRowsOnForm - 1

            Dim iSpacerX As Integer

            For c = 0 To maxColsOnForm - 1

                pbIndex += 1

                Dim pbox As New PictureBox
                With pbox

                    ' The number after the underscore is the array index; pb_Click parses it back
                    ' out of the name.
                    .Name = "pbThumbnail_" & CStr(pbIndex)

                    ReDim Preserve pbArrThumbnails(pbIndex)
                    pbArrThumbnails(pbIndex) = pbox

                    .BorderStyle = BorderStyle.FixedSingle
                    If pbIndex = 0 Then .BorderStyle = BorderStyle.Fixed3D

                    ' Boxes stay hidden until FillPictureBoxes puts a file into them, so empty
                    ' boxes take no clicks.
                    .Visible = False
                    .Left = c * iWidth - 1
                    .Top = r * iHeight
                    .Width = iWidth
                    .Height = iHeight
                    .BackColor = Color.White
                    .BackgroundImageLayout = ImageLayout.Zoom

                End With

                Me.Controls.Add(pbox)
                AddHandler pbox.Click, AddressOf pb_Click
                AddHandler pbox.MouseHover, AddressOf pb_MouseHover

            Next

            iSpacerX += iWidth

        Next

    End Sub

    ''' <summary>
    ''' Also attached to every grid box in CreatePictureBoxes; reads the full path that
    ''' FillPictureBoxes stored in Tag.
    ''' </summary>
    Private Sub pb_MouseHover(sender As Object, e As System.EventArgs) Handles pb.MouseHover

        Dim pbox As PictureBox = CType(sender, PictureBox)

        Dim PathAndFileName As String = pbox.Tag.ToString
        Dim fInfo As New FileInfo(PathAndFileName)
        Text = "Thumnail: " & fInfo.Name

    End Sub

    ''' <summary>
    ''' Boxes are filled in order from index 0 with no gaps, so a file that fails to load does not
    ''' leave a hole in the grid.
    ''' </summary>
    Private Sub FillPictureBoxes(ByVal iFirstBitmap As Integer)

        Dim pbIndex As Integer = -1
        For i = 0 To PicBoxesOnForm - 1
            pbArrThumbnails(i).Visible = False
        Next

        'create an empty bitmap:
        Dim bm As Bitmap = New Bitmap(pbArrThumbnails(0).Width, pbArrThumbnails(0).Height)
        Dim GR As Graphics = Graphics.FromImage(bm)

        For i = iFirstBitmap To iFirstBitmap + PicBoxesOnForm - 1

            ' Stops after the last collected file, so the final page may fill fewer than 15 boxes.
            If i > iFilesInDir Then Exit For

            Try

                'read the file that contains a bitmap:
                Dim CurrentFile As String = PathImagesOrGlyphs & "\" & arrFilesInDir(i)
                Dim FileI As New FileInfo(CurrentFile)
                Dim FileExt As String = FileI.Extension

                Select Case FileExt

                    Case ".vgGlyph"

                        ' The box is taken before the file is read; if reading fails, the Catch
                        ' gives it back to the next file.
                        pbIndex += 1
                        pbArrThumbnails(pbIndex).Tag = CurrentFile

                        GR.Clear(Color.White)
                        GR.ResetTransform()

                        Dim vectorGlyphString As String = System.IO.File.ReadAllText(CurrentFile)

                        ' Inner area with a 3-pixel margin, 74 by 74 in an 80-pixel box.
                        Dim R4 As New RectangleF(3, 3, bm.Width - 6, bm.Height - 6)

                        Select Case vectorGlyphString

                            ' An empty glyph file is drawn as a red frame.
                            Case Is = ""
                                GR.DrawRectangle(Pens.Red, 1, 1, R4.Width - 2, R4.Height - 2)

                            Case Else

                                Dim R1 As RectangleF = getBoundingRectangleFromVectorGlyphstring(vectorGlyphString)

                                Contours = getContoursFromVectorGlyphString(vectorGlyphString)

                                ' Keeps the glyph's aspect ratio by shrinking the shorter side: a
                                ' 200 by 100 glyph gives scaleHW 0.5 and a destination height of
                                ' 37.
                                Select Case R1.Width >= R1.Height

                                    Case True
                                        Dim scaleHW As Single = R1.Height / R1.Width
                                        'scale height of R4:
                                        R4.Height = R4.Height * scaleHW

                                    Case False
                                        Dim scaleHW As Single = R1.Width / R1.Height
                                        'scale width of R4:
                                        R4.Width = R4.Width * scaleHW

                                End Select

                                'get properties for drawing the vector glyph's contours:
                                Dim cProp As structContourProperties

                                With cProp
                                    .FillOutLine = True
                                    .LineWidth = 1
                                    .OriginalBoundingRect = R1
                                    .GlyphColor = "255,0,0,0"
                                    .DestinationBoundingRect = R4
                                End With

                                DrawOrFillVectorGlyphContours(GR, Contours, cProp)

                        End Select

                        'Make the background of the BitMap transparent
                        'and visualize thumbnail:
                        Dim bmLocal As Bitmap = CType(bm.Clone, Bitmap)
                        bmLocal.MakeTransparent()
                        ' The image being replaced is disposed only after the new one is assigned,
                        ' so the box never shows a disposed image.
                        Dim oldImage As Image = pbArrThumbnails(pbIndex).BackgroundImage
                        pbArrThumbnails(pbIndex).BackgroundImage = bmLocal
                        If oldImage IsNot Nothing Then oldImage.Dispose()
                        pbArrThumbnails(pbIndex).Visible = True

                    Case Else

                        Dim bmFile As Bitmap
                        ' The image is copied into a new Bitmap inside the Using blocks, so the
                        ' file is released and the copy stays valid after the stream closes.
                        Using fs As New System.IO.FileStream(CurrentFile, IO.FileMode.Open, IO.FileAccess.Read)
                            Using imgFile As Image = Bitmap.FromStream(fs)
                                bmFile = New Bitmap(imgFile)
                            End Using
                        End Using

                        ' Incremented only after loading succeeds, so an unreadable file uses no
                        ' box.
                        pbIndex += 1

                        'Make the background of the BitMap transparent
                        'and visualize thumbnail:
                        bmFile.MakeTransparent()
                        Dim oldImage As Image = pbArrThumbnails(pbIndex).BackgroundImage
                        pbArrThumbnails(pbIndex).BackgroundImage = CType(bmFile.Clone, Image)
                        bmFile.Dispose()
                        If oldImage IsNot Nothing Then oldImage.Dispose()

                        pbArrThumbnails(pbIndex).Tag = CurrentFile
                        pbArrThumbnails(pbIndex).Visible = True

                End Select


            Catch ex As Exception
                System.Diagnostics.Debug.WriteLine(ex.Message)
                ' Frees a box that was taken but never shown, so the next file goes into it.
                If pbIndex > -1 AndAlso Not pbArrThumbnails(pbIndex).Visible Then pbIndex -= 1

            End Try

        Next i

        GR.Dispose()
        bm.Dispose()

        ' Selects the first thumbnail by default so that Apply has a path even if the user never
        ' clicks.
        If pbIndex > -1 Then
            pbArrThumbnails(0).BorderStyle = BorderStyle.Fixed3D
            pbArrThumbnails(0).BackColor = Color.LightYellow
            PathAndFileNameCurrentGlyph = pbArrThumbnails(0).Tag.ToString
        End If

    End Sub

    Private Function getFilesInDir() As Integer

        iFilesInDir = -1

        Dim Item As String

        ' Left with one element when nothing matches; the -1 return, not the array length, signals
        ' that case.
        ReDim arrFilesInDir(0)

        Dim datFiles() As String = Directory.GetFiles(PathImagesOrGlyphs)

        For Each File As String In datFiles

            ' Keeps only the part after the last slash or backslash, which is the bare file name.
            Dim myarray() As String = File.Split("\"c, "/"c)
            Item = myarray(myarray.Length - 1)

            'copy only good files to an array:
            myarray = Item.Split("."c)
            ' Names without a dot have no extension and are skipped.
            If myarray.Length = 1 Then Continue For

            Select Case myarray(myarray.Length - 1)

                ' Bitmap mode accepts png, bmp and jpg; vector mode accepts emf and vgGlyph.
                Case Is = "png", "bmp", "jpg"

                    If BitmapOrVectorGraphic = "Bitmap" Then
                        iFilesInDir += 1
                        ReDim Preserve arrFilesInDir(iFilesInDir)
                        arrFilesInDir(iFilesInDir) = Item
                    End If

                Case Is = "emf"

                    If BitmapOrVectorGraphic = "Vector" Then
                        iFilesInDir += 1
                        ReDim Preserve arrFilesInDir(iFilesInDir)
                        arrFilesInDir(iFilesInDir) = Item
                    End If

                Case Is = "vgGlyph"

                    If BitmapOrVectorGraphic = "Vector" Then
                        iFilesInDir += 1
                        ReDim Preserve arrFilesInDir(iFilesInDir)
                        arrFilesInDir(iFilesInDir) = Item
                    End If

            End Select
        Next

        Select Case iFilesInDir = -1
            Case True
                Return -1
            Case False
                ' Equals iFilesInDir + 1, the number of collected names.
                arrFilesInDirLength = arrFilesInDir.Length
                Return arrFilesInDirLength
        End Select

    End Function

    Private Sub pb_Click(sender As Object, e As System.EventArgs)

        Dim pb As PictureBox = CType(sender, PictureBox)
        pb.BackColor = Color.LightYellow

        ' Clears the highlight from every box before marking only the clicked one.
        For i = 0 To PicBoxesOnForm - 1
            pbArrThumbnails(i).BorderStyle = BorderStyle.FixedSingle
            pbArrThumbnails(i).BackColor = Color.White
        Next

        Dim pbIn As String = Replace(pb.Name, "pbThumbnail_", "")
        ' Stored in the form-level pbIndex, unlike the locals of the same name in
        ' CreatePictureBoxes and FillPictureBoxes.
        pbIndex = CInt(pbIn)

        pbArrThumbnails(pbIndex).BorderStyle = BorderStyle.Fixed3D
        pbArrThumbnails(pbIndex).BackColor = Color.LightYellow
        PathAndFileNameCurrentGlyph = pbArrThumbnails(pbIndex).Tag.ToString


    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        ' Hides rather than closes, so the caller can still read Cancel after the dialog returns.
        Visible = False
    End Sub

    Private Sub btnApply_Click(sender As Object, e As System.EventArgs) Handles btnApply.Click

        ' Holds the path of the clicked box, or of the first box when nothing was clicked.
        Dim PathAndFileName As String = PathAndFileNameCurrentGlyph
        Dim fInfo As New FileInfo(PathAndFileName)
        Dim ext As String = fInfo.Extension

        ' A ".vgGlyph" extension is handled as a vector glyph; every other extension, emf
        ' included, goes to the bitmap reader.
        Select Case ext

            Case Is = ".vgGlyph"
                ' Only the file name without its folder is passed on.
                readVectorGlyphString(fInfo.Name)

            Case Else
                ReadBitmapFromFile(fInfo.Name)

        End Select

        SelectedFileName = fInfo.Name
        ' Cleared only here, so the caller gets SelectedFileName together with Cancel = False only
        ' after an Apply.
        Cancel = False
        Visible = False

    End Sub
End Class
