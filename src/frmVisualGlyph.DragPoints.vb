Option Compare Text

Imports System.IO.File
Imports System.Math
Imports System.Drawing.Drawing2D


Partial Public Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

    'Returns an integer indicating the kind of MoveableObject the Mouse is on
    Private Function isMouseOnDragObject(ByVal e_x As Single, ByVal e_y As Single) As Integer
        Dim tmpRect As RectangleF
        Dim tmpInteger As Integer
        Dim GripWidth As Integer
        Dim i As Integer

        'select nothing
        tmpInteger = -1

        'try to select RotationObject
        If DragObjects(pbDrawIndex).Objects(0).Rectangle.Contains(e_x, e_y) Then
            tmpInteger = 0
            Return tmpInteger
        End If

        'try to select MoverObjects
        If (DragObjects(pbDrawIndex).Objects(2).State = 0) Then
            If DragObjects(pbDrawIndex).Objects(2).Rectangle.Contains(e_x, e_y) Then
                tmpInteger = 2
                Return tmpInteger
            End If
        End If
        If (DragObjects(pbDrawIndex).Objects(3).State = 0) Then
            If DragObjects(pbDrawIndex).Objects(3).Rectangle.Contains(e_x, e_y) Then
                tmpInteger = 3
                Return tmpInteger
            End If
        End If

        If (DragObjects(pbDrawIndex).Objects(4).State = 0) Then
            If DragObjects(pbDrawIndex).Objects(4).Rectangle.Contains(e_x, e_y) Then
                tmpInteger = 4
                Return tmpInteger
            End If
        End If
        If (DragObjects(pbDrawIndex).Objects(5).State = 0) Then
            If DragObjects(pbDrawIndex).Objects(5).Rectangle.Contains(e_x, e_y) Then
                tmpInteger = 5
                Return tmpInteger
            End If
        End If

        'try to select polygon AnchorPoints (GripObjects)
        GripWidth = SizeGripWidth / ZoomFactor
        If (DragObjects(pbDrawIndex).Objects(6).State = 0) Then
            If DragObjects(pbDrawIndex).AnchorPoints IsNot Nothing Then
                For i = 0 To DragObjects(pbDrawIndex).AnchorPoints.Length - 1
                    tmpRect.X = DragObjects(pbDrawIndex).AnchorPoints(i).X - (GripWidth / 2)
                    tmpRect.Y = DragObjects(pbDrawIndex).AnchorPoints(i).Y - (GripWidth / 2)
                    tmpRect.Width = GripWidth
                    tmpRect.Height = GripWidth
                    If tmpRect.Contains(e_x, e_y) Then
                        tmpInteger = 6
                        Return tmpInteger
                    End If
                Next
            End If
        End If
        'try to select BezierDragpoints (GripObjects)
        If (DragObjects(pbDrawIndex).Objects(7).State = 0) Then
            If DragObjects(pbDrawIndex).TwoBezierDragPoints IsNot Nothing Then
                For i = 0 To 1
                    tmpRect.X = DragObjects(pbDrawIndex).TwoBezierDragPoints(i).X - (GripWidth / 2)
                    tmpRect.Y = DragObjects(pbDrawIndex).TwoBezierDragPoints(i).Y - (GripWidth / 2)
                    tmpRect.Width = GripWidth
                    tmpRect.Height = GripWidth
                    If tmpRect.Contains(e_x, e_y) Then
                        tmpInteger = 7
                        Return tmpInteger
                    End If
                Next
            End If
        End If
        If (DragObjects(pbDrawIndex).Objects(1).State = 0) Then
            'try to select SizerObject
            tmpRect = DragObjects(pbDrawIndex).Objects(1).Rectangle
            ' RectangleF.Contains is never true for a negative width or height, which the sizer
            ' rectangle gets when it is dragged up or left. So it is turned into an equivalent
            ' positive rectangle first: X = 100 and Width = -20 become X = 80 and Width = 20,
            ' covering 80 to 100.
            If (tmpRect.Width < 0) Then
                tmpRect.Width = -tmpRect.Width
                tmpRect.X = tmpRect.X - tmpRect.Width
            End If
            If (tmpRect.Height < 0) Then
                tmpRect.Height = -tmpRect.Height
                tmpRect.Y = tmpRect.Y - tmpRect.Height
            End If
            If tmpRect.Contains(e_x, e_y) Then
                tmpInteger = 1
            End If
        End If

        ' -1 means no handle is under the mouse.
        Return tmpInteger
    End Function

    'Returns True if the MouseCursor is on the first or last Polygon-DragPoint of the selected object
    Private Function isMouseOnFirstOrLastPolygonDragPoint(ByVal e_x As Single, ByVal e_y As Single) As Boolean

        'check, if the currently selected object is one of the following objects
        Dim i As Integer
        Dim index As Integer
        Dim tmpArr As String()
        Dim tmpArr2 As String()
        Dim tmpRectF As RectangleF
        Dim tmpRes As Boolean = False 'initialize tmpRes

        If SelectedObjects.Pointer Is Nothing OrElse SelectedObjects.Pointer(0) = -1 Then
            'if no object is selected no first or last polygon drag point can be found
            Exit Function
        Else
            index = SelectedObjects.Pointer(0)
            'Get the Text1 of the current object and split it
            i = 0 'initialize helper variable for first or last point in tmpArr2
            Dim Text1 As String = ScreenObjects(pbDrawIndex).Objects(index).Text1
            If Text1 = "" Then
                'Text1 is empty -> should never happen
                Exit Function
            Else
                'get the text1 sections
                tmpArr = Text1.Split(";")
                ' A single section means the object has no polygon segments. Exit Function then
                ' returns False, the default of a Boolean function.
                If (tmpArr.Length = 1) Then
                    'object is not a polygon -> not interested
                    Exit Function
                End If

                ' index is reused here as the field position inside the chosen segment. Types
                ' 1301, 1401 and 1501 use the first segment, 1001 and 1101 the last segment, both
                ' at fields 0 and 1. Type 1201 uses fields 6 and 7 of the last segment, its end
                ' point.
                Select Case ScreenObjects(pbDrawIndex).Objects(index).Type
                    Case 1301, 1401, 1501
                        'first point of a polygon(With multiple objects)
                        i = 0
                        index = 0

                    Case 1001, 1101
                        'first point of closed polygonsSquare or LiBaRound
                        i = tmpArr.Length - 1
                        index = 0

                    Case 1201
                        'last point of the open polygon
                        i = tmpArr.Length - 1
                        index = 6
                    Case Else
                        Exit Function
                End Select
                tmpArr2 = tmpArr(i).Split(",")

                'Calculate the size and the points of the gripObject
                tmpRectF.X = CSng(tmpArr2(index)) - SizeGripWidth / 2
                tmpRectF.Y = CSng(tmpArr2(index + 1)) - SizeGripWidth / 2
                tmpRectF.Width = SizeGripWidth
                tmpRectF.Height = SizeGripWidth

                'Check if MousePointer is on gripObject
                If tmpRectF.Contains(e_x, e_y) Then
                    tmpRes = True
                Else
                    Exit Function
                End If
            End If
        End If

        Return tmpRes
    End Function

    'Show the BezierDragPoints belonging to the selected Bezier object
    Private Sub ShowBezierDragPoints()
        Dim tmpArr As String()
        Dim tmpArr2 As String()
        Dim i As Integer
        Dim Index As Integer

        'index of the selected object
        Index = SelectedObjects.Pointer(0)

        '''Anchorpoints
        tmpArr = ScreenObjects(pbDrawIndex).Objects(Index).Text1.Split(";")
        ' One anchor point per ";" segment, taken from fields 0 and 1. Only the first segment
        ' supplies the two control points, from fields 2 to 5.
        ReDim DragObjects(pbDrawIndex).AnchorPoints(tmpArr.Length - 1)
        For i = 0 To tmpArr.Length - 1
            tmpArr2 = tmpArr(i).Split(",")
            With DragObjects(pbDrawIndex).AnchorPoints(i)
                .X = tmpArr2(0)
                .Y = tmpArr2(1)
            End With
            If (i = 0) Then
                ReDim DragObjects(pbDrawIndex).TwoBezierDragPoints(1)
                DragObjects(pbDrawIndex).TwoBezierDragPoints(0).X = CSng(tmpArr2(2))
                DragObjects(pbDrawIndex).TwoBezierDragPoints(0).Y = CSng(tmpArr2(3))
                DragObjects(pbDrawIndex).TwoBezierDragPoints(1).X = CSng(tmpArr2(4))
                DragObjects(pbDrawIndex).TwoBezierDragPoints(1).Y = CSng(tmpArr2(5))
                ' Pointers start at 0, so the first control point and the first anchor are the
                ' active ones.
                DragObjects(pbDrawIndex).TwoBezierDragPointsPointer = 0
            End If
        Next
        DragObjects(pbDrawIndex).AnchorPointsPointer = 0
    End Sub

    Private Sub ShowBezierDragPoints(ByVal SelectedObjectPointer As Integer, ByVal Text1 As String)
        Dim tmpArr As String()
        Dim tmpUseRect As RectangleF
        Try

            ' The Text1 argument is overwritten here with the stored text of the object. A single
            ' segment is expected, with the start point at fields 0 and 1 and the end point at
            ' fields 6 and 7.
            Text1 = ScreenObjects(pbDrawIndex).Objects(SelectedObjectPointer).Text1
            tmpArr = Text1.Split(",")
            ReDim DragObjects(pbDrawIndex).AnchorPoints(1)
            DragObjects(pbDrawIndex).AnchorPoints(0).X = tmpArr(0)
            DragObjects(pbDrawIndex).AnchorPoints(0).Y = tmpArr(1)
            DragObjects(pbDrawIndex).AnchorPoints(1).X = tmpArr(6)
            DragObjects(pbDrawIndex).AnchorPoints(1).Y = tmpArr(7)

            Text1 = calculateTwoBezierDragpoints(Text1)
            setTwoBezierDragPoints(0, Text1)
            DragObjects(pbDrawIndex).AnchorPointsPointer = 0

            tmpUseRect = New RectangleF(CSng(tmpArr(0)), CSng(tmpArr(1)), CSng(tmpArr(6)) - CSng(tmpArr(0)), CSng(tmpArr(7)) - CSng(tmpArr(1)))

        Catch ex As Exception
        End Try
    End Sub

    'show the Curve AnchorPoints
    Private Sub ShowCurveDragPoints()
        Dim tmpArr As String()
        Dim tmpArr2 As String()
        Dim i As Integer
        Dim Index As Integer

        'index of the selected object
        Index = SelectedObjects.Pointer(0)

        tmpArr = ScreenObjects(pbDrawIndex).Objects(Index).Text1.Split(";")
        ReDim DragObjects(pbDrawIndex).AnchorPoints(tmpArr.Length - 1)
        For i = 0 To tmpArr.Length - 1
            tmpArr2 = tmpArr(i).Split(",")
            With DragObjects(pbDrawIndex).AnchorPoints(i)
                .X = tmpArr2(0)
                .Y = tmpArr2(1)
            End With
        Next
        DragObjects(pbDrawIndex).AnchorPointsPointer = 0
    End Sub

    'show (calculate) the OpenBezier AnchorPoints
    Private Sub ShowOpenBezierDragPoints()
        Dim tmpArr As String()
        Dim tmpArr2 As String()
        Dim i As Integer
        Dim Index As Integer


        'index of the selected object
        Index = SelectedObjects.Pointer(0)

        'Create helper points
        tmpArr = ScreenObjects(pbDrawIndex).Objects(Index).Text1.Split(";")
        ReDim DragObjects(pbDrawIndex).AnchorPoints(tmpArr.Length - 1)
        For i = 0 To tmpArr.Length - 1
            tmpArr2 = tmpArr(i).Split(",")
            With DragObjects(pbDrawIndex).AnchorPoints(i)
                .X = tmpArr2(0)
                .Y = tmpArr2(1)
            End With
        Next

        'Create the real points
        ReDim Preserve DragObjects(pbDrawIndex).AnchorPoints(tmpArr.Length)
        tmpArr2 = tmpArr(tmpArr.Length - 1).Split(",")
        With DragObjects(pbDrawIndex).AnchorPoints(tmpArr.Length)
            .X = tmpArr2(6)
            .Y = tmpArr2(7)
        End With

        DragObjects(pbDrawIndex).AnchorPointsPointer = 0

        '''Twobezier dragpoints
        DragObjects(pbDrawIndex).TwoBezierDragPointsPointer = 0
        tmpArr2 = tmpArr(0).Split(",")
        ReDim DragObjects(pbDrawIndex).TwoBezierDragPoints(1)
        DragObjects(pbDrawIndex).TwoBezierDragPoints(0).X = CSng(tmpArr2(2))
        DragObjects(pbDrawIndex).TwoBezierDragPoints(0).Y = CSng(tmpArr2(3))
        DragObjects(pbDrawIndex).TwoBezierDragPoints(1).X = CSng(tmpArr2(4))
        DragObjects(pbDrawIndex).TwoBezierDragPoints(1).Y = CSng(tmpArr2(5))
    End Sub

    'Set the AnchorPointsPointer to the polygon drag point under the mouse
    Private Sub SetPolygonDragPoint(ByVal e_x As Single, ByVal e_y As Single)
        Dim tmpArr As String()
        Dim tmpArr2 As String()
        Dim i As Integer
        Dim tmpRectF As RectangleF
        Dim Index As Integer

        'index of the selected object 
        Index = SelectedObjects.Pointer(0)

        tmpArr = ScreenObjects(pbDrawIndex).Objects(Index).Text1.Split(";")

        'first check if it the last point of the openbezier object -> this object is special
        If ScreenObjects(pbDrawIndex).Objects(Index).Type = 1202 Or ScreenObjects(pbDrawIndex).Objects(Index).Type = 204 Then
            tmpArr2 = tmpArr(tmpArr.Length - 1).Split(",")
            tmpRectF.X = CSng(tmpArr2(6)) - (SizeGripWidth / 2)
            tmpRectF.Y = CSng(tmpArr2(7)) - (SizeGripWidth / 2)
            tmpRectF.Width = SizeGripWidth
            tmpRectF.Height = SizeGripWidth
            If tmpRectF.Contains(e_x, e_y) Then
                DragObjects(pbDrawIndex).AnchorPointsPointer = tmpArr.Length
                Exit Sub
            End If
        End If
        ' If no grip contains the mouse, AnchorPointsPointer is left unchanged.
        For i = 0 To tmpArr.Length - 1
            tmpArr2 = tmpArr(i).Split(",")
            tmpRectF.X = CSng(tmpArr2(0)) - (SizeGripWidth / 2)
            tmpRectF.Y = CSng(tmpArr2(1)) - (SizeGripWidth / 2)
            tmpRectF.Width = SizeGripWidth
            tmpRectF.Height = SizeGripWidth
            If tmpRectF.Contains(e_x, e_y) Then
                DragObjects(pbDrawIndex).AnchorPointsPointer = i
                Exit Sub
            End If
        Next
    End Sub

    'Returns 6 and sets DragObject.AnchorPointsPointer if the mouse is on a polygon drag point
    'Returns -1 otherwise
    Private Function isMouseOnPolygonDragPoint(ByVal e_x As Integer, ByVal e_y As Integer) As Integer
        Dim tmpArr As String()
        Dim tmpArr2 As String()
        Dim i As Integer
        Dim tmpInteger As Integer
        Dim tmpRect As RectangleF
        Dim Index As Integer
        Dim Text1 As String

        'force tmpInteger to -1; -1 means: no AnchorPoint was selected
        tmpInteger = -1

        ' Hit testing reads the coordinates from the object's stored Text1, not from the
        ' AnchorPoints array. The array only has to exist.
        If (DragObjects(pbDrawIndex).AnchorPoints IsNot Nothing) Then
            Index = SelectedObjects.Pointer(0)
            Text1 = ScreenObjects(pbDrawIndex).Objects(Index).Text1
            tmpArr = Text1.Split(";")
            'index over all AnchorPoints
            For i = 0 To tmpArr.Length - 1
                tmpArr2 = tmpArr(i).Split(",")
                tmpRect.X = CSng(tmpArr2(0)) - (SizeGripWidth / 2)
                tmpRect.Y = CSng(tmpArr2(1)) - (SizeGripWidth / 2)
                tmpRect.Width = SizeGripWidth
                tmpRect.Height = SizeGripWidth

                'set DragObjects(pbDrawIndex).AnchorPointsPointer to the selected AnchorPoint
                If tmpRect.Contains(e_x, e_y) Then
                    ' Only the first anchor hit is taken. If nothing is hit, AnchorPointsPointer
                    ' keeps its previous value.
                    DragObjects(pbDrawIndex).AnchorPointsPointer = i
                    tmpInteger = 6
                    Exit For
                End If
            Next
        End If

        Return tmpInteger
    End Function

    'function to deactivate all dragObjects
    Public Sub DeactivateDragObjects()
        ' This keeps the anchor points, the Objects 6 and 7 states and AnchorPointsPointer. Use
        ' DeactivateAllDragObjects to clear those as well.
        With DragObjects(pbDrawIndex)
            'deactivate the sizer
            .Objects(1).State = -1
            ' State -1 makes isMouseOnDragObject skip these handles, because it only tests handles
            ' whose State is 0.
            .Objects(2).State = -1
            .Objects(3).State = -1
            .TwoBezierDragPointsPointer = -1
            ' With no control points, isMouseOnTwoBezierDragPoints and the Bezier test in
            ' isMouseOnDragObject find nothing.
            .TwoBezierDragPoints = Nothing

            'this is important to reset the alignment settings
            resetGlyphProperties()
        End With
    End Sub

    'function to deactivate all dragObjects
    Public Sub DeactivateAllDragObjects()
        With DragObjects(pbDrawIndex)
            'deactivate the sizer
            .Objects(1).State = -1
            .Objects(2).State = -1
            .Objects(3).State = -1
            .TwoBezierDragPointsPointer = -1
            .Objects(7).State = -1
            .Objects(6).State = -1
            .TwoBezierDragPoints = Nothing
            .AnchorPointsPointer = -1
            ' Clearing AnchorPoints makes isMouseOnPolygonDragPoint return -1 until the points are
            ' rebuilt.
            .AnchorPoints = Nothing

            'this is important to reset the alignment settings
            resetGlyphProperties()
        End With
    End Sub

    'Set the Pointer to the selected TwoBezierDragPoint
    Private Sub resetTwoBezierDragPoints(ByVal e_x As Single, ByVal e_y As Single)
        Dim i As Integer
        Dim tmpRect As RectangleF
        ' TwoBezierDragPoints must hold two points before this is called, because there is no
        ' Nothing check here. If no grip is hit, the pointer is left unchanged.
        For i = 0 To 1
            'set pointer to the selected twobezierdragpoint
            tmpRect.X = DragObjects(pbDrawIndex).TwoBezierDragPoints(i).X - SizeGripWidth / 2
            tmpRect.Y = DragObjects(pbDrawIndex).TwoBezierDragPoints(i).Y - SizeGripWidth / 2
            tmpRect.Width = SizeGripWidth
            tmpRect.Height = SizeGripWidth
            If tmpRect.Contains(e_x, e_y) Then
                DragObjects(pbDrawIndex).TwoBezierDragPointsPointer = i
                Exit Sub
            End If
        Next
    End Sub

    'Reset Currently selected object and update screen
    'Two options: SelectedObject is set or not
    Private Sub ResetCurrentObject()
        'Exit routine if SelectedObjects.newObjectType is reset already
        If (SelectedObjects.newObjectType = -1) Then Exit Sub

        'Reset SelectedObjects.newObjectType (internal) and ScreenObjects(pbDrawIndex).iCurrentObject (external)
        SelectedObjects.newObjectType = -1
        SelectedObjects.Pointer(0) = -1
        DeactivateAllDragObjects()
        ScreenObjects(pbDrawIndex).iCurrentObject = -1


        ' Invalidate only queues a repaint, so the handles disappear on the next paint.
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    'Reset Currently selected object and update screen
    Private Sub ResetCurrentObject1()

        'Reset SelectedObjects.newObjectType (internal) and ScreenObjects(pbDrawIndex).iCurrentObject (external)
        SelectedObjects.newObjectType = -1
        SelectedObjects.Pointer(0) = -1
        DeactivateAllDragObjects()
        ScreenObjects(pbDrawIndex).iCurrentObject = -1

        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    'Returns 7 and sets the pointer to the two bezier drag point the mouse was clicked on
    'Returns -1 otherwise
    Private Function isMouseOnTwoBezierDragPoints(ByVal e_x As Integer, ByVal e_y As Integer) As Integer
        Dim i As Integer
        Dim tmpInteger As Integer
        Dim tmpRect As RectangleF

        '-1 means: no TwoBezierDragPoint was selected
        tmpInteger = -1

        If Not (DragObjects(pbDrawIndex).TwoBezierDragPoints Is Nothing) Then
            'make a small rectangle around each drag point
            For i = 0 To 1
                tmpRect.X = DragObjects(pbDrawIndex).TwoBezierDragPoints(i).X - (SizeGripWidth / 2)
                tmpRect.Y = DragObjects(pbDrawIndex).TwoBezierDragPoints(i).Y - (SizeGripWidth / 2)
                tmpRect.Width = SizeGripWidth
                tmpRect.Height = SizeGripWidth
                'check wether the mouse is on a dragpoint
                If tmpRect.Contains(e_x, e_y) Then
                    ' The first of the two control points that contains the mouse wins when they
                    ' overlap.
                    DragObjects(pbDrawIndex).TwoBezierDragPointsPointer = i
                    tmpInteger = 7
                    Exit For
                End If
            Next
        End If
        Return tmpInteger
    End Function

    'Handles Print Event
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Dim CurrentPageNoOneMode As Integer
        Dim PageNumber As Integer
        Dim i As Integer
        Dim DocumentName As String
        Dim PaperSizeName As String = ""
        Dim PaperOrientation As String = ""
        Dim SelectedPaperSize As Printing.PaperSize
        Dim PaperSizeFound As Boolean

        hideFrmHieroglyphs()

        'setup Printer
        frmPrint.ShowDialog()

        'abort Printing or closing frmPrint?
        If frmPrint.Cancel Then
            'Close form
            frmPrint.Dispose()
            showFrmHieroglyphs()
            tbInputGlyphFoot.Focus()
            Exit Sub
        End If

        'Print data from the userform to the pages-array
        'check if the first or second page is visible right now
        CurrentPageNoOneMode = getTypeOfCurrentPage(iArrPagesPointer)
        If (CurrentPageNoOneMode = 0) OrElse _
           (CurrentPageNoOneMode = vgSecondPage) Then
            'print objects of the first page from screen to the pages array
            If (PrinterProperties.Range = vgPrintRange.All) Then
                'If the option print all pages is selected, the data page should be the current page
                showFrmHieroglyphs()
                frmPrint.Dispose()
                tbInputGlyphFoot.Focus()
                Exit Sub
            Else
                'print objects of the first page from screen to the pages array
                ObjectsToFirstPageString(iArrPagesPointer)
            End If
        Else
            'objects of the second page from screen to the pages array
            If CurrentPageNoOneMode = vgDataPage Then
                Select Case PrinterProperties.Range
                    ' The data for all pages is already on the hidden first page, so nothing needs
                    ' to be copied here.
                    Case vgPrintRange.All
                        'print all pages if the glyph data input page is visible
                        'data only existing on the hidden first page
                        '(already done when the fromat or margins where changed)
                    Case Else
                        'print the current page if the glyph data input page is visible
                        ObjectsToPageString()
                End Select
            End If
        End If

        'Get the information from the frmPrint form used in this routine frmVisualGlyph
        pDoc.PrinterSettings.PrinterName = PrinterProperties.PrinterName
        Select Case PrinterProperties.Duplex
            Case False
                pDoc.PrinterSettings.Duplex = Printing.Duplex.Simplex
            Case True
                ' A duplex request on a printer that cannot duplex falls back to simplex after the
                ' message, and printing still goes ahead.
                If Not pDoc.PrinterSettings.CanDuplex Then
                    GeneralMessage("E02.08.01", "Duplex not available (Printer: " & PrinterProperties.PrinterName & ")")
                    pDoc.PrinterSettings.Duplex = Printing.Duplex.Simplex
                Else
                    ' The mirror option picks horizontal instead of vertical double-sided
                    ' printing.
                    Select Case PrinterProperties.DuplexMirror
                        Case False
                            pDoc.PrinterSettings.Duplex = Printing.Duplex.Vertical
                        Case True
                            pDoc.PrinterSettings.Duplex = Printing.Duplex.Horizontal
                    End Select
                End If
        End Select

        'find the paper size from the page format dialog
        Select Case Page.Format
            Case "A4"
                PaperSizeName = "A4"
                PaperOrientation = "Normal"
            Case "A4Landscape"
                PaperSizeName = "A4"
                PaperOrientation = "Landscape"
            Case "Letter"
                PaperSizeName = "Letter"
                PaperOrientation = "Normal"
            Case "LetterLandscape"
                PaperSizeName = "Letter"
                PaperOrientation = "Landscape"
        End Select
        PaperSizeFound = False
        For Each SelectedPaperSize In pDoc.PrinterSettings.PaperSizes
            ' Option Compare Text makes this comparison ignore case. The loop does not stop at a
            ' match, so the last entry of that PaperKind in the printer's list is the one kept.
            ' Under Mono (CUPS) A4 comes as Kind Custom with the name "A4".
            If (SelectedPaperSize.Kind.ToString = PaperSizeName) OrElse (SelectedPaperSize.PaperName = PaperSizeName) Then
                pDoc.DefaultPageSettings.PaperSize = SelectedPaperSize
                PaperSizeFound = True
            End If
        Next
        ' With no matching paper size nothing is printed, and the hieroglyph form is shown again
        ' before leaving.
        If (Not PaperSizeFound) Then
            GeneralMessage("E02.08.02", "Papersize <" & PaperSizeName & "> not defined (Printer: " & PrinterProperties.PrinterName & ")")

            'Open frmHieroglyphs and restore the focus on tbInputGlyphFoot
            showFrmHieroglyphs()
            tbInputGlyphFoot.Focus()
            Exit Sub
        End If

        ' Orientation is set apart from the paper size, because the PaperKind names carry no
        ' orientation.
        Select Case PaperOrientation
            Case "Normal"
                pDoc.DefaultPageSettings.Landscape = False
            Case "Landscape"
                pDoc.DefaultPageSettings.Landscape = True
        End Select

        DocumentName = PrinterProperties.DocumentName
        PageNumber = iArrPagesPointer

        'set dpi
        pDoc.DefaultPageSettings.PrinterResolution = pDoc.PrinterSettings.PrinterResolutions(PrinterProperties.Resolution)

        'start printing procedure
        For i = 1 To PrinterProperties.NumberOfCopies
            'reset current page in the pages array
            iArrPagesPointer = PageNumber

            ' The copy number is appended to the document name, so "Glyphs" gives "Glyphs1",
            ' "Glyphs2" and so on.
            pDoc.DocumentName = DocumentName & i

            pDoc.Print()
            ' This keeps the printer settings in step with the page the copy started from.
            PrinterProperties.iArrPagesPointer = PrinterProperties.FromPagePointer
        Next

        'Open frmHieroglyphs and restore the focus on tbInputGlyphFoot
        showFrmHieroglyphs()
        frmPrint.Dispose()
        tbInputGlyphFoot.Focus()
    End Sub
End Class
