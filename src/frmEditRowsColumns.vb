' Lets the user change the row and column counts of the first selected object, which its Text1
' holds as "rows,columns". Load parses that text into the two spinners; Apply writes the spinner
' values back between the undo calls, repaints the canvas and hides the form.
Option Explicit On
Option Strict On

Public Class frmEditRowsColumns

    Public Cancel As Boolean = True
    Public Rows As Integer
    Public Columns As Integer
    Private SuppressEvent As Boolean = True

    Private Sub frmEditRowsColumns_Load(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles MyBase.Load
        Dim Row() As String
        ' Text1 must hold at least two comma-separated integers, e.g. "3,4" gives Rows 3 and
        ' Columns 4; otherwise CInt or the index throws.
        Row = ScreenObjects(pbDrawIndex).Objects(SelectedObjects.Pointer(0)).Text1.Split(","c)
        Rows = CInt(Row(0))
        Columns = CInt(Row(1))
        nudTableRows.Value = CDec(Row(0))
        nudTableCols.Value = CDec(Row(1))

        SuppressEvent = True
        SuppressEvent = False

    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles btnApply.Click

        Rows = Convert.ToInt32(nudTableRows.Value)
        Columns = Convert.ToInt32(nudTableCols.Value)

        frmVisualGlyph.ObjectsToStackBeforeAction(2) ' Save an Undo
        ' Rebuilt in the same "rows,columns" form that Load parses, so reopening the dialog shows
        ' these values.
        ScreenObjects(pbDrawIndex).Objects(SelectedObjects.Pointer(0)).Text1 = CStr(Rows) & "," & CStr(Columns)
        frmVisualGlyph.ObjectsToStackAfterAction(2) ' Save an Undo


        ' Invalidate makes the canvas repaint with the new grid size.
        pbDraw(pbDrawIndex).Invalidate()

        Cancel = True
        Visible = False
    End Sub

End Class
