' Handles the bitmap-brush part of a brush-choosing form and turns the chosen brush into a text
' string. The thumbnail grid is built in pbUserDefined_Paint, which lists the brush folder's image
' files, draws them, and fills arrFileNames and the grid counters. pbUserDefined_MouseUp maps a
' click back to a cell through those same fields, so a paint has to run before a click can select
' anything. The chosen name goes into UserDefinedBrushProperties, and the preview paint turns it
' into the TextureBrush held in SelectedBrush. Option Compare Text makes every string comparison
' here case-insensitive, including the extension match and the empty-path checks.
Option Compare Text

Partial Public Class frmBrushes
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------
    Private Sub pbUserDefined_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbUserDefined.MouseUp
        Dim x As Integer = e.X
        Dim y As Integer = e.Y
        Dim iXValueRest As Single
        Dim iYValueRest As Single

        ' This snaps to 49-pixel steps, as the cells are drawn. For example, x = 137 gives 98, which is column 2.
        iXValueRest = x - (x Mod (imgWidth - 1))
        iXValueRest = iXValueRest / (imgWidth - 1)
        iColDrawSelectionFrame = CInt(iXValueRest)

        iYValueRest = y - (y Mod (imgWidth - 1))
        iYValueRest = iYValueRest / (imgWidth - 1)
        iRowDrawSelectionFrame = CInt(iYValueRest)

        '----------------------------------------------------------------------------------------------
        If ((iRowDrawSelectionFrame * (NumberOfBitmapsCols + 1)) + iColDrawSelectionFrame) > NumberOfBitmaps Then
            Exit Sub
        End If

        ' arrFileNames holds only the bare names written by the last grid paint, so the brush
        ' folder path is joined back on here.
        Dim FileNamePictureToDraw As String = arrFileNames(iRowDrawSelectionFrame, iColDrawSelectionFrame)
        UserDefinedPathAndFileName = UserFilePathes.PathBitmapBrushes & "\" & FileNamePictureToDraw

        ' The file may have been removed since the grid was last painted, so its existence is
        ' checked again before it is used.
        Dim fiFile As New IO.FileInfo(UserDefinedPathAndFileName)
        If Not fiFile.Exists Then
            MessageWithDirAndFile("E04.03.01", "File not found")
            Exit Sub
        End If

        ' Brush type 4 makes getBrushString return just the stored file name.
        TypeOfBrush = 4
        '----------------------------------------------------------------------------------------------
        'Store the file name of the bitmap and refresh the input fields of this form
        UserDefinedBrushProperties.bmpFileName = FileNamePictureToDraw
        btnUserDefinedBrushApply.Enabled = True
        ' Repainting the grid moves the red frame to the new cell, and repainting the preview
        ' builds the new TextureBrush.
        pbUserDefined.Invalidate()
        pbUserDefinedBrushPreview.Invalidate()

    End Sub

    Private Sub pbUserDefined_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbUserDefined.Paint
        'One .jpg, .jpeg or .bmp file, should be placed into the folders 
        If UserFilePathes.PathImages = "" Then
            Exit Sub
        End If

        Dim g As Graphics = e.Graphics

        '------------------------------------------------------------------------------------------------------------------
        'The directory should be created in the very beginning of the project or when the project is created
        System.IO.Directory.CreateDirectory(UserFilePathes.PathBitmapBrushes)

        Dim FolderInfo As New IO.DirectoryInfo(UserFilePathes.PathBitmapBrushes)
        Dim arrFiles() As System.IO.FileInfo = FolderInfo.GetFiles
        If arrFiles.Length = 0 Then Exit Sub

        '------------------------------------------------------------------------------------------------------------------
        'Set number of columns and lines
        Dim NumberOfTotalFilesInFolder As Integer = arrFiles.Length
        Dim CountGoodFiles As Integer = -1
        Dim arrFileByNames() As String
        ' The array is given room for every file in the folder and then trimmed to the matching
        ' files. If none match, CountGoodFiles stays -1 and the trim leaves an empty array.
        ReDim arrFileByNames(NumberOfTotalFilesInFolder)

        For i As Integer = 0 To NumberOfTotalFilesInFolder - 1
            Dim fi As New IO.FileInfo(arrFiles(i).FullName)

            Dim sExtension As String = fi.Extension

            ' Because of Option Compare Text, ".JPG" or ".Png" also match here.
            Select Case sExtension
                Case ".jpg", ".jpeg", ".bmp", ".png"
                    CountGoodFiles += 1
                    arrFileByNames(CountGoodFiles) = arrFiles(i).FullName
            End Select

        Next

        ReDim Preserve arrFileByNames(CountGoodFiles)

        '------------------------------------------------------------------------------------------------------------------
        'Draw Images
        NumberOfBitmaps = arrFileByNames.Length - 1
        ' NumberOfBitmapsCols is the last column index, not a count. For example, if imgWidth were
        ' 50, a width of 300 gives 6 - 1 = 5, so columns 0 to 5.
        NumberOfBitmapsCols = CInt(pbUserDefined.Width / imgWidth) - 1
        ' The row bound is the last file index divided by the last column index. Any surplus cells
        ' this produces are cut off by the early exit inside the loop.
        NumberOfBitmapsRows = (NumberOfBitmaps / NumberOfBitmapsCols)

        Dim rctImage As New Rectangle
        Dim rctImageDraw As Rectangle
        ' The file name table gets one spare row and column beyond the loop bounds.
        ReDim arrFileNames(NumberOfBitmapsRows + 1, NumberOfBitmapsCols + 1)

        rctImage.Width = imgWidth
        rctImage.Height = imgWidth

        Dim currentFileNumber As Integer = -1
        For j As Integer = 0 To NumberOfBitmapsRows
            For i As Integer = 0 To NumberOfBitmapsCols
                currentFileNumber += 1

                ' Once every file has been drawn, the jump leaves both loops at once. With an
                ' empty list this happens on the very first cell.
                If currentFileNumber > NumberOfBitmaps Then
                    GoTo DrawSelector
                End If

                Dim strFullFileName As String = arrFileByNames(currentFileNumber)

                Dim arrProperties() As String = strFullFileName.Split(".")
                Dim strExtension As String = arrProperties(arrProperties.Length - 1)

                Dim pathAndfilename As String = strFullFileName
                ' The image is disposed right after drawing so the file is released on every
                ' paint.
                Dim theImage As System.Drawing.Image = System.Drawing.Image.FromFile(pathAndfilename)

                ' Each cell starts one pixel before the end of the previous one, so the step is
                ' imgWidth - 1. That matches the division in MouseUp: i = 2 with width 50 gives
                ' 100 - 2 = 98.
                rctImage.X = (i * rctImage.Width) - i
                rctImage.Y = (j * rctImage.Height) - j

                ' The thumbnail is inset 2 pixels on every side, which leaves room for the red
                ' frame.
                rctImageDraw = New Rectangle(rctImage.X + 2, rctImage.Y + 2, rctImage.Width - 4, rctImage.Height - 4)
                ' Only the file name is stored, at the same row and column used for drawing, so
                ' MouseUp can find it from its computed cell.
                arrFileNames(j, i) = IO.Path.GetFileName(strFullFileName)

                'Draw the selectedFrame (Red)
                If iRowDrawSelectionFrame = j And iColDrawSelectionFrame = i Then
                    ' DrawRectangle covers Width + 1 pixels, so the frame set 1 pixel in with
                    ' Width - 3 ends at X + Width - 2. That places it just outside the thumbnail
                    ' area.
                    Dim rctDrawSelectionFrame As New Rectangle(rctImage.X + 1, rctImage.Y + 1, rctImage.Width - 3, rctImage.Height - 3)
                    g.DrawRectangle(Pens.Red, rctDrawSelectionFrame)
                End If
                g.DrawImage(theImage, rctImageDraw)
                theImage.Dispose()
            Next
        Next

