' Configures an existing NX CAM planar milling operation from one cut-parameter structure, one
' form check box and form-level fields, then commits the changes. One PlanarMillingBuilder is
' opened on the operation and common stock, pattern, stepover and non-cutting settings are written
' first. Blocks keyed on MillMethType (0 to 4) then overwrite parts of those settings, so later
' assignments win and the order of the blocks matters. Feeds and speeds follow inside a Try; after
' it come the K-type pass widening, corner slowdown, clearance plane and tool axis, which are all
' derived from DalbezoPlanClearnce mapped from WCS to ACS.
Imports NXOpen
Imports NXOpen.Features
Imports NXOpen.Preferences

Imports NXOpen.CAM
Imports NXOpen.UF

Partial Public Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form


#Region "DALBEZO-创建平面铣工序方法"
    ''' <summary>
    ''' Every setting goes through one builder opened on ThisOperation, and nothing reaches the
    ''' operation until Commit near the end. MillMethType selects the branch: 0 and 4 are
    ''' standalone, 1 and 2 share a block, 2 adds its own block, and 3 is standalone. Any other
    ''' value gets only the common settings, feeds, corner control and clearance. ThisCutParam is a
    ''' structure passed by value, so the method never changes the caller's copy.
    ''' </summary>
    Private Sub SetDalbezoPlanMillOperation(ThisOperation As NXOpen.CAM.Operation, ThisCutParam As ModuleDALBEZO_Mill.CamCutParamStruct)
        ' All geometry created below (region start, predrill and clearance points, direction,
        ' plane) is added to this same work part.
        Dim theCAMSetup As CAMSetup = gate.TheWorkPart.CAMSetup
        Dim moBuilder1 As NXOpen.CAM.PlanarMillingBuilder
        ' The builder edits the existing operation rather than creating a new one, so any field
        ' not assigned below keeps its current value.
        moBuilder1 = theCAMSetup.CAMOperationCollection.CreatePlanarMillingBuilder(ThisOperation)
        ' Inheritance is switched off before the stock values are written, so the values below
        ' belong to this operation and are not taken from its parent group.
        moBuilder1.CutParameters.PartStock.InheritanceStatus = False
        moBuilder1.CutParameters.FloorStock.InheritanceStatus = False
        ' This pattern is replaced by RadialSpoke later for MillMethType 0 and 4 when
        ' Mill_K_Type_VerLevel is set.
        moBuilder1.CutPattern.CutPattern = ThisCutParam.CutPattern
        moBuilder1.CutParameters.PartStock.Value = ThisCutParam.PartStock
        ' The common depth is written once here. For MillMethType 1 and 2 it is also reused as the
        ' engage height when EnageHeigth is negative.
        moBuilder1.CutParameters.FloorStock.Value = ThisCutParam.FloorStock
        '创建切削层后，几何体高度不正确需要暂时做如下逻辑操作修改
        moBuilder1.CutLevel.CommonDepth.Value = ThisCutParam.CommonDepth
        ' The adjust register is written only for a positive number. With 0 or a negative number
        ' the operation keeps whatever register it already had.
        If ThisCutParam.ToolLenChangeAddjustAddressNum > 0 Then
            moBuilder1.ToolChangeSetting.AdjustRegister.Value = ThisCutParam.ToolLenChangeAddjustAddressNum
        End If
        ' The top cut levels are set to clip at critical depths for every mill type, because no
        ' branch below changes this flag.
        moBuilder1.CutLevel.TopOffCriticalDepths = True

        '设置步进值
        moBuilder1.BndStepover.PercentToolFlatBuilder.Value = ThisCutParam.ToolDiaPercentStepOver
        '设置刀路生成优化器为跨区域
        moBuilder1.NonCuttingBuilder.TransferWithinLevelsType = NXOpen.CAM.NcmPlanarBuilder.TransferWithinLevelsTypes.AcrossRegions
        ' This level-first order holds for every type except 1, whose block switches it to
        ' depth-first.
        moBuilder1.CutParameters.CutOrder = CAM.CutParametersCutOrderTypes.LevelFirst

        '进刀不设置最小安全距离
        moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Intent = CAM.ParamValueIntent.PartUnits
        moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Intent = CAM.ParamValueIntent.PartUnits

        '不设置final level
        moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Intent = CAM.ParamValueIntent.PartUnits
        '平面铣Z高度-进刀高度
        moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.HeightBuilder.Value = ThisCutParam.EnageHeigth
        ' Both engage heights are written again in later steps: identically for types 0, 3 and 4,
        ' and conditionally on the sign of EnageHeigth for types 1 and 2.
        moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.HeightBuilder.Value = ThisCutParam.EnageHeigth
        '平面铣Z高度-退刀高度
        moBuilder1.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Value = ThisCutParam.RetractHeigth
        ' The same arc angle goes to all four engage and retract builders. The type 1/2 block
        ' repeats three of these assignments, and types 0, 3 and 4 repeat the retract one.
        moBuilder1.NonCuttingBuilder.RetractAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
        moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
        moBuilder1.NonCuttingBuilder.EngageInitialOpenBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
        moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle


        ' This choice comes from a form control rather than ThisCutParam, so it depends on the
        ' dialog state when the method runs. For types 1 and 2 the OnShape type is replaced by
        ' ArcTangentCombination.
        If CheckBoxEngOnShape.Checked Then
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.EngRetType = NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes.OnShape
            ' Types 0, 3 and 4 overwrite this ramp angle with EnageClampAngle,
            ' EnageFloorClampAngle and EnageQiCaoClampAngle respectively, whether or not the box
            ' is checked.
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.HelicalRampAngleBuilder.Value = ThisCutParam.EnageClampAngle
        End If
        '自由模式参数=自动平面
        '10.1设置配置参数-封闭区域进刀选择矢量方向向上
        moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.HeightFrom = CAM.NcmPlanarEngRetBuilder.MeasureHeightFrom.ToolEnd
        '10.2进刀-开放区域-类型-线性-相切
        moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.LineTangent
        ' SomeValue makes the open-area engage use the minimum clearance value that each type
        ' branch supplies.
        moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.MinimumClearance = CAM.NcmPlanarEngRetBuilder.MinClearanceTypes.SomeValue
        moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.HeightBuilder.Intent = CAM.ParamValueIntent.PartUnits
        ' This repeats the open-area height assignment made above, now with its intent explicitly
        ' set to part units.
        moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.HeightBuilder.Value = ThisCutParam.EnageHeigth
        '10.3进刀-封闭区域-高度为进刀高度
        moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.HeightBuilder.Value = ThisCutParam.EnageHeigth
        '10.4退刀-开放区域-高度为退刀高度
        moBuilder1.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Intent = CAM.ParamValueIntent.PartUnits
        moBuilder1.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Value = ThisCutParam.RetractHeigth
        ' Setting retract minimum clearance to SomeValue here means the retract clearance values
        ' written in each branch take effect for every type.
        moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinimumClearance = CAM.NcmPlanarEngRetBuilder.MinClearanceTypes.SomeValue

        '1，内腔，铣深槽
        If ThisCutParam.StartEnageLocation < 2 And (ThisCutParam.MillMethType = 0 Or ThisCutParam.MillMethType = 2) Then
            '指定起始位置相关 集中到一起
            Dim RegionStartPoint As NXOpen.Point = Nothing
            ' A region start point is created only when StartEnageLocation is below 2 and the type
            ' is 0 or 2. For example, StartEnageLocation 1 with type 2 gets one, while type 1 or
            ' StartEnageLocation 2 gets none. A new point is added to the work part on each
            ' qualifying call.
            RegionStartPoint = gate.TheWorkPart.Points.CreatePoint(New Point3d(ThisCutParam.StartPoint_X, ThisCutParam.StartPoint_Y, ThisCutParam.StartPoint_Z))
            ' Dim with upper bound 0 gives a one-element array, which is what SetRegionStartPoints
            ' takes here.
            Dim RegionStartPoints(0) As NXOpen.Point
            RegionStartPoints(0) = RegionStartPoint
            '6.4操作-NC类-铣削设置-设置-点-指定文档
            moBuilder1.NonCuttingBuilder.SetRegionStartPoints(RegionStartPoints)
        End If

        '生成预钻孔点
        Dim PreDrillPoints(0) As NXOpen.Point
        ' The predrill point is always created in the work part. It is passed to the builder only
        ' for types 0, 3 and 4, and only when PreDrill_ID is true.
        Dim PreDrillPt As Point3d
        PreDrillPt.X = ThisCutParam.PreDrillPt_X
        PreDrillPt.Y = ThisCutParam.PreDrillPt_Y
        PreDrillPt.Z = ThisCutParam.PreDrillPt_Z
        PreDrillPoints(0) = gate.TheWorkPart.Points.CreatePoint(PreDrillPt)

        ' Type 0 uses ArcEngToolDep as a tool-dependent radius when UseToolDiaPercentEngID is set,
        ' and otherwise uses ArcEngCircleDia in part units. The same value goes to both open
        ' engage and retract radii.
        If ThisCutParam.MillMethType = 0 Then
            '常规参数 0
            If ThisCutParam.UseToolDiaPercentEngID Then '使用刀径百分比

                '进刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.ToolDep
                ' With ToolDep intent the value is read against the tool (the existing comment
                ' marks this as a tool-diameter percentage), so a change of tool rescales the arc.
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
                '退刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.ToolDep
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
                '设置圆追加角度
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
            Else
                '进刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.PartUnits
                ' In part units the value is an absolute length, so the arc stays the same size
                ' whatever the tool.
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
                '退刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.PartUnits
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle

            End If
            '自动平面-进刀-螺旋角度
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.HelicalRampAngleBuilder.Value = ThisCutParam.EnageClampAngle
            '自动平面-退刀-退刀高度为退刀高度
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Intent = CAM.ParamValueIntent.PartUnits
            '自动平面-退刀-最终-退刀高度为使用转换平面
            moBuilder1.NonCuttingBuilder.RetractFinalBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.UsePlane

            ' Type 0 uses the _R clearance values: one shared value for open and closed engage,
            ' and the separate B value for retract.
            moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_R
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_R

            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Intent = CAM.ParamValueIntent.PartUnits
            ' The retract intent was already part units from the common section. It is set again
            ' here just before the value.
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDistB_R
            '平面外形铣 常规参数工序 预钻下刀点
            If ThisCutParam.PreDrill_ID = True Then
                ' The predrill point is attached only when PreDrill_ID is true. Otherwise the
                ' point created above stays in the part but is not used by this operation.
                moBuilder1.NonCuttingBuilder.SetPredrillPoints(PreDrillPoints)
            End If

            '自动平面-退刀-类型-下刀方法为返回初始进刀
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.ReturnInitial
            ' UsePlane for the final retract is also set a few lines above in this branch. Types 3
            ' and 4 set the same value, while types 1 and 2 leave the final retract as it was.
            moBuilder1.NonCuttingBuilder.RetractFinalBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.UsePlane
        End If

        ' Type 1 switches to a comprehensive in-process workpiece with a reference tool. This
        ' makes the operation cut only what the reference tool left behind.
        If ThisCutParam.MillMethType = 1 Then
            '优化参数 1
            moBuilder1.CutParameters.IpwType = NXOpen.CAM.CutParametersIpwTypes.Comprehensive
            moBuilder1.ReferenceTool = ThisCutParam.PrefTool
            ' This overrides the LevelFirst order set in the common section, so only type 1 cuts
            ' depth-first.
            moBuilder1.CutParameters.CutOrder = CAM.CutParametersCutOrderTypes.DepthFirst
            moBuilder1.CutParameters.OutputUncutRegions.OverlapDistance = ThisCutParam.OverLapDist
            ' Value0 takes the inside tolerance and Value1 the outside tolerance. Type 2 writes
            ' the same pair in its own block.
            moBuilder1.CutParameters.Tolerances.Value0 = ThisCutParam.InsideTol
            moBuilder1.CutParameters.Tolerances.Value1 = ThisCutParam.OutTol
            ' Type 1 uses the _C clearance values, following the same open/closed/retract split as
            ' the other types.
            moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_C
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_C

            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Intent = CAM.ParamValueIntent.PartUnits
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDistB_C
        End If

        ' Types 1 and 2 share this block, which replaces the engage and retract types set earlier.
        ' Open-area engage changes from LineTangent to ReturnInitial, and closed-area engage
        ' changes to ArcTangentCombination.
        If ThisCutParam.MillMethType = 1 Or ThisCutParam.MillMethType = 2 Then
            '优化/清根 1/2
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.ArcTangentCombination
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.ArcTangentCombination
            moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.ReturnInitial
            '进刀矢量
            If ThisCutParam.UseToolDiaPercentEngID Then '使用刀径百分比

                '进刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.ToolDep
                ' Unlike types 0, 3 and 4, this block also sets the initial open-area engage
                ' radius, using the same value and intent as the open engage and retract radii.
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
                '退刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.ToolDep
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
                '起刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.EngageInitialOpenBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.ToolDep
                moBuilder1.NonCuttingBuilder.EngageInitialOpenBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
            Else
                '进刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.PartUnits
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
                '退刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.PartUnits
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
                '起刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.EngageInitialOpenBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.PartUnits
                moBuilder1.NonCuttingBuilder.EngageInitialOpenBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
            End If
            ' These repeat the common arc-angle assignments. The open-area engage arc angle is not
            ' repeated here.
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
            moBuilder1.NonCuttingBuilder.EngageInitialOpenBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
            moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.MinimumClearance = CAM.NcmPlanarEngRetBuilder.MinClearanceTypes.SomeValue
            moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.HeightBuilder.Intent = CAM.ParamValueIntent.PartUnits
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Intent = CAM.ParamValueIntent.PartUnits
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Value = ThisCutParam.RetractHeigth

            ' Retract minimum clearance is set again to SomeValue, as in the common section, so
            ' the type-specific retract clearance applies.
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinimumClearance = CAM.NcmPlanarEngRetBuilder.MinClearanceTypes.SomeValue
            ' A negative EnageHeigth switches both engage heights to CommonDepth and sets the
            ' retract height to 0, overriding RetractHeigth. Example: EnageHeigth -1 with
            ' CommonDepth 2 gives engage 2 and retract 0, while EnageHeigth 3 gives engage 3 and
            ' retract RetractHeigth. A value of exactly 0.0 takes the second path.
            If ThisCutParam.EnageHeigth < 0.0 Then
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.HeightBuilder.Value = ThisCutParam.CommonDepth
                moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.HeightBuilder.Value = ThisCutParam.CommonDepth
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Value = 0.0
            Else
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.HeightBuilder.Value = ThisCutParam.EnageHeigth
                moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.HeightBuilder.Value = ThisCutParam.EnageHeigth
            End If
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.ReturnInitial

            moBuilder1.NonCuttingBuilder.EngageInitialOpenBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.ReturnInitial
            moBuilder1.NonCuttingBuilder.EngageInitialOpenBuilder.HeightBuilder.Intent = CAM.ParamValueIntent.PartUnits
            ' The initial engage height comes from EnageIniHeigth, separate from the regular
            ' engage height.
            moBuilder1.NonCuttingBuilder.EngageInitialOpenBuilder.HeightBuilder.Value = ThisCutParam.EnageIniHeigth
            ' ZDepth clearance is used only for the initial open-area engage. Every other engage
            ' and retract uses SomeValue.
            moBuilder1.NonCuttingBuilder.EngageInitialOpenBuilder.MinimumClearance = CAM.NcmPlanarEngRetBuilder.MinClearanceTypes.ZDepth
        End If

        ' Type 2 runs after the shared 1/2 block, so its assignments win. The closed-area height
        ' reference moves from ToolEnd to CurrentLevel, and cutter compensation is configured
        ' here.
        If ThisCutParam.MillMethType = 2 Then
            '清根 2
            moBuilder1.NonCuttingBuilder.OverlapDistanceBuilder.Value = ThisCutParam.OverLapLength
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.HeightFrom = CAM.NcmPlanarEngRetBuilder.MeasureHeightFrom.CurrentLevel

            moBuilder1.CutParameters.Tolerances.Value0 = ThisCutParam.InsideTol
            moBuilder1.CutParameters.Tolerances.Value1 = ThisCutParam.OutTol
            moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F1
            ' Type 2 uses the _F1 clearance values.
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F1

            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Intent = CAM.ParamValueIntent.PartUnits
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDistB_F1

            ' The cutcom register is un-inherited and its toggle turned on before the value is
            ' written, so the operation outputs its own register number.
            moBuilder1.ToolChangeSetting.CutcomRegister.InheritanceStatus = False
            moBuilder1.ToolChangeSetting.CutcomRegisterToggle = True
            moBuilder1.ToolChangeSetting.CutcomRegister.Value = ThisCutParam.ToolCompAddressNum

            ' ToolCompPosition 0, 1 and 2 map to Off, Right and Left. Any other value leaves the
            ' compensation side already on the operation.
            If ThisCutParam.ToolCompPosition = 0 Then
                moBuilder1.NonCuttingBuilder.CutcomType = CAM.NcmPlanarBuilder.CutcomTypes.Off
            End If

            If ThisCutParam.ToolCompPosition = 1 Then
                moBuilder1.NonCuttingBuilder.CutcomType = CAM.NcmPlanarBuilder.CutcomTypes.Right
            End If

            If ThisCutParam.ToolCompPosition = 2 Then
                moBuilder1.NonCuttingBuilder.CutcomType = CAM.NcmPlanarBuilder.CutcomTypes.Left
            End If

            ' ToolCompUnit 0 makes ToolCompMinDist a part-units length, and 1 makes it
            ' tool-dependent. Any other value keeps the previous intent, but the distance below is
            ' still written.
            If ThisCutParam.ToolCompUnit = 0 Then
                moBuilder1.NonCuttingBuilder.CutcomMinimumMoveBuilder.Intent = CAM.ParamValueIntent.PartUnits
            End If

            If ThisCutParam.ToolCompUnit = 1 Then
                moBuilder1.NonCuttingBuilder.CutcomMinimumMoveBuilder.Intent = CAM.ParamValueIntent.ToolDep
            End If

            moBuilder1.NonCuttingBuilder.CutcomMinimumMoveBuilder.Value = ThisCutParam.ToolCompMinDist
            moBuilder1.NonCuttingBuilder.CutcomMinimumAngle = ThisCutParam.ToolCompMinAngle
            moBuilder1.NonCuttingBuilder.SuppressCutcom = ThisCutParam.ToolCompSuppressIfMindist
            moBuilder1.NonCuttingBuilder.CutcomOutputPlane = ThisCutParam.ToolCompOutPlan
            ' These flags are copied as given; the code does not check them against the
            ' compensation side.
            moBuilder1.NonCuttingBuilder.CutcomOutputContactPoint = ThisCutParam.ToolCompOutContactData

        End If

        ' Type 3 follows type 0's radius and retract pattern, but uses EnageFloorClampAngle for
        ' the ramp, the _F2 clearances, and explicit SomeValue clearance types.
        If ThisCutParam.MillMethType = 3 Then
            '清角 3


            If ThisCutParam.UseToolDiaPercentEngID Then '使用刀径百分比

                '进刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.ToolDep
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
                '退刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.ToolDep
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
                '设置圆追加角度
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
            Else
                '进刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.PartUnits
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
                '退刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.PartUnits
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
                '设置圆追加角度
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle

            End If

            '自动平面-进刀-螺旋角度
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.HelicalRampAngleBuilder.Value = ThisCutParam.EnageFloorClampAngle
            moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.MinimumClearance = CAM.NcmPlanarEngRetBuilder.MinClearanceTypes.SomeValue
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinimumClearance = CAM.NcmPlanarEngRetBuilder.MinClearanceTypes.SomeValue

            moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F2
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F2

            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Intent = CAM.ParamValueIntent.PartUnits
            ' Types 3 and 4 share the _F2 clearance values.
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDistB_F2
            '平面外形铣 清角参数
            If ThisCutParam.PreDrill_ID = True Then
                ' The predrill point is attached only when PreDrill_ID is true. It is the same
                ' one-element array built earlier, so types 0, 3 and 4 attach the same point.
                moBuilder1.NonCuttingBuilder.SetPredrillPoints(PreDrillPoints)
            End If
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.ReturnInitial
            moBuilder1.NonCuttingBuilder.RetractFinalBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.UsePlane
        End If

        ' Type 4 uses its own ramp angle (EnageQiCaoClampAngle) and the same _F2 clearances as
        ' type 3. It does not set the clearance types itself, relying on the SomeValue set in the
        ' common section.
        If ThisCutParam.MillMethType = 4 Then
            '其他铣 4
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.HelicalRampAngleBuilder.Value = ThisCutParam.EnageQiCaoClampAngle
            moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F2
            moBuilder1.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F2

            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Intent = CAM.ParamValueIntent.PartUnits
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDistB_F2
            If ThisCutParam.PreDrill_ID = True Then

                moBuilder1.NonCuttingBuilder.SetPredrillPoints(PreDrillPoints)
            End If

            If ThisCutParam.UseToolDiaPercentEngID Then '使用刀径百分比

                '进刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.ToolDep
                ' This radius logic is the same as in types 0 and 3, selected by
                ' UseToolDiaPercentEngID.
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
                '退刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.ToolDep
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
                '设置圆追加角度
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
            Else
                '进刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.PartUnits
                moBuilder1.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
                '退刀-开放区域 矢量
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = CAM.ParamValueIntent.PartUnits
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
                '设置圆追加角度
                moBuilder1.NonCuttingBuilder.RetractAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
            End If
            moBuilder1.NonCuttingBuilder.RetractAreaBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.ReturnInitial
            ' As in types 0 and 3, retracts return to the initial engage and the final retract
            ' uses the transfer plane.
            moBuilder1.NonCuttingBuilder.RetractFinalBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.UsePlane

        End If


        '进给和速度
        Try
            ' Any exception from the feeds and speeds destroys the builder without a commit and is
            ' passed to the caller, which shows it; the corner, tool axis and clearance settings
            ' below do not run.
            moBuilder1.FeedsBuilder.SpindleRpmToggle = True

            ' The spindle toggle is switched on just before this, so the rpm is written as the
            ' operation's own value.
            moBuilder1.FeedsBuilder.SpindleRpmBuilder.Value = ThisCutParam.SpindleSpeed
            moBuilder1.FeedsBuilder.FeedCutBuilder.InheritanceStatus = False
            moBuilder1.FeedsBuilder.FeedCutBuilder.Unit = FeedRateUnit.PerMinute
            ' Each feed is first un-inherited and given per-minute units, then given a value, so
            ' the number is read as a per-minute feed for this operation.
            moBuilder1.FeedsBuilder.FeedCutBuilder.Value = ThisCutParam.CutFeedrat
            moBuilder1.FeedsBuilder.FeedEngageBuilder.InheritanceStatus = False

            moBuilder1.FeedsBuilder.FeedEngageBuilder.Unit = FeedRateUnit.PerMinute
            moBuilder1.FeedsBuilder.FeedFirstCutBuilder.InheritanceStatus = False
            moBuilder1.FeedsBuilder.FeedFirstCutBuilder.Unit = FeedRateUnit.PerMinute
            moBuilder1.FeedsBuilder.FeedStepoverBuilder.InheritanceStatus = False
            moBuilder1.FeedsBuilder.FeedStepoverBuilder.Unit = FeedRateUnit.PerMinute
            moBuilder1.FeedsBuilder.FeedRetractBuilder.InheritanceStatus = False
            moBuilder1.FeedsBuilder.FeedRetractBuilder.Unit = FeedRateUnit.PerMinute
            ' Engage, first-cut, stepover and retract feeds all take the cutting feed, so these
            ' moves run at the same rate as the cut.
            moBuilder1.FeedsBuilder.FeedEngageBuilder.Value = ThisCutParam.CutFeedrat
            moBuilder1.FeedsBuilder.FeedFirstCutBuilder.Value = ThisCutParam.CutFeedrat
            moBuilder1.FeedsBuilder.FeedStepoverBuilder.Value = ThisCutParam.CutFeedrat
            moBuilder1.FeedsBuilder.FeedRetractBuilder.Value = ThisCutParam.CutFeedrat
            ' Recalculation is based on rpm and runs after every feed value and unit is in place,
            ' so it works from the final numbers before SetMachiningData stores them.
            moBuilder1.FeedsBuilder.RecalculateData(CAM.FeedsBuilder.RecalcuateBasedOn.Rpm)
            moBuilder1.FeedsBuilder.SetMachiningData()

        Catch ex As Exception
            ' Destroy releases the builder before the exception is rethrown. Throw without an
            ' argument keeps the original stack trace for the caller.
            moBuilder1.Destroy()
            Throw
        End Try

        '如果是K型根据重叠率创建平面铣后扩优化参数
        If Mill_K_Type_VerLevel Then
            ' The K-type change applies only to types 0 and 4. It replaces the cut pattern set
            ' from ThisCutParam and the AcrossRegions transfer set in the common section.
            If ThisCutParam.MillMethType = 0 Or ThisCutParam.MillMethType = 4 Then
                moBuilder1.CutPattern.CutPattern = CAM.CutPatternBuilder.Types.RadialSpoke
                moBuilder1.CutLevel.CutLevelType = CAM.CutLevelPlanar.Types.Between
                ' AdditionalPasses is TheDalbezoWidth divided by the stepover distance, plus one.
                ' Example: width 10, ToolDiameter 10 and stepover 50 give 10 / (10 * 50 * 0.01) =
                ' 2, so 3 passes. CInt rounds halves to even, so 2.5 becomes 2. ToolDiameter and
                ' ToolDiaPercentStepOver must be nonzero here.
                moBuilder1.AdditionalPasses = CInt(TheDalbezoWidth / (ThisCutParam.ToolDiameter * ThisCutParam.ToolDiaPercentStepOver * 0.01)) + 1
                ' Finish-area-first transfer replaces AcrossRegions only in this K-type case.
                moBuilder1.NonCuttingBuilder.TransferWithinLevelsType = CAM.NcmPlanarBuilder.TransferWithinLevelsTypes.FinishAreaFirst
            End If

        End If

        '拐角控制======2021年5月13号改进优化
        '0不减速切削1自动减速切削
        moBuilder1.CutParameters.CornerControl.AdjustFeedRateOption = CAM.CornerControlBuilder.AdjustFeedRateOptions.Never
        ' Feed-rate adjustment defaults to Never and is changed only when ArcSpeedControl is true,
        ' so a false flag always clears any earlier setting.
        If ThisCutParam.ArcSpeedControl Then
            moBuilder1.CutParameters.CornerControl.AdjustFeedRateOption = CAM.CornerControlBuilder.AdjustFeedRateOptions.FeedRateBasedOnMultiplierAngleEngageRetract
        End If

        '仅在外角上0减速行进1遇到所有角时减速
        '20230608修改外形铣优化也增加仅在侧边缘遇到第7个问题
        moBuilder1.CutParameters.CornerControl.SlowdownDistanceOption = CAM.CornerControlBuilder.SlowdownDistanceOptions.TravelDistance
        ' For type 2 only CornerSpeedControl matters. For other types CornerSpeedOnlyOnSide must
        ' also be false. Example: control true with only-on-side true gives CornerDistance for
        ' type 2 but keeps TravelDistance for type 0.
        If ThisCutParam.MillMethType = 2 Then
            If ThisCutParam.CornerSpeedControl Then
                moBuilder1.CutParameters.CornerControl.SlowdownDistanceOption = CAM.CornerControlBuilder.SlowdownDistanceOptions.CornerDistance
            End If
        Else
            If ThisCutParam.CornerSpeedControl Then
                '除去只在侧边缘遇到,其余都减速
                If Not ThisCutParam.CornerSpeedOnlyOnSide Then
                    moBuilder1.CutParameters.CornerControl.SlowdownDistanceOption = CAM.CornerControlBuilder.SlowdownDistanceOptions.CornerDistance
                End If
            End If
        End If


        '角的角度
        '最小补偿比率
        '最大补偿比率
        moBuilder1.CutParameters.CornerControl.MinCompensationFactor.Value = ThisCutParam.ArcSpeedMinScale
        ' The compensation factors and the corner values below are written for every type, even
        ' when feed adjustment stays Never.
        moBuilder1.CutParameters.CornerControl.MaxCompensationFactor.Value = ThisCutParam.ArcSpeedMaxScale
        '角距离
        '距离百分比
        '减速百分比

        moBuilder1.CutParameters.CornerControl.ToolDiameterPercent.Value = ThisCutParam.CornerSpeedDist_ToolPer
        ' The slowdown distance is a percentage of tool diameter, and the slowdown is a percentage
        ' of feed.
        moBuilder1.CutParameters.CornerControl.SlowdownPercent.Value = ThisCutParam.CornerSpeedSlowTo
        '步数
        moBuilder1.CutParameters.CornerControl.NumberOfSteps = ThisCutParam.CornerSpeedStepNum
        '最小角度
        moBuilder1.CutParameters.CornerControl.MinimumCornerAngle.Value = ThisCutParam.CornerSpeedMinAngle
        ' The minimum and maximum angles bound which corners get the slowdown and are copied as
        ' given, without any order check.
        moBuilder1.CutParameters.CornerControl.MaximumCornerAngle.Value = ThisCutParam.CornerSpeedMaxAngle

        '32.1.5平面铣设置安全平面值
        '设置安全平面选项为当前对象
        moBuilder1.NonCuttingBuilder.ClearanceBuilder.ClearanceType = CAM.NcmClearanceBuilder.ClearanceTypes.CurrentObject
        '设置安全平面值
        Dim ClearancePt(2) As Double
        ' DalbezoPlanClearnce is given in WCS. MapWCS_to_ACS converts the array in place, and the
        ' converted values are read back from the same array.
        ClearancePt(0) = DalbezoPlanClearnce.xPt
        ' Each coordinate is copied into the array before the mapping call because the mapping
        ' works on the array, not on the source fields.
        ClearancePt(1) = DalbezoPlanClearnce.yPt
        ClearancePt(2) = DalbezoPlanClearnce.zpt

        Comput.MapWCS_to_ACS(ClearancePt)

        Dim ClearancePoint3d As NXOpen.Point3d = New Point3d(ClearancePt(0), ClearancePt(1), ClearancePt(2))
        gate.TheWorkPart.Points.CreatePoint(ClearancePoint3d)
        Dim ClearanceVect(2) As Double
        ClearanceVect(0) = DalbezoPlanClearnce.xVect
        ClearanceVect(1) = DalbezoPlanClearnce.yVect
        ClearanceVect(2) = DalbezoPlanClearnce.zVect

        ' The direction vector is mapped with the vector routine, also in place, and then read
        ' back from ClearanceVect.
        Comput.MapVectWCS_to_ACS(ClearanceVect)

        Dim ClearanceVector3d As NXOpen.Vector3d = New Vector3d(ClearanceVect(0), ClearanceVect(1), ClearanceVect(2))
        ' This direction shares the mapped origin and normal with the plane below and becomes the
        ' fixed tool axis, so the tool axis is always the clearance plane's normal.
        Dim ClearanceDirection As NXOpen.Direction = gate.TheWorkPart.Directions.CreateDirection(ClearancePoint3d, ClearanceVector3d, SmartObject.UpdateOption.AfterModeling)
        '创建坐标系方向为当前对象的方向
        Dim theCsys As NXOpen.Plane
        ' The plane is built from the same mapped point and vector and is evaluated before its
        ' method is set to XYZ.
        theCsys = gate.TheWorkPart.Planes.CreatePlane(ClearancePoint3d, ClearanceVector3d, SmartObject.UpdateOption.AfterModeling)
        theCsys.Evaluate()
        theCsys.SetMethod(NXOpen.PlaneTypes.MethodType.XYZ)
        '6.20操作-NC类-铣削设置-设置-矢量-选择面(矢量使用命令)
        moBuilder1.ToolAxisFix.ToolAxisType = CAM.ToolAxisFixed.Types.Vector
        moBuilder1.ToolAxisFix.Vector = ClearanceDirection

        ' The builder keeps a reference to theCsys, so the plane must still exist when Commit
        ' runs.
        moBuilder1.NonCuttingBuilder.ClearanceBuilder.PlaneXform = theCsys

        ' Commit writes every setting above into ThisOperation. Destroy then frees the builder.
        moBuilder1.Commit()
        moBuilder1.Destroy()
        ' The plane is deleted only after Commit and Destroy, once the builder no longer holds it.
        gate.ufSess.Obj.DeleteObject(theCsys.Tag)
    End Sub

#End Region


End Class
