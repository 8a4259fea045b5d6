' Declares the field-only value types that the Comput module shares: a large text-format option
' record, an RGB triple, a record of paired _0/_1 values, and a record of counts plus point, line,
' arc and spline arrays. None of them has methods, so there is no call order among them. Because
' they are structures, assigning one copies its fields, but each array field copies only the
' reference, so both copies then share the same array elements. Option Strict Off applies to this
' file only.
Option Strict Off
Imports System
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Module Comput

    ''' <summary>
    ''' Every field is Public, and New TextParamFormat starts with numbers at zero, Booleans at
    ''' False, and strings and arrays at Nothing, so no member is valid until it is assigned.
    ''' </summary>
    Public Structure TextParamFormat
        ''' <summary>
        ''' The unsized array fields such as this one stay Nothing until ReDim or assignment, so
        ''' indexing one on a freshly made structure throws NullReferenceException.
        ''' </summary>
        Public FontLibName() As String
        Public FontLibNameMain As String
        Public FontFacHor() As String
        ''' <summary>
        ''' The two Boolean font flags here and the two Integer flags below are separate fields;
        ''' nothing in the structure keeps them consistent with each other.
        ''' </summary>
        Public UseUGNX_SystemFont1 As Boolean
        Public UseUGNX_SystemFont2 As Boolean
        Public UseAutoNormalAngle As Boolean
        Public UseAutoLineNormalAngle As Boolean
        Public UseAutoAccurateNormalAngle As Boolean
        Public NormalAngleValue As Double
        Public TextOri As String
        Public SlantLine_LineOut As Boolean
        Public HorLine_LineOut As Boolean
        Public TextAngle1 As Double
        Public TextAngle2 As Double
        ''' <summary>
        ''' TextRadius is a String while DelatRadius is a Double that also has DelatRadiusStr beside
        ''' it; the structure does nothing to keep the numeric and text forms in step.
        ''' </summary>
        Public TextRadius As String
        Public DelatRadius As Double
        Public DelatRadiusStr As String
        Public UseRelativeRadius As Boolean
        Public DelatRadLocation As Integer
        Public DelatThisRadLocation As Integer
        Public RadiusAlign As String
        Public HorAlign As String
        Public VerAlign As String
        Public ThisHorDefValue As String
        ''' <summary>
        ''' TheCharHeight and TheCharDist hold String arrays, while TheLineDist holds Doubles
        ''' alongside the single TheLineDistStr, so lengths and types differ between these related
        ''' arrays.
        ''' </summary>
        Public TheCharHeight() As String
        Public CharHeightAdd1 As Double
        Public CharHeightAdd2 As Double
        Public TheCharDist() As String
        Public CharDistType As Integer
        Public CharDistLocate As Integer
        Public TheLineDist() As Double
        Public TheLineDistStr As String
        Public SpaceWidth As String
        Public PartRadius As Double
        Public PartHight As Double
        Public UseSystemFont1 As Integer
        Public UseSystemFont2 As Integer
        Public SystemFont1LastName As String
        Public SystemFont2LastName As String
        Public InsideFont1Name As String
        Public InsideFont2Name As String
        Public FixedWidth1 As Boolean
        Public FixedWidth2 As Boolean
        Public Width0_1 As Boolean
        Public Width0_2 As Boolean
        Public OtherModify As String
        Public LineWidth() As Double
        Public FillAllWidth As Boolean
        ''' <summary>
        ''' WidthToFill and WidthToFillStr repeat the Double-plus-String pattern, and a change to
        ''' one leaves the other untouched.
        ''' </summary>
        Public WidthToFill As Double
        Public WidthToFillStr As String
        Public FacToFill As Double
        Public FillFromStartEndCharCen As Boolean
        Public WidthToParamFillCurveHandleStr As String
        Public WidthToParamID As Boolean
        ''' <summary>
        ''' BlockOffsetStructDst and BlockOffsetStructDstStr form another Double and String pair
        ''' with no link between them.
        ''' </summary>
        Public BlockOffsetStructDst As Double
        Public BlockOffsetStructDstStr As String
        Public BlockAlignType As Integer
        Public BlockAlignDir As Integer
        Public BlockAlignSelfType As Integer
        ''' <summary>
        ''' From here on most options come in a set ending in 1 and a matching set ending in 2, with
        ''' the same names and types, so a change to one set usually needs a matching change to the
        ''' other.
        ''' </summary>
        Public AddArcChk1 As Boolean
        Public AddArcRad1 As Double
        Public AddArcNum1 As Integer
        Public AddArcDlt1 As Double
        Public AddARcCenHor1 As Double
        Public AddARcCenVer1 As Double
        Public AddArcChk2 As Boolean
        Public AddArcRad2 As Double
        Public AddArcNum2 As Integer
        Public AddArcDlt2 As Double
        Public AddARcCenHor2 As Double
        Public AddARcCenVer2 As Double
        Public OutLineOffset_ID1 As Boolean
        Public OutLineOffset_Value1 As Double
        Public DeleteInputCurve_ID1 As Boolean
        Public OutLineExtensionValue1 As Double
        ''' <summary>
        ''' This array of ExtensionStruct is separate from the one in OutLineExtensionSingleValue2,
        ''' and a copy of the whole structure still refers to the same instance of each.
        ''' </summary>
        Public OutLineExtensionSingleValue1() As ExtensionStruct
        Public OutLineExtensionSingle_ID1 As Boolean
        Public OutLineCharShow1 As String
        Public RectOffsetCurveEnd_ID1 As Boolean
        Public OutLineOffset_ID2 As Boolean
        Public OutLineOffset_Value2 As Double
        Public DeleteInputCurve_ID2 As Boolean
        Public OutLineExtensionValue2 As Double
        Public OutLineExtensionSingleValue2() As ExtensionStruct
        Public OutLineExtensionSingle_ID2 As Boolean
        Public OutLineCharShow2 As String
        Public RectOffsetCurveEnd_ID2 As Boolean
        Public RoughOffset1 As Boolean
        Public RoughOffset2 As Boolean
        Public SolidTextOpened_ID1 As Boolean
        Public SolidTextCreate_ID1 As Boolean
        Public SolidSinkTextCreate_ID1 As Boolean
        Public SolidSinkTextCreate_ID2 As Boolean
        Public SolidTextHeight1 As Double
        Public SolidTextTaper1 As Double
        Public SolidSingleTextLineWidth1 As Double
        Public SolidFillCurveWidth1 As Double
        Public SolidFillCurveTaper1 As Double
        Public SolidTextOpened_ID2 As Boolean
        Public SolidTextCreate_ID2 As Boolean
        Public SolidTextHeight2 As Double
        Public SolidTextTaper2 As Double
        Public SolidSingleTextLineWidth2 As Double
        Public SolidFillCurveWidth2 As Double
        Public SolidFillCurveTaper2 As Double
        Public SolidFillHeightDelat1 As Double
        Public SolidFillHeightDelat2 As Double
        Public SolidFillTopDia1 As Double
        Public SolidFillTopDia2 As Double
        Public SolidFillSectionShape1 As Integer
        Public SolidFillSectionShape2 As Integer
        Public CharFillLine_ID1 As Boolean
        Public CharFillLineType1 As Integer
        Public CharFillLineAngle1 As Double
        Public CharFillLineDist1 As Double
        Public CharFillLineShow1 As String
        ''' <summary>
        ''' The DistDelatAndScaleStruct arrays for sets 1 and 2 are unsized and begin as Nothing,
        ''' like the other array fields.
        ''' </summary>
        Public CharFillLineStartDelat1() As DistDelatAndScaleStruct
        Public CharFillLine_ID2 As Boolean
        Public CharFillLineType2 As Integer
        Public CharFillLineAngle2 As Double
        Public CharFillLineDist2 As Double
        Public CharFillLineShow2 As String
        Public CharFillLineStartDelat2() As DistDelatAndScaleStruct
        Public CharFillLineByLib1 As Boolean
        Public CharFillLineByLib2 As Boolean
        Public HoleMoveFollowSingleOffsetID As Boolean
        Public ControlCharWidthType As Integer
        Public CharFontLibWidthScale1() As Double
        Public CharFontLibWidthValue1() As String
        Public CharFontLibWidthName1 As String
        Public CharFontLibWidthScale2() As Double
        Public CharFontLibWidthValue2() As String
        Public CharFontLibWidthName2 As String
        Public StandardOffsetID As Boolean
        Public SingleOffsetID As Boolean
        Public LockCharHight As Boolean
        Public AllLineOverlap As Boolean
        Public ExtensionFillLineID As Boolean
        Public ConnectTanCurveForOffset As Boolean
        Public BlendOffsetCurveVert As Boolean
        Public BlendOffsetCurveRad As Double
        Public BlendOffsetUseMaxNotchAngle As Boolean
        Public BlendOffsetMaxNotchAngle As Double
        Public FillLineExtenValue As Double
        Public AddArcOption As Integer
        Public AddArcCharAsc1 As Integer
        Public AddArcCharAsc2 As Integer
        Public AddArcCharAsc3 As Integer
        Public AddArcCharAsc4 As Integer
        Public AddArcCharAsc5 As Integer
        Public PreviewFont_ID As Boolean
        Public PrevToolTipDia As Double
        Public PrevToolDepth As Double
        Public PrevToolTapAng As Double
        Public PreviewType As Integer
        Public PrevMaxChord As Double
        Public PrevMaxLen As Double
        Public PrevUseRealCurve As Boolean
        Public UseComboCharDistance As Boolean
        Public CharDistanceLinkByFontHorScale As Boolean
        Public OtherFillCurveIndex1 As Integer
        ''' <summary>
        ''' NXOpen.Tag values here are kept in an array next to an Integer index and a Double array
        ''' with the same suffix; nothing here ties the index to either array's length.
        ''' </summary>
        Public OtherFillCurveTag1() As NXOpen.Tag
        Public OtherFillCurveBasePt1() As Double
        Public OtherFillCurveIndex2 As Integer
        Public OtherFillCurveTag2() As NXOpen.Tag
        Public OtherFillCurveBasePt2() As Double
        Public UseRefAlignForAngle As Boolean
        Public RefRadiaPartIndex As Integer
        Public RefAnglePartIndex As Integer
        Public BlockAlignFromType As Integer
        Public BlockAlignToType As Integer
        ''' <summary>
        ''' LastPArcLen_ArcLenght and LastPartWidth are plain Doubles that start at zero.
        ''' </summary>
        Public LastPArcLen_ArcLenght As Double
        Public LastPartWidth As Double
    End Structure

    ''' <summary>
    ''' R, G and B are Doubles with no range enforced, so any value, including a negative one, can
    ''' be stored.
    ''' </summary>
    Public Structure TheColorStructure
        ''' <summary>
        ''' A field declared with Dim inside a Structure is Public, so these fields can be set
        ''' directly from outside it.
        ''' </summary>
        Dim R As Double
        Dim G As Double
        Dim B As Double
    End Structure

    ''' <summary>
    ''' Fields ending in _0 and _1 are paired by name only; the structure copies neither value into
    ''' the other.
    ''' </summary>
    Public Structure TheUpdateStruct
        Dim FontLibName_0 As String
        Dim FontLibName_1 As String
        Dim CharHeight_0 As String
        Dim CharHeight_1 As String
        Dim CharDist_0 As String
        Dim CharDist_1 As String
        Dim FontFacHor_0 As String
        Dim FontFacHor_1 As String
        Dim LineWidth_0 As Double
        Dim LineWidth_1 As Double
        Dim SlantAngle_0 As Double
        Dim SlantAngle_1 As Double
        Dim LineDistStr As String
    End Structure

    ''' <summary>
    ''' Each kind of geometry has a count field and a Bak count field, plus an array of matching
    ''' format records below.
    ''' </summary>
    Public Structure UnitFontFormat
        ''' <summary>
        ''' NumPoint and NumPointBak are independent Integers, and nothing forces either one to
        ''' match the length of PointObj.
        ''' </summary>
        Dim NumPoint As Integer
        Dim NumPointBak As Integer
        Dim NumLine As Integer
        Dim NumLineBak As Integer
        Dim NumArc As Integer
        Dim NumArcBak As Integer
        Dim NumSpline As Integer
        Dim NumSplineBak As Integer
        Dim UnitWith As Double
        Dim CharSlantAngle As Double
        Dim UnitHeigh As Double
        ''' <summary>
        ''' BeInput is a plain Boolean that starts as False and is not linked to any other field
        ''' here.
        ''' </summary>
        Dim BeInput As Boolean
        Dim Radius_In As Double
        Dim Radius_Out As Double
        ''' <summary>
        ''' PointObj, LineObj, ArcObj and SplineObj are unsized, so each must be ReDim'd before the
        ''' counts above can be used to index it.
        ''' </summary>
        Dim PointObj() As PointFormat
        Dim LineObj() As LineFormat
        Dim ArcObj() As ArcFormat
        Dim SplineObj() As SplineFormat
    End Structure

End Module
