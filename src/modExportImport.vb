' Scales, shifts and appends drawing objects held in the shared SaveLoadObjects array.
' MultiplyItemsOfOneObject multiplies an object's position, rectangles, line width and the
' coordinates kept as text in Text1 (and Text2 for type 202) by one factor.
' SubtractItemsOfOneObject moves the same kinds of coordinates by a selection-frame offset. Both
' parse the text as comma-separated numbers grouped by ";" and rebuild it with the same
' separators. addImportedObjects then appends elements 1 and up of SaveLoadObjects to
' ScreenObjects(pbDrawIndex).Objects and records their new positions in SelectedObjects.Pointer.
Option Compare Text

Imports System.Runtime.InteropServices

Module modExportImport


    ''' <summary>
    ''' Scales every coordinate of SaveLoadObjects(Index) in place by MMPixel. Numbers are read with
    ''' CSng and written back by string concatenation, both using the current culture's number
    ''' format; for example, factor 2 turns Text1 "1,2;3,4" into "2,4;6,8".
    ''' </summary>
    Public Sub MultiplyItemsOfOneObject(ByVal Index As Integer, ByVal MMPixel As Single)
        Dim TmpStr As String
        Dim TmpStr2 As String
        Dim Str As String
        Dim Str2 As String
        Dim CommandoArr() As String
        Dim CommandoArr2() As String
        Dim Grad As Integer

        Dim Arr2() As String
        Dim ArrFont() As String
        Dim Grad2 As Integer

        With SaveLoadObjects(Index)

            .GlyphPosition.X = .GlyphPosition.X * MMPixel
            .GlyphPosition.Y = .GlyphPosition.Y * MMPixel

            .BlackBox.X = .BlackBox.X * MMPixel
            .BlackBox.Y = .BlackBox.Y * MMPixel
            .BlackBox.Width = .BlackBox.Width * MMPixel
            .BlackBox.Height = .BlackBox.Height * MMPixel

            .BoundingRectangle.X = .BoundingRectangle.X * MMPixel
            .BoundingRectangle.Y = .BoundingRectangle.Y * MMPixel
            .BoundingRectangle.Width = .BoundingRectangle.Width * MMPixel
            .BoundingRectangle.Height = .BoundingRectangle.Height * MMPixel


            ' Types without a branch, or with an empty one, keep their text unchanged; only the
            ' rectangles, GlyphPosition and LineWidth are scaled.
            Select Case .Type
                Case 501
                Case 100, 101
                Case 1002, 1102, 1302, 1402
                    TmpStr = ""
                    Str = ""
                    Arr2 = Split(.Text1, ";")
                    For Grad = 0 To Arr2.Length - 1
                        CommandoArr = Split(Arr2(Grad), ",")
                        ' Each ";" segment must hold at least two comma values; only the first two
                        ' are kept, so "1,2,9" with factor 2 becomes "2,4".
                        TmpStr = TmpStr & Str & CSng(CommandoArr(0)) * MMPixel & "," & CSng(CommandoArr(1)) * MMPixel
                        Str = ";"
                    Next
                    .Text1 = TmpStr

                Case 200, 201
                    TmpStr = ""
                    CommandoArr = Split(.Text1, ",")

                    ' An empty Text1 splits to a single empty field and stays empty. Otherwise the
                    ' first field is kept as it is and the next two are scaled, e.g. "a,10,20"
                    ' with 0.5 gives "a,5,10".
                    If CommandoArr(0) <> "" Then
                        TmpStr = CommandoArr(0) & "," & CSng(CommandoArr(1)) * MMPixel & "," & CSng(CommandoArr(2)) * MMPixel
                    End If
                    .Text1 = TmpStr

                Case 202
                    Arr2 = Split(.Text1, ";")
                    CommandoArr = Split(Arr2(0), ",")
                    ' Only the first two ";" segments are read; any further segments are dropped
                    ' when Text1 is rebuilt.
                    TmpStr2 = CSng(CommandoArr(0)) * MMPixel & "," & CSng(CommandoArr(1)) * MMPixel
                    CommandoArr2 = Split(Arr2(1), ",")
                    TmpStr = CSng(CommandoArr2(0)) * MMPixel & "," & CSng(CommandoArr2(1)) * MMPixel

                    .Text1 = TmpStr2 & ";" & TmpStr

                    '------- Winkeltext
                    Arr2 = Split(.Text2, ",")
                    ' Text2 follows the same layout as types 200/201: the first field is
                    ' unchanged, and the second and third are scaled.
                    .Text2 = Arr2(0) & "," & CSng(Arr2(1)) * MMPixel & "," & CSng(Arr2(2)) * MMPixel

                Case 307
                    TmpStr = ""
                    Arr2 = Split(.Text1, ";")
                    CommandoArr = Split(Arr2(0), ",")
                    TmpStr = CSng(CommandoArr(0)) * MMPixel & "," & CSng(CommandoArr(1)) * MMPixel & ";"
                    CommandoArr = Split(Arr2(1), ",")
                    TmpStr = TmpStr & CSng(CommandoArr(0)) * MMPixel & "," & CSng(CommandoArr(1)) * MMPixel
                    .Text1 = TmpStr

                Case 306
                Case 308

                Case 1202, 1502, 204
                    TmpStr = ""
                    Str = ""
                    Str2 = ""
                    Arr2 = Split(.Text1, ";")

                    For Grad = 0 To Arr2.Length - 1
                        ArrFont = Split(Arr2(Grad), ",")
                        TmpStr = TmpStr & Str
                        Str2 = ""
                        ' Values are consumed in x,y pairs, so each segment needs an even count;
                        ' an odd count makes ArrFont(Grad2 + 1) go out of range.
                        For Grad2 = 0 To ArrFont.Length - 1 Step 2
                            TmpStr = TmpStr & Str2 & CSng(ArrFont(Grad2)) * MMPixel & "," & CSng(ArrFont(Grad2 + 1)) * MMPixel
                            Str2 = ","
                        Next
                        Str = ";"
                    Next
                    .Text1 = TmpStr

                Case 500

            End Select
            ' Runs for every type, including those whose Select branch does nothing.
            .LineWidth = .LineWidth * MMPixel
        End With
    End Sub


    ''' <summary>
    ''' sollten bei anderen Ursprungskoordinaten auch immer dieselben Koordinaten verwendet werden, sollen die Punkte um die Koordinaten von hier selektierten Rechteck verschoben werden
    ''' </summary>
    ''' <param name="Index">  Selektiertes Objekt </param>
    ''' <remarks></remarks>
    Public Sub SubtractItemsOfOneObject(ByVal Index As Integer, ByVal xySelectionFrame As PointF)
        Dim Arr2() As String
        Dim ArrFont() As String
        Dim Grad As Integer
        Dim Grad2 As Integer
        Dim TmpStr As String
        Dim TmpStr2 As String
        Dim Str As String
        Dim Str2 As String
        Dim CommandoArr() As String
        Dim CommandoArr2() As String

        ' The frame's X and Y are subtracted from every x and y value below, moving the object so
        ' that the frame's corner becomes the origin.
        Dim MMPixelX As Single = xySelectionFrame.X
        Dim MMPixelY As Single = xySelectionFrame.Y

        With SaveLoadObjects(Index)

            .GlyphPosition.X -= MMPixelX
            .GlyphPosition.Y -= MMPixelY

            .BoundingRectangle.X -= MMPixelX
            .BoundingRectangle.Y -= MMPixelY

            ' For types 1 to 4 BlackBox is left alone. For every other type, its X and Y are
            ' copied from the already shifted BoundingRectangle, while its width and height stay
            ' unchanged.
            Select Case .Type
                Case 1 To 4
                Case Else
                    .BlackBox.X = .BoundingRectangle.X
                    .BlackBox.Y = .BoundingRectangle.Y
            End Select

            Select Case .Type
                Case 501
                Case 100, 101
                Case 1002, 1102, 1302, 1402
                    TmpStr = ""
                    Str = ""
                    Arr2 = Split(.Text1, ";")
                    For Grad = 0 To Arr2.Length - 1
                        CommandoArr = Split(Arr2(Grad), ",")
                        ' In VB, "-" binds tighter than "&", so each difference is computed before
                        ' concatenation; for example, "10,20" with offset (4,5) becomes "6,15".
                        TmpStr = TmpStr & Str & CSng(CommandoArr(0)) - MMPixelX & "," & CSng(CommandoArr(1)) - MMPixelY
                        Str = ";"
                    Next
                    .Text1 = TmpStr

                ' Unlike scaling, Text1 of types 200 and 201 is not shifted here.
                Case 200, 201

                Case 202
                    Arr2 = Split(.Text1, ";")
                    CommandoArr = Split(Arr2(0), ",")
                    TmpStr2 = CSng(CommandoArr(0)) - MMPixelX & "," & CSng(CommandoArr(1)) - MMPixelY
                    CommandoArr2 = Split(Arr2(1), ",")
                    TmpStr = CSng(CommandoArr2(0)) - MMPixelX & "," & CSng(CommandoArr2(1)) - MMPixelY

                    .Text1 = TmpStr2 & ";" & TmpStr

                Case 307
                    TmpStr = ""
                    Arr2 = Split(.Text1, ";")
                    CommandoArr = Split(Arr2(0), ",")
                    TmpStr = CSng(CommandoArr(0)) - MMPixelX & "," & CSng(CommandoArr(1)) - MMPixelY & ";"
                    CommandoArr = Split(Arr2(1), ",")
                    TmpStr = TmpStr & CSng(CommandoArr(0)) - MMPixelX & "," & CSng(CommandoArr(1)) - MMPixelY
                    .Text1 = TmpStr

                Case 306
                Case 308

                ' Same pair-wise walk as in MultiplyItemsOfOneObject, with subtraction instead of
                ' multiplication; the even-count requirement also applies.
                Case 1202, 1502, 204
                    TmpStr = ""
                    Str = ""
                    Arr2 = Split(.Text1, ";")

                    For Grad = 0 To Arr2.Length - 1
                        ArrFont = Split(Arr2(Grad), ",")
                        TmpStr = TmpStr & Str
                        Str2 = ""
                        For Grad2 = 0 To ArrFont.Length - 1 Step 2
                            TmpStr = TmpStr & Str2 & CSng(ArrFont(Grad2)) - MMPixelX & "," & CSng(ArrFont(Grad2 + 1)) - MMPixelY
                            Str2 = ","
                        Next
                        Str = ";"
                    Next
                    .Text1 = TmpStr

                Case 500
            End Select
        End With
    End Sub




    ''' <summary>
    ''' fügt neue Items in Objekte ein
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub addImportedObjects()
        Dim MaxIndex As Integer
        Dim NeueGrenze As Boolean = True
        ' Resets Pointer to a single element so that it lists only the objects added by this call.
        ReDim SelectedObjects.Pointer(1 - 1)

        ' Element 0 of SaveLoadObjects is not copied; a one-element array adds nothing.
        For Index As Integer = 1 To SaveLoadObjects.Length - 1
            'sichern der bisherigen Objekte in das Feld
            Select Case IsNothing(ScreenObjects(pbDrawIndex).Objects)
                ' The target array is grown by one slot, and that slot's index is stored at
                ' Pointer(Index - 1), so Pointer grows along with it.
                Case False
                    MaxIndex = ScreenObjects(pbDrawIndex).Objects.Length
                    ReDim Preserve ScreenObjects(pbDrawIndex).Objects(MaxIndex)
                    ReDim Preserve SelectedObjects.Pointer(Index - 1)
                    SelectedObjects.Pointer(Index - 1) = MaxIndex
                ' NeueGrenze is True, so this branch matches when Objects is Nothing. It creates a
                ' single slot at 0, and Pointer is not written here.
                Case NeueGrenze
                    MaxIndex = 0
                    ReDim ScreenObjects(pbDrawIndex).Objects(0)
            End Select
            ' The imported object is placed in the slot chosen above, which is the last slot of
            ' Objects.
            ScreenObjects(pbDrawIndex).Objects(MaxIndex) = SaveLoadObjects(Index)
        Next
    End Sub


End Module
