' Builds NX CAM operations for channel milling and Hzk drilling, plus a chamfer tool helper and a
' group cleanup helper. SetUpHzkMill_KongDao_Operation sets up one surface contour operation in
' stages, and each stage opens a new builder on the same operation, commits it and destroys it.
' The stages set part geometry, then the cut area, then the flow-cut drive with its DPMItp
' settings, then non-cutting moves and feeds, and the last stage generates the path.
' CreateHzkDrillOperation finds or creates a drilling operation and has
' CreatCamHzkDrillInfoFileForGrip write two text files and rename the drive arcs. It then runs a
' GRIP program through ExecuteGrip and generates the path. SearchCamGroupAndDeleteByAttribute and
' CreateChamferTool stand alone and share no state with the others.
Option Compare Text
Option Strict Off
Imports NXOpen.CAM
Imports NXOpen
Imports System.IO
Imports System
Imports System.Math
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.Gateway
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.DirectoryServices
Imports System.Linq
Imports System.Data.SqlClient

Partial Module Module_NX_CAM
    ''' <summary>
    ''' Sets up ThisOperation, which must already exist, as a flow-cut surface contour and generates
    ''' its path. Each stage commits before the next builder opens, so later builders on
    ''' ThisOperation work on what earlier commits stored. The flow-cut builder stays open until
    ''' after the DPMItp builder has committed. EnageClearncePt, ClearncePlanPt and ClearncePlanVect
    ''' each need at least three elements.
    ''' </summary>
    Public Sub SetUpHzkMill_KongDao_Operation(ByVal ThisOperation As NXOpen.CAM.Operation, ByVal ThisBody() As Body, ByVal ThisFaceBody() As Face, ByVal DepthStepValue As Double, _
                                              ByVal ThisStartExtentPercen As Double, ByVal ThisEndExtentPercen As Double, ByVal AreaDist As Double, ByVal EnageClearncePt() As Double, ByVal ClearncePlanPt() As Double, ByVal ClearncePlanVect() As Double, _
                                              ByVal ThisPartStock As Double, ByVal ThisCutParam As CamCutParamStruct)
        '******************************************************************************
        'Purpose:  创建孔道加工操作
        '
        'Inputs:    ThisOperation-创建刀路的操作(OK)
        '           ByVal ThisBody() As Body-孔道实体
        '           ByVal ThisFaceBody() As Face-孔道内表面
        '           DepthStepValue--每层进刀量
        '           ThisStartExtentPercen-轮廓铣开始延展百分比
        '           ThisEndExtentPercen-轮廓铣终止延展百分比
        '           EnageClearncePt
        '           ClearncePlanPt
        '           ClearncePlanVect
        '           ThisPartStock部件加工余量
        '           ThisCutParam加工参数，包含很多
        'Outputs:
        'Return:
        '******************************************************************************
        Dim TheContourBuilder1 As NXOpen.CAM.SurfaceContourBuilder
        Dim axis_option1 As NXOpen.CAM.ToolAxisFixed
        Dim tmpScCollectorPartGeometry As NXOpen.ScCollector
        Dim tmpBodyRuleGeom() As NXOpen.SelectionIntentRule
        Dim tmpBodyRule As NXOpen.BodyDumbRule
        Dim tmpGeomset1 As NXOpen.CAM.GeometrySet
        Dim tmpGeomset2 As NXOpen.CAM.GeometrySet
        Dim tmpBuilder As NXOpen.CAM.DPMItpBuilder
        ' x and y hold the start points of the two flow curves as coordinate arrays, so that
        ' MapACS_to_WCS can convert them.
        Dim x(2) As Double
        Dim y(2) As Double
        Dim i1 As NXOpen.Point3d
        Dim i2 As NXOpen.Point3d

        Call SetGripPath(ThisOperation, ThisCutParam)

        '创建轮廓铣清根加工几何体：孔道实体
        TheContourBuilder1 = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)
        ' Only the last assignment, FixedInMCS, is left on the builder at commit. The same two
        ' assignments are repeated in every stage below.
        axis_option1 = TheContourBuilder1.ToolAxisFixed
        axis_option1.ToolAxisType = NXOpen.CAM.ToolAxisFixed.Types.Normal
        axis_option1.ToolAxisType = NXOpen.CAM.ToolAxisFixed.Types.FixedInMCS

        TheContourBuilder1.PartGeometry.InitializeData(True)
        ' After InitializeData(True), the first set of the part geometry list is fetched. Its
        ' collector's rules are then replaced by one body rule that covers every body in ThisBody.
        tmpGeomset1 = TheContourBuilder1.PartGeometry.GeometryList.FindItem(0)
        tmpBodyRule = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBodyDumb(ThisBody)
        tmpScCollectorPartGeometry = tmpGeomset1.ScCollector
        ReDim tmpBodyRuleGeom(0)
        tmpBodyRuleGeom(0) = tmpBodyRule
        tmpScCollectorPartGeometry.ReplaceRules(tmpBodyRuleGeom, False)

        tmpGeomset2 = TheContourBuilder1.PartGeometry.CreateGeometrySet
        TheContourBuilder1.PartGeometry.GeometryList.Append(tmpGeomset2)
        ' Commit stores the geometry on the operation and Destroy frees only the builder. The next
        ' builder opened on ThisOperation therefore starts from the committed data.
        TheContourBuilder1.Commit()
        TheContourBuilder1.Destroy()

        '创建轮廓铣清根加工切削区域：孔道表面
        Dim FaceBodyScCollectorPartGeometry As NXOpen.ScCollector
        Dim FaceBodyRuleGeom() As NXOpen.SelectionIntentRule
        Dim FaceBodyRule As NXOpen.FaceDumbRule
        Dim TheContourBuilder2 As NXOpen.CAM.SurfaceContourBuilder
        Dim axis_option2 As NXOpen.CAM.ToolAxisFixed
        Dim tmpInheritable2dLengthTolerances As NXOpen.CAM.Inheritable2dLength
        TheContourBuilder2 = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)

        '轮廓加工铣公差
        tmpInheritable2dLengthTolerances = TheContourBuilder2.CutParameters.Tolerances
        ' Both values of the tolerance pair take the same ProfileTolearnce. For example, 0.01 sets
        ' each value to 0.01.
        tmpInheritable2dLengthTolerances.Value0 = ThisCutParam.ProfileTolearnce
        tmpInheritable2dLengthTolerances.Value1 = ThisCutParam.ProfileTolearnce

        axis_option2 = TheContourBuilder2.ToolAxisFixed
        axis_option2.ToolAxisType = NXOpen.CAM.ToolAxisFixed.Types.Normal
        axis_option2.ToolAxisType = NXOpen.CAM.ToolAxisFixed.Types.FixedInMCS

        TheContourBuilder2.CutAreaGeometry.InitializeData(True)
        ' Uses the same first-set pattern as the part geometry above, but with a face rule over
        ' ThisFaceBody. The cut area is limited to those faces, while the bodies set earlier stay
        ' as part geometry.
        FaceBodyScCollectorPartGeometry = TheContourBuilder2.CutAreaGeometry.GeometryList.FindItem(0).ScCollector
        FaceBodyRule = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisFaceBody)
        ReDim FaceBodyRuleGeom(0)
        FaceBodyRuleGeom(0) = FaceBodyRule
        FaceBodyScCollectorPartGeometry.ReplaceRules(FaceBodyRuleGeom, False)
        TheContourBuilder2.Commit()
        TheContourBuilder2.Destroy()

        '创建轮廓铣清根加工：输入流曲线组
        Dim TheContourBuilder3 As NXOpen.CAM.SurfaceContourBuilder
        Dim axis_option3 As NXOpen.CAM.ToolAxisFixed
        TheContourBuilder3 = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)
        axis_option3 = TheContourBuilder3.ToolAxisFixed
        axis_option3.ToolAxisType = NXOpen.CAM.ToolAxisFixed.Types.Normal
        axis_option3.ToolAxisType = NXOpen.CAM.ToolAxisFixed.Types.FixedInMCS

        ' The FlowCut drive method and the disabled cleanup are committed here. This builder is
        ' destroyed only after the DPMItp builder below has committed.
        TheContourBuilder3.SetDriveMethod(NXOpen.CAM.SurfaceContourBuilder.DriveMethodTypes.FlowCut)
        TheContourBuilder3.CleanupType = NXOpen.CAM.SurfaceContourBuilder.CleanupTypes.None
        TheContourBuilder3.Commit()

        '创建三面清根加工器：输入流曲线组
        tmpBuilder = TheWorkPart.CAMSetup.CAMOperationCollection.CreateDpmitpBuilder(ThisOperation)
        ' Items 0 and 1 of the flow curve list are the two flow curves. Both accept curves and
        ' points, and both items must exist for the lines below to work.
        tmpBuilder.FlowCurveList.FindItem(0).SetAllowedEntityTypes(Section.AllowTypes.CurvesAndPoints)
        tmpBuilder.FlowCurveList.FindItem(1).SetAllowedEntityTypes(Section.AllowTypes.CurvesAndPoints)

        '设置三面清根加工器：切削模式
        tmpBuilder.CutPatternBuilder.CutPattern = NXOpen.CAM.CutPatternBuilder.Types.Zigzag

        '三面清根加工器：切削方向--向外
        tmpBuilder.CutStepBuilder.CutStepType = NXOpen.CAM.DPMItpBuilder.StepMethodOption.InToOut
        ' The cut step tolerances are fixed at 0.01 and are not taken from ThisCutParam.
        tmpBuilder.CutStepBuilder.StepIntol.Value = 0.01
        tmpBuilder.CutStepBuilder.StepOutol.Value = 0.01

        '设置三面清根加工器：优化器--允许省略刀路
        tmpBuilder.StepoverBuilder.StepoverType = NXOpen.CAM.StepoverBuilder.StepoverTypes.EliminateIntermediatePaths
        tmpBuilder.StepoverBuilder.NumberOfStepovers = 0

        '三面清根加工器：刀具延伸百分比
        tmpBuilder.TrimExtendBuilder.StartCut = 0
        ' The cut direction keeps its full 0 to 100 span. Only the step direction is trimmed or
        ' extended, by the caller's start and end percentages.
        tmpBuilder.TrimExtendBuilder.EndCut = 100
        tmpBuilder.TrimExtendBuilder.StartStep = ThisStartExtentPercen
        tmpBuilder.TrimExtendBuilder.EndStep = ThisEndExtentPercen

        '关闭预览
        tmpBuilder.PreviewEnabled = False

        '三面清根加工器：使用部件法线
        tmpBuilder.UsePartNormal = True

        '三面清根加工器：设置曲线流向
        Dim c1 As NXOpen.Vector3d
        Dim c2 As NXOpen.Vector3d
        ' Loop 0 of each flow curve gives a start point and a direction. Only the start points are
        ' used below, to decide the order of the curves.
        tmpBuilder.FlowCurveList.FindItem(0).GetStartAndDirectionOfLoop(0, i1, c1)
        tmpBuilder.FlowCurveList.FindItem(1).GetStartAndDirectionOfLoop(0, i2, c2)
        x(0) = i1.X
        x(1) = i1.Y
        x(2) = i1.Z
        y(0) = i2.X
        y(1) = i2.Y
        y(2) = i2.Z

        ' The arrays are read again right after these calls, so the conversion must act on their
        ' elements in place. Only the Z values are then compared.
        MapACS_to_WCS(x)
        MapACS_to_WCS(y)

        ' When item 0 starts higher in WCS Z than item 1, the list is swapped, so the curve whose
        ' loop start was lower becomes item 0. For example, Z values of 50 and 10 cause a swap,
        ' while 10 and 50, or two equal values, leave the order as it is.
        If (x(2) > y(2)) Then
            tmpBuilder.FlowCurveList.Swap(1, 0)
            c1.X = -c1.X
            c1.Y = -c1.Y
            c1.Z = -c1.Z
            c2.X = -c2.X
            c2.Y = -c2.Y
            c2.Z = -c2.Z
            ' Reversal comes after the swap, so the indexes refer to the new order. Both curves
            ' are reversed, so their direction relative to each other does not change.
            tmpBuilder.FlowCurveList.FindItem(0).ReverseDirection()
            tmpBuilder.FlowCurveList.FindItem(1).ReverseDirection()
        End If

        '三面清根加工器：指定部件余量及曲线链
        tmpBuilder.SelectionMethod = NXOpen.CAM.DPMItpBuilder.SelectionMethodOption.StockList

        ' The DPMItp settings are committed while TheContourBuilder3 is still alive. Neither
        ' builder is used again after these lines.
        tmpBuilder.Commit()
        tmpBuilder.Destroy()
        TheContourBuilder3.Destroy()

        '创建孔道实体加工
        Dim TheContourBuilder4 As NXOpen.CAM.SurfaceContourBuilder

        ' The last stage sets non-cutting moves, stock, feeds, optional multiple passes and
        ' clearance planes. It commits and then generates the path before this builder is
        ' destroyed.
        TheContourBuilder4 = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)

        With TheContourBuilder4
            axis_option2 = TheContourBuilder4.ToolAxisFixed
            axis_option2.ToolAxisType = NXOpen.CAM.ToolAxisFixed.Types.Normal
            axis_option2.ToolAxisType = NXOpen.CAM.ToolAxisFixed.Types.FixedInMCS

            .ProjectionVector.SetDpmProjType(NXOpen.CAM.ProjVecCiBuilder.DpmProjTypes.ZAxis)
            '设置切削区域
            .NonCuttingBuilder.TransferRegionDistanceBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
            .NonCuttingBuilder.EngageOpenAreaBuilder.MeasureFrom = NXOpen.CAM.NcmScEngRetBuilder.MeasureFromTypes.StartPoint
            ' The PartUnits intent set just above makes AreaDist a plain length. For example, 5
            ' means 5 part units.
            .NonCuttingBuilder.TransferRegionDistanceBuilder.Value = AreaDist

            ' The common clearance is a plane. iPlan is assigned as that plane near the end of
            ' this block.
            .NonCuttingBuilder.TransferCommonClearanceBuilder.ClearanceType = NXOpen.CAM.NcmClearanceBuilder.ClearanceTypes.Plane

            '设置区域间进刀
            .NonCuttingBuilder.TransferBetweenRegionsBuilder.ApproachMethod = NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes.InCutRegion
            ' Both between regions and within regions, approach and departure stay in the cut
            ' region with no clearance. The two differ only in traverse type: AtZLevel between
            ' regions and Shortest within them.
            .NonCuttingBuilder.TransferBetweenRegionsBuilder.ApproachClearanceBuilder.ClearanceType = NXOpen.CAM.NcmClearanceBuilder.ClearanceTypes.None
            .NonCuttingBuilder.TransferBetweenRegionsBuilder.DepartureMethod = NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes.InCutRegion
            .NonCuttingBuilder.TransferBetweenRegionsBuilder.DepartureClearanceBuilder.ClearanceType = NXOpen.CAM.NcmClearanceBuilder.ClearanceTypes.None
            .NonCuttingBuilder.TransferBetweenRegionsBuilder.TraverseType = NXOpen.CAM.NcmTransferBuilder.TraverseTypes.AtZLevel

            '设置区域内进刀
            .NonCuttingBuilder.TransferWithinRegionsBuilder.ApproachMethod = NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes.InCutRegion
            .NonCuttingBuilder.TransferWithinRegionsBuilder.ApproachClearanceBuilder.ClearanceType = NXOpen.CAM.NcmClearanceBuilder.ClearanceTypes.None
            .NonCuttingBuilder.TransferWithinRegionsBuilder.DepartureMethod = NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes.InCutRegion
            .NonCuttingBuilder.TransferWithinRegionsBuilder.DepartureClearanceBuilder.ClearanceType = NXOpen.CAM.NcmClearanceBuilder.ClearanceTypes.None
            .NonCuttingBuilder.TransferWithinRegionsBuilder.TraverseType = NXOpen.CAM.NcmTransferBuilder.TraverseTypes.Shortest

            .NonCuttingBuilder.EngageOpenAreaBuilder.EngRetType = NXOpen.CAM.NcmScEngRetBuilder.EngRetTypes.Tangent
            ' This radius value of 90 is kept only when the tool-diameter branch below runs.
            .NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = 90

            .NonCuttingBuilder.RetractOpenAreaBuilder.EngRetType = NXOpen.CAM.NcmScEngRetBuilder.EngRetTypes.LinearAlongVector
            .NonCuttingBuilder.RetractAgainstCheckBuilder.EngRetType = NXOpen.CAM.NcmScEngRetBuilder.EngRetTypes.None
            .NonCuttingBuilder.RetractFinalBuilder.EngRetType = NXOpen.CAM.NcmScEngRetBuilder.EngRetTypes.None

            ' When True, the intent passes through PartUnits, ends as ToolDep, and the value stays
            ' at the 90 set above. When False, the value becomes ArcEngCircleDia in part units;
            ' for example, 6 gives 6.
            If (ThisCutParam.UseToolDiaPercentEngID = True) Then
                .NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
                .NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.ToolDep
            Else
                .NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits
                .NonCuttingBuilder.EngageOpenAreaBuilder.RadiusBuilder.Value = ThisCutParam.ArcEngCircleDia
            End If

            ' The arc angle comes from ArcEngCircleAngle. The ramp angle and both arc extensions
            ' are zero, so the engage is an arc with no ramp and no straight lead before or after
            ' it.
            .NonCuttingBuilder.EngageOpenAreaBuilder.ArcAngle = ThisCutParam.ArcEngCircleAngle
            .NonCuttingBuilder.EngageOpenAreaBuilder.RampAngle = 0.0

            .NonCuttingBuilder.EngageOpenAreaBuilder.ExtendBeforeArc.Value = 0.0
            .NonCuttingBuilder.EngageOpenAreaBuilder.ExtendAfterArc.Value = 0.0

            .CutParameters.PartStock.InheritanceStatus = False       '部件余量设置为非继承
            .CutParameters.PartStock.Value = ThisPartStock

            .FeedsBuilder.SpindleRpmBuilder.Value = ThisCutParam.SpindleSpeed '主轴转速

            ' The cut, engage, first-cut, stepover and retract feeds all take CutFeedrat per
            ' minute. Inheritance is off for each of them, so values on parent groups do not
            ' replace them.
            .FeedsBuilder.FeedCutBuilder.InheritanceStatus = False              '进给率设置为不继承
            .FeedsBuilder.FeedCutBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            .FeedsBuilder.FeedCutBuilder.Value = ThisCutParam.CutFeedrat          '合适参数

            .FeedsBuilder.FeedEngageBuilder.InheritanceStatus = False            '进给率设置为不继承
            .FeedsBuilder.FeedEngageBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            .FeedsBuilder.FeedEngageBuilder.Value = ThisCutParam.CutFeedrat

            .FeedsBuilder.FeedFirstCutBuilder.InheritanceStatus = False         '进给率设置为不继承
            .FeedsBuilder.FeedFirstCutBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            .FeedsBuilder.FeedFirstCutBuilder.Value = ThisCutParam.CutFeedrat

            .FeedsBuilder.FeedStepoverBuilder.InheritanceStatus = False        '进给率设置为不继承
            .FeedsBuilder.FeedStepoverBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            .FeedsBuilder.FeedStepoverBuilder.Value = ThisCutParam.CutFeedrat

            .FeedsBuilder.FeedRetractBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            .FeedsBuilder.FeedRetractBuilder.InheritanceStatus = False         '进给率设置为不继承
            .FeedsBuilder.FeedRetractBuilder.Value = ThisCutParam.CutFeedrat

            ' The recalculation runs only after the spindle speed and all five feeds are set, and
            ' it is based on the spindle speed.
            .FeedsBuilder.RecalculateData(NXOpen.CAM.FeedsBuilder.RecalcuateBasedOn.SpindleSpeed)

            ' Multiple depth passes are turned on only when PartSideStock is above 0.01. For
            ' example, a stock of 0.5 with SideStepValue 0.2 sets a floor stock offset of 0.5 cut
            ' in constant 0.2 increments. A value of 0.01 or less leaves the multiple-pass
            ' settings untouched.
            If (ThisCutParam.PartSideStock > 0.01) Then
                .DmCmBuilder.DmCmMultiplePassesBuilder.FloorStockOffsetBuilder.Value = ThisCutParam.PartSideStock
                .CutParameters.MultiDepthCut.Toggle = True
                .CutParameters.MultiDepthCut.StepMethod = NXOpen.CAM.MultiDepthCut.Types.ConstantDepth
                .DmCmBuilder.DmCmMultiplePassesBuilder.FloorIncrementBuilder.Value = ThisCutParam.SideStepValue
            End If

            '转化为ACS坐标系
            MapWCS_to_ACS(EnageClearncePt)
            ' Arrays are passed as references even under ByVal. Any change these conversions make
            ' to the three arrays is therefore also seen by the caller after this method returns.
            MapWCS_to_ACS(ClearncePlanPt)
            MapWCS_to_ACS(ClearncePlanVect)

            Dim iPlan As NXOpen.Plane
            Dim iPlan1 As NXOpen.Plane
            Dim indextPlanPt As NXOpen.Point3d
            Dim indextEnageClearncePt As NXOpen.Point3d
            Dim indextPlanVect As NXOpen.Vector3d
            ' Points and the vector are built from elements 0 to 2 of the converted arrays.
            indextPlanPt = New NXOpen.Point3d(ClearncePlanPt(0), ClearncePlanPt(1), ClearncePlanPt(2))
            indextEnageClearncePt = New NXOpen.Point3d(EnageClearncePt(0), EnageClearncePt(1), EnageClearncePt(2))
            indextPlanVect = New NXOpen.Vector3d(ClearncePlanVect(0), ClearncePlanVect(1), ClearncePlanVect(2))

            '在刀轴方向上创建通过进退刀点的基准平面1
            TheWorkPart.Directions.CreateDirection(indextPlanPt, indextPlanVect, NXOpen.SmartObject.UpdateOption.AfterModeling)
            ' iPlan passes through ClearncePlanPt and iPlan1 through EnageClearncePt, and both are
            ' normal to ClearncePlanVect. The two planes are parallel and differ only in the point
            ' each passes through. Each plane is evaluated before its method is set to FixedZ.
            iPlan = TheWorkPart.Planes.CreatePlane(indextPlanPt, indextPlanVect, NXOpen.SmartObject.UpdateOption.AfterModeling)
            iPlan.Evaluate()
            iPlan.SetMethod(NXOpen.PlaneTypes.MethodType.FixedZ)

            '在刀轴方向上创建通过突兀点1的基准平面2
            iPlan1 = TheWorkPart.Planes.CreatePlane(indextEnageClearncePt, indextPlanVect, NXOpen.SmartObject.UpdateOption.AfterModeling)
            iPlan1.Evaluate()
            iPlan1.SetMethod(NXOpen.PlaneTypes.MethodType.FixedZ)

            ' The plane through ClearncePlanPt becomes the common clearance plane, and the plane
            ' through EnageClearncePt becomes the engage plane.
            .NonCuttingBuilder.TransferCommonClearanceBuilder.PlaneXform = iPlan
            .NonCuttingBuilder.EngageOpenAreaBuilder.Plane = iPlan1

            .Commit()

            ' ThisOperation is the only entry of the array, so only this operation's path is
            ' generated.
            Dim ToolPaths(0) As NXOpen.CAM.CAMObject
            ToolPaths(0) = ThisOperation
            TheWorkPart.CAMSetup.GenerateToolPath(ToolPaths)
            .Destroy()
        End With
    End Sub
    ''' <summary>
    ''' Writes the drill settings to NXCAMDrillSetup.txt and the new arc names to
    ''' DrillPtArcName.txt, both in the folder held by TheVBtoGripPathName. It also renames each
    ''' drive arc as it goes. Both files are overwritten on every call and written with the system
    ''' default encoding. ThisHzkDriveArcIndex is the last index to use, not a count.
    ''' </summary>
    Private Sub CreatCamHzkDrillInfoFileForGrip(ByVal ThisCutParam As CamCutParamStruct, ByVal OperName As String, _
                                                ByVal ThidHzkDriveArcObj() As NXOpen.Arc, ByVal ThisHzkDriveArcIndex As Integer, _
                                                ByVal ThisClearncePlanPt() As Double)
        '******************************************************************************
        'Purpose:
        '
        'Inputs:
        'Outputs:
        'Return:
        '******************************************************************************
        Dim i As Integer
        Dim SW As StreamWriter
        Dim PathName As String
        Dim ArcName As String
        Dim OldArcName As String = ""
        Dim NewArcName As String = ""
        Dim tmpHZKDrillDirStr As String

        ' SpecifyName is taken only once, so every arc renamed in this call shares the same
        ' prefix.
        Dim SpecifyName As String = SetNowTimeString()

        PathName = TheVBtoGripPathName
        ' A trailing backslash is removed so that the joined path has exactly one separator. A
        ' folder given with the backslash and one given without it therefore lead to the same
        ' file.
        If PathName.EndsWith("\") Then
            PathName = PathName.Remove(PathName.LastIndexOf("\"))
        End If
        '保存相关的信息
        SW = New StreamWriter(PathName + "\" + "NXCAMDrillSetup.txt", False, System.Text.Encoding.Default)
        ' Values are written one per line in a fixed order with no labels, so a reader must take
        ' them by position. Adding, removing or reordering a line shifts every value after it. The
        ' arc count is the index plus one: index 4 covers arcs 0 to 4, so 5 is written.
        ' TappingSpindleType is also written plus one, so 0 becomes 1. Each number's ToString
        ' follows the current culture's format.
        Try
            '程序名
            SW.WriteLine(OperName)
            '保存生成钻孔的直线段的总数目
            SW.WriteLine((ThisHzkDriveArcIndex + 1).ToString)
            ''加钻类型
            SW.WriteLine(ThisCutParam.MillMethType.ToString)
            '顶面坐标
            SW.WriteLine(ThisCutParam.TopPlan_xPt.ToString)
            SW.WriteLine(ThisCutParam.TopPlan_yPt.ToString)
            SW.WriteLine(ThisCutParam.TopPlan_zPt.ToString)
            '底面坐标
            SW.WriteLine(ThisCutParam.FloorPlan_xPt.ToString)
            SW.WriteLine(ThisCutParam.FloorPlan_yPt.ToString)
            SW.WriteLine(ThisCutParam.FloorPlan_zPt.ToString)
            '进退刀点
            SW.WriteLine(ThisClearncePlanPt(0).ToString)
            SW.WriteLine(ThisClearncePlanPt(1).ToString)
            SW.WriteLine(ThisClearncePlanPt(2).ToString)
            ''清屑方式
            SW.WriteLine(ThisCutParam.BreakChip.ToString)
            '步进量
            SW.WriteLine(ThisCutParam.DrillStep.ToString)
            ''退刀量
            SW.WriteLine(ThisCutParam.DrillRtrcto.ToString)
            ''停留时间
            SW.WriteLine(ThisCutParam.DrillDwell.ToString)
            ''刀柄方向
            SW.WriteLine(ThisCutParam.ToolAxis_xVect.ToString)
            SW.WriteLine(ThisCutParam.ToolAxis_yVect.ToString)
            SW.WriteLine(ThisCutParam.ToolAxis_zVect.ToString)
            SW.WriteLine(ThisCutParam.MinClearnceDist_Drill.ToString)
            '钻尖直径
            SW.WriteLine(ThisCutParam.ChamferDia.ToString)
            ''下刀速度''切削速度vc==1/3 * v0
            SW.WriteLine(ThisCutParam.CutFeedrat.ToString)
            '主轴转速
            SW.WriteLine(ThisCutParam.SpindleSpeed.ToString)
            '主轴方向
            SW.WriteLine((ThisCutParam.TappingSpindleType + 1).ToString)
        Catch ex As Exception
            ' A write error is shown and the file is still closed in Finally. The file may then
            ' hold only the lines written before the error.
            MsgBox(ex.ToString)
        Finally
            SW.Close()
        End Try

        ''记录钻孔轴的瞬时铣削方向信息，1-正向加工，0-逆向加工，2-正逆向混合铣，直径按比例缩小的一号刀加工
        tmpHZKDrillDirStr = "D"
        ' Only MillMethType 1 gives "C". A value of 0, and any other value, leaves "D".
        If (ThisCutParam.MillMethType = 0) Then
            tmpHZKDrillDirStr = "D"
        End If
        If (ThisCutParam.MillMethType = 1) Then
            tmpHZKDrillDirStr = "C"
        End If
        ' Names take the form SpecifyName + "H" + letter + "_" + index. For example, index 2 with
        ' MillMethType 1 gives SpecifyName followed by "HC_2".
        NewArcName = SpecifyName + "H" '指定名称数据段的前缀

        '将CAM加工操作后面生成钻削直线轴条进行数组命名，使后处理中生成加工路径有依据
        SW = New StreamWriter(PathName + "\" + "DrillPtArcName.txt", False, System.Text.Encoding.Default)
        Try
            ' Arc i is renamed and its name written as line i + 1, so the file lists the arcs in
            ' array order.
            For i = 0 To ThisHzkDriveArcIndex
                ' The old name is cleared for each arc, so a failed read never reuses the previous
                ' arc's name.
                OldArcName = ""
                Try
                    ' The read has its own handler, so an arc whose name cannot be read is treated
                    ' as unnamed and the loop goes on.
                    OldArcName = ThidHzkDriveArcObj(i).Name
                Catch ex As Exception
                    OldArcName = ""
                End Try
                ''进行字符串比较是看刀路段的对象名称是否以"____"结尾
                ArcName = NewArcName + tmpHZKDrillDirStr + "_" + i.ToString
                ' A four-underscore ending survives the rename. For example, an old name ending in
                ' "____" at index 0 with type 0 gives SpecifyName + "HD_0____".
                If (OldArcName.EndsWith("____")) Then
                    ArcName = ArcName + "____"
                End If
                ' If SetName throws, the outer handler ends the loop. Later arcs then keep their
                ' old names and are not listed in the file.
                ThidHzkDriveArcObj(i).SetName(ArcName)
                SW.WriteLine(ArcName)
            Next i
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The terminator is written in Finally, so the list still ends with END_OF_NAME after
            ' an error partway through.
            SW.WriteLine("END_OF_NAME")
            SW.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reuses an operation with this name if one exists in the program order view; otherwise it
    ''' creates one from the "drill_dalbezo"/"DRILLING" template. The new operation is placed under the
    ''' groups passed in, not under the groups found by the searches above.
    ''' </summary>
    Public Sub CreateHzkDrillOperation(ByVal OperName As String, ByVal ProgGroup As NXOpen.CAM.NCGroup, ByVal MthGroup As NXOpen.CAM.NCGroup, ByVal ToolGroup As NXOpen.CAM.NCGroup _
                        , ByVal McsGroup As NXOpen.CAM.NCGroup, ByVal ThisCutParam As CamCutParamStruct, ByVal ThisDrillDriveArcObj() As NXOpen.Arc _
                        , ByVal ThisDrillDriveArcIndex As Integer, ByVal ThisClearncePlanPt() As Double)
        '******************************************************************************
        'Purpose:
        '创建加工操作 输入:操作名称 程序组 几何组 刀具组
        'Inputs:
        '       OperName:操作名
        '       ProgGroup 程序组
        '       MthGroup 加工方法组
        '       ToolGroup 刀具组
        '       McsGroup 几何组
        'Outputs:
        'Return:
        '******************************************************************************
        Dim TheOperation As NXOpen.CAM.Operation = Nothing
        Dim OperArray(0) As NXOpen.CAM.Operation
        Dim TheToolGroup As NXOpen.CAM.NCGroup = Nothing
        Dim TheMillGroup As NXOpen.CAM.NCGroup = Nothing
        Dim TheMthSubGroup As NXOpen.CAM.NCGroup = Nothing
        Dim TheGeometryGroup As NXOpen.CAM.NCGroup = Nothing
        Dim TheProgramGroup As NXOpen.CAM.NCGroup = Nothing
        Dim TheSectionGroup As NXOpen.CAM.NCGroup = Nothing
        Dim TheMcsGroup As NXOpen.CAM.NCGroup = Nothing
        Dim TheMethodGroup As NXOpen.CAM.NCGroup = Nothing
        Dim tmpProgramGroup As NXOpen.CAM.NCGroup

        tmpProgramGroup = ProgGroup

        ' An empty name stops the method before any search, file or operation is touched.
        If OperName = "" Then
            MsgBox("操作名称不能为空，请修改！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        '存在，调用指定加工程序组、几何组、加工方法和刀具
        TheProgramGroup = TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.ProgramOrder)
        Call SearchCamGroupByName(OperName, TheProgramGroup, TheGeometryGroup)
        If Not TheGeometryGroup Is Nothing Then
            MsgBox(OperName + "：程序组不存在，请重新指定！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        TheSectionGroup = TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.Geometry)
        Call SearchCamGroupByName(OperName, TheSectionGroup, TheMillGroup)
        If Not TheMillGroup Is Nothing Then
            MsgBox(OperName + "：加工几何组不存在，请重新指定！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        TheMcsGroup = TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.MachineTool)
        Call SearchCamGroupByName(OperName, TheMcsGroup, TheToolGroup)
        If Not TheToolGroup Is Nothing Then
            MsgBox(OperName + "：刀具不存在，请重新指定！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        TheMethodGroup = TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.MachineMethod)
        Call SearchCamGroupByName(OperName, TheMethodGroup, TheMthSubGroup)
        If Not TheMthSubGroup Is Nothing Then
            MsgBox(OperName + "：加工方法组不存在，请重新指定！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        TheOperation = Nothing
        ' This search runs under the program order root. When it finds an operation, that
        ' operation is reused as it is, and only the files, script run, spindle speed and path are
        ' redone.
        Call SearchCamOperationByName(TheWorkPart, OperName, TheProgramGroup, TheOperation)

        Try
            If TheOperation Is Nothing Then
                TheOperation = TheWorkPart.CAMSetup.CAMOperationCollection.Create(tmpProgramGroup, MthGroup, ToolGroup, McsGroup, "drill_dalbezo", "DRILLING", NXOpen.CAM.OperationCollection.UseDefaultName.False, OperName)
            End If

            ' The files are written and the arcs renamed before the script runs. A write error
            ' caught inside the helper does not stop the script. If a file cannot be opened, the
            ' error reaches the outer handler here and the rest is skipped.
            Call CreatCamHzkDrillInfoFileForGrip(ThisCutParam, OperName, ThisDrillDriveArcObj, ThisDrillDriveArcIndex, ThisClearncePlanPt)
            Try
                Dim argument_string2(0) As Object
                ' The script gets a single argument, the string "0". Its path is built on
                ' The_UGII_BASE_DIR_Path.
                argument_string2(0) = "0"
                ' A failure of the script is shown, and the spindle speed and path generation
                ' below are then skipped.
                TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path + "\GALROTEC_Soft\ArcText\drill_hzk.grx", argument_string2)
            Catch ex As Exception
                MsgBox(ex.ToString)
                Exit Sub
            End Try

            '再重新设置一下主轴转速
            ufSess.Param.SetDoubleValue(TheOperation.Tag, 4005, ThisCutParam.SpindleSpeed)

            ' The spindle speed from ThisCutParam is written to the operation again after the
            ' script has run. The path is then generated for this operation only.
            OperArray(0) = TheOperation
            TheWorkPart.CAMSetup.GenerateToolPath(OperArray)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Walks ThisNcGroup depth first. A member group with a string user attribute named
    ''' ThisAttributeStr is deleted and not searched further. Any other member group is searched
    ''' recursively, and members that are not groups are skipped.
    ''' </summary>
    Public Sub SearchCamGroupAndDeleteByAttribute(ByVal ThisAttributeStr As String, ByVal ThisNcGroup As NXOpen.CAM.NCGroup)
        '******************************************************************************
        'Purpose:
        '查询NC组下含有指定属性的子组并删除
        '
        'Inputs:
        '       ThisAttributeStr 属性名称
        '       ThisNcGroup 查询的NC组
        'Outputs:
        'Return:
        '******************************************************************************
        Dim ThisNcGroupObj() As NXOpen.CAM.CAMObject = Nothing
        Dim i As Integer
        Dim isGroup1 As Boolean
        Dim TheGroup As NXOpen.CAM.NCGroup = Nothing
        Try
            ' Members are read once before the loop, so deletions made during the walk do not
            ' change the array being walked.
            ThisNcGroupObj = ThisNcGroup.GetMembers
            For i = 0 To ThisNcGroupObj.Length - 1 Step 1
                isGroup1 = False
                ' The group test is done by tag, so operations and other members that are not
                ' groups are never checked for the attribute.
                ufSess.Ncgroup.IsGroup(ThisNcGroupObj(i).Tag, isGroup1)
                If isGroup1 = True Then
                    TheGroup = CType(ThisNcGroupObj(i), NXOpen.CAM.NCGroup)
                    If TheGroup.HasUserAttribute(ThisAttributeStr, NXOpen.NXObject.AttributeType.String, -1) = True Then
                        '删除含有此属性的组
                        Call DeleteCAMObject(TheGroup)
                        ' The CAM UI is refreshed after each deletion, so deleting three groups
                        ' causes three refreshes.
                        Call Refresh_CAM_UiOnt()
                    Else
                        Call SearchCamGroupAndDeleteByAttribute(ThisAttributeStr, TheGroup)
                    End If
                End If
            Next
        Catch ex As Exception
            ' Each call has its own handler. An error inside a nested group stops only that
            ' group's scan, and the parent goes on with its next member.
            MsgBox(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Creates a chamfer mill named ToolName under ParentToolNcGroup from the
    ''' "mill_planar"/"CHAMFER_MILL" template and fills in its sizes and register numbers. When the
    ''' search already finds a group with that name, nothing is created or changed, and every other
    ''' argument is ignored.
    ''' </summary>
    Public Sub CreateChamferTool(ByVal ToolName As String, ByVal ParentToolNcGroup As NXOpen.CAM.NCGroup, ByVal ToolDiameter As Double, ByVal ToolCor1Rad As Double, ByVal ToolChmferAngle As Double, _
                            ByVal ToolLength As Double, ByVal ToolFluteLen As Double, ByVal ChamferLen As Double, ByVal ToolNum As Integer, _
                            ByVal ToolFlutesNum As Integer, ByVal LenAdjust As Integer, ByVal RadAdjust As Integer, ByVal ZOffset As Double)
        '******************************************************************************
        'Purpose:
        '创建刀具
        'Inputs:
        'Outputs:
        'Return:
        '******************************************************************************
        Dim MyTool1 As NXOpen.CAM.NCGroup = Nothing
        Dim MyTool As NXOpen.CAM.Tool
        Dim MyMillToolBuilder As NXOpen.CAM.MillToolBuilder

        Call SearchCamGroupByName(ToolName, ParentToolNcGroup, MyTool1)
        '刀具存在不再创建 不存在则在刀具组下创建新刀具
        If MyTool1 Is Nothing Then
            ' 倒斜角铣刀
            MyTool1 = TheWorkPart.CAMSetup.CAMGroupCollection.CreateTool(ParentToolNcGroup, "mill_planar", "CHAMFER_MILL", NXOpen.CAM.NCGroupCollection.UseDefaultName.False, ToolName)
            MyTool = CType(MyTool1, NXOpen.CAM.Tool)
            ' The builder edits the new tool. Commit stores all values at once, and Destroy then
            ' frees the builder.
            MyMillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillToolBuilder(MyTool)
            With MyMillToolBuilder
                .TlDiameterBuilder.Value = ToolDiameter '刀具直径
                .TlCor1RadBuilder.Value = ToolCor1Rad '拐角半径
                .ChamferLengthBuilder.Value = ChamferLen '倒角长度
                .TlTaperAngBuilder.Value = ToolChmferAngle '锥度角
                .TlHeightBuilder.Value = ToolLength
                .TlFluteLnBuilder.Value = ToolFluteLen
                .TlNumFlutesBuilder.Value = ToolFlutesNum
                .TlNumberBuilder.Value = ToolNum
                ' LenAdjust and RadAdjust are integers and fill the two register fields. ZOffset
                ' fills the Z offset.
                .TlAdjRegBuilder.Value = LenAdjust
                .TlCutcomRegBuilder.Value = RadAdjust
                .TlZOffsetBuilder.Value = ZOffset
                .SetMaterial("TMC0_00002") '设置材料：硬质合金
                ' Every tool created here gets the description "TTS".
                .Description = "TTS"
                .Commit()
                .Destroy()
            End With
        End If
    End Sub

End Module
