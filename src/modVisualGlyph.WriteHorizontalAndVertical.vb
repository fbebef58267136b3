' Lays out one hieroglyph group of one to three signs for one writing direction. Each function
' reads the delimiter pattern in Signs.Delimiters and sizes the group from the signs' BlackBox
' boxes and GapBetweenSigns. It then calls AddNewHieroglyph and shifts each created object's
' GlyphPosition inside the group box. The functions share module state: Signs supplies sizes and
' gets back maxWidth, maxHeight and, right to left, LocationXY, while placed objects are read from
' ScreenObjects(pbDrawIndex).Objects through ObjectIndexes after the call. Each returns True, or
' shows a coded message and returns False for a pattern its direction rejects. Option Compare Text
' makes the Select Case matches textual comparisons.
Option Compare Text

Imports System.Math
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing


Partial Module modVisualGlyph
#Region "WriteLeftToRight"
    ''' <summary>
    ''' Places a group written left to right: "" is one sign, "/" and "//" stack two or three signs
    ''' centred on the widest, "/+" sets sign 0 against a side-by-side pair, and "+/" sets a
    ''' side-by-side pair against sign 2. Signs.maxHeight is only read here, so it must already hold
    ''' the group height, while maxWidth is recomputed in every multi-sign case.
    ''' </summary>
    Public Function WriteLeftToRight() As Boolean

        ' Slots 0 to 3 exist; after AddNewHieroglyph receives the array, the slots up to its
        ' second argument are read as indexes into ScreenObjects(pbDrawIndex).Objects.
        Dim ObjectIndexes(3) As Integer
        Dim Gap As Single
        Dim MaxWidth2Signs As Single = 0.0
        Dim MaxWidth3Signs As Single = 0.0
        Dim MaxHeights As Single = 0.0
        Dim MaxHeights2Signs As Single = 0.0
        Dim MaxHeights3Signs As Single = 0.0
        Dim DeltaX As Single

        ' The result stays True unless a rejected pattern sets it False before leaving.
        WriteLeftToRight = True

        'obtain offsets
        Select Case Signs.Delimiters
            Case ""
                Call AddNewHieroglyph(ObjectIndexes, 0)
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    ' Centres the single sign in the group height by moving Y half the difference
                    ' between maxHeight and its own height, e.g. maxHeight 40 and height 20 give Y
                    ' - 10.
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight / 2 + Signs.BlackBox(0).Height / 2
                End With
            Case "+"
                ' Rejected before anything is added, so no screen object or Signs field changes on
                ' this path.
                Call modMessages.GeneralMessage("E03.04.01", "Invalid <+> for this writing direction")
                WriteLeftToRight = False
                Exit Function
            Case "/"
                'find the maximum width for the same hieroglyph
                MaxWidth2Signs = Signs.BlackBox(0).Width
                If Signs.BlackBox(1).Width > MaxWidth2Signs Then MaxWidth2Signs = Signs.BlackBox(1).Width
                'store Max
                Signs.maxWidth = MaxWidth2Signs

                ' maxWidth is stored before this call, so the new group width is already in Signs
                ' when the objects are created.
                Call AddNewHieroglyph(ObjectIndexes, 1)
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    ' Sign 0 is centred in maxWidth and moved toward smaller Y by maxHeight minus
                    ' its own height; sign 1 is only centred and keeps the Y it was created with.
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(0).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight + Signs.BlackBox(0).Height
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(1).Width / 2
                End With
            Case "//"
                'find the maximum width for the same hieroglyph
                MaxWidth3Signs = Signs.BlackBox(0).Width
                If Signs.BlackBox(1).Width > MaxWidth3Signs Then MaxWidth3Signs = Signs.BlackBox(1).Width
                If Signs.BlackBox(2).Width > MaxWidth3Signs Then MaxWidth3Signs = Signs.BlackBox(2).Width
                'store Max
                Signs.maxWidth = MaxWidth3Signs

                Call AddNewHieroglyph(ObjectIndexes, 2)
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(0).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight + Signs.BlackBox(0).Height
                End With
                ' DeltaX is the height left once signs 0 and 2 are counted, and half of it pads
                ' sign 1. Example: maxHeight 100 with heights 30, 20, 30 gives DeltaX 40, sign 0
                ' moves by -70 and sign 1 by -100 + 30 + 10 + 20 = -40, while sign 2 keeps its Y.
                DeltaX = Signs.maxHeight - Signs.BlackBox(0).Height - Signs.BlackBox(2).Height
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(1).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight + Signs.BlackBox(0).Height + Signs.BlackBox(1).Height / 2 + DeltaX / 2
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(2).Width / 2
                End With
            Case "/+"
                'evaluate width of the double sign logogram
                MaxWidth2Signs = Signs.BlackBox(1).Width + Signs.BlackBox(2).Width
                ' The pair width is signs 1 and 2 summed and scaled by 1 + GapBetweenSigns, and
                ' maxWidth becomes the larger of that and sign 0. Example: widths 30, 20, 20 with
                ' a gap factor of 0.1 give 44, so maxWidth is 44.
                Gap = (Signs.BlackBox(1).Width + Signs.BlackBox(2).Width) * GapBetweenSigns
                MaxWidth2Signs += Gap
                Signs.maxWidth = Signs.BlackBox(0).Width
                If MaxWidth2Signs > Signs.BlackBox(0).Width Then Signs.maxWidth = MaxWidth2Signs

                Call AddNewHieroglyph(ObjectIndexes, 2)
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(0).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight + Signs.BlackBox(0).Height
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                    ' Only sign 2 is right-aligned in maxWidth and sign 1 keeps its X; with
                    ' maxWidth 44 and width 20, X grows by 24.
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth - Signs.BlackBox(2).Width
                End With
            Case "+/"
                'evaluate Max width of the double sign logogram
                MaxWidth2Signs = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width
                Gap = (Signs.BlackBox(0).Width + Signs.BlackBox(1).Width) * GapBetweenSigns
                MaxWidth2Signs += Gap
                ' Here the pair is signs 0 and 1, and the group width is the larger of the padded
                ' pair and sign 2 alone.
                MaxWidth3Signs = Signs.BlackBox(2).Width
                If MaxWidth2Signs > MaxWidth3Signs Then MaxWidth3Signs = MaxWidth2Signs
                Signs.maxWidth = MaxWidth3Signs
                'Get max height for the offsets
                MaxHeights2Signs = Signs.BlackBox(0).Height
                MaxHeights3Signs = Signs.BlackBox(1).Height
                MaxHeights = MaxHeights2Signs
                If MaxHeights3Signs > MaxHeights2Signs Then MaxHeights = MaxHeights3Signs

                Call AddNewHieroglyph(ObjectIndexes, 2)
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight + MaxHeights
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                    ' Sign 1 is right-aligned against MaxWidth3Signs, which equals the stored
                    ' maxWidth; sign 0 keeps its X and sign 2 is centred.
                    .GlyphPosition.X = .GlyphPosition.X + MaxWidth3Signs - Signs.BlackBox(1).Width
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight + MaxHeights
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                    .GlyphPosition.X = .GlyphPosition.X + MaxWidth3Signs / 2 - Signs.BlackBox(2).Width / 2
                End With
            ' Any pattern not listed above, including "++" which the vertical layout accepts, ends
            ' here with False and no change.
            Case Else
                'error delimiters
                Call modMessages.GeneralMessage("E03.04.02", "Invalid delimiters (/ +)")
                WriteLeftToRight = False
                Exit Function
        End Select

    End Function
