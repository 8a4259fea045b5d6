Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.Math

Partial Public Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

#Region "创建操作"

    ''' <summary>
    ''' Writes one string user attribute on the group and updates it at once. The shared
    ''' TheAttribInfo gets a new Title and StringValue on every call. The attribute titles written
    ''' here are what BtnDelete_Click later searches for.
    ''' </summary>
    Private Sub SetHzkGroupAttrib(ByVal ThisNcGroup As NCGroup, ByVal ThisTitle As String, ByVal ThisStrValue As String)
        TheAttribInfo.Title = ThisTitle
        TheAttribInfo.StringValue = ThisStrValue
        ThisNcGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
    End Sub

    ''' <summary>
    ''' 文本框内容是数字时取其值，否则(如"同上")取上一行的值。
    ''' </summary>
    Private Function ValOrSame(ByVal ThisBox As TextBox, ByVal SameBox As TextBox) As Double
        ' IsNumeric gates the fallback, so any non-numeric text such as "同上" takes the other box's
        ' value. For example, K2 feed "同上" with K1 feed "800" gives 800. If the other box is also
        ' non-numeric, Val returns 0.
        If IsNumeric(ThisBox.Text) Then Return Val(ThisBox.Text)
        Return Val(SameBox.Text)
    End Function

    ''' <summary>
    ''' Searches only the Machine Tool view for a group with this name. When nothing is found, it
    ''' shows an error box and returns Nothing, and every caller then gives up on its operation with
    ''' False.
    ''' </summary>
    Private Function FindHzkTool(ByVal ToolName As String) As NCGroup
        Dim ToolGroup As NCGroup = Nothing
        Call SearchCamGroupByName(ToolName, TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool), ToolGroup)
        If ToolGroup Is Nothing Then
            MsgBox("没有找到刀具" & ToolName & "，请重新指定！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
        End If
        Return ToolGroup
    End Function

    ''' <summary>
    ''' 按名称找加工坐标系，没有时在活字块底面中心创建：正面与WCS同向，背面X同向、Y与Z反向。
    ''' </summary>
    Private Function GetHzkMcs(ByVal McsName As String, ByVal IsBackSide As Boolean) As NCGroup
        ' The name is looked up under the Geometry view root, so an MCS that already exists is
        ' reused unchanged and its orientation is not checked.
        Dim GeomRoot As NCGroup = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.Geometry)
        Dim ThisMcs As NCGroup = Nothing
        Call SearchCamGroupByName(McsName, GeomRoot, ThisMcs)
        If ThisMcs IsNot Nothing Then Return ThisMcs
        ' The origin is built as a new array from LocalMillHzkPt_Bot, so the mapping calls below
        ' work on this copy and the shared bottom point keeps its WCS coordinates.
        Dim McsOri() As Double = {LocalMillHzkPt_Bot(0), LocalMillHzkPt_Bot(1), LocalMillHzkPt_Bot(2)}
        Dim McsX() As Double = {1.0, 0.0, 0.0}
        ' The back side flips only Y. With X = (1,0,0) and Y = (0,-1,0), the right-handed Z
        ' becomes (0,0,-1), which makes the tool approach from below the block.
        Dim McsY() As Double = {0.0, If(IsBackSide, -1.0, 1.0), 0.0}
        ' Origin and both axis vectors are converted from WCS to absolute coordinates before
        ' CreateMcsByVect, so they must be mapped first.
        MapWCS_to_ACS(McsOri)
        MapVectWCS_to_ACS(McsX)
        MapVectWCS_to_ACS(McsY)
        CreateMcsByVect(McsName, McsOri, McsX, McsY)
        ' The MCS is fetched again by name after creation, so a creation that leaves no group with
        ' this name returns Nothing to the caller.
        Call SearchCamGroupByName(McsName, GeomRoot, ThisMcs)
        Return ThisMcs
    End Function

    ''' <summary>
    ''' 创建一个固定轴轮廓铣工序(BoundaryOpen模板)，加工给定实体的侧面。IsKongDao为True时按铣空刀方式设置。
    ''' </summary>
    Private Function CreateHzkContourOper(ByVal OperName As String, ByVal ProgGroup As NCGroup, ByVal McsGroup As NCGroup, ByVal MthGroup As NCGroup, ByVal ToolName As String,
                                          ByVal ThisBody() As Body, ByVal ThisFace() As Face, ByVal DepthStep As Double, ByVal TopExtend As Double, ByVal BotExtend As Double,
                                          ByVal PartStock As Double, ByVal CutFeed As Double, ByVal SpindleRpm As Double, ByVal IsKongDao As Boolean,
                                          ByVal ThisCutParam As ModuleDALBEZO_Mill.CamCutParamStruct) As Boolean
        ' Null or empty geometry returns False before any tool lookup or operation is created, so
        ' an empty body set leaves no operation and shows no message.
        If ThisBody Is Nothing OrElse ThisFace Is Nothing OrElse ThisBody.Length = 0 OrElse ThisFace.Length = 0 Then Return False
        ' The order is tool lookup, then operation creation, then parameter setup, so a missing
        ' tool means no operation object is created at all.
        Dim ToolGroup As NCGroup = FindHzkTool(ToolName)
        If ToolGroup Is Nothing Then Return False
        Dim ThisOperation As NXOpen.CAM.Operation = CreateHzkMillOperation(OperName, ProgGroup, McsGroup, ToolGroup, MthGroup)
        If ThisOperation Is Nothing Then Return False
        ' Per-operation feed, speed, stock and depth step are written into this call's parameter
        ' value. The other common settings come from the caller's TheCutParam.
        ThisCutParam.SpindleSpeed = SpindleRpm
        ThisCutParam.CutFeedrat = CutFeed
        ThisCutParam.PartSideStock = PartStock
        ThisCutParam.SideStepValue = DepthStep
        ' 进刀点在安全距离处，安全平面在"安全平面距离"处，平面法向为WCS的Z向
        Dim EnagePt() As Double = {LocalMillHzkPt_Top(0), LocalMillHzkPt_Top(1), LocalMillHzkPt_Top(2) + Val(TextBoxDrillMinDist.Text)}
        ' LocalMillHzkPt_ClearPt must already be set by BtnCreateOperation_Click before this is
        ' called. For example, a top Z of 20 and a clearance of 10 give a clearance Z of 30, and a
        ' safe distance of 3 puts the engage point at Z 23.
        Dim ClearPt() As Double = {LocalMillHzkPt_ClearPt(0), LocalMillHzkPt_ClearPt(1), LocalMillHzkPt_ClearPt(2)}
        Dim ClearVect() As Double = {0.0, 0.0, 1.0}
        Try
            ' The IsKongDao flag chooses between the two setup routines. Both receive the same
            ' arguments, including the safe distance Val(TextBoxDrillMinDist.Text) as a separate
            ' value.
            If IsKongDao Then
                SetUpHzkMill_KongDao_Operation(ThisOperation, ThisBody, ThisFace, DepthStep, TopExtend, BotExtend, Val(TextBoxDrillMinDist.Text), EnagePt, ClearPt, ClearVect, PartStock, ThisCutParam)
            Else
                SetUpHzkMillOperation(ThisOperation, ThisBody, ThisFace, DepthStep, TopExtend, BotExtend, Val(TextBoxDrillMinDist.Text), EnagePt, ClearPt, ClearVect, PartStock, ThisCutParam)
            End If
        Catch ex As Exception
            ' A setup error is only reported. The operation created above stays in the group, and
            ' the function still returns True, so it is counted in the created list.
            MsgBox(OperName & "：" & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 在活字块底面(背面)钻孔类工序：0 钻孔、1 孔倒角、2 攻丝。刀具不存在时按孔径创建。
    ''' </summary>
    Private Function CreateHzkHoleOper(ByVal OperName As String, ByVal ProgGroup As NCGroup, ByVal McsGroup As NCGroup, ByVal MthGroup As NCGroup,
                                       ByVal ToolName As String, ByVal ToolDia As Double, ByVal HoleDepth As Double, ByVal ThisCutParam As ModuleDALBEZO_Mill.CamCutParamStruct) As Boolean
        ' A tool is requested on every call under the Machine Tool root. FindHzkTool below then
        ' fetches it by name, so the name string decides which tool the operation uses.
        Dim ToolRoot As NCGroup = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool)
        ' Only type 1 (chamfer) uses the chamfer tool builder. Types 0 and 2 both go through
        ' CreateDrillTool with the given diameter.
        If ThisCutParam.MillMethType = 1 Then
            CreateChamferTool(ToolName, ToolRoot, ToolDia, 0, 45, 75, 50, ThisCutParam.ChamferSize, 0, 2, 0, 0, 0)
        Else
            CreateDrillTool(ToolName, ToolRoot, ToolDia, 118, 75, 50, 0, 2, 0, 0, 0, 0)
        End If
        Dim ToolGroup As NCGroup = FindHzkTool(ToolName)
        If ToolGroup Is Nothing Then Return False
        ' 从背面向活字块内钻：刀轴为WCS的-Z，孔顶在活字块底面，孔底在其上方HoleDepth处
        ThisCutParam.ToolAxis_xVect = 0.0 : ThisCutParam.ToolAxis_yVect = 0.0 : ThisCutParam.ToolAxis_zVect = -1.0
        ' Top and floor share X and Y, so the hole runs along WCS Z. For example, a drill top at Z
        ' 0 with HoleDepth 10 gives a floor at Z 10, which with the -Z tool axis lies inside the
        ' block.
        ThisCutParam.TopPlan_xPt = LocalDrillHzkPt_Top(0)
        ThisCutParam.TopPlan_yPt = LocalDrillHzkPt_Top(1)
        ThisCutParam.TopPlan_zPt = LocalDrillHzkPt_Top(2)
        ThisCutParam.FloorPlan_xPt = LocalDrillHzkPt_Top(0)
        ThisCutParam.FloorPlan_yPt = LocalDrillHzkPt_Top(1)
        ThisCutParam.FloorPlan_zPt = LocalDrillHzkPt_Top(2) + HoleDepth
        ' LocalDrillHzkPt_ClearPt is set by the click handler to the drill top Z minus the
        ' clearance distance, which puts it on the tool side for a -Z axis.
        Dim ClearPt() As Double = {LocalDrillHzkPt_ClearPt(0), LocalDrillHzkPt_ClearPt(1), LocalDrillHzkPt_ClearPt(2)}
        ' The hole geometry comes from the shared selected arcs (LocalHzkHoleArcObj,
        ' LocalHzkHoleArcIndex), not from parameters, so every hole operation machines the same
        ' selected holes.
        Call CreateHzkDrillOperation(OperName, ProgGroup, MthGroup, ToolGroup, McsGroup, ThisCutParam, LocalHzkHoleArcObj, LocalHzkHoleArcIndex, ClearPt)
        Return True
    End Function

    ''' <summary>
    ''' 铣活字块底面(从背面)：平面铣，边界为活字块轮廓，从板料底面铣到活字块底面。
    ''' </summary>
    Private Function CreateHzkFloorOper(ByVal OperName As String, ByVal ProgGroup As NCGroup, ByVal McsGroup As NCGroup, ByVal MthGroup As NCGroup,
                                        ByVal ThisCutParam As ModuleDALBEZO_Mill.CamCutParamStruct) As Boolean
        ' The floor operation always uses the tool named in TextBoxTool_Top_R, not a tool name
        ' passed in by the caller.
        Dim ToolGroup As NCGroup = FindHzkTool(TextBoxTool_Top_R.Text)
        If ToolGroup Is Nothing Then Return False
        Dim ThisOperation As NXOpen.CAM.Operation
        Try
            ' The template type and subtype must already be registered by the OptAddType loop in
            ' the click handler. A failure here is reported and returns False, so no operation is
            ' counted.
            ThisOperation = TheWorkPart.CAMSetup.CAMOperationCollection.Create(ProgGroup, MthGroup, ToolGroup, McsGroup, "mill_planar_DALBEZO", "PLANAR_MILL", NXOpen.CAM.OperationCollection.UseDefaultName.False, OperName)
        Catch ex As Exception
            MsgBox(OperName & "：程序创建失败！" & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Return False
        End Try
        Dim BotZ As Double = LocalMillHzkPt_Bot(2)
        ' BlankBelow is the blank thickness left under the block bottom. For example, a blank of
        ' 30 with top Z 20 and bottom Z 0 gives 30 - 20 = 10. Max clamps a blank thinner than the
        ' block to 0.
        Dim BlankBelow As Double = Max(Val(TextBoxHzkBlankThick.Text) - (LocalMillHzkPt_Top(2) - BotZ), 0.0)
        ThisCutParam.MillMethType = 0
        ThisCutParam.EnageType = 0
        ThisCutParam.EnageClampAngle = 3.0
        ' MillMethType, EnageType and CutPattern are set to fixed values here, so the form
        ' settings do not affect them for this operation.
        ThisCutParam.CutPattern = CType(2, NXOpen.CAM.CutPatternBuilder.Types)
        ThisCutParam.PartStock = 0.0
        ThisCutParam.FloorStock = 0.0
        ' The layer depth is shared with the first rough operation (K1), while speed and feed come
        ' from the _D boxes.
        ThisCutParam.CommonDepth = Val(TextBoxLayerDepth_K1.Text)
        ThisCutParam.ToolDiaPercentStepOver = 50.0
        ThisCutParam.EnageHeigth = Val(TextBoxDrillMinDist.Text)
        ThisCutParam.RetractHeigth = Val(TextBoxDrillMinDist.Text)
        ThisCutParam.SpindleSpeed = Val(TextBoxSpindleRPM_D.Text)
        ThisCutParam.CutFeedrat = Val(TextBoxCutFeed_D.Text)
        ' The tool axis is WCS -Z because cutting runs from the back side. Continuing the example,
        ' the top and part planes are at Z 0 - 10 = -10 and the floor is at Z 0, so 10 mm is
        ' removed.
        ThisCutParam.ToolAxis_xVect = 0.0 : ThisCutParam.ToolAxis_yVect = 0.0 : ThisCutParam.ToolAxis_zVect = -1.0
        ThisCutParam.TopPlan_xPt = LocalMillHzkPt_Bot(0) : ThisCutParam.TopPlan_yPt = LocalMillHzkPt_Bot(1) : ThisCutParam.TopPlan_zPt = BotZ - BlankBelow
        ThisCutParam.PartPlan_xPt = ThisCutParam.TopPlan_xPt : ThisCutParam.PartPlan_yPt = ThisCutParam.TopPlan_yPt : ThisCutParam.PartPlan_zPt = ThisCutParam.TopPlan_zPt
        ThisCutParam.FloorPlan_xPt = LocalMillHzkPt_Bot(0) : ThisCutParam.FloorPlan_yPt = LocalMillHzkPt_Bot(1) : ThisCutParam.FloorPlan_zPt = BotZ
        ThisCutParam.ClearncePlan_xPt = LocalMillHzkPt_Bot(0)
        ThisCutParam.ClearncePlan_yPt = LocalMillHzkPt_Bot(1)
        ' The clearance plane sits below the blank bottom. With BlankBelow 10 and a clearance of
        ' 5, it is at Z -15.
        ThisCutParam.ClearncePlan_zPt = BotZ - BlankBelow - Val(TextBoxClearncePlan.Text)
        Try
            ' The boundary is the shared block outline (LocalHzkBoubdaryCurve up to
            ' LocalHzkBoundaryIndex). Boundary and tool axis must be set before the remaining
            ' parameters and tool path generation.
            SetDalbezoPlanMillOperationBoundaryAndToolAxis_OneBoundList(ThisOperation, ThisCutParam, LocalHzkBoubdaryCurve, LocalHzkBoundaryIndex, True, 0)
            SetHzkPlanMillOperation(ThisOperation, ThisCutParam)
            ' This operation generates its tool path here. Any error in boundary, setup or
            ' generation is only reported, and the function still returns True.
            TheWorkPart.CAMSetup.GenerateToolPath(New CAMObject() {ThisOperation})
        Catch ex As Exception
            MsgBox(OperName & "：" & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 为活字块创建实体(还没有时)和全部加工工序：开粗1、开粗2、铣空刀、铣导向、铣侧面、精光、铣底面，
    ''' 选择了连接孔时再创建钻底孔、孔倒角和攻丝(勾选时)。工序放在以活字块名称命名的程序组下，
    ''' 程序组和第一条轮廓曲线上记下调入所需的属性。
    ''' </summary>
    Private Sub BtnCreateOperation_Click(sender As Object, e As EventArgs) Handles BtnCreateOperation.Click
        ' The trimmed name is used both as the program group name and as the prefix of every
        ' operation name, e.g. "A1" plus "_K1" gives "A1_K1".
        Dim HzkName As String = TextBoxHzkName.Text.Trim
        If HzkName = "" Then
            MsgBox("活字块名称不能为空，请修改！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        ' The solid is created only when it is missing. The second check stops the whole run if
        ' creation still left no M1 body.
        If LocalBody_Hzk_M1 Is Nothing Then CreateSolidHzk()
        If LocalBody_Hzk_M1 Is Nothing Then Exit Sub

        ' The templates are registered from the metric template_part folder under UGII_BASE_DIR
        ' before any operation is created.
        Dim TemplatePath As String = Environment.GetEnvironmentVariable("UGII_BASE_DIR") + "\MACH\resource\template_part\metric"
        For Each TemplateName As String In New String() {"BoundaryOpen.prt", "mill_planar_DALBEZO.prt", "drill_dalbezo.prt"}
            Try
                ' A failure for one template is swallowed and the loop goes on. An operation that
                ' needs that template then fails inside its own error handling.
                ufSess.Cam.OptAddType(TemplatePath + "\" + TemplateName)
            Catch ex As Exception
            End Try
        Next

        Dim PrgRoot As NCGroup = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.ProgramOrder)
        Dim ParentGroup As NCGroup = Nothing
        ' The parent program group and the method group are each looked up by name across the
        ' whole view and created under the view root when missing.
        Call SearchCamGroupByName(TextBoxProg.Text, PrgRoot, ParentGroup)
        If ParentGroup Is Nothing Then ParentGroup = CreateSubProgramGroup(TheWorkPart, PrgRoot, TextBoxProg.Text)
        Dim MthRoot As NCGroup = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineMethod)
        Dim MthGroup As NCGroup = Nothing
        Call SearchCamGroupByName(TextBoxMth.Text, MthRoot, MthGroup)
        If MthGroup Is Nothing Then MthGroup = CreateSubMethGroup(TheWorkPart, MthRoot, TextBoxMth.Text)
        If ParentGroup Is Nothing OrElse MthGroup Is Nothing Then
            MsgBox("活字块父程序组或工艺组创建失败！", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        Dim HzkGroup As NCGroup = Nothing
        ' The block group is searched across the entire program view, not just under ParentGroup,
        ' so an existing group with this name is reused wherever it sits.
        Call SearchCamGroupByName(HzkName, PrgRoot, HzkGroup)
        If HzkGroup IsNot Nothing Then
            ' The default button is No, so pressing Enter cancels. Only an explicit Yes goes on to
            ' delete the old members.
            If vbYes <> MsgBox("活字块" + HzkName + "已经存在，继续创建将覆盖原来的操作(多余的操作将删除)，是否继续进行？", vbYesNo + vbCritical + vbQuestion + vbDefaultButton2 + vbMsgBoxSetForeground, "发现同名活字块") Then
                Exit Sub
            End If
            Dim OldMembers() As CAMObject = HzkGroup.GetMembers()
            If OldMembers IsNot Nothing Then
                For Each OldMember As CAMObject In OldMembers
                    ' Every member of the old group is deleted through UF before new operations
                    ' are added, so re-running replaces all of the block's previous operations.
                    ufSess.Obj.DeleteObject(OldMember.Tag)
                Next
            End If
            Call Refresh_CAM_UiOnt()
        Else
            HzkGroup = CreateSubProgramGroup(TheWorkPart, ParentGroup, HzkName)
        End If
        If HzkGroup Is Nothing Then
            MsgBox("活字块程序组" & HzkName & "创建失败！", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        ' The group is remembered for BtbRePositionOperation_Click, which uses it before falling
        ' back to a search by name.
        LocalHzkNcGroup = HzkGroup

        ' The front MCS serves all side-milling operations. The back MCS, with flipped Y and Z,
        ' serves the floor and hole operations.
        Dim FrontMcs As NCGroup = GetHzkMcs(TextBoxMcs.Text, False)
        Dim BackMcs As NCGroup = GetHzkMcs(TextBoxMcs2.Text, True)

        ' These settings are common to every operation. The helper functions overwrite feed,
        ' speed, stock, planes and axis on their own parameter value.
        Dim TheCutParam As ModuleDALBEZO_Mill.CamCutParamStruct
        TheCutParam.ProfileTolearnce = Val(TextBoxProfileTolearnce.Text)
        TheCutParam.UseToolDiaPercentEngID = RdbToolDiaPercent.Checked
        TheCutParam.ArcEngToolDep = Val(TextBoxToolDiaPercen.Text)
        TheCutParam.ArcEngCircleDia = Val(TextBoxCircleDia.Text)
        TheCutParam.ArcEngCircleAngle = Val(TextBoxCircleAngle.Text)
        TheCutParam.ToolLenChangeAddjustAddressNum = CInt(Val(TextBoxToolLenChangeAddressNum.Text))
        TheCutParam.ToolCompPosition = ComboBoxToolCompPosition.SelectedIndex
        TheCutParam.ToolCompUnit = ComboBoxToolCompUnit.SelectedIndex
        TheCutParam.ToolCompMinDist = Val(TextBoxToolCompMinDist.Text)
        TheCutParam.ToolCompMinAngle = Val(TextBoxToolCompMinAngle.Text)
        TheCutParam.ToolCompSuppressIfMindist = CheckBoxToolCompSuppresIfMindist.Checked
        TheCutParam.ToolCompOutPlan = CheckBoxToolCompOutPlan.Checked
        TheCutParam.ToolCompOutContactData = CheckBoxToolCompOutContactData.Checked
        TheCutParam.ToolCompAddressNum = CInt(Val(TextBoxToolCompAddressNum.Text))
        TheCutParam.OverLapLength = Val(TextBoxToolPathOverlapLen.Text)
        ' Inside and outside tolerances are fixed at 0.01 and cannot be changed from the form.
        TheCutParam.InsideTol = 0.01
        TheCutParam.OutTol = 0.01

        ' 安全平面：铣削在活字块顶面以上，钻孔在底面以下"安全平面距离"处(WCS)
        LocalMillHzkPt_ClearPt(0) = LocalMillHzkPt_Top(0)
        ' The clearance points must be set before any Create... call, because the contour and hole
        ' helpers read them.
        LocalMillHzkPt_ClearPt(1) = LocalMillHzkPt_Top(1)
        LocalMillHzkPt_ClearPt(2) = LocalMillHzkPt_Top(2) + Val(TextBoxClearncePlan.Text)
        LocalDrillHzkPt_ClearPt(0) = LocalDrillHzkPt_Top(0)
        LocalDrillHzkPt_ClearPt(1) = LocalDrillHzkPt_Top(1)
        ' Drill clearance is subtracted because the drill axis points along -Z. For example, a
        ' drill top at Z 0 with a clearance of 10 gives Z -10.
        LocalDrillHzkPt_ClearPt(2) = LocalDrillHzkPt_Top(2) - Val(TextBoxClearncePlan.Text)

        ' Only operations whose helper returned True are collected. The list feeds the summary
        ' message at the end.
        Dim CreatedOper As New List(Of String)
        Dim OperName As String

        OperName = HzkName & TextBox_K1_Tag.Text
        ' The first rough pass cuts body R2 with the side rough tool.
        If CreateHzkContourOper(OperName, HzkGroup, FrontMcs, MthGroup, TextBoxTool_Side_R.Text, LocalBody_Hzk_R2, LocalSideFace_Hzk_R2,
                                Val(TextBoxLayerDepth_K1.Text), Val(TextBoxTopExtend_K1.Text), Val(TextBoxBotExtend_K1.Text), Val(TextBoxStock_K1.Text),
                                Val(TextBoxCutFeed_K1.Text), Val(TextBoxSpindleRPM_K1.Text), False, TheCutParam) Then CreatedOper.Add(OperName)

        OperName = HzkName & TextBox_K2_Tag.Text
        ' Stock, feed and speed fall back to the K1 values when the K2 box holds non-numeric text.
        ' Layer depth and extends do not fall back.
        If CreateHzkContourOper(OperName, HzkGroup, FrontMcs, MthGroup, TextBoxTool_Side_R.Text, LocalBody_Hzk_K2, LocalSideFace_Hzk_K2,
                                Val(TextBoxLayerDepth_K2.Text), Val(TextBoxTopExtend_K2.Text), Val(TextBoxBotExtend_K2.Text), ValOrSame(TextBoxStock_K2, TextBoxStock_K1),
                                ValOrSame(TextBoxCutFeed_K2, TextBoxCutFeed_K1), ValOrSame(TextBoxSpindleRPM_K2, TextBoxSpindleRPM_K1), False, TheCutParam) Then CreatedOper.Add(OperName)

        ' 铣空刀与铣导向合并时，空刀按"每圈间距"一起铣出导向
        OperName = HzkName & TextBox_KD_Tag.Text
        ' When the relief and guide passes are merged (LocalClosedKongDaoID), the depth step comes
        ' from the merged-panel offset box. Otherwise it comes from the relief layer depth.
        If CreateHzkContourOper(OperName, HzkGroup, FrontMcs, MthGroup, TextBoxTool_KongDao.Text, LocalBody_Hzk_K1, LocalSideFace_Hzk_K1,
                                If(LocalClosedKongDaoID, Val(TextBox_OffsetKongDao.Text), Val(TextBoxLayerDepth_Offset.Text)), Val(TextBoxTopExtend_Offset.Text), Val(TextBoxBotExtend_Offset.Text),
                                Val(TextBoxStock_Offset.Text), Val(TextBoxCutFeed_Offset.Text), Val(TextBoxSpindleRPM_Offset.Text), True, TheCutParam) Then CreatedOper.Add(OperName)

        ' The separate guide-chamfer operation on body M2 is created only when the relief and
        ' guide passes are not merged.
        If Not LocalClosedKongDaoID Then
            OperName = HzkName & TextBox_DJ3_Tag.Text
            If CreateHzkContourOper(OperName, HzkGroup, FrontMcs, MthGroup, TextBoxTool_KongDao.Text, LocalBody_Hzk_M2, LocalSideFace_Hzk_M2,
                                    Val(TextBoxLayerDepth_Chmf.Text), Val(TextBoxTopExtend_Chmf.Text), Val(TextBoxBotExtend_Chmf.Text), Val(TextBoxStock_Chmf.Text),
                                    Val(TextBoxCutFeed_Chmf.Text), Val(TextBoxSpindleRPM_Chmf.Text), False, TheCutParam) Then CreatedOper.Add(OperName)
        End If

        Dim SideBody As New List(Of Body)
        Dim SideFace As New List(Of Face)
        ' Null body or face arrays are skipped, so the semi-finish pass covers whichever of M1 and
        ' R1 exist. If both are Nothing, the empty arrays make the helper return False.
        If LocalBody_Hzk_M1 IsNot Nothing Then SideBody.AddRange(LocalBody_Hzk_M1)
        If LocalBody_Hzk_R1 IsNot Nothing Then SideBody.AddRange(LocalBody_Hzk_R1)
        If LocalSideFace_Hzk_M1 IsNot Nothing Then SideFace.AddRange(LocalSideFace_Hzk_M1)
        If LocalSideFace_Hzk_R1 IsNot Nothing Then SideFace.AddRange(LocalSideFace_Hzk_R1)
        OperName = HzkName & TextBox_JX_Tag.Text
        If CreateHzkContourOper(OperName, HzkGroup, FrontMcs, MthGroup, TextBoxTool_MillHalfFinished.Text, SideBody.ToArray, SideFace.ToArray,
                                Val(TextBoxLayerDepth_F.Text), Val(TextBoxTopExtend_F.Text), Val(TextBoxBotExtend_F.Text), Val(TextBoxStock_F.Text),
                                Val(TextBoxCutFeed_F.Text), Val(TextBoxSpindleRPM_F.Text), False, TheCutParam) Then CreatedOper.Add(OperName)

        OperName = HzkName & TextBox_JG_Tag.Text
        ' The final finish pass uses the finish step-over as its depth step, but shares top and
        ' bottom extends with the semi-finish pass.
        If CreateHzkContourOper(OperName, HzkGroup, FrontMcs, MthGroup, TextBox_FinishedMill.Text, LocalBody_Hzk_M1, LocalSideFace_Hzk_M1,
                                Val(TextBoxStepOver_Finish.Text), Val(TextBoxTopExtend_F.Text), Val(TextBoxBotExtend_F.Text), Val(TextBoxStock_JG.Text),
                                Val(TextBoxCutFeed_Finish.Text), Val(TextBoxSpindleRPM_Finish.Text), False, TheCutParam) Then CreatedOper.Add(OperName)

        OperName = HzkName & TextBox_D_Tag.Text
        ' The floor operation takes the back MCS. Its tool, speed and feed are chosen inside
        ' CreateHzkFloorOper.
        If CreateHzkFloorOper(OperName, HzkGroup, BackMcs, MthGroup, TheCutParam) Then CreatedOper.Add(OperName)

        ' Hole operations run only when a hole arc was selected. The diameter comes from the first
        ' arc only, e.g. radius 3.4 gives Round(6.8, 3) = 6.8.
        If LocalHzkHoleArcIndex >= 0 AndAlso LocalHzkHoleArcObj IsNot Nothing Then
            Dim HoleDia As Double = Round(2 * LocalHzkHoleArcObj(0).Radius, 3)
            Dim HoleDepth As Double = Val(TextBoxHoleDesignDepth.Text)
            ' A maximum of 0 or less disables the clamp. Otherwise a design depth of 12 with a
            ' maximum of 10 is cut at 10, after a warning.
            If Val(TextBoxHoleDepth.Text) > 0.0 AndAlso HoleDepth > Val(TextBoxHoleDepth.Text) Then
                MsgBox("螺纹底孔设计深度" & TextBoxHoleDesignDepth.Text & "超过最大安全深度" & TextBoxHoleDepth.Text & "，按最大安全深度钻孔！", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "警告")
                HoleDepth = Val(TextBoxHoleDepth.Text)
            End If
            ' DrillCut starts from the common settings and is changed step by step, so the chamfer
            ' and tap operations keep any drill field they do not set again.
            Dim DrillCut As ModuleDALBEZO_Mill.CamCutParamStruct = TheCutParam
            DrillCut.BreakChip = If(CheckBoxBreakChp.Checked, 1, 0)
            DrillCut.DrillStep = Val(TextBoxStep.Text)
            DrillCut.DrillRtrcto = Val(TextBoxBoxRtrcto.Text)
            DrillCut.DrillDwell = If(CheckBoxDell.Checked, Val(TextBoxDwell.Text), 0.0)
            DrillCut.MinClearnceDist_Drill = Val(TextBoxDrillMinDist.Text)
            DrillCut.SpindleSpeed = Val(TextBoxSpindleRPM_ZK.Text)
            DrillCut.CutFeedrat = Val(TextBoxCutFeed_ZK.Text)
            DrillCut.TappingSpindleType = ComboBoxSpindleType.SelectedIndex

            DrillCut.MillMethType = 0
            OperName = HzkName & TextBox_ZK_Tag.Text
            ' The tool name is built from the diameter, e.g. "DRL6.8A118". CreateHzkHoleOper
            ' passes this name to the tool creation call and then finds the tool by it.
            If CreateHzkHoleOper(OperName, HzkGroup, BackMcs, MthGroup, "DRL" & HoleDia.ToString() & "A118", HoleDia, HoleDepth, DrillCut) Then CreatedOper.Add(OperName)

            DrillCut.MillMethType = 1
            DrillCut.ChamferSize = Val(TextBoxChmfSize.Text)
            ' For example, hole 6.8 with chamfer 0.5 gives ChamferDia 7.8. The tool diameter
            ' ChfDia is 2 mm larger, 9.8, giving the name "CHF9.8C0.5B45".
            DrillCut.ChamferDia = HoleDia + 2 * DrillCut.ChamferSize
            DrillCut.DrillDwell = If(CheckBoxChmfDwell.Checked, Val(TextBoxChmfDwell.Text), 0.0)
            Dim ChfDia As Double = DrillCut.ChamferDia + 2.0
            OperName = HzkName & TextBox_DJ1_Tag.Text
            ' The chamfer operation's hole depth is the chamfer size itself, so the tool goes down
            ' only as far as the chamfer.
            If CreateHzkHoleOper(OperName, HzkGroup, BackMcs, MthGroup, "CHF" & ChfDia.ToString() & "C" & DrillCut.ChamferSize.ToString() & "B45", ChfDia, DrillCut.ChamferSize, DrillCut) Then CreatedOper.Add(OperName)

            If CheckBoxThreadTap.Checked Then
                ' Tapping uses the thread name box value as the tool diameter and the thread depth
                ' box as the depth, not the drilled hole's depth.
                DrillCut.MillMethType = 2
                DrillCut.TappingOpenID = True
                DrillCut.TappingDelayID = CheckBoxTapDelay.Checked
                DrillCut.TappingDelayTime = Val(TextBoxTapDelay.Text)
                DrillCut.TappingPitchLen = Val(TextBoxTapPitch.Text)
                DrillCut.DrillDwell = If(CheckBoxTapDelay.Checked, Val(TextBoxTapDelay.Text), 0.0)
                DrillCut.SpindleSpeed = Val(TextBoxTapSpindleSpeed.Text)
                DrillCut.CutFeedrat = Val(TextBoxTapCutSpeed.Text)
                OperName = HzkName & TextBox_GS_Tag.Text
                ' The tap tool name joins the raw box texts, e.g. "8" and "1.25" give
                ' "TAP_M8X1.25".
                If CreateHzkHoleOper(OperName, HzkGroup, BackMcs, MthGroup, "TAP_M" & TextBoxThreadName.Text & "X" & TextBoxTapPitch.Text, Val(TextBoxThreadName.Text), Val(TextBoxThreadDepth.Text), DrillCut) Then CreatedOper.Add(OperName)
            End If
        End If

        ' 调入所需的数据：程序组上记选择对象，第一条轮廓曲线上记窗体参数
        Try
            ' This attribute title is also the marker that BtnDelete_Click uses to find block
            ' groups, so every group created here can be removed by that button.
            SetHzkGroupAttrib(HzkGroup, "LocalHzkBoundaryIndex", LocalHzkBoundaryIndex.ToString)
            ' Curves 0 through the stored index are written, so the index must match the array
            ' bounds. LocalHzkBoubdaryCurve(0) must exist for the call after the loops.
            For i As Integer = 0 To LocalHzkBoundaryIndex
                WriteOneHandleStringInfo_To_NXObject(HzkGroup, LocalHzkBoubdaryCurve(i).Tag, "LocalHzkBoubdaryCurve_" & i.ToString)
            Next
            ' A missing arc array is stored as -1, and the loop bound then becomes -1 so the loop
            ' body never runs.
            SetHzkGroupAttrib(HzkGroup, "LocalHzkHoleArcIndex", If(LocalHzkHoleArcObj Is Nothing, -1, LocalHzkHoleArcIndex).ToString)
            For i As Integer = 0 To If(LocalHzkHoleArcObj Is Nothing, -1, LocalHzkHoleArcIndex)
                WriteOneHandleStringInfo_To_NXObject(HzkGroup, LocalHzkHoleArcObj(i).Tag, "LocalHzkHoleArcObj_" & i.ToString)
            Next
            ' Vent-slot curves follow the same -1 rule. BtnSelectQiCao_Click sets the index to -1
            ' and the array to Nothing together.
            SetHzkGroupAttrib(HzkGroup, "LocalHzkQiCaoIndex", If(LocalHzkQiCaoCurve Is Nothing, -1, LocalHzkQiCaoIndex).ToString)
            For i As Integer = 0 To If(LocalHzkQiCaoCurve Is Nothing, -1, LocalHzkQiCaoIndex)
                WriteOneHandleStringInfo_To_NXObject(HzkGroup, LocalHzkQiCaoCurve(i).Tag, "LocalHzkQiCaoCurve_" & i.ToString)
            Next
            If LocalHzkLineForWidth IsNot Nothing Then WriteOneHandleStringInfo_To_NXObject(HzkGroup, LocalHzkLineForWidth.Tag, "LocalHzkLineForWidth")
            ' The form's parameters are written onto the first outline curve. Any failure in this
            ' block is reported, but the operations already created stay.
            SetCamAttribOnFormToHzkBoundary(LocalHzkBoubdaryCurve(0))
        Catch ex As Exception
            MsgBox("活字块参数保存失败！" & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "提示")
        End Try

        ' Transformation by coordinate system runs after all operations and attributes exist, so
        ' it applies to the finished group.
        If CheckBoxTransFormByCsys.Checked Then TransformNcGroup(HzkGroup)
        Call Refresh_CAM_UiOnt()

        CloseShowMessageDialog = False
        ' The summary appears only when temporary messages are enabled and no message thread is
        ' running yet. It lists the names in the order they were created.
        If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False Then
            TheShowTempLocationDelat_X = 0
            TheShowTempLocationDelat_Y = 0
            ShowTempMessage("活字块" & HzkName & "创建了" & CreatedOper.Count.ToString & "个程序：" & String.Join("，", CreatedOper))
            Me.Focus()
        End If
    End Sub

    Private Sub BtbRePositionOperation_Click(sender As Object, e As EventArgs) Handles BtbRePositionOperation.Click
        ' The group remembered from the last creation is used first. BtnDelete_Click resets it to
        ' Nothing so a deleted group is not reused.
        Dim HzkGroup As NCGroup = LocalHzkNcGroup
        If HzkGroup Is Nothing Then
            ' The fallback searches the whole program view by the raw name text, without trimming.
            Call SearchCamGroupByName(TextBoxHzkName.Text, TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.ProgramOrder), HzkGroup)
        End If
        If HzkGroup Is Nothing Then
            MsgBox("请选择活字块程序组。", vbExclamation + vbMsgBoxSetForeground, "提示")
            Exit Sub
        End If
        TransformNcGroup(HzkGroup)
        Call Refresh_CAM_UiOnt()
    End Sub

#End Region

#Region "窗体按钮"

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Both Exit and Back only close the form.
        Me.Close()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub

    Private Sub BtnOpen_Click(sender As Object, e As EventArgs) Handles BtnOpen.Click
        ' The .ini file is read only when the user confirms the dialog. The dialog starts at the
        ' remembered path and file name.
        OpenFileDialog.Filter = "活字块配置文件(*.ini)|*.ini|所有文件(*.*)|*.*"
        OpenFileDialog.InitialDirectory = LocalIniFilePath
        OpenFileDialog.FileName = LocalIniFileName
        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            ReadHzkConfigFile(OpenFileDialog.FileName)
        End If
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SaveFileDialog.Filter = "活字块配置文件(*.ini)|*.ini|所有文件(*.*)|*.*"
        ' DefaultExt adds ".ini" when the user types a name without an extension.
        SaveFileDialog.DefaultExt = ".ini"
        SaveFileDialog.InitialDirectory = LocalIniFilePath
        SaveFileDialog.FileName = LocalIniFileName
        If SaveFileDialog.ShowDialog(Me) = DialogResult.OK Then
            SaveHzkConfigFile(SaveFileDialog.FileName)
        End If
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If vbYes <> MsgBox("删除所有自动创建的活字块程序吗？", vbYesNo + vbQuestion + vbDefaultButton2 + vbMsgBoxSetForeground, "删除活字块程序") Then Exit Sub
        ' Deletes every group in the program view that carries the LocalHzkBoundaryIndex
        ' attribute, which is every block group written by BtnCreateOperation_Click.
        Call SearchCamGroupAndDeleteByAttribute("LocalHzkBoundaryIndex", TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.ProgramOrder))
        LocalHzkNcGroup = Nothing
        Call Refresh_CAM_UiOnt()
    End Sub

    Private Sub BtnCleanCut_Click(sender As Object, e As EventArgs) Handles BtnCleanCut.Click
        ' Acts on the Machine Tool view only, passing its root tag, and then refreshes the
        ' navigator.
        Call CleanEmptyCamGroup(TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool).Tag)
        Call Refresh_CAM_UiOnt()
    End Sub

