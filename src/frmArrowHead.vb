' An arrow-head editing dialog. On load it copies head visibility, width and height from
' LineProperties into its own public fields, and the buttons change these working copies within
' fixed limits and repaint a preview line. Apply writes the values back to LineProperties and
' clears FileSaved, while Cancel leaves LineProperties untouched. Both buttons only hide the form,
' and the Cancel field records whether Apply stored the values. Option Compare Text makes the
' comparisons with "None" and the Select Case labels ignore case.
Option Compare Text
Imports System.Drawing.Drawing2D
Public Class frmArrowHead
    ''' <summary>
    ''' Starts True and is set False only by a successful Apply, so any other way of leaving reports
    ''' no change.
    ''' </summary>
    Public Cancel As Boolean = True
    ''' <summary>
    ''' The head buttons set this to "L", "R", "LR" or "None". Any other value loaded from
    ''' LineProperties draws no head in the preview.
    ''' </summary>
    Public HeadVisible As String
    Public HeadWidth As Integer
    Public HeadHeight As Integer

    Private Sub frmArrowHead_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeadVisible = LineProperties.HeadVisible
        HeadWidth = LineProperties.HeadWidth
        HeadHeight = LineProperties.HeadHeight
        lblWidth.Text = "Width: " + HeadWidth.ToString
        lblHeight.Text = "Height: " + HeadHeight.ToString
    End Sub

    Private Sub frmArrowHead_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub frmArrowHead_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim Key As Integer
        Key = CInt(e.KeyCode)

        ' Keys other than F1 and F3 are ignored.
        Select Case Key
            Case 112 'F1
                frmVisualGlyph.ShowHelp(1)
            Case 114 'F3
                FormToClipboard(Me)
        End Select
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel = True 'close without saving
        Me.Visible = False
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Choosing None when the line already has no head is handled like Cancel, so width or
        ' height edits are dropped and FileSaved keeps its value.
        If HeadVisible = "None" Then
            If LineProperties.HeadVisible = HeadVisible Then
                Cancel = True
                Me.Visible = False
                Exit Sub
            End If
        End If

        LineProperties.HeadVisible = HeadVisible
        LineProperties.HeadWidth = HeadWidth
        LineProperties.HeadHeight = HeadHeight

        Cancel = False
        Me.Visible = False
        ' Marks the document as changed once new head settings are stored.
        FileSaved = False

    End Sub

    'Decreases arrow head width by one and repaints preview
    Private Sub btnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft.Click
        ' Width stays between -15 and 15. A negative width moves the tips past the line end, so
        ' the head points outward: width -5 at the right end puts the tips at point2.X + 5.
        If HeadWidth <= -15 Then Exit Sub
        HeadWidth -= 1
        lblWidth.Text = "Width: " + HeadWidth.ToString
        pbPreview.Invalidate()
    End Sub

    'Increases arrow head width by one and repaints preview
    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight.Click
        If HeadWidth >= 15 Then Exit Sub
        HeadWidth += 1
        lblWidth.Text = "Width: " + HeadWidth.ToString
        pbPreview.Invalidate()
    End Sub

    'Increases arrow head height by one and repaints preview
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        ' Height stays between 1 and 10. Each tip sits Height pixels above or below the line, so
        ' the head spans 2 × Height pixels.
        If HeadHeight >= 10 Then Exit Sub
        HeadHeight += 1
        lblHeight.Text = "Height: " + HeadHeight.ToString
        pbPreview.Invalidate()
    End Sub

    'Decreases arrow head height by one and repaints preview
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If HeadHeight <= 1 Then Exit Sub
        HeadHeight -= 1
        lblHeight.Text = "Height: " + HeadHeight.ToString
        pbPreview.Invalidate()
    End Sub

    Private Sub pbPreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbPreview.Paint

        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        With g
            Dim pen As New System.Drawing.Pen(Color.Black)
            pen.Width = 1

            ' CInt rounds the half height to even, so a box 41 high gives 20.5, which becomes 20.
            Dim y As Integer = CInt(pbPreview.Height / 2)
            Dim point1 As New Point(20, y)
            ' The line is inset 20 pixels at each end, so a head up to 15 wide in either direction
            ' stays inside the box.
            Dim point2 As New Point(pbPreview.Width - 21, y)

            'draws the line
            .DrawLine(pen, point1, point2)

            'checks the head visibility and draws head according to
            Select Case HeadVisible
                Case "R", "LR"
                    ' For example, width 8 and height 4 with point2 at (179,50) give tips at
                    ' (171,46) and (171,54).
                    .DrawLine(pen, point2, New Point(point2.X - HeadWidth, y - HeadHeight))
                    .DrawLine(pen, point2, New Point(point2.X - HeadWidth, y + HeadHeight))
            End Select
            ' Two separate Select Case blocks let "LR" draw both heads.
            Select Case HeadVisible
                Case "L", "LR"
                    .DrawLine(pen, point1, New Point(point1.X + HeadWidth, y - HeadHeight))
                    .DrawLine(pen, point1, New Point(point1.X + HeadWidth, y + HeadHeight))
            End Select
            pen.Dispose()
        End With
    End Sub

    Private Sub btnLeftHead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftHead.Click
        ' Only the working copy changes, and LineProperties is updated only by Apply.
        HeadVisible = "L"
        pbPreview.Invalidate()
    End Sub

    Private Sub btnRightHead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRightHead.Click
        HeadVisible = "R"
        pbPreview.Invalidate()
    End Sub

    Private Sub btnBothHeads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBothHeads.Click
        HeadVisible = "LR"
        pbPreview.Invalidate()
    End Sub

    Private Sub btnNoHead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoHead.Click
        HeadVisible = "None"
        pbPreview.Invalidate()
    End Sub

End Class
