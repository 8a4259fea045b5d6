' Fills in a boundary-driven SurfaceContourBuilder for a surface contour milling operation, using
' the shared NXCAMSetup settings and the work part from gate.TheSess. The one routine works in a
' fixed order: rapid heights, non-cutting transfers, the boundary-drive pattern, cut step length,
' then feed rates. Later blocks can overwrite what earlier ones set, and the final tool-axis block
' rewrites most feed rates. The routine also writes back into NXCAMSetup by clamping negative step
' counts to zero. It creates Point and Direction objects in the work part for the pattern centre
' and the cut-angle vector.
Imports System.Security.Permissions
Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.Features
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Module Module_NX_CAM
#Region "   根据网格曲面创建面轮廓铣CAM操作     "

    ''' <summary>
    ''' The builder is passed ByRef, but only its members are changed. RapidFlag 1 to 4 chooses
    ''' which of the initial approach and final departure heights use DistRapid. 0 or any other
    ''' value keeps both at DistFirstLastRapid. A nonzero flag also lifts a non-positive DistRapid
    ''' to 0.5.
    ''' </summary>
    Private Sub SetSurfaceContourBuilderCutParam(ByRef surfaceContourBuilderThis As SurfaceContourBuilder, ByVal RapidFlag As Integer)
        '生成操作之后设置空间圆弧曲线创建好后等距曲面面铣操作的参数。
        Dim PartTemp As Part = gate.TheSess.Parts.Work
        ' DistBetween becomes the approach and departure height for moves between regions.
        Dim DistBetween As Double = NXCAMSetup.DistBetwennRapid
        ' DistFirst and DistLast both start at DistFirstLastRapid. They keep that value when
        ' RapidFlag is 0 or above 4.
        Dim DistFirst As Double = NXCAMSetup.DistFirstLastRapid
        Dim DistLast As Double = NXCAMSetup.DistFirstLastRapid
        ' When RapidFlag is 0, DistRapid keeps its configured value. If that value is zero or
        ' less, moves within a region get no approach or departure motion.
        Dim DistRapid As Double = NXCAMSetup.DistRapid

        ' SurPoint is reused: first for the pattern centre point, then as the origin of the
        ' cut-angle direction.
        Dim SurPoint As Point = Nothing
        Dim SurDirection As Direction = Nothing
        ' These two arrays are declared but never read in this routine.
        Dim PointVarCoordinates1(2) As Double
        Dim VectorVarCoordinates1(2) As Double
        Dim PointCoordinates As Point3d
        Dim VectorCoordinates As Vector3d

        ' A Nothing builder makes the whole routine do nothing, with no message shown.
        If surfaceContourBuilderThis Is Nothing = False Then
            Try

                ''快进位置
                If RapidFlag <> 0 Then If DistRapid <= 0 Then DistRapid = 0.5

                ' By this point a nonzero RapidFlag has already lifted DistRapid to at least 0.5.
                ' For example, with DistFirstLastRapid 10 and DistRapid 2, flag 1 normally gives
                ' first 10 and last 2.
                If RapidFlag = 1 Then
                    ' VB And evaluates all three tests. Only when all hold does flag 1 swap to
                    ' first = DistRapid and last = DistFirstLastRapid; in the example that is
                    ' first 2, last 10.
                    If NXCAMSetup.ReserveAfterCreateID And NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID = False Then
                        DistFirst = DistRapid
                        DistLast = NXCAMSetup.DistFirstLastRapid
                    Else
                        DistFirst = NXCAMSetup.DistFirstLastRapid
                        DistLast = DistRapid
                    End If
                End If
                ' Flag 2 uses DistRapid for both ends; with DistRapid 2 both heights are 2.
                If RapidFlag = 2 Then
                    DistFirst = DistRapid
                    DistLast = DistRapid
                End If
                ' Flag 3 mirrors flag 1. It normally puts DistRapid on the first approach, and the
                ' same three-part condition swaps it to the last departure.
                If RapidFlag = 3 Then
                    If NXCAMSetup.ReserveAfterCreateID And NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID = False Then
                        DistFirst = NXCAMSetup.DistFirstLastRapid
                        DistLast = DistRapid
                    Else
                        DistFirst = DistRapid
                        DistLast = NXCAMSetup.DistFirstLastRapid
                    End If
                End If
                ' Flag 4 keeps DistFirstLastRapid at both ends, like flag 0. However, its
                ' DistRapid has been floored to 0.5, so moves within a region still get arc motion
                ' later.
                If RapidFlag = 4 Then
                    DistFirst = NXCAMSetup.DistFirstLastRapid
                    DistLast = NXCAMSetup.DistFirstLastRapid
                End If

                '【非切削移动】
                '【逼近/离开】 -- 进刀 --要设置结构否则会扎刀
                surfaceContourBuilderThis.NonCuttingBuilder.TransferCommonClearanceBuilder.ClearanceType = NcmClearanceBuilder.ClearanceTypes.ByTransfer

                ' DontSink keeps moves between regions from sinking to the part. The same type is
                ' applied again to the initial/final transfer further down.
                surfaceContourBuilderThis.NonCuttingBuilder.TransferBetweenRegionsBuilder.TraverseType = NcmTransferBuilder.TraverseTypes.DontSink
                ' DistRegionDist is copied straight into the region distance builder, without any
                ' check.
                surfaceContourBuilderThis.NonCuttingBuilder.TransferRegionDistanceBuilder.Value = NXCAMSetup.DistRegionDist
                '设置切削的类型，如向下、向上切削，剪切。
                surfaceContourBuilderThis.DmboundaryBuilder.BndCustomStart = DmBndBuilder.BndCustomStartTypes.Trim  '控制轮廓的起点，用户定义的起点将修剪所生成的轮廓
                ' Global distance optimisation, with the max cut traverse and merge distance both
                ' zeroed.
                surfaceContourBuilderThis.OptimizationDistanceMethod = OperationBuilder.OptimizationDistanceTypes.Global
                surfaceContourBuilderThis.CutParameters.MaxCutTraverse.Distance.Value = 0
                surfaceContourBuilderThis.CutParameters.MergeDistance.Value = 0
                ' The drive method is set to boundary drive before the DmboundaryBuilder pattern
                ' settings below are applied.
                surfaceContourBuilderThis.SetDriveMethod(SurfaceContourBuilder.DriveMethodTypes.BoundaryDrive)

                ' Only DriveTypeFlag 0 or 1 configures the boundary pattern. Other flags skip
                ' straight to the transfer, step-length and feed settings.
                If NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 1 Then
                    ' These two lines write the clamp back into the shared NXCAMSetup, so later
                    ' readers see 0 instead of a negative count.
                    If NXCAMSetup.CutStepNum < 0 Then NXCAMSetup.CutStepNum = 0
                    If NXCAMSetup.CutOutStepNum < 0 Then NXCAMSetup.CutOutStepNum = 0

                    ' BoundaryCutMode 1 with ClearProfile_OppSide on and ClearProfile_Opp2Side off
                    ' uses CutOutStepNum. Otherwise DriveTypeFlag picks: 0 uses CutOutStepNum and
                    ' 1 uses CutStepNum.
                    If (NXCAMSetup.BoundaryCutMode = 1 And (NXCAMSetup.ClearProfile_OppSide And NXCAMSetup.ClearProfile_Opp2Side = False)) Then
                        surfaceContourBuilderThis.DmboundaryBuilder.BndAddPasses = NXCAMSetup.CutOutStepNum '沿着所使用的轮廓添加一定数量的刀位轨迹
                    Else
                        If NXCAMSetup.DriveTypeFlag = 0 Then
                            surfaceContourBuilderThis.DmboundaryBuilder.BndAddPasses = NXCAMSetup.CutOutStepNum '沿着所使用的轮廓添加一定数量的刀位轨迹
                        Else
                            surfaceContourBuilderThis.DmboundaryBuilder.BndAddPasses = NXCAMSetup.CutStepNum '沿着所使用的轮廓添加一定数量的刀位轨迹
                        End If
                    End If

                    ' ConvenMill True selects conventional cutting; False selects climb.
                    If NXCAMSetup.ConvenMill = True Then
                        surfaceContourBuilderThis.CutDirection = SurfaceContourBuilder.CutDirectionTypes.Conventional
                    Else
                        surfaceContourBuilderThis.CutDirection = SurfaceContourBuilder.CutDirectionTypes.Climb
                    End If

                    ' Each setting below sits in its own Try with an empty Catch. If one
                    ' assignment throws, only that setting is left as it was, and the following
                    ' settings still run.
                    Try
                        PointCoordinates.X = NXCAMSetup.ToolPathCenPtX   '加工起点坐标
                        PointCoordinates.Y = NXCAMSetup.ToolPathCenPtY
                        PointCoordinates.Z = NXCAMSetup.ToolPathCenPtZ
                        ' A new Point is created in the work part on every call, from the
                        ' ToolPathCenPt coordinates.
                        SurPoint = PartTemp.Points.CreatePoint(PointCoordinates)
                        surfaceContourBuilderThis.DmboundaryBuilder.PatternCenterPoint = SurPoint
                    Catch ex As Exception
                    End Try

                    Try
                        ' CutAngle.Value is set here regardless of CutAngleType. The angle type is
                        ' chosen further down.
                        surfaceContourBuilderThis.DmboundaryBuilder.CutAngle.Value = NXCAMSetup.CutAngleToXC
                    Catch ex As Exception
                    End Try

                    Try
                        ' The raw RegionConnectionID setting is assigned directly as the region
                        ' connection.
                        surfaceContourBuilderThis.DmboundaryBuilder.RegionConnection = NXCAMSetup.RegionConnectionID
                    Catch ex As Exception
                    End Try

                    Try
                        ' EndLastProfileID and EndLastProfileStock control the final profile pass
                        ' and its stock.
                        surfaceContourBuilderThis.DmboundaryBuilder.BndProfilePass = NXCAMSetup.EndLastProfileID '用户将得到一个闭合的刀具轨迹回路
                    Catch ex As Exception
                    End Try
                    Try
                        surfaceContourBuilderThis.DmboundaryBuilder.BndProfilePassStock = NXCAMSetup.EndLastProfileStock
                    Catch ex As Exception
                    End Try

                    Try
                        ' Only ToolPathCutDirection 0 gives Inside; every nonzero value gives
                        ' Outside.
                        If NXCAMSetup.ToolPathCutDirection = 0 Then
                            surfaceContourBuilderThis.DmboundaryBuilder.BndPocketDir = DmBndBuilder.BndPocketDirTypes.Inside  '区域的内部到外部
                        Else
                            surfaceContourBuilderThis.DmboundaryBuilder.BndPocketDir = DmBndBuilder.BndPocketDirTypes.Outside  '区域的外部到内部
                        End If
                    Catch ex As Exception
                    End Try
                    '这就样作的目的是防止出现错误，定义步距参数
                    Try
                        ' All three stepover values are loaded before the type is chosen.
                        ' Whichever type the Select below picks then already holds its configured
                        ' value.
                        surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Value = NXCAMSetup.CutStepValue_mm_Const
                        surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.ScallopBuilder.Value = NXCAMSetup.CutStepValue_Scallop
                        surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.PercentToolFlatBuilder.Value = NXCAMSetup.CutStepValue_DiaPercent

                    Catch ex As Exception
                    End Try
                    Try
                        ' ToolPathStepType 0 is a constant stepover, 1 is scallop, and any other
                        ' value is percent of tool flat.
                        Select Case NXCAMSetup.ToolPathStepType
                            Case 0
                                surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.StepoverType = StepoverBuilder.StepoverTypes.Constant '刀路中心轨迹平均间隔
                                ' CutStepValue_Const_Type 0 treats the constant as part units
                                ' (CutStepValue_mm_Const). Any other value treats it as
                                ' tool-dependent (CutStepValue_Percen_Const). This overwrites the
                                ' distance value loaded above.
                                If NXCAMSetup.CutStepValue_Const_Type = 0 Then
                                    surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Intent = ParamValueIntent.PartUnits
                                    surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Value = NXCAMSetup.CutStepValue_mm_Const
                                Else
                                    surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Intent = ParamValueIntent.ToolDep
                                    surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Value = NXCAMSetup.CutStepValue_Percen_Const
                                End If


                            Case 1
                                surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.StepoverType = StepoverBuilder.StepoverTypes.Scallop '引起自动恒定步距刀具在工件几何图形和连续刀路之间留下最大量的过切。现用刀具的半径确定步距。
                                surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.ScallopBuilder.Value = NXCAMSetup.CutStepValue_Scallop

                            Case Else
                                surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.StepoverType = StepoverBuilder.StepoverTypes.PercentToolFlat '刀具每次与加工表面的接触区也将变化，从而改变平均材料移除量。
                                surfaceContourBuilderThis.DmboundaryBuilder.StepoverBuilder.PercentToolFlatBuilder.Value = NXCAMSetup.CutStepValue_DiaPercent
                        End Select
                    Catch ex As Exception
                    End Try
                    '设置壁清理
                    Try
                        ' SideClearType values outside 0 to 2 leave the builder's wall cleanup
                        ' type unchanged.
                        Select Case NXCAMSetup.SideClearType
                            Case 0 '不移动
                                surfaceContourBuilderThis.WallCleanupType = MillOperationBuilder.WallCleanupTypes.Off
                            Case 1 '壁上的移动
                                surfaceContourBuilderThis.WallCleanupType = MillOperationBuilder.WallCleanupTypes.Automatic
                            Case 2 '相切延伸
                                surfaceContourBuilderThis.WallCleanupType = MillOperationBuilder.WallCleanupTypes.TangentExtension
                        End Select
                    Catch ex As Exception
                    End Try
                    Try
                        ' CutAngleType 0 and 1 give fixed angles, and 2 gives a vector angle. Any
                        ' other value leaves the angle type as it was.
                        Select Case NXCAMSetup.CutAngleType
                            Case 0
                                surfaceContourBuilderThis.DmboundaryBuilder.CutAngle.Type = CutAngle.Types.Zero '0度即和XC轴平行；
                            Case 1
                                surfaceContourBuilderThis.DmboundaryBuilder.CutAngle.Type = CutAngle.Types.Ninety '90度；
                            Case 2
                                ' A vector angle is only used with BoundaryCutMode 3 to 6. Any
                                ' other pattern mode with CutAngleType 2 falls back to a zero
                                ' angle.
                                If NXCAMSetup.BoundaryCutMode = 3 Or NXCAMSetup.BoundaryCutMode = 4 Or NXCAMSetup.BoundaryCutMode = 5 Or NXCAMSetup.BoundaryCutMode = 6 Then
                                    surfaceContourBuilderThis.DmboundaryBuilder.CutAngle.Type = CutAngle.Types.Vector  '以创建平面&矢量来确定 切削的角度
                                    ' PointCoordinates is reused here, so the pattern centre
                                    ' values set earlier are overwritten. A second Point is
                                    ' created as the origin of the direction.
                                    PointCoordinates.X = NXCAMSetup.ToolPathVectPtX
                                    PointCoordinates.Y = NXCAMSetup.ToolPathVectPtY
                                    PointCoordinates.Z = NXCAMSetup.ToolPathVectPtZ
                                    VectorCoordinates.X = NXCAMSetup.ToolPathVectX
                                    VectorCoordinates.Y = NXCAMSetup.ToolPathVectY
                                    VectorCoordinates.Z = NXCAMSetup.ToolPathVectZ
                                    SurPoint = PartTemp.Points.CreatePoint(PointCoordinates)
                                    ' The direction is built from the ToolPathVect point and the
                                    ' ToolPathVect components. Its result becomes CutAngle.Vector.
                                    SurDirection = PartTemp.Directions.CreateDirection(SurPoint, VectorCoordinates)
                                    surfaceContourBuilderThis.DmboundaryBuilder.CutAngle.Vector = SurDirection
                                Else
                                    surfaceContourBuilderThis.DmboundaryBuilder.CutAngle.Type = CutAngle.Types.Zero
                                End If
                            Case Else
                        End Select
                    Catch ex As Exception
                    End Try

                    Try
                        ' ToolPathCenType 0 centres the pattern on an arc and 1 on the point set
                        ' above. Other values change nothing.
                        Select Case NXCAMSetup.ToolPathCenType
                            Case 0
                                surfaceContourBuilderThis.DmboundaryBuilder.CutPatternCenter = DmBndBuilder.BndPatternCenterTypes.Arc '设置切削的图案中心
                            Case 1
                                surfaceContourBuilderThis.DmboundaryBuilder.CutPatternCenter = DmBndBuilder.BndPatternCenterTypes.Point
                            Case Else
                        End Select

                    Catch ex As Exception
                    End Try

                    ''设置切削方式
                    Select Case NXCAMSetup.BoundaryCutMode
                        ' BoundaryCutMode 0 to 14 each map to one cut pattern, and other values
                        ' keep the builder's current pattern. This Select has no Try of its own,
                        ' so an exception here jumps to the outer Catch and skips all transfer and
                        ' feed settings below.
                        Case 0 '往复
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.Zigzag

                        Case 1 '仅轮廓-所有内
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.FollowBoundary
                        Case 2 '跟随工件
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.FollowPeriphery

                        Case 3 '动态往复  粗加工重要特性：加工所有单侧区域，即使指定顺铣方向也是如此。刀路之间连接在区域外部。使用切入角度和碗形优化；用户定义的成形选项不可用。仅适用于2D区域铣削。
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.DynamicZigzagStock

                        Case 4 '动态单向  精加工重要特性：在指定方向上加工所有区域，即使要求逆铣也是如此。刀路之间的连接可以在区域外部。使用部件方位作为优化过程的一部分。仅适用于2D区域铣削。
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.DynamicOneWay1
                        Case 5 '截面内往复  
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.SectionZigzag

                        Case 6 '径向  该选项可以最大程度减少过切。对于填充区域，刀路将始终移向该设定位，然后返回。

                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.Radial  '截面内径向 刀路与设定点/圆弧中心径向重合： 

                        Case 7 '横向往复  
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.CrosswiseZigzagProfile

                        Case 8 '交叉单向  该选项可以最大程度减少过切。对于填充区域，刀路将始终移向该设定位，然后返回。

                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.CrosswiseOneway

                        Case 9 '螺旋  其步距大小与单方向类似。单方向轮廓中的单刀路偏置与使用非岛屿选项的螺旋图案相同。
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.Spiral

                        Case 10 '依次往复
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.SerialZigzag1

                        Case 11 '依次单向
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.SerialOneway1

                        Case 12 '依次螺旋
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.SerialSpiral

                        Case 13 '单向非跟随型腔
                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.NonfollowingOneway
                        Case 14 '合适时粗加工


                            surfaceContourBuilderThis.DmboundaryBuilder.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.SmartStock
                    End Select

                End If

                '【进刀/退刀】 -- 进刀 --要设置结构否则会扎刀

                ''区域间移动
                surfaceContourBuilderThis.NonCuttingBuilder.TransferBetweenRegionsBuilder.ApproachMethod = NcmTransferBuilder.AppDepMethodTypes.Arc
                surfaceContourBuilderThis.NonCuttingBuilder.TransferBetweenRegionsBuilder.DepartureMethod = NcmTransferBuilder.AppDepMethodTypes.Arc
                ' Engage and retract in open areas share one height, DistEnageRetract.
                surfaceContourBuilderThis.NonCuttingBuilder.EngageOpenAreaBuilder.HeightBuilder.Value = NXCAMSetup.DistEnageRetract
                surfaceContourBuilderThis.NonCuttingBuilder.RetractOpenAreaBuilder.HeightBuilder.Value = NXCAMSetup.DistEnageRetract
                surfaceContourBuilderThis.NonCuttingBuilder.TransferBetweenRegionsBuilder.ApproachHeightBuilder.Value = DistBetween
                surfaceContourBuilderThis.NonCuttingBuilder.TransferBetweenRegionsBuilder.DepartureHeightBuilder.Value = DistBetween

                '初始刀路
                surfaceContourBuilderThis.NonCuttingBuilder.TransferInitialFinalBuilder.ApproachMethod = NcmTransferBuilder.AppDepMethodTypes.Arc
                ' DistFirst and DistLast, chosen from RapidFlag above, become the initial approach
                ' and final departure heights.
                surfaceContourBuilderThis.NonCuttingBuilder.TransferInitialFinalBuilder.ApproachHeightBuilder.Value = DistFirst
                surfaceContourBuilderThis.NonCuttingBuilder.TransferInitialFinalBuilder.DepartureMethod = NcmTransferBuilder.AppDepMethodTypes.Arc
                surfaceContourBuilderThis.NonCuttingBuilder.TransferInitialFinalBuilder.DepartureHeightBuilder.Value = DistLast
                surfaceContourBuilderThis.NonCuttingBuilder.TransferInitialFinalBuilder.TraverseType = NcmTransferBuilder.TraverseTypes.DontSink


                '设置主轴速度的
                surfaceContourBuilderThis.FeedsBuilder.SpindleRpmToggle = 1
                surfaceContourBuilderThis.FeedsBuilder.SpindleRpmBuilder.Value = NXCAMSetup.SpindleSpeed '' spindlerpm

                ' CutStepLengthType 0 gives a step as a percent of tool diameter. Example: 5% of a
                ' 6 mm tool is 0.3 mm. If CAMCutStepMinLen were 0.5, the value becomes 100*0.5/6 ≈
                ' 8.33%.
                If NXCAMSetup.CutStepLengthType = 0 Then
                    surfaceContourBuilderThis.CutParameters.MaxCutStep.Intent = ParamValueIntent.ToolDep
                    surfaceContourBuilderThis.CutParameters.MaxCutStep.Value = NXCAMSetup.CutStepPercentDiaValue
                    If 0.01 * NXCAMSetup.CutStepPercentDiaValue * NXCAMSetup.ToolDiameter < CAMCutStepMinLen Then
                        surfaceContourBuilderThis.CutParameters.MaxCutStep.Value = 100 * CAMCutStepMinLen / NXCAMSetup.ToolDiameter
                    End If
                    ' The warning compares the configured step, not the clamped one, against
                    ' 0.525*CamDriveCurveRadHeigth. Example: with a height of 2, a step of 1.05 mm
                    ' or more warns and recommends 0.4*2*100/6 ≈ 13.33%. The message does not stop
                    ' the routine.
                    If 0.01 * NXCAMSetup.CutStepPercentDiaValue * NXCAMSetup.ToolDiameter >= 0.525 * CamDriveCurveRadHeigth Then
                        MsgBox("加工步长过大，一些狭小部位可能无法加工！" + vbCrLf + vbCrLf + "推荐值为刀具直径的" + Math.Round(0.4 * CamDriveCurveRadHeigth * 100 / NXCAMSetup.ToolDiameter, 2).ToString + "，请重新设置步长，重新创建操作！" + vbCrLf + vbCrLf + "注意！误选多余的曲线也可能引发此警告！", MsgBoxStyle.Exclamation, "警告")
                    End If
                End If

                ' CutStepLengthType 1 gives the step in part units, raised to CAMCutStepMinLen if
                ' it is smaller. Any other type value leaves MaxCutStep untouched.
                If NXCAMSetup.CutStepLengthType = 1 Then
                    surfaceContourBuilderThis.CutParameters.MaxCutStep.Intent = ParamValueIntent.PartUnits
                    surfaceContourBuilderThis.CutParameters.MaxCutStep.Value = NXCAMSetup.CutStepRealLengthValue
                    If NXCAMSetup.CutStepRealLengthValue < CAMCutStepMinLen Then
                        surfaceContourBuilderThis.CutParameters.MaxCutStep.Value = CAMCutStepMinLen
                    End If
                    ' Here the warning fires only when the step is strictly above
                    ' 0.525*CamDriveCurveRadHeigth, and it recommends 0.4 times that height in mm.
                    ' For example, a height of 2 gives 0.8 mm.
                    If NXCAMSetup.CutStepRealLengthValue > 0.525 * CamDriveCurveRadHeigth Then
                        MsgBox("加工步长过大，一些狭小部位可能无法加工！" + vbCrLf + vbCrLf + "推荐值为" + Math.Round(0.4 * CamDriveCurveRadHeigth, 2).ToString + "mm，请重新设置步长，重新创建操作！" + vbCrLf + vbCrLf + "注意！误选多余的曲线也可能引发此警告！", MsgBoxStyle.Exclamation, "警告")
                    End If
                End If


                ''区域内移动
                If DistRapid > 0 Then
                    surfaceContourBuilderThis.NonCuttingBuilder.TransferWithinRegionsBuilder.ApproachMethod = NcmTransferBuilder.AppDepMethodTypes.Arc
                    surfaceContourBuilderThis.NonCuttingBuilder.TransferWithinRegionsBuilder.ApproachHeightBuilder.Value = DistRapid
                    surfaceContourBuilderThis.NonCuttingBuilder.TransferWithinRegionsBuilder.DepartureMethod = NcmTransferBuilder.AppDepMethodTypes.Arc
                    surfaceContourBuilderThis.NonCuttingBuilder.TransferWithinRegionsBuilder.DepartureHeightBuilder.Value = DistRapid
                Else
                    surfaceContourBuilderThis.NonCuttingBuilder.TransferWithinRegionsBuilder.ApproachMethod = NcmTransferBuilder.AppDepMethodTypes.NoMotion
                    surfaceContourBuilderThis.NonCuttingBuilder.TransferWithinRegionsBuilder.DepartureMethod = NcmTransferBuilder.AppDepMethodTypes.NoMotion
                End If


                ''进给率和速度

                surfaceContourBuilderThis.FeedsBuilder.FeedRapidOutput.Value = FeedRapidOutputMode.MachineRapid  '使用机床快速
                ' These units are defaults only. The blocks below replace the approach, traversal,
                ' departure, cut, first cut, stepover, engage and retract settings again from
                ' NXCAMSetup.
                surfaceContourBuilderThis.FeedsBuilder.FeedApproachBuilder.Unit = FeedRateUnit.Rapid  ' 使用机床快速
                surfaceContourBuilderThis.FeedsBuilder.FeedEngageBuilder.Unit = FeedRateUnit.PerMinute   ' 毫米/分
                surfaceContourBuilderThis.FeedsBuilder.FeedFirstCutBuilder.Unit = FeedRateUnit.PerMinute  ' 毫米/分
                surfaceContourBuilderThis.FeedsBuilder.FeedStepoverBuilder.Unit = FeedRateUnit.PerMinute  ' 毫米/分 '切削区域之间的移刀进给率
                surfaceContourBuilderThis.FeedsBuilder.FeedTraversalBuilder.Unit = FeedRateUnit.Rapid  ' 使用机床快速  在切削区域之间安全地移刀进给率
                surfaceContourBuilderThis.FeedsBuilder.FeedDepartureBuilder.Unit = FeedRateUnit.Rapid  ' 使用机床快速    '离开
                surfaceContourBuilderThis.FeedsBuilder.FeedRetractBuilder.Unit = FeedRateUnit.PerMinute   ' 毫米/分

                ' Each feed below follows one rule. A setting of zero or less means machine rapid.
                ' A positive setting means per-minute at that value. For example,
                ' ApproachFedratRapid 0 stays rapid, and 1500 becomes 1500 per minute.
                If NXCAMSetup.ApproachFedratRapid <= 0.0 Then
                    surfaceContourBuilderThis.FeedsBuilder.FeedApproachBuilder.Unit = FeedRateUnit.Rapid  '在逼近/进刀移动中刀具进入零件与刀具离开零件的进给,使用机床快速
                Else
                    surfaceContourBuilderThis.FeedsBuilder.FeedApproachBuilder.Unit = FeedRateUnit.PerMinute  '毫米/分
                    surfaceContourBuilderThis.FeedsBuilder.FeedApproachBuilder.Value = NXCAMSetup.ApproachFedratRapid
                End If

                ' Traversal feed follows the same rule.
                If NXCAMSetup.TraversalFedratRapid <= 0.0 Then
                    surfaceContourBuilderThis.FeedsBuilder.FeedTraversalBuilder.Unit = FeedRateUnit.Rapid '精加工时在横越/移刀移动中刀具的快速进给，使用机床快速
                Else
                    surfaceContourBuilderThis.FeedsBuilder.FeedTraversalBuilder.Unit = FeedRateUnit.PerMinute '毫米/分
                    surfaceContourBuilderThis.FeedsBuilder.FeedTraversalBuilder.Value = NXCAMSetup.TraversalFedratRapid
                End If

                ' Departure feed follows the same rule.
                If NXCAMSetup.DepartureFedratRapid <= 0.0 Then
                    surfaceContourBuilderThis.FeedsBuilder.FeedDepartureBuilder.Unit = FeedRateUnit.Rapid '离开
                Else
                    surfaceContourBuilderThis.FeedsBuilder.FeedDepartureBuilder.Unit = FeedRateUnit.PerMinute  '毫米/分
                    surfaceContourBuilderThis.FeedsBuilder.FeedDepartureBuilder.Value = NXCAMSetup.DepartureFedratRapid
                End If


                ''切削,逼近,切削台阶,首次切除
                If NXCAMSetup.FedratCut <= 0.0 Then
                    surfaceContourBuilderThis.FeedsBuilder.FeedCutBuilder.Unit = FeedRateUnit.Rapid
                Else
                    surfaceContourBuilderThis.FeedsBuilder.FeedCutBuilder.Unit = FeedRateUnit.PerMinute    '切削的进给率
                    surfaceContourBuilderThis.FeedsBuilder.FeedCutBuilder.Value = NXCAMSetup.FedratCut
                End If

                ' First-cut feed has its own setting, FedratFirstCut, handled the same way.
                If NXCAMSetup.FedratFirstCut <= 0.0 Then
                    surfaceContourBuilderThis.FeedsBuilder.FeedFirstCutBuilder.Unit = FeedRateUnit.Rapid
                Else
                    surfaceContourBuilderThis.FeedsBuilder.FeedFirstCutBuilder.Unit = FeedRateUnit.PerMinute    '首次切除的进给率 毫米/分
                    surfaceContourBuilderThis.FeedsBuilder.FeedFirstCutBuilder.Value = NXCAMSetup.FedratFirstCut
                End If

                ' Stepover feed uses FedratStepCut, with zero or less meaning rapid.
                If NXCAMSetup.FedratStepCut <= 0.0 Then
                    surfaceContourBuilderThis.FeedsBuilder.FeedStepoverBuilder.Unit = FeedRateUnit.Rapid
                Else
                    surfaceContourBuilderThis.FeedsBuilder.FeedStepoverBuilder.Unit = FeedRateUnit.PerMinute    '切削区域之间的移刀进给率
                    surfaceContourBuilderThis.FeedsBuilder.FeedStepoverBuilder.Value = NXCAMSetup.FedratStepCut
                End If

                ' Engage feed uses FedratEnage, with the same rule.
                If NXCAMSetup.FedratEnage <= 0.0 Then
                    surfaceContourBuilderThis.FeedsBuilder.FeedEngageBuilder.Unit = FeedRateUnit.Rapid '切削
                Else
                    surfaceContourBuilderThis.FeedsBuilder.FeedEngageBuilder.Unit = FeedRateUnit.PerMinute '毫米/分
                    surfaceContourBuilderThis.FeedsBuilder.FeedEngageBuilder.Value = NXCAMSetup.FedratEnage
                End If

                ' Retract feed uses FedratRetract, with the same rule.
                If NXCAMSetup.FedratRetract <= 0.0 Then
                    surfaceContourBuilderThis.FeedsBuilder.FeedRetractBuilder.Unit = FeedRateUnit.Rapid '缩刀
                Else
                    surfaceContourBuilderThis.FeedsBuilder.FeedRetractBuilder.Unit = FeedRateUnit.PerMinute   '毫米/分
                    surfaceContourBuilderThis.FeedsBuilder.FeedRetractBuilder.Value = NXCAMSetup.FedratRetract
                End If

                '########################### 增加刀轴

                If (NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 1) And NXCAMSetup.VarTaxisType = 6 And NXCAMSetup.AddToolAxis = False Then

                    surfaceContourBuilderThis.FeedsBuilder.FeedCutBuilder.Unit = FeedRateUnit.PerMinute    '切削的进给率
                    surfaceContourBuilderThis.FeedsBuilder.FeedCutBuilder.Value = NXCAMSetup.FedratCut
                    surfaceContourBuilderThis.FeedsBuilder.FeedFirstCutBuilder.Unit = FeedRateUnit.PerMinute    '首次切除的进给率 毫米/分
                    surfaceContourBuilderThis.FeedsBuilder.FeedFirstCutBuilder.Value = NXCAMSetup.FedratCut
                    surfaceContourBuilderThis.FeedsBuilder.FeedStepoverBuilder.Unit = FeedRateUnit.PerMinute    '切削区域之间的移刀进给率
                    surfaceContourBuilderThis.FeedsBuilder.FeedStepoverBuilder.Value = NXCAMSetup.FedratCut
                    surfaceContourBuilderThis.FeedsBuilder.FeedEngageBuilder.Unit = FeedRateUnit.PerMinute '毫米/分
                    surfaceContourBuilderThis.FeedsBuilder.FeedEngageBuilder.Value = NXCAMSetup.FedratCut
                    surfaceContourBuilderThis.FeedsBuilder.FeedRetractBuilder.Unit = FeedRateUnit.PerMinute   '毫米/分
                    surfaceContourBuilderThis.FeedsBuilder.FeedRetractBuilder.Value = NXCAMSetup.FedratCut + 5
                End If

            Catch ex As Exception
                ' Any exception that reaches here shows the full exception text and ends the
                ' routine. Settings already applied stay on the builder, and those after the
                ' failing step are not applied.
                MsgBox(ex.ToString)
            End Try
        End If

    End Sub

#End Region

End Module
