' Declares value structures for drive curves, tool-path points, motions and drilling, then builds
' a throw-away planar corner-cleanup operation from groups of drive curves. That operation has its
' path generated, written to tempArcText.cls under TheSystemTempClsPath, and is then deleted. Its
' settings come from the shared NXCAMSetup values, and the objects it uses come from TheWorkPart.
' A separate routine reads GOTO points from a given CLSF file, up to END-OF-PATH, and derives a
' tool point and a tilted tool axis from them. Two DeleteCAMObject overloads remove CAM objects
' through an invisible undo mark and an update.
Option Explicit On

Imports System.Data.OleDb
Imports NXOpen
Imports NXOpen.UF
Imports System.Threading
Imports Microsoft.Win32
Imports System.Text
Imports NXOpen.Utilities
Imports System.IO


Partial Module Module_NX_CAM
    ''' <summary>
    ''' Groups a collection of curve tags with a projection vector (i, j, k), a centre point and an
    ''' angle.
    ''' </summary>
    Public Structure CamFinallyCharDriveStruct
        Dim CharIndex As Integer
        Dim CurveIndex As Integer
        Dim CurveTagCollection As Collection
        Dim i_Proj As Double
        Dim j_Proj As Double
        Dim k_Proj As Double
        Dim xCharCen As Double
        Dim yCharCen As Double
        Dim zCharCen As Double
        Dim Angle As Double
    End Structure

    ''' <summary>
    ''' Pairs a two-dimensional array of drive point values with an integer index.
    ''' </summary>
    Public Structure CAM_PointToolPathStruct
        Dim DrivePointValue(,) As Double
        Dim DrivePointIndex As Integer
    End Structure

    Public Structure CurveClassPointStruct
        Dim xValue As Double
        Dim yValue As Double
        Dim zValue As Double
    End Structure

    Public Structure GeneralMotionStruct
        Dim MotionType As Integer '//1 表示 Line,2 表示 ArcCW,3 表示 ArcCCW
        Dim ToolPathType As Integer '//1 表示 SpiralLine,2 表示 ArcPath
        Dim To_x As Double
        Dim To_y As Double
        Dim To_z As Double
        Dim ArcCenPt_x As Double
        Dim ArcCenPt_y As Double
        Dim ArcCenPt_z As Double
        Dim ArcRadius As Double
        Dim ArcAxis_I As Double
        Dim ArcAxis_J As Double
        Dim ArcAxis_K As Double
        Dim ToolAxis_I As Double
        Dim ToolAxis_J As Double
        Dim ToolAxis_K As Double
    End Structure

    ''' <summary>
    ''' Input to CreatePlanCornerClearMill: each element becomes one boundary set, built from its
    ''' CurvTag entries 0 through CurveIndex.
    ''' </summary>
    Public Structure CurveObject_Structure
        ''' <summary>
        ''' Must hold at least CurveIndex + 1 tags, because the corner-clear loop reads every index
        ''' up to CurveIndex.
        ''' </summary>
        Dim CurvTag() As Tag
        Dim CurveIndex As Integer
        Dim CurveMaxLenIndex As Integer
        Dim xPoint As Double
        Dim yPoint As Double
        Dim zPoint As Double
        Dim Angle As Double
        Dim Radius As Double
        Dim StartPoint() As Double
        Dim EndPoint() As Double
        Dim FinalTolearnceForCurveDrive As Double
        Dim StartPtForRad_X As Double
        Dim StartPtForRad_Y As Double
        Dim StartPtForRad_Z As Double
        Dim Complex_String As String
        Dim InSideBoundary As Boolean
        Dim ProjPtNum As Integer
    End Structure

    Public Structure BreakDriveStruct
        Dim Curve As NXObject
        Dim Index As Integer
    End Structure

    ''' <summary>
    ''' Pairs a curve tag and name with its display properties, a selected colour and name, and a
    ''' min/max radius.
    ''' </summary>
    Public Structure DriveCurve_Structure
        Dim CurveTag As Tag
        Dim Name As String
        Dim DisplayProps As UFObj.DispProps
        Dim SelectedColor As Integer
        Dim SelectedName As String
        Dim ProjPtNum As Integer
        Dim CurveHasBeenGet As Boolean
        Dim MinRad As Double
        Dim MaxRad As Double
    End Structure

    ''' <summary>
    ''' A point in WCS coordinates, its angle from a base point, and a circle tag.
    ''' </summary>
    Public Structure ExactlyCurveIndexPointStruct
        Dim X_wcs As Double
        Dim Y_wcs As Double
        Dim Z_wcs As Double
        Dim BasePtAngleToNowPt As Double
        Dim CircleTag As Tag
    End Structure

    ''' <summary>
    ''' Drilling cycle parameters: spindle speed, step, retract, delay, tip depth, feed rates and a
    ''' tool axis (i, j, k).
    ''' </summary>
    Public Structure DrillPointOperationStruct
        Dim DrillOperType As Integer
        Dim DrillSpindleSpeed As Double
        Dim MinClearnceDist As Double
        Dim DrillStepValue As Double
        Dim DrillRetractValue As Double
        Dim DelayTime As Double
        Dim DrillTipDepth As Double
        Dim DrillCutFedRate As Double
        Dim DrillEnageRate As Double
        Dim DrillRetractRate As Double
        Dim DrillToolAxisVectType As Integer
        Dim DrillToolAxis_i As Double
        Dim DrillToolAxis_j As Double
        Dim DrillToolAxis_k As Double
    End Structure

    ''' <summary>
    ''' Preconditions: ThisDriveCurveObjStruct needs at least ThisCurveStructIndex + 1 elements, and
    ''' element 0 needs at least one curve tag, since that curve fixes the floor plane. An exception
    ''' while configuring the builder is only shown in a message box, and path generation and
    ''' deletion are still attempted afterwards.
    ''' </summary>
    Public Sub CreatePlanCornerClearMill(ThisProgName As String, ThisMcsName As String, ThisToolName As String, ThisMethodName As String, ThisDriveCurveObjStruct() As CurveObject_Structure, ThisCurveStructIndex As Integer, ThisPathSpecifyName As String)

        Dim i As Integer
        Dim j As Integer
        ' The default tool axis is WCS +Z, converted to absolute coordinates.
        Dim ThisToolAxis(2) As Double
        ThisToolAxis(0) = 0
        ThisToolAxis(1) = 0
        ThisToolAxis(2) = 1
        MapVectWCS_to_ACS(ThisToolAxis)

        ' For ProjVectType values up to 2, the axis becomes the negated projection vector, so the
        ' tool points against the projection direction. For example, a projection of (0, 0, -1)
        ' gives an axis of (0, 0, 1). Larger values keep the mapped WCS Z.
        If NXCAMSetup.ProjVectType <= 2 Then
            ThisToolAxis(0) = -NXCAMSetup.iProjVect
            ThisToolAxis(1) = -NXCAMSetup.jProjVect
            ThisToolAxis(2) = -NXCAMSetup.kProjVect
        End If

        Dim ThisTopMcsName As String
        ' The operation is parented to the top-level MCS returned for ThisMcsName, not to
        ' ThisMcsName itself.
        ThisTopMcsName = GetTopMcsName(ThisMcsName)

        Dim NCGroup11 As CAM.NCGroup
        NCGroup11 = TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(ThisProgName)
        Dim method1 As CAM.Method
        method1 = DirectCast(TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(ThisMethodName), CAM.Method)
        Dim tool3 As CAM.Tool
        tool3 = DirectCast(TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(ThisToolName), CAM.Tool)
        Dim geometrySet2 As CAM.OrientGeometry
        geometrySet2 = DirectCast(TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(ThisTopMcsName), CAM.OrientGeometry)
        Dim operation2(0) As CAM.Operation
        ' Created under a fixed temporary name; it is renamed to ThisPathSpecifyName only while
        ' its path is generated and written.
        operation2(0) = TheWorkPart.CAMSetup.CAMOperationCollection.Create(NCGroup11, method1, tool3, geometrySet2, "mill_planar", "CLEANUP_CORNERS", CAM.OperationCollection.UseDefaultName.False, "SELBELIX_TEMP_FOR_CORNER_CLEAR")

        Dim planarMilling22 As CAM.PlanarMilling
        planarMilling22 = operation2(0)

        Dim planarMillingBuilder12 As CAM.PlanarMillingBuilder = Nothing

        planarMillingBuilder12 = TheWorkPart.CAMSetup.CAMOperationCollection.CreatePlanarMillingBuilder(planarMilling22)

        Dim PlaneOrigin() As Double
        ReDim PlaneOrigin(2)
        ' AskCurvePt is called with 0.5 on the first curve of the first drive structure, and fills
        ' the origin of the plane shared by every boundary set.
        AskCurvePt(ThisDriveCurveObjStruct(0).CurvTag(0), 0.5, PlaneOrigin)


        Dim PlaneArray As Plane
        Dim OrigPoint As Point3d
        OrigPoint = New Point3d(PlaneOrigin(0), PlaneOrigin(1), PlaneOrigin(2))
        Dim ToolAxis As Vector3d
        ToolAxis = New Vector3d(ThisToolAxis(0), ThisToolAxis(1), ThisToolAxis(2))
        ' This plane, normal to the tool axis, serves as both the boundary plane and the floor
        ' plane, and is destroyed after the builder commits.
        PlaneArray = TheWorkPart.Planes.CreatePlane(OrigPoint, ToolAxis, SmartObject.UpdateOption.WithinModeling)

        ''' Set boundary parameters for plane,direction and region mill operations
        Dim boundaryPlanarMill13 As CAM.BoundaryPlanarMill
        boundaryPlanarMill13 = planarMillingBuilder12.PartBoundary

        PlaneArray.Evaluate()

        'Create matrix to generate normal vector 
        Dim matrix3(8) As Double
        ' InitializeZ builds an orientation whose Z row is the tool axis. Its nine values are
        ' copied row by row into the Matrix3x3 that AppendCurves expects.
        ufSess.Mtx3.InitializeZ(ThisToolAxis, matrix3)
        Dim planeXform As Matrix3x3
        planeXform = New Matrix3x3
        planeXform.Xx = matrix3(0)
        planeXform.Xy = matrix3(1)
        planeXform.Xz = matrix3(2)
        planeXform.Yx = matrix3(3)
        planeXform.Yy = matrix3(4)
        planeXform.Yz = matrix3(5)
        planeXform.Zx = matrix3(6)
        planeXform.Zy = matrix3(7)
        planeXform.Zz = matrix3(8)

        Dim boundarySetList6 As CAM.BoundarySetList
        boundarySetList6 = boundaryPlanarMill13.BoundaryList

        ' One slot per drive structure, indices 0 through ThisCurveStructIndex.
        Dim boundarySetPlanarMill7(ThisCurveStructIndex) As CAM.BoundarySetPlanarMill

        Dim DriveCurve1() As Curve

        Dim boundaryMemberSetPlanarMill8 As CAM.BoundaryMemberSetPlanarMill = Nothing

        Try
            Dim direction1 As Direction

            For i = 0 To ThisCurveStructIndex

                ' Index 0 reuses the set that FindItem(0) returns from the builder's list. Every
                ' later index creates a new set and appends it.
                If i = 0 Then
                    boundarySetPlanarMill7(i) = DirectCast(boundarySetList6.FindItem(0), CAM.BoundarySetPlanarMill)
                Else
                    boundarySetPlanarMill7(i) = boundaryPlanarMill13.CreateBoundarySetPlanarMill()
                    boundarySetList6.Append(boundarySetPlanarMill7(i))
                End If


                boundarySetPlanarMill7(i).PlaneType = CAM.BoundarySet.PlaneTypes.UserDefined

                boundarySetPlanarMill7(i).Plane = PlaneArray

                '剥除驱动以内的所有区域
                If NXCAMSetup.DriveTypeFlag = 0 Then
                    ' DriveTypeFlag 0 gives a containment boundary and 1 a plain boundary; any
                    ' other value leaves the template's type.
                    boundarySetPlanarMill7(i).BoundaryType = CAM.BoundarySet.BoundaryTypes.Containment
                End If
                If NXCAMSetup.DriveTypeFlag = 1 Then
                    boundarySetPlanarMill7(i).BoundaryType = CAM.BoundarySet.BoundaryTypes.Boundary
                End If

                boundarySetPlanarMill7(i).CustomStock = False

                ' Resized for each structure to hold exactly its CurveIndex + 1 curves.
                ReDim DriveCurve1(ThisDriveCurveObjStruct(i).CurveIndex)
                For j = 0 To ThisDriveCurveObjStruct(i).CurveIndex
                    DriveCurve1(j) = DirectCast(NXObjectManager.Get(ThisDriveCurveObjStruct(i).CurvTag(j)), Curve)
                Next

                boundarySetPlanarMill7(i).AppendCurves(DriveCurve1, OrigPoint, planeXform)

                ' Only the first curve's name decides the side for the whole set. With OppSide
                ' True and Opp2Side False, "OLN" sets cut outside and other sets cut inside. Every
                ' other combination swaps this: with both flags True, an "OLN" set gets
                ' InsideOrLeft and a plain set gets OutsideOrRight.
                If DriveCurve1(0).Name.Contains("OLN") Then
                    If NXCAMSetup.ClearProfile_OppSide = True And NXCAMSetup.ClearProfile_Opp2Side = False Then
                        boundarySetPlanarMill7(i).ToolSide = CAM.BoundarySet.ToolSideTypes.OutsideOrRight
                    Else
                        boundarySetPlanarMill7(i).ToolSide = CAM.BoundarySet.ToolSideTypes.InsideOrLeft
                    End If
                Else
                    If NXCAMSetup.ClearProfile_OppSide = True And NXCAMSetup.ClearProfile_Opp2Side = False Then
                        boundarySetPlanarMill7(i).ToolSide = CAM.BoundarySet.ToolSideTypes.InsideOrLeft
                    Else
                        boundarySetPlanarMill7(i).ToolSide = CAM.BoundarySet.ToolSideTypes.OutsideOrRight
                    End If
                End If

                ' Assumes member j matches appended curve j. BoundaryOn gives ToolPosition 0,
                ' otherwise 1, on every member.
                For j = 0 To ThisDriveCurveObjStruct(i).CurveIndex
                    boundaryMemberSetPlanarMill8 = DirectCast(boundarySetPlanarMill7(i).BoundaryMemberList.FindItem(j), CAM.BoundaryMemberSetPlanarMill)
                    If NXCAMSetup.BoundaryOn = True Then
                        boundaryMemberSetPlanarMill8.ToolPosition = 0
                    Else
                        boundaryMemberSetPlanarMill8.ToolPosition = 1
                    End If
                Next

            Next

            planarMillingBuilder12.CutParameters.PartStock.Value = NXCAMSetup.OffsetBoundary

            ' Uses the same flag test as the tool side. A 10 mm tool gives a 15 mm blank distance;
            ' otherwise the distance is 0.
            If NXCAMSetup.ClearProfile_OppSide = True And NXCAMSetup.ClearProfile_Opp2Side = False Then
                planarMillingBuilder12.CutParameters.BlankDistance.Value = 1.5 * NXCAMSetup.ToolDiameter
            Else
                planarMillingBuilder12.CutParameters.BlankDistance.Value = 0.0
            End If

            planarMillingBuilder12.CutParameters.IpwType = CAM.CutParametersIpwTypes.Conservative

            planarMillingBuilder12.ReferenceTool = DirectCast(TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(NXCAMSetup.RefernceToolName), CAM.Tool)
            planarMillingBuilder12.CutParameters.OutputUncutRegions.OverlapDistance = NXCAMSetup.OverlapDistance

            planarMillingBuilder12.AdditionalPasses = NXCAMSetup.CutStepNum
            planarMillingBuilder12.CutParameters.CornerControl.CornerControlMethod = CAM.CornerControlBuilder.CornerControlMethods.Plain
            planarMillingBuilder12.IslandCleanup = True
            planarMillingBuilder12.CutParameters.CutWallsOnly = False
            planarMillingBuilder12.CutParameters.RegionConnection = True
            planarMillingBuilder12.CutParameters.BoundaryApproximation = False
            planarMillingBuilder12.CutParameters.AllowUndercutting = True

            ' ClosedShortPath chooses optimized region order over standard order.
            If NXCAMSetup.ClosedShortPath = True Then
                planarMillingBuilder12.CutParameters.RegionSequencing = CAM.CutParametersRegionSequencingTypes.Optimized
            Else
                planarMillingBuilder12.CutParameters.RegionSequencing = CAM.CutParametersRegionSequencingTypes.Standard
            End If

            planarMillingBuilder12.CutParameters.TraverseOpenPasses = CAM.CutParametersTraverseOpenPassesTypes.Never
            planarMillingBuilder12.CutParameters.FollowCheck = False
            planarMillingBuilder12.CutParameters.MaxCutTraverse.FeedOnShortMoves = True


            planarMillingBuilder12.CutParameters.MergeDistance.Value = 0.0
            planarMillingBuilder12.CutParameters.MergeDistance.Intent = CAM.ParamValueIntent.PartUnits
            planarMillingBuilder12.CutParameters.FinishPasses.NumberOfFinishPasses = 0

            ' Both tolerance values receive the same boundary tolerance.
            With planarMillingBuilder12.CutParameters.Tolerances
                .Value0 = NXCAMSetup.ToleranceBoundary
                .Value1 = NXCAMSetup.ToleranceBoundary
            End With

            If NXCAMSetup.ConvenMill = True Then
                planarMillingBuilder12.CutParameters.CutDirection.Type = CAM.CutDirection.Types.Conventional
            Else
                planarMillingBuilder12.CutParameters.CutDirection.Type = CAM.CutDirection.Types.Climb
            End If

            ' PlanMillCutMode 0, 1 and 2 select follow periphery, follow profile and circular; any
            ' other value keeps the template pattern.
            If NXCAMSetup.PlanMillCutMode = 0 Then
                planarMillingBuilder12.CutPattern.CutPattern = CAM.CutPatternBuilder.Types.Followperiphery
            End If

            If NXCAMSetup.PlanMillCutMode = 1 Then
                planarMillingBuilder12.CutPattern.CutPattern = CAM.CutPatternBuilder.Types.Followprof
            End If

            If NXCAMSetup.PlanMillCutMode = 2 Then
                planarMillingBuilder12.CutPattern.CutPattern = CAM.CutPatternBuilder.Types.CircShape
            End If


            planarMillingBuilder12.ToolAxisFix.ToolAxisType = CAM.ToolAxisFixed.Types.ToolPath
            direction1 = TheWorkPart.Directions.CreateDirection(OrigPoint, ToolAxis, SmartObject.UpdateOption.WithinModeling)
            planarMillingBuilder12.ToolAxisFix.Vector = direction1

            planarMillingBuilder12.CutLevel.CutLevelType = CAM.CutLevelPlanar.Types.SinglePlane
            planarMillingBuilder12.Geometry.FloorPlane = PlaneArray

            planarMillingBuilder12.MotionOutput.OutputType = CAM.ArcOutputTypeCiBuilder.OutputTypes.Holdtolerance
            ' 150 tool-dependent is the default cross-over distance. Cases 0 and Else below
            ' overwrite it with twice the step; the scallop case keeps 150.
            planarMillingBuilder12.CutParameters.MaxCutTraverse.Type = CAM.MaxCutTraverse.Types.AverageScallop
            planarMillingBuilder12.CutParameters.MaxCutTraverse.Distance.Intent = CAM.ParamValueIntent.ToolDep
            planarMillingBuilder12.CutParameters.MaxCutTraverse.Distance.Value = 150
            Try
                ' Any exception here is swallowed, so the remaining settings are still applied.
                ' For example, with type 0 and a 0.5 mm constant step, the maximum traverse
                ' becomes 1.0 mm in part units.
                Select Case NXCAMSetup.ToolPathStepType
                    Case 0
                        planarMillingBuilder12.BndStepover.StepoverType = CAM.StepoverBuilder.StepoverTypes.Constant
                        If NXCAMSetup.CutStepValue_Const_Type = 0 Then
                            planarMillingBuilder12.BndStepover.DistanceBuilder.Intent = CAM.ParamValueIntent.PartUnits
                            planarMillingBuilder12.BndStepover.DistanceBuilder.Value = NXCAMSetup.CutStepValue_mm_Const

                            planarMillingBuilder12.CutParameters.MaxCutTraverse.Distance.Intent = CAM.ParamValueIntent.PartUnits

                            planarMillingBuilder12.CutParameters.MaxCutTraverse.Distance.Value = 2 * NXCAMSetup.CutStepValue_mm_Const

                        Else
                            planarMillingBuilder12.BndStepover.DistanceBuilder.Intent = CAM.ParamValueIntent.ToolDep
                            planarMillingBuilder12.BndStepover.DistanceBuilder.Value = NXCAMSetup.CutStepValue_Percen_Const

                            planarMillingBuilder12.CutParameters.MaxCutTraverse.Distance.Intent = CAM.ParamValueIntent.ToolDep
                            planarMillingBuilder12.CutParameters.MaxCutTraverse.Distance.Value = 2 * NXCAMSetup.CutStepValue_Percen_Const

                        End If
                    Case 1
                        planarMillingBuilder12.BndStepover.StepoverType = CAM.StepoverBuilder.StepoverTypes.Scallop
                        planarMillingBuilder12.BndStepover.ScallopBuilder.Value = NXCAMSetup.CutStepValue_Scallop
                    ' Covers every ToolPathStepType other than 0 and 1; the stepover comes from
                    ' CutStepValue_DiaPercent.
                    Case Else
                        planarMillingBuilder12.BndStepover.StepoverType = CAM.StepoverBuilder.StepoverTypes.PercentToolFlat
                        planarMillingBuilder12.BndStepover.PercentToolFlatBuilder.Value = NXCAMSetup.CutStepValue_DiaPercent
                        planarMillingBuilder12.CutParameters.MaxCutTraverse.Distance.Intent = CAM.ParamValueIntent.ToolDep
                        planarMillingBuilder12.CutParameters.MaxCutTraverse.Distance.Value = 2 * NXCAMSetup.CutStepValue_Percen_Const

                End Select
            Catch ex As Exception

            End Try

            ' Clearance is measured from the stock top, at a safe distance of 30.
            planarMillingBuilder12.NonCuttingBuilder.ClearanceBuilder.ClearanceType = CAM.NcmClearanceBuilder.ClearanceTypes.FromStockTop
            planarMillingBuilder12.NonCuttingBuilder.ClearanceBuilder.SafeDistance = 30

            planarMillingBuilder12.NonCuttingBuilder.EngageClosedAreaBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.AutoBlock
            planarMillingBuilder12.NonCuttingBuilder.EngageOpenAreaBuilder.EngRetType = CAM.NcmPlanarEngRetBuilder.EngRetTypes.SmoothArc

            planarMillingBuilder12.NonCuttingBuilder.TransferBetweenRegionsBuilder.Type = CAM.NcmTransfer.TransferTypes.InChip
            planarMillingBuilder12.NonCuttingBuilder.TransferWithinLevelsType = CAM.NcmPlanarBuilder.TransferWithinLevelsTypes.LevelPattern

            planarMillingBuilder12.NonCuttingBuilder.InitialType = CAM.NcmPlanarBuilder.InitialTypes.TeachInitial
            planarMillingBuilder12.NonCuttingBuilder.FinalType = CAM.NcmPlanarBuilder.FinalTypes.TeachFinal

            planarMillingBuilder12.FeedsBuilder.FeedEngageBuilder.InheritanceStatus = False
            planarMillingBuilder12.FeedsBuilder.FeedEngageBuilder.Unit = CAM.FeedRateUnit.PerMinute
            ' Engage and retract run at twice the cut feed, and the other cutting feeds equal it,
            ' each rounded by CInt. For example, FedratCut 800 gives 1600 for engage and retract
            ' and 800 for the rest. Traversal, departure and approach only switch to fast units,
            ' with no value set.
            planarMillingBuilder12.FeedsBuilder.FeedEngageBuilder.Value = CInt(2 * NXCAMSetup.FedratCut)
            planarMillingBuilder12.FeedsBuilder.FeedFirstCutBuilder.InheritanceStatus = False
            planarMillingBuilder12.FeedsBuilder.FeedFirstCutBuilder.Unit = CAM.FeedRateUnit.PerMinute
            planarMillingBuilder12.FeedsBuilder.FeedFirstCutBuilder.Value = CInt(NXCAMSetup.FedratCut)
            planarMillingBuilder12.FeedsBuilder.FeedStepoverBuilder.InheritanceStatus = False
            planarMillingBuilder12.FeedsBuilder.FeedStepoverBuilder.Unit = CAM.FeedRateUnit.PerMinute
            planarMillingBuilder12.FeedsBuilder.FeedStepoverBuilder.Value = CInt(NXCAMSetup.FedratCut)
            planarMillingBuilder12.FeedsBuilder.FeedCutBuilder.InheritanceStatus = False
            planarMillingBuilder12.FeedsBuilder.FeedCutBuilder.Unit = CAM.FeedRateUnit.PerMinute
            planarMillingBuilder12.FeedsBuilder.FeedCutBuilder.Value = CInt(NXCAMSetup.FedratCut)
            planarMillingBuilder12.FeedsBuilder.FeedRetractBuilder.InheritanceStatus = False
            planarMillingBuilder12.FeedsBuilder.FeedRetractBuilder.Unit = CAM.FeedRateUnit.PerMinute
            planarMillingBuilder12.FeedsBuilder.FeedRetractBuilder.Value = CInt(2 * NXCAMSetup.FedratCut)
            planarMillingBuilder12.FeedsBuilder.FeedTraversalBuilder.InheritanceStatus = False
            planarMillingBuilder12.FeedsBuilder.FeedTraversalBuilder.Unit = CAM.FeedRateUnit.FastPerMinute
            planarMillingBuilder12.FeedsBuilder.FeedDepartureBuilder.InheritanceStatus = False
            planarMillingBuilder12.FeedsBuilder.FeedDepartureBuilder.Unit = CAM.FeedRateUnit.FastPerMinute
            planarMillingBuilder12.FeedsBuilder.FeedApproachBuilder.InheritanceStatus = False
            planarMillingBuilder12.FeedsBuilder.FeedApproachBuilder.Unit = CAM.FeedRateUnit.FastPerMinute


            ' The spindle is fixed at 2000 rpm, and the dependent feed data are then recalculated
            ' from the cut feed rate.
            planarMillingBuilder12.FeedsBuilder.SpindleRpmToggle = 1
            planarMillingBuilder12.FeedsBuilder.SpindleRpmBuilder.Value = 2000.0
            planarMillingBuilder12.FeedsBuilder.RecalculateData(CAM.FeedsBuilder.RecalcuateBasedOn.CutFeedRate)


            ' Commit applies the builder to the operation before the builder and the temporary
            ' plane are destroyed.
            planarMillingBuilder12.Commit()
            planarMillingBuilder12.ShowResults()
            planarMillingBuilder12.Destroy()
            PlaneArray.DestroyPlane()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Try
            ' Progress text reads "outputting drive tool path (CLS)...".
            ProgressWrapMessage = "输出驱动刀路(CLS)..."

            ' A leftover file from an earlier run is removed before the new output.
            If My.Computer.FileSystem.FileExists(TheSystemTempClsPath & "\" & "tempArcText.cls") Then My.Computer.FileSystem.DeleteFile(TheSystemTempClsPath & "\" & "tempArcText.cls")

            operation2(0).SetName(ThisPathSpecifyName)

            TheWorkPart.CAMSetup.GenerateToolPath(operation2)
            ' Waits 300 × OneCharOneOperDelay milliseconds between generating and writing.
            Thread.Sleep(CInt(300 * OneCharOneOperDelay))

            ' Writes the path in metric units with the CLSF_STANDARD format to the fixed temporary
            ' file.
            TheWorkPart.CAMSetup.OutputClsf(operation2, "CLSF_STANDARD", TheSystemTempClsPath & "\" & "tempArcText.cls", CAM.CAMSetup.OutputUnits.Metric)

            operation2(0).SetName("SELBELIX_TEMP_FOR_CORNER_CLEAR")
        Catch ex As Exception
            ' On failure, any partly written file is removed, and the operation may still carry
            ' ThisPathSpecifyName until it is deleted.
            If My.Computer.FileSystem.FileExists(TheSystemTempClsPath & "\" & "tempArcText.cls") Then My.Computer.FileSystem.DeleteFile(TheSystemTempClsPath & "\" & "tempArcText.cls")
        End Try

        Try
            ' The temporary operation is deleted whatever happened above; errors from this step
            ' are ignored here.
            DeleteCAMObject(operation2(0))
            Refresh_CAM_UiOnt()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads GOTO records until END-OF-PATH. The first point, in WCS, is the tool point, and its
    ''' polar angle about Z is the base angle. Later points are rotated by minus the base, and the
    ''' extremes of their angles are tracked. The axis is tilted ThisAngleON_ZXPlan degrees from Z
    ''' in the XZ plane, then turned about Z to the middle of that angular span. Both output arrays
    ''' need at least three elements and are returned in absolute coordinates. With no GOTO lines,
    ''' the point stays as passed and the axis is only tilted.
    ''' </summary>
    Public Sub GetClsF_ToolAxisPointAndVect_ByAngle(InputClsName As String, ThisAngleON_ZXPlan As Double, ByRef ThisToolPt() As Double, ByRef ThisToolAxis() As Double)
        Dim sr_ClsFile As StreamReader = Nothing
        Dim StrLine As String
        Dim Sub_StrLine() As String

        Dim tempPtArray(0 To 2) As Double
        Dim BasePtAngle As Double
        Dim ThisPtAngle As Double
        Dim Min_ThisPtAngle As Double
        Dim Max_ThisPtAngle As Double
        Dim ThisBottomAxisAngle As Double
        Dim PtIndex As Integer = -1

        sr_ClsFile = New StreamReader(InputClsName, System.Text.Encoding.Default)
        Do Until sr_ClsFile.EndOfStream
            StrLine = sr_ClsFile.ReadLine()
            If StrLine.StartsWith("GOTO/") Then
                ' Val reads only the leading number of each of the first three comma fields.
                Sub_StrLine = StrLine.Replace("GOTO/", "").Split(",")
                tempPtArray(0) = Val(Sub_StrLine(0))
                tempPtArray(1) = Val(Sub_StrLine(1))
                tempPtArray(2) = Val(Sub_StrLine(2))

                PtIndex = PtIndex + 1

                MapACS_to_WCS(tempPtArray)
                If PtIndex = 0 Then
                    BasePtAngle = System.Math.Atan2(tempPtArray(1), tempPtArray(0))
                    ThisPtAngle = 0.0
                    Min_ThisPtAngle = 0.0
                    Max_ThisPtAngle = 0.0
                    ThisToolPt(0) = tempPtArray(0)
                    ThisToolPt(1) = tempPtArray(1)
                    ThisToolPt(2) = tempPtArray(2)

                Else

                    ' Measuring angles relative to the base avoids the jump at ±180°. With a base
                    ' of 170°, a point at -170° reads as 20° instead of -340° of spread.
                    Rot_z(tempPtArray, -BasePtAngle)
                    ThisPtAngle = System.Math.Atan2(tempPtArray(1), tempPtArray(0))
                    If Max_ThisPtAngle < ThisPtAngle Then Max_ThisPtAngle = ThisPtAngle
                    If Min_ThisPtAngle > ThisPtAngle Then Min_ThisPtAngle = ThisPtAngle
                End If

            End If
            If StrLine.StartsWith("END-OF-PATH") Then Exit Do
        Loop
        sr_ClsFile.Close()

        ' For example, a minimum of -30°, a maximum of 10° and a base of 90° give an axis
        ' direction of 80°.
        ThisBottomAxisAngle = 0.5 * (Min_ThisPtAngle + Max_ThisPtAngle) + BasePtAngle

        ' A 30° tilt gives (0.5, 0, 0.866) before the rotation about Z.
        ThisToolAxis(0) = Math.Sin(PiDivBy180 * ThisAngleON_ZXPlan)
        ThisToolAxis(1) = 0.0
        ThisToolAxis(2) = Math.Cos(PiDivBy180 * ThisAngleON_ZXPlan)
        Rot_z(ThisToolAxis, ThisBottomAxisAngle)
        MapVectWCS_to_ACS(ThisToolAxis)

        MapWCS_to_ACS(ThisToolPt)

    End Sub

    ''' <summary>
    ''' Queues every object for deletion, and DoUpdate against an invisible undo mark carries it
    ''' out; failures are shown in a message box.
    ''' </summary>
    Public Sub DeleteCAMObject(ThisCAMObject() As CAM.CAMObject)
        Try
            Dim markId3 As Session.UndoMarkId
            markId3 = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "Delete")
            TheSess.UpdateManager.AddObjectsToDeleteList(ThisCAMObject)
            Dim nErrs1 As Integer
            nErrs1 = TheSess.UpdateManager.DoUpdate(markId3)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the single object in a one-element array and follows the same delete steps as the
    ''' array overload.
    ''' </summary>
    Public Sub DeleteCAMObject(ThisCAMObject As CAM.CAMObject)
        Try
            Dim markId3 As Session.UndoMarkId
            markId3 = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "Delete")
            Dim ObjectsToDelete(0) As CAM.CAMObject
            ObjectsToDelete(0) = ThisCAMObject
            TheSess.UpdateManager.AddObjectsToDeleteList(ObjectsToDelete)
            Dim nErrs1 As Integer
            nErrs1 = TheSess.UpdateManager.DoUpdate(markId3)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Module
