' Holds the module-wide state shared across the tool: session and UI handles, form references,
' window layout positions, drawing options and the side-wall layout settings, many of them given
' defaults when the module initializes. SaveIniSideWallData writes a set of these settings to a
' text file as key/value lines and also copies the side-wall layout values onto the work part as
' string user attributes. ReadIniSideWallData reads the file first and then lets those part
' attributes override it. SetWindowPos and its flag constants are declared for positioning windows
' through Win32.
Option Strict Off
Imports System
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports System.IO
Imports NXOpen.Features
Imports NXOpen.Scenario
Imports NXOpen.Annotations
Imports NXOpen.Assemblies
Imports System.Data.OleDb
Imports NXOpen.CAM


Partial Module gate
    Public TheComputerName As String, TheSideMouldTopFaceTitle As String = "SIDEMOULDFACEBASENAME", TheSideMouldTopFaceNumTitle As String = "SIDEMOULDFACENAMENUM"
    Public TheSideMouldBotFaceTitle As String = "SIDEMOULDBOTFACEBASENAME", MainWindowState As String = "Normal" 'main form type,Maximized/Normal
    Public TheComputerNumByName As Double
    Public TheExpString As String = "TheExpress", TheExpessionName As String = "ExpOnlyUseOneTimeForNormalAngle", TheMainForm As FormMain = Nothing
    Public AdvancedCharDistanceFormEdit As FormCharComb = Nothing
    Public TheFlagForm As Form, TheFlagTextbox As TextBox, TheStartPartTag As Tag = 0, StartOnlyDrawCurrentBox As Boolean = False, TheStartPartIndex As Integer = 0
    Public StartWithProjectText As Boolean = False, StartWidthTransform As Boolean = False, StartWidthWrap As Boolean = False
    Public TransformWarningHasBeenShow As Boolean = False, StartWidthIniText As Boolean = False
    Public MainLeft As Integer, MainTop As Integer, MainFormWidth As Integer, MainFormHeight As Integer
    Public SplitAllPos As Integer, SplitBottomPos As Integer, SplitTotalPos As Integer
    ''' <summary>
    ''' One As clause covers all nine names, so each is an Integer starting at 0.
    ''' </summary>
    Public Split1234567890Pos, Split12Pos, Split34567890Pos, Split3456Pos, Split34Pos, Split56Pos, Split7890Pos, Split78Pos, Split90Pos As Integer
    Public Const TheTransMATRIX_BOUNDARY As Integer = 11
    Public TheDisplayPartName As String
    Public Const USE_NO_SYSTEM_LIBNAME1 As String = "selbelixnonelib1", USE_NO_SYSTEM_LIBNAME2 As String = "selbelixnonelib2"
    Public InputExpressString As String, InputExpressTitle As String
    ''' <summary>
    ''' The alias must match the exported entry point in libugui exactly. The name is passed ByVal.
    ''' </summary>
    Private Declare Sub MacroPlayBackFromUserTool Lib "libugui" Alias "?MACRO_playback_from_usertool@@YAXPEBD@Z" (ByVal MacroFileName As String)
    ''' <summary>
    ''' Win32 call that moves, resizes or re-stacks a window; hWndInsertAfter takes a window handle
    ''' or one of the HWND_* values below, and wFlags takes an Or of the SWP_* flags.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Long,
                ByVal hWndInsertAfter As Long, ByVal x As Long, ByVal y As Long,
                ByVal cx As Long, ByVal cy As Long, ByVal wFlags As Long) As Long
    ''' <summary>
    ''' Each flag is a single bit so they combine with Or; for example SWP_NOSIZE Or SWP_NOMOVE
    ''' gives &amp;H3, which keeps size and position and changes only the Z-order.
    ''' </summary>
    Public Const SWP_NOSIZE = &H1, SWP_NOMOVE = &H2, SWP_NOZORDER = &H4, SWP_NOREDRAW = &H8, SWP_NOACTIVATE = &H10
    Public Const SWP_FRAMECHANGED = &H20
    Public Const SWP_NOCOPYBITS = &H100
    Public Const SWP_NOOWNERZORDER = &H200
    ''' <summary>
    ''' SWP_DRAWFRAME and SWP_NOREPOSITION are aliases carrying the same bits as the flags they are
    ''' assigned from.
    ''' </summary>
    Public Const SWP_DRAWFRAME = SWP_FRAMECHANGED
    Public Const SWP_NOREPOSITION = SWP_NOOWNERZORDER
    ''' <summary>
    ''' Special hWndInsertAfter values: top or bottom of the Z-order, or moving into or out of the
    ''' topmost band.
    ''' </summary>
    Public Const HWND_TOP = 0&
    Public Const HWND_BOTTOM = 1&
    Public Const HWND_TOPMOST = -1&
    Public Const HWND_NOTOPMOST = -2&
    Public TheWindowLocation As WindowLocationStruct
    Public TheStartTimeStr, TheStartTimeIniStr, TheLinkSourceFileName As String, ThePartFilePath As String
    Public TheSketch As Sketch
    Public TheCombinChar() As AllInOneCharStruct
    Public TheSess As Session
    Public ufSess As UFSession
    Public Const THE_USED_NX_SYSTEM_MIN_TOLEARNCE As Double = 0.00003
    Public TheWorkPart As Part, TheWorkLayer As Integer
    Public TheShowTempLocationDelat_X, TheShowTempLocationDelat_Y As Integer
    Public DrawToolAxisLine As Boolean, TheLastFoucsBoxNum As Integer = 1
    Public CombStringBridge As String = "", CombStringRTB3Bridge As String = ""
    Public CombStringLength As Integer = 1, NewCombFirstChar As String = "A"
    ''' <summary>
    ''' Read once when the module initializes; stays Nothing if UGII_BASE_DIR is not set in the
    ''' environment.
    ''' </summary>
    Public The_UGII_BASE_DIR_Path As String = Environment.GetEnvironmentVariable("UGII_BASE_DIR")
    Public ModelBlock As Integer = 0, DefaultModel As Integer = 0, ModelLink As Boolean = False
    Public CreateNewLinkText As Boolean = False, CreateAddFillCurve As Boolean = True, ExtrudeThickness As String = "0.0", ExtrudeStartValue As String = "-1.0", ExtrudeTapAngle As String = "0.0", CreateExtrude As Boolean = False
    ''' <summary>
    ''' Obtained at module initialization, so the NX UI must be reachable when this module is first
    ''' touched.
    ''' </summary>
    Public TheNXOpen_UI As UI = UI.GetUI
    ''' <summary>
    ''' Tag fields start at 0, the null tag, until code stores a real object tag.
    ''' </summary>
    Public TheCurrentWcs As Tag = 0
    Public TheNowUsedCamWcsTag As Tag = 0, TheWcsBrforeCreatFont As Tag = 0
    Public TheArcText_ArcTag As Tag = 0
    Public TheArcTextWcsOri(2) As Double
    Public WcsMatrixVect_x(2) As Double, WcsMatrixVect_y(2) As Double
    Public OutLineOffset_ID As Boolean = False, DeleteInputOffsetValue As Boolean = False, CurveOffsetValue As Double = 1.0, CurveOffsetExtensionValue As Double = 10.0
    Public RectOffsetCurveEnd_ID As Boolean = False, SpaceCharDefaultWidthBy As Char = "L"
    Public MainFormAutoClose As Boolean = True, TheArcTextUpdateType As Integer = 0, TheShowTempMessage As String = "请稍候...", CloseShowMessageDialog As Boolean = False
    Public TheModlOptimize As Boolean = False, TheModlOptimizeDistTolearnce As Double = 5.0, TheModlOptimizeAngleTolearnce As Double = 5.0
    Public TheShowTempLocation As Integer = 0, TheFillPartWidthDelat As Double = (-10.0)
    Public TheCsysOption_Method As Integer = 5, PointSturctBase_Method As UFUi.PointBaseMethod = 0
    Public DrawDrftLabelText As Boolean = False, TheCopyRightType As String = ""
    Public SideWallBackLayoutIndex As Integer = 0, SideWallBackLayoutDia0 As Double = 400, SideWallBackLayoutDia1 As Double = 450, SideWallBackLayoutDia2 As Double = 500, SideWallBackLayoutOffsetAngleID As Boolean = True
    Public SideWallBackLayoutHoleNum As Integer = 2, SideWallBackLayoutHoleDia As Double = 12, SideWallBackLayoutZeroAngle As Double = (-90.0), SideWallBackLayoutZeroDefineID As Boolean = True
    ''' <summary>
    ''' Composed at module initialization from IniFilePath as it is at that moment;
    ''' ReadIniSideWallData may later replace it from the file or from the part attribute.
    ''' </summary>
    Public SideWallBackLayoutFileName As String = IniFilePath & "\iniFile\连接孔.dwk"
    Public CharDistImageIndex As Integer = 0
    Public TheMainSourcePath As String = "", ProfileOffsetValue As Double = 0.0, TextPartSplitterWidth As Integer = 3
    Public UpDownViewClose As Boolean = False, LeftRightViewClose As Boolean = False, TheEnvelopeOffsetValue As Double = 2.0
    Public TheEnvelopePointNumIndex As Integer = 3
    Public MirrorTextByTotalAngleLine As Boolean = False
    Public CurveKeepHighLight As Boolean = True
    Public TheUseYear As String = "-022"
    Public TheUseMonth As String = "03", TheUseDate As String = "10", TheSystemTempClsPath As String = Environment.GetEnvironmentVariable("temp"), TheUseLastDate As String = "20211219"
    ''' <summary>
    ''' Field initializers run in textual order, so TheUseLastDate is already set when
    ''' TheLastExitDate copies it.
    ''' </summary>
    Public TheLastExitDate As String = TheUseLastDate, TheVersionNum As String = "V2.21.235", TheMainNameVersion As String = "Tire Text Software"
    Public TheCopyRightStr As String = "时间：1998.07.15-2021.12.20"

    ''' <summary>
    ''' Persists settings in two places: every key below goes to the text file, while only the
    ''' side-wall layout values and ProfileOffsetValue are also stored on the work part, so the
    ''' remaining keys travel only with the file.
    ''' </summary>
    Public Sub SaveIniSideWallData(ThisFileName As String)
        Dim writer As StreamWriter

        ' False overwrites any existing file; Encoding.Default matches the encoding
        ' ReadIniSideWallData uses, so non-ASCII text such as the preview text or the file name
        ' reads back unchanged.
        writer = New StreamWriter(ThisFileName, False, System.Text.Encoding.Default)
        writer.WriteLine("SideWallBackLayoutIndex/" & SideWallBackLayoutIndex.ToString)
        ' Doubles are written with InvariantCulture so the decimal separator is always a period,
        ' which Val accepts on reading whatever the system locale; for example 412.5 is written as
        ' 412.5, not 412,5.
        writer.WriteLine("SideWallBackLayoutDia0/" & SideWallBackLayoutDia0.ToString(System.Globalization.CultureInfo.InvariantCulture))
        writer.WriteLine("SideWallBackLayoutDia1/" & SideWallBackLayoutDia1.ToString(System.Globalization.CultureInfo.InvariantCulture))
        writer.WriteLine("SideWallBackLayoutDia2/" & SideWallBackLayoutDia2.ToString(System.Globalization.CultureInfo.InvariantCulture))
        ' Booleans are written as True or False; the reader only tests whether the lowercased
        ' value contains true.
        writer.WriteLine("SideWallBackLayoutOffsetAngleID/" & SideWallBackLayoutOffsetAngleID.ToString)
        writer.WriteLine("SideWallBackLayoutHoleNum/" & SideWallBackLayoutHoleNum.ToString)
        writer.WriteLine("SideWallBackLayoutHoleDia/" & SideWallBackLayoutHoleDia.ToString(System.Globalization.CultureInfo.InvariantCulture))
        writer.WriteLine("SideWallBackLayoutZeroDefineID/" & SideWallBackLayoutZeroDefineID.ToString)
        writer.WriteLine("SideWallBackLayoutZeroAngle/" & SideWallBackLayoutZeroAngle.ToString(System.Globalization.CultureInfo.InvariantCulture))
        writer.WriteLine("SideWallBackLayoutFileName/" & SideWallBackLayoutFileName)
        writer.WriteLine("TextPartSplitterWidth/" & TextPartSplitterWidth.ToString)
        writer.WriteLine("TheEnvelopeOffsetValue/" & TheEnvelopeOffsetValue.ToString(System.Globalization.CultureInfo.InvariantCulture))
        writer.WriteLine("TheEnvelopePointNumIndex/" & TheEnvelopePointNumIndex.ToString)
        writer.WriteLine("ProfileOffsetValue/" & ProfileOffsetValue.ToString(System.Globalization.CultureInfo.InvariantCulture))
        writer.WriteLine("DrawToLayerType/" & DrawToLayerType.ToString)
        writer.WriteLine("CustomLayerToDraw/" & CustomLayerToDraw.ToString)
        writer.WriteLine("TheUGNXFontZoomScale/" & TheUGNXFontZoomScale.ToString(System.Globalization.CultureInfo.InvariantCulture))
        writer.WriteLine("TheUGNXFontPreviewText/" & TheUGNXFontPreviewText)
        writer.WriteLine("CurveThinkToLineLen/" & CurveThinkToLineLen.ToString(System.Globalization.CultureInfo.InvariantCulture))
        writer.WriteLine("CurveThinkToArcLen/" & CurveThinkToArcLen.ToString(System.Globalization.CultureInfo.InvariantCulture))
        writer.WriteLine("UnWrapCurvePlan_ZC/" & UnWrapCurvePlan_ZC.ToString(System.Globalization.CultureInfo.InvariantCulture))
        ' Close flushes the buffered lines; the attribute writes below start only after the file
        ' is complete, and an exception while writing the file skips them.
        writer.Close()

        ' The shared TheAttribInfo structure is reused, with Title and StringValue replaced before
        ' each SetUserAttribute call; every value is stored as a string, matching the String
        ' attribute type ReadIniSideWallData queries.
        TheAttribInfo.Title = "SideWallBackLayoutIndex" : TheAttribInfo.StringValue = SideWallBackLayoutIndex.ToString
        ' Update.Option.Later defers the model update rather than triggering one for each
        ' attribute.
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
        TheAttribInfo.Title = "SideWallBackLayoutDia0" : TheAttribInfo.StringValue = SideWallBackLayoutDia0.ToString(System.Globalization.CultureInfo.InvariantCulture)
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
        TheAttribInfo.Title = "SideWallBackLayoutDia1" : TheAttribInfo.StringValue = SideWallBackLayoutDia1.ToString(System.Globalization.CultureInfo.InvariantCulture)
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
        TheAttribInfo.Title = "SideWallBackLayoutDia2" : TheAttribInfo.StringValue = SideWallBackLayoutDia2.ToString(System.Globalization.CultureInfo.InvariantCulture)
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
        TheAttribInfo.Title = "SideWallBackLayoutOffsetAngleID" : TheAttribInfo.StringValue = SideWallBackLayoutOffsetAngleID.ToString
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
        TheAttribInfo.Title = "SideWallBackLayoutHoleNum" : TheAttribInfo.StringValue = SideWallBackLayoutHoleNum.ToString
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
        TheAttribInfo.Title = "SideWallBackLayoutHoleDia" : TheAttribInfo.StringValue = SideWallBackLayoutHoleDia.ToString(System.Globalization.CultureInfo.InvariantCulture)
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
        TheAttribInfo.Title = "SideWallBackLayoutZeroDefineID" : TheAttribInfo.StringValue = SideWallBackLayoutZeroDefineID.ToString
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
        TheAttribInfo.Title = "SideWallBackLayoutZeroAngle" : TheAttribInfo.StringValue = SideWallBackLayoutZeroAngle.ToString(System.Globalization.CultureInfo.InvariantCulture)
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
        TheAttribInfo.Title = "SideWallBackLayoutFileName" : TheAttribInfo.StringValue = SideWallBackLayoutFileName.ToString
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
        ' ProfileOffsetValue is the only key outside the side-wall layout group that is copied to
        ' the part.
        TheAttribInfo.Title = "ProfileOffsetValue" : TheAttribInfo.StringValue = ProfileOffsetValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
        TheWorkPart.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
    End Sub

    ''' <summary>
    ''' Loads settings from the file written by SaveIniSideWallData, then lets string attributes on
    ''' the work part override the side-wall layout values and ProfileOffsetValue; if the file
    ''' cannot be opened, the StreamReader constructor throws out of this method before anything is
    ''' changed.
    ''' </summary>
    Public Sub ReadIniSideWallData(ThisFileName As String)
        Dim reader As StreamReader = Nothing, AXmlString As String
        reader = New StreamReader(ThisFileName, System.Text.Encoding.Default)
        ' These four are reset before reading so a file without their keys leaves known defaults;
        ' every other setting keeps its current value when its key is absent.
        DrawToLayerType = 2 : CustomLayerToDraw = NX_OBJ_Work_Layer : TheUGNXFontZoomScale = 1.0 : TheUGNXFontPreviewText = "AaBbYyZz"
        While Not reader.EndOfStream
            Dim ReadLine As String = reader.ReadLine
            ' The value is everything after the first slash, so later slashes survive; for example
            ' SideWallBackLayoutFileName/D:\lib/a.dwk gives D:\lib/a.dwk. A line with no slash
            ' yields the whole line, since IndexOf returns -1 and Substring starts at 0.
            AXmlString = ReadLine.Substring(ReadLine.IndexOf("/") + 1)
            ' Keys are matched anywhere in the line, not only at its start. CType to Integer
            ' throws on a non-numeric value, ending the read; the Val calls instead return 0 for
            ' text with no leading number and stop at the first non-numeric character, e.g.
            ' Val("12.5mm") is 12.5.
            If ReadLine.IndexOf("SideWallBackLayoutIndex/") >= 0 Then SideWallBackLayoutIndex = CType(AXmlString, Integer)
            If ReadLine.IndexOf("SideWallBackLayoutDia0/") >= 0 Then SideWallBackLayoutDia0 = Val(AXmlString)
            If ReadLine.IndexOf("SideWallBackLayoutDia1/") >= 0 Then SideWallBackLayoutDia1 = Val(AXmlString)
            If ReadLine.IndexOf("SideWallBackLayoutDia2/") >= 0 Then SideWallBackLayoutDia2 = Val(AXmlString)
            ' Any value containing true in any letter case sets the flag; anything else, including
            ' an empty value, clears it.
            If ReadLine.IndexOf("SideWallBackLayoutOffsetAngleID/") >= 0 Then SideWallBackLayoutOffsetAngleID = AXmlString.ToLower.Contains("true")
            If ReadLine.IndexOf("SideWallBackLayoutHoleNum/") >= 0 Then SideWallBackLayoutHoleNum = CType(AXmlString, Integer)
            If ReadLine.IndexOf("SideWallBackLayoutHoleDia/") >= 0 Then SideWallBackLayoutHoleDia = Val(AXmlString)
            If ReadLine.IndexOf("SideWallBackLayoutZeroDefineID/") >= 0 Then SideWallBackLayoutZeroDefineID = AXmlString.ToLower.Contains("true")
            If ReadLine.IndexOf("SideWallBackLayoutZeroAngle/") >= 0 Then SideWallBackLayoutZeroAngle = Val(AXmlString)
            If ReadLine.IndexOf("ProfileOffsetValue/") >= 0 Then ProfileOffsetValue = Val(AXmlString)
            If ReadLine.IndexOf("SideWallBackLayoutFileName/") >= 0 Then SideWallBackLayoutFileName = AXmlString
            ' The width is clamped to 1..10 after conversion; for example 0 becomes 1 and 15
            ' becomes 10.
            If ReadLine.IndexOf("TextPartSplitterWidth/") >= 0 Then
                TextPartSplitterWidth = CType(AXmlString, Integer)
                If TextPartSplitterWidth < 1 Then TextPartSplitterWidth = 1
                If TextPartSplitterWidth > 10 Then TextPartSplitterWidth = 10
            End If
            If ReadLine.IndexOf("TheEnvelopeOffsetValue/") >= 0 Then TheEnvelopeOffsetValue = Val(AXmlString)
            ' Val returns a Double, and with Option Strict Off it is converted implicitly to
            ' Integer on assignment, rounding to the nearest whole number, e.g. 3.6 becomes 4.
            If ReadLine.IndexOf("TheEnvelopePointNumIndex/") >= 0 Then TheEnvelopePointNumIndex = Val(AXmlString)
            If ReadLine.IndexOf("DrawToLayerType/") >= 0 Then DrawToLayerType = CInt(Val(AXmlString))
            If ReadLine.IndexOf("CustomLayerToDraw/") >= 0 Then CustomLayerToDraw = CInt(Val(AXmlString))
            If ReadLine.IndexOf("TheUGNXFontZoomScale/") >= 0 Then TheUGNXFontZoomScale = CInt(Val(AXmlString))
            If ReadLine.IndexOf("TheUGNXFontPreviewText/") >= 0 Then TheUGNXFontPreviewText = AXmlString
            If ReadLine.IndexOf("CurveThinkToLineLen/") >= 0 Then CurveThinkToLineLen = Val(AXmlString)
            If ReadLine.IndexOf("CurveThinkToArcLen/") >= 0 Then CurveThinkToArcLen = Val(AXmlString)
            If ReadLine.IndexOf("UnWrapCurvePlan_ZC/") >= 0 Then UnWrapCurvePlan_ZC = Val(AXmlString)
        End While
        ' The file is closed before the part attributes are consulted, so attribute values take
        ' precedence over file values.
        reader.Close()
        Try
            ' Only the presence of SideWallBackLayoutIndex is checked; the other attributes are
            ' read without their own check, and if one is missing or fails to convert, the
            ' exception is swallowed, leaving the values already taken from the part and the rest
            ' as read from the file.
            If TheWorkPart.HasUserAttribute("SideWallBackLayoutIndex", NXObject.AttributeType.String, -1) = True Then
                SideWallBackLayoutIndex = CType(TheWorkPart.GetUserAttribute("SideWallBackLayoutIndex", NXObject.AttributeType.String, -1).StringValue, Integer)
                SideWallBackLayoutDia0 = Val(TheWorkPart.GetUserAttribute("SideWallBackLayoutDia0", NXObject.AttributeType.String, -1).StringValue)
                SideWallBackLayoutDia1 = Val(TheWorkPart.GetUserAttribute("SideWallBackLayoutDia1", NXObject.AttributeType.String, -1).StringValue)
                SideWallBackLayoutDia2 = Val(TheWorkPart.GetUserAttribute("SideWallBackLayoutDia2", NXObject.AttributeType.String, -1).StringValue)
                SideWallBackLayoutOffsetAngleID = TheWorkPart.GetUserAttribute("SideWallBackLayoutOffsetAngleID", NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                SideWallBackLayoutHoleNum = CType(TheWorkPart.GetUserAttribute("SideWallBackLayoutHoleNum", NXObject.AttributeType.String, -1).StringValue, Integer)
                SideWallBackLayoutHoleDia = Val(TheWorkPart.GetUserAttribute("SideWallBackLayoutHoleDia", NXObject.AttributeType.String, -1).StringValue)
                SideWallBackLayoutZeroDefineID = TheWorkPart.GetUserAttribute("SideWallBackLayoutZeroDefineID", NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                SideWallBackLayoutZeroAngle = Val(TheWorkPart.GetUserAttribute("SideWallBackLayoutZeroAngle", NXObject.AttributeType.String, -1).StringValue)
                SideWallBackLayoutFileName = TheWorkPart.GetUserAttribute("SideWallBackLayoutFileName", NXObject.AttributeType.String, -1).StringValue
                ProfileOffsetValue = Val(TheWorkPart.GetUserAttribute("ProfileOffsetValue", NXObject.AttributeType.String, -1).StringValue)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