#End Region

#Region "WriteRightToLeft"
    ''' <summary>
    ''' Mirrors the left-to-right layout for text running right to left: before objects are created,
    ''' entries of Signs.LocationXY move to smaller X by the width each sign or group takes, so the
    ''' incoming X becomes the right end of the span. In-group offsets follow WriteLeftToRight, with
    ''' fewer per-sign corrections in "/+" and "+/".
    ''' </summary>
    Public Function WriteRightToLeft() As Boolean


        Dim ObjectIndexes(3) As Integer
        Dim Gap As Single
        Dim MaxWidth2Signs As Single = 0.0
        Dim MaxWidth3Signs As Single = 0.0
        Dim MaxHeights As Single = 0.0
        Dim DeltaX As Single

        WriteRightToLeft = True

        'obtain offsets
        Select Case Signs.Delimiters
            Case ""
                With Signs
                    ' For a single sign maxWidth is not recomputed, so the anchor moves by
                    ' whatever maxWidth holds on entry.
                    .LocationXY(0).X -= .maxWidth
                End With
                Call AddNewHieroglyph(ObjectIndexes, 0)
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight / 2 + Signs.BlackBox(0).Height / 2
                End With
            Case "+"
                Call modMessages.GeneralMessage("E03.03.01", "Invalid <+> for this writing direction")
                WriteRightToLeft = False
                Exit Function
            Case "/"
                'find the maximum width for the same hieroglyph
                With Signs
                    ' These shifts use the maxWidth held on entry, since the maximum of the two
                    ' widths is only computed below.
                    .LocationXY(0).X -= .maxWidth
                    .LocationXY(1).X -= .maxWidth
                End With
                MaxWidth2Signs = Signs.BlackBox(0).Width
                If Signs.BlackBox(1).Width > MaxWidth2Signs Then MaxWidth2Signs = Signs.BlackBox(1).Width
                'store Max
                Signs.maxWidth = MaxWidth2Signs
                Dim XDelta As Single

                Call AddNewHieroglyph(ObjectIndexes, 1)
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    XDelta = -Signs.maxHeight + Signs.BlackBox(0).Height

                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(0).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y + XDelta
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(1).Width / 2
                End With
            Case "//"
                'find the maximum width for the same hieroglyph
                With Signs
                    ' As with "/", all three anchors move by the entry value of maxWidth before
                    ' the three-way maximum replaces it.
                    .LocationXY(0).X -= .maxWidth
                    .LocationXY(1).X -= .maxWidth
                    .LocationXY(2).X -= .maxWidth
                End With
                MaxWidth3Signs = Signs.BlackBox(0).Width
                If Signs.BlackBox(1).Width > MaxWidth3Signs Then MaxWidth3Signs = Signs.BlackBox(1).Width
                If Signs.BlackBox(2).Width > MaxWidth3Signs Then MaxWidth3Signs = Signs.BlackBox(2).Width
                'store Max
                Signs.maxWidth = MaxWidth3Signs

                Call AddNewHieroglyph(ObjectIndexes, 2)
                Dim XDelta As Single

                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    XDelta = -Signs.maxHeight + Signs.BlackBox(0).Height

                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(0).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y + XDelta
                End With
                ' Same padding split as the left-to-right "//" case: DeltaX is the height not
                ' taken by signs 0 and 2, and half of it sits before sign 1.
                DeltaX = Signs.maxHeight - Signs.BlackBox(0).Height - Signs.BlackBox(2).Height
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(1).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight + Signs.BlackBox(0).Height + Signs.BlackBox(1).Height / 2 + DeltaX / 2
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(2).Width / 2
                End With
            Case "/+"
                'evaluate Max width of the double sign logogram
                MaxWidth2Signs = Signs.BlackBox(1).Width + Signs.BlackBox(2).Width
                Gap = (Signs.BlackBox(1).Width + Signs.BlackBox(2).Width) * GapBetweenSigns
                MaxWidth2Signs += Gap
                Signs.maxWidth = Signs.BlackBox(0).Width
                If MaxWidth2Signs > Signs.BlackBox(0).Width Then Signs.maxWidth = MaxWidth2Signs
                'transform location
                With Signs
                    ' maxWidth is computed first here, so signs 0 and 2 move left by the whole
                    ' group width and sign 1 only by its own width, e.g. 44 and 20 for the widths
                    ' in the left-to-right example.
                    .LocationXY(0).X -= .maxWidth
                    .LocationXY(1).X -= .BlackBox(1).Width
                    .LocationXY(2).X -= .maxWidth
                End With

                Call AddNewHieroglyph(ObjectIndexes, 2)
                ' Only sign 0 gets a position correction after creation; signs 1 and 2 keep the
                ' positions they were created with.
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(0).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight + Signs.BlackBox(0).Height
                End With
            Case "+/"
                'find the maximum width for the same hieroglyph
                MaxWidth2Signs = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width
                ' Gap is taken from the unpadded pair width, which gives the same result as the
                ' left-to-right formula.
                Gap = MaxWidth2Signs * GapBetweenSigns
                MaxWidth2Signs += Gap
                MaxWidth3Signs = Signs.BlackBox(2).Width
                Signs.maxWidth = MaxWidth3Signs
                If MaxWidth2Signs > MaxWidth3Signs Then Signs.maxWidth = MaxWidth2Signs

                'Get max height for the offsets
                If Signs.BlackBox(0).Height > Signs.BlackBox(1).Height Then
                    MaxHeights = Signs.BlackBox(0).Height
                Else
                    MaxHeights = Signs.BlackBox(1).Height
                End If
                'transform location
                With Signs
                    ' Sign 0 moves left by its own width and signs 1 and 2 by the whole group
                    ' width.
                    .LocationXY(0).X -= .BlackBox(0).Width
                    .LocationXY(1).X -= .maxWidth
                    .LocationXY(2).X -= .maxWidth
                End With

                Call AddNewHieroglyph(ObjectIndexes, 2)
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight + MaxHeights
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                    .GlyphPosition.Y = .GlyphPosition.Y - Signs.maxHeight + MaxHeights
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(2).Width / 2
                End With
            ' Any pattern not listed above, including "++", is rejected without changing Signs or
            ' adding objects.
            Case Else
                'error delimiters
                Call modMessages.GeneralMessage("E03.03.02", "Invalid delimiters (/ +)")
                WriteRightToLeft = False
                Exit Function
        End Select

    End Function
