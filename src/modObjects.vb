''' <summary>
''' The data model every file shares: the objects of the two pages of the double page, the drag
''' objects (cursor, selection frame, grips, rulers, anchor points), the selection, the options and
''' the codes of object types, states and undo actions.
''' </summary>
Public Module modObjects

    ''' <summary>One object on a page. Type 0 is a placeholder; only State 0 (vgSet) is drawn.</summary>
    Public Structure structObjects
        Dim Type As Integer
        Dim State As Integer
        Dim Text1 As String
        Dim Text2 As String
        Dim Text3 As String
        Dim BorderColor As Integer
        Dim BackColor As Integer
        Dim LineWidth As Single
        Dim FontSize As Single
        Dim FontStyle As String
        Dim DashStyle As Integer
        Dim iFontName As Integer
        Dim Glyph As Integer
        Dim GlyphPosition As PointF
        Dim BlackBox As RectangleF
        Dim BoundingRectangle As RectangleF
        Dim Angle As Integer
        Dim Mirror As Boolean
        Dim ActiveBrush As Integer
        Dim Layer As Integer
    End Structure

    Public Structure arrScreenObjects
        Dim Objects() As structObjects
        Dim MarginObjects() As structObjects
        Dim iCurrentObject As Integer
        Dim iCurrentMarginObject As Integer
    End Structure

    Public Structure structDragObjects
        Public Enum enumObjectType
            Cursor
            Pointer
            GlyphForm
            Framework
            RulerHorizontal
            RulerVertical
        End Enum
        Public Enum enumState
            Normal
        End Enum
        Dim Type As Integer
        Dim State As Integer
        Dim Rectangle As RectangleF
        Dim BackColor As Color
        Dim BorderColor As Color
        Dim DashStyle As Integer
    End Structure

    Public Structure arrDragObjects
        Dim Objects() As structDragObjects
        Dim AnchorPoints() As PointF
        Dim AnchorPointsPointer As Integer
        Dim TwoBezierDragPoints() As PointF
        Dim TwoBezierDragPointsPointer As Integer
        Dim MouseOnDragObject As Integer
    End Structure

    Public Structure structSelectedObjects
        Dim Pointer() As Integer
        Dim RotatePointer As Integer
        Dim newObjectType As Integer
    End Structure

    Public Structure structOptions
        Dim SignSpace As Integer
        Dim CursorWidth As Integer
        Dim SaveInterval As Integer
        Dim ShowRuler As Boolean
        Dim ShowObjectPosition As Boolean
        Dim ShowPixelColor As Boolean
        Dim SmoothLines As Boolean
        Dim SmoothGlyphs As Boolean
        Dim useEmfZoomFactor As Boolean
        Dim emfZoomFactor As String
        Dim CreateBackupFiles As Boolean
    End Structure

    Public Structure structPages
        Dim Page0 As String
        Dim Page1 As String
        Dim Deleted As Boolean
    End Structure

    Public Structure structChart
        Dim Colors() As Color
        Dim Percent() As Integer
        Dim BoundingRectangle As RectangleF
    End Structure

    Public Const FIRST As Integer = 0
    Public Const SECOND As Integer = 1

    Public ScreenObjects(1) As arrScreenObjects
    Public DragObjects(1) As arrDragObjects
    Public SelectedObjects As structSelectedObjects
    Public Options As structOptions
    Public chart As structChart
    Public arrPages() As structPages
    Public arrPagesPointer() As Integer
    Public iArrPagesPointer As Integer
    Public MarginString(1) As String
    Public FileSaved As Boolean = True
    Public PrintInProgress As Boolean

End Module
