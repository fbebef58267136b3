' Fills and clears the glyph property text boxes from one object on the current page. It applies a
' font size step to every selected object and rebuilds a single frame around the whole selection.
' It also opens the footbar window on double-click and scrolls the writing panel with the mouse
' wheel. The routines work on the shared ScreenObjects, DragObjects, SelectedObjects and pbDraw
' collections, indexed by pbDrawIndex, so that index must already name the page being edited.
' Position and size changes show only after the page's picture box is invalidated, which the font
' size routine does itself.
Option Compare Text
Option Explicit On

Imports System.Math
Imports VisualGlyphPlus.frmVisualGlyph

Partial Class frmVisualGlyph
    Inherits System.Windows.Forms.Form

#Region "Properties TextControls Screen"

#End Region


#Region "Panels"
#End Region

#Region "TextBoxes"
#End Region


#Region "Mouse Position and move"

    ''' <summary>
    ''' Pointer coordinates for a press, move and drag sequence, kept as Single pairs; being a value
    ''' type, a copy assigned elsewhere does not share changes with the original.
    ''' </summary>
    Public Structure structMouseXY
        Public xDown As Single
        Public yDown As Single
        Public xMove As Single
        Public yMove As Single
        Public xBeforeMove As Single
        Public yBeforeMove As Single
        Public xPreviousPos As Single
        Public yPreviousPos As Single
        Public xDiff As Single
        Public yDiff As Single
    End Structure




#End Region

#Region "Stack declarations"


#End Region

#Region "Set Multiselected Objects"

    ''' <summary>
    ''' SelectedObjectsPointer indexes the current page's Objects array directly, not the
    ''' SelectedObjects list.
    ''' </summary>
    Public Sub setGlyphProperties(ByVal SelectedObjectsPointer As Integer)
        Dim GardinerSigle As String
        Dim tempStr As String
        Dim Color As System.Drawing.Color

        With ScreenObjects(pbDrawIndex).Objects(SelectedObjectsPointer)

            GardinerSigle = getGardinerSigle((.Text3))
            ' A non-empty code from getGardinerSigle is shown before the raw text, so code X with
            ' text Y reads "X/Y"; an empty code shows the text alone.
            Select Case GardinerSigle
                Case ""
                    txtGlyphName.Text = (.Text3)
                Case Else
                    txtGlyphName.Text = GardinerSigle & "/" & (.Text3)
            End Select

            ' Texts starting with "CF" carry their font name in Text2; all others look up
            ' iFontName in arrFontNames, and an index past the end shows a placeholder instead of
            ' throwing.
            tempStr = Mid((.Text3), 1, 2)
            Select Case tempStr

                Case "CF"
                    txtGlyphFontname.Text = (.Text2)
                Case Else
                    If (.iFontName > arrFontNames.Length - 1) Then
                        txtGlyphFontname.Text = "???????"
                    Else
                        txtGlyphFontname.Text = arrFontNames(.iFontName).FontName
                    End If
            End Select
            txtGlyphFontPosition.Text = (.Glyph)


            ' BorderColor holds a packed ARGB integer, split into channels and shown as A/R/G/B,
            ' so opaque red reads 255/255/0/0.
            Color = System.Drawing.Color.FromArgb((.BorderColor))
            txtGlyphColor.Text = Color.A & "/" & Color.R & "/" & Color.G & "/" & Color.B
            txtGlyphFontSize.Text = (.FontSize).ToString
            txtGlyphRotationAngle.Text = (.Angle).ToString
            txtGlyphMirror.Text = (.Mirror).ToString

        End With
    End Sub
    ''' <summary>
    ''' Clears the same seven boxes that setGlyphProperties fills.
    ''' </summary>
    Public Sub resetGlyphProperties()
        With Me
            .txtGlyphFontname.Text = ""
            .txtGlyphName.Text = ""
            .txtGlyphFontPosition.Text = ""
            .txtGlyphColor.Text = ""
            .txtGlyphFontSize.Text = ""
            .txtGlyphRotationAngle.Text = ""
            .txtGlyphMirror.Text = ""
        End With
    End Sub
    ''' <summary>
    ''' Applies incrFontSize through DisplayNewFontSize to each selected object of types 1 to 4,
    ''' leaving other types unchanged, then recomputes the drag frame around the whole selection. At
    ''' least one object must be selected, because the frame starts from SelectedObjects.Pointer(0).
    ''' </summary>
    Public Sub ChangeFontsizeMultiSelected(ByVal incrFontSize As Integer)
        Dim fo As RectangleF
        Dim Index As Integer
        Dim i As Integer
        With Me
            For i = 0 To SelectedObjects.Pointer.Length - 1
                Index = SelectedObjects.Pointer(i)

                With ScreenObjects(pbDrawIndex).Objects
                    Select Case ScreenObjects(pbDrawIndex).Objects(Index).Type
                        Case 1, 2, 3, 4
                            DisplayNewFontSize(Index, incrFontSize)
                    End Select
                End With
            Next

            Dim xLeft As Single
            Dim xRight As Single
            Dim yTop As Single
            Dim yBottom As Single
            Dim fi As Single

            Index = SelectedObjects.Pointer(0)
            fo = getSelectionFrameForOneObject(Index)
            xLeft = fo.X
            xRight = fo.X + fo.Width
            yTop = fo.Y
            yBottom = fo.Y + fo.Height

            ' Grows the first object's frame into the union of all frames, skipping any whose X is
            ' -1. Frames (10,10,20,20) and (25,5,10,10) give left 10, right 35, top 5 and bottom
            ' 30, so the result is (10,5,25,25).
            For i = 1 To SelectedObjects.Pointer.Length - 1
                Index = SelectedObjects.Pointer(i)
                fo = getSelectionFrameForOneObject(Index)
                fi = fo.X
                If fi = -1 Then
                    Continue For
                Else
                    If fo.X < xLeft Then
                        xLeft = fo.X
                    End If
                    If fo.X + fo.Width > xRight Then
                        xRight = fo.X + fo.Width
                    End If
                    If fo.Y < yTop Then
                        yTop = fo.Y
                    End If
                    If fo.Y + fo.Height > yBottom Then
                        yBottom = fo.Y + fo.Height
                    End If
                End If
            Next
            fo.X = xLeft
            fo.Y = yTop
            fo.Width = xRight - xLeft
            fo.Height = yBottom - yTop

            ' Objects(1) of the page's drag objects holds the selection frame, while Objects(0) is
            ' the text cursor; State is set to 0 before the frame is shown and the page is
            ' repainted.
            DragObjects(pbDrawIndex).Objects(1).Rectangle = fo
            DragObjects(pbDrawIndex).Objects(1).State = 0

            ShowObjectPosition(fo)

            pbDraw(pbDrawIndex).Invalidate()

        End With
    End Sub