DrawSelector:
    End Sub


    Private Sub tpUserDefinedBrush_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpUserDefinedBrush.Enter

        ' Without a saved project path, both buttons are turned off and the rest of the setup is
        ' skipped.
        If UserFilePathes.PathImages = "" Then
            btnNewImage.Enabled = False
            btnUserDefinedBrushApply.Enabled = False
            GeneralMessage("M04.02.01", "Save your file before using this function")
            Exit Sub
        End If

        If UserFilePathes.PathBitmapBrushes = "" Then
            Exit Sub
        End If

        Dim sapPapyrus As String = UserFilePathes.PathBitmapBrushes & "\Papyrus.jpg"
        Dim fiPapyrus As New IO.FileInfo(sapPapyrus)
        ' If Papyrus.jpg is missing, it is written from the image built into pbPapyrus. This gives
        ' the preview a default bitmap before any file is chosen.
        If Not fiPapyrus.Exists Then
            Dim imgPapyrus As Image = pbPapyrus.Image
            Dim PapyrusBytes As New IO.MemoryStream
            imgPapyrus.Save(PapyrusBytes, Imaging.ImageFormat.Jpeg)
            IO.File.WriteAllBytes(sapPapyrus, PapyrusBytes.ToArray)
        End If

        btnNewImage.Enabled = True

    End Sub

    Private Sub pbUserDefinedBrushPreview_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbUserDefinedBrushPreview.Paint
        If UserFilePathes.PathImages = "" Then
            Exit Sub
        End If

        Dim g As Graphics = e.Graphics

        Dim pathAndFileName As String = UserFilePathes.PathBitmapBrushes & "\Papyrus.jpg"
        ' A chosen bitmap replaces the default Papyrus.jpg.
        If UserDefinedBrushProperties.bmpFileName <> "" Then pathAndFileName = UserFilePathes.PathBitmapBrushes & "\" & UserDefinedBrushProperties.bmpFileName
        If pathAndFileName Is Nothing Then Exit Sub

        Dim sProperties() As String = pathAndFileName.Split("\")
        Dim indexLastArrEntry As Integer = sProperties.Length - 1
        ' An empty last path segment means the path ends in a backslash and names no file.
        If sProperties(indexLastArrEntry) = "" Then
            Exit Sub
        End If

        ' The preview tiles the selected picture, or Papyrus.jpg before one is chosen.
        Dim bmp As System.Drawing.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(pathAndFileName)))

        Dim rctDrawPicture As System.Drawing.Rectangle = New Rectangle(0, 0, pbUserDefinedBrushPreview.Width, pbUserDefinedBrushPreview.Height)

        Dim tbr As New TextureBrush(bmp)
        bmp.Dispose()
        g.FillRectangle(tbr, rctDrawPicture)
        ' The previous preview brush is disposed before being replaced, so SelectedBrush always
        ' holds the brush from the latest preview paint.
        If TypeOf SelectedBrush Is TextureBrush Then DirectCast(SelectedBrush, TextureBrush).Dispose()
        SelectedBrush = tbr

    End Sub

    Private Sub vscUserDefined_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vscUserDefined.Scroll
        ' The picture box is moved up by the scroll value inside its container, and the maximum
        ' follows its current height.
        vscUserDefined.Maximum = Me.pbUserDefined.Height
        Me.pbUserDefined.Top = -vscUserDefined.Value
    End Sub

    Private Sub btnNewImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewImage.Click

        ' Without a saved project file there is no brush folder to copy into.
        If UserFilePathes.PathAndFileName = "" Then
            GeneralMessage("M04.05.01", "Save your file before using this function")
            Exit Sub
        End If

        With ofd
            Dim result As Integer
            Dim strFileName4AddingAimage As String

            .DefaultExt = "vgPlus"
            .FileName = ""
            .ValidateNames = True

            'Set the starter filter
            .Filter = "*.jpg|*.jpg|*.jpeg|*.jpeg|*.bmp|*.bmp"

            'Set a caption
            .Title = "Open File"


            result = .ShowDialog()

            If result = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            strFileName4AddingAimage = .FileName

            Dim diDirectory As New IO.DirectoryInfo(UserFilePathes.PathBitmapBrushes)
            ' The brush folder is created by the grid paint, so it can be missing if that paint
            ' has not run yet.
            If Not diDirectory.Exists Then
                MessageWithDirAndFile("E04.05.02", "File not found")
                Exit Sub
            End If

            Dim fiFileIfile As New IO.FileInfo(strFileName4AddingAimage)

            ' The chosen file is copied into the brush folder under its own name.
            Dim strNewFileToCopy As String = UserFilePathes.PathBitmapBrushes & "\" & fiFileIfile.Name
            Dim fiFileOfile As New IO.FileInfo(strNewFileToCopy)

            'Check for existing file !!!
            If fiFileOfile.Exists Then
                GeneralMessage("M04.05.03", "File <" & strNewFileToCopy & "> already exists")
                pbUserDefined.Invalidate()
                Exit Sub
            End If

            IO.File.Copy(strFileName4AddingAimage, strNewFileToCopy)
            pbUserDefined.Invalidate()

        End With

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    Private Function getBrushString() As String
        ' The result is the brush type number, a comma, and that type's fields separated by
        ' commas, with colours written as signed ARGB integers. For example, opaque red as a solid
        ' brush gives "0,-65536", and type -1 gives just "-1,".
        Dim strBrushString As String = Me.TypeOfBrush.ToString & ","

        Select Case TypeOfBrush
            Case -1
                'nothing to do
            Case 0
                strBrushString &= SolidBrushProperties.BackColor.ToArgb
            Case 1
                ' The Boolean is written as "True" or "False".
                strBrushString &= HatchBrushProperties.ShowPattern & "," & CInt(HatchBrushProperties.PatternNumber) & "," & HatchBrushProperties.ForeColor.ToArgb & "," & HatchBrushProperties.BackColor.ToArgb
            Case 2
                ' The repeat count is read from the track bar, not from the Repeat field.
                strBrushString &= LinearGradientBrushProperties.Direction & "," & Me.tbLinearGradientBrushRepeat.Value & "," & LinearGradientBrushProperties.StartColor.ToArgb & "," & LinearGradientBrushProperties.EndColor.ToArgb
            Case 3
                ' Colors must hold at least four entries, or indexing fails.
                strBrushString &= PathGradientBrushProperties.Tile & "," & PathGradientBrushProperties.CenterColor.ToArgb & "," & PathGradientBrushProperties.Colors(0).ToArgb & "," & PathGradientBrushProperties.Colors(1).ToArgb & "," & PathGradientBrushProperties.Colors(2).ToArgb & "," & PathGradientBrushProperties.Colors(3).ToArgb
            Case 4
                ' For a bitmap brush the whole string, type prefix included, is replaced by the
                ' bare file name.
                strBrushString = UserDefinedBrushProperties.bmpFileName
        End Select

        Return strBrushString

    End Function
    '------------------------------------------------------------------------------------------------------------
    Private Sub btnNoFilling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoFilling.Click
        TypeOfBrush = -1
        BrushString = getBrushString()
        Cancel = False
        ' The form is hidden rather than closed, so the caller can still read BrushString and
        ' Cancel.
        Me.Visible = False
    End Sub
    '------------------------------------------------------------------------------------------------------------
    Private Sub btnColorDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorDialog.Click
        'Open a dialog to choose from existing colors or create a new one
        Dim cdResult As Integer = cd.ShowDialog()

        ' Cancelling the dialog leaves the current colour and controls unchanged.
        If cdResult <> Windows.Forms.DialogResult.OK Then Exit Sub
        CurrentColor = cd.Color

        ' The dialog returns opaque colours, so alpha is reset to full.
        Me.tbSolidBrushAlpha.Value = 255
        Me.tbSolidBrushRed.Value = CurrentColor.R
        Me.tbSolidBrushGreen.Value = CurrentColor.G
        Me.tbSolidBrushBlue.Value = CurrentColor.B

        Me.lblSolidBrushAlpha.Text = "Alpha: 255"
        Me.lblSolidBrushRed.Text = "Red: " & CurrentColor.R.ToString
        Me.lblSolidBrushGreen.Text = "Green: " & CurrentColor.G.ToString
        Me.lblSolidBrushBlue.Text = "Blue: " & CurrentColor.B.ToString

        ' R is widened to Integer first because adding Bytes in VB stays in Byte and would
        ' overflow past 255. For example, (255 + 128 + 0) / 3 = 127.67, which CInt rounds to 128.
        Dim iGrayValue As Integer = CInt((CInt(CurrentColor.R) + CurrentColor.G + CurrentColor.B) / 3)
        Me.tbSolidBrushGray.Value = iGrayValue

        'Show it in the proper PictureBox
        setSolidBrushColor()
        pbPreviewSolidBrush.Invalidate()
    End Sub
    '-------------------------------------------------------------------------------------------------

    Public Structure structHatchBrushProperties
        Public ShowPattern As Boolean
        ''' <summary>
        ''' getBrushString writes the pattern number as an Integer.
        ''' </summary>
        Public PatternNumber As Short
        Public ForeColor As Color
        Public BackColor As Color
    End Structure

    Public Structure structLinearGradientBrushProperties
        Public StartColor As Color
        Public EndColor As Color
        Public Direction As Integer
        Public Repeat As Integer
    End Structure

    Public Structure structPathGradientBrushProperties
        Public Tile As Integer
        Public CenterColor As Color
        ''' <summary>
        ''' getBrushString reads entries 0 to 3 of this array.
        ''' </summary>
        Public Colors() As Color
    End Structure

    Public Structure structSolidBrushProperties
        Public BackColor As Color
        Public DashStyle As Short
    End Structure

    Public Structure structUserDefinedBrushProperties
        ''' <summary>
        ''' Only the file name is stored; the brush folder path is added wherever the file is
        ''' opened.
        ''' </summary>
        Public bmpFileName As String
    End Structure

End Class
