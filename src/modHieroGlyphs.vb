' Loads the glyph definition text file from the application folder into module-level lookup
' tables, and hides or restores the two glyph tool windows. ReadGlyphDefinitions reads the file
' into arrGlyphDefinitions, one entry per logical line. CreateSignArrays then parses the
' [Identification], [Fonts], [SignList] and [PhoneticValues] sections in that order;
' getSectionIndex finds each one, and each ends at the next line starting with "[". The Create
' functions share one convention: 0 for success, -1 for a missing section, or the positive index
' of the offending line, which CreateSignArrays turns into a message. Option Compare Text makes
' the string comparisons here case-insensitive, including section headers and keys.
Option Compare Text
Option Explicit On
Option Infer Off
Option Strict On

Imports System.IO

Module modHieroGlyphs

    ''' <summary>
    ''' Values stored in each window's Tag by hideFrmHieroglyphs to remember whether it was visible
    ''' before being hidden.
    ''' </summary>
    Public Const frmOpen As String = "FormOpen"
    Public Const frmClosed As String = "FormClosed"

    Public currentFontName As String
    Public currentFontStyle As Integer
    Public PreviousObject As modObjects.structObjects
    Public ToolsGlyphFontSize As String = "25"

    Public numberOfPoints As Integer = 0

    Public Siglen(0) As structSiglen

    ''' <summary>
    ''' Declared with one default element; the parse routines reset and regrow these with ReDim
    ''' Preserve, so index 0 holds the first parsed entry.
    ''' </summary>
    Public arrSignList(0) As structGGSignList
    Public arrPhoneticValues(0) As structPhoneticValue
    Public arrFontNames(0) As structFontNames

    Private FileNameGlyphDefinitions As String
    ''' <summary>
    ''' Raw logical lines of the definitions file; filled by ReadGlyphDefinitions and erased when
    ''' parsing ends, so it is only populated while CreateSignArrays runs.
    ''' </summary>
    Public arrGlyphDefinitions() As String

    Public iArrObjectsSeekObjekt As Integer = -1

    ''' <summary>
    ''' Restores the visibility saved by hideFrmHieroglyphs, so it should be called after it; a Tag
    ''' holding neither constant leaves the window as it is, and an unset Tag makes .Tag.ToString
    ''' fail.
    ''' </summary>
    Public Sub showFrmHieroglyphs()

        With frmHieroGlyphs
            Select Case .Tag.ToString
                Case Is = frmOpen
                    .Visible = True
                Case Is = frmClosed
                    .Visible = False
            End Select
        End With

        With frmOftenUsedSigns
            Select Case .Tag.ToString
                Case Is = frmOpen
                    .Visible = True
                Case Is = frmClosed
                    .Visible = False
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Saves each window's current visibility in its Tag before hiding it, so a later
    ''' showFrmHieroglyphs reopens only the windows that were open.
    ''' </summary>
    Public Sub hideFrmHieroglyphs()

        With frmHieroGlyphs
            Select Case .Visible
                Case Is = False
                    .Tag = frmClosed
                Case Is = True
                    .Tag = frmOpen
            End Select
            .Visible = False
        End With

        With frmOftenUsedSigns
            Select Case .Visible
                Case Is = False
                    .Tag = frmClosed
                Case Is = True
                    .Tag = frmOpen
            End Select
            .Visible = False
        End With

    End Sub

    ''' <summary>
    ''' Returns the array index of the first font whose name matches, or -1. For fonts loaded from
    ''' the file the index equals the font number, but slot 0 holds "Arial" with number 65535 and is
    ''' checked first, so "Arial" yields 0.
    ''' </summary>
    Public Function getFontNumber(FontName As String) As Short

        getFontNumber = -1
        For i As Integer = 0 To arrFontNames.Length - 1
            If FontName = arrFontNames(i).FontName Then
                getFontNumber = CShort(i)
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Searches by the stored number rather than the index, so 65535 returns "Arial"; an unknown
    ''' number returns an empty string.
    ''' </summary>
    Public Function getFontName(FontNumber As Integer) As String

        getFontName = ""
        For i As Integer = 0 To arrFontNames.Length - 1
            If arrFontNames(i).iFontName = FontNumber Then
                getFontName = arrFontNames(i).FontName
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Returns the not-found message when the file is absent. Otherwise it returns the text from
    ''' CreateSignArrays ("OK" on full success, or an error message), or "0" when that text is
    ''' empty.
    ''' </summary>
    Public Function ReadGlyphDefinitions() As String

        Dim Result As String
        Dim Line As String
        Dim Obj As String
        Dim LineNumber As Integer = -1
        Dim FileInfo As System.IO.FileInfo
        Dim reader As StreamReader

        ReadGlyphDefinitions = CStr(0)
        ReDim arrGlyphDefinitions(0)
        FileNameGlyphDefinitions = AppPath & "\vgGlyphDefinitions.txt"

        Result = "File <" & FileNameGlyphDefinitions & "> not found"
        FileInfo = New FileInfo(FileNameGlyphDefinitions)
        If FileInfo.Exists = False Then
            ReadGlyphDefinitions = Result
            Exit Function
        Else
            reader = File.OpenText(FileNameGlyphDefinitions)
        End If
        Line = ""

        Try
        Do While reader.EndOfStream = False

            Line = reader.ReadLine
            Line = Trim(Line)
            ' Tabs are removed anywhere in the line, not only at its ends.
            Line = Line.Replace(Chr(9), "")
            Obj = Mid(Line, 1, 1)

            ' A leading "-" marks a continuation: the rest is trimmed and appended to the previous
            ' logical line, so one definition can span several physical lines. Any other
            ' non-blank, non-comment line starts a new entry.
            Select Case Obj
                Case Is = "", "'"       ' empty Lines or comments
                Case Is = "-"
                    Line = Mid(Line, 2)
                    arrGlyphDefinitions(LineNumber) = arrGlyphDefinitions(LineNumber) & Trim(Line)
                Case Else
                    ' LineNumber starts at -1, so the first entry lands at index 0.
                    LineNumber += 1
                    ReDim Preserve arrGlyphDefinitions(LineNumber)
                    arrGlyphDefinitions(LineNumber) = Line
            End Select

        Loop
        Finally
            ' The reader is closed even if reading throws, and before any parsing starts.
            reader.Close()
        End Try

        ' Parsing reads arrGlyphDefinitions and its error messages quote lines from it, so this
        ' call must come before the Erase below.
        Result = CreateSignArrays
        If Result = "" Then
        Else
            ReadGlyphDefinitions = Result
        End If

        Erase arrGlyphDefinitions

    End Function

    ''' <summary>
    ''' Parses the sections in a fixed order and stops at the first failure. A positive result is
    ''' safe to use as a line index because each section's lines start one past its header, so a bad
    ''' line is never at index 0.
    ''' </summary>
    Public Function CreateSignArrays() As String

        Dim Result As Integer
        CreateSignArrays = ""

        Result = CreateIdentificationArray()
        If Result = -1 Then
            CreateSignArrays = "Error Reading File <" & FileNameGlyphDefinitions & "> (Identification not found)"
            Exit Function
        End If

        ' Fonts must be loaded before the sign list, because CreateSignListArray checks each
        ' range's font number against arrFontNames.
        Result = CreateFontNameArray()
        If Result = -1 Then
            CreateSignArrays = "Error Reading File <" & FileNameGlyphDefinitions & "> (Fonts not found)"
            Exit Function
        End If
        If Result > 0 Then
            CreateSignArrays = "Error Reading File <" & FileNameGlyphDefinitions & ">" & vbNewLine & "Line: " & arrGlyphDefinitions(Result)
            Exit Function
        End If

        Result = CreateSignListArray()
        If Result = -1 Then
            CreateSignArrays = "Error Reading File <" & FileNameGlyphDefinitions & "> (SignList not found)"
            Exit Function
        End If
        If Result <> 0 Then
            CreateSignArrays = "Error Reading File <" & FileNameGlyphDefinitions & ">" & vbNewLine & "Line: " & arrGlyphDefinitions(Result)
            Exit Function
        End If

        Result = CreatePhoneticValuesArray()
        ' A missing [PhoneticValues] section stops before "OK", leaving the result empty; a
        ' failing line index reports that line.
        If Result = -1 Then Exit Function
        If Result > 0 Then
            CreateSignArrays = "Error Reading File <" & FileNameGlyphDefinitions & ">" & vbNewLine & "Line: " & arrGlyphDefinitions(Result)
            Exit Function
        End If

        CreateSignArrays = "OK"

    End Function

    ''' <summary>
    ''' Splits each [SignList] line on ";". "Title" lines and other three-field lines become group
    ''' headers. Lines with five or more fields become a group: the fourth field is its first
    ''' sub-range number, and each further field is a "font,from,to" range with hexadecimal
    ''' positions. Returns 0, -1 when the section is missing, or the index of a malformed line;
    ''' lines with one, two or four fields are rejected.
    ''' </summary>
    Private Function CreateSignListArray() As Integer

        CreateSignListArray = 0     ' result not found and no error

        Dim Obj As String = "[SignList]"
        Dim SectionIndex As Integer = getSectionIndex(Obj)
        If SectionIndex = -1 Then
            CreateSignListArray = -1    ' section not found
            Exit Function
        End If

        Dim Line As String = ""
        Dim pos As Integer
        Dim splitLine() As String
        Dim RangeSize As Integer
        Dim i As Integer

        Dim LineNumber As Integer = -1
        CreateSignListArray = 0
        ReDim arrSignList(0)

        Dim PreviousSubRangeTo As Integer
        Try
            ' The section ends at the next line starting with "[" or at the end of the array.
            For i = SectionIndex + 1 To arrGlyphDefinitions.Length - 1
                Line = arrGlyphDefinitions(i)
                If Mid(Line, 1, 1) = "[" Then
                    CreateSignListArray = 0
                    Exit For
                End If
                splitLine = Line.Split(CChar(";"))
                Select Case splitLine(0)

                    ' "Title" lines need exactly three fields, and they are stored without
                    ' trimming.
                    Case Is = "Title"
                        If splitLine.Length <> 3 Then
                            CreateSignListArray = i
                            Exit For
                        End If

                        LineNumber += 1
                        ReDim Preserve arrSignList(LineNumber)

                        arrSignList(LineNumber).GGPrefix = splitLine(0)
                        arrSignList(LineNumber).Hierarchy = splitLine(1)
                        arrSignList(LineNumber).GroupTitle = splitLine(2)

                    Case Else
                        Select Case splitLine.Length

                            Case 3
                                LineNumber += 1
                                ReDim Preserve arrSignList(LineNumber)

                                arrSignList(LineNumber).GGPrefix = Trim(splitLine(0))
                                arrSignList(LineNumber).Hierarchy = Trim(splitLine(1))
                                arrSignList(LineNumber).GroupTitle = Trim(splitLine(2))

                            Case Is >= 5

                                LineNumber += 1
                                ReDim Preserve arrSignList(LineNumber)

                                arrSignList(LineNumber).GGPrefix = Trim(splitLine(0))
                                arrSignList(LineNumber).Hierarchy = Trim(splitLine(1))
                                arrSignList(LineNumber).GroupTitle = Trim(splitLine(2))
                                arrSignList(LineNumber).SubRangeFrom = CInt(Trim(splitLine(3)))
                                ' Fields after the fourth are ranges; for example, eight fields
                                ' give four ranges.
                                RangeSize = splitLine.Length - 4

                                ReDim Preserve arrSignList(LineNumber).GroupDefinition(RangeSize - 1)

                                For x As Integer = 0 To RangeSize - 1

                                    Dim RangeLine() As String = splitLine(x + 4).Split(CChar(","))

                                    ' A range naming a font number missing from arrFontNames
                                    ' rejects the whole line.
                                    Dim ReturnCode As String = isFontFontNumberValid(CInt(RangeLine(0)))
                                    If ReturnCode = "" Then
                                        CreateSignListArray = i
                                        Exit Function
                                    End If

                                    With arrSignList(LineNumber).GroupDefinition(x)
                                        .FontNumber = CInt(Trim(RangeLine(0)))
                                        ' The "&H" prefix makes CInt read the position as
                                        ' hexadecimal.
                                        .FontPosFrom = CInt("&H" & Trim(RangeLine(1)))
                                        .FontPosTo = CInt("&H" & Trim(RangeLine(2)))
                                        ' Sub-range numbers continue across the ranges of one
                                        ' line. Example: SubRangeFrom 1 with ranges "1,E000,E009"
                                        ' and "1,E010,E014" gives 1 to 10 for the first (9
                                        ' positions past its start), then 11 to 15 for the second.
                                        Select Case x
                                            Case 0
                                                .SubRangeFrom = arrSignList(LineNumber).SubRangeFrom
                                                pos = .FontPosTo - .FontPosFrom
                                                .SubRangeTo = .SubRangeFrom + pos
                                            Case Else
                                                PreviousSubRangeTo = arrSignList(LineNumber).GroupDefinition(x - 1).SubRangeTo
                                                pos = .FontPosTo - .FontPosFrom
                                                .SubRangeFrom = PreviousSubRangeTo + 1
                                                .SubRangeTo = .SubRangeFrom + pos
                                        End Select
                                        PreviousSubRangeTo = arrSignList(LineNumber).GroupDefinition(x).FontPosTo
                                    End With
                                Next

                            Case Else
                                CreateSignListArray = i
                                Exit For
                        End Select
                End Select
            Next

        Catch ex As Exception
            ' Any conversion or indexing failure, such as a non-numeric field or a range with
            ' fewer than three parts, reports the current line.
            CreateSignListArray = i
        End Try

    End Function

    ''' <summary>
    ''' Returns "OK" if any entry of arrFontNames carries this number, otherwise an empty string;
    ''' the loop does not stop at the first match.
    ''' </summary>
    Private Function isFontFontNumberValid(FontNumber As Integer) As String

        isFontFontNumberValid = ""
        For x As Integer = 0 To arrFontNames.Length - 1
            If arrFontNames(x).iFontName = FontNumber Then isFontFontNumberValid = "OK"
        Next

    End Function

    ''' <summary>
    ''' Requires a ProgramName line equal to "VisualGlyph+" and a Version line equal to "1.0", each
    ''' split at "=". The count must be exactly two, so a repeated matching line also fails. Returns
    ''' 0 or -1, never a line index.
    ''' </summary>
    Private Function CreateIdentificationArray() As Integer

        Dim Obj As String = "[Identification]"
        Dim SectionIndex As Integer = getSectionIndex(Obj)
        If SectionIndex = -1 Then
            CreateIdentificationArray = -1  'Section Identification not found --> Error
            Exit Function
        End If

        Dim Line As String
        Dim FindChar As String
        Dim Ident() As String
        Dim CountIdentification As Integer = 0
        CreateIdentificationArray = 0

        SectionIndex = SectionIndex + 1

        For x As Integer = SectionIndex To arrGlyphDefinitions.Length - 1

            Line = arrGlyphDefinitions(x)
            FindChar = Mid(Line, 1, 1)
            If FindChar = "[" Then Exit For        ' we reached new section definition - stop searching
            Ident = Line.Split(CChar("="))

            Select Case Ident(0)
                Case Is = "ProgramName"
                    If Ident(1) = "VisualGlyph+" Then CountIdentification = CountIdentification + 1
                Case Is = "Version"
                    If Ident(1) = "1.0" Then CountIdentification = CountIdentification + 1
            End Select

        Next
        If CountIdentification <> 2 Then
            CreateIdentificationArray = -1 'Error indentification not valid
        End If
    End Function

    ''' <summary>
    ''' Each line is "number=name", and the number is used directly as the array index, growing
    ''' arrFontNames as needed. Slots the file skips keep number 0 and no name, and a repeated
    ''' number overwrites the earlier entry. A non-numeric or negative number, or a missing "=",
    ''' returns that line's index.
    ''' </summary>
    Private Function CreateFontNameArray() As Integer

        Dim Obj As String = "[Fonts]"
        Dim ArrLen As Integer
        Dim SectionIndex As Integer = getSectionIndex(Obj)
        If SectionIndex = -1 Then
            CreateFontNameArray = -1    'Section Font not found --> Error
            Exit Function
        End If

        Dim Line As String
        Dim FindChar As String
        Dim SplitFont() As String
        Dim FontNumber As Integer = 0
        CreateFontNameArray = 0
        ReDim arrFontNames(0)
        SectionIndex = SectionIndex + 1

        For x As Integer = SectionIndex To arrGlyphDefinitions.Length - 1

            Line = arrGlyphDefinitions(x)
            FindChar = Mid(Line, 1, 1)
            If FindChar = "[" Then Exit For        ' we reached new section definition - stop searching
            Try
                SplitFont = Line.Split(CChar("="))

                ArrLen = CInt(SplitFont(0))
                If ArrLen >= arrFontNames.Length Then ReDim Preserve arrFontNames(ArrLen)

                arrFontNames(ArrLen).iFontName = CInt(SplitFont(0))
                arrFontNames(ArrLen).FontName = SplitFont(1)
            Catch ex As Exception
                CreateFontNameArray = x
                Exit Function
            End Try

        Next

        ' Slot 0 is overwritten after the loop, so it always means "Arial" with number 65535, even
        ' if the file defined font 0.
        arrFontNames(0).iFontName = 65535
        arrFontNames(0).FontName = "Arial"

    End Function

    ''' <summary>
    ''' Stores each [PhoneticValues] line as a pair split at "=", ignoring any text after a second
    ''' "=". A missing section returns -1 and leaves one empty entry; a line without "=" returns its
    ''' index. Entries are neither validated nor deduplicated.
    ''' </summary>
    Private Function CreatePhoneticValuesArray() As Integer

        Dim CountNumber As Integer = -1
        Dim Line As String
        Dim FindChar As String
        Dim SplitNumberValue() As String
        Dim x As Integer

        ReDim arrPhoneticValues(0)

        Dim Obj As String = "[PhoneticValues]"
        Dim SectionIndex As Integer = getSectionIndex(Obj)
        CreatePhoneticValuesArray = 0
        If SectionIndex = -1 Then
            CreatePhoneticValuesArray = SectionIndex
            Exit Function
        End If

        Try
            SectionIndex = SectionIndex + 1
            For x = SectionIndex To arrGlyphDefinitions.Length - 1

                Line = arrGlyphDefinitions(x)
                FindChar = Mid(Line, 1, 1)
                If FindChar = "[" Then Exit For        ' we reached new section definition - stop searching
                SplitNumberValue = Line.Split(CChar("="))

                CountNumber += 1
                ReDim Preserve arrPhoneticValues(CountNumber)
                arrPhoneticValues(CountNumber).GGNumber = SplitNumberValue(0)
                arrPhoneticValues(CountNumber).PhoneticValue = SplitNumberValue(1)

            Next

        Catch ex As Exception
            CreatePhoneticValuesArray = x
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' When the definitions file exists, sets reader to an opened stream and returns an empty
    ''' string; otherwise it returns the not-found message and leaves reader untouched. It relies on
    ''' ReadGlyphDefinitions having set FileNameGlyphDefinitions first.
    ''' </summary>
    Private Function OpenReader(ByRef reader As StreamReader) As String

        Dim Result As String = "File <" & FileNameGlyphDefinitions & "> not found"
        OpenReader = ""

        Dim FileInfo As New System.IO.FileInfo(FileNameGlyphDefinitions)
        If FileInfo.Exists = False Then
            OpenReader = Result
            Exit Function
        Else
            reader = File.OpenText(FileNameGlyphDefinitions)
        End If

    End Function
    ''' <summary>
    ''' Returns the index of the first trimmed line that equals the header, compared
    ''' case-insensitively, or -1; if a header is repeated, only its first occurrence counts.
    ''' </summary>
    Private Function getSectionIndex(Section As String) As Integer

        getSectionIndex = -1
        Dim Line As String
        For x As Integer = 0 To arrGlyphDefinitions.Length - 1
            Line = Trim(arrGlyphDefinitions(x))
            If Line = Section Then
                getSectionIndex = x
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' One sign-list entry. SubRangeFrom and GroupDefinition are filled only for range lines;
    ''' header lines leave them at 0 and Nothing.
    ''' </summary>
    Public Structure structGGSignList
        Public GGPrefix As String
        Public Hierarchy As String
        Public GroupTitle As String
        Public SubRangeFrom As Integer
        Public GroupDefinition() As structGroupDefinition
    End Structure
    ''' <summary>
    ''' Maps a block of consecutive sub-range numbers to a same-sized block of character positions
    ''' in one font, so SubRangeTo minus SubRangeFrom equals FontPosTo minus FontPosFrom.
    ''' </summary>
    Public Structure structGroupDefinition
        Public SubRangeFrom As Integer
        Public SubRangeTo As Integer
        Public FontNumber As Integer
        Public FontPosFrom As Integer
        Public FontPosTo As Integer
    End Structure
    Public Structure structPhoneticValue
        Public GGNumber As String
        Public PhoneticValue As String
    End Structure
    Public Structure structFontNames
        Public iFontName As Integer
        Public FontName As String
    End Structure
    Public Structure structSiglen
        Public GGPrefix As String
        Public LowValue As Integer
        Public GlyphCount As Integer
    End Structure


End Module