#End Region


#Region "Footbar Show By Doubleclick"

    ''' <summary>
    ''' Double-clicking any of these five footer controls opens frmFootBar.
    ''' </summary>
    Private Sub lblObjectXY_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblObjectXY.DoubleClick
        frmFootBar.Show()
    End Sub

    Private Sub lblObjectSize_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblObjectSize.DoubleClick
        frmFootBar.Show()
    End Sub

    Private Sub lblInputHieroGlyph_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInputHieroGlyph.DoubleClick
        frmFootBar.Show()
    End Sub

    Private Sub pnlBottom_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlBottom.DoubleClick
        frmFootBar.Show()
    End Sub

    Private Sub lblPageCounter_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPageCounter.DoubleClick
        frmFootBar.Show()
    End Sub
#End Region

#Region "Scrolling by mousewheel "
    ''' <summary>
    ''' The panel takes focus before it scrolls, so the method records whether tbInputGlyphFoot or
    ''' tbEditGlyph had focus and gives it back afterwards. This lets typing continue without a
    ''' click.
    ''' </summary>
    Private Sub frmVisualGlyph_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        Dim sv As System.Windows.Forms.VScrollProperties
        Dim iScroll As Integer
        Dim myControl As Boolean

        Dim FocusControl As String = ""
        myControl = True
        If myControl = tbInputGlyphFoot.Focused Then
            FocusControl = "New"
        ElseIf myControl = tbEditGlyph.Focused Then
            FocusControl = "Edit"
        End If
        pnlWritingArea.Focus()

        ' A wheel-up gives a positive Delta, so subtracting it scrolls up. Results outside the
        ' range are clamped: Value 50 with Delta 120 gives -70 and snaps to 0.
        iScroll = pnlWritingArea.VerticalScroll.Value - e.Delta
        If iScroll < pnlWritingArea.VerticalScroll.Minimum Then
            pnlWritingArea.VerticalScroll.Value = 0
        ElseIf iScroll > pnlWritingArea.VerticalScroll.Maximum Then
            pnlWritingArea.VerticalScroll.Value = pnlWritingArea.VerticalScroll.Maximum
        Else
            sv = pnlWritingArea.VerticalScroll
            sv.Value -= e.Delta
        End If


        Select Case FocusControl
            Case "New"
                tbInputGlyphFoot.Focus()
            Case "Edit"
                tbEditGlyph.Focus()
        End Select
    End Sub

#End Region
End Class
