' Configures an existing planar-milling CAM operation from one cut-parameter structure, through a
' single PlanarMillingBuilder that is created first, edited in place and committed at the end.
' Settings shared by every method are written first: stock, cut pattern, cut level, stepover,
' feeds and default engage and retract values. Then a chain of independent If blocks keyed on
' MillMethType (0, 1, 2, 3, 4, 10) overwrites parts of those settings, so the block order decides
' the final values; type 2 passes through two blocks and type 10 through two. Corner slowdown and
' cutter compensation follow. Last, a clearance plane and a fixed tool axis are built from WCS
' inputs that are mapped to the absolute system, and the builder is committed.
Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormCreateSolid_Hzk_And_Operation
    Inherits Form

    ''' <summary>
    ''' ThisOperation must be an operation that CreatePlanarMillingBuilder accepts. The method
    ''' writes into the work part held by gate, and adds to it the points, the direction and the
    ''' plane it creates. MillMethType values outside 0, 1, 2, 3, 4 and 10 get only the shared
    ''' settings.
    ''' </summary>
    Private Sub SetHzkPlanMillOperation(ByVal ThisOperation As CAM.Operation, ByVal ThisCutParam As ModuleDALBEZO_Mill.CamCutParamStruct)
        ' The builder holds the edits until Commit at the end of the method. The Catch below
        ' destroys it when a feed setting fails.
        Dim ThisMillOpBuilder As CAM.PlanarMillingBuilder = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreatePlanarMillingBuilder(ThisOperation)

        ' Inheritance is turned off so the stock values assigned below stay on this operation and
        ' are not taken from its parent group.
        ThisMillOpBuilder.CutParameters.PartStock.InheritanceStatus = False
        ThisMillOpBuilder.CutParameters.FloorStock.InheritanceStatus = False

        ThisMillOpBuilder.CutPattern.CutPattern = ThisCutParam.CutPattern
        ThisMillOpBuilder.CutParameters.PartStock.Value = ThisCutParam.PartStock
        ThisMillOpBuilder.CutParameters.FloorStock.Value = ThisCutParam.FloorStock
        ThisMillOpBuilder.CutLevel.CommonDepth.Value = ThisCutParam.CommonDepth
        ThisMillOpBuilder.CutLevel.TopOffCriticalDepths = True
        ThisMillOpBuilder.BndStepover.PercentToolFlatBuilder.Value = ThisCutParam.ToolDiaPercentStepOver
        ' Zero or negative register numbers are skipped, so the builder keeps whatever adjust
        ' register it already had.
        If ThisCutParam.ToolLenChangeAddjustAddressNum > 0 Then
            ThisMillOpBuilder.ToolChangeSetting.AdjustRegister.Value = ThisCutParam.ToolLenChangeAddjustAddressNum
        End If
        ' This transfer type is written as the same literal enum value for every method type.
        ThisMillOpBuilder.NonCuttingBuilder.TransferWithinLevelsType = CType(2, NXOpen.CAM.NcmPlanarBuilder.TransferWithinLevelsTypes)

        '【K】选择开放区域保持最佳的进刀角
        ThisMillOpBuilder.CutParameters.CutOrder = CType(0, NXOpen.CAM.CutParametersCutOrderTypes)

        ' PartUnits makes the clearance values assigned later plain lengths in part units rather
        ' than values that depend on the tool.
        ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
        ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
        ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.MinClearanceBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits

        ' Every type gets these heights. The type 1 and 2 block writes the same two engage values
        ' again after it forces PartUnits on the open-area height.
        ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.HeightBuilder.Value = ThisCutParam.EnageHeigth
        ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.HeightBuilder.Value = ThisCutParam.EnageHeigth
        ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Value = ThisCutParam.RetractHeigth

        ' Any NXException from the feed settings releases the builder and is passed on to the
        ' caller, so the operation is not committed.
        Try
            ' The spindle toggle is switched on so the RPM value below is output with the
            ' operation.
            ThisMillOpBuilder.FeedsBuilder.SpindleRpmToggle = 1
            ThisMillOpBuilder.FeedsBuilder.SpindleRpmBuilder.Value = ThisCutParam.SpindleSpeed

            ' Each feed has inheritance cleared and its unit set to per minute before any value is
            ' written, so the value is read in that unit.
            ThisMillOpBuilder.FeedsBuilder.FeedCutBuilder.InheritanceStatus = False
            ThisMillOpBuilder.FeedsBuilder.FeedCutBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            ThisMillOpBuilder.FeedsBuilder.FeedCutBuilder.Value = ThisCutParam.CutFeedrat

            ThisMillOpBuilder.FeedsBuilder.FeedEngageBuilder.InheritanceStatus = False
            ThisMillOpBuilder.FeedsBuilder.FeedEngageBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute

            ThisMillOpBuilder.FeedsBuilder.FeedFirstCutBuilder.InheritanceStatus = False
            ThisMillOpBuilder.FeedsBuilder.FeedFirstCutBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute

            ThisMillOpBuilder.FeedsBuilder.FeedStepoverBuilder.InheritanceStatus = False
            ThisMillOpBuilder.FeedsBuilder.FeedStepoverBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute

            ThisMillOpBuilder.FeedsBuilder.FeedRetractBuilder.InheritanceStatus = False
            ThisMillOpBuilder.FeedsBuilder.FeedRetractBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute

            ' The engage, first-cut, stepover and retract feeds all copy the cutting feed. For
            ' example, a CutFeedrat of 1200 gives 1200 per minute on all five feeds.
            ThisMillOpBuilder.FeedsBuilder.FeedEngageBuilder.Value = ThisCutParam.CutFeedrat
            ThisMillOpBuilder.FeedsBuilder.FeedFirstCutBuilder.Value = ThisCutParam.CutFeedrat
            ThisMillOpBuilder.FeedsBuilder.FeedStepoverBuilder.Value = ThisCutParam.CutFeedrat
            ThisMillOpBuilder.FeedsBuilder.FeedRetractBuilder.Value = ThisCutParam.CutFeedrat

            ' The recalculation runs only after every feed value is in place, and SetMachiningData
            ' follows it. Changing the order would recalculate from values that are not yet set.
            ThisMillOpBuilder.FeedsBuilder.RecalculateData(CType(1, NXOpen.CAM.FeedsBuilder.RecalcuateBasedOn))
            ThisMillOpBuilder.FeedsBuilder.SetMachiningData()

        Catch ex As NXException
            ThisMillOpBuilder.Destroy()
            Throw
        End Try

        '编辑预钻孔点参数
        Dim ThisPreDrillPts(0) As Point
        Dim ThisPrePtsPos As NXOpen.Point3d
        ThisPrePtsPos.X = ThisCutParam.PreDrillPt_X
        ThisPrePtsPos.Y = ThisCutParam.PreDrillPt_Y
        ThisPrePtsPos.Z = ThisCutParam.PreDrillPt_Z
        ThisPreDrillPts(0) = gate.TheWorkPart.Points.CreatePoint(ThisPrePtsPos)

        ' Type 0 is the only type whose engage clearance comes from MinClearnceDist_R. Of the arc
        ' radii it sets only the retract one, choosing between a tool-dependent value and a
        ' part-unit constant.
        If ThisCutParam.MillMethType = 0 Then
            '选择圆直径对应刀具直径百分比定义
            If ThisCutParam.UseToolDiaPercentEngID Then
                '以刀直径百分比设置
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.ToolDep
                ' The ToolDep intent pairs with ArcEngToolDep and the PartUnits intent with
                ' ArcEngCircleDia. The same pairing repeats in the type 1/2, 2/10 and 3 blocks.
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
            Else
                '以常数设置
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
            End If

            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits

            ' Only type 0 sets the final retract here. Type 10 also writes 0 to it later.
            ThisMillOpBuilder.NonCuttingBuilder.RetractFinalBuilder.EngRetType = CType(0, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes) '如果自动回到开始点无效
            '设置最小安全距离
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_R
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_R

            '编辑预钻孔点参数
            If ThisCutParam.PreDrill_ID Then
                ThisMillOpBuilder.NonCuttingBuilder.SetPredrillPoints(ThisPreDrillPts)
            End If
        End If

        ' Type 1 sets the in-process workpiece type, the reference tool, cut order 1, the overlap
        ' and the tolerances. Its engage clearance is MinClearnceDist_C.
        If ThisCutParam.MillMethType = 1 Then
            '选择工作几何体为刀路1，第一个变量设置10，这是一个隐含值，查询刀路有此"Param10",根据对话框勾选的内容设置这个隐含值
            ThisMillOpBuilder.CutParameters.IpwType = CType(5, NXOpen.CAM.CutParametersIpwTypes)
            '选择参考刀具为球刀D25R12.5，这个变量好像可以不设置，自动给后面一个值
            ThisMillOpBuilder.ReferenceTool = ThisCutParam.PrefTool

            '设置使用未切削/精加工几何体2
            ThisMillOpBuilder.CutParameters.CutOrder = CType(1, NXOpen.CAM.CutParametersCutOrderTypes)
            ThisMillOpBuilder.CutParameters.OutputUncutRegions.OverlapDistance = ThisCutParam.OverLapDist '设置刀轨重叠距离
            '刀路中的公差设置为0.005，公差1的默认值：刀具直径的10%。
            ThisMillOpBuilder.CutParameters.Tolerances.Value0 = ThisCutParam.InsideTol
            ThisMillOpBuilder.CutParameters.Tolerances.Value1 = ThisCutParam.OutTol
            '设置圆弧安全距离:径向3（没有径向参数设置）,径向非切削移动-圆弧安全距离:径向3
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_C
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_C
        End If

        ' For types 1, 2 and 10 a later block replaces this closed-area engage type, so for those
        ' types only the ramp angle written here remains.
        If ThisCutParam.EnageType = 0 Then '封闭区域下刀方式为线性下刀 32
            '下降刀轨:螺旋,下降刀轨:倾斜角
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.EngRetType = CType(4, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.HelicalRampAngleBuilder.Value = ThisCutParam.EnageClampAngle

        End If

        '封闭区域从下一级层顶设置， 
        ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.HeightFrom = CType(1, NXOpen.CAM.NcmPlanarEngRetBuilder.MeasureHeightFrom)

        '螺旋插铣下刀 3,33
        ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.EngRetType = CType(1, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)

        ' Type 2 continues into the next block, which overrides the open-area engage, the minimum
        ' clearance type and the clearance values set here. Type 1 keeps what this block writes.
        If ThisCutParam.MillMethType = 1 Or ThisCutParam.MillMethType = 2 Then
            '螺旋插铣下刀（方法1,2）,30
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.EngRetType = CType(2, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.EngRetType = CType(7, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)

            '选择圆直径对应刀具直径百分比定义

            If ThisCutParam.UseToolDiaPercentEngID Then
                '以刀直径百分比设置
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.ToolDep
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.ToolDep
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
            Else
                '以常数设置
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
            End If

            '设置最小安全距离
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.MinimumClearance = CType(1, NXOpen.CAM.NcmPlanarEngRetBuilder.MinClearanceTypes)
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.HeightBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.HeightBuilder.Value = ThisCutParam.EnageHeigth
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.HeightBuilder.Value = ThisCutParam.EnageHeigth
            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.EngRetType = CType(7, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)
            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.HeightBuilder.Value = ThisCutParam.RetractHeigth
            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.MinimumClearance = CType(1, NXOpen.CAM.NcmPlanarEngRetBuilder.MinClearanceTypes)
        End If

        ' This block runs after the type 1/2 block, so its values win for type 2. For type 10 it
        ' runs before the type 10 block, which then replaces several engage settings.
        If ThisCutParam.MillMethType = 2 Or ThisCutParam.MillMethType = 10 Then
            '螺旋插铣下刀的圆弧角,30
            ThisMillOpBuilder.NonCuttingBuilder.OverlapDistanceBuilder.Value = ThisCutParam.OverLapLength

            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.EngRetType = CType(2, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)

            ' Height-from 0 is final for type 2. Type 10 restores 1 in its own block.
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.HeightFrom = CType(0, NXOpen.CAM.NcmPlanarEngRetBuilder.MeasureHeightFrom)

            ThisMillOpBuilder.CutParameters.Tolerances.Value0 = ThisCutParam.InsideTol
            ThisMillOpBuilder.CutParameters.Tolerances.Value1 = ThisCutParam.OutTol

            ' Types 2 and 10 take their engage clearances from MinClearnceDist_F1, while types 3
            ' and 4 use MinClearnceDist_F2.
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F1
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F1
            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.MinimumClearance = CType(0, NXOpen.CAM.NcmPlanarEngRetBuilder.MinClearanceTypes)
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.MinimumClearance = CType(0, NXOpen.CAM.NcmPlanarEngRetBuilder.MinClearanceTypes)
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.EngRetType = CType(7, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)


            '选择圆直径对应刀具直径百分比定义

            If ThisCutParam.UseToolDiaPercentEngID Then
                '以刀直径百分比设置
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.ToolDep
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.ToolDep
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
            Else
                '以常数设置
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
                ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
            End If

            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.EngRetType = CType(2, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)
            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.EngRetType = CType(7, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)
            ' With MillFloorOnly set, the cut level type and the stepover type are switched. The
            ' number of extra passes comes from the finishing stock divided by the constant
            ' stepover.
            If ThisCutParam.MillFloorOnly Then
                '仅加工层名
                ThisMillOpBuilder.CutLevel.CutLevelType = CType(1, NXOpen.CAM.CutLevelPlanar.Types)
                ThisMillOpBuilder.BndStepover.StepoverType = CType(1, NXOpen.CAM.StepoverBuilder.StepoverTypes)
                ThisMillOpBuilder.CutParameters.PartStock.Value = ThisCutParam.PartStock
                '修改步距增加次数0
                Dim ThisAddCount As Integer
                ' A stepover or stock under 0.001 gives no extra passes, which also keeps the
                ' division below from using a zero or near-zero stepover.
                If ThisCutParam.ToolPathStepOver < 0.001 Or ThisCutParam.PartStock_JX < 0.001 Then
                    ThisAddCount = 0
                Else
                    ' CInt rounds to the nearest integer, with halves going to the even one. A
                    ' stock of 0.3 over a stepover of 0.1 gives 3, 0.25 over 0.1 gives 2, and 0.04
                    ' over 0.1 gives 0, which the check below raises to 1.
                    ThisAddCount = CInt(ThisCutParam.PartStock_JX / ThisCutParam.ToolPathStepOver)
                    If ThisAddCount < 1 Then
                        ThisAddCount = 1
                    End If
                End If
                ThisMillOpBuilder.BndStepover.DistanceBuilder.Value = ThisCutParam.ToolPathStepOver '恒定步距
                ThisMillOpBuilder.AdditionalPasses = ThisAddCount
            End If
        End If

        ' Type 10 comes last among the engage blocks, so these values replace what the type 2/10
        ' block set. It also clears the initial engage for open and closed areas.
        If ThisCutParam.MillMethType = 10 Then
            '使用残余材料倒角铣槽
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.EngRetType = CType(13, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes) '螺旋下降轨迹：单向层铣并加50%的刀具直径
            ' The closed-area engage height is derived from the chamfer size. For example, a
            ' ChamferSize of 2 gives a height of 3, while EnageHeigth is ignored for this area.
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.HeightBuilder.Value = 1.5 * ThisCutParam.ChamferSize
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.HeightFrom = CType(1, NXOpen.CAM.NcmPlanarEngRetBuilder.MeasureHeightFrom) '封闭区域从下一级
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.EngRetType = CType(1, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes) '带有自动下刀
            ThisMillOpBuilder.NonCuttingBuilder.EngageInitialClosedBuilder.EngRetType = CType(0, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes) '第一个封闭区域类型为无
            ThisMillOpBuilder.NonCuttingBuilder.EngageInitialOpenBuilder.EngRetType = CType(0, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)
            ThisMillOpBuilder.NonCuttingBuilder.RetractAreaBuilder.EngRetType = CType(2, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)
            ThisMillOpBuilder.NonCuttingBuilder.RetractFinalBuilder.EngRetType = CType(0, NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes)  '单向层铣并加最后层铣并加50%的刀具直径

        End If

        '胶布交接加工：圆直径对应圆弧角，第一次过切的圆弧宽度设置，另最后一次等于第一次
        If ThisCutParam.MillMethType = 3 Then
            '选择圆直径对应刀具直径百分比定义或者常数定义
            If ThisCutParam.UseToolDiaPercentEngID Then
                '以刀直径百分比设置
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.ToolDep
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngToolDep
            Else
                '以常数设置
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
                ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
            End If
            '修改下刀类型：垂直于部件
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.HelicalRampAngleBuilder.Value = ThisCutParam.EnageClampAngle
            '最小安全距离为自动下刀切削平面上方
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.MinimumClearance = CType(1, NXOpen.CAM.NcmPlanarEngRetBuilder.MinClearanceTypes)
            ' Types 3 and 4 both use MinClearnceDist_F2. Only type 3 also switches the open-area
            ' minimum clearance type to 1.
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F2
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F2

            '编辑预钻孔点参数
            If ThisCutParam.PreDrill_ID Then
                ThisMillOpBuilder.NonCuttingBuilder.SetPredrillPoints(ThisPreDrillPts)
            End If
        End If

        '胶布中间铣加工：最小安全距离为自动下刀itial move的位置，
        If ThisCutParam.MillMethType = 4 Then
            ThisMillOpBuilder.NonCuttingBuilder.EngageOpenAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F2
            ThisMillOpBuilder.NonCuttingBuilder.EngageClosedAreaBuilder.MinClearanceBuilder.Value = ThisCutParam.MinClearnceDist_F2

            '编辑预钻孔点参数
            If ThisCutParam.PreDrill_ID Then
                ThisMillOpBuilder.NonCuttingBuilder.SetPredrillPoints(ThisPreDrillPts)
            End If
        End If

        '使用转角控制来调节速度，
        ThisMillOpBuilder.CutParameters.CornerControl.AdjustFeedRateOption = CType(0, NXOpen.CAM.CornerControlBuilder.AdjustFeedRateOptions)
        If ThisCutParam.ArcSpeedControl = True Then
            ThisMillOpBuilder.CutParameters.CornerControl.AdjustFeedRateOption = CType(1, NXOpen.CAM.CornerControlBuilder.AdjustFeedRateOptions)
        End If


        ' The slowdown option starts at 0. Only the branches below can switch it to the constant
        ' mode.
        ThisMillOpBuilder.CutParameters.CornerControl.SlowdownDistanceOption = CType(0, NXOpen.CAM.CornerControlBuilder.SlowdownDistanceOptions) '减速距离方式为无  

        '对于延长圆弧式铣，下面设置刀具补偿, 且进刀点设置到线中间  
        If ThisCutParam.MillMethType = 2 Then
            If ThisCutParam.CornerSpeedControl = True Then
                '减速距离方式为恒定
                ThisMillOpBuilder.CutParameters.CornerControl.SlowdownDistanceOption = CType(1, NXOpen.CAM.CornerControlBuilder.SlowdownDistanceOptions)
            End If
            ThisMillOpBuilder.NonCuttingBuilder.DefaultRegionStartType = CType(0, NXOpen.CAM.NcmSubopBuilder.DefaultRegionStartTypes) '自动区域起点类型
            ' The region start point is built from the StartPoint fields as given, with no WCS
            ' mapping, unlike the clearance point further down.
            Dim RegionStartPts(0) As Point
            RegionStartPts(0) = gate.TheWorkPart.Points.CreatePoint(New Point3d(ThisCutParam.StartPoint_X, ThisCutParam.StartPoint_Y, ThisCutParam.StartPoint_Z))
            '编辑进刀/退刀设置参数:U面从2D中心曲线自动偏置一半的刀具宽度,U面从2D中心曲线自动偏置一半的刀具宽度
            ThisMillOpBuilder.NonCuttingBuilder.SetRegionStartPoints(RegionStartPts)

            '设置刀补,设置刀补寄存器
            ThisMillOpBuilder.ToolChangeSetting.CutcomRegister.InheritanceStatus = False '刀补不继承，但在提出参数时也没有设置
            ThisMillOpBuilder.ToolChangeSetting.CutcomRegisterToggle = True '设置刀偏寄存器激活
            ThisMillOpBuilder.ToolChangeSetting.CutcomRegister.Value = ThisCutParam.ToolCompAddressNum '设置带寄存器的刀偏量
            '设置刀补位置和方向,补偿寄存器
            If ThisCutParam.ToolCompPosition = 0 Then '刀具在：部件左侧
                ThisMillOpBuilder.NonCuttingBuilder.CutcomType = CType(0, NXOpen.CAM.NcmPlanarBuilder.CutcomTypes)
            End If
            If ThisCutParam.ToolCompPosition = 1 Then '刀具在：部件右侧
                ThisMillOpBuilder.NonCuttingBuilder.CutcomType = CType(1, NXOpen.CAM.NcmPlanarBuilder.CutcomTypes)
            End If
            If ThisCutParam.ToolCompPosition = 2 Then '刀具在：中心
                ThisMillOpBuilder.NonCuttingBuilder.CutcomType = CType(2, NXOpen.CAM.NcmPlanarBuilder.CutcomTypes)
            End If

            '要求说刀具补偿自动赋值“测量单位”参数，不知道其含义，这个参数是建立计算单位规则，当最小移动距离为“计算值”时才起作用，不建议设置
            If ThisCutParam.ToolCompUnit = 0 Then
                ThisMillOpBuilder.NonCuttingBuilder.CutcomMinimumMoveBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
            End If
            If ThisCutParam.ToolCompUnit = 1 Then
                ThisMillOpBuilder.NonCuttingBuilder.CutcomMinimumMoveBuilder.Intent = NXOpen.CAM.ParamValueIntent.ToolDep
            End If

            '设置刀具/改变刀补最小移动距离参数：
            ThisMillOpBuilder.NonCuttingBuilder.CutcomMinimumMoveBuilder.Value = ThisCutParam.ToolCompMinDist
            '设置最小角度参数：
            ThisMillOpBuilder.NonCuttingBuilder.CutcomMinimumAngle = ThisCutParam.ToolCompMinAngle
            '设置如果没达到最小值，则省略移动：不勾选
            ThisMillOpBuilder.NonCuttingBuilder.SuppressCutcom = ThisCutParam.ToolCompSuppressIfMindist
            '设置刀补平面/联系点：勾选部件Z
            ThisMillOpBuilder.NonCuttingBuilder.CutcomOutputPlane = ThisCutParam.ToolCompOutPlan
            '设置所有平面的选项为刀具位置
            ThisMillOpBuilder.NonCuttingBuilder.CutcomOutputContactPoint = ThisCutParam.ToolCompOutContactData
        ElseIf ThisCutParam.CornerSpeedControl = True Then
            If ThisCutParam.CornerSpeedOnlyOnSide = False Then '所有刀具控制时，
                '减速距离方式为恒定
                ThisMillOpBuilder.CutParameters.CornerControl.SlowdownDistanceOption = CType(1, NXOpen.CAM.CornerControlBuilder.SlowdownDistanceOptions)
            End If
        End If

        ' These factors, percentages, step count and angle limits are written for every type, even
        ' when both corner options above stayed at 0.
        ThisMillOpBuilder.CutParameters.CornerControl.MinCompensationFactor.Value = ThisCutParam.ArcSpeedMinScale '设置最小因子参数：除了进刀后开始角度部分，设置50%
        ThisMillOpBuilder.CutParameters.CornerControl.MaxCompensationFactor.Value = ThisCutParam.ArcSpeedMaxScale '设置最大因子参数：除了进刀后开始角度部分，设置100%
        ThisMillOpBuilder.CutParameters.CornerControl.ToolDiameterPercent.Value = ThisCutParam.CornerSpeedDist_ToolPer '设置%刀具直径为2:减速方式为%刀具直径或增量"为
        ThisMillOpBuilder.CutParameters.CornerControl.SlowdownPercent.Value = ThisCutParam.CornerSpeedSlowTo '设置减速到%参数为100% 
        ThisMillOpBuilder.CutParameters.CornerControl.NumberOfSteps = ThisCutParam.CornerSpeedStepNum '减速到步进角参数：设置3
        ThisMillOpBuilder.CutParameters.CornerControl.MinimumCornerAngle.Value = ThisCutParam.CornerSpeedMinAngle '设置触发减速度的最小凹角为5
        ThisMillOpBuilder.CutParameters.CornerControl.MaximumCornerAngle.Value = ThisCutParam.CornerSpeedMaxAngle '设置触发减速度的最大凹角为175

        '避让距离类型设置为平面
        ThisMillOpBuilder.NonCuttingBuilder.ClearanceBuilder.ClearanceType = CType(3, NXOpen.CAM.NcmClearanceBuilder.ClearanceTypes)
        '创建避让距离平面
        Dim ClearncePlanPt(2) As Double
        ClearncePlanPt(0) = ThisCutParam.ClearncePlan_xPt
        ClearncePlanPt(1) = ThisCutParam.ClearncePlan_yPt
        ClearncePlanPt(2) = ThisCutParam.ClearncePlan_zPt
        ' The coordinates are read back from the array after the call, so the code relies on the
        ' mapping rewriting them in place in absolute coordinates.
        Comput.MapWCS_to_ACS(ClearncePlanPt)

        Dim ClearncePlan_Pt As NXOpen.Point3d = New Point3d(ClearncePlanPt(0), ClearncePlanPt(1), ClearncePlanPt(2))
        Dim ClearncePlan_Pts As Point = gate.TheWorkPart.Points.CreatePoint(ClearncePlan_Pt)

        Dim ToolAxisVect(2) As Double
        ToolAxisVect(0) = ThisCutParam.ToolAxis_xVect
        ToolAxisVect(1) = ThisCutParam.ToolAxis_yVect
        ToolAxisVect(2) = ThisCutParam.ToolAxis_zVect
        ' The tool axis goes through the vector mapping routine, not the point routine, and is
        ' read back from the array in the same way.
        Comput.MapVectWCS_to_ACS(ToolAxisVect)
        Dim ClearncePlan_Vector As Vector3d = New Vector3d(ToolAxisVect(0), ToolAxisVect(1), ToolAxisVect(2))
        ' The direction is anchored at the mapped clearance point and is used below as the fixed
        ' tool axis. The clearance plane and the tool axis therefore share one vector.
        Dim ClearncePlan_Dir As Direction = gate.TheWorkPart.Directions.CreateDirection(ClearncePlan_Pt, ClearncePlan_Vector, CType(2, NXOpen.SmartObject.UpdateOption))

        Dim ClearncePlan_Plane As NXOpen.Plane
        ' The plane passes through the mapped point with the tool axis as its normal, so the
        ' clearance plane is always perpendicular to the tool axis.
        ClearncePlan_Plane = gate.TheWorkPart.Planes.CreatePlane(ClearncePlan_Pt, ClearncePlan_Vector, CType(2, NXOpen.SmartObject.UpdateOption))

        ' The plane is evaluated and its method is set before it is handed to the builder.
        ClearncePlan_Plane.Evaluate()
        ClearncePlan_Plane.SetMethod(CType(22, NXOpen.PlaneTypes.MethodType))
        ' Tool axis type 1 is paired with the direction built above, so the operation's axis
        ' matches the clearance plane normal.
        ThisMillOpBuilder.ToolAxisFix.ToolAxisType = CType(1, NXOpen.CAM.ToolAxisFixed.Types)
        ThisMillOpBuilder.ToolAxisFix.Vector = ClearncePlan_Dir
        ThisMillOpBuilder.NonCuttingBuilder.ClearanceBuilder.PlaneXform = ClearncePlan_Plane


        ' Commit writes every setting to ThisOperation. The builder is destroyed after that, and
        ' the plane is destroyed only once the builder no longer needs it.
        ThisMillOpBuilder.Commit()
        ThisMillOpBuilder.Destroy()
        ClearncePlan_Plane.DestroyPlane()

    End Sub


End Class
