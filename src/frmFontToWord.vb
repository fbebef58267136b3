Option Compare Text

''' <summary>
''' Lists the fonts from the [TreeDefinitions] section of vgGlyphDefinitions.txt and exports the
''' chosen font's glyph groups to an HTML file.
''' </summary>
Public Class frmFontToWord
    ''' <summary>
    ''' Section markers are matched after trimming and, under Option Compare Text, regardless of
    ''' case.
    ''' </summary>
    Private Const constTreeDefinitions As String = "[TreeDefinitions]"
    Private Const constSignValues As String = "[SignValues]"

    Private SelectedFontName As String

    'Dim for signs in arrFont
    'arrFont(,0) := fontname sign
    'arrFont(,1) := signlink
    'arrfont(,2) := signtext
    Dim arrFont(1000, 2) As String

    Private Sub frmPrintFont_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadFontNames()
    End Sub

    Private Sub lstFontnames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFontnames.SelectedIndexChanged
        'change text on the button
        Dim intSel As Integer = lstFontnames.SelectedIndex
        btnCreateHTML.Text = "Create" & ControlChars.CrLf & lstFontnames.Items(intSel).ToString & ".htm"
    End Sub

    Private Sub btnCreateHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateHTML.Click
        'create an HTML file:
        'read first the font definition
        'create the file 

        'find selected font
        Dim intSel As Integer = lstFontnames.SelectedIndex
        If intSel < 0 Then Exit Sub
        ReadFontDefinitions(lstFontnames.Items(intSel).ToString)
        ' Must be set before CreateHTMLFile, which uses it for the file name, the title and FONT
        ' FACE.
        SelectedFontName = lstFontnames.Items(intSel).ToString

        Dim strRet As String = CreateHTMLFile()
        If strRet <> "" Then 'file created
            MsgBox("<" & strRet & "> created")
        End If
    End Sub

    Private Sub ReadFontNames()
        Dim strTrim As String = ""
        Dim strTest As String
        Dim strfirst As String
        Dim SplitArr() As Char

        Dim arr As String()
        Dim arr1 As String()

        'first build path and filename
        Dim strCurPath As String = AppPath & "\vgGlyphDefinitions.txt"
        Dim fipath As New IO.FileInfo(strCurPath)

        If fipath.Exists = False Then
            MsgBox("Error: File not found" & ControlChars.CrLf & "Path: " & AppPath & ControlChars.CrLf & "Filename: vgGlyphDefinitions.txt")
            ' Application.Exit does not stop this method; Exit Sub keeps it from opening the
            ' missing file.
            Application.Exit()
            Exit Sub
        End If

        'open the file and read the document
        Dim srf As IO.StreamReader = IO.File.OpenText(strCurPath)

        'search for tree definitions
        Dim strInput As String = ""
        ' ReadLine returns Nothing at the end of the file and Trim(Nothing) gives "", so without a
        ' [TreeDefinitions] line no names are read.
        While strInput IsNot Nothing

            strInput = srf.ReadLine
            strTrim = Trim(strInput)

            If strTrim = constTreeDefinitions Then
                Exit While
            End If
        End While

        If strTrim = constTreeDefinitions Then
            'extract font names

            While strInput IsNot Nothing

                strInput = srf.ReadLine
                strTrim = Trim(strInput)

                'Comment?
                If Mid(strTrim, 1, 1) = "'" Then
                    REM is a comment 
                Else
                    If strTrim = "" Then
                        REM Skip this
                    Else
                        'End of treedefinitions? 
                        If strTrim = constSignValues Then Exit While

                        REM Seperate values
                        SplitArr = ";".ToCharArray
                        strTest = strTrim
                        arr = strTest.Split(SplitArr)
                        strfirst = arr(0)

                        SplitArr = ".".ToCharArray
                        arr1 = strfirst.Split(SplitArr)

                        ' A key with exactly one dot marks a font line. The name is the second
                        ' '='-separated part of the second ';' field, e.g. "A.B;x=Name;..." lists
                        ' Name.
                        If arr1.Length = 2 Then 'it is a font value
                            SplitArr = "=".ToCharArray
                            strTest = arr(1)
                            arr = strTest.Split(SplitArr)

                            'now put into listbox
                            lstFontnames.Items.Add(arr(1))
                        Else
                            REM not a font definition
                        End If

                    End If
                End If
            End While

        End If

        srf.Close()

        'set the first font as selected 
        If lstFontnames.Items.Count > 0 Then
            ' Selecting the first item gives the click handler a valid SelectedIndex.
            lstFontnames.SetSelected(0, True)
            'change name of button
            btnCreateHTML.Text = "Create" & ControlChars.CrLf & lstFontnames.Items(0).ToString & ".htm"
        End If

    End Sub

    Private Sub ReadFontDefinitions(ByVal SelectedFontName As String)
        Dim ind As Integer

        Dim strTrim As String = ""
        Dim strTest As String
        Dim strfirst As String
        Dim SplitArr() As Char

        Dim arr As String()
        Dim arr1 As String()

        ' The ReDim below empties arrFont, so rows of a font exported earlier cannot follow this
        ' font's last group.
        Dim arrSearch As String

        'first build path and filename
        ReDim arrFont(1000, 2)
        Dim strCurPath As String = AppPath & "\vgGlyphDefinitions.txt"
        Dim fipath As New IO.FileInfo(strCurPath)

        If fipath.Exists = False Then
            MsgBox("Error: File not found" & ControlChars.CrLf & "Path: " & AppPath & ControlChars.CrLf & "Filename: vgGlyphDefinitions.txt")
            Application.Exit()
            Exit Sub
        End If

        'open the file and read the document
        Dim srf As IO.StreamReader = IO.File.OpenText(strCurPath)
        Try

        'search for tree definitions
        Dim strInput As String = ""
        While strInput IsNot Nothing

            strInput = srf.ReadLine
            strTrim = Trim(strInput)

            If strTrim = constTreeDefinitions Then
                Exit While
            End If
        End While

        'extract font names
        arrSearch = ""
        If strTrim = constTreeDefinitions Then
            While strInput IsNot Nothing

                strInput = srf.ReadLine
                strTrim = Trim(strInput)

                'Comment?
                If Mid(strTrim, 1, 1) = "'" Then
                    REM is a comment 
                Else
                    If strTrim <> "" Then
                        'End of treedefinitions? 
                        If strTrim = constSignValues Then Exit While

                        REM Seperate values
                        SplitArr = ";".ToCharArray
                        strTest = strTrim
                        arr = strTest.Split(SplitArr)
                        strfirst = arr(0)

                        SplitArr = ".".ToCharArray
                        arr1 = strfirst.Split(SplitArr)

                        If arr1.Length = 2 Then 'it is a font value

                            SplitArr = "=".ToCharArray
                            strTest = arr(1)
                            arr = strTest.Split(SplitArr)
                            arrSearch = arr(1)

                            'Wenn Name gefunden, dann ...
                            If SelectedFontName = arrSearch Then
                                ' Jumps out with strTrim still holding the matching font line,
                                ' which is parsed at LoopEnd.
                                GoTo LoopEnd
                            End If
                        End If
                    End If
                End If
            End While
        End If


