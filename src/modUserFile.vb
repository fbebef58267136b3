' Saves and restores a glyph document as a line-based text file, and also manages a separate
' options file and the document's working folders. WriteHeader writes a [Header] section of
' Key=Value lines built from the shared Page, Options, PageCounter, Destroyed and Rubric values
' and from the main form. WritePages then writes a [Pages] section. When loading, ReadHeader must
' run before ReadPageStrings, because it consumes lines up to and including the [Pages] marker, so
' ReadPageStrings starts exactly at #MarginObjects. ReadNextLine and ReadUntil skip lines that
' begin with the comment sign, and Option Compare Text makes every string comparison and Select
' Case in the module case-insensitive. ReadOptions and WriteOptions keep display options in a
' nine-line file, while NewFile and ResetFrmVisualGlyph return module state and the main form to
' defaults.
Option Compare Text

Imports System.Globalization

Partial Module modUserFile

    ''' <summary>
    ''' Paths of the currently opened document. CreateSubfolders fills the four folder fields,
    ''' NewFile blanks every field, and ReadHeader and ReadPageStrings each build a FileInfo from
    ''' PathAndFileName.
    ''' </summary>
    Structure structUserPathes
        Public Name As String
        Public Path As String
        Public PathBitmaps As String
        Public PathVectorGlyphs As String
        Public PathAndFileName As String
        Public PathImages As String
        Public PathBitmapBrushes As String
    End Structure

    ''' <summary>
    ''' Values parsed by ReadHeader from the StartParameters header line. Apart from the fallback
    ''' branch for a line without a semicolon, which also sets the zoom factor and the writing
    ''' area's scroll positions directly, this module only stores them here.
    ''' </summary>
    Structure structStartParameters
        Public tbCurrentPage As String
        Public nudSetCursorMargin As Integer
        Public nudSetCursor As Integer
        Public rbNewlineAutomatic As Boolean
        Public rbNewlineManuel As Boolean
        Public pbDrawIndex As Integer
        ''' <summary>
        ''' ReadHeader redimensions this to two elements, indexes 0 and 1. Each element stays 1
        ''' unless the file holds a positive value for it.
        ''' </summary>
        Public RowColIndex01() As Integer

        ''' <summary>
        ''' Written as the numeric value of the form's WindowState and converted back with CInt, so
        ''' the file holds a small integer rather than the enum name.
        ''' </summary>
        Public frmVisualGlyph_WindowState As FormWindowState
        Public frmVisualGlyph_Location_X As Integer
        Public frmVisualGlyph_Location_Y As Integer
        Public frmVisualGlyph_Width As Integer
        Public frmVisualGlyph_Height As Integer
        ''' <summary>
        ''' After its key loop, ReadHeader replaces a value of 0 here with 1, which also covers a
        ''' header that has no StartParameters line at all.
        ''' </summary>
        Public frmVisualGlyph_Zoomfactor As Decimal

        Public pnlWritingArea_HorizontalScrollValue As Integer
        Public pnlWritingArea_VerticalScrollScrollValue As Integer

        ''' <summary>
        ''' These are read from positions 7 and 6 of the second StartParameters group. WriteHeader
        ''' fills those positions from the X of drag object 5 and the Y of drag object 4 on the
        ''' current drawing index, so the two fields appear in the file in the reverse of their
        ''' order here.
        ''' </summary>
        Public RulerVerticalX As Integer
        Public RulerHorizontalY As Integer
    End Structure
    
    Public Const vgFileExtension As String = "vgPlus"
    Public Const vgFileExtensionSaveLoad As String = "vgObjects"

    ''' <summary>
    ''' Subfolder names that CreateSubfolders appends to the document folder. Their full paths end
    ''' up in UserFilePathes.
    ''' </summary>
    Public Const DirName_Bitmaps As String = "vgBitmaps"
    Public Const DirName_VectorGlyphs As String = "vgVectorGlyphs"
    Public Const DirName_Images As String = "vgImages"
    Public Const DirName_BitmapBrushes As String = "vgBitmapBrushes"

    ''' <summary>
    ''' ReadUntil searches for the header marker. ReadHeader ends its key loop at the pages marker,
    ''' which WritePages writes as its first line. Under Option Compare Text, both markers also
    ''' match if their case differs.
    ''' </summary>
    Private Const vgSectionHeader As String = "[Header]"
    Private Const vgSectionPages As String = "[Pages]"
    Private Const vgMarginObjects As String = "#MarginObjects"
    ''' <summary>
    ''' Six characters long, which matches the Mid(..., 1, 6) prefix test in ReadDoublePage.
    ''' WritePages appends the zero-based page index to it, for example #Page=0 and then #Page=1.
    ''' </summary>
    Private Const vgPage As String = "#Page="
    ''' <summary>
    ''' ReadHeader requires the Version value to equal this text; comparison ignores case. Any other
    ''' text makes it report the error and return False before reading further.
    ''' </summary>
    Private Const vgVersion As String = "VisualGlyph+ 1.0"


    ''' <summary>
    ''' ReadNextLine and ReadUntil skip any line whose first character after trimming is this sign.
    ''' WriteHeader uses it to write its remark lines.
    ''' </summary>
    Private Const vgCommentSign As String = "*"
    ''' <summary>
    ''' Folder that holds the options file. ReadOptions and WriteOptions join it with emfFileName
    ''' using a backslash, so it must not end with one itself.
    ''' </summary>
    Public emfFilePath As String
    Public emfFileName As String = "vgEMFOptions.txt"
    Public ApplicationPath As String
    Public BinDebug As String = "\Bin\Debug\"
    Public UserFilePathes As structUserPathes
    Public AppPath As String
    ''' <summary>
    ''' Page size in millimetres. NewFile sets it from the A4 format before it sizes the drawing
    ''' surface.
    ''' </summary>
    Public PageSizeMM As SizeF

    ' general informations in the headder of the file
    Public StartParameters As structStartParameters

    ''' <summary>
    ''' Writes one Key=Value line per setting. ReadHeader dispatches on the key, so the order of
    ''' lines does not matter to it. No written value may contain "=", because ReadHeader aborts on
    ''' any line that splits into more than two parts. BackgroundImagePath, OftenUsedSigns and
    ''' ComputerFontname are written exactly as stored. Most numbers use the current culture's
    ''' formatting, but the printer properties, zoom factor and ruler positions use the invariant
    ''' culture.
    ''' </summary>
    Public Sub WriteHeader(ByRef sw As System.IO.StreamWriter)

        ' This remark line comes before the section marker. ReadUntil passes over it while it
        ' searches for [Header].
        sw.Write(vgCommentSign) : sw.Write("Changing this file might cause serious errors" & vbNewLine)
        sw.Write(vgSectionHeader & vbNewLine)
        sw.Write("Version=" & vgVersion & vbNewLine)

        sw.Write(vgCommentSign) : sw.Write("Page Settings" & vbNewLine)
        sw.Write("Format=") : sw.Write(Page.Format.ToString) : sw.Write(vbNewLine)
        sw.Write("DoublePage=") : sw.Write(Page.DoublePage.ToString) : sw.Write(vbNewLine)
        sw.Write("MarginLeftMM=") : sw.Write(Page.MarginLeftMM.ToString) : sw.Write(vbNewLine)
        sw.Write("MarginTopMM=") : sw.Write(Page.MarginTopMM.ToString) : sw.Write(vbNewLine)
        sw.Write("MarginRightMM=") : sw.Write(Page.MarginRightMM.ToString) : sw.Write(vbNewLine)
        sw.Write("MarginBottomMM=") : sw.Write(Page.MarginBottomMM.ToString) : sw.Write(vbNewLine)
        sw.Write("MarginType=") : sw.Write(Page.MarginType.ToString) : sw.Write(vbNewLine)

        sw.Write("GuidesOrientation=") : sw.Write(Page.GuidesOrientation.ToString) : sw.Write(vbNewLine)
        sw.Write("GuidesType=") : sw.Write(Page.GuidesType.ToString) : sw.Write(vbNewLine)
        sw.Write("GuidesFitToPage=") : sw.Write(Page.GuidesFitToPage.ToString) : sw.Write(vbNewLine)
        sw.Write("GuidesNumberOfRows=") : sw.Write(Page.GuidesNumberOfRows.ToString) : sw.Write(vbNewLine)
        sw.Write("GuidesHeightOrWidth=") : sw.Write(Page.GuidesHeightOrWidth.ToString) : sw.Write(vbNewLine)
        ' Colours are stored as the signed integer returned by ToArgb. ReadHeader rebuilds them
        ' with Color.FromArgb, which preserves the alpha channel.
        sw.Write("RowColGuidesColor=") : sw.Write(Page.RowColGuidesColor.ToArgb()) : sw.Write(vbNewLine)
        sw.Write("UserGuidesColor=") : sw.Write(Page.UserGuidesColor.ToArgb()) : sw.Write(vbNewLine)
        sw.Write("GridWidth=") : sw.Write(Page.GridWidth.ToString) : sw.Write(vbNewLine)
        sw.Write("ShowGrid=") : sw.Write(Page.ShowGrid.ToString) : sw.Write(vbNewLine)
        sw.Write("SnapToGrid=") : sw.Write(Page.SnapToGrid.ToString) : sw.Write(vbNewLine)

        sw.Write("RubricNumber=") : sw.Write(Rubric.Number.ToString) : sw.Write(vbNewLine)
        ' Written with ToString, and read back only if IsNumeric accepts it; otherwise ReadHeader
        ' substitutes its default.
        sw.Write("RubricColor=") : sw.Write(Rubric.Color.ToString) : sw.Write(vbNewLine)

        ' Six fields joined by "¦" in a fixed order: Number, LineWidth, GapWidth, NumberRed,
        ' LineWidthRed and GapWidthRed. ReadHeader reads them back by index 0 to 5, so the order
        ' must match on both sides.
        Dim sDestroyedBlack As String = Destroyed.Number & "¦" & Destroyed.LineWidth & "¦" & Destroyed.GapWidth & "¦" & Destroyed.NumberRed & "¦" & Destroyed.LineWidthRed & "¦" & Destroyed.GapWidthRed

        sw.Write("Destroyed=") : sw.Write(sDestroyedBlack) : sw.Write(vbNewLine)


        sw.Write("NumberOfFirstPages=") : sw.Write(Page.NumberOfFirstPages.ToString) : sw.Write(vbNewLine)


        ' Each of the two "¦" lists ends with a trailing delimiter, so splitting gives five
        ' elements with an empty last one. ReadHeader reads only indexes 0 to 3, so the empty
        ' element is ignored.
        Dim PageCounterLine1 As String = PageCounter.State & _
                                         "¦" & PageCounter.FontName & _
                                         "¦" & PageCounter.FontSize & _
                                         "¦" & PageCounter.FontStyle & "¦"

        Dim PageCounterLine2 As String = PageCounter.Alignment & _
                                         "¦" & PageCounter.FormatLeft & _
                                         "¦" & PageCounter.FormatRight & _
                                         "¦" & PageCounter.InitialPageNumber & "¦"

        ' Each rectangle ends with "¬", so three rectangles split on "¬" give four parts with the
        ' last one empty. ReadHeader passes parts 0 to 2 to setRectangleValues.
        Dim PageCounterLine3 As String = getRectangleValues(PageCounter.rectPageCounterLeft) & _
                                         getRectangleValues(PageCounter.rectPageCounterMiddle) & _
                                         getRectangleValues(PageCounter.rectPageCounterRight)


        sw.Write("PageCounter1=") : sw.Write(PageCounterLine1) : sw.Write(vbNewLine)
        sw.Write("PageCounter2=") : sw.Write(PageCounterLine2) : sw.Write(vbNewLine)
        sw.Write("PageCounter3=") : sw.Write(PageCounterLine3) : sw.Write(vbNewLine)

        ' These option keys are written, but ReadHeader's cases for them are empty. After loading,
        ' the values from the options file and the registry stay in force instead.
        sw.Write("SignSpace=") : sw.Write(Options.SignSpace.ToString) : sw.Write(vbNewLine)
        sw.Write("ShowRuler=") : sw.Write(Options.ShowRuler.ToString) : sw.Write(vbNewLine)
        sw.Write("CursorWidth=") : sw.Write(Options.CursorWidth.ToString) : sw.Write(vbNewLine)
        sw.Write("ShowCursorPosition=") : sw.Write(Options.ShowObjectPosition.ToString) : sw.Write(vbNewLine)
        sw.Write("ShowPixelColor=") : sw.Write(Options.ShowPixelColor.ToString) : sw.Write(vbNewLine)
        sw.Write("SmoothLines=") : sw.Write(Options.SmoothLines.ToString) : sw.Write(vbNewLine)
        sw.Write("SmoothGlyphs=") : sw.Write(Options.SmoothGlyphs.ToString) : sw.Write(vbNewLine)
        ' Written as Boolean text. ReadHeader assigns the string directly to
        ' Page.BackgroundImageVisible, without the True/False check that other flags get.
        sw.Write("BackgroundImageVisible=") : sw.Write(Page.BackgroundImageVisible) : sw.Write(vbNewLine)
        sw.Write("BackgroundImagePath=") : sw.Write(Page.BackgroundImagePath) : sw.Write(vbNewLine)
        ' BackgroundColor and PageColor both carry Page.Color. Because PageColor comes later in
        ' the file, its assignment in ReadHeader is the one that remains.
        sw.Write("BackgroundColor=") : sw.Write(Page.Color.ToArgb) : sw.Write(vbNewLine)

        sw.Write("ComputerFontname=") : sw.Write(ComputerFontname) : sw.Write(vbNewLine)
        sw.Write("StandardFontSize=") : sw.Write(Page.StandardFontsize.ToString) : sw.Write(vbNewLine)
        sw.Write("DefinedWritingDirection=") : sw.Write(Glyph.DefinedWritingDirection.ToString) : sw.Write(vbNewLine)
        sw.Write("CurrentWritingDirection=") : sw.Write(Glyph.CurrentWritingDirection.ToString) : sw.Write(vbNewLine)

        sw.Write("DistanceToMargin=") : sw.Write(Page.DistanceToMargin.ToString) : sw.Write(vbNewLine)

        sw.Write("PageColor=") : sw.Write(Page.Color.ToArgb) : sw.Write(vbNewLine)

        ' Uses the invariant culture so the decimal separator is always a period. That keeps the
        ' comma field separator unambiguous: a zoom of 1.5 is written as "1.5", whereas "1,5"
        ' would shift every later field by one.
        Dim RastergraphicsProperties As String = PrinterProperties.Zoom.ToString(CultureInfo.InvariantCulture) & "," & _
                                                 PrinterProperties.Center & "," & _
                                                 PrinterProperties.ShiftLeft.ToString(CultureInfo.InvariantCulture) & "," & _
                                                 PrinterProperties.ShiftRight.ToString(CultureInfo.InvariantCulture) & "," & _
                                                 PrinterProperties.ShiftUp.ToString(CultureInfo.InvariantCulture) & "," & _
                                                 PrinterProperties.ShiftDown.ToString(CultureInfo.InvariantCulture) & "," & _
                                                 PrinterProperties.Duplex & "," & _
                                                 PrinterProperties.DuplexMirror

        sw.Write("PrinterProperties=") : sw.Write(RastergraphicsProperties) : sw.Write(vbNewLine)
        sw.Write("SaveInterval=") : sw.Write(Options.SaveInterval) : sw.Write(vbNewLine)
        sw.Write("CreateBackupFiles=") : sw.Write(Options.CreateBackupFiles) : sw.Write(vbNewLine)
        sw.Write("OftenUsedSigns=") : sw.Write(Page.OftenUsedSigns) : sw.Write(vbNewLine)

        ' This local string hides the module-level StartParameters structure inside this method,
        ' so the structure itself is not changed here.
        Dim StartParameters As String
        Dim sStartParameters2 As String
        With frmVisualGlyph
            ' First group of eight comma-separated values, closed by ";". The second group of ten
            ' values is appended directly after it, giving "a,...,h;i,...,r". The current-page
            ' text must contain neither a comma nor a semicolon, or the reader's field positions
            ' shift.
            StartParameters = .tbCurrentPage.Text & "," & _
                              .nudSetCursorMargin.Value & "," & _
                              .nudSetCursor.Value & "," & _
                              .rbNewlineAutomatic.Checked & "," & _
                              .rbNewlineManuel.Checked & "," & _
                              pbDrawIndex & "," & _
                              modVisualGlyph.RowColIndex01(0) & "," & _
                              modVisualGlyph.RowColIndex01(1) & ";"

            sStartParameters2 = .WindowState & "," & _
                                .Location.X & "," & _
                                .Location.Y & "," & _
                                .Width & "," & _
                                .Height & "," & _
                                ZoomFactor.ToString(CultureInfo.InvariantCulture) & "," & _
                                DragObjects(pbDrawIndex).Objects(4).Rectangle.Y.ToString(CultureInfo.InvariantCulture) & "," & _
                                DragObjects(pbDrawIndex).Objects(5).Rectangle.X.ToString(CultureInfo.InvariantCulture) & "," & _
                                .pnlWritingArea.HorizontalScroll.Value & "," & _
                                .pnlWritingArea.VerticalScroll.Value
        End With

        sw.Write("StartParameters=") : sw.Write(StartParameters & sStartParameters2) : sw.Write(vbNewLine)
    End Sub

    ''' <summary>
    ''' Formats a rectangle as Left¦Top¦Width¦Height followed by "¬". For example, a rectangle at
    ''' 10,20 with size 30 by 40 gives "10¦20¦30¦40¬". setRectangleValues reverses this for one such
    ''' part after the caller has split on "¬".
    ''' </summary>
    Private Function getRectangleValues(ByVal rect As RectangleF) As String
        getRectangleValues = rect.Left & "¦" & rect.Top & "¦" & rect.Width & "¦" & rect.Height & "¬"
    End Function

    ''' <summary>
    ''' Returns False only when the header marker is missing, when a line is not of the form
    ''' Key=Value, or when the version differs. Invalid single values are replaced by defaults, or
    ''' reported by the per-line Catch and skipped, and the result is still True. Afterwards the
    ''' stream stands just after the [Pages] line, or at its end.
    ''' </summary>
    Public Function ReadHeader(ByRef sr As System.IO.StreamReader) As Boolean
        Dim Line As String = ""
        Dim sFileInfo As System.IO.FileInfo = New System.IO.FileInfo(UserFilePathes.PathAndFileName)
        Dim FileName As String = sFileInfo.Name
        Dim FilePath As String = sFileInfo.DirectoryName

        ReadHeader = False

        ' ReadUntil discards everything before [Header], including remark lines. If it reaches the
        ' end without a match, nothing else is read.
        If Not ReadUntil(sr, vgSectionHeader) Then
            MessageReadHeader("E01.01.01", "Header not found", "")
            Exit Function
        End If

        Dim j As Integer = 0
        Dim Key As String
        Dim Value As String
        Dim strSplit() As String
        Dim IntValue As Integer

        ' Each pass reads one non-remark line. The Try sits inside the loop, so an exception from
        ' one line is reported and reading continues with the next line.
        While True
            Try
                If Not ReadNextLine(sr, Line) Then
                    Exit While
                ElseIf Line = vgSectionPages Then
                    Exit While
                End If

                Line = Trim(Line)
                ' ReadNextLine returns empty lines, because an empty string's first character is
                ' not the comment sign. They are skipped here without being counted.
                If Line = "" Then
                    Continue While
                End If

                j += 1
                ' split line : <key = value>
                strSplit = Line.Split("=")
                If strSplit.Length <> 2 Then
                    MessageReadHeader("E01.01.02", "Invalid Line Format (Valid Ex. <Key=Value>)", Line)
                    Exit Function
                End If

                Key = Trim(strSplit(0))
                Value = Trim(strSplit(1))

                ' Option Compare Text makes these key matches case-insensitive, so the case
                ' "showRuler" also catches the "ShowRuler" line that WriteHeader writes.
                Select Case Key

                    Case "Version"
                        If Not Value = vgVersion Then

                            MessageReadHeader("E01.01.03", "Wrong version: " & getValue(Line), Line)

                            Exit Function
                        End If
                    ' Accepts only these four format names. Any other name is reported and
                    ' replaced by A4.
                    Case "Format"
                        Select Case Value
                            Case "A4", "A4Landscape", "Letter", "LetterLandscape"
                                Page.Format = Value
                            Case Else
                                MessageReadHeader("E01.01.04", "Wrong Format. Set to Default. " & getValue(Line), Line)

                                Page.Format = "A4"
                        End Select

                    ' For a double page the initial-page-number control steps by 2; for a single
                    ' page it steps by 1.
                    Case "DoublePage"
                        Select Case Value

                            Case "True"
                                Page.DoublePage = True
                                frmVisualGlyph.nudPagecountInitialPagenumber.Increment = 2
                            Case "False"
                                frmVisualGlyph.nudPagecountInitialPagenumber.Increment = 1
                                Page.DoublePage = False
                            Case Else
                                MessageReadHeader("E01.01.05", "Wrong DoublePage. Set to Default. " & getValue(Line), Line)

                                Value = "True"
                        End Select

                    ' A non-numeric value becomes 0. A numeric value with a fraction is rounded by
                    ' CInt to the nearest even integer, so "2.5" gives 2.
                    Case "NumberOfFirstPages"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.06", "Wrong NumberOfFirstPages. Set to <0>. " & getValue(Line), Line)

                            Value = "0"
                        End If
                        IntValue = CInt(Value) : Page.NumberOfFirstPages = IntValue


                    ' A non-numeric margin falls back to 25 mm. The other three margins follow the
                    ' same pattern.
                    Case "MarginLeftMM"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.07", "Wrong MarginLeftMM. Set to Default. " & getValue(Line), Line)

                            Value = "25"
                        End If
                        Page.MarginLeftMM = CInt(Value)

                    Case "MarginTopMM"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.08", "Wrong MarginTopMM. Set to Default. " & getValue(Line), Line)

                            Value = "25"
                        End If
                        Page.MarginTopMM = CInt(Value)

                    Case "MarginRightMM"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.09", "Wrong MarginTopMM. Set to Default. " & getValue(Line), Line)

                            Value = "25"
                        End If
                        Page.MarginRightMM = CInt(Value)


                    Case "MarginBottomMM"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.10", "Wrong MarginBottomMM. Set to Default. " & getValue(Line), Line)

                            Value = "25"
                        End If
                        Page.MarginBottomMM = CInt(Value)


                    ' After the numeric check, only the values -1 to 3 are assigned to
                    ' Page.MarginType.
                    Case "MarginType"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.11", "Wrong MarginType. Set to Default. " & getValue(Line), Line)

                            Value = "1"
                        End If
                        Select Case CInt(Value)
                            Case -1, 0, 1, 2, 3
                                Page.MarginType = CInt(Value)
                            Case Else
                                MessageReadHeader("E01.01.12", "Wrong MarginType. Set to Default. " & getValue(Line), Line)

                                Value = "1"
                        End Select

                    ' Compares the text with "0" and "1", not the number. A value such as "01"
                    ' therefore counts as invalid and sets orientation 0.
                    Case "GuidesOrientation"
                        Select Case Value
                            Case 0.ToString, 1.ToString
                                Page.GuidesOrientation = CInt(Value)
                            Case Else

                                MessageReadHeader("E01.01.13", "Wrong GuidesOrientation. Set to Default. " & getValue(Line), Line)

                                Page.GuidesOrientation = 0
                        End Select


                    ' After the numeric check, only -1, 0 and 1 are assigned to Page.GuidesType.
                    Case "GuidesType"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.14", "Wrong GuidesType. Set to Default. ", Line)

                            Value = "1"
                        End If

                        Select Case CInt(Value)
                            Case -1, 0, 1

                                Page.GuidesType = CInt(Value)

                            Case Else
                                MessageReadHeader("E01.01.15", "Wrong Value. Set to Default. " & getValue(Line), Line)

                                Value = "1"
                        End Select


                    Case "GuidesFitToPage"
                        Select Case Value
                            Case "True"
                                Page.GuidesFitToPage = True
                            Case "False"
                                Page.GuidesFitToPage = False

                            Case Else
                                MessageReadHeader("E01.01.16", "Wrong GuidesFitToPage. Set to <True> " & getValue(Line), Line)

                                Page.GuidesFitToPage = True
                        End Select

                    ' Also copies the number of rows into the set-cursor text box, showing the
                    ' substituted default when the file value was not numeric.
                    Case "GuidesNumberOfRows"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.17", "Wrong GuidesNumberOfRows. Set to Default. " & getValue(Line), Line)

                            Value = "20"
                        End If

                        Page.GuidesNumberOfRows = CInt(Value)
                        frmVisualGlyph.txtSetCursorNumberOfLines.Text = Value


                    Case "GuidesHeightOrWidth"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.18", "Wrong GuidesHeightOrWidth. Set to Default. " & getValue(Line), Line)

                            Value = "10"

                        End If


                        Page.GuidesHeightOrWidth = CInt(Value)


                    ' The colour goes to the button on the page format form as well as to Page. A
                    ' non-numeric entry uses the fixed default ARGB integer instead.
                    Case "RowColGuidesColor"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.19", "Wrong Row/Col Guides Color. Set to Default. " & getValue(Line), Line)

                            Value = "-16776961"
                        End If
                        IntValue = CInt(Value)

                        frmPageFormat.btnRowColGuidesColor.BackColor = Color.FromArgb(IntValue)
                        Page.RowColGuidesColor = Color.FromArgb(IntValue)


                    Case "UserGuidesColor"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.19", "Wrong User defined Guides Color. Set to Default. " & getValue(Line), Line)

                            Value = "-16776961"
                        End If
                        IntValue = CInt(Value)

                        frmVisualGlyph.btnUserGuidesColor.BackColor = Color.FromArgb(IntValue)

                        Page.UserGuidesColor = Color.FromArgb(IntValue)


                    Case "GridWidth"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.20", "Wrong Value. Set to Default. " & getValue(Line), Line)

                            Value = "5"
                        End If

                        Page.GridWidth = CInt(Value)


                    Case "ShowGrid"
                        Select Case Value
                            Case "True"
                                Page.ShowGrid = True
                            Case "False"
                                Page.ShowGrid = False
                            Case Else
                                MessageReadHeader("E01.01.21", "Wrong ShowGrid. Set to Default. " & getValue(Line), Line)

                                Page.ShowGrid = False
                        End Select


                    Case "SnapToGrid"
                        Select Case Value
                            Case "True"
                                Page.SnapToGrid = True
                            Case "False"
                                Page.SnapToGrid = False
                            Case Else
                                MessageReadHeader("E01.01.22", "Wrong SnapToGrid. Set to Default. " & getValue(Line), Line)

                                Page.SnapToGrid = False
                        End Select

                    ' Defaults come first: numbers 3 and the widths currently shown in the form's
                    ' combo boxes. The split values then overwrite them. With fewer than six
                    ' parts, indexing throws, and the per-line Catch reports it, leaving the
                    ' earlier fields already overwritten and the rest at these defaults.
                    Case "Destroyed"
                        Destroyed.Number = 3
                        Destroyed.LineWidth = frmVisualGlyph.cbLineWidthDestroyedBlack.Text
                        Destroyed.GapWidth = frmVisualGlyph.cbGapDestroyedBlack.Text

                        Destroyed.NumberRed = 3
                        Destroyed.LineWidthRed = frmVisualGlyph.cbLineWidthDestroyedRed.Text

                        Destroyed.GapWidthRed = frmVisualGlyph.cbGapDestroyedRed.Text

                        Dim DestroyedString() As String = Split(Value, "¦", , CompareMethod.Text)
                        Destroyed.Number = CShort(DestroyedString(0))
                        Destroyed.LineWidth = DestroyedString(1)
                        Destroyed.GapWidth = DestroyedString(2)

                        Destroyed.NumberRed = CShort(DestroyedString(3))
                        Destroyed.LineWidthRed = DestroyedString(4)
                        Destroyed.GapWidthRed = DestroyedString(5)


                    ' CShort throws for values outside the Short range. The per-line Catch reports
                    ' such a value and leaves Rubric.Number unchanged.
                    Case "RubricNumber"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.24", "Wrong Destroyed Number. Set to Default. " & getValue(Line), Line)

                            Value = "7"
                        End If

                        Rubric.Number = CShort(Value)

                    Case "RubricColor"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.25", "Wrong RubricColor. Set to Default. " & getValue(Line), Line)

                            Value = "16777215"
                        End If

                        Rubric.Color = CInt(Value)

                    ' Needs at least four "¦" parts. State and FontSize go through CInt, so
                    ' non-numeric text throws, and the per-line Catch reports it before the form
                    ' is touched.
                    Case "PageCounter1"
                        Dim vgPageCounter() As String = Split(Value, "¦", , CompareMethod.Text)

                        PageCounter.State = CInt(vgPageCounter(0))
                        PageCounter.FontName = vgPageCounter(1)
                        PageCounter.FontSize = CInt(vgPageCounter(2))
                        PageCounter.FontStyle = vgPageCounter(3)

                        With frmVisualGlyph
                            .cbPagecountFont.Text = vgPageCounter(1)
                            ' SuppressEvent is set after the font box is filled and before the
                            ' size and style boxes are, so only the later two changes happen with
                            ' the flag set.
                            frmVisualGlyph.SuppressEvent = True
                            .cbPagecountFontSize.Text = vgPageCounter(2)
                            .cbPagecountFontStyle.Text = vgPageCounter(3)
                        End With

                    ' The initial page number is also shown in the current-page box. If it lies
                    ' outside the numeric control's range of 1 to 1000 set by ResetFrmVisualGlyph,
                    ' the assignment throws after the PageCounter fields have already been set.
                    Case "PageCounter2"
                        Dim vgPageCounter() As String = Split(Value, "¦", , CompareMethod.Text)

                        PageCounter.Alignment = vgPageCounter(0)
                        PageCounter.FormatLeft = vgPageCounter(1)
                        PageCounter.FormatRight = vgPageCounter(2)
                        PageCounter.InitialPageNumber = CInt(vgPageCounter(3))

                        With frmVisualGlyph
                            .cbPagecountAlignment.Text = vgPageCounter(0)
                            .tbPagecountFormatLeft.Text = vgPageCounter(1)
                            .tbPagecountFormatRight.Text = vgPageCounter(2)
                            .nudPagecountInitialPagenumber.Value = CInt(vgPageCounter(3))
                            .tbCurrentPage.Text = vgPageCounter(3)
                            PageCounter.InitialPageNumber = CInt(vgPageCounter(3))

                        End With

                    ' Splits the three rectangles on "¬" and parses each with setRectangleValues.
                    ' Fewer than three parts throws, and the per-line Catch reports it.
                    Case "PageCounter3"
                        Dim vgRect() As String = Split(Value, "¬", , CompareMethod.Text)
                        setRectangleValues(PageCounter.rectPageCounterLeft, vgRect(0))
                        setRectangleValues(PageCounter.rectPageCounterMiddle, vgRect(1))
                        setRectangleValues(PageCounter.rectPageCounterRight, vgRect(2))

                    ' These keys are recognised but change nothing, so they are not reported as
                    ' unknown. Their values come from the options file and the registry instead.
                    Case "SignSpace"

                    Case "showRuler"

                    Case "CursorWidth"

                    Case "ShowCursorPosition"

                    Case "ShowPixelColor"

                    Case "SmoothLines"
                    Case "SmoothGlyphs"

                    ' The string is assigned directly, so the conversion is left to the type of
                    ' Page.BackgroundImageVisible.
                    Case "BackgroundImageVisible"
                        Page.BackgroundImageVisible = Value


                    Case "BackgroundImagePath"
                        Page.BackgroundImagePath = Value

                    Case "BackgroundColor"
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.28", "Wrong Background Color. Set to Default. " & getValue(Line), Line)

                            Value = "-1"
                        End If


                        IntValue = CInt(Value)
                        Page.Color = Color.FromArgb(IntValue)

                    ' The font name is also placed in entry 0 of the font list, with index 0.
                    Case "ComputerFontname"
                        ComputerFontname = Value
                        arrFontNames(0).iFontName = 0
                        arrFontNames(0).FontName = ComputerFontname

                    Case "StandardFontSize"


                        ' CSng uses the current culture, while WriteHeader wrote the size with the
                        ' current culture's ToString, so both sides must run under the same
                        ' culture settings.
                        Dim mySingle As Single = CSng(Value)
                        Page.StandardFontsize = mySingle


                        With frmVisualGlyph
                            ' Page.StandardFontsize is assigned before getStandardFontHeight is
                            ' called. The height is then stored on Page and the raw text is
                            ' mirrored into two form controls.
                            Page.StandardFontHeight = .getStandardFontHeight

                            .txtSetCursorStandardFontSize.Text = Value
                            .nudFontSize.Value = CDec(Value)
                        End With

                    ' The writing direction is stored as an integer, and the matching form then
                    ' re-initialises its writing direction controls. The defined direction goes to
                    ' the page format form; the current direction goes to the main form.
                    Case "DefinedWritingDirection"
                        Glyph.DefinedWritingDirection = CInt(Value)
                        frmPageFormat.InitializeWritingDirection()

                    Case "CurrentWritingDirection"
                        Glyph.CurrentWritingDirection = CInt(Value)
                        frmVisualGlyph.InitializeWritingDirection()

                    Case "DistanceToMargin"

                        ' Page.DistanceToMargin is set before the numeric control. If the value is
                        ' outside the control's range, that later assignment throws, but the page
                        ' value is already kept.
                        Page.DistanceToMargin = CSng(Value)

                        frmVisualGlyph.nudSetCursorMargin.Value = (CDec(Value))

                    Case "PageColor"

                        IntValue = CInt(Value)

                        Page.Color = Color.FromArgb(IntValue)

                    ' Expects six or eight comma-separated fields. With exactly eight, both duplex
                    ' flags are read; with any other count they are set to False. For example,
                    ' "1.5,True,0,0,0,0" gives no duplex, and fewer than six fields throws into
                    ' the per-line Catch.
                    Case "PrinterProperties"

                        Dim strSplitRastergraphics() As String = Value.Split(",")
                        With PrinterProperties
                            .Zoom = CDec(MyCsng(strSplitRastergraphics(0)))
                            .Center = CBool(strSplitRastergraphics(1))
                            .ShiftLeft = CDec(MyCsng(strSplitRastergraphics(2)))
                            .ShiftRight = CDec(MyCsng(strSplitRastergraphics(3)))
                            .ShiftUp = CDec(MyCsng(strSplitRastergraphics(4)))
                            .ShiftDown = CDec(MyCsng(strSplitRastergraphics(5)))
                            If strSplitRastergraphics.Length - 1 = 7 Then
                                .Duplex = CBool(strSplitRastergraphics(6))
                                .DuplexMirror = CBool(strSplitRastergraphics(7))
                            Else
                                .Duplex = False
                                .DuplexMirror = False
                            End If
                        End With

                    Case "SaveInterval"

                        ' A non-numeric save interval is reported and replaced by 0.
                        If Not IsNumeric(Value) Then
                            MessageReadHeader("E01.01.26", "Wrong SaveInterval. Set to <0>: " & getValue(Line), Line)

                            Value = "0"
                        End If
                        Options.SaveInterval = CInt(Value)


                    Case "CreateBackupFiles"
                        ' Becomes True only for the text True, in any letter case; anything else
                        ' gives False.
                        Options.CreateBackupFiles = isTrueFalse(Value)

                    Case "OftenUsedSigns"
                        Page.OftenUsedSigns = Value

                    Case "StartParameters"
                        ' Split on ";" first. Part 0 holds the eight cursor and page values, and
                        ' part 1, when present, holds the ten window values.
                        Dim strSplitStartParameters() As String = Value.Split(";")
                        Dim strSplitRastergraphics() As String = strSplitStartParameters(0).Split(",")
                        With StartParameters

                            .tbCurrentPage = strSplitRastergraphics(0)
                            .nudSetCursorMargin = CInt(strSplitRastergraphics(1))
                            .nudSetCursor = CInt(strSplitRastergraphics(2))
                            .rbNewlineAutomatic = CBool(strSplitRastergraphics(3))
                            .rbNewlineManuel = CBool(strSplitRastergraphics(4))
                            .pbDrawIndex = CInt(strSplitRastergraphics(5))
                            ReDim .RowColIndex01(1)
                            .RowColIndex01(0) = 1 : .RowColIndex01(1) = 1
                            ' Only positive stored indexes replace the 1 set just before, so 0 or
                            ' -3 both leave 1.
                            If CInt(strSplitRastergraphics(6)) > 0 Then .RowColIndex01(0) = CInt(strSplitRastergraphics(6))
                            If CInt(strSplitRastergraphics(7)) > 0 Then .RowColIndex01(1) = CInt(strSplitRastergraphics(7))

                            If strSplitStartParameters.Length >= 0 Then
                                With frmVisualGlyph
                                    Select Case strSplitStartParameters.Length
                                        ' A line with no semicolon gives a single part. The zoom
                                        ' factor and the scroll positions are then reset on the
                                        ' form, and the stored window values fall back to the
                                        ' current form size at location -8,-8.
                                        Case 1
                                            ZoomFactor = 1.0F

                                            .pnlWritingArea.HorizontalScroll.Value = 0
                                            .pnlWritingArea.VerticalScroll.Value = 0
                                            StartParameters.frmVisualGlyph_WindowState = FormWindowState.Normal
                                            StartParameters.frmVisualGlyph_Location_X = -8
                                            StartParameters.frmVisualGlyph_Location_Y = -8
                                            StartParameters.frmVisualGlyph_Width = frmVisualGlyph.Width
                                            StartParameters.frmVisualGlyph_Height = frmVisualGlyph.Height
                                            StartParameters.frmVisualGlyph_Zoomfactor = 1
                                            StartParameters.RulerVerticalX = 1
                                            StartParameters.RulerHorizontalY = 1

                                            StartParameters.pnlWritingArea_HorizontalScrollValue = 1
                                            StartParameters.pnlWritingArea_VerticalScrollScrollValue = 1

                                        ' The second group must hold at least ten comma-separated
                                        ' values. Fewer throws on indexing, and the per-line Catch
                                        ' reports it after the earlier fields have already been
                                        ' stored.
                                        Case Else
                                            Dim strSplitRastergraphics2() As String = strSplitStartParameters(1).Split(",")
                                            StartParameters.frmVisualGlyph_WindowState = CInt(strSplitRastergraphics2(0))
                                            StartParameters.frmVisualGlyph_Location_X = CInt(strSplitRastergraphics2(1))
                                            StartParameters.frmVisualGlyph_Location_Y = CInt(strSplitRastergraphics2(2))
                                            StartParameters.frmVisualGlyph_Width = CInt(strSplitRastergraphics2(3))
                                            StartParameters.frmVisualGlyph_Height = CInt(strSplitRastergraphics2(4))
                                            ' Zoom and ruler positions pass through MyCsng because
                                            ' WriteHeader wrote them with the invariant culture.
                                            StartParameters.frmVisualGlyph_Zoomfactor = CDec(MyCsng(strSplitRastergraphics2(5)))
                                            StartParameters.RulerHorizontalY = CInt(MyCsng(strSplitRastergraphics2(6)))
                                            StartParameters.RulerVerticalX = CInt(MyCsng(strSplitRastergraphics2(7)))

                                            StartParameters.pnlWritingArea_HorizontalScrollValue = CInt(strSplitRastergraphics2(8))
                                            StartParameters.pnlWritingArea_VerticalScrollScrollValue = CInt(strSplitRastergraphics2(9))

                                    End Select

                                End With
                            End If

                        End With

                    Case Else

                        ' An unknown key is only reported. The loop continues, so the remaining
                        ' keys are still applied.
                        MessageReadHeader("E01.01.29", "Unknown Key (Valid Ex. <Key=Value>) ", Line)

                End Select

            Catch ex As Exception
                ' Catches conversion and indexing errors from any single key. The line is reported
                ' and reading moves on to the next line.
                MessageReadOption("E01.01.30", "Invalid line  (Valid Ex. <Key=Value>", Line)

            End Try
        End While

        ' True is set here even when the file ended before any [Pages] marker, since both loop
        ' exits lead here.
        ReadHeader = True

        If StartParameters.frmVisualGlyph_Zoomfactor = 0 Then StartParameters.frmVisualGlyph_Zoomfactor = 1.0F

        ' These three registry values are read after the file and override emfZoomFactor,
        ' useEmfZoomFactor and SignSpace whenever the registry returns a non-empty string.
        Dim Value2 As String = ReadFromRegistry(regKeyZoomFactor)
        If Value2 <> "" Then Options.emfZoomFactor = Value2

        Value2 = ReadFromRegistry(regKeyUseZoomFactor)
        If Value2 <> "" Then Options.useEmfZoomFactor = CBool(Value2)

        Value2 = ReadFromRegistry(regKeySignSpace)
        If Value2 <> "" Then Options.SignSpace = CInt(Value2)

    End Function


    ''' <summary>
    ''' Loads display options from the options file into Options. If the file does not exist, it
    ''' creates the file from the defaults that InitializeOptions sets. Keys missing from the file
    ''' keep whatever Options held before the call.
    ''' </summary>
    Function ReadOptions() As Boolean
        Dim Line As String = ""
        ReadOptions = False

        Dim FilefullName As String = emfFilePath & "\" & emfFileName
        Dim sFileInfo As System.IO.FileInfo = New System.IO.FileInfo(FilefullName)
        ' Writing the defaults right away means the next call finds a complete nine-line file.
        If Not sFileInfo.Exists Then
            ' write the default values into vgEMFoptions.txt
            InitializeOptions()
            WriteOptions()
        Else

            Dim sr As System.IO.StreamReader = System.IO.File.OpenText(FilefullName)

            Dim j As Integer
            Dim Key As String
            Dim Value As String
            Dim strSplit() As String

            ' Unlike ReadHeader, one Try covers the whole loop, so a bad value, such as a
            ' non-numeric CursorWidth, stops all further reading. The Finally closes the reader on
            ' every path, including the Exit Function inside the Try.
            Try
                While True
                    If Not ReadNextLine(sr, Line) Then Exit While

                    Line = Trim(Line)

                    If Line = "" Then Continue While

                    ' Counts every non-empty line, including lines with unknown keys. The expected
                    ' total of 9 matches the nine keys that WriteOptions writes.
                    j += 1
                    ' split line : <key = value>
                    strSplit = Line.Split("=")
                    If strSplit.Length <> 2 Then
                        MessageReadOption("E01.02.01", "Invalid Line Format (Valid Ex. <Key=Value>)", Line)
                        Exit Function
                    End If

                    Key = Trim(strSplit(0))
                    Value = Trim(strSplit(1))

                    Select Case Key

                        Case "CursorWidth"
                            Options.CursorWidth = CInt(Value)
                            ' Cursor widths outside 4 to 10 are reset to 6. For example, 12
                            ' becomes 6, while 4 and 10 are kept.
                            If Options.CursorWidth < 4 Or Options.CursorWidth > 10 Then Options.CursorWidth = 6


                        Case "SignSpace"
                            Options.SignSpace = CInt(Value)

                        Case "ShowRuler"
                            Options.ShowRuler = testBoolValue(Value)

                        Case "ShowObjectPosition"
                            Options.ShowObjectPosition = testBoolValue(Value)

                        Case "ShowPixelColor"
                            Options.ShowPixelColor = testBoolValue(Value)

                        Case "SmoothGlyphs"
                            Options.SmoothGlyphs = testBoolValue(Value)

                        Case "SmoothLines"
                            Options.SmoothLines = testBoolValue(Value)

                        Case "emfZoomFactor"
                            ' Stored as the raw text, with no numeric check.
                            Options.emfZoomFactor = Value

                        Case "useEmfZoomFactor"
                            Options.useEmfZoomFactor = testBoolValue(Value)
                    End Select
                End While
            Catch ex As Exception
                MessageReadOption("E01.02.02", "Invalid line format (Valid Ex. <Key=Value>", Line)
                Exit Function
            Finally
                sr.Close()
            End Try

            ' A count other than nine is only reported. Values already read stay in Options.
            If j <> 9 Then

                MessageReadOption("E01.02.03", "Parameters missing. Set to default", "")
            End If
        End If


    End Function

    ''' <summary>
    ''' Case-insensitive under Option Compare Text, so "true" also returns True; any other text
    ''' returns False.
    ''' </summary>
    Private Function testBoolValue(ByVal Value As String) As Boolean
        Select Case Value
            Case "True"
                Return True
            Case "False"
                Return False
            Case Else

                Return False
        End Select
    End Function


    ''' <summary>
    ''' Overwrites the options file with nine Key=Value lines in the order that ReadOptions counts.
    ''' The last line has no trailing newline. Any exception, such as a missing folder, makes the
    ''' function return False instead of propagating.
    ''' </summary>
    Public Function WriteOptions() As Boolean
        Try
            Dim sw As New System.IO.StreamWriter(emfFilePath & "\" & emfFileName)
            sw.Write("CursorWidth=" & Options.CursorWidth & vbNewLine)
            sw.Write("SignSpace=" & Options.SignSpace & vbNewLine)
            sw.Write("ShowRuler=" & Options.ShowRuler & vbNewLine)
            sw.Write("ShowObjectPosition=" & Options.ShowObjectPosition & vbNewLine)
            sw.Write("ShowPixelColor=" & Options.ShowPixelColor & vbNewLine)
            sw.Write("SmoothGlyphs=" & Options.SmoothGlyphs & vbNewLine)
            sw.Write("SmoothLines=" & Options.SmoothLines & vbNewLine)
            sw.Write("emfZoomFactor=" & Options.emfZoomFactor & vbNewLine)
            sw.Write("useEmfZoomFactor=" & Options.useEmfZoomFactor)
            sw.Close()
            WriteOptions = True
        Catch ex As Exception
            WriteOptions = False
        End Try
    End Function


    ''' <summary>
    ''' Same rule as testBoolValue: only the text True, in any letter case, gives True.
    ''' </summary>
    Private Function isTrueFalse(ByVal Value As String) As Boolean
        isTrueFalse = False
        If Value = "True" Then isTrueFalse = True
    End Function

    ''' <summary>
    ''' Parses one Left¦Top¦Width¦Height part. Because the rectangle is passed ByRef, the
    ''' assignments reach the caller's variable. Fewer than four parts throws, and the caller must
    ''' handle it.
    ''' </summary>
    Public Sub setRectangleValues(ByRef rectF As RectangleF, ByVal strRectF As String)
        Dim strSplit() As String = Split(strRectF, "¦", , CompareMethod.Text)
        rectF.X = MyCsng(strSplit(0))
        rectF.Y = MyCsng(strSplit(1))
        rectF.Width = MyCsng(strSplit(2))
        rectF.Height = MyCsng(strSplit(3))
    End Sub


    ''' <summary>
    ''' Advances to the next line that does not start with the comment sign and returns it trimmed
    ''' in Line. It returns False at the end of the stream, and in that case Line keeps its previous
    ''' content.
    ''' </summary>
    Public Function ReadNextLine(ByRef sr As System.IO.StreamReader, ByRef Line As String) As Boolean

        ReadNextLine = False

        While Not sr.EndOfStream

            Line = sr.ReadLine()
            Line = Trim(Line)

            ' Mid of an empty line gives an empty string, which is not the comment sign, so empty
            ' lines are returned to the caller.
            If Not Mid(Line, 1, 1) = vgCommentSign Then

                ReadNextLine = True
                Exit While

            End If
        End While

    End Function


    ''' <summary>
    ''' Consumes lines up to and including the first non-remark line equal to SearchLine after
    ''' trimming, ignoring case. At the end of the stream it returns False, with every line read.
    ''' </summary>
    Public Function ReadUntil(ByRef sr As System.IO.StreamReader, ByVal SearchLine As String) As Boolean
        Dim Line As String
        ReadUntil = False
        ' Read comment lines

        While Not sr.EndOfStream
            Line = sr.ReadLine()
            Line = Trim(Line)

            If Not Mid(Line, 1, 1) = vgCommentSign Then
                If Line = SearchLine Then
                    ReadUntil = True
                    Exit While
                End If
            End If
        End While

    End Function

    ''' <summary>
    ''' Writes the [Pages] section: the margin marker, the two margin strings, then for each page a
    ''' #Page= line followed by its two text lines. It always returns True once it is past the
    ''' Nothing check.
    ''' </summary>
    Public Function WritePages(ByRef sw As System.IO.StreamWriter) As Boolean

        Dim LinesPages As Integer
        Dim i As Integer
        Dim iPage As Integer

        WritePages = False
        ' With no pages, nothing is written, not even the [Pages] marker. ReadHeader then reads to
        ' the end of the file, and a following ReadPageStrings gets no margin lines.
        If arrPages Is Nothing Then
            WritePages = True
            Exit Function
        End If

        ' number of pages in the array
        LinesPages = arrPagesPointer.Length

        ' write marginlines
        sw.Write(vgSectionPages & vbNewLine)
        sw.Write(vgMarginObjects & vbNewLine)
        sw.Write(MarginString(0) & vbNewLine)
        sw.Write(MarginString(1) & vbNewLine)

        ' write lines with characters in arrPages
        For i = 0 To arrPagesPointer.Length - 1
            ' Pages are written in the order of the pointer array, not in array order. For
            ' example, pointers {2,0,1} write arrPages(2) first.
            iPage = arrPagesPointer(i)

            ' Uses the loop counter, not iPage, so saved pages are renumbered 0, 1, 2 and so on.
            ' ReadPageStrings requires exactly that consecutive numbering.
            sw.Write(vgPage & i & vbNewLine)

            ' Each half of a double page must fit on a single line. An embedded line break would
            ' shift every later page line when the file is read back.
            sw.Write(arrPages(iPage).Page0)
            sw.Write(vbNewLine)

            sw.Write(arrPages(iPage).Page1)
            sw.Write(vbNewLine)
        Next
        WritePages = True
    End Function

    ''' <summary>
    ''' Reads the margin lines and then pairs of page lines into arrPages, resetting the page
    ''' pointer to the identity order. It returns True only when reading ends without an error; an
    ''' invalid marker, a gap in the numbering or an exception gives False.
    ''' </summary>
    Public Function ReadPageStrings(ByRef sr As System.IO.StreamReader) As Boolean

        Dim LinesPages As Integer
        Dim i As Integer
        Dim PageNumber As New Integer
        Dim Line As String = ""
        Dim Line0 As String = ""
        Dim Line1 As String = ""
        Dim strLines() As String = {"", ""}
        Dim fileNotOK As Boolean = False
        ReadPageStrings = False

        ' read marginlines
        Try
            Dim sFileInfo As System.IO.FileInfo = New System.IO.FileInfo(UserFilePathes.PathAndFileName)
            Dim FileName As String = sFileInfo.Name
            Dim FilePath As String = sFileInfo.DirectoryName
            ' Clearing first means that a failure before the ReDim below leaves arrPages as
            ' Nothing.
            arrPages = Nothing

            Line = sr.ReadLine()
            ' The end-of-stream check comes after each read, so neither margin line may be the
            ' last line of the file; otherwise the read stops with False.
            If sr.EndOfStream Then Exit Try

            Line = Trim(Line)
            If Not Line = vgMarginObjects Then
                ' PageNumber is still 0 at this point, so the message always ends in "=0".
                GeneralMessage("E01.02.01: ", "Invalid Pageformat: #MarginObjects=" & PageNumber)
                Exit Try
            End If

            Line = sr.ReadLine()
            If sr.EndOfStream Then Exit Try
            MarginString(0) = Line

            Line = sr.ReadLine()
            If sr.EndOfStream Then Exit Try
            MarginString(1) = Line


            ' Starts with one page slot and a pointer array {0}, with the current pointer at 0,
            ' before any page is read.
            ReDim arrPages(0)
            ReDim arrPagesPointer(0) : arrPagesPointer(0) = 0 : iArrPagesPointer = 0
            Dim iPageNumber As Integer = -1
            While True
                If Not ReadDoublePage(sr, Line0, Line1, PageNumber) Then Exit While

                ' Page numbers must run 0, 1, 2 and so on. For example, reading #Page=2 right
                ' after #Page=0 reports the error and returns False, with pages 0 and 1 already
                ' stored.
                If Not PageNumber = iPageNumber + 1 Then
                    GeneralMessage("E01.02.02: ", "Invalid page numbering: #Page=" & PageNumber)
                    Exit Try

                End If

                ' ReDim Preserve grows both arrays to PageNumber + 1 elements while keeping
                ' earlier pages. The pointer entry equals the page's own index.
                ReDim Preserve arrPages(PageNumber)
                ReDim Preserve arrPagesPointer(PageNumber)
                arrPages(PageNumber).Page0 = Line0
                arrPages(PageNumber).Page1 = Line1
                arrPagesPointer(PageNumber) = PageNumber
                iPageNumber = PageNumber
            End While

            iArrPagesPointer = 0
            ' Makes the first stored page the current one.
            iArrPagesPointer = arrPagesPointer(iArrPagesPointer)

            ReadPageStrings = True
        Catch ex As Exception
            ' Any exception, such as one thrown by ReadDoublePage for a line without the #Page=
            ' prefix, ends reading with False, and arrPages stays partly filled.
            Exit Try

        End Try
    End Function

    ''' <summary>
    ''' Reads a #Page=n line and the two following text lines. A non-numeric n, or reaching the end
    ''' of the stream right after the marker or the first text line, returns False; in
    ''' ReadPageStrings that ends the loop as a normal finish, not as an error.
    ''' </summary>
    Public Function ReadDoublePage(ByRef sr As System.IO.StreamReader, ByRef Line0 As String, ByRef Line1 As String, ByRef PageNumber As Integer) As Boolean
        Dim strSplit() As String = {"", ""}
        Dim sTempPageNumber As String
        ReadDoublePage = False
        PageNumber = -1

        sTempPageNumber = sr.ReadLine()
        ' The end of the stream right after the marker line means no page text follows, so the
        ' function returns False.
        If sr.EndOfStream Then Exit Function

        ' get pagenumber

        If Mid(sTempPageNumber, 1, 6) = vgPage Then
            ' Split is applied only after the prefix matches. A line without the prefix leaves
            ' strSplit as two empty strings, and the final CInt of an empty string throws to the
            ' caller.
            strSplit = sTempPageNumber.Split("=")
            If Not IsNumeric(strSplit(1)) Then Exit Function
        End If

        ' read line0
        Line0 = sr.ReadLine()
        ' The first text line must not be the last line of the file.
        If sr.EndOfStream Then Exit Function

        ' read line1
        Line1 = sr.ReadLine()

        ' The second text line is not checked for the end of the stream, so the file's final page
        ' may end right after its second line.
        ReadDoublePage = True
        PageNumber = CInt(strSplit(1))

    End Function

    ''' <summary>
    ''' Creates the four document subfolders below Path when they are missing, and records their
    ''' full paths in UserFilePathes. For example, "Work" gives "Work\vgBitmaps".
    ''' </summary>
    Public Sub CreateSubfolders(ByVal Path As String)

        ' Adds a trailing backslash when one is missing, so each subfolder name can be appended
        ' directly.
        If Not Mid(Path, Path.Length, 1) = "\" Then Path = Path & "\"
        Dim PathBitmaps As String = Path & DirName_Bitmaps
        Dim PathVectorGlyphs As String = Path & DirName_VectorGlyphs
        Dim PathImages As String = Path & DirName_Images
        Dim PathBitmapBrushes As String = Path & DirName_BitmapBrushes

        ' Directory.CreateDirectory also creates any missing parent folders, and existing folders
        ' are left as they are.
        Dim exists As Boolean = IO.Directory.Exists(PathBitmaps)
        If Not exists Then
            System.IO.Directory.CreateDirectory(PathBitmaps)
        End If


        exists = IO.Directory.Exists(PathVectorGlyphs)
        If Not exists Then
            System.IO.Directory.CreateDirectory(PathVectorGlyphs)
        End If


        exists = IO.Directory.Exists(PathImages)
        If Not exists Then
            System.IO.Directory.CreateDirectory(PathImages)
        End If

        exists = IO.Directory.Exists(PathBitmapBrushes)
        If Not exists Then
            System.IO.Directory.CreateDirectory(PathBitmapBrushes)
        End If

        ' The stored folder paths have no trailing backslash, which is why readVectorGlyphString
        ' adds one before the file name.
        UserFilePathes.PathBitmaps = PathBitmaps
        UserFilePathes.PathVectorGlyphs = PathVectorGlyphs
        UserFilePathes.PathImages = PathImages
        UserFilePathes.PathBitmapBrushes = PathBitmapBrushes


    End Sub

    ''' <summary>
    ''' Sets up an empty A4 document: page size and drawing surface first, then the page, screen and
    ''' object structures, then the options. The document is left unnamed, with the cursor at the
    ''' start of the first line.
    ''' </summary>
    Public Sub NewFile()
        PageSizeMM = getPageSizeMM("A4")
        setPbDrawPaperSize(PageSizeMM)
        InitializePages()
        InitializePageSettings()
        InitializeScreenObjects()
        InitializeDragObjects()
        InitializeObjectProperties()
        ' Defaults are set before ReadOptions, so values from the options file override them. If
        ' the file is missing, ReadOptions writes these defaults to create it.
        InitializeOptions()
        ReadOptions()


        frmVisualGlyph.Zoom100()

        ' Blank paths mark the document as not yet saved.
        UserFilePathes.Name = ""
        UserFilePathes.Path = ""
        UserFilePathes.PathAndFileName = ""
        UserFilePathes.PathBitmapBrushes = ""
        UserFilePathes.PathBitmaps = ""
        UserFilePathes.PathImages = ""
        UserFilePathes.PathVectorGlyphs = ""

        ' Row and column indexes start at 1, the same value ReadHeader uses when the file holds no
        ' positive index.
        RowColIndex01(0) = 1 : RowColIndex01(1) = 1

        SetCursorToLineBegin(0, -1)


    End Sub

    ''' <summary>
    ''' Returns the main form's controls to their initial state. Most controls take their default
    ''' from their own Tag, converted with CInt, CDec or ToString.
    ''' </summary>
    Public Sub ResetFrmVisualGlyph()
        With frmVisualGlyph
            .tbCurrentPage.Text = "1"
            .lblPageCounter.Text = .lblPageCounter.Tag.ToString
            .tbInputGlyphFoot.Text = ""
        End With

        With frmVisualGlyph
            ' A new page has no multi-selection whose design the radio buttons could set.
            .Me_rbEditDesignDeselected_Checked = False

            ' The Tag holds the default font size, rotation angle and line width as text,
            ' converted here with CInt.
            .nudFontSize.Value = CInt(.nudFontSize.Tag)
            .btnGlyphAnyColor.BackColor = .btnGlyphColorBlack.BackColor
            .tbRotationAngle.Value = CInt(.tbRotationAngle.Tag)
            .rbDesignStandard.Checked = True
            .grbBold.Text = .grbBold.Tag.ToString
            .tbStyleLineWidth.Value = CInt(.tbStyleLineWidth.Tag)
        End With

        ' The mirror and left-to-right handlers are called directly with Nothing as sender and
        ' event arguments, so they cannot rely on either.
        Call setButtonMirror()
        frmVisualGlyph.btnLeftToRight_Click(Nothing, Nothing)
        With frmVisualGlyph

            .nudEditFontSize.Value = CInt(.nudEditFontSize.Tag)
            .btnEditGlyphAnyColor.BackColor = .btnEditGlyphColorBlack.BackColor
            .tbEditRotationAngle.Value = CInt(.tbEditRotationAngle.Tag)
            .rbEditDesignStandard.Checked = True


            .tbEditStyleLineWidth.Value = CInt(.tbEditStyleLineWidth.Tag)
            .grbEditBold.Text = .grbEditBold.Tag.ToString

            .tbEditGlyph.Text = ""
        End With

        ' Colouring the two mirror buttons marks "not mirrored" as the active choice on the edit
        ' tab.
        frmVisualGlyph.btnEditMirrorTrue.ForeColor = Color.DarkGray : frmVisualGlyph.btnEditMirrorFalse.ForeColor = Color.Black


        With frmVisualGlyph
            .nudTableRows.Value = CDec(.nudTableRows.Tag) : .nudTableCols.Value = CDec(.nudTableCols.Tag)
        End With

        With frmVisualGlyph
            .nudGuidesTableRows.Value = CDec(.nudGuidesTableRows.Tag) : .nudGuidesTableCols.Value = CDec(.nudGuidesTableCols.Tag)

            .btnUserGuidesColor.BackColor = Color.DeepSkyBlue
        End With
        With frmVisualGlyph

            .setDestroyed(19) : .setDestroyedRed(19)
        End With
        With frmVisualGlyph
            .setRubric(7)
            .tbRubricGray.Value = CInt(.tbRubricGray.Tag)
            .btnRubricGray.BackColor = Color.Silver
            .btnSelectedRubric.BackColor = Color.Transparent
        End With
        With frmVisualGlyph

            .rbTransparenscyYes.Checked = True
            .gbAlpha.Text = .gbAlpha.Tag.ToString
            .tbAlpha.Value = CInt(.tbAlpha.Tag)
            CreateBitmapImage.Bitmap = Nothing
            .picImagePreview.Invalidate()

        End With
        With frmVisualGlyph

            .rbImgTransparenscyYes.Checked = True
            .txtGlyphEditorFileName.Text = ""
            .picGlyphEditorPreView.Invalidate()
        End With
        With frmVisualGlyph

            .grbVectorGlyphLineWidth.Text = "Line Width: 1"
            .btnMirrorVectorGlyphFalse_Click(Nothing, Nothing)

            .txtVectorGlyphFileName.Text = ""

            .tbVectorGlyphLineWidth.Value = 1
            .picVectorGlyphPreView.Invalidate()

        End With
        With frmVisualGlyph

            .tbCartoucheCornerRadius.Value = CInt(.tbCartoucheCornerRadius.Tag)

        End With

        With frmVisualGlyph
            .cbPagecountFont.Text = "Arial"
            .cbPagecountFontSize.Text = .cbPagecountFontSize.Tag.ToString
            .cbPagecountFontStyle.Text = .cbPagecountFontStyle.Tag.ToString
            .cbPagecountAlignment.Text = .cbPagecountAlignment.Tag.ToString
            .tbPagecountFormatLeft.Text = ""
            .tbPagecountFormatRight.Text = ""
            ' Minimum and Maximum are set before Value, so the value 1 is always inside the
            ' allowed range when it is assigned.
            .nudPagecountInitialPagenumber.Minimum = 1 : .nudPagecountInitialPagenumber.Maximum = 1000 : .nudPagecountInitialPagenumber.Value = 1

        End With

        With frmVisualGlyph

            .tbInputText.Text = ""

            .cbFontNames.Text = "Arial"


            .cbSubFonts.Text = "Latin"
            .cbFontSizes.Text = "11"

            .cbFontStyle.Text = "Regular"


        End With

        With frmVisualGlyph

            .txtTextEffect.Text = "" : .pbGradientText.Invalidate()
        End With

        TextProperties.Color = Color.Black : frmVisualGlyph.tbInputText.ForeColor = Color.Black

        With frmVisualGlyph

            .txtGlyphFontname.Text = ""
            .txtGlyphFontPosition.Text = ""
            .txtGlyphName.Text = ""
            .txtGlyphColor.Text = ""
            .txtGlyphFontSize.Text = ""
            .txtGlyphRotationAngle.Text = ""
            .txtGlyphMirror.Text = ""

        End With

        With frmVisualGlyph

            ' The set-cursor controls take their defaults from their Tags as text, and the newline
            ' mode returns to automatic.
            .txtSetCursorNumberOfLines.Text = .txtSetCursorNumberOfLines.Tag.ToString()
            .txtSetCursorStandardFontSize.Text = .txtSetCursorStandardFontSize.Tag.ToString()
            .nudSetCursorMargin.Text = .nudSetCursorMargin.Tag.ToString()
            .nudSetCursor.Text = .nudSetCursor.Tag.ToString()
            .rbNewlineAutomatic.Checked = True
        End With

        With frmVisualGlyph

            ' The chart is resized to two slices and reset to two equal halves of 50 percent, in
            ' light grey and grey, then redrawn.
            ReDim chart.Percent(1) : ReDim chart.Colors(1)


            chart.Percent(0) = 50 : chart.Colors(0) = Color.LightGray : chart.Percent(1) = 50 : chart.Colors(1) = Color.Gray
            .pbChart.Invalidate()
        End With
        With frmVisualGlyph
            .tbHex.Text = ""
            .tbDec.Text = ""
        End With
        Call FormatCursor()


        ' end resetfrmvisualglyph
        frmVisualGlyph.Text = "VisualGlyph+"

        ' The form's stack reset runs last, after every control has been reset.
        frmVisualGlyph.ResetStackfrmVisualGlyph()

    End Sub

    ''' <summary>
    ''' Returns the whole text of the named file in the vector glyph folder, or an empty string when
    ''' that file does not exist. The name is joined to the folder with a backslash.
    ''' </summary>
    Public Function readVectorGlyphString(ByVal FileName As String) As String
        Dim FileOK As Boolean = True
        Dim Line As String = ""
        Dim FullFileName As String = UserFilePathes.PathVectorGlyphs & "\" & FileName
        Dim sFileInfo As System.IO.FileInfo = New System.IO.FileInfo(FullFileName)
        If sFileInfo.Exists = False Then
            readVectorGlyphString = ""
            Return readVectorGlyphString
        End If

        If sFileInfo.Exists = True Then
            Dim sr As System.IO.StreamReader = System.IO.File.OpenText(FullFileName)
            Dim FileContent As String = sr.ReadToEnd
            sr.Close()
            readVectorGlyphString = FileContent
        End If


    End Function


End Module
