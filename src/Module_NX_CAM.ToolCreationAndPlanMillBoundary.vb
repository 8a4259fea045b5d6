' Creates CAM tools and method groups, deletes empty CAM groups, and sets up planar milling
' operations in the current work part through NX builders. Each builder follows the same sequence:
' create it, set values, Commit, then Destroy. The two tool creators first look up a tool with the
' same name under the parent group and build one only when none is found. The boundary setters
' read a tool axis and plane points from a CamCutParamStruct and map them from WCS to ACS. They
' then build temporary planes normal to that axis, attach the planes and curves to the operation,
' commit, and delete the planes afterwards. Option Compare Text makes string comparisons in this
' module case-insensitive.
Option Compare Text
Option Strict Off
Imports System
Imports System.Math
Imports NXOpen
Imports NXOpen.BlockStyler
Imports NXOpen.Features
Imports NXOpen.Drawings
Imports NXOpen.PhysicalMaterials
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Assemblies
Imports NXOpen.CAM


Partial Module Module_NX_CAM

#Region "创建钻头"
    ''' <summary>
    ''' Builds a drill under ParentToolNcGroup only when SearchCamGroupByName finds no group called
    ''' ToolName there. A tool that already exists keeps its old values, and every numeric argument
    ''' is ignored.
    ''' </summary>
    Public Sub CreateDrillTool(ToolName As String, ParentToolNcGroup As NCGroup, ToolDiameter As Double,
                               TipAngle As Double, ToolLength As Double,
                               ToolFluteLen As Double, ThisCornerRad As Double, FlutesNum As Integer,
                               ToolNum As Integer, LenAdjust As Integer, XOffset As Double, YZOffset As Double)

        Dim MyDrillTool As NCGroup = Nothing
        ' The lookup fills MyDrillTool by reference, and the Nothing test below depends on it
        ' staying Nothing when no match is found.
        Call SearchCamGroupByName(ToolName, ParentToolNcGroup, MyDrillTool)
        If MyDrillTool Is Nothing Then

            ' UseDefaultName.False makes ToolName the name of the new tool. The drill_dalbezo type and
            ' DRILLING_TOOL subtype must exist in the loaded CAM setup.
            MyDrillTool = TheWorkPart.CAMSetup.CAMGroupCollection.CreateTool(ParentToolNcGroup, "drill_dalbezo",
                                                                            "DRILLING_TOOL",
                                                                            NCGroupCollection.UseDefaultName.False,
                                                                            ToolName)

            Dim NewDrillTool As NXOpen.CAM.Tool
            Dim DrillToolBuilder As DrillStdToolBuilder
            ' Option Strict Off allows this implicit narrowing from NCGroup to Tool, which is
            ' checked only at run time.
            NewDrillTool = MyDrillTool
            DrillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateDrillStdToolBuilder(NewDrillTool)

            Try
                DrillToolBuilder.TlDiameterBuilder.Value = ToolDiameter
                DrillToolBuilder.TlPointAngBuilder.Value = TipAngle
                ' The point length is the height of the cone: half the diameter times tan(90° −
                ' half the tip angle), with degrees turned into radians. Example: diameter 10 and
                ' tip angle 118 give tan(31°) ≈ 0.601 and a length of about 3.00. A tip angle of
                ' 180 gives 0.
                DrillToolBuilder.TlPointLengthBuilder.Value = 0.5 * ToolDiameter * Tan(Pi / 180 * (90 - 0.5 * TipAngle))
                DrillToolBuilder.TlCor1RadBuilder.Value = ThisCornerRad
                DrillToolBuilder.TlHeightBuilder.Value = ToolLength
                DrillToolBuilder.TlFluteLnBuilder.Value = ToolFluteLen
                DrillToolBuilder.TlNumFlutesBuilder.Value = FlutesNum
                DrillToolBuilder.TlNumberBuilder.Value = ToolNum
                DrillToolBuilder.TlAdjRegBuilder.Value = LenAdjust
                DrillToolBuilder.TlXOffsetBuilder.Value = XOffset
                DrillToolBuilder.TlYzOffsetBuilder.Value = YZOffset

                ' Every drill made here gets the same fixed material code and the description
                ' "TTS".
                DrillToolBuilder.SetMaterial("TMC0_00001")
                DrillToolBuilder.Description = "TTS"

                ' The values set above take effect only on Commit. If any setter throws, Commit is
                ' skipped and no parameters are written to the tool.
                DrillToolBuilder.Commit()

            Catch ex As Exception
                ' Errors are only shown to the user and then swallowed, so the caller carries on
                ' without knowing the tool was left incomplete.
                MsgBox(ex.ToString)
            Finally
                ' Destroy runs in Finally, so the builder is released whether Commit succeeds or
                ' fails.
                DrillToolBuilder.Destroy()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Follows the same find-or-create pattern as CreateDrillTool for a mill_contour MILL tool.
    ''' There is no Try block, so an exception from any setter or Commit propagates to the caller
    ''' and the Destroy at the end is skipped.
    ''' </summary>
    Public Sub CreateMillTool_5_Param(ToolName As String, ParentToolNcGroup As NCGroup, ToolDiameter As Double,
                               ToolCornerRad As Double, ToolTaperAngle As Double, ToolLength As Double,
                               ToolFluteLen As Double, ToolTipAngle As Double, ToolNum As Integer, ToolFlutesNum As Integer,
                               ToolLenAdiustNum As Integer, ToolRadAdjustNum As Integer, ToolZOffset As Double)
        Dim MyMillTool As NCGroup = Nothing
        ' An existing tool with this name is left untouched, even if its diameter differs from
        ' ToolDiameter.
        Call SearchCamGroupByName(ToolName, ParentToolNcGroup, MyMillTool)
        If MyMillTool Is Nothing Then

            MyMillTool = TheWorkPart.CAMSetup.CAMGroupCollection.CreateTool(ParentToolNcGroup, "mill_contour",
                                                                          "MILL",
                                                                          NCGroupCollection.UseDefaultName.False,
                                                                          ToolName)

            Dim NewMillTool As NXOpen.CAM.Tool
            Dim MillToolBuilder As MillToolBuilder
            ' Implicit run-time cast from NCGroup to Tool, allowed by Option Strict Off.
            NewMillTool = MyMillTool
            MillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillToolBuilder(NewMillTool)

            MillToolBuilder.TlDiameterBuilder.Value = ToolDiameter
            MillToolBuilder.TlCor1RadBuilder.Value = ToolCornerRad
            MillToolBuilder.TlTaperAngBuilder.Value = ToolTaperAngle
            MillToolBuilder.TlTipAngBuilder.Value = ToolTipAngle
            MillToolBuilder.TlHeightBuilder.Value = ToolLength
            MillToolBuilder.TlFluteLnBuilder.Value = ToolFluteLen
            MillToolBuilder.TlNumFlutesBuilder.Value = ToolFlutesNum
            MillToolBuilder.TlNumberBuilder.Value = ToolNum
            MillToolBuilder.TlAdjRegBuilder.Value = ToolLenAdiustNum
            ' The length register goes to TlAdjRegBuilder and the radius register goes to
            ' TlCutcomRegBuilder.
            MillToolBuilder.TlCutcomRegBuilder.Value = ToolRadAdjustNum
            MillToolBuilder.TlZOffsetBuilder.Value = ToolZOffset
            ' The material code and description are fixed for every mill tool built here, and the
            ' code differs from the one used for drills.
            MillToolBuilder.SetMaterial("TMC0_00002")
            MillToolBuilder.Description = "TTS"

            MillToolBuilder.Commit()

            MillToolBuilder.Destroy()

        End If
    End Sub


    ''' <summary>
    ''' Creates a MILL_METHOD group named GroupName under ParentGroup, commits an unchanged
    ''' MillMethodBuilder on it, and returns the new group. No search for an existing group with
    ''' that name is made here.
    ''' </summary>
    Public Function CreateSubMethGroup(ByRef workPart As Part, ParentGroup As NCGroup, GroupName As String) As NXOpen.CAM.NCGroup

        Dim MillMethodTest As NXOpen.CAM.Method
        ' ParentGroup must actually be a Method; any other NCGroup fails this run-time conversion.
        MillMethodTest = ParentGroup

        Dim TempObj As NXOpen.CAM.NCGroup
        TempObj = workPart.CAMSetup.CAMGroupCollection.CreateMethod(
            MillMethodTest,
            "mill_contour",
            "MILL_METHOD",
            NCGroupCollection.UseDefaultName.False,
            GroupName)

        Dim NewMethod As NXOpen.CAM.Method

        NewMethod = TempObj

        Dim BuilderTempObj As NXOpen.CAM.MillMethodBuilder
        BuilderTempObj = workPart.CAMSetup.CAMGroupCollection.
            CreateMillMethodBuilder(NewMethod)

        ' The builder is committed without any value being changed, so the method keeps the
        ' defaults it was created with.
        BuilderTempObj.Commit()
        BuilderTempObj.Destroy()

        ' The return value is the group from CreateMethod. The builder has already been destroyed
        ' by this point.
        CreateSubMethGroup = TempObj
    End Function
    ''' <summary>
    ''' 创建轮廓铣刀
    ''' </summary>
    ''' <param name="ThisToolName">铣刀名称</param>
    ''' <param name="ThisParentGroup">铣刀放置目录</param>
    ''' <param name="ThisWidth">槽宽</param>
    ''' <param name="ThisToolIndex">槽刀具序号</param>
    Public Sub AutoCreateMillToolByDalbezoWidth(ThisToolName As String, ThisParentGroup As NCGroup,
                                            ThisWidth As Double, ThisToolIndex As Integer)
        '上放刀，仅需确定铣刀直径
        If ThisToolIndex < 0 Then
            ' ThisTrueFlag is always True, so each branch below simply asks whether its comparison
            ' holds. The thresholds are tested from the largest down, and the first one met wins.
            ' Every tool created has length 75, flute length 50 and 2 flutes. Corner radius,
            ' angles, tool number, registers and Z offset are all 0, so only the diameter changes.
            Dim ThisTrueFlag As Boolean = True
            ' Each threshold is 1.3 times the diameter it selects (65 for 50, 52 for 40, down to
            ' 7.8 for 6); only the last is 1.2 times (6 for 5). Example: width 30 fails 65, 52,
            ' 41.6 and 32.5 but passes 26, so a 20 mm tool is created. Widths below 6, and NaN,
            ' create no tool at all.
            If ThisTrueFlag = (ThisWidth >= 65) Then
                '创建合刀
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 50, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub
            ElseIf ThisTrueFlag = (ThisWidth >= 52) Then
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 40, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub
            ElseIf ThisTrueFlag = (ThisWidth >= 41.6) Then
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 32, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub
            ElseIf ThisTrueFlag = (ThisWidth >= 32.5) Then
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 25, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub
            ElseIf ThisTrueFlag = (ThisWidth >= 26) Then
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 20, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub
            ElseIf ThisTrueFlag = (ThisWidth >= 20.8) Then
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 16, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub
            ElseIf ThisTrueFlag = (ThisWidth >= 15.6) Then
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 12, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub
            ElseIf ThisTrueFlag = (ThisWidth >= 13) Then
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 10, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub

            ElseIf ThisTrueFlag = (ThisWidth >= 10.4) Then
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 8, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub
            ElseIf ThisTrueFlag = (ThisWidth >= 7.8) Then
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 6, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub
            ElseIf ThisTrueFlag = (ThisWidth >= 6) Then
                CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 5, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                Exit Sub

            End If

        Else
            '半自动，按隔段号进行创建，

            Select Case ThisToolIndex
                ' In index mode the width is ignored. Indexes 0 to 10 pick the same descending
                ' diameters (50, 40, 32, 25, 20, 16, 12, 10, 8, 6, 5) that the width thresholds
                ' pick.
                Case 0
                    '创建合刀
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 50, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
                Case 1
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 40, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
                Case 2
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 32, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
                Case 3
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 25, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
                Case 4
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 20, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
                Case 5
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 16, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
                Case 6
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 12, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
                Case 7
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 10, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
                Case 8
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 8, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
                Case 9
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 6, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
                ' Index 10 is the last case. Any larger index matches nothing, and the sub returns
                ' without creating a tool.
                Case 10
                    CreateMillTool_5_Param(ThisToolName, ThisParentGroup, 5, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                    Exit Sub
            End Select

        End If
    End Sub
#End Region

    ''' <summary>
    ''' 从传入刀具组开始运算,当下级仅按空的话，会删除下级组，最终删除自己。
    ''' </summary>
    Public Sub CleanEmptyCamGroup(RootTag As Tag)
        ' AskMemberList fills the member count and tag array for RootTag. Only groups among the
        ' members are examined; other members are never deleted by this routine.
        Dim MemberNum As Integer
        Dim MemberTags() As Tag = Nothing
        '节点对象 
        Dim MemberSubNum As Integer = 0
        Dim MemverSubTags() As Tag = Nothing
        ' 找到sub 节点
        Dim MemberIsGroup As Boolean = False
        '  是否组
        Dim MemberRoot As Tag = 0
        ' 节点root
        Try
            ' 寻找中间传入组的所有节点。
            ufSess.Ncgroup.AskMemberList(RootTag, MemberNum, MemberTags)
            ' Turns the count into the last array index. A root with no members gives −1, so the
            ' loop does not run.
            MemberNum += -1
            ' The loop walks the array read at the start. Deletions and recursive passes made
            ' inside the loop do not change which tags it visits.
            For J As Integer = 0 To MemberNum
                '对每个小组进行相同动作。
                If ((MemberTags(J) <> 0)) Then
                    ' IsGroup sets MemberIsGroup for the tag. A value of False leaves the member
                    ' untouched.
                    ufSess.Ncgroup.IsGroup(MemberTags(J), MemberIsGroup)

                    '判断是不是刀具组,
                    If MemberIsGroup = True Then

                        ' Reads the sub-member count that decides between deleting the group and
                        ' recursing into it.
                        ufSess.Ncgroup.AskMemberList(MemberTags(J), MemberSubNum, MemverSubTags)

                        ' This inner Try swallows any failure for one member, so the remaining
                        ' siblings are still processed. The outer Try catches only failures in the
                        ' first member query or in the loop itself.
                        Try
                            '尝试，如果组为空
                            If (MemberSubNum <= 0) Then
                                ' A group named none, in any letter case, is never deleted. The
                                ' root lookup and recursion below do not run for it.
                                If Not (CType(NXObjectManager.Get(MemberTags(J)), NXOpen.CAM.NCGroup).Name.ToLower = "none") Then
                                    ' The group is deleted through UF by its tag. Only groups with
                                    ' zero members reach this line.
                                    ufSess.Obj.DeleteObject(MemberTags(J))
                                    '删除空的刀具组。
                                    Refresh_CAM_UiOnt() '刷新树，否则还会保留原来那个刀具虽然名称重复，但是是原来那个刀的对象。

                                    ' Reset before the query so the test below cannot see a root
                                    ' left over from an earlier member.
                                    MemberRoot = 0
                                    ' After an empty group is deleted, its root is cleaned again from
                                    ' the top. That way parents emptied by this deletion are removed
                                    ' on a later pass.
                                    ufSess.Ncgroup.AskRootOfObject(MemberTags(J), MemberRoot)
                                    '删除空组后，寻找上级 组
                                    If (MemberRoot <> 0) Then
                                        ' The recursive pass starts from the root again, so empty
                                        ' groups found anywhere under it are deleted in that pass
                                        ' as well.
                                        CleanEmptyCamGroup(MemberRoot)
                                        ' 如果上级不是为0，可以删除自己。如果已经为顶层集，则不删除。
                                    End If
                                End If

                            Else
                                ' A group that has members is cleaned recursively. After its empty
                                ' children are deleted, the root-level rerun above is what can
                                ' later remove the group itself.
                                CleanEmptyCamGroup(MemberTags(J))
                            End If

                        Catch ex As Exception
                        End Try

                    End If
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

#Region "设置公共移动刀轴向"


    ''' <summary>
    ''' Edits a planar milling operation that already has a part boundary set. Top and floor planes
    ''' are built through the points in ThisCutParam, normal to its tool axis. The top plane becomes
    ''' the boundary plane and the floor plane the floor. The curves are appended to that set, and
    ''' members 0 to ThisBoundaryIndex get ThisToolPosition. There is no check on a negative index.
    ''' </summary>
    Public Sub SetHzkPlanMillOperationBoundaryAndToolAxis(ByVal ThisPlanMillOperation As CAM.Operation,
                                                          ByVal ThisCutParam As CamCutParamStruct,
                                                          ByVal ThisBoundaryCurve() As Curve,
                                                          ByVal ThisBoundaryIndex As Integer,
                                                          ByVal ThisToolPosition As Integer
                                                          )
        Dim MyPlanarMillingOp As PlanarMilling
        ' Option Strict Off lets this run-time conversion turn the Operation into PlanarMilling;
        ' any other operation type fails here.
        MyPlanarMillingOp = ThisPlanMillOperation

        Dim PlanarMillingBuilder1 As NXOpen.CAM.PlanarMillingBuilder = Nothing
        PlanarMillingBuilder1 = TheWorkPart.CAMSetup.CAMOperationCollection.CreatePlanarMillingBuilder(MyPlanarMillingOp)
        Dim BoundaryIdx As Integer

        Dim MyToolAxis(2) As Double '刀轴
        MyToolAxis(0) = ThisCutParam.ToolAxis_xVect
        MyToolAxis(1) = ThisCutParam.ToolAxis_yVect
        MyToolAxis(2) = ThisCutParam.ToolAxis_zVect
        ' The axis is mapped as a vector from WCS to ACS, while the top and floor points below are
        ' mapped as points.
        Call MapVectWCS_to_ACS(MyToolAxis)
        Dim MyTopPlan(2) As Double '顶面平面
        MyTopPlan(0) = ThisCutParam.TopPlan_xPt
        MyTopPlan(1) = ThisCutParam.TopPlan_yPt
        MyTopPlan(2) = ThisCutParam.TopPlan_zPt
        Call MapWCS_to_ACS(MyTopPlan)
        Dim MyFloorPlan(2) As Double '底面平面
        MyFloorPlan(0) = ThisCutParam.FloorPlan_xPt
        MyFloorPlan(1) = ThisCutParam.FloorPlan_yPt
        MyFloorPlan(2) = ThisCutParam.FloorPlan_zPt
        Call MapWCS_to_ACS(MyFloorPlan)

        Dim ThisBoundarySet As NXOpen.CAM.BoundarySetPlanarMill
        ' This edits the first boundary set that already exists on the part boundary, so the
        ' operation must already have one. The Dalbezo variants create new sets instead.
        ThisBoundarySet = PlanarMillingBuilder1.PartBoundary.BoundaryList.FindItem(0)

        Dim SetOrigin As NXOpen.Point3d
        SetOrigin = New NXOpen.Point3d(MyTopPlan(0), MyTopPlan(1), MyTopPlan(2))
        Dim SetVector As NXOpen.Vector3d
        ' Both planes use this axis as their normal, so the top and floor planes are always
        ' parallel.
        SetVector = New NXOpen.Vector3d(MyToolAxis(0), MyToolAxis(1), MyToolAxis(2))

        Dim ThisPlanar As Plane = Nothing
        ThisPlanar = TheWorkPart.Planes.CreatePlane(SetOrigin, SetVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
        ThisPlanar.Evaluate()

        Dim ThisFloorPlanar As Plane = Nothing
        Dim SetOriginF As NXOpen.Point3d
        SetOriginF = New NXOpen.Point3d(MyFloorPlan(0), MyFloorPlan(1), MyFloorPlan(2))
        ThisFloorPlanar = TheWorkPart.Planes.CreatePlane(SetOriginF, SetVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
        ThisFloorPlanar.Evaluate()
        ' Assigning the floor plane alone is enough to set the operation's floor; the boundary set
        ' is not involved.
        PlanarMillingBuilder1.Geometry.FloorPlane = ThisFloorPlanar


        ' The boundary lies on the top plane, and the floor plane only bounds the cut depth.
        ThisBoundarySet.Plane = ThisPlanar


        '设置边界内外侧。
        If (ThisCutParam.BoundarySide_ID = 1) Then
            ThisBoundarySet.ToolSide = NXOpen.CAM.BoundarySet.ToolSideTypes.Inside
        Else
            ThisBoundarySet.ToolSide = NXOpen.CAM.BoundarySet.ToolSideTypes.Outside
        End If
        ThisBoundarySet.PlaneType = NXOpen.CAM.BoundarySet.PlaneTypes.Passed_thru

        Dim ThisStartPoint(2) As Double
        ' Reads the point at parameter 0 of the first curve, so the curve array must contain at
        ' least one curve. The point is passed to AppendCurves together with the top plane's
        ' matrix.
        Call AskCurvePt(ThisBoundaryCurve(0).Tag, 0, ThisStartPoint) '获取起点
        Dim DefaultMatrix As NXOpen.Point3d
        DefaultMatrix = New NXOpen.Point3d(ThisStartPoint(0), ThisStartPoint(1), ThisStartPoint(2))
        ThisBoundarySet.AppendCurves(ThisBoundaryCurve, DefaultMatrix, ThisPlanar.Matrix)

        '创建边界
        Dim ThisTagObject(ThisBoundaryIndex) As NXOpen.TaggedObject
        Dim ThisBoundaryMember(ThisBoundaryIndex) As NXOpen.CAM.BoundaryMemberSetPlanarMill

        For BoundaryIdx = 0 To ThisBoundaryIndex
            ThisTagObject(BoundaryIdx) = ThisBoundarySet.BoundaryMemberList.FindItem(BoundaryIdx)
            ThisBoundaryMember(BoundaryIdx) = ThisTagObject(BoundaryIdx)
            ' Option Strict Off lets TaggedObject be assigned to the member type in the line
            ' above, so a member of a different kind fails at run time.
            ThisBoundaryMember(BoundaryIdx).ToolPosition = ThisToolPosition
        Next
        ' Commit comes before the planes are destroyed, because the builder still refers to them
        ' until its changes are applied.
        PlanarMillingBuilder1.Commit()
        PlanarMillingBuilder1.Destroy()
        ThisPlanar.DestroyPlane()
        ThisFloorPlanar.DestroyPlane()
    End Sub

    ''' <summary>
    ''' Builds a new part boundary set from the curves on the top plane. It also edits the
    ''' operation's first check boundary set, which must already exist, reusing the same curves on a
    ''' plane through the part point. A negative ThisBoundaryIndex skips all boundary work, but the
    ''' floor plane is still applied and committed.
    ''' </summary>
    Public Sub SetDalbezoPlanMillOperationBoundaryAndToolAxis_OneBoundList(ByVal ThisPlanMillOperation As CAM.Operation,
                                                                       ByVal ThisCutParam As CamCutParamStruct,
                                                                       ByVal ThisBoundaryCurve() As Curve,
                                                                       ByVal ThisBoundaryIndex As Integer,
                                                                       ByVal ToolInSide As Boolean,
                                                                       ByVal ThisToolPosition As Integer
                                                                       )
        Dim MyPlanarMillingOp As PlanarMilling
        MyPlanarMillingOp = ThisPlanMillOperation

        Dim PlanarMillingBuilder1 As NXOpen.CAM.PlanarMillingBuilder = Nothing
        PlanarMillingBuilder1 = TheWorkPart.CAMSetup.CAMOperationCollection.CreatePlanarMillingBuilder(MyPlanarMillingOp)
        Dim BoundaryIdx As Integer

        Dim MyToolAxis(2) As Double '刀轴
        MyToolAxis(0) = ThisCutParam.ToolAxis_xVect
        MyToolAxis(1) = ThisCutParam.ToolAxis_yVect
        MyToolAxis(2) = ThisCutParam.ToolAxis_zVect
        Call MapVectWCS_to_ACS(MyToolAxis)
        Dim MyTopPlan(2) As Double '顶面平面
        MyTopPlan(0) = ThisCutParam.TopPlan_xPt
        MyTopPlan(1) = ThisCutParam.TopPlan_yPt
        MyTopPlan(2) = ThisCutParam.TopPlan_zPt
        Call MapWCS_to_ACS(MyTopPlan)
        Dim MyFloorPlan(2) As Double '底面平面
        MyFloorPlan(0) = ThisCutParam.FloorPlan_xPt
        MyFloorPlan(1) = ThisCutParam.FloorPlan_yPt
        MyFloorPlan(2) = ThisCutParam.FloorPlan_zPt
        Call MapWCS_to_ACS(MyFloorPlan)
        Dim MyPartPlan(2) As Double '部件平面
        MyPartPlan(0) = ThisCutParam.PartPlan_xPt
        MyPartPlan(1) = ThisCutParam.PartPlan_yPt
        MyPartPlan(2) = ThisCutParam.PartPlan_zPt
        ' The part point gives the height of the plane that holds the check boundary.
        Call MapWCS_to_ACS(MyPartPlan)

        Dim SetOrigin As NXOpen.Point3d
        SetOrigin = New NXOpen.Point3d(MyTopPlan(0), MyTopPlan(1), MyTopPlan(2))
        Dim SetVector As NXOpen.Vector3d
        SetVector = New NXOpen.Vector3d(MyToolAxis(0), MyToolAxis(1), MyToolAxis(2))

        Dim ThisPlanar As Plane = Nothing
        ThisPlanar = TheWorkPart.Planes.CreatePlane(SetOrigin, SetVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
        ThisPlanar.Evaluate()

        Dim SetOriginP As NXOpen.Point3d
        SetOriginP = New NXOpen.Point3d(MyPartPlan(0), MyPartPlan(1), MyPartPlan(2))
        Dim ThisPartPlanar As Plane = Nothing
        ThisPartPlanar = TheWorkPart.Planes.CreatePlane(SetOriginP, SetVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
        ThisPartPlanar.Evaluate()

        Dim ThisFloorPlanar As Plane = Nothing
        Dim SetOriginF As NXOpen.Point3d
        SetOriginF = New NXOpen.Point3d(MyFloorPlan(0), MyFloorPlan(1), MyFloorPlan(2))
        ThisFloorPlanar = TheWorkPart.Planes.CreatePlane(SetOriginF, SetVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
        ThisFloorPlanar.Evaluate()
        PlanarMillingBuilder1.Geometry.FloorPlane = ThisFloorPlanar

        Dim ThisPartBoundary As NXOpen.CAM.BoundaryPlanarMill = Nothing
        ThisPartBoundary = PlanarMillingBuilder1.PartBoundary
        Dim ThisBoundarySetList As NXOpen.CAM.BoundarySetList = Nothing
        ThisBoundarySetList = ThisPartBoundary.BoundaryList
        ' The item returned here is not used; new sets are appended to this list further down.
        ThisBoundarySetList.FindItem(0)

        If ThisBoundaryIndex >= 0 Then
            '创建边界
            Dim ThisBoundarySet As NXOpen.CAM.BoundarySetPlanarMill = ThisPartBoundary.CreateBoundarySetPlanarMill()
            ThisBoundarySet.Plane = ThisPlanar
            ThisBoundarySet.PlaneType = NXOpen.CAM.BoundarySet.PlaneTypes.Passed_thru

            '设置边界内外侧。
            If ToolInSide Then
                ThisBoundarySet.ToolSide = NXOpen.CAM.BoundarySet.ToolSideTypes.Inside
            Else
                ThisBoundarySet.ToolSide = NXOpen.CAM.BoundarySet.ToolSideTypes.Outside
            End If

            Dim ThisStartPoint(2) As Double
            Call AskCurvePt(ThisBoundaryCurve(0).Tag, 0, ThisStartPoint) '获取起点
            Dim DefaultMatrix As NXOpen.Point3d
            DefaultMatrix = New NXOpen.Point3d(ThisStartPoint(0), ThisStartPoint(1), ThisStartPoint(2))
            ThisBoundarySet.AppendCurves(ThisBoundaryCurve, DefaultMatrix, ThisPlanar.Matrix)
            ' Append runs only after the plane, side and curves are set, so the set joins the list
            ' fully defined.
            ThisBoundarySetList.Append(ThisBoundarySet)

            '检查边界
            Dim ThisCheckBoundarySet As NXOpen.CAM.BoundarySetPlanarMill
            ' The check boundary keeps the tool inside the same curves, measured on the part plane
            ' rather than the top plane.
            ThisCheckBoundarySet = PlanarMillingBuilder1.CheckBoundary.BoundaryList.FindItem(0)
            ThisCheckBoundarySet.ToolSide = NXOpen.CAM.BoundarySet.ToolSideTypes.Inside
            ThisCheckBoundarySet.PlaneType = NXOpen.CAM.BoundarySet.PlaneTypes.Passed_thru
            ThisCheckBoundarySet.Plane = ThisPartPlanar
            ThisCheckBoundarySet.AppendCurves(ThisBoundaryCurve, DefaultMatrix, ThisPartPlanar.Matrix)
            ThisCheckBoundarySet.CustomStock = True
            ' The check stock is the part floor stock minus 0.05. Example: PartStock_F = 0.3 gives
            ' 0.25, and 0 gives −0.05.
            ThisCheckBoundarySet.Stock = ThisCutParam.PartStock_F - 0.05

            Dim ThisTagObject(ThisBoundaryIndex) As NXOpen.TaggedObject
            For BoundaryIdx = 0 To ThisBoundaryIndex
                ThisTagObject(BoundaryIdx) = ThisBoundarySet.BoundaryMemberList.FindItem(BoundaryIdx)
                ' Tool positions are set only on the new part boundary set, never on the check
                ' boundary set.
                CType(ThisTagObject(BoundaryIdx), NXOpen.CAM.BoundaryMemberSetPlanarMill).ToolPosition = ThisToolPosition
            Next
        End If

        PlanarMillingBuilder1.Commit()
        PlanarMillingBuilder1.Destroy()
        ' The temporary planes are removed by tag through UF after Commit, while the Hzk variant
        ' uses DestroyPlane instead. All three planes are deleted even when the boundary block was
        ' skipped.
        ufSess.Obj.DeleteObject(ThisPlanar.Tag)
        ufSess.Obj.DeleteObject(ThisFloorPlanar.Tag)
        ufSess.Obj.DeleteObject(ThisPartPlanar.Tag)
    End Sub

    ''' <summary>
    ''' Adds two new part boundary sets from two curve lists that share the top plane. Curves in the
    ''' outside list keep the tool inside them, and curves in the inside list keep it outside them.
    ''' Each list is skipped when its index is negative. Only the outside list feeds the check
    ''' boundary, and only the inside set gets ThisToolPosition.
    ''' </summary>
    Public Sub SetDalbezoPlanMillOperationBoundaryAndToolAxis(ByVal ThisPlanMillOperation As CAM.Operation,
                                                          ByVal ThisCutParam As CamCutParamStruct,
                                                          ByVal ThisBoundaryCurveOutside() As Curve,
                                                          ByVal ThisBoundaryIndexOutside As Integer,
                                                          ByVal ThisBoundaryCurveInside() As Curve,
                                                          ByVal ThisBoundaryIndexInside As Integer,
                                                          ByVal ThisToolPosition As Integer
                                                          )
        Dim MyPlanarMillingOp As PlanarMilling
        MyPlanarMillingOp = ThisPlanMillOperation

        Dim PlanarMillingBuilder1 As NXOpen.CAM.PlanarMillingBuilder = Nothing
        PlanarMillingBuilder1 = TheWorkPart.CAMSetup.CAMOperationCollection.CreatePlanarMillingBuilder(MyPlanarMillingOp)
        Dim BoundaryIdx As Integer

        Dim MyToolAxis(2) As Double '刀轴
        MyToolAxis(0) = ThisCutParam.ToolAxis_xVect
        MyToolAxis(1) = ThisCutParam.ToolAxis_yVect
        MyToolAxis(2) = ThisCutParam.ToolAxis_zVect
        Call MapVectWCS_to_ACS(MyToolAxis)
        Dim MyTopPlan(2) As Double '顶面平面
        MyTopPlan(0) = ThisCutParam.TopPlan_xPt
        MyTopPlan(1) = ThisCutParam.TopPlan_yPt
        MyTopPlan(2) = ThisCutParam.TopPlan_zPt
        Call MapWCS_to_ACS(MyTopPlan)
        Dim MyFloorPlan(2) As Double '底面平面
        MyFloorPlan(0) = ThisCutParam.FloorPlan_xPt
        MyFloorPlan(1) = ThisCutParam.FloorPlan_yPt
        MyFloorPlan(2) = ThisCutParam.FloorPlan_zPt
        Call MapWCS_to_ACS(MyFloorPlan)
        Dim MyPartPlan(2) As Double '部件平面
        MyPartPlan(0) = ThisCutParam.PartPlan_xPt
        MyPartPlan(1) = ThisCutParam.PartPlan_yPt
        MyPartPlan(2) = ThisCutParam.PartPlan_zPt
        Call MapWCS_to_ACS(MyPartPlan)

        Dim SetOrigin As NXOpen.Point3d
        SetOrigin = New NXOpen.Point3d(MyTopPlan(0), MyTopPlan(1), MyTopPlan(2))
        Dim SetVector As NXOpen.Vector3d
        SetVector = New NXOpen.Vector3d(MyToolAxis(0), MyToolAxis(1), MyToolAxis(2))

        Dim ThisPlanar As Plane = Nothing
        ThisPlanar = TheWorkPart.Planes.CreatePlane(SetOrigin, SetVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
        ThisPlanar.Evaluate()

        Dim SetOriginP As NXOpen.Point3d
        SetOriginP = New NXOpen.Point3d(MyPartPlan(0), MyPartPlan(1), MyPartPlan(2))
        Dim ThisPartPlanar As Plane = Nothing
        ThisPartPlanar = TheWorkPart.Planes.CreatePlane(SetOriginP, SetVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
        ThisPartPlanar.Evaluate()

        Dim ThisFloorPlanar As Plane = Nothing
        Dim SetOriginF As NXOpen.Point3d
        SetOriginF = New NXOpen.Point3d(MyFloorPlan(0), MyFloorPlan(1), MyFloorPlan(2))
        ThisFloorPlanar = TheWorkPart.Planes.CreatePlane(SetOriginF, SetVector, NXOpen.SmartObject.UpdateOption.AfterModeling)
        ThisFloorPlanar.Evaluate()
        PlanarMillingBuilder1.Geometry.FloorPlane = ThisFloorPlanar

        Dim ThisPartBoundary As NXOpen.CAM.BoundaryPlanarMill = Nothing
        ThisPartBoundary = PlanarMillingBuilder1.PartBoundary
        Dim ThisBoundarySetList As NXOpen.CAM.BoundarySetList = Nothing
        ThisBoundarySetList = ThisPartBoundary.BoundaryList
        ThisBoundarySetList.FindItem(0)

        ' When ThisBoundaryIndexOutside is negative, this block is skipped, so neither the outer
        ' part boundary nor the check boundary is set.
        If ThisBoundaryIndexOutside >= 0 Then
            '外侧边界
            Dim ThisOutsideBoundarySet As NXOpen.CAM.BoundarySetPlanarMill = ThisPartBoundary.CreateBoundarySetPlanarMill()
            ThisOutsideBoundarySet.Plane = ThisPlanar
            ' Tool side Inside on the outer curves confines cutting to the area they enclose.
            ThisOutsideBoundarySet.ToolSide = NXOpen.CAM.BoundarySet.ToolSideTypes.Inside
            ThisOutsideBoundarySet.PlaneType = NXOpen.CAM.BoundarySet.PlaneTypes.Passed_thru

            Dim ThisStartPoint(2) As Double
            Call AskCurvePt(ThisBoundaryCurveOutside(0).Tag, 0, ThisStartPoint) '获取起点
            Dim DefaultMatrix As NXOpen.Point3d
            DefaultMatrix = New NXOpen.Point3d(ThisStartPoint(0), ThisStartPoint(1), ThisStartPoint(2))
            ' The start point for this append comes from the first curve in the outside list.
            ThisOutsideBoundarySet.AppendCurves(ThisBoundaryCurveOutside, DefaultMatrix, ThisPlanar.Matrix)
            ThisBoundarySetList.Append(ThisOutsideBoundarySet)

            '检查边界
            Dim ThisCheckBoundarySet As NXOpen.CAM.BoundarySetPlanarMill
            ' Changes the first check boundary set that already exists, which must be present on
            ' the operation. The outside curves are placed there on the part plane.
            ThisCheckBoundarySet = PlanarMillingBuilder1.CheckBoundary.BoundaryList.FindItem(0)
            ThisCheckBoundarySet.ToolSide = NXOpen.CAM.BoundarySet.ToolSideTypes.Inside
            ThisCheckBoundarySet.PlaneType = NXOpen.CAM.BoundarySet.PlaneTypes.Passed_thru
            ThisCheckBoundarySet.Plane = ThisPartPlanar
            ThisCheckBoundarySet.AppendCurves(ThisBoundaryCurveOutside, DefaultMatrix, ThisPartPlanar.Matrix)
            ThisCheckBoundarySet.CustomStock = True
            ' The stock is derived as in the single-list variant: PartStock_F − 0.05.
            ThisCheckBoundarySet.Stock = ThisCutParam.PartStock_F - 0.05
        End If

        If ThisBoundaryIndexInside >= 0 Then
            '内侧边界
            Dim ThisInsideBoundarySet As NXOpen.CAM.BoundarySetPlanarMill = ThisPartBoundary.CreateBoundarySetPlanarMill()
            ThisInsideBoundarySet.Plane = ThisPlanar
            ThisInsideBoundarySet.PlaneType = NXOpen.CAM.BoundarySet.PlaneTypes.Passed_thru
            ' Tool side Outside on the inner curves keeps the tool off the area they enclose, such
            ' as an island.
            ThisInsideBoundarySet.ToolSide = NXOpen.CAM.BoundarySet.ToolSideTypes.Outside

            Dim ThisInsideStartPoint(2) As Double
            Call AskCurvePt(ThisBoundaryCurveInside(0).Tag, 0, ThisInsideStartPoint) '获取起点
            Dim InsideMatrix As NXOpen.Point3d
            InsideMatrix = New NXOpen.Point3d(ThisInsideStartPoint(0), ThisInsideStartPoint(1), ThisInsideStartPoint(2))
            ' This append uses the start of the first inside curve rather than the outer start
            ' point.
            ThisInsideBoundarySet.AppendCurves(ThisBoundaryCurveInside, InsideMatrix, ThisPlanar.Matrix)
            ' The inside set is appended after the outside set, so the list holds the two sets in
            ' that order.
            ThisBoundarySetList.Append(ThisInsideBoundarySet)

            ' Only members 0 to ThisBoundaryIndexInside of the inside set receive
            ' ThisToolPosition. The outer set keeps the member tool positions it was created with.
            Dim ThisTagObject(ThisBoundaryIndexInside) As NXOpen.TaggedObject
            For BoundaryIdx = 0 To ThisBoundaryIndexInside
                ThisTagObject(BoundaryIdx) = ThisInsideBoundarySet.BoundaryMemberList.FindItem(BoundaryIdx)
                CType(ThisTagObject(BoundaryIdx), NXOpen.CAM.BoundaryMemberSetPlanarMill).ToolPosition = ThisToolPosition
            Next
        End If

        PlanarMillingBuilder1.Commit()
        PlanarMillingBuilder1.Destroy()
        ' As in the single-list variant, the three planes are deleted after Commit, whichever
        ' boundary blocks ran.
        ufSess.Obj.DeleteObject(ThisPlanar.Tag)
        ufSess.Obj.DeleteObject(ThisFloorPlanar.Tag)
        ufSess.Obj.DeleteObject(ThisPartPlanar.Tag)
    End Sub


#End Region

    ''' <summary>
    ''' Creates the session's CAM preferences builder and commits it without changing any value,
    ''' then destroys it.
    ''' </summary>
    Public Sub SetCamPrefernces()
        Dim CamPreferences As NXOpen.CAM.Preferences = TheSess.CAMSession.CreateCamPreferences()
        CamPreferences.Commit()
        CamPreferences.Destroy()
    End Sub

End Module
