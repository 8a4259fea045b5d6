' Runs the form's create action: it resets shared flags, checks the chosen drive and cut-mode
' settings against each other through confirmation dialogs, works out a drive-curve height, and
' then builds CAM operations through one of several branches. The branches are drill points, one
' operation per character-vector group for 3+1 parts, one operation per character index, separate
' outer and inner clean-up operations, or a single operation. The per-group branches rewrite
' NXCAMSetup fields and CamDriveCurveTag for each group before calling NX_CamCreate_Sub, collect
' the results in TheTotalCamOperation, generate or replay tool paths, and restore the saved names
' and flags in their Finally. The branches then meet at the 70 label, where form parameters and
' boundary curve handles are written as attributes onto the new program group or the last
' operation. Option Compare Text makes this file's string comparisons case-insensitive, including
' the Select Case on the tool-axis label.
Option Compare Text
Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the CAM program or programs for the current form settings. The order matters: flags
    ''' are reset and the WCS is captured before OkButn_Sub, the validation dialogs run before any
    ''' CAM object is touched, and the attribute step after the 70 label relies on OperGroup,
    ''' CreatedOrGetThisGroup and TheAttribCamOperation as left by whichever branch ran. Exceptions
    ''' raised before the outer Try are not handled by its Catch or Finally.
    ''' </summary>
    Public Sub BtnOk2_Sub_Again_Sub()
        ' CharIndex is a loop counter shared by many loops below. CharCurveIndex receives the last
        ' group index from the Classify calls. InsertToolPoint seeds, and then receives, the point
        ' handled by GetToolVectBySelectedLine.
        Dim CharIndex As Integer = Nothing, CharCurveIndex As Integer = Nothing, InsertToolPoint(2) As Double
        ' Filled by ClassifyCamDriveByCharVect or ClassifyCamDriveByCharIndex with one entry per
        ' group. An entry whose CurveIndex is below zero is skipped, and each entry's curve tags
        ' are read from CurveTagCollection starting at index 1.
        Dim ClearProfileOne_Pass As CamFinallyCharDriveStruct()
        ' Counts the operations stored in TheTotalCamOperation. It starts at -1, so the first
        ' stored operation lands in slot 0.
        Dim ClearProfile_SortIndex As Integer = Nothing

        '需要创建操作的数量时间放大倍数
        Const BaseOperNum As Integer = 2500
        ' Current upper index of TheTotalCamOperation in the 3+1 branch. With BaseOperNum at 2500,
        ' the array first has 2501 slots, and storing the 2502nd operation raises the bound to
        ' 5000.
        Dim MaxOperNum As Integer = BaseOperNum
        ' Per-run flags are reset here. OperationHasBeenCreated is checked near the end before the
        ' completion message. TheOperationReLocatePosition stays False unless the same-name check
        ' records a position.
        OperationHasBeenCreated = False
        TheOperationReLocatePosition = False
        TheMessageOfShowSpecifyToolAxis_ID = True
        ' The mixed marker is 1 only when both TheMixedBoundaryClosedAndOpenedCurveIndex and
        ' TheTextLinkCurveIndex are zero or more. It later chooses between the mixed and the plain
        ' boundary attribute keys. Example: indices 3 and -1 give 0.
        If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 And TheTextLinkCurveIndex >= 0 Then
            TheMixedDriveMarker = 1
        Else
            TheMixedDriveMarker = 0
        End If
        ' CAM information is refreshed before the WCS is captured. The WCS tag read next is stored
        ' in gate.TheNowUsedCamWcsTag, and every exit inside the outer Try restores it with
        ' SetWcs, because the loops below call SetWcs and map points between coordinate systems.
        UpdateCamInformation()

        '获取当前的WCS矩阵
        gate.ufSess.Csys.AskWcs(gate.TheNowUsedCamWcsTag)
        OutPutSingleCurveDrive = False

        ' These NXCAMSetup fields are reset on every run. Cylinder detection and CylinderVectScale
        ' are set again only for 3+1 cylinder characters, and the per-group branches re-seed the
        ' progress counters.
        NXCAMSetup.CreatOperManul = True
        NXCAMSetup.CylinderCharID = False
        NXCAMSetup.CylinderVectScale = 1
        ProgressBaseIndex = 1
        ProgressBaseNumber = 1
        ' Both drive markers start False. The two per-group branches set
        ' TheDrive_3_1_Or_SingleChar_ID to True. After their loops, TheDriveIsClsF_ID decides
        ' whether the operations are generated or the group is replayed.
        TheDriveIsClsF_ID = False
        TheDrive_3_1_Or_SingleChar_ID = False
        ' Short curves are cancelled only for open-boundary and curve drives, and only when
        ' CurveNC_manu is set. Closed and drill modes skip this step.
        If RdbOpen.Checked Or RdbCurve.Checked Then
            If NXCAMSetup.CurveNC_manu Then
                CancelShortCurve()

            End If


        End If
        ' OkButn_Sub runs before any validation, so its effects remain even when a dialog below
        ' cancels the run.
        OkButn_Sub()


        ' Every Exit Sub inside this Try still passes through the Finally at the end, which cleans
        ' up CAM errors, restores the saved WCS, and re-enables and shows the form.
        Try

            ' These two flags are set before the branches, so every NX_CamCreate_Sub call in this
            ' run sees the same values.
            NXCAMSetup.CreatAtonce = True
            '强制创建新的操作
            CreatNewOperByNowSetup = False
            ' An open-boundary drive (DriveTypeFlag 0) with a cut mode other than 1 or 2 gets an
            ' advisory dialog. Only a Cancel response ends the method; any other button lets the
            ' run continue.
            If (NXCAMSetup.DriveTypeFlag = 0 And (NXCAMSetup.BoundaryCutMode <> 1 And NXCAMSetup.BoundaryCutMode <> 2)) Then
                Dim TipsString(3) As String
                TipsString(0) = "开放的边界驱动，切削模式建议使用轮廓加工，或者使用标准驱动"
                TipsString(1) = "如果是单线刻字，则切削模式需用标准驱动、刀具与边界对中"
                TipsString(2) = ""
                TipsString(3) = "是否继续进行？"
                Dim IsCanceled As Integer = gate.ShowMultiNXMessage("切削模式建议", TipsString, UiMessageDialogType.UiMessageWarning, "继续", "返回", "取消", True, False, True)
                If IsCanceled = gate.ResponsePosition.Cancel Then
                    '恢复WCS
                    gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                    Me.Visible = True
                    Me.BringToFront()
                    Me.Focus()
                    Me.Enabled = True
                    Exit Sub
                End If

            End If

            ' Second open-boundary check. The dialog appears if the tool is not on the boundary,
            ' if the cut mode is not 2, or if CutOutStepNum is not 0.
            If NXCAMSetup.DriveTypeFlag = 0 And (NXCAMSetup.BoundaryOn = False Or NXCAMSetup.BoundaryCutMode <> 2 Or NXCAMSetup.CutOutStepNum <> 0) Then
                Dim TipsString(6) As String
                Dim FirsTips As String = "刀具与边界不对中"
                Dim SecondTips As String = "切削模式不是标准驱动"
                Dim ThirdTips As String = "附加刀路数(外)不是0"
                ' Each condition that is already met blanks its tip line, so the dialog lists only
                ' the real problems. Example: BoundaryOn True, BoundaryCutMode 1 and CutOutStepNum
                ' 0 leave only SecondTips non-empty.
                If NXCAMSetup.BoundaryOn = True Then FirsTips = ""
                If NXCAMSetup.BoundaryCutMode = 2 Then SecondTips = ""
                If NXCAMSetup.CutOutStepNum = 0 Then ThirdTips = ""


                TipsString(0) = "当前是开放的边界驱动，检测到如下问题："
                TipsString(1) = "----------------------"
                TipsString(2) = FirsTips
                TipsString(3) = SecondTips
                TipsString(4) = ThirdTips
                TipsString(5) = "----------------------"
                TipsString(6) = "是否继续进行？"
                Dim IsCanceled As Integer = gate.ShowMultiNXMessage("开放边界建议", TipsString, UiMessageDialogType.UiMessageWarning, "没错，继续", "返回", "取消", True, False, True)
                If IsCanceled = gate.ResponsePosition.Cancel Then
                    '恢复WCS
                    gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                    Me.Visible = True
                    Me.BringToFront()
                    Me.Focus()
                    Me.Enabled = True
                    Exit Sub
                End If

            End If


            ' For a closed drive (DriveTypeFlag 1), a reference-tool clean-up with the tool on the
            ' boundary is refused outright, with no option to continue. The Finally still restores
            ' the WCS and the form.
            If (NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.BoundaryOn = True And
                NXCAMSetup.UseRefernceToolID = True) Then
                '创建清根程序时，刀具与边界的位置关系不能是对中(On)
                gate.ShowSingleWarningNXMessage("警告", "创建清根程序时，刀具与边界的位置关系不能是对中(On)")
                Exit Sub
            ElseIf (NXCAMSetup.DriveTypeFlag = 1 And (NXCAMSetup.BoundaryOn = True Or NXCAMSetup.BoundaryCutMode = 2) And
                NXCAMSetup.UseRefernceToolID = False) Then
                ' Without a reference tool, an on-boundary setting or cut mode 2 only produces a
                ' warning. As above, conditions that are met show as blank lines, and only Cancel
                ' stops the run.
                Dim TipsString(5) As String
                Dim FirsTips As String = "刀具与边界对中(On)"
                Dim SecondTips As String = "切削模式是标准驱动，有可能过切"
                If NXCAMSetup.BoundaryOn = False Then FirsTips = ""
                If NXCAMSetup.BoundaryCutMode <> 2 Then SecondTips = ""
                TipsString(0) = "当前是封闭的边界驱动，检测到如下问题："
                TipsString(1) = "----------------------"
                TipsString(2) = FirsTips
                TipsString(3) = SecondTips
                TipsString(4) = "----------------------"
                TipsString(5) = "是否继续进行？"
                Dim IsCanceled As Integer = gate.ShowMultiNXMessage("封闭边界建议", TipsString, UiMessageDialogType.UiMessageWarning, "没错，继续", "返回", "取消", True, False, True)
                If IsCanceled = gate.ResponsePosition.Cancel Then
                    '恢复WCS
                    gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                    Me.Visible = True
                    Me.BringToFront()
                    Me.Focus()
                    Me.Enabled = True
                    Exit Sub
                End If

            End If
            ' The reference tool name must resolve in the CAM group collection. A lookup exception
            ' is treated the same as not found, and the run stops before anything is created.
            If NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID = True Then
                '检查参考刀具名称是否存在
                Dim ThisParentTool As Tool = Nothing
                Try
                    ThisParentTool = CType(gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(NXCAMSetup.RefernceToolName), Tool)
                Catch Ex As Exception
                    ThisParentTool = Nothing
                End Try
                If ThisParentTool Is Nothing Then
                    gate.ShowSingleWarningNXMessage("出现错误", "参考刀具不存在，请重新指定")
                    '恢复WCS
                    gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                    Me.Visible = True
                    Me.BringToFront()
                    Me.Focus()
                    Me.Enabled = True
                    Exit Sub

                End If

            End If

            ' This default height is kept for drill operations, which skip the measurement below.
            ' Every other mode ends with a height of at least 1.
            CamDriveCurveRadHeigth = 0.5
            ' The drive curve height is the radial extent of the drive curves, measured from
            ' Comput.RotCenterPoint.
            If RdbDrillOper.Checked = False Then
                Dim EndCharIndex As Integer = CamDriveCurveTag.Length - 1
                ' Starting values handed to GetCurvesMaxMinRadius, which returns the measured
                ' radii through the same variables.
                Dim Rad_Max As Double = 235, Rad_Min As Double = 234.5
                Dim TheAutoGetCurveLine_ID As Boolean = False
                If CheckBoxAutoGetLine.Checked Then TheAutoGetCurveLine_ID = True
                ' With automatic line detection off, the curves are split into lines by radius and
                ' the smallest line height is used. With it on, all of CamDriveCurveTag is
                ' measured as one block.
                If TheAutoGetCurveLine_ID = False Then
                    Dim CurveLineCharIndex As Double = 1, TheCurveLineMaxHeight As Double = 1
                    Dim TheAutoLineStep As Double = Val(TextBoxAutoLineStep.Text)
                    ' The line step is floored at 0.05. For example, a text of 0.02 becomes 0.05.
                    If TheAutoLineStep < 0.05 Then
                        TheAutoLineStep = 0.05

                    End If
                    Dim TheCurveLinePartition As CurveLineStruct() = Nothing
                    ' TheCurveLineNum is the last partition index. It stays -1 when no
                    ' classification runs; the height loop then does nothing and the height stays
                    ' at its seed of 1.
                    Dim TheCurveLineNum As Integer = -1
                    Dim ThisCurveLineGroupTag() As Tag = Nothing
                    If RdbClose.Checked Then
                        '组合闭合曲线
                        Dim CloseOutCharIndex As Integer = OutDriveCurve.Length
                        Dim CloseInsideCharIndex As Integer = 0
                        If InDriveCurve IsNot Nothing Then CloseInsideCharIndex = InDriveCurve.Length
                        Dim UnionCharIndex As Integer = CloseOutCharIndex + CloseInsideCharIndex - 1
                        CloseOutCharIndex = CloseOutCharIndex - 1
                        CloseInsideCharIndex = CloseInsideCharIndex - 1
                        '组合内外的轮廓线
                        Dim CamUnionDriveCurve(UnionCharIndex) As DriveCurve_Structure
                        Dim UnionCurveIndex As Integer = -1
                        For CharIndex = 0 To CloseOutCharIndex
                            UnionCurveIndex += 1
                            CamUnionDriveCurve(UnionCurveIndex).CurveTag = OutDriveCurve(CharIndex).CurveTag
                            CamUnionDriveCurve(UnionCurveIndex).CurveHasBeenGet = OutDriveCurve(CharIndex).CurveHasBeenGet
                            CamUnionDriveCurve(UnionCurveIndex).DisplayProps = OutDriveCurve(CharIndex).DisplayProps
                            CamUnionDriveCurve(UnionCurveIndex).MaxRad = OutDriveCurve(CharIndex).MaxRad
                            CamUnionDriveCurve(UnionCurveIndex).MinRad = OutDriveCurve(CharIndex).MinRad
                            CamUnionDriveCurve(UnionCurveIndex).Name = OutDriveCurve(CharIndex).Name
                            CamUnionDriveCurve(UnionCurveIndex).ProjPtNum = OutDriveCurve(CharIndex).ProjPtNum
                            CamUnionDriveCurve(UnionCurveIndex).SelectedColor = OutDriveCurve(CharIndex).SelectedColor
                            CamUnionDriveCurve(UnionCurveIndex).SelectedName = OutDriveCurve(CharIndex).SelectedName
                        Next
                        '组合内外的轮廓线
                        For CharIndex = 0 To CloseInsideCharIndex
                            UnionCurveIndex += 1
                            CamUnionDriveCurve(UnionCurveIndex).CurveTag = InDriveCurve(CharIndex).CurveTag
                            CamUnionDriveCurve(UnionCurveIndex).CurveHasBeenGet = InDriveCurve(CharIndex).CurveHasBeenGet
                            CamUnionDriveCurve(UnionCurveIndex).DisplayProps = InDriveCurve(CharIndex).DisplayProps
                            CamUnionDriveCurve(UnionCurveIndex).MaxRad = InDriveCurve(CharIndex).MaxRad
                            CamUnionDriveCurve(UnionCurveIndex).MinRad = InDriveCurve(CharIndex).MinRad
                            CamUnionDriveCurve(UnionCurveIndex).Name = InDriveCurve(CharIndex).Name
                            CamUnionDriveCurve(UnionCurveIndex).ProjPtNum = InDriveCurve(CharIndex).ProjPtNum
                            CamUnionDriveCurve(UnionCurveIndex).SelectedColor = InDriveCurve(CharIndex).SelectedColor
                            CamUnionDriveCurve(UnionCurveIndex).SelectedName = InDriveCurve(CharIndex).SelectedName
                        Next


                        ' UnionCurveIndex now holds the last filled index and is passed to the
                        ' classification as the end index.
                        Module_CreatCurve.ClassifyCurveLineByRadius(CamUnionDriveCurve, UnionCurveIndex, Comput.RotCenterPoint, TheAutoLineStep,
                                                                    TheCurveLinePartition, TheCurveLineNum)


                    End If

                    ' Open and curve drives classify TheSingleOpenCurve instead, using the same
                    ' step and centre.
                    If RdbOpen.Checked Or RdbCurve.Checked Then


                        Module_CreatCurve.ClassifyCurveLineByRadius(TheSingleOpenCurve, TheSingleOpenCurveIndex, Comput.RotCenterPoint, TheAutoLineStep, TheCurveLinePartition, TheCurveLineNum)


                    End If

                    ' For each partition, its tags are copied into a fresh array, its radial
                    ' extent (Rad_Max - Rad_Min) is measured, and the smallest extent over all
                    ' partitions is kept. Example: heights 3.2, 1.8 and 2.5 give 1.8.
                    For CharIndex = 0 To TheCurveLineNum
                        ' Index is the last tag index of the partition, so the array holds Index+1
                        ' tags.
                        ReDim ThisCurveLineGroupTag(TheCurveLinePartition(CharIndex).Index)
                        For CharIndex1 = 0 To TheCurveLinePartition(CharIndex).Index
                            ThisCurveLineGroupTag(CharIndex1) = TheCurveLinePartition(CharIndex).CurveTag(CharIndex1)

                        Next
                        Module_CreatCurve.GetCurvesMaxMinRadius(ThisCurveLineGroupTag,
                                                                TheCurveLinePartition(CharIndex).Index, Comput.RotCenterPoint,
                                                                Rad_Max, Rad_Min)
                        TheCurveLineMaxHeight = Rad_Max - Rad_Min
                        ' The first partition seeds the minimum, so later partitions can only
                        ' lower it.
                        If CharIndex = 0 Then
                            CurveLineCharIndex = TheCurveLineMaxHeight
                        Else
                            If CurveLineCharIndex > TheCurveLineMaxHeight Then
                                CurveLineCharIndex = TheCurveLineMaxHeight

                            End If
                        End If

                    Next
                    CamDriveCurveRadHeigth = CurveLineCharIndex
                Else
                    ' Automatic mode measures all drive curves at once, from index 0 to
                    ' EndCharIndex.
                    Module_CreatCurve.GetCurvesMaxMinRadius(CamDriveCurveTag, EndCharIndex, Comput.RotCenterPoint, Rad_Max, Rad_Min)
                    CamDriveCurveRadHeigth = Rad_Max - Rad_Min

                End If
                ' Heights below 1 are raised to 1. For example, a measured 0.6 becomes 1.
                If CamDriveCurveRadHeigth < 1 Then
                    CamDriveCurveRadHeigth = 1

                End If
            End If

            ' Passed to every create call in this run: 1 when the buffer-operation box is checked,
            ' otherwise 0.
            Dim TotalParamsInLine As Integer = 0
            If CheckBoxBufferOper.Checked Then
                TotalParamsInLine = 1
            Else
                TotalParamsInLine = 0
            End If


            ' The label text picks the insert method: 0 for the tool-axis interpolation text and 1
            ' for the tool-path drive text. Any other text leaves InsertToolAxisMethod as it was.
            Select Case LabelToolAxisMethod.Text
                Case "刀轴插补"
                    NXCAMSetup.InsertToolAxisMethod = 0
                Case "刀轨驱动"
                    NXCAMSetup.InsertToolAxisMethod = 1
            End Select

            ' When one-char-one-operation is combined with tool-path driven insertion (method 1)
            ' and a non-curve drive, the user is offered to switch one-char-one-operation off.
            ' Declining with an open or closed boundary drive shows a further warning, and the run
            ' continues either way.
            If CheckBoxOneCharOneOper.Checked And Rdb_InsertToolAxis.Checked = True And
                NXCAMSetup.InsertToolAxisMethod = 1 And RdbCurve.Checked = False Then

                If GiveTheReCreateOperWarning = True Then
                    If gate.ShowSingleYesNoNXMessage("请确认", "<一字一程序>和刀轨驱动没必要同时打开。是否关闭<一字一程序>？") = gate.ResponsePosition.TheYes Then
                        CheckBoxOneCharOneOper.Checked = False
                        OneCharOneOperation = CheckBoxOneCharOneOper.Checked
                    ElseIf RdbOpen.Checked = True Or RdbClose.Checked = True Then
                        gate.ShowSingleWarningNXMessage("警告", "一个字符一个程序功能打开后，使用边界驱动，个别字符边界可能出现严重错误！此时，可适当增加延时时间，重新开始创建。")

                    End If
                End If

            End If

            ' IsNewCreatGroup receives whether the object found by name is an NC group. Later
            ' branches ask for overwrite confirmation only when it is False, that is, when the
            ' same-named object is not a group.
            Dim IsNewCreatGroup As Boolean = False
            Dim SameOperationTag As Tag = Nothing
            ' Face-change data and the retract-arc flag are cleared here. They are filled again
            ' only on the 3+1 path.
            NXCAMSetup.ChangeOperationGemID = False
            NXCAMSetup.ChangeOperationGemTag = Nothing
            NXCAMSetup.ChangeOprtationType = 0
            NXCAMSetup.NormalHzkRetractArcID = False

            '检查同名操作
            SameOperationTag = Nothing
            ' CycleByName, started from a null tag, returns the first object named
            ' ProgramNameBase; the tag stays null when no object has that name.
            gate.ufSess.Obj.CycleByName(NXCAMSetup.ProgramNameBase, SameOperationTag)
            If SameOperationTag <> Nothing Then
                gate.ufSess.Ncgroup.IsGroup(SameOperationTag, IsNewCreatGroup)
                If IsNewCreatGroup = True Then
                    If GiveTheReCreateOperWarning = True Then
                        ' Declining the overwrite sets TheOperationCancelID and ends the run
                        ' before anything is created.
                        Dim SameOperID As Integer = gate.ShowSingleYesNoNXMessage("请确认", "同名程序组已存在，要覆盖这个程序组吗？")
                        If SameOperID = gate.ResponsePosition.TheNo Then
                            TheOperationCancelID = True
                            '恢复WCS
                            gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                            Me.Visible = True
                            Me.BringToFront()
                            Me.Focus()
                            Me.Enabled = True
                            Exit Sub

                        End If
                    End If

                    ' When the existing group carries a TextBox_Oper attribute, GetCamObjSibling
                    ' records its sibling tag, its position, and whether the position is used.
                    TheNCGroupSiblingTag = Nothing
                    TheOperationReLocatePosition = False
                    Dim SameNCGroup As NCGroup = CType(NXObjectManager.Get(SameOperationTag), NCGroup)
                    If SameNCGroup.HasUserAttribute("TextBox_Oper", NXObject.AttributeType.String, -1) Then
                        GetCamObjSibling(SameNCGroup.Tag, TheNCGroupSiblingTag, TheOperationReLocatePosition, TheNcGroupPosition)


                    End If
                End If
            End If

            ' Both flags are cleared before the branches. The 3+1 flag is set again once the drive
            ' curves are inspected.
            NXCAMSetup.Operation_Is_3_1_ID = False
            NXCAMSetup.ThisMulitiCharID = False
            '初始化OperData参数
            Dim OperGroup As NCGroup = Nothing
            Dim CreatedOrGetThisGroup As Boolean = False
            ' ClosedArray and OpenArray receive curve data from Comput.AskCurvePt and feed
            ' SetComputeCenPtByCurveVect. TempCurveTagCenter holds the temporary reference line
            ' whenever one is built.
            Dim ClosedArray(2) As Double, OpenArray(2) As Double,
                TempCurveTagCenter As Tag = Nothing


            ' Drill mode copies the drill settings from NXCAMSetup into TheDrillOperParam and
            ' creates a single drill-point operation, skipping all the drive-curve branches.
            If RdbDrillOper.Checked Then
                TheDrillOperParam.DelayTime = NXCAMSetup.DrillDelayTime '   As Integer    '延时时间
                TheDrillOperParam.MinClearnceDist = NXCAMSetup.DistEnageRetract '   As Double     '下刀与抬刀量
                TheDrillOperParam.DrillOperType = NXCAMSetup.DrillOperType '   As Integer    '类型
                TheDrillOperParam.DrillSpindleSpeed = NXCAMSetup.SpindleSpeed '   As Double     '主轴转速
                TheDrillOperParam.DrillRetractValue = NXCAMSetup.DrillRetractDist '   As Double     '回退量
                TheDrillOperParam.DrillStepValue = NXCAMSetup.DrillStepDist '   As Double     '进步量
                TheDrillOperParam.DrillTipDepth = NXCAMSetup.DrillTipDepth '   As Double     '尖部距离
                TheDrillOperParam.DrillCutFedRate = NXCAMSetup.FedratCut '   As Double     '切入进给
                TheDrillOperParam.DrillEnageRate = NXCAMSetup.FedratEnage '   As Double     '下刀进给
                TheDrillOperParam.DrillRetractRate = NXCAMSetup.FedratRetract '   As Double     '抬刀进给

                TheDrillOperParam.DrillToolAxisVectType = NXCAMSetup.DrillToolAxisVectType '   As Integer    '选择刀轴矢量类型
                TheDrillOperParam.DrillToolAxis_i = NXCAMSetup.DrillToolAxis_i '   As Double     '机床与刀具轴矢量
                TheDrillOperParam.DrillToolAxis_j = NXCAMSetup.DrillToolAxis_j '   As Double     '机床与刀具轴矢量
                TheDrillOperParam.DrillToolAxis_k = NXCAMSetup.DrillToolAxis_k '   As Double     '机床与刀具轴矢量


                CreateDrillPointOperation(ThisProgGroup, ThisMcsGroup, ThisToolGroup,
                                          ThisMthGroup, TotalParamsInLine)

            Else
                '判断是否是3+1
                Dim ThisCharNcObj As NXObject = CType(NXObjectManager.Get(CamDriveCurveTag(0)), NXObject)
                ' Only the first drive curve is inspected. Either Selbelix axis attribute marks
                ' the run as 3+1. The Wrap form also sets TheArrayFirstCharID to 1, which is
                ' passed on to ClassifyCamDriveByCharVect.
                Dim Operation_Is_3_1_ID As Boolean = ThisCharNcObj.HasUserAttribute("SelbelixChar_CenPt_AxisVect", NXObject.AttributeType.String, -1)
                Dim TheArrayFirstCharID As Integer = 0
                If Operation_Is_3_1_ID = False Then
                    Operation_Is_3_1_ID = ThisCharNcObj.HasUserAttribute("SelbelixWrapChar_CenPt_AxisVect", NXObject.AttributeType.String, -1)
                    If Operation_Is_3_1_ID = True Then TheArrayFirstCharID = 1
                End If
                ' The warning appears for 3+1 or one-char-one-operation runs when opposite-side
                ' clearing is on. It does not stop the run.
                If (Operation_Is_3_1_ID = True Or OneCharOneOperation = True) And NXCAMSetup.ClearProfile_OppSide = True Then
                    gate.ShowSingleWarningNXMessage("警告", "凸字清根最好不要创建多个操作，因为各个清根刀路有可能相互干涉。")

                End If
                ' Cylinder detection also reads only the first curve. It is cleared together with
                ' the 3+1 flag when VarTaxisType is 4 or 5.
                NXCAMSetup.CylinderCharID = ThisCharNcObj.HasUserAttribute("CylinderCharID", NXObject.AttributeType.String, -1)
                If NXCAMSetup.VarTaxisType = 4 Or NXCAMSetup.VarTaxisType = 5 Then
                    '自动调整的刀轴始终需要一个操作
                    Operation_Is_3_1_ID = False
                    TheArrayFirstCharID = 0
                    NXCAMSetup.CylinderCharID = False

                End If
                ' Publishes the final 3+1 decision in NXCAMSetup for NX_CamCreate_Sub and the code
                ' that follows.
                NXCAMSetup.Operation_Is_3_1_ID = Operation_Is_3_1_ID
                If Operation_Is_3_1_ID = True And (NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 1 Or
                    NXCAMSetup.DriveTypeFlag = 2) Then
                    ' Only VarTaxisType 6 with OperationType 1 turns on the added tool axis here.
                    ' For cylinder characters, the face normal at the stored centre then sets the
                    ' sign of CylinderVectScale and, in auto mode, the insert angle.
                    If NXCAMSetup.VarTaxisType = 6 Then
                        If NXCAMSetup.OperationType = 1 Then
                            NXCAMSetup.AddToolAxis = True

                            If NXCAMSetup.CylinderCharID = True Then
                                Dim WorkpieceFaceTag() As Tag = Nothing, SelectedFace_handle_ID As Integer
                                ' The normal is taken from the first workpiece face found for the
                                ' MCS group, so at least one face is needed.
                                GetFaceFromWorkPiece(ThisMcsGroup, WorkpieceFaceTag, SelectedFace_handle_ID)
                                Dim CurveMidPtString(8) As String
                                Dim ThisMidPt(2) As Double, ThisVect(2) As Double,
                                            FaceNormal(2) As Double,
                                            FaceParams(1) As Double

                                ' The attribute is split on underscores. Part 0 is ignored, parts
                                ' 1-3 are the centre point and parts 4-6 are the vector, so the
                                ' string needs at least seven parts. Example: a value shaped
                                ' A_1_2_3_0_0_1 gives centre (1,2,3) and vector (0,0,1).
                                CurveMidPtString = ThisCharNcObj.GetUserAttribute("SelbelixChar_CenPt_AxisVect", NXObject.AttributeType.String, -1).StringValue.Split("_"c)

                                ThisMidPt(0) = Val(CurveMidPtString(1))
                                ThisMidPt(1) = Val(CurveMidPtString(2))
                                ThisMidPt(2) = Val(CurveMidPtString(3))
                                ThisVect(0) = Val(CurveMidPtString(4))
                                ThisVect(1) = Val(CurveMidPtString(5))
                                ThisVect(2) = Val(CurveMidPtString(6))

                                ' The face is evaluated at the parameters of the stored centre,
                                ' and the normal there is compared with the stored character
                                ' vector.
                                UG_Curve.AskFaceParam(WorkpieceFaceTag(0), ThisMidPt, FaceParams)
                                UG_Curve.AskFaceNormal(WorkpieceFaceTag(0), FaceParams(0), FaceParams(1), FaceNormal)
                                ' RadianToDegree is 180/π, which converts the returned radians
                                ' to degrees. A face normal more than 90° from the stored
                                ' character vector makes CylinderVectScale -1.
                                If Comput.VectAngle(FaceNormal, ThisVect) * Comput.RadianToDegree > 90 Then
                                    NXCAMSetup.CylinderVectScale = -1
                                Else
                                    NXCAMSetup.CylinderVectScale = 1

                                End If
                                ' Auto mode builds a horizontal radial vector from the WCS origin
                                ' to the centre and compares it with the face normal. Under 90°
                                ' sets the insert angle and its text box to 90; otherwise both
                                ' become -90. Example: centre (10,0,5) gives radial (1,0,0), and a
                                ' normal of (0.8,0,0.6) lies about 37° away, so the angle is 90.
                                If NXCAMSetup.InsertToolAxis_Auto = True Then
                                    Comput.MapVectACS_to_WCS(FaceNormal)
                                    Dim TheNullVect(2) As Double
                                    Comput.MapACS_to_WCS(ThisMidPt)
                                    TheNullVect(0) = ThisMidPt(0) - 0
                                    TheNullVect(1) = ThisMidPt(1) - 0
                                    TheNullVect(2) = 0

                                    Comput.UnitVect(TheNullVect)
                                    If Comput.VectAngle(TheNullVect, FaceNormal) * Comput.RadianToDegree < 90 Then
                                        NXCAMSetup.InsertToolAxisAngle = 90
                                        TextBoxInsertToolAngle.Text = "90"
                                    Else
                                        NXCAMSetup.InsertToolAxisAngle = -90
                                        TextBoxInsertToolAngle.Text = "-90"
                                    End If


                                End If
                            End If
                        End If

                    End If
                End If
                ' For a run that is not 3+1, has an added tool axis and has warnings on, the form
                ' is hidden and disabled while the user picks a line. The current axis and point
                ' are passed as seeds, and the returned values are written back to NXCAMSetup. The
                ' Finally re-enables the form.
                If NXCAMSetup.AddToolAxis = True And GiveTheReCreateOperWarning = True And Operation_Is_3_1_ID = False Then
                    Me.Enabled = False
                    Me.Visible = False
                    Dim CAMOper_ToolAxis(2) As Double
                    CAMOper_ToolAxis(0) = NXCAMSetup.xToolAxis
                    CAMOper_ToolAxis(1) = NXCAMSetup.yToolAxis
                    CAMOper_ToolAxis(2) = NXCAMSetup.zToolAxis

                    InsertToolPoint(0) = NXCAMSetup.xToolAxisPt
                    InsertToolPoint(1) = NXCAMSetup.yToolAxisPt
                    InsertToolPoint(2) = NXCAMSetup.zToolAxisPt


                    GetToolVectBySelectedLine(CAMOper_ToolAxis, InsertToolPoint)
                    NXCAMSetup.xToolAxis = CAMOper_ToolAxis(0)
                    NXCAMSetup.yToolAxis = CAMOper_ToolAxis(1)
                    NXCAMSetup.zToolAxis = CAMOper_ToolAxis(2)
                    NXCAMSetup.xToolAxisPt = InsertToolPoint(0)
                    NXCAMSetup.yToolAxisPt = InsertToolPoint(1)
                    NXCAMSetup.zToolAxisPt = InsertToolPoint(2)




                End If


                ' On the 3+1 path, an open-boundary drive type 0 is switched to 2 before any
                ' operation is created.
                If Operation_Is_3_1_ID = True Then
                    If NXCAMSetup.DriveTypeFlag = 0 Then
                        NXCAMSetup.DriveTypeFlag = 2
                    End If
                    '查找一下拐角有无面信息
                    NXCAMSetup.ChangeOperationGemTag = Nothing
                    ' If the first curve has a part marker index, the group that owns the first
                    ' curve stores the bottom face type under that index. Type 1 selects a plane
                    ' handle and type 2 a cone handle, and each sets ChangeOprtationType to match.
                    ' Any other type leaves the face change off.
                    If ThisCharNcObj.HasUserAttribute("NormalHzkPartMarkerIndex", NXObject.AttributeType.String, -1) = True Then
                        Dim ThisPartCurveTag As Tag = Nothing
                        gate.ufSess.Group.AskGroupOfTag(CamDriveCurveTag(0), ThisPartCurveTag)
                        Dim ThisPartCurve As NXObject = CType(NXObjectManager.Get(ThisPartCurveTag), NXObject)

                        Dim TheCharIndex As Integer = Val(ThisCharNcObj.GetUserAttribute("NormalHzkPartMarkerIndex", NXObject.AttributeType.String, -1).StringValue)
                        Dim FaceType As Integer = Val(ThisPartCurve.GetUserAttribute("NormalHzkBotFaceType_" + TheCharIndex.ToString(), NXObject.AttributeType.String, -1).StringValue)
                        If FaceType = 1 Then

                            '平面
                            NXCAMSetup.ChangeOperationGemID = True
                            NXCAMSetup.ChangeOprtationType = 1
                            NXCAMSetup.ChangeOperationGemTag = ChangeHandleStringToTag(ThisPartCurve.GetUserAttribute("NormalDalbezoBotFace_Plane_Handle_" + TheCharIndex.ToString(), NXObject.AttributeType.String, -1).StringValue)
                        End If
                        If FaceType = 2 Then
                            '锥面
                            NXCAMSetup.ChangeOperationGemID = True
                            NXCAMSetup.ChangeOprtationType = 2
                            NXCAMSetup.ChangeOperationGemTag = ChangeHandleStringToTag(ThisPartCurve.GetUserAttribute("NormalDalbezoBotFace_Cone_Handle_" + TheCharIndex.ToString(), NXObject.AttributeType.String, -1).StringValue)
                        End If
                        ' The retract arc follows the first drive curve that has HZK_Normal_Depth.
                        ' Its radius is half of HZK_Normal_Width; for example, a width of 0.8
                        ' gives 0.4. If no curve has the attribute, the flag stays False and the
                        ' radius stays 1.
                        Dim EndCharIndex As Integer = CamDriveCurveTag.Length - 1
                        NXCAMSetup.NormalHzkRetractArcID = False
                        NXCAMSetup.NormalHzkRetractArcRad = 1
                        For CharIndex = 0 To EndCharIndex
                            Dim ThisCharCamCurve As NXObject = CType(NXObjectManager.Get(CamDriveCurveTag(CharIndex)), NXObject)
                            If ThisCharCamCurve.HasUserAttribute("HZK_Normal_Depth", NXObject.AttributeType.String, -1) = True Then
                                NXCAMSetup.NormalHzkRetractArcID = True
                                NXCAMSetup.NormalHzkRetractArcRad = 0.5 * Val(ThisCharCamCurve.GetUserAttribute("HZK_Normal_Width", NXObject.AttributeType.String, -1).StringValue)
                                Exit For
                            End If
                        Next
                    End If

                    ' Overwrite confirmation is asked only when the same-named object is not a
                    ' group, because a same-named group was already handled above.
                    If SameOperationTag <> Nothing And IsNewCreatGroup = False Then
                        If GiveTheReCreateOperWarning = True Then
                            Dim SameOperID As Integer = gate.ShowSingleYesNoNXMessage("请确认", "同名程序已存在，确实要覆盖这个程序吗？")
                            If SameOperID = gate.ResponsePosition.TheNo Then
                                TheOperationCancelID = True
                                '恢复WCS
                                gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                                Me.Visible = True
                                Me.BringToFront()
                                Me.Focus()
                                Me.Enabled = True
                                Exit Sub

                            End If
                        End If

                    End If
                    NXCAMSetup.Use_3_1_ID = True
                    '不创建详细的操作程序,创建虚拟操作
                    Dim TheSingleCharOperName As String = NXCAMSetup.ProgramNameBase
                    Dim TheThisProgGroup As String = ThisProgGroup
                    Dim CamGroup_ByName As NCGroup = gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(TheThisProgGroup)

                    Dim AddToolAxisMarker As Boolean = NXCAMSetup.AddToolAxis
                    Dim ProjVectType As Integer = NXCAMSetup.ProjVectType
                    Dim ThisProgParamsInLine As Integer = 0
                    Dim OneCharOneOperationMarker As Boolean = CheckBoxOneCharOneOper.Checked
                    Dim Circle_CW_StartCharIndex As Integer = Nothing
                    Dim Circle_CW_EndCharIndex As Integer = CharCurveIndex
                    Dim Circle_CW_Step As Integer = 1
                    Dim TmpVectTool(2) As Double
                    Try
                        ' One-char-one-operation is switched off while the groups are created, and
                        ' the Finally restores the user's setting.
                        CheckBoxOneCharOneOper.Checked = False
                        OneCharOneOperation = False
                        '创建新的3+1操作组
                        CreatedOrGetThisGroup = True
                        TheOperationReLocatePosition = False
                        ' All per-group operations go into a program group named after the base
                        ' name. That group is created or fetched under the current program group
                        ' and then becomes ThisProgGroup.
                        OperGroup = CreateOrGetProgNcGroup(CamGroup_ByName, TheSingleCharOperName)
                        ThisProgGroup = OperGroup.Name
                        ' Classification by character vector fills ClearProfileOne_Pass and sets
                        ' CharCurveIndex to the last group index.
                        ClassifyCamDriveByCharVect(CamDriveCurveTag, TheArrayFirstCharID, ClearProfileOne_Pass, CharCurveIndex)
                        ' When tool paths are to be reversed afterwards for a closed drive without
                        ' a reference tool, the direction flag is flipped first, so the groups are
                        ' created in the opposite order. The flipped value stays in NXCAMSetup
                        ' after the run.
                        If NXCAMSetup.ReserveAfterCreateID = True And NXCAMSetup.DriveTypeFlag = 1 _
                            And NXCAMSetup.UseRefernceToolID = False Then
                            NXCAMSetup.Circle_CW = Not NXCAMSetup.Circle_CW

                        End If

                        ' The loop bounds follow the direction flag. Example: with CharCurveIndex
                        ' 3, False visits 0,1,2,3 and True visits 3,2,1,0.
                        If NXCAMSetup.Circle_CW = False Then
                            Circle_CW_StartCharIndex = 0
                            Circle_CW_EndCharIndex = CharCurveIndex
                            Circle_CW_Step = 1

                        Else
                            Circle_CW_StartCharIndex = CharCurveIndex
                            Circle_CW_EndCharIndex = 0
                            Circle_CW_Step = -1

                        End If

                        ClearProfile_SortIndex = -1
                        ' The array is sized to MaxOperNum up front and grows in BaseOperNum steps
                        ' inside the loop.
                        ReDim TheTotalCamOperation(MaxOperNum)
                        ' The progress fields are shared with ShowWrapProcessSub on the progress
                        ' thread. That thread is started only when none is running, in STA mode
                        ' because it shows a window, and the Finally aborts it.
                        ProgressWrapAutoExit = False
                        ProgressWrapMessage = "正在设置单个操作..."
                        ProgressWrapTotalIndex = -1
                        ProgressWrapTotalNum = CharCurveIndex
                        ProgressBaseNumber = CharCurveIndex
                        ProgressBaseIndex = -1
                        If ThreadShowHasBeenStartID = False Then
                            ThreadShowHasBeenStartID = True
                            ProgressWrapAutoExit = False
                            ShowProcessThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf ShowWrapProcessSub))
                            ShowProcessThread.SetApartmentState(System.Threading.ApartmentState.STA)
                            ShowProcessThread.Priority = System.Threading.ThreadPriority.Normal
                            ShowProcessThread.Start()
                        End If

                        ' For VarTaxisType 6, the base tool vector lies in the XZ plane at
                        ' InsertToolAxisAngle from Z: (sin a, 0, cos a). The angle is scaled by
                        ' Comput.PiDivBy180 because Math.Sin and Math.Cos take radians. Example:
                        ' 90 gives (1,0,0) and 0 gives (0,0,1).
                        If (NXCAMSetup.OperationType = 0 Or (NXCAMSetup.OperationType = 1 And NXCAMSetup.AddToolAxis = True)) AndAlso ((NXCAMSetup.DriveTypeFlag = 0 Or
                            NXCAMSetup.DriveTypeFlag = 1 Or NXCAMSetup.DriveTypeFlag = 2) And NXCAMSetup.VarTaxisType = 6) Then
                            TmpVectTool(0) = Math.Sin(NXCAMSetup.InsertToolAxisAngle * Comput.PiDivBy180)
                            TmpVectTool(1) = 0
                            TmpVectTool(2) = Math.Cos(NXCAMSetup.InsertToolAxisAngle * Comput.PiDivBy180)
                        End If

                        ' Both flags mark a multi-group run for every create call made inside the
                        ' loop.
                        TheDrive_3_1_Or_SingleChar_ID = True
                        NXCAMSetup.ThisMulitiCharID = True
                        For CharIndex = Circle_CW_StartCharIndex To Circle_CW_EndCharIndex Step Circle_CW_Step
                            ProgressWrapTotalIndex += 1
                            ProgressBaseIndex += 1
                            ' Groups with no curves (CurveIndex below 0) are skipped, but they
                            ' still advance the progress counters.
                            If ClearProfileOne_Pass(CharIndex).CurveIndex >= 0 Then

                                ' Each operation is named base_index; for example, group 2 of base
                                ' ABC becomes ABC_2. The Ini name is set to the same value.
                                NXCAMSetup.ProgramNameBase = TheSingleCharOperName & "_" & CharIndex.ToString()


                                NXCAMSetup.ProgramIniNameBase = NXCAMSetup.ProgramNameBase

                                ' CamDriveCurveTag is replaced by this group's curves only. The
                                ' collection is read from index 1, so a CurveIndex of 2 copies
                                ' collection entries 1 to 3.
                                ReDim CamDriveCurveTag(ClearProfileOne_Pass(CharIndex).CurveIndex)
                                For CharIndex1 = 0 To ClearProfileOne_Pass(CharIndex).CurveIndex
                                    CamDriveCurveTag(CharIndex1) =
                                        ClearProfileOne_Pass(CharIndex).CurveTagCollection(CharIndex1 + 1)
                                Next
                                NXCAMSetup.xProjPt = ClearProfileOne_Pass(CharIndex).xCharCen
                                NXCAMSetup.yProjPt = ClearProfileOne_Pass(CharIndex).yCharCen
                                NXCAMSetup.zProjPt = ClearProfileOne_Pass(CharIndex).zCharCen
                                ' When whole-curve-first is on for drive types 0 or 2, a temporary
                                ' reference line is appended to this group's drive curves.
                                If (NXCAMSetup.DriveTypeFlag = 0 Or
                                                NXCAMSetup.DriveTypeFlag = 2) And CheckBoxWholeCurveFirst.Checked = True Then
                                    '创建边界面之后，创建底面
                                    Comput.AskCurvePt(CamDriveCurveTag(0), 0.5, ClosedArray, OpenArray)
                                    SetComputeCenPtByCurveVect(ClosedArray, OpenArray)
                                    Dim ComputeDrivePtCurveTag(2) As Double
                                    ComputeDrivePtCurveTag(0) = NXCAMSetup.xCenterPoint
                                    ComputeDrivePtCurveTag(1) = NXCAMSetup.yCenterPoint
                                    ComputeDrivePtCurveTag(2) = NXCAMSetup.zCenterPoint
                                    Dim TempPt(2) As Double, MaxCenDist As Double, MinCenDist As Double

                                    ' Both end points of every curve are mapped to WCS, and their
                                    ' 2D distances from the computed centre give the group's
                                    ' smallest and largest radius. The first curve seeds the pair,
                                    ' swapping the two values if needed.
                                    For WrapCharIndex = 0 To ClearProfileOne_Pass(CharIndex).CurveIndex
                                        Comput.AskCurvePt(CamDriveCurveTag(WrapCharIndex), 0, TempPt)
                                        Comput.MapACS_to_WCS(TempPt)
                                        Dim ThisDist1 As Double = Comput.Dist_2D_OfTwoPt(TempPt, ComputeDrivePtCurveTag)

                                        Comput.AskCurvePt(CamDriveCurveTag(WrapCharIndex), 1, TempPt)
                                        Comput.MapACS_to_WCS(TempPt)
                                        Dim ThisDist2 As Double = Comput.Dist_2D_OfTwoPt(TempPt, ComputeDrivePtCurveTag)

                                        If WrapCharIndex = 0 Then
                                            MaxCenDist = ThisDist2
                                            MinCenDist = ThisDist1
                                            If MinCenDist > MaxCenDist Then
                                                Dim SwapDist As Double = MinCenDist
                                                MinCenDist = MaxCenDist
                                                MaxCenDist = SwapDist
                                            End If

                                        Else
                                            If MinCenDist > ThisDist1 Then
                                                MinCenDist = ThisDist1
                                            End If
                                            If MinCenDist > ThisDist2 Then
                                                MinCenDist = ThisDist2
                                            End If
                                            If MaxCenDist < ThisDist1 Then
                                                MaxCenDist = ThisDist1
                                            End If
                                            If MaxCenDist < ThisDist2 Then
                                                MaxCenDist = ThisDist2
                                            End If
                                        End If

                                    Next

                                    ' The line runs along the negative OpenArray direction from
                                    ' the centre, from MinCenDist-1 to MaxCenDist+1, at WCS Z 0,
                                    ' and is then mapped back to absolute coordinates. Example:
                                    ' radii of 20 and 35 put the ends 19 and 36 units from the
                                    ' centre.
                                    Dim acf_line As UFCurve.Line
                                    ReDim acf_line.start_point(2), acf_line.end_point(2)
                                    acf_line.start_point(0) = NXCAMSetup.xCenterPoint - (MinCenDist - 1) * OpenArray(0)
                                    acf_line.start_point(1) = NXCAMSetup.yCenterPoint - (MinCenDist - 1) * OpenArray(1)
                                    acf_line.start_point(2) = 0


                                    acf_line.end_point(0) = NXCAMSetup.xCenterPoint - (MaxCenDist + 1) * OpenArray(0)
                                    acf_line.end_point(1) = NXCAMSetup.yCenterPoint - (MaxCenDist + 1) * OpenArray(1)
                                    acf_line.end_point(2) = 0

                                    Comput.MapWCS_to_ACS(acf_line.start_point)
                                    Comput.MapWCS_to_ACS(acf_line.end_point)

                                    gate.ufSess.Curve.CreateLine(acf_line, TempCurveTagCenter)
                                    Dim TempCurve1 As NXObject = CType(NXObjectManager.Get(TempCurveTagCenter), NXObject)

                                    ' The shared TheAttribInfo is retitled to mark the line as the
                                    ' reference parent curve, and the line is then appended as the
                                    ' last drive curve.
                                    TheAttribInfo.Title = "TheReferBaseParentCurve"

                                    TheAttribInfo.StringValue = "This is base refParentCurve for index boundary"
                                    TempCurve1.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                                    '扩充驱动轮廓
                                    Dim ThisIndex As Integer = CamDriveCurveTag.Length
                                    ReDim Preserve CamDriveCurveTag(ThisIndex)
                                    CamDriveCurveTag(ThisIndex) = TempCurveTagCenter
                                End If
                                ' ThisProgParamsInLine gives the create call the operation's place
                                ' in the sequence: 1 first, 2 middle, 3 last, and 4 when start and
                                ' end coincide. It is compared against the loop bounds, so if the
                                ' first or last group is skipped, no operation gets 1 or 3.
                                If CharIndex = Circle_CW_StartCharIndex Then
                                    ThisProgParamsInLine = 1
                                ElseIf CharIndex = Circle_CW_EndCharIndex Then
                                    ThisProgParamsInLine = 3
                                Else
                                    ThisProgParamsInLine = 2
                                End If
                                If Circle_CW_StartCharIndex = Circle_CW_EndCharIndex Then ThisProgParamsInLine = 4

                                '单个操作的投影矢量考虑
                                NXCAMSetup.ProjVectType = 1
                                ' Each group is projected from its own character centre along the
                                ' reverse of its stored projection direction. For OperationType 0,
                                ' or 1 with an added axis, the tool axis is the forward direction.
                                NXCAMSetup.xProjPt = ClearProfileOne_Pass(CharIndex).xCharCen
                                NXCAMSetup.yProjPt = ClearProfileOne_Pass(CharIndex).yCharCen
                                NXCAMSetup.zProjPt = ClearProfileOne_Pass(CharIndex).zCharCen
                                NXCAMSetup.iProjVect = -ClearProfileOne_Pass(CharIndex).i_Proj
                                NXCAMSetup.jProjVect = -ClearProfileOne_Pass(CharIndex).j_Proj
                                NXCAMSetup.kProjVect = -ClearProfileOne_Pass(CharIndex).k_Proj
                                If NXCAMSetup.OperationType = 0 Or (NXCAMSetup.OperationType = 1 And NXCAMSetup.AddToolAxis = True) Then
                                    NXCAMSetup.ProjVectType = 1 '指定投影矢量
                                    NXCAMSetup.AddToolAxis = True
                                    NXCAMSetup.xToolAxis = ClearProfileOne_Pass(CharIndex).i_Proj
                                    NXCAMSetup.yToolAxis = ClearProfileOne_Pass(CharIndex).j_Proj
                                    NXCAMSetup.zToolAxis = ClearProfileOne_Pass(CharIndex).k_Proj
                                    If (NXCAMSetup.DriveTypeFlag = 0 Or
                                        NXCAMSetup.DriveTypeFlag = 1 Or NXCAMSetup.DriveTypeFlag = 2) And NXCAMSetup.VarTaxisType = 6 Then
                                        ' Manual insert mode turns the base vector about WCS Z by
                                        ' the polar angle of the character centre, then maps it to
                                        ' absolute coordinates and normalises it. The saved CAM
                                        ' WCS is set first, so the mapping uses that WCS. Example:
                                        ' a centre at WCS (0,50,z) gives an Atan2 result of π/2, a
                                        ' quarter turn.
                                        If NXCAMSetup.InsertToolAxis_Auto = False Then
                                            Dim RotateAnglePt(2) As Double, RotateY_Angle As Double
                                            Dim ToolAxisVect(2) As Double
                                            RotateAnglePt(0) = ClearProfileOne_Pass(CharIndex).xCharCen
                                            RotateAnglePt(1) = ClearProfileOne_Pass(CharIndex).yCharCen
                                            RotateAnglePt(2) = ClearProfileOne_Pass(CharIndex).zCharCen
                                            gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                                            Comput.MapACS_to_WCS(RotateAnglePt)
                                            RotateY_Angle = Math.Atan2(RotateAnglePt(1), RotateAnglePt(0))
                                            ToolAxisVect(0) = TmpVectTool(0)
                                            ToolAxisVect(1) = TmpVectTool(1)
                                            ToolAxisVect(2) = TmpVectTool(2)
                                            Comput.Rot_z(ToolAxisVect, RotateY_Angle)
                                            Comput.MapVectWCS_to_ACS(ToolAxisVect)
                                            Comput.UnitVect(ToolAxisVect)
                                            NXCAMSetup.xToolAxis = ToolAxisVect(0)
                                            NXCAMSetup.yToolAxis = ToolAxisVect(1)
                                            NXCAMSetup.zToolAxis = ToolAxisVect(2)


                                        End If
                                    End If
                                End If

                                ' ThisCharOperationIndex mirrors the sequence position: 0 first, 1
                                ' middle, 2 last. With a single group the first test wins, giving
                                ' 0.
                                If CharIndex = Circle_CW_StartCharIndex Then
                                    NXCAMSetup.ThisCharOperationIndex = 0

                                ElseIf CharIndex = Circle_CW_EndCharIndex Then
                                    NXCAMSetup.ThisCharOperationIndex = 2

                                Else
                                    NXCAMSetup.ThisCharOperationIndex = 1
                                End If
                                NX_CamCreate_Sub(ThisProgGroup, ThisMcsGroup, ThisToolGroup,
                                                             ThisMthGroup, TotalParamsInLine, ThisProgParamsInLine)

                                ' TheAttribCamOperation, as left by the create call, is stored at
                                ' the next index. When the index passes MaxOperNum, the array
                                ' grows by BaseOperNum.
                                ClearProfile_SortIndex += 1

                                If ClearProfile_SortIndex > MaxOperNum Then
                                    MaxOperNum += BaseOperNum
                                    ReDim Preserve TheTotalCamOperation(MaxOperNum)
                                End If
                                TheTotalCamOperation(ClearProfile_SortIndex) = TheAttribCamOperation

                                ' After each create call, the temporary reference line is deleted
                                ' if its tag is still alive. The status check also covers groups
                                ' where no line was made. The sleep then pauses 100 ms per unit of
                                ' OneCharOneOperDelay before the next group.
                                If gate.ufSess.Obj.AskStatus(TempCurveTagCenter) = UFConstants.UF_OBJ_ALIVE Then
                                    gate.ufSess.Obj.DeleteObject(TempCurveTagCenter)

                                End If
                                System.Threading.Thread.Sleep(100 * OneCharOneOperDelay)
                            End If


                        Next
                        ' Trims the array to the operations actually stored; with none stored it
                        ' becomes empty.
                        ReDim Preserve TheTotalCamOperation(ClearProfile_SortIndex)
                        ProgressWrapMessage = "正在生成操作..."
                        ProgressWrapTotalNum = 1
                        ProgressWrapTotalIndex = 0
                        Dim DispState As Boolean = True, OperState As Boolean = True, MotionState As Boolean = True
                        ' Tool-path generation is bracketed by two RefreshGenerateToolPath calls
                        ' that share the same three state variables: the first call passes False
                        ' for the first three arguments, and the second passes the variables back
                        ' in.
                        RefreshGenerateToolPath(False, False, False, MotionState,
                                OperState, DispState)
                        ' The operations are generated directly unless TheDriveIsClsF_ID is True
                        ' after the loop. In that case the program group found by the base name is
                        ' replayed instead, if it exists.
                        If TheDriveIsClsF_ID = False Then
                            gate.TheWorkPart.CAMSetup.GenerateToolPath(TheTotalCamOperation)
                        Else
                            Dim GroupTagNcgroup(0) As NCGroup
                            Try
                                GroupTagNcgroup(0) = gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(TheSingleCharOperName)
                            Catch ex As Exception
                                GroupTagNcgroup(0) = Nothing
                            End Try
                            If GroupTagNcgroup(0) IsNot Nothing Then gate.TheWorkPart.CAMSetup.ReplayToolPath(GroupTagNcgroup)


                        End If

                        ' The reversal runs on the stored operations, followed by a display
                        ' refresh and a replay, so the reversed paths are shown.
                        If NXCAMSetup.ReserveAfterCreateID = True And NXCAMSetup.DriveTypeFlag = 1 _
                            And NXCAMSetup.UseRefernceToolID = False Then
                            ReserveOperationToolPath(TheTotalCamOperation)
                            gate.ufSess.Disp.Refresh()
                            gate.TheWorkPart.CAMSetup.ReplayToolPath(TheTotalCamOperation)
                        End If


                        RefreshGenerateToolPath(MotionState, OperState, DispState, MotionState,
                                OperState, DispState)

                    Catch ex As Exception
                        ' Errors in the per-group run are shown and not re-thrown, so the shared
                        ' attribute step after the 70 label still runs.
                        MsgBox(ex.ToString)

                    Finally
                        ' Restores the values saved before the loop, whether or not the loop
                        ' finished.
                        NXCAMSetup.ProgramNameBase = TheSingleCharOperName
                        NXCAMSetup.ProgramIniNameBase = NXCAMSetup.ProgramNameBase
                        NXCAMSetup.AddToolAxis = AddToolAxisMarker
                        NXCAMSetup.ProjVectType = ProjVectType
                        ThisProgGroup = TheThisProgGroup

                        CheckBoxOneCharOneOper.Checked = OneCharOneOperationMarker
                        OneCharOneOperation = OneCharOneOperationMarker

                        ' Aborting the progress thread and clearing its flag lets the next run
                        ' start a fresh thread.
                        If ShowProcessThread IsNot Nothing Then
                            ShowProcessThread.Abort()
                            ThreadShowHasBeenStartID = False
                        End If
                    End Try
                    ' Skips the remaining branches and jumps to the shared attribute and boundary
                    ' step.
                    GoTo 70
                End If
                ' Splitting by character index happens only when the first drive curve carries
                ' Selbelix_CurrentLineCharIndex. Without it, this branch is skipped even if
                ' OneCharOneOperation is on.
                If (OneCharOneOperation = True Or DivStringByDistanceID = True) And (CType(NXObjectManager.Get(CamDriveCurveTag(0)),
                    NXObject).HasUserAttribute("Selbelix_CurrentLineCharIndex", NXObject.AttributeType.String, -1) = True) Then

                    ' Same overwrite confirmation as in the 3+1 branch, asked only when the
                    ' same-named object is not a group.
                    If SameOperationTag <> Nothing And IsNewCreatGroup = False Then
                        If GiveTheReCreateOperWarning = True Then
                            Dim SameOperID As Integer = gate.ShowSingleYesNoNXMessage("请确认", "同名程序已存在，确实要覆盖这个程序吗？")
                            If SameOperID = gate.ResponsePosition.TheNo Then
                                TheOperationCancelID = True
                                '恢复WCS
                                gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                                Me.Visible = True
                                Me.BringToFront()
                                Me.Focus()
                                Me.Enabled = True
                                Exit Sub

                            End If
                        End If

                    End If
                    ' In the index split, groups come from ClassifyCamDriveByCharIndex. Unlike the
                    ' 3+1 branch, the projection and tool axis are not changed per group.
                    NXCAMSetup.Use_3_1_ID = False
                    '自动分割一个字符为多个操作
                    Dim TheSingleCharOperName As String = NXCAMSetup.ProgramNameBase
                    Dim TheThisProgGroup As String = ThisProgGroup
                    Dim CamGroup_ByName As NCGroup = gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(TheThisProgGroup)

                    Dim ThisProgParamsInLine As Integer = 0
                    Dim Circle_CW_StartCharIndex As Integer = Nothing
                    Dim Circle_CW_EndCharIndex As Integer = CharCurveIndex
                    Dim Circle_CW_Step As Integer = 1

                    ' Any exception in this branch is shown, as in the 3+1 branch. Finally still
                    ' restores the name, the group and the progress thread.
                    Try
                        '创建新的3+1操作组
                        CreatedOrGetThisGroup = True
                        TheOperationReLocatePosition = False
                        OperGroup = CreateOrGetProgNcGroup(CamGroup_ByName, TheSingleCharOperName)
                        ThisProgGroup = OperGroup.Name
                        ' Classification by character index fills ClearProfileOne_Pass and sets
                        ' CharCurveIndex to the last group index used as the loop bound.
                        ClassifyCamDriveByCharIndex(CamDriveCurveTag, ClearProfileOne_Pass, CharCurveIndex)
                        ' Same flip of the direction flag as in the 3+1 branch, kept in NXCAMSetup
                        ' afterwards.
                        If NXCAMSetup.ReserveAfterCreateID = True And NXCAMSetup.DriveTypeFlag = 1 _
                            And NXCAMSetup.UseRefernceToolID = False Then
                            NXCAMSetup.Circle_CW = Not NXCAMSetup.Circle_CW

                        End If

                        If NXCAMSetup.Circle_CW = False Then
                            Circle_CW_StartCharIndex = 0
                            Circle_CW_EndCharIndex = CharCurveIndex
                            Circle_CW_Step = 1

                        Else
                            Circle_CW_StartCharIndex = CharCurveIndex
                            Circle_CW_EndCharIndex = 0
                            Circle_CW_Step = -1

                        End If


                        ' Progress fields are re-seeded for this loop; the thread is started only
                        ' if none is running.
                        ProgressWrapAutoExit = False
                        ProgressWrapMessage = "正在设置单个操作..."
                        ProgressWrapTotalIndex = -1
                        ProgressWrapTotalNum = CharCurveIndex
                        ProgressBaseNumber = CharCurveIndex
                        ProgressBaseIndex = -1
                        If ThreadShowHasBeenStartID = False Then
                            ThreadShowHasBeenStartID = True
                            ProgressWrapAutoExit = False
                            ShowProcessThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf ShowWrapProcessSub))
                            ShowProcessThread.SetApartmentState(System.Threading.ApartmentState.STA)
                            ShowProcessThread.Priority = System.Threading.ThreadPriority.Normal
                            ShowProcessThread.Start()
                        End If
                        ClearProfile_SortIndex = -1
                        ' In this branch the array starts with one slot per group and never
                        ' grows. This matches the at most CharCurveIndex+1 iterations of the loop.
                        ReDim TheTotalCamOperation(CharCurveIndex)
                        NXCAMSetup.ThisMulitiCharID = True
                        TheDrive_3_1_Or_SingleChar_ID = True
                        For CharIndex = Circle_CW_StartCharIndex To Circle_CW_EndCharIndex Step Circle_CW_Step
                            ProgressWrapTotalIndex += 1
                            ProgressBaseIndex += 1
                            If ClearProfileOne_Pass(CharIndex).CurveIndex >= 0 Then
                                TempCurveTagCenter = Nothing
                                ' Names here use S instead of an underscore; for example, group 3
                                ' of ABC becomes ABCS3. TempCurveTagCenter was cleared first, so
                                ' the status check after creation sees only this group's line.
                                NXCAMSetup.ProgramNameBase = TheSingleCharOperName & "S" & CharIndex.ToString()
                                NXCAMSetup.ProgramIniNameBase = NXCAMSetup.ProgramNameBase
                                CamDriveCurveTag = Nothing
                                ReDim CamDriveCurveTag(ClearProfileOne_Pass(CharIndex).CurveIndex)
                                For CharIndex1 = 0 To ClearProfileOne_Pass(CharIndex).CurveIndex
                                    CamDriveCurveTag(CharIndex1) =
                                        ClearProfileOne_Pass(CharIndex).CurveTagCollection(CharIndex1 + 1)


                                Next

                                If (NXCAMSetup.DriveTypeFlag = 0 Or
                                                NXCAMSetup.DriveTypeFlag = 2) And CheckBoxWholeCurveFirst.Checked = True Then
                                    '创建边界面之后，创建底面
                                    Comput.AskCurvePt(CamDriveCurveTag(0), 0.5, ClosedArray, OpenArray)
                                    SetComputeCenPtByCurveVect(ClosedArray, OpenArray)
                                    Dim ComputeDrivePtCurveTag(2) As Double
                                    ComputeDrivePtCurveTag(0) = NXCAMSetup.xCenterPoint
                                    ComputeDrivePtCurveTag(1) = NXCAMSetup.yCenterPoint
                                    ComputeDrivePtCurveTag(2) = NXCAMSetup.zCenterPoint
                                    Dim TempPt(2) As Double, MaxCenDist As Double, MinCenDist As Double

                                    For WrapCharIndex = 0 To ClearProfileOne_Pass(CharIndex).CurveIndex
                                        Comput.AskCurvePt(CamDriveCurveTag(WrapCharIndex), 0, TempPt)
                                        Comput.MapACS_to_WCS(TempPt)
                                        Dim ThisDist1 As Double = Comput.Dist_2D_OfTwoPt(TempPt, ComputeDrivePtCurveTag)

                                        Comput.AskCurvePt(CamDriveCurveTag(WrapCharIndex), 1, TempPt)
                                        Comput.MapACS_to_WCS(TempPt)
                                        Dim ThisDist2 As Double = Comput.Dist_2D_OfTwoPt(TempPt, ComputeDrivePtCurveTag)

                                        If WrapCharIndex = 0 Then
                                            MaxCenDist = ThisDist2
                                            MinCenDist = ThisDist1
                                            If MinCenDist > MaxCenDist Then
                                                Dim SwapDist As Double = MinCenDist
                                                MinCenDist = MaxCenDist
                                                MaxCenDist = SwapDist
                                            End If

                                        Else
                                            If MinCenDist > ThisDist1 Then
                                                MinCenDist = ThisDist1
                                            End If
                                            If MinCenDist > ThisDist2 Then
                                                MinCenDist = ThisDist2
                                            End If
                                            If MaxCenDist < ThisDist1 Then
                                                MaxCenDist = ThisDist1
                                            End If
                                            If MaxCenDist < ThisDist2 Then
                                                MaxCenDist = ThisDist2
                                            End If
                                        End If

                                    Next

                                    Dim acf_line As UFCurve.Line
                                    ReDim acf_line.start_point(2), acf_line.end_point(2)
                                    acf_line.start_point(0) = NXCAMSetup.xCenterPoint - (MinCenDist - 1) * OpenArray(0)
                                    acf_line.start_point(1) = NXCAMSetup.yCenterPoint - (MinCenDist - 1) * OpenArray(1)
                                    ' Unlike the 3+1 branch, the line sits at the WCS Z of the
                                    ' last curve end point measured in the loop above, not at 0.
                                    acf_line.start_point(2) = TempPt(2)


                                    acf_line.end_point(0) = NXCAMSetup.xCenterPoint - (MaxCenDist + 1) * OpenArray(0)
                                    acf_line.end_point(1) = NXCAMSetup.yCenterPoint - (MaxCenDist + 1) * OpenArray(1)
                                    acf_line.end_point(2) = TempPt(2)

                                    Comput.MapWCS_to_ACS(acf_line.start_point)
                                    Comput.MapWCS_to_ACS(acf_line.end_point)

                                    gate.ufSess.Curve.CreateLine(acf_line, TempCurveTagCenter)
                                    Dim TempCurve1 As NXObject = CType(NXObjectManager.Get(TempCurveTagCenter), NXObject)

                                    TheAttribInfo.Title = "TheReferBaseParentCurve"

                                    TheAttribInfo.StringValue = "This is base refParentCurve for index boundary"
                                    TempCurve1.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                                    '扩充驱动轮廓
                                    Dim ThisIndex As Integer = CamDriveCurveTag.Length
                                    ReDim Preserve CamDriveCurveTag(ThisIndex)
                                    CamDriveCurveTag(ThisIndex) = TempCurveTagCenter
                                End If

                                If CharIndex = Circle_CW_StartCharIndex Then
                                    ThisProgParamsInLine = 1
                                ElseIf CharIndex = Circle_CW_EndCharIndex Then
                                    ThisProgParamsInLine = 3
                                Else
                                    ThisProgParamsInLine = 2
                                End If
                                If Circle_CW_StartCharIndex = Circle_CW_EndCharIndex Then ThisProgParamsInLine = 4

                                If CharIndex = Circle_CW_StartCharIndex Then
                                    NXCAMSetup.ThisCharOperationIndex = 0

                                ElseIf CharIndex = Circle_CW_EndCharIndex Then
                                    NXCAMSetup.ThisCharOperationIndex = 2

                                Else
                                    NXCAMSetup.ThisCharOperationIndex = 1
                                End If
                                NX_CamCreate_Sub(ThisProgGroup, ThisMcsGroup, ThisToolGroup,
                                                             ThisMthGroup, TotalParamsInLine, ThisProgParamsInLine)

                                ClearProfile_SortIndex += 1
                                TheTotalCamOperation(ClearProfile_SortIndex) = TheAttribCamOperation

                                If gate.ufSess.Obj.AskStatus(TempCurveTagCenter) = UFConstants.UF_OBJ_ALIVE Then
                                    gate.ufSess.Obj.DeleteObject(TempCurveTagCenter)

                                End If
                                System.Threading.Thread.Sleep(100 * OneCharOneOperDelay)
                            End If
                        Next
                        ' Trims the array to the operations stored, leaving it empty when every
                        ' group was skipped.
                        ReDim Preserve TheTotalCamOperation(ClearProfile_SortIndex)
                        ProgressWrapMessage = "正在生成操作..."
                        ProgressWrapTotalNum = 1
                        ProgressWrapTotalIndex = 0
                        Dim DispState As Boolean = True, OperState As Boolean = True, MotionState As Boolean = True
                        RefreshGenerateToolPath(False, False, False, MotionState,
                                        OperState, DispState)
                        If TheDriveIsClsF_ID = False Then
                            gate.TheWorkPart.CAMSetup.GenerateToolPath(TheTotalCamOperation)
                        Else
                            Dim GroupTagNcgroup(0) As NCGroup
                            Try
                                GroupTagNcgroup(0) = gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(TheSingleCharOperName)
                            Catch ex As Exception
                                GroupTagNcgroup(0) = Nothing
                            End Try
                            If GroupTagNcgroup(0) IsNot Nothing Then gate.TheWorkPart.CAMSetup.ReplayToolPath(GroupTagNcgroup)
                        End If

                        If NXCAMSetup.ReserveAfterCreateID = True And NXCAMSetup.DriveTypeFlag = 1 _
                            And NXCAMSetup.UseRefernceToolID = False Then
                            ReserveOperationToolPath(TheTotalCamOperation)
                            gate.ufSess.Disp.Refresh()
                            gate.TheWorkPart.CAMSetup.ReplayToolPath(TheTotalCamOperation)
                        End If
                        RefreshGenerateToolPath(MotionState, OperState, DispState, MotionState,
                                        OperState, DispState)

                    Catch ex As Exception
                        MsgBox(ex.ToString)

                    Finally
                        ' Only the name and the program group are restored here, because this
                        ' branch does not change the tool axis, the projection type or the
                        ' checkbox.
                        NXCAMSetup.ProgramNameBase = TheSingleCharOperName
                        NXCAMSetup.ProgramIniNameBase = NXCAMSetup.ProgramNameBase
                        ThisProgGroup = TheThisProgGroup
                        If ShowProcessThread IsNot Nothing Then
                            ShowProcessThread.Abort()
                            ThreadShowHasBeenStartID = False
                        End If
                    End Try
                    GoTo 70

                End If
                NXCAMSetup.Use_3_1_ID = False
                ' Opposite-side clearing for a closed drive in cut mode 1, or for a reference-tool
                ' closed drive, makes two operations in one group. The _Out operation uses outer
                ' curves with ProjPtNum 1. The _In operation uses outer curves with a larger
                ' ProjPtNum plus all inner curves.
                If ((RdbClose.Checked And NXCAMSetup.BoundaryCutMode = 1) Or
                        (NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID = True)) And
                        NXCAMSetup.ClearProfile_OppSide = True Then
                    If SameOperationTag <> Nothing And IsNewCreatGroup = False Then
                        If GiveTheReCreateOperWarning = True Then
                            Dim SameOperID As Integer = gate.ShowSingleYesNoNXMessage("请确认", "同名程序已存在，确实要覆盖这个程序吗？")
                            If SameOperID = gate.ResponsePosition.TheNo Then
                                TheOperationCancelID = True
                                '恢复WCS
                                gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                                Me.Visible = True
                                Me.BringToFront()
                                Me.Focus()
                                Me.Enabled = True
                                Exit Sub

                            End If
                        End If

                    End If


                    Dim TheSingleCharOperName As String = NXCAMSetup.ProgramNameBase
                    Dim TheThisProgGroup As String = ThisProgGroup
                    Dim CamGroup_ByName As NCGroup = gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(TheThisProgGroup)
                    Try
                        CreatedOrGetThisGroup = True
                        TheOperationReLocatePosition = False
                        OperGroup = CreateOrGetProgNcGroup(CamGroup_ByName, TheSingleCharOperName)
                        ThisProgGroup = OperGroup.Name
                        '创建特定的外部轮廓清根操作
                        Dim OutCurveEndIndex As Integer = OutDriveCurve.Length - 1,
                            CurveTagIndex As Integer = -1
                        NXCAMSetup.ProgramNameBase = TheSingleCharOperName & "_Out"
                        NXCAMSetup.ProgramIniNameBase = NXCAMSetup.ProgramNameBase
                        ' The array is sized for every outer curve and then trimmed to the ones
                        ' kept. When none are kept, CurveTagIndex is -1 and the array becomes
                        ' empty.
                        ReDim CamDriveCurveTag(OutCurveEndIndex)
                        For CharIndex = 0 To OutCurveEndIndex
                            If OutDriveCurve(CharIndex).ProjPtNum = 1 Then
                                CurveTagIndex += 1
                                CamDriveCurveTag(CurveTagIndex) = OutDriveCurve(CharIndex).CurveTag

                            End If
                        Next
                        ' ClearProfile_Opp2Side is False for the outer operation and True for the
                        ' inner one.
                        NXCAMSetup.ClearProfile_Opp2Side = False
                        ReDim Preserve CamDriveCurveTag(CurveTagIndex)
                        NX_CamCreate_Sub(ThisProgGroup, ThisMcsGroup, ThisToolGroup,
                                        ThisMthGroup, TotalParamsInLine, 0)
                        ' DoEvents and a pause of 200 ms per delay unit separate the two create
                        ' calls.
                        System.Windows.Forms.Application.DoEvents()
                        System.Threading.Thread.Sleep(200 * OneCharOneOperDelay)

                        Try
                            '重新创建内部轮廓
                            NXCAMSetup.ProgramNameBase = TheSingleCharOperName & "_In"
                            NXCAMSetup.ProgramIniNameBase = NXCAMSetup.ProgramNameBase
                            ReDim CamDriveCurveTag(OutCurveEndIndex)
                            CurveTagIndex = -1
                            For CharIndex = 0 To OutCurveEndIndex
                                If OutDriveCurve(CharIndex).ProjPtNum > 1 Then
                                    CurveTagIndex += 1
                                    CamDriveCurveTag(CurveTagIndex) = OutDriveCurve(CharIndex).CurveTag

                                End If
                            Next
                            ' The inner list is trimmed only when at least one outer curve
                            ' qualified, and is then extended by the inner curves. Example: 2
                            ' qualifying outer curves (index 1) and 3 inner curves give indices
                            ' 0-4, with the inner curves at 2-4.
                            If CurveTagIndex >= 0 Then ReDim Preserve CamDriveCurveTag(CurveTagIndex)
                            NXCAMSetup.ClearProfile_Opp2Side = True
                            Dim InDriveCurveLen As Integer = -1
                            If InDriveCurve IsNot Nothing Then
                                InDriveCurveLen = InDriveCurve.Length
                                ReDim Preserve CamDriveCurveTag(CurveTagIndex + InDriveCurveLen)
                                InDriveCurveLen -= 1
                                If InDriveCurveLen >= 0 Then
                                    For CharIndex = 0 To InDriveCurveLen
                                        CamDriveCurveTag(CurveTagIndex + CharIndex + 1) = InDriveCurve(CharIndex).CurveTag

                                    Next
                                End If

                            End If
                            ' The inner operation is created only when the combined list has at
                            ' least one curve. With no inner array and no qualifying outer curve,
                            ' the sum is -1 and the call is skipped.
                            If CurveTagIndex + InDriveCurveLen + 1 >= 0 Then
                                NX_CamCreate_Sub(ThisProgGroup, ThisMcsGroup, ThisToolGroup,
                                                ThisMthGroup, TotalParamsInLine, 0)
                            End If

                        Catch ex As Exception
                            ' A failure while building the inner operation is shown but leaves the
                            ' outer operation in place.
                            MsgBox(ex.ToString)
                        End Try


                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    Finally
                        NXCAMSetup.ProgramNameBase = TheSingleCharOperName
                        NXCAMSetup.ProgramIniNameBase = NXCAMSetup.ProgramNameBase
                        ThisProgGroup = TheThisProgGroup
                    End Try
                    ' After the names are restored, the whole group is replayed between two
                    ' RefreshToolPath calls that share RefreshAgain.
                    Dim TheOutGroup(0) As NCGroup
                    TheOutGroup(0) = OperGroup
                    Dim RefreshAgain As Boolean = True
                    RefreshToolPath(False, RefreshAgain)
                    gate.TheWorkPart.CAMSetup.ReplayToolPath(TheOutGroup)
                    RefreshToolPath(RefreshAgain, RefreshAgain)

                Else
                    '3+1, TmpVectTool(2)
                    If ((NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 1) And
                        NXCAMSetup.VarTaxisType = 6 And NXCAMSetup.InsertToolAxisMethod = 1) Or
                        (NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID = True) Then

                        ' Tool-path driven insertion (method 1) with VarTaxisType 6 for drive
                        ' types 0 or 1, or a reference-tool closed drive, puts the single
                        ' operation into its own program group named after the base name.
                        Try
                            Dim TheOkName As String = NXCAMSetup.ProgramNameBase,
                                TheThisProgGroup As String = ThisProgGroup
                            Dim GroupParent As NCGroup = gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(TheThisProgGroup)
                            CreatedOrGetThisGroup = True
                            Dim TheZeroCutNcGroup As NCGroup = Nothing
                            Try
                                TheZeroCutNcGroup = gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(TheOkName)
                            Catch ex As Exception
                                TheZeroCutNcGroup = Nothing
                            End Try
                            ' An existing group with that name is reused and emptied of all its
                            ' members before the new operation is created in it.
                            If TheZeroCutNcGroup IsNot Nothing Then
                                '存在现有的程序组
                                TheOperationReLocatePosition = False
                                ThisProgGroup = TheOkName
                                OperGroup = TheZeroCutNcGroup
                                Dim ComParentGroupChildren As CAMObject() = Nothing
                                ComParentGroupChildren = TheZeroCutNcGroup.GetMembers()
                                Dim GetGroupChildren As Integer = -1

                                Try
                                    GetGroupChildren = ComParentGroupChildren.Length - 1
                                Catch Ex As Exception
                                    GetGroupChildren = -1
                                End Try
                                If GetGroupChildren >= 0 Then
                                    DeleteCAMObject(ComParentGroupChildren)
                                    Refresh_CAM_UiOnt()

                                End If
                            Else
                                ' If an operation, rather than a group, has that name, its
                                ' position is recorded and the user is asked. On continue, the
                                ' operation is deleted and a new group is inserted at the recorded
                                ' sibling position. Any other response cancels the run.
                                Dim TheExistingOperation As Operation = Nothing
                                Try
                                    TheExistingOperation = gate.TheWorkPart.CAMSetup.CAMOperationCollection.FindObject(TheOkName)
                                Catch ex As Exception
                                    TheExistingOperation = Nothing
                                End Try
                                If TheExistingOperation IsNot Nothing Then
                                    '首先检查一下现有的操作列表中，如果存在，则询问 删除旧操作与程序，新建一个程序组，在里边进行创建操作
                                    TheOperationReLocatePosition = False
                                    GetCamObjSibling(TheExistingOperation.Tag, TheNCGroupSiblingTag,
                                                     TheOperationReLocatePosition, TheNcGroupPosition)
                                    TheOperationReLocatePosition = False
                                    Dim messageText(2) As String
                                    messageText(0) = "程序" & TheOkName & "已经存在，将删除现有程序并重新创建。"
                                    messageText(1) = ""
                                    messageText(2) = "是否继续进行？"
                                    Dim IsCont As Integer =
                                        gate.ShowMultiNXMessage("同名程序已经存在", messageText,
                                                                UiMessageDialogType.UiMessageWarning, "继续", "返回", "取消", True, False, True)

                                    If IsCont = gate.ResponsePosition.TheYes Then
                                        DeleteCAMObject(TheExistingOperation)
                                        Refresh_CAM_UiOnt()

                                        '创建新的操作程序组
                                        OperGroup = CreateOrGetProgNcGroup(GroupParent, TheOkName)
                                        gate.ufSess.Ncgroup.InsertMember(GroupParent.Tag, OperGroup.Tag,
                                                                         TheNCGroupSiblingTag,
                                                                         TheNcGroupPosition)
                                        ThisProgGroup = OperGroup.Name

                                    Else
                                        TheOperationCancelID = True
                                        '恢复WCS
                                        gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                                        Me.Visible = True
                                        Me.BringToFront()
                                        Me.Focus()
                                        Me.Enabled = True
                                        Exit Sub

                                    End If


                                Else
                                    TheOperationReLocatePosition = False
                                    OperGroup = CreateOrGetProgNcGroup(GroupParent, TheOkName)
                                    ThisProgGroup = OperGroup.Name

                                End If
                            End If

                            ' The operation inside the group gets the suffix _0. The base name is
                            ' put back from ProgramIniNameBase after the create call.
                            NXCAMSetup.ProgramNameBase = NXCAMSetup.ProgramIniNameBase & "_0"


                        Catch ex As Exception
                            MsgBox(ex.ToString)
                        End Try

                    End If
                    ' Single-operation create for every remaining case. ThisProgGroup is either
                    ' the original group or the one prepared above.
                    NX_CamCreate_Sub(ThisProgGroup, ThisMcsGroup, ThisToolGroup,
                                     ThisMthGroup, TotalParamsInLine, 0)
                    NXCAMSetup.ProgramNameBase = NXCAMSetup.ProgramIniNameBase
                End If
            End If
70:


            ' Shows SubGroupIndex as left by the create calls.
            TextBoxSubGroupIndex.Text = NXCAMSetup.SubGroupIndex.ToString()
            '创建成功之后，保存所用的参数与数据

            If CreatedOrGetThisGroup = False And TheAttribCamOperation Is Nothing Then
                ' Nothing was created and no group was made, so the run ends here after closing
                ' the message dialog and restoring the WCS and the form.
                gate.CloseShowMessageDialog = True '更新信息窗口已否关闭
                gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
                Me.Visible = True
                Me.BringToFront()
                Me.Focus()
                Me.Enabled = True
                Exit Sub

            ElseIf CreatedOrGetThisGroup = True Then
                '设置程序组的参数
                OperGroup.DeleteUserAttributes(NXObject.AttributeType.String, NXOpen.Update.Option.Now)
                ' Form parameters go onto the program group when one was created or fetched, and
                ' otherwise onto the last operation. Existing string attributes are deleted first,
                ' so keys from an earlier run do not remain.
                SetFormParamDataConfigToCamObject(OperGroup)
            Else
                TheAttribCamOperation.DeleteUserAttributes(NXObject.AttributeType.String, NXOpen.Update.Option.Now)
                SetFormParamDataConfigToCamObject(TheAttribCamOperation)
            End If

            ' Boundary curve handles are recorded on the same target, under a key chosen by drive
            ' mode and the mixed marker. Reading .Length inside a Try turns a Nothing array into
            ' index -1, so nothing is written for it.
            If RdbOpen.Checked = True Or RdbCurve.Checked = True Then
                If TheMixedDriveMarker = 1 Then
                    Dim MixedCharIndex As Integer = Nothing
                    Dim TheMixedBoundaryCurveTag(-1) As Tag
                    Try
                        MixedCharIndex = TheMixedBoundaryClosedAndOpenedCurveTag.Length - 1
                    Catch ex As Exception
                        MixedCharIndex = -1
                    End Try
                    If MixedCharIndex >= 0 Then
                        ReDim TheMixedBoundaryCurveTag(MixedCharIndex)
                        For CharIndex = 0 To MixedCharIndex
                            TheMixedBoundaryCurveTag(CharIndex) = TheMixedBoundaryClosedAndOpenedCurveTag(CharIndex)
                        Next
                        If CreatedOrGetThisGroup = True Then
                            SetBoundaryHandleToOperation(OperGroup, TheMixedBoundaryCurveTag, MixedCharIndex, "OpenMixedBoundary")
                        Else
                            SetBoundaryHandleToOperation(TheAttribCamOperation, TheMixedBoundaryCurveTag, MixedCharIndex, "OpenMixedBoundary")
                        End If
                    End If
                Else
                    Dim OpenCurveEndIndex As Integer = Nothing
                    Dim TheOutBoundaryCurveTag(-1) As Tag
                    Try
                        OpenCurveEndIndex = OpenDriveCurve.Length - 1
                    Catch ex As Exception
                        OpenCurveEndIndex = -1
                    End Try
                    If OpenCurveEndIndex >= 0 Then
                        ReDim TheOutBoundaryCurveTag(OpenCurveEndIndex)
                        For CharIndex = 0 To OpenCurveEndIndex
                            TheOutBoundaryCurveTag(CharIndex) = OpenDriveCurve(CharIndex).CurveTag
                        Next
                        If CreatedOrGetThisGroup = True Then
                            SetBoundaryHandleToOperation(OperGroup, TheOutBoundaryCurveTag, OpenCurveEndIndex, "OpenBoundary")
                        Else
                            SetBoundaryHandleToOperation(TheAttribCamOperation, TheOutBoundaryCurveTag, OpenCurveEndIndex, "OpenBoundary")
                        End If
                    End If
                End If
            End If
            ' Drill mode always writes to TheAttribCamOperation, using either the mixed curves or
            ' the single open curves.
            If RdbDrillOper.Checked = True Then
                If TheMixedDriveMarker = 1 Then
                    Dim MixedCharIndex As Integer = Nothing
                    Dim TheMixedBoundaryCurveTag(-1) As Tag
                    Try
                        MixedCharIndex = TheMixedBoundaryClosedAndOpenedCurveTag.Length - 1
                    Catch ex As Exception
                        MixedCharIndex = -1
                    End Try
                    If MixedCharIndex >= 0 Then
                        ReDim TheMixedBoundaryCurveTag(MixedCharIndex)
                        For CharIndex = 0 To MixedCharIndex
                            TheMixedBoundaryCurveTag(CharIndex) = TheMixedBoundaryClosedAndOpenedCurveTag(CharIndex)
                        Next
                        SetBoundaryHandleToOperation(TheAttribCamOperation, TheMixedBoundaryCurveTag, MixedCharIndex, "DrillArcMixedDrive")
                    End If


                Else
                    Dim SingleOpenEndIndex As Integer = Nothing
                    Dim AllOpenBoundaryTag(-1) As Tag
                    Try
                        SingleOpenEndIndex = TheSingleOpenCurve.Length - 1
                    Catch ex As Exception
                        SingleOpenEndIndex = -1
                    End Try
                    If SingleOpenEndIndex >= 0 Then
                        ReDim AllOpenBoundaryTag(SingleOpenEndIndex)
                        For CharIndex = 0 To SingleOpenEndIndex
                            AllOpenBoundaryTag(CharIndex) = TheSingleOpenCurve(CharIndex).CurveTag
                        Next
                        SetBoundaryHandleToOperation(TheAttribCamOperation, AllOpenBoundaryTag, SingleOpenEndIndex, "DrillArcDrive")
                    End If

                End If

            End If

            ' Closed mode writes the mixed list as it stands, or writes the outer and inner curves
            ' under separate keys.
            If RdbClose.Checked = True Then
                If TheMixedDriveMarker = 1 Then
                    '处理混合型
                    If CreatedOrGetThisGroup = True Then
                        SetBoundaryHandleToOperation(OperGroup, TheMixedBoundaryClosedAndOpenedCurveTag,
                            TheMixedBoundaryClosedAndOpenedCurveIndex, "CloseMixedBoundary")
                    Else
                        SetBoundaryHandleToOperation(TheAttribCamOperation, TheMixedBoundaryClosedAndOpenedCurveTag,
                            TheMixedBoundaryClosedAndOpenedCurveIndex, "CloseMixedBoundary")
                    End If
                Else
                    Dim TheOutBoundaryCurveTag() As Tag = Nothing

                    Dim OutBoundaryEndIndex As Integer = -1
                    Try
                        OutBoundaryEndIndex = -1
                        OutBoundaryEndIndex = OutDriveCurve.Length - 1
                    Catch ex As Exception
                        OutBoundaryEndIndex = -1
                    End Try
                    If OutBoundaryEndIndex >= 0 Then
                        ReDim TheOutBoundaryCurveTag(OutBoundaryEndIndex)
                        For CharIndex = 0 To OutBoundaryEndIndex
                            TheOutBoundaryCurveTag(CharIndex) = OutDriveCurve(CharIndex).CurveTag

                        Next
                        '编组闭合驱动曲线与内外控制曲线
                        If CreatedOrGetThisGroup = True Then
                            SetBoundaryHandleToOperation(OperGroup, TheOutBoundaryCurveTag, OutBoundaryEndIndex, "CloseOutBoundary")
                        Else
                            SetBoundaryHandleToOperation(TheAttribCamOperation, TheOutBoundaryCurveTag, OutBoundaryEndIndex, "CloseOutBoundary")
                        End If

                    End If

                    Dim TheInsideBoundaryCurveTag() As Tag = Nothing
                    Dim CharInsidIndex As Integer = -1
                    Try
                        CharInsidIndex = InDriveCurve.Length - 1
                    Catch ex As Exception
                        CharInsidIndex = -1
                    End Try

                    If CharInsidIndex >= 0 Then
                        ReDim TheInsideBoundaryCurveTag(CharInsidIndex)

                        For CharIndex = 0 To CharInsidIndex
                            TheInsideBoundaryCurveTag(CharIndex) = InDriveCurve(CharIndex).CurveTag
                        Next

                        If CreatedOrGetThisGroup = True Then
                            SetBoundaryHandleToOperation(OperGroup, TheInsideBoundaryCurveTag, CharInsidIndex, "CloseInsideBoundary")
                        Else
                            SetBoundaryHandleToOperation(TheAttribCamOperation, TheInsideBoundaryCurveTag, CharInsidIndex, "CloseInsideBoundary")
                        End If

                    End If
                End If

                ' With the tool on the boundary, an offset stored on the first outer curve is
                ' compared with half the tool diameter found under the machine-method view.
                ' Example: a diameter of 2 gives radius 1, and an offset of 0.8 differs by 0.2,
                ' which warns if ToleranceBoundary is smaller. Lookup errors are ignored.
                If NXCAMSetup.BoundaryOn = True Then
                    Dim FirstOutCurve As Curve = CType(NXObjectManager.Get(OutDriveCurve(0).CurveTag), Curve)
                    If FirstOutCurve.HasUserAttribute("SingleOffsetValueForClosedBnd", NXObject.AttributeType.String, -1) = True Then
                        Dim SingleOffsetValueForClosedBnd As Double = Val(FirstOutCurve.GetUserAttribute("SingleOffsetValueForClosedBnd", NXObject.AttributeType.String, -1).StringValue)
                        Dim ToolDia As Double = -1
                        Dim RootGroup As NCGroup = Nothing
                        Dim AboutThisToolInRootGroup As NCGroup = Nothing
                        Try
                            RootGroup = gate.TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineMethod)
                            SearchCamGroupByName(ThisToolGroup, RootGroup, AboutThisToolInRootGroup)
                            AskCutterToolDia(AboutThisToolInRootGroup, ToolDia)

                            If Math.Abs(0.5 * ToolDia - SingleOffsetValueForClosedBnd) > NXCAMSetup.ToleranceBoundary Then
                                '对不上
                                MsgBox("在程序" & TextBox_Oper.Text & "中，刀具半径与文字轮廓偏置量不相符！请更换刀具或更新文字轮廓的单向偏置量" & vbCrLf & vbCrLf &
                                       "文字轮廓偏置量 = " & SingleOffsetValueForClosedBnd.ToString() & vbCrLf & "刀具半径 = " &
                                       (0.5 * ToolDia).ToString(),
                                       vbExclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                            End If
                        Catch ex As Exception
                            ToolDia = -1
                        End Try
                    End If
                End If
            End If

            TextBoxInsertToolAngle.Text = NXCAMSetup.InsertToolAxisAngle.ToString()
            If TheAttribCamOperation IsNot Nothing Then
                ' The operation's journal identifier is saved as an attribute on the operation
                ' itself, as is the group's identifier on the group below.
                TheAttribInfo.Title = "TheOperationJournalIdentifier"
                TheAttribInfo.StringValue = TheAttribCamOperation.JournalIdentifier
                TheAttribCamOperation.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                ' Rotation is applied only when enabled and when the angle is non-zero after
                ' rounding to six decimals. For example, 0.0000004 rounds to 0 and is skipped.
                If (NXCAMSetup.OperationRotateID = True And (Math.Round(NXCAMSetup.OperationRotateAngle, 6) <> 0)) Then
                    TransFormOperation_RotByCenPt(TheAttribCamOperation, NXCAMSetup.OperationRotateAngle)

                End If

            End If
            If OperGroup IsNot Nothing Then
                TheAttribInfo.Title = "TheNcGroupJournalIdentifier"
                TheAttribInfo.StringValue = OperGroup.JournalIdentifier
                OperGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
            End If

            ' The completion message appears only when no progress thread is running, an operation
            ' was created and warnings are on. The text mentions normal depth when both depth
            ' boxes are checked.
            gate.CloseShowMessageDialog = False
            If Comput.ShowTempMessageBoolean = True And ThreadShowHasBeenStartID = False And
                OperationHasBeenCreated = True And GiveTheReCreateOperWarning = True Then
                If CheckBoxAddNormalDepth.Checked = True And CheckBoxShowDepthWhenCreated.Checked = True Then
                    gate.ShowTempMessage("程序" & TextBox_Oper.Text & "创建完毕，正在加入法向深度....")
                Else
                    gate.ShowTempMessage("程序" & TextBox_Oper.Text & "创建完毕！")
                End If
                Me.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
            '创建多次操作。如果使用Throw，反而恢复不到原始位置



        Finally
            ' CleanupCamError runs first, then the saved WCS is restored and the form is
            ' re-enabled and shown. This happens on normal completion, on every Exit Sub inside
            ' the Try, and after a caught error.
            CleanupCamError()
            '恢复WCS
            gate.ufSess.Csys.SetWcs(gate.TheNowUsedCamWcsTag)
            Me.Visible = True
            Me.BringToFront()
            Me.Focus()
            Me.Enabled = True
        End Try


    End Sub

End Class


'End of Namespace
