''' <summary>
''' Edits a pie chart's slice percentages and colours in a grid and previews the chart in a picture
''' box. On load it takes the Percent and Colors arrays from modObjects.chart, fills one grid row
''' per slice, sets the slice-count spinner and shows the total. Later edits from the spinner, a
''' grid cell or the colour picker go through RefreshChart. RefreshChart rebuilds Chart from the
''' grid, recolours the total and invalidates pbChart, whose Paint handler draws the chart with
''' PaintChart. Apply and Cancel only hide the form and set Cancel, so the caller can read Cancel
''' and Chart afterwards.
''' </summary>
Public Class frmChart
    ''' <summary>
    ''' Set True by the Cancel button and False by Apply; neither button closes the form, so this
    ''' value survives for the caller.
    ''' </summary>
    Public Cancel As Boolean

    Public Chart As structChart
    ''' <summary>
    ''' Starts True so the spinner's ValueChanged handler does nothing until Load has finished
    ''' setting the spinner.
    ''' </summary>
    Public SupressChartEvent As Boolean = True

    Private Const rowHeight As Integer = 18
    
    Private Sub frmChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim total As Integer = 0
        Dim i As Integer

        Try
            ' These are array assignments, not element copies; RefreshChart later ReDims both
            ' arrays, which gives Chart new arrays built from the grid.
            Chart.Colors = modObjects.chart.Colors
            Chart.Percent = modObjects.chart.Percent

            For i = 0 To dgv.Columns.Count - 1
                dgv.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Bold)
            Next i

            ' One row per colour; Percent is read with the same index, so it must be at least as
            ' long as Colors.
            dgv.RowCount = Chart.Colors.Length

            For i = 0 To Chart.Colors.Length - 1
                With dgv.Rows(i)
                    .Height = rowHeight
                    .Cells(0).Value = i + 1
                    .Cells(1).Value = Chart.Percent(i)
                    .Cells(2).Style.BackColor = Chart.Colors(i)
                    total = total + CInt(dgv.Rows(i).Cells(1).Value)
                End With
            Next

            ' Setting the spinner raises ValueChanged, which would resize the grid and overwrite
            ' the last row's value, so the handler is muted for this one assignment.
            SupressChartEvent = True
            nudChartNumberOfPies.Value = Chart.Colors.Length
            SupressChartEvent = False

            txtTotal.Text = total.ToString
            ' For example, 40+35+25 gives 100 and green, 90 gives light red, and 110 gives strong
            ' red.
            Select Case total
                Case 100 : txtTotal.BackColor = Color.LightGreen
                Case Is < 100 : txtTotal.BackColor = Color.FromArgb(255, 255, 100, 100)
                Case Else : txtTotal.BackColor = Color.Red
            End Select

            pbChart.Invalidate()

        Catch ex As Exception
            i = 0
            ' Clears the flag even after a failure, so later spinner changes still reach the grid.
            SupressChartEvent = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmChart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)

            Case Keys.F3
                FormToClipboard(Me)

        End Select
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Cancel = False
        Me.Visible = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel = True
        Me.Visible = False
    End Sub

    Private Sub nudChartNumberOfPies_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudChartNumberOfPies.ValueChanged
        Dim dataGridIndex As Integer, numberOfPies As Integer

        If SupressChartEvent Then Exit Sub

        numberOfPies = CInt(nudChartNumberOfPies.Value)

        ' Only counts of 2 or more touch the grid. Setting RowCount adds or drops rows at the end,
        ' and the last row's percent becomes 1 either way; going from 3 to 4 slices gives the new
        ' fourth row a value of 1.
        Select Case numberOfPies
            Case Is >= 2
                'note: values from 2 to 10
                dgv.RowCount = numberOfPies
                dgv.RowHeadersVisible = False
                dgv.Rows(numberOfPies - 1).Height = rowHeight
                dgv.Rows(numberOfPies - 1).Cells(1).Value = 1
        End Select

        ' Renumbers column 0 first so RefreshChart and the preview match the new row count.
        Call dgvPieNumbers()

        Call RefreshChart()

    End Sub

    Private Sub dgvPieNumbers()
        'Resequence no row order record on number of pie changes
        Dim i As Integer
        For i = 0 To dgv.RowCount - 1 Step 1
            dgv.Rows(i).Cells(0).Value = i + 1
        Next i
    End Sub

    Private Sub btnCreateChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateChart.Click
        Call RefreshChart()
    End Sub

    Private Sub RefreshChart()
        Dim i As Integer, total As Integer = 0

        ' ReDim without Preserve discards the old arrays, so Chart is rebuilt entirely from the
        ' grid on each refresh.
        ReDim Chart.Percent(dgv.RowCount - 1)
        ReDim Chart.Colors(dgv.RowCount - 1)

        For i = 0 To dgv.RowCount - 1 Step 1
            ' An empty cell converts to 0; out-of-range text is held back earlier by
            ' dgv_CellValidating.
            Chart.Percent(i) = CInt(dgv.Rows(i).Cells(1).Value)
            Chart.Colors(i) = dgv.Rows(i).Cells(2).Style.BackColor
            total = total + CInt(dgv.Rows(i).Cells(1).Value)
        Next i

        txtTotal.Text = total.ToString
        Select Case total
            Case 100 : txtTotal.BackColor = Color.LightGreen
            Case Is < 100 : txtTotal.BackColor = Color.FromArgb(255, 255, 100, 100)
            Case Else : txtTotal.BackColor = Color.Red
        End Select

        pbChart.Invalidate()
    End Sub

    Private Sub dgv_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseClick
        Dim column As Integer = e.ColumnIndex
        Dim row As Integer = e.RowIndex, rgb As Color

        Select Case column
            ' Column 3 opens the colour picker; header clicks report a row of -1 and are ignored.
            Case 3
                If row < 0 Then Exit Select

                frmColor.ForeBackGroundColor = "BackGround"
                rgb = dgv.Rows(row).Cells(2).Style.BackColor

                ' A fully transparent colour is made opaque before it goes to the picker, keeping
                ' its red, green and blue values.
                If rgb.A = 0 Then dgv.Rows(row).Cells(2).Style.BackColor = Color.FromArgb(255, rgb.R, rgb.G, rgb.B)

                frmColor.CurrentColor = dgv.Rows(row).Cells(2).Style.BackColor
                frmColor.ShowDialog()

                ' A cancelled pick keeps the old colour and also skips the refresh below.
                If frmColor.Cancel Then
                    'close
                    frmColor.Dispose()
                    Exit Sub
                End If

                dgv.Rows(row).Cells(2).Style.BackColor = frmColor.CurrentColor
                frmColor.Dispose()
        End Select

        ' Runs after clicks on any column, except a cancelled colour pick.
        Call RefreshChart()
    End Sub

    Private Sub dgv_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv.CellValidating
        Dim column As Integer = e.ColumnIndex
        Dim row As Integer = e.RowIndex

        Select Case column
            Case 1
                ' Rejects non-numeric text and values beyond Integer range so the CInt calls in
                ' RefreshChart cannot overflow; e.Cancel keeps the user in the cell.
                If IsNumeric(e.FormattedValue) = False OrElse CDbl(e.FormattedValue) > Integer.MaxValue OrElse CDbl(e.FormattedValue) < Integer.MinValue Then
                    MessageBox.Show("Value not numeric")
                    e.Cancel = True
                End If
        End Select

    End Sub

    Private Sub dgv_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellValidated
        Call RefreshChart()
    End Sub

    Private Sub pbChart_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbChart.Paint
        ' Percent is still Nothing if the form paints before any chart data has been assigned.
        If Chart.Percent Is Nothing Then Exit Sub
        ' Leaves a 5-pixel margin on every side.
        Dim rect As New Rectangle(5, 5, pbChart.Width - 10, pbChart.Height - 10)
        PaintChart(e.Graphics, rect, Chart.Percent, Chart.Colors)
    End Sub

    Public Sub PaintChart(ByVal g As Graphics, ByVal rect As Rectangle, ByVal Percent() As Integer, ByVal Colors() As Color)
        Dim brush As New SolidBrush(Color.Transparent)
        Dim arcTemp() As Single          'used to paint the pies
        Dim i As Integer, startAngle As Single

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        'ajust the pies to fit
        ReDim arcTemp(Percent.Length - 1)
        For i = 0 To Percent.Length - 1
            ' Converts percent to degrees: 25 percent gives 90 degrees, and a total of 100 percent
            ' fills 360.
            arcTemp(i) = Percent(i) * 3.6!
        Next i

        'this is how pie charts start in VB
        startAngle = 180

        ' GDI+ measures angles clockwise from the positive x-axis, so slices start at the left
        ' edge and run clockwise one after another.
        For i = 0 To Percent.Length - 1
            'paint one pie at the time
            brush.Color = Colors(i)
            ' Colors must have at least as many entries as Percent.
            g.FillPie(brush, rect, startAngle, arcTemp(i))      'the pie color
            g.DrawPie(Pens.Black, rect, startAngle, arcTemp(i)) 'the outline

            'set new startAngle for the NEXT pie
            startAngle = startAngle + arcTemp(i)
        Next i

        'add outside edge
        g.DrawEllipse(Pens.Black, rect)
        brush.Dispose()
    End Sub


    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    ''' <summary>
    ''' Parallel arrays: index i holds slice i's percent and colour.
    ''' </summary>
    Public Structure structChart
        Public Percent() As Integer
        Public Colors() As Color
    End Structure
End Class
