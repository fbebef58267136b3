Option Compare Text

Partial Module modVisualGlyph

    '   ---------- font-sign grid (picFontSigns of frmDrawBitmap and frmDrawVectorGlyph): 5 columns,
    '   ---------- so one small step of vsbText (5) scrolls one row
    Public Const picFontSignsColMax As Integer = 5
    Public picFontSignsWidth As Integer         ' width of the whole grid, set when it is painted
    Public picFontSignWidth As Integer          ' width of one cell
    Public picFontSignHeight As Integer         ' height of one cell (cells are square)

End Module