#End Region

#Region "选择"

    Private Sub EdbSelectWidthLine_Click(sender As Object, e As EventArgs) Handles EdbSelectWidthLine.Click
        Dim ThisLine As TaggedObject = Nothing
        ' The form is disabled and hidden while NX selection runs, and the Finally block always
        ' restores it, even after an error.
        Me.Enabled = False
        Me.Visible = False
        Try
            ' Cancel or an empty pick clears the stored width line. An exception is swallowed and
            ' leaves the previous value unchanged.
            If SelectSingleCurve("选择活字块宽度线段", ThisLine) AndAlso ThisLine IsNot Nothing Then
                LocalHzkLineForWidth = CType(ThisLine, Curve)
            Else
                LocalHzkLineForWidth = Nothing
            End If
        Catch ex As Exception
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.Focus()
        End Try
        ' Runs after the form is restored, so the control colors reflect the new selection state.
        SetContorlFaceColor()
    End Sub

    Private Sub BtnSelectQiCao_Click(sender As Object, e As EventArgs) Handles BtnSelectQiCao.Click
        ' Six mask entries (indexes 0 to 5) limit the pick to lines, circles, splines and conics
        ' of the listed subtypes.
        Dim CurveMask(5) As NXOpen.Selection.MaskTriple
        CurveMask(0).Type = NXOpen.UF.UFConstants.UF_line_type : CurveMask(0).Subtype = 0
        CurveMask(1).Type = NXOpen.UF.UFConstants.UF_circle_type : CurveMask(1).Subtype = 2
        CurveMask(2).Type = NXOpen.UF.UFConstants.UF_spline_type : CurveMask(2).Subtype = 0
        CurveMask(3).Type = NXOpen.UF.UFConstants.UF_conic_type : CurveMask(3).Subtype = 3
        CurveMask(4).Type = NXOpen.UF.UFConstants.UF_conic_type : CurveMask(4).Subtype = 2
        CurveMask(5).Type = NXOpen.UF.UFConstants.UF_conic_type : CurveMask(5).Subtype = 4
        Dim PickObjs() As NXObject = Nothing
        Me.Enabled = False
        Me.Visible = False
        Try
            If SelectNXObjects("选择活字块排气槽", ChkHilight.Checked, CurveMask, PickObjs) Then
                ' The index is the last valid position (count - 1), which matches the 0-to-index
                ' loops used when saving attributes.
                LocalHzkQiCaoIndex = PickObjs.Length - 1
                ReDim LocalHzkQiCaoCurve(LocalHzkQiCaoIndex)
                For i As Integer = 0 To LocalHzkQiCaoIndex
                    LocalHzkQiCaoCurve(i) = CType(PickObjs(i), Curve)
                Next
            Else
                ' Index -1 and Nothing are always set together, which the attribute-saving code
                ' relies on to skip the vent-slot loop.
                LocalHzkQiCaoIndex = -1
                LocalHzkQiCaoCurve = Nothing
            End If
        Catch ex As Exception
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.Focus()
        End Try
        SetContorlFaceColor()
    End Sub