LoopEnd:

        ' If the font is not found before [SignValues] or the end of the file, arrSearch holds
        ' another name or "", so arrFont stays empty and the file gets no groups. Matching ignores
        ' case (Option Compare Text), and the first matching font wins.
        If SelectedFontName = arrSearch Then

            ind = 0
            'seperate values
            SplitArr = ";".ToCharArray
            strTest = strTrim
            arr = strTest.Split(SplitArr)

            'put values into array
            arrFont(0, 0) = Trim(arr(0))
            SplitArr = "=".ToCharArray
            strTest = arr(1)
            arr1 = strTest.Split(SplitArr)

            arrFont(0, 1) = Trim(arr1(1))
            arrFont(0, 2) = Trim(arr(2))

            While strInput IsNot Nothing

                strInput = srf.ReadLine
                strTrim = Trim(strInput)

                'Comment?
                If Mid(strTrim, 1, 1) = "'" Then
                    REM is a comment 
                Else
                    If strTrim <> "" Then
                        'End of treedefinitions? 
                        If strTrim = constSignValues Then Exit While

                        REM Seperate values
                        SplitArr = ";".ToCharArray
                        strTest = strTrim
                        arr = strTest.Split(SplitArr)
                        strfirst = arr(0)

                        SplitArr = ".".ToCharArray
                        arr1 = strfirst.Split(SplitArr)

                        ' A key with exactly one dot starts the next font, so group keys need
                        ' either no dot or at least two.
                        If arr1.Length = 2 Then Exit While

                        ' Group lines fill rows 1 onward. More than 1000 group lines, or a line
                        ' with fewer than three ';' fields, throws IndexOutOfRangeException.
                        ind += 1
                        arrFont(ind, 0) = Trim(arr(0))
                        arrFont(ind, 1) = Trim(arr(1))
                        arrFont(ind, 2) = Trim(arr(2))

                    End If
                End If

            End While
        End If

        Finally
            srf.Close()
        End Try

    End Sub

    Function CreateHTMLFile() As String
        '--------------------------------------------------
        'create the HTML-File for the selected font
        '--------------------------------------------------
        Dim strReturn As String = ""

        With sfd
            .DefaultExt = ".htm"
            .FileName = SelectedFontName & ".htm"
            .OverwritePrompt = True
            .ValidateNames = True
            .Filter = "vgPlus Files (vgPlus*.htm)|vgPlus*.htm"

            If AppPath = "" Then
            Else
                .InitialDirectory = AppPath
            End If

            Dim intret As Integer = .ShowDialog
            ' An empty return tells the caller that nothing was written.
            If intret = DialogResult.Cancel Then Return strReturn

            'now write file !
            Dim dest As String = .FileName

            ' Encoding.Unicode writes UTF-16 with a byte order mark, so glyph characters above
            ' ASCII survive. False overwrites an existing file, which OverwritePrompt has already
            ' confirmed.
            Dim sw As New IO.StreamWriter(dest, False, System.Text.Encoding.Unicode)
            Try

            'first write the header infos...
            sw.WriteLine("<html>")
            sw.WriteLine("<head><title>" & SelectedFontName & "</title></head>")
            sw.WriteLine("<BODY bgColor=WHITE>")

            'write signs
            CreateHTMLBody(sw)

            sw.WriteLine("</BODY>")
            sw.WriteLine("</HTML>")
            sw.Flush()
            Finally
                sw.Close()
            End Try

            strReturn = dest

        End With
        Return strReturn
    End Function

    Sub CreateHTMLBody(ByRef sw As IO.StreamWriter)
        '----------------------------------------------
        Dim i As Integer

        Dim arrPrimary() As String
        Dim arrSecondary As String

        Dim strArr As String()
        Dim strSecondArr As String()
        Dim strSign As String
        Dim SignAtPosition As Integer
        Dim SignAtPositionTo As Integer

        'Fontnames are stored in array from second index onwards
        i = 0
        While True
            i += 1 'increase index
            ' Rows start at 1 because row 0 holds the font line. The first empty key ends the
            ' groups, which is why ReadFontDefinitions clears arrFont.
            If arrFont(i, 0) = Nothing Then
                Exit Sub
            End If

            'store signs in array
            strArr = arrFont(i, 0).Split(".".ToCharArray)
            strSecondArr = arrFont(i, 1).Split(",".ToCharArray)
            strSign = arrFont(i, 2)
            strSign = Trim(strSign)

            'now create the HTML-Code for the corresponding sign
            'only create an HTML File if next symbol is on the same level!

            If arrFont(i + 1, 0) = Nothing Then
                arrPrimary = strArr
            Else
                ' A row gets a table only if the next key has as many or fewer dot-separated
                ' parts. A row followed by a deeper key is written as a heading only. The last row
                ' compares with itself and so always gets a table.
                arrPrimary = arrFont(i + 1, 0).Split(".".ToCharArray)
            End If

            'compare arrays for linking (Primary, Secondary)
            If arrPrimary.Length <= strArr.Length Then
                'are the same or lower level
                'create HTML-File for this group

                'Calculate position (signs) in fontname
                SignAtPosition = CInt(strSecondArr(1))

                ' Example: field 2 "P10-25,57344" gives SignAtPosition 57344, SignAtPositionTo 25,
                ' Seconds "P" and i1 10. From here on strArr no longer holds the key parts.
                strArr = strSecondArr(0).Split("-".ToCharArray)
                SignAtPositionTo = CInt(strArr(1))
                'Calculate Secondary Sign
                arrSecondary = strArr(0)
                Dim Seconds As String = ""
                Dim i1 As Integer

                ' The prefix ends at the first digit. Without any digit, Seconds stays "" and i1
                ' stays 0.
                For i2 As Integer = 0 To arrSecondary.Length - 1
                    If IsNumeric(arrSecondary(i2)) Then
                        Seconds = Mid(arrSecondary, 1, i2)
                        i1 = CInt(Mid(arrSecondary, (i2 + 1)))
                        Exit For
                    End If
                Next


                'create HTML group for FAST
                sw.WriteLine("<BR><BR>")
                sw.WriteLine("<Font face=Arial size 2>" & strSign & "</Font>")

                sw.WriteLine("<BR><BR>")

                createOneHTMLGroup(sw, Seconds, i1, SignAtPositionTo, SignAtPosition)
            Else 'Create the second series (CURSIV)

                sw.WriteLine("<BR><BR>")
                sw.WriteLine("<Font face=Arial size 2>" & "<big>" & strSign & "</big></Font>")

            End If
        End While

    End Sub

    ''' <summary>
    ''' Writes one table. Each code from SigleFrom to SigleTo inclusive gets a glyph cell showing
    ''' the characters FontPosition, FontPosition+1, ... in the selected font, and each row of
    ''' glyphs is followed by a row of labels Sigle &amp; code. Example: ("P", 10, 25, 57344) gives
    ''' one row of 16 glyphs, ChrW(57344) to ChrW(57359), labelled P10 to P25. At least one cell is
    ''' always written, even when SigleFrom &gt; SigleTo.
    ''' </summary>
    Sub createOneHTMLGroup(ByRef sw As IO.StreamWriter, ByVal Sigle As String, ByVal SigleFrom As Integer, ByVal SigleTo As Integer, ByVal FontPosition As Integer)
        '----------------------------------------------------------------
        'Args: Sigle is Primary Consonant (one char)
        'SigleFrom/To is Secondary Consonant minimum/maximum (numeric)
        'FontPosition is the Position in the font
        '----------------------------------------------------------------
        Dim str1 As String

        sw.WriteLine("<Table cellspacing=0 rules=all><Center>")

        Dim const_PerRow As Integer = 16
        Dim i As Integer

        'acts on one row
        FontPosition -= 1
        ' FontPosition and SigleFrom are raised before each cell is written, hence the decrement
        ' above and the SigleFrom - 1 in the label.
        While True
            str1 = "<tr>"
            sw.Write("<tr>")

            For i = 0 To (const_PerRow - 1)
                FontPosition += 1
                SigleFrom += 1
                ' A position above 65535 makes ChrW throw, so glyph positions must fit in one
                ' UTF-16 code unit.
                sw.Write("<td width=40 align=center><FONT FACE=""" & SelectedFontName & """ Size=6>" & ChrW(FontPosition) & "</Font></td>")
                str1 &= "<td width=40 align=center><FONT FACE=Times New Roman SIZE=1>" & Sigle & CStr(SigleFrom - 1) & "</Font></td>"

                ' SigleTo is inclusive. Leaving here skips the row end after the For, so a range
                ' that exactly fills 16 cells adds no empty row.
                If SigleFrom > SigleTo Then
                    'EndOfRow (Print 16 signs some times less)
                    sw.Write("</tr>")
                    sw.WriteLine("")
                    str1 &= "</tr>"
                    sw.Write(str1)
                    sw.WriteLine("")
                    Exit While
                End If
            Next

            sw.Write("</tr>")
            sw.WriteLine("")
            str1 &= "</tr>"
            sw.Write(str1)
            sw.WriteLine("")
        End While

        sw.WriteLine("</Center></Table>")

    End Sub

End Class
