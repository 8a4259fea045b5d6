' Holds the shared state for the Comput module: COM references to ZWCAD, AutoCAD and Excel, each
' paired with a Boolean start flag; numeric constants and tolerances; font-library read flags; and
' numbered sets of layout, color and font settings for up to ten text boxes. Because the module is
' Partial, every part of Comput reads and writes these same fields, and Public members are visible
' to the rest of the project as well. Values set by one routine stay in place for the next until
' something overwrites them. Non-constant fields start at Visual Basic defaults (zero, False or
' Nothing) until code assigns them.
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.PDM
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Management

Partial Module Comput
    ''' <summary>
    ''' ZWCADApp, ZWCADDoc and MoSpace_ZW form one chain from the application down to its document
    ''' and model space, and ZWCADStart_ID is the Boolean flag that goes with them, False until
    ''' assigned.
    ''' </summary>
    Public ZWCADApp As ZWCAD.ZcadApplication    '批址使用的CAD
    Public ZWCADDoc As ZWCAD.ZcadDocument
    Public MoSpace_ZW As ZWCAD.ZcadModelSpace
    Public ZWCADStart_ID As Boolean
    ''' <summary>
    ''' Mirrors the ZWCAD set for AutoCAD: application, document, model space, and the AcadStart_ID
    ''' flag.
    ''' </summary>
    Public AcadApp As AutoCAD.AcadApplication
    Public AcadDoc As AutoCAD.AcadDocument
    Public MoSpace As AutoCAD.AcadModelSpace
    Public AcadStart_ID As Boolean
    ''' <summary>
    ''' The Excel interop set follows the same pattern: application, workbook, worksheet, and the
    ''' ExcelStart_ID_Work flag.
    ''' </summary>
    Public ExcelAppWork As Microsoft.Office.Interop.Excel.Application
    Public ExcelBookWork As Microsoft.Office.Interop.Excel.Workbook   '创建Excel的工作簿
    Public ExcelSheetWork As Microsoft.Office.Interop.Excel.Worksheet
    Public ExcelStart_ID_Work As Boolean
    Public TheOutToExcelItemHzkTitle As String
    Public TheOutToExcelItemDalbezoTitle As String
    Public TheOutToExcelItemHzkCompanyName As String
    Public TheLocalTempBox As Int32
    Public ID_DrawFontBoundary As Boolean

    Public HideTextCurve As Boolean
    Public HzkFormBeenOpen As Boolean
    Public DrawPartOneCenterLine As Boolean
    Public ExportToZWCAD_AutoCAD As Int32
    Public CurveObligeToAcadXYPlain As Boolean
    Public BreakSplineForAcad As Boolean
    Public ShowTempMessageTime As Double
    Public DraftLabelPlanPt_Z As Double
    Public DraftLabelArrowLocation As Int32
    Public DraftLabelLocationOffset As Double
    Public Const PI As Double = Math.PI
    ''' <summary>
    ''' One full turn in radians, about 6.2832.
    ''' </summary>
    Public Const PI_2 As Double = 2 * PI
    ''' <summary>
    ''' Degrees to radians: 90 * PiDivBy180 = PI / 2, about 1.5708.
    ''' </summary>
    Public Const PiDivBy180 As Double = PI / 180
    ''' <summary>
    ''' Radians to degrees: (PI / 2) * RadianToDegree = 90.
    ''' </summary>
    Public Const RadianToDegree As Double = 180 / Math.PI
    Public Const RoundRemain As Int32 = 10
    Public Const RoundTolearnce As Double = 0.00001
    Public TheLineTolearnce As Double
    Public TheAngleTolearnce As Double
    Public TheUsedLineTolearnce As Double
    Public TheUsedAngleTolearnce As Double
    ''' <summary>
    ''' Square root of two written as a literal, because a Visual Basic Const needs a constant
    ''' expression and cannot call Math.Sqrt.
    ''' </summary>
    Public Const Sqrt_2_Const As Double = 1.4142135623730951
    ''' <summary>
    ''' Custom .NET number format with at least one integer digit and one decimal digit, plus up to
    ''' ten optional decimals. For example, 3 formats as "3.0", 0.5 as "0.5" and 1.23456 as
    ''' "1.23456". Digits past the eleventh decimal are rounded away.
    ''' </summary>
    Public Const StrOutFormat As String = "0.0#########"
    Public Const NumOutFormat As Int32 = 12
    Public Const THE_DIM_BOUNDARY_ADD_NUM As Double = 0.5
    ''' <summary>
    ''' 65535 is the largest value a .NET Char (a UTF-16 code unit) can hold.
    ''' </summary>
    Public Const TheWindowsCharUpBoundary As Int32 = 65535
    Public Const Char_Count_Boundary As Int32 = 5000
    Public Const ThePairOfCharBoundary As Int32 = 126
    Public LineMinLenInFontLib As Double
    Public MaxLenInLib As Double
    Public UnWrapCurvePlan_ZC As Double
    Public CharDistScaleStr As String
    Public HideCharScaleStr As String
    Public TempFilePatternToDelete As String()
    Public DeleteTempFile As Boolean   '删除temp;txt文件
    Public JoinCurve As Boolean
    Public TheLinkExpressToNX As String()
    Public TheUpdateID As Int32
    Public TheUpdateSendID As Int32
    Public CharAlreadyRead1 As Boolean '第1套字符库的读入标识，防止重复读入，字符超过5000才有意义
    Public CharAlreadyRead2 As Boolean
    Public CharAlreadyRead3 As Boolean
    Public CharAlreadyRead4 As Boolean
    Public CharAlreadyRead5 As Boolean
    Public CharAlreadyRead6 As Boolean
    Public CharAlreadyRead7 As Boolean
    Public CharAlreadyRead8 As Boolean
    Public CharAlreadyRead9 As Boolean
    Public CharAlreadyRead10 As Boolean
    ''' <summary>
    ''' Unnumbered counterpart of the ten numbered flags above; like them, it starts as False.
    ''' </summary>
    Public CharAlreadyRead As Boolean
    Public BridgeFoldOfFontLib As String   '->只要放这个地方，以后就不用修改此文件Form_ArcText了
    Public LocalFoldOfFontLib As String
    Public CopyFontLibToLocal As Boolean
    Public TheCurrentRichBox As System.Windows.Forms.RichTextBox
    Public TheCurrentChar As String
    ''' <summary>
    ''' Declared without bounds, so ClassTxt is Nothing until it is ReDim'd. StrIndex starts at 0.
    ''' </summary>
    Public ClassTxt() As TextFormat
    Public StrIndex As Integer
    Public SourceFileOnlyPath As String   ' 源文件的路径   - 为了将Excel中Com组件取出（含字库）

    Public SourcePortFileOnlyPath As String
    Public DrawTextToLine As Boolean
    Public DrawTextToArc As Boolean
    Public DrawTextToIni As Boolean
    Public TheCharLineNum As Int32
    Public TheCharArcNum As Int32
    Public TheCharSplineNum As Int32
    Public SpaceCharWidth As Double
    Public LineDist As Double
    Public EqualWidth1 As Boolean
    Public EqualWidth2 As Boolean
    Public TypeLineDist As Int32  ' 行间距的起算方式
    Public WidthToFill As Double
    Public FacToFill As Double ' 填充的系数
    Public ComputFillTimes As Int32
    ''' <summary>
    ''' TheFillStruct is Nothing until it is allocated, and TheFillStructNum starts at 0. The array
    ''' and the count are separate fields, so code that resizes one must keep the other in step.
    ''' </summary>
    Public TheFillStruct() As FillStructure
    Public TheFillStructNum As Int32
    Public CombBound1 As Int32
    Public CombBound2 As Int32
    Public HideCharBound As Int32
    Public Comb_FileName As String
    Public RotateRadius As Double
    Public LocationAngle As Double    ' 后来所加的一个角度参数

    Public LocationRotAngle_Ini As Double  '放在上面的角度，仅仅用于弧线。
    Public LocationTransLineTextAngle As Double
    Public TotalRotAngle As Double
    Public TotalRotAngleOn As Boolean
    Public TotalRadiusOn As Boolean
    ''' <summary>
    ''' The AngleNToOne values, the AngleNAlignValue values and the UseNAngleToOne flags are
    ''' numbered from 2 to 10 only; there is no member for 1.
    ''' </summary>
    Public Angle2ToOne As Double
    Public Angle3ToOne As Double
    Public Angle4ToOne As Double
    Public Angle5ToOne As Double
    Public Angle6ToOne As Double
    Public Angle7ToOne As Double
    Public Angle8ToOne As Double
    Public Angle9ToOne As Double
    Public Angle10ToOne As Double
    Public Angle2AlignValue As Double
    Public Angle3AlignValue As Double
    Public Angle4AlignValue As Double
    Public Angle5AlignValue As Double
    Public Angle6AlignValue As Double
    Public Angle7AlignValue As Double
    Public Angle8AlignValue As Double
    Public Angle9AlignValue As Double
    Public Angle10AlignValue As Double
    Public Use2AngleToOne As Boolean
    Public Use3AngleToOne As Boolean
    Public Use4AngleToOne As Boolean
    Public Use5AngleToOne As Boolean
    Public Use6AngleToOne As Boolean
    Public Use7AngleToOne As Boolean
    Public Use8AngleToOne As Boolean
    Public Use9AngleToOne As Boolean
    Public Use10AngleToOne As Boolean
    Public RotCenterByArc_Z_Offset As Double
    Public ArcAlignTotalType As Int32
    Public ArcAlignType As Int32
    Public ArcAlignLinkType As Int32
    Public ArcAlignRadTotalType As Int32
    Public ArcAlignRadType As Int32
    Public ArcAlignRadLinkType As Int32
    Public TheLocateCenterLineExten As Double
    ''' <summary>
    ''' FinalTxt, like ClassTxt, is Nothing until it is allocated, and FinalIndex starts at 0.
    ''' </summary>
    Public FinalTxt() As FinalFormat
    Public FinalIndex As Integer
    ''' <summary>
    ''' These four arrays are unbounded declarations and stay Nothing until something allocates
    ''' them.
    ''' </summary>
    Public TheCurrentNormalscale() As Double
    Public TheLineCenNormalScale() As Double
    Public TheAccurateNormalscale() As NormalScaleStruct
    Public TheAccurateCenNormalScale() As Double
    Public CurrentIndex As Integer
    Public MaxSplineNumber As Int32       ' 字体库最高的Spline点数
    Public MaxPointNumber As Int32  ' 字体库中最大的节点数,
    Public CharSpace As Boolean
    Public GiveTip As Int32
    Public GiveTip2_1 As Int32
    Public GiveTip2_2 As Int32
    Public GiveTip2_3 As Int32
    Public GiveTip2_4 As Int32
    Public GiveTip2_5 As Int32
    Public GiveTip2_6 As Int32
    Public GiveTip2_7 As Int32
    Public GiveTip2_8 As Int32
    Public GiveTip2_9 As Int32
    Public GiveTip2_10 As Int32
    ''' <summary>
    ''' Ten read flags numbered 2_1 to 2_10, matching the GiveTip2_N counters above by suffix; all
    ''' start as False.
    ''' </summary>
    Public FontLibRead2_1 As Boolean
    Public FontLibRead2_2 As Boolean
    Public FontLibRead2_3 As Boolean
    Public FontLibRead2_4 As Boolean
    Public FontLibRead2_5 As Boolean
    Public FontLibRead2_6 As Boolean
    Public FontLibRead2_7 As Boolean
    Public FontLibRead2_8 As Boolean
    Public FontLibRead2_9 As Boolean
    Public FontLibRead2_10 As Boolean
    ''' <summary>
    ''' One foreground color per numbered box. Color is a structure, so an unassigned entry holds
    ''' Color.Empty rather than a visible color.
    ''' </summary>
    Public RTBox1MainColor1 As System.Drawing.Color   '  平常所用的颜色是金色  设置前景颜色
    Public RTBox2MainColor1 As System.Drawing.Color
    Public RTBox3MainColor1 As System.Drawing.Color
    Public RTBox4MainColor1 As System.Drawing.Color
    Public RTBox5MainColor1 As System.Drawing.Color
    Public RTBox6MainColor1 As System.Drawing.Color
    Public RTBox7MainColor1 As System.Drawing.Color
    Public RTBox8MainColor1 As System.Drawing.Color
    Public RTBox9MainColor1 As System.Drawing.Color
    Public RTBox10MainColor1 As System.Drawing.Color
    ''' <summary>
    ''' Background colors for the same ten boxes, also Color.Empty until set.
    ''' </summary>
    Public RTBox1MainColor2 As System.Drawing.Color  '  设置背景颜色
    Public RTBox2MainColor2 As System.Drawing.Color
    Public RTBox3MainColor2 As System.Drawing.Color
    Public RTBox4MainColor2 As System.Drawing.Color
    Public RTBox5MainColor2 As System.Drawing.Color
    Public RTBox6MainColor2 As System.Drawing.Color
    Public RTBox7MainColor2 As System.Drawing.Color
    Public RTBox8MainColor2 As System.Drawing.Color
    Public RTBox9MainColor2 As System.Drawing.Color
    Public RTBox10MainColor2 As System.Drawing.Color
    ''' <summary>
    ''' The font fields use the RTBBox prefix while the color fields use RTBox. Font is a reference
    ''' type, so each of these is Nothing until assigned.
    ''' </summary>
    Public RTBBox1MainFont1 As System.Drawing.Font
    Public RTBBox2MainFont1 As System.Drawing.Font
    Public RTBBox3MainFont1 As System.Drawing.Font
    Public RTBBox4MainFont1 As System.Drawing.Font
    Public RTBBox5MainFont1 As System.Drawing.Font
    Public RTBBox6MainFont1 As System.Drawing.Font
    Public RTBBox7MainFont1 As System.Drawing.Font
    Public RTBBox8MainFont1 As System.Drawing.Font
    Public RTBBox9MainFont1 As System.Drawing.Font
    Public RTBBox10MainFont1 As System.Drawing.Font

    Public RTBBox1MainFont2 As System.Drawing.Font
    Public RTBBox2MainFont2 As System.Drawing.Font
    Public RTBBox3MainFont2 As System.Drawing.Font
    Public RTBBox4MainFont2 As System.Drawing.Font
    Public RTBBox5MainFont2 As System.Drawing.Font
    Public RTBBox6MainFont2 As System.Drawing.Font
    Public RTBBox7MainFont2 As System.Drawing.Font
    Public RTBBox8MainFont2 As System.Drawing.Font
    Public RTBBox9MainFont2 As System.Drawing.Font
    Public RTBBox10MainFont2 As System.Drawing.Font
    ''' <summary>
    ''' Unnumbered color and font settings that sit alongside the ten numbered sets; the fonts are
    ''' Nothing and the colors Color.Empty until set.
    ''' </summary>
    Public RTBoxMainColor1 As System.Drawing.Color  '  设置前景颜色
    Public RTBoxMainColor2 As System.Drawing.Color  '  前一个颜色设置正文，后一个颜色设置背景颜色<---这样看起来比较怪
    Public RTBBackColor As System.Drawing.Color
    Public RTBBoxMainFont1 As System.Drawing.Font
    Public RTBBoxMainFont2 As System.Drawing.Font
    Public RTBHideCharColor As System.Drawing.Color
    Public RTBHideCharFont As System.Drawing.Font
    Public RTBBoxMainIniFont1 As System.Drawing.Font
    Public RTBBoxMainIniFont2 As System.Drawing.Font
    Public TheUGNXUsedFont As Drawing.Font
    Public TheUGNXFontHasBeenSet As Boolean
    Public TheUGNXFontColor As Drawing.Color
    ''' <summary>
    ''' Thirteen Inherit...Color fields, whose name stems match the thirteen ...ColorLabel Int32
    ''' fields declared further down.
    ''' </summary>
    Public InheritTextColor As TheColorStructure
    Public InheritCenLineColor As TheColorStructure
    Public InheritFillColor As TheColorStructure
    Public InheritBoundaryColor As TheColorStructure
    Public Inherit3DColor As TheColorStructure   '2013-9
    Public InheritOutSideColor As TheColorStructure
    Public InheritInSideColor As TheColorStructure
    Public InheritOpenColor As TheColorStructure
    Public InheritSinkHoleColor As TheColorStructure
    Public InheritHoleColor As TheColorStructure
    Public InheritMHoleColor As TheColorStructure
    Public InheritVentHoleColor As TheColorStructure
    Public InheritVentLineColor As TheColorStructure
    Public ColorDefault As Int32
    Public UseLibOwenSetup As Boolean
    Public TheColorFilePath As String
    Public TheColorFileName As String
    Public TheSolidDeleteIndex As Int32
    Public FontDefault As Int32
    Public LayerDefault As Int32
    Public AlignAngle As Boolean
    Public Block_Offset_AddValue_Temp As Double  '记录临时变量

    ''' <summary>
    ''' AlignMth is unnumbered, and AlignMth_1 to AlignMth_10 follow the same ten-way numbering as
    ''' the box settings.
    ''' </summary>
    Public AlignMth As Int32
    Public AlignMth_1 As Int32
    Public AlignMth_2 As Int32
    Public AlignMth_3 As Int32
    Public AlignMth_4 As Int32
    Public AlignMth_5 As Int32
    Public AlignMth_6 As Int32
    Public AlignMth_7 As Int32
    Public AlignMth_8 As Int32
    Public AlignMth_9 As Int32
    Public AlignMth_10 As Int32
    Public FontAlignHorMth As Int32
    Public FontAlignHorDefValue As Double
    ''' <summary>
    ''' These AddArc fields are Private, so only code inside the Comput module (any of its partial
    ''' parts) can read or change them. They sit as a group of check flag, radius, count, delta and
    ''' two centre offsets.
    ''' </summary>
    Private AddArcChkNow As Boolean
    Private AddArcRadNow As Double
    Private AddArcNumNow As Int32
    Private AddArcDltNow As Double
    Private AddArcCenHorNow As Double
    Private AddArcCenVerNow As Double
    Public TheCurrentBoxString() As String
    ''' <summary>
    ''' Radius_1 to Radius_10 plus a separate Radius_0, all Double and zero by default.
    ''' </summary>
    Public Radius_1 As Double
    Public Radius_2 As Double
    Public Radius_3 As Double
    Public Radius_4 As Double
    Public Radius_5 As Double
    Public Radius_6 As Double
    Public Radius_7 As Double
    Public Radius_8 As Double
    Public Radius_9 As Double
    Public Radius_10 As Double
    Public Radius_0 As Double
    Public Radius_Max As Double   '编制沉头孔混合选刀程序中所用到的 
    Public Radius_Min As Double  '最小半径的选刀      
    Public TotalPartHeight As Double     '块的总高度    
    Public Radius_HZK_Now As Double       '混合选刀的缓存量 
    ''' <summary>
    ''' Each Angle_N has a matching Angle_N_Delat, numbered 1 to 10.
    ''' </summary>
    Public Angle_1 As Double
    Public Angle_2 As Double
    Public Angle_3 As Double
    Public Angle_4 As Double
    Public Angle_5 As Double
    Public Angle_6 As Double
    Public Angle_7 As Double
    Public Angle_8 As Double
    Public Angle_9 As Double
    Public Angle_10 As Double
    Public Angle_1_Delat As Double
    Public Angle_2_Delat As Double
    Public Angle_3_Delat As Double
    Public Angle_4_Delat As Double
    Public Angle_5_Delat As Double
    Public Angle_6_Delat As Double
    Public Angle_7_Delat As Double
    Public Angle_8_Delat As Double
    Public Angle_9_Delat As Double
    Public Angle_10_Delat As Double
    ''' <summary>
    ''' Width and height pairs numbered 1 to 10; PartHigth keeps its spelling as declared.
    ''' </summary>
    Public PartWidth1 As Double
    Public PartHigth1 As Double
    Public PartWidth2 As Double
    Public PartHigth2 As Double
    Public PartWidth3 As Double
    Public PartHigth3 As Double
    Public PartWidth4 As Double
    Public PartHigth4 As Double
    Public PartWidth5 As Double
    Public PartHigth5 As Double
    Public PartWidth6 As Double
    Public PartHigth6 As Double
    Public PartWidth7 As Double
    Public PartHigth7 As Double
    Public PartWidth8 As Double
    Public PartHigth8 As Double
    Public PartWidth9 As Double
    Public PartHigth9 As Double
    Public PartWidth10 As Double
    Public PartHigth10 As Double
    Public TheAllTextLen As Double
    Public HzkBottomMinSinkDepth As Double
    Public BlockOffsetDst As Double
    Public PartDistance As Double
    Public TheCurrentTopPos As Double
    Public ShowExitTip As Boolean
    ''' <summary>
    ''' Thirteen Int32 labels whose name stems match the Inherit...Color fields above, for example
    ''' TextColorLabel and InheritTextColor, or VentHoleColorLabel and InheritVentHoleColor.
    ''' </summary>
    Public TextColorLabel As Int32
    Public CenLineColorLabel As Int32
    Public FillColorLabel As Int32
    Public BoundaryColorLabel As Int32
    Public Text3DColorLabel As Int32
    Public OutSideColorLabel As Int32
    Public InsideColorLabel As Int32
    Public OpenColorLabel As Int32
    Public SinkHoleColorLabel As Int32
    Public HoleColorLabel As Int32
    Public MHoleColorLabel As Int32
    Public VentLineColorLabel As Int32
    Public VentHoleColorLabel As Int32
    Public TheComputTextBox As System.Windows.Forms.TextBox
    Public HZK_Data_All As HZK_Struct
    Public HZK_Data_Now As HZK_Struct
    Public HZK_Data_Index As Int32
    Public TheDistLocation As Int32
    Public TheExpCurrentBox As Int32
    ''' <summary>
    ''' An angle and an x/y pair stored as module state. A value left by one computation stays
    ''' visible to the next caller until it is overwritten.
    ''' </summary>
    Public Angle_PtRotateComput As Double
    Public Rot_x_PtRotateComput As Double
    Public Rot_y_PtRotateComput As Double
    ''' <summary>
    ''' Being a Const, this bound is fixed when the program is built, unlike MaxSplineNumber, which
    ''' is an ordinary field that can change at run time.
    ''' </summary>
    Public Const TheSplinePtNumBoundary As Int32 = 300   '样条曲线的压缩量,这个与FaGlyphCurve紧密相关
    Public TheExpressStringToShow As String


End Module
