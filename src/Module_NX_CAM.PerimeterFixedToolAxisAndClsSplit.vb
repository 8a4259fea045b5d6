' Derives geometry and tool-axis data for NX CAM operations, splits CLS tool-path files at
' feed-rate changes, and edits CAM operations. The two drive-curve methods sample every live tag
' in CamDriveCurveTag at parameters 0, 0.25, 0.5, 0.75 and 1, mapped to WCS. They keep the
' smallest and largest polar angle and XY radius of those points, which give a middle direction
' and a middle radius. WrapMidAngleOfDriveCurves is called only when the plain angle span exceeds
' π. AutoGetFixedToolAxis switches the WCS to TheNowUsedCamWcsTag and restores it afterwards;
' CreateRevoFaceByFaceTangentLine samples in whichever WCS is current. Results leave through
' NXCAMSetup.InsertToolAxisAngle, ByRef parameters, new files and committed operations.
Option Strict Off
Imports System
Imports System.IO
Imports System.String
Imports System.Math
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.CAM
Imports System.Text
Imports NXOpen.Features

Partial Module Module_NX_CAM


    ''' <summary>
    ''' Offsets the input curves by OffsetValue with a rough, non-associative offset-curve feature
    ''' and sums the arc lengths of every committed object. It then deletes those objects and
    ''' returns the total. It returns 0 when nothing is committed; when an exception reaches the
    ''' message box, it returns whatever was summed before the failure.
    ''' </summary>
    Public Function GetHzkPerimeterByOffset(ByVal InputCurveObj() As NXOpen.Curve, ByVal InputCurveIndex As Integer, ByVal DistTol As Double, ByVal AngleTol As Double, ByVal OffsetValue As Double) As Double
        Dim HzkOffsetCurveSTraceLength As Double = 0
        Dim FeatureObjects() As NXObject = Nothing


        Dim offsetCurvebuilder1 As NXOpen.Features.OffsetCurveBuilder
        ' Passing a null feature makes the builder create a new offset feature rather than edit an
        ' existing one.
        offsetCurvebuilder1 = TheWorkPart.Features.CreateOffsetCurveBuilder(UG_Curve.nullNXOpen_Features_Feature)

        Dim InIndex As Integer
        Dim MaxInIndex As Integer = InputCurveObj.Length - 1

        Dim TempInputPtTag As Tag
        Dim TempPointOnPlane As NXOpen.Point
        TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "DeleteMark")
        offsetCurvebuilder1.InputCurvesOptions.Associative = False
        offsetCurvebuilder1.Tolerance = DistTol
        offsetCurvebuilder1.OffsetDistance.RightHandSide = OffsetValue.ToString
        offsetCurvebuilder1.OffsetDistance.Value = OffsetValue

        ' The maximum degree is held at 3 or more, so a TheSpline_Degree of 2 gives 3 here. The
        ' CurveFitData.Degree set further down still takes the unclamped value.
        Dim PubMaxDegree As Integer = UG_Curve.TheSpline_Degree
        If PubMaxDegree < 3 Then PubMaxDegree = 3
        offsetCurvebuilder1.CurveFitMethod.MaximumDegree = PubMaxDegree
        offsetCurvebuilder1.RoughOffset = True
        offsetCurvebuilder1.Type = OffsetCurveBuilder.Types.Distance
        offsetCurvebuilder1.CurveFitMethod.FitOption = GeometricUtilities.CurveFitOptions.FitMethod.Rough
        offsetCurvebuilder1.TrimMethod = OffsetCurveBuilder.TrimOption.ExtendTangents

        offsetCurvebuilder1.CurvesToOffset.DistanceTolerance = DistTol
        ' Chaining tolerances are kept just under the distance tolerance; a DistTol of 0.01 gives
        ' 0.0095.
        offsetCurvebuilder1.CurvesToOffset.ChainingTolerance = 0.95 * DistTol
        offsetCurvebuilder1.CurveFitData.Tolerance = DistTol

        offsetCurvebuilder1.LawControl.AlongSpineData.Spine.DistanceTolerance = DistTol
        offsetCurvebuilder1.LawControl.AlongSpineData.Spine.ChainingTolerance = 0.95 * DistTol
        offsetCurvebuilder1.LawControl.LawCurve.DistanceTolerance = DistTol
        offsetCurvebuilder1.LawControl.LawCurve.ChainingTolerance = 0.95 * DistTol
        ' Retain leaves the input curves in place, so only the offset result is deleted
        ' afterwards.
        offsetCurvebuilder1.InputCurvesOptions.InputCurveOption = GeometricUtilities.CurveOptions.InputCurve.Retain
        offsetCurvebuilder1.NumberOfCopies = 1
        offsetCurvebuilder1.CurveFitData.CurveJoinMethod = GeometricUtilities.CurveFitData.Join.No
        offsetCurvebuilder1.CurveFitData.IsAdvancedFit = True
        offsetCurvebuilder1.CurveFitData.FitMethod = GeometricUtilities.CurveFitData.Method.ByPoles
        offsetCurvebuilder1.CurveFitData.Degree = UG_Curve.TheSpline_Degree
        Dim tempDoblePt5Tmp1(2) As Double
        ' The start point (parameter 0) of the first curve serves both as the point on the offset
        ' plane and as the help point of the section.
        AskCurvePt(InputCurveObj(0).Tag, 0, tempDoblePt5Tmp1)
        Try


            ' The coordinates are copied before mapping, so the original array can be mapped
            ' separately for the help point and no array is converted twice.
            Dim TmpInputPt(2) As Double
            TmpInputPt(0) = tempDoblePt5Tmp1(0)
            TmpInputPt(1) = tempDoblePt5Tmp1(1)
            TmpInputPt(2) = tempDoblePt5Tmp1(2)
            MapWCS_to_ACS(TmpInputPt)
            ufSess.Curve.CreatePoint(TmpInputPt, TempInputPtTag)
            ' A smart point is built from the temporary UF point; the UF point itself is removed
            ' in Finally.
            Dim TempPointObj As NXOpen.Point = CType(NXObjectManager.Get(TempInputPtTag), NXOpen.Point)
            TempPointOnPlane = TheWorkPart.Points.CreatePoint(TempPointObj, Nothing, SmartObject.UpdateOption.AfterParentBody)
            offsetCurvebuilder1.PointOnOffsetPlane = TempPointOnPlane


            ' The dumb rule covers all curves in InputCurveObj, not just the first one, and is
            ' stored in a shared field.
            curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumb(InputCurveObj)

            offsetCurvebuilder1.CurvesToOffset.AllowSelfIntersection(False)
            offsetCurvebuilder1.LawControl.AlongSpineData.SetFeatureSpine(offsetCurvebuilder1.CurvesToOffset)
            MapWCS_to_ACS(tempDoblePt5Tmp1)
            offsetCurvebuilder1.CurvesToOffset.AddToSection(New SelectionIntentRule() {UG_Curve.curveDumbRulePublic}, InputCurveObj(0), Nothing, Nothing, New Point3d(tempDoblePt5Tmp1(0), tempDoblePt5Tmp1(1), tempDoblePt5Tmp1(2)), NXOpen.Section.Mode.Create, False)

            ' The committed objects are taken before Destroy. Setting the builder to Nothing stops
            ' Finally from destroying it a second time.
            offsetCurvebuilder1.CommitFeature()
            FeatureObjects = offsetCurvebuilder1.GetCommittedObjects()
            offsetCurvebuilder1.Destroy()
            offsetCurvebuilder1 = Nothing


            HzkOffsetCurveSTraceLength = 0
            Dim InnerInIndex As Integer
            Dim TempArcLengthdbl As Double
            ' With no committed objects, the loop and the deletion are both skipped and 0 is
            ' returned.
            If FeatureObjects.Length - 1 >= 0 Then
                For InnerInIndex = 0 To FeatureObjects.Length - 1
                    ' Each object is measured from parameter 0 to 1 in part units; for example,
                    ' segments of 30 and 12.5 sum to 42.5.
                    ufSess.Curve.AskArcLength(FeatureObjects(InnerInIndex).Tag, 0, 1, NXOpen.UF.ModlUnits.ModlUnitsPart, TempArcLengthdbl)
                    HzkOffsetCurveSTraceLength = HzkOffsetCurveSTraceLength + TempArcLengthdbl
                Next InnerInIndex

                ' The offset objects are deleted under an invisible undo mark, and DoUpdate
                ' applies the deletion. InterpartDelay stays True after this method returns.
                TheSess.UpdateManager.InterpartDelay = True
                Dim ugmark3 As Session.UndoMarkId
                ugmark3 = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "删除")
                TheSess.UpdateManager.AddObjectsToDeleteList(FeatureObjects)
                TheSess.UpdateManager.DoUpdate(ugmark3)
            End If

        Catch ex As Exception
            MsgBox("偏置曲线报警！  " & ex.ToString)

        Finally
            ' The temporary UF point is deleted on both the success path and the failure path.
            ufSess.Obj.DeleteObject(TempInputPtTag)
            ' This runs only when an exception came before the builder was destroyed above.
            If offsetCurvebuilder1 IsNot Nothing Then offsetCurvebuilder1.Destroy()
        End Try

        Return HzkOffsetCurveSTraceLength

    End Function

    ''' <summary>
    ''' Finds the middle direction and radius of the live drive curves and asks for the face point
    ''' and normal under a point high above them. In auto mode it updates InsertToolAxisAngle. It
    ''' then builds a line in the WCS XZ plane, tilted by that angle, and revolves it from -180 to
    ''' 180 degrees. ThisRevoFace receives the first face of the revolved body, or Nothing if
    ''' revolving fails; the temporary line is always deleted.
    ''' </summary>
    Public Sub CreateRevoFaceByFaceTangentLine(ByVal ThisWorkPieceName As String, ByRef ThisRevoFace As NXOpen.Face)
        Dim WorkCamDriveCurveTagIndex As Integer
        Dim WorkCamDriveCurveTagMaxIndex As Integer = CamDriveCurveTag.Length - 1
        Dim WorkDefaultInsertPt(2) As Double
        Dim Work_1stRv As Double
        Dim TempTgHpt As Double
        Dim TempThefaceNeedBeReveredGeomAssociate As Boolean = False
        Dim TempTheTgHpt(2) As Double
        Dim TempThe1stTgLpt As Double
        Dim TempThe2ndTgLpt As Double
        Dim TempTheMidTgLpt As Double
        ' This starting value is replaced after the auto-angle step, so the angle used for the
        ' line is the one that exists after that step.
        Dim TempThetaRadians As Double = PiDivBy180 * NXCAMSetup.InsertToolAxisAngle
        Dim TempDefaultInsetPt(2) As Double

        Dim TempThe1stRvTmp As Double
        Dim TempThe2ndRvTmp As Double
        ' Counts the live curves seen so far; -1 means none yet, and the first live curve (count
        ' 0) seeds all four extremes.
        Dim TheDefaultInsertPtNxmlComputFaceNormalModuleIndex As Integer = -1

        '这步为了避免是5轴五联动工序
        For WorkCamDriveCurveTagIndex = 0 To WorkCamDriveCurveTagMaxIndex
            ' Tags that are no longer alive contribute nothing, so deleted drive curves are
            ' skipped silently.
            If ufSess.Obj.AskStatus(CamDriveCurveTag(WorkCamDriveCurveTagIndex)) = UFConstants.UF_OBJ_ALIVE Then
                TheDefaultInsertPtNxmlComputFaceNormalModuleIndex = TheDefaultInsertPtNxmlComputFaceNormalModuleIndex + 1
                Call AskCurvePt(CamDriveCurveTag(WorkCamDriveCurveTagIndex), 0, WorkDefaultInsertPt)
                Call MapACS_to_WCS(WorkDefaultInsertPt)
                ' Atan2 gives the polar angle in (-π, π] in the WCS XY plane, and the radius is
                ' the XY distance only; Z does not affect either value.
                Work_1stRv = System.Math.Atan2(WorkDefaultInsertPt(1), WorkDefaultInsertPt(0))
                TempTgHpt = Sqrt(WorkDefaultInsertPt(0) * WorkDefaultInsertPt(0) + WorkDefaultInsertPt(1) * WorkDefaultInsertPt(1))
                If TheDefaultInsertPtNxmlComputFaceNormalModuleIndex = 0 Then
                    TempThe1stRvTmp = Work_1stRv
                    TempThe2ndRvTmp = Work_1stRv
                    TempThe1stTgLpt = TempTgHpt
                    TempThe2ndTgLpt = TempTgHpt
                Else
                    ' TempThe1stRvTmp tracks the smallest angle and TempThe2ndRvTmp the largest.
                    ' TempThe1stTgLpt tracks the largest radius and TempThe2ndTgLpt the smallest.
                    If TempThe1stRvTmp > Work_1stRv Then TempThe1stRvTmp = Work_1stRv
                    If TempThe2ndRvTmp < Work_1stRv Then TempThe2ndRvTmp = Work_1stRv
                    If TempThe1stTgLpt < TempTgHpt Then TempThe1stTgLpt = TempTgHpt
                    If TempThe2ndTgLpt > TempTgHpt Then TempThe2ndTgLpt = TempTgHpt
                End If

                ' The same min/max update repeats at parameters 0.25, 0.5, 0.75 and 1. Only these
                ' five points per curve are checked, so extremes between samples are missed.
                Call AskCurvePt(CamDriveCurveTag(WorkCamDriveCurveTagIndex), 0.25, WorkDefaultInsertPt)
                Call MapACS_to_WCS(WorkDefaultInsertPt)
                Work_1stRv = System.Math.Atan2(WorkDefaultInsertPt(1), WorkDefaultInsertPt(0))
                If TempThe1stRvTmp > Work_1stRv Then TempThe1stRvTmp = Work_1stRv
                If TempThe2ndRvTmp < Work_1stRv Then TempThe2ndRvTmp = Work_1stRv
                TempTgHpt = Sqrt(WorkDefaultInsertPt(0) * WorkDefaultInsertPt(0) + WorkDefaultInsertPt(1) * WorkDefaultInsertPt(1))
                If TempThe1stTgLpt < TempTgHpt Then TempThe1stTgLpt = TempTgHpt
                If TempThe2ndTgLpt > TempTgHpt Then TempThe2ndTgLpt = TempTgHpt

                Call AskCurvePt(CamDriveCurveTag(WorkCamDriveCurveTagIndex), 0.5, WorkDefaultInsertPt)
                Call MapACS_to_WCS(WorkDefaultInsertPt)
                Work_1stRv = System.Math.Atan2(WorkDefaultInsertPt(1), WorkDefaultInsertPt(0))
                If TempThe1stRvTmp > Work_1stRv Then TempThe1stRvTmp = Work_1stRv
                If TempThe2ndRvTmp < Work_1stRv Then TempThe2ndRvTmp = Work_1stRv
                TempTgHpt = Sqrt(WorkDefaultInsertPt(0) * WorkDefaultInsertPt(0) + WorkDefaultInsertPt(1) * WorkDefaultInsertPt(1))
                If TempThe1stTgLpt < TempTgHpt Then TempThe1stTgLpt = TempTgHpt
                If TempThe2ndTgLpt > TempTgHpt Then TempThe2ndTgLpt = TempTgHpt

                Call AskCurvePt(CamDriveCurveTag(WorkCamDriveCurveTagIndex), 0.75, WorkDefaultInsertPt)
                Call MapACS_to_WCS(WorkDefaultInsertPt)
                Work_1stRv = System.Math.Atan2(WorkDefaultInsertPt(1), WorkDefaultInsertPt(0))
                If TempThe1stRvTmp > Work_1stRv Then TempThe1stRvTmp = Work_1stRv
                If TempThe2ndRvTmp < Work_1stRv Then TempThe2ndRvTmp = Work_1stRv
                TempTgHpt = Sqrt(WorkDefaultInsertPt(0) * WorkDefaultInsertPt(0) + WorkDefaultInsertPt(1) * WorkDefaultInsertPt(1))
                If TempThe1stTgLpt < TempTgHpt Then TempThe1stTgLpt = TempTgHpt
                If TempThe2ndTgLpt > TempTgHpt Then TempThe2ndTgLpt = TempTgHpt

                Call AskCurvePt(CamDriveCurveTag(WorkCamDriveCurveTagIndex), 1, WorkDefaultInsertPt)
                Call MapACS_to_WCS(WorkDefaultInsertPt)
                Work_1stRv = System.Math.Atan2(WorkDefaultInsertPt(1), WorkDefaultInsertPt(0))
                If TempThe1stRvTmp > Work_1stRv Then TempThe1stRvTmp = Work_1stRv
                If TempThe2ndRvTmp < Work_1stRv Then TempThe2ndRvTmp = Work_1stRv
                TempTgHpt = Sqrt(WorkDefaultInsertPt(0) * WorkDefaultInsertPt(0) + WorkDefaultInsertPt(1) * WorkDefaultInsertPt(1))
                If TempThe1stTgLpt < TempTgHpt Then TempThe1stTgLpt = TempTgHpt
                If TempThe2ndTgLpt > TempTgHpt Then TempThe2ndTgLpt = TempTgHpt

            End If
        Next WorkCamDriveCurveTagIndex


        ' For angles of 170° and -170°, the span of 340° exceeds π. Re-measuring from 0 to 2π
        ' gives 170° and 190°, so the middle is 180° rather than the plain 0°.
        Work_1stRv = 0.5 * (TempThe1stRvTmp + TempThe2ndRvTmp)
        If TempThe2ndRvTmp - TempThe1stRvTmp > PI Then Work_1stRv = WrapMidAngleOfDriveCurves(TempThe1stRvTmp, TempThe2ndRvTmp)
        ' The middle radius is the mean of the extremes; radii of 300 and 320 give 310.
        TempTheMidTgLpt = 0.5 * (TempThe2ndTgLpt + TempThe1stTgLpt)
        WorkDefaultInsertPt(0) = TempTheMidTgLpt * Cos(Work_1stRv)
        WorkDefaultInsertPt(1) = TempTheMidTgLpt * Sin(Work_1stRv)
        ' The query point lies at the middle angle and radius, at WCS height 15000. Its outputs
        ' (the flag, TempTheTgHpt, the normal and the index) drive everything below.
        WorkDefaultInsertPt(2) = 15000

        Dim TheDefaultInsertPtNxmlComputFaceNormalModuleIndexdefault As Integer = -1
        Dim TempFaceNormalVect(2) As Double
        Call GetFaceNormalPointByInputPointOnWCS(WorkDefaultInsertPt, TempThefaceNeedBeReveredGeomAssociate, TempTheTgHpt, TempFaceNormalVect, TheDefaultInsertPtNxmlComputFaceNormalModuleIndexdefault, ThisWorkPieceName)
        ' Outside auto mode, the current InsertToolAxisAngle is kept, but the height returned in
        ' TempTheTgHpt is still used for the line.
        If NXCAMSetup.InsertToolAxis_Auto = True Then
            If TheDefaultInsertPtNxmlComputFaceNormalModuleIndexdefault >= 0 Then
                If TempThefaceNeedBeReveredGeomAssociate = False Then
                    ' On failure, the angle falls back to 0 and the returned point is zeroed, so
                    ' the line is centred at height 0.
                    MsgBox("自动中心角提取失败！请确认在主界面已经选择了胎侧曲面。中心角按0度处理。", vbOKOnly + vbQuestion + vbCritical + vbMsgBoxSetForeground, "警告")
                    NXCAMSetup.InsertToolAxisAngle = 0
                    TempTheTgHpt(0) = 0
                    TempTheTgHpt(1) = 0
                    TempTheTgHpt(2) = 0
                Else
                    ' The unit normal is rotated about Z by minus the middle angle. The angle is
                    ' then measured in the XZ plane from +Z toward +X; a unit normal of (0.707, 0,
                    ' 0.707) at a middle angle of 0 gives 45°.
                    Call UnitVect(TempFaceNormalVect)
                    Call Rot_z(TempFaceNormalVect, -Work_1stRv)
                    NXCAMSetup.InsertToolAxisAngle = RadianToDegree * System.Math.Atan2(TempFaceNormalVect(0), TempFaceNormalVect(2))
                End If
            Else
                MsgBox("自动中心角提取失败！请确认在主界面已经选择了胎侧曲面。中心角按0度处理。", vbOKOnly + vbQuestion + vbCritical + vbMsgBoxSetForeground, "警告")
                NXCAMSetup.InsertToolAxisAngle = 0
                TempTheTgHpt(0) = 0
                TempTheTgHpt(1) = 0
                TempTheTgHpt(2) = 0
            End If
        End If


        ' The line centre sits on the WCS X axis (Y = 0) at the middle radius, at the height
        ' returned by the face query.
        TempDefaultInsetPt(0) = TempTheMidTgLpt
        TempDefaultInsetPt(1) = 0
        TempDefaultInsetPt(2) = TempTheTgHpt(2)

        TempThetaRadians = PiDivBy180 * NXCAMSetup.InsertToolAxisAngle
        Dim ThemajorCurveTagTmp As NXOpen.Tag = 0
        Dim ThetempTangentVectPt(2) As Double
        ' The direction is (-cos θ, 0, sin θ): 0° points along -X, and 90° points along +Z.
        ThetempTangentVectPt(0) = -Cos(TempThetaRadians)
        ThetempTangentVectPt(1) = 0
        ThetempTangentVectPt(2) = Sin(TempThetaRadians)
        ' The base length is the radial spread, largest minus smallest. Radii of 320 and 300 give
        ' 20; at 30° this becomes (20 + 20 + 6) / cos 30° ≈ 53.1. Above 85° the length is simply
        ' doubled (40), because dividing by a cosine near zero would make the line extremely long.
        Dim TempLineLength As Double = TempThe1stTgLpt - TempThe2ndTgLpt
        If Abs(NXCAMSetup.InsertToolAxisAngle) > 85 Then
            TempLineLength = 2 * TempLineLength
        Else
            TempLineLength = (TempLineLength + TempLineLength + 6.0#) / Cos(TempThetaRadians)
        End If
        ' The endpoints lie half the length on each side of the centre, so the line is symmetric
        ' about the query height.
        ThePublicLine.start_point(0) = TempDefaultInsetPt(0) - 0.5 * TempLineLength * ThetempTangentVectPt(0)
        ThePublicLine.start_point(1) = TempDefaultInsetPt(1) - 0.5 * TempLineLength * ThetempTangentVectPt(1)
        ThePublicLine.start_point(2) = TempDefaultInsetPt(2) - 0.5 * TempLineLength * ThetempTangentVectPt(2)

        ThePublicLine.end_point(0) = TempDefaultInsetPt(0) + 0.5 * TempLineLength * ThetempTangentVectPt(0)
        ThePublicLine.end_point(1) = TempDefaultInsetPt(1) + 0.5 * TempLineLength * ThetempTangentVectPt(1)
        ThePublicLine.end_point(2) = TempDefaultInsetPt(2) + 0.5 * TempLineLength * ThetempTangentVectPt(2)
        ' The WCS endpoints are converted to absolute coordinates, because ufSess.Curve.CreateLine
        ' works in absolute space.
        Call MapWCS_to_ACS(ThePublicLine.start_point)
        Call MapWCS_to_ACS(ThePublicLine.end_point)


        ' ThePublicLine is a shared structure, and each call overwrites it.
        ufSess.Curve.CreateLine(ThePublicLine, ThemajorCurveTagTmp)



        ' The face is cleared first, so callers see Nothing whenever revolving or face lookup
        ' fails.
        ThisRevoFace = Nothing
        Dim tempbygivecentlinerevoleSheeTag As Tag = Nothing
        Try
            ' The full -180 to 180 degree sweep makes a closed surface of revolution. Only the
            ' line is deleted afterwards; the revolved sheet body stays in the part.
            Call CreateRevSheetBody(ThemajorCurveTagTmp, -180, 180, tempbygivecentlinerevoleSheeTag)
            ThisRevoFace = CType(NXObjectManager.Get(tempbygivecentlinerevoleSheeTag), Body).GetFaces()(0)
        Catch ex As Exception
            ThisRevoFace = Nothing
        Finally
            ufSess.Obj.DeleteObject(ThemajorCurveTagTmp)
        End Try
    End Sub

    ''' <summary>
    ''' Mid angle of the drive curves sampled at the same parameters as above, with the angles taken
    ''' from 0 to 2π, for curves that lie across the negative X axis. Where that range is not the
    ''' narrower one, the mid of MinRv and MaxRv is returned.
    ''' </summary>
    Private Function WrapMidAngleOfDriveCurves(ByVal MinRv As Double, ByVal MaxRv As Double) As Double
        ' The minimum starts at 2π and the maximum at 0, so the first sample replaces both.
        Dim WrapMinRv As Double = PI_2
        Dim WrapMaxRv As Double = 0
        Dim WrapRv As Double
        Dim WrapPt(2) As Double
        For Each WrapTag As Tag In CamDriveCurveTag
            If ufSess.Obj.AskStatus(WrapTag) = UFConstants.UF_OBJ_ALIVE Then
                For Each WrapPar As Double In New Double() {0, 0.25, 0.5, 0.75, 1}
                    Call AskCurvePt(WrapTag, WrapPar, WrapPt)
                    Call MapACS_to_WCS(WrapPt)
                    WrapRv = System.Math.Atan2(WrapPt(1), WrapPt(0))
                    ' A negative angle is shifted up by 2π, so -170° becomes 190° and points just
                    ' past the negative X axis join those just before it.
                    If WrapRv < 0 Then WrapRv = WrapRv + PI_2
                    If WrapMinRv > WrapRv Then WrapMinRv = WrapRv
                    If WrapMaxRv < WrapRv Then WrapMaxRv = WrapRv
                Next
            End If
        Next
        ' For samples at 170° and 190°, the wrapped span is 20° against a plain span of 340°, so
        ' 180° is returned.
        If WrapMaxRv - WrapMinRv < MaxRv - MinRv Then Return 0.5 * (WrapMinRv + WrapMaxRv)
        Return 0.5 * (MinRv + MaxRv)
    End Function

    ''' <summary>
    ''' Sets InsertToolAxisAngle in auto mode from a centre point and axis vector. These come either
    ''' from a string attribute on a live drive curve or, when no such attribute exists, from the
    ''' face-normal query at the drive curves' middle direction and radius. All mapping uses the CAM
    ''' WCS, and the previous WCS is put back at the end.
    ''' </summary>
    Public Sub AutoGetFixedToolAxis(ByVal ThisWorkPieceName As String)
        Dim WorkCamDriveCurveTagIndex As Integer
        Dim WorkCamDriveCurveTagMaxIndex As Integer = CamDriveCurveTag.Length - 1
        Dim WorkDefaultInsertPt(2) As Double
        Dim Work_1stRv As Double
        Dim TempTgHpt As Double
        Dim TempThefaceNeedBeReveredGeomAssociate As Boolean = False
        Dim tp_AxisCenterPt(2) As Double
        Dim tp_AxisVect(2) As Double
        Dim TempThe1stTgLpt As Double
        Dim TempThe2ndTgLpt As Double
        Dim TempTheMidTgLpt As Double

        Dim TempThe1stRvTmp As Double
        Dim TempThe2ndRvTmp As Double
        Dim TheDefaultInsertPtNxmlComputFaceNormalModuleIndex As Integer = -1
        Dim drivecurve As NXOpen.Curve = Nothing

        Dim tp_AxisVectorFixedFound As Boolean = False
        Dim AxisAttribFields() As String
        '这步为了避免是5轴五联动工序
        Dim TempWorkingCoordTag As Tag = 0
        ufSess.Csys.AskWcs(TempWorkingCoordTag)
        ufSess.Csys.SetWcs(TheNowUsedCamWcsTag)


        For WorkCamDriveCurveTagIndex = 0 To WorkCamDriveCurveTagMaxIndex
            If ufSess.Obj.AskStatus(CamDriveCurveTag(WorkCamDriveCurveTagIndex)) = UFConstants.UF_OBJ_ALIVE Then

                ' Each live curve is checked for the attribute in turn. On a hit, Exit For leaves
                ' the loop at once, so that curve and all later ones are not sampled; the extremes
                ' are not needed in that case.
                If tp_AxisVectorFixedFound = False Then

                    drivecurve = NXObjectManager.Get(CamDriveCurveTag(WorkCamDriveCurveTagIndex))
                    If drivecurve.HasUserAttribute("SelbelixChar_CenPt_AxisVect", NXObject.AttributeType.[String], -1) Then
                        ' The value is split on "_"; fields 1–3 are the centre and fields 4–6 the
                        ' vector, and field 0 is not read. For example, "A_10_20_30_0_0_1" gives
                        ' centre (10, 20, 30) and vector (0, 0, 1). Val yields 0 for non-numeric
                        ' text, and fewer than seven fields raises an index exception.
                        AxisAttribFields = drivecurve.GetUserAttribute("SelbelixChar_CenPt_AxisVect", NXObject.AttributeType.[String], -1).StringValue.Split(New Char() {"_"c})
                        tp_AxisCenterPt(0) = Val(AxisAttribFields(1))
                        tp_AxisCenterPt(1) = Val(AxisAttribFields(2))
                        tp_AxisCenterPt(2) = Val(AxisAttribFields(3))
                        tp_AxisVect(0) = Val(AxisAttribFields(4))
                        tp_AxisVect(1) = Val(AxisAttribFields(5))
                        tp_AxisVect(2) = Val(AxisAttribFields(6))
                        tp_AxisVectorFixedFound = True
                        Exit For
                    ElseIf drivecurve.HasUserAttribute("SelbelixWrapChar_CenPt_AxisVect", NXObject.AttributeType.[String], -1) Then
                        AxisAttribFields = drivecurve.GetUserAttribute("SelbelixWrapChar_CenPt_AxisVect", NXObject.AttributeType.[String], -1).StringValue.Split(New Char() {"_"c})
                        tp_AxisCenterPt(0) = Val(AxisAttribFields(1))
                        tp_AxisCenterPt(1) = Val(AxisAttribFields(2))
                        tp_AxisCenterPt(2) = Val(AxisAttribFields(3))
                        tp_AxisVect(0) = Val(AxisAttribFields(4))
                        tp_AxisVect(1) = Val(AxisAttribFields(5))
                        tp_AxisVect(2) = Val(AxisAttribFields(6))
                        tp_AxisVectorFixedFound = True
                        Exit For
                    End If
                End If


                TheDefaultInsertPtNxmlComputFaceNormalModuleIndex = TheDefaultInsertPtNxmlComputFaceNormalModuleIndex + 1
                Call AskCurvePt(CamDriveCurveTag(WorkCamDriveCurveTagIndex), 0, WorkDefaultInsertPt)
                Call MapACS_to_WCS(WorkDefaultInsertPt)
                Work_1stRv = System.Math.Atan2(WorkDefaultInsertPt(1), WorkDefaultInsertPt(0))
                TempTgHpt = Sqrt(WorkDefaultInsertPt(0) * WorkDefaultInsertPt(0) + WorkDefaultInsertPt(1) * WorkDefaultInsertPt(1))
                If TheDefaultInsertPtNxmlComputFaceNormalModuleIndex = 0 Then
                    TempThe1stRvTmp = Work_1stRv
                    TempThe2ndRvTmp = Work_1stRv

                    TempThe1stTgLpt = TempTgHpt
                    TempThe2ndTgLpt = TempTgHpt

                Else
                    If TempThe1stRvTmp > Work_1stRv Then TempThe1stRvTmp = Work_1stRv
                    If TempThe2ndRvTmp < Work_1stRv Then TempThe2ndRvTmp = Work_1stRv
                    If TempThe1stTgLpt < TempTgHpt Then TempThe1stTgLpt = TempTgHpt
                    If TempThe2ndTgLpt > TempTgHpt Then TempThe2ndTgLpt = TempTgHpt

                End If

                Call AskCurvePt(CamDriveCurveTag(WorkCamDriveCurveTagIndex), 0.25, WorkDefaultInsertPt)
                Call MapACS_to_WCS(WorkDefaultInsertPt)
                Work_1stRv = System.Math.Atan2(WorkDefaultInsertPt(1), WorkDefaultInsertPt(0))
                If TempThe1stRvTmp > Work_1stRv Then TempThe1stRvTmp = Work_1stRv
                If TempThe2ndRvTmp < Work_1stRv Then TempThe2ndRvTmp = Work_1stRv
                TempTgHpt = Sqrt(WorkDefaultInsertPt(0) * WorkDefaultInsertPt(0) + WorkDefaultInsertPt(1) * WorkDefaultInsertPt(1))
                If TempThe1stTgLpt < TempTgHpt Then TempThe1stTgLpt = TempTgHpt
                If TempThe2ndTgLpt > TempTgHpt Then TempThe2ndTgLpt = TempTgHpt


                Call AskCurvePt(CamDriveCurveTag(WorkCamDriveCurveTagIndex), 0.5, WorkDefaultInsertPt)
                Call MapACS_to_WCS(WorkDefaultInsertPt)
                Work_1stRv = System.Math.Atan2(WorkDefaultInsertPt(1), WorkDefaultInsertPt(0))
                If TempThe1stRvTmp > Work_1stRv Then TempThe1stRvTmp = Work_1stRv
                If TempThe2ndRvTmp < Work_1stRv Then TempThe2ndRvTmp = Work_1stRv
                TempTgHpt = Sqrt(WorkDefaultInsertPt(0) * WorkDefaultInsertPt(0) + WorkDefaultInsertPt(1) * WorkDefaultInsertPt(1))
                If TempThe1stTgLpt < TempTgHpt Then TempThe1stTgLpt = TempTgHpt
                If TempThe2ndTgLpt > TempTgHpt Then TempThe2ndTgLpt = TempTgHpt


                Call AskCurvePt(CamDriveCurveTag(WorkCamDriveCurveTagIndex), 0.75, WorkDefaultInsertPt)
                Call MapACS_to_WCS(WorkDefaultInsertPt)
                Work_1stRv = System.Math.Atan2(WorkDefaultInsertPt(1), WorkDefaultInsertPt(0))
                If TempThe1stRvTmp > Work_1stRv Then TempThe1stRvTmp = Work_1stRv
                If TempThe2ndRvTmp < Work_1stRv Then TempThe2ndRvTmp = Work_1stRv
                TempTgHpt = Sqrt(WorkDefaultInsertPt(0) * WorkDefaultInsertPt(0) + WorkDefaultInsertPt(1) * WorkDefaultInsertPt(1))
                If TempThe1stTgLpt < TempTgHpt Then TempThe1stTgLpt = TempTgHpt
                If TempThe2ndTgLpt > TempTgHpt Then TempThe2ndTgLpt = TempTgHpt


                Call AskCurvePt(CamDriveCurveTag(WorkCamDriveCurveTagIndex), 1, WorkDefaultInsertPt)
                Call MapACS_to_WCS(WorkDefaultInsertPt)
                Work_1stRv = System.Math.Atan2(WorkDefaultInsertPt(1), WorkDefaultInsertPt(0))
                If TempThe1stRvTmp > Work_1stRv Then TempThe1stRvTmp = Work_1stRv
                If TempThe2ndRvTmp < Work_1stRv Then TempThe2ndRvTmp = Work_1stRv
                TempTgHpt = Sqrt(WorkDefaultInsertPt(0) * WorkDefaultInsertPt(0) + WorkDefaultInsertPt(1) * WorkDefaultInsertPt(1))
                If TempThe1stTgLpt < TempTgHpt Then TempThe1stTgLpt = TempTgHpt
                If TempThe2ndTgLpt > TempTgHpt Then TempThe2ndTgLpt = TempTgHpt


            End If
        Next WorkCamDriveCurveTagIndex

        ' Without an attribute, the middle direction and radius are derived exactly as in
        ' CreateRevoFaceByFaceTangentLine. The face query then writes its point into
        ' tp_AxisCenterPt and its normal into tp_AxisVect.
        If tp_AxisVectorFixedFound = False Then

            Work_1stRv = 0.5 * (TempThe1stRvTmp + TempThe2ndRvTmp)
            If TempThe2ndRvTmp - TempThe1stRvTmp > PI Then Work_1stRv = WrapMidAngleOfDriveCurves(TempThe1stRvTmp, TempThe2ndRvTmp)
            TempTheMidTgLpt = 0.5 * (TempThe2ndTgLpt + TempThe1stTgLpt)
            WorkDefaultInsertPt(0) = TempTheMidTgLpt * Cos(Work_1stRv)
            WorkDefaultInsertPt(1) = TempTheMidTgLpt * Sin(Work_1stRv)
            WorkDefaultInsertPt(2) = 15000

            Dim TheDefaultInsertPtNxmlComputFaceNormalModuleIndexdefault As Integer = -1
            Call GetFaceNormalPointByInputPointOnWCS(WorkDefaultInsertPt, TempThefaceNeedBeReveredGeomAssociate, tp_AxisCenterPt, tp_AxisVect, TheDefaultInsertPtNxmlComputFaceNormalModuleIndexdefault, ThisWorkPieceName)
            If NXCAMSetup.InsertToolAxis_Auto = True Then
                If TheDefaultInsertPtNxmlComputFaceNormalModuleIndexdefault >= 0 Then
                    If TempThefaceNeedBeReveredGeomAssociate = False Then
                        MsgBox("自动中心角提取失败！请确认在主界面已经选择了胎侧曲面。中心角按0度处理。", vbOKOnly + vbQuestion + vbCritical + vbMsgBoxSetForeground, "警告")
                        NXCAMSetup.InsertToolAxisAngle = 0
                        ' On failure, the angle is 0 and the centre is zeroed.
                        tp_AxisCenterPt(0) = 0
                        tp_AxisCenterPt(1) = 0
                        tp_AxisCenterPt(2) = 0
                    Else
                        Call UnitVect(tp_AxisVect)
                        Call Rot_z(tp_AxisVect, -Work_1stRv)
                        NXCAMSetup.InsertToolAxisAngle = RadianToDegree * System.Math.Atan2(tp_AxisVect(0), tp_AxisVect(2))
                    End If
                Else
                    MsgBox("自动中心角提取失败！请确认在主界面已经选择了胎侧曲面。中心角按0度处理。", vbOKOnly + vbQuestion + vbCritical + vbMsgBoxSetForeground, "警告")
                    NXCAMSetup.InsertToolAxisAngle = 0
                    tp_AxisCenterPt(0) = 0
                    tp_AxisCenterPt(1) = 0
                    tp_AxisCenterPt(2) = 0
                End If
            End If

        Else
            '找到定轴矢量
            If NXCAMSetup.InsertToolAxis_Auto = True Then
                ' Only the stored centre is mapped to WCS; its polar angle replaces the middle
                ' angle of the drive curves. The stored vector is used as it is, rotated about Z
                ' by minus that angle, and the tilt is measured from +Z toward +X as in the
                ' fallback branch.
                Call MapACS_to_WCS(tp_AxisCenterPt)
                Work_1stRv = System.Math.Atan2(tp_AxisCenterPt(1), tp_AxisCenterPt(0))
                Call UnitVect(tp_AxisVect)
                Call Rot_z(tp_AxisVect, -Work_1stRv)
                NXCAMSetup.InsertToolAxisAngle = RadianToDegree * System.Math.Atan2(tp_AxisVect(0), tp_AxisVect(2))
            End If

        End If


        ' The saved WCS is restored on this normal return path.
        ufSess.Csys.SetWcs(TempWorkingCoordTag)

    End Sub
    ''' <summary>
    ''' Copies a CLS file into numbered files in the same folder, keeping only lines read while the
    ''' current feed rate equals CutFedratMarker. For example, C:\p\op.cls gives op0.cls, op1.cls
    ''' and so on. Each change away from the marker feed and back to it closes the current file and
    ''' starts the next. OutClsIndex returns the last file index, or -1 if the input is missing or
    ''' contains no GOTO line.
    ''' </summary>
    Public Sub DivClsByCutFedratMarkerValue(ByVal InputClsName As String, ByVal CutFedratMarker As Integer, ByRef OutClsName() As String, ByRef OutClsIndex As Integer)
        OutClsIndex = -1
        If System.IO.File.Exists(InputClsName) = True Then

            ' The feed rate counts as 10 until the first FEDRAT, so lines before that are copied
            ' only when CutFedratMarker is 10.
            Dim TempFedratValue As Integer = 10
            Dim IShouldFindAfterLastGotoTag As Boolean = False

            Dim CLSRead As StreamReader
            CLSRead = Nothing
            Dim CLSWrite As StreamWriter
            CLSWrite = Nothing


            Dim eline As String
            Dim elineGOTO() As String
            Dim gotoline(2) As String
            Dim eToolPathline As String = ""
            Dim eTLDATAline As String = ""
            Dim eMSYSline As String = ""

            Dim ClsDir As String = System.IO.Path.GetDirectoryName(InputClsName)
            Dim ClsNameOnly As String = System.IO.Path.GetFileNameWithoutExtension(InputClsName)


            Dim cutPathFedratCount As Integer = 0

            ' The array holds 2001 names at first, grows by one whenever more files are opened,
            ' and is trimmed to the files actually made at the end.
            Dim TempMaxCutCount As Integer = 2000
            ReDim OutClsName(TempMaxCutCount)


            ' Encoding.Default (the system ANSI code page) is used for both the reader and every
            ' writer, so the text comes out in the same code page it was read in.
            CLSRead = New StreamReader(InputClsName, Encoding.Default)

            OutClsIndex = OutClsIndex + 1
            OutClsName(OutClsIndex) = ClsDir & "\" & ClsNameOnly & OutClsIndex.ToString & ".cls"
            CLSWrite = New StreamWriter(OutClsName(OutClsIndex), False, Encoding.Default)
            Do While CLSRead.EndOfStream = False
                eline = CLSRead.ReadLine()

                ' The header lines are remembered for later files; only the first file gets them
                ' directly as they are read.
                If eline.StartsWith("TOOL PATH/") = True Then
                    eToolPathline = eline
                    If OutClsIndex = 0 Then
                        CLSWrite.WriteLine(eToolPathline)
                    End If
                End If

                If eline.StartsWith("TLDATA/") = True Then
                    eTLDATAline = eline
                    If OutClsIndex = 0 Then
                        CLSWrite.WriteLine(eTLDATAline)
                    End If
                End If

                If eline.StartsWith("MSYS/") = True Then
                    eMSYSline = eline
                    If OutClsIndex = 0 Then
                        CLSWrite.WriteLine(eMSYSline)
                    End If
                End If

                ' A GOTO with six or more comma fields stores fields 3–5. A shorter GOTO gets the
                ' last stored three appended. After "GOTO/1,2,3,0,0,1", the line "GOTO/4,5,6"
                ' becomes "GOTO/4,5,6,0,0,1".
                If eline.StartsWith("GOTO/") = True Then
                    IShouldFindAfterLastGotoTag = True
                    elineGOTO = eline.Split(","c)
                    If elineGOTO.Length >= 6 Then
                        gotoline(0) = elineGOTO(3)
                        gotoline(1) = elineGOTO(4)
                        gotoline(2) = elineGOTO(5)
                    Else
                        eline = eline & "," & gotoline(0) & "," & gotoline(1) & "," & gotoline(2)
                    End If
                End If


                ' The feed value is taken from the second comma field, or from the text after the
                ' slash. With Option Strict Off it is converted to Integer: "FEDRAT/MMPM,250" and
                ' "FEDRAT/250" both give 250, while non-numeric text throws.
                If eline.StartsWith("FEDRAT/") = True Then
                    cutPathFedratCount = cutPathFedratCount + 1
                    If eline.Contains(",") = True Then
                        TempFedratValue = eline.Split(","c)(1)
                    Else
                        TempFedratValue = eline.Split("/"c)(1)
                    End If
                    ' The first FEDRAT never starts a skip, even if it differs from the marker.
                    ' From the second one on, a different feed rate makes the inner loop read
                    ' lines without writing them.
                    If TempFedratValue <> CutFedratMarker And cutPathFedratCount >= 2 Then
                        Do
                            eline = CLSRead.ReadLine()

                            If eline.StartsWith("GOTO/") = True Then
                                IShouldFindAfterLastGotoTag = True
                                elineGOTO = eline.Split(","c)
                                If elineGOTO.Length >= 6 Then
                                    gotoline(0) = elineGOTO(3)
                                    gotoline(1) = elineGOTO(4)
                                    gotoline(2) = elineGOTO(5)
                                Else
                                    eline = eline & "," & gotoline(0) & "," & gotoline(1) & "," & gotoline(2)
                                End If
                            End If


                            If eline.StartsWith("FEDRAT/") = True Then
                                cutPathFedratCount = cutPathFedratCount + 1
                                If eline.Contains(",") = True Then
                                    TempFedratValue = eline.Split(","c)(1)
                                Else
                                    TempFedratValue = eline.Split("/"c)(1)
                                End If
                                If TempFedratValue = CutFedratMarker Then
                                    CLSWrite.WriteLine("END-OF-PATH")
                                    CLSWrite.Close()
                                    OutClsIndex = OutClsIndex + 1
                                    If OutClsIndex > TempMaxCutCount Then

                                        ReDim Preserve OutClsName(0 To OutClsIndex)

                                    End If
                                    OutClsName(OutClsIndex) = ClsDir & "\" & ClsNameOnly & OutClsIndex.ToString & ".cls"
                                    CLSWrite = New StreamWriter(OutClsName(OutClsIndex), False, Encoding.Default)

                                    CLSWrite.WriteLine(eToolPathline)
                                    CLSWrite.WriteLine(eTLDATAline)
                                    CLSWrite.WriteLine(eMSYSline)
                                    Exit Do
                                End If
                            End If
                        Loop Until eline.StartsWith("END-OF-PATH") = True
                    End If
                End If

                ' The input's END-OF-PATH line is not copied; the closing marker is written after
                ' the loop instead.
                If eline.StartsWith("END-OF-PATH") = True Then
                    Exit Do
                End If

                If TempFedratValue = CutFedratMarker Then
                    CLSWrite.WriteLine(eline)
                End If

            Loop

            ReDim Preserve OutClsName(0 To OutClsIndex)
            CLSRead.Close()
            CLSWrite.WriteLine("END-OF-PATH")
            CLSWrite.Close()

            ' Without any GOTO, the result is -1, but the files already written stay on disk.
            If IShouldFindAfterLastGotoTag = False Then OutClsIndex = -1

        End If
    End Sub

    ''' <summary>
    ''' Opens the operation through a surface-contour builder and replaces its start-of-path user
    ''' events. It adds ThisIndex + 1 "text" events holding ThisEventCommandStr(0) through
    ''' ThisEventCommandStr(ThisIndex), turns on the start-of-path post event, and commits.
    ''' ThisIndex 1, for example, adds two events from the first two strings.
    ''' </summary>
    Public Sub AppendUserEventToOperation(ByVal ThisEventCommandStr() As String, ByVal ThisIndex As Integer, ByRef ThisOperation As NXOpen.CAM.Operation)
        Dim SurfaceContourBuilder1 As NXOpen.CAM.SurfaceContourBuilder
        SurfaceContourBuilder1 = TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)

        Dim i As Integer
        Dim TempUdeSet1 As NXOpen.CAM.UdeSet = SurfaceContourBuilder1.StartUdeSet
        ' In Visual Basic the bound is the upper index, so this array has ThisIndex + 1 entries.
        Dim myude(ThisIndex) As NXOpen.CAM.Ude


        For i = 0 To ThisIndex
            myude(i) = TempUdeSet1.CreateUdeByName("text")
            Dim ParameterTemp As NXOpen.CAM.UdeParameter = myude(i).GetParameter("user_defined_text")
            ParameterTemp.ParameterActive = True

            ParameterTemp.StringText = ThisEventCommandStr(i)
        Next

        ' Clearing before appending means any earlier start-of-path events are replaced rather
        ' than added to.
        SurfaceContourBuilder1.StartUdeSet.UdeList.Clear()
        SurfaceContourBuilder1.StartUdeSet.UdeList.Append(myude)
        SurfaceContourBuilder1.StartOfPath.PostEvent = True

        SurfaceContourBuilder1.Commit()
        SurfaceContourBuilder1.Destroy()

    End Sub

    ''' <summary>
    ''' Reverses the tool path of each operation in turn through a tool-path editor builder, which
    ''' is destroyed after each use. An empty array does nothing.
    ''' </summary>
    Public Sub ReserveOperationToolPath(ByVal ThisOperation() As NXOpen.CAM.Operation)
        Dim ToolPathEditorBuilder1 As NXOpen.CAM.ToolPathEditorBuilder
        Dim i As Integer
        For i = 0 To ThisOperation.Length - 1
            ToolPathEditorBuilder1 = ThisOperation(i).CreateToolPathEditorBuilder()
            ToolPathEditorBuilder1.Reverse()
            ToolPathEditorBuilder1.Destroy()
        Next i
    End Sub

End Module
