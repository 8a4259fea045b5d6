' Configures an existing NX CAM surface-contour operation in four successive builder sessions,
' then generates its tool path. Each session opens a SurfaceContourBuilder on ThisOperation, sets
' the tool axis, changes one group of settings, then commits and destroys the builder, so later
' sessions start from what earlier ones stored. The order is: part geometry from bodies, cut area
' from faces, an interpolated drive with two flow curves ordered by height, then non-cutting
' moves, stock and feeds. Two clearance planes are built from caller-supplied points and deleted
' again once the path is generated.
Imports NXOpen
Imports NXOpen.CAM
Partial Module Module_NX_CAM

    ''' <summary>
    ''' Each clearance argument must hold at least three Doubles. They are handed to
    ''' Comput.MapWCS_to_ACS and then read back as plane inputs, so any in-place change that call
    ''' makes is visible to the caller. DepthStepValue becomes the constant-cusp stepover distance,
    ''' not a Z depth.
    ''' </summary>
    Public Sub SetUpHzkMillOperation(ThisOperation As Operation, ThisBody() As Body, ThisFaceBody() As Face, DepthStepValue As Double, ThisStartExtentPercen As Double, ThisEndExtentPercen As Double, AreaDist As Double, EnageClearncePt() As Double, ClearncePlanPt() As Double, ClearncePlanVect() As Double, ThisPartStock As Double, ThisCueParam As ModuleDALBEZO_Mill.CamCutParamStruct)
        Dim surfaceContourBuilder1 As SurfaceContourBuilder
        Dim toolAxisFixed1 As ToolAxisFixed
        surfaceContourBuilder1 = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)

        toolAxisFixed1 = surfaceContourBuilder1.ToolAxisFixed

        ' Only the last assignment, Zm, takes effect; the same pair is repeated in every session
        ' so each committed builder carries the same fixed axis.
        toolAxisFixed1.ToolAxisType = ToolAxisFixed.Types.View
        toolAxisFixed1.ToolAxisType = ToolAxisFixed.Types.Zm

        ' After initialisation, the first geometry set's collector is given a body rule, so the
        ' part geometry becomes exactly the bodies in ThisBody.
        surfaceContourBuilder1.PartGeometry.InitializeData(True)
        Dim GeometrySet1 As GeometrySet = surfaceContourBuilder1.PartGeometry.GeometryList.FindItem(0)
        Dim bodyDumbRule1 As BodyDumbRule
        bodyDumbRule1 = gate.TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBodyDumb(ThisBody)
        GeometrySet1.ScCollector.ReplaceRules(New SelectionIntentRule() {bodyDumbRule1}, False)

        ' An empty geometry set is appended after the filled one.
        Dim geometrySet2 As GeometrySet
        geometrySet2 = surfaceContourBuilder1.PartGeometry.CreateGeometrySet()
        surfaceContourBuilder1.PartGeometry.GeometryList.Append(geometrySet2)

        ' Commit before Destroy; destroying without committing would discard the part geometry.
        surfaceContourBuilder1.Commit()
        surfaceContourBuilder1.Destroy()

        Dim surfaceContourBuilder2 As SurfaceContourBuilder
        Dim inheritable2dLength1 As Inheritable2dLength

        surfaceContourBuilder2 = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)

        ' Both values of the tolerance pair receive the same profile tolerance from the cut
        ' parameters.
        inheritable2dLength1 = surfaceContourBuilder2.CutParameters.Tolerances
        inheritable2dLength1.Value0 = ThisCueParam.ProfileTolearnce
        inheritable2dLength1.Value1 = ThisCueParam.ProfileTolearnce


        Dim toolAxisFixed2 As ToolAxisFixed
        toolAxisFixed2 = surfaceContourBuilder2.ToolAxisFixed

        toolAxisFixed2.ToolAxisType = ToolAxisFixed.Types.View
        toolAxisFixed2.ToolAxisType = ToolAxisFixed.Types.Zm
        ' The cut area is replaced in the same way as the part geometry, with a face rule over
        ' ThisFaceBody.
        surfaceContourBuilder2.CutAreaGeometry.InitializeData(True)
        Dim cutAreaGeometrySet As GeometrySet = surfaceContourBuilder2.CutAreaGeometry.GeometryList.FindItem(0)
        Dim FaceDumbRuleFace As FaceDumbRule
        FaceDumbRuleFace = gate.TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleFaceDumb(ThisFaceBody)
        cutAreaGeometrySet.ScCollector.ReplaceRules(New SelectionIntentRule() {FaceDumbRuleFace}, False)
        surfaceContourBuilder2.Commit()
        surfaceContourBuilder2.Destroy()
        Dim surfaceContourBuilder3 As SurfaceContourBuilder
        surfaceContourBuilder3 = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)
        Dim toolAxisFixed5 As ToolAxisFixed
        toolAxisFixed5 = surfaceContourBuilder3.ToolAxisFixed
        toolAxisFixed5.ToolAxisType = ToolAxisFixed.Types.View
        toolAxisFixed5.ToolAxisType = ToolAxisFixed.Types.Zm
        ' The drive method is switched to DPMItp on this builder before the DPMItp builder is
        ' created for the same operation.
        surfaceContourBuilder3.SetDriveMethod(SurfaceContourBuilder.DriveMethodTypes.DPMItp)
        surfaceContourBuilder3.CleanupType = SurfaceContourBuilder.CleanupTypes.None

        Dim dpmitpBuilder1 As DPMItpBuilder
        dpmitpBuilder1 = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreateDpmitpBuilder(ThisOperation)
        ' Flow curves 0 and 1 may only hold curves; the code relies on the list already having at
        ' least two entries.
        dpmitpBuilder1.FlowCurveList.FindItem(0).SetAllowedEntityTypes(Section.AllowTypes.OnlyCurves)
        dpmitpBuilder1.FlowCurveList.FindItem(1).SetAllowedEntityTypes(Section.AllowTypes.OnlyCurves)
        ' Scallop-height stepping uses fixed in and out tolerances of 0.01, while the stepover
        ' keeps a constant cusp height equal to DepthStepValue.
        dpmitpBuilder1.CutPatternBuilder.CutPattern = CutPatternBuilder.Types.None
        dpmitpBuilder1.CutStepBuilder.CutStepType = DPMItpBuilder.StepMethodOption.ScallopHeight
        dpmitpBuilder1.CutStepBuilder.StepIntol.Value = 0.01
        dpmitpBuilder1.CutStepBuilder.StepOutol.Value = 0.01
        dpmitpBuilder1.StepoverBuilder.StepoverType = StepoverBuilder.StepoverTypes.ConstantCuspHeight
        dpmitpBuilder1.StepoverBuilder.DistanceBuilder.Value = DepthStepValue
        ' StartCut 0 and EndCut 100 keep the full length of the cut, while StartStep and EndStep
        ' trim or extend across the steps by the caller's percentages.
        dpmitpBuilder1.TrimExtendBuilder.StartCut = 0
        dpmitpBuilder1.TrimExtendBuilder.EndCut = 100
        dpmitpBuilder1.TrimExtendBuilder.StartStep = ThisStartExtentPercen
        dpmitpBuilder1.TrimExtendBuilder.EndStep = ThisEndExtentPercen
        dpmitpBuilder1.PreviewEnabled = False
        dpmitpBuilder1.UsePartNormal = True
        Dim flowCurveDirection1 As Vector3d
        Dim flowCurveDirection2 As Vector3d
        Dim startAtCornerPoint1 As Point3d
        Dim startAtCornerPoint2 As Point3d
        Dim FlowCurveStartPoint1(2) As Double
        Dim FlowCurveStartPoint2(2) As Double
        ' The start point of loop 0 of each flow curve is copied into an array and mapped from ACS
        ' to WCS, so the heights below are compared in work coordinates.
        dpmitpBuilder1.FlowCurveList.FindItem(0).GetStartAndDirectionOfLoop(0, startAtCornerPoint1, flowCurveDirection1)
        dpmitpBuilder1.FlowCurveList.FindItem(1).GetStartAndDirectionOfLoop(0, startAtCornerPoint2, flowCurveDirection2)
        FlowCurveStartPoint1(0) = startAtCornerPoint1.X
        FlowCurveStartPoint1(1) = startAtCornerPoint1.Y
        FlowCurveStartPoint1(2) = startAtCornerPoint1.Z
        FlowCurveStartPoint2(0) = startAtCornerPoint2.X
        FlowCurveStartPoint2(1) = startAtCornerPoint2.Y
        FlowCurveStartPoint2(2) = startAtCornerPoint2.Z
        Comput.MapACS_to_WCS(FlowCurveStartPoint1)
        Comput.MapACS_to_WCS(FlowCurveStartPoint2)
        ' Example: if curve 0 starts at WCS Z 20 and curve 1 at Z 5, the entries are swapped so
        ' the lower curve comes first, and both curves are reversed. With equal heights nothing
        ' changes.
        If FlowCurveStartPoint1(2) > FlowCurveStartPoint2(2) Then
            dpmitpBuilder1.FlowCurveList.Swap(1, 0)
            flowCurveDirection1.X = -flowCurveDirection1.X
            flowCurveDirection1.Y = -flowCurveDirection1.Y
            flowCurveDirection1.Z = -flowCurveDirection1.Z
            flowCurveDirection2.X = -flowCurveDirection2.X
            flowCurveDirection2.Y = -flowCurveDirection2.Y
            flowCurveDirection2.Z = -flowCurveDirection2.Z
            dpmitpBuilder1.FlowCurveList.FindItem(0).ReverseDirection()
            dpmitpBuilder1.FlowCurveList.FindItem(1).ReverseDirection()
        End If
        ' The DPMItp builder is committed and destroyed before the surface-contour builder that
        ' selected this drive method is committed.
        dpmitpBuilder1.SelectionMethod = DPMItpBuilder.SelectionMethodOption.DirectionSelectionUsed
        dpmitpBuilder1.Commit()
        dpmitpBuilder1.Destroy()
        surfaceContourBuilder3.Commit()
        surfaceContourBuilder3.Destroy()
        Dim surfaceContourBuilder4 As SurfaceContourBuilder
        surfaceContourBuilder4 = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)
        Dim toolAxisFixed6 As ToolAxisFixed
        toolAxisFixed6 = surfaceContourBuilder4.ToolAxisFixed
        toolAxisFixed6.ToolAxisType = ToolAxisFixed.Types.View
        toolAxisFixed6.ToolAxisType = ToolAxisFixed.Types.Zm
        ' Drive points are projected along minus Z.
        surfaceContourBuilder4.ProjectionVector.SetDpmProjType(ProjVecCiBuilder.DpmProjTypes.ZMINUS)
        ' The region transfer distance is intent-based and set to AreaDist. Open-area engage is
        ' measured from a clearance plane, which is assigned further down as plane2.
        surfaceContourBuilder4.NonCuttingBuilder.TransferRegionDistanceBuilder.Intent = ParamValueIntent.IntentBased
        surfaceContourBuilder4.NonCuttingBuilder.EngageOpenAreaBuilder.MeasureFrom = NcmScEngRetBuilder.MeasureFromTypes.ClearancePlane
        surfaceContourBuilder4.NonCuttingBuilder.TransferRegionDistanceBuilder.Value = AreaDist
        ' Transfers share one clearance plane, plane1. Between regions the tool approaches and
        ' departs using a clearance derived from stock and traverses at clearance height; within a
        ' region it approaches and departs the same way but traverses directly.
        surfaceContourBuilder4.NonCuttingBuilder.TransferCommonClearanceBuilder.ClearanceType = NcmClearanceBuilder.ClearanceTypes.Plane
        surfaceContourBuilder4.NonCuttingBuilder.TransferBetweenRegionsBuilder.ApproachMethod = NcmTransferBuilder.AppDepMethodTypes.Clearance
        surfaceContourBuilder4.NonCuttingBuilder.TransferBetweenRegionsBuilder.ApproachClearanceBuilder.ClearanceType = NcmClearanceBuilder.ClearanceTypes.AutoFromStock
        surfaceContourBuilder4.NonCuttingBuilder.TransferBetweenRegionsBuilder.DepartureMethod = NcmTransferBuilder.AppDepMethodTypes.Clearance
        surfaceContourBuilder4.NonCuttingBuilder.TransferBetweenRegionsBuilder.DepartureClearanceBuilder.ClearanceType = NcmClearanceBuilder.ClearanceTypes.AutoFromStock
        surfaceContourBuilder4.NonCuttingBuilder.TransferBetweenRegionsBuilder.TraverseType = NcmTransferBuilder.TraverseTypes.Clearance
        surfaceContourBuilder4.NonCuttingBuilder.TransferWithinRegionsBuilder.ApproachMethod = NcmTransferBuilder.AppDepMethodTypes.Clearance
        surfaceContourBuilder4.NonCuttingBuilder.TransferWithinRegionsBuilder.ApproachClearanceBuilder.ClearanceType = NcmClearanceBuilder.ClearanceTypes.AutoFromStock
        surfaceContourBuilder4.NonCuttingBuilder.TransferWithinRegionsBuilder.DepartureMethod = NcmTransferBuilder.AppDepMethodTypes.Clearance
        surfaceContourBuilder4.NonCuttingBuilder.TransferWithinRegionsBuilder.DepartureClearanceBuilder.ClearanceType = NcmClearanceBuilder.ClearanceTypes.AutoFromStock
        surfaceContourBuilder4.NonCuttingBuilder.TransferWithinRegionsBuilder.TraverseType = NcmTransferBuilder.TraverseTypes.Direct
        ' Part stock inheritance is switched off so that ThisPartStock is used as given.
        surfaceContourBuilder4.CutParameters.PartStock.InheritanceStatus = False
        surfaceContourBuilder4.CutParameters.PartStock.Value = ThisPartStock
        ' The spindle speed is set and every cutting-related feed, from cut to retract, gets the
        ' same per-minute rate with inheritance off. The builder then recalculates its feed data
        ' based on the machine tool.
        surfaceContourBuilder4.FeedsBuilder.SpindleRpmBuilder.Value = ThisCueParam.SpindleSpeed
        surfaceContourBuilder4.FeedsBuilder.FeedCutBuilder.InheritanceStatus = False
        surfaceContourBuilder4.FeedsBuilder.FeedCutBuilder.Unit = FeedRateUnit.PerMinute
        surfaceContourBuilder4.FeedsBuilder.FeedCutBuilder.Value = ThisCueParam.CutFeedrat
        surfaceContourBuilder4.FeedsBuilder.FeedEngageBuilder.InheritanceStatus = False
        surfaceContourBuilder4.FeedsBuilder.FeedEngageBuilder.Unit = FeedRateUnit.PerMinute
        surfaceContourBuilder4.FeedsBuilder.FeedEngageBuilder.Value = ThisCueParam.CutFeedrat
        surfaceContourBuilder4.FeedsBuilder.FeedFirstCutBuilder.InheritanceStatus = False
        surfaceContourBuilder4.FeedsBuilder.FeedFirstCutBuilder.Unit = FeedRateUnit.PerMinute
        surfaceContourBuilder4.FeedsBuilder.FeedFirstCutBuilder.Value = ThisCueParam.CutFeedrat
        surfaceContourBuilder4.FeedsBuilder.FeedStepoverBuilder.InheritanceStatus = False
        surfaceContourBuilder4.FeedsBuilder.FeedStepoverBuilder.Unit = FeedRateUnit.PerMinute
        surfaceContourBuilder4.FeedsBuilder.FeedStepoverBuilder.Value = ThisCueParam.CutFeedrat
        surfaceContourBuilder4.FeedsBuilder.FeedRetractBuilder.Unit = FeedRateUnit.PerMinute
        surfaceContourBuilder4.FeedsBuilder.FeedRetractBuilder.InheritanceStatus = False
        surfaceContourBuilder4.FeedsBuilder.FeedRetractBuilder.Value = ThisCueParam.CutFeedrat
        surfaceContourBuilder4.FeedsBuilder.RecalculateData(FeedsBuilder.RecalcuateBasedOn.MachineTool)
        ' These inputs go from WCS to ACS, the opposite direction of the flow-curve check, because
        ' the planes are created from them in the part.
        Comput.MapWCS_to_ACS(EnageClearncePt)
        Comput.MapWCS_to_ACS(ClearncePlanPt)
        Comput.MapWCS_to_ACS(ClearncePlanVect)

        Dim plane1 As Plane
        Dim plane2 As Plane
        Dim origin2 As New Point3d(ClearncePlanPt(0), ClearncePlanPt(1), ClearncePlanPt(2))
        Dim origin As New Point3d(EnageClearncePt(0), EnageClearncePt(1), EnageClearncePt(2))
        Dim vector1 As New Vector3d(ClearncePlanVect(0), ClearncePlanVect(1), ClearncePlanVect(2))
        gate.TheWorkPart.Directions.CreateDirection(origin2, vector1, SmartObject.UpdateOption.WithinModeling)

        ' Both planes share the normal vector1. plane1 passes through the clearance point and
        ' plane2 through the engage point; each is evaluated before its method is set.
        plane1 = gate.TheWorkPart.Planes.CreatePlane(origin2, vector1, SmartObject.UpdateOption.WithinModeling)
        plane1.Evaluate()
        plane1.SetMethod(PlaneTypes.MethodType.XAxisYAxis)
        plane2 = gate.TheWorkPart.Planes.CreatePlane(origin, vector1, SmartObject.UpdateOption.WithinModeling)
        plane2.Evaluate()
        plane2.SetMethod(PlaneTypes.MethodType.XAxisYAxis)
        surfaceContourBuilder4.NonCuttingBuilder.TransferCommonClearanceBuilder.PlaneXform = plane1
        surfaceContourBuilder4.NonCuttingBuilder.EngageOpenAreaBuilder.Plane = plane2

        surfaceContourBuilder4.Commit()
        ' The tool path is generated after the commit and before the builder and planes are
        ' removed, so the operation still references both planes at generation time.
        gate.TheWorkPart.CAMSetup.GenerateToolPath(New CAMObject() {ThisOperation})
        surfaceContourBuilder4.Destroy()
        ' The temporary planes are deleted through the UF session once the path exists.
        gate.ufSess.Obj.DeleteObject(plane1.Tag)
        gate.ufSess.Obj.DeleteObject(plane2.Tag)
    End Sub

End Module
