' Lays out a group of one to three glyph signs for three vertical writing modes: an unrotated
' right-to-left layout, a layout rotated by 90 degrees, and a mirrored rotated layout. Each public
' function picks a grouping from Signs.Delimiters, where "+" puts signs side by side and "/"
' stacks them. It creates the screen objects through AddNewHieroglyph, then moves their
' GlyphPosition inside ScreenObjects(pbDrawIndex) using the sizes in Signs.BlackBox.
' Signs.maxWidth, and in the unrotated mode Signs.maxHeight, are written back as shared state. The
' rotated modes only read Signs.maxHeight, so it must already hold the group height. A delimiter
' string with no matching case is reported through GeneralMessage and the function returns False.
Option Compare Text

Partial Module modVisualGlyph

    ''' <summary>
    ''' Returns True once the signs of the current group are placed and False for an unsupported
    ''' delimiter string. Each placed sign's X is moved left by the group width less its own width,
    ''' so later signs sit leftwards of the first one.
    ''' </summary>
    Public Function WriteVerticalRightLeft() As Boolean
        Dim GapBetwSigns As Single
        Dim maxplus As Single
        Dim maxminus As Single
        Dim maxWidthplus As Single
        Dim maxWidthminus As Single

        ' Receives the ScreenObjects indices of the new glyphs from AddNewHieroglyph, with
        ' NewGlyph(i) belonging to Signs.BlackBox(i); four slots, of which at most three are
        ' filled here.
        Dim NewGlyph(3) As Integer
        Select Case Signs.Delimiters
            Case ""     '/////////////////// only one sign in vertical
                AddNewHieroglyph(NewGlyph, 0)
                With ScreenObjects(pbDrawIndex)
                    ' Centres the single sign in the existing group width: with maxWidth 40 and a
                    ' sign width of 10, X moves by -20 + 5 = -15.
                    .Objects(NewGlyph(0)).GlyphPosition.X = _
                        (.Objects(NewGlyph(0)).GlyphPosition.X - Signs.maxWidth / 2) + Signs.BlackBox(0).Width / 2
                End With
            Case "/"
                GeneralMessage("E03.01.01", "Invalid </> for this writing direction")
                Return False
            Case "+"    '/////////////////// two signs in vertikal
                ' The taller of the two side-by-side signs becomes the group height, which both
                ' signs are aligned against below.
                Signs.maxHeight = Signs.BlackBox(0).Height
                If Signs.maxHeight < Signs.BlackBox(1).Height Then Signs.maxHeight = Signs.BlackBox(1).Height
                AddNewHieroglyph(NewGlyph, 1)
                ' Side-by-side signs need the sum of their widths.
                maxWidthplus = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width
                maxWidthplus = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width
                ' When the pair is wider than the current group, maxWidth grows and both glyphs
                ' move by half the excess so the group stays centred. Example: maxWidth 30 and
                ' widths 20 + 25 = 45 give a shift of 7.5.
                If maxWidthplus > Signs.maxWidth Then
                    Dim shift As Single = (maxWidthplus - Signs.maxWidth) / 2
                    Signs.maxWidth = maxWidthplus
                    With ScreenObjects(pbDrawIndex)
                        .Objects(NewGlyph(0)).GlyphPosition.X = .Objects(NewGlyph(0)).GlyphPosition.X + shift
                        .Objects(NewGlyph(1)).GlyphPosition.X = .Objects(NewGlyph(1)).GlyphPosition.X + shift
                    End With
                End If
                '    '******************************************* correct yshift of minus
                With ScreenObjects(pbDrawIndex)
                    ' Offsets sign 0 by the group height less its own height, so a shorter sign
                    ' lines up with the far edge of the taller one.
                    .Objects(NewGlyph(0)).GlyphPosition.Y = .Objects(NewGlyph(0)).GlyphPosition.Y + Signs.maxHeight - Signs.BlackBox(0).Height
                    ' Moves sign 1 left by the group width less its own width, so it ends at the
                    ' opposite side from sign 0; its Y is aligned like sign 0's.
                    .Objects(NewGlyph(1)).GlyphPosition.X = (.Objects(NewGlyph(1)).GlyphPosition.X - Signs.maxWidth) + Signs.BlackBox(1).Width
                    .Objects(NewGlyph(1)).GlyphPosition.Y = (.Objects(NewGlyph(1)).GlyphPosition.Y + Signs.maxHeight) - Signs.BlackBox(1).Height
                End With
            Case "/+"   '/////////////////// three signs in vertikal
                ' Signs 0 and 1 are stacked, so their heights add, plus a gap proportional to that
                ' sum through the module factor GapBetweenSigns.
                maxplus = Signs.BlackBox(0).Height + Signs.BlackBox(1).Height
                GapBetwSigns = maxplus * modVisualGlyph.GapBetweenSigns
                maxplus = maxplus + GapBetwSigns
                If Signs.BlackBox(2).Height > maxplus Then
                    Signs.maxHeight = Signs.BlackBox(2).Height
                Else
                    Signs.maxHeight = maxplus
                End If
                maxWidthminus = Signs.BlackBox(0).Width
                ' Keeps the wider of the two stacked signs as the width of their column.
                If Signs.BlackBox(0).Width > Signs.BlackBox(1).Width Then
                    maxWidthminus = Signs.BlackBox(0).Width
                Else
                    maxWidthminus = Signs.BlackBox(1).Width
                End If

                AddNewHieroglyph(NewGlyph, 2)
                ' Total width is the stacked column (its wider sign) beside sign 2.
                If Signs.BlackBox(0).Width > Signs.BlackBox(1).Width Then
                    maxWidthplus = Signs.BlackBox(0).Width + Signs.BlackBox(2).Width
                Else
                    maxWidthplus = Signs.BlackBox(1).Width + Signs.BlackBox(2).Width
                End If
                If maxWidthplus > Signs.maxWidth Then
                    Dim shift As Single = (maxWidthplus - Signs.maxWidth) / 2
                    Signs.maxWidth = maxWidthplus
                    With ScreenObjects(pbDrawIndex)
                        .Objects(NewGlyph(0)).GlyphPosition.X = .Objects(NewGlyph(0)).GlyphPosition.X + shift
                        .Objects(NewGlyph(1)).GlyphPosition.X = .Objects(NewGlyph(1)).GlyphPosition.X + shift
                        .Objects(NewGlyph(2)).GlyphPosition.X = .Objects(NewGlyph(2)).GlyphPosition.X + shift
                    End With
                End If
                With ScreenObjects(pbDrawIndex)
                    ' Centres signs 0 and 1 horizontally inside their column of width
                    ' maxWidthminus.
                    .Objects(NewGlyph(0)).GlyphPosition.X = (.Objects(NewGlyph(0)).GlyphPosition.X - maxWidthminus / 2) + Signs.BlackBox(0).Width / 2
                    .Objects(NewGlyph(1)).GlyphPosition.X = (.Objects(NewGlyph(1)).GlyphPosition.X - maxWidthminus / 2) + Signs.BlackBox(1).Width / 2
                    ' Sign 1 goes to the far end of the group height, below sign 0, which keeps
                    ' its Y.
                    .Objects(NewGlyph(1)).GlyphPosition.Y = (.Objects(NewGlyph(1)).GlyphPosition.Y + Signs.maxHeight) - Signs.BlackBox(1).Height
                    ' Sign 2 goes to the opposite side of the group and is centred along the group
                    ' height beside the stack.
                    .Objects(NewGlyph(2)).GlyphPosition.X = (.Objects(NewGlyph(2)).GlyphPosition.X - Signs.maxWidth) + Signs.BlackBox(2).Width
                    .Objects(NewGlyph(2)).GlyphPosition.Y = (.Objects(NewGlyph(2)).GlyphPosition.Y + Signs.maxHeight / 2) - Signs.BlackBox(2).Height / 2
                End With
            Case "+/"   '///////////////////// three signs in vertikal
                ' Mirror of the "/+" case: sign 0 stands alone, and signs 1 and 2 form the stack
                ' whose height and gap decide maxHeight unless sign 0 is taller.
                maxminus = Signs.BlackBox(1).Height + Signs.BlackBox(2).Height
                GapBetwSigns = maxminus * modVisualGlyph.GapBetweenSigns
                maxminus = maxminus + GapBetwSigns
                If Signs.BlackBox(0).Height > maxminus Then
                    Signs.maxHeight = Signs.BlackBox(0).Height
                Else
                    Signs.maxHeight = maxminus
                End If
                If Signs.BlackBox(1).Width > Signs.BlackBox(2).Width Then
                    maxWidthminus = Signs.BlackBox(1).Width
                Else
                    maxWidthminus = Signs.BlackBox(2).Width
                End If

                AddNewHieroglyph(NewGlyph, 2)
                ' Either branch equals sign 0's width plus the width of the stacked column,
                ' maxWidthminus.
                If Signs.BlackBox(1).Width > Signs.BlackBox(2).Width Then
                    maxWidthplus = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width
                Else
                    maxWidthplus = Signs.BlackBox(0).Width + Signs.BlackBox(2).Width
                End If
                If maxWidthplus > Signs.maxWidth Then
                    Dim shift As Single = (maxWidthplus - Signs.maxWidth) / 2
                    Signs.maxWidth = maxWidthplus
                    With ScreenObjects(pbDrawIndex)
                        .Objects(NewGlyph(0)).GlyphPosition.X = .Objects(NewGlyph(0)).GlyphPosition.X + shift
                        .Objects(NewGlyph(1)).GlyphPosition.X = .Objects(NewGlyph(1)).GlyphPosition.X + shift
                        .Objects(NewGlyph(2)).GlyphPosition.X = .Objects(NewGlyph(2)).GlyphPosition.X + shift
                    End With
                End If
                With ScreenObjects(pbDrawIndex)
                    ' Sign 0 stands alone here, so it is centred along the group height.
                    .Objects(NewGlyph(0)).GlyphPosition.Y = (.Objects(NewGlyph(0)).GlyphPosition.Y + Signs.maxHeight / 2) - Signs.BlackBox(0).Height / 2
                    ' Simplifies to X - maxWidth + maxWidthminus / 2 + BlackBox(1).Width / 2: the
                    ' sign moves to the far side and then by half the column width plus half its
                    ' own width. Sign 2 gets the same treatment.
                    .Objects(NewGlyph(1)).GlyphPosition.X = ((.Objects(NewGlyph(1)).GlyphPosition.X - Signs.maxWidth) + Signs.BlackBox(1).Width) + maxWidthminus / 2 - Signs.BlackBox(1).Width / 2
                    .Objects(NewGlyph(2)).GlyphPosition.X = ((.Objects(NewGlyph(2)).GlyphPosition.X - Signs.maxWidth) + Signs.BlackBox(2).Width) + maxWidthminus / 2 - Signs.BlackBox(2).Width / 2
                    ' Sign 2 is placed at the far end of the group height; sign 1 keeps its Y, so
                    ' sign 2 ends up below it.
                    .Objects(NewGlyph(2)).GlyphPosition.Y = (.Objects(NewGlyph(2)).GlyphPosition.Y + Signs.maxHeight) - Signs.BlackBox(2).Height
                End With
            Case "++"   '//////////////////// three signs in vertikal
                ' Three signs side by side: the tallest one sets the group height.
                Signs.maxHeight = Signs.BlackBox(0).Height
                If Signs.maxHeight < Signs.BlackBox(1).Height Then Signs.maxHeight = Signs.BlackBox(1).Height
                If Signs.maxHeight < Signs.BlackBox(2).Height Then Signs.maxHeight = Signs.BlackBox(2).Height
                AddNewHieroglyph(NewGlyph, 2)
                ' All three widths add up; this may widen the group exactly as in the two-sign
                ' case.
                maxWidthplus = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width + Signs.BlackBox(2).Width
                If maxWidthplus > Signs.maxWidth Then
                    Dim shift As Single = (maxWidthplus - Signs.maxWidth) / 2
                    Signs.maxWidth = maxWidthplus
                    With ScreenObjects(pbDrawIndex)
                        .Objects(NewGlyph(0)).GlyphPosition.X = .Objects(NewGlyph(0)).GlyphPosition.X + shift
                        .Objects(NewGlyph(1)).GlyphPosition.X = .Objects(NewGlyph(1)).GlyphPosition.X + shift
                        .Objects(NewGlyph(2)).GlyphPosition.X = .Objects(NewGlyph(2)).GlyphPosition.X + shift
                    End With
                End If
                With ScreenObjects(pbDrawIndex)
                    .Objects(NewGlyph(0)).GlyphPosition.Y = (.Objects(NewGlyph(0)).GlyphPosition.Y + Signs.maxHeight) - Signs.BlackBox(0).Height
                    ' Width left over for the middle sign once signs 0 and 2 take their own widths
                    ' from the group width.
                    GapBetwSigns = Signs.maxWidth - (Signs.BlackBox(0).Width + Signs.BlackBox(2).Width)
                    With ScreenObjects(pbDrawIndex)
                        ' Sign 2 moves to the far side, as the last sign does in the other cases,
                        ' and is aligned to the group height.
                        .Objects(NewGlyph(2)).GlyphPosition.X = (.Objects(NewGlyph(2)).GlyphPosition.X - Signs.maxWidth) + Signs.BlackBox(2).Width
                        .Objects(NewGlyph(2)).GlyphPosition.Y = (.Objects(NewGlyph(2)).GlyphPosition.Y + Signs.maxHeight) - Signs.BlackBox(2).Height
                        ' maxminus is reused here to hold sign 2's final X, which the middle sign
                        ' is placed from.
                        maxminus = .Objects(NewGlyph(2)).GlyphPosition.X
                    End With
                    With ScreenObjects(pbDrawIndex)
                        ' Centres sign 1 in the leftover gap right after sign 2. Example: widths
                        ' 10, 20, 30 in a group widened to 60 leave a gap of 20, so sign 1 starts
                        ' at sign 2's X + 30 + 10 - 10.
                        .Objects(NewGlyph(1)).GlyphPosition.X = (maxminus + Signs.BlackBox(2).Width) + GapBetwSigns / 2 - Signs.BlackBox(1).Width / 2
                        .Objects(NewGlyph(1)).GlyphPosition.Y = (.Objects(NewGlyph(1)).GlyphPosition.Y + Signs.maxHeight) - Signs.BlackBox(1).Height
                    End With
                End With
            ' Any other string, such as "//" or "/", cannot be laid out in this mode.
            Case Else
                GeneralMessage("E03.01.02", "Invalid delimiters (/ +)")
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Moves each new glyph so its box, with width and height exchanged by the rotation, keeps the
    ''' same centre. Then it shifts Y by the sign's height from Signs.BlackBox. NumberOfSigns is the
    ''' last index, not a count.
    ''' </summary>
    Private Sub setShiftRotatedGlyph(ByVal NumberOfSigns As Integer, ByVal ScreenObjectsIndex() As Integer)

        For i As Integer = 0 To NumberOfSigns
            With ScreenObjects(pbDrawIndex)
                ' Example: an object box 40 wide and 20 high gives X -20 + 10 = -10 and Y -10 + 20
                ' = +10, before the extra height on the next line is added.
                .Objects(ScreenObjectsIndex(i)).GlyphPosition.X = .Objects(ScreenObjectsIndex(i)).GlyphPosition.X - .Objects(ScreenObjectsIndex(i)).BlackBox.Width / 2 + .Objects(ScreenObjectsIndex(i)).BlackBox.Height / 2
                .Objects(ScreenObjectsIndex(i)).GlyphPosition.Y = .Objects(ScreenObjectsIndex(i)).GlyphPosition.Y - .Objects(ScreenObjectsIndex(i)).BlackBox.Height / 2 + .Objects(ScreenObjectsIndex(i)).BlackBox.Width / 2
                .Objects(ScreenObjectsIndex(i)).GlyphPosition.Y = .Objects(ScreenObjectsIndex(i)).GlyphPosition.Y + Signs.BlackBox(i).Height
            End With
        Next
    End Sub


    ''' <summary>
    ''' Lays out a group rotated by 90 degrees, so a sign's width runs along Y and its height along
    ''' X. Here "/" lines signs up along X, "+" alone is rejected, and "+/" or "/+" mix both. It
    ''' returns True on success and False otherwise.
    ''' </summary>
    Public Function WriteVertikalRotate90() As Boolean
        Dim GapBetwSigns As Single
        Dim maxplus As Single
        Dim maxminus As Single
        Dim maxWidthplus As Single
        Dim maxWidthminus As Single

        Dim ScreenObjectsIndex(3) As Integer

        Select Case Signs.Delimiters
            Case ""     '/////////////////// only one sign in vertical
                ' Every case creates the glyphs and applies the rotation shift first; the later
                ' offsets all build on that shifted position.
                AddNewHieroglyph(ScreenObjectsIndex, 0)
                setShiftRotatedGlyph(0, ScreenObjectsIndex)
            Case "+"
                GeneralMessage("E03.06.01", "Invalid <+> for this writing direction")
                Return False
            Case "/"    '/////////////////// two signs in vertikal
                AddNewHieroglyph(ScreenObjectsIndex, 1)
                setShiftRotatedGlyph(1, ScreenObjectsIndex)

                ' maxWidth is replaced by the widest sign rather than grown, because in this mode
                ' it measures the extent along Y.
                maxWidthplus = Signs.BlackBox(0).Width
                If Signs.BlackBox(1).Width > maxWidthplus Then maxWidthplus = Signs.BlackBox(1).Width
                Signs.maxWidth = maxWidthplus

                ' Sign 0 moves along X by the group height less its own height; both signs are
                ' then centred across the Y extent of maxWidth.
                With ScreenObjects(pbDrawIndex)
                    '    '******************************************* correct yshift of minus
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.X = .Objects(ScreenObjectsIndex(0)).GlyphPosition.X + Signs.maxHeight - Signs.BlackBox(0).Height
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(0)).GlyphPosition.Y + Signs.maxWidth / 2) - Signs.BlackBox(0).Width / 2
                    .Objects(ScreenObjectsIndex(1)).GlyphPosition.Y = .Objects(ScreenObjectsIndex(1)).GlyphPosition.Y + Signs.maxWidth / 2 - Signs.BlackBox(1).Width / 2
                End With
            Case "//"   '/////////////////// three signs in vertikal
                AddNewHieroglyph(ScreenObjectsIndex, 2)
                setShiftRotatedGlyph(2, ScreenObjectsIndex)

                maxWidthplus = Signs.BlackBox(0).Width
                If Signs.BlackBox(1).Width > maxWidthplus Then maxWidthplus = Signs.BlackBox(1).Width
                If Signs.BlackBox(2).Width > maxWidthplus Then maxWidthplus = Signs.BlackBox(2).Width
                Signs.maxWidth = maxWidthplus

                With ScreenObjects(pbDrawIndex)
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.X = .Objects(ScreenObjectsIndex(0)).GlyphPosition.X + Signs.maxHeight - Signs.BlackBox(0).Height
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(0)).GlyphPosition.Y + Signs.maxWidth / 2) - Signs.BlackBox(0).Width / 2
                End With

                ' Heights here come from the created objects' own boxes, not from Signs.BlackBox;
                ' half of the group height they leave free becomes the spacing for the middle
                ' sign.
                maxplus = (ScreenObjects(pbDrawIndex).Objects(ScreenObjectsIndex(0)).BlackBox.Height) + (ScreenObjects(pbDrawIndex).Objects(ScreenObjectsIndex(2)).BlackBox.Height)
                maxplus = (Signs.maxHeight - maxplus) / 2
                With ScreenObjects(pbDrawIndex)
                    ' Sign 1 is placed past sign 2's height plus half the free space, minus half
                    ' its own height, so it sits centred in the space between the outer signs.
                    .Objects(ScreenObjectsIndex(1)).GlyphPosition.X = (((.Objects(ScreenObjectsIndex(1)).GlyphPosition.X + Signs.BlackBox(2).Height) + maxplus) - Signs.BlackBox(1).Height / 2)
                    .Objects(ScreenObjectsIndex(1)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(1)).GlyphPosition.Y + (Signs.maxWidth / 2)) - Signs.BlackBox(1).Width / 2
                    .Objects(ScreenObjectsIndex(2)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(2)).GlyphPosition.Y + (Signs.maxWidth / 2)) - Signs.BlackBox(2).Width / 2
                End With
            Case "+/"   '/////////////////// three signs in vertikal
                AddNewHieroglyph(ScreenObjectsIndex, 2)
                setShiftRotatedGlyph(2, ScreenObjectsIndex)

                ' A tenth of the group height serves as the gap between the two signs that share
                ' the row.
                maxplus = Signs.maxHeight / 10
                maxWidthplus = Signs.BlackBox(2).Width
                ' The row holding signs 0 and 1 plus the gap is compared with sign 2 alone; the
                ' larger becomes the group width. Example: maxHeight 50 gives a gap of 5, and
                ' widths 10 and 12 give 27, which beats a sign 2 width of 20.
                If Signs.BlackBox(0).Width + Signs.BlackBox(1).Width + maxplus > Signs.BlackBox(2).Width Then maxWidthplus = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width + maxplus
                Signs.maxWidth = maxWidthplus
                ' The taller of signs 0 and 1 decides how far both move along X, so they stay
                ' level with each other.
                maxminus = Signs.BlackBox(0).Height
                If Signs.BlackBox(1).Height > maxminus Then maxminus = Signs.BlackBox(1).Height
                With ScreenObjects(pbDrawIndex)
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.X = .Objects(ScreenObjectsIndex(0)).GlyphPosition.X + Signs.maxHeight - maxminus
                    .Objects(ScreenObjectsIndex(1)).GlyphPosition.X = .Objects(ScreenObjectsIndex(1)).GlyphPosition.X + Signs.maxHeight - maxminus
                    ' Sign 1 goes to the far end of the width range; with the example above it
                    ' moves by 27 - 12 = 15.
                    .Objects(ScreenObjectsIndex(1)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(1)).GlyphPosition.Y + Signs.maxWidth) - Signs.BlackBox(1).Width
                    ' Sign 2 is alone on its line and is centred in the width range.
                    .Objects(ScreenObjectsIndex(2)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(2)).GlyphPosition.Y + (Signs.maxWidth / 2)) - Signs.BlackBox(2).Width / 2
                End With
            Case "/+"   '//////////////////// three signs in vertikal
                AddNewHieroglyph(ScreenObjectsIndex, 2)
                setShiftRotatedGlyph(2, ScreenObjectsIndex)

                ' Same gap rule as "+/", but here signs 1 and 2 share a row and sign 0 stands
                ' alone.
                maxplus = Signs.maxHeight / 10
                maxWidthplus = Signs.BlackBox(0).Width
                If Signs.BlackBox(1).Width + Signs.BlackBox(2).Width + maxplus > Signs.BlackBox(0).Width Then maxWidthplus = Signs.BlackBox(1).Width + Signs.BlackBox(2).Width + maxplus
                Signs.maxWidth = maxWidthplus
                With ScreenObjects(pbDrawIndex)
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.X = .Objects(ScreenObjectsIndex(0)).GlyphPosition.X + Signs.maxHeight - Signs.BlackBox(0).Height
                    ' Sign 0 is centred in the width range; sign 1 keeps its rotated position, and
                    ' sign 2 is pushed to the far end of the range.
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.Y = .Objects(ScreenObjectsIndex(0)).GlyphPosition.Y + (maxWidthplus / 2) - Signs.BlackBox(0).Width / 2
                    .Objects(ScreenObjectsIndex(2)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(2)).GlyphPosition.Y + maxWidthplus) - Signs.BlackBox(2).Width
                End With
            Case Else
                GeneralMessage("E03.06.02", "Invalid delimiters (/ +)")
                Return False
        End Select

        Return True
    End Function


#Region " WriteVertikalRotate90Mirror "
    ''' <summary>
    ''' Same centre-keeping rotation shift as setShiftRotatedGlyph, but X also moves back by the
    ''' object's full height, for the mirrored direction. Example: a box 40 wide and 20 high moves X
    ''' by -20 + 10 - 20 = -30.
    ''' </summary>
    Private Sub setShiftRotatedMirrorGlyph(ByVal NumberOfSigns As Integer, ByVal ScreenObjectsIndex() As Integer)

        For i As Integer = 0 To NumberOfSigns
            With ScreenObjects(pbDrawIndex)
                .Objects(ScreenObjectsIndex(i)).GlyphPosition.X = .Objects(ScreenObjectsIndex(i)).GlyphPosition.X - .Objects(ScreenObjectsIndex(i)).BlackBox.Width / 2 + .Objects(ScreenObjectsIndex(i)).BlackBox.Height / 2 - .Objects(ScreenObjectsIndex(i)).BlackBox.Height
                .Objects(ScreenObjectsIndex(i)).GlyphPosition.Y = .Objects(ScreenObjectsIndex(i)).GlyphPosition.Y - .Objects(ScreenObjectsIndex(i)).BlackBox.Height / 2 + .Objects(ScreenObjectsIndex(i)).BlackBox.Width / 2
                .Objects(ScreenObjectsIndex(i)).GlyphPosition.Y = .Objects(ScreenObjectsIndex(i)).GlyphPosition.Y + Signs.BlackBox(i).Height
            End With
        Next
    End Sub


    ''' <summary>
    ''' Mirrored form of WriteVertikalRotate90 with the same delimiter cases and width rules. Every
    ''' offset along X that the unmirrored version adds is subtracted here.
    ''' </summary>
    Public Function WriteVertikalRotate90Mirror() As Boolean
        Dim GapBetwSigns As Single
        Dim maxplus As Single
        Dim maxminus As Single
        Dim maxWidthplus As Single
        Dim maxWidthminus As Single

        Dim ScreenObjectsIndex(3) As Integer

        Select Case Signs.Delimiters
            Case ""     '/////////////////// only one sign in vertical
                AddNewHieroglyph(ScreenObjectsIndex, 0)
                setShiftRotatedMirrorGlyph(0, ScreenObjectsIndex)
            Case "+"
                GeneralMessage("E03.07.01", "Invalid <+> for this writing direction")
                Return False
            Case "/"    '/////////////////// two signs in vertikal
                AddNewHieroglyph(ScreenObjectsIndex, 1)
                setShiftRotatedMirrorGlyph(1, ScreenObjectsIndex)

                maxWidthplus = Signs.BlackBox(0).Width
                If Signs.BlackBox(1).Width > maxWidthplus Then maxWidthplus = Signs.BlackBox(1).Width
                Signs.maxWidth = maxWidthplus

                '    '******************************************* correct yshift of minus
                With ScreenObjects(pbDrawIndex)
                    ' Sign 0 moves back along X by the group height less its own height, the
                    ' opposite direction to the unmirrored layout.
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.X = .Objects(ScreenObjectsIndex(0)).GlyphPosition.X - Signs.maxHeight + Signs.BlackBox(0).Height
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(0)).GlyphPosition.Y + Signs.maxWidth / 2) - Signs.BlackBox(0).Width / 2
                    .Objects(ScreenObjectsIndex(1)).GlyphPosition.Y = .Objects(ScreenObjectsIndex(1)).GlyphPosition.Y + Signs.maxWidth / 2 - Signs.BlackBox(1).Width / 2
                End With
            Case "//"   '/////////////////// three signs in vertikal
                AddNewHieroglyph(ScreenObjectsIndex, 2)
                setShiftRotatedMirrorGlyph(2, ScreenObjectsIndex)

                maxWidthplus = Signs.BlackBox(0).Width
                If Signs.BlackBox(1).Width > maxWidthplus Then maxWidthplus = Signs.BlackBox(1).Width
                If Signs.BlackBox(2).Width > maxWidthplus Then maxWidthplus = Signs.BlackBox(2).Width
                Signs.maxWidth = maxWidthplus

                With ScreenObjects(pbDrawIndex)
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.X = .Objects(ScreenObjectsIndex(0)).GlyphPosition.X - Signs.maxHeight + Signs.BlackBox(0).Height
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(0)).GlyphPosition.Y + Signs.maxWidth / 2) - Signs.BlackBox(0).Width / 2
                End With

                ' Unlike the unmirrored case, the free height is not halved here; the half is
                ' taken in the formula for sign 1 below.
                maxplus = (ScreenObjects(pbDrawIndex).Objects(ScreenObjectsIndex(0)).BlackBox.Height) + (ScreenObjects(pbDrawIndex).Objects(ScreenObjectsIndex(2)).BlackBox.Height)
                maxplus = Signs.maxHeight - maxplus
                With ScreenObjects(pbDrawIndex)
                    ' Sign 1 moves back past sign 2's height and half the free space, then forward
                    ' by half its own height, which centres it between the outer signs.
                    .Objects(ScreenObjectsIndex(1)).GlyphPosition.X = (((.Objects(ScreenObjectsIndex(1)).GlyphPosition.X - Signs.BlackBox(2).Height) - maxplus / 2) + Signs.BlackBox(1).Height / 2)
                    .Objects(ScreenObjectsIndex(1)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(1)).GlyphPosition.Y + (Signs.maxWidth / 2)) - Signs.BlackBox(1).Width / 2
                    .Objects(ScreenObjectsIndex(2)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(2)).GlyphPosition.Y + (Signs.maxWidth / 2)) - Signs.BlackBox(2).Width / 2
                End With
            Case "/+"   '/////////////////// three signs in vertikal
                AddNewHieroglyph(ScreenObjectsIndex, 2)
                setShiftRotatedMirrorGlyph(2, ScreenObjectsIndex)

                ' A tenth of the group height is the gap inside the row of signs 1 and 2; the
                ' widths decide maxWidth as in the unmirrored "/+" case.
                maxplus = Signs.maxHeight / 10
                maxWidthplus = Signs.BlackBox(0).Width
                If Signs.BlackBox(1).Width + Signs.BlackBox(2).Width + maxplus > Signs.BlackBox(0).Width Then maxWidthplus = Signs.BlackBox(1).Width + Signs.BlackBox(2).Width + maxplus
                Signs.maxWidth = maxWidthplus
                With ScreenObjects(pbDrawIndex)
                    ' Sign 0 moves back along X by the group height less its own height and is
                    ' centred across the width; sign 2 goes to the far end of the width range.
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.X = .Objects(ScreenObjectsIndex(0)).GlyphPosition.X - Signs.maxHeight + Signs.BlackBox(0).Height
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.Y = .Objects(ScreenObjectsIndex(0)).GlyphPosition.Y + (maxWidthplus / 2) - Signs.BlackBox(0).Width / 2
                    .Objects(ScreenObjectsIndex(2)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(2)).GlyphPosition.Y + maxWidthplus) - Signs.BlackBox(2).Width
                End With
            Case "+/"  '/////////////////// three signs in vertikal
                AddNewHieroglyph(ScreenObjectsIndex, 2)
                setShiftRotatedMirrorGlyph(2, ScreenObjectsIndex)

                maxplus = Signs.maxHeight / 10
                maxWidthplus = Signs.BlackBox(2).Width
                If Signs.BlackBox(0).Width + Signs.BlackBox(1).Width + maxplus > Signs.BlackBox(2).Width Then maxWidthplus = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width + maxplus
                Signs.maxWidth = maxWidthplus
                ' The taller of signs 0 and 1 sets how far both move back along X, keeping them
                ' level.
                maxminus = Signs.BlackBox(0).Height
                If Signs.BlackBox(1).Height > maxminus Then maxminus = Signs.BlackBox(1).Height
                With ScreenObjects(pbDrawIndex)
                    .Objects(ScreenObjectsIndex(0)).GlyphPosition.X = .Objects(ScreenObjectsIndex(0)).GlyphPosition.X - Signs.maxHeight + maxminus
                    ' Sign 1 is pushed to the far end of the width range, and sign 2 is centred in
                    ' it.
                    .Objects(ScreenObjectsIndex(1)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(1)).GlyphPosition.Y + maxWidthplus) - Signs.BlackBox(1).Width
                    .Objects(ScreenObjectsIndex(1)).GlyphPosition.X = .Objects(ScreenObjectsIndex(1)).GlyphPosition.X - Signs.maxHeight + maxminus
                    .Objects(ScreenObjectsIndex(2)).GlyphPosition.Y = (.Objects(ScreenObjectsIndex(2)).GlyphPosition.Y + (Signs.maxWidth / 2)) - Signs.BlackBox(2).Width / 2
                End With
            ' Any other string, including "++", is rejected in this mode.
            Case Else
                GeneralMessage("E03.07.02", "Invalid delimiters (/ +)")
                Return False
        End Select

        Return True
    End Function
#End Region

    ''' <summary>
    ''' Creates one glyph object for each sign index from 0 to NumberOfObjects and writes their
    ''' ScreenObjects indices into the caller's array. Slot i corresponds to sign i. The caller's
    ''' array must have at least NumberOfObjects + 1 slots.
    ''' </summary>
    Private Sub AddNewHieroglyph(ByRef ScreenObjectsIndex() As Integer, ByVal NumberOfObjects As Integer)
        ' Replaces the current selection, so afterwards exactly the glyphs created here are
        ' selected; the upper bound is NumberOfObjects, giving NumberOfObjects + 1 entries.
        SelectedObjects.Pointer = New Integer(NumberOfObjects) {}
        For i As Integer = 0 To NumberOfObjects
            Dim x As Integer = addEmptyObject()
            SelectedObjects.Pointer(i) = x
            ScreenObjectsIndex(i) = x
            ' CreateGlyphObject receives the sign index, not the screen-object index, so it is
            ' called right after the selection entry for i is set.
            CreateGlyphObject(i)
        Next
    End Sub

End Module
