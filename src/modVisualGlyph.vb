' Holds the editor's shared state and helpers: constants, registry key names, the two drawing
' picture boxes with their bitmaps and zoom limits, and predicates that sort integer object type
' codes into ranges. Callers use the predicates to decide whether an object gets size grips, is
' rectangle based, or is a simple or complex object being created or in progress.
' setPbDrawPaperSize sizes both picture boxes and rebuilds the drawing bitmap from a page size in
' millimetres. DrawObjects then paints the page counter and each live object under the current
' ZoomFactor. isVisualGlyphActivated compares a stored registry code with one computed from the
' machine's MAC address, and Option Compare Text makes every string = comparison here ignore case.
Option Compare Text


Partial Module modVisualGlyph

    Public Const DashStyleSolid As Integer = 0
    Public Const DashStyleDot As Integer = 1
    Public Const DashStyleDash As Integer = 2
    Public Const DashStyleDashDot As Integer = 3

    Public Const GapBetweenSigns As Single = 0.1

    '   ---------- used for different purcposes. A group of Text in register sections
    Public Const vgDrag As String = "Drag"
    Public Const vgDraw As String = "Draw"
    Public Const vgGlyphFontName As String = "vgPlus01"
    Public Const DefaultFontSize As Integer = 14
    Public Const vgComputerFont As String = "CF"
    Public Const DefaultFontStyle As String = "Regular"
    Public Const DefaultFontName As String = "Arial"

    Public Glyph As structGlyph
    Public PageCounter As structPageCounter
    Public Signs As structSigns
    ''' <summary>
    ''' Columns is set to picFontSignsColMax when the field is created, so the column count exists
    ''' before any other code reads the grid.
    ''' </summary>
    Public pbFontSigns As structPbFontSigns = New structPbFontSigns With {.Columns = picFontSignsColMax}
    Public FontProperties As structFontProperties
    Public VectorGlyph() As structVectorGlyph
    Public BitmapGlyph As structBitmapGlyph
    Public BitmapImage As structBitmapImages
    Public CreateBitmapImage As structBitmapImages
    '   ---------- holds the Left PageNumber and the Pointer values
    Public PagePointerAndLeftRightPage As structPagePointer

    '   ---------- holds the Row and Col of the pbFontSigns that is being pointed at by the cursor
    Public RowColIndex01(1) As Integer    ' row and col of grid location of a sign in pbFontsigns

    '   ---------- reg keys
    Public regKeyLastFile As String = "LastFile"
    Public regKeyPageColor As String = "PageColor"
    Public regKeyUseZoomFactor As String = "UseZoomFactor"
    Public regKeyZoomFactor As String = "ZoomFactor"
    Public regKeySignSpace As String = "SignSpace"
    Public regKeyUserName As String = "UserName"
    Public GotFocusFromExternalProg As Boolean = False
    Public regKeyIdentification As String = "Identification"

    ''' <summary>
    ''' Upper bound 1 gives two elements each, indices 0 and 1; DrawObjects passes pbDrawIndex along
    ''' when it draws the page counter.
    ''' </summary>
    Public bmp(1) As structBmp
    Public pbDraw(1) As PictureBox
    Public gBmpDraw As Graphics
    Public bmpDragOver As Bitmap
    ''' <summary>
    ''' ZoomFactor starts at 1, which means no scaling; DrawObjects scales both axes by it, and the
    ''' two limits below hold 0.6 and 2.5.
    ''' </summary>
    Public ZoomFactor As Single = 1.0F
    Public ZoomFactorMin As Single = 0.6F
    Public ZoomFactorMax As Single = 2.5F

    Public Function isObjectHieroGlyph(ByVal Type As Integer) As Boolean
        Dim isHiero As Boolean = False

        ' Both ends are inclusive: 1 and 4 give True, while 0 and 5 give False.
        If (Type >= 1 And Type <= 4) Then isHiero = True
        Return isHiero

    End Function

    Public Function hasObjectSizeGripFrame1(ByVal ObjectType As Integer) As Boolean
        Dim hasSizeGrips As Boolean = False

        ' Only codes from 100 to 999 can have grips, with 204 the one exception, so 204 gives
        ' False, 205 gives True and 1000 gives False.
        If ObjectType >= 100 And ObjectType < 1000 Then
            Select Case ObjectType
                Case 204 '     ---------- No Size Grips because length of objectname1 is always the same
                Case Else
                    hasSizeGrips = True
            End Select
        End If

        Return hasSizeGrips

    End Function

    Public Function isCreateSimpleObject(ByVal ObjectType As Integer) As Boolean
        Dim isCreate As Boolean = False

        ' Uses the same 100 to 999 range as hasObjectSizeGripFrame1 but without the 204 exception,
        ' so 204 counts as a simple object yet has no size grips.
        If ObjectType >= 100 And ObjectType < 1000 Then isCreate = True

        Return isCreate

    End Function

    Public Function isComplexObjectInProgress(ByVal ObjectType As Integer) As Boolean
        Dim isInProgress As Boolean = False

        ' Each code here is one above a code that isCreateComplexObject accepts: 1000 means
        ' create, 1001 means in progress, and 1002 matches neither.
        Select Case ObjectType
            Case _
                    1001, _
                    1101, _
                    1201, _
                    1301, _
                    1401, _
                    1501

                isInProgress = True

        End Select

        Return isInProgress

    End Function

    Public Function isCreateComplexObject(ByVal ObjectType As Integer) As Boolean
        Dim isCreate As Boolean = False

        Select Case ObjectType
            Case _
                    1000, _
                    1100, _
                    1200, _
                    1300, _
                    1400, _
                    1500

                isCreate = True

        End Select

        Return isCreate

    End Function

    Public Function isHieroGlyphSelected(ByVal ObjectType As Integer) As Boolean
        Dim isSelected As Boolean = False

        Select Case ObjectType
            ' Accepts the same set as isObjectHieroGlyph, written as a case list instead of a
            ' range.
            Case 1, 2, 3, 4
                isSelected = True

        End Select

        Return isSelected

    End Function

    Public Function isVisualGlyphActivated() As Boolean
        Dim EncodedMac As String
        Dim ActivationCode As String
        Dim retVar As Boolean
        Dim macAddress As String
        Dim regKeyActivationCode As String

        Try
            retVar = False

            '   ---------- Activation ----------
            regKeyActivationCode = ReadFromRegistry("ActivationCode")

            ' An empty value ends the check early as not activated, before the MAC address is
            ' read.
            If regKeyActivationCode = "" Then
                Exit Try
            End If

            '   ---------- Convert macAddress to EncodedMac to anonymise macAddress
            macAddress = getMACAddress()
            EncodedMac = EncodeMacAddress(macAddress)

            '   ---------- Encode the EncodedMac to get the activationcode
            ActivationCode = GenerateActivationCode(EncodedMac)

            '   ---------- ActivationCode from Registry compared to computed one
            If regKeyActivationCode = ActivationCode Then retVar = True

        Catch ex As Exception
            ' A failure while reading the registry, getting the MAC address or generating the code
            ' counts as not activated and is not passed on.
            retVar = False

        End Try

        isVisualGlyphActivated = retVar

    End Function

    Public Function isObjectRectangleBased(ByVal Type As Integer) As Boolean
        Dim isRectangleBased As Boolean = False

        ' Each of the three tests can only turn the flag on: 300 to 402 and 902 to 906 inclusive,
        ' plus the single code 203. For example, 350 and 903 give True, while 403 and 907 give
        ' False.
        If Type >= 300 And Type <= 402 Then isRectangleBased = True
        If Type >= 902 And Type <= 906 Then isRectangleBased = True
        If Type = 203 Then isRectangleBased = True

        Return isRectangleBased

    End Function

    Public Sub setPbDrawPaperSize(ByVal PageSizeMM As SizeF)
        ' A zero width leaves the boxes and bitmap unchanged.
        If PageSizeMM.Width = 0 Then Exit Sub

        Dim g As Graphics
        Dim PageWidth, PageHeight As Integer

        ' Each axis is converted with its own SizeMMToPixel factor and rounded by CInt; with a
        ' factor of 4, a 210 mm width becomes 840 pixels.
        PageWidth = CInt(PageSizeMM.Width * SizeMMToPixel.Width)
        PageHeight = CInt(PageSizeMM.Height * SizeMMToPixel.Height)

        With pbDraw(0)
            .Width = PageWidth
            .Height = PageHeight
        End With
        ' Both picture boxes get the same size as each other.
        With pbDraw(1)
            .Width = PageWidth
            .Height = PageHeight
        End With

        ' The drawing bitmap is replaced by a new premultiplied 32-bit ARGB bitmap filled with the
        ' page color, and its Graphics is disposed right after the clear.
        bmpDraw = New Bitmap(PageWidth, PageHeight, Imaging.PixelFormat.Format32bppPArgb)
        g = Graphics.FromImage(bmpDraw)
        g.PageUnit = GraphicsUnit.Pixel
        g.Clear(Page.Color)
        g.Dispose()

    End Sub

    '   ----------------- draws screen or clipboard objects
    Public Sub DrawObjects(ByVal g As Graphics, ByRef Objects() As structObjects, ByVal DrawToClipboard As Boolean)
        Dim gs As Drawing2D.GraphicsState
        Dim UBoundObjects As Integer
        Dim icount As Integer
        Dim ex As Exception

        '   ---------- Draw PageCounter to screen
        If DrawToClipboard = False Then
            ' The page counter goes only to the screen, and only when its State is 0; the Save,
            ' ScaleTransform and Restore steps keep its zoom from carrying into the object loop.
            If PageCounter.State = 0 Then
                gs = g.Save()
                g.ScaleTransform(ZoomFactor, ZoomFactor)
                DrawPageCounterToScreen(g, pbDrawIndex)
                g.ResetTransform()
                g.Restore(gs)

            End If
        End If

        ' With no objects array, only the page counter is drawn.
        If Objects Is Nothing Then Exit Sub

        ' Text and line antialiasing follow the two Options flags and apply to every object drawn
        ' after this point.
        If Options.SmoothGlyphs = False Then
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault

        ElseIf Options.SmoothGlyphs = True Then
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        End If

        If Options.SmoothLines = False Then
            g.SmoothingMode = Drawing2D.SmoothingMode.Default

        ElseIf Options.SmoothLines = True Then
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        End If

        UBoundObjects = Objects.Length - 1
        For icount = 0 To UBoundObjects
            Try
                With Objects(icount)
                    If .State = 0 Then
                        '                       ---------- dont draw a placeholder
                        If .Type <> Nothing Then
                            ' Each object gets its own saved state and zoom scale, so a transform
                            ' left by DrawOneObject does not reach the next object.
                            gs = g.Save()
                            g.ScaleTransform(ZoomFactor, ZoomFactor)
                            DrawOneObject(g, Objects(icount), "Screen")
                            g.ResetTransform()
                            g.Restore(gs)

                        End If
                    End If
                End With

            Catch ex
                With Objects(icount)
                    ' If an object under 5 in width or height throws, it is marked State -1 and
                    ' Type -1, so later passes skip it and this pass moves on. A larger object
                    ' that throws gets an error rectangle over its bounds and ends the loop, so
                    ' the objects after it stay undrawn.
                    If .BoundingRectangle.Width < 5 Or .BoundingRectangle.Height < 5 Then
                        g.ResetTransform()
                        g.Restore(gs)
                        .State = -1
                        .Type = -1
                        Exit Try

                    Else
                        DrawErrorRectangle(g, .BoundingRectangle)
                        Exit For

                    End If
                End With
            End Try
        Next

    End Sub

    '   ---------- to display Page Guides which the user has entered in the GuideBoxes
    Private Function PrintGuides(ByVal Type As Short) As Boolean
        Dim PrintIt As Boolean = True ' standard

        ' While printing, codes 900 to 906 return False; in every other case the result is True.
        If PrintInProgress = True Then
            If Type >= 900 And Type <= 906 Then PrintIt = False

        End If

        Return PrintIt

    End Function

End Module
