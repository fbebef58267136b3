' Prepares the bitmap editor when the form loads, hiding the hieroglyph form and setting the font
' and colour defaults. It builds a white background bitmap the size of picDraw. In Edit mode it
' centres the loaded glyph bitmap on that background. It then shows a clone of the background in
' picDraw and resets the undo stack.
Option Compare Text

Imports System.Drawing.Drawing2D


Imports VisualGlyphPlus.frmDrawGlyph


Partial Public Class frmDrawBitmap
    Inherits System.Windows.Forms.Form

#Region "Event Procedures"


    Private Sub frmDrawGlyph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim bmG As Bitmap

        Dim rectDstBitmapGlyph As Rectangle

        Call hideFrmHieroglyphs()


        SelectedDrawingObject.ComputerFontName = "Arial"
        SelectedDrawingObject.ComputerFontPos = 32
        Call modVisualGlyph.FillListWithFontNames(cbFonts)

        With picDraw
            ' Alpha 0 makes the control's own colour invisible, so the white shown comes from the
            ' background image assigned below.
            .BackColor = Color.FromArgb(0, 255, 255, 255)
        End With

        InitializeObjects()


        ' Start Global Background and Draw Graphics
        CurrentBitmap.BackGroundImage = New Bitmap(picDraw.Width, picDraw.Height, bmpPixelFormat)

        gBackGroundImage = Graphics.FromImage(CurrentBitmap.BackGroundImage)
        ' Fills the new canvas with white so that undo slot 0 starts as an opaque white image.
        gBackGroundImage.Clear(Color.White)

        Select Case EditMode
            Case "New"
                ' A clone is displayed, so drawing on CurrentBitmap.BackGroundImage does not show
                ' until a new clone is assigned.
                picDraw.BackgroundImage = CType(CurrentBitmap.BackGroundImage.Clone, Bitmap)
                ' Both modes start the pointer at -1 and push the opening picture as undo slot 0.
                BitmapStackPointer = -1
                ReDim BitmapStack(0 To 0)
                Call ToStackDrawBitmap()
            Case "Edit"
                Call ReadBitmapFromFile(SelectedFileName)

                bmG = BitmapGlyph.Bitmap

                ' Centres the glyph: a 400×300 canvas and a 101×50 glyph give X = CInt(149.5) =
                ' 150 (banker's rounding) and Y = 125.
                rectDstBitmapGlyph.X = CInt(picDraw.Width / 2 - bmG.Width / 2)
                rectDstBitmapGlyph.Y = CInt(picDraw.Height / 2 - bmG.Height / 2)
                rectDstBitmapGlyph.Width = bmG.Width
                rectDstBitmapGlyph.Height = bmG.Height

                gBackGroundImage.DrawImage(bmG, rectDstBitmapGlyph)

                picDraw.BackgroundImage = CType(CurrentBitmap.BackGroundImage.Clone, Bitmap)

                BitmapStackPointer = -1
                ReDim BitmapStack(0 To 0)
                Call ToStackDrawBitmap()

        End Select


        DragPoints.SelectionFrameShape = "Rectangle"

        newObject.ObjectColor = Color.FromArgb(255, 0, 0, 0)


        gBackGroundImage = Graphics.FromImage(CurrentBitmap.BackGroundImage)
        ' Drawing made through CreateGraphics goes straight to the screen and is not kept in any
        ' bitmap.
        gBitmapPicDraw = picDraw.CreateGraphics


        btnCopy.Enabled = False
        btnCut.Enabled = False

        btnDeleteSelectedObject.Enabled = False


    End Sub

#End Region


End Class
