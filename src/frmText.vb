' Provides a text entry dialog with font name, size, style and subfont choices, and a glyph grid
' drawn in the chosen font whose cells can be clicked to insert characters. Callers set Fontname,
' Fontsize, Fontstyle and NewText before showing it, and Load copies them into the controls. Combo
' box changes update the shared TextProperties and rebuild the text box font. Scrolling or a
' subfont change repaints the grid from the scroll bar value. Apply and Cancel only hide the form,
' so the caller reads Cancel and the public fields afterward. Option Compare Text makes the
' "Private Area" comparisons case-insensitive.
Option Compare Text
Public Class frmText
    ''' <summary>
    ''' Set True by the Cancel button and False by Apply; the caller checks it once the form is
    ''' hidden.
    ''' </summary>
    Public Cancel As Boolean
    Public Fontname As String
    Public Fontsize As String
    Public Fontstyle As String
    Public SubFont As String
    Public NewText As String
    'private variables 
    Private xDown As Integer = -1

    Private Sub frmFont_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillListWithFontNames(cbFontNames)
        FillListWithFontSizes(cbFontSizes, 2)
        FillListWithSubFonts(Fontname, cbSubFonts)
        cbFontNames.Text = Fontname
        cbFontSizes.Text = Fontsize
        cbFontStyle.Text = Fontstyle
        ' The subfont box is reset to "Latin" on every load, whatever was chosen before.
        cbSubFonts.Text = "Latin"
        tbInputText.Text = NewText
    End Sub
    Private Sub frmFont_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
        Case Keys.F1
            frmVisualGlyph.ShowHelp(1)
        Case Keys.F3
            FormToClipboard(Me)
        End Select
    End Sub
    ''' <summary>
    ''' Runs on every activation, so typing goes to the text box and does not replace previously
    ''' selected text.
    ''' </summary>
    Private Sub frmText_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        tbInputText.Focus()
        tbInputText.DeselectAll()
    End Sub
    Private Sub cbFontNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFontNames.SelectedIndexChanged
        TextProperties.FontName = cbFontNames.Text
        ' The style list is refreshed for the new font before its text is read, so
        ' TextProperties.FontStyle matches what the style box now shows.
        frmVisualGlyph.setFontStyle(cbFontNames.Text, cbFontStyle)
        TextProperties.FontStyle = getFontstyle(cbFontStyle.Text)
        Dim newFnt As New Font(TextProperties.FontName, TextProperties.FontSize, TextProperties.FontStyle)
        FillListWithSubFonts(cbFontNames.Text, cbSubFonts)
        tbInputText.Font = newFnt
        tbInputText.Focus()
        ' Repaints the glyph grid so it uses the new font.
        picFontSigns.Invalidate()
    End Sub
    Private Sub cbFontSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFontSizes.SelectedIndexChanged
        ' The font is rebuilt only when the chosen size differs from the stored one.
        If (TextProperties.FontSize <> CInt(cbFontSizes.Text)) Then
            TextProperties.FontSize = cbFontSizes.Text
            Dim newFnt As New Font(TextProperties.FontName, TextProperties.FontSize, TextProperties.FontStyle)
            tbInputText.Font = newFnt
        End If
        tbInputText.Focus()
    End Sub
    Private Sub cbFontStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFontStyle.SelectedIndexChanged
        TextProperties.FontStyle = getFontstyle(cbFontStyle.Text)
        Dim newFnt As New Font(TextProperties.FontName, TextProperties.FontSize, TextProperties.FontStyle)
        tbInputText.Font = newFnt
        tbInputText.Focus()
    End Sub
    Private Sub picFontSigns_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFontSigns.MouseDown
        If (Not tbInputText.Visible) Then Exit Sub
        Dim Height As Integer
        Dim Width As Integer
        Dim xPos As Integer
        Dim yPos As Integer
        Dim selStart As Integer
        Dim oldText As String
        Dim textAfter As String
        Dim signIndex As Integer
        Width = picFontSigns.Width
        Width = Width / pbFontSigns.Columns
        ' Cells are square: the width per column is also used as the row height.
        Height = Width
        xPos = e.X
        yPos = e.Y
        'find selected sign
        signIndex = vsbText.Value
        ' Converts a pixel offset to a zero-based cell index; with cells 30 wide, X=44 gives
        ' 1.47-0.5=0.97, which rounds to column 1, and X=15 gives 0.
        xPos = Math.Round(xPos / Width - 0.5, 0)
        yPos = Math.Round(yPos / Width - 0.5, 0)
        If cbSubFonts.Text = "Private Area" Then
            ' Index is the scroll value plus row*Columns plus column; with scroll 32, 16 columns,
            ' row 2 and column 3, that is 32+32+3=67, the same character the paint handler draws
            ' in that cell.
            signIndex = signIndex + yPos * pbFontSigns.Columns + xPos
            ' &HDFE0 equals &HE000-32, the same offset the paint handler adds, so the inserted
            ' private-use character matches the glyph shown.
            signIndex = signIndex + &HDFE0
            selStart = tbInputText.SelectionStart
            ' Mid is 1-based: the first selStart characters come before the caret and the rest
            ' follow, so the glyph is inserted at the caret.
            oldText = Mid(tbInputText.Text, 1, selStart)
            textAfter = Mid(tbInputText.Text, selStart + 1)
            tbInputText.Text = oldText & ChrW(signIndex) & textAfter
            ' Assigning Text moves the caret, so it is put back just after the inserted character.
            tbInputText.SelectionStart = selStart + 1
        Else
            signIndex = signIndex + yPos * pbFontSigns.Columns + xPos
            selStart = tbInputText.SelectionStart
            oldText = Mid(tbInputText.Text, 1, selStart)
            textAfter = Mid(tbInputText.Text, selStart + 1)
            tbInputText.Text = oldText & ChrW(signIndex) & textAfter
            tbInputText.SelectionStart = selStart + 1
        End If
    End Sub
    Private Sub picFontSigns_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picFontSigns.Paint
        Try
            Dim M As String
            Dim CharSet As Integer
            Dim Width As Integer
            Dim Height As Integer
            Dim myFontFam As New FontFamily(cbFontNames.Text)
            Dim mySize As Integer
            Dim myFont As Font
            Dim myStyle As FontStyle
            Dim xPos As Integer
            Dim yPos As Integer
            myStyle = getFontstyle(cbFontStyle.Text)
            myFont = New Font(cbFontNames.Text, 16, myStyle)

            mySize = pbFontSigns.Width
            mySize = mySize / pbFontSigns.Columns
            Width = mySize
            ' Row count is the picture height in cells minus 2; the loop below runs from 0 to this
            ' value inclusive.
            Height = CInt(picFontSigns.Height / Width) - 2
            CharSet = vsbText.Value
            For y As Integer = 0 To Height
                ' Stepping back one at each row start makes row y, column x draw the character at
                ' scroll value + y*Columns + x; with scroll 32 and 16 columns, row 1, column 0
                ' shows 48.
                CharSet -= 1
                For x As Integer = 0 To pbFontSigns.Columns
                    CharSet += 1
                    M = ChrW(CharSet)
                    ' Each glyph is drawn 2 pixels left of its cell boundary.
                    xPos = (x * mySize) - 2
                    yPos = (y * Width)
                    Select Case cbSubFonts.Text
                        Case "Private Area"
                            M = ChrW(CharSet + &HE000 - 32)
                            e.Graphics.DrawString(M, myFont, Brushes.Black, xPos, yPos)
                        Case Else
                            M = ChrW(CharSet)
                            e.Graphics.DrawString(M, myFont, Brushes.Black, xPos, yPos)
                    End Select
                Next
            Next
            myFont.Dispose()
            myFontFam.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub vsbText_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbText.Scroll
        picFontSigns.Invalidate()
    End Sub
    Private Sub cbSubFonts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubFonts.SelectedIndexChanged
        setSubFontPosition(cbSubFonts.Text)
        ' The scroll bar is kept at 32 or above, so the grid never starts below the space
        ' character.
        If (TextProperties.SubFontPosition >= 32) Then
            vsbText.Value = TextProperties.SubFontPosition
        Else
            vsbText.Value = 32
        End If
        tbInputText.Focus()
        picFontSigns.Invalidate()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        Me.Visible = False
    End Sub
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Fontname = cbFontNames.Text
        Fontsize = cbFontSizes.Text
        Fontstyle = cbFontStyle.Text
        NewText = tbInputText.Text
        ' Applying new text resets the rotation angle to 0.
        TextProperties.RotationAngle = 0
        Cancel = False
        Me.Visible = False
        FileSaved = False ' to accept this change when the user tries to close the app without saving first
    End Sub
    Private Sub picFontSigns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFontSigns.Click
        tbInputText.Focus()
    End Sub
    Private Sub tbInputText_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInputText.SizeChanged
        tbInputText.Refresh()
    End Sub
    Private Sub tbInputText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbInputText.KeyPress
        'transform to subfont
        Dim charVal As Integer = AscW(e.KeyChar)
        Select Case e.KeyChar
            Case "¦"c, "¬"c
                e.KeyChar = " "
            Case Else
                ' Control characters such as backspace (below 32) pass through unchanged.
                If charVal >= 32 Then
                    If TextProperties.SubFontPosition > 32 Then
                        ' Printable keys are shifted into the chosen subfont; with SubFontPosition
                        ' 1024, typing "A" (65) gives 65+1024-32=1057.
                        charVal = charVal + TextProperties.SubFontPosition - 32
                        e.KeyChar = ChrW(charVal)
                    End If
                End If
        End Select
    End Sub
End Class
