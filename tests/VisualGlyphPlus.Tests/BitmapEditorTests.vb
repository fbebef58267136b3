Imports System.IO

' The bitmap glyph editor. It needs a saved document, which sits behind the activation
' check, so the document is written by SaveFile and the editor is opened by btnNewGlyph_Click.
Public Class BitmapEditorTests


    ''' <summary>
    ''' Sends a left-button drag to the handlers named Prefix_MouseDown, Prefix_MouseMove and
    ''' Prefix_MouseUp. It presses at the start, moves to the integer midpoint, moves to the end and
    ''' then releases. From 100,100 to 160,140 the middle move lands at 130,120.
    ''' </summary>
    Private Shared Sub Drag(f As Form, Prefix As String, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        Invoke(f, Prefix & "_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, x1, y1, 0))
        Invoke(f, Prefix & "_MouseMove", New MouseEventArgs(MouseButtons.Left, 0, (x1 + x2) \ 2, (y1 + y2) \ 2, 0))
        Invoke(f, Prefix & "_MouseMove", New MouseEventArgs(MouseButtons.Left, 0, x2, y2, 0))
        Invoke(f, Prefix & "_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0))
    End Sub

    ''' <summary>Runs btnNewGlyph_Click; the modal editor it opens gets a rectangle drawn with the
    ''' rectangle tool and is then closed with Button.</summary>
    Private Shared Sub DrawNewGlyph(main As frmVisualGlyph, Button As String)
        InNewEditor(main, Sub(ed)
                              Invoke(ed, "btnRectangle_Click")
                              ' The drag spans 60 by 40 pixels on picDraw. Button names the
                              ' handler that ends the editor, btnApply_Click or btnCancel_Click in
                              ' the tests below.
                              Drag(ed, "picDraw", 100, 100, 160, 140)
                              Invoke(ed, Button)
                          End Sub)
    End Sub

    ''' <summary>Runs btnNewGlyph_Click, hands the modal editor it opens to act and then cancels it
    ''' if act left it open; what act throws is thrown here.</summary>
    Private Shared Sub InNewEditor(main As frmVisualGlyph, act As Action(Of frmDrawBitmap))
        ' Failure carries an exception out of the Tick handler, so it is raised in the calling
        ' test rather than inside the modal message loop.
        Dim Failure As Exception = Nothing
        ' btnNewGlyph_Click shows the editor modally and does not return until it closes. The work
        ' on the editor therefore runs from this timer, whose ticks the modal loop dispatches
        ' every 100 ms.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' ToArray takes a snapshot because act, or the cancel below, closes
                               ' the editor and so changes Application.OpenForms while the loop
                               ' runs.
                               For Each ed As frmDrawBitmap In Application.OpenForms.OfType(Of frmDrawBitmap).ToArray()
                                   ' Only a shown editor is acted on. A frmDrawBitmap that is open
                                   ' but not visible is passed over, and the timer keeps polling.
                                   If Not ed.Visible Then Continue For
                                   ' The timer stops before act, so a later tick does not hand the
                                   ' same editor to act a second time.
                                   t.Stop()
                                   Try
                                       act(ed)
                                   Catch ex As Exception
                                       Failure = ex
                                   End Try
                                   ' If act left the editor open, cancelling it ends the modal
                                   ' call. Without this, btnNewGlyph_Click would not return.
                                   If ed.Visible Then Invoke(ed, "btnCancel_Click")
                               Next
                           End Sub
        t.Start()
        Try
            Invoke(main, "btnNewGlyph_Click")
        Finally
            t.Stop()
        End Try
        If Failure IsNot Nothing Then Throw New Exception("The editor failed", Failure)
    End Sub

    ''' <summary>An empty page saved by SaveFile in a new folder; returns the folder.</summary>
    Private Shared Function SavedEmptyDocument() As String
        ' Each call gets a new folder named with a GUID in N format (32 hex digits, no hyphens).
        ' The Bitmaps subfolder therefore starts empty, which the names Bitmap1.png and
        ' Bitmap2.png asserted below rely on.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "vgBitmapTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, "Page.vgPlus")
        ' The name, folder and full path of UserFilePathes are all set to the same new document
        ' before it is saved.
        UserFilePathes.Name = "Page.vgPlus" : UserFilePathes.Path = dir : UserFilePathes.PathAndFileName = file
        CreateSubfolders(dir)
        ScreenObjects(0).Objects = Nothing
        SaveFile(file)
        Return dir
    End Function

    <Fact>
    Public Sub A_glyph_drawn_in_the_editor_is_saved_on_Apply_and_placed_as_a_602_object_and_Cancel_changes_nothing()
        Dim f As frmVisualGlyph = MainForm()
        Dim dir As String = SavedEmptyDocument()

        ' Cancel must leave both the Bitmaps folder and the page untouched.
        DrawNewGlyph(f, "btnCancel_Click")
        Assert.Empty(Directory.GetFiles(UserFilePathes.PathBitmaps))
        Assert.Null(ScreenObjects(0).Objects)

        DrawNewGlyph(f, "btnApply_Click")
        ' The rectangle (border width 8) is cut out of the white canvas.
        Dim saved As String = Path.Combine(dir, DirName_Bitmaps, "Bitmap1.png")
        Using bmp As New Bitmap(saved)
            ' The drag covered 60 by 40 pixels, and the ranges allow for the border around it. The
            ' pixel two rows down at mid-width lies on the top border, while the centre is the
            ' rectangle's white inside.
            Assert.InRange(bmp.Width, 66, 72) : Assert.InRange(bmp.Height, 44, 54)
            Assert.Equal(Color.Black.ToArgb, bmp.GetPixel(bmp.Width \ 2, 2).ToArgb)
            Assert.Equal(Color.White.ToArgb, bmp.GetPixel(bmp.Width \ 2, bmp.Height \ 2).ToArgb)
        End Using
        Assert.Equal("Bitmap1.png", BitmapGlyph.FileName)
        Assert.Equal("Bitmap1.png", f.txtGlyphEditorFileName.Text)

        ' With the glyph tool, a drag on the page places the new bitmap as an object of type 602
        ' whose Text2 names its file.
        Invoke(f, "btnDrawGlyph_Click")
        Drag(f, "pbDraw0", 200, 200, 260, 250)
        Assert.Equal(1, ScreenObjects(0).Objects.Length)
        Assert.Equal(602, ScreenObjects(0).Objects(0).Type)
        Assert.Equal("Bitmap1.png", ScreenObjects(0).Objects(0).Text2)
    End Sub

    <Fact>
    Public Sub The_glyph_placed_after_New_is_the_new_one_though_the_page_was_painted()
        Dim f As frmVisualGlyph = MainForm()
        SavedEmptyDocument()
        DrawNewGlyph(f, "btnApply_Click")
        Invoke(f, "btnDrawGlyph_Click")
        Drag(f, "pbDraw0", 200, 200, 260, 250)
        ' A second Apply gives Bitmap2.png. The page is then repainted with Bitmap1 on it, yet the
        ' next glyph placed, the second object, must still be the new file.
        DrawNewGlyph(f, "btnApply_Click")
        f.Refresh() ' paints the page with Bitmap1 on it
        Invoke(f, "btnDrawGlyph_Click")
        Drag(f, "pbDraw0", 400, 200, 460, 250)
        Assert.Equal("Bitmap2.png", ScreenObjects(0).Objects(1).Text2)
    End Sub

    <Fact>
    Public Sub A_horizontal_fill_dragged_up_from_below_the_canvas_fills_down_to_the_bottom_row()
        Dim f As frmVisualGlyph = MainForm()
        SavedEmptyDocument()
        Dim BottomRow As Color = Color.White
        InNewEditor(f, Sub(ed)
                           Dim h As Integer = ed.picDraw.Height
                           Invoke(ed, "btnFillHorizontal_Click")
                           ' The press is 20 pixels above the bottom edge. The first move goes 10
                           ' pixels below the canvas and the second comes back. The bottom row, y
                           ' = h - 1, must then no longer be white.
                           Invoke(ed, "picDraw_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, h - 20, 0))
                           Invoke(ed, "picDraw_MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 100, h + 10, 0))
                           Invoke(ed, "picDraw_MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 100, h - 20, 0))
                           BottomRow = CType(ed.picDraw.BackgroundImage, Bitmap).GetPixel(100, h - 1)
                       End Sub)
        Assert.NotEqual(Color.White.ToArgb, BottomRow.ToArgb)
    End Sub

    <Fact>
    Public Sub The_saved_frame_pads_two_pixels_left_and_takes_a_drawing_up_to_the_right_edge()
        Dim ed As New frmDrawBitmap
        Dim frame As Rectangle
        Using bmp As New Bitmap(20, 20)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
            End Using
            ' The bitmap is 20 by 20 and white, with black at 5,5 and at 19,8 in its last column.
            ' The frame's corner comes out at 3,3, two pixels before the nearest black pixel on
            ' each axis.
            bmp.SetPixel(5, 5, Color.Black) : bmp.SetPixel(19, 8, Color.Black)
            ' getBoundingFrame is a private instance method, so it is found with the NonPublic and
            ' Instance flags and called by reflection on an editor that is never shown.
            frame = CType(GetType(frmDrawBitmap).GetMethod("getBoundingFrame", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(ed, {bmp}), Rectangle)
        End Using
        Assert.Equal(3, frame.X)
        Assert.Equal(3, frame.Y)
        ed.Dispose()
    End Sub

    <Fact>
    Public Sub Apply_after_scrolling_takes_the_marked_first_thumbnail_of_the_new_page()
        MainForm()
        ' The bitmaps folder points at a new temporary folder holding 20 blank 8 by 8 PNG files,
        ' B0 to B19.
        UserFilePathes.PathBitmaps = Path.Combine(Path.GetTempPath(), "vgThumbnailTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(UserFilePathes.PathBitmaps)
        For i As Integer = 0 To 19
            Using bmp As New Bitmap(8, 8)
                bmp.Save(Path.Combine(UserFilePathes.PathBitmaps, "B" & i & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        Using frm As New frmThumbnail With {.BitmapOrVectorGraphic = "Bitmap", .PathImagesOrGlyphs = UserFilePathes.PathBitmaps}
            frm.Show()
            ' A click on pbThumbnail_3 marks it, and pb_Click gets that box as its sender.
            Invoke(frm, "pb_Click", Sender:=frm.Controls("pbThumbnail_3"))
            ' The scroll bar goes to 1 and then to 2. The assert after it makes sure pbThumbnail_0
            ' now shows a file other than the marked one.
            frm.vsb.Value = 1 : frm.vsb.Value = 2
            Dim First As String = frm.Controls("pbThumbnail_0").Tag.ToString
            Assert.NotEqual(frm.Controls("pbThumbnail_3").Tag.ToString, First)
            ' Apply must give the file name from pbThumbnail_0's Tag path on the scrolled page,
            ' not the thumbnail marked before the scroll.
            Invoke(frm, "btnApply_Click")
            Assert.Equal(Path.GetFileName(First), frm.SelectedFileName)
        End Using
    End Sub

    <Fact>
    Public Sub A_character_picked_in_the_font_grid_stays_picked_when_the_grid_is_painted_again()
        Dim f As frmVisualGlyph = MainForm()
        SavedEmptyDocument()
        Dim Picked, AfterPaint As Integer
        InNewEditor(f, Sub(ed)
                           ' SelectedDrawingObject is private and read by reflection.
                           ' ComputerFontPos is reached late bound on the value it returns.
                           Dim Pos = Function() CInt(GetType(frmDrawBitmap).GetField("SelectedDrawingObject", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(ed).ComputerFontPos)
                           Dim Paint = Sub()
                                           ' The grid is painted through its own Paint handler
                                           ' into a bitmap of the grid's size.
                                           Using bmp As New Bitmap(ed.picFontSigns.Width, ed.picFontSigns.Height), g As Graphics = Graphics.FromImage(bmp)
                                               Invoke(ed, "picFontSigns_Paint", New PaintEventArgs(g, New Rectangle(Point.Empty, bmp.Size)))
                                           End Using
                                       End Sub
                           Paint()
                           ' The press is at the centre of the grid. The position picked must not
                           ' be &H20, and it must be unchanged after the grid is painted again.
                           Invoke(ed, "picFontSigns_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, ed.picFontSigns.Width \ 2, ed.picFontSigns.Height \ 2, 0))
                           Picked = Pos()
                           Paint()
                           AfterPaint = Pos()
                       End Sub)
        Assert.NotEqual(&H20, Picked)
        Assert.Equal(Picked, AfterPaint)
    End Sub

End Class
