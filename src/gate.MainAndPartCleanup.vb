' Starts a text-engraving tool inside an NX session and holds helpers it uses on the current part.
' Main checks that a part is open and refuses a second launch for the same session. It shows a
' small status window, reads part attributes and saved settings, opens the main form, and then
' fills default attribute descriptors and ten default colours, each mapped to the nearest NX
' palette index. The other routines reset bolt-hole size tables, wrap NX part cleanup and undo
' marks, read the selected navigator group, and trim a body by faces and then offset the resulting
' faces. All of them work through the module-wide TheSess, ufSess and TheWorkPart, so Main has to
' run first.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Annotations
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Partial Module gate
    ''' <summary>
    ''' Within this file these two constants are used only as colour channel values: &amp;H40 is 64
    ''' and &amp;H80 is 128.
    ''' </summary>
    Public Const SWP_SHOWWINDOW As Integer = &H40
    Public Const SWP_HIDEWINDOW As Integer = &H80
    '================================
    Public Sub Main()
        ' The machine name and the number looked up from it are kept in module state for later
        ' use.
        TheComputerName = System.Environment.MachineName
        TheComputerNumByName = GetNumByComputName(TheComputerName)


        ' Settings live under the NX base directory. If UGII_BASE_DIR is unset, & treats Nothing
        ' as an empty string, so the path starts at the drive root.
        IniFilePath = System.Environment.GetEnvironmentVariable("UGII_BASE_DIR") & "\GALROTEC_Soft\ArcText"
        TheSystemTempPath = System.Environment.GetEnvironmentVariable("temp")
        TheSystemTempFilePath = TheSystemTempPath & "\ArcTextTemp.txt"
        Try
            TheSess = Session.GetSession()
            ufSess = UFSession.GetUFSession()
            ufSess.Ui.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
            ' Without a displayed part there is nothing to work on, so startup stops here.
            If TheSess.Parts.BaseDisplay Is Nothing Then
                MsgBox("还没有打开任何部件文件！本软件必须在部件(Part)中打开。", MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "请首先创建或打开部件文件")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("请首先打开或创建一个文件，然后再启动本软件！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End Try
        ' TheWorkPart is first read right after this call, so it must stay ahead of the work-layer
        ' lines.
        PreSetIniPublicValue()
        ' The owner layer and the fill-curve layer both start on whatever layer is current when
        ' the tool launches.
        NX_OBJ_Work_Layer = TheWorkPart.Layers.WorkLayer
        ObjOwnerLayer = NX_OBJ_Work_Layer
        FillCurveLayer = NX_OBJ_Work_Layer
        ' This name comes from the session log file, not from the part. It keys the
        ' single-instance window title below, so one instance is allowed per NX session.
        Dim DisplayPartName As String = System.IO.Path.GetFileNameWithoutExtension(TheSess.LogFile.FileName)
        DrawCharHole = True
        CharHoleDia = 2.0
        RadialScaleOpen = False
        RadialIniScaleValue = 1.0
        ScaleRadialValue = 235
        TheCreateToolType = -1
        ThePublicLine = New UFCurve.Line()
        ' New Double(2) {} gives three elements, for the X, Y and Z of each line end.
        ThePublicLine.end_point = New Double(2) {}
        ThePublicLine.start_point = New Double(2) {}
        The_Acs_Csys_Const = 1
        The_Wcs_Csys_Const = 3

        Try
            ' A window whose title is the marker prefix plus this session's name means the tool is
            ' already running. The same title is given to the flag form a few lines below, which
            ' is what a later launch finds.
            If FindExistFormByName("TtsSingleInstance_form_start_id" & DisplayPartName) > 0 Then
                MsgBox("本工具箱中已经有组件启动，不能同时启动两个程序！请关闭已经启动的组件程序", MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "程序已经启动")
                Exit Sub
            End If
            TheFlagForm = New System.Windows.Forms.Form
            NXOpenUI.FormUtilities.ReparentForm(TheFlagForm)
            TheFlagForm.Width = 200
            TheFlagForm.Height = 200
            ' Centres the 200×200 form in the working area. For a 1920-pixel width, 0.5 × (1920 −
            ' 200) = 860.
            TheFlagForm.Left = 0.5 * (My.Computer.Screen.WorkingArea.Width - TheFlagForm.Width)
            TheFlagForm.Top = 0.5 * (My.Computer.Screen.WorkingArea.Height - TheFlagForm.Height)
            TheFlagForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            TheFlagForm.MaximizeBox = False
            TheFlagForm.MinimizeBox = False
            TheFlagForm.BringToFront()
            TheFlagForm.ShowIcon = False
            TheFlagForm.ShowInTaskbar = False
            TheFlagForm.Text = "TtsSingleInstance_form_start_id" & DisplayPartName
            TheFlagTextbox = New System.Windows.Forms.TextBox
            TheFlagForm.Controls.Add(TheFlagTextbox)
            TheFlagTextbox.Dock = DockStyle.Fill
            TheFlagTextbox.Multiline = True
            TheFlagTextbox.BorderStyle = BorderStyle.Fixed3D
            TheFlagTextbox.Clear()
            ' The text box serves as a progress log. Each startup stage appends one line so the
            ' user sees where loading is.
            TheFlagForm.Show()
            TheFlagForm.Visible = True
            TheFlagTextbox.AppendText("正在启动..." & vbCrLf)
            ' Only when the part carries a DrawCharHole attribute is CharHoleDia read as well. Any
            ' exception in this block goes to a message box, and startup continues with whatever
            ' values were already set.
            If TheWorkPart.HasUserAttribute("DrawCharHole", NXObject.AttributeType.String, -1) Then
                ' The match is case-insensitive and a substring test, so "True" and "TRUE" both
                ' count as true.
                DrawCharHole = TheWorkPart.GetUserAttribute("DrawCharHole", NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                ' Val reads the leading number and returns 0 for non-numeric text. "1.5mm" gives
                ' 1.5, while "abc" gives 0, which the check below raises to 0.2.
                CharHoleDia = Val(TheWorkPart.GetUserAttribute("CharHoleDia", NXObject.AttributeType.String, -1).StringValue)
                If CharHoleDia < 0.2 Then
                    CharHoleDia = 0.2
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        GiveTheReCreateOperWarning = True
        The_Top_Hzk_Arc = Nothing
        ' ReDim takes an upper bound, so the array gets TheDeleteCurveCount + 1 slots, all empty.
        ReDim TheDeleteObj(TheDeleteCurveCount)
        '===================================================================
        Try
            ufSess.Csys.AskWcs(TheCurrentWcs)
            ' The array gets 100001 empty slots, index 0 to 100000, on every launch.
            ReDim ugCurve(100000)

            CopyFontLibToLocal = False
            TheFlagTextbox.AppendText("初始化..." & vbCrLf)
            CAM_Ini()
            StartSub()
            ' Each of the ten text-format entries gets fresh two-element arrays, index 0 and 1.
            ' ReDim without Preserve drops anything left in them.
            For i As Integer = 0 To 9
                ReDim TheTextFormatParam(i).FontLibName(1)
                ReDim TheTextFormatParam(i).FontFacHor(1)
                ReDim TheTextFormatParam(i).TheCharDist(1)
                ReDim TheTextFormatParam(i).TheCharHeight(1)
                ReDim TheTextFormatParam(i).TheLineDist(1)
                ReDim TheTextFormatParam(i).LineWidth(1)
            Next
            ' The loop is inclusive of TheAppendStackAttribMaxIndex, so every slot starts as
            ' "NoneGroup" rather than Nothing.
            For i As Integer = 0 To TheAppendStackAttribMaxIndex
                TheAppendStackAttribValue(i) = "NoneGroup"
            Next
            TheMainNameVersion = "轮胎文字(星河TTS)" & TheVersionNum & " - " & TheDisplayPartName
            BridgeFoldOfFontLib = "ArcText_FontLibrary"
            LocalFoldOfFontLib = "ttsFont"
            ' Only index 0 of the ten flags starts as True.
            FindPartCenter(0) = True
            FindPartCenter(1) = False
            FindPartCenter(2) = False
            FindPartCenter(3) = False
            FindPartCenter(4) = False
            FindPartCenter(5) = False
            FindPartCenter(6) = False
            FindPartCenter(7) = False
            FindPartCenter(8) = False
            FindPartCenter(9) = False
            Hzk_Width_Div(0) = 9
            Hzk_Width_Div(1) = 12
            Hzk_Width_Div(2) = 100
            Hzk_Width_Div(3) = 180
            Hzk_Width_Div(4) = 280
            ' Sets the horizontal direction vector to (1, 0, 0), the unit X axis.
            TheTotalLineHzkVect_H(0) = 1
            TheTotalLineHzkVect_H(1) = 0
            TheTotalLineHzkVect_H(2) = 0
            TheStartTimeIniStr = ""
            ' Resets the bolt-hole tables before the ini files are read, so values read later take
            ' precedence.
            SetHzkHoleAndSinkDateToDefault()

            TheFlagTextbox.AppendText("创建内部表达式..." & vbCrLf)
            CreatExpressString()
            TheFlagTextbox.AppendText("读取上次设置..." & vbCrLf)
            ReadIniFile()
            ReadLastDeleteFile()
            ' Repeats the unlock done when the session was obtained, immediately before the main
            ' form opens.
            ufSess.Ui.UnlockUgAccess(UFConstants.UF_UI_FROM_CUSTOM)
            TheFlagTextbox.AppendText("打开界面..." & vbCrLf)
            TheMainForm = New FormMain
            NXOpenUI.FormUtilities.ReparentForm(TheMainForm)
            TheMainForm.Show()
            '===================================================================
            Dim Ourfont As System.Drawing.FontFamily = New System.Drawing.FontFamily("新宋体")
            ' Builds a 9-point regular font from the named family. If the family is not installed,
            ' the constructor throws and the rest of this block is skipped.
            TheUGNXUsedFont = New System.Drawing.Font(Ourfont, 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            ' Each of these six descriptors is set up for a single, non-array string attribute.
            TheAttribInfo.Array = False
            TheAttribInfo.Type = NXObject.AttributeType.String

            TheAttribInfo2.Array = False
            TheAttribInfo2.Type = NXObject.AttributeType.String

            TheAttribInfo3.Array = False
            TheAttribInfo3.Type = NXObject.AttributeType.String

            TheAttribInfo4.Array = False
            TheAttribInfo4.Type = NXObject.AttributeType.String

            TheHzkAttribInfo.Array = False
            TheHzkAttribInfo.Type = NXObject.AttributeType.String

            TheAttribCamInfo.Array = False
            TheAttribCamInfo.Type = NXObject.AttributeType.String
            '=========================================================
            Dim iC1 As Integer
            ReadIniColorFile(IniFilePath & "\iniFile\lastColorSet.ini")
            ' Colour slot 0 uses the two window constants as numbers, giving the RGB triple 64,
            ' 128, 32. The saved string is then "/64|128|32", and the nearest NX colour index goes
            ' to TheDefaultColor.
            iC1 = 0
            TheColor_rgb_R(iC1) = SWP_SHOWWINDOW
            TheColor_rgb_G(iC1) = SWP_HIDEWINDOW
            TheColor_rgb_B(iC1) = &H20
            TheColor_RGB_Str0 = "/" & TheColor_rgb_R(iC1).ToString & "|" & TheColor_rgb_G(iC1).ToString & "|" & TheColor_rgb_B(iC1).ToString
            Get_UGNX_And_System_ColorFromRGB(TheColor_rgb_R(iC1), TheColor_rgb_G(iC1), TheColor_rgb_B(iC1), TheDefaultColor)
            ' The centre-line colour has no slot in the RGB arrays. Only its NX index is kept.
            Get_UGNX_And_System_ColorFromRGB(160, 0, 0, TheCenterLineColor)
            '========================================================
            iC1 = 1
            TheColor_rgb_R(iC1) = 255
            TheColor_rgb_G(iC1) = 0
            TheColor_rgb_B(iC1) = 0
            TheColor_RGB_Str1 = "/" & TheColor_rgb_R(iC1).ToString & "|" & TheColor_rgb_G(iC1).ToString & "|" & TheColor_rgb_B(iC1).ToString
            Get_UGNX_And_System_ColorFromRGB(TheColor_rgb_R(iC1), TheColor_rgb_G(iC1), TheColor_rgb_B(iC1), TheAuxTextFillColor)
            '=================================
            iC1 = 2
            TheColor_rgb_R(iC1) = 0
            TheColor_rgb_G(iC1) = 255
            TheColor_rgb_B(iC1) = 255
            TheColor_RGB_Str2 = "/" & TheColor_rgb_R(iC1).ToString & "|" & TheColor_rgb_G(iC1).ToString & "|" & TheColor_rgb_B(iC1).ToString
            Get_UGNX_And_System_ColorFromRGB(TheColor_rgb_R(iC1), TheColor_rgb_G(iC1), TheColor_rgb_B(iC1), TheAuxTextColor1)
            '=================================
            iC1 = 3
            TheColor_rgb_R(iC1) = 255
            TheColor_rgb_G(iC1) = SWP_HIDEWINDOW '&H80
            TheColor_rgb_B(iC1) = 0
            TheColor_RGB_Str3 = "/" & TheColor_rgb_R(iC1).ToString & "|" & TheColor_rgb_G(iC1).ToString & "|" & TheColor_rgb_B(iC1).ToString
            Get_UGNX_And_System_ColorFromRGB(TheColor_rgb_R(iC1), TheColor_rgb_G(iC1), TheColor_rgb_B(iC1), TheAuxTextColor2)
            '=================================
            iC1 = 4
            TheColor_rgb_R(iC1) = 0
            TheColor_rgb_G(iC1) = SWP_HIDEWINDOW '&H80
            TheColor_rgb_B(iC1) = 255
            TheColor_RGB_Str4 = "/" & TheColor_rgb_R(iC1).ToString & "|" & TheColor_rgb_G(iC1).ToString & "|" & TheColor_rgb_B(iC1).ToString
            Get_UGNX_And_System_ColorFromRGB(TheColor_rgb_R(iC1), TheColor_rgb_G(iC1), TheColor_rgb_B(iC1), TheAuxTextColor3)
            '=================================
            iC1 = 5
            TheColor_rgb_R(iC1) = 255
            TheColor_rgb_G(iC1) = 255
            TheColor_rgb_B(iC1) = 0
            TheColor_RGB_Str5 = "/" & TheColor_rgb_R(iC1).ToString & "|" & TheColor_rgb_G(iC1).ToString & "|" & TheColor_rgb_B(iC1).ToString
            Get_UGNX_And_System_ColorFromRGB(TheColor_rgb_R(iC1), TheColor_rgb_G(iC1), TheColor_rgb_B(iC1), TheAuxTextColor4)
            '=================================
            iC1 = 6
            TheColor_rgb_R(iC1) = SWP_HIDEWINDOW '&H80
            TheColor_rgb_G(iC1) = 0
            TheColor_rgb_B(iC1) = 255
            TheColor_RGB_Str6 = "/" & TheColor_rgb_R(iC1).ToString & "|" & TheColor_rgb_G(iC1).ToString & "|" & TheColor_rgb_B(iC1).ToString
            Get_UGNX_And_System_ColorFromRGB(TheColor_rgb_R(iC1), TheColor_rgb_G(iC1), TheColor_rgb_B(iC1), TheAuxTextColor5)
            '=================================
            iC1 = 7
            TheColor_rgb_R(iC1) = 255
            TheColor_rgb_G(iC1) = SWP_HIDEWINDOW '&H80
            TheColor_rgb_B(iC1) = &HC0
            TheColor_RGB_Str7 = "/" & TheColor_rgb_R(iC1).ToString & "|" & TheColor_rgb_G(iC1).ToString & "|" & TheColor_rgb_B(iC1).ToString
            Get_UGNX_And_System_ColorFromRGB(TheColor_rgb_R(iC1), TheColor_rgb_G(iC1), TheColor_rgb_B(iC1), TheAuxTextColor6)
            '=================================
            iC1 = 8
            TheColor_rgb_R(iC1) = 0
            TheColor_rgb_G(iC1) = 255
            TheColor_rgb_B(iC1) = 146
            TheColor_RGB_Str8 = "/" & TheColor_rgb_R(iC1).ToString & "|" & TheColor_rgb_G(iC1).ToString & "|" & TheColor_rgb_B(iC1).ToString
            Get_UGNX_And_System_ColorFromRGB(TheColor_rgb_R(iC1), TheColor_rgb_G(iC1), TheColor_rgb_B(iC1), TheAuxTextColor7)
            '=================================
            iC1 = 9
            ' Slot 9 is a mid grey, 128 on every channel.
            TheColor_rgb_R(iC1) = SWP_HIDEWINDOW '&H80
            TheColor_rgb_G(iC1) = SWP_HIDEWINDOW '&H80
            TheColor_rgb_B(iC1) = SWP_HIDEWINDOW '&H80
            TheColor_RGB_Str9 = "/" & TheColor_rgb_R(iC1).ToString & "|" & TheColor_rgb_G(iC1).ToString & "|" & TheColor_rgb_B(iC1).ToString
            Get_UGNX_And_System_ColorFromRGB(TheColor_rgb_R(iC1), TheColor_rgb_G(iC1), TheColor_rgb_B(iC1), TheAuxTextColor8)
            ' This is only a folder and file name. Nothing in this routine reads or writes that
            ' file.
            TheColorFilePath = IniFilePath & "\iniFile"
            TheColorFileName = "myColor.color"
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Scales each 0–255 channel to the 0–1 range before asking NX for the closest palette colour,
    ''' which comes back through NXColorIndex. For example, 64 becomes about 0.251 and 255 becomes
    ''' 1.0. It needs ufSess, which Main sets.
    ''' </summary>
    Public Sub Get_UGNX_And_System_ColorFromRGB(ByVal R_This As Integer, ByVal G_This As Integer, ByVal B_This As Integer, ByRef NXColorIndex As Integer)
        Dim this_RGB(2) As Double
        this_RGB(0) = R_This / 255
        this_RGB(1) = G_This / 255
        this_RGB(2) = B_This / 255
        ufSess.Disp.AskClosestColor(0, this_RGB, 1, NXColorIndex)
    End Sub
    ''' <summary>
    ''' Resets six parallel size tables indexed 0 to 5, each index holding one bolt size from the
    ''' trailing comments. Index n across hole, sink, head-height, tapped-hole and mate-length
    ''' arrays describes one size, so all five arrays must keep the same index order.
    ''' </summary>
    Public Sub SetHzkHoleAndSinkDateToDefault()
        HzkBottomHoleDia(0) = 4.8 ' M3
        HzkBottomSinkDia(0) = 9.0 ' M3 Dia
        HzkBottomBoltHeadHeigth(0) = 4.0
        HzkBottomMholeDia(0) = 3.3
        '[===========================
        HzkBottomHoleDia(1) = 7.0 'M5
        HzkBottomSinkDia(1) = 12.0 'M5
        HzkBottomBoltHeadHeigth(1) = 6.0
        HzkBottomMholeDia(1) = 5.0
        '=============================
        HzkBottomHoleDia(2) = 10.0 'M8
        HzkBottomSinkDia(2) = 15.0 ' M8
        HzkBottomBoltHeadHeigth(2) = 8.0
        HzkBottomMholeDia(2) = 6.8
        '=============================
        HzkBottomHoleDia(3) = 12.0 'M12
        HzkBottomSinkDia(3) = 18.0 ' M12
        HzkBottomBoltHeadHeigth(3) = 10.0
        HzkBottomMholeDia(3) = 8.5
        '============================
        HzkBottomHoleDia(4) = 14.0 'M16
        HzkBottomSinkDia(4) = 21.0 ' M16
        HzkBottomBoltHeadHeigth(4) = 12.0
        HzkBottomMholeDia(4) = 10.2 ' 16
        '===========================
        HzkBottomHoleDia(5) = 18.0 '20
        HzkBottomSinkDia(5) = 27.0 ' 20
        HzkBottomBoltHeadHeigth(5) = 16.0
        HzkBottomMholeDia(5) = 14.0 ' 20

        HzkBottomBoltMateLen(0) = 4.0
        HzkBottomBoltMateLen(1) = 6.0
        HzkBottomBoltMateLen(2) = 8.0
        HzkBottomBoltMateLen(3) = 10.0
        HzkBottomBoltMateLen(4) = 12.0
        HzkBottomBoltMateLen(5) = 16.0
        ' A single minimum sink depth applies to every size index.
        HzkBottomMinSinkDepth = 3.0
    End Sub

    ''' <summary>
    ''' NX calls this by name to decide when the library is unloaded. The constant selects one of
    ''' NX's unload modes.
    ''' </summary>
    Public Function GetUnloadOption() As Integer

        Return 2

    End Function
    ''' <summary>
    ''' This is the broadest routine for the displayed part: it clears highlighting, deletes unused
    ''' objects and marked empty groups, and cleans CAM objects. The builder is disposed once the
    ''' cleanup has run.
    ''' </summary>
    Public Sub NX_PartCleanup()
        Dim myPartCleanup As PartCleanup
        myPartCleanup = TheSess.NewPartCleanup
        myPartCleanup.TurnOffHighlighting = True
        myPartCleanup.DeleteUnusedObjects = True
        myPartCleanup.GroupsToDelete = PartCleanup.DeleteGroups.MarkedEmptyGroups
        myPartCleanup.CleanupCAMObjects = True
        myPartCleanup.PartsToCleanup = PartCleanup.CleanupParts.CleanCurrentDisplay
        myPartCleanup.DoCleanup()

        myPartCleanup.Dispose()
    End Sub
    ''' <summary>
    ''' Limits the cleanup to CAM objects in the displayed part. The other cleanup options are left
    ''' at the builder's defaults.
    ''' </summary>
    Public Sub NX_PartCamCleanup()
        Dim myPartCleanup As PartCleanup
        myPartCleanup = TheSess.NewPartCleanup
        myPartCleanup.CleanupCAMObjects = True
        myPartCleanup.PartsToCleanup = PartCleanup.CleanupParts.CleanCurrentDisplay
        myPartCleanup.DoCleanup()

        myPartCleanup.Dispose()
    End Sub
    ''' <summary>
    ''' Only turns off highlighting in the displayed part.
    ''' </summary>
    Public Sub NX_PartCleanupHilight()
        Dim myPartCleanup As PartCleanup
        myPartCleanup = TheSess.NewPartCleanup
        myPartCleanup.TurnOffHighlighting = True
        myPartCleanup.PartsToCleanup = PartCleanup.CleanupParts.CleanCurrentDisplay
        myPartCleanup.DoCleanup()

        myPartCleanup.Dispose()
    End Sub
    ''' <summary>
    ''' Does not set PartsToCleanup, so which parts are cleaned is whatever the builder defaults to.
    ''' </summary>
    Public Sub NX_PartCleanupFeature()
        Dim myPartCleanup As PartCleanup
        myPartCleanup = TheSess.NewPartCleanup
        myPartCleanup.CleanupFeatureData = True
        myPartCleanup.DoCleanup()

        myPartCleanup.Dispose()
    End Sub
    ''' <summary>
    ''' Adds drafting objects, feature data and broken interpart links to the broad cleanup, still
    ''' limited to the displayed part.
    ''' </summary>
    Public Sub NX_PartCleanup3D()
        Dim myPartCleanup As PartCleanup
        myPartCleanup = TheSess.NewPartCleanup
        myPartCleanup.TurnOffHighlighting = True
        myPartCleanup.DeleteUnusedObjects = True
        myPartCleanup.GroupsToDelete = PartCleanup.DeleteGroups.MarkedEmptyGroups
        myPartCleanup.CleanupDraftingObjects = True
        myPartCleanup.CleanupFeatureData = True
        myPartCleanup.DeleteBrokenInterpartLinks = True
        myPartCleanup.PartsToCleanup = PartCleanup.CleanupParts.CleanCurrentDisplay
        myPartCleanup.DoCleanup()

        myPartCleanup.Dispose()
    End Sub
    Public Sub NX_GroupCleanup()


        ' Start an undo mark.  Anything after this will be undone.
        Dim mark1 As Session.UndoMarkId
        mark1 = TheSess.SetUndoMark(Session.MarkVisibility.Visible, "Part Cleanup")

        ' Perform a part cleanup that deletes the marked empty groups.

        Dim myPartCleanup As PartCleanup
        ' Only marked empty groups are removed, and only in the displayed part.
        myPartCleanup = TheSess.NewPartCleanup()
        myPartCleanup.GroupsToDelete = PartCleanup.DeleteGroups.MarkedEmptyGroups
        myPartCleanup.PartsToCleanup = PartCleanup.CleanupParts.CleanCurrentDisplay
        myPartCleanup.DoCleanup()

        myPartCleanup.Dispose()

        ' Delete the undo mark so the cleanup cannot be undone.  This will
        ' automatically leave an undo mark for "Part Cleanup".
        TheSess.DeleteUndoMark(mark1, Nothing)

    End Sub
    Public Sub NX_PartCleanupWithNoExpressions()
        ' Start an undo mark.
        Dim mark1 As Session.UndoMarkId
        mark1 = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "Start")
        ' This name is temporary. The last step renames the mark once the visible cleanup mark is
        ' gone.
        TheSess.SetUndoMarkName(mark1, "Part Cleanup 对话框")

        ' Start an undo mark.  Anything after this will be undone.
        Dim mark2 As Session.UndoMarkId
        mark2 = TheSess.SetUndoMark(Session.MarkVisibility.Visible, "Part Cleanup")

        ' Perform a hilight free part cleanup, but do not delete unused expressions.

        Dim myPartCleanup As PartCleanup
        myPartCleanup = TheSess.NewPartCleanup()
        myPartCleanup.TurnOffHighlighting = True
        myPartCleanup.DeleteUnusedExpressions = False
        myPartCleanup.GroupsToDelete = PartCleanup.DeleteGroups.MarkedEmptyGroups
        ' PartsToCleanup is not set here, so the builder's default choice of parts applies.
        myPartCleanup.DoCleanup()

        myPartCleanup.Dispose()

        ' Delete the undo mark so the cleanup cannot be undone.  This will
        ' automatically leave an undo mark for "Part Cleanup".
        TheSess.DeleteUndoMark(mark2, Nothing)

        ' Rename the start mark to what is now undoable.
        TheSess.SetUndoMarkName(mark1, "Part Cleanup")
    End Sub

    ''' <summary>
    ''' Takes only the first node selected in the operation navigator. If it is a group, its tag
    ''' goes into CurrentGroupTag and its name goes into the text box. With no selection, a
    ''' non-group node, or any exception, CurrentGroupTag becomes 0 and the text box keeps its old
    ''' text.
    ''' </summary>
    Public Sub GetTextBoxNameBySelectedNode(ByRef ThisTextBox As TextBox)
        Dim SelectedNodes As Tag() = Nothing
        Dim selnodecnt As Integer
        Dim IsThisGroup As Boolean = False
        Dim ThisGroupName As String = ""
        Try
            ufSess.UiOnt.AskSelectedNodes(selnodecnt, SelectedNodes)
            If selnodecnt <= 0 Then
                CurrentGroupTag = 0
                Exit Sub
            End If
            ufSess.Ncgroup.IsGroup(SelectedNodes(0), IsThisGroup)
            If IsThisGroup = False Then
                CurrentGroupTag = 0
                Exit Sub
            End If
            CurrentGroupTag = SelectedNodes(0)
            ufSess.Obj.AskName(CurrentGroupTag, ThisGroupName)
            ThisTextBox.Text = ThisGroupName
        Catch ex As Exception
            CurrentGroupTag = 0

        End Try
    End Sub
    ''' <summary>
    ''' Trims ThisBody with the faces in ThisFaceTrim as a TrimBody2 feature, and returns that
    ''' feature's faces through ThisGetTrimedFace. It then creates an offset-face feature that moves
    ''' those faces by OffsetValue. ReserveDirection is passed straight to the trim's
    ''' reverse-direction flag.
    ''' </summary>
    Public Sub TrimSolidBodyByFaceAndOffset(ByVal ThisFaceTrim As Face(), ByVal ThisBody() As Body, ByVal ThisDistTol As Double _
                                                             , ByVal OffsetValue As Double _
                                                             , ByVal ReserveDirection As Boolean, ByRef ThisGetTrimedFace() As Face)
        Dim trimbody2Builder1 As NXOpen.Features.TrimBody2Builder = Nothing
        Dim nullNXOpen_Features_TrimBody2 As NXOpen.Features.TrimBody2 = Nothing
        trimbody2Builder1 = TheWorkPart.Features.CreateTrimBody2Builder(nullNXOpen_Features_TrimBody2)
        trimbody2Builder1.BooleanTool.ReverseDirection = ReserveDirection
        trimbody2Builder1.Tolerance = ThisDistTol
        trimbody2Builder1.BooleanTool.ExtrudeRevolveTool.ToolSection.DistanceTolerance = ThisDistTol
        ' The chaining tolerance is kept just below the distance tolerance. A tolerance of 0.01
        ' gives 0.0095.
        trimbody2Builder1.BooleanTool.ExtrudeRevolveTool.ToolSection.ChainingTolerance = 0.95 * ThisDistTol
        Dim scCollector2 As NXOpen.ScCollector = Nothing
        Dim bodyDumbRule2 As NXOpen.BodyDumbRule
        Dim selectionIntentRule6(0) As NXOpen.SelectionIntentRule
        Dim faceDumbRule6(0) As NXOpen.FaceDumbRule
        Dim selectionIntentRule8(0) As NXOpen.SelectionIntentRule
        Dim offsetfaceBuilder1 As NXOpen.Features.OffsetFaceBuilder = Nothing
        Try
            scCollector2 = TheWorkPart.ScCollectors.CreateCollector()

            ' The target bodies are collected with a plain list rule, so exactly the bodies passed
            ' in are trimmed.
            bodyDumbRule2 = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBodyDumb(ThisBody)

            selectionIntentRule6(0) = bodyDumbRule2

            scCollector2.ReplaceRules(selectionIntentRule6, False)
            trimbody2Builder1.TargetBodyCollector = scCollector2

            faceDumbRule6(0) = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisFaceTrim)

            selectionIntentRule8(0) = faceDumbRule6(0)

            trimbody2Builder1.BooleanTool.FacePlaneTool.ToolFaces.FaceCollector.ReplaceRules(selectionIntentRule8, False)
            trimbody2Builder1.Commit()
            ' Faces are read from the committed feature before its builder is destroyed, and the
            ' same array is then used as input to the offset.
            ThisGetTrimedFace = CType(trimbody2Builder1.GetFeature(), NXOpen.Features.TrimBody2).GetFaces()
            trimbody2Builder1.Destroy()
            ' Each builder is cleared after Destroy so that the Finally block destroys only a
            ' builder still alive after a failure.
            trimbody2Builder1 = Nothing
            offsetfaceBuilder1 = TheWorkPart.Features.CreateOffsetFaceBuilder(nullNXOpen_Features_Feature)
            faceDumbRule6(0) = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisGetTrimedFace)

            selectionIntentRule8(0) = faceDumbRule6(0)

            offsetfaceBuilder1.FaceCollector.ReplaceRules(selectionIntentRule8, False)
            ' The distance is written as expression text. An offset of 0.5 becomes "0.5".
            offsetfaceBuilder1.Distance.RightHandSide = OffsetValue.ToString
            offsetfaceBuilder1.Commit()
            offsetfaceBuilder1.Destroy()
            offsetfaceBuilder1 = Nothing
        Catch ex As Exception
            ' Rethrows with the original stack. The Finally block still releases any builder that
            ' is left.
            Throw
        Finally
            If trimbody2Builder1 IsNot Nothing Then
                trimbody2Builder1.Destroy()
            End If
            If offsetfaceBuilder1 IsNot Nothing Then
                offsetfaceBuilder1.Destroy()
            End If
        End Try
    End Sub

End Module