#End Region

#Region "参数"

    Private Sub ClosedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClosedToolStripMenuItem.Click
        ' The merge flag changes how BtnCreateOperation_Click builds the relief pass and makes it
        ' skip the separate guide-chamfer operation.
        LocalClosedKongDaoID = True
        SetPanel_KongDaoLocation()
        Panel_KongDao.Visible = True
    End Sub

    Private Sub ExpendToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExpendToolStripMenuItem.Click
        LocalClosedKongDaoID = False
        Panel_KongDao.Visible = False
    End Sub

    Private Sub Label18_MouseDown(sender As Object, e As MouseEventArgs) Handles Label18.MouseDown, Label19.MouseDown
        ' Only a right click opens the merge/expand menu, placed at the click point on whichever
        ' of the two labels was pressed.
        If e.Button = MouseButtons.Right Then ContextMenuStrip_01.Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' These label handlers only show fixed help text and change no state.
    ''' </summary>
    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        MsgBox("开粗1：用开粗落料刀具沿活字块轮廓铣去板料。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label46_Click(sender As Object, e As EventArgs) Handles Label46.Click
        MsgBox("开粗2：第二次开粗。参数为""同上""时与开粗1相同。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
        MsgBox("铣空刀：铣出配合面以下的侧面空刀。右键菜单可以合并铣空刀和铣导向。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label19_Click(sender As Object, e As EventArgs) Handles Label19.Click
        MsgBox("铣导向：铣出活字块中部的导向斜面(导向角)。右键菜单可以合并铣空刀和铣导向。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click
        MsgBox("半精铣：铣活字块侧面，包括配合面和空刀面。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label20_Click(sender As Object, e As EventArgs) Handles Label20.Click
        MsgBox("最终精铣：精铣配合面，步距为""最终精铣步距""。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        MsgBox("考虑到刀具在活字块两端在高度方向与配合面有重贴，配合面宽度应该比设计宽度多出0.5到1毫米", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label45_Click(sender As Object, e As EventArgs) Handles Label45.Click
        MsgBox("活字块最薄处厚度小于这个值时，出现报警提示", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        MsgBox("活字块中部会设计一个斜倒角，便于往活字槽中安装。输入零或者负数，表示不再创建导向角。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        ' The width goes to the dialog through the shared HzkDalbezoFloorSideWidth field and is
        ' read back from it after the modal dialog closes.
        HzkDalbezoFloorSideWidth = Val(TextBox_FloorSideWidth.Text)
        Dim TheBotSideForm As New FormShowHzkBotSide
        TheBotSideForm.ShowDialog(Me)
        TheBotSideForm.Dispose()
        TextBox_FloorSideWidth.Text = HzkDalbezoFloorSideWidth.ToString
    End Sub

    Private Sub Label26_Click(sender As Object, e As EventArgs) Handles Label26.Click
        Dim strMsg As String = "刀具说明" & vbCrLf
        strMsg = strMsg & vbCrLf & "1 刀具名称可以在操作导航器中选中刀具后，点击文本框左侧的按钮得到。"
        strMsg = strMsg & vbCrLf & "2 创建默认刀具：按主刀直径创建铣刀，铣底面和半精铣用两倍主刀直径的铣刀。"
        strMsg = strMsg & vbCrLf & "3 钻孔、倒角和攻丝刀具按所选连接孔的直径自动创建。"
        MsgBox(strMsg, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    Private Sub Label32_Click(sender As Object, e As EventArgs) Handles Label32.Click
        MsgBox("主刀直径，指的是批量创建的铣刀的直径。钻孔刀具根据孔直径创建。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label38_Click(sender As Object, e As EventArgs) Handles Label38.Click
        MsgBox("铣排气槽刀具：选择了活字块排气槽曲线时使用。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    ''' <summary>
    ''' 按主刀直径创建默认铣刀(已存在的同名刀具不变)，并填入刀具文本框。
    ''' </summary>
    Private Sub LabelDefaultCutter_Click(sender As Object, e As EventArgs) Handles LabelDefaultCutter.Click
        ' Val turns a blank or non-numeric box into 0, which this check rejects before any tool is
        ' created.
        Dim MainDia As Double = Val(TextBoxMainToolDia.Text)
        If MainDia <= 0.0 Then
            MsgBox("主刀直径必须大于0！", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        Dim ToolRoot As NCGroup = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool)
        ' Names come from the diameter text, e.g. main diameter 6 gives "EM6" and "EM12".
        Dim MainName As String = "EM" & MainDia.ToString()
        Dim BigName As String = "EM" & (2 * MainDia).ToString()
        Try
            CreateMillTool_5_Param(MainName, ToolRoot, MainDia, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
            CreateMillTool_5_Param(BigName, ToolRoot, 2 * MainDia, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
            ' The text boxes and HzkMainToolDia change only if both tool calls finish without an
            ' exception.
            TextBoxTool_Top_R.Text = BigName
            TextBoxTool_MillHalfFinished.Text = BigName
            TextBoxTool_Side_R.Text = MainName
            TextBox_FinishedMill.Text = MainName
            TextBoxTool_KongDao.Text = MainName
            TextBoxTool_QiCao.Text = MainName
            HzkMainToolDia = MainDia
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
        Call Refresh_CAM_UiOnt()
    End Sub

    Private Sub LabelCreateToolFromLib_Click(sender As Object, e As EventArgs) Handles LabelCreateToolFromLib.Click
        OpenFileDialog.Filter = "刀具库文件(*.txt)|*.txt|所有文件(*.*)|*.*"
        OpenFileDialog.InitialDirectory = The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\CAM_Ini"
        OpenFileDialog.FileName = "ToolLib.txt"
        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            ' Tools are created only after the user confirms a library file. The dialog starts in
            ' the CAM_Ini folder under The_UGII_BASE_DIR_Path.
            CreateToolFromToolLib(OpenFileDialog.FileName)
        End If
    End Sub

    Private Sub LabelSetToDefault_Click(sender As Object, e As EventArgs) Handles LabelSetToDefault.Click
        ' These suffixes are appended to the block name to form the operation names in
        ' BtnCreateOperation_Click.
        TextBox_D_Tag.Text = "_D"
        TextBox_ZK_Tag.Text = "_ZK"
        TextBox_QC_Tag.Text = "_QC"
        TextBox_DJ1_Tag.Text = "_DJ1"
        TextBox_K1_Tag.Text = "_K1"
        TextBox_K2_Tag.Text = "_K2"
        TextBox_DJ2_Tag.Text = "_DJ2"
        TextBox_KD_Tag.Text = "_KD"
        TextBox_DJ3_Tag.Text = "_DJ3"
        TextBox_JX_Tag.Text = "_JX"
        TextBox_JG_Tag.Text = "_JG"
        TextBox_GS_Tag.Text = "_GS"
    End Sub

#End Region

#Region "攻丝"

    ''' <summary>
    ''' 进给速度折合数值：毫米/分钟时为螺距乘主轴转速，毫米/转时为螺距。
    ''' </summary>
    Private Sub UpdateTapCutSpeed()
        ' For example, pitch 1.25 at 400 rpm gives 500 (mm/min). With index 1 selected, the box
        ' shows just 1.25 (mm/rev).
        Dim TapPitch As Double = Val(TextBoxTapPitch.Text)
        If ComboBoxSpindleType.SelectedIndex = 1 Then
            TextBoxTapCutSpeed.Text = TapPitch.ToString
        Else
            TextBoxTapCutSpeed.Text = Round(TapPitch * Val(TextBoxTapSpindleSpeed.Text), 3).ToString
        End If
    End Sub

    Private Sub ComboBoxSpindleType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSpindleType.SelectedIndexChanged
        ' All three triggers (spindle type, pitch and speed) recalculate the same feed box, so it
        ' always matches the current inputs.
        UpdateTapCutSpeed()
    End Sub

    Private Sub TextBoxTapPitch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTapPitch.TextChanged
        UpdateTapCutSpeed()
    End Sub

    Private Sub TextBoxTapSpindleSpeed_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTapSpindleSpeed.TextChanged
        UpdateTapCutSpeed()
    End Sub

    ''' <summary>
    ''' 输入螺纹公称直径(M后面的数)时，取粗牙螺距。
    ''' </summary>
    Private Sub TextBoxThreadName_TextChanged(sender As Object, e As EventArgs) Handles TextBoxThreadName.TextChanged
        ' Only a name typed by the user sets the pitch; a loaded or picked name comes with its own pitch.
        If Not TextBoxThreadName.Focused Then Exit Sub
        ' The first row whose column 0 equals the typed diameter gives the pitch in column 1. With
        ' no match, the pitch box keeps its old value.
        Dim ThreadDia As Double = Val(TextBoxThreadName.Text)
        For i As Integer = 0 To HzkMetricThread.GetUpperBound(0)
            If HzkMetricThread(i, 0) = ThreadDia Then
                ' Setting the pitch text fires TextBoxTapPitch_TextChanged, which recalculates the
                ' tapping feed at once.
                TextBoxTapPitch.Text = HzkMetricThread(i, 1).ToString
                Exit For
            End If
        Next
    End Sub

#End Region

End Class
