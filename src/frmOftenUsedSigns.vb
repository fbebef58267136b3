' Shows a grid, three columns wide, of frequently used signs. Each cell draws one glyph in its own
' font and keeps the sign identifier in its Tag. The full list is a comma-separated string in the
' grid's Tag, mirrored into Page.OftenUsedSigns, and loading, adding and deleting all rebuild the
' grid from that string through CreateSignTable. Left-clicking a selected cell pastes its
' identifier into the target text box, while right-clicking builds a glyph group on the main form
' and copies that form's property controls into its edit controls.
Option Compare Text

Public Class frmOftenUsedSigns
    Public tbInputGlyphFoot As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Last clicked cell, set on mouse down and used by the delete button.
    ''' </summary>
    Private ColumnIndex As Integer
    Private RowIndex As Integer
    ''' <summary>
    ''' Caps the grid's rows, so capacity is this times three, for example 15 signs at the default.
    ''' </summary>
    Public maxOftenUsedSignRows As Integer = 5      'default

    Private Sub frmOftenUsedSigns_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1 : frmVisualGlyph.ShowHelp(1)
            Case Keys.F3 : FormToClipboard(Me)
        End Select
    End Sub

    Private Sub frmOftenUsedSigns_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim numberOfColumns As Integer = 3
        dgv.ColumnCount = numberOfColumns
        ' With no stored signs only the columns are set up and no rows are built.
        If dgv.Tag.ToString = "" Then Exit Sub


        CreateSignTable()
    End Sub

    Private Sub frmOftenUsedSigns_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Writes the current list back to the page so it survives the form closing.
        Page.OftenUsedSigns = dgv.Tag.ToString

        Me.Tag = "FormClosed"
        Me.Visible = False
        frmVisualGlyph.tbInputGlyphFoot.Focus()
    End Sub

    Private Sub dgv_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDown
        Dim txt As String
        Dim ObjectNo As Integer

        frmVisualGlyph.tbInputGlyphFoot.Focus()
        ColumnIndex = e.ColumnIndex
        RowIndex = e.RowIndex
        ' Cells that are left empty in the last row carry an empty Tag, so txt is empty for them.
        txt = dgv.Rows(RowIndex).Cells(ColumnIndex).Tag.ToString

        ' Acts only if the cell already counts as selected when the mouse goes down.
        If dgv.Rows(RowIndex).Cells(ColumnIndex).Selected = True Then
            Select Case e.Button
                Case MouseButtons.Left
                    With tbInputGlyphFoot
                        .Paste(txt)
                        .Focus()
                    End With
                Case MouseButtons.Right

                    frmVisualGlyph.CreateGlyphGroup(txt)

                    ' The first pointer of SelectedObjects is taken as the object created by
                    ' CreateGlyphGroup, and its properties drive the edit controls below.
                    ObjectNo = SelectedObjects.Pointer(0)
                    frmVisualGlyph.setGlyphProperties(ObjectNo)
                    With frmVisualGlyph
                        .tbInputGlyphFoot.DeselectAll()
                        .gbEditRotationAngle.Text = .grbRotationAngle.Text
                        .tbEditRotationAngle.Value = .tbRotationAngle.Value
                        .nudEditFontSize.Value = .nudFontSize.Value
                        .gbEditFontSize.Text = .grbFontSize.Text
                        .nudEditFontSize.Value = .nudFontSize.Value
                        .btnEditGlyphAnyColor.BackColor = .btnGlyphAnyColor.BackColor
                        .tbEditStyleLineWidth.Enabled = .tbStyleLineWidth.Enabled
                        .tbEditStyleLineWidth.Value = .tbStyleLineWidth.Value
                        .grbEditBold.Text = .grbBold.Text
                        .btnEditMirrorFalse.ForeColor = .btnMirrorFalse.ForeColor
                        .btnEditMirrorTrue.ForeColor = .btnMirrorTrue.ForeColor
                    End With

                    ' Fits the drag selection frame to that single object.
                    DragObjects(pbDrawIndex).Objects(1).Rectangle = getSelectionFrameForOneObject(ObjectNo)

                    SelectedObjects.newObjectType = -1

                    frmVisualGlyph.tbInputGlyphFoot.Focus()
            End Select
        End If

        ' The caption shows the identifier of the clicked cell, or the plain title for an empty
        ' cell.
        Select Case txt
            Case "" : Me.Text = "Often Used Signs"
            Case Else : Me.Text = "Often Used Signs: " & txt
        End Select
    End Sub

    Private Sub btnAddSign_Click(sender As Object, e As EventArgs) Handles btnAddSign.Click

        hideFrmHieroglyphs()
        With frmHieroGlyphs
            .CallingForm = "frmOftenUsedSigns"
            .tv.BackColor = Color.Cornsilk
            .Text = "Often Used Signs"
            .Visible = True
        End With
    End Sub

    Public Sub CreateVgPlusGlyph(ByVal GGSigle As String)
        Dim success As Boolean

        ' Identifiers starting with CF, in any case because of Option Compare Text, are refused.
        If Mid(GGSigle, 1, 2) = "CF" Then
            MsgBox("Select a VisualGlyph+ Font Sign")
            Exit Sub
        End If
        Me.WindowState = FormWindowState.Minimized

        ' Keeps the old list so it can be restored if the rebuild rejects the new one.
        Dim previousSigns As String = dgv.Tag.ToString
        If dgv.Tag.ToString = "" Then
            dgv.Tag = dgv.Tag.ToString & GGSigle
        Else
            dgv.Tag = dgv.Tag.ToString & "," & GGSigle
        End If

        ' False means the list is over capacity. At the default of 5 rows, a 16th sign gives 15
        ' separators, and 15 >= 15.
        success = CreateSignTable()
        If success = False Then
            dgv.Tag = previousSigns
            hideFrmHieroglyphs()
            MsgBox("Max. Number of Signs: " & maxOftenUsedSignRows * 3)
            showFrmHieroglyphs()
        Else
            Page.OftenUsedSigns = dgv.Tag.ToString
        End If
        showFrmHieroglyphs()

        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Function CreateSignTable() As Boolean
        Dim GlyphGroupFont As String
        Dim fnt As Font
        Dim res As Boolean = True
        Dim cellSize As Integer = 50

        Dim SingleCellValue As String = dgv.Tag.ToString

        ' Splitting an empty string still yields one element, so sit.Length is at least 1.
        Dim sit() As String = SingleCellValue.Split(New Char() {","c})
        If sit.Length - 1 >= maxOftenUsedSignRows * 3 Then
            Return False
        End If

        ' Rows needed to hold all signs at three per row, for example 7 signs give 6 \ 3 + 1 = 3
        ' rows.
        Dim numberOfRows As Integer = (sit.Length - 1) \ 3 + 1
        Dim GlyphGroupSize As Integer
        Dim cnt As Integer

        If numberOfRows > maxOftenUsedSignRows Then numberOfRows = maxOftenUsedSignRows
        For Each r As DataGridViewRow In dgv.Rows
            For Each c As DataGridViewCell In r.Cells
                ' Each cell was given its own Font, so these are disposed before the rows are
                ' discarded.
                If c.HasStyle AndAlso c.Style.Font IsNot Nothing Then c.Style.Font.Dispose()
            Next
        Next
        dgv.Rows.Clear()
        dgv.Rows.Add(numberOfRows)
        ' Cells that stay unfilled in the last row need a non-null Tag, because the click and
        ' delete handlers call ToString on it.
        dgv.Rows(numberOfRows - 1).Cells(0).Tag = ""
        dgv.Rows(numberOfRows - 1).Cells(1).Tag = ""
        dgv.Rows(numberOfRows - 1).Cells(2).Tag = ""

        For i = 0 To dgv.Columns.Count - 1
            dgv.Columns(i).Width = cellSize
            dgv.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Next

        For i = 0 To dgv.Rows.Count - 1
            dgv.Rows(i).Height = cellSize
        Next

        cnt = -1
        ' The cnt check ends filling once every identifier is placed, so the extra outer pass adds
        ' nothing.
        For iRow = 0 To numberOfRows
            For iCol = 0 To 2
                cnt += 1
                If cnt >= sit.Length Then Exit For

                GlyphGroupFont = sit(cnt)

                ' Signs is used as a one-entry lookup, and getFontAndFontPosition(0) fills in the
                ' font name and code point for that entry.
                Signs.NumberOfSigns = 1
                Signs.GGSignOrValue(0) = GlyphGroupFont
                getFontAndFontPosition(0)

                Dim FontName As String = Signs.FontNames(0)
                Dim FontPosition As Integer = Signs.FontPosition(0)
                GlyphGroupSize = 26
                fnt = New Font(FontName, GlyphGroupSize)
                dgv.Rows(iRow).Cells(iCol).Style.Font = fnt
                ' The glyph is the character at the font position, drawn in that font at size 26.
                dgv.Rows(iRow).Cells(iCol).Value = ChrW(FontPosition)
                dgv.Rows(iRow).Cells(iCol).Tag = GlyphGroupFont
                dgv.Rows(iRow).Cells(iCol).Style.WrapMode = DataGridViewTriState.True
            Next
        Next

        Return res
    End Function

    Private Sub btnDeleteSign_Click(sender As Object, e As EventArgs) Handles btnDeleteSign.Click

        Dim countRows As Integer = dgv.Rows.Count - 1

        If countRows = -1 Then Exit Sub
        If RowIndex > countRows Then Exit Sub

        Dim separator As String = ""
        Dim GlyphGroupFont As String = ""
        ' Clearing the clicked cell's Tag drops it when the list is rebuilt from the remaining
        ' non-empty tags in row order, so later signs move forward. For example, deleting B from
        ' A,B,C,D gives A,C,D.
        dgv.Rows(RowIndex).Cells(ColumnIndex).Tag = ""

        For iRow = 0 To countRows
            For iCol = 0 To 2
                If dgv.Rows(iRow).Cells(iCol).Tag.ToString = "" Then Continue For
                GlyphGroupFont = GlyphGroupFont & separator & dgv.Rows(iRow).Cells(iCol).Tag.ToString
                separator = ","
            Next
        Next

        dgv.Tag = GlyphGroupFont
        Page.OftenUsedSigns = GlyphGroupFont

        Select Case GlyphGroupFont
            ' An empty list just clears the rows instead of being rebuilt.
            Case "" : dgv.Rows.Clear()
            Case Else : CreateSignTable()
        End Select
    End Sub

End Class
