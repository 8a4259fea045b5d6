Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

#Region "DALBEZO-创建工序"

    ''' <summary>
    ''' 决定工序放到哪个程序组。不创建子工序组时放在传入的组里；传入的是调用者专门建的子组(名称不是父程序组)时也不变。
    ''' 否则按活字槽名称放入LocalDalbezoNcGroup，按刀具名称放入父程序组下以刀具名加后缀命名的组(没有时创建)。
    ''' </summary>
    Private Function GetDalbezoOperProgGroup(ByVal ProgGroup As NCGroup, ByVal ToolGroup As NCGroup, ByVal SubPrgOnce As Boolean, ByVal OperSuffix As String) As NCGroup
        ' ParentGroup starts as the group the caller passed. When that is Nothing, the group named
        ' in TextBoxProg is looked up under the program-order root and returned as found, so the
        ' sub-group rules below never apply to it.
        Dim ParentGroup As NCGroup = ProgGroup
        If ParentGroup Is Nothing Then
            Call SearchCamGroupByName(TextBoxProg.Text, TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.ProgramOrder), ParentGroup)
            Return ParentGroup
        End If
        ' Only the parent program group itself is redirected. The name test ignores case, so with
        ' TextBoxProg "PROG" a group named "prog" is still treated as the parent, and any other
        ' group is kept.
        If Not SubPrgOnce Then Return ParentGroup
        If StrComp(ParentGroup.Name, TextBoxProg.Text, CompareMethod.Text) <> 0 Then Return ParentGroup

        ' In cutter-name mode the target is the tool group name plus the suffix, for example "D6"
        ' and "_K" give "D6_K". The search runs only below ParentGroup, so each parent gets its
        ' own copy. A group is created only when none is found, and a failed creation falls back
        ' to the parent.
        If Rdb_CreateByCutterName.Checked Then
            Dim CutterGroup As NCGroup = Nothing
            Dim CutterGroupName As String = ToolGroup.Name & OperSuffix
            Call SearchCamGroupByName(CutterGroupName, ParentGroup, CutterGroup)
            If CutterGroup Is Nothing Then
                CutterGroup = CreateSubProgramGroup(TheWorkPart, ParentGroup, CutterGroupName)
                If CutterGroup Is Nothing Then Return ParentGroup
                ' TheAttribInfo is a shared form field, so its title and value are overwritten
                ' before every SetUserAttribute call.
                TheAttribInfo.Title = "SampleOwner_DALBEZO_Flag"
                TheAttribInfo.StringValue = "This is DALBEZO group flag"
                CutterGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
            End If
            Return CutterGroup
        End If
        ' Without cutter-name mode, LocalDalbezoNcGroup wins whenever it is set. Otherwise the
        ' parent program group is used.
        If LocalDalbezoNcGroup IsNot Nothing Then Return LocalDalbezoNcGroup
        Return ParentGroup
    End Function

    ''' <summary>
    ''' 同名工序已经存在时询问一次：“是”覆盖本次所有同名工序(删除旧的)，“否”保留所有同名工序(跳过)。
    ''' 返回True表示可以创建。
    ''' </summary>
    Private Function ReplaceExistDalbezoOper(ByVal OperName As String) As Boolean
        Dim OldOperation As NXOpen.CAM.Operation = Nothing
        ' The search covers the whole program-order tree, so a same-named operation in any group
        ' counts as a clash, not only one in the target group.
        Call SearchCamOperationByName(TheWorkPart, OperName, TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.ProgramOrder), OldOperation)
        If OldOperation Is Nothing Then Return True
        ' The question is asked at most once while neither flag is set. Nothing here clears
        ' LocalYesToAll or LocalNoToAll, so the first answer decides every later clash until other
        ' code resets them.
        If Not LocalYesToAll AndAlso Not LocalNoToAll Then
            LocalMsgBoxResult = MsgBox("程序" & OperName & "已经存在！" & vbCrLf & "是：覆盖所有同名程序；否：保留所有同名程序，不再创建。", vbYesNo + vbQuestion + vbMsgBoxSetForeground, "发现同名程序")
            If LocalMsgBoxResult = MsgBoxResult.Yes Then
                LocalYesToAll = True
            Else
                LocalNoToAll = True
            End If
        End If
        If LocalNoToAll Then Return False
        ' The old operation is deleted before the caller creates the new one, which lets the new
        ' one take the same explicit name. The refresh keeps the navigator in step with the
        ' deletion.
        Call DeleteCAMObject(OldOperation)
        Call Refresh_CAM_UiOnt()
        Return True
    End Function

    ''' <summary>
    ''' 用mill_planar_DALBEZO模板创建平面铣(PLANAR_MILL或PLANAR_PROFILE)工序，设置边界、底面与刀轴，再由
    ''' SetDalbezoPlanMillOperation设置切削参数，最后生成刀轨。InsideCurveNum小于0时只用活字槽外轮廓；
    ''' 铣排气槽(MillMethType=4)只用内轮廓；其余(精铣底面)外轮廓以内、内轮廓以外。
    ''' </summary>
    Private Sub CreatePlanOperation(ByVal OperName As String, ByVal ProgGroup As NCGroup, ByVal MthGroup As NCGroup, ByVal ToolGroup As NCGroup, ByVal McsGroup As NCGroup,
                                    ByVal ThisCutParam As ModuleDALBEZO_Mill.CamCutParamStruct, ByVal InsideCurveNum As Integer, ByVal SubPrgOnce As Boolean,
                                    ByVal OperSubType As String, ByVal OperSuffix As String)
        If OperName = "" Then
            MsgBox("操作名称不能为空，请修改！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        ' The duplicate check runs before the program group is chosen. A skipped operation
        ' therefore never creates an empty cutter-name group.
        If Not ReplaceExistDalbezoOper(OperName) Then Exit Sub
        Dim OperProgGroup As NCGroup = GetDalbezoOperProgGroup(ProgGroup, ToolGroup, SubPrgOnce, OperSuffix)
        Dim ThisOperation As NXOpen.CAM.Operation
        Try
            ' UseDefaultName.False makes the new operation carry OperName exactly. A template or
            ' subtype that cannot be created ends the method with a message.
            ThisOperation = TheWorkPart.CAMSetup.CAMOperationCollection.Create(OperProgGroup, MthGroup, ToolGroup, McsGroup, "mill_planar_DALBEZO", OperSubType, NXOpen.CAM.OperationCollection.UseDefaultName.False, OperName)
        Catch ex As Exception
            MsgBox(OperName & "：程序创建失败！" & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End Try
        ' Failures in boundary setup, parameters or generation only show a message. The operation
        ' created above stays in the part.
        Try
            ' 边界成员的刀具位置：0 相切
            If InsideCurveNum < 0 Then
                SetDalbezoPlanMillOperationBoundaryAndToolAxis_OneBoundList(ThisOperation, ThisCutParam, DalbezoPlanMillBoundCurveObj, DalbezoPlanMillBoundNum, True, 0)
            ElseIf ThisCutParam.MillMethType = 4 Then
                SetDalbezoPlanMillOperationBoundaryAndToolAxis_OneBoundList(ThisOperation, ThisCutParam, DalbezoPlanMillInsideCurveObj, InsideCurveNum, True, 0)
            Else
                SetDalbezoPlanMillOperationBoundaryAndToolAxis(ThisOperation, ThisCutParam, DalbezoPlanMillBoundCurveObj, DalbezoPlanMillBoundNum, DalbezoPlanMillInsideCurveObj, InsideCurveNum, 0)
            End If
            ' Cut parameters are applied after the boundaries, and the tool path is generated only
            ' once both are set.
            SetDalbezoPlanMillOperation(ThisOperation, ThisCutParam)
            TheWorkPart.CAMSetup.GenerateToolPath(New CAMObject() {ThisOperation})
        Catch ex As Exception
            MsgBox(OperName & "：" & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
        ' The refresh runs whether or not generation succeeded.
        Call Refresh_CAM_UiOnt()
    End Sub

    ''' <summary>
    ''' 创建活字槽的孔加工工序(drill_dalbezo模板)，由CreateHzkDrillOperation写GRIP交换文件并生成刀轨。
    ''' 钻削的圆弧由MillMethType决定：-1 预钻孔(在预钻孔点建导向圆)，5 底孔(DalbezoDrillPtArcObj)，
    ''' 6 后背沉孔与7 沉孔倒角(DALBEZODrillArcObj)，8 后背通孔倒角(DALBEZODrillPushOuteArcObj)。
    ''' </summary>
    Private Sub CreateDrillOperation(ByVal OperName As String, ByVal ProgGroup As NCGroup, ByVal MthGroup As NCGroup, ByVal ToolGroup As NCGroup, ByVal McsGroup As NCGroup,
                                     ByVal ThisCutParam As ModuleDALBEZO_Mill.CamCutParamStruct, ByVal SubPrgOnce As Boolean, ByVal OperSuffix As String)
        ' DriveIndex holds the last valid index, not a count. A MillMethType not handled below
        ' leaves Nothing and -1, and the method ends silently.
        Dim DriveObj() As NXObject = Nothing
        Dim DriveIndex As Integer = -1
        Dim ToolDia As Double = 0.0
        Dim i As Integer
        If OperName = "" Then
            MsgBox("操作名称不能为空，请修改！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        Try
            ' If the diameter cannot be read it stays 0. The pre-drill arc radius then falls back
            ' to 1.0.
            Call AskCutterToolDia(ToolGroup, ToolDia)
        Catch ex As Exception
            ToolDia = 0.0
        End Try

        Select Case ThisCutParam.MillMethType
            Case -1
                ' 预钻孔点换成同一位置的导向圆(半径取刀具半径)，下次运行时由DalbezoPreDrilArcObj(0)删除。
                Dim PreDrillArc As UFCurve.Arc = New UFCurve.Arc
                Dim WcsTag As Tag = NXOpen.Tag.Null
                Dim PreDrillArcTag As Tag = NXOpen.Tag.Null
                ' The arc takes the WCS orientation matrix, so the guide circle lies in the
                ' current WCS plane.
                ufSess.Csys.AskWcs(WcsTag)
                ufSess.Csys.AskMatrixOfObject(WcsTag, PreDrillArc.matrix_tag)
                ReDim PreDrillArc.arc_center(2)
                PreDrillArc.arc_center(0) = ThisCutParam.PreDrillPt_X
                PreDrillArc.arc_center(1) = ThisCutParam.PreDrillPt_Y
                PreDrillArc.arc_center(2) = ThisCutParam.PreDrillPt_Z
                PreDrillArc.start_angle = 0.0
                PreDrillArc.end_angle = PI_2
                ' The radius is half the tool diameter, so a 6 mm tool gives 3.0 and an unknown
                ' diameter of 0 gives 1.0.
                PreDrillArc.radius = If(ToolDia > 0.0, 0.5 * ToolDia, 1.0)
                ufSess.Curve.CreateArc(PreDrillArc, PreDrillArcTag)
                Try
                    ' The guide circle from an earlier run is deleted first, and any error is
                    ' ignored. Slot 0 of DalbezoPreDrilArcObj must exist because it is overwritten
                    ' next.
                    If DalbezoPreDrilArcObj(0) IsNot Nothing Then ufSess.Obj.DeleteObject(DalbezoPreDrilArcObj(0).Tag)
                Catch ex As Exception
                End Try
                DalbezoPreDrilArcObj(0) = CType(NXObjectManager.Get(PreDrillArcTag), NXObject)
                DriveObj = New NXObject() {DalbezoPreDrilArcObj(0)}
                ' Index 0 means exactly one drive arc.
                DriveIndex = 0
                ' 预钻孔钻到中截面以上PreDrillDepthOffset处
                ThisCutParam.FloorPlan_zPt = ThisCutParam.FloorPlan_zPt + ThisCutParam.PreDrillDepthOffset
            Case 5
                DriveObj = DalbezoDrillPtArcObj
                DriveIndex = DalbezoDrillPtArcNum
                ' 连接孔/顶出孔改为预钻时只钻到槽底以下给定深度，否则钻通到后背面
                If ThisCutParam.DrillDepthTypeOn_Connect_5 >= 0.0 Then
                    ' A non-negative depth moves the floor down from its current Z, for example 10
                    ' − 3 = 7.
                    ThisCutParam.FloorPlan_zPt = ThisCutParam.FloorPlan_zPt - ThisCutParam.DrillDepthTypeOn_Connect_5
                Else
                    ' A negative depth setting drills to the back top Z. That value comes from
                    ' PrepareBackHzkData, so it must have run to hold a current value.
                    ThisCutParam.FloorPlan_zPt = DalbezoTopPt_3D_Back(2)
                End If
            Case 6
                DriveObj = DALBEZODrillArcObj
                DriveIndex = DALBEZODrillArcNum
            Case 7
                DriveObj = DALBEZODrillArcObj
                DriveIndex = DALBEZODrillArcNum
                ThisCutParam.ChamferSize = Val(TextBox_ChmfSize.Text)
                ' The chamfer diameter is the sink diameter plus twice the chamfer size, for
                ' example 10 + 2 × 0.5 = 11.
                ThisCutParam.ChamferDia = Val(TextBoxSinkDia.Text) + 2 * ThisCutParam.ChamferSize
            Case 8
                DriveObj = DALBEZODrillPushOuteArcObj
                DriveIndex = DALBEZODrillPushOutArcNum
                ThisCutParam.ChamferSize = Val(TextBox_ChmfSize2.Text)
                ' The same rule applies to the through hole, using the hole diameter, for example
                ' 8 + 2 × 0.3 = 8.6.
                ThisCutParam.ChamferDia = Val(TextBoxHoleDia.Text) + 2 * ThisCutParam.ChamferSize
        End Select
        If DriveObj Is Nothing OrElse DriveIndex < 0 Then Exit Sub

        ' The array holds DriveIndex + 1 arcs. Every drive object up to that index must be an
        ' NXOpen.Arc, or the cast throws out of this method.
        Dim DriveArc(DriveIndex) As NXOpen.Arc
        For i = 0 To DriveIndex
            DriveArc(i) = CType(DriveObj(i), NXOpen.Arc)
        Next
        ThisCutParam.MinClearnceDist_Drill = Val(TextBoxEngSafeDist.Text)
        ' The clearance point is read from DalbezoPlanClearnce, which PrepareBackHzkData moves to
        ' the back side for back-face work.
        Dim ClearncePlanPt() As Double = {DalbezoPlanClearnce.xPt, DalbezoPlanClearnce.yPt, DalbezoPlanClearnce.zpt}

        ' The duplicate check comes after the drive arcs are prepared. A declined operation has
        ' still replaced the pre-drill guide circle.
        If Not ReplaceExistDalbezoOper(OperName) Then Exit Sub
        Call CreateHzkDrillOperation(OperName, GetDalbezoOperProgGroup(ProgGroup, ToolGroup, SubPrgOnce, OperSuffix), MthGroup, ToolGroup, McsGroup, ThisCutParam, DriveArc, DriveIndex, ClearncePlanPt)
        Call Refresh_CAM_UiOnt()
    End Sub

    ''' <summary>
    ''' WCS与给定MCS重合(原点与X、Y轴在0.001以内相同)时返回True。
    ''' </summary>
    Private Function CheckWcsMcs(ByVal ThisMcs As NCGroup) As Boolean
        Dim McsOri() As Double = {0.0, 0.0, 0.0}
        Dim McsX() As Double = {1.0, 0.0, 0.0}
        Dim McsY() As Double = {0.0, 1.0, 0.0}
        If ThisMcs Is Nothing Then Return False
        Try
            Call GetMcsMatrixData(ThisMcs, McsOri, McsX, McsY)
            ' The origin is mapped as a point and the axes as vectors, then the axes are made unit
            ' length so axis length does not affect the test.
            Call MapACS_to_WCS(McsOri)
            Call MapVectACS_to_WCS(McsX)
            Call MapVectACS_to_WCS(McsY)
            Call UnitVect(McsX)
            Call UnitVect(McsY)
        Catch ex As Exception
            Return False
        End Try
        Dim Tol As Double = 0.001
        ' Each component is compared on its own against 0.001. An X axis of (0.9995, 0.03, 0)
        ' fails because 0.03 is not below the tolerance.
        Return Math.Abs(McsOri(0)) < Tol AndAlso Math.Abs(McsOri(1)) < Tol AndAlso Math.Abs(McsOri(2)) < Tol AndAlso
               Math.Abs(McsX(0) - 1.0) < Tol AndAlso Math.Abs(McsX(1)) < Tol AndAlso Math.Abs(McsX(2)) < Tol AndAlso
               Math.Abs(McsY(0)) < Tol AndAlso Math.Abs(McsY(1) - 1.0) < Tol AndAlso Math.Abs(McsY(2)) < Tol
    End Function

    ''' <summary>
    ''' 后背沉孔(反面)加工前的准备，与PrepareHzkData相对：检查后背坐标系的Z轴与正面刀轴相反，由侧模底面重算
    ''' 后背顶点DalbezoTopPt_3D_Back(底面中心点减去后背余量，WCS)，并把安全平面DalbezoPlanClearnce改到后背一侧，
    ''' 刀轴反向。失败时给出提示并返回False。
    ''' </summary>
    Private Function PrepareBackHzkData(ByVal ThisBackMcs As NCGroup) As Boolean
        If CM_BotFaceObj Is Nothing Then
            MsgBox("还没有选择侧模底面！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
            Return False
        End If
        Try
            Dim McsOri() As Double = {0.0, 0.0, 0.0}
            Dim McsX() As Double = {1.0, 0.0, 0.0}
            Dim McsY() As Double = {0.0, 1.0, 0.0}
            Dim McsZ(2) As Double
            Call GetMcsMatrixData(ThisBackMcs, McsOri, McsX, McsY)
            Call MapVectACS_to_WCS(McsX)
            Call MapVectACS_to_WCS(McsY)
            ' The back Z axis is X × Y after both are mapped to WCS. The origin is read but not
            ' used for this test.
            Call Vect1XtoVect2(McsX, McsY, McsZ)
            Call UnitVect(McsZ)
            ' The spindle vector is copied so normalising it leaves the shared
            ' DalbezoPlanMillSplindleVect unchanged.
            Dim Spindle() As Double = {DalbezoPlanMillSplindleVect(0), DalbezoPlanMillSplindleVect(1), DalbezoPlanMillSplindleVect(2)}
            Call UnitVect(Spindle)
            ' Only near-opposite axes pass. A dot product of −1 passes, while a tilt of about 2.6
            ' degrees or more brings it above −0.999 and is rejected.
            If McsZ(0) * Spindle(0) + McsZ(1) * Spindle(1) + McsZ(2) * Spindle(2) > -0.999 Then
                MsgBox("后背加工坐标系" & ThisBackMcs.Name & "的Z轴方向必须与正面刀轴方向相反！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
                Return False
            End If

            Dim BackPt(2) As Double
            ' A single face point at parameters 0.5, 0.5 stands for the whole bottom face.
            Call AskFacePt(CM_BotFaceObj.Tag, 0.5, 0.5, BackPt)
            Call MapACS_to_WCS(BackPt)
            DalbezoTopPt_3D_Back(0) = BackPt(0)
            DalbezoTopPt_3D_Back(1) = BackPt(1)
            ' The back stock is rounded to three decimals and taken off WCS Z. A face point at Z
            ' −40 with stock 0.5 gives −40.5.
            DalbezoTopPt_3D_Back(2) = BackPt(2) - Math.Round(Val(TextBoxSideMoldBackStock.Text), 3)

            ' X and Y come from DalbezoFloorPtForBack, which this method does not set.
            DalbezoPlanClearnce.xPt = DalbezoFloorPtForBack(0)
            DalbezoPlanClearnce.yPt = DalbezoFloorPtForBack(1)
            If RdbRelative.Checked Then
                ' A relative clearance lies below the back top, matching the reversed axis. For
                ' example, −40.5 with a relative value of 5 gives −45.5.
                DalbezoPlanClearnce.zpt = DalbezoTopPt_3D_Back(2) - Val(TextBoxRelative.Text)
            Else
                ' An absolute Z value is turned into its distance from the front top and reused on
                ' the back side. For example, Zvalue 30 with front top 25 gives 5, so −40.5
                ' becomes −45.5.
                DalbezoPlanClearnce.zpt = DalbezoTopPt_3D_Back(2) - Math.Abs(Val(TextBoxZvalue.Text) - DalbezoTopPt_3D(2))
            End If
            ' The clearance normal is the negated front spindle, pointing toward the back side.
            DalbezoPlanClearnce.xVect = -Spindle(0)
            DalbezoPlanClearnce.yVect = -Spindle(1)
            DalbezoPlanClearnce.zVect = -Spindle(2)
            Return True
        Catch ex As Exception
            MsgBox("侧模底面或后背坐标系错误！" & vbCrLf & ex.Message, vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
            Return False
        End Try
    End Function

#End Region

#Region "DALBEZO-程序组属性"

    Private Sub SetDataFromGroupAttrib_Sub(ByVal ThisNcGroup As NCGroup, ByVal ThisTitle As String, ByVal ThisStrValue As String)
        ' This uses the shared TheAttribInfo and writes the value as a string attribute that
        ' updates at once.
        TheAttribInfo.Title = ThisTitle
        TheAttribInfo.StringValue = ThisStrValue
        ThisNcGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
    End Sub

    Private Sub SetObjHandlesToGroupAttrib(ByVal ThisNcGroup As NCGroup, ByVal ThisObj() As NXObject, ByVal ThisIndex As Integer, ByVal ThisNumTitle As String, ByVal ThisHandleTitle As String)
        ' A missing array is stored as count −1 with no handles. The count title holds the last
        ' index, so three objects store "2" and handles "…_0" to "…_2".
        If ThisObj Is Nothing Then ThisIndex = -1
        SetDataFromGroupAttrib_Sub(ThisNcGroup, ThisNumTitle, ThisIndex.ToString)
        For Ix As Integer = 0 To ThisIndex
            WriteOneHandleStringInfo_To_NXObject(ThisNcGroup, ThisObj(Ix).Tag, ThisHandleTitle & Ix.ToString)
        Next
    End Sub

    ''' <summary>
    ''' 把活字槽的选择对象(句柄)和窗体参数写到活字槽程序组的字符串属性上，GetDataFromGroupAttrib再按同样的标题读回。
    ''' 标题与配置文件的关键字相同。
    ''' </summary>
    Private Sub SetDataFromGroupAttrib(ByVal ThisNcGroup As NCGroup)
        Try
            ' The face handle is written only when a face is selected, so no attribute is touched
            ' for it otherwise.
            If CM_BotFaceObj IsNot Nothing Then WriteOneHandleStringInfo_To_NXObject(ThisNcGroup, CM_BotFaceObj.Tag, "CM_BotFaceObj")
            SetObjHandlesToGroupAttrib(ThisNcGroup, DalbezoPlanMillBoundCurveObj, DalbezoPlanMillBoundNum, "DalbezoPlanMillBoundNum", "DalbezoBoundCurveObjHandle_")
            SetObjHandlesToGroupAttrib(ThisNcGroup, DalbezoPlanMillInsideCurveObj, DalbezoPlanMillInsideCurveNum, "DalbezoInsideCurveNum", "DalbezoInsideCurveObjHandle_")
            SetObjHandlesToGroupAttrib(ThisNcGroup, DalbezoDrillPtArcObj, DalbezoDrillPtArcNum, "DalbezoDrillPtArcNum", "DalbezoDrillPtArcObjHandle_")
            SetObjHandlesToGroupAttrib(ThisNcGroup, DALBEZODrillArcObj, DALBEZODrillArcNum, "DALBEZODrillArcNum", "DALBEZODrillArcObjHandle_")
            SetObjHandlesToGroupAttrib(ThisNcGroup, LocalSectionCurve, LocalSectionIndex, "SectionCurveIndex", "SectionCurveHandle_")
            If DalbezoPreDrilArcObj IsNot Nothing AndAlso DalbezoPreDrilArcObj(0) IsNot Nothing Then
                WriteOneHandleStringInfo_To_NXObject(ThisNcGroup, DalbezoPreDrilArcObj(0).Tag, "DalbezoPreDrilArcObjHandle")
            End If
            ' Boolean.ToString stores "True" or "False".
            SetDataFromGroupAttrib_Sub(ThisNcGroup, "DalbezoPtSelected", (DalbezoRadialLine IsNot Nothing).ToString)
            If DalbezoRadialLine IsNot Nothing Then WriteOneHandleStringInfo_To_NXObject(ThisNcGroup, DalbezoRadialLine.Tag, "DalbezoRadialLine")
            SetDataFromGroupAttrib_Sub(ThisNcGroup, "HZK_TYPE", LocalHzk_Type.ToString)

            ' 窗体参数：与SaveDalbezoConfigFile相同的关键字与取值
            Dim TempFile As String = System.IO.Path.GetTempFileName()
            ' Form parameters are serialized through the same routine that saves the config file,
            ' so group attributes and the file share keys and value text.
            SaveDalbezoConfigFile(TempFile)
            For Each OneLineText As String In System.IO.File.ReadAllLines(TempFile, System.Text.Encoding.Default)
                Dim KeyEnd As Integer = OneLineText.IndexOf("/"c)
                ' Each line is split at its first slash, for example "TextBoxDepth/2.5" gives
                ' title "TextBoxDepth" and value "2.5". Lines with no slash, or one at position 0,
                ' are skipped.
                If KeyEnd <= 0 Then Continue For
                ' GetDataFromGroupAttrib reads DalbezoDepthLocation with its key prefix, as in the file.
                If OneLineText.StartsWith("DalbezoDepthLocation/") Then
                    SetDataFromGroupAttrib_Sub(ThisNcGroup, "DalbezoDepthLocation", OneLineText)
                Else
                    SetDataFromGroupAttrib_Sub(ThisNcGroup, OneLineText.Substring(0, KeyEnd), OneLineText.Substring(KeyEnd + 1))
                End If
            Next
            ' The temp file is deleted only when every earlier step has succeeded.
            System.IO.File.Delete(TempFile)
        Catch ex As Exception
            ' One message covers any failure. Attributes written before the failure remain on the
            ' group.
            MsgBox("活字槽参数保存到程序组失败！" & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "提示")
        End Try
    End Sub

#End Region

End Class
