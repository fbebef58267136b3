' Edits one property of the selected drawing objects and shows only the group box that EditObject
' picks, sizing the form to fit it. The caller sets EditObject and any matching starting values
' (RotationAngle, Fontsize, LineWidth, Alpha) before the form loads. Each control handler works on
' SelectedObjects.Pointer(0) in ScreenObjects(pbDrawIndex), either directly or through
' frmVisualGlyph, then repaints and clears FileSaved. Option Compare Text makes the string matches
' on Text3 case-insensitive, so "yes" matches "Yes".
Option Compare Text

Public Class frmEditProperties
    ''' <summary>
    ''' Handlers return early while this is True; Load clears it before it assigns control values,
    ''' so those assignments can run the value-changed handlers.
    ''' </summary>
    Dim FirstRun As Boolean = True
    ''' <summary>
    ''' Picks the group box: 2 glyph, 3 rotation, 4 font size, 5 design, 6 line width, 7 alpha, 8
    ''' transparency, 9 multi-selected font size, 10 multi-selected design.
    ''' </summary>
    Public EditObject As Integer
    Public Cancel As Boolean = True

    Public Rows As Integer
    Public Columns As Integer
    Public Glyph As String
    Public Fontsize As Single
    Public RotationAngle As Short
    ''' <summary>
    ''' Held at twice its value on tbEditLineWidth, so the trackbar moves in half steps: 1.5 shows
    ''' as 3.
    ''' </summary>
    Public LineWidth As Single
    Public Design As String
    Public Alpha As Integer

    Public Edited As Boolean    '// flag setalways save that the shape was edited


    Private Sub frmEditProperties_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Space added under the shown box for the form's title bar and border: a box 100 high at
        ' Top 10 gives a form height of 145.
        Dim tbTop As Integer = 35

        ' Every case resets the height, but only case 2 changes the width, from 175 to 190.
        Me.Size = New Size(175, 175)

        gbEditGlyph.Visible = False

        Me.Edited = False

        FirstRun = False

        ' If EditObject matches no case, no box is shown and the design section below still runs.
        Select Case EditObject
            Case 8
                With gbTransparency
                    .Visible = True
                    .Top = 10
                    .Left = 10

                    Me.Height = .Top + .Height + tbTop
                End With
            Case 2
                With gbEditGlyph
                    .Visible = True
                    .Top = 10
                    .Left = 10
                    Me.Height = .Top + .Height + tbTop
                    Me.Width = Me.Width + 15
                End With
            Case 3
                With gbEditRotationAngle
                    .Visible = True
                    .Top = 10
                    .Left = 10
                    .Text = "Rotation Angle: " & RotationAngle
                    Me.Height = .Top + .Height + tbTop
                End With
                tbEditRotationAngle.Value = RotationAngle
            Case 4
                With gbEditFontSize
                    .Visible = True
                    .Top = 10
                    .Left = 10
                    Me.Height = .Top + .Height + tbTop
                    .Text = "Font Size: " & Fontsize
                    Me.Height = .Top + .Height + tbTop
                End With
                ' Replaces the caption set inside the With block with a rounded value; CInt rounds
                ' halves to even, so 12.5 shows as 12.
                gbEditFontSize.Text = "Font Size: " & CInt(Fontsize)
                ' FirstRun is already False here, so this assignment raises
                ' nudEditFontSize_ValueChanged and applies the size to the selection.
                nudEditFontSize.Value = Fontsize
            Case 5
                With grbEditDesign
                    .Visible = True
                    .Top = 10
                    .Left = 10
                    Me.Height = .Top + .Height + tbTop
                End With
            Case 6
                With grbEditLineWidth
                    .Visible = True
                    .Top = 10
                    .Left = 10
                    Me.Height = .Top + .Height + tbTop
                    .Text = "Line Width: " & Math.Round(LineWidth, 2)
                    Me.Height = .Top + .Height + tbTop
                End With
                ' Assigning the doubled Single to the Integer trackbar rounds it, so 1.25 lands on
                ' 2 (shown as 1).
                tbEditLineWidth.Value = LineWidth * 2

            Case 7
                With grbEditAlpha
                    .Visible = True
                    .Top = 10
                    .Left = 10

                    Me.Height = .Top + .Height + tbTop

                    Me.Height = .Top + .Height + tbTop
                End With
                tbEditAlpha.Value = Alpha
                grbEditAlpha.Text = "Alpha: " & Alpha
            Case 9
                With gbEditMultiSelectedFontSize
                    .Visible = True
                    .Top = 10
                    .Left = 10
                    Me.Height = .Top + .Height + tbTop

                    Me.Height = .Top + .Height + tbTop
                End With
            Case 10
                With grbEditDesign
                    .Visible = True
                    .Top = 10
                    .Left = 10
                    Me.Height = .Top + .Height + tbTop

                    Me.Height = .Top + .Height + tbTop
                End With
                ' Only the multi-selection design case skips the single-object section below,
                ' which needs a first selected object.
                Exit Sub
        End Select

        '// show the design method
        Dim obj As Integer = SelectedObjects.Pointer(0)
        ' Reads the first selected object, so at least one object must be selected when the form
        ' loads.
        With ScreenObjects(pbDrawIndex).objects(obj)
            Select Case ScreenObjects(pbDrawIndex).objects(obj).Type
                ' Type 4 shows the filled-glyph button and reapplies design 4 through the main
                ' form.
                Case 4  '// hieroglyph is defined as a "filledhieroglyph"
                    btnEditFilledGlyph.Visible = True
                    frmVisualGlyph.EditDesign(4)
                Case 601
                    Dim XX As String = ScreenObjects(pbDrawIndex).objects(obj).Text3
                    ' Text3 holds "flag,alpha", e.g. "Yes,60": the first field is the transparency
                    ' flag and the second the alpha, as setTransparency and tbEditAlpha_Scroll
                    ' write it.
                    Dim splitArray As String() = XX.Split(CChar(","))
                    ' A flag other than Yes or No leaves both radio buttons unchecked; checking
                    ' one here runs its handler, which rewrites Text3 with the same flag.
                    Select Case splitArray(0)
                        Case "Yes"
                            rbTransparenscyYes.Checked = True
                        Case "No"
                            rbTransparenscyNo.Checked = True
                    End Select
            End Select
        End With
    End Sub

    Private Sub frmEditProperties_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                frmVisualGlyph.ShowHelp(1)
            Case Keys.F3
                Call FormToClipboard(Me)
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' The main form's font size box takes this value on close, but only when the font size was
    ''' the property being edited.
    ''' </summary>
    Private Sub frmEditProperties_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If EditObject <> 4 Then Exit Sub
        With frmVisualGlyph
            .nudEditFontSize.Value = Me.nudEditFontSize.Value
            .gbEditFontSize.Text = "Edit Font Size: " & nudEditFontSize.Value
        End With
    End Sub


    ''' <summary>
    ''' Shared by the font size handlers; it always updates the caption but only resizes when
    ''' frmVisualGlyph reports a selected glyph.
    ''' </summary>
    Private Sub setFontSize()
        If FirstRun Then Exit Sub
        ' CShort rounds the decimal spinner value, so 11.5 becomes 12.
        Dim newFontSize As Short = CShort(nudEditFontSize.Value)
        gbEditFontSize.Text = "Edit Font Size: " & newFontSize
        If Not frmVisualGlyph.isGlyphSelected(0) Then Exit Sub
        frmVisualGlyph.EditFontSize(newFontSize)
    End Sub

    ''' <summary>
    ''' Puts the given signs into the glyph box without applying them; the user still presses Enter
    ''' to apply.
    ''' </summary>
    Public Sub CreateGlyphGroup(ByVal HieroGlyphs As String)

        tbEditGlyph.Text = HieroGlyphs

    End Sub

    Private Sub btnHieroGlyphs_Click(sender As Object, e As System.EventArgs) Handles btnHieroGlyphs.Click

        frmHieroGlyphs.CallingForm = "frmEditProperties"
        frmHieroGlyphs.Text = "Sign List"
        frmHieroGlyphs.Show()
    End Sub

    Private Sub tbEditGlyph_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbEditGlyph.KeyPress
        ' Only Enter applies the text; every other key types into the box as usual.
        If e.KeyChar <> vbCr Then Exit Sub
        Dim glyphValue = Trim(tbEditGlyph.Text)
        frmVisualGlyph.EditGlyph(glyphValue)
        Me.Text = "Change Glyph Value: " & glyphValue
        ' The box is emptied after each apply so the next value starts fresh, while the form
        ' caption keeps the last value applied.
        tbEditGlyph.Text = ""
        FileSaved = False
    End Sub

    Private Sub tbEditFontSize_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)

        setFontSize()

    End Sub

    ''' <summary>
    ''' After resizing, the position display is refreshed from the object's BoundingRectangle, since
    ''' a new size changes it.
    ''' </summary>
    Private Sub nudEditFontSize_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudEditFontSize.ValueChanged
        If FirstRun Then Exit Sub
        Call setFontSize()
        Dim obj As Integer = SelectedObjects.Pointer(0)
        frmVisualGlyph.ShowObjectPosition(ScreenObjects(pbDrawIndex).objects(obj).BoundingRectangle)
    End Sub

    Private Sub tbEditLineWidth_Scroll(sender As System.Object, e As System.EventArgs) Handles tbEditLineWidth.Scroll
        If FirstRun Then Exit Sub
        If Not frmVisualGlyph.isGlyphSelected(0) Then Exit Sub
        ' Halves the trackbar value: a value of 3 gives a width of 1.5, written straight onto the
        ' object.
        LineWidth = tbEditLineWidth.Value / 2

        grbEditLineWidth.Text = "Line Width: " & LineWidth
        Dim obj As Integer = SelectedObjects.Pointer(0)
        ScreenObjects(pbDrawIndex).objects(obj).LineWidth = LineWidth
        frmVisualGlyph.pbDraw0.Invalidate()
        ' The second drawing box is repainted only while it is visible.
        If frmVisualGlyph.pbDraw1.Visible Then frmVisualGlyph.pbDraw1.Invalidate()
        FileSaved = False
    End Sub

    Private Sub tbEditAlpha_Scroll(sender As System.Object, e As System.EventArgs) Handles tbEditAlpha.Scroll
        ' The object is changed only while the first drag object's State is 0; the caption and
        ' FileSaved below update either way.
        If DragObjects(pbDrawIndex).Objects(1).State = 0 Then
            Dim newAlpha As Single = tbEditAlpha.Value
            gbEditFontSize.Text = "Alpha: " & newAlpha & "%"
            Dim obj As Integer = SelectedObjects.Pointer(0)
            With ScreenObjects(pbDrawIndex).objects(obj)
                Dim XX As String = .Text3
                Dim splitArray As String() = XX.Split(CChar(","))
                ' Keeps the flag and replaces the alpha: "Yes,50" with the slider at 80 becomes
                ' "Yes,80".
                .Text3 = splitArray(0) & "," & newAlpha
            End With
            frmVisualGlyph.pbDraw0.Invalidate()
            If frmVisualGlyph.pbDraw1.Visible Then frmVisualGlyph.pbDraw1.Invalidate()
        End If
        grbEditAlpha.Text = "Alpha: " & tbEditAlpha.Value
        FileSaved = False
    End Sub

    Private Sub rbTransparenscyYes_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbTransparenscyYes.CheckedChanged
        If FirstRun Then Exit Sub
        Call setTransparency("Yes")
        FileSaved = False
    End Sub

    Private Sub rbTransparenscyNo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbTransparenscyNo.CheckedChanged
        Call setTransparency("No")
    End Sub

    ''' <summary>
    ''' Keeps the alpha field and replaces the flag: "No,60" with Yes becomes "Yes,60"; Text3 must
    ''' contain a comma or splitArray(1) is out of range.
    ''' </summary>
    Private Sub setTransparency(ByVal YesNo As String)
        If FirstRun Then Exit Sub
        Dim obj As Integer = SelectedObjects.Pointer(0)
        With ScreenObjects(pbDrawIndex).objects(obj)
            Dim XX As String = .Text3
            Dim splitArray As String() = XX.Split(CChar(","))
            .Text3 = YesNo & "," & splitArray(1)
        End With
        frmVisualGlyph.pbDraw0.Invalidate()
        If frmVisualGlyph.pbDraw1.Visible Then frmVisualGlyph.pbDraw1.Invalidate()
    End Sub

    Private Sub tbEditRotationAngle_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tbEditRotationAngle.KeyDown
        ' Blocks keyboard changes so the angle moves only by mouse, which makes MouseUp the single
        ' point where it is applied.
        e.SuppressKeyPress = True
    End Sub

    Private Sub tbEditRotationAngle_Scroll(sender As System.Object, e As System.EventArgs) Handles tbEditRotationAngle.Scroll
        ' Scrolling only updates the caption; the angle is applied on mouse release.
        gbEditRotationAngle.Text = "Rotation Angle: " & tbEditRotationAngle.Value.ToString
    End Sub

    Private Sub tbEditRotationAngle_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tbEditRotationAngle.MouseUp
        ' The trackbar's Integer value narrows to Short for the rotation call.
        Dim newAngle As Short = tbEditRotationAngle.Value
        setRotationAngle(newAngle, False)
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Each preset applies the angle first, then moves the trackbar and caption to match.
    ''' </summary>
    Private Sub btnRotate0_Click(sender As System.Object, e As System.EventArgs) Handles btnRotate0.Click
        setRotationAngle(0, True)
        gbEditRotationAngle.Text = "Rotation Angle: 0"
        tbEditRotationAngle.Value = 0
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub btnRotate90_Click(sender As System.Object, e As System.EventArgs) Handles btnRotate90.Click
        setRotationAngle(90, True)
        gbEditRotationAngle.Text = "Rotation Angle: 90"
        tbEditRotationAngle.Value = 90
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub btnRotate180_Click(sender As System.Object, e As System.EventArgs) Handles btnRotate180.Click
        setRotationAngle(180, True)
        gbEditRotationAngle.Text = "Rotation Angle: 180"
        tbEditRotationAngle.Value = 180
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    Private Sub btnRotate270_Click(sender As System.Object, e As System.EventArgs) Handles btnRotate270.Click
        setRotationAngle(270, True)
        gbEditRotationAngle.Text = "Rotation Angle: 270"
        tbEditRotationAngle.Value = 270
        pbDraw(pbDrawIndex).Invalidate()
    End Sub

    ''' <summary>
    ''' Stores the angle, has the main form rotate the selection, then refreshes the position
    ''' display because rotation changes the bounding rectangle.
    ''' </summary>
    Private Sub setRotationAngle(ByVal newAngle As Short, ByVal SaveToStack As Boolean)
        RotationAngle = newAngle
        frmVisualGlyph.setEditRotationAngle(newAngle)
        Dim obj As Integer = SelectedObjects.Pointer(0)
        frmVisualGlyph.ShowObjectPosition(ScreenObjects(pbDrawIndex).objects(obj).BoundingRectangle)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the radio button that lost its check and the one that gained
    ''' it; the early exit lets only the newly checked one apply its design code.
    ''' </summary>
    Private Sub rbEditDesignStandard_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbEditDesignStandard.CheckedChanged
        If Not rbEditDesignStandard.Checked Then Exit Sub
        btnEditFilledGlyph.Visible = False
        rbEditDesign(1)
    End Sub

    Private Sub rbEditDesignStandardBold_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbEditDesignStandardBold.CheckedChanged
        btnEditFilledGlyph.Visible = False
        If Not rbEditDesignStandardBold.Checked Then Exit Sub
        btnEditFilledGlyph.Visible = False
        rbEditDesign(2)
    End Sub

    Private Sub rbEditDesignOutline_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbEditDesignOutline.CheckedChanged
        If Not rbEditDesignOutline.Checked Then Exit Sub
        btnEditFilledGlyph.Visible = False
        rbEditDesign(3)
    End Sub

    ''' <summary>
    ''' Design 4 is the only one that shows the filled-glyph button; codes 1 to 3 hide it.
    ''' </summary>
    Private Sub rbEditDesignFilled_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbEditDesignFilled.CheckedChanged
        If Not rbEditDesignFilled.Checked Then Exit Sub
        btnEditFilledGlyph.Visible = True
        rbEditDesign(4)
    End Sub

    ''' <summary>
    ''' Case 5 changes the single selected object; case 10 applies to the whole multi-selection. Any
    ''' other EditObject only clears FileSaved.
    ''' </summary>
    Private Sub rbEditDesign(ByVal vgGlyphType As Short)
        If FirstRun Then Exit Sub
        Select Case EditObject
            Case 5
                frmVisualGlyph.EditDesign(vgGlyphType)
            Case 10
                ' While the multi-selection change runs, the close box and design group are
                ' disabled so the form cannot be closed or the design changed again mid-call.
                Cursor = Cursors.WaitCursor
                Me.ControlBox = False
                grbEditDesign.Enabled = False
                frmVisualGlyph.EditDesignMultiSelected(vgGlyphType)
                Me.ControlBox = True
                Cursor = Cursors.Default
                grbEditDesign.Enabled = True
                Me.Edited = True  '// always save
        End Select
        FileSaved = False
    End Sub

    Private Sub btnEditFilledGlyph_Click(sender As System.Object, e As System.EventArgs) Handles btnEditFilledGlyph.Click
        If FirstRun Then Exit Sub
        ' Passes the click on to the main form's own handler, which does the actual edit.
        frmVisualGlyph.btnEditFilledGlyph_Click(sender, e)
        FileSaved = False
    End Sub

    Private Sub btnEditMultiSelectedFontSize_Click(sender As System.Object, e As System.EventArgs) Handles btnEditMultiSelectedFontSize.Click
        ' The spinner value is the step handed to the main form for every selected object, rounded
        ' to a whole number by CInt.
        Dim fontSizeStep As Integer = CInt(nudEditMultiSelectedFontSize.Value)
        ' The button is disabled for the length of the call so a second click cannot start another
        ' step before the first finishes.
        btnEditMultiSelectedFontSize.Enabled = False
        frmVisualGlyph.ChangeFontsizeMultiSelected(fontSizeStep)
        btnEditMultiSelectedFontSize.Enabled = True
        Me.Edited = True  '// always save
        FileSaved = False

    End Sub
End Class