#End Region
#Region "Write vertical left right"
    ''' <summary>
    ''' Places a group in a vertical column, where "+" joins signs side by side and "/" alone is
    ''' rejected. The column width is Signs.maxWidth on entry; a wider group widens it and moves
    ''' every placed sign to smaller X by half the excess, so the extra width is split evenly on
    ''' both sides. maxHeight is recomputed for each multi-sign case.
    ''' </summary>
    Public Function WriteVerticalLeftRight() As Boolean

        Dim ObjectIndexes(3) As Integer
        Dim Gap As Single
        Dim MaxHeights2Signs As Single = 0.0
        Dim MaxHeights3Signs As Single = 0.0
        Dim MaxWidths2Signs As Single = 0.0
        Dim MaxWidths3Signs As Single = 0.0
        Dim AverageWidths As Single = 0.0
        Dim DeltaXY As Single

        WriteVerticalLeftRight = True

        Select Case Signs.Delimiters
            Case ""
                Call AddNewHieroglyph(ObjectIndexes, 0)
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    ' A single sign is centred in the current column width and moved by its own
                    ' height in Y; maxWidth and maxHeight stay unchanged.
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth / 2 - Signs.BlackBox(0).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y + Signs.BlackBox(0).Height
                End With
            Case "/"
                Call modMessages.GeneralMessage("E03.02.01", "Invalid </> for this writing direction")
                WriteVerticalLeftRight = False
                Exit Function
            Case "+"
                'evaluate Max height of the double sign logogram
                Signs.maxHeight = Signs.BlackBox(0).Height
                If Signs.maxHeight < Signs.BlackBox(1).Height Then Signs.maxHeight = Signs.BlackBox(1).Height

                ' The widening check below runs after this call, so it corrects objects that
                ' already exist.
                Call AddNewHieroglyph(ObjectIndexes, 1)

                ' The side-by-side width has no GapBetweenSigns term, unlike the stacked pairs.
                MaxWidths2Signs = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width

                If MaxWidths2Signs > Signs.maxWidth Then
                    ' Example: column width 40 and pair width 60 give DeltaXY 10, both signs move
                    ' 10 to smaller X and maxWidth becomes 60; a pair no wider than the column
                    ' leaves everything as is.
                    DeltaXY = (MaxWidths2Signs - Signs.maxWidth) / 2
                    'Store back maximum width
                    Signs.maxWidth = MaxWidths2Signs
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                        .GlyphPosition.X -= DeltaXY
                    End With
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                        .GlyphPosition.X -= DeltaXY
                    End With
                End If
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    .GlyphPosition.Y = .GlyphPosition.Y + Signs.maxHeight
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                    ' Sign 1 is right-aligned in the possibly widened maxWidth, sign 0 keeps its X
                    ' apart from the widening shift, and both move by maxHeight in Y to share a
                    ' row.
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth - Signs.BlackBox(1).Width
                    .GlyphPosition.Y = .GlyphPosition.Y + Signs.maxHeight
                End With

            Case "/+"
                'evaluate Max height of the double sign logogram
                MaxHeights2Signs = Signs.BlackBox(0).Height + Signs.BlackBox(1).Height
                ' Signs 0 and 1 are stacked with a gap, so their summed height is scaled by 1 +
                ' GapBetweenSigns and competes with sign 2 for maxHeight. Example: heights 20 and
                ' 20 with factor 0.1 give 44, so with sign 2 at 30 maxHeight is 44.
                Gap = (Signs.BlackBox(0).Height + Signs.BlackBox(1).Height) * GapBetweenSigns
                MaxHeights2Signs += Gap
                MaxHeights3Signs = Signs.BlackBox(2).Height
                If MaxHeights3Signs < MaxHeights2Signs Then MaxHeights3Signs = MaxHeights2Signs
                Signs.maxHeight = MaxHeights3Signs
                'evaluate average width
                AverageWidths = Signs.BlackBox(0).Width
                If Signs.BlackBox(0).Width < Signs.BlackBox(1).Width Then AverageWidths = Signs.BlackBox(1).Width
                Call AddNewHieroglyph(ObjectIndexes, 2)

                If Signs.BlackBox(0).Width > Signs.BlackBox(1).Width Then
                    ' The group width is the wider stacked sign plus sign 2, again without a gap
                    ' term.
                    MaxWidths2Signs = Signs.BlackBox(0).Width + Signs.BlackBox(2).Width
                Else
                    MaxWidths2Signs = Signs.BlackBox(1).Width + Signs.BlackBox(2).Width
                End If
                'Revaluate Max Widths for all hieroglyphs
                If MaxWidths2Signs > Signs.maxWidth Then
                    DeltaXY = (MaxWidths2Signs - Signs.maxWidth) / 2
                    'Store back maximum width
                    Signs.maxWidth = MaxWidths2Signs
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                        .GlyphPosition.X -= DeltaXY
                    End With
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                        .GlyphPosition.X -= DeltaXY
                    End With
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                        .GlyphPosition.X -= DeltaXY
                    End With
                End If

                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    ' The stacked signs are centred in the AverageWidths column at the left; sign
                    ' 1 moves by MaxHeights3Signs, which equals the new maxHeight.
                    .GlyphPosition.X = .GlyphPosition.X + AverageWidths / 2 - Signs.BlackBox(0).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y + Signs.BlackBox(0).Height
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                    .GlyphPosition.X = .GlyphPosition.X + AverageWidths / 2 - Signs.BlackBox(1).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y + MaxHeights3Signs
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                    ' Sign 2 moves in Y by half its height plus half of maxHeight and is
                    ' right-aligned; with height 30 and maxHeight 44, Y grows by 37.
                    .GlyphPosition.Y = .GlyphPosition.Y + Signs.BlackBox(2).Height + Signs.maxHeight / 2 - Signs.BlackBox(2).Height / 2
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth - Signs.BlackBox(2).Width
                End With
            Case "+/"
                'evaluate Max height of the double sign logogram
                MaxHeights2Signs = Signs.BlackBox(1).Height + Signs.BlackBox(2).Height
                ' Mirror of "/+": sign 0 stands alone and signs 1 and 2 form the stacked pair
                ' whose padded height competes with sign 0 for maxHeight.
                Gap = (Signs.BlackBox(1).Height + Signs.BlackBox(2).Height) * GapBetweenSigns
                MaxHeights2Signs += Gap
                MaxHeights3Signs = Signs.BlackBox(0).Height
                If MaxHeights3Signs < MaxHeights2Signs Then MaxHeights3Signs = MaxHeights2Signs
                Signs.maxHeight = MaxHeights3Signs
                'evaluate average width
                AverageWidths = Signs.BlackBox(1).Width
                If Signs.BlackBox(1).Width < Signs.BlackBox(2).Width Then AverageWidths = Signs.BlackBox(2).Width
                Call AddNewHieroglyph(ObjectIndexes, 2)

                If Signs.BlackBox(1).Width > Signs.BlackBox(2).Width Then
                    MaxWidths2Signs = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width
                Else
                    MaxWidths2Signs = Signs.BlackBox(0).Width + Signs.BlackBox(2).Width
                End If
                'Revaluate Max Widths for all hieroglyphs
                If MaxWidths2Signs > Signs.maxWidth Then
                    DeltaXY = (MaxWidths2Signs - Signs.maxWidth) / 2
                    'Store back maximum width
                    Signs.maxWidth = MaxWidths2Signs
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                        .GlyphPosition.X -= DeltaXY
                    End With
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                        .GlyphPosition.X -= DeltaXY
                    End With
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                        .GlyphPosition.X -= DeltaXY
                    End With
                End If

                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    ' Sign 0 keeps its X at the left and moves in Y by half its height plus half
                    ' of maxHeight.
                    .GlyphPosition.Y = .GlyphPosition.Y + Signs.BlackBox(0).Height + Signs.maxHeight / 2 - Signs.BlackBox(0).Height / 2
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                    ' Each stacked sign is centred in an AverageWidths column against the right
                    ' edge, since X grows by maxWidth - AverageWidths/2 - width/2. Example:
                    ' maxWidth 50, AverageWidths 20 and width 10 give +35.
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth - Signs.BlackBox(1).Width - AverageWidths / 2 + Signs.BlackBox(1).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y + Signs.BlackBox(1).Height
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth - Signs.BlackBox(2).Width - AverageWidths / 2 + Signs.BlackBox(2).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y + MaxHeights3Signs
                End With
            Case "++"
                'evaluate Max height of the triple sign logogram
                Signs.maxHeight = Signs.BlackBox(0).Height
                If Signs.maxHeight < Signs.BlackBox(1).Height Then Signs.maxHeight = Signs.BlackBox(1).Height
                If Signs.maxHeight < Signs.BlackBox(2).Height Then Signs.maxHeight = Signs.BlackBox(2).Height

                Call AddNewHieroglyph(ObjectIndexes, 2)

                MaxWidths3Signs = Signs.BlackBox(0).Width + Signs.BlackBox(1).Width + Signs.BlackBox(2).Width
                If MaxWidths3Signs > Signs.maxWidth Then
                    DeltaXY = (MaxWidths3Signs - Signs.maxWidth) / 2
                    'Store back maximum width
                    Signs.maxWidth = MaxWidths3Signs
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                        .GlyphPosition.X -= DeltaXY
                    End With
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                        .GlyphPosition.X -= DeltaXY
                    End With
                    With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                        .GlyphPosition.X -= DeltaXY
                    End With
                End If

                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(0))
                    .GlyphPosition.Y = .GlyphPosition.Y + Signs.maxHeight
                End With
                ' DeltaXY is reused for the width left between signs 0 and 2, and sign 1 is
                ' centred in it. Example: maxWidth 90 with widths 20, 30, 20 gives 50, so sign 1 X
                ' grows by 20 + 25 - 15 = 30; after a widening the sum fills the column and the
                ' shift is just sign 0's width.
                DeltaXY = Signs.maxWidth - (Signs.BlackBox(0).Width + Signs.BlackBox(2).Width)
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(1))
                    .GlyphPosition.X = .GlyphPosition.X + Signs.BlackBox(0).Width + DeltaXY / 2 - Signs.BlackBox(1).Width / 2
                    .GlyphPosition.Y = .GlyphPosition.Y + Signs.maxHeight
                End With
                With ScreenObjects(pbDrawIndex).Objects(ObjectIndexes(2))
                    ' Sign 2 is right-aligned, sign 0 keeps its X, and all three move by maxHeight
                    ' in Y to share a row.
                    .GlyphPosition.X = .GlyphPosition.X + Signs.maxWidth - Signs.BlackBox(2).Width
                    .GlyphPosition.Y = .GlyphPosition.Y + Signs.maxHeight
                End With
            Case Else
                ' Any other pattern, including "//", is rejected before Signs or the screen
                ' objects change.
                Call modMessages.GeneralMessage("E03.02.02", "Invalid delimiters (/ +)")
                WriteVerticalLeftRight = False
                Exit Function
        End Select

    End Function
#End Region

End Module
