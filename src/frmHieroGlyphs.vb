' Runs a sign browser window: a tree built from arrSignList, beside a grid of 56 title/glyph label
' pairs that shows the glyphs of the selected tree entry, or of a chosen computer font, eight per
' scroll step. A tree selection or the Apply button fills SelectedGlyphArray, and FillLabelArray
' pages that array into the labels. Each filled glyph label carries a semicolon-separated Tag,
' which the mouse handlers split to paste a sign code into the form named by CallingForm or to
' draw a large preview in the zoom panel. The toolbar switches grid titles between sign codes and
' phonetic values, prints the current array, and writes the selected entry and its sub-entries to
' an HTML or .doc file through GGSSelectedItems. Any fill needs the labels to exist, so Load
' creates them before the tree, and closing only hides the form so this state survives between
' uses.
Option Compare Text

Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

''' <summary>
''' Option Compare Text makes the plain string comparisons in this class case-insensitive. That
''' covers the digit test and the prefix matches in setGlyphTitle and the "Title" checks on
''' GGPrefix.
''' </summary>
Public Class frmHieroGlyphs

    ''' <summary>
    ''' Chooses where lbl_MouseDown sends a clicked sign. A value that matches none of its cases
    ''' sends nothing, but newObjectType is still reset.
    ''' </summary>
    Public CallingForm As String
    ''' <summary>
    ''' Holds one entry per glyph of the current group or computer font, in display order. Grid cell
    ''' i shows the entry at the current scroll offset plus i, and the array is rebuilt by
    ''' CreateGlyphArray or CreateGlyphArrayComputerFont.
    ''' </summary>
    Public SelectedGlyphArray() As structSelectedGlyphArray

    ''' <summary>
    ''' FillLabelArray builds a cell title as Sigle followed by SubRangeFrom plus the entry's array
    ''' index. FontNumber is turned into a font name with getFontName, and FontPosition is the
    ''' character code drawn with ChrW.
    ''' </summary>
    Public Structure structSelectedGlyphArray
        Dim Sigle As String
        Dim SubRangeFrom As Integer
        Dim SubRangeTo As Integer
        Dim FontNumber As Integer
        Dim FontPosition As Integer
        Dim PhoneticValue As String
    End Structure
    Dim SelectedNode As TreeNode
    ''' <summary>
    ''' Created together by CreateLabels and parallel by index: element i of each array is the title
    ''' and the glyph of the same grid cell, counted row by row.
    ''' </summary>
    Dim ArrLabelTitle() As System.Windows.Forms.Label
    Dim ArrLabelGlyphs() As System.Windows.Forms.Label
    ''' <summary>
    ''' Set to "HG" after a tree selection and to "CF" after Apply. "CF" disables the title toggle
    ''' and the Word export.
    ''' </summary>
    Dim FontType As String

    ''' <summary>
    ''' Upper code point for the computer-font listing, which starts at 33, so the default gives 999
    ''' - 33 + 1 = 967 entries.
    ''' </summary>
    Public CFMaxSigns As Integer = 999, FirstSelectedSign As Integer

    ' Grid layout
    Private Const GridRows As Integer = 7
    ''' <summary>
    ''' The grid has 7 rows of 8 cells, 56 in all. Each vsb step moves the view by one row of
    ''' GridCols entries.
    ''' </summary>
    Private Const GridCols As Integer = 8
    Private Const GridColumnWidth As Integer = 45
    Private Const RowHeaderHeight As Integer = 15
    Private Const RowContentHeight As Integer = 45
    Private GlyphTitleFontSize As Integer = 9
    Private GlyphFontSize As Integer = 26

    Private ArrTitles() As System.Windows.Forms.Label
    Private ArrGlyphs() As System.Windows.Forms.Label
    Private pbIndex As Integer
    Private Const maxRows As Integer = 7
    Private Const maxCols As Integer = 8
    ''' <summary>
    ''' CreateLabels sizes the cells from these fields: 45 pixels wide, with a 15-pixel title and a
    ''' 48-pixel glyph part.
    ''' </summary>
    Private iColWidth As Integer = 45
    Private ColTitleHeight As Integer = RowHeaderHeight
    Private iColHeight As Integer = 48
    Private SelectedTreeviewNode As Integer
    Private FilenameDefinitions As String
    Private Const maxGridRows As Integer = 250
    Private arrGrid(maxGridRows, maxCols - 1) As String
    ''' <summary>
    ''' Either "GGSigle" (titles show sign codes) or "GGValue" (titles show phonetic values).
    ''' setGlyphTitle flips it, and any refill resets it to "GGSigle".
    ''' </summary>
    Private GlyphTitleState As String = "GGSigle"
    ' ==============================================================
    Private Sub frmHieroGlyphs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Fills the combo with font names. The computer font only takes effect when Apply is
        ' pressed.
        FillListWithoutVgPlus(cbFontNames)
        cbFontNames.Text = ComputerFontname

        ' Must run before anything calls FillLabelArray, because that method walks ArrLabelGlyphs
        ' and ArrLabelTitle.
        CreateLabels()
        Dim GGSFilename As String = CreateTreeview()

        ' A starting range only. Each glyph-array build replaces it with the row count of the new
        ' array.
        vsb.Maximum = GridRows

    End Sub

    Private Sub frmHieroGlyphs_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Records in Tag, as a string, whether the form is shown; FormClosing sets the opposite
        ' value.
        Me.Tag = "FormOpen"
    End Sub

    Private Sub frmHieroGlyphs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close and hiding keeps this instance, its 56 labels and its selection for
        ' the next time it is shown. Focus goes back to the main form's input box.
        e.Cancel = True
        Me.Visible = False
        Me.Tag = "FormClosed"
        frmVisualGlyph.tbInputGlyphFoot.Focus()
    End Sub

    Private Sub frmHieroGlyphs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case Keys.F3
                FormToClipboard(Me)
        End Select

    End Sub

    Const constTreeDefinitions As String = "[TreeDefinitions]"
    Const constPhoneticValues As String = "[PhoneticValues]"

    ' ==============================================================
    Private Function CreateTreeview() As String
        ' No other assignment to the result follows, so the caller receives this initial value.
        CreateTreeview = ""    ' Return Default Filnename

        Dim ThreeParts() As String
        Dim GGS_Prefix As String = ""
        ' Each counter holds the index of the last node added at its depth. When a level advances,
        ' the deeper counters are reset to -1 so the new node's children are numbered from 0.
        Dim RowTitle As Integer = -1
        Dim colTitleChar As Integer = -1
        Dim colTitleDigit As Integer = -1
        Dim colTitleFraction As Integer = -1
        Dim colTitleHalfFraction As Integer = -1

        Dim iGrp As Integer = -1


        ' Walks arrSignList in order, so each entry's parent must come earlier in the list. A
        ' "Title" entry becomes a root node, and any other entry nests under the last node one
        ' level up, chosen by the number of dot-separated parts in Hierarchy.
        For i = 0 To arrSignList.Length - 1
            Try
                With arrSignList(i)
                    If .GGPrefix = "Title" Then
                        RowTitle += 1
                        colTitleChar = -1
                        colTitleDigit = -1
                        colTitleFraction = -1
                        colTitleHalfFraction = -1
                        iGrp = -1
                        With tv
                            .BeginUpdate()
                            .Nodes.Add(arrSignList(i).GroupTitle)   ' Title
                            ' Each node's Tag keeps its arrSignList index, so a selection can be
                            ' mapped back to the entry in tv_AfterSelect and
                            ' CreateGGSSelectedItems.
                            .Nodes(RowTitle).Tag = i
                            .EndUpdate()
                        End With

                    Else

                        ' For example, a Hierarchy of "3.2.1" splits into 3 parts, Length - 1 is
                        ' 2, and Case 2 adds it at the fourth depth under the current title. Five
                        ' or more parts match no Case and add no node.
                        ThreeParts = .Hierarchy.Split(CChar("."))
                        With tv
                            .BeginUpdate()
                            Select Case ThreeParts.Length - 1        '    0  1
                                Case 0                      '<grp>.<Int/Axis>.<Vertical>.<Horizontal>
                                    colTitleChar += 1
                                    colTitleDigit = -1
                                    colTitleFraction = -1
                                    colTitleHalfFraction = -1
                                    iGrp = -1

                                    ' An entry that comes before any Title leaves RowTitle at -1,
                                    ' so Nodes(-1) throws and the Catch below ends the build.
                                    .Nodes(RowTitle).Nodes.Add(arrSignList(i).GroupTitle)
                                    .Nodes(RowTitle).Nodes(colTitleChar).Tag = i

                                Case 1
                                    colTitleDigit += 1
                                    colTitleFraction = -1
                                    colTitleHalfFraction = -1
                                    iGrp = -1

                                    .Nodes(RowTitle).Nodes(colTitleChar).Nodes.Add(arrSignList(i).GroupTitle)
                                    .Nodes(RowTitle).Nodes(colTitleChar).Nodes(colTitleDigit).Tag = i

                                Case 2     ' Change Fraction Line
                                    colTitleFraction += 1
                                    colTitleHalfFraction = -1
                                    iGrp = -1

                                    .Nodes(RowTitle).Nodes(colTitleChar).Nodes(colTitleDigit).Nodes.Add(arrSignList(i).GroupTitle)
                                    .Nodes(RowTitle).Nodes(colTitleChar).Nodes(colTitleDigit).Nodes(colTitleFraction).Tag = i

                                Case 3
                                    colTitleHalfFraction += 1
                                    iGrp = -1
                                    .Nodes(RowTitle).Nodes(colTitleChar).Nodes(colTitleDigit).Nodes(colTitleFraction).Nodes.Add(arrSignList(i).GroupTitle)
                                    .Nodes(RowTitle).Nodes(colTitleChar).Nodes(colTitleDigit).Nodes(colTitleFraction).Nodes(colTitleHalfFraction).Tag = i

                            End Select

                            .EndUpdate()
                        End With

                    End If
                End With
            Catch ex As Exception
                ' Any exception shows a message and stops the loop. The nodes added so far stay in
                ' the tree.
                GeneralMessage("S12.01", ex.Message)
                Exit For
            End Try

next1Char:  ' next Character

        Next

        tv.Focus()

    End Function

    ' ==============================================================
    Private SuppressEvents As Boolean = True
    Private Sub tv_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        ' This Static local, not the class field of the same name, is what gets tested. It starts
        ' True only once per form instance, so only the very first AfterSelect is skipped and
        ' every later one is handled.
        Static SuppressEvents As Boolean = True

        If SuppressEvents = True Then
            SuppressEvents = False
            Exit Sub
        End If

        Try
            ' Set The Default settings
            vsb.Value = 0
            lblZoomTitle.Text = " "
            lblZoom.Text = " "

            ' refresh Zoom-Label

            tsbGlyphTitle.Visible = True

            Dim Level As Integer = e.Node.Level
            Dim BranchNode As TreeNode = e.Node
            ' Reads back the arrSignList index that CreateTreeview stored in the node's Tag,
            ' converting it from string to Integer.
            SelectedTreeviewNode = BranchNode.Tag.ToString

            With arrSignList(SelectedTreeviewNode)
                ' Set default to GG-Signs

                GlyphTitleState = "GGSigle"
                tsbGlyphTitle.Enabled = True

                ' A root Title node (level 0) builds no glyph array and disables the title toggle,
                ' so the grid keeps its previous contents. Levels 1 to 5 walk BranchNode up to the
                ' root node.
                Select Case Level
                    Case 0
                        tsbGlyphTitle.Enabled = False
                        SelectedNode = tv.SelectedNode
                        Exit Sub

                    Case 1
                        BranchNode = e.Node.Parent
                    Case 2
                        BranchNode = e.Node.Parent.Parent
                    Case 3
                        BranchNode = e.Node.Parent.Parent.Parent
                    Case 4
                        BranchNode = e.Node.Parent.Parent.Parent.Parent
                    Case 5
                        BranchNode = e.Node.Parent.Parent.Parent.Parent.Parent

                End Select

                ' Set branch Node and Info

                FontType = "HG"
                ' Build GlyphArray for scrollbar
                Dim iGlyph As Integer = CreateGlyphArray(SelectedTreeviewNode)

                lblGroupText.Text = e.Node.Text
                SelectedNode = tv.SelectedNode
            End With

        Catch ex As Exception
            GeneralMessage("S12.02", ex.Message)

        End Try

    End Sub

    ' ==============================================================
    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Switches to computer-font mode. The chosen font is stored globally, passed to the main
        ' form, and written into entry 0 of arrFontNames. Every entry built by
        ' CreateGlyphArrayComputerFont carries FontNumber 0.
        ComputerFontname = cbFontNames.Text
        frmVisualGlyph.SelectedFontName = ComputerFontname
        arrFontNames(0).iFontName = 0
        arrFontNames(0).FontName = cbFontNames.Text

        ' This local shadows the field. The array built from arrSignList(0) on the next line is
        ' overwritten at once by CreateGlyphArrayComputerFont.
        Dim SelectedTreeviewNode As Integer = 0
        Dim iGlyph As Integer = CreateGlyphArray(SelectedTreeviewNode)
        CreateGlyphArrayComputerFont()

        With frmVisualGlyph
            ' The main form's drawing boxes are repainted so they pick up the new font name. The
            ' second box is repainted only when it is visible.
            .DeactivateAllDragObjects()
            .pbDraw0.Invalidate()
            If .pbDraw1.Visible = True Then
                .pbDraw1.Invalidate()
            End If
        End With

        lblGroupText.Text = ComputerFontname
        FontType = "CF"

        Try  ' close all subtree's
            ' Collapsing the tree shows that no tree entry is selected for the grid any more.
            ' Errors here are ignored.
            tv.CollapseAll()
        Catch ex As Exception
        End Try

        tv.Focus()

    End Sub
    ' ==============================================================
    Private Function CreateGlyphArrayComputerFont() As Integer
        CreateGlyphArrayComputerFont = 0 ' Default No Entry

        Try

            Dim iFontNr As Integer = 0
            ' Starts at code point 33, which skips the control characters and the space.
            Dim IPosFrom As Integer = 33
            Dim IPosTo As Integer = CFMaxSigns
            Dim FontLabel As String = "CF"

            ' resize the array
            Dim NumGlyphTo As Integer = IPosTo - IPosFrom + 1
            ReDim SelectedGlyphArray(NumGlyphTo - 1)
            FirstSelectedSign = 0

            Dim iG As Integer = -1

            For i = 0 To NumGlyphTo - 1
                iG = iG + 1

                SelectedGlyphArray(iG).Sigle = FontLabel
                ' Every entry gets SubRangeFrom 33, so a title reads "CF" and the code point. For
                ' example, index 5 gives "CF" & 33 + 5 = "CF38", which matches its FontPosition of
                ' 38.
                SelectedGlyphArray(iG).SubRangeFrom = IPosFrom
                SelectedGlyphArray(iG).FontNumber = iFontNr
                SelectedGlyphArray(iG).FontPosition = IPosFrom + i 'UnicodeAssigned

            Next i

            ' resize the scrollbar
            With vsb
                .Value = 0
                .Tag = 0
                ' With the default range this is (967 - 1) / 8 = 120.75. Assigning it to an
                ' Integer rounds to 121, and scrolling to 121 would start at index 968, which
                ' vsb_Scroll rejects.
                .Maximum = (SelectedGlyphArray.Length - 1) / GridCols
            End With

            ' write the Glyphs into the arraylabels
            FillLabelArray(0)


        Catch ex As Exception

        End Try

    End Function

    ' ==============================================================
    Private Function CreateGlyphArray(ByVal SelectedTreeviewNode As Integer) As Integer
        ' Works in two passes over GroupDefinition. The first totals the range sizes to size the
        ' array, and the second fills it range by range, so the glyphs of all ranges follow each
        ' other in one list.
        CreateGlyphArray = 0   ' Defalt is no Glyph present

        Dim SubIpos As Integer = 0
        Dim numGroupsDef As Integer

        With arrSignList(SelectedTreeviewNode)

            If IsNothing(.GroupDefinition) = True Then
                CreateGlyphArray = -1
            Else
                numGroupsDef = UBound(.GroupDefinition)
                ' Get the Subrows in the selected Group

                ' determine the number of Glyphs
                For ig = 0 To numGroupsDef
                    With .GroupDefinition(ig)
                        ' For example, ranges 100..109 and 200..204 give 10 + 5 = 15 entries.
                        ' Indices 0 to 9 hold positions 100 to 109, and indices 10 to 14 hold 200
                        ' to 204.
                        SubIpos = SubIpos + (.FontPosTo - .FontPosFrom + 1)
                    End With
                Next ig

                ReDim SelectedGlyphArray(SubIpos - 1)
                FirstSelectedSign = 0
                Dim iSel As Integer = -1

                For ig = 0 To UBound(.GroupDefinition)
                    SubIpos = .GroupDefinition(ig).FontPosTo - .GroupDefinition(ig).FontPosFrom + 1

                    For i = 0 To SubIpos - 1
                        iSel = iSel + 1

                        SelectedGlyphArray(iSel).Sigle = .GGPrefix
                        ' Every entry takes the SubRangeFrom of the tree entry, not of its range.
                        ' Title numbers therefore run on without a break across ranges, as
                        ' SubRangeFrom plus the array index.
                        SelectedGlyphArray(iSel).SubRangeFrom = .SubRangeFrom
                        SelectedGlyphArray(iSel).FontNumber = .GroupDefinition(ig).FontNumber
                        SelectedGlyphArray(iSel).FontPosition = .GroupDefinition(ig).FontPosFrom + i
                    Next i

                Next ig

                ' resize the scrollbar
                With vsb
                    .Value = 0
                    .Tag = 0
                    ' For the 15-entry example this is 14 / 8 = 1.75, which rounds to 2. Scrolling
                    ' to step 2 would start at index 16, past UBound 14, so vsb_Scroll ignores it.
                    .Maximum = (SelectedGlyphArray.Length - 1) / GridCols
                End With

                ' write the Glyphs into the arraylabels
                FillLabelArray(0)
            End If

        End With


    End Function

    ' ==============================================================
    Private GridFonts As New List(Of Font)
    ''' <summary>
    ''' Clears all 56 cells, disposes the fonts made for the previous fill, then fills cells from
    ''' FirstGlyph until the grid or the array runs out. It returns -1 only when an entry's font
    ''' number has no font name.
    ''' </summary>
    Private Function FillLabelArray(ByVal FirstGlyph As Integer) As Integer
        FillLabelArray = 0  'default

        Dim vgName As String
        Dim vgFont As Font
        Dim arriGlyphArray As Integer

        Dim FontName As String = "Arial"
        Dim ArialFont As Font = New Font(FontName, 9, FontStyle.Regular, GraphicsUnit.Point)

        ' Starts one before FirstGlyph because the loop adds one at the top of each pass.
        arriGlyphArray = FirstGlyph - 1

        ' Remove Glyph and Title and Reserve label
        For i = 0 To ArrLabelGlyphs.Length - 1
            ArrLabelTitle(i).Text = ""
            ArrLabelTitle(i).Tag = Nothing
            ' Fonts are reset on every label before the old fonts are disposed below, so no label
            ' is left holding a disposed font.
            ArrLabelTitle(i).ResetFont()
            ArrLabelGlyphs(i).Text = ""
            ArrLabelGlyphs(i).Tag = Nothing
            ArrLabelGlyphs(i).ResetFont()

        Next

        For Each oldFont As Font In GridFonts
            oldFont.Dispose()
        Next
        GridFonts.Clear()
        ' The shared Arial font goes into the list too, so the next fill disposes it along with
        ' the glyph fonts.
        GridFonts.Add(ArialFont)

        Try
            For i = 0 To ArrLabelGlyphs.Length - 1
                ' If Scrollbar is added this number must be taken
                arriGlyphArray = arriGlyphArray + 1
                If arriGlyphArray > (UBound(SelectedGlyphArray)) Then
                    Exit For
                End If

                ' discharge label ---------------------------------------
                With SelectedGlyphArray(arriGlyphArray)
                    ArrLabelTitle(i).Font = ArialFont
                    ' In VB, & binds more loosely than +, so the number is added first. For
                    ' example, Sigle "CF" with SubRangeFrom 33 at index 5 shows "CF38".
                    ArrLabelTitle(i).Text = .Sigle & .SubRangeFrom + arriGlyphArray
                    ' The Tag keeps the sign-code title, so setGlyphTitle can look it up and later
                    ' restore it after showing phonetic values.
                    ArrLabelTitle(i).Tag = ArrLabelTitle(i).Text

                    vgName = getFontName(.FontNumber)

                    ' When the font number gives no name, cells before this one stay filled, this
                    ' cell and the ones after it stay blank, and the function returns -1.
                    If vgName = "" Then
                        MsgBox("Undefined Fontnumber: " & .FontNumber)
                        FillLabelArray = -1
                        Exit Function
                    End If
                    ' A new 36-pixel font is made for each cell, even when the name repeats.
                    ' Keeping each one in GridFonts lets the next fill dispose it.
                    vgFont = New Font(vgName, 36, getFontStyleFromFontName(vgName), GraphicsUnit.Pixel)
                    GridFonts.Add(vgFont)

                    ArrLabelGlyphs(i).Font = vgFont
                    ' ChrW throws for codes outside its range, and the Catch below then reports
                    ' the error, leaving the remaining cells blank.
                    ArrLabelGlyphs(i).Text = ChrW(.FontPosition)
                    ArrLabelGlyphs(i).TextAlign = ContentAlignment.BottomCenter
                    ' The Tag has the form Sigle;Number;FontName;Position, for example
                    ' "CF;38;Arial;38". lbl_MouseDown uses fields 0 and 1, and lbl_MouseMove uses
                    ' fields 2 and 3.
                    ArrLabelGlyphs(i).Tag = .Sigle & ";" & .SubRangeFrom + arriGlyphArray & ";" & vgName & ";" & .FontPosition

                End With
            Next

        Catch ex As Exception
            GeneralMessage("S12.03", ex.Message)
        End Try

    End Function

    Private Sub vsb_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsb.Scroll
        If IsNothing(SelectedGlyphArray) = True Then
            Exit Sub
        End If

        Try
            ' Each scroll step is one row of eight. For example, NewValue 3 starts the grid at
            ' entry 24 and shows entries 24 to 79.
            Dim Iindex As Integer = e.NewValue * GridCols
            ' A step past the last entry is ignored, so the grid keeps the page it already shows.
            If Iindex > UBound(SelectedGlyphArray) Then
                Exit Sub
            End If

            vsb.Tag = Iindex

            ' write caption into arraylabels ----------------------------
            FillLabelArray(Iindex)
            ' Refilling writes sign-code titles again, so the toggle state is reset to match.
            GlyphTitleState = "GGSigle"

        Catch ex As Exception
            GeneralMessage("S12.04", ex.Message)
        End Try

    End Sub

    Private Sub tsbGlyphTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbGlyphTitle.Click
        ' Computer-font entries have no phonetic values, so the toggle does nothing in that mode.
        If FontType = "CF" Then
            Exit Sub
        End If
        setGlyphTitle()

    End Sub

    ''' <summary>
    ''' Switches the grid titles between sign codes and phonetic values. It takes the letter prefix
    ''' of the first cell's code, collects the consecutive run of arrPhoneticValues whose GGNumber
    ''' starts with that prefix, and then matches each cell's full code within that run.
    ''' </summary>
    Private Sub setGlyphTitle()
        ' Label(i).tag = Text Sigle and Number
        ' Next same label get value

        Dim i, j, k As Integer
        Dim FoundNum As Boolean

        Select Case GlyphTitleState
            Case "GGSigle"      ' get Tag (search sigle + number, Text from Title())
                Dim GG_Titel_Value, arrLabelNum As String
                GG_Titel_Value = ""
                If IsNothing(ArrLabelTitle(0).Tag) = True Then Exit Sub
                ' The prefix is everything before the first digit. For example, a first title of
                ' "A12" gives "A". A title with no digit leaves the titles unchanged.
                arrLabelNum = ArrLabelTitle(0).Tag.ToString
                FoundNum = False
                For i = 1 To arrLabelNum.Length
                    Dim digit As String = Mid(arrLabelNum, i, 1)
                    If (digit >= "0" And digit <= "9") Then
                        GG_Titel_Value = Mid(arrLabelNum, 1, i - 1)
                        FoundNum = True
                        Exit For
                    End If
                Next

                If FoundNum = False Then Exit Sub

                ' get index
                ' get the number position

                Dim IA_First As Integer
                FoundNum = False
                ' Finds the first phonetic entry that starts with the prefix. The run collected
                ' below only covers entries that follow it without a break, so arrPhoneticValues
                ' must keep each prefix together.
                For i = 0 To arrPhoneticValues.Length - 1
                    If GG_Titel_Value = Mid(arrPhoneticValues(i).GGNumber, 1, Len(GG_Titel_Value)) Then
                        FoundNum = True
                        IA_First = i
                        Exit For
                    End If
                Next i

                If FoundNum = False Then Exit Sub

                ' get number of nearly the same
                ' get the number position

                Dim IArrPhonValue(0) As structPhoneticValue
                j = -1
                For i = IA_First To arrPhoneticValues.Length - 1
                    If Not GG_Titel_Value = Mid(arrPhoneticValues(i).GGNumber, 1, Len(GG_Titel_Value)) Then
                        FoundNum = True
                        Exit For
                    End If
                    j = j + 1
                    ReDim Preserve IArrPhonValue(j)
                    IArrPhonValue(j) = arrPhoneticValues(i)
                Next i

                If FoundNum = False Then Exit Sub

                ' write value into label
                For i = 0 To ArrLabelGlyphs.Length - 1
                    ' Cells are filled from 0 with no gaps, so the first empty Tag ends the pass.
                    ' A cell whose code has no exact GGNumber match gets an empty title.
                    If IsNothing(ArrLabelTitle(i).Tag) = False Then
                        arrLabelNum = ArrLabelTitle(i).Tag.ToString
                        ArrLabelTitle(i).Text = ""

                        For k = 0 To IArrPhonValue.Length - 1
                            If arrLabelNum = IArrPhonValue(k).GGNumber Then
                                ArrLabelTitle(i).Text = IArrPhonValue(k).PhoneticValue
                                Exit For
                            End If
                        Next k
                    Else
                        Exit For
                    End If
                Next

                GlyphTitleState = "GGValue"

            Case "GGValue"
                ' write caption into arraylabels ----------------------------
                For i = 0 To ArrLabelGlyphs.Length - 1
                    ' FillLabelArray sets both Tags of a cell together, so testing the glyph Tag
                    ' shows whether the title Tag holds a code that can be restored.
                    If IsNothing(ArrLabelGlyphs(i).Tag) = False Then
                        ArrLabelTitle(i).Text = ArrLabelTitle(i).Tag.ToString
                    Else
                        Exit For
                    End If
                Next

                GlyphTitleState = "GGSigle"
        End Select
    End Sub
    '  Mouse events for the zoom winwow
    Private xDown As Integer = -1
    ''' <summary>
    ''' A value of -1 in xDown means no drag is in progress.
    ''' </summary>
    Private yDown As Integer = -1

    Private Sub lblZoomTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblZoomTitle.MouseDown
        xDown = e.X
        yDown = e.Y

        lblZoomTitle.Cursor = Cursors.Hand

    End Sub

    Private Sub lblZoomTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblZoomTitle.MouseMove
        ' The caption moves with the panel, so e.X stays relative to the point where the button
        ' was pressed, and adding the difference moves the panel by the mouse's travel.
        If xDown = -1 Then Exit Sub
        With pnZoom
            .Left = .Left + e.X - xDown
            .Top = .Top + e.Y - yDown

            'check the borders
            If .Left < 0 Then
                ' Each edge clamp also sets xDown to -1, which ends the drag, so the user must
                ' press the button again to go on moving.
                .Left = 1 : xDown = -1
            End If

            ' Keeps the panel below the toolstrip ts.
            If .Top < ts.Height Then
                .Top = ts.Height + 1 : xDown = -1
            End If

            If (.Left + .Width) > Me.Width Then
                .Left = Me.Width - .Width - 8 : xDown = -1
            End If

            If .Top + .Height > Me.Height Then
                .Top = Me.Height - .Height - 20 : xDown = -1
            End If

        End With

    End Sub

    Private Sub lblZoomTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblZoomTitle.MouseUp
        xDown = -1
        lblZoomTitle.Cursor = Cursors.Default

    End Sub

    Private Sub btnCloseZoomWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseZoomWindow.Click
        pnZoom.Visible = False
        tv.Focus()
    End Sub

    Private Sub tsbZoomGlyph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbZoomGlyph.Click
        pnZoom.Visible = Not pnZoom.Visible
    End Sub

    Private Sub tsbHTML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbHTML.Click
        ' CREATE HTML
        Dim FileNameBase As String = CreateGGSSelectedItems()
        Dim ok As Boolean = CreateHTMLFile(FileNameBase, "htm")

    End Sub

    Private Sub tsbWord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbWord.Click
        ' CREATE HTML ONLY FOR WORD
        If FontType = "CF" Then Exit Sub
        Dim FileNameBase As String = CreateGGSSelectedItems()
        Dim ok As Boolean = CreateHTMLFile(FileNameBase, "doc")

    End Sub

    ''' <summary>
    ''' Filled by CreateGGSSelectedItems and read by CreateHTMLBody and CreateOneHTMLTable. Each
    ''' export rebuilds it from index 0.
    ''' </summary>
    Dim GGSSelectedItems(0) As structGGSignList

    ''' <summary>
    ''' Collects the selected entry and the entries that belong to it. For a Title, that is
    ''' everything up to the next Title. For other entries, it is everything up to a different
    ''' GGPrefix or an entry with the same or fewer Hierarchy parts. Returns the group title as a
    ''' file-name base.
    ''' </summary>
    Private Function CreateGGSSelectedItems() As String

        Dim ThreeParts0() As String
        Dim ThreeParts1() As String
        Dim iGrp0, iGrp1 As Integer
        Dim GGS_Prefix As String

        ' This local copies the field, which keeps the index of the last tree selection. In
        ' computer-font mode that is the entry selected before Apply.
        Dim SelectedTreeviewNode As Integer = Me.SelectedTreeviewNode
        Dim iSgn As Integer = 0

        With arrSignList(SelectedTreeviewNode)
            ' first entry
            ReDim GGSSelectedItems(0)
            GGSSelectedItems(0) = arrSignList(SelectedTreeviewNode)

            If .GGPrefix = "Title" Then
                ' search next Title/Next Page

                ' for .. next
                For j = SelectedTreeviewNode + 1 To UBound(arrSignList)

                    If arrSignList(j).GGPrefix = "Title" Then       ' for Entry-Manual
                        iGrp1 = j - 1
                        Exit For
                    End If

                    iSgn = iSgn + 1
                    ReDim Preserve GGSSelectedItems(iSgn)
                    GGSSelectedItems(iSgn) = arrSignList(j)

                Next

            Else

                ' For example, with "3.1" selected (2 parts), following entries "3.1.1" and
                ' "3.1.2" are collected. The next "3.2" has 2 parts, so collection stops there, as
                ' it does at any entry with a different GGPrefix.
                ThreeParts0 = arrSignList(SelectedTreeviewNode).Hierarchy.Split(CChar(".")) ' <grp>.<Int/Axis>.<Vertical>.<Horizontal>
                iGrp0 = ThreeParts0.Length
                GGS_Prefix = arrSignList(SelectedTreeviewNode).GGPrefix

                ' for .. next
                For j = SelectedTreeviewNode + 1 To UBound(arrSignList)

                    ' GGS_Prefix
                    If Not GGS_Prefix = arrSignList(j).GGPrefix Then    ' for .Prefix
                        iGrp1 = j - 1
                        Exit For
                    End If

                    ' Suffix
                    ThreeParts1 = arrSignList(j).Hierarchy.Split(CChar("."))
                    If ThreeParts1.Length <= iGrp0 Then        ' next Level
                        iGrp1 = j - 1
                        Exit For
                    End If

                    iSgn = iSgn + 1
                    ReDim Preserve GGSSelectedItems(iSgn)
                    GGSSelectedItems(iSgn) = arrSignList(j)

                Next

            End If

            ' do not print the main Parent

            Dim ThreePartsA() As String
            Dim ThreePartsB() As String

            ' Each entry directly followed by a deeper one has its GroupDefinition cleared, so
            ' CreateHTMLBody writes it as a heading without a table.
            For j = 0 To UBound(GGSSelectedItems) - 1
                ThreePartsA = GGSSelectedItems(j).Hierarchy.Split(CChar("."))
                ThreePartsB = GGSSelectedItems(j + 1).Hierarchy.Split(CChar("."))
                If ThreePartsB.Length > ThreePartsA.Length Then
                    GGSSelectedItems(j).GroupDefinition = Nothing

                End If

            Next

            Dim gGT As String = GGSSelectedItems(0).GroupTitle
            Dim gGT_new As String = ""
            Dim ValidChar As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ_"
            Dim iVC As Integer

            For i = 1 To gGT.Length
                Dim ActC As String = Mid(gGT, i, 1)
                ' CompareMethod.Text makes lowercase letters match the uppercase list. Any other
                ' character, such as a space, becomes "_", so "Group 1a" gives "Group_1a".
                iVC = InStr(ValidChar, ActC, CompareMethod.Text)

                Select Case iVC
                    Case 0 ' Error Hang onto only these characters
                        gGT_new = gGT_new & "_"
                    Case Is > 0
                        gGT_new = gGT_new & ActC
                End Select
            Next i

            CreateGGSSelectedItems = gGT_new

        End With

    End Function
    ' --------------------------------------------------------------------------
    ' Printing Part
    ' -----------------------------------------------------------------------
    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        ' Nothing can be printed until a glyph array has been built.
        If IsNothing(SelectedGlyphArray) Then Exit Sub
        frmSelectPrinter.GroupText = lblGroupText.Text
        frmSelectPrinter.ShowDialog()
        If frmSelectPrinter.Cancel Then frmSelectPrinter.Dispose() : Exit Sub
        ' "font,title,first glyph,last glyph,font size" for pDoc_PrintPage
        tv.Tag = getFontName(SelectedGlyphArray(0).FontNumber) & "," & frmSelectPrinter.txtGroupText.Text & ",0," & UBound(SelectedGlyphArray) & "," & GlyphFontSize
        pDoc.PrinterSettings.PrinterName = frmSelectPrinter.SelectedPrinter
        ' The dialog is disposed once its printer name and title have been read into pDoc and
        ' tv.Tag.
        frmSelectPrinter.Dispose()
        pDoc.Print()
    End Sub

    Private Sub pDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pDoc.PrintPage
        Dim g As Graphics = e.Graphics
        ' PrintString gives its coordinates in points.
        g.PageUnit = GraphicsUnit.Point
        Dim pd1 As New PrintDocument
        ' HardMarginX is in hundredths of an inch, and /100*25.4 gives millimetres. The origin is
        ' then shifted back by that amount, using the default printer's settings from a new
        ' PrintDocument.
        Dim l As Single = pd1.DefaultPageSettings.HardMarginX / 100 * 25.4
        Dim t As Single = pd1.DefaultPageSettings.HardMarginY / 100 * 25.4
        g.TranslateTransform(-l, -t)

        Dim TagFields() As String = Split(tv.Tag.ToString, ",")
        Dim vgName As String = TagFields(0)
        Dim SelectedFontName As String = TagFields(1)
        Dim iFontSize As Integer = CInt(TagFields(4))
        Dim PrintString As String

        Dim ActualX As Single = 25
        Dim ActualY As Single = 25
        Dim ArialSmall As New Font("Arial", 5, FontStyle.Regular)
        PrintString = "VisualGlyph.Net: " & Now.ToString("d")
        Dim sizei As SizeF = g.MeasureString(PrintString, ArialSmall)
        Dim ArialBig As New Font("Arial", GlyphTitleFontSize, FontStyle.Regular)
        Dim vgFont As New Font(vgName, GlyphFontSize, FontStyle.Regular)

        ' Draw Title---------------------------------------------------
        ActualX = 13
        ActualY = 35
        Me.PrintString(g, SelectedFontName, ArialBig, ActualX, ActualY)
        Me.PrintString(g, PrintString, ArialSmall, ActualX, ActualY + 6)
        ' The glyph rows start 15 mm below the title, at 50 mm.
        ActualY = ActualY + 15

        Dim iRL As Integer = 0
        Dim iNumRows As Integer = 0
        ' Rows of 12 signs, each with its sigle below it.
        For i As Integer = CInt(TagFields(2)) To CInt(TagFields(3))
            With SelectedGlyphArray(i)
                Me.PrintString(g, ChrW(.FontPosition), vgFont, ActualX + iRL * 15, ActualY + iNumRows * 20)
                Me.PrintString(g, .Sigle & .SubRangeFrom + i, ArialSmall, ActualX + iRL * 15, ActualY + iNumRows * 20 + 13)
            End With
            iRL = iRL + 1
            If iRL = 12 Then iRL = 0 : iNumRows = iNumRows + 1
        Next
        ' The whole range goes onto a single page. Rows beyond the paper edge fall outside the
        ' printable area.
        e.HasMorePages = False

    End Sub

    Private Sub PrintString(ByRef g As Graphics, ByVal str As String, _
    ByRef f As Font, ByVal x As Single, ByVal y As Single)
        ' This function is used to print a string at a specified location.

        ' Convert the specified coordinates in millimetres to points (72 to the inch)
        x = x * 72 / 25.4
        ' For example, 25.4 mm becomes 72 points, and 13 mm becomes about 36.9 points.
        y = y * 72 / 25.4

        ' Print the specified string at the specified point using the specified 
        ' font in the Graphics object
        g.DrawString(str, f, Brushes.Black, New PointF(x, y))
        ' -----------------------------------------------------------------
    End Sub
    ' --------------------------------------------------------------------------
    ' End Printing Part
    ' -----------------------------------------------------------------------

    Private Sub CreateLabels()
        ' Create Labels with names lbl00,lbl01, etc.

        Dim icGrid As Integer = -1
        Dim LabelLeft As Integer
        ' The grid starts 3 pixels below the toolstrip. Cells are numbered row by row, so icGrid
        ' equals row * 8 + column.
        Dim LabelTop As Integer = ts.Height + 3

        For iRowY = 0 To GridRows - 1
            LabelLeft = tv.Width - iColWidth

            For iColX = 0 To GridCols - 1
                icGrid = icGrid + 1

                ' The first cell of each row lands at tv.Width - 1, and each later cell 44 pixels
                ' further on. Neighbouring borders overlap by one pixel, so each shared edge is
                ' drawn only once.
                LabelLeft = LabelLeft + iColWidth - 1

                ' -------------------------------------------------------
                ' Create Titles

                ' Create Title
                Dim nameTitle As Label = New System.Windows.Forms.Label()
                With nameTitle
                    .Name = "lblTitle_" & icGrid
                    .BorderStyle = BorderStyle.FixedSingle
                    .Visible = True
                    .Left = LabelLeft
                    .Top = LabelTop
                    .Width = iColWidth
                    .Height = ColTitleHeight
                    .BackColor = Color.LightYellow
                    .TextAlign = ContentAlignment.TopCenter
                End With
                Me.Controls.Add(nameTitle)
                ' Create an reserve Glyph Label
                ReDim Preserve ArrLabelTitle(icGrid)
                ArrLabelTitle(icGrid) = nameTitle

                ' ---------------------------------------------------
                ' Create Glyph
                Dim nameGlyph As Label = New System.Windows.Forms.Label()
                With nameGlyph
                    .Name = "lblGlyph_" & icGrid
                    .BorderStyle = BorderStyle.FixedSingle
                    .Visible = True
                    .Left = LabelLeft
                    ' The glyph label sits 14 pixels below its title so the two borders overlap.
                    ' Each row advances 15 + 48 - 2 = 61 pixels.
                    .Top = LabelTop + ColTitleHeight - 1
                    .Width = iColWidth
                    .Height = iColHeight
                    .BackColor = Color.White
                    .TextAlign = ContentAlignment.BottomCenter


                End With
                Me.Controls.Add(nameGlyph)
                ' Create an reserve Glyph Label
                ReDim Preserve ArrLabelGlyphs(icGrid)
                ArrLabelGlyphs(icGrid) = nameGlyph

                ' Only the glyph labels get mouse and paint handlers. Clicks on title labels do
                ' nothing.
                AddHandler nameGlyph.MouseDown, AddressOf lbl_MouseDown
                AddHandler nameGlyph.MouseMove, AddressOf lbl_MouseMove
                AddHandler nameGlyph.Paint, AddressOf lbl_Paint


            Next iColX

            LabelTop = LabelTop + ColTitleHeight + iColHeight - 2
        Next iRowY

    End Sub

    ''' <summary>
    ''' Draws the label's text itself, centred across the width and 3 pixels from the top, so the
    ''' label's own TextAlign has no effect on the cell.
    ''' </summary>
    Private Sub lbl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Center Label in GridCell
        Dim g As Graphics = e.Graphics
        g.Clear(Color.White)

        Dim entry As Label = CType(sender, Label)
        Dim glyphText As String = entry.Text
        Dim sf As SizeF = g.MeasureString(glyphText, entry.Font)
        ' For example, a 45-pixel label with text measuring 30 gives 22.5 - 15 = 7.5, which rounds
        ' to 8 when stored as an Integer.
        Dim leftmargin As Integer = entry.Width / 2 - sf.Width / 2

        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        g.DrawString(glyphText, entry.Font, Brushes.Black, New Point(leftmargin, 3))
    End Sub

    Private Sub lbl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Copy Cliptext into clipboard from the label(i).tag = "GGPrefix" & "Sigle.FontNumber.FontPosition"
        Dim lbl As Label = DirectCast(sender, Label)

        If IsNothing(lbl.Tag) = True Then
            Exit Sub

        End If

        ' the Tag must be the Number selector
        Dim ts As String = lbl.Tag.ToString
        Dim tar() As String = ts.Split(CChar(";"))
        ' Joins fields 0 and 1 of the Tag, the sigle and the number, so "CF;38;Arial;38" becomes
        ' "CF38".
        Dim clipText As String = tar(0) & tar(1)

        Select Case CallingForm
            Case "frmVisualGlyph"
                Select Case e.Button
                    Case Windows.Forms.MouseButtons.Left
                        ' A left click pastes the code at the cursor of the main input box. A
                        ' right click builds a glyph group from it instead.
                        frmVisualGlyph.tbInputGlyphFoot.Paste(clipText)
                        frmVisualGlyph.tbInputGlyphFoot.Focus()


                    Case Windows.Forms.MouseButtons.Right

                        ' Create Glyph Group and select Header in EDIT
                        ' push the selectid Glyph from pbDraw0 to pbEdit

                        frmVisualGlyph.CreateGlyphGroup(clipText)

                        ' Read after CreateGlyphGroup, so it refers to the object that call left
                        ' selected.
                        Dim i As Integer = SelectedObjects.Pointer(0)
                        frmVisualGlyph.setGlyphProperties(i)

                        With frmVisualGlyph
                            ' Copies the current property controls into their edit counterparts so
                            ' the edit panel shows the new glyph's settings.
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

                        ' Reposition the selektion frame to the new Glyph position
                        DragObjects(pbDrawIndex).Objects(1).Rectangle = getSelectionFrameForOneObject(i)

                        frmVisualGlyph.tbInputGlyphFoot.Focus()


                End Select

            Case "frmFootbar"
                Select Case e.Button
                    Case Windows.Forms.MouseButtons.Left
                        frmFootBar.tbInputGlyphFoot.Paste(clipText)
                        frmFootBar.tbInputGlyphFoot.Focus()


                    Case Windows.Forms.MouseButtons.Right

                        ' Create Glyph Group and select Header in EDIT
                        ' push the selectid Glyph from pbDraw0 to pbEdit

                        frmVisualGlyph.CreateGlyphGroup(clipText)

                        Dim i As Integer = SelectedObjects.Pointer(0)
                        frmVisualGlyph.setGlyphProperties(i)

                        With frmVisualGlyph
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

                        ' Reposition the selektion frame to the new Glyph position
                        DragObjects(pbDrawIndex).Objects(1).Rectangle = getSelectionFrameForOneObject(i)

                        frmFootBar.tbInputGlyphFoot.Focus()


                End Select

                ' -------------------------------------------------------

            Case "frmVisualGlyphEdit"
                ' Create modifed Glyph and place into EDIT-Inputbar
                ' Delete/Overwrite existing Glyph

                Select Case e.Button
                    Case Windows.Forms.MouseButtons.Left
                        frmVisualGlyph.tbEditGlyph.Text = clipText

                    Case Windows.Forms.MouseButtons.Right

                        ' A selected glyph text object gets Text1 set to "0" before the edit group
                        ' is created from the clicked code.
                        Dim i As Integer = SelectedObjects.Pointer(0)
                        With ScreenObjects(pbDrawIndex).Objects(i)
                            If .Type = ObjectTypes.GlyphText Then
                                .Text1 = "0"
                            End If

                        End With

                        frmVisualGlyph.CreateEditGlyphGroup(clipText)
                End Select
                frmVisualGlyph.tbEditGlyph.Focus()

            Case "frmDrawGlyph"
                ' Create Glyph Group and select Header in DRAG-OBJECT
                ' push the selectid Glyph from pbDraw0 to pbEdit
                frmDrawBitmap.CreatevgPlusGlyph(clipText)
                tv.Focus()

            Case "frmEditProperties"
                ' Create Glyph Group and select Header in EDIT
                ' push the selectd Glyph from pbDraw0 to pbEdit
                frmEditProperties.CreateGlyphGroup(clipText)

                tv.Focus()

            Case "frmInputGlyph"
                ' Create Glyph Group and select Header in EDIT
                ' push the selectid Glyph from pbDraw0 to pbEdit
                frmInputGlyph.CreateGlyphGroup(clipText)
                tv.Focus()

            Case "frmDrawVectorGlyph"
                ' Create Glyph Group and select Header in EDIT
                ' push the selectid Glyph from pbDraw0 to pbEdit
                frmDrawVectorGlyph.CreateGlyphGroup(clipText)
                tv.Focus()

            Case "frmOftenUsedSigns"
                ' Create Glyph Group and select Header in EDIT
                ' push the selectid Glyph from pbDraw0 to pbEdit
                frmOftenUsedSigns.CreateVgPlusGlyph(clipText)
                tv.Focus()

        End Select

        ' Runs after every handled click, including a CallingForm that matches no case. A label
        ' with an empty Tag exits earlier and skips it.
        SelectedObjects.newObjectType = -1
    End Sub

    Private Sub lbl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Show the glyph in the zoom window
        Dim lbl As Label = DirectCast(sender, Label)

        ' Draws straight onto lblZoom through CreateGraphics on every mouse move. The drawing is
        ' not kept, so a repaint of lblZoom erases it until the mouse moves again.
        Dim g As Graphics = lblZoom.CreateGraphics

        g.TextRenderingHint = TextRenderingHint.AntiAlias
        g.SmoothingMode = SmoothingMode.HighQuality
        ' If Label(i).tag is number(i) the  hieroglyph is placed
        ' If Label(i).tag is Nothing nur Title & Value is placed
        If IsNothing(lbl.Tag) = True Then
            g.Clear(Color.White)
            lblZoomTitle.Text = ""
        Else
            Dim tar() As String = lbl.Tag.ToString.Split(CChar(";"))
            Dim gFontName As String = tar(2)

            ' The preview uses a 100-point font, made from the font name and code in Tag fields 2
            ' and 3, and disposed after each draw.
            Dim gFont As New Font(tar(2), 100, getFontStyleFromFontName(gFontName))
            Dim stringlabel As String = ChrW(CInt(tar(3)))
            Dim sf As SizeF = g.MeasureString(stringlabel, gFont)

            ' Centres the enlarged glyph across the zoom label, in the same way lbl_Paint centres
            ' glyphs in the grid.
            Dim leftmargin As Double = lblZoom.Width / 2 - sf.Width / 2
            Dim drawPoint As Point = New Point(leftmargin, 0)
            g.Clear(Color.White)
            g.DrawString(stringlabel, gFont, Brushes.Black, drawPoint)
            gFont.Dispose()

            lblZoomTitle.Text = tar(0) & tar(1)

        End If
        g.Dispose()
    End Sub

    ''' <summary>
    ''' No other assignment to the result follows, so the function returns True after a cancel, an
    ''' error or a success.
    ''' </summary>
    Public Function CreateHTMLFile(ByVal SelectedFontName As String, ByVal Extension As String) As Boolean
        ' Create all glyph of the actual font in a HTML Format

        CreateHTMLFile = True ' Default - no error

        Dim SaveFilename As String
        Dim OKDialog As Integer

        Try
            ' Set CommonDialog Properties
            With sfd
                Select Case Extension
                    Case "htm"
                        .DefaultExt = ".htm"
                        .FileName = SelectedFontName & ".htm"
                        ' The filter only lists existing files whose names start with "vgPlus".
                        .Filter = "vgPlus Files" & " (vgPlus*.htm)|vgPlus*.htm"

                    Case "doc"
                        .DefaultExt = ".Doc"
                        .FileName = SelectedFontName & ".doc"
                        .Filter = "vgPlus Files" & " (vgPlus*.doc)|vgPlus*.doc"
                End Select

                .OverwritePrompt = True
                .ValidateNames = True
                If AppPath = "" Then
                Else
                    .InitialDirectory = AppPath
                End If

                ' Open CommonDialog
                OKDialog = sfd.ShowDialog()
                If OKDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Function

                SaveFilename = .FileName
            End With

            ' Open the File
            Dim sw As System.IO.StreamWriter
            ' Overwrites any existing file and writes UTF-16 text.
            sw = New System.IO.StreamWriter(SaveFilename, False, System.Text.Encoding.Unicode)
            sw.WriteLine("<html>")
            sw.WriteLine("<head><title>" & SelectedFontName & "</title></head>")
            sw.WriteLine("<BODY bgColor=WHITE>")

            ' Generate all SelectedGlyph to the HTML File
            CreateHTMLBody(sw)
            ' End
            sw.WriteLine("</BODY>")
            sw.WriteLine("</HTML>")
            sw.Flush()
            sw.Close()

        Catch ex As Exception
            GeneralMessage("S12.05", ex.Message)
            Exit Function
        End Try

        ' Only reached when the file was written. A cancel or an error leaves the function before
        ' this line.
        GeneralMessage("E12.04", "File: <" & SaveFilename & "> created")

    End Function

    ' ==============================================================
    Private Sub CreateHTMLBody(ByRef sw As System.IO.StreamWriter)
        ' Show the Font name in the TextBlock
        Dim Errormessage As Boolean = True
        ' Entries that have a GroupDefinition get a title and a glyph table. Entries without one,
        ' including those cleared in CreateGGSSelectedItems, get a larger title only.
        Try
            For iGGSSelectedItems = 0 To UBound(GGSSelectedItems)
                If IsNothing(GGSSelectedItems(iGGSSelectedItems).GroupDefinition) = False Then
                    sw.WriteLine("<BR><BR>")
                    sw.WriteLine("<Font face=Times New Roman size 2>" & GGSSelectedItems(iGGSSelectedItems).GroupTitle & "</Font>")
                    sw.WriteLine("<BR><BR>")
                    CreateOneHTMLTable(sw, iGGSSelectedItems)

                Else
                    ' Errormessage is True, so this test holds for every entry that reaches the
                    ' Else branch.
                    If IsNothing(GGSSelectedItems(iGGSSelectedItems).GroupDefinition) = Errormessage Then
                        sw.WriteLine("<BR><BR>")
                        sw.WriteLine("<Font face=Times New Roman size 2><big>" & GGSSelectedItems(iGGSSelectedItems).GroupTitle & "</big></Font>")
                    End If
                End If
            Next

        Catch ex As Exception
            GeneralMessage("S12.06", ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Writes each range of the entry as pairs of table rows, 16 cells wide: a row of glyphs
    ''' written as decimal character references, then a row of their sign codes.
    ''' </summary>
    Private Sub CreateOneHTMLTable(ByRef sw As System.IO.StreamWriter, ByVal iGGSSelectedItems As Integer)
        Dim FontName As String
        Dim FontPosFrom As Integer
        Dim FontPosTo As Integer
        Dim RowTitle As String
        Dim SubrangeFrom As Integer
        Dim numgridCols As Integer = 16

        sw.WriteLine("<Table cellspacing=0 rules=all><Center>")

        Try
            For i = 0 To GGSSelectedItems(iGGSSelectedItems).GroupDefinition.Length - 1
                SubrangeFrom = GGSSelectedItems(iGGSSelectedItems).GroupDefinition(i).SubRangeFrom
                FontName = getFontName(GGSSelectedItems(iGGSSelectedItems).GroupDefinition(i).FontNumber)
                FontPosFrom = GGSSelectedItems(iGGSSelectedItems).GroupDefinition(i).FontPosFrom
                FontPosTo = GGSSelectedItems(iGGSSelectedItems).GroupDefinition(i).FontPosTo
                Dim GGPrefix As String = GGSSelectedItems(iGGSSelectedItems).GGPrefix

                Do Until FontPosFrom > FontPosTo    ' ----------------------
                    sw.Write("<tr>")
                    RowTitle = ""
                    For j = 0 To numgridCols - 1
                        ' SubrangeFrom is raised before use and written minus one, so the first
                        ' cell shows the range's own SubRangeFrom. For example, with 1 and 18
                        ' glyphs, the first pair of rows is numbered 1 to 16 and the second 17 and
                        ' 18.
                        SubrangeFrom = SubrangeFrom + 1
                        Select Case FontPosFrom
                            ' The code points listed here are written left-aligned, and all others
                            ' are centred.
                            Case &H64B, &H64C, &H651 To &H655, &H670
                                sw.Write("<td  width=40 align=left><FONT FACE=""" & FontName & """ Size=6>" & "&#" & FontPosFrom & "</Font></td>")
                            Case Else
                                sw.Write("<td  width=40 align=center><FONT FACE=""" & FontName & """ Size=6>" & "&#" & FontPosFrom & "</Font></td>")
                        End Select
                        RowTitle = RowTitle & "<td width=40 align=center><FONT FACE=Times New Roman SIZE=1>" & GGPrefix & SubrangeFrom - 1 & "</Font></td>"
                        FontPosFrom = FontPosFrom + 1
                        ' A range that does not fill the last row stops early, which leaves that
                        ' pair of rows shorter than 16 cells.
                        If FontPosFrom > FontPosTo Then Exit For
                    Next
                    sw.Write("</tr>")

                    sw.Write("<tr>") : sw.Write(RowTitle) : sw.Write("</tr>")
                    sw.WriteLine("")
                Loop                ' ----------------------
            Next
            sw.WriteLine("</Center></Table>")

        Catch ex As Exception
            GeneralMessage("S12.07", ex.Message)

        End Try

    End Sub

    Private Sub cbFontNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFontNames.SelectedIndexChanged
        ' Picking a font only returns focus to the tree. The font is applied when Apply is
        ' pressed.
        tv.Focus()
    End Sub

End Class
