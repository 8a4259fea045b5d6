' Prepares the module's shared state at startup, attaches to a running CAD application over COM,
' splits rich-text content into colour runs, and computes spacing and vertical offsets for text
' lines. StartSub must run first: it sizes the fill-curve and spline arrays, writes defaults,
' reads LetArray.ini and LastCam.ini over them, and sets CurrentBox to 1. FillComput and
' ComputLineTextRadLocation read TheTextFormatParam(CurrentBox - 1), so CurrentBox is 1-based.
' ZWcadStart and AcadStart share one colour table, which SetAutoCAD_ColorData loads once and marks
' with AcadTrueColorReadID.
Option Compare Text
Imports NXOpen
Imports NXOpen.UF
Imports System
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Partial Module Comput

    ''' <summary>
    ''' Upper index of each OtherFillCurveTag array, so each one holds 100 entries (0 to 99).
    ''' </summary>
    Public Const TheOtherFillCurveBoundary As Integer = 99

    ''' <summary>
    ''' Runs in a fixed order: arrays first, then the path file, then hard defaults, then
    ''' LetArray.ini overrides, then fallbacks for paths still empty, then LastCam.ini overrides. A
    ''' LetArray.ini failure shows a message box, but a LastCam.ini failure is silent.
    ''' </summary>
    Public Sub StartSub()
        ' Each character code from 0 to TheWindowsCharUpBoundary gets its own character, starts
        ' not hidden, and has zero width.
        For i As Integer = 0 To TheWindowsCharUpBoundary
            DistHideChar(i).CharName = ChrW(i)
            DistHideChar(i).HideCharID = False
            DistHideChar(i).CharWidth = 0.0
        Next
        ' Ten format slots (0 to 9), reached later as CurrentBox - 1. The indexes start at -1,
        ' below any valid 0-based position.
        For Q As Integer = 0 To 9
            TheTextFormatParam(Q).OtherFillCurveIndex1 = -1
            TheTextFormatParam(Q).OtherFillCurveIndex2 = -1
            ' Allocates 100 tags for each set and a three-coordinate base point for each set.
            ReDim TheTextFormatParam(Q).OtherFillCurveTag1(TheOtherFillCurveBoundary), TheTextFormatParam(Q).OtherFillCurveBasePt1(2), TheTextFormatParam(Q).OtherFillCurveTag2(TheOtherFillCurveBoundary), TheTextFormatParam(Q).OtherFillCurveBasePt2(2)
            For w As Integer = 0 To TheOtherFillCurveBoundary
                TheTextFormatParam(Q).OtherFillCurveTag1(w) = 0
                TheTextFormatParam(Q).OtherFillCurveTag2(w) = 0
            Next
        Next
        ' The spline builders fill Spline_pt_Slope(0 to TheSplinePointNumBound) in place and allocate
        ' only the entries above it, so these are made here.
        ReDim Spline_pt_Slope(TheSplinePointNumBound)
        For i As Integer = 0 To TheSplinePointNumBound
            ReDim Spline_pt_Slope(i).point(2), Spline_pt_Slope(i).slope(2), Spline_pt_Slope(i).crvatr(2)
        Next
        ' Overwrites TheVBtoGripPathFile (append is False) with the folder name plus a guaranteed
        ' trailing backslash, so readers can append file names directly; "C:\Work" is written as
        ' "C:\Work\".
        Dim VBtoGripPath As String = ""
        Dim VBtoGripPathFile As New StreamWriter(TheVBtoGripPathFile, False, System.Text.Encoding.Default)
        VBtoGripPath = TheVBtoGripPathName
        If VBtoGripPath.EndsWith("\") = False Then
            VBtoGripPath = VBtoGripPath + "\"
        End If
        VBtoGripPathFile.WriteLine(VBtoGripPath)
        VBtoGripPathFile.Close()

        ' These defaults come before the ini reads, so any key found in LetArray.ini or
        ' LastCam.ini wins over them.
        UseLibOwenSetup = True
        CurveObligeToAcadXYPlain = True
        GroupCurveTo_ZWCAD_AutoCAD = True
        BreakSplineForAcad = False
        AutoFitCurrentView = False
        AutoFitToHilightObj = False
        ShowTempMessageBoolean = False
        ShowTempMessageTime = 1
        ExportToZWCAD_AutoCAD = 0
        TheCADAppName = "中望CAD"
        ShowReadFontLibWindow = True
        ShowTextCenPtTrack = False
        TheSinkSolidTextBooleanID = True
        CharFillAreaScale = 1.0
        OverlapCurveNum = 200
        TheTotalAngleDecimalNum = 12
        TheVectComputLength = 0.25
        TheCurveStringRangeRadius = 150.0
        ToolPathDivPtNum = 100
        TheSolidFillBoolean3DStock = 0.2

        TheRotAngleDecimalNum = 14
        ' A Char literal, not a one-character String.
        SpaceCharDefaultWidthBy = "L"c
        MainFormAutoClose = True

        UseCustomTolearnce = False
        UseSplineSlop = True
        LongTanCurveJoinedID = False

        TheLineTolearnce = 0.0254
        TheAngleTolearnce = 0.5
        TheAngleTolScale = 5.0
        TheDistTolScale = 5.0
        OffsetTolearnceScale = 0.5

        LineMinLenInFontLib = 0.000001
        CurveThinkToTanAngle = 175.0
        CurveThinkToLineLen = 1.5
        CurveThinkToArcLen = 1.5
        UnWrapCurvePlan_ZC = -50.0
        CurveThinkToLineCharHeigthPercetLen = 25.0
        CurveThinkToArcCharHeigthPercentLen = 50.0
        MaxSplineDivAngleOfCurve = 0.5

        ArcMaxExplodeLength = 1.0
        CharAlreadyRead1 = False
        CharAlreadyRead2 = False
        CharAlreadyRead3 = False
        CharAlreadyRead4 = False
        CharAlreadyRead5 = False
        CharAlreadyRead6 = False
        CharAlreadyRead7 = False
        CharAlreadyRead8 = False
        CharAlreadyRead9 = False
        CharAlreadyRead10 = False

        ugCurveNum = -1
        TypeLineDist = 1
        TheLinkedArcIndex = -1
        AlignMth = 0
        AlignAngle = False

        FontAlignHorMth = 3
        FontAlignHorDefValue = 0.0
        ' CurrentBox = 1 makes every TheTextFormatParam(CurrentBox - 1) lookup use slot 0 until it
        ' is changed.
        CurrentBox = 1
        HZK_Data_Index = 0
        TheSpline_Degree = 3
        TheSpline_Type = 2
        TheArcTextWcsOri(0) = 0.0
        TheArcTextWcsOri(1) = 0.0
        TheArcTextWcsOri(2) = 0.0

        Comb_FileName = IniFilePath + "\CharDist\CharDist.dst"
        ' Asc gives character codes, so the bounds are 65 ("A"), 87 ("W") and 35 ("#").
        CombBound1 = Asc("A")
        CombBound2 = Asc("W")
        HideCharBound = Asc("#")
        LetOriPath = ""
        TxtOriPath = ""
        DefOriPath = ""
        ReDim TempFilePatternToDelete(0)
        TempFilePatternToDelete(0) = "*.syslog"
        DeleteTempFile = False

        TheUpdateID = 0
        JoinCurve = False
        Hzk_Hole_Distance_Delat = 120.0
        Hzk_Hole_Distance_Sink = 5.0
        Dim ReadFileLine As String
        Dim Acnt As System.IO.StreamReader = Nothing
        ' Most keys are label lines whose value is on the next line. One key, matched by its
        ' Chinese label, carries its value on the same line after the first slash.
        Try
            Acnt = New StreamReader(IniFilePath + "\inifile\LetArray.ini", System.Text.Encoding.Default)
            LetOriPath2 = ""
            While Acnt.EndOfStream = False
                ReadFileLine = Acnt.ReadLine
                ' Select Case True takes the first case that holds, so a line containing several
                ' keys counts only for the earliest one. InStr with CompareMethod.Text ignores
                ' case, but the two StartsWith keys use String.StartsWith, which is case-sensitive
                ' even under Option Compare Text.
                Select Case True
                    Case InStr(ReadFileLine, "FontLibPath", CompareMethod.Text) >= 1
                        ReadFileLine = Acnt.ReadLine
                        LetOriPath = ReadFileLine
                    Case InStr(ReadFileLine, "二类字库", CompareMethod.Text) >= 1
                        ' If the line has no slash, InStr returns 0 and Mid starts at position 1,
                        ' keeping the whole line; "x/D:\lib" gives "D:\lib".
                        LetOriPath2 = Mid(ReadFileLine, InStr(ReadFileLine, "/", CompareMethod.Text) + 1)
                    Case InStr(ReadFileLine, "SourceFilePath", CompareMethod.Text) >= 1
                        ReadFileLine = Acnt.ReadLine
                        TxtOriPath = ReadFileLine
                    Case InStr(ReadFileLine, "DefFilePath", CompareMethod.Text) >= 1
                        ReadFileLine = Acnt.ReadLine
                        DefOriPath = ReadFileLine
                    Case ReadFileLine.StartsWith("FontPathForSarch_Bak")
                        ' Reads seven values from fixed consecutive lines in this order, then a
                        ' boolean line, so the block's layout in the file must not change.
                        FontPathForSearch(0) = Acnt.ReadLine
                        FontPathForSearch(1) = Acnt.ReadLine
                        FontPathForSearch(2) = Acnt.ReadLine
                        FontPathForSearch(3) = Acnt.ReadLine
                        FontPathForSearch(4) = Acnt.ReadLine
                        BridgeFoldOfFontLib = Acnt.ReadLine
                        LocalFoldOfFontLib = Acnt.ReadLine
                        ' If the file ends inside this block, ReadLine returns Nothing and ToLower
                        ' throws, so the catch below ends the read; the defaults and resets still follow.
                        CopyFontLibToLocal = Acnt.ReadLine.ToLower.Contains("true")
                    Case ReadFileLine.StartsWith("TheParentUseID")
                        ' Three consecutive lines: a flag that is True when the line contains
                        ' "true" in any case, then two numbers.
                        TheParentCurveUseID = Acnt.ReadLine.ToLower.Contains("true")
                        CurveClearnceDist = Val(Acnt.ReadLine)
                        CurveClearnceTrimDist = Val(Acnt.ReadLine)
                    Case InStr(ReadFileLine, "HzkMainToolDia", CompareMethod.Text) >= 1
                        ReadFileLine = Acnt.ReadLine
                        ' Val parses only a leading number, so "6.5mm" gives 6.5 and a line with
                        ' no leading number gives 0.
                        HzkMainToolDia = Val(ReadFileLine)
                    Case InStr(ReadFileLine, "HzkDalbezoFloorSideWidth", CompareMethod.Text) >= 1
                        ReadFileLine = Acnt.ReadLine
                        HzkDalbezoFloorSideWidth = Val(ReadFileLine)
                    Case InStr(ReadFileLine, "HzkDalbezoFloorSlotWidth", CompareMethod.Text) >= 1
                        ReadFileLine = Acnt.ReadLine
                        HzkDalbezoFloorSlotWidth = Val(ReadFileLine)
                End Select
            End While
            Acnt.Close()
        Catch ex As Exception
            If Acnt IsNot Nothing Then Acnt.Close()
            MessageBox.Show("来自Comput模块的消息：" + vbCrLf + ex.ToString)
        End Try
            ' An empty value means the key was absent, its value line was blank, or the read
            ' stopped before reaching it.
            If LetOriPath = "" Then LetOriPath = ArcText_Temp_Dir + "\myFont.flb"
            If LetOriPath2 = "" Then LetOriPath2 = ArcText_Temp_Dir + "\myFont.flb"
            If TxtOriPath = "" Then TxtOriPath = IniFilePath + "\inifile\start.rtf"
            If DefOriPath = "" Then DefOriPath = IniFilePath + "\inifile\smaple.ugCrv"

            ' These resets sit after the Try, so they apply even when LetArray.ini is missing
            ' or unreadable.
            GiveTip = 0
            GiveTip2_1 = 0
            GiveTip2_2 = 0
            GiveTip2_3 = 0
            GiveTip2_4 = 0
            GiveTip2_5 = 0
            GiveTip2_6 = 0
            GiveTip2_7 = 0
            GiveTip2_8 = 0
            GiveTip2_9 = 0
            GiveTip2_10 = 0
            OptIdcate(0) = True
            OptIdcate(1) = False
            OptIdcate(2) = False
            OptIdcate(3) = False
            LocalCpt(0) = 0.0
            LocalCpt(1) = 0.0
            LocalCpt(2) = 0.0
            ShowExitTip = False
            MaxSplineNumber = 120
            MaxPointNumber = 1

        ' LastCam.ini lines have the form Key/value. Lines are matched independently, so keys may
        ' appear in any order, and a repeated key keeps its last value.
        Dim LastCamReader As StreamReader = Nothing
        Try
            ' Defaults for the cutter library are set inside the Try so LastCam.ini can replace
            ' the xls path and extension below.
            TheReadCutterLibXlsExt = ".xls"

            TheReadCutterLibXlsFile = The_UGII_BASE_DIR_Path + "\GALROTEC_Soft\ArcText\CAM_Ini\Tool.xls"
            TheReadCutterLibTxtFile = The_UGII_BASE_DIR_Path + "\GALROTEC_Soft\ArcText\CAM_Ini\ToolLib.txt"

            Dim wrkstr As String = ""
            Dim wrkstr2 As String = ""
            LastCamReader = New StreamReader(IniFilePath + "\inifile\" + "LastCam.ini", System.Text.Encoding.Default)
            While LastCamReader.EndOfStream = False
                wrkstr = LastCamReader.ReadLine
                ' If a line has no slash, IndexOf returns -1 and Substring(0) keeps the whole line
                ' as the value.
                wrkstr2 = wrkstr.Substring(wrkstr.IndexOf("/") + 1)
                ' Boolean keys need the exact prefix, slash included, and test for "true" anywhere
                ' in the lowercased line. Colour and label keys, by contrast, match anywhere in
                ' the line.
                If wrkstr.StartsWith("Circle_CW/") Then NXCAMSetup.Circle_CW = wrkstr.ToLower.Contains("true")
                If wrkstr.StartsWith("UpToLow/") Then NXCAMSetup.UpToLow = wrkstr.ToLower.Contains("true")
                If wrkstr.StartsWith("Manu_Reserve/") Then NXCAMSetup.Manu_Reserve = wrkstr.ToLower.Contains("true")
                If wrkstr.StartsWith("ClosedShortPath/") Then NXCAMSetup.ClosedShortPath = wrkstr.ToLower.Contains("true")
                If wrkstr.StartsWith("ReadCutterLibFileID/") Then NXCAMSetup.ReadCutterLibFileID = wrkstr.ToLower.Contains("true")
                If wrkstr.StartsWith("WholeCurveFirst/") Then NXCAMSetup.WholeCurveFirst = wrkstr.ToLower.Contains("true")
                If wrkstr.StartsWith("RightTopStart/") Then NXCAMSetup.RightTopStart = wrkstr.ToLower.Contains("true")
                If wrkstr.IndexOf("TextOutSideColorRgb_0/") >= 0 Then TextOutSideColorRgb(0) = Val(wrkstr2)
                If wrkstr.IndexOf("TextOutSideColorRgb_1/") >= 0 Then TextOutSideColorRgb(1) = Val(wrkstr2)
                If wrkstr.IndexOf("TextOutSideColorRgb_2/") >= 0 Then TextOutSideColorRgb(2) = Val(wrkstr2)
                If wrkstr.IndexOf("TextInsideColorRgb_0/") >= 0 Then TextInsideColorRgb(0) = Val(wrkstr2)
                If wrkstr.IndexOf("TextInsideColorRgb_1/") >= 0 Then TextInsideColorRgb(1) = Val(wrkstr2)
                If wrkstr.IndexOf("TextInsideColorRgb_2/") >= 0 Then TextInsideColorRgb(2) = Val(wrkstr2)
                If wrkstr.IndexOf("TextOpenColorRgb_0/") >= 0 Then TextOpenColorRgb(0) = Val(wrkstr2)
                If wrkstr.IndexOf("TextOpenColorRgb_1/") >= 0 Then TextOpenColorRgb(1) = Val(wrkstr2)
                If wrkstr.IndexOf("TextOpenColorRgb_2/") >= 0 Then TextOpenColorRgb(2) = Val(wrkstr2)
                ' CInt throws on a non-numeric value. The Catch then ends the read quietly, and
                ' values read before that line are kept.
                If wrkstr.IndexOf("OutSideColorLabel/") >= 0 Then OutSideColorLabel = CInt(wrkstr2)
                If wrkstr.IndexOf("InsideColorLabel/") >= 0 Then InsideColorLabel = CInt(wrkstr2)
                If wrkstr.IndexOf("OpenColorLabel/") >= 0 Then OpenColorLabel = CInt(wrkstr2)
                If wrkstr.StartsWith("OneCharOneOperation/") Then OneCharOneOperation = wrkstr.ToLower.Contains("true")
                ' Clamped to 0.75–10.0, so "OneCharOneOperDelay/0.5" gives 0.75 and "/20" gives
                ' 10.0.
                If wrkstr.IndexOf("OneCharOneOperDelay/") >= 0 Then
                    OneCharOneOperDelay = Val(wrkstr2)
                    If OneCharOneOperDelay < 0.75 Then OneCharOneOperDelay = 0.75
                    If OneCharOneOperDelay > 10.0 Then OneCharOneOperDelay = 10.0
                End If
                If wrkstr.IndexOf("TheReadCutterLibXlsFile/") >= 0 Then TheReadCutterLibXlsFile = wrkstr2
                If wrkstr.IndexOf("TheReadCutterLibXlsExt/") >= 0 Then TheReadCutterLibXlsExt = wrkstr2
            End While
            LastCamReader.Close()
        Catch ex As Exception
            If LastCamReader IsNot Nothing Then LastCamReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills AcadTureColorStruct(0..255) from Acad_ACI_RGB.txt. Change splits each line into wrkT,
    ''' and fields 4, 5 and 6 are taken as R, G and B. The reader is created before the Try, so a
    ''' missing file throws to the caller before AcadTrueColorReadID is set, and the next start
    ''' tries the load again.
    ''' </summary>
    Private Sub SetAutoCAD_ColorData()
        Dim n As Integer = -1
        Dim wrkstr As String
        Dim wrkT(8) As Double

        Dim AciColorReader As StreamReader
        AciColorReader = New StreamReader(IniFilePath + "\iniFile\" + "Acad_ACI_RGB.txt", System.Text.Encoding.Default)
        Try
        While AciColorReader.EndOfStream = False
            wrkstr = AciColorReader.ReadLine
            ' Blank lines are skipped before n is incremented, so they do not use up a colour
            ' slot.
            If wrkstr = "" Then Continue While
            n = n + 1
            ' Stops after index 255, i.e. 256 colours.
            If n > 255 Then Exit While
            Change(wrkstr, wrkT)
            AcadTureColorStruct(n).R = CInt(wrkT(4))
            AcadTureColorStruct(n).G = CInt(wrkT(5))
            AcadTureColorStruct(n).B = CInt(wrkT(6))
        End While
        Finally
            AciColorReader.Close()
        End Try
        ' Set only after the read completes, so later CAD starts skip reloading the table.
        AcadTrueColorReadID = True
    End Sub
    ''' <summary>
    ''' Attaches to a running instance by ProgID. If that fails, it creates one from the CLSID, and
    ''' if that fails, it uses CreateObject with the ProgID. After the third failure it clears
    ''' ZWCADStart_ID and leaves before touching ZWCADApp. Once the flag is True, later calls reuse
    ''' ZWCADApp.
    ''' </summary>
    Public Sub ZWcadStart()
        If AcadTrueColorReadID = False Then
            SetAutoCAD_ColorData()
        End If
        If ZWCADStart_ID = False Then
            Try
                ZWCADApp = GetObject(, "ZWCAD.Application.2020")
                ZWCADStart_ID = True
            Catch ex As Exception
                MsgBox("中望CAD还没有打开，必须立即打开。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground)
                Try
                    ZWCADApp = Activator.CreateInstance(Type.GetTypeFromCLSID(New Guid("EC92313D-5A17-11E7-B72E-BC5FF42AC839")))
                    ZWCADStart_ID = True
                Catch exa As Exception
                    MsgBox("中望CAD还没有打开，需再次尝试打开。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground)
                    Try
                        ZWCADApp = CreateObject("ZWCAD.Application.2020")
                        ZWCADStart_ID = True
                    Catch exb As Exception
                        MsgBox(exb.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "没有发现中望CAD")
                        ZWCADStart_ID = False
                        Exit Sub
                    End Try
                End Try
            End Try
        End If
        ' Runs on every call, so ZWCADDoc and MoSpace_ZW follow whichever document is active now.
        ZWCADApp.Visible = True
        ZWCADDoc = ZWCADApp.ActiveDocument
        MoSpace_ZW = ZWCADDoc.ModelSpace
    End Sub
    ''' <summary>
    ''' Same three-step attach as ZWcadStart, but for AcadApp, AcadDoc and MoSpace, using a ProgID
    ''' with no version suffix.
    ''' </summary>
    Public Sub AcadStart()
        If AcadTrueColorReadID = False Then
            SetAutoCAD_ColorData()
        End If
        If AcadStart_ID = False Then
            Try
                AcadApp = GetObject(, "AutoCAD.Application")
                AcadStart_ID = True
            Catch ex As Exception
                MsgBox("AutoCAD还没有打开，必须立即打开。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground)
                Try
                    AcadApp = Activator.CreateInstance(Type.GetTypeFromCLSID(New Guid("9AAF0EB6-42D8-46C1-A2EF-679511B37A0D")))
                    AcadStart_ID = True
                Catch exa As Exception
                    MsgBox("AutoCAD还没有打开，需再次尝试打开。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground)
                    Try
                        AcadApp = CreateObject("AutoCAD.Application")
                        AcadStart_ID = True
                    Catch exb As Exception
                        MsgBox(exb.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "没有发现AutoCAD")
                        AcadStart_ID = False
                        Exit Sub
                    End Try
                End Try
            End Try
        End If
        AcadApp.Visible = True
        AcadDoc = AcadApp.ActiveDocument
        MoSpace = AcadDoc.ModelSpace
    End Sub

    ''' <summary>
    ''' Splits the box text into runs at each colour change, ignoring changes into RTBHideCharColor,
    ''' and stores them in ClassTxt(1..StrIndex). Slot 0 is unused. Every run gets the font of the
    ''' first character. StrColor is 1 when a run's colour equals ThisRTBoxMainColor2.
    ''' </summary>
    Public Sub GetClassTxt(ByRef ThisRTB As System.Windows.Forms.RichTextBox, ThisRTBoxMainColor2 As System.Drawing.Color)
        StrIndex = 0
        Dim Cnt As Integer
        Dim AllTxt As String
        Dim ID As Integer
        Dim FontNm As System.Drawing.Font
        Dim StrColor, BeforeStrColor As System.Drawing.Color
        AllTxt = (ThisRTB.Text)
        ' With FillAllWidth, a trailing line feed gets a space after it so the text after the last
        ' line break is not empty.
        If TheTextFormatParam(CurrentBox - 1).FillAllWidth = True Then If AllTxt.EndsWith(vbLf) = True Then AllTxt = AllTxt + " "

        Cnt = Len(AllTxt)
        ThisRTB.SelectionStart = 0
        ThisRTB.SelectionLength = 1
        ID = 1
        StrColor = ThisRTB.SelectionColor
        BeforeStrColor = StrColor
        FontNm = ThisRTB.SelectionFont

        Dim TheMemoryCharNum As Integer = 5000

        ReDim ClassTxt(TheMemoryCharNum)

        ' Goes to Cnt inclusive so the last run is flushed at ei = Cnt. For "abcde" with "ab" in
        ' red and "cde" in the main colour, runs "ab" (flag 0) and "cde" (flag 1) are produced at
        ' ei = 2 and ei = 5.
        For ei As Integer = 0 To Cnt
            ThisRTB.SelectionStart = ei
            StrColor = ThisRTB.SelectionColor
            If (StrColor <> BeforeStrColor And StrColor <> RTBHideCharColor) Or ei = Cnt Then
                StrIndex = StrIndex + 1
                ' Grows by 2501 slots with Preserve whenever the next run index passes the current
                ' capacity.
                If StrIndex > TheMemoryCharNum Then
                    TheMemoryCharNum = TheMemoryCharNum + 2501
                    ReDim Preserve ClassTxt(TheMemoryCharNum)
                End If
                ClassTxt(StrIndex).CharFontAll = FontNm
                ' Mid is 1-based, so positions ID to ei cover the 0-based characters before ei,
                ' i.e. the run ending just before the colour change.
                ClassTxt(StrIndex).StrName = Mid(AllTxt, ID, ei - ID + 1)
                If BeforeStrColor = ThisRTBoxMainColor2 Then ClassTxt(StrIndex).StrColor = 1 Else ClassTxt(StrIndex).StrColor = 0
                BeforeStrColor = StrColor
                ID = ei + 1
            End If
        Next
        ' Trims to the runs used. Empty text still yields one empty run, because ei = 0 equals
        ' Cnt.
        ReDim Preserve ClassTxt(StrIndex)
    End Sub


    ''' <summary>
    ''' Divides the leftover width, WidthToFill - ThisWidth, among CharNum * FacToFill + SpaceNum
    ''' shares. One share is the space width, and FacToFill shares are the char gap. With
    ''' WidthToFill 100, ThisWidth 80, CharNum 4, FacToFill 1, SpaceNum 1 and end widths zeroed,
    ''' SpaceWidth = 20 / 5 = 4 and CharDist = 4.
    ''' </summary>
    Private Sub FillComput(ByRef CharDist As Double, ByRef SpaceWidth As Double, ThisWidth As Double, CharNum As Integer, SpaceNum As Double, ThisFirstCharWidth As Double, ThisEndCharWidth As Double)
        Dim RatioParam As Double
        RatioParam = CharNum * FacToFill + SpaceNum
        ' The end widths are ByVal, so zeroing them affects only this call; without
        ' FillFromStartEndCharCen, no half-widths are added.
        If TheTextFormatParam(CurrentBox - 1).FillFromStartEndCharCen = False Then ThisFirstCharWidth = 0.0 : ThisEndCharWidth = 0.0
        ' A share count near zero gives zero spacing instead of dividing by it.
        If Math.Abs(RatioParam) < RoundTolearnce Then SpaceWidth = 0.0 Else SpaceWidth = (WidthToFill - ThisWidth + 0.5 * ThisFirstCharWidth + 0.5 * ThisEndCharWidth) / (CharNum * FacToFill + SpaceNum)
        CharDist = SpaceWidth * FacToFill
    End Sub

    ''' <summary>
    ''' Returns the text before the N_index-th ThisChar; ("/", "a/b/c", 2) gives "a/b". With fewer
    ''' matches the loop ends at i = Length, so the whole string comes back, and the same happens
    ''' when there are no matches. An empty input returns "".
    ''' </summary>
    Private Function GetSubStringByNstChar(ThisChar As Char, InputString As String, N_index As Integer) As String
        Dim i As Integer
        Dim HasFindNum As Integer = 0
        Dim InputStrLen As Integer = InputString.Length - 1
        GetSubStringByNstChar = InputString
        For i = 0 To InputStrLen
            If InputString(i) = ThisChar Then
                HasFindNum = HasFindNum + 1
            End If
            If HasFindNum >= N_index Then
                Exit For
            End If
        Next
        If HasFindNum > 0 Then
            GetSubStringByNstChar = InputString.Substring(0, i)
        End If
    End Function

    ''' <summary>
    ''' Shifts a part's centre Y by half-heights according to the signs of DelatRadLocation and
    ''' DelatThisRadLocation; when both are zero, Y is left unchanged. With RefPartHight 10 and
    ''' ThisPartHight 4, both negative gives Y - 3, both positive gives Y + 3, and a negative outer
    ''' sign with a positive inner one gives Y - 7.
    ''' </summary>
    Private Sub ComputLineTextRadLocation(ByRef ThisCharCenPos_Y As Double, RefPartHight As Double, ThisPartHight As Double)
        Dim SaveY As Double
        SaveY = (ThisCharCenPos_Y)
        '以下整个外圆弧文本相对文本行几何中心的定位方式，一共分三个主要大类
        If TheTextFormatParam(CurrentBox - 1).DelatRadLocation = 0 Then
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                ThisCharCenPos_Y = SaveY + 0.5 * ThisPartHight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                ThisCharCenPos_Y = SaveY - 0.5 * ThisPartHight
            End If
        End If

        If TheTextFormatParam(CurrentBox - 1).DelatRadLocation < 0 Then
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                ThisCharCenPos_Y = SaveY - 0.5 * (RefPartHight - ThisPartHight)
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                ThisCharCenPos_Y = SaveY - 0.5 * ThisPartHight - 0.5 * RefPartHight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation = 0 Then
                ThisCharCenPos_Y = SaveY - 0.5 * RefPartHight
            End If
        End If

        If TheTextFormatParam(CurrentBox - 1).DelatRadLocation > 0 Then
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation < 0 Then
                ThisCharCenPos_Y = SaveY + 0.5 * RefPartHight + 0.5 * ThisPartHight
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation > 0 Then
                ThisCharCenPos_Y = SaveY + 0.5 * (RefPartHight - ThisPartHight)
            End If
            If TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation = 0 Then
                ThisCharCenPos_Y = SaveY + 0.5 * RefPartHight
            End If
        End If

    End Sub


End Module
