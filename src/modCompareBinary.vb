' Turns a sign's text into the font and glyph position used to draw it, and decides which sign
' texts may be mirrored. getFontAndFontPosition reads the entry at Index in the shared Signs
' arrays and maps a phonetic value to its number through arrPhoneticValues. It splits the result
' into a letter prefix and a trailing number, then resolves that pair either as a "CF" range or
' through the font ranges in arrSignList. It writes iFontNames, FontPosition and FontNames for
' that index only on success; each failed parse returns False and leaves them unchanged.
Option Explicit On
Module modCompareBinary
    Public Function getFontAndFontPosition(ByVal Index As Integer) As Boolean

        Dim BasicSign As String
        Dim AccentSign As String
        Dim letter01 As String
        Dim iNumericValue As Integer
        Dim Found As Boolean
        Dim returnValue As Boolean = True
        Dim i1 As Integer, j1 As Integer
        Dim FontName As Integer
        Dim FontPosition As Integer
        Found = False

        Dim tempString As String
        BasicSign = Signs.GGSignOrValue(Index)
        BasicSign = Trim(BasicSign)
        AccentSign = ""
        iNumericValue = -1
        ' The raw, untrimmed text is compared with each phonetic value, and on the first match
        ' that entry's GGNumber replaces the sign.
        For i1 = 0 To arrPhoneticValues.Length - 1
            If Signs.GGSignOrValue(Index) = arrPhoneticValues(i1).PhoneticValue Then
                BasicSign = arrPhoneticValues(i1).GGNumber
                Found = True
                Exit For
            End If
        Next


        ' A text starting with a digit must be entirely numeric, otherwise the function stops with
        ' False.
        letter01 = Mid(BasicSign, 1, 1)
        If IsNumeric(letter01) = True Then
            If IsNumeric(BasicSign) = False Then
                returnValue = False
                GoTo ExitFunction
            End If
        End If
        ' Splits at the first digit, so "A12" gives prefix "A" and number 12. An all-digit text
        ' leaves the prefix empty and a text with no digit leaves the number at -1, and both
        ' return False below; "A1b" fails at once because "1b" is not numeric.
        For i1 = 1 To Len(BasicSign)
            tempString = Mid(BasicSign, i1, 1)
            If tempString >= "0" And tempString <= "9" Then
                AccentSign = Mid(BasicSign, 1, i1 - 1)
                Dim valueStr As String = Mid(BasicSign, i1)
                If IsNumeric(valueStr) = False Then
                    returnValue = False
                    GoTo ExitFunction
                ElseIf IsNumeric(valueStr) = True Then
                    iNumericValue = Mid(BasicSign, i1)
                End If
                Exit For
            End If
        Next
        If AccentSign = "" Then
            returnValue = False
        ElseIf iNumericValue = -1 Then
            returnValue = False
        Else
            Select Case AccentSign
                ' The number must lie between 33 and frmHieroGlyphs.CFMaxSigns. The font index
                ' becomes -1 and the name comes from ComputerFontname rather than the font table.
                Case "CF"
                    If iNumericValue < 33 Or iNumericValue > frmHieroGlyphs.CFMaxSigns Then
                        returnValue = False
                    Else
                        Signs.iFontNames(Index) = -1
                        Signs.FontPosition(Index) = iNumericValue
                        Signs.FontNames(Index) = ComputerFontname
                    End If
                Case Else
                    Found = False
                    ' Searches arrSignList from index 1 for entries with the matching prefix, then
                    ' for the group whose SubRangeFrom to SubRangeTo holds the number; the first
                    ' hit ends both loops.
                    For i1 = 1 To arrSignList.Length - 1
                        If arrSignList(i1).GGPrefix = AccentSign Then
                            If iNumericValue >= arrSignList(i1).SubRangeFrom Then
                                For j1 = 0 To arrSignList(i1).GroupDefinition.Length - 1
                                    With arrSignList(i1).GroupDefinition(j1)
                                        If iNumericValue >= .SubRangeFrom And iNumericValue <= .SubRangeTo Then
                                            FontName = .FontNumber
                                            ' With a group SubRangeFrom of 1, FontPosFrom of 100
                                            ' and number 5, the position is 100 + 5 - 1 = 104.
                                            FontPosition = .FontPosFrom + iNumericValue - .SubRangeFrom
                                            Found = True
                                            Exit For
                                        End If
                                    End With
                                Next
                            End If
                        End If
                        If Found = True Then
                            Exit For
                        End If
                    Next
                    If Found = False Then
                        returnValue = False
                    Else
                        Signs.iFontNames(Index) = FontName
                        Signs.FontPosition(Index) = FontPosition
                        Signs.FontNames(Index) = getFontName(FontName)
                    End If
            End Select
        End If
ExitFunction:
        getFontAndFontPosition = returnValue
    End Function

    ''' <summary>
    ''' Returns False for types 1 to 4 when Text3 exactly equals one of the listed texts, and True
    ''' for any other type or text.
    ''' </summary>
    Public Function MirrorGlyph(ByVal Type As Integer, ByVal Text3 As String) As Boolean
        Dim returnValue As Boolean = True
        Select Case Type
            Case 1, 2, 3, 4
                Select Case Text3
                    Case "Sp1", "Sp2", "Sp3", "Sp4", "Sp5", "Sp6", "Sp7", "Sp8", "Sp9", "Sp10"
                        returnValue = False
                    Case "sic", "sic1"
                        returnValue = False
                    Case "?", "?1"
                        returnValue = False
                    Case "NN", "N", "NNVar", "NVar"
                        returnValue = False
                    Case "Fr.", "Frag."
                        returnValue = False
                End Select
        End Select
        MirrorGlyph = returnValue
    End Function


End Module
