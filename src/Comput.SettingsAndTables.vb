' Holds Comput's shared state as public fields: initial values for many options, file paths under
' the NX base directory, per-set font and spacing tables, and scratch arrays that the module's
' other code reads and writes. Many groups come in ten numbered copies, either as fields suffixed
' 1 to 10 or as arrays declared with upper bound 9. Every initializer runs once, when the module
' is first used. Paths built from gate.The_UGII_BASE_DIR_Path therefore keep the value it had at
' that moment. The one method writes the sub-title table and three named values to a text file as
' tagged lines.
Option Strict On
Imports System.IO
Imports System.Math
Imports System.Text
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Module Comput
    Public AcadLineTypeScale As Double = 0.125
    Public AcadTextOutHasBeenDone As Boolean = False
    ''' <summary>
    ''' VB array declarations give the upper bound, so each of these arrays has 31 entries, indices
    ''' 0 to 30. The Ini array sits beside the working one with the same size.
    ''' </summary>
    Public TheHzkOutToExcelItemStruct(30) As HzkExcelOutStruct
    Public TheIniHzkOutToExcelItemStruct(30) As HzkExcelOutStruct
    ''' <summary>
    ''' These are Microsoft.VisualBasic.Collection objects, whose item indices start at 1, unlike
    ''' the 0-based struct arrays above. Each is created once at module initialization and shared by
    ''' every caller.
    ''' </summary>
    Public TheHzkOutToExcelItemNameCollect As New Collection()
    Public TheHzkOutToExcelItemRemCollect As New Collection()
    ''' <summary>
    ''' The path is concatenated once, at module initialization. If gate.The_UGII_BASE_DIR_Path
    ''' changes later, this path and the ones below keep the old value. The Fixed, FixedIni and
    ''' image paths follow the same pattern and differ only in file name.
    ''' </summary>
    Public TheHzkOutToExcelItemFile As String = gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\iniFile\MyExcelOutSetup.exltxt"
    Public TheFixedHzkOutToExcelItemFile As String = gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\iniFile\HzkExcelOutSetup.exltxt"
    Public TheFixedDalbezoOutToExcelItemFile As String = gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\iniFile\DalbezoExcelOutSetup.exltxt"
    Public TheFixedIniHzkOutToExcelItemFile As String = gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\iniFile\IniHzkExcelOutSetup.exltxt"
    Public TheFixedIniDalbezoOutToExcelItemFile As String = gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\iniFile\IniDalbezoExcelOutSetup.exltxt"
    Public TheOutToExcelItemAllImgeFile As String = gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\iniFile\AllImage.png"
    Public TheOutToExcelItemHzkImgeFile As String = gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\iniFile\HzkImage.wmf"
    Public TheOutToExcelItemDalbezoImgeFile As String = gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\iniFile\DalbezoImage.wmf"
    ''' <summary>
    ''' Both arrays hold 8 entries, indices 0 to 7, and are paired by index. SaveLastExcelTitle
    ''' writes entry II of each on one line.
    ''' </summary>
    Public TheOutToExcelItemSubTitle(7) As String
    Public TheOutToExcelItemSubAttrib(7) As String
    Public messageToShow As String = "程序正忙，请稍候..."
    Public OutToDef As Boolean = False
    Public OutToGrip As Boolean = False
    ''' <summary>
    ''' A single builder is shared by all callers, so text appended in one call stays until some
    ''' code clears it.
    ''' </summary>
    Public DefStringBuilder As New StringBuilder()
    ''' <summary>
    ''' CurrentBox starts at 1, like the 1-to-10 suffixes of the numbered field groups. The arrays
    ''' declared with bound 9 further down are indexed 0 to 9 instead.
    ''' </summary>
    Public CurrentBox As Integer = 1
    ''' <summary>
    ''' There is one flag per numbered set from 1 to 10, and all start True.
    ''' </summary>
    Public DrawPart1 As Boolean = True
    Public DrawPart2 As Boolean = True
    Public DrawPart3 As Boolean = True
    Public DrawPart4 As Boolean = True
    Public DrawPart5 As Boolean = True
    Public DrawPart6 As Boolean = True
    Public DrawPart7 As Boolean = True
    Public DrawPart8 As Boolean = True
    Public DrawPart9 As Boolean = True
    Public DrawPart10 As Boolean = True
    Public DrawToLayerType As Integer = 2
    Public CustomLayerToDraw As Integer = 1
    Public CharFillCurveNow As Boolean = False
    Public CharOffsetOutLineNow As Boolean = False
    Public TheCADAppName As String = "中望CAD"
    Public GroupCurveTo_ZWCAD_AutoCAD As Boolean = True
    Public AutoSaveSourceFile As Boolean = False
    Public AutoFitCurrentView As Boolean = False
    Public AutoFitToHilightObj As Boolean = False
    Public Update_ReplaceFirst As Boolean = True
    Public ShowTempMessageBoolean As Boolean = False
    Public CharFillAreaScale As Double = 1.0
    Public OverlapCurveNum As Integer = 200
    Public DisplayScreenSize As Double = 3.0
    Public ShowReadFontLibWindow As Boolean = True
    Public ShowTextCenPtTrack As Boolean = False
    Public CAMCutStepMinLen As Double = 0.1
    Public TheTotalAngleDecimalNum As Integer = 12
    Public TheRotAngleDecimalNum As Integer = 15
    Public TheSinkSolidTextBooleanID As Boolean = True
    Public SmoothSplineDistTol As Double = 0.0254
    Public SmoothSplineAngleTol As Double = 5.0
    Public SmoothSplineSegmentNum As Integer = 5
    Public SmoothSplineSegmentLen As Double = 5.0
    Public SmoothSpLineMaxDegree As Integer = 7
    Public ShortCurveBeforeJoin_ID As Boolean = True
    Public ShortCurveLengthDelat As Double = 0.5
    Public DraftLabelCharHeight As Double = 3.0
    Public DraftLabelCharScale As Double = 0.65
    Public DraftLabelArrowSize As Double = 3.6
    Public DraftLabelArrowAngle As Double = 20.0
    Public DraftLabelOffset As Double = 20.0
    Public DraftLabelTextRot As Boolean = False
    Public DraftLabelCharDistScale As Double = 0.1
    Public DraftLabelCharLineDistScale As Double = 0.5
    Public DraftLabelRemOutOpt As Integer = 1
    Public TheVectComputLength As Double = 0.5
    Public TheCurveStringRangeRadius As Double = 150.0
    Public MaxSplineDivChordOfCurve As Double = 0.0254
    Public MaxSplineDivLengthOfCurve As Double = 1.0
    Public MaxSplineDivAngleOfCurve As Double = 0.5
    Public MinSplinePtIndex As Integer = 3
    Public ArcMaxExplodeAngle As Double = 6.0
    Public ArcMaxExplodeLength As Double = 2.0
    Public UseCustomTolearnce As Boolean = False
    Public CurveThinkToTanAngle As Double = 165.0
    Public CurveThinkToLineLen As Double = 1.5
    Public CurveThinkToArcLen As Double = 1.5
    Public CurveThinkToLineCharHeigthPercetLen As Double = 25.0
    Public CurveThinkToArcCharHeigthPercentLen As Double = 50.0
    Public TheDistTolScale As Double = 5.0
    Public TheAngleTolScale As Double = 5.0
    Public OffsetTolearnceScale As Double = 0.5
    Public TheChainTolearnce As Double = 0.0005
    Public MoreCutParamFormShowID As Integer = 0
    Public MoreCutParamFormShowType As Integer = 0
    Public MoreCutParamFormShowLast As Integer = 0
    Public CharDistScale As Double = 1.0
    Public CharDistScale2 As Double = 1.0
    Public HideCharScale As Double = 1.0
    Public NormalAngleFac As Double = 1.0
    Public TheMainInsertLocation As Integer = 0
    Public InsertHideCode As Integer = 0
    Public InsertHideChar As String = ""
    Public InsertHideLocation As Integer = 0
    Public InsertHideCharFormZoom As Double = 1.0
    Public InsertHideCharFormWidth As Integer = 200
    Public insertHideCharFormHeigth As Integer = 300
    Public StartFormCharComb As Boolean = False
    Public CurrentHideChar As String = "#"
    Public HideCharNumColorForCAM As Integer = -9999
    Public CreateLinkExpress As Boolean = False
    Public CharFontLibReadIndex As Integer = -1
    Public FontPathForSearch(5) As String
    Public attachRemString As String = ""
    Public ProgressIsRun As Boolean = True
    ''' <summary>
    ''' Twenty strings, two for each numbered set from 1 to 10, all empty at start.
    ''' </summary>
    Public CharLeft1_1 As String = ""
    Public CharLeft1_2 As String = ""
    Public CharLeft2_1 As String = ""
    Public CharLeft2_2 As String = ""
    Public CharLeft3_1 As String = ""
    Public CharLeft3_2 As String = ""
    Public CharLeft4_1 As String = ""
    Public CharLeft4_2 As String = ""
    Public CharLeft5_1 As String = ""
    Public CharLeft5_2 As String = ""
    Public CharLeft6_1 As String = ""
    Public CharLeft6_2 As String = ""
    Public CharLeft7_1 As String = ""
    Public CharLeft7_2 As String = ""
    Public CharLeft8_1 As String = ""
    Public CharLeft8_2 As String = ""
    Public CharLeft9_1 As String = ""
    Public CharLeft9_2 As String = ""
    Public CharLeft10_1 As String = ""
    Public CharLeft10_2 As String = ""
    ''' <summary>
    ''' This path comes from the environment variable directly rather than from
    ''' gate.The_UGII_BASE_DIR_Path. If UGII_BASE_DIR is unset, GetEnvironmentVariable returns
    ''' Nothing and the path starts at "\GALROTEC_Soft", the root of the current drive.
    ''' </summary>
    Public NewFontLibToOpen As String = Environment.GetEnvironmentVariable("UGII_BASE_DIR") & "\GALROTEC_Soft\ArcText\Temp\MyFont.flb"
    Public NewFontLibType As Integer = 0
    ''' <summary>
    ''' Twenty arrays, two per numbered set, each with TheWindowsCharUpBoundary + 1 entries.
    ''' DistHideChar and its Trans copy below use the same bound, so an index valid in one is valid
    ''' in all.
    ''' </summary>
    Public MyCharPart1_1(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart1_2(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart2_1(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart2_2(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart3_1(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart3_2(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart4_1(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart4_2(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart5_1(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart5_2(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart6_1(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart6_2(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart7_1(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart7_2(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart8_1(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart8_2(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart9_1(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart9_2(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart10_1(TheWindowsCharUpBoundary) As UnitFontFormat
    Public MyCharPart10_2(TheWindowsCharUpBoundary) As UnitFontFormat
    Public DistHideChar(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheTransDistHideChar(TheWindowsCharUpBoundary) As DistHideCharType
    Public LetOriPath As String = ""
    Public LetOriPath2 As String = ""
    Public TxtOriPath As String = ""
    Public SourceFileName As String = "Start.rtf"
    Public SourceFilePathName As String = ""
    Public SourcePortFileName As String = "Source.srce"
    Public DefOriPath As String = ""
    Public TheCharObjNumBoundary As Integer = 2000
    ''' <summary>
    ''' Each is a two-element array with indices 0 and 1. The Ori arrays have the same size as the
    ''' working ones beside them.
    ''' </summary>
    Public CharFacHor(1) As Double
    Public CharFacHorOri(1) As Double
    Public CharHeight(1) As Double
    Public CharHeightOri(1) As Double
    Public CharDist(1) As Double
    ''' <summary>
    ''' Square tables indexed by two values from 0 to ThePairOfCharBoundary, so each holds
    ''' (ThePairOfCharBoundary + 1) squared doubles. The Trans copies have the same shape.
    ''' </summary>
    Public CombStrValue(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public CombSpaceValue(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheTransCombStrValue(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheTransCombSpaceValue(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public RotateAngle(1) As Double
    ''' <summary>
    ''' Three coordinates at indices 0 to 2. The three tags that follow start as Tag.Null, the
    ''' NXOpen value for no object.
    ''' </summary>
    Public TheIniWcsOriPt(2) As Double
    Public TheIniMatrixTag As Tag = Tag.Null
    Public TheIniWcsTag As Tag = Tag.Null
    Public TheIniTempWcsTag As Tag = Tag.Null
    Public LocationRotPhase As Double = 0.0
    Public DrawOnlyUsePartProfile As Boolean = False
    Public RotCenterPoint(2) As Double
    ''' <summary>
    ''' These offsets are kept as text with a period as decimal point, not as numbers. Any use as a
    ''' value needs a parse step.
    ''' </summary>
    Public ArcAlignOffsetTotalValueStr As String = "0.0"
    Public ArcAlignOffsetValueStr As String = "0.0"
    Public ArcAlignLinkOffsetValueStr As String = "0.0"
    Public ArcAlignRadOffsetTotalValueStr As String = "0.0"
    Public ArcAlignRadOffsetValueStr As String = "0.0"
    Public ArcAlignRadLinkOffsetValueStr As String = "0.0"
    Public DrawBoundary As Boolean = False
    Public VerLineAngle As Double = 0.0
    Public DrawTextToCylinder As Boolean = False
    ''' <summary>
    ''' Ten found flags for sets 01 to 10. They are followed by twenty ReadAgain flags, named by set
    ''' and sub-part: 11 and 12 for set 1, up to 101 and 102 for set 10. All start False.
    ''' </summary>
    Public Font2Found_01 As Boolean = False
    Public Font2Found_02 As Boolean = False
    Public Font2Found_03 As Boolean = False
    Public Font2Found_04 As Boolean = False
    Public Font2Found_05 As Boolean = False
    Public Font2Found_06 As Boolean = False
    Public Font2Found_07 As Boolean = False
    Public Font2Found_08 As Boolean = False
    Public Font2Found_09 As Boolean = False
    Public Font2Found_10 As Boolean = False
    Public FontLib11ReadAgain As Boolean = False
    Public FontLib12ReadAgain As Boolean = False
    Public FontLib21ReadAgain As Boolean = False
    Public FontLib22ReadAgain As Boolean = False
    Public FontLib31ReadAgain As Boolean = False
    Public FontLib32ReadAgain As Boolean = False
    Public FontLib41ReadAgain As Boolean = False
    Public FontLib42ReadAgain As Boolean = False
    Public FontLib51ReadAgain As Boolean = False
    Public FontLib52ReadAgain As Boolean = False
    Public FontLib61ReadAgain As Boolean = False
    Public FontLib62ReadAgain As Boolean = False
    Public FontLib71ReadAgain As Boolean = False
    Public FontLib72ReadAgain As Boolean = False
    Public FontLib81ReadAgain As Boolean = False
    Public FontLib82ReadAgain As Boolean = False
    Public FontLib91ReadAgain As Boolean = False
    Public FontLib92ReadAgain As Boolean = False
    Public FontLib101ReadAgain As Boolean = False
    Public FontLib102ReadAgain As Boolean = False
    ''' <summary>
    ''' Four flags, indices 0 to 3.
    ''' </summary>
    Public OptIdcate(3) As Boolean
    Public SlantLine_OutToLine As Boolean = False
    Public HorLine_OutToLine As Boolean = False
    Public AllLine_OutToSpline1 As Boolean = False
    ''' <summary>
    ''' The first table has 16 entries, indices 0 to 15. The second has 256 entries, indices 0 to
    ''' 255.
    ''' </summary>
    Public TheKnownColor(15) As TheColorStructure
    Public AcadTureColorStruct(255) As TheColorStructure
    Public AcadTrueColorReadID As Boolean = False
    Public UseCustomColor As Boolean = False
    Public UseSplineSlop As Boolean = True
    Public LongTanCurveJoinedID As Boolean = False
    Public Text3DColorUseParent As Boolean = False
    ''' <summary>
    ''' These integer color fields all start at 1. The Rgb arrays further down each hold three
    ''' doubles at indices 0 to 2.
    ''' </summary>
    Public TheTextColor As Integer = 1
    Public TheCenterLineColor As Integer = 1
    Public TheFillColor As Integer = 1
    Public TheBoundaryColor As Integer = 1
    Public The3DFaceTextColor As Integer = 1
    Public TheOutSideColor As Integer = 1
    Public TheInSideColor As Integer = 1
    Public TheOpenColor As Integer = 1
    Public TheSinkHoleColor As Integer = 1
    Public TheHoleColor As Integer = 1
    Public TheMHoleColor As Integer = 1
    Public TheVentHoleColor As Integer = 1
    Public TheVentLineColor As Integer = 1
    ''' <summary>
    ''' Each array here starts as Nothing, and the related indexes start at -1. Code that stores an
    ''' element must allocate the array first, because indexing Nothing throws
    ''' NullReferenceException.
    ''' </summary>
    Public TheSolidSinkTextBody As Body() = Nothing
    Public TheSolidSinkTextIndex As Integer = -1
    Public TheSinkTextBooleanFeature As Features.BooleanFeature = Nothing
    Public TheSolidTextBodyTag As Tag() = Nothing
    Public TheSolidTextBodyIndex As Integer = -1
    Public TheSolidFillBodyTag As Tag() = Nothing
    Public TheSolidFillBodyIndex As Integer = -1
    Public TheSolidDeleteObject As NXObject() = Nothing
    Public TheProjCurveTextTag As Tag() = Nothing
    Public TheProjCurveTextIndex As Integer = -1
    Public Block_Offset_AddValue As Double = 0.0
    ''' <summary>
    ''' This array has ten entries, indices 0 to 9. TheTextFormatParam has eleven, indices 0 to 10.
    ''' </summary>
    Public ThePartDataSetup(9) As PartSetupDataStruct
    Public TheTextFormatParam(10) As TextParamFormat
    ''' <summary>
    ''' Ten sets, each of a combination table, a space table and a hide-char array. Every one has
    ''' the same shape as CombStrValue, CombSpaceValue and DistHideChar above, so values can be
    ''' copied element by element between them.
    ''' </summary>
    Public TheCombStrValue1(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheCombSpaceValue1(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheDistHideChar1(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheCombStrValue2(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheCombSpaceValue2(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheDistHideChar2(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheCombStrValue3(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheCombSpaceValue3(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheDistHideChar3(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheCombStrValue4(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheCombSpaceValue4(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheDistHideChar4(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheCombStrValue5(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheCombSpaceValue5(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheDistHideChar5(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheCombStrValue6(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheCombSpaceValue6(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheDistHideChar6(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheCombStrValue7(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheCombSpaceValue7(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheDistHideChar7(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheCombStrValue8(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheCombSpaceValue8(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheDistHideChar8(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheCombStrValue9(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheCombSpaceValue9(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheDistHideChar9(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheCombStrValue10(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheCombSpaceValue10(ThePairOfCharBoundary, ThePairOfCharBoundary) As Double
    Public TheDistHideChar10(TheWindowsCharUpBoundary) As DistHideCharType
    Public TheCurrentBoxLineCount As Integer = -1
    ''' <summary>
    ''' Ten rows by two columns: first index 0 to 9, second 0 to 1.
    ''' </summary>
    Public TheFillDistType(9, 1) As Integer
    ''' <summary>
    ''' Single-precision values, one per numbered set, all 1.0 at start.
    ''' </summary>
    Public TheBakZoomFacValue1 As Single = 1.0F
    Public TheBakZoomFacValue2 As Single = 1.0F
    Public TheBakZoomFacValue3 As Single = 1.0F
    Public TheBakZoomFacValue4 As Single = 1.0F
    Public TheBakZoomFacValue5 As Single = 1.0F
    Public TheBakZoomFacValue6 As Single = 1.0F
    Public TheBakZoomFacValue7 As Single = 1.0F
    Public TheBakZoomFacValue8 As Single = 1.0F
    Public TheBakZoomFacValue9 As Single = 1.0F
    Public TheBakZoomFacValue10 As Single = 1.0F
    ''' <summary>
    ''' Ten RichTextBox controls, one per numbered set. They are created once at module
    ''' initialization and live as long as the module, apart from the lifetime of any form.
    ''' </summary>
    Public TheBakRitchTextBox1 As New System.Windows.Forms.RichTextBox()
    Public TheBakRitchTextBox2 As New System.Windows.Forms.RichTextBox()
    Public TheBakRitchTextBox3 As New System.Windows.Forms.RichTextBox()
    Public TheBakRitchTextBox4 As New System.Windows.Forms.RichTextBox()
    Public TheBakRitchTextBox5 As New System.Windows.Forms.RichTextBox()
    Public TheBakRitchTextBox6 As New System.Windows.Forms.RichTextBox()
    Public TheBakRitchTextBox7 As New System.Windows.Forms.RichTextBox()
    Public TheBakRitchTextBox8 As New System.Windows.Forms.RichTextBox()
    Public TheBakRitchTextBox9 As New System.Windows.Forms.RichTextBox()
    Public TheBakRitchTextBox10 As New System.Windows.Forms.RichTextBox()
    ''' <summary>
    ''' TheUpdateDate, PL_ArcLenght and FindPartCenter each have ten entries, indices 0 to 9. The
    ''' RefPart values are plain doubles, and RefPartRadius starts at the same 235.0 that
    ''' TheDistSpecifyRadStr holds as text.
    ''' </summary>
    Public TheUpdateDate(9) As TheUpdateStruct
    Public RefPartRadius As Double = 235.0
    Public RefPartHeight As Double = 10.0
    Public PL_ArcLenght(9) As Double
    Public FindPartCenter(9) As Boolean
    Public AddSplineKnockPoint As Boolean = True
    ''' <summary>
    ''' Six entries each, indices 0 to 5.
    ''' </summary>
    Public HzkBottomHoleDia(5) As Double
    Public HzkBottomSinkDia(5) As Double
    Public HzkBottomMholeDia(5) As Double
    Public HzkBottomBoltHeadHeigth(5) As Double
    Public HzkBottomBoltMateLen(5) As Double
    Public DrawTextReallyNow As Boolean = True
    Public RtboxZoom As Double = 1.0
    ''' <summary>
    ''' One Single per numbered set, all 1.0 at start. RtboxZoom above is a Double, so assigning it
    ''' to one of these narrows the precision.
    ''' </summary>
    Public ZoomBox1 As Single = 1.0F
    Public ZoomBox2 As Single = 1.0F
    Public ZoomBox3 As Single = 1.0F
    Public ZoomBox4 As Single = 1.0F
    Public ZoomBox5 As Single = 1.0F
    Public ZoomBox6 As Single = 1.0F
    Public ZoomBox7 As Single = 1.0F
    Public ZoomBox8 As Single = 1.0F
    Public ZoomBox9 As Single = 1.0F
    Public ZoomBox10 As Single = 1.0F
    Public TheUGNXFontZoomScale As Double = 1.0
    Public TheUGNXFontPreviewText As String = "AaBbYyZz"
    ''' <summary>
    ''' Thirteen three-element arrays, each with components at indices 0 to 2 and all zero at start.
    ''' </summary>
    Public TextColorRgb(2) As Double
    Public CenLineColorRgb(2) As Double
    Public FillColorRgb(2) As Double
    Public BoundaryColorRgb(2) As Double
    Public Text3DColorRgb(2) As Double
    Public TextOutSideColorRgb(2) As Double
    Public TextInsideColorRgb(2) As Double
    Public TextOpenColorRgb(2) As Double
    Public SinkHoleColorRgb(2) As Double
    Public HoleColorRgb(2) As Double
    Public MHoleColorRgb(2) As Double
    Public VentLineColorRgb(2) As Double
    Public VentHoleColorRgb(2) As Double
    Public TheExpressUseValue As Double = 0.0
    ''' <summary>
    ''' Ten entries, indices 0 to 9.
    ''' </summary>
    Public HZK_Data_Local(9) As HZK_Struct
    ''' <summary>
    ''' This is held as text rather than as a Double. Reading it as a number depends on the culture
    ''' used to parse it, since the string uses a period as decimal point.
    ''' </summary>
    Public TheDistSpecifyRadStr As String = "235.0"
    Public TheFillLineAngle As Double = 0.0
    Public TheFillMothedType As Integer = 0
    ''' <summary>
    ''' Starts unallocated. A rectangular array must be assigned before any element is read or
    ''' written.
    ''' </summary>
    Public ThePtValue2Dim As Double(,) = Nothing
    ''' <summary>
    ''' A TextBox created at module initialization and shared by all callers, so its Text persists
    ''' between calls.
    ''' </summary>
    Public TheExpTextBridge As New System.Windows.Forms.TextBox()
    ''' <summary>
    ''' Three coordinates at indices 0 to 2.
    ''' </summary>
    Public NewPt_PtRotateComput(2) As Double
    ''' <summary>
    ''' Six parallel arrays of 301 doubles each, indices 0 to 300. Any index above 300 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public xTemp(300) As Double
    Public yTemp(300) As Double
    Public zTemp(300) As Double
    Public VectX(300) As Double
    Public VectY(300) As Double
    Public VectZ(300) As Double
    Public ExpressionRightID As Boolean = True

    ''' <summary>
    ''' Writes, in order: a SubTitleStart line, eight lines each joining a title and an attribute
    ''' with the control character U+001F, a SubTitleEnd line, then three name/value lines. A reader
    ''' must split title lines on U+001F. It should split the last three lines only at their first
    ''' slash, since a value may itself contain a slash.
    ''' </summary>
    Public Sub SaveLastExcelTitle(ThisExcelTitleFile As String)
        Dim StreamW As StreamWriter
        ' False means overwrite, so an existing file is replaced rather than appended to.
        ' Encoding.Default is the platform default encoding, and reading the file back needs the
        ' same one. The constructor is outside the Try, so a failure to open the file reaches the
        ' caller.
        StreamW = New StreamWriter(ThisExcelTitleFile, False, Encoding.Default)
        Try
            StreamW.WriteLine("SubTitleStart")
            For II As Integer = 0 To 7
                ' The & operator turns Nothing into an empty string. For example, title "A" with
                ' attribute Nothing gives the line "A" followed only by U+001F.
                StreamW.WriteLine(TheOutToExcelItemSubTitle(II) & ChrW(&H1F) & TheOutToExcelItemSubAttrib(II))
            Next
            StreamW.WriteLine("SubTitleEnd")
            ' Each line is the field name, a slash and the value. A value of "X" gives the line
            ' TheOutToExcelItemHzkTitle/X.
            StreamW.WriteLine("TheOutToExcelItemHzkTitle" & "/" & TheOutToExcelItemHzkTitle)
            StreamW.WriteLine("TheOutToExcelItemDalbezoTitle" & "/" & TheOutToExcelItemDalbezoTitle)
            StreamW.WriteLine("TheOutToExcelItemHzkCompanyName" & "/" & TheOutToExcelItemHzkCompanyName)
        Catch ex As Exception
        Finally
            ' This runs whether or not a write failed, flushing buffered text and releasing the
            ' file. Because the Catch above drops write exceptions, the call returns normally even
            ' if only part of the file was written.
            If StreamW IsNot Nothing Then StreamW.Close()
        End Try
    End Sub

End Module
