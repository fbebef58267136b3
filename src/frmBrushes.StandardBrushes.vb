' Edits five kinds of fill brush (solid, hatch, linear gradient, path gradient and image file),
' each on its own tab of tcBrushes, and previews them. Scroll handlers read a tab's ARGB
' trackbars, build a Color, write it into that tab's shared properties structure and invalidate
' the tab's preview PictureBox. The Paint handlers then build a brush from those properties, draw
' it over a centred glyph and leave the brush in SelectedBrush. The setTb* methods go the other
' way, pushing a stored Color back into trackbars and labels. Apply records TypeOfBrush and
' BrushString, and Cancel sets Cancel; both only hide the form.
Option Compare Text

Partial Public Class frmBrushes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Syncs every tab's controls from the stored properties, then re-syncs and selects only the
    ''' tab for the current TypeOfBrush.
    ''' </summary>
    Private Sub frmBrushes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Makes sure Colors has exactly the four slots 0 to 3 that the path gradient code indexes,
        ' keeping any entries already there.
        ReDim Preserve PathGradientBrushProperties.Colors(0 To 3)
        setTbSolidBrush(SolidBrushProperties.BackColor)
        setTbHatchBrush(HatchBrushProperties.ForeColor)
        setTbHatchBrush(HatchBrushProperties.BackColor)
        tbHatchBrushPattern.Value = HatchBrushProperties.PatternNumber

        setTbLinearGradientBrush(LinearGradientBrushProperties.StartColor)
        ' A Repeat of -1 or 0 becomes 1 before it reaches the trackbar, because the linear preview
        ' divides the rectangle size by the trackbar value.
        Select Case LinearGradientBrushProperties.Repeat
            Case -1, 0
                LinearGradientBrushProperties.Repeat = 1
        End Select
        tbLinearGradientBrushRepeat.Value = LinearGradientBrushProperties.Repeat

        setTbPathGradientBrush(PathGradientBrushProperties.CenterColor)

        ' An empty stored name skips the image lookup entirely, so no file-not-found message
        ' appears on first use.
        If (Not UserDefinedBrushProperties.bmpFileName = "") Then
            setTbUserDefinedImage(UserDefinedBrushProperties.bmpFileName)
        End If

        pbPreviewSolidBrush.Invalidate()
        pbPreviewSolidBrush.Invalidate()
        pbPreviewHatchBrush.Invalidate()
        pbLinearGradientBrushPreview.Invalidate()
        pbPathGradientBrushPreview.Invalidate()
        pbUserDefined.Invalidate()


        ' A TypeOfBrush of -1 means no brush has been chosen yet. In that case the solid brush is
        ' reset to opaque white; any other value re-syncs that kind's tab.
        Select Case TypeOfBrush

            Case -1
                SolidBrushProperties.BackColor = Color.FromArgb(255, 255, 255, 255)
                setTbSolidBrush(Color.FromArgb(255, 255, 255, 255))
                pbPreviewSolidBrush.Invalidate()

            Case BrushType.bSolidBrush
                setTbSolidBrush(SolidBrushProperties.BackColor)
                pbPreviewSolidBrush.Invalidate()

            Case BrushType.bHatchBrush
                setTbHatchBrush(HatchBrushProperties.ForeColor)
                setTbHatchBrush(HatchBrushProperties.BackColor)
                tbHatchBrushPattern.Value = HatchBrushProperties.PatternNumber
                pbPreviewHatchBrush.Invalidate()

            Case BrushType.bLinearGradientBrush
                setTbLinearGradientBrush(LinearGradientBrushProperties.StartColor)
                tbLinearGradientBrushRepeat.Value = LinearGradientBrushProperties.Repeat
                pbLinearGradientBrushPreview.Invalidate()

            Case BrushType.bPathGradientBrush
                setTbPathGradientBrush(PathGradientBrushProperties.CenterColor)
                pbPathGradientBrushPreview.Invalidate()

            Case BrushType.bUserDefinedBrush
                setTbUserDefinedImage(UserDefinedBrushProperties.bmpFileName)
                pbUserDefined.Invalidate()

        End Select

        ' SelectTab with an Integer selects by tab index, so the BrushType values must match the
        ' order of the tabs in tcBrushes.
        If (Not TypeOfBrush = -1) Then
            tcBrushes.SelectTab(TypeOfBrush)
        End If

        ' setTbUserDefinedImage lets this name through even when the file does not exist.
        UserDefinedBrushProperties.bmpFileName = "Papyrus.jpg"

    End Sub

    ''' <summary>
    ''' F1 calls frmVisualGlyph.ShowHelp with 1, and F3 passes this form to FormToClipboard.
    ''' </summary>
    Private Sub frmBrushes_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case Keys.F3
                FormToClipboard(Me)
        End Select
    End Sub

    Private Sub tcBrushes_Selecting(sender As System.Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles tcBrushes.Selecting


    End Sub

    ''' <summary>
    ''' Copies a colour into the solid tab's four trackbars and labels, and derives the gray slider
    ''' from it; SolidBrushProperties is not changed. Setting TrackBar.Value in code does not raise
    ''' Scroll, so this does not feed back into the scroll handlers.
    ''' </summary>
    Private Sub setTbSolidBrush(Color As Color)

        tbSolidBrushAlpha.Value = Color.A
        tbSolidBrushRed.Value = Color.R
        tbSolidBrushGreen.Value = Color.G
        tbSolidBrushBlue.Value = Color.B

        lblSolidBrushAlpha.Text = "Alpha: " & Color.A.ToString
        lblSolidBrushRed.Text = "Red: " & Color.R.ToString
        lblSolidBrushGreen.Text = "Green: " & Color.G.ToString
        lblSolidBrushBlue.Text = "Blue: " & Color.B.ToString

        ' CInt on R makes the sum an Integer instead of a Byte, which could overflow above 255.
        ' The result of "/" is a Double rounded on assignment; for example, R=255, G=128 and B=0
        ' give 383/3 = 127.67, which becomes 128.
        Dim Gray As Integer = (CInt(Color.R) + Color.G + Color.B) / 3

        tbSolidBrushGray.Value = Gray
        lblSolidBrushGray.Text = Gray.ToString

    End Sub

    ''' <summary>
    ''' Resets the path tab's trackbars to opaque white and all four edge colours to black; the
    ''' labels and the preview are left as they were.
    ''' </summary>
    Private Sub setPathGradientBrush()

        tbPathGradientBrushAlpha.Value = 255
        tbPathGradientBrushRed.Value = 255
        tbPathGradientBrushGreen.Value = 255
        tbPathGradientBrushBlue.Value = 255
        PathGradientBrushProperties.CenterColor = Color.White

        PathGradientBrushProperties.Colors(0) = Color.Black
        PathGradientBrushProperties.Colors(1) = Color.Black
        PathGradientBrushProperties.Colors(2) = Color.Black
        PathGradientBrushProperties.Colors(3) = Color.Black

    End Sub

    ''' <summary>
    ''' Loads a colour into the hatch trackbars and labels. It also reapplies the stored pattern
    ''' number to the pattern trackbar and the group box caption, whichever colour is passed.
    ''' </summary>
    Private Sub setTbHatchBrush(Color As Color)

        tbHatchBrushAlpha.Value = Color.A
        tbHatchBrushRed.Value = Color.R
        tbHatchBrushGreen.Value = Color.G
        tbHatchBrushBlue.Value = Color.B

        lblHatchBrushAlpha.Text = "Alpha: " & Color.A.ToString
        lblHatchBrushRed.Text = "Red: " & Color.R.ToString
        lblHatchBrushGreen.Text = "Green: " & Color.G.ToString
        lblHatchBrushBlue.Text = "Blue: " & Color.B.ToString

        tbHatchBrushPattern.Value = HatchBrushProperties.PatternNumber

        gbPattern.Text = "Pattern: " & HatchBrushProperties.PatternNumber.ToString

        tbHatchBrushPattern.Value = HatchBrushProperties.PatternNumber

    End Sub

    ''' <summary>
    ''' Only the colour controls are set here; callers set the repeat trackbar separately.
    ''' </summary>
    Private Sub setTbLinearGradientBrush(Color As Color)

        tbLinearGradientBrushAlpha.Value = Color.A
        tbLinearGradientBrushRed.Value = Color.R
        tbLinearGradientBrushGreen.Value = Color.G
        tbLinearGradientBrushBlue.Value = Color.B

        lblLinearGradientBrushAlpha.Text = "Alpha: " & Color.A.ToString
        lblLinearGradientBrushRed.Text = "Red: " & Color.R.ToString
        lblLinearGradientBrushGreen.Text = "Green: " & Color.G.ToString
        lblLinearGradientBrushBlue.Text = "Blue: " & Color.B.ToString

    End Sub

    ''' <summary>
    ''' Loads a colour into the path tab's trackbars and labels, and shows the tile count as well.
    ''' </summary>
    Private Sub setTbPathGradientBrush(Color As Color)

        tbPathGradientBrushAlpha.Value = Color.A
        tbPathGradientBrushRed.Value = Color.R
        tbPathGradientBrushGreen.Value = Color.G
        tbPathGradientBrushBlue.Value = Color.B

        lblPathGradientBrushAlpha.Text = "Alpha: " & Color.A.ToString
        lblPathGradientBrushRed.Text = "Red: " & Color.R.ToString
        lblPathGradientBrushGreen.Text = "Green: " & Color.G.ToString
        lblPathGradientBrushBlue.Text = "Blue: " & Color.B.ToString

        ' Tile is kept at 1 or more because the preview treats 1 as untiled and divides the
        ' rectangle width by any other value.
        If PathGradientBrushProperties.Tile < 1 Then
            PathGradientBrushProperties.Tile = 1
        End If

        tbPathGradientBrushTile.Value = PathGradientBrushProperties.Tile
        lblPathGradientBrushTile.Text = PathGradientBrushProperties.Tile.ToString

    End Sub

    ''' <summary>
    ''' Looks up an image file by name, and on success stores the name and enables Apply.
    ''' </summary>
    Private Sub setTbUserDefinedImage(bmpFileName As String)

        ' When UserFilePathes.PathImages is empty the method returns at once, leaving the preview,
        ' the stored name and the Apply button untouched.
        If UserFilePathes.PathImages = "" Then
            Exit Sub
        End If

        ' The full name is built from PathBitmapBrushes, a backslash and the bare file name.
        UserDefinedPathAndFileName = UserFilePathes.PathBitmapBrushes & "\" & bmpFileName
        Dim fiUserDefined As New IO.FileInfo(UserDefinedPathAndFileName)

        ' A missing file disables Apply, shows message E04.04.01 and stops, except for
        ' "Papyrus.jpg", which continues as if it were found.
        If (Not fiUserDefined.Exists) Then
            If (Not bmpFileName = "Papyrus.jpg") Then
                btnUserDefinedBrushApply.Enabled = False
                MessageWithDirAndFile("E04.04.01", "File not found")
                Exit Sub
            End If
        End If

        pbUserDefinedBrushPreview.Invalidate()
        UserDefinedBrushProperties.bmpFileName = bmpFileName
        btnUserDefinedBrushApply.Enabled = True

    End Sub

    ''' <summary>
    ''' TypeOfBrush is set before getBrushString is called, so anything that reads it there sees the
    ''' new kind. FileSaved is cleared to mark a change, and the form is hidden, not closed.
    ''' </summary>
    Private Sub btnSolidBrushApply_Click_1(sender As System.Object, e As System.EventArgs) Handles btnSolidBrushApply.Click

        TypeOfBrush = BrushType.bSolidBrush
        BrushString = getBrushString()
        Cancel = False
        Me.Visible = False
        FileSaved = False

    End Sub

    ''' <summary>
    ''' Only Cancel is set. Colours already written into the shared properties by scrolling are not
    ''' rolled back.
    ''' </summary>
    Private Sub btnSolidBrushCancel_Click_2(sender As System.Object, e As System.EventArgs) Handles btnSolidBrushCancel.Click

        Cancel = True
        Me.Visible = False

    End Sub

    Private Sub btnHatchBrushApply_Click(sender As System.Object, e As System.EventArgs) Handles btnHatchBrushApply.Click

        TypeOfBrush = BrushType.bHatchBrush
        BrushString = getBrushString()
        Cancel = False
        Me.Visible = False
        FileSaved = False

    End Sub

    Private Sub btnHatchBrushCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnHatchBrushCancel.Click

        Cancel = True
        Me.Visible = False

    End Sub

    Private Sub btnLinearGradientBrushApply_Click(sender As System.Object, e As System.EventArgs) Handles btnLinearGradientBrushApply.Click

        TypeOfBrush = BrushType.bLinearGradientBrush
        ' Repeat is refreshed from the trackbar before the brush string is built.
        LinearGradientBrushProperties.Repeat = tbLinearGradientBrushRepeat.Value
        BrushString = getBrushString()
        Cancel = False
        Me.Visible = False
        FileSaved = False

    End Sub

    Private Sub btnLinearGradientBrushCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnLinearGradientBrushCancel.Click

        Cancel = True
        Me.Visible = False

    End Sub

    Private Sub btnPathGradientBrushApply_Click(sender As System.Object, e As System.EventArgs) Handles btnPathGradientBrushApply.Click

        TypeOfBrush = BrushType.bPathGradientBrush
        BrushString = getBrushString()
        Cancel = False
        Me.Visible = False
        FileSaved = False

    End Sub

    Private Sub btnUserDefinedBrushCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnUserDefinedBrushCancel.Click

        Cancel = True
        Me.Visible = False

    End Sub

    Private Sub btnPathGradientBrushCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnPathGradientBrushCancel.Click

        Cancel = True
        Me.Visible = False

    End Sub

    Private Sub btnUserDefinedBrushApply_Click(sender As System.Object, e As System.EventArgs) Handles btnUserDefinedBrushApply.Click

        TypeOfBrush = BrushType.bUserDefinedBrush
        BrushString = getBrushString()
        ' Whatever getBrushString returns replaces the stored image file name.
        UserDefinedBrushProperties.bmpFileName = BrushString
        Cancel = False
        Me.Visible = False
        FileSaved = False

    End Sub

    ''' <summary>
    ''' Each solid-tab colour scroll follows the same steps: update its label, rebuild the colour
    ''' from all four trackbars, then repaint the preview.
    ''' </summary>
    Private Sub tbSolidBrushAlpha_Scroll(sender As Object, e As System.EventArgs) Handles tbSolidBrushAlpha.Scroll

        lblSolidBrushAlpha.Text = "Alpha: " & tbSolidBrushAlpha.Value
        setSolidBrushColor()
        pbPreviewSolidBrush.Invalidate()

    End Sub

    Private Sub tbSolidBrushRed_Scroll(sender As System.Object, e As System.EventArgs) Handles tbSolidBrushRed.Scroll

        lblSolidBrushRed.Text = "Red: " & tbSolidBrushRed.Value
        setSolidBrushColor()
        pbPreviewSolidBrush.Invalidate()

    End Sub

    Private Sub tbSolidBrushGreen_Scroll(sender As System.Object, e As System.EventArgs) Handles tbSolidBrushGreen.Scroll

        lblSolidBrushGreen.Text = "Green: " & tbSolidBrushGreen.Value
        setSolidBrushColor()
        pbPreviewSolidBrush.Invalidate()

    End Sub

    Private Sub tbSolidBrushBlue_Scroll(sender As System.Object, e As System.EventArgs) Handles tbSolidBrushBlue.Scroll

        lblSolidBrushBlue.Text = "Blue: " & tbSolidBrushBlue.Value
        setSolidBrushColor()
        pbPreviewSolidBrush.Invalidate()

    End Sub

    ''' <summary>
    ''' Forces red, green and blue to the gray value and keeps the current alpha. For example, gray
    ''' 100 with alpha 200 stores FromArgb(200, 100, 100, 100).
    ''' </summary>
    Private Sub tbSolidBrushGray_Scroll(sender As Object, e As System.EventArgs) Handles tbSolidBrushGray.Scroll

        Dim Gray As Integer
        Dim Alpha As Integer

        Alpha = tbSolidBrushAlpha.Value
        Gray = tbSolidBrushGray.Value

        tbSolidBrushGray.Value = Gray
        lblSolidBrushGray.Text = Gray.ToString

        SolidBrushProperties.BackColor = Color.FromArgb(Alpha, Gray, Gray, Gray)
        tbSolidBrushRed.Value = Gray
        tbSolidBrushGreen.Value = Gray
        tbSolidBrushBlue.Value = Gray
        lblSolidBrushRed.Text = "Red: " & Gray.ToString
        lblSolidBrushGreen.Text = "Green: " & Gray.ToString
        lblSolidBrushBlue.Text = "Blue: " & Gray.ToString
        pbPreviewSolidBrush.Invalidate()

    End Sub

    ''' <summary>
    ''' Rebuilds the solid colour from the four trackbars, then moves the gray slider to their
    ''' rounded mean. For example, 10, 20 and 31 give 61/3 = 20.33, which becomes 20.
    ''' </summary>
    Private Sub setSolidBrushColor()

        Dim Alpha As Integer = tbSolidBrushAlpha.Value
        Dim Red, Green, Blue As Integer

        Red = tbSolidBrushRed.Value
        Green = tbSolidBrushGreen.Value
        Blue = tbSolidBrushBlue.Value

        SolidBrushProperties.BackColor = Color.FromArgb(Alpha, Red, Green, Blue)

        Dim Gray As Integer = (Red + Green + Blue) / 3

        tbSolidBrushGray.Value = Gray
        lblSolidBrushGray.Text = Gray.ToString

    End Sub

    ''' <summary>
    ''' The glyph is drawn first and the colour is filled over it, so a partly transparent alpha
    ''' lets the glyph show through. The brush is kept in SelectedBrush, not disposed.
    ''' </summary>
    Private Sub pbPreviewSolidBrush_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pbPreviewSolidBrush.Paint

        Dim Margin As Single = 10
        Dim newRectF As RectangleF
        Dim newBrush As Brush
        Dim g As Graphics = e.Graphics

        newBrush = New SolidBrush(SolidBrushProperties.BackColor)

        ' The fill is inset 10 pixels on each side; a 200 by 150 box gives the rectangle (10, 10,
        ' 180, 130).
        newRectF = New RectangleF(Margin, Margin, pbPreviewSolidBrush.Width - 2 * Margin, pbPreviewSolidBrush.Height - 2 * Margin)

        DrawCenteredGlyph(g, pbPreviewSolidBrush)

        g.FillRectangle(newBrush, newRectF)
        SelectedBrush = newBrush

    End Sub

    ''' <summary>
    ''' Draws "!" in the font "vgPlus01" at size 150 in black, centred in the given PictureBox.
    ''' </summary>
    Private Sub DrawCenteredGlyph(g As Graphics, picPreView As PictureBox)

        Dim Margin As Single = 10
        Dim newFont As Font
        Dim strCharacter As String
        Dim strCharacterSize As SizeF
        Dim newPointF As PointF

        strCharacter = "!"
        newFont = New Font("vgPlus01", 150, FontStyle.Regular)

        ' The measured size centres the string. For example, a 200-pixel-wide box and a string 60
        ' pixels wide give x = 100 - 30 = 70.
        strCharacterSize = g.MeasureString(strCharacter, newFont)

        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        Dim newBrush As Brush
        newBrush = New SolidBrush(SolidBrushProperties.BackColor)

        newPointF = New PointF((picPreView.Width / 2 - strCharacterSize.Width / 2), (picPreView.Height / 2 - strCharacterSize.Height / 2))
        g.DrawString(strCharacter, newFont, Brushes.Black, newPointF)
        newFont.Dispose()
        newBrush.Dispose()

    End Sub

    ''' <summary>
    ''' The two radio buttons choose which hatch colour the trackbars edit. CheckedChanged fires on
    ''' both checking and unchecking, so a switch can run both handlers.
    ''' </summary>
    Private Sub rbHatchBrushColorLines_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbHatchBrushColorLines.CheckedChanged
        setTbHatchBrush(HatchBrushProperties.ForeColor)
        pbPreviewHatchBrush.Invalidate()
    End Sub

    Private Sub rbHatchBrushColorBackGround_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbHatchBrushColorBackGround.CheckedChanged
        setTbHatchBrush(HatchBrushProperties.BackColor)
        pbPreviewHatchBrush.Invalidate()
    End Sub

    ''' <summary>
    ''' Moving the pattern slider turns on pattern display, so the preview uses a HatchBrush from
    ''' then on. PatternNumber is passed straight to the HatchBrush constructor as its HatchStyle,
    ''' so the trackbar range must stay within the HatchStyle values.
    ''' </summary>
    Private Sub tbHatchBrushPattern_Scroll(sender As Object, e As System.EventArgs) Handles tbHatchBrushPattern.Scroll

        HatchBrushProperties.ShowPattern = True
        HatchBrushProperties.PatternNumber = tbHatchBrushPattern.Value
        gbPattern.Text = "Pattern: " & HatchBrushProperties.PatternNumber
        pbPreviewHatchBrush.Invalidate()

    End Sub

    Private Sub tbHatchBrushAlpha_Scroll(sender As Object, e As System.EventArgs) Handles tbHatchBrushAlpha.Scroll

        lblHatchBrushAlpha.Text = "Alpha: " & tbHatchBrushAlpha.Value
        setHatchBrushColor()
        pbPreviewHatchBrush.Invalidate()

    End Sub

    Private Sub tbHatchBrushRed_Scroll(sender As Object, e As System.EventArgs) Handles tbHatchBrushRed.Scroll

        lblHatchBrushRed.Text = "Red: " & tbHatchBrushRed.Value
        setHatchBrushColor()
        pbPreviewHatchBrush.Invalidate()

    End Sub

    Private Sub tbHatchBrushGreen_Scroll(sender As Object, e As System.EventArgs) Handles tbHatchBrushGreen.Scroll

        lblHatchBrushGreen.Text = "Green: " & tbHatchBrushGreen.Value
        setHatchBrushColor()
        pbPreviewHatchBrush.Invalidate()

    End Sub

    Private Sub tbHatchBrushBlue_Scroll(sender As Object, e As System.EventArgs) Handles tbHatchBrushBlue.Scroll

        lblHatchBrushBlue.Text = "Blue: " & tbHatchBrushBlue.Value
        setHatchBrushColor()
        pbPreviewHatchBrush.Invalidate()

    End Sub

    ''' <summary>
    ''' Builds CurrentColor from the hatch trackbars and stores it as ForeColor or BackColor. Select
    ''' Case True takes the first checked radio button; if neither is checked, only CurrentColor
    ''' changes.
    ''' </summary>
    Private Sub setHatchBrushColor()

        Dim Alpha As Integer = tbHatchBrushAlpha.Value
        Dim Red, Green, Blue As Integer

        Red = tbHatchBrushRed.Value
        Green = tbHatchBrushGreen.Value
        Blue = tbHatchBrushBlue.Value

        CurrentColor = Color.FromArgb(Alpha, Red, Green, Blue)

        Select Case True

            Case rbHatchBrushColorLines.Checked
                HatchBrushProperties.ForeColor = CurrentColor

            Case rbHatchBrushColorBackGround.Checked
                HatchBrushProperties.BackColor = CurrentColor

        End Select

        pbPreviewHatchBrush.Invalidate()

    End Sub

    ''' <summary>
    ''' Fills the whole box with no margin. Until a pattern has been chosen, the fill is a plain
    ''' BackColor, which covers the glyph unless it is partly transparent.
    ''' </summary>
    Private Sub pbPreviewHatchBrush_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pbPreviewHatchBrush.Paint

        Dim g As Graphics
        Dim newHatchBrush As Drawing2D.HatchBrush
        Dim newRect As Rectangle
        Dim newBrush As Brush
        Dim pbWidth, pbHeight As Integer

        With pbPreviewHatchBrush
            pbHeight = .Height
            pbWidth = .Width
        End With

        g = e.Graphics

        DrawCenteredGlyph(g, pbPreviewHatchBrush)

        Select Case HatchBrushProperties.ShowPattern

            Case False
                newBrush = New SolidBrush(HatchBrushProperties.BackColor)
                g.FillRectangle(newBrush, New Rectangle(0, 0, pbWidth, pbHeight))
                SelectedBrush = newBrush

            Case True
                ' Uses ForeColor for the hatch lines and BackColor for the gaps.
                newHatchBrush = New Drawing2D.HatchBrush(HatchBrushProperties.PatternNumber, HatchBrushProperties.ForeColor, HatchBrushProperties.BackColor)
                g.FillRectangle(newHatchBrush, New Rectangle(0, 0, pbWidth, pbHeight))
                SelectedBrush = newHatchBrush

        End Select

    End Sub

    ''' <summary>
    ''' The three direction buttons store a LinearGradientOption that the preview converts with
    ''' vgLinearGradientMode.
    ''' </summary>
    Private Sub rbLinearGradientBrushHorizontal_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbLinearGradientBrushHorizontal.CheckedChanged

        LinearGradientBrushProperties.Direction = LinearGradientOption.loHorizontal
        pbLinearGradientBrushPreview.Invalidate()

    End Sub

    Private Sub rbLinearGradientBrushVertical_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbLinearGradientBrushVertical.CheckedChanged

        LinearGradientBrushProperties.Direction = LinearGradientOption.loVertical
        pbLinearGradientBrushPreview.Invalidate()

    End Sub

    Private Sub rbLinearGradientBrushDiagonal_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbLinearGradientBrushDiagonal.CheckedChanged

        LinearGradientBrushProperties.Direction = LinearGradientOption.loDiagonal
        pbLinearGradientBrushPreview.Invalidate()

    End Sub

    ''' <summary>
    ''' Choosing the start or end colour only loads it into the trackbars. No repaint is needed
    ''' because no colour changed.
    ''' </summary>
    Private Sub rbLinearGradientBrushStart_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbLinearGradientBrushStart.CheckedChanged

        setTbLinearGradientBrush(LinearGradientBrushProperties.StartColor)

    End Sub

    Private Sub rbLinearGradientBrushEnd_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbLinearGradientBrushEnd.CheckedChanged

        setTbLinearGradientBrush(LinearGradientBrushProperties.EndColor)

    End Sub

    Private Sub tbLinearGradientBrushAlpha_Scroll(sender As Object, e As System.EventArgs) Handles tbLinearGradientBrushAlpha.Scroll

        lblLinearGradientBrushAlpha.Text = "Alpha: " & tbLinearGradientBrushAlpha.Value
        setLinearGradientBrushCurrentColor()

    End Sub

    Private Sub tbLinearGradientBrushRed_Scroll(sender As Object, e As System.EventArgs) Handles tbLinearGradientBrushRed.Scroll

        lblLinearGradientBrushRed.Text = "Red: " & tbLinearGradientBrushRed.Value
        setLinearGradientBrushCurrentColor()

    End Sub

    Private Sub tbLinearGradientBrushGreen_Scroll(sender As Object, e As System.EventArgs) Handles tbLinearGradientBrushGreen.Scroll

        lblLinearGradientBrushGreen.Text = "Green: " & tbLinearGradientBrushGreen.Value
        setLinearGradientBrushCurrentColor()

    End Sub

    Private Sub tbLinearGradientBrushBlue_Scroll(sender As Object, e As System.EventArgs) Handles tbLinearGradientBrushBlue.Scroll

        lblLinearGradientBrushBlue.Text = "Blue: " & tbLinearGradientBrushBlue.Value
        setLinearGradientBrushCurrentColor()

    End Sub

    ''' <summary>
    ''' Stores the new repeat count, then calls setLinearGradientBrushCurrentColor. That call
    ''' rewrites the selected colour from the unchanged trackbars and triggers the repaint.
    ''' </summary>
    Private Sub tbLinearGradientBrushRepeat_Scroll(sender As Object, e As System.EventArgs) Handles tbLinearGradientBrushRepeat.Scroll

        LinearGradientBrushProperties.Repeat = tbLinearGradientBrushRepeat.Value
        lblLinearGradientBrushRepeat.Text = LinearGradientBrushProperties.Repeat.ToString
        setLinearGradientBrushCurrentColor()

    End Sub

    ''' <summary>
    ''' Same pattern as setHatchBrushColor, but the target is the start or end colour, whichever
    ''' radio button is checked.
    ''' </summary>
    Private Sub setLinearGradientBrushCurrentColor()

        Dim Alpha As Integer = tbLinearGradientBrushAlpha.Value
        Dim Red, Green, Blue As Integer

        Red = tbLinearGradientBrushRed.Value
        Green = tbLinearGradientBrushGreen.Value
        Blue = tbLinearGradientBrushBlue.Value

        CurrentColor = Color.FromArgb(Alpha, Red, Green, Blue)

        Select Case True

            Case rbLinearGradientBrushStart.Checked
                LinearGradientBrushProperties.StartColor = CurrentColor

            Case rbLinearGradientBrushEnd.Checked
                LinearGradientBrushProperties.EndColor = CurrentColor

        End Select

        pbLinearGradientBrushPreview.Invalidate()

    End Sub

    ''' <summary>
    ''' Draws the glyph, then fills the inner rectangle with a gradient defined on a rectangle
    ''' repeat times smaller. LinearGradientBrush tiles beyond its own rectangle, so the gradient
    ''' repeats across the fill.
    ''' </summary>
    Private Sub pbLinearGradientBrushPreview_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pbLinearGradientBrushPreview.Paint

        Dim g As Graphics
        Dim linGrBrush As Drawing2D.LinearGradientBrush
        Dim newRect As Rectangle
        Dim origRect As Rectangle
        Dim repeat As Integer
        Dim iWidth As Single

        g = e.Graphics
        DrawCenteredGlyph(g, pbLinearGradientBrushPreview)

        With pbLinearGradientBrushPreview
            origRect = New Rectangle(10, 10, .Width - 20, .Height - 20)
            newRect = New Rectangle(origRect.X, origRect.Y, .Width, .Height)
        End With

        repeat = tbLinearGradientBrushRepeat.Value
        iWidth = CInt(origRect.Width / repeat)

        ' For example, a 220 by 170 box gives origRect 200 by 150; a repeat of 4 gives a gradient
        ' rectangle of 50 by 37.5, which rounds to 38.
        newRect = New Rectangle(origRect.X, origRect.Y, origRect.Width / repeat, origRect.Height / repeat)

        linGrBrush = New Drawing2D.LinearGradientBrush(newRect, LinearGradientBrushProperties.StartColor, LinearGradientBrushProperties.EndColor, vgLinearGradientMode(LinearGradientBrushProperties.Direction))
        ' A second, identical brush is stored in SelectedBrush because linGrBrush is disposed
        ' right after the fill.
        SelectedBrush = New Drawing2D.LinearGradientBrush(newRect, LinearGradientBrushProperties.StartColor, LinearGradientBrushProperties.EndColor, vgLinearGradientMode(LinearGradientBrushProperties.Direction))

        g.FillRectangle(linGrBrush, origRect)
        linGrBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Each path-tab colour scroll updates its label and stores the colour into whichever slot its
    ''' radio button selects.
    ''' </summary>
    Private Sub tbPathGradientBrushAlpha_Scroll(sender As Object, e As System.EventArgs) Handles tbPathGradientBrushAlpha.Scroll

        lblPathGradientBrushAlpha.Text = "Alpha: " & tbPathGradientBrushAlpha.Value
        setPathGradientBrushCurrentColor()
        pbPathGradientBrushPreview.Invalidate()

    End Sub

    Private Sub tbPathGradientBrushRed_Scroll(sender As Object, e As System.EventArgs) Handles tbPathGradientBrushRed.Scroll

        lblPathGradientBrushRed.Text = "Red: " & tbPathGradientBrushRed.Value
        setPathGradientBrushCurrentColor()
        pbPathGradientBrushPreview.Invalidate()

    End Sub

    Private Sub tbPathGradientBrushGreen_Scroll(sender As Object, e As System.EventArgs) Handles tbPathGradientBrushGreen.Scroll

        lblPathGradientBrushGreen.Text = "Green: " & tbPathGradientBrushGreen.Value
        setPathGradientBrushCurrentColor()
        pbPathGradientBrushPreview.Invalidate()

    End Sub

    Private Sub tbPathGradientBrushBlue_Scroll(sender As Object, e As System.EventArgs) Handles tbPathGradientBrushBlue.Scroll

        lblPathGradientBrushBlue.Text = "Blue: " & tbPathGradientBrushBlue.Value
        setPathGradientBrushCurrentColor()
        pbPathGradientBrushPreview.Invalidate()

    End Sub

    ''' <summary>
    ''' Stores the tile count read by the preview; values above 1 shrink the gradient cell and tile
    ''' it.
    ''' </summary>
    Private Sub tbPathGradientBrushTile_Scroll(sender As Object, e As System.EventArgs) Handles tbPathGradientBrushTile.Scroll

        lblPathGradientBrushTile.Text = tbPathGradientBrushTile.Value.ToString
        PathGradientBrushProperties.Tile = tbPathGradientBrushTile.Value
        pbPathGradientBrushPreview.Invalidate()

    End Sub

    ''' <summary>
    ''' Writes CurrentColor to the selected slot and also saves its ToArgb integer in that radio
    ''' button's Tag. The slot indexes are fixed at 0 left, 1 top, 2 right and 3 bottom, even though
    ''' the cases list bottom before right.
    ''' </summary>
    Private Sub setPathGradientBrushCurrentColor()

        Dim Alpha As Integer = tbPathGradientBrushAlpha.Value
        Dim Red, Green, Blue As Integer

        Red = tbPathGradientBrushRed.Value
        Green = tbPathGradientBrushGreen.Value
        Blue = tbPathGradientBrushBlue.Value

        CurrentColor = Color.FromArgb(Alpha, Red, Green, Blue)

        Select Case True

            Case rbPathGradientBrushCenter.Checked
                PathGradientBrushProperties.CenterColor = CurrentColor
                rbPathGradientBrushCenter.Tag = CurrentColor.ToArgb

            Case rbPathGradientBrushLeft.Checked
                PathGradientBrushProperties.Colors(0) = CurrentColor
                rbPathGradientBrushLeft.Tag = CurrentColor.ToArgb

            Case rbPathGradientBrushTop.Checked
                PathGradientBrushProperties.Colors(1) = CurrentColor
                rbPathGradientBrushTop.Tag = CurrentColor.ToArgb

            Case rbPathGradientBrushBottom.Checked
                PathGradientBrushProperties.Colors(3) = CurrentColor
                rbPathGradientBrushBottom.Tag = CurrentColor.ToArgb

            Case rbPathGradientBrushRight.Checked
                PathGradientBrushProperties.Colors(2) = CurrentColor
                rbPathGradientBrushRight.Tag = CurrentColor.ToArgb

        End Select

        pbPathGradientBrushPreview.Invalidate()

    End Sub

    ''' <summary>
    ''' Each radio handler loads its slot into the trackbars, using the same index mapping as
    ''' setPathGradientBrushCurrentColor.
    ''' </summary>
    Private Sub rbPathGradientBrushCenter_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbPathGradientBrushCenter.CheckedChanged
        setTbPathGradientBrush(PathGradientBrushProperties.CenterColor)
    End Sub

    Private Sub rbPathGradientBrushLeft_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbPathGradientBrushLeft.CheckedChanged
        setTbPathGradientBrush(PathGradientBrushProperties.Colors(0))
    End Sub

    Private Sub rbPathGradientBrushTop_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbPathGradientBrushTop.CheckedChanged
        setTbPathGradientBrush(PathGradientBrushProperties.Colors(1))
    End Sub

    Private Sub rbPathGradientBrushRight_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbPathGradientBrushRight.CheckedChanged
        setTbPathGradientBrush(PathGradientBrushProperties.Colors(2))
    End Sub

    Private Sub rbPathGradientBrushBottom_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbPathGradientBrushBottom.CheckedChanged
        setTbPathGradientBrush(PathGradientBrushProperties.Colors(3))
    End Sub

    ''' <summary>
    ''' Draws four solid strips along the edges in the four slot colours, then fills an ellipse with
    ''' a PathGradientBrush. That brush blends from CenterColor out to the four colours at the
    ''' corners of a rectangle path.
    ''' </summary>
    Private Sub pbPathGradientBrushPreview_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pbPathGradientBrushPreview.Paint

        Dim Margin As Single = 10
        Dim leftBrush As Brush
        Dim topBrush As Brush
        Dim rightBrush As Brush
        Dim bottomBrush As Brush
        Dim g As Graphics
        Dim pbWidth, pbHeight As Single
        Dim pathGradientPoints As New Drawing2D.GraphicsPath


        With pbPathGradientBrushPreview
            pbWidth = .Width
            pbHeight = .Height
        End With

        g = e.Graphics
        leftBrush = New SolidBrush(PathGradientBrushProperties.Colors(0))
        topBrush = New SolidBrush(PathGradientBrushProperties.Colors(1))
        rightBrush = New SolidBrush(PathGradientBrushProperties.Colors(2))
        bottomBrush = New SolidBrush(PathGradientBrushProperties.Colors(3))

        DrawCenteredGlyph(g, pbPathGradientBrushPreview)
        g.FillRectangle(topBrush, Margin, 0, pbWidth - 2 * Margin, Margin)
        g.FillRectangle(bottomBrush, Margin, pbHeight - Margin - 2, pbWidth - 2 * Margin, pbHeight - Margin - 2)
        g.FillRectangle(leftBrush, 0, Margin, Margin, pbHeight - 2 * Margin)
        g.FillRectangle(rightBrush, pbWidth - Margin - 2, Margin, pbWidth - 2 * Margin - 2, pbHeight - 2 * Margin)
        leftBrush.Dispose()
        topBrush.Dispose()
        rightBrush.Dispose()
        bottomBrush.Dispose()

        ' The ellipse area is inset from the strips. For example, a 220 by 180 box gives (12, 12,
        ' 194, 154).
        Dim tRect As New RectangleF(Margin + 2, Margin + 2, pbWidth - 2 * Margin - 6, pbHeight - 2 * Margin - 6)
        Dim ellipseBrush As Drawing2D.PathGradientBrush
        Dim newRect As RectangleF

        Select Case PathGradientBrushProperties.Tile

            Case 1

                pathGradientPoints.AddRectangle(tRect)

                ellipseBrush = New Drawing2D.PathGradientBrush(pathGradientPoints.PathPoints)
                SelectedBrush = ellipseBrush

            Case Else

                ' When tiled, the cell is a square of side tRect.Width / Tile placed at the
                ' origin. For example, a width of 194 with Tile 2 gives a 97 by 97 cell repeated
                ' by WrapMode.Tile.
                newRect = New RectangleF(0, 0, tRect.Width / PathGradientBrushProperties.Tile, tRect.Width / PathGradientBrushProperties.Tile)
                pathGradientPoints.AddRectangle(newRect)
                ellipseBrush = New Drawing2D.PathGradientBrush(pathGradientPoints.PathPoints, Drawing2D.WrapMode.Tile)
                SelectedBrush = ellipseBrush

        End Select


        ellipseBrush.CenterColor = PathGradientBrushProperties.CenterColor
        ' A bound of 3 gives four elements. Each colour is assigned to one corner of the rectangle
        ' path, in the order AddRectangle added the corners.
        Dim arrColors(3) As Color
        arrColors(0) = PathGradientBrushProperties.Colors(0)
        arrColors(1) = PathGradientBrushProperties.Colors(1)
        arrColors(2) = PathGradientBrushProperties.Colors(2)
        arrColors(3) = PathGradientBrushProperties.Colors(3)
        ellipseBrush.SurroundColors = arrColors

        g.FillEllipse(ellipseBrush, tRect)
        ' Only the path is disposed; the brush built from its points stays alive in SelectedBrush.
        pathGradientPoints.Dispose()

    End Sub

End Class
