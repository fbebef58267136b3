Option Compare Text
Option Explicit On

Imports System.IO

''' <summary>
''' Holds the shared page settings in Page and converts between the user page numbers shown in the
''' status bar and positions in arrPagesPointer.
''' </summary>
Module modPageFormat

    'Constants for page format
    Public Const A4WidthMM As Single = 210 'Breite in MM
    Public Const A4HeightMM As Single = 297 'Höhe in MM
    ''' <summary>
    ''' Letter is 8.5 x 11 inches, so 8.5 * 25.4 = 215.9 mm and 11 * 25.4 = 279.4 mm.
    ''' </summary>
    Public Const LetterWidthMM As Single = 215.9 'Breite in MM, entspricht: Breite in Inches * 2,54
    Public Const LetterHeightMM As Single = 279.4 'Höhe in MM, entspricht: Höhe in Inches * 2,54
    ''' <summary>
    ''' InitializePageSettings applies this preset to all four margins, so A4 portrait keeps a
    ''' writing area of 210 - 50 = 160 mm by 297 - 50 = 247 mm.
    ''' </summary>
    Public Const vgMarginMM As Integer = 25 'Margin preset
    Public Const vgA4 As String = "A4"
    Public Const vgLetter As String = "Letter"
    Public Const vgA4Landscape As String = "A4Landscape"
    Public Const vgLetterLandscape As String = "LetterLandscape"

    ''' <summary>
    ''' Format must be one of the four vg format strings. getPageSizeMM returns a 0 x 0 size for any
    ''' other value.
    ''' </summary>
    Public Structure structPage
        Public Format As String 'type of page, A4, Letter, A4Landscape, LetterLandscape
        Public DoublePage As Boolean 'True, if double page
        ''' <summary>
        ''' In double page mode 0 means that index 0 already holds a pair of pages. With any other
        ''' value, index 0 is a single first page and the pairs start at index 1.
        ''' </summary>
        Public NumberOfFirstPages As Integer
        'Entspricht dem ersten Doppelseiten: 1
        'Entspricht keiner Einzelseite: 0
        '2 Einzelseiten (Vorspann): 2
        Public LeftRightPage As Integer 'True: Seitenansicht links-rechts, False Seitenansicht untereinander
        Public MarginLeftMM As Single, MarginTopMM As Single, MarginRightMM As Single, MarginBottomMM As Single 'Seitenrand in Millimeter
        Public MarginType As Integer 'Random sichtbar (1) oder unsichtbar (0)
        Public GuidesOrientation As Integer 'Leserichtung der Papierseite: horizontal (1=von links nach rechts), vertikal (0=von oben nach unten)
        Public GuidesType As Integer 'Rubric solid (1) or dotted (0) line
        Public GuidesFitToPage As Boolean 'Fit rubric to page width or height
        Public GuidesNumberOfRows As Integer
        Public GuidesHeightOrWidth As Integer 'height of rubric in mm
        Public RowColGuidesColor As Color 'Color of rubric lines
        Public PageFrameColor As Color 'Color of page border
        Public UserGuidesColor As Color 'Color of user guides
        Public PageGuidesXY() As Single 'Coordinates of user guides, so that they are visible also after changing the page color
        Public GridWidth As Integer 'Gridwidth auf dem Bildschirm
        Public ShowGrid As Boolean 'True, wenn Rastermarkierungen sichtbar sein sollen
        Public SnapToGrid As Boolean 'True, wenn der Zeichen auf dem Rastergitternetzpunkt gefangen wird
        Public Color As Color 'Seitenhintergrundfarbe
        Public StandardFontsize As Single 'Entspricht der Standardschriftgröße von z. B. 22pt
        Public StandardFontHeight As Single
        Public DistanceToMargin As Single 'Distance to margin, if textline begins before margin
        Public BackgroundImageVisible As String
        Public BackgroundImagePath As String 'Path to background image
        Public Linebreak As String 'manual or automatic
        Public OftenUsedSigns As String
    End Structure

    Public Page As structPage

    'Structure of rubric, containing number of rubric and number of color
    Public Structure structRubric
        Dim Number As Int16
        Dim Color As Integer
    End Structure

    Public Rubric As structRubric


    Public Structure structDestroyed
        Dim Number As Int16
        Dim LineWidth As String
        Dim GapWidth As String
        Dim NumberRed As Int16
        Dim LineWidthRed As String
        Dim GapWidthRed As String
    End Structure


    Public Destroyed As structDestroyed


    'Zoom size on screen
    Public SizePixelToMM As SizeF
    Public SizeMMToPixel As SizeF
    Public SizePointsToMM As SizeF
    Public SizeMMToPoints As SizeF
    Public ScreenPageSize As Size
    Public ScreenMarginLeft As Integer
    Public ScreenMarginTop As Integer
    Public ScreenMarginRight As Integer
    Public ScreenMarginBottom As Integer

    Public HardwareMarginX As Integer
    Public HardwareMarginY As Integer

    'Indexes of page settings
    Public Const vgPageFormat As Integer = 0
    Public Const vgDoublePage As Integer = 1
    Public Const vgPageColor As Integer = 2
    Public Const vgMarginLeft As Integer = 3
    Public Const vgMarginTop As Integer = 4
    Public Const vgMarginRight As Integer = 5
    Public Const vgMarginBottom As Integer = 6
    Public Const vgPageBorderType As Integer = 7
    Public Const vgGuidesOrientation As Integer = 8
    Public Const vgGuidesBorderType As Integer = 9
    Public Const vgGuidesFitToPage As Integer = 10
    Public Const vgGuidesNumberOfRows As Integer = 11
    Public Const vgGuidesHeightOrWidth As Integer = 12
    Public Const vgGridWidth As Integer = 13
    Public Const vgShowGrid As Integer = 14
    Public Const vgSnapToGrid As Integer = 15
    Public Const vgShowImage As Integer = 16

    ''' <summary>
    ''' An alpha of 150 out of 255 draws these guides semi-transparent over the page colour.
    ''' </summary>
    Public vgGuidesColor As Color = Color.FromArgb(150, 0, 0, 255)
    Public vgPageGuidesColor As Color = Color.FromArgb(150, 0, 0, 255)

    'Standard fontname
    Public ComputerFontname As String = "Arial"

    ''' <summary>
    ''' Resets Page to its defaults. StandardFontsize is set before StandardFontHeight is read from
    ''' frmVisualGlyph.
    ''' </summary>
    Public Sub InitializePageSettings()
        Page.Format = vgA4
        Page.DoublePage = False
        Page.NumberOfFirstPages = 0
        Page.LeftRightPage = 0
        Page.Color = System.Drawing.Color.White
        Page.MarginLeftMM = vgMarginMM
        Page.MarginTopMM = vgMarginMM
        Page.MarginRightMM = vgMarginMM
        Page.MarginBottomMM = vgMarginMM
        Page.MarginType = 1 'Rand wird immer angezeigt
        Page.GuidesOrientation = 0 'Leserichtung der Papierseite von oben nach unten, Vertikal
        Page.GuidesType = 1
        Page.GuidesFitToPage = True
        Page.GuidesNumberOfRows = 20
        Page.GuidesHeightOrWidth = vgGuidesFitToPage
        Page.RowColGuidesColor = System.Drawing.Color.Blue
        Page.UserGuidesColor = System.Drawing.Color.Blue
        Page.PageFrameColor = System.Drawing.Color.Black
        Page.GridWidth = 5
        Page.ShowGrid = False
        Page.SnapToGrid = False
        Page.BackgroundImagePath = ""
        Page.BackgroundImageVisible = "No"
        Page.StandardFontsize = 22
        Page.DistanceToMargin = 15.0F
        Page.StandardFontHeight = frmVisualGlyph.getStandardFontHeight()
        Page.OftenUsedSigns = ""
        'Page counter: hidden, Arial 22 regular in the top margin, numbering from 1
        With modVisualGlyph.PageCounter
            .State = -1 : .FontName = "Arial" : .FontSize = 22 : .FontStyle = "Regular" : .Alignment = "Left"
            .FormatLeft = "" : .FormatRight = "" : .InitialPageNumber = 1
            .rectPageCounterLeft.Y = Page.MarginTopMM * SizeMMToPixel.Height / 2
        End With
        'Set Standard service direction parameter for writing direction
        'from left to right, first line down, second line up
        Glyph.DefinedWritingDirection = 10
        Glyph.CurrentWritingDirection = 10
    End Sub

    Public Sub InitializeStartParameters()
        StartParameters.tbCurrentPage = "1" 'tbCurrentPage rechts unten in der Statuszeile
        StartParameters.nudSetCursorMargin = 0 'Seitenrand links oder rechts nicht verschieben
        StartParameters.nudSetCursor = 0 'Cursorposition innerhalb der Zeile am Anfang der Zeile
        StartParameters.rbNewlineAutomatic = False 'Zeilenumbruch automatisch
        StartParameters.rbNewlineManuel = False 'Zeilenumbruch manuel
        StartParameters.pbDrawIndex = 0
        StartParameters.RowColIndex01 = New Integer(1) {}
        StartParameters.RowColIndex01(0) = 1
        StartParameters.RowColIndex01(1) = 1
        StartParameters.frmVisualGlyph_Location_X = 0
        StartParameters.frmVisualGlyph_Location_Y = 0
        StartParameters.frmVisualGlyph_Width = frmVisualGlyph.Size.Width
        StartParameters.frmVisualGlyph_Height = frmVisualGlyph.Size.Height
        StartParameters.frmVisualGlyph_Zoomfactor = 1
        StartParameters.pnlWritingArea_HorizontalScrollValue = 0
        StartParameters.pnlWritingArea_VerticalScrollScrollValue = 0
        frmVisualGlyph.WindowState = FormWindowState.Maximized

    End Sub

    ''' <summary>
    ''' Leaves a single empty page with the pointer map entry 0 -&gt; arrPages(0). iArrPagesPointer
    ''' is reset as well so that it cannot point past these one-element arrays.
    ''' </summary>
    Public Sub InitializePages()
        ReDim arrPages(0)
        ReDim arrPagesPointer(0)
        arrPagesPointer(0) = 0
        arrPages(0).Deleted = False
        arrPages(0).Page0 = ""
        arrPages(0).Page1 = ""
        iArrPagesPointer = 0
    End Sub

    Public Sub InitializeScreenObjects()
        ScreenObjects(0).Objects = Nothing
        ScreenObjects(0).MarginObjects = Nothing
        ' -1 means no current object on this drawing surface.
        ScreenObjects(0).iCurrentObject = -1
        ScreenObjects(0).iCurrentMarginObject = -1
        ScreenObjects(1).Objects = Nothing
        ScreenObjects(1).MarginObjects = Nothing
        ScreenObjects(1).iCurrentObject = -1
        ScreenObjects(1).iCurrentMarginObject = -1

        SelectedObjects.RotatePointer = -1
        ReDim SelectedObjects.Pointer(0)
        ' A single -1 entry marks an empty selection.
        SelectedObjects.Pointer(0) = -1
    End Sub
    ''' <summary>
    ''' Searches the page counter located right down in the statusbar or set a bookmark.
    ''' </summary>
    ''' <returns>String of page section number / number of pages</returns>
    ''' <remarks></remarks>
    Public Function getFirstToLastPageNumber() As String
        Dim iFirstPage As String 'First page, used in mode DoublePage
        Dim iLastPage As String 'Last page

        ' With InitialPageNumber 1 and a last page of 12 the result is "1-12".
        iFirstPage = modVisualGlyph.PageCounter.InitialPageNumber.ToString
        iLastPage = getPageCounter()

        Return iFirstPage & "-" & iLastPage
    End Function

    ''' <summary>
    ''' Searches the page number of the last page
    ''' </summary>
    ''' <returns>Integer page number</returns>
    ''' <remarks></remarks>
    Public Function getPageCounter() As Integer 'as page number
        Dim LastPageNumber As Integer 'Last page number
        Dim NumberOfFirstPages As Integer
        Dim DoublePageNumber As Integer

        NumberOfFirstPages = 0
        DoublePageNumber = 1
        With Page
            Select Case .DoublePage
                Case False
                    ' Single pages: first number plus entries minus one. For example, start 1 with
                    ' 5 entries gives 5.
                    LastPageNumber = modVisualGlyph.PageCounter.InitialPageNumber + arrPagesPointer.Length - 1 'Page number of last page
                Case True
                    Select Case .NumberOfFirstPages
                        Case 0
                            DoublePageNumber = arrPagesPointer.Length 'Number of double pages
                            ' Double pages without a first page: 5 entries are 10 pages, so start
                            ' 1 gives 1 - 1 + 0 + 10 = 10.
                            LastPageNumber = modVisualGlyph.PageCounter.InitialPageNumber - 1 + .NumberOfFirstPages + (DoublePageNumber * 2) 'Page number of last page
                        Case 1
                            ' Index 0 is the single first page, so 5 entries hold 4 pairs and
                            ' start 1 gives 1 + 8 = 9.
                            DoublePageNumber = arrPagesPointer.Length - 1 'Number of double pages
                            LastPageNumber = modVisualGlyph.PageCounter.InitialPageNumber + DoublePageNumber * 2 'Page number of last page
                        Case 2
                            DoublePageNumber = arrPagesPointer.Length - 1 'Number of double pages
                            LastPageNumber = modVisualGlyph.PageCounter.InitialPageNumber + DoublePageNumber * 2 'Page number of last page
                    End Select
            End Select
        End With
        Return LastPageNumber
    End Function

    Public Function checkPagenumberFromUserInput(ByVal tbCurrentPage As String) As Boolean
        'Tests, ob aus TextBox: tbCurrentPage gelesener Werte einen Fehler enthält

        Dim LastPageNumber As Integer
        Dim UserPage As Integer
        Dim bPage As Boolean

        bPage = False

        ' CInt throws InvalidCastException on text such as "" or "abc". It rounds "2.5" to 2,
        ' because halves go to the even neighbour.
        Try
            UserPage = CInt(tbCurrentPage)
        Catch ex As InvalidCastException
            Return False
        Catch ex As OverflowException
            Return False
        End Try
        If UserPage < modVisualGlyph.PageCounter.InitialPageNumber Then
            bPage = False
            Return bPage
        End If

        LastPageNumber = getPageCounter()

        ' The valid range is InitialPageNumber to the last page, both inclusive.
        If UserPage > LastPageNumber Then
            bPage = False
        Else
            bPage = True
        End If

        Return bPage
    End Function

    ''' <summary>
    ''' get user page number from arrPages pointer
    ''' </summary>
    ''' <param name="NewiArrPagesCurrent">Pointer of arrPages array</param>
    ''' <returns>User page number</returns>
    ''' <remarks></remarks>
    Public Function getUserPageNumberFromArrPagesPointer(ByVal NewiArrPagesCurrent As Integer) As Integer
        'Given: NewiArrPagesCurrent -> Integer
        'Get userpage from arrPagesPointer

        Dim UserPageNumber As Integer

        With Page
            Select Case .DoublePage
                Case False
                    Select Case .NumberOfFirstPages
                        Case 0
                            ' Single pages map one to one: index 3 with start 1 gives page 4.
                            UserPageNumber = modVisualGlyph.PageCounter.InitialPageNumber + NewiArrPagesCurrent
                        Case Else
                            UserPageNumber = modVisualGlyph.PageCounter.InitialPageNumber + NewiArrPagesCurrent
                    End Select
                Case True
                    Select Case .NumberOfFirstPages
                        Case 0
                            Select Case NewiArrPagesCurrent
                                Case 0 'iArrPages = 0
                                    ' Each index holds two pages, and this returns the first of
                                    ' them. Index 2 with start 1 gives 5, so index 2 holds pages 5
                                    ' and 6.
                                    UserPageNumber = modVisualGlyph.PageCounter.InitialPageNumber + (NewiArrPagesCurrent * 2)
                                Case Else
                                    UserPageNumber = modVisualGlyph.PageCounter.InitialPageNumber + (NewiArrPagesCurrent * 2)
                            End Select
                        Case Else
                            Select Case NewiArrPagesCurrent
                                Case 0
                                    ' Index 0 is the single first page and carries the start
                                    ' number itself.
                                    UserPageNumber = modVisualGlyph.PageCounter.InitialPageNumber
                                Case Else
                                    ' The -1 accounts for the single first page. Index 2 with
                                    ' start 1 gives 1 + 4 - 1 = 4, so index 2 holds pages 4 and 5.
                                    UserPageNumber = modVisualGlyph.PageCounter.InitialPageNumber + (NewiArrPagesCurrent * 2) - 1
                            End Select
                    End Select
            End Select


        End With

        Return UserPageNumber 'CurrentUserPage 0 entspricht iArrPagesPointer 1

    End Function

    ''' <summary>
    ''' Get arrPages pointer from user page  
    ''' </summary>
    ''' <param name="CurrentUserPage">User page number</param>
    ''' <returns>Pointer of arrPages array</returns>
    ''' <remarks></remarks>
    Public Function get_iArrPagesPointer(ByVal CurrentUserPage As Integer) As Integer
        'Given: CurrentUserPage -> Integer
        '       iUserPagesCurrent = 0

        Dim iArrPagesPointer As Integer
        Dim LastNumber As Integer
        Dim iPage As Integer
        Dim iFirstNumber As Integer
        Dim iNumberOfFirstPages As Integer

        'UserPage
        With Page
            iFirstNumber = modVisualGlyph.PageCounter.InitialPageNumber
            iNumberOfFirstPages = .NumberOfFirstPages
        End With

        With Page
            Select Case .DoublePage
                Case False
                    ' Inverse of the single page mapping: page 7 with start 1 gives index 6.
                    iArrPagesPointer = CurrentUserPage - iFirstNumber

                Case True
                    Select Case iNumberOfFirstPages

                        Case 0
                            iPage = CurrentUserPage Mod 2

                            LastNumber = CurrentUserPage - iPage
                            ' Each index holds two pages counted from the start number. Page 5
                            ' with start 1 gives (5 - 1) \ 2 = 2.
                            iArrPagesPointer = (CurrentUserPage - iFirstNumber) \ 2
                        Case Else
                            'iArrPages is zero: iPage = iFirstNumber. Else Sub CurrentPageNumber was exited
                            iPage = CurrentUserPage - iFirstNumber
                            If iPage = 0 Then
                                ' The start number itself is the single first page at index 0.
                                iArrPagesPointer = 0
                                iPage = 0
                            Else
                                iPage = CurrentUserPage Mod 2

                                LastNumber = CurrentUserPage - iPage
                                ' Page 5 with start 1 gives (4 - 1 + 1) / 2 = 2, and page 4 gives
                                ' the same value. This matches pages 4 and 5 at index 2 in
                                ' getUserPageNumberFromArrPagesPointer.
                                iArrPagesPointer = CInt((LastNumber - iFirstNumber + 1) / 2)
                            End If
                    End Select

            End Select
        End With

        Return iArrPagesPointer 'CurrentUserPage 0 entspricht iArrPagesPointer 1
    End Function


    ''' <summary>
    ''' Test for left or right page
    ''' </summary>
    ''' <param name="iPage">Number of page</param>
    ''' <returns> 0 = Is not right page or double pages are not active; else 1 = Is right page </returns>
    ''' <remarks></remarks>
    Public Function isLeftRightPage(ByVal iPage As Integer) As Integer
        'Test, if page is a left or right page
        'return values:
        'value = 1 if right page
        'Value = 0 if double page is not activated and, or value = 0 if page is left page
        '        if double page
        Dim iLeftRightPage As Integer

        ' Starts as right page. Only the cases below turn it into 0.
        iLeftRightPage = 1
        With Page
            Select Case .DoublePage
                Case False
                    ' Without double pages every page counts as 0.
                    iLeftRightPage = 0
                Case True
                    Select Case iPage
                        ' The first page counts as left even when its number is odd.
                        Case modVisualGlyph.PageCounter.InitialPageNumber 'First page
                            iLeftRightPage = 0
                        Case Else
                            ' Even numbers are left pages. Any other odd number stays a right
                            ' page.
                            If iPage Mod 2 = 0 Then '0 = is left page
                                iLeftRightPage = 0
                            End If
                    End Select
            End Select
        End With

        Return iLeftRightPage
    End Function

    Public Function isFirstPage(ByVal iArrPagesPointer As Integer) As Boolean
        'Test if Page.iArrPagesCurrent is in the range of first pages.
        Dim isFirst As Boolean
        isFirst = False

        Select Case iArrPagesPointer
            Case 0
                ' With 1 or 2 first pages, index 0 is a first page.
                Select Case Page.NumberOfFirstPages - 1
                    Case 0, 1
                        isFirst = True
                End Select
            Case 1
                ' Only with 2 first pages is index 1 a first page too.
                Select Case Page.NumberOfFirstPages
                    Case 2
                        isFirst = True
                End Select
        End Select

        Return isFirst
    End Function



    Public Function getPageSizeMM(ByVal PageFormat As String) As SizeF
        'Given: PageFormat as string, string is A4, Letter or Landscape
        '       PageSize: A4, A4Landscape, Letter, LetterLandscape
        'Find out: PageSizeMM = Size of Page Width-Height in mm 

        Select Case PageFormat
            Case vgA4
                getPageSizeMM.Width = A4WidthMM 'Breite in mm
                getPageSizeMM.Height = A4HeightMM  'Höhe in mm
            Case vgA4Landscape
                getPageSizeMM.Width = A4HeightMM 'Breite in mm
                getPageSizeMM.Height = A4WidthMM 'Höhe in mm
            Case vgLetter
                getPageSizeMM.Width = LetterWidthMM
                getPageSizeMM.Height = LetterHeightMM
            Case vgLetterLandscape
                getPageSizeMM.Width = LetterHeightMM
                getPageSizeMM.Height = LetterWidthMM
        End Select
        Return getPageSizeMM
    End Function

    Public Function getMarginRectMM(ByVal PageFormat As String) As RectangleF
        'Given: PageFormat as string, string is A4 or Letter
        'PageSize: A4, A4Landscape, Letter, LetterLandscape

        Dim PageSizeMM As SizeF

        ' Same size table as getPageSizeMM. An unknown format leaves the size at 0 and the width
        ' becomes negative, for example -50 with 25 mm margins.
        Select Case PageFormat
            Case vgA4
                PageSizeMM.Width = A4WidthMM 'Breite in mm
                PageSizeMM.Height = A4HeightMM  'Höhe in mm
            Case vgA4Landscape
                PageSizeMM.Width = A4HeightMM 'Breite in mm
                PageSizeMM.Height = A4WidthMM 'Höhe in mm
            Case vgLetter
                PageSizeMM.Width = LetterWidthMM
                PageSizeMM.Height = LetterHeightMM
            Case vgLetterLandscape
                PageSizeMM.Width = LetterHeightMM
                PageSizeMM.Height = LetterWidthMM
        End Select

        ' A4 with 25 mm margins gives X 25, Y 25, width 160 and height 247 mm.
        getMarginRectMM.X = Page.MarginLeftMM
        getMarginRectMM.Y = Page.MarginTopMM
        getMarginRectMM.Width = PageSizeMM.Width - Page.MarginLeftMM - Page.MarginRightMM
        getMarginRectMM.Height = PageSizeMM.Height - Page.MarginTopMM - Page.MarginBottomMM

    End Function

    ''' <summary>
    ''' Set ruler size, ruler can be seen on left side and top side
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetRulerSizes()
        Dim i As Integer

        ' Both drawing surfaces, pbDraw(0) and pbDraw(1), get rulers. The sizes follow the
        ' controls, so this has to run again after pbDraw is resized.
        For i = 0 To 1
            'Set top ruler bar dimensions
            With DragObjects(i).Objects(4)
                .Rectangle.Width = pbDraw(i).Width
                .Rectangle.Height = 15
            End With
            'Set left ruler bar dimensions
            With DragObjects(i).Objects(5)
                .Rectangle.Width = 15
                .Rectangle.Height = pbDraw(i).Height
            End With
        Next
    End Sub

    Public Sub setCursorToGridPoint()
        'Given: Cursor rectangle coordinates
        'Find out: Drag cursor drawing on next grid point

        With DragObjects(pbDrawIndex).Objects(0)
            ' This snaps down to the lower grid line, not the nearest one, then adds 1. X 23 with
            ' grid 5 gives 23 - 3 + 1 = 21.
            .Rectangle.X = .Rectangle.X - (.Rectangle.X Mod Page.GridWidth) + 1
            .Rectangle.Y = .Rectangle.Y - (.Rectangle.Y Mod Page.GridWidth) + 1
        End With
    End Sub


End Module
