''' <summary>
''' The data model every file shares: the objects of the two pages of the double page, the drag
''' objects (cursor, selection frame, grips, rulers, anchor points), the selection, the options and
''' the codes of object types, states and undo actions.
''' </summary>
Public Module modObjects

    ''' <summary>One object on a page. Type 0 is a placeholder; only State 0 (vgSet) is drawn.</summary>
    Public Structure structObjects
        Dim Type As Integer
        ''' <summary>
        ''' Several names below share the values 0 and -1. vgSet, EditOff, NOT_DRAWN, ObjectVisible
        ''' and vgEditState.IsSelected are all 0, and vgNotSelected, Deleted, NO_POINTER,
        ''' NoSelectedObject and ent_Objects.Object_Undefined are all -1. A test against one of
        ''' these names therefore matches every other name with the same number.
        ''' </summary>
        Dim State As Integer
        Dim Text1 As String
        Dim Text2 As String
        Dim Text3 As String
        ''' <summary>
        ''' Both colors are kept as Integer, unlike the Color fields of the property structures
        ''' further down. Moving a colour between the two needs a conversion such as Color.ToArgb
        ''' and Color.FromArgb.
        ''' </summary>
        Dim BorderColor As Integer
        Dim BackColor As Integer
        Dim LineWidth As Single
        Dim FontSize As Single
        ''' <summary>
        ''' FontStyle is a String here, while structTextProperties.FontStyle is the FontStyle enum,
        ''' so text settings are converted when they are stored in an object.
        ''' </summary>
        Dim FontStyle As String
        Dim DashStyle As Integer
        Dim iFontName As Integer
        Dim Glyph As Integer
        Dim GlyphPosition As PointF
        Dim BlackBox As RectangleF
        Dim BoundingRectangle As RectangleF
        ''' <summary>
        ''' An Integer, so any fractional rotation is lost when it is stored.
        ''' </summary>
        Dim Angle As Integer
        Dim Mirror As Boolean
        ''' <summary>
        ''' Holds a BrushType value from 0 to 4; vgBrushes uses the same numbers and adds NoBrush as
        ''' -1.
        ''' </summary>
        Dim ActiveBrush As Integer
        ''' <summary>
        ''' LyrDefault, which is 0, is the value this field has when nothing sets it.
        ''' </summary>
        Dim Layer As Integer
    End Structure

    ''' <summary>
    ''' ScreenObjects(1) makes two of these, one for each page, indexed by FIRST and SECOND. Page
    ''' objects and margin objects are separate arrays, and each array has its own current index
    ''' field. Both arrays are Nothing until they are dimensioned.
    ''' </summary>
    Public Structure arrScreenObjects
        Dim Objects() As structObjects
        Dim MarginObjects() As structObjects
        Dim iCurrentObject As Integer
        Dim iCurrentMarginObject As Integer
    End Structure

    Public Structure structDragObjects
        Public Enum enumObjectType
            Cursor
            Pointer
            GlyphForm
            Framework
            RulerHorizontal
            RulerVertical
        End Enum
        Public Enum enumState
            Normal
        End Enum
        ''' <summary>
        ''' Type and State are plain Integers, so the enums declared above are not enforced; any
        ''' Integer can be stored.
        ''' </summary>
        Dim Type As Integer
        Dim State As Integer
        Dim Rectangle As RectangleF
        Dim BackColor As Integer
        Dim BorderColor As Integer
        Dim DashStyle As Integer
    End Structure

    ''' <summary>
    ''' Each point array sits beside its own Pointer field, and nothing in the structure ties a
    ''' Pointer to its array's bounds.
    ''' </summary>
    Public Structure arrDragObjects
        Dim Objects() As structDragObjects
        Dim AnchorPoints() As PointF
        Dim AnchorPointsPointer As Integer
        Dim TwoBezierDragPoints() As PointF
        Dim TwoBezierDragPointsPointer As Integer
        Dim MouseOnDragObject As Integer
    End Structure

    ''' <summary>
    ''' Pointer() is an unsized array of indices; a single "nothing selected" value elsewhere is -1
    ''' (NoSelectedObject, NO_POINTER).
    ''' </summary>
    Public Structure structSelectedObjects
        Dim Pointer() As Integer
        Dim RotatePointer As Integer
        Dim newObjectType As Integer
    End Structure

    ''' <summary>
    ''' emfZoomFactor is a String, so it has to be converted before it can be used as a number;
    ''' useEmfZoomFactor decides whether it applies.
    ''' </summary>
    Public Structure structOptions
        Dim SignSpace As Integer
        Dim CursorWidth As Integer
        Dim SaveInterval As Integer
        Dim ShowRuler As Boolean
        Dim ShowObjectPosition As Boolean
        Dim ShowPixelColor As Boolean
        Dim SmoothLines As Boolean
        Dim SmoothGlyphs As Boolean
        Dim useEmfZoomFactor As Boolean
        Dim emfZoomFactor As String
        Dim CreateBackupFiles As Boolean
    End Structure

    ''' <summary>
    ''' One entry of arrPages holds the two page strings of one double page, and Deleted marks an
    ''' entry without removing it from the array.
    ''' </summary>
    Public Structure structPages
        Dim Page0 As String
        Dim Page1 As String
        Dim Deleted As Boolean
    End Structure

    ''' <summary>
    ''' Colors and Percent are two separately declared arrays, and both are Nothing until they are
    ''' dimensioned.
    ''' </summary>
    Public Structure structChart
        Dim Colors() As Color
        Dim Percent() As Integer
        Dim BoundingRectangle As RectangleF
    End Structure

    ''' <summary>Settings of the next text object (frmText).</summary>
    Public Structure structTextProperties
        Dim Color As Color
        Dim FontName As String
        Dim FontSize As Single
        ''' <summary>
        ''' This is the System.Drawing FontStyle enum, not the String kept in
        ''' structObjects.FontStyle.
        ''' </summary>
        Dim FontStyle As FontStyle
        Dim Mirror As Boolean
        Dim RotationAngle As Integer
        Dim SubFontPosition As Integer
        Dim SubFontLength As Integer
    End Structure

    ''' <summary>Settings of the next line; HeadVisible is "None", "L", "R" or "LR".</summary>
    Public Structure structLineProperties
        Dim BorderColor As Color
        Dim BorderWidth As Single
        Dim BorderDashStyle As Integer
        Dim HeadVisible As String
        Dim HeadWidth As Single
        Dim HeadHeight As Single
    End Structure

    ''' <summary>Border and brush of the next shape; with Radius and the ends, of the next cartouche.</summary>
    Public Structure structShapeProperties
        Dim TypeOfBrush As Integer
        Dim BorderColor As Color
        Dim BorderWidth As Single
        Dim BorderDashStyle As Integer
        Dim BackColor As Color
        Dim ForeColor As Color
        Dim ShowPattern As Boolean
        ''' <summary>
        ''' A Short; vgDestroyed.EmptySurface, 99, is one value it can take.
        ''' </summary>
        Dim PatternNumber As Short
        Dim StartColor As Color
        Dim EndColor As Color
        Dim Direction As Integer
        Dim Repeat As Integer
        Dim Tile As Integer
        Dim CenterColor As Color
        ''' <summary>
        ''' Unsized; the array is Nothing until it is dimensioned.
        ''' </summary>
        Dim Colors() As Color
        Dim bmpFileName As String
        Dim Radius As Integer
        Dim NoEnd As Boolean
        Dim ReverseEnd As Boolean
    End Structure

    ''' <summary>The strings of a text-effects object as frmTextEffects reads and writes them.</summary>
    Public Structure structTextEffectsStrings
        Dim Text As String
        Dim FontString As String
        Dim ShadowAndBrushesString As String
        Dim LineWidth As Single
        Dim FontSize As Single
        Dim TextBoundingRectangle As RectangleF
    End Structure

    ''' <summary>Object type codes by their use: x00 creates, x01 is in progress, x02 is finished.</summary>
    Public Enum ObjectTypes
        ''' <summary>
        ''' The type-code sets in this module often give the same number different names. For
        ''' example, 1002 is Obj_ComplexLine here, but also ObjFreeformLine, ent_Objects.MultiLine
        ''' and Enums.DrawingObject.Polyline, and 1101 is Obj_FreeLineInProgress but also
        ''' SimpleBezier. Comparisons therefore depend on the number, not on the name used.
        ''' </summary>
        Obj_Line = 1
        Obj_Bezier = 2
        Obj_Squiggle = 3
        Obj_Polygon = 4
        GlyphText = 100
        Obj_ArrowMeasureLine = 200
        Obj_StretchedArrow = 201
        Obj_BendedArrow = 202
        Obj_MeasureLine = 203
        Obj_DimensionLine = 204
        Obj_Rectangle = 300
        Obj_RoundRectangle = 301
        Obj_Pie = 302
        Obj_Oval = 303
        ''' <summary>
        ''' Only the two ends of the range 304 to 311 are named here, so codes 305 to 310 have no
        ''' name in this enum.
        ''' </summary>
        Obj_TypeWheel01 = 304
        Obj_TypeWheel08 = 311
        Obj_ComplexGlyph = 312
        Obj_CustomShape = 400
        Obj_Pool = 401
        Obj_Eraser = 402
        Obj_Text = 500
        Obj_FormattedText = 501
        Obj_Chart = 502
        Obj_GlyphImage = 601
        Obj_EdgeRadius = 900
        Obj_MeasureAngle = 901
        Obj_CustomLine = 902
        Obj_LineArrow = 903
        Obj_SharpEdgesCircle = 904
        Obj_SharpEdgesRectangle = 905
        Obj_RoundEdgesCorner = 906
        Obj_ComplexLineCreate = 1000
        Obj_ComplexLineInProgress = 1001
        Obj_ComplexLine = 1002
        Obj_FreeLineCreate = 1100
        Obj_FreeLineInProgress = 1101
        Obj_FreeLine = 1102
        Obj_BezierLineCreate = 1200
        Obj_BezierLineInProgress = 1201
        Obj_BezierLine = 1202
        Obj_Square3PointsCreate = 1300
        Obj_Square3PointsInProgress = 1301
        Obj_Square3Points = 1302
        Obj_FreeShapeCreate = 1400
        Obj_FreeShapeInProgress = 1401
        Obj_FreeShape = 1402
        Obj_BezierCurve3PointsCreate = 1500
        Obj_BezierCurve3PointsInProgress = 1501
        Obj_BezierCurve3Points = 1502
    End Enum

    ' The same codes under the names of frmVisualGlyph.ObjectCreation.vb (in progress: Simple*, finished: Obj*).
    Public Const ObjText As Integer = 100
    Public Const ObjTextWithEffects As Integer = 500
    Public Const ObjFormattedText As Integer = 501
    Public Const ObjObjectImage As Integer = 601
    Public Const ObjBitmap As Integer = 602
    Public Const SimplePolyline As Integer = 1001
    Public Const ObjFreeformLine As Integer = 1002
    Public Const SimpleBezier As Integer = 1101
    Public Const ObjBezier As Integer = 1102
    Public Const SimpleSimplepolybezier As Integer = 1201
    Public Const ObjPolySimplebezier As Integer = 1202
    Public Const SimplePolygon As Integer = 1301
    Public Const ObjFreeformFigure As Integer = 1302
    Public Const SimpleSimplebezier As Integer = 1401
    Public Const ObjSimplebezier As Integer = 1402
    Public Const SimplePolybezier As Integer = 1501
    Public Const ObjPolyBezier As Integer = 1502
    ''' <summary>
    ''' 0 is also the placeholder Type of structObjects.
    ''' </summary>
    Public Const ObjDefault As Integer = 0
    Public Const LyrDefault As Integer = 0

    ''' <summary>
    ''' The enums are nested in a class, so they are written as Enums.DrawingObject and so on. This
    ''' keeps them apart from the module-level eObj and ent_Objects names.
    ''' </summary>
    Public Class Enums
        ''' <summary>Object type codes by the shape that bounds them (modCurveBounds).</summary>
        Public Enum DrawingObject
            FreeHandDot = 1
            FreeHandLine = 2
            Point = 3
            RotatedGlyph = 4
            FrameText = 100
            Rectangle = 200
            Circle = 201
            Line = 202
            EllipseArc = 203
            ConnectionCurve = 204
            ''' <summary>
            ''' The trailing underscore exists because an enum cannot have two members named
            ''' Rectangle; the 200 and 300 codes need distinct names.
            ''' </summary>
            Rectangle_ = 300
            Ellipse = 301
            EllipseFilled = 302
            EllipseSector = 303
            EllipseSectorFilled = 304
            EllipseSegment = 305
            EllipseSegmentFilled = 306
            EllipseArcSector = 307
            EllipseArcSectorFilled = 308
            EllipseArcOwn = 309
            CircleDoubleLine = 310
            CircleDoubleLineFilled = 311
            EllipseArcFilled = 312
            Formbox = 400
            EllipseArcBows = 401
            EllipseArcBowsFilled = 402
            RotatedText = 500
            TextBox = 501
            RelatedGlyphs = 502
            Picture = 601
            VectorGlyph = 602
            ResizedGlyph = 603
            FrameLine = 900
            VectorGlyphWithinEllipse = 901
            CircleTripleLine = 902
            CircleTripleLineFilled = 903
            BoundingRectangle = 904
            PolylineDrawing = 1001
            Polyline = 1002
            CurveDrawing = 1101
            Curve = 1102
            BeziersDrawing = 1201
            Beziers = 1202
            PolylineFilledDrawing = 1301
            PolylineFilled = 1302
            CurveFilledDrawing = 1401
            CurveFilled = 1402
            BeziersFilledDrawing = 1501
            BeziersFilled = 1502
            ''' <summary>
            ''' The filled forms are the negatives of the outline codes: -200 is minus Rectangle
            ''' (200) and -201 is minus Circle (201).
            ''' </summary>
            FilledRectangle = -200
            FilledCircle = -201
        End Enum
        ''' <summary>Slots of DragObjects().Objects.</summary>
        Public Enum DragObjects
            ''' <summary>
            ''' Slot 1 is also named eObj.BoundingFrame, CursorFrame and iDrawSelectionFrame, and
            ''' slot 2 is also vgRotationPoint.
            ''' </summary>
            SelectionFrame = 1
            SizeGrip_Rotated = 2
            SizeGrip_FontSize = 3
        End Enum
        Public Enum DrawObjects
            None = 0
        End Enum
    End Class

    ''' <summary>Slots of DragObjects().Objects: 1 selection frame, 6 anchor points, 7 Bezier anchor points.</summary>
    Public Enum eObj
        ''' <summary>
        ''' Slot 6 equals eDragObj.Circle and vgStartAnchorPoint, and slot 7 equals
        ''' vgEndAnchorPoint. DragObjects(i).Objects must therefore be dimensioned up to index 7 or
        ''' more before these slots are used.
        ''' </summary>
        BoundingFrame = 1
        Circle = 6
        TwoBeziersFrame = 7
    End Enum
    Public Enum eDragObj
        Circle = 6
    End Enum

    ''' <summary>
    ''' Slot 0 of DragObjects().Objects.
    ''' </summary>
    Public Const vgCursorLocationObject As Integer = 0
    Public Const CursorFrame As Integer = 1
    Public Const vgRotationPoint As Integer = 2
    Public Const vgStartAnchorPoint As Integer = 6
    Public Const vgEndAnchorPoint As Integer = 7

    ' States: only 0 is drawn.
    Public Const vgSet As Integer = 0
    Public Const EditOff As Integer = 0
    Public Const vgNotSelected As Integer = -1
    Public Const NOT_DRAWN As Integer = 0
    Public Const NO_POINTER As Integer = -1
    Public Enum vgEditState
        IsSelected = 0
    End Enum

    ' Undo actions, and the undo entries of the settings that are not objects.
    Public Const vgNewObject As Integer = 1
    Public Const vgEditObject As Integer = 2
    Public Const vgDeleteObject As Integer = 3
    Public Enum StackActions
        ''' <summary>
        ''' Both undo enums reuse vgNewObject and vgEditObject, so StackActions.CreateComplexObject
        ''' and ActionTypeEnum.CreateObject are both 1 and compare equal.
        ''' </summary>
        CreateComplexObject = vgNewObject
    End Enum
    Public Enum ActionTypeEnum
        CreateObject = vgNewObject
        AddDragPoint = vgEditObject
    End Enum
    ''' <summary>
    ''' These start at 10000, above the highest object code in this module (1502), so a settings
    ''' entry cannot be mistaken for an object type code.
    ''' </summary>
    Public Const vgRubric As Integer = 10000
    Public Const vgDestroyedRedBorder As Integer = 10003
    Public Const vgPageCounter As Integer = 10004
    ''' <summary>Pattern numbers of destroyed areas; 99 is the empty surface.</summary>
    Public Enum vgDestroyed
        EmptySurface = 99
    End Enum

    ''' <summary>The property a frmEditProperties call edits.</summary>
    Public Enum Objects
        ObjectGlyph = 2
        ObjectAll = 5
        ObjectLine = 6
        ObjectGlyphSize = 9
    End Enum

    ''' <summary>Writing directions, equal to vgLeftToRight .. vgVertikalRotate90Mirror.</summary>
    Public Enum eWritingDirection
        ''' <summary>
        ''' The values run from 10 to 15 but are not declared in numeric order: TopDownLR is 15 and
        ''' TopDown is 12.
        ''' </summary>
        LeftToRight = 10
        RightToLeft = 11
        TopDownLR = 15
        TopDown = 12
        TopDown90Left = 13
        TopDown90Right = 14
    End Enum

    ''' <summary>Print ranges, equal to vgPrintAll .. vgPrintSelection.</summary>
    Public Enum vgPrintRange
        All = 0
        Current = 1
        Pages = 2
        Selected = 3
    End Enum

    ''' <summary>frmBrushes.TypeOfBrush and structObjects.ActiveBrush.</summary>
    Public Enum BrushType
        ''' <summary>
        ''' Same numbers as vgBrushes.Solid through Designed, so values convert between the two
        ''' enums without a mapping.
        ''' </summary>
        bSolidBrush = 0
        bHatchBrush = 1
        bLinearGradientBrush = 2
        bPathGradientBrush = 3
        bUserDefinedBrush = 4
    End Enum
    Public Enum vgBrushes
        NoBrush = -1
        Solid = 0
        Hatch = 1
        Gradient = 2
        Path = 3
        Designed = 4
    End Enum
    ''' <summary>Index into vgLinearGradientMode.</summary>
    Public Enum LinearGradientOption
        loHorizontal = 0
        loVertical = 1
        loDiagonal = 2
    End Enum

    ' What the mouse is doing on the page (MouseAction). The names of frmVisualGlyph.MouseMove.vb
    ' (ent_MouseAction) and of frmVisualGlyph.MouseUp.vb (mode*) that mean the same share one value.
    Public Enum ent_MouseAction
        ''' <summary>
        ''' The numbering starts at 1, so Mouse_None is the first value. 5 and 14 to 16 are not in
        ''' the enum; modeResize and the last three mode constants below use those free numbers.
        ''' </summary>
        Mouse_None = 1
        Mouse_Up = 2
        Mouse_ReSizeObject = 3
        Mouse_MoveObject = 4
        Mouse_DrawingNewObject = 6
        Mouse_DragGrip = 7
        Mouse_DrawingNewLine = 8
        Mouse_DragObjectLineObject = 9
        Mouse_DragObjectText1 = 10
        Mouse_DragObjectMain = 11
        Mouse_DragPoint = 12
        Mouse_ReSizeSelectionFrame = 13
    End Enum
    ''' <summary>
    ''' Each mode constant takes its number from a mouse action; for example, modeEditObjects is
    ''' Mouse_MoveObject, which is 4.
    ''' </summary>
    Public Const modeDeleteDrawingArea As Integer = ent_MouseAction.Mouse_Up
    Public Const modeShift As Integer = ent_MouseAction.Mouse_ReSizeObject
    Public Const modeEditObjects As Integer = ent_MouseAction.Mouse_MoveObject
    Public Const modeResize As Integer = 5
    Public Const modeDragObject As Integer = ent_MouseAction.Mouse_DrawingNewObject
    Public Const modeEditHorizontal As Integer = ent_MouseAction.Mouse_DragGrip
    Public Const modeHeightenObject As Integer = ent_MouseAction.Mouse_DragObjectLineObject
    Public Const modeWidenObject As Integer = ent_MouseAction.Mouse_DragObjectText1
    Public Const modeEditDesignDeselected As Integer = 14
    Public Const modeAddVariables As Integer = 15
    Public Const modeCurveBounds As Integer = 16
    ''' <summary>
    ''' An Integer rather than the enum, so both the ent_MouseAction values and the mode constants
    ''' can be assigned to it.
    ''' </summary>
    Public MouseAction As Integer = ent_MouseAction.Mouse_None
    ''' <summary>
    ''' Kept as the text "Up" or another string, not a Boolean, so any check against it is a string
    ''' comparison.
    ''' </summary>
    Public MouseUpDown As String = "Up"
    Public Const ClickWidth As Integer = 2

    ' Object types under the names of frmVisualGlyph.MouseMove.vb; names no type uses get values of their own.
    Public Enum ent_Objects
        ''' <summary>
        ''' Some values coincide with other sets, such as Line = 200, which is also
        ''' Obj_ArrowMeasureLine, and Square = 903, which is also Obj_LineArrow.
        ''' </summary>
        Object_Undefined = -1
        Line = 200
        Bezier_Line = 204
        Circle = 304
        Rounded_Rectangle = 308
        Arrow_Line = 900
        Square = 903
        New_MultiLine = 1000
        MultiLine = 1002
        New_MultiLineHorizontal = 1100
        MultiLine_with_Arrow_at_End = 1102
        New_Bezier_Area_with_Lines = 1200
        Bezier_Area_with_Lines = 1202
        New_MultiArea = 1300
        New_MultiLine_with_Arrow_at_End = 1400
        MultiLineHorizontal = 1402
        New_AreaOfComplexObject = 1500
        vgAreaOfComplexObjectWidthObjects = 1502
        Image = -1001
        Circle_and_Text = -1002
        Text_Effect = -1003
        Drawing = -1004
        Clock = -1005
        Bezier_Area = -1006
    End Enum
    ''' <summary>
    ''' Equal to Obj_Square3Points and ObjFreeformFigure, both of which are 1302.
    ''' </summary>
    Public Const vgMultiAreaObject As Integer = 1302
    ''' <summary>Writing directions under the names of frmVisualGlyph.MouseMove.vb.</summary>
    Public Enum ent_Direction
        Direction_from_Left_to_Right = eWritingDirection.LeftToRight
        Direction_from_Right_to_Left = eWritingDirection.RightToLeft
        Direction_from_Top_to_Bottom = eWritingDirection.TopDownLR
        Direction_from_Bottom_to_Top = eWritingDirection.TopDown
        Direction_from_TopLeft_to_BottomRight = eWritingDirection.TopDown90Left
        Direction_from_BottomRight_to_TopLeft = eWritingDirection.TopDown90Right
    End Enum
    ' The two ruler slots of DragObjects: the horizontal ruler moves up and down, the vertical one sideways.
    Public Const iMoveObject As Integer = 4
    ''' <summary>
    ''' 4 and 5 are also the values of structDragObjects.enumObjectType.RulerHorizontal and
    ''' RulerVertical.
    ''' </summary>
    Public Const iMoveSpacing As Integer = 5
    Public Enum ubGraphicObjects
        ''' <summary>
        ''' From -1101 down, below the ent_Objects negatives (-1001 to -1006), so the two ranges do
        ''' not overlap.
        ''' </summary>
        obj_Graphics_GraphicObject_Image = -1101
        obj_Background_Draw_Rectangle = -1102
        obj_Background_Draw_Interior = -1103
        obj_Background_Draw_Frame = -1104
    End Enum
    ''' <summary>
    ''' 601 is also ObjObjectImage, Obj_GlyphImage and Enums.DrawingObject.Picture.
    ''' </summary>
    Public Const objImage As Integer = 601
    Public Const NoSelectedObject As Integer = -1
    Public Const iDrawSelectionFrame As Integer = 1
    Public Const iDraggingObject As Integer = 0
    Public Const ObjectVisible As Integer = 0
    Public Const Deleted As Integer = -1

    ''' <summary>
    ''' Indices of the two elements of ScreenObjects, DragObjects and MarginString, each declared
    ''' with upper bound 1.
    ''' </summary>
    Public Const FIRST As Integer = 0
    Public Const SECOND As Integer = 1

    ''' <summary>
    ''' Declaring (1) gives two elements, 0 and 1. Their inner Objects arrays still have to be
    ''' dimensioned before use.
    ''' </summary>
    Public ScreenObjects(1) As arrScreenObjects
    Public DragObjects(1) As arrDragObjects
    Public SelectedObjects As structSelectedObjects
    Public Options As structOptions
    Public chart As structChart
    ''' <summary>
    ''' Unsized until dimensioned. arrPagesPointer is an array of its own beside the single
    ''' iArrPagesPointer Integer.
    ''' </summary>
    Public arrPages() As structPages
    Public arrPagesPointer() As Integer
    Public iArrPagesPointer As Integer
    Public MarginString(1) As String
    ''' <summary>
    ''' Starts True, so a document that has not been changed counts as saved.
    ''' </summary>
    Public FileSaved As Boolean = True
    Public PrintInProgress As Boolean
    Public SaveLoadObjects() As structObjects
    Public ClipboardBoundingRectF As RectangleF
    Public SizeGripWidth As Single = 8
    Public DragObjectsPenWidth As Single = 1
    Public penWidthScreen As Single = 1
    Public TextProperties As structTextProperties
    Public LineProperties As structLineProperties
    Public ShapeProperties As structShapeProperties
    ''' <summary>
    ''' A second copy of the same structure. Structures are value types, so cartouche and shape
    ''' settings change independently and assigning one to the other copies the fields.
    ''' </summary>
    Public CartoucheProperties As structShapeProperties
    Public HatchBrushProperties As frmBrushes.structHatchBrushProperties
    Public TextEffects As structTextEffectsStrings
    ''' <summary>
    ''' A separate value of the same structure, so a change to the preview leaves TextEffects as it
    ''' is until it is assigned back.
    ''' </summary>
    Public TextEffectsPreview As structTextEffectsStrings

End Module
