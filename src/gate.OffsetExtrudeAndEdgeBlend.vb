' Builds offset outline curves with NX Open by extruding a set of curves one unit along the WCS Z
' axis. It then picks the extrude faces whose centre lies near a given WCS Z height and turns
' every edge of those faces into a new curve, returned through OffsetCurveTag.
' CreateCurveDoubleOffsetByByExtrusionOnlyForAuto_Sub thickens the walls with the extrude's own
' two-sided offset. CreateCurveSingleOffsetByByExtrusionOnlyForAuto_Sub extrudes without offset,
' offsets the wall faces afterwards with OffsetSolidBodyFace and can also move hole arc centres.
' Both share the module field extrudeBuilderPublic, can round edges through CreateSingleEdgeBlend,
' delete the temporary extrude when done, and on failure clear UG_Curve.ProgramRunContinue and
' leave cleanup to DropFailedOffsetExtrude. CreateExistBodyEdgeBlend applies a similar edge filter
' to an existing body, judged against an axis.
Imports NXOpen
Imports System.Math
Imports NXOpen.Utilities
Imports NXOpen.Features
Imports NXOpen.GeometricUtilities
Imports NXOpen.UF
Partial Module gate
    '定义孔投影曲线单线直接相连的偏置由Extrude实现
    Public Sub CreateCurveDoubleOffsetByByExtrusionOnlyForAuto_Sub(ByVal CurveTag() As Tag, ByVal CurveIndex As Integer, ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double, ByVal TypeCheck As Boolean, ByVal NotchRadThis As Double, ByVal ThisZCenPtWcs As Double, ByRef OffsetCurveTag() As Tag, ByRef ThisOffsetIndex As Integer, ByVal BlendTextVert As Boolean, ByVal UseMaxNotchAngle As Boolean, ByVal MaxNotchAngle As Double, ByVal OffsetValueThis As Double)
        ' Extrudes the accepted curves with a two-sided offset of OffsetValueThis. It keeps the
        ' faces of the first committed feature whose UV-centre point lies within 0.25 of
        ' ThisZCenPtWcs in WCS Z, and converts each edge of those faces into a curve;
        ' ThisOffsetIndex ends as the last valid index of OffsetCurveTag. The section is made
        ' first so that both the early exit and the builder can use it.
        Dim theSection As Section = TheWorkPart.Sections.CreateSection(DistanceTolerance, DistanceTolerance, AngleTolearnce)
        Dim ExtrudeCommitted() As NXObject = Nothing
        ' BuilderMade and ExtrudeCommitted record how far the build got, so the outer Catch hands
        ' DropFailedOffsetExtrude only objects that really exist.
        Dim BuilderMade As Boolean = False
        ' OffsetCurveTag is preallocated with 9001 slots; it grows one slot at a time only beyond
        ' that, and is trimmed to the real count at the end.
        Dim MaxIndex As Integer = 9000
        Dim i, j As Integer
        ' TheCurve is sized for every input tag (CurveIndex + 1), while CurveIndexThis counts the
        ' accepted curves, starting at -1 for none.
        Dim TheCurve(CurveIndex) As Curve
        Dim CurveIndexThis As Integer = -1
        Dim ObjectType, ObjectSubType As Integer
        Dim CurveName(CurveIndex) As String
        ' These are in/out buffers for AskSplineThruPts; their starting values are replaced by the
        ' query.
        Dim ANumberOfPoles As Integer = 3
        Dim NCVPTS As Integer = 0
        Dim ADegree As Integer = 5
        Dim CVPTS() As UFCurve.PtSlopeCrvatr = Nothing
        Dim UVKNOTS As Double() = Nothing
        Try
            For i = 0 To CurveIndex
                ufSess.Obj.AskTypeAndSubtype(CurveTag(i), ObjectType, ObjectSubType)
                ' When blending is requested, each spline is refitted through its own points with
                ' the degree read back and UG_Curve.TheSplineParm. This runs before the filter
                ' below, so splines that are then rejected are still edited.
                If BlendTextVert AndAlso ObjectType = UFConstants.UF_spline_type Then
                    ufSess.Curve.AskSplineThruPts(CurveTag(i), ANumberOfPoles, NCVPTS, ADegree, CVPTS, UVKNOTS)
                    ufSess.Curve.EditSplineThruPts(CurveTag(i), 2, NCVPTS, ADegree, CVPTS, UG_Curve.TheSplineParm, 1)
                End If
                ' With TypeCheck, a curve is kept only if it is a circle, line or spline and its
                ' name neither ends in "_ARC" or "_LINE" nor contains "HZK". If asking the name
                ' throws, only that curve is dropped. Without TypeCheck every tag is kept.
                If TypeCheck Then
                    Try
                        ufSess.Obj.AskName(CurveTag(i), CurveName(i))
                        If CurveName(i).EndsWith("_ARC") Or CurveName(i).EndsWith("_LINE") Or CurveName(i).Contains("HZK") Then
                        Else
                            If ObjectType = UFConstants.UF_circle_type Or ObjectType = UFConstants.UF_line_type Or ObjectType = UFConstants.UF_spline_type Then
                                CurveIndexThis = CurveIndexThis + 1
                                TheCurve(CurveIndexThis) = NXOpen.Utilities.NXObjectManager.Get(CurveTag(i))
                            End If
                        End If
                    Catch ex1 As Exception
                    End Try
                Else
                    CurveIndexThis = CurveIndexThis + 1
                    TheCurve(CurveIndexThis) = NXOpen.Utilities.NXObjectManager.Get(CurveTag(i))
                End If
            Next
            ' With no accepted curve nothing is built: the section is destroyed and OffsetCurveTag
            ' and ThisOffsetIndex keep whatever the caller passed in.
            If CurveIndexThis < 0 Then
                theSection.Destroy()
                Exit Sub
            Else
                ' Trimming keeps Nothing entries from rejected tags out of the dumb rule. Example:
                ' 5 tags with 3 accepted gives CurveIndexThis = 2 and a 3-element array.
                ReDim Preserve TheCurve(CurveIndexThis)
            End If
            ' The builder lives in the shared field extrudeBuilderPublic; BuilderMade is set right
            ' after, so any failure from here on also disposes of it.
            extrudeBuilderPublic = TheWorkPart.Features.CreateExtrudeBuilder(UG_Curve.nullNXOpen_Features_Feature)
            BuilderMade = True
            extrudeBuilderPublic.Section = theSection
            extrudeBuilderPublic.DistanceTolerance = DistanceTolerance
            theSection.DistanceTolerance = DistanceTolerance
            ' The chaining tolerance is kept just under the distance tolerance, e.g. 0.0095 for
            ' 0.01.
            theSection.ChainingTolerance = 0.95 * DistanceTolerance
            ' A dumb curve rule adds exactly the listed curves with no chaining to neighbours;
            ' self-intersection is allowed so that crossing outlines still form one section.
            Dim curveDumbRule1 As CurveDumbRule = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(TheCurve)
            theSection.AllowSelfIntersection(True)
            Dim selectionIntentRuleArray1(0) As SelectionIntentRule
            selectionIntentRuleArray1(0) = curveDumbRule1
            Dim nullNXOpen_Point As NXOpen.NXObject = Nothing
            Dim ThisPoint(2) As Double
            ThisPoint(0) = 0.0
            ThisPoint(1) = 0.0
            ThisPoint(2) = 0.0
            ' The WCS origin, mapped into absolute coordinates, serves as the section help point
            ' and as the origin of the extrude direction.
            MapWCS_to_ACS(ThisPoint)
            Dim Point1 As NXOpen.Point3d = New NXOpen.Point3d(ThisPoint(0), ThisPoint(1), ThisPoint(2))
            theSection.AddToSection(selectionIntentRuleArray1, nullNXOpen_Point, nullNXOpen_Point, nullNXOpen_Point, Point1, Section.Mode.Create, False)
            Dim Point2 As NXOpen.Point3d = New NXOpen.Point3d(ThisPoint(0), ThisPoint(1), ThisPoint(2))
            ' The direction is WCS Z in absolute terms. Both the WCS origin and WCS (0,0,1) are
            ' mapped and then subtracted, so the WCS translation cancels and only its rotation
            ' remains; UnitVect then normalises the result.
            Dim ZorigPoint(2), ZNewPoint(2), ZVect(2) As Double
            ZorigPoint(0) = 0.0
            ZorigPoint(1) = 0.0
            ZorigPoint(2) = 0.0
            ZNewPoint(0) = 0.0
            ZNewPoint(1) = 0.0
            ZNewPoint(2) = 1.0
            MapWCS_to_ACS(ZorigPoint)
            MapWCS_to_ACS(ZNewPoint)
            ZVect(0) = ZNewPoint(0) - ZorigPoint(0)
            ZVect(1) = ZNewPoint(1) - ZorigPoint(1)
            ZVect(2) = ZNewPoint(2) - ZorigPoint(2)
            UnitVect(ZVect)
            Dim Vector1 As NXOpen.Vector3d = New NXOpen.Vector3d(ZVect(0), ZVect(1), ZVect(2))
            Dim Direction2 As NXOpen.Direction = TheWorkPart.Directions.CreateDirection(Point2, Vector1, NXOpen.SmartObject.UpdateOption.WithinModeling)
            extrudeBuilderPublic.Direction = Direction2
            ' The body runs from 0 to 1 along that direction, so one cap lies in the section plane
            ' and the other lies one unit away.
            extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = "0.0"
            extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = "1.0"
            extrudeBuilderPublic.Draft.DraftOption = NXOpen.GeometricUtilities.SimpleDraft.SimpleDraftType.None
            ' Only EndOffset is set from OffsetValueThis; the start offset keeps the builder's
            ' value.
            extrudeBuilderPublic.Offset.Option = NXOpen.GeometricUtilities.Type.TwoSided
            extrudeBuilderPublic.Offset.EndOffset.RightHandSide = OffsetValueThis.ToString
            extrudeBuilderPublic.ParentFeatureInternal = False
            extrudeBuilderPublic.Commit()
            Dim CommitNowFace As Integer = -1
            ' ExtrudeCommitted is assigned as soon as the objects exist, so the failure path can
            ' delete them.
            Dim TheCommintedObject() As NXObject = extrudeBuilderPublic.GetCommittedObjects
            ExtrudeCommitted = TheCommintedObject
            Dim CommantObjectIndexTotal As Integer = TheCommintedObject.Length - 1
            Dim ExtrdeFeatureThis As NXOpen.Features.Extrude
            Dim myFaces() As NXOpen.Face
            Dim FacesOfLineFeature() As NXOpen.Face = Nothing
            Dim j1 As Integer
            Dim ThisFaceCentrPt(2), ThisFaceUvMinAndMax(1), AskFacPropPoint(2), AskFacPropDirU(2), AskFacPropDirV(2), AskFacPropDirU2(2), AskFacPropDirV2(2), AskFacPropNormal(2), AskFacPropRadii(1) As Double
            Dim FaceUVmM(3) As Double
            Dim Localize As UFCurve.PtSlopeCrvatr
            Localize = Nothing
            CommitNowFace = -1
            Dim ThisBodies() As NXOpen.Body = Nothing
            Dim BodyIndex As Integer
            ' Only the first committed object is examined. The cast to Extrude is inside the Try,
            ' so a failure there shows a message and leaves no faces selected.
            For i = 0 To 0
                Try
                    ExtrdeFeatureThis = TheCommintedObject(i)
                    If BlendTextVert Then
                        ThisBodies = ExtrdeFeatureThis.GetBodies
                        For BodyIndex = 0 To ThisBodies.Length - 1
                            Dim EdgesOfBody() As NXOpen.Edge
                            ' Every body passes all of its edges to CreateSingleEdgeBlend, which
                            ' does its own filtering. Blending happens before the faces are read.
                            EdgesOfBody = ThisBodies(BodyIndex).GetEdges
                            CreateSingleEdgeBlend(EdgesOfBody, NotchRadThis, DistanceTolerance, UseMaxNotchAngle, MaxNotchAngle)
                        Next
                    End If
                    myFaces = ExtrdeFeatureThis.GetFaces
                    ' FacesOfLineFeature is sized for all faces and filled from index 0 by
                    ' CommitNowFace.
                    ReDim FacesOfLineFeature(myFaces.Length - 1)
                    For j = 0 To myFaces.Length - 1
                        ' Each face is sampled at the middle of its UV box; FaceUVmM holds umin,
                        ' umax, vmin, vmax, so u 0..10 and v 2..4 give parameters (5, 3). The
                        ' point is mapped back to WCS so its Z can be compared with ThisZCenPtWcs.
                        ufSess.Modl.AskFaceUvMinmax(myFaces(j).Tag, FaceUVmM)
                        ThisFaceUvMinAndMax(0) = 0.5 * (FaceUVmM(0) + FaceUVmM(1))
                        ThisFaceUvMinAndMax(1) = 0.5 * (FaceUVmM(2) + FaceUVmM(3))
                        ufSess.Modl.AskFaceProps(myFaces(j).Tag, ThisFaceUvMinAndMax, AskFacPropPoint, AskFacPropDirU, AskFacPropDirV, AskFacPropDirU2, AskFacPropDirV2, AskFacPropNormal, AskFacPropRadii)
                        MapACS_to_WCS(AskFacPropPoint)

                        ' A face counts as on the target level when its sample point is within
                        ' 0.25 in WCS Z. For a one-unit body with ThisZCenPtWcs at the section
                        ' height, this picks the cap there and rejects the far cap and the walls,
                        ' whose centres sit at 0.5. Matching faces are coloured 1.
                        If Abs(AskFacPropPoint(2) - ThisZCenPtWcs) < 0.25 Then
                            CommitNowFace = CommitNowFace + 1
                            FacesOfLineFeature(CommitNowFace) = myFaces(j)
                            ufSess.Obj.SetColor(myFaces(j).Tag, 1)
                        End If
                    Next
                Catch ex As Exception
                    MsgBox("CreateCurveSingleOffsetByByExtrusionOnlyForAuto_Sub()函数：" + Chr(13) + Chr(10) + ex.ToString)
                End Try
            Next
            ' CommitNowFace + 1 faces were found; with none the array becomes empty and the loop
            ' below does nothing.
            ReDim Preserve FacesOfLineFeature(CommitNowFace)
            ReDim OffsetCurveTag(MaxIndex)
            ThisOffsetIndex = -1
            Dim Forwardedge() As Tag = Nothing
            For i = 0 To CommitNowFace
                ' Every edge of each selected face becomes a new curve coloured
                ' Comput.TheTextColor; an edge shared by two selected faces is converted once per
                ' face.
                ufSess.Modl.AskFaceEdges(FacesOfLineFeature(i).Tag, Forwardedge)
                Dim ForwardedgeNum1 As Integer
                ' If Forwardedge is Nothing, reading Length throws, ForwardedgeNum1 stays -1 and
                ' that face adds no curves.
                Try
                    ForwardedgeNum1 = -1
                    ForwardedgeNum1 = Forwardedge.Length - 1
                Catch ex As Exception

                End Try
                For j = 0 To ForwardedgeNum1
                    ThisOffsetIndex = ThisOffsetIndex + 1
                    If ThisOffsetIndex > MaxIndex Then
                        ReDim Preserve OffsetCurveTag(ThisOffsetIndex)
                    End If
                    ufSess.Modl.CreateCurveFromEdge(Forwardedge(j), OffsetCurveTag(ThisOffsetIndex))
                    ufSess.Obj.SetColor(OffsetCurveTag(ThisOffsetIndex), Comput.TheTextColor)
                Next
            Next
            ' The array is trimmed to the curves made; with none, ThisOffsetIndex is -1 and ReDim
            ' Preserve to -1 leaves an empty array.
            ReDim Preserve OffsetCurveTag(ThisOffsetIndex)
            ' The builder is destroyed and BuilderMade cleared before the extrude is deleted, so
            ' if the deletion fails the catch will not destroy the builder a second time.
            extrudeBuilderPublic.Destroy()
            BuilderMade = False
            TheWorkPart.FacetedBodies.DeleteTemporaryFacesAndEdges()
            DeleteSpecifyNXObject(TheCommintedObject)
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' Any failure clears ProgramRunContinue so later steps stop. Once committed, the
            ' extrude is also deleted here.
            UG_Curve.ProgramRunContinue = False
            DropFailedOffsetExtrude(BuilderMade, ExtrudeCommitted)
        End Try
    End Sub
    ' A failed offset destroys the extrude builder it made and deletes the extrude it committed.
    ' An error here is dropped, as the caller already stops on ProgramRunContinue.
    Private Sub DropFailedOffsetExtrude(ByVal BuilderMade As Boolean, ByVal ExtrudeCommitted() As NXObject)
        If BuilderMade Then DestroyExtrudeBuilderAfterFailure()
        ' The test is on ExtrudeCommitted rather than BuilderMade because, after a successful
        ' Destroy, a committed extrude can still exist and need deleting.
        If ExtrudeCommitted IsNot Nothing Then
            Try
                DeleteSpecifyNXObject(ExtrudeCommitted)
            Catch ex As Exception
            End Try
        End If
    End Sub
    '定义孔投影曲线单线直接相连的偏置由Extrude实现
    Public Sub CreateCurveSingleOffsetByByExtrusionOnlyForAuto_Sub(ByVal CurveTag() As Tag, ByVal CurveIndex As Integer, ByVal DistanceTolerance As Double, ByVal AngleTolearnce As Double, ByVal TypeCheck As Boolean, ByVal NotchRadThis As Double, ByVal ThisZCenPtWcs As Double, ByRef OffsetCurveTag() As Tag, ByRef ThisOffsetIndex As Integer, ByVal BlendTextVert As Boolean, ByVal UseMaxNotchAngle As Boolean, ByVal MaxNotchAngle As Double, ByVal OffsetValueThis As Double)
        ' Uses the same curve filter and one-unit extrude as the two-sided method, but without a
        ' builder offset. It processes every committed feature, offsets faces lying between 0.25
        ' and 0.75 from ThisZCenPtWcs by OffsetValueThis through OffsetSolidBodyFace, and takes
        ' output curves from faces within 0.25. It can also move hole arc centres when the
        ' UG_Curve flags ask for it.
        Dim theSection As Section = TheWorkPart.Sections.CreateSection(DistanceTolerance, DistanceTolerance, AngleTolearnce)
        Dim ExtrudeCommitted() As NXObject = Nothing
        Dim BuilderMade As Boolean = False
        Dim MaxIndex As Integer = 9000
        Dim i, j As Integer
        Dim TheCurve(CurveIndex) As Curve
        Dim CurveIndexThis As Integer = -1
        Dim ObjectType, ObjectSubType As Integer
        Dim CurveName(CurveIndex) As String
        Dim ANumberOfPoles As Integer = 3
        Dim NCVPTS As Integer = 0
        Dim ADegree As Integer = 5
        Dim CVPTS() As UFCurve.PtSlopeCrvatr = Nothing
        Dim UVKNOTS As Double() = Nothing
        Try
            ' The spline refit and the name/type filter work exactly as in the two-sided method.
            For i = 0 To CurveIndex
                ufSess.Obj.AskTypeAndSubtype(CurveTag(i), ObjectType, ObjectSubType)
                If BlendTextVert AndAlso ObjectType = UFConstants.UF_spline_type Then
                    ufSess.Curve.AskSplineThruPts(CurveTag(i), ANumberOfPoles, NCVPTS, ADegree, CVPTS, UVKNOTS)
                    ufSess.Curve.EditSplineThruPts(CurveTag(i), 2, NCVPTS, ADegree, CVPTS, UG_Curve.TheSplineParm, 1)
                End If
                If TypeCheck Then
                    Try
                        ufSess.Obj.AskName(CurveTag(i), CurveName(i))
                        If CurveName(i).EndsWith("_ARC") Or CurveName(i).EndsWith("_LINE") Or CurveName(i).Contains("HZK") Then
                        Else
                            If ObjectType = UFConstants.UF_circle_type Or ObjectType = UFConstants.UF_line_type Or ObjectType = UFConstants.UF_spline_type Then
                                CurveIndexThis = CurveIndexThis + 1
                                TheCurve(CurveIndexThis) = NXOpen.Utilities.NXObjectManager.Get(CurveTag(i))
                            End If
                        End If
                    Catch ex1 As Exception
                    End Try
                Else
                    CurveIndexThis = CurveIndexThis + 1
                    TheCurve(CurveIndexThis) = NXOpen.Utilities.NXObjectManager.Get(CurveTag(i))
                End If
            Next
            If CurveIndexThis < 0 Then
                theSection.Destroy()
                Exit Sub
            Else
                ReDim Preserve TheCurve(CurveIndexThis)
            End If
            extrudeBuilderPublic = TheWorkPart.Features.CreateExtrudeBuilder(UG_Curve.nullNXOpen_Features_Feature)
            BuilderMade = True
            extrudeBuilderPublic.Section = theSection
            extrudeBuilderPublic.DistanceTolerance = DistanceTolerance
            theSection.DistanceTolerance = DistanceTolerance
            theSection.ChainingTolerance = 0.95 * DistanceTolerance
            Dim curveDumbRule1 As CurveDumbRule = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(TheCurve)
            theSection.AllowSelfIntersection(True)
            Dim selectionIntentRuleArray1(0) As SelectionIntentRule
            selectionIntentRuleArray1(0) = curveDumbRule1
            Dim nullNXOpen_Point As NXOpen.NXObject = Nothing
            Dim ThisPoint(2) As Double
            ThisPoint(0) = 0.0
            ThisPoint(1) = 0.0
            ThisPoint(2) = 0.0
            MapWCS_to_ACS(ThisPoint)
            Dim Point1 As NXOpen.Point3d = New NXOpen.Point3d(ThisPoint(0), ThisPoint(1), ThisPoint(2))
            theSection.AddToSection(selectionIntentRuleArray1, nullNXOpen_Point, nullNXOpen_Point, nullNXOpen_Point, Point1, Section.Mode.Create, False)
            Dim Point2 As NXOpen.Point3d = New NXOpen.Point3d(ThisPoint(0), ThisPoint(1), ThisPoint(2))
            Dim ZorigPoint(2), ZNewPoint(2), ZVect(2) As Double
            ZorigPoint(0) = 0.0
            ZorigPoint(1) = 0.0
            ZorigPoint(2) = 0.0
            ZNewPoint(0) = 0.0
            ZNewPoint(1) = 0.0
            ZNewPoint(2) = 1.0
            MapWCS_to_ACS(ZorigPoint)
            MapWCS_to_ACS(ZNewPoint)
            ZVect(0) = ZNewPoint(0) - ZorigPoint(0)
            ZVect(1) = ZNewPoint(1) - ZorigPoint(1)
            ZVect(2) = ZNewPoint(2) - ZorigPoint(2)
            UnitVect(ZVect)
            Dim Vector1 As NXOpen.Vector3d = New NXOpen.Vector3d(ZVect(0), ZVect(1), ZVect(2))
            Dim Direction2 As NXOpen.Direction = TheWorkPart.Directions.CreateDirection(Point2, Vector1, NXOpen.SmartObject.UpdateOption.WithinModeling)
            extrudeBuilderPublic.Direction = Direction2
            extrudeBuilderPublic.Limits.StartExtend.Value.RightHandSide = "0.0"
            extrudeBuilderPublic.Limits.EndExtend.Value.RightHandSide = "1.0"
            ' No builder offset is used here; thickening is applied later to the selected wall
            ' faces.
            extrudeBuilderPublic.Offset.Option = NXOpen.GeometricUtilities.Type.None
            extrudeBuilderPublic.ParentFeatureInternal = False
            extrudeBuilderPublic.Commit()
            Dim CommitNowFace As Integer = -1
            Dim TheCommintedObject() As NXObject = extrudeBuilderPublic.GetCommittedObjects
            ExtrudeCommitted = TheCommintedObject
            Dim CommantObjectIndexTotal As Integer = TheCommintedObject.Length - 1
            Dim ExtrdeFeatureThis As NXOpen.Features.Extrude
            ' myFaces is preallocated with 9001 slots and shared by all committed features, so
            ' CommitNowFace keeps counting across features. OutFaces is rebuilt for each feature.
            Dim myFaces(MaxIndex), OutFaces(), faces_out() As NXOpen.Face
            Dim j1 As Integer
            Dim ThisFaceCentrPt(2), ThisFaceUvMinAndMax(1), AskFacPropPoint(2), AskFacPropDirU(2), AskFacPropDirV(2), AskFacPropDirU2(2), AskFacPropDirV2(2), AskFacPropNormal(2), AskFacPropRadii(1) As Double
            Dim FaceUVmM(3) As Double
            Dim Localize As UFCurve.PtSlopeCrvatr
            Localize = Nothing
            Dim ThisBodies() As NXOpen.Body

            Dim MinDist As Double
            Try 'Special For Single Hole
                ' When both flags are set, each hole point 0..TheHoleIndex is mapped to absolute
                ' coordinates and the nearest point on any body of the extrude is found. The
                ' centre of that hole's arc then moves to the midpoint of the two points; hole
                ' (0,0,0) with nearest point (4,2,0) gives centre (2,1,0). Errors here are
                ' swallowed, so the offset still goes ahead.
                If UG_Curve.DrawCharHole AndAlso UG_Curve.TheHoleSingleOffsetID Then
                    Dim DispMin As Double = 0.0
                    Dim TheCloestPt(2), WorkPartPt(2), ThisDirWorkPartToBody(2), AskDist(2), ClosePt(2) As Double
                    Dim TheIncludedArcToSet As UFCurve.Arc
                    TheIncludedArcToSet = Nothing
                    ReDim TheIncludedArcToSet.arc_center(2)
                    For map As Integer = 0 To UG_Curve.TheHoleIndex
                        WorkPartPt(0) = UG_Curve.TheHolePoint(map).x
                        WorkPartPt(1) = UG_Curve.TheHolePoint(map).y
                        WorkPartPt(2) = UG_Curve.TheHolePoint(map).z
                        MapWCS_to_ACS(WorkPartPt)
                        For i = 0 To CommantObjectIndexTotal
                            ThisBodies = CType(TheCommintedObject(i), NXOpen.Features.Extrude).GetBodies
                            For ThisBodyIndex As Integer = 0 To ThisBodies.Length - 1
                                ' With a null first object and its guess point supplied, the call
                                ' measures from WorkPartPt to the body. DispMin is the distance
                                ' and ClosePt the nearest point on the body.
                                ufSess.Modl.AskMinimumDist(NXOpen.Tag.Null, ThisBodies(ThisBodyIndex).Tag, 1, WorkPartPt, 0, ThisDirWorkPartToBody, DispMin, AskDist, ClosePt)
                                ' The first body of the first feature seeds MinDist; later bodies
                                ' replace it only when strictly closer, so on a tie the earlier
                                ' point is kept.
                                If i = 0 AndAlso ThisBodyIndex = 0 Then
                                    MinDist = DispMin
                                    TheCloestPt(0) = ClosePt(0)
                                    TheCloestPt(1) = ClosePt(1)
                                    TheCloestPt(2) = ClosePt(2)
                                Else
                                    If MinDist > DispMin Then
                                        MinDist = DispMin
                                        TheCloestPt(0) = ClosePt(0)
                                        TheCloestPt(1) = ClosePt(1)
                                        TheCloestPt(2) = ClosePt(2)
                                    End If
                                End If
                            Next
                        Next
                        ufSess.Curve.AskArcData(UG_Curve.TheHolePoint(map).PointArcTag, TheIncludedArcToSet)
                        TheIncludedArcToSet.arc_center(0) = 0.5 * (WorkPartPt(0) + TheCloestPt(0))
                        TheIncludedArcToSet.arc_center(1) = 0.5 * (WorkPartPt(1) + TheCloestPt(1))
                        TheIncludedArcToSet.arc_center(2) = 0.5 * (WorkPartPt(2) + TheCloestPt(2))
                        ufSess.Curve.EditArcData(UG_Curve.TheHolePoint(map).PointArcTag, TheIncludedArcToSet)
                    Next
                End If
            Catch ex As Exception

            End Try
            CommitNowFace = -1
            Dim OutFaceIndex As Integer = -1
            Dim FacesIndexTotal As Integer
            Dim DisatanceToPlane As Double
            ' For each feature, faces within 0.25 of the target Z are kept for curves and faces
            ' strictly between 0.25 and 0.75 go to OutFaces. For a one-unit body based at
            ' ThisZCenPtWcs, walls sample at 0.5 and are offset, the base cap is kept and the far
            ' cap at 1 matches neither test; a distance of exactly 0.25 also matches neither.
            For i = 0 To CommantObjectIndexTotal
                Try
                    ExtrdeFeatureThis = TheCommintedObject(i)
                    OutFaceIndex = -1
                    faces_out = ExtrdeFeatureThis.GetFaces
                    FacesIndexTotal = faces_out.Length - 1
                    ' A feature with more faces than myFaces holds widens it to that feature's
                    ' face count.
                    If FacesIndexTotal > MaxIndex Then
                        ReDim Preserve myFaces(FacesIndexTotal)
                    End If
                    ReDim OutFaces(FacesIndexTotal)
                    For j = 0 To FacesIndexTotal
                        ufSess.Modl.AskFaceUvMinmax(faces_out(j).Tag, FaceUVmM)
                        ThisFaceUvMinAndMax(0) = 0.5 * (FaceUVmM(0) + FaceUVmM(1))
                        ThisFaceUvMinAndMax(1) = 0.5 * (FaceUVmM(2) + FaceUVmM(3))
                        ufSess.Modl.AskFaceProps(faces_out(j).Tag, ThisFaceUvMinAndMax, AskFacPropPoint, AskFacPropDirU, AskFacPropDirV, AskFacPropDirU2, AskFacPropDirV2, AskFacPropNormal, AskFacPropRadii)
                        MapACS_to_WCS(AskFacPropPoint)
                        DisatanceToPlane = Abs(AskFacPropPoint(2) - ThisZCenPtWcs)
                        If DisatanceToPlane < 0.25 Then
                            CommitNowFace = CommitNowFace + 1
                            myFaces(CommitNowFace) = faces_out(j)
                        End If
                        If DisatanceToPlane > 0.25 And DisatanceToPlane < 0.75 Then
                            OutFaceIndex = OutFaceIndex + 1
                            OutFaces(OutFaceIndex) = faces_out(j)
                        End If
                    Next
                    ' With no wall face, OutFaceIndex is -1 and OutFaces becomes empty; both are
                    ' passed to OffsetSolidBodyFace.
                    ReDim Preserve OutFaces(OutFaceIndex)
                    OffsetSolidBodyFace(OutFaces, OutFaceIndex, OffsetValueThis)
                    ' Here blending comes after the face offset and uses the feature's edges
                    ' rather than each body's edges.
                    If BlendTextVert Then
                        Dim EdgesOfBody() As NXOpen.Edge
                        EdgesOfBody = ExtrdeFeatureThis.GetEdges
                        CreateSingleEdgeBlend(EdgesOfBody, NotchRadThis, DistanceTolerance, UseMaxNotchAngle, MaxNotchAngle)
                    End If
                Catch ex As Exception
                    ' A failure in any feature discards every face gathered so far and clears
                    ' ProgramRunContinue. The method still goes on to cleanup and returns an empty
                    ' OffsetCurveTag.
                    CommitNowFace = -1
                    UG_Curve.ProgramRunContinue = False
                    Exit For
                End Try
            Next
            ' From here the steps match the two-sided method: trim, convert each edge of each kept
            ' face into a coloured curve, trim again, destroy the builder and delete the extrude.
            ReDim Preserve myFaces(CommitNowFace)
            ReDim OffsetCurveTag(MaxIndex)
            ThisOffsetIndex = -1
            Dim Forwardedge() As Tag = Nothing
            For i = 0 To CommitNowFace
                ufSess.Modl.AskFaceEdges(myFaces(i).Tag, Forwardedge)
                Dim ForwardedgeNum1 As Integer
                Try
                    ForwardedgeNum1 = -1
                    ForwardedgeNum1 = Forwardedge.Length - 1
                Catch ex As Exception

                End Try
                For j = 0 To ForwardedgeNum1
                    ThisOffsetIndex = ThisOffsetIndex + 1
                    If ThisOffsetIndex > MaxIndex Then
                        ReDim Preserve OffsetCurveTag(ThisOffsetIndex)
                    End If
                    ufSess.Modl.CreateCurveFromEdge(Forwardedge(j), OffsetCurveTag(ThisOffsetIndex))
                    ufSess.Obj.SetColor(OffsetCurveTag(ThisOffsetIndex), Comput.TheTextColor)
                Next
            Next
            ReDim Preserve OffsetCurveTag(ThisOffsetIndex)
            extrudeBuilderPublic.Destroy()
            BuilderMade = False
            TheWorkPart.FacetedBodies.DeleteTemporaryFacesAndEdges()
            DeleteSpecifyNXObject(TheCommintedObject)
        Catch ex As Exception

            ' Unlike the two-sided method no message is shown; the flag and the cleanup are the
            ' same.
            UG_Curve.ProgramRunContinue = False
            DropFailedOffsetExtrude(BuilderMade, ExtrudeCommitted)
        End Try
    End Sub
    ''' <summary>
    ''' Collects the edges that have two vertices more than DistanceTolerance apart, whose end
    ''' points differ in WCS Z by at least 0.25, and that AskBodyEdgeNotch accepts for the edge
    ''' midpoint, radius and notch-angle limits. All collected edges get one blend of radius
    ''' |ThisRad|. Any error is swallowed, so the caller gets no sign of failure.
    ''' </summary>
    Public Sub CreateSingleEdgeBlend(ByRef ThisEdge() As NXOpen.Edge, ByVal ThisRad As Double, ByVal DistanceTolerance As Double, ByVal UseMaxNotchAngle As Boolean, ByVal MaxNotchAngle As Double)
        Const ConstOfLineRadius As Double = 0.25
        Dim theEdges1() As Tag = Nothing
        Dim AnumChamfer As Integer = 0
        Dim ABchamfer As Integer = 0
        Dim AdjacentFace As Integer = 1
        Dim BlendFeatureTag As NXOpen.Tag = Nothing
        Dim ThisEdgeIndexTotal As Integer = ThisEdge.Length - 1
        Dim ThisEdgeIndexThis As Integer = -1
        Dim i As Integer
        Dim BodyEdgeStartPt, BodyEdgeEndPt, BodyEdgeMiddlePt As Double()
        ReDim BodyEdgeStartPt(2), BodyEdgeEndPt(2), BodyEdgeMiddlePt(2)
        Dim NumberOfEdgeVerts As Integer = 0
        ReDim theEdges1(ThisEdgeIndexTotal)
        Try
            Dim AskBodyEdgeNotchBool As Boolean
            For i = 0 To ThisEdgeIndexTotal
                ufSess.Modl.AskEdgeVerts(ThisEdge(i).Tag, BodyEdgeStartPt, BodyEdgeEndPt, NumberOfEdgeVerts)
                ' Edges with fewer than two vertices, such as a closed circle, and edges whose end
                ' points coincide within DistanceTolerance are never blended.
                If NumberOfEdgeVerts > 1 Then
                    If Module_CreatCurve.AskTwoPointDistance(BodyEdgeStartPt, BodyEdgeEndPt) <= DistanceTolerance Then
                    Else
                        ' The midpoint is taken while the points are still absolute, so
                        ' AskBodyEdgeNotch gets an absolute point; only the end points are mapped
                        ' to WCS for the Z test.
                        BodyEdgeMiddlePt(0) = 0.5 * (BodyEdgeStartPt(0) + BodyEdgeEndPt(0))
                        BodyEdgeMiddlePt(1) = 0.5 * (BodyEdgeStartPt(1) + BodyEdgeEndPt(1))
                        BodyEdgeMiddlePt(2) = 0.5 * (BodyEdgeStartPt(2) + BodyEdgeEndPt(2))
                        MapACS_to_WCS(BodyEdgeStartPt)
                        MapACS_to_WCS(BodyEdgeEndPt)
                        ' Example: ends at WCS Z 0 and 1 differ by 1 and go on to the notch test;
                        ' ends at 0 and 0.1 differ by 0.1 and are skipped, as are edges lying in a
                        ' constant-Z plane such as a cap.
                        If Abs(BodyEdgeStartPt(2) - BodyEdgeEndPt(2)) < 0.25 Then 'Pass Bottom plane
                        Else
                            AskBodyEdgeNotchBool = AskBodyEdgeNotch(ThisEdge(i).Tag, BodyEdgeMiddlePt, ThisRad, UseMaxNotchAngle, MaxNotchAngle, DistanceTolerance)
                            If Not AskBodyEdgeNotchBool Then

                            Else
                                ThisEdgeIndexThis = ThisEdgeIndexThis + 1
                                theEdges1(ThisEdgeIndexThis) = ThisEdge(i).Tag
                            End If
                        End If
                    End If
                End If
            Next
            ' CreateBlend runs only when at least one edge passed, and then once for all of them,
            ' so they share a single blend feature.
            If ThisEdgeIndexThis >= 0 Then
                ReDim Preserve theEdges1(ThisEdgeIndexThis)
                ' The radius is passed as text without its sign; -0.3 becomes "0.3".
                ufSess.Modl.CreateBlend(Abs(ThisRad).ToString, theEdges1, AnumChamfer, ABchamfer, AdjacentFace, DistanceTolerance, BlendFeatureTag)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same vertex, length, notch test and single blend as CreateSingleEdgeBlend, but the
    ''' skip test is angular. Edges whose chord makes 70 to 110 degrees with ThisBodyVect are left
    ''' out, so only edges running roughly along that axis reach AskBodyEdgeNotch. Errors are
    ''' swallowed.
    ''' </summary>
    Public Sub CreateExistBodyEdgeBlend(ByVal ThisEdge() As NXOpen.Edge, ByVal ThisRad As Double, ByVal DistanceTolerance As Double, ByVal ThisBodyPt() As Double, ByVal ThisBodyVect() As Double, ByVal UseMaxNotchAngle As Boolean, ByVal MaxNotchAngle As Double)
        Const ConstOfLineRadius As Double = 0.25
        Dim theEdges1() As Tag = Nothing
        Dim AnumChamfer As Integer = 0
        Dim ABchamfer As Integer = 0
        Dim AdjacentFace As Integer = 1
        Dim BlendFeatureTag As NXOpen.Tag = Nothing
        Dim ThisEdgeIndexTotal As Integer = ThisEdge.Length - 1
        Dim ThisEdgeIndexThis As Integer = -1
        Dim i As Integer
        Dim BodyEdgeStartPt, BodyEdgeEndPt, BodyEdgeMiddlePt As Double()
        ReDim BodyEdgeStartPt(2), BodyEdgeEndPt(2), BodyEdgeMiddlePt(2)
        Dim NumberOfEdgeVerts As Integer = 0
        ReDim theEdges1(ThisEdgeIndexTotal)
        Dim VectEdgeVT(2) As Double
        Try
            Dim AskBodyEdgeNotchBool As Boolean
            Dim Angle1 As Double
            For i = 0 To ThisEdgeIndexTotal
                ufSess.Modl.AskEdgeVerts(ThisEdge(i).Tag, BodyEdgeStartPt, BodyEdgeEndPt, NumberOfEdgeVerts)
                If NumberOfEdgeVerts > 1 Then
                    If Module_CreatCurve.AskTwoPointDistance(BodyEdgeStartPt, BodyEdgeEndPt) <= DistanceTolerance Then
                    Else
                        ' The chord vector comes from the absolute end points before they are
                        ' mapped to WCS, so it is compared with ThisBodyVect in absolute
                        ' coordinates.
                        VectEdgeVT(0) = BodyEdgeEndPt(0) - BodyEdgeStartPt(0)
                        VectEdgeVT(1) = BodyEdgeEndPt(1) - BodyEdgeStartPt(1)
                        VectEdgeVT(2) = BodyEdgeEndPt(2) - BodyEdgeStartPt(2)
                        BodyEdgeMiddlePt(0) = 0.5 * (BodyEdgeStartPt(0) + BodyEdgeEndPt(0))
                        BodyEdgeMiddlePt(1) = 0.5 * (BodyEdgeStartPt(1) + BodyEdgeEndPt(1))
                        BodyEdgeMiddlePt(2) = 0.5 * (BodyEdgeStartPt(2) + BodyEdgeEndPt(2))
                        MapACS_to_WCS(BodyEdgeStartPt)
                        MapACS_to_WCS(BodyEdgeEndPt)
                        ' Example: a chord along ThisBodyVect gives 0 degrees and is tested, one
                        ' at 90 degrees is skipped, and an opposed chord at 180 degrees is tested
                        ' too, so the edge's direction sign does not matter.
                        Angle1 = RadianToDegree * Comput.VectAngle(VectEdgeVT, ThisBodyVect)
                        If Angle1 >= 70.0 And Angle1 <= 110.0 Then 'Pass the Axial
                        Else
                            AskBodyEdgeNotchBool = AskBodyEdgeNotch(ThisEdge(i).Tag, BodyEdgeMiddlePt, ThisRad, UseMaxNotchAngle, MaxNotchAngle, DistanceTolerance)
                            If Not AskBodyEdgeNotchBool Then

                            Else
                                ThisEdgeIndexThis = ThisEdgeIndexThis + 1
                                theEdges1(ThisEdgeIndexThis) = ThisEdge(i).Tag
                            End If
                        End If
                    End If
                End If
            Next
            If ThisEdgeIndexThis >= 0 Then
                ReDim Preserve theEdges1(ThisEdgeIndexThis)
                ufSess.Modl.CreateBlend(Abs(ThisRad).ToString, theEdges1, AnumChamfer, ABchamfer, AdjacentFace, DistanceTolerance, BlendFeatureTag)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Module
