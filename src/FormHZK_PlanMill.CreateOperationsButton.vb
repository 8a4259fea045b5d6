' Turns the form's settings and the picked geometry into NX CAM operations for one block, once the
' button handler has checked the back stock entry and the registration state.
' CreateCavityOperations first validates the selections and CAM groups. It then measures the
' boundary curves, prepares the section and drill data, and runs a chain of optional stages. Each
' stage finds its tool by name, records it in DalbezoUsersToolLib and passes one shared
' CamCutParamStruct value to CreatePlanOperation or CreateDrillOperation; that value is filled
' field by field and carried from stage to stage, so the stage order decides which leftover fields
' a stage sees. Module-level state such as the drill arc lists, the section curve, the pre-drill
' point, LocalBottomStock and LocalDalbezoNcGroup is read and rewritten here and shared with the
' rest of the form. Any stage can end the run early, and the Finally block then tidies the UI,
' writes group attributes and restores the WCS.
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports System.Math
Imports NXOpen.CAM

Partial Public Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point of the create button. A back stock below zero stops here, while a stock that
    ''' differs from LocalBottomStock only warns and lets the run continue. LocalBottomStock is the
    ''' back stock stored the last time the back counterbore stage ran, and a back MCS created by
    ''' that stage is lowered by that same stock, so a new value means an existing back MCS was
    ''' placed for the old one.
    ''' </summary>
    Private Sub BtnGreateOper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGreateOper.Click
        ' Val reads the leading number of the text and yields 0 for a blank or non-numeric entry,
        ' so an empty box counts as zero stock and passes the check. Rounding to three decimals
        ' makes the comparison below ignore tiny differences: 0.5004 rounds to 0.5 and matches a
        ' stored 0.5.
        Dim LocalbackFaceStock As Double = Math.Round(Val(TextBoxSideMoldBackStock.Text), 3)
        If LocalbackFaceStock < 0.0 Then
            MessageBox.Show("侧模后背余量不能小于0", "余量不能是负数", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            Exit Sub
        End If
        If LocalbackFaceStock <> LocalBottomStock Then
            MessageBox.Show("注意！侧模后背余量发生了变化，必须更改后背加工坐标系的位置！", "侧模后背余量发生了变化", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
        End If
        ' AndAlso short-circuits, so LicenceDateControl is called only when SerialNumberBeenPassed
        ' is False. When both fail, the message is shown and no CAM object is touched.
        If Not SerialNumberBeenPassed AndAlso Not LicenceDateControl() Then
            MessageBox.Show("试用到期，软件没有注册！只能作为试用版使用，不能进行CAM编程。请联系作者 author@vendor.example", "软件需要注册", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            Exit Sub
        End If
        ' CreateCavityOperations reads the same back stock box again and repeats the rounding, so
        ' both methods work with the same value within one click.
        CreateCavityOperations()
    End Sub

    ''' <summary>
    ''' What 创建操作 builds once its checks (back stock and licence) have passed.
    ''' </summary>
    Private Sub CreateCavityOperations()
        Dim LocalCutterDia As Double
        Dim TheMaxLength As Double
        Dim BotFaceRadius As Double
        Dim i As Integer
        ' One value carries every cutting parameter to the operation builders. Nothing resets it
        ' between stages, so a field that one stage sets and a later stage does not is passed on
        ' unchanged. For example, PrefTool and OverLapDist are assigned only in the clearing stage
        ' and OverLapLength only in the side finish stage, yet they are still present in every
        ' later builder call.
        Dim TheArctext_MillPlanner As CamCutParamStruct
        Dim TheNcGroup As NCGroup = Nothing
        Dim TheProgGroup_Root As NCGroup = Nothing
        Dim TheMcs_Front As NCGroup = Nothing
        Dim TheMCS As NCGroup = Nothing
        Dim TheMethGroup As NCGroup = Nothing
        Dim ThePrg_Root As NCGroup = Nothing
        Dim TheMCS_Root As NCGroup = Nothing
        Dim TheTool_Root As NCGroup = Nothing
        Dim TheMTH_Root As NCGroup = Nothing
        Dim OperTypeStr As String
        ' The sub-program option is captured once here and passed to every builder call. The
        ' Finally block reads CheckBoxCreateSubProgram.Checked again rather than this copy.
        Dim LocalSubPrgOnce_BC As Boolean = CheckBoxCreateSubProgram.Checked
        Dim CutLevelNum As Double
        Dim LocalToolDia_Hole As Double = 0.0
        ' The rounded back stock lowers DalbezoTopPt_3D_Back, which is the top plane of all back
        ' stages, and the origin of a newly created back MCS. It is also stored as
        ' LocalBottomStock when the back counterbore stage runs.
        Dim LocalbackFaceStock As Double = Math.Round(Val(TextBoxSideMoldBackStock.Text), 3)
        Dim LocalToolDia As Double
        Dim DrillPtArcObjTemp() As NXObject
        Dim DrillPtArcNumTemp As Integer
        Dim LocalProgGroup_BC As NCGroup
        Dim LocalPrgNewName_BC As String

        ' Sink and hole diameters below 2.0 are raised to 2.0 in the text boxes themselves, so the
        ' later diameter checks of the hole, counterbore and chamfer stages read at least 2.0. A
        ' blank box also becomes 2.0, because Val returns 0 for it.
        If Val(TextBoxSinkDia.Text) < 2.0 Then
            TextBoxSinkDia.Text = "2.0"
        End If
        If Val(TextBoxHoleDia.Text) < 2.0 Then
            TextBoxHoleDia.Text = "2.0"
        End If

        Try
            ' LocalMsgBoxResult, LocalYesToAll and LocalNoToAll are reset at the start of each run
            ' and are not read again in this method.
            LocalMsgBoxResult = MsgBoxResult.Abort
            ' The base name prefixes every operation and sub-group name built below, joined with
            ' each stage's tag text. A base of "A1" with a tag text of "_K" gives "A1_K".
            LocalBaseOperName = TextBoxOperName.Text
            ' Cleared so that the Finally block writes group attributes only when this run
            ' assigned a sub-program group.
            LocalDalbezoNcGroup = Nothing
            ' The current WCS is saved in DalbezoCsysTag, and every exit path sets it back. An
            ' Exit Sub inside this Try also runs the Finally block, which restores the WCS
            ' once more. So even the exit after the WCS/MCS check still leaves the WCS
            ' restored.
            ufSess.Csys.AskWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
            LocalYesToAll = False
            LocalNoToAll = False
            ' These three checks stop the run before any CAM group is searched. A negative face
            ' index, a missing bottom face object or a negative boundary count each mean that this
            ' geometry has not been picked on the main form yet.
            If TheTireSideFaceIndex < 0 Then
                Call MsgBox("还没有选择侧模曲面！请返回主界面选取", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                Exit Sub
            End If
            If CM_BotFaceObj Is Nothing Then
                Call MsgBox("还没有选择侧模底面！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                Exit Sub
            End If
            If ModuleDALBEZO_Mill.DalbezoPlanMillBoundNum < 0 Then
                Call MsgBox("还没有选择活字槽外轮廓！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                Exit Sub
            End If

            ' SearchCamGroupByName looks under the program-order root for the name typed in
            ' TextBoxProg. TheProgGroup_Root is cleared first so that only a match from this
            ' search passes the Nothing test below. This group becomes the parent for every
            ' operation this run builds.
            ThePrg_Root = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.ProgramOrder)
            TheProgGroup_Root = Nothing
            OperTypeStr = TextBoxProg.Text
            Call SearchCamGroupByName(OperTypeStr, ThePrg_Root, TheProgGroup_Root)
            If TheProgGroup_Root Is Nothing Then
                Call MsgBox("没有找到活字块父程序组，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                Exit Sub
            End If

            ' The front MCS is found by name under the geometry root. It is the geometry parent of
            ' the pre-drill, milling and bottom hole operations, while the back stages look up
            ' their own MCS.
            TheMCS_Root = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.Geometry)
            OperTypeStr = TextBoxMcs.Text
            TheMcs_Front = Nothing
            Call SearchCamGroupByName(OperTypeStr, TheMCS_Root, TheMcs_Front)
            If TheMcs_Front Is Nothing Then
                Call MsgBox("没有找到加工几何体程序组，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                Exit Sub
            End If
            ' CheckWcsMcs must confirm that the WCS coincides with the front MCS, because the
            ' points below are mapped into WCS coordinates and then used with that MCS.
            If CheckWcsMcs(TheMcs_Front) = False Then
                MessageBox.Show("WCS没有被正确放置到与正面MCS重合！无法继续进行！", "WCS必须与正面MCS重合", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
                Exit Sub
            End If

            ' Unlike the program and MCS groups, the method group is optional. If the typed name
            ' is not found, a group named DALBEZO_MillMeth is searched for and created when
            ' absent. TextBoxMth is then updated to that name, so the next run finds it directly.
            TheMTH_Root = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineMethod)
            OperTypeStr = TextBoxMth.Text
            TheMethGroup = Nothing
            Call SearchCamGroupByName(OperTypeStr, TheMTH_Root, TheMethGroup)
            If TheMethGroup Is Nothing Then
                Call MsgBox("没有找到活字块加工方法(工艺)父程序组，将创建默认的程序组，名称为HZK_MillMeth", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                OperTypeStr = "DALBEZO_MillMeth"
                Call SearchCamGroupByName(OperTypeStr, TheMTH_Root, TheMethGroup)
                If TheMethGroup Is Nothing Then
                    TheMethGroup = CreateSubMethGroup(TheWorkPart, TheMTH_Root, OperTypeStr)
                    TextBoxMth.Text = OperTypeStr
                    ' Refreshes the operation navigator so the new method group appears.
                    ufSess.UiOnt.Refresh()
                End If
            End If

            ' OutArc and InsArc receive the points at parameter 0.5 of the longest and the
            ' second-longest boundary curves. They are the candidate engage start points chosen by
            ' the radio buttons below.
            Dim OutArc(2) As Double
            Dim InsArc(2) As Double
            Dim TempBoundCruve As Curve = Nothing
            Dim TotleOutBoundaryLen As Double
            Dim TempLength As Double
            Dim OutBoundaryLineNum As Integer = -1
            ' Sized to the full boundary count, although at most DalbezoPlanMillBoundNum entries
            ' are filled because the longest curve is left out. Four curves (indices 0 to 3) give
            ' an array of four slots with three used.
            Dim OutBoundaryLineCrv(ModuleDALBEZO_Mill.DalbezoPlanMillBoundNum) As Curve
            TotleOutBoundaryLen = 0.0
            Dim TemplatePartPath As String
            Dim LocalUGHZK_ClearType As Integer
            Dim k_nci As Integer
            Dim TheArcOut As NXOpen.Arc
            Dim NewArcPtAry() As Double
            Dim TheArcCheck As NXOpen.Arc
            Dim CheckArcPtAry() As Double
            Dim IsArcPushOut As Boolean
            Dim TheProgGroup_RootSub As NCGroup
            Dim TheNewProGroup As NCGroup
            Dim CreateByCutterName As Boolean

            ' The first pass adds every curve length into TotleOutBoundaryLen, which the roughing
            ' stage may use for the engage angle, and keeps the longest curve. The strict < keeps
            ' the earlier curve on equal lengths, so lengths 30, 50, 50 select index 1.
            For i = 0 To ModuleDALBEZO_Mill.DalbezoPlanMillBoundNum
                ufSess.Curve.AskArcLength(DalbezoPlanMillBoundCurveObj(i).Tag, 0.0, 1.0, ModlUnits.ModlUnitsPart, TempLength)
                TotleOutBoundaryLen = TotleOutBoundaryLen + TempLength
                If i = 0 Then
                    TheMaxLength = TempLength
                    TempBoundCruve = DalbezoPlanMillBoundCurveObj(i)
                ElseIf TheMaxLength < TempLength Then
                    TheMaxLength = TempLength
                    TempBoundCruve = DalbezoPlanMillBoundCurveObj(i)
                End If
            Next
            Call AskCurvePt(TempBoundCruve.Tag, 0.5, OutArc)

            ' The second pass copies every curve except the longest into OutBoundaryLineCrv. The
            ' IsNot test compares object references, so if the same curve object appeared twice in
            ' the source array, both entries would be left out.
            OutBoundaryLineNum = -1
            For i = 0 To ModuleDALBEZO_Mill.DalbezoPlanMillBoundNum
                If TempBoundCruve IsNot DalbezoPlanMillBoundCurveObj(i) Then
                    OutBoundaryLineNum = OutBoundaryLineNum + 1
                    OutBoundaryLineCrv(OutBoundaryLineNum) = DalbezoPlanMillBoundCurveObj(i)
                End If
            Next
            ' Picks the longest of the remaining curves, which is the second longest overall:
            ' lengths 30, 50, 40 give 40. With a single boundary curve, OutBoundaryLineNum stays
            ' -1 and this loop does not run. TempBoundCruve then still holds that one curve, so
            ' InsArc ends up equal to OutArc.
            For i = 0 To OutBoundaryLineNum
                ufSess.Curve.AskArcLength(OutBoundaryLineCrv(i).Tag, 0.0, 1.0, ModlUnits.ModlUnitsPart, TempLength)
                If i = 0 Then
                    TheMaxLength = TempLength
                    TempBoundCruve = OutBoundaryLineCrv(i)
                ElseIf TheMaxLength < TempLength Then
                    TheMaxLength = TempLength
                    TempBoundCruve = OutBoundaryLineCrv(i)
                End If
            Next
            Call AskCurvePt(TempBoundCruve.Tag, 0.5, InsArc)

            ' Select Case True takes the first checked radio button. The line option sets location
            ' 2 and leaves the StartPoint fields unassigned. When none of the three is checked,
            ' StartEnageLocation is not assigned at all.
            Select Case True
                Case Rdb_EnageLoc_OutArc.Checked
                    TheArctext_MillPlanner.StartEnageLocation = 0
                    TheArctext_MillPlanner.StartPoint_X = OutArc(0)
                    TheArctext_MillPlanner.StartPoint_Y = OutArc(1)
                    TheArctext_MillPlanner.StartPoint_Z = OutArc(2)
                Case Rdb_EnageLoc_InsArc.Checked
                    TheArctext_MillPlanner.StartEnageLocation = 1
                    TheArctext_MillPlanner.StartPoint_X = InsArc(0)
                    TheArctext_MillPlanner.StartPoint_Y = InsArc(1)
                    TheArctext_MillPlanner.StartPoint_Z = InsArc(2)
                Case Rdb_EnageLoc_Line.Checked
                    TheArctext_MillPlanner.StartEnageLocation = 2
            End Select

            ' The template parts are expected in the metric template_part folder below the
            ' directory named by UGII_BASE_DIR.
            TemplatePartPath = System.Environment.GetEnvironmentVariable("UGII_BASE_DIR") + "\MACH\resource\template_part\metric"

            ' Each OptAddType call registers the operation types of one template part. Each call
            ' sits in its own Try, so a failure on one file does not stop the others, and every
            ' such failure is discarded without a message.
            Try
                ufSess.Cam.OptAddType(TemplatePartPath + "\" + "mill_planar_DALBEZO.prt")
            Catch ex As Exception
            End Try

            Try
                ufSess.Cam.OptAddType(TemplatePartPath + "\" + "drill_dalbezo.prt")
            Catch ex As Exception
            End Try

            Try
                ufSess.Cam.OptAddType(TemplatePartPath + "\" + "BoundaryOpen.prt")
            Catch ex As Exception
            End Try
            Try
                ufSess.Cam.OptAddType(TemplatePartPath + "\" + "cam_metric_template.prt")
            Catch ex As Exception
            End Try

            ' Both module values are set at the start of each run, so nothing from the previous
            ' run remains in them.
            HzkDalbezoQiCaoToolDia = 0.0
            HzkDalbezoFloorSideWidth = Val(TextBoxSideWidth.Text)

            ' The five RdbThick radio buttons map to codes 0 to 4, in the order Mid, Min, Max,
            ' Inside, OutSide, for PrepareHzkData. The preset 0 also covers the case where none is
            ' checked.
            LocalUGHZK_ClearType = 0
            Select Case True
                Case RdbThick_Mid.Checked
                    LocalUGHZK_ClearType = 0
                Case RdbThick_Min.Checked
                    LocalUGHZK_ClearType = 1
                Case RdbThick_Max.Checked
                    LocalUGHZK_ClearType = 2
                Case RdbThick_Inside.Checked
                    LocalUGHZK_ClearType = 3
                Case RdbThick_OutSide.Checked
                    LocalUGHZK_ClearType = 4
            End Select

            SetTopFaceParamFileToGrip() '20171107
            SetBotFaceParamFileToGrip()
            ' The back top point is the bottom face point at face parameters (0.5, 0.5), mapped
            ' into WCS and lowered by the back stock. A face point at WCS Z -40 with stock 0.5
            ' gives Z -40.5. If this fails, the error is discarded and DalbezoTopPt_3D_Back keeps
            ' whatever it held before, which the back stages then use as their top plane.
            Try
                Call AskFacePt(CM_BotFaceObj.Tag, 0.5, 0.5, DalbezoTopPt_3D_Back, BotFaceRadius)
                Call MapACS_to_WCS(DalbezoTopPt_3D_Back)
                DalbezoTopPt_3D_Back(2) = DalbezoTopPt_3D_Back(2) - LocalbackFaceStock
            Catch ex As Exception
            End Try
            ' PrepareHzkData gets the clear type, depth, layer and Z options together with
            ' LocalHzkWidth, LocalHzkCenRad and LocalHzkTopArcTag. A False result ends the run
            ' before any operation is built.
            If PrepareHzkData(LocalUGHZK_ClearType, Val(TextBoxDepth.Text), RdbMidLayer.Checked, RdbRelative.Checked, Val(TextBoxRelative.Text), Val(TextBoxZvalue.Text), LocalHzkWidth, LocalHzkCenRad, LocalHzkTopArcTag) = False Then
                ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                Exit Sub
            End If
            ' The section curve made by the previous run is deleted under a visible undo mark,
            ' with interpart updates delayed, before a new one is built. A failed delete is
            ' ignored. The index and the curve reference are cleared either way, so the old object
            ' is not deleted again from here.
            Try
                If LocalSectionIndex >= 0 Then '20170113
                    TheSess.UpdateManager.InterpartDelay = True
                    Dim DeleteMark As NXOpen.Session.UndoMarkId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "删除上次横截面")
                    TheSess.UpdateManager.AddObjectsToDeleteList(CType(LocalSectionCurve, NXOpen.TaggedObject()))
                    TheSess.UpdateManager.DoUpdate(DeleteMark)
                End If
            Catch ex As Exception
            End Try
            LocalSectionIndex = -1
            LocalSectionCurve = Nothing
            CreateSectionCurve(LocalSectionCurve, LocalSectionIndex)

            ' The default, used when there are no DALBEZODrillArcObj arcs, treats every drill
            ' point arc as a push-out hole.
            ReDim DALBEZODrillPushOuteArcObj(DalbezoDrillPtArcNum)
            ReDim NewArcPtAry(2)
            ReDim CheckArcPtAry(2)
            IsArcPushOut = False
            DALBEZODrillPushOutArcNum = DalbezoDrillPtArcNum
            For i = 0 To DalbezoDrillPtArcNum
                DALBEZODrillPushOuteArcObj(i) = DalbezoDrillPtArcObj(i)
            Next
            ' This splits the drill point arcs into connecting holes and push-out holes. A
            ' point arc becomes a connecting hole when its centre lies within 0.01 of any
            ' DALBEZODrillArcObj centre. Both centres are taken in WCS with Z forced to 0, so only
            ' the XY position counts. For example, (10, 5, -3) against (10.005, 5, -20) is
            ' 0.005 apart, so it counts as connecting.
            If DALBEZODrillArcNum >= 0 Then
                ' Both counts start at -1, meaning empty. Both arrays get the full point count as
                ' their size, the most either list can need, since each point arc goes into
                ' exactly one of the two lists.
                DALBEZODrillPushOutArcNum = -1
                DalbezoDrillConnectArcNum = -1

                ReDim DALBEZODrillPushOuteArcObj(DalbezoDrillPtArcNum)
                ReDim DalbezoDrillConnectArcObj(DalbezoDrillPtArcNum)
                For i = 0 To DalbezoDrillPtArcNum
                    TheArcOut = Nothing
                    ' CType throws if an entry is not an Arc. The outer Catch then shows the
                    ' message, and no operation has been built at this point.
                    TheArcOut = CType(DalbezoDrillPtArcObj(i), NXOpen.Arc)
                    NewArcPtAry(0) = TheArcOut.CenterPoint.X
                    NewArcPtAry(1) = TheArcOut.CenterPoint.Y
                    NewArcPtAry(2) = TheArcOut.CenterPoint.Z
                    MapACS_to_WCS(NewArcPtAry)
                    NewArcPtAry(2) = 0.0
                    IsArcPushOut = True
                    ' The inner loop stops at the first match, so N point arcs against M drill
                    ' arcs take at most N × M distance checks, for example 12 × 4 = 48.
                    For k_nci = 0 To DALBEZODrillArcNum
                        TheArcCheck = Nothing
                        TheArcCheck = CType(DALBEZODrillArcObj(k_nci), NXOpen.Arc)
                        CheckArcPtAry(0) = TheArcCheck.CenterPoint.X
                        CheckArcPtAry(1) = TheArcCheck.CenterPoint.Y
                        CheckArcPtAry(2) = TheArcCheck.CenterPoint.Z
                        MapACS_to_WCS(CheckArcPtAry)
                        CheckArcPtAry(2) = 0.0
                        If DistOfTwoPt(NewArcPtAry, CheckArcPtAry) <= 0.01 Then
                            IsArcPushOut = False
                            Exit For
                        End If
                    Next
                    If IsArcPushOut Then
                        DALBEZODrillPushOutArcNum = DALBEZODrillPushOutArcNum + 1
                        DALBEZODrillPushOuteArcObj(DALBEZODrillPushOutArcNum) = DalbezoDrillPtArcObj(i)
                    Else
                        DalbezoDrillConnectArcNum = DalbezoDrillConnectArcNum + 1
                        DalbezoDrillConnectArcObj(DalbezoDrillConnectArcNum) = DalbezoDrillPtArcObj(i)
                    End If
                Next
                ' Each list is trimmed to its used length. A list that stays empty keeps its full
                ' size with unused Nothing slots, and its count of -1 keeps the later loops from
                ' reading it.
                If DALBEZODrillPushOutArcNum >= 0 Then
                    ReDim Preserve DALBEZODrillPushOuteArcObj(DALBEZODrillPushOutArcNum)
                End If
                If DalbezoDrillConnectArcNum >= 0 Then
                    ReDim Preserve DalbezoDrillConnectArcObj(DalbezoDrillConnectArcNum)
                End If
            End If

            ' TheProgGroup_RootSub starts as the user's parent group and is replaced only on the
            ' sub-program path below.
            TheProgGroup_RootSub = TheProgGroup_Root
            TheNewProGroup = Nothing
            OperTypeStr = ""
            CreateByCutterName = Rdb_CreateByCutterName.Checked
            ' A separate program group named after the base operation name is made only when
            ' the sub-program option is on and naming by cutter is off. LocalDalbezoNcGroup is
            ' assigned only on this path, and otherwise stays Nothing for this run. The
            ' bottom-hole groups go under TheProgGroup_RootSub.
            If LocalSubPrgOnce_BC And Not CreateByCutterName Then '根据选项按钮的情况确定是否需要创建新的
                TheNewProGroup = Nothing
                OperTypeStr = LocalBaseOperName
                ' The search starts at the program-order root rather than at the chosen parent, so
                ' a group with this name anywhere in the program tree counts as existing.
                Call SearchCamGroupByName(OperTypeStr, ThePrg_Root, TheNewProGroup) '目标程序组是否已经存在
                If TheNewProGroup Is Nothing Then
                    TheNewProGroup = CreateSubProgramGroup(TheWorkPart, TheProgGroup_Root, OperTypeStr)
                    ' If creating the sub-group returns Nothing, work falls back to the parent
                    ' group. LocalDalbezoNcGroup then receives the parent group itself, so the
                    ' Finally block writes its attributes onto the parent.
                    If TheNewProGroup Is Nothing Then
                        TheProgGroup_RootSub = TheProgGroup_Root
                    Else
                        TheProgGroup_RootSub = TheNewProGroup
                    End If
                Else
                    ' The overwrite question defaults to No. Yes deletes every current member of
                    ' the existing group and reuses the group. No ends the run before any
                    ' operation is created, although the section curve has already been rebuilt by
                    ' then.
                    If vbYes = MsgBox("活字块" + OperTypeStr + "已经存在，继续创建将覆盖原来的操作(多余的操作将删除)，是否继续进行？", vbYesNo + vbCritical + vbQuestion + vbDefaultButton2 + vbMsgBoxSetForeground, "发现同名活字块") Then
                        Dim MemberObjSetList() As NXObject = Nothing
                        Dim MemberObjNum As Integer
                        Dim MemberObjNumIndex As Integer
                        Dim TheError_MemberObjNum As System.Exception
                        ' GetMembers may give an empty array, in which case Length − 1 is -1 and
                        ' the delete loop is skipped. The Try guards only the Length read. If that
                        ' read throws, as it would for Nothing, the count also stays -1.
                        MemberObjSetList = TheNewProGroup.GetMembers()
                        MemberObjNum = -1
                        Try
                            MemberObjNum = MemberObjSetList.Length() - 1
                        Catch TheError_MemberObjNum
                            MemberObjNum = -1
                        End Try
                        If MemberObjNum >= 0 Then
                            For MemberObjNumIndex = 0 To MemberObjNum
                                ' Members are deleted one by one by tag. The navigator is
                                ' refreshed once after the loop rather than after each deletion.
                                ufSess.Obj.DeleteObject(MemberObjSetList(MemberObjNumIndex).Tag)
                            Next
                            Refresh_CAM_UiOnt()
                        End If

                        TheProgGroup_RootSub = TheNewProGroup
                    Else
                        ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                        Exit Sub
                    End If
                End If
                LocalDalbezoNcGroup = TheProgGroup_RootSub
            End If

            '初始化参数
            TheArctext_MillPlanner.EnageClampAngle = Val(TextBoxClampAngle.Text)
            ' EnageClampAngle, set just above from the form, is replaced in the roughing stage by
            ' a computed angle when Mill_K_Type_VerLevel is set.
            TheArctext_MillPlanner.EnageQiCaoClampAngle = Val(TextBoxQiCaoClampAngle.Text) '底槽铣刀开刀夹角
            TheArctext_MillPlanner.EnageFloorClampAngle = Val(TextBoxFloorClampAngle.Text) ' 底面铣刀开刀夹角
            TheArctext_MillPlanner.ArcEngCircleAngle = Val(TextBoxEnageRectArcAngle.Text) '切弧弧度
            TheArctext_MillPlanner.EnageIniHeigth = Val(TextBoxInitialEnageZValue.Text)  '初始位置的Z值 20180120

            TheArctext_MillPlanner.PreDrill_ID = CheckBoxPreDrill.Checked '预钻孔标识
            TheArctext_MillPlanner.PreDrillAutoPt = Rdb_PreDrillCen.Checked '自动钻孔点
            ' Each component of LocalPreDrillPt goes through Val, so non-numeric content reads as
            ' 0.
            TheArctext_MillPlanner.PreDrillPt_X = Val(LocalPreDrillPt(0)) '预钻孔点
            TheArctext_MillPlanner.PreDrillPt_Y = Val(LocalPreDrillPt(1)) '预钻孔点
            TheArctext_MillPlanner.PreDrillPt_Z = Val(LocalPreDrillPt(2)) '预钻孔点

            ' With the automatic point option, the manual pre-drill point read above is
            ' replaced by DalbezoMidPt_2D_Ini.
            If TheArctext_MillPlanner.PreDrillAutoPt Then
                TheArctext_MillPlanner.PreDrillPt_X = DalbezoMidPt_2D_Ini(0)
                TheArctext_MillPlanner.PreDrillPt_Y = DalbezoMidPt_2D_Ini(1)
                TheArctext_MillPlanner.PreDrillPt_Z = DalbezoMidPt_2D_Ini(2)
            End If

            TheArctext_MillPlanner.PreDrillDepthOffset = Val(TextBoxPreDrillDepthOffset.Text) '预钻孔，钻到板厚中截面Z深度以上多少的距离

            TheArctext_MillPlanner.ArcSpeedControl = CheckBoxArcSpeedControl.Checked '是否开启圆弧进给速度控制
            TheArctext_MillPlanner.ArcSpeedMinScale = Val(TextBoxArcMinScale.Text)
            TheArctext_MillPlanner.ArcSpeedMaxScale = Val(TextBoxArcMaxScale.Text)

            TheArctext_MillPlanner.CornerSpeedControl = CheckBoxConerSpeedControl.Checked
            TheArctext_MillPlanner.CornerSpeedOnlyOnSide = CheckBoxOnlyOnSideMill.Checked
            TheArctext_MillPlanner.CornerSpeedDist_ToolPer = Val(TextBoxToolDiaPer.Text)
            TheArctext_MillPlanner.CornerSpeedSlowTo = Val(TextBoxSpeedSlowToPer.Text)
            TheArctext_MillPlanner.CornerSpeedStepNum = Val(TextBoxStepNum.Text)
            ' The corner speed step count is at least 1, so a blank or zero box gives 1.
            If TheArctext_MillPlanner.CornerSpeedStepNum < 1 Then TheArctext_MillPlanner.CornerSpeedStepNum = 1
            TheArctext_MillPlanner.CornerSpeedMinAngle = Val(TextBoxMinAngle.Text)
            TheArctext_MillPlanner.CornerSpeedMaxAngle = Val(TextBoxMaxAngle.Text)
            ' The maximum corner angle is kept above the minimum and at most 179.5. A minimum of
            ' 30 with a maximum of 20 becomes 30.5. A minimum of 179.4 with a maximum of 10
            ' becomes 179.9 and is then cut to 179.5.
            If TheArctext_MillPlanner.CornerSpeedMaxAngle <= TheArctext_MillPlanner.CornerSpeedMinAngle Then
                TheArctext_MillPlanner.CornerSpeedMaxAngle = TheArctext_MillPlanner.CornerSpeedMinAngle + 0.5
            End If
            If TheArctext_MillPlanner.CornerSpeedMaxAngle > 179.5 Then
                TheArctext_MillPlanner.CornerSpeedMaxAngle = 179.5
            End If

            ' These DalbezoPlanClearnce axis values stand until a stage writes
            ' DalbezoPlanMillSplindleVect into the ToolAxis fields. The groove and floor stages
            ' set no axis, so they inherit the axis left by whichever stage ran before them.
            TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanClearnce.xVect  '刀具轴矢量X
            TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanClearnce.yVect  '刀具轴矢量Y
            TheArctext_MillPlanner.ToolAxis_zVect = DalbezoPlanClearnce.zVect  '刀具轴矢量Z

            ' The 0.01 tolerance also sets the allowed range in the bottom hole and counterbore
            ' diameter checks, which accept ±2 × InsideTol, that is ±0.02. Every stage that
            ' assigns InsideTol sets it to 0.01 again.
            TheArctext_MillPlanner.InsideTol = 0.01 'sorrceTool公差
            TheArctext_MillPlanner.OutTol = 0.01 '边界公差

            TheArctext_MillPlanner.MinClearnceDist_R = Val(TextBoxMillMinDist_R.Text) '铣刀侧面与壳体的最小距离 
            ' With Mill_K_Type_VerLevel set, MinClearnceDist_R is forced to 0 whatever was typed.
            If Mill_K_Type_VerLevel Then TheArctext_MillPlanner.MinClearnceDist_R = 0.0
            TheArctext_MillPlanner.MinClearnceDist_C = Val(TextBoxMillMinDist_C.Text) '铣刀侧面与零件的最小距离
            TheArctext_MillPlanner.MinClearnceDist_F1 = Val(TextBoxMillMinDist_F1.Text) '铣刀侧面与窝的最小距离 20171219
            TheArctext_MillPlanner.MinClearnceDist_F2 = Val(TextBoxMillMinDist_F2.Text) '铣刀底面与零件的最小距离

            TheArctext_MillPlanner.MinClearnceDistB_R = Val(TextBoxMillMinDistB_R.Text) '铣刀侧面与壳体的最小距离
            TheArctext_MillPlanner.MinClearnceDistB_C = Val(TextBoxMillMinDistB_C.Text) '铣刀侧面与零件的最小距离
            TheArctext_MillPlanner.MinClearnceDistB_F1 = Val(TextBoxMillMinDistB_F1.Text) '铣刀侧面与窝的最小距离 20171219
            TheArctext_MillPlanner.MinClearnceDistB_F2 = Val(TextBoxMillMinDistB_F2.Text) '铣刀底面与零件的最小距离

            ' The tool record is cleared before the stages, and each stage that runs fills its own
            ' slot, so the slots of unchecked stages stay Nothing. DrillTool_PreDRill is not
            ' cleared here and keeps any value from an earlier run until the pre-drill stage sets
            ' it.
            DalbezoUsersToolLib.DrillTool_Back = Nothing
            DalbezoUsersToolLib.DrillTool_Chmf = Nothing
            DalbezoUsersToolLib.DrillTool_Hole = Nothing
            DalbezoUsersToolLib.MillTool_C = Nothing
            DalbezoUsersToolLib.MillTool_F = Nothing
            DalbezoUsersToolLib.MillTool_BotFloor = Nothing
            DalbezoUsersToolLib.MillTool_QC = Nothing
            DalbezoUsersToolLib.MillTool_R = Nothing

            ' Every tool lookup below searches under this machine-tool root by the name in the
            ' stage's tool text box, and a miss ends the run.
            TheTool_Root = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool)

            TheArctext_MillPlanner.ArcEngToolDep = Val(TextBoxToolDiaPercen.Text) '开始螺旋进刀直径
            TheArctext_MillPlanner.ArcEngCircleDia = Val(TextBoxCircleDia.Text) '切弧直径
            TheArctext_MillPlanner.UseToolDiaPercentEngID = RdbToolDiaPercent.Checked '是否使用了刀具的百分比计算开始螺旋进刀直径

            TheArctext_MillPlanner.PartStock_F = Val(TextBoxPartStock_F.Text)

            '清空向导圆的曲线
            Try
                ' The guide point left by the previous pre-drill run is deleted. It is kept in
                ' DalbezoPreDrilArcObj(0), which is set again below.
                If DalbezoPreDrilArcObj(0) Is Nothing = False Then
                    ' A failed delete is ignored and leaves the old reference in the slot. The
                    ' pre-drill step below replaces the whole array anyway when it runs.
                    ufSess.Obj.DeleteObject(DalbezoPreDrilArcObj(0).Tag)
                    DalbezoPreDrilArcObj(0) = Nothing
                End If
            Catch ex As Exception
            End Try

            '设置刀补号
            TheArctext_MillPlanner.ToolCompAddressNum = Val(TextBoxToolCompAddressNum.Text)
            TheArctext_MillPlanner.ToolCompMinAngle = Val(TextBoxToolCompMinAngle.Text)
            TheArctext_MillPlanner.ToolCompMinDist = Val(TextBoxToolCompMinDist.Text)
            TheArctext_MillPlanner.ToolCompOutContactData = CheckBoxToolCompOutContactData.Checked
            TheArctext_MillPlanner.ToolCompOutPlan = CheckBoxToolCompOutPlan.Checked
            ' ToolCompPosition also selects the side finish operation type. Index 0 gives
            ' PLANAR_MILL, and any other value, including -1 when no item is selected, gives
            ' PLANAR_PROFILE.
            TheArctext_MillPlanner.ToolCompPosition = ComboBoxToolCompPosition.SelectedIndex
            TheArctext_MillPlanner.ToolCompSuppressIfMindist = CheckBoxToolCompSuppresIfMindist.Checked
            TheArctext_MillPlanner.ToolCompUnit = ComboBoxToolCompUnit.SelectedIndex

            TheArctext_MillPlanner.ToolLenChangeAddjustAddressNum = Val(TextBoxToolLenChangeAddressNum.Text)

            ' The pre-drill operation is created before every milling stage. The roughing stage
            ' rewrites its stock, depth, plane and axis fields when it runs. When roughing is off,
            ' the groove stage sees the floor stock set here.
            If CheckBoxPreDrill.Checked Then
                Dim PreDrilPo(2) As Double
                Dim PrePoTag As NXOpen.Tag = Nothing
                PreDrilPo(0) = TheArctext_MillPlanner.PreDrillPt_X
                PreDrilPo(1) = TheArctext_MillPlanner.PreDrillPt_Y
                PreDrilPo(2) = TheArctext_MillPlanner.PreDrillPt_Z
                ' The pre-drill point is created as a real point, so the next run can delete
                ' it through DalbezoPreDrilArcObj(0).
                ufSess.Curve.CreatePoint(PreDrilPo, PrePoTag)
                ReDim DalbezoPreDrilArcObj(0)
                DalbezoPreDrilArcObj(0) = NXObjectManager.Get(PrePoTag)
                ' PreDrill_ID is already True from the checkbox at this point. Later stages test
                ' it for the roughing drill size check and for the pre-drill reminder in each
                ' message.
                TheArctext_MillPlanner.PreDrill_ID = True
                ' MillMethType tells the builders which stage is being created: -1 for the
                ' pre-drill, 0 for CheckBox_R, 4 for CheckBox_QC, 1 for CheckBox_Clear, 2 for
                ' CheckBox_F, 3 for CheckBox_DM, 5 for CheckBox_Hole, 6 for CheckBox_Back, 7 for
                ' CheckBox_BackChf and 8 for CheckBox_BackChf2.
                TheArctext_MillPlanner.MillMethType = -1
                ' CutPattern is cast from a plain integer, and only 2 and 7 occur in this method.
                TheArctext_MillPlanner.CutPattern = CType(7, CutPatternBuilder.Types)
                TheArctext_MillPlanner.PartStock = Val(TextBoxPartStock_F.Text)
                TheArctext_MillPlanner.FloorStock = Val(TextBoxFloorStock_F.Text)
                TheArctext_MillPlanner.CommonDepth = Val(TextBoxCommonDepth_F.Text)
                TheArctext_MillPlanner.InsideTol = 0.01
                TheArctext_MillPlanner.OutTol = 0.01
                TheArctext_MillPlanner.ToolDiaPercentStepOver = Val(TextBoxStepOver_F.Text)
                ' For the pre-drill, the top and part planes both go through the front top point,
                ' and the floor plane goes through DalbezoMidPt_2D.
                TheArctext_MillPlanner.TopPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.TopPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.TopPlan_zPt = DalbezoTopPt_3D(2)
                TheArctext_MillPlanner.PartPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.PartPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.PartPlan_zPt = DalbezoTopPt_3D(2)
                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanMillSplindleVect(0)
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanMillSplindleVect(1)
                TheArctext_MillPlanner.ToolAxis_zVect = DalbezoPlanMillSplindleVect(2)
                TheArctext_MillPlanner.FloorPlan_xPt = DalbezoMidPt_2D(0)
                TheArctext_MillPlanner.FloorPlan_yPt = DalbezoMidPt_2D(1)
                TheArctext_MillPlanner.FloorPlan_zPt = DalbezoMidPt_2D(2)

                TheArctext_MillPlanner.DrillStep = Val(TextBoxStep.Text)
                TheArctext_MillPlanner.DrillRtrcto = Val(TextBoxBoxRtrcto.Text)
                TheArctext_MillPlanner.DrillDwell = Val(TextBoxDwell.Text)
                TheArctext_MillPlanner.SpindleSpeed = Val(TextBox_Spindle_DK.Text)
                TheArctext_MillPlanner.CutFeedrat = Val(TextBox_Feadrate_DK.Text)
                ' Dwell is zeroed when its checkbox is off, and BreakChip is 1 or 0 from its
                ' checkbox. The bottom hole and counterbore stages repeat this with their own
                ' controls.
                If CheckBoxDell.Checked = False Then TheArctext_MillPlanner.DrillDwell = 0
                If CheckBoxBreakChp.Checked Then
                    TheArctext_MillPlanner.BreakChip = 1
                Else
                    TheArctext_MillPlanner.BreakChip = 0
                End If

                '先建立预成孔程序
                TheNcGroup = Nothing
                OperTypeStr = TextBoxTool_PreDrill.Text
                Call SearchCamGroupByName(OperTypeStr, TheTool_Root, TheNcGroup) '获得程序组
                If TheNcGroup Is Nothing Then
                    Call MsgBox("没有找到预钻孔刀具，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    Exit Sub
                Else
                    DalbezoUsersToolLib.DrillTool_PreDRill = TheNcGroup
                End If
                ' The drill diameter stays in LocalToolDia_Hole for the roughing stage's
                ' comparison. Without a pre-drill it stays 0.0 and that comparison is not made.
                Call AskCutterToolDia(TheNcGroup, LocalToolDia_Hole)

                ' Like every milling and back operation, the pre-drill goes into
                ' TheProgGroup_Root, with the name suffix _Y and the tag argument "_PD".
                Call CreateDrillOperation(LocalBaseOperName + "_Y", TheProgGroup_Root, TheMethGroup, TheNcGroup, TheMcs_Front, TheArctext_MillPlanner, LocalSubPrgOnce_BC, "_PD")
            End If

            If CheckBox_R.Checked Then
                TheArctext_MillPlanner.MillMethType = 0
                TheArctext_MillPlanner.CutPattern = CType(2, CutPatternBuilder.Types)
                TheArctext_MillPlanner.PartStock = Val(TextBoxPartStock_R.Text)
                TheArctext_MillPlanner.FloorStock = Val(TextBoxFloorStock_R.Text)
                ' Depth per cut is typed when the combo shows index 0; otherwise it is derived
                ' from a level count. With TheDalbezoDelatDepthFromMidPt 2, TheNowDalbezoDepth 10,
                ' floor stock 0.2 and 4 levels, CommonDepth = (2 + 10 − 0.2) / 4 = 2.95. A count
                ' below 1, blank included, is raised to 1 and written back to the box.
                If ComboBox_R.SelectedIndex = 0 Then
                    TheArctext_MillPlanner.CommonDepth = Val(TextBoxCommonDepth_R.Text)
                Else
                    CutLevelNum = Val(TextBoxCommonNum_R.Text)
                    If CutLevelNum < 1.0 Then
                        CutLevelNum = 1.0
                        TextBoxCommonNum_R.Text = "1"
                    End If
                    TheArctext_MillPlanner.CommonDepth = (TheDalbezoDelatDepthFromMidPt + TheNowDalbezoDepth - Val(TextBoxFloorStock_R.Text)) / CutLevelNum
                End If
                TheArctext_MillPlanner.EnageHeigth = Val(TextBoxEnageHeight_R.Text)
                TheArctext_MillPlanner.RetractHeigth = Val(TextBoxRetractHeight_R.Text)
                TheArctext_MillPlanner.ToolDiaPercentStepOver = Val(TextBoxStepOver_R.Text)

                TheArctext_MillPlanner.TopPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.TopPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.TopPlan_zPt = DalbezoTopPt_3D(2)
                TheArctext_MillPlanner.PartPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.PartPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.PartPlan_zPt = DalbezoTopPt_3D(2)

                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanMillSplindleVect(0)
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanMillSplindleVect(1)
                TheArctext_MillPlanner.ToolAxis_zVect = DalbezoPlanMillSplindleVect(2)
                TheArctext_MillPlanner.FloorPlan_xPt = DalbezoMidPt_2D(0)
                TheArctext_MillPlanner.FloorPlan_yPt = DalbezoMidPt_2D(1)
                TheArctext_MillPlanner.FloorPlan_zPt = DalbezoMidPt_2D(2)

                TheArctext_MillPlanner.SpindleSpeed = Val(TextBox_Spindle_K.Text)
                TheArctext_MillPlanner.CutFeedrat = Val(TextBox_Feadrate_K.Text)

                TheNcGroup = Nothing
                OperTypeStr = TextBoxTool_R.Text
                Call SearchCamGroupByName(OperTypeStr, TheTool_Root, TheNcGroup) '获得程序组
                If TheNcGroup Is Nothing Then
                    Call MsgBox("没有找到粗加工刀具，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    Exit Sub
                Else
                    DalbezoUsersToolLib.MillTool_R = TheNcGroup
                End If
                ' A reported diameter of 0 or less skips the width check below, and ToolDiameter
                ' is then not updated.
                Call AskCutterToolDia(TheNcGroup, LocalCutterDia)

                If LocalCutterDia > 0 Then
                    TheArctext_MillPlanner.ToolDiameter = LocalCutterDia
                    ' The cutter plus the stock on both sides must fit in TheDalbezoWidth:
                    ' diameter 10 with stock 0.3 needs 10.6, so a width of 10.5 fails. Yes opens
                    ' the tool dialog and writes the chosen name into TextBoxTool_R. Either answer
                    ' ends the run, so the user starts again.
                    If LocalCutterDia + 2 * TheArctext_MillPlanner.PartStock > TheDalbezoWidth Then
                        If vbYes = MsgBox("开粗刀具直径过大！要创建合适的刀具吗？刀具创建后程序中断运行，请重新开始！", vbCritical + vbQuestion + vbMsgBoxSetForeground + vbYesNo, "警告") Then
                            MsgBox("详情： 刀具直径=" + (LocalCutterDia).ToString + "  单侧余量=" + TheArctext_MillPlanner.PartStock.ToString + "  活字块宽度=" + TheDalbezoWidth.ToString)
                            Dim TempCamTooldlgF3 As New FormSelectDalbezoMillTool
                            TempCamTooldlgF3.ShowDialog(Me)
                            TextBoxTool_R.Text = TempCamTooldlgF3.LocalToolName
                            ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                            Exit Sub
                        Else
                            ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                            MsgBox("详情： 刀具直径=" + (LocalCutterDia).ToString + "  单侧余量=" + TheArctext_MillPlanner.PartStock.ToString + "  活字块宽度=" + TheDalbezoWidth.ToString)
                            Exit Sub
                        End If

                    End If

                End If
                ' With pre-drill on, the drill must be at least 90% of the roughing cutter. A
                ' cutter of 10 needs a drill of 9 or more, so 8.5 prompts, and No, the default
                ' button, ends the run.
                If TheArctext_MillPlanner.PreDrill_ID Then
                    If LocalToolDia_Hole < 0.9 * LocalCutterDia Then
                        If vbNo = MsgBox("预钻孔钻头直径与开粗刀具比起来偏小，建议改用直径更大的钻头，最好和开粗刀具直径相等或略大！继续进行吗？", vbCritical + vbQuestion + vbMsgBoxSetForeground + vbYesNo + vbDefaultButton2, "错误提示") Then
                            ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                            Exit Sub
                        End If
                    End If
                End If

                ' With Mill_K_Type_VerLevel set, the engage angle is computed instead of typed.
                ' The layer count is the total depth divided by the depth per cut, converted to
                ' Integer with VB rounding to the nearest whole number (ties to even), and at
                ' least 2: 9 / 2.95 ≈ 3.05 gives 3.
                If Mill_K_Type_VerLevel Then
                    Dim TempMaxLayer As Integer
                    Dim TempMaxDist As Double
                    Dim TempMaxDist1 As Double
                    Dim TempMaxDist2 As Double
                    TempMaxLayer = Mill_K_Type_VerTotalDepth / TheArctext_MillPlanner.CommonDepth
                    If TempMaxLayer < 2 Then
                        TempMaxLayer = 2
                    End If
                    ' The first estimate is layers × (total perimeter −
                    ' LocalHzk_PerimeterCutLenScale × cutter diameter). It is replaced by layers ×
                    ' the shorter of the two perimeters offset by plus and minus half the cutter
                    ' diameter, whenever that shorter one, rounded to three decimals, is above 0.
                    TempMaxDist = TempMaxLayer * (TotleOutBoundaryLen - LocalHzk_PerimeterCutLenScale * LocalCutterDia)
                    TempMaxDist1 = GetHzkPerimeterByOffset(DalbezoPlanMillBoundCurveObj, DalbezoPlanMillBoundNum, 0.0254, 0.5, 0.5 * LocalCutterDia)
                    TempMaxDist2 = GetHzkPerimeterByOffset(DalbezoPlanMillBoundCurveObj, DalbezoPlanMillBoundNum, 0.0254, 0.5, -0.5 * LocalCutterDia)
                    If TempMaxDist1 > TempMaxDist2 Then
                        TempMaxDist1 = TempMaxDist2
                    End If
                    If Math.Round(TempMaxDist1, 3) > 0.0 Then
                        TempMaxDist = TempMaxLayer * TempMaxDist1
                    End If
                    ' The angle is atan(total depth / path length), converted to degrees by
                    ' RadianToDegree: a depth of 9 over a path of 300 gives about 1.72. The result
                    ' is written back to TextBoxClampAngle, so the box shows it after the run.
                    TheArctext_MillPlanner.EnageClampAngle = RadianToDegree * Math.Atan(Mill_K_Type_VerTotalDepth / TempMaxDist)
                    TextBoxClampAngle.Text = TheArctext_MillPlanner.EnageClampAngle.ToString
                End If

                ' Roughing, clearing and side finishing pass -1 here, while the groove and
                ' floor stages pass DalbezoPlanMillInsideCurveNum.
                CreatePlanOperation(LocalBaseOperName + TextBox_K_Tag.Text, TheProgGroup_Root, TheMethGroup, TheNcGroup, TheMcs_Front, TheArctext_MillPlanner, -1, LocalSubPrgOnce_BC, "PLANAR_MILL", "_R")
            End If

            ' The groove stage runs only when inside curves exist. With
            ' DalbezoPlanMillInsideCurveNum below 0, the checked box is passed over without a
            ' message.
            If CheckBox_QC.Checked Then

                If DalbezoPlanMillInsideCurveNum >= 0 Then
                    TheNcGroup = Nothing
                    OperTypeStr = TextBoxTool_QC.Text
                    Call SearchCamGroupByName(OperTypeStr, TheTool_Root, TheNcGroup) '获得程序组
                    If TheNcGroup Is Nothing Then
                        Call MsgBox("没有找到底面气槽刀具，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                        ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                        ' A missing tool ends the run here. The temporary message window is used
                        ' only when it is enabled and its thread has not started. With pre-drill
                        ' on, it gets this stage's text plus the pre-drill reminder, with offsets
                        ' at the form's left edge and bottom edge. With pre-drill off, only the
                        ' offsets are zeroed and no message is shown. The later failure blocks
                        ' follow this same pattern with their own texts.
                        CloseShowMessageDialog = False
                        If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                            Dim TempStr As String
                            If TheArctext_MillPlanner.PreDrill_ID Then
                                TheShowTempLocation = 0
                                TheShowTempLocationDelat_X = Me.Left
                                TheShowTempLocationDelat_Y = Me.Top + Me.Height
                                TempStr = vbCrLf + "底部排气槽程序没有创建！" + vbCrLf + vbCrLf
                                TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                                TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                                Me.Focus()
                                ShowTempMessage(TempStr)
                            Else
                                TheShowTempLocation = 0
                                TheShowTempLocationDelat_X = 0
                                TheShowTempLocationDelat_Y = 0
                            End If
                        End If
                        Exit Sub
                    Else
                        DalbezoUsersToolLib.MillTool_QC = TheNcGroup
                    End If
                    Call AskCutterToolDia(TheNcGroup, LocalCutterDia)

                    TheArctext_MillPlanner.ToolDiaPercentStepOver = Val(TextBoxStepOver_F2.Text)

                    ' The groove stage reuses the roughing engage and retract height boxes.
                    TheArctext_MillPlanner.EnageHeigth = Val(TextBoxEnageHeight_R.Text)
                    TheArctext_MillPlanner.RetractHeigth = Val(TextBoxRetractHeight_R.Text)

                    TheArctext_MillPlanner.MillMethType = 4
                    TheArctext_MillPlanner.CutPattern = CType(2, CutPatternBuilder.Types)

                    TheArctext_MillPlanner.TopPlan_xPt = DalbezoTopPt_3D(0)
                    TheArctext_MillPlanner.TopPlan_yPt = DalbezoTopPt_3D(1)
                    ' The top plane Z is the mid point Z plus the FloorStock left by the stage
                    ' before, read before FloorStock is zeroed below. A mid Z of -20 with a
                    ' roughing floor stock of 0.2 gives -19.8. With roughing off, the pre-drill
                    ' floor stock is used, or 0 when neither stage ran.
                    TheArctext_MillPlanner.TopPlan_zPt = DalbezoMidPt_2D(2) + TheArctext_MillPlanner.FloorStock

                    TheArctext_MillPlanner.PartPlan_xPt = DalbezoTopPt_3D(0)
                    TheArctext_MillPlanner.PartPlan_yPt = DalbezoTopPt_3D(1)
                    TheArctext_MillPlanner.PartPlan_zPt = DalbezoTopPt_3D(2)

                    TheArctext_MillPlanner.FloorPlan_xPt = DalbezoMidPt_2D(0)
                    TheArctext_MillPlanner.FloorPlan_yPt = DalbezoMidPt_2D(1)
                    ' The floor plane lies the groove depth below the mid point: a mid Z of -20
                    ' with a depth of 1.5 gives -21.5.
                    TheArctext_MillPlanner.FloorPlan_zPt = DalbezoMidPt_2D(2) - Val(TextBoxBottomGroveDepth.Text)

                    TheArctext_MillPlanner.PartStock = 0.0
                    TheArctext_MillPlanner.FloorStock = 0.0

                    TheArctext_MillPlanner.SpindleSpeed = Val(TextBox_Spindle_QC.Text)
                    TheArctext_MillPlanner.CutFeedrat = Val(TextBox_Feadrate_QC.Text)

                    If ComboBox_F2.SelectedIndex = 0 Then
                        TheArctext_MillPlanner.CommonDepth = Val(TextBoxCommonDepth_F2.Text)
                    Else
                        CutLevelNum = Val(TextBoxCommonNum_F2.Text)
                        If CutLevelNum < 1.0 Then
                            CutLevelNum = 1.0
                            TextBoxCommonNum_F2.Text = "1"
                        End If
                        ' The derived depth per cut is the groove depth less the F2 floor stock,
                        ' divided by the levels. A depth of 1.5, a stock of 0.1 and 2 levels give
                        ' 0.7.
                        TheArctext_MillPlanner.CommonDepth = (Val(TextBoxBottomGroveDepth.Text) - Val(TextBoxFloorStock_F2.Text)) / CutLevelNum

                    End If

                    CreatePlanOperation(LocalBaseOperName + TextBox_QC_Tag.Text, TheProgGroup_Root, TheMethGroup, TheNcGroup, TheMcs_Front, TheArctext_MillPlanner, DalbezoPlanMillInsideCurveNum, LocalSubPrgOnce_BC, "PLANAR_MILL", "_QC")
                End If
            End If

            '清根
            If CheckBox_Clear.Checked Then
                ' PrefTool is the roughing tool found in this run, or Nothing when roughing is
                ' off, because the tool record was cleared before the stages.
                TheArctext_MillPlanner.MillMethType = 1
                TheArctext_MillPlanner.PrefTool = DalbezoUsersToolLib.MillTool_R '左右侧都使用最大直径来清根
                TheArctext_MillPlanner.OverLapDist = Val(TextBoxExtend_C.Text)
                TheArctext_MillPlanner.CutPattern = CType(2, CutPatternBuilder.Types)
                TheArctext_MillPlanner.PartStock = Val(TextBoxPartStock_C.Text)
                TheArctext_MillPlanner.FloorStock = Val(TextBoxFloorStock_C.Text)
                TheArctext_MillPlanner.InsideTol = 0.01
                TheArctext_MillPlanner.OutTol = 0.01
                If ComboBox_C.SelectedIndex = 0 Then
                    TheArctext_MillPlanner.CommonDepth = Val(TextBoxCommonDepth_C.Text)
                Else
                    CutLevelNum = Val(TextBoxCommonNum_C.Text)
                    If CutLevelNum < 1.0 Then
                        CutLevelNum = 1.0
                        TextBoxCommonNum_C.Text = "1"
                    End If
                    ' Uses the same derived formula as roughing, with the clearing floor stock. An
                    ' offset of 2, a depth of 10, a stock of 0.1 and 3 levels give about 3.97.
                    TheArctext_MillPlanner.CommonDepth = (TheDalbezoDelatDepthFromMidPt + TheNowDalbezoDepth - Val(TextBoxFloorStock_C.Text)) / CutLevelNum
                End If

                TheArctext_MillPlanner.EnageHeigth = Val(TextBoxEnageHeight_C.Text)
                TheArctext_MillPlanner.RetractHeigth = Val(TextBoxRetractHeight_C.Text)
                TheArctext_MillPlanner.ToolDiaPercentStepOver = Val(TextBoxStepOver_C.Text)

                TheArctext_MillPlanner.TopPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.TopPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.TopPlan_zPt = DalbezoTopPt_3D(2)
                TheArctext_MillPlanner.PartPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.PartPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.PartPlan_zPt = DalbezoTopPt_3D(2)
                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanMillSplindleVect(0)
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanMillSplindleVect(1)
                TheArctext_MillPlanner.ToolAxis_zVect = DalbezoPlanMillSplindleVect(2)
                TheArctext_MillPlanner.FloorPlan_xPt = DalbezoMidPt_2D(0)
                TheArctext_MillPlanner.FloorPlan_yPt = DalbezoMidPt_2D(1)
                TheArctext_MillPlanner.FloorPlan_zPt = DalbezoMidPt_2D(2)
                TheArctext_MillPlanner.SpindleSpeed = Val(TextBox_Spindle_Q.Text)
                TheArctext_MillPlanner.CutFeedrat = Val(TextBox_Feadrate_Q.Text)

                TheNcGroup = Nothing
                OperTypeStr = TextBoxTool_Clear.Text
                Call SearchCamGroupByName(OperTypeStr, TheTool_Root, TheNcGroup) '获得程序组
                If TheNcGroup Is Nothing Then
                    Call MsgBox("没有找到清根加工刀具，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    Exit Sub
                Else
                    DalbezoUsersToolLib.MillTool_C = TheNcGroup
                End If
                Call AskCutterToolDia(TheNcGroup, LocalCutterDia)
                If LocalCutterDia > 0 Then
                    ' The cutter plus twice the stock must fit the smallest corner circle, 2 ×
                    ' TheDalbezoMinRadius. A radius of 3 gives 6, so diameter 5.6 with stock 0.3
                    ' (total 6.2) prompts. No is the default and ends the run, while Yes
                    ' continues. The side finish stage repeats this check.
                    If LocalCutterDia + 2 * TheArctext_MillPlanner.PartStock > 2 * TheDalbezoMinRadius Then
                        If vbNo = MsgBox("轮廓清根刀具直径过大！继续进行吗？", vbCritical + vbQuestion + vbMsgBoxSetForeground + vbYesNo + vbDefaultButton2, "错误提示") Then
                            ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                            MsgBox("详情： 刀具直径=" + (LocalCutterDia).ToString + "  单侧余量=" + TheArctext_MillPlanner.PartStock.ToString + "  活块拐角半径=" + TheDalbezoMinRadius.ToString)
                            Exit Sub
                        End If
                    End If
                End If
                CreatePlanOperation(LocalBaseOperName + TextBox_Q_Tag.Text, TheProgGroup_Root, TheMethGroup, TheNcGroup, TheMcs_Front, TheArctext_MillPlanner, -1, LocalSubPrgOnce_BC, "PLANAR_MILL", "_Q")
            End If

            ' When DalbezoMillProgIndexChange is set, the three GoTo jumps change the order of the
            ' next stages. The order becomes clearing, floor finish (F3_Loop), side finish
            ' (F2_Loop), then holes (F1_Loop). When it is not set, the stages fall through as
            ' clearing, side finish, floor finish, holes. Each jump target matters for the
            ' order, so check all three GoTo lines together before moving a block.
            If DalbezoMillProgIndexChange Then GoTo F3_Loop
' The side finish stock boxes _F are also read by the pre-drill, bottom hole and back stages, so
' changing them affects those operations too.
F2_Loop:
            If CheckBox_F.Checked Then
                TheArctext_MillPlanner.MillMethType = 2
                TheArctext_MillPlanner.CutPattern = CType(7, CutPatternBuilder.Types)
                ' OverLapLength is set only here and stays in the shared value for the stages
                ' after it.
                TheArctext_MillPlanner.OverLapLength = Val(TextBoxOverLapLen.Text)
                TheNcGroup = Nothing
                OperTypeStr = TextBoxTool_F.Text
                Call SearchCamGroupByName(OperTypeStr, TheTool_Root, TheNcGroup) '获得程序组
                If TheNcGroup Is Nothing Then
                    Call MsgBox("没有找到侧面精铣刀具，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    Exit Sub
                Else
                    DalbezoUsersToolLib.MillTool_F = TheNcGroup
                End If

                TheArctext_MillPlanner.PartStock = Val(TextBoxPartStock_F.Text)
                TheArctext_MillPlanner.FloorStock = Val(TextBoxFloorStock_F.Text)

                If ComboBox_F.SelectedIndex = 0 Then
                    TheArctext_MillPlanner.CommonDepth = Val(TextBoxCommonDepth_F.Text)
                Else
                    CutLevelNum = Val(TextBoxCommonNum_F.Text)
                    If CutLevelNum < 1.0 Then
                        CutLevelNum = 1.0
                        TextBoxCommonNum_F.Text = "1"
                    End If
                    ' The derived depth uses the _F floor stock with the same formula as roughing.
                    TheArctext_MillPlanner.CommonDepth = (TheDalbezoDelatDepthFromMidPt + TheNowDalbezoDepth - Val(TextBoxFloorStock_F.Text)) / CutLevelNum
                End If

                TheArctext_MillPlanner.EnageHeigth = Val(TextBoxEnageHeight_F1.Text)
                TheArctext_MillPlanner.RetractHeigth = Val(TextBoxRetractHeight_F1.Text)

                TheArctext_MillPlanner.InsideTol = 0.01
                TheArctext_MillPlanner.OutTol = 0.01
                TheArctext_MillPlanner.ToolDiaPercentStepOver = Val(TextBoxStepOver_F.Text)

                TheArctext_MillPlanner.TopPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.TopPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.TopPlan_zPt = DalbezoTopPt_3D(2)
                TheArctext_MillPlanner.PartPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.PartPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.PartPlan_zPt = DalbezoTopPt_3D(2)

                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanMillSplindleVect(0)
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanMillSplindleVect(1)
                TheArctext_MillPlanner.ToolAxis_zVect = DalbezoPlanMillSplindleVect(2)
                TheArctext_MillPlanner.FloorPlan_xPt = DalbezoMidPt_2D(0)
                TheArctext_MillPlanner.FloorPlan_yPt = DalbezoMidPt_2D(1)
                TheArctext_MillPlanner.FloorPlan_zPt = DalbezoMidPt_2D(2)
                TheArctext_MillPlanner.SpindleSpeed = Val(TextBox_Spindle_C.Text)
                TheArctext_MillPlanner.CutFeedrat = Val(TextBox_Feadrate_C.Text)
                Call AskCutterToolDia(TheNcGroup, LocalToolDia)
                If LocalToolDia > 0 Then
                    If LocalToolDia + 2 * TheArctext_MillPlanner.PartStock > 2 * TheDalbezoMinRadius Then
                        If vbNo = MsgBox("轮廓精铣刀具直径过大！继续进行吗？", vbCritical + vbQuestion + vbMsgBoxSetForeground + vbYesNo + vbDefaultButton2, "错误提示") Then
                            ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                            MsgBox("详情： 刀具直径=" + (LocalToolDia).ToString + "  单侧余量=" + TheArctext_MillPlanner.PartStock.ToString + "  活块拐角半径=" + TheDalbezoMinRadius.ToString)
                            Exit Sub
                        End If
                    End If
                End If
                If TheArctext_MillPlanner.ToolCompPosition = 0 Then
                    CreatePlanOperation(LocalBaseOperName + TextBox_C_Tag.Text, TheProgGroup_Root, TheMethGroup, TheNcGroup, TheMcs_Front, TheArctext_MillPlanner, -1, LocalSubPrgOnce_BC, "PLANAR_MILL", "_C")
                Else
                    CreatePlanOperation(LocalBaseOperName + TextBox_C_Tag.Text, TheProgGroup_Root, TheMethGroup, TheNcGroup, TheMcs_Front, TheArctext_MillPlanner, -1, LocalSubPrgOnce_BC, "PLANAR_PROFILE", "_C")
                End If

            End If
            ' In the changed order the floor stage has already run, so this jump goes straight to
            ' the holes rather than running it twice.
            If DalbezoMillProgIndexChange Then GoTo F1_Loop
F3_Loop:
            If CheckBox_DM.Checked Then

                TheNcGroup = Nothing
                OperTypeStr = TextBoxTool_MillFloor.Text
                Call SearchCamGroupByName(OperTypeStr, TheTool_Root, TheNcGroup) '获得程序组
                If TheNcGroup Is Nothing Then
                    Call MsgBox("没有找到底面精铣刀具，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "底面精铣程序没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Exit Sub
                Else
                    DalbezoUsersToolLib.MillTool_BotFloor = TheNcGroup
                End If

                ' When the roughing floor stock is smaller than the F2 stock, only a notice
                ' appears, and both values are still used as read.
                Dim LocalFloorStock_R As Double = Val(TextBoxFloorStock_R.Text)
                Dim LocalFloorStock_F2 As Double = Val(TextBoxFloorStock_F2.Text)

                If LocalFloorStock_R < LocalFloorStock_F2 Then
                    ShowTempMessage("精铣底面时，底面余量不能大于开粗时的底面余量。现以开粗余量为准")
                End If

                TheArctext_MillPlanner.PartStock = Val(TextBoxPartStock_F2.Text)
                TheArctext_MillPlanner.FloorStock = LocalFloorStock_F2
                TheArctext_MillPlanner.ToolDiaPercentStepOver = Val(TextBoxStepOver_F2.Text)
                TheArctext_MillPlanner.EnageHeigth = Val(TextBoxEnageHeight_F2.Text)
                TheArctext_MillPlanner.RetractHeigth = Val(TextBoxRetractHeight_F2.Text)

                TheArctext_MillPlanner.TopPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.TopPlan_yPt = DalbezoTopPt_3D(1)
                ' The top plane is mid Z plus the roughing floor stock, and the floor plane is mid
                ' Z plus the F2 stock. A derived depth divides the roughing floor stock by the
                ' levels. A mid Z of -20, roughing stock 0.3, F2 stock 0.05 and 2 levels give top
                ' -19.7, floor -19.95 and depth 0.15.
                TheArctext_MillPlanner.TopPlan_zPt = DalbezoMidPt_2D(2) + LocalFloorStock_R
                TheArctext_MillPlanner.PartPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.PartPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.PartPlan_zPt = DalbezoTopPt_3D(2)

                TheArctext_MillPlanner.FloorPlan_xPt = DalbezoMidPt_2D(0)
                TheArctext_MillPlanner.FloorPlan_yPt = DalbezoMidPt_2D(1)
                TheArctext_MillPlanner.FloorPlan_zPt = DalbezoMidPt_2D(2) + TheArctext_MillPlanner.FloorStock

                TheArctext_MillPlanner.MillMethType = 3
                TheArctext_MillPlanner.CutPattern = CType(2, CutPatternBuilder.Types)
                TheArctext_MillPlanner.SpindleSpeed = Val(TextBox_Spindle_D.Text)
                TheArctext_MillPlanner.CutFeedrat = Val(TextBox_Feadrate_D.Text)

                If ComboBox_F2.SelectedIndex = 0 Then
                    TheArctext_MillPlanner.CommonDepth = Val(TextBoxCommonDepth_F2.Text)
                Else
                    CutLevelNum = Val(TextBoxCommonNum_F2.Text)
                    If CutLevelNum < 1.0 Then
                        CutLevelNum = 1.0
                        TextBoxCommonNum_F2.Text = "1"
                    End If
                    TheArctext_MillPlanner.CommonDepth = Val(TextBoxFloorStock_R.Text) / CutLevelNum
                End If
                ' Unlike the groove stage, this stage passes the inside curve count without
                ' testing it first.
                CreatePlanOperation(LocalBaseOperName + TextBox_D_Tag.Text, TheProgGroup_Root, TheMethGroup, TheNcGroup, TheMcs_Front, TheArctext_MillPlanner, DalbezoPlanMillInsideCurveNum, LocalSubPrgOnce_BC, "PLANAR_MILL", "_D")
            End If
            If DalbezoMillProgIndexChange Then GoTo F2_Loop
F1_Loop:
            ' With no drill point arcs the run ends here. The bottom hole stage and all three back
            ' stages are skipped even when checked, and the final completion notice is not shown.
            If DalbezoDrillPtArcNum < 0 Then
                ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                CloseShowMessageDialog = False
                If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                    ShowTempMessage("正面程序创建完成，连接孔程序还没有创建！")
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "程序没有全部创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Me.Focus()
                End If
                Exit Sub
            End If

            '建立底部铣孔程序
            If CheckBox_Hole.Checked Then
                ' Bottom holes reuse the _F stock, depth and step-over boxes, and the same drill
                ' speed and feed boxes as the pre-drill.
                TheArctext_MillPlanner.MillMethType = 5
                TheArctext_MillPlanner.CutPattern = CType(7, CutPatternBuilder.Types)
                TheArctext_MillPlanner.PartStock = Val(TextBoxPartStock_F.Text)
                TheArctext_MillPlanner.FloorStock = Val(TextBoxFloorStock_F.Text)
                TheArctext_MillPlanner.CommonDepth = Val(TextBoxCommonDepth_F.Text)
                TheArctext_MillPlanner.InsideTol = 0.01
                TheArctext_MillPlanner.OutTol = 0.01
                TheArctext_MillPlanner.ToolDiaPercentStepOver = Val(TextBoxStepOver_F.Text)

                TheArctext_MillPlanner.TopPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.TopPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.TopPlan_zPt = DalbezoTopPt_3D(2)
                TheArctext_MillPlanner.PartPlan_xPt = DalbezoTopPt_3D(0)
                TheArctext_MillPlanner.PartPlan_yPt = DalbezoTopPt_3D(1)
                TheArctext_MillPlanner.PartPlan_zPt = DalbezoTopPt_3D(2)

                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanMillSplindleVect(0)
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanMillSplindleVect(1)
                TheArctext_MillPlanner.ToolAxis_zVect = DalbezoPlanMillSplindleVect(2)
                TheArctext_MillPlanner.FloorPlan_xPt = DalbezoMidPt_2D(0)
                TheArctext_MillPlanner.FloorPlan_yPt = DalbezoMidPt_2D(1)
                TheArctext_MillPlanner.FloorPlan_zPt = DalbezoMidPt_2D(2)
                TheArctext_MillPlanner.DrillStep = Val(TextBoxStep.Text)
                TheArctext_MillPlanner.DrillRtrcto = Val(TextBoxBoxRtrcto.Text)
                TheArctext_MillPlanner.DrillDwell = Val(TextBoxDwell.Text)
                If CheckBoxDell.Checked = False Then TheArctext_MillPlanner.DrillDwell = 0
                If CheckBoxBreakChp.Checked Then
                    TheArctext_MillPlanner.BreakChip = 1
                Else
                    TheArctext_MillPlanner.BreakChip = 0
                End If
                TheArctext_MillPlanner.SpindleSpeed = Val(TextBox_Spindle_DK.Text)
                TheArctext_MillPlanner.CutFeedrat = Val(TextBox_Feadrate_DK.Text)

                TheNcGroup = Nothing
                OperTypeStr = TextBoxTool_Hole.Text
                Call SearchCamGroupByName(OperTypeStr, TheTool_Root, TheNcGroup) '获得程序组
                If TheNcGroup Is Nothing Then
                    Call MsgBox("没有找到钻底孔刀具，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "活字槽钻底孔程序还没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Exit Sub
                Else
                    DalbezoUsersToolLib.DrillTool_Hole = TheNcGroup
                End If
                Call AskCutterToolDia(TheNcGroup, LocalCutterDia)
                ' The drill must match the hole diameter box within ±2 × InsideTol. A hole of 6.0
                ' accepts 5.98 to 6.02, so 6.03 prompts, and No ends the run.
                LocalToolDia = Val(TextBoxHoleDia.Text)
                If LocalCutterDia > 0 Then
                    If LocalCutterDia < LocalToolDia - 2 * TheArctext_MillPlanner.InsideTol Or LocalCutterDia > LocalToolDia + 2 * TheArctext_MillPlanner.InsideTol Then
                        If vbNo = MsgBox("底孔钻头直径不合适！继续进行吗？", vbCritical + vbQuestion + vbMsgBoxSetForeground + vbYesNo + vbDefaultButton2, "错误提示") Then
                            ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                            CloseShowMessageDialog = False
                            If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                                TheShowTempLocationDelat_X = 0
                                TheShowTempLocationDelat_Y = 0
                                Dim TempStr As String
                                If TheArctext_MillPlanner.PreDrill_ID Then
                                    TheShowTempLocation = 0
                                    TheShowTempLocationDelat_X = Me.Left
                                    TheShowTempLocationDelat_Y = Me.Top + Me.Height
                                    TempStr = vbCrLf + "后背沉孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                                    TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                                    TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                                    Me.Focus()
                                    ShowTempMessage(TempStr)
                                Else
                                    TheShowTempLocation = 0
                                    TheShowTempLocationDelat_X = 0
                                    TheShowTempLocationDelat_Y = 0
                                End If
                            End If
                            Exit Sub
                        End If
                    End If

                End If

                ' CreateDrillOperation is fed one hole at a time through DalbezoDrillPtArcObj(0).
                ' The full list and its count are copied aside first and put back after both
                ' loops, because the other stages read the complete list.
                DrillPtArcNumTemp = DalbezoDrillPtArcNum
                ReDim DrillPtArcObjTemp(DalbezoDrillPtArcNum)
                ' The check before this stage guarantees at least one point arc, so the copy holds
                ' at least one entry.
                For i = 0 To DrillPtArcNumTemp
                    DrillPtArcObjTemp(i) = DalbezoDrillPtArcObj(i)
                Next
                DalbezoDrillPtArcNum = 0
                ReDim DalbezoDrillPtArcObj(0)
                LocalPrgNewName_BC = LocalBaseOperName + TextBox_DK_Tag.Text

                ' When the matching checkbox is on, DrillDepthTypeOn_Connect_5 carries the typed
                ' depth; otherwise it is -1.0. The push-out list sets it again only when it has
                ' entries, and the back stages inherit whatever value was set last.
                If DalbezoDrillConnectArcNum >= 0 Then
                    If CheckBox_ConnectHoleChangeToPreDrill.Checked Then
                        TheArctext_MillPlanner.DrillDepthTypeOn_Connect_5 = Val(TextBoxBotConnectionHoleDepth.Text)
                    Else
                        TheArctext_MillPlanner.DrillDepthTypeOn_Connect_5 = -1.0
                    End If

                    LocalPrgNewName_BC = LocalBaseOperName + TextBox_DK_Tag.Text
                    ' Connecting and push-out holes each get their own sub-group under
                    ' TheProgGroup_RootSub, with operations numbered _0, _1 and so on.
                    LocalProgGroup_BC = CreateSubProgramGroup(TheWorkPart, TheProgGroup_RootSub, LocalPrgNewName_BC)
                    For i = 0 To DalbezoDrillConnectArcNum
                        DalbezoDrillPtArcObj(0) = DalbezoDrillConnectArcObj(i)
                        ' TempIndex follows the loop index, which restarts at 0 for each list.
                        ' Three connecting holes are named with _0, _1 and _2, and the push-out
                        ' holes count from _0 again under their own group.
                        TheArctext_MillPlanner.TempIndex = i
                        CreateDrillOperation(LocalPrgNewName_BC + "_" + i.ToString, LocalProgGroup_BC, TheMethGroup, TheNcGroup, TheMcs_Front, TheArctext_MillPlanner, LocalSubPrgOnce_BC, "_D")
                    Next
                End If

                If DALBEZODrillPushOutArcNum >= 0 Then
                    If CheckBox_PushOutHoleChangeToPreDrill.Checked Then
                        TheArctext_MillPlanner.DrillDepthTypeOn_Connect_5 = Val(TextBoxBotPushOutHoleDepth.Text)
                    Else
                        TheArctext_MillPlanner.DrillDepthTypeOn_Connect_5 = -1.0
                    End If

                    ' Push-out holes take their sub-group name from the DC tag box instead of the
                    ' DK tag box.
                    LocalPrgNewName_BC = LocalBaseOperName + TextBox_DC_Tag.Text
                    LocalProgGroup_BC = CreateSubProgramGroup(TheWorkPart, TheProgGroup_RootSub, LocalPrgNewName_BC)
                    For i = 0 To DALBEZODrillPushOutArcNum
                        DalbezoDrillPtArcObj(0) = DALBEZODrillPushOuteArcObj(i)
                        TheArctext_MillPlanner.TempIndex = i
                        CreateDrillOperation(LocalPrgNewName_BC + "_" + i.ToString, LocalProgGroup_BC, TheMethGroup, TheNcGroup, TheMcs_Front, TheArctext_MillPlanner, LocalSubPrgOnce_BC, "_D")
                    Next
                End If
                ' The full list is put back only after both loops finish normally. An exception in
                ' either loop goes straight to the Catch and skips this restore.
                DalbezoDrillPtArcNum = DrillPtArcNumTemp
                ReDim DalbezoDrillPtArcObj(DrillPtArcNumTemp)
                For i = 0 To DrillPtArcNumTemp
                    DalbezoDrillPtArcObj(i) = DrillPtArcObjTemp(i)
                Next
            End If

            ' The back stages run only when DALBEZODrillArcObj arcs exist.
            If CheckBox_Back.Checked AndAlso (DALBEZODrillArcNum >= 0) Then '20171107 铣背部沉头孔
                ' SearchCamGroup_NewByName also reports through McsGroupFound whether the back MCS
                ' exists, which decides whether one is created below.
                OperTypeStr = TextBoxMcs2.Text
                TheMCS = Nothing
                Dim McsGroupFound As Boolean = False
                Call SearchCamGroup_NewByName(OperTypeStr, TheMCS_Root, TheMCS, McsGroupFound)
                ' Stored before the back MCS is checked or created, so the click handler's
                ' comparison uses this value next time even if this stage later stops the run.
                LocalBottomStock = LocalbackFaceStock

                ' If no back MCS is found, one named DALBEZO_BACK_MCS is created. Its origin is at
                ' WCS X = Y = 0, with Z taken from the bottom face centre lowered by the back
                ' stock. Its X axis is WCS +X and its Y axis is WCS −Y, so it faces the back.
                ' The point is mapped to ACS as a point and the axes as vectors, and the text
                ' box is updated so the lookup below finds it.
                If McsGroupFound = False Then
                    Dim TempBackHolePt(2) As Double
                    Call AskFacePt(CM_BotFaceObj.Tag, 0.5, 0.5, TempBackHolePt)
                    Call MapACS_to_WCS(TempBackHolePt)
                    TempBackHolePt(2) = TempBackHolePt(2) - LocalbackFaceStock
                    Dim TempBackHoleXb(2) As Double
                    Dim TempBackHoleYb(2) As Double
                    Dim TempBackHoleZb(2) As Double
                    TempBackHoleZb(0) = 0.0 : TempBackHoleZb(1) = 0.0 : TempBackHoleZb(2) = TempBackHolePt(2)
                    TempBackHoleXb(0) = 1.0 : TempBackHoleXb(1) = 0.0 : TempBackHoleXb(2) = 0.0
                    TempBackHoleYb(0) = 0.0 : TempBackHoleYb(1) = -1.0 : TempBackHoleYb(2) = 0.0
                    MapWCS_to_ACS(TempBackHoleZb)
                    MapVectWCS_to_ACS(TempBackHoleXb)
                    MapVectWCS_to_ACS(TempBackHoleYb)
                    CreateMcsByVect("DALBEZO_BACK_MCS", TempBackHoleZb, TempBackHoleXb, TempBackHoleYb)
                    TextBoxMcs2.Text = "DALBEZO_BACK_MCS"

                End If
                OperTypeStr = TextBoxMcs2.Text
                TheMCS = Nothing
                ' The plain search runs again by the name now in TextBoxMcs2. It fetches either
                ' the group found before or the one just created. If nothing is found, the run
                ' ends with the message below.
                Call SearchCamGroupByName(OperTypeStr, TheMCS_Root, TheMCS) '获得程序组

                If TheMCS Is Nothing Then
                    Call MsgBox("没有找到背部加工几何体程序组，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "后背沉孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Exit Sub
                End If
                ' PrepareBackHzkData is given the back MCS and must succeed before any back
                ' operation is built. Each back stage calls it again with the MCS it finds.
                If PrepareBackHzkData(TheMCS) = False Then
                    MsgBox("后背沉孔程序没有生成！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "后背沉孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    Exit Sub
                End If
                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanClearnce.xVect  '刀具轴矢量X
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanClearnce.yVect   '刀具轴矢量Y
                TheArctext_MillPlanner.ToolAxis_zVect = DalbezoPlanClearnce.zVect  '刀具轴矢量Z
                TheArctext_MillPlanner.MillMethType = 6

                TheArctext_MillPlanner.CutPattern = CType(7, CutPatternBuilder.Types)
                TheArctext_MillPlanner.PartStock = Val(TextBoxPartStock_F.Text)
                TheArctext_MillPlanner.FloorStock = Val(TextBoxFloorStock_F.Text)
                TheArctext_MillPlanner.CommonDepth = Val(TextBoxCommonDepth_F.Text)
                TheArctext_MillPlanner.ToolDiaPercentStepOver = Val(TextBoxStepOver_F.Text)

                ' The back stages take their top plane from DalbezoTopPt_3D_Back, computed at the
                ' start of the run, and their floor from DalbezoFloorPtForBack. For the
                ' counterbore the floor is lowered by the hole depth box: a floor Z of -30 with a
                ' depth of 4 gives -34.
                TheArctext_MillPlanner.TopPlan_xPt = DalbezoTopPt_3D_Back(0)
                TheArctext_MillPlanner.TopPlan_yPt = DalbezoTopPt_3D_Back(1)
                TheArctext_MillPlanner.TopPlan_zPt = DalbezoTopPt_3D_Back(2)

                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanMillSplindleVect(0)
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanMillSplindleVect(1)
                ' Back operations use the spindle vector with its Z component negated, which
                ' flips the cutting direction to the back side. The ToolAxis values from
                ' DalbezoPlanClearnce set just above are replaced by these lines.
                TheArctext_MillPlanner.ToolAxis_zVect = -DalbezoPlanMillSplindleVect(2)
                TheArctext_MillPlanner.FloorPlan_xPt = DalbezoFloorPtForBack(0)
                TheArctext_MillPlanner.FloorPlan_yPt = DalbezoFloorPtForBack(1)
                TheArctext_MillPlanner.FloorPlan_zPt = DalbezoFloorPtForBack(2) - Val(TextBoxHoleDepth.Text)

                TheArctext_MillPlanner.DrillStep = Val(TextBoxBackStep.Text)
                TheArctext_MillPlanner.DrillRtrcto = Val(TextBoxBoxBackRtrcto.Text)
                TheArctext_MillPlanner.DrillDwell = Val(TextBoxBackDwell.Text)
                If CheckBoxBackDwell.Checked = False Then TheArctext_MillPlanner.DrillDwell = 0
                If CheckBoxBreakChpBack.Checked Then
                    TheArctext_MillPlanner.BreakChip = 1
                Else
                    TheArctext_MillPlanner.BreakChip = 0
                End If

                TheArctext_MillPlanner.SpindleSpeed = Val(TextBox_Spindle_CK.Text)
                TheArctext_MillPlanner.CutFeedrat = Val(TextBox_Feadrate_CK.Text)

                TheNcGroup = Nothing
                OperTypeStr = TextBoxTool_BackDrill.Text
                Call SearchCamGroupByName(OperTypeStr, TheTool_Root, TheNcGroup) '获得程序组
                If TheNcGroup Is Nothing Then
                    Call MsgBox("没有找到后背沉孔刀具，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "后背沉孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Exit Sub
                Else
                    DalbezoUsersToolLib.DrillTool_Back = TheNcGroup
                End If
                Call AskCutterToolDia(TheNcGroup, LocalCutterDia)

                ' The counterbore tool must match the sink diameter within ±0.02, so a sink of 8.0
                ' accepts 7.98 to 8.02.
                LocalToolDia = Val(TextBoxSinkDia.Text)
                If LocalCutterDia > 0 Then
                    If LocalCutterDia < LocalToolDia - 2 * TheArctext_MillPlanner.InsideTol Or LocalCutterDia > LocalToolDia + 2 * TheArctext_MillPlanner.InsideTol Then
                        If vbNo = MsgBox("后背沉孔刀具直径不合适！继续进行吗？", vbCritical + vbQuestion + vbMsgBoxSetForeground + vbYesNo + vbDefaultButton2, "错误提示") Then
                            ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                            CloseShowMessageDialog = False
                            If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                                TheShowTempLocationDelat_X = 0
                                TheShowTempLocationDelat_Y = 0
                                Dim TempStr As String
                                If TheArctext_MillPlanner.PreDrill_ID Then
                                    TheShowTempLocation = 0
                                    TheShowTempLocationDelat_X = Me.Left
                                    TheShowTempLocationDelat_Y = Me.Top + Me.Height
                                    TempStr = vbCrLf + "后背沉孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                                    TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                                    TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                                    Me.Focus()
                                    ShowTempMessage(TempStr)
                                Else
                                    TheShowTempLocation = 0
                                    TheShowTempLocationDelat_X = 0
                                    TheShowTempLocationDelat_Y = 0
                                End If
                            End If
                            Exit Sub
                        End If
                    End If
                End If

                ' The back operations use TheMCS, the back geometry group, in place of the front
                ' MCS.
                CreateDrillOperation(LocalBaseOperName + TextBox_CK_Tag.Text, TheProgGroup_Root, TheMethGroup, TheNcGroup, TheMCS, TheArctext_MillPlanner, LocalSubPrgOnce_BC, "_BD")
            End If

            ' The counterbore chamfer finds the back MCS by name only and creates none. It relies
            ' on a back MCS made by the counterbore stage or one that already exists.
            If CheckBox_BackChf.Checked AndAlso (DALBEZODrillArcNum >= 0) Then '20171115 格式化  20180229 鉆到中间截面
                TheMCS_Root = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.Geometry)

                OperTypeStr = TextBoxMcs2.Text
                TheMCS = Nothing
                Call SearchCamGroupByName(OperTypeStr, TheMCS_Root, TheMCS)
                If TheMCS Is Nothing Then
                    Call MsgBox("没有找到背部加工几何体程序组，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "后背孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Exit Sub
                End If
                If PrepareBackHzkData(TheMCS) = False Then
                    MsgBox("后背孔倒角程序没有生成！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "后背孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Exit Sub
                End If

                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanClearnce.xVect  '刀具轴矢量X
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanClearnce.yVect   '刀具轴矢量Y
                TheArctext_MillPlanner.ToolAxis_zVect = DalbezoPlanClearnce.zVect  '刀具轴矢量Z
                TheArctext_MillPlanner.MillMethType = 7

                TheArctext_MillPlanner.CutPattern = CType(7, CutPatternBuilder.Types)
                TheArctext_MillPlanner.PartStock = Val(TextBoxPartStock_F.Text)
                TheArctext_MillPlanner.FloorStock = Val(TextBoxFloorStock_F.Text)
                TheArctext_MillPlanner.CommonDepth = Val(TextBoxCommonDepth_F.Text)
                TheArctext_MillPlanner.InsideTol = 0.01
                TheArctext_MillPlanner.OutTol = 0.01
                TheArctext_MillPlanner.ToolDiaPercentStepOver = Val(TextBoxStepOver_F.Text)

                TheArctext_MillPlanner.TopPlan_xPt = DalbezoTopPt_3D_Back(0)
                TheArctext_MillPlanner.TopPlan_yPt = DalbezoTopPt_3D_Back(1)
                TheArctext_MillPlanner.TopPlan_zPt = DalbezoTopPt_3D_Back(2)
                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanMillSplindleVect(0)
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanMillSplindleVect(1)
                ' The chamfer floor uses DalbezoFloorPtForBack without the hole depth offset that
                ' the counterbore uses.
                TheArctext_MillPlanner.ToolAxis_zVect = -DalbezoPlanMillSplindleVect(2)
                TheArctext_MillPlanner.FloorPlan_xPt = DalbezoFloorPtForBack(0)
                TheArctext_MillPlanner.FloorPlan_yPt = DalbezoFloorPtForBack(1)
                TheArctext_MillPlanner.FloorPlan_zPt = DalbezoFloorPtForBack(2)
                TheArctext_MillPlanner.DrillStep = Val(TextBoxBackStep.Text)
                TheArctext_MillPlanner.DrillRtrcto = Val(TextBoxBoxBackRtrcto.Text)
                TheArctext_MillPlanner.DrillDwell = Val(TextBoxChfDwell.Text)
                If CheckBoxChfDwell.Checked = False Then TheArctext_MillPlanner.DrillDwell = 0
                ' BreakChip is set to 0 unconditionally in both chamfer stages, and both read
                ' their spindle speed from TextBox9.
                TheArctext_MillPlanner.BreakChip = 0

                TheArctext_MillPlanner.SpindleSpeed = Val(TextBox9.Text)
                TheArctext_MillPlanner.CutFeedrat = Val(TextBox_Feadrate_DJ.Text)

                TheNcGroup = Nothing
                OperTypeStr = TextBoxTool_Chf.Text
                Call SearchCamGroupByName(OperTypeStr, TheTool_Root, TheNcGroup)
                If TheNcGroup Is Nothing Then
                    Call MsgBox("没有找到后背孔倒角刀具，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "后背孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Exit Sub
                Else
                    DalbezoUsersToolLib.DrillTool_Chmf = TheNcGroup
                End If
                Call AskCutterToolDia(TheNcGroup, LocalCutterDia)
                LocalToolDia = Val(TextBoxSinkDia.Text)
                If LocalCutterDia > 0 Then
                    ' The chamfer tool must be at least 4 larger than the sink diameter. A sink of
                    ' 8 needs 12 or more, so 11.5 prompts.
                    If LocalCutterDia < LocalToolDia + 4 Then
                        If vbNo = MsgBox("后背沉孔倒角刀具直径过小！继续进行吗？", vbCritical + vbQuestion + vbMsgBoxSetForeground + vbYesNo + vbDefaultButton2, "错误提示") Then
                            ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                            CloseShowMessageDialog = False
                            If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                                TheShowTempLocationDelat_X = 0
                                TheShowTempLocationDelat_Y = 0
                                Dim TempStr As String
                                If TheArctext_MillPlanner.PreDrill_ID Then
                                    TheShowTempLocation = 0
                                    TheShowTempLocationDelat_X = Me.Left
                                    TheShowTempLocationDelat_Y = Me.Top + Me.Height
                                    TempStr = vbCrLf + "后背孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                                    TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                                    TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                                    Me.Focus()
                                    ShowTempMessage(TempStr)
                                Else
                                    TheShowTempLocation = 0
                                    TheShowTempLocationDelat_X = 0
                                    TheShowTempLocationDelat_Y = 0
                                End If
                            End If
                            Exit Sub
                        End If
                    End If
                End If

                CreateDrillOperation(LocalBaseOperName + TextBox_DJ_Tag.Text, TheProgGroup_Root, TheMethGroup, TheNcGroup, TheMCS, TheArctext_MillPlanner, LocalSubPrgOnce_BC, "_BCHF")
            End If
            ' This stage does not check DALBEZODrillArcNum, but it builds an operation only when
            ' push-out holes exist.
            If CheckBox_BackChf2.Checked Then
                ' The through-hole chamfer repeats the MCS lookup, the preparation and the tool
                ' lookup of the counterbore chamfer. Any of these can end the run, even when no
                ' push-out hole exists.
                TheMCS_Root = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.Geometry)
                OperTypeStr = TextBoxMcs2.Text
                TheMCS = Nothing
                Call SearchCamGroupByName(OperTypeStr, TheMCS_Root, TheMCS)
                If TheMCS Is Nothing Then
                    Call MsgBox("没有找到背部加工几何体程序组，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "后背孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Exit Sub
                End If
                If PrepareBackHzkData(TheMCS) = False Then
                    MsgBox("后背孔倒角程序没有生成！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "后背孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Exit Sub
                End If

                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanClearnce.xVect  '刀具轴矢量X
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanClearnce.yVect   '刀具轴矢量Y
                TheArctext_MillPlanner.ToolAxis_zVect = DalbezoPlanClearnce.zVect  '刀具轴矢量Z
                TheArctext_MillPlanner.MillMethType = 8

                TheArctext_MillPlanner.CutPattern = CType(7, CutPatternBuilder.Types)
                TheArctext_MillPlanner.PartStock = Val(TextBoxPartStock_F.Text)
                TheArctext_MillPlanner.FloorStock = Val(TextBoxFloorStock_F.Text)
                TheArctext_MillPlanner.CommonDepth = Val(TextBoxCommonDepth_F.Text)
                TheArctext_MillPlanner.InsideTol = 0.01
                TheArctext_MillPlanner.OutTol = 0.01
                TheArctext_MillPlanner.ToolDiaPercentStepOver = Val(TextBoxStepOver_F.Text)

                TheArctext_MillPlanner.TopPlan_xPt = DalbezoTopPt_3D_Back(0)
                TheArctext_MillPlanner.TopPlan_yPt = DalbezoTopPt_3D_Back(1)
                TheArctext_MillPlanner.TopPlan_zPt = DalbezoTopPt_3D_Back(2)
                TheArctext_MillPlanner.ToolAxis_xVect = DalbezoPlanMillSplindleVect(0)
                TheArctext_MillPlanner.ToolAxis_yVect = DalbezoPlanMillSplindleVect(1)
                TheArctext_MillPlanner.ToolAxis_zVect = -DalbezoPlanMillSplindleVect(2)
                TheArctext_MillPlanner.FloorPlan_xPt = DalbezoFloorPtForBack(0)
                TheArctext_MillPlanner.FloorPlan_yPt = DalbezoFloorPtForBack(1)
                TheArctext_MillPlanner.FloorPlan_zPt = DalbezoFloorPtForBack(2)
                TheArctext_MillPlanner.DrillStep = Val(TextBoxBackStep.Text)
                TheArctext_MillPlanner.DrillRtrcto = Val(TextBoxBoxBackRtrcto.Text)
                TheArctext_MillPlanner.DrillDwell = Val(TextBoxChfDwell.Text)
                If CheckBoxChfDwell.Checked = False Then TheArctext_MillPlanner.DrillDwell = 0
                TheArctext_MillPlanner.BreakChip = 0

                TheArctext_MillPlanner.SpindleSpeed = Val(TextBox9.Text)
                TheArctext_MillPlanner.CutFeedrat = Val(TextBox_Feadrate_DJ.Text)

                TheNcGroup = Nothing
                OperTypeStr = TextBoxTool_Chf.Text
                Call SearchCamGroupByName(OperTypeStr, TheTool_Root, TheNcGroup)
                If TheNcGroup Is Nothing Then
                    Call MsgBox("没有找到后背孔倒角刀具，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                    ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                    CloseShowMessageDialog = False
                    If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                        TheShowTempLocationDelat_X = 0
                        TheShowTempLocationDelat_Y = 0
                        Dim TempStr As String
                        If TheArctext_MillPlanner.PreDrill_ID Then
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = Me.Left
                            TheShowTempLocationDelat_Y = Me.Top + Me.Height
                            TempStr = vbCrLf + "后背孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                            TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                            TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                            Me.Focus()
                            ShowTempMessage(TempStr)
                        Else
                            TheShowTempLocation = 0
                            TheShowTempLocationDelat_X = 0
                            TheShowTempLocationDelat_Y = 0
                        End If
                    End If
                    Exit Sub
                Else
                    DalbezoUsersToolLib.DrillTool_Chmf = TheNcGroup
                End If

                ' The size check and the operation are made only when push-out holes exist.
                If DALBEZODrillPushOutArcNum >= 0 Then
                    Call AskCutterToolDia(TheNcGroup, LocalCutterDia)
                    LocalToolDia = Val(TextBoxHoleDia.Text)
                    If LocalCutterDia > 0 Then
                        ' The tool must be at least 2 larger than the hole diameter, so a hole of
                        ' 6 needs 8 or more.
                        If LocalCutterDia < LocalToolDia + 2 Then
                            If vbNo = MsgBox("后背通孔倒角刀具直径过小！继续进行吗？", vbCritical + vbQuestion + vbMsgBoxSetForeground + vbYesNo + vbDefaultButton2, "错误提示") Then
                                ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
                                CloseShowMessageDialog = False
                                If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                                    TheShowTempLocationDelat_X = 0
                                    TheShowTempLocationDelat_Y = 0
                                    Dim TempStr As String
                                    If TheArctext_MillPlanner.PreDrill_ID Then
                                        TheShowTempLocation = 0
                                        TheShowTempLocationDelat_X = Me.Left
                                        TheShowTempLocationDelat_Y = Me.Top + Me.Height
                                        TempStr = vbCrLf + "后背通孔倒角程序还没有创建！" + vbCrLf + vbCrLf
                                        TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                                        TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                                        Me.Focus()
                                        ShowTempMessage(TempStr)
                                    Else
                                        TheShowTempLocation = 0
                                        TheShowTempLocationDelat_X = 0
                                        TheShowTempLocationDelat_Y = 0
                                    End If
                                End If
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Named with TextBox_DJ_Tag2, so it stays apart from the counterbore chamfer
                    ' named with TextBox_DJ_Tag.
                    CreateDrillOperation(LocalBaseOperName + TextBox_DJ_Tag2.Text, TheProgGroup_Root, TheMethGroup, TheNcGroup, TheMCS, TheArctext_MillPlanner, LocalSubPrgOnce_BC, "_BCHF")
                End If
            End If

            ' Reached only when no stage ended the run early. With pre-drill on, the notice adds
            ' the reminder and sets offsets at the form's left and bottom edges. Without
            ' pre-drill, a short notice is shown with zero offsets.
            CloseShowMessageDialog = False
            If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
                TheShowTempLocationDelat_X = 0
                TheShowTempLocationDelat_Y = 0
                Dim TempStr As String
                If TheArctext_MillPlanner.PreDrill_ID Then
                    TheShowTempLocation = 0
                    TheShowTempLocationDelat_X = Me.Left
                    TheShowTempLocationDelat_Y = Me.Top + Me.Height
                    TempStr = vbCrLf + "所有程序均创建完成！" + vbCrLf + vbCrLf
                    TempStr = TempStr + "----------------------------------------------------------------" + vbCrLf
                    TempStr = TempStr + "重要警告： 预钻孔功能打开！ 不要漏掉预钻孔程序" + vbCrLf + vbCrLf
                Else
                    TheShowTempLocation = 0
                    TheShowTempLocationDelat_X = 0
                    TheShowTempLocationDelat_Y = 0
                    TempStr = "所有程序均创建完成！"
                End If
                Me.Focus()
                ShowTempMessage(TempStr)
            End If
        Catch ex As Exception
            ' Any exception shows its message and ends the run. Operations already created stay in
            ' the part, since nothing here undoes them.
            Call MsgBox(ex.Message, vbCritical + vbMsgBoxSetForeground, "错误提示")
        Finally
            ' The Finally block runs on every exit. It switches back to the first tab and
            ' refreshes the navigator before the attribute and display steps.
            TabControlGroupSetup.SelectedIndex = 0
            ufSess.UiOnt.Refresh()

            ' Attributes are written only when this run assigned LocalDalbezoNcGroup on the
            ' sub-program path, whether that group is new, reused or the fallback parent. The
            ' checkboxes are read again here, so they reflect their state at this moment.
            If LocalDalbezoNcGroup Is Nothing = False Then
                ' When sub-programs are named by the DALBEZO name, all string user attributes on
                ' the group are removed before SetDataFromGroupAttrib runs. The flag attribute
                ' below is then set again in every case.
                If CheckBoxCreateSubProgram.Checked And Rdb_CreateByDalbezoName.Checked Then
                    LocalDalbezoNcGroup.DeleteUserAttributes(NXObject.AttributeType.String, CType(1, NXOpen.Update.Option))
                    Call SetDataFromGroupAttrib(LocalDalbezoNcGroup)
                End If
                TheAttribInfo.Title = "SampleOwner_DALBEZO_Flag"
                TheAttribInfo.StringValue = "This is DALBEZO group flag"
                LocalDalbezoNcGroup.SetUserAttribute(TheAttribInfo, CType(1, NXOpen.Update.Option))
            End If

            ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
            ' The length data display is refreshed only when TheDalbezoLengthData1 holds a curve
            ' object.
            If TheDalbezoLengthData1.CurveObj Is Nothing = False Then
                SubShowDalbezoData(TheDalbezoLengthData1.CurveObj)
            End If
        End Try
    End Sub
End Class
