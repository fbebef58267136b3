Option Compare Text

Partial Module modDrawVectorGlyph

    ''' <summary>
    ''' The reverse of ContoursToString. Reads the contour part of a vector glyph string (after
    ''' the "¬" when the background part is there): "X,Y,W,H¦" and then contours separated by "¦",
    ''' segments by ";", each "L,x,y" or "B,x1,y1,x2,y2,x3,y3". The points stay as written,
    ''' relative to the box corner.
    ''' </summary>
    Public Function getContoursFromVectorGlyphString(ByVal VectorGlyphString As String) As structContour()
        Dim Parts() As String = VectorGlyphString.Split("¬"c)
        Dim ContourStrings() As String = Parts(Parts.Length - 1).Split("¦"c)
        Dim Result(ContourStrings.Length - 2) As structContour
        For i As Integer = 1 To ContourStrings.Length - 1
            Dim Segments() As String = ContourStrings(i).Split(";"c)
            ReDim Result(i - 1).LineBezier(Segments.Length - 1)
            For j As Integer = 0 To Segments.Length - 1
                Dim v() As String = Segments(j).Split(","c)
                With Result(i - 1).LineBezier(j)
                    .Type = v(0)
                    .P1 = New PointF(CSng(v(1)), CSng(v(2)))
                    If .Type = vgOneBezierOfContour Then
                        .P2 = New PointF(CSng(v(3)), CSng(v(4)))
                        .P3 = New PointF(CSng(v(5)), CSng(v(6)))
                    End If
                End With
            Next
        Next
        Return Result
    End Function

End Module
