' Sets interpolated tool axes on a surface-contour operation from drive point data, and moves CAM
' operations between machine coordinate systems. The tool-axis routine builds one tilted vector
' per point by turning a fixed XZ-plane axis about Z to that point's polar angle. In auto mode it
' first takes the tilt from a workpiece face probe. Curve-intersection helpers and a
' concentric-circle sampler write into module-level buffers and register their temporary objects
' through CollectDeleteObj for later removal. The repositioning chain walks an NC group
' recursively, finds each operation's MCS ancestor, reads its frame, then transforms the operation
' onto a target frame and re-parents it.
Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.UF
Imports NXOpen.Utilities


Partial Module Module_NX_CAM
#Region "全局变量初始化"


#End Region


    ''' <summary>
    ''' Replaces the operation's tool axis with an interpolated-vector axis. Both default
    ''' interpolation points, plus a thinned subset of the drive points, get a vector tilted from +Z
    ''' by InsertToolAxisAngle and turned about Z to the point's polar angle. In auto mode the angle
    ''' is first measured from the workpiece surface.
    ''' </summary>
    Public Sub InsertToolAxisToBoundaryDriveOPeration(ByRef VarOperation As CAM.Operation, ThisWorkPieceName As String, ThisPointToolPathStruct() As CAM_PointToolPathStruct, ThisPointToolPathIndex As Integer)

        TheSess.CAMSession.PathDisplay.HideToolPath(VarOperation)

        Dim scBuilder1 As CAM.SurfaceContourBuilder = Nothing
        scBuilder1 = theWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(VarOperation)

        Dim tavBuilder1 As CAM.ToolAxisVariable = scBuilder1.ToolAxisVariable
        tavBuilder1.ToolAxisType = CAM.ToolAxisVariable.Types.InterpolateVector

        Dim Pt1 As NXOpen.Point = Nothing
        Dim Pt2 As NXOpen.Point = Nothing
        Dim interpolateVector1 As CAM.InterpolateVector = Nothing
        interpolateVector1 = tavBuilder1.InterpolateVector

        ' ResetToDefault comes before GetPoint(0) and GetPoint(1); the two points read next are
        ' reused below as the first two axis entries.
        interpolateVector1.ResetToDefault()
        Pt1 = interpolateVector1.GetPoint(0)
        Pt2 = interpolateVector1.GetPoint(1)
        interpolateVector1.ApplyLeadTilt = False
        interpolateVector1.TurnInterpolationMethod = CAM.ToolAxisInterpolate.TurnInterpolationMethodTypes.Translational
        interpolateVector1.InterpolationMethod = CAM.ToolAxisInterpolate.InterpolationMethodTypes.Linear

        Dim TolPtIndex As Integer = 0
        Dim IndexA, IndexB, IndexC As Integer
        Dim TmpPt(2), TmpVect(2), TmpVect2(2), TmpVect3(2) As Double
        Dim Theta As Double
        Dim TmpPtObj As NXOpen.Point
        Dim tmpPtNull As New Point3d(0.0, 0.0, 0.0)
        Dim TmpAutoVect As New Vector3d(0.0, 0.0, 0.0)
        Dim DirectionAuto As NXOpen.Direction = Nothing
        Dim AutoAngle As Double

        ' An axis is set on every InsertToolAxisStepLen-th drive point. The setting's sign is
        ' dropped, and values below 1 (including 0) become 1, so the counter below fires at least
        ' once per point.
        Dim InsertToolAxisStepLen As Integer
        InsertToolAxisStepLen = CType(Math.Abs(NXCAMSetup.InsertToolAxisStepLen), Integer)
        If InsertToolAxisStepLen < 1 Then
            InsertToolAxisStepLen = 1
        End If
        Dim ArcAddCount As Long = 0


        Dim CurView As ModelingView = theWorkPart.ModelingViews.WorkView
        Dim TheMaxR As Double
        Dim TheMinR As Double
        ' Auto mode scans every drive point once. It counts them in ArcAddCount, sums their
        ' coordinates for a centroid, and tracks the smallest and largest XY distance from the Z
        ' axis.
        If NXCAMSetup.InsertToolAxis_Auto = True Then
            Dim TheAngle1, TmpDist As Double
            Dim XYPt(2) As Double
            Dim TmpBoolSucc As Boolean = False

            Dim TmpSurfNormPt(2) As Double
            IndexC = -1
            Dim TmpFaceIndex As Integer
            Dim TmpSurfNormVect() As Double
            ' Both upper bounds are inclusive, so ThisPointToolPathIndex and DrivePointIndex are
            ' last valid indices, not counts.
            For IndexA = 0 To ThisPointToolPathIndex
                For IndexB = 0 To ThisPointToolPathStruct(IndexA).DrivePointIndex
                    ArcAddCount += 1
                    TmpPt(0) = ThisPointToolPathStruct(IndexA).DrivePointValue(IndexB, 0)
                    TmpPt(1) = ThisPointToolPathStruct(IndexA).DrivePointValue(IndexB, 1)
                    TmpPt(2) = ThisPointToolPathStruct(IndexA).DrivePointValue(IndexB, 2)
                    TmpDist = Math.Sqrt(TmpPt(0) * TmpPt(0) + TmpPt(1) * TmpPt(1))
                    IndexC = IndexC + 1
                    If IndexC = 0 Then
                        XYPt(0) = TmpPt(0)
                        XYPt(1) = TmpPt(1)
                        XYPt(2) = TmpPt(2)
                        TheMaxR = TmpDist
                        TheMinR = TmpDist
                    Else
                        XYPt(0) += TmpPt(0)
                        XYPt(1) += TmpPt(1)
                        XYPt(2) += TmpPt(2)
                        If TheMaxR < TmpDist Then
                            TheMaxR = TmpDist
                        End If
                        If TheMinR > TmpDist Then
                            TheMinR = TmpDist
                        End If
                    End If
                Next
            Next
            ' TheAngle1 holds a length: the mean of the smallest and largest XY radius. For radii
            ' from 300 to 500 it is 400.
            TheAngle1 = 0.5 * (TheMinR + TheMaxR)

            ' IndexC + 1 is the number of points scanned, so these three lines give the centroid.
            XYPt(0) = XYPt(0) / (IndexC + 1)
            XYPt(1) = XYPt(1) / (IndexC + 1)
            XYPt(2) = XYPt(2) / (IndexC + 1)
            ' 在铁皮面取值，不在胎侧面取值
            XYPt(2) = 0.0

            ' With Z cleared, UnitVect leaves only the centroid's horizontal direction. TmpPt
            ' becomes a point at the mid radius in that direction, at Z = 15000, used as the probe
            ' for the face search.
            UnitVect(XYPt)
            TmpPt(0) = TheAngle1 * XYPt(0)
            TmpPt(1) = TheAngle1 * XYPt(1)
            TmpPt(2) = TheAngle1 * XYPt(2) + 15000.0


            TmpFaceIndex = -1
            ReDim TmpSurfNormVect(2)
            ' The call reports a face index, a success flag and a point in TmpSurfNormPt. A
            ' negative index or a false flag each lead to a warning and a 0 degree angle.
            GetFaceNormalPointByInputPointOnWCS(TmpPt, TmpBoolSucc, TmpSurfNormVect, TmpSurfNormPt, TmpFaceIndex, ThisWorkPieceName)
            If TmpFaceIndex >= 0 Then
                If TmpBoolSucc = False Then
                    MsgBox("自动中心角提取失败！请确认在主界面已经选择了胎侧曲面。中心角按0度处理。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "警告")
                    NXCAMSetup.InsertToolAxisAngle = 0.0

                Else
                    ' The face result is normalised and rotated about Z by minus the probe's polar
                    ' angle, the same rotation that brings the probe direction onto X. atan2(x, z)
                    ' then gives its tilt from +Z toward that radial direction, converted to
                    ' degrees.
                    AutoAngle = Math.Atan2(TmpPt(1), TmpPt(0))
                    UnitVect(TmpSurfNormPt)
                    Rot_z(TmpSurfNormPt, -AutoAngle)
                    NXCAMSetup.InsertToolAxisAngle = RadianToDegree * Math.Atan2(TmpSurfNormPt(0), TmpSurfNormPt(2))

                End If

            Else


                MsgBox("自动中心角提取失败！请确认在主界面已经选择了胎侧曲面。中心角按0度处理。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "警告")
                NXCAMSetup.InsertToolAxisAngle = 0.0
            End If

        End If


        ' TmpVect3 is the base axis in the XZ plane, tilted from +Z toward +X by
        ' InsertToolAxisAngle: 0 degrees gives (0, 0, 1), 90 gives (1, 0, 0).
        TmpVect3(0) = Math.Sin(NXCAMSetup.InsertToolAxisAngle * PiDivBy180)
        TmpVect3(1) = 0.0
        TmpVect3(2) = Math.Cos(NXCAMSetup.InsertToolAxisAngle * PiDivBy180)
        Try
            TmpVect(0) = Pt1.Coordinates.X
            TmpVect(1) = Pt1.Coordinates.Y
            TmpVect(2) = Pt1.Coordinates.Z

            ' The default point is taken to WCS so that Theta is its polar angle about the WCS Z
            ' axis. The base axis is turned by that angle, mapped back to ACS as a vector and
            ' normalised before it becomes an NX Direction.
            MapACS_to_WCS(TmpVect)
            Theta = Math.Atan2(TmpVect(1), TmpVect(0))
            TmpVect2(0) = TmpVect3(0)
            TmpVect2(1) = TmpVect3(1)
            TmpVect2(2) = TmpVect3(2)
            Rot_z(TmpVect2, Theta)

            MapVectWCS_to_ACS(TmpVect2)
            UnitVect(TmpVect2)

            TmpAutoVect.X = TmpVect2(0)
            TmpAutoVect.Y = TmpVect2(1)
            TmpAutoVect.Z = TmpVect2(2)
            ' tmpPtNull is still the origin here; the direction carries only the vector.
            DirectionAuto = theWorkPart.Directions.CreateDirection(tmpPtNull, TmpAutoVect, SmartObject.UpdateOption.WithinModeling)

            ' Modify rewrites entry 0 with the same point but the computed direction, so the
            ' default endpoints follow the same tilt rule as the inserted points.
            interpolateVector1.Modify(0, Pt1, DirectionAuto, False)

            TmpVect(0) = Pt2.Coordinates.X
            TmpVect(1) = Pt2.Coordinates.Y
            TmpVect(2) = Pt2.Coordinates.Z

            MapACS_to_WCS(TmpVect)
            Theta = Math.Atan2(TmpVect(1), TmpVect(0))
            TmpVect2(0) = TmpVect3(0)
            TmpVect2(1) = TmpVect3(1)
            TmpVect2(2) = TmpVect3(2)
            Rot_z(TmpVect2, Theta)

            MapVectWCS_to_ACS(TmpVect2)
            UnitVect(TmpVect2)

            TmpAutoVect.X = TmpVect2(0)
            TmpAutoVect.Y = TmpVect2(1)
            TmpAutoVect.Z = TmpVect2(2)
            DirectionAuto = theWorkPart.Directions.CreateDirection(tmpPtNull, TmpAutoVect, SmartObject.UpdateOption.WithinModeling)

            interpolateVector1.Modify(1, Pt2, DirectionAuto, False)
            Dim ThisExplodeAngle As Double
            ' ArcMaxExplodeAngle is floored at 1 degree, so MaxIndexNum is at most 360. When the
            ' chosen step would insert more axes than that, the step is widened. Example: 7200
            ' drive points, step 5 and explode angle 2 give MaxIndexNum 180; 7200 / 5 = 1440
            ' exceeds it, so the step becomes 40 and about 180 axes are inserted.
            ThisExplodeAngle = ArcMaxExplodeAngle
            If ThisExplodeAngle < 1.0 Then
                ThisExplodeAngle = 1.0
            End If

            Dim MaxIndexNum As Integer
            MaxIndexNum = CInt(360 / ThisExplodeAngle)
            ' ArcAddCount is filled only by the auto-mode scan. Otherwise it is 0 here and the
            ' step is kept as set.
            If CLng(ArcAddCount / InsertToolAxisStepLen) > MaxIndexNum Then
                InsertToolAxisStepLen = CInt(ArcAddCount / MaxIndexNum)
            End If
            ' Counters restart for the insertion pass, which walks the drive points in the same
            ' order as the scan.
            ArcAddCount = 0
            TolPtIndex = 0
            Dim TmpStepLen As Integer
            TmpStepLen = CInt(Math.Abs(NXCAMSetup.InsertToolAxisStepLen))

            ProgressWrapMessage = "设置刀轴 (间隔数：" & InsertToolAxisStepLen.ToString & "，建议不小于5，节省时间) ...  "
            ProgressWrapTotalIndex = 0
            For IndexA = 0 To ThisPointToolPathIndex
                For IndexB = 0 To ThisPointToolPathStruct(IndexA).DrivePointIndex
                    ProgressWrapTotalIndex += 1
                    ArcAddCount = ArcAddCount + 1
                    ' The counter fires on the InsertToolAxisStepLen-th point and then resets.
                    ' With a step of 3, points 3, 6, 9 and so on (counting from 1) get an axis.
                    If ArcAddCount >= InsertToolAxisStepLen Then
                        ArcAddCount = 0
                        TmpPt(0) = ThisPointToolPathStruct(IndexA).DrivePointValue(IndexB, 0)
                        TmpPt(1) = ThisPointToolPathStruct(IndexA).DrivePointValue(IndexB, 1)
                        TmpPt(2) = ThisPointToolPathStruct(IndexA).DrivePointValue(IndexB, 2)

                        ' TmpVect keeps the WCS copy for the polar angle. TmpPt is converted to
                        ' ACS, and the created point object is built from those ACS values.
                        TmpVect(0) = TmpPt(0)
                        TmpVect(1) = TmpPt(1)
                        TmpVect(2) = TmpPt(2)
                        MapWCS_to_ACS(TmpPt)
                        Theta = Math.Atan2(TmpVect(1), TmpVect(0))
                        TmpVect2(0) = TmpVect3(0)
                        TmpVect2(1) = TmpVect3(1)
                        TmpVect2(2) = TmpVect3(2)
                        Rot_z(TmpVect2, Theta)

                        MapVectWCS_to_ACS(TmpVect2)
                        UnitVect(TmpVect2)

                        tmpPtNull.X = TmpPt(0)
                        tmpPtNull.Y = TmpPt(1)
                        tmpPtNull.Z = TmpPt(2)
                        TmpPtObj = theWorkPart.Points.CreatePoint(tmpPtNull)

                        TmpAutoVect.X = TmpVect2(0)
                        TmpAutoVect.Y = TmpVect2(1)
                        TmpAutoVect.Z = TmpVect2(2)
                        DirectionAuto = theWorkPart.Directions.CreateDirection(tmpPtNull, TmpAutoVect, SmartObject.UpdateOption.WithinModeling)
                        ' TolPtIndex counts up from 1 in drive-point order, while entry 0 holds
                        ' the direction set from Pt1 above.
                        TolPtIndex = TolPtIndex + 1

                        interpolateVector1.Insert(TolPtIndex, TmpPtObj, CurView, DirectionAuto)
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        scBuilder1.Commit()
        scBuilder1.Destroy()

    End Sub

    ''' <summary>
    ''' Appends the object for ThisObjTag to the module-level TheDeleteObj list. The array grows by
    ''' one slot at a time, and only once TheDeleteIndex passes TheDeleteCurveCount.
    ''' </summary>
    Public Sub CollectDeleteObj(ByRef ThisObjTag As Tag)
        TheDeleteIndex = TheDeleteIndex + 1
        If TheDeleteIndex > TheDeleteCurveCount Then
            ReDim Preserve TheDeleteObj(TheDeleteIndex)
        End If
        TheDeleteObj(TheDeleteIndex) = NXObjectManager.Get(ThisObjTag)

    End Sub



    ''' <summary>
    ''' Uses UF curve intersection with HelpPointValue1 as the guide point and reads the coordinates
    ''' from the shared TheIntersectInfo. Any exception reports Succeed False.
    ''' </summary>
    Public Sub GetIntersectionOfTwoCurves_Fast(CurveTag1 As Tag, CurveTag2 As Tag,
                                       HelpPointValue1() As Double, HelpPointValue2() As Double,
                                       ByRef IntersectPt() As Double, ByRef Succeed As Boolean)
        Succeed = False
        Try
            ufSess.Curve.Intersect(CurveTag1, CurveTag2, HelpPointValue1, TheIntersectInfo)
            IntersectPt(0) = TheIntersectInfo.curve_point(0)
            IntersectPt(1) = TheIntersectInfo.curve_point(1)
            IntersectPt(2) = TheIntersectInfo.curve_point(2)
            Succeed = True
        Catch ex As Exception
            Succeed = False
        End Try
    End Sub


    ''' <summary>
    ''' Creates a helper point at HelpPointValue1 and an intersection point driven by it for both
    ''' curves, then reads the output point's coordinates. The helper and the output point are both
    ''' registered with CollectDeleteObj. A null intersection or any exception reports Succeed
    ''' False.
    ''' </summary>
    Public Sub GetIntersectionOfTwoCurves(CurveTag1 As Tag, CurveTag2 As Tag,
                                       HelpPointValue1() As Double, HelpPointValue2() As Double,
                                       ByRef IntersectPt() As Double, ByRef Succeed As Boolean)

        Dim IntersectTag As Tag = Tag.Null
        Succeed = False
        Dim PointTag As Tag
        ufSess.Curve.CreatePoint(HelpPointValue1, PointTag)

        CollectDeleteObj(PointTag)
        Try
            ufSess.Point.CreateAtIntersectionOfTwoCurves(CurveTag1, CurveTag2, PointTag, PointTag, IntersectTag)
            If IntersectTag = Tag.Null Then
                Succeed = False
                Exit Sub
            End If
            Dim IntersectPointTag As Tag
            ufSess.Point.AskPointOutput(IntersectTag, IntersectPointTag)
            CollectDeleteObj(IntersectPointTag)
            ufSess.Curve.AskPointData(IntersectPointTag, IntersectPt)

            Succeed = True
        Catch ex As Exception
            Succeed = False
        End Try

    End Sub

    ''' <summary>
    ''' Samples where base curves cross concentric full circles centred on ThisRotPt_Wcs, one circle
    ''' per ThisStepValue of radius between the two endpoints' XY distances from that centre. sPt
    ''' and ePt are in ACS. Results go to the module-level TheSingleBoundaryExact variables.
    ''' </summary>
    Public Sub GetSingleBoundaryIndexDataByBaseCurve(BaseCurveTag() As Tag, BaseIndex As Integer, ByVal sPt() As Double, ByVal ePt() As Double, ThisStepValue As Double, ByVal ThisRotPt_Wcs() As Double)

        Dim i, j As Integer
        Dim Dist1, Dist2 As Double
        Dim TmpPt0(2), TmpPt1(2) As Double

        Dim arc1 As UFCurve.Arc
        arc1 = New UFCurve.Arc

        Dim TmpTag1 As Tag
        ufSess.Csys.AskWcs(TmpTag1)
        ' The arc takes the WCS orientation matrix, so each circle lies parallel to the WCS XY
        ' plane; its centre is converted to ACS before creation.
        ufSess.Csys.AskMatrixOfObject(TmpTag1, arc1.matrix_tag)
        ReDim arc1.arc_center(2)
        arc1.start_angle = 0.0
        arc1.end_angle = PI_2


        arc1.arc_center(0) = ThisRotPt_Wcs(0)
        arc1.arc_center(1) = ThisRotPt_Wcs(1)
        arc1.arc_center(2) = ThisRotPt_Wcs(2)

        MapWCS_to_ACS(arc1.arc_center)

        TmpPt0(0) = sPt(0)
        TmpPt0(1) = sPt(1)
        TmpPt0(2) = sPt(2)

        TmpPt1(0) = ePt(0)
        TmpPt1(1) = ePt(1)
        TmpPt1(2) = ePt(2)

        ' Distances are 2D in WCS. After the swap below, TmpPt0 is the endpoint nearer the centre
        ' and Dist2 is its distance.
        MapACS_to_WCS(TmpPt0)
        MapACS_to_WCS(TmpPt1)
        Dist1 = Dist_2D_OfTwoPt(TmpPt1, ThisRotPt_Wcs)
        Dist2 = Dist_2D_OfTwoPt(TmpPt0, ThisRotPt_Wcs)

        Dim Theta As Double
        Dim TmpVect(), TmpVect2(), TmpVect3() As Double
        Dim TmpValueBool As Boolean

        If Dist2 > Dist1 Then
            Dim TmpValue As Double = Dist2
            TmpValue = Dist2
            Dist2 = Dist1
            Dist1 = TmpValue
            TmpValue = TmpPt0(0)
            TmpPt0(0) = TmpPt1(0)
            TmpPt1(0) = TmpValue
            TmpValue = TmpPt0(1)
            TmpPt0(1) = TmpPt1(1)
            TmpPt1(1) = TmpValue
            TmpValue = TmpPt0(2)
            TmpPt0(2) = TmpPt1(2)
            TmpPt1(2) = TmpValue

        End If

        ' Radii are snapped to multiples of the step with CInt rounding. Example: step 2 with
        ' distances 10.9 and 31.2 gives base index 5 and count index 16 - 5 = 11, so 12 circles
        ' with radii 10, 12, ..., 32.
        TheSingleBoundaryExactBaseIndex = CInt(Dist2 / ThisStepValue)
        TheSingleBoundaryExactIndex = CInt(Dist1 / ThisStepValue) - TheSingleBoundaryExactBaseIndex

        ReDim TheSingleBoundaryExactData(TheSingleBoundaryExactIndex)
        ' Theta is the nearer endpoint's polar angle about the centre; each hit's angle is
        ' measured relative to it.
        Theta = Math.Atan2(TmpPt0(1) - ThisRotPt_Wcs(1), TmpPt0(0) - ThisRotPt_Wcs(0))

        ReDim TmpVect(2)
        TmpVect(0) = TmpPt0(0)
        TmpVect(1) = TmpPt0(1)
        TmpVect(2) = TmpPt0(2)
        ReDim TmpVect2(2)
        ReDim TmpVect3(2)
        TmpValueBool = False
        TheSingleBoundaryExactBaseRadius = TheSingleBoundaryExactBaseIndex * ThisStepValue

        ProgressWrapTotalIndex = -1
        ProgressWrapTotalNum = TheSingleBoundaryExactIndex
        For i = 0 To TheSingleBoundaryExactIndex
            ProgressWrapTotalIndex += 1
            ' Each circle is blanked and registered for deletion, since it serves only as an
            ' intersection target.
            arc1.radius = TheSingleBoundaryExactBaseRadius + i * ThisStepValue
            ufSess.Curve.CreateArc(arc1, TheSingleBoundaryExactData(i).CircleTag)
            ufSess.Obj.SetBlankStatus(TheSingleBoundaryExactData(i).CircleTag, UFConstants.UF_OBJ_BLANKED)
            CollectDeleteObj(TheSingleBoundaryExactData(i).CircleTag)
            ' Base curves are tried in order 0..BaseIndex, using the value AskCurvePt gives at 0.5
            ' as the help point. The first curve that intersects wins and the rest are skipped; if
            ' none does, this entry's coordinates and angle are not written.
            For j = 0 To BaseIndex
                AskCurvePt(BaseCurveTag(j), 0.5, TmpVect3)
                TmpValueBool = False
                GetIntersectionOfTwoCurves(BaseCurveTag(j), TheSingleBoundaryExactData(i).CircleTag, TmpVect3, TmpVect3, TmpVect2, TmpValueBool)

                If TmpValueBool = True Then
                    TmpVect(0) = TmpVect2(0)
                    TmpVect(1) = TmpVect2(1)
                    TmpVect(2) = TmpVect2(2)
                    MapACS_to_WCS(TmpVect)
                    TheSingleBoundaryExactData(i).X_wcs = TmpVect(0)
                    TheSingleBoundaryExactData(i).Y_wcs = TmpVect(1)
                    TheSingleBoundaryExactData(i).Z_wcs = TmpVect(2)
                    ' The hit is made relative to the centre and rotated by -Theta, the same
                    ' rotation that carries the nearer endpoint's direction onto +X. The stored
                    ' angle is the negated polar angle in that frame, so a hit in the nearer
                    ' endpoint's direction gives 0.
                    TmpVect(0) = TmpVect(0) - ThisRotPt_Wcs(0)
                    TmpVect(1) = TmpVect(1) - ThisRotPt_Wcs(1)
                    TmpVect(2) = TmpVect(2) - ThisRotPt_Wcs(2)
                    Rot_z(TmpVect, -Theta)
                    TheSingleBoundaryExactData(i).BasePtAngleToNowPt = -Math.Atan2(TmpVect(1), TmpVect(0))

                    Exit For
                End If

            Next

        Next
    End Sub

    ''' <summary>
    ''' Reads an MCS group's origin and its X and Y axis directions into the caller's three-element
    ''' arrays. A Nothing group returns at once and leaves the arrays untouched; errors appear in a
    ''' message box.
    ''' </summary>
    Public Sub GetMcsMatrixData(McsNcGroup As NCGroup, ByRef OriPt() As Double, ByRef xAxisVect() As Double, ByRef yAxisVect() As Double)
        Dim scBuilder As CAM.MillOrientGeomBuilder
        Dim TmpVector1, TmpVector2 As Vector3d

        Try
            If McsNcGroup Is Nothing = True Then
                Exit Sub
            End If

            scBuilder = theWorkPart.CAMSetup.CAMGroupCollection.CreateMillOrientGeomBuilder(McsNcGroup)

            Dim TheMatrix As Matrix3x3

            TheMatrix = scBuilder.Mcs.Orientation
            OriPt(0) = scBuilder.Mcs.Origin.X
            OriPt(1) = scBuilder.Mcs.Origin.Y
            OriPt(2) = scBuilder.Mcs.Origin.Z

            scBuilder.Mcs.GetDirections(TmpVector1, TmpVector2)
            xAxisVect(0) = TmpVector1.X
            xAxisVect(1) = TmpVector1.Y
            xAxisVect(2) = TmpVector1.Z

            yAxisVect(0) = TmpVector2.X
            yAxisVect(1) = TmpVector2.Y
            yAxisVect(2) = TmpVector2.Z

            scBuilder.Destroy()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "错误警告")
        End Try

    End Sub


    ''' <summary>
    ''' Walks the geometry-view parents of ThisOperation upward and returns the first whose object
    ''' subtype is 30. The walk stops on reaching the geometry root, which is itself never tested.
    ''' ThisMcs is Nothing if nothing matches or an exception occurs.
    ''' </summary>
    Public Sub GetOperationParentMcs(ThisOperation As CAM.Operation, ByRef ThisMcs As NCGroup)

        Dim ProgNodeTag As NCGroup
        ProgNodeTag = theWorkPart.CAMSetup.GetRoot(CAM.CAMSetup.View.Geometry)

        Dim TmpObjtag As NCGroup
        ThisMcs = Nothing
        Try
            TmpObjtag = ThisOperation.GetParent(CAM.CAMSetup.View.Geometry)
            Do
                Dim ObjType, Objsubtype As Integer
                ufSess.Obj.AskTypeAndSubtype(TmpObjtag.Tag, ObjType, Objsubtype)
                If Objsubtype = 30 Then
                    ThisMcs = TmpObjtag
                    Exit Do
                End If
                TmpObjtag = TmpObjtag.GetParent()

            Loop While TmpObjtag.Tag <> ProgNodeTag.Tag

        Catch ex As Exception
            ThisMcs = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the MCS of ThisMcs with a new coordinate system built from an origin and X and Y
    ''' vectors, through an Xform with scale 1.
    ''' </summary>
    Private Sub EditMcsToNewPoistion(ByRef ThisMcs As NCGroup, IniPt() As Double, xVect() As Double, yVect() As Double)
        Dim TheCamMcsBuilder As CAM.MillOrientGeomBuilder

        TheCamMcsBuilder = theWorkPart.CAMSetup.CAMGroupCollection.CreateMillOrientGeomBuilder(ThisMcs)
        Dim newPointData As Point3d = New Point3d(IniPt(0), IniPt(1), IniPt(2))
        Dim newVectDataX As Vector3d = New Vector3d(xVect(0), xVect(1), xVect(2))

        Dim newVectDataY As Vector3d = New Vector3d(yVect(0), yVect(1), yVect(2))
        Dim theXform As Xform = Nothing
        theXform = theWorkPart.Xforms.CreateXform(newPointData, newVectDataX, newVectDataY, SmartObject.UpdateOption.WithinModeling, 1.0)
        Dim newCS As CartesianCoordinateSystem = Nothing
        newCS = theWorkPart.CoordinateSystems.CreateCoordinateSystem(theXform, SmartObject.UpdateOption.WithinModeling)
        TheCamMcsBuilder.Mcs = newCS
        TheCamMcsBuilder.Commit()

        TheCamMcsBuilder.Destroy()

    End Sub


    ''' <summary>
    ''' Moves the operations by the transform that carries the from-frame onto the to-frame, each
    ''' frame given as origin plus X and Y vectors. If ThisNewMcs is set, only ThisOperations(0) is
    ''' re-parented under it. The tool paths are then replayed and approved before the builder is
    ''' destroyed.
    ''' </summary>
    Public Sub TransFormCamOprtationByCsys(ThisOperations() As CAM.Operation, ThisIndex As Integer, ThisNewMcs As NCGroup,
                                           iniPtFrom() As Double, xVectFrom() As Double, yVectFrom() As Double,
                                           iniPtTo() As Double, xVectTo() As Double, yVectTo() As Double)
        Dim camBuilder1 As CAM.OperationTransformBuilder = theWorkPart.CAMSetup.CreateOperationTransformBuilder(ThisOperations)
        camBuilder1.TransformType = CAM.OperationTransformBuilder.Transform.TwoCoordinateSystem

        Dim newPointData As Point3d = New Point3d(iniPtFrom(0), iniPtFrom(1), iniPtFrom(2))
        Dim newVectDataX As Vector3d = New Vector3d(xVectFrom(0), xVectFrom(1), xVectFrom(2))

        Dim newVectDataY As Vector3d = New Vector3d(yVectFrom(0), yVectFrom(1), yVectFrom(2))
        Dim theXform As Xform = Nothing
        theXform = theWorkPart.Xforms.CreateXform(newPointData, newVectDataX, newVectDataY, SmartObject.UpdateOption.WithinModeling, 1.0)
        Dim newCS As CartesianCoordinateSystem = theWorkPart.CoordinateSystems.CreateCoordinateSystem(theXform, SmartObject.UpdateOption.WithinModeling)

        camBuilder1.RepositionFromCsys = newCS

        newPointData = New Point3d(iniPtTo(0), iniPtTo(1), iniPtTo(2))
        newVectDataX = New Vector3d(xVectTo(0), xVectTo(1), xVectTo(2))

        newVectDataY = New Vector3d(yVectTo(0), yVectTo(1), yVectTo(2))
        theXform = Nothing
        theXform = theWorkPart.Xforms.CreateXform(newPointData, newVectDataX, newVectDataY, SmartObject.UpdateOption.WithinModeling, 1.0)

        newCS = theWorkPart.CoordinateSystems.CreateCoordinateSystem(theXform, SmartObject.UpdateOption.WithinModeling)
        camBuilder1.RepositionToCsys = newCS
        camBuilder1.MoveCopyInstance = CAM.OperationTransformBuilder.Result.Move
        camBuilder1.Commit()
        If ThisNewMcs Is Nothing = False Then
            MoveOperationToNewMcs(ThisOperations(0), ThisNewMcs)
        End If

        theWorkPart.CAMSetup.ReplayToolPath(ThisOperations)
        theWorkPart.CAMSetup.ApproveObjects(ThisOperations)
        camBuilder1.Destroy()

    End Sub

    ''' <summary>
    ''' Re-parents one operation in the geometry view under ThisNewMcs, using MoveObjects with
    ''' Paste.After.
    ''' </summary>
    Public Sub MoveOperationToNewMcs(ThisOperation As CAM.Operation, ThisNewMcs As NCGroup)

        Dim operations1(0) As CAM.CAMObject
        operations1(0) = ThisOperation
        Dim orientGeometry1 As CAM.OrientGeometry = ThisNewMcs

        theWorkPart.CAMSetup.MoveObjects(CAM.CAMSetup.View.Geometry, operations1, orientGeometry1, CAM.CAMSetup.Paste.After)

    End Sub

    ''' <summary>
    ''' Recursively repositions every operation under an NC group. Member groups are descended into
    ''' with the same target. Each live operation is transformed from the frame of its own MCS
    ''' ancestor to the IniPtTo/xVectTo/yVectTo frame and placed under ThisNewBaseMcs.
    ''' </summary>
    Public Sub RePoistionNcGroupOperation(ThisProgNodeTag As Tag, ThisNewBaseMcs As NCGroup, IniPtTo() As Double, xVectTo() As Double, yVectTo() As Double)

        Dim TmpObjTagList() As Tag = Nothing
        Dim TmpObjListCount, IndexA As Integer
        Dim TmpBoolValue As Boolean = False
        Dim ThisOperation As CAM.Operation = Nothing
        Dim ThisOperations(0) As CAM.Operation
        Dim ThisIndex As Integer = -1
        Dim TmpObjTagList2() As Tag = Nothing
        Dim ThisMcs As NCGroup
        Dim IniPtFrom(2), xVectFrom(2), yVectFrom(2) As Double
        ThisMcs = Nothing
        Dim TmpObjSingle As Tag = 0
        ' The first pass copies every member tag. An empty group leaves ThisIndex at -1, so both
        ' loops are skipped.
        ufSess.Ncgroup.AskMemberList(ThisProgNodeTag, TmpObjListCount, TmpObjTagList2)
        ReDim TmpObjTagList(TmpObjListCount - 1)
        For IndexA = 0 To TmpObjListCount - 1

            ufSess.Ncgroup.IsGroup(TmpObjTagList2(IndexA), TmpBoolValue)
            ThisIndex = ThisIndex + 1
            TmpObjTagList(ThisIndex) = TmpObjTagList2(IndexA)

        Next
        ReDim Preserve TmpObjTagList(ThisIndex)

        For IndexA = 0 To ThisIndex
            TmpObjSingle = TmpObjTagList(IndexA)
            If ufSess.Obj.AskStatus(TmpObjSingle) = UFConstants.UF_OBJ_ALIVE Then
                TmpBoolValue = False
                ufSess.Ncgroup.IsGroup(TmpObjSingle, TmpBoolValue)
                If TmpBoolValue = True Then
                    RePoistionNcGroupOperation(TmpObjSingle, ThisNewBaseMcs, IniPtTo, xVectTo, yVectTo)
                Else
                    ThisOperation = NXObjectManager.Get(TmpObjSingle)
                    ThisOperations(0) = ThisOperation
                    ' If no MCS ancestor is found, GetMcsMatrixData returns without writing. The
                    ' source frame is then whatever the arrays held from the previous operation,
                    ' or zeros for the first.
                    GetOperationParentMcs(ThisOperation, ThisMcs)

                    GetMcsMatrixData(ThisMcs, IniPtFrom, xVectFrom, yVectFrom)

                    TransFormCamOprtationByCsys(ThisOperations, 0, ThisNewBaseMcs, IniPtFrom, xVectFrom, yVectFrom, IniPtTo, xVectTo, yVectTo)
                End If
            End If
        Next
    End Sub

End Module
