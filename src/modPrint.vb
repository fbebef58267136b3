Option Compare Text
Option Explicit On

Imports System.Drawing.Printing
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Module modPrint


    Public Structure structPrinterProperties
        Public Status As Integer
        Public PrinterName As String
        Public PrintPreview As Boolean
        Public Range As Integer
        Public FromUserPage As Integer 'Page number, when print page range
        Public ToUserPage As Integer
        Public NumberOfFirstPages As Integer  'Number of pages with outerleaves, iArr = iOuterArr + NumberOfFirstPages
        Public DoublePage As Boolean
        Public FromPagePointer As Integer
        Public ToPagePointer As Integer
        Public ToLeftRightPage As Integer
        Public iLeftRightPage As Integer
        Public iArrPagesPointer As Integer
        Public iArrPages As Integer
        Public Duplex As Boolean
        Public DuplexMirror As Boolean
        Public PrintGuidelines As Boolean
        Public PaperSize As Printing.PaperSize
        Public Zoom As Decimal
        Public Center As Boolean
        Public ShiftLeft As Decimal
        Public ShiftRight As Decimal
        Public ShiftUp As Decimal
        Public ShiftDown As Decimal
        Public PrinterLineThickness As Single
        Public NumberOfCopies As Integer
        Public DocumentName As String
        Public Resolution As Integer

    End Structure
    ' frmPrint starts on the default printer at 100 % (its zoom box accepts 50 to 200).
    Public PrinterProperties As structPrinterProperties = New structPrinterProperties With {.Zoom = 100, .PrinterName = New PrintDocument().PrinterSettings.PrinterName}

    ''' <summary>
    ''' Values for PrinterProperties.Range.
    ''' </summary>
    Public Const vgPrintAll = 0
    Public Const vgPrintCurrentPage = 1
    Public Const vgPrintFromTo = 2
    Public Const vgPrintSelection = 3

    ''' <summary>
    ''' These match PrinterProperties.iLeftRightPage and the 0/1 result of isLeftRightPage.
    ''' </summary>
    Public Const vgLeftPage = 0
    Public Const vgRightPage = 1
    Public vgPrintFirstPages As Integer = 0
    Public vgPrintContentPages As Integer = 1
    ''' <summary>
    ''' Compared with getTypeOfCurrentPage. First and second pages print without margin objects,
    ''' background or page number.
    ''' </summary>
    Public Const vgFirstPage = 0
    Public vgSecondPage As Integer = 1
    Public vgDataPage As Integer = 2

    ''' <summary>
    ''' Filled by PrintstringToArrObjects and drawn by PrintPageObjects. While it is Nothing,
    ''' PrintPageObjects prints nothing.
    ''' </summary>
    Private PrintObjects() As structObjects

    'Margin objects of left and right page
    Dim strMarginObjects0 As String
    Dim strMarginObjects1 As String


    Public Sub PrintFirstPages(ByVal g As Graphics, ByVal LeftRightPage As Integer)
        Dim HardWareMarginXInMM As Single
        Dim HardWareMarginYInMM As Single

        'Get hardware margin in mm
        HardWareMarginXInMM = getHardwareMarginXInMM()
        HardWareMarginYInMM = getHardwareMarginYInMM()

    End Sub

    ''' <summary>
    ''' Get hardware margin in mm in x-direction
    ''' </summary>
    ''' <returns>Margin in mm</returns>
    ''' <remarks></remarks>
    Public Function getHardwareMarginXInMM() As Single
        'Given: nothing
        'Find out: Hardware margin X in mm
        Dim HardWareMarginXInMM As Single
        Dim PrintObj As New PrintDocument

        If PrinterProperties.PrintPreview Then
            Return 0
        Else
            ' The printer name is set before DefaultPageSettings is read, so the margin comes from
            ' that printer.
            PrintObj.PrinterSettings.PrinterName = PrinterProperties.PrinterName

            'Margin X in 1/100 Inches -> Inches -> mm
            HardWareMarginXInMM = CSng(PrintObj.DefaultPageSettings.HardMarginX / 100 * 25.4)
            Return HardWareMarginXInMM

        End If
    End Function

    ''' <summary>
    ''' Get hardwaremargin in mm in y-direction
    ''' </summary>
    ''' <returns>Margin in mm</returns>
    ''' <remarks></remarks>
    Public Function getHardwareMarginYInMM() As Single
        'Given: nothing
        'Find out: Hardware margin Y in mm

        Dim HardWareMarginYInMM As Single
        Dim PrintObj As New PrintDocument

        If PrinterProperties.PrintPreview Then
            Return 0
        Else
            PrintObj.PrinterSettings.PrinterName = PrinterProperties.PrinterName

            HardWareMarginYInMM = CSng(PrintObj.DefaultPageSettings.HardMarginY / 100 * 25.4)
            Return HardWareMarginYInMM
        End If
    End Function

    Public Sub PrintPage(ByVal g As Drawing.Graphics)

        Dim strObjects As New StringBuilder
        Dim iArr As Integer
        Dim iType As Integer

        ' iArr is the arrPages index found through the pointer map.
        ' PrinterProperties.iArrPagesPointer is the position in arrPagesPointer.
        iArr = arrPagesPointer(PrinterProperties.iArrPagesPointer)

        iType = getTypeOfCurrentPage(PrinterProperties.iArrPagesPointer)
        Select Case iType
            Case vgFirstPage, vgSecondPage
                strMarginObjects0 = ""
                strMarginObjects1 = ""
            Case Else
                If PrinterProperties.Range = vgPrintSelection Then

                    strMarginObjects0 = ""
                    strMarginObjects1 = ""
                Else
                    'Page margin objects
                    ArrMarginObjectsToString(strObjects, vgLeftPage, SizePixelToMM)
                    strMarginObjects0 = strObjects.ToString
                    'String of left margin objects
                    If PrinterProperties.DoublePage Then
                        'Strings of right margin objects
                        strObjects.Clear()
                        ' strObjects was cleared just above, so this string holds only the right
                        ' margin objects.
                        ArrMarginObjectsToString(strObjects, vgRightPage, SizePixelToMM)
                        strMarginObjects1 = strObjects.ToString
                    End If
                End If
        End Select

        'Clear stringbuilder
        strObjects.Clear()

        'Initialize graphics
        g.PageUnit = GraphicsUnit.Millimeter 'Important: Following drawing objects coordinates in mm
        ' Anti-aliasing applies to margins and guides. PrintPageObjects switches it off for each
        ' glyph.
        g.SmoothingMode = SmoothingMode.AntiAlias

        Select Case iType
            Case vgFirstPage, vgSecondPage
            Case Else
                'Background image
                PrintBackground(g)
        End Select


        Select Case PrinterProperties.iLeftRightPage
            Case vgLeftPage
                'Page margin objects
                'strMarginObjects is a "global" string variable 
                PrintstringToArrObjects(strMarginObjects0, arrPages(iArr).Page0)
            Case vgRightPage
                PrintstringToArrObjects(strMarginObjects1, arrPages(iArr).Page1)
        End Select

        PrintPageObjects(g)

    End Sub

    Public Sub PrintPageObjects(ByVal g As Graphics)
        Dim iArr As Integer
        Dim Pointer As Integer
        Dim iType As Integer
        Dim Count As Integer
        Dim Objects() As structObjects
        Dim MarginObjects() As structObjects
        Dim TextBoxObjects() As structObjects
        Dim gstate As GraphicsState
        Dim i As Integer
        Dim ItemsCount As Integer

        If PrintObjects Is Nothing Then Exit Sub

        iArr = PrinterProperties.iArrPagesPointer
        Pointer = PrinterProperties.iLeftRightPage

        iType = getTypeOfCurrentPage(PrinterProperties.iArrPagesPointer)
        Select Case iType
            Case vgFirstPage, vgSecondPage
            Case Else
                'Print last counted pagenumber as default value
                If PageCounter.State = 0 Then
                    If PrinterProperties.Range = vgPrintSelection Then
                    Else 'Print number from page counter
                        ' Here iArr is the arrPagesPointer position, not the arrPages index used
                        ' in PrintPage.
                        DrawPageCounterToPrinter(g, iArr, Pointer)
                    End If
                End If
        End Select

        'Print glyphs
        For Count = 0 To PrintObjects.Length - 1 'Nullpunkt Papier in Ecke: Left - Top, Rand berücksichtigen, knicken
            With PrintObjects(Count)
                If .State = 0 Then
                    ' Saving and restoring per object keeps each object's transform and render
                    ' settings out of the next object.
                    gstate = g.Save '-------------saving graphics state 

                    'Set graphics objects od standard values
                    g.TextRenderingHint = TextRenderingHint.SingleBitPerPixel
                    g.SmoothingMode = SmoothingMode.None

                    DrawOneObject(g, PrintObjects(Count), "Printer")

                    g.ResetTransform()
                    g.Restore(gstate)
                End If
            End With
        Next

    End Sub

    Private Sub PrintBackground(ByRef g As Graphics)
        Dim MarginRect As RectangleF

        MarginRect = getMarginRect()

        'Print margin
        PrintMargins(g, MarginRect)

        'Print page guides
        PrintPageGuides(g, MarginRect)
    End Sub

    Private Function getMarginRect() As RectangleF
        Dim MarginRect As RectangleF

        ' Uses the module-level PageSizeMM as it stands. PrintBackground calls this before
        ' PrintMargins refreshes it, so PageSizeMM must already hold the current format's size.
        MarginRect = New RectangleF(Page.MarginLeftMM,
                                    Page.MarginTopMM,
                                    PageSizeMM.Width - Page.MarginRightMM - Page.MarginLeftMM,
                                    PageSizeMM.Height - Page.MarginTopMM - Page.MarginBottomMM)
        Return MarginRect
    End Function

    ''' <summary>
    ''' Print margin frame, if user had set margin type to visible.
    ''' </summary>
    ''' <param name="g">The graphics object</param>
    ''' <param name="MarginRectF">Contains the bounds of the margin</param>
    ''' <remarks></remarks>
    Private Sub PrintMargins(ByVal g As Graphics,
                             ByVal MarginRectF As RectangleF)

        ' The frame prints only for MarginType 1. The width of 0.25 is in mm, because PageUnit is
        ' Millimeter.
        If Page.MarginType = 1 Then
            PageSizeMM = getPageSizeMM(Page.Format)
            Dim marginPen = New Pen(Brushes.Black)
            marginPen.Width = 0.25  'Set the width of the pen (affects Width)

            g.DrawRectangle(marginPen, MarginRectF.X, MarginRectF.Y, MarginRectF.Width, MarginRectF.Height)
            marginPen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Print page guidelines in horizontal or vertical direction
    ''' </summary>
    ''' <param name="g">The graphics object</param>
    ''' <param name="MarginRectF">Contains the bounds of the margin</param>
    ''' <remarks></remarks>
    Private Sub PrintPageGuides(ByRef g As Graphics,
                                ByVal MarginRectF As RectangleF)

        Dim RowColDistance() As Single
        Dim RowColDistanceMM As Single
        Dim RowColPen As Pen
        Dim i As Integer
        Dim Xpos As Single
        Dim Ypos As Single

        ' Guides print only when GuidesType is 0.
        If Page.GuidesType <> 0 Then Exit Sub

        g.PageUnit = Drawing.GraphicsUnit.Millimeter
        PageSizeMM = getPageSizeMM(Page.Format)

        'Draw the paper guidelines in horizontal or vertical direction
        RowColPen = New Pen(Page.RowColGuidesColor)
        RowColPen.Width = 0.25 'Set the width of the pen (affects Width)


        With Page
            Select Case .GuidesOrientation
                Case 1 'horizontal guidelines: lines orientated in vertical direction
                    Dim RowColDistanceX() As Single
                    ' 160 mm over 20 rows is 8 mm. The loop draws only the 19 inner lines, because
                    ' the outer edges coincide with the margin frame. With 0 rows the division
                    ' yields Infinity and the loop does not run.
                    RowColDistanceMM = CSng(MarginRectF.Width / .GuidesNumberOfRows)

                    For i = 1 To Page.GuidesNumberOfRows - 1
                        Xpos = MarginRectF.X + (i * RowColDistanceMM)
                        g.DrawLine(RowColPen, Xpos, MarginRectF.Y, Xpos, MarginRectF.Y + MarginRectF.Height)
                    Next
                Case 0 'vertical guidelines: lines orientated in horizontal direction
                    ' A4 portrait with 25 mm margins: 247 mm over 20 rows is 12.35 mm.
                    RowColDistanceMM = CSng(MarginRectF.Height / .GuidesNumberOfRows)

                    For i = 1 To Page.GuidesNumberOfRows - 1
                        Ypos = MarginRectF.Y + (i * RowColDistanceMM)
                        g.DrawLine(RowColPen, MarginRectF.X, Ypos, MarginRectF.X + MarginRectF.Width, Ypos)
                    Next
            End Select
            RowColPen.Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Bestimmt anhand der CurrentUserPage, welcher iArr-Pointer zugrunde liegt. Der iArr-Pointer wird dann z. B.
    ''' für die Zuweisung der Bitmaps benötigt.
    ''' </summary>
    ''' <param name="CurrentUserPage">Seitenzählung</param>
    ''' <returns>iArrPagesPointer</returns>
    ''' <remarks></remarks>
    Public Function get_iArrPagesPointerPrint(ByVal CurrentUserPage As Integer) As Integer
        'pageCounter wird ausgewertet
        'Voraussetzung: UserPage wird definitiv überprüft durch: . checkPagenumberFromUserInput
        Return modPageFormat.get_iArrPagesPointer(CurrentUserPage)

    End Function

    ''' <summary>
    ''' Stringbuilder liest Textobjektpositionen und verwandelt sie in Stringvariablen.
    ''' Stringvariablen werden in Textarray übertragen.
    ''' </summary>
    ''' <param name="MarginString">StringBuilder for transport of stringvariables of margin objects
    ''' </param>
    ''' <param name="ObjectsString">StingBuilder for transport of stringvariables for text objects</param>
    ''' <remarks></remarks>
    Public Sub PrintstringToArrObjects(ByRef MarginString As String, ByRef ObjectsString As String)
        Dim stringHelp() As String  'Stringvariable als "buffer"
        Dim Text As String 'String, der in SB Object umgewandelt wird.
        Dim Count As Integer 'Arrayindex
        'SizeToMM
        Dim SizeToMM As SizeF
        Dim sizePixel As New Size(1, 1)
        ' The margin strings were written with SizePixelToMM in PrintPage. Here a 1 x 1 size is
        ' passed as SizeToMM.
        SizeToMM = CType(sizePixel, SizeF)
        Dim ArrCount As Integer
        Dim ArrTxt() As String
        Dim blnShift As Boolean

        Text = ""
        If MarginString <> "" Then
            Text = MarginString
        End If
        If ObjectsString <> "" Then
            Text = Text & ObjectsString
        End If

        'strHelp String, is splitted into stringhelp() array

        'stringhelp()-Array contains strings of objects
        stringHelp = Split(Text, "¬")

        'ArrCount means border of arraycount
        ArrCount = stringHelp.Length - 1

        ReDim PrintObjects(ArrCount - 1)
        ' Each record is expected to end with "¬", so the piece after the last separator is not
        ' converted.
        For Count = 0 To ArrCount - 1
            ArrTxt = Split(stringHelp(Count), "¦")

            'Convert stringbuilder of object properties to PageObjects
            blnShift = ConvertObjectStringToItems(ArrTxt, PrintObjects(Count), SizeToMM)
        Next
    End Sub

    ''' <summary>
    ''' Creates a stringbuilder and converts all selected objects to a string
    ''' to transfer it to clipboard. From clipboard it can be pasted to background
    ''' </summary>
    ''' <param name="sb">stringbuilder </param>
    ''' <param name="SizeToMM">Gets the size to convert from pixel to mm</param>
    ''' <remarks></remarks>
    Public Sub SelectedObjectsToString(ByRef sb As System.Text.StringBuilder, ByVal SizeToMM As SizeF)
        Dim i As Integer
        Dim Pointer As Integer

        ' With no objects on the current surface nothing is appended. Otherwise every entry of
        ' SelectedObjects.Pointer is used as an index into ScreenObjects(pbDrawIndex).Objects.
        If ScreenObjects(pbDrawIndex).Objects Is Nothing Then
            sb.Append("")
            Exit Sub
        End If

        For i = 0 To SelectedObjects.Pointer.Length - 1
            Pointer = SelectedObjects.Pointer(i)
            OneObjectToString(sb, ScreenObjects(pbDrawIndex).Objects(Pointer), SizeToMM)
        Next

    End Sub

End Module
