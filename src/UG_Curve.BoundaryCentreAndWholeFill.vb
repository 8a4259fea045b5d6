' Computes where a group of boundary or character curves sits around a rotation centre, then
' generates fill curves that sweep around that centre. The angle helpers sample each curve,
' measure angles about the rotation centre in the WCS plane, and reduce them to a centre angle, an
' angular range or an extent. Two of them switch the WCS to a temporary frame and restore the
' saved one afterwards. CreatWholeFillCurve measures the radial band the boundary occupies, pads
' it, and builds radial lines, concentric circles, tilted lines or rotated copies of user curves,
' returning their tags and last index. Module-level settings such as TheDistLocation,
' FillCurveUnitDistType and the final boundary list steer the result, and a failure in the
' user-curve path removes what it created through DeleteCurveWhenError.
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Partial Module UG_Curve

#Region "////////////////////////////////////////计算填充区域曲线////////////////////////////////////////"

    ''' <summary>
    ''' Two-pass centre finder. The first pass takes the centroid of the samples. The second pass
    ''' re-measures every sample in a temporary WCS whose Z axis points from the rotation centre
    ''' towards that centroid, and halves the angular and radial ranges found there. Curves 0 to
    ''' ThisIndex are used, inclusive.
    ''' </summary>
    Public Sub GetBoundaryCurvesCenterAngleByCenPt_bak(ByVal InputCurve() As NXOpen.Tag, ByVal ThisIndex As Integer, ByVal CurveDelatLen As Double, ByVal RotCenPtWcs() As Double, _
                                                   ByRef CenterAngle As Double, ByRef CenterPointWcs() As Double)
        ' Sample spacing is at least 0.5. The interval count is the rounded length ratio: a curve
        ' of length 10 with spacing 3 gives CInt(3.83) = 4 intervals, so 5 samples at parameters
        ' 0, 0.25, 0.5, 0.75 and 1.
        If CurveDelatLen < 0.5 Then CurveDelatLen = 0.5
        Dim k, m As Integer
        Dim ThisPtPos(2) As Double
        Dim TempSum As Integer
        Dim TempSumX, TempSumY, TempSumZ As Double
        Dim TempLoc As Integer
        Dim ReturnLen As Double
        Dim TempSumPos(2) As Double

        Dim MinAngle, MaxAngle As Double
        Dim ThisNewCenPosAcs(2) As Double
        Dim TheWorkWcs As NXOpen.Tag

        Dim TheCurveOrginWcs(2) As Double
        Dim TheCurveZVectWcs(2) As Double
        Dim TheCurveXAxisWcs(2) As Double

        Dim TestVect1(2) As Double

        Dim NewAngle, CenFactor, ThisDist, MaxDist, MinDist As Double

        ' Each curve contributes both of its end samples, so a point where two curves meet is
        ' counted once per curve in the average.
        For k = 0 To ThisIndex
            ufSess.Curve.AskArcLength(InputCurve(k), 0, 1, UF.ModlUnits.ModlUnitsPart, ReturnLen)
            TempLoc = CInt(0.5 + ReturnLen / CurveDelatLen)
            For m = 0 To TempLoc
                AskCurvePt(InputCurve(k), m / TempLoc, ThisPtPos)
                TempSum = TempSum + 1
                If TempSum = 1 Then
                    TempSumX = ThisPtPos(0)
                    TempSumY = ThisPtPos(1)
                    TempSumZ = ThisPtPos(2)
                Else
                    TempSumX = TempSumX + ThisPtPos(0)
                    TempSumY = TempSumY + ThisPtPos(1)
                    TempSumZ = TempSumZ + ThisPtPos(2)
                End If
            Next
        Next

        TempSumPos(0) = TempSumX / TempSum
        TempSumPos(1) = TempSumY / TempSum
        TempSumPos(2) = TempSumZ / TempSum

        ' The averaged point is moved into the WCS and then made relative to the rotation centre,
        ' so from here on it is a direction from that centre.
        MapACS_to_WCS(TempSumPos)

        TempSumPos(0) = TempSumPos(0) - RotCenPtWcs(0)
        TempSumPos(1) = TempSumPos(1) - RotCenPtWcs(1)
        TempSumPos(2) = TempSumPos(2) - RotCenPtWcs(2)

        ' The current WCS tag is saved so it can be restored after the temporary frame is no
        ' longer needed. Every MapACS_to_WCS call between the two SetWcs steps therefore measures
        ' in the temporary frame.
        ufSess.Csys.AskWcs(TheWorkWcs)

        '调整当前坐标系的Y轴向使其旋转中心到最高点
        TheCurveOrginWcs(0) = RotCenPtWcs(0)
        TheCurveOrginWcs(1) = RotCenPtWcs(1)
        TheCurveOrginWcs(2) = RotCenPtWcs(2)

        ' The temporary Z axis is the centroid offset, and the X axis comes from Vect1XtoVect2
        ' applied to world (0,0,1) and that offset.
        TheCurveZVectWcs(0) = TempSumPos(0)
        TheCurveZVectWcs(1) = TempSumPos(1)
        TheCurveZVectWcs(2) = TempSumPos(2)

        TestVect1(0) = 0
        TestVect1(1) = 0
        TestVect1(2) = 1

        Vect1XtoVect2(TestVect1, TheCurveZVectWcs, TheCurveXAxisWcs)

        ' SetWcsByTwoVect is given absolute (ACS) values, so the origin and both vectors are
        ' converted from the WCS first.
        MapWCS_to_ACS(TheCurveOrginWcs)
        MapVectWCS_to_ACS(TheCurveZVectWcs)
        MapVectWCS_to_ACS(TheCurveXAxisWcs)
        SetWcsByTwoVect(TheCurveZVectWcs, TheCurveXAxisWcs, TheCurveOrginWcs)

        ' Second pass over the same samples as the first. Each point is expressed in the temporary
        ' frame and reduced to a radius and angle in that frame's XY plane.
        For k = 0 To ThisIndex
            ufSess.Curve.AskArcLength(InputCurve(k), 0, 1, UF.ModlUnits.ModlUnitsPart, ReturnLen)
            TempLoc = CInt(0.5 + ReturnLen / CurveDelatLen)
            For m = 0 To TempLoc
                AskCurvePt(InputCurve(k), m / TempLoc, ThisPtPos)
                MapACS_to_WCS(ThisPtPos)
                ThisDist = Sqrt(ThisPtPos(0) * ThisPtPos(0) + ThisPtPos(1) * ThisPtPos(1))
                NewAngle = ATan2(ThisPtPos(1), ThisPtPos(0))

                If k = 0 And m = 0 Then
                    MinAngle = NewAngle
                    MaxAngle = NewAngle
                    MinDist = ThisDist
                    MaxDist = ThisDist
                Else

                    If MinAngle > NewAngle Then
                        MinAngle = NewAngle
                    End If
                    If MaxAngle < NewAngle Then
                        MaxAngle = NewAngle
                    End If
                    If MinDist > ThisDist Then
                        MinDist = ThisDist
                    End If
                    If MaxDist < ThisDist Then
                        MaxDist = ThisDist
                    End If
                End If
            Next
        Next


        ' Midpoints of both ranges. For example, angles -0.4 and 0.2 give a CenterAngle of -0.1,
        ' and radii 30 and 50 give 40, so the rebuilt point lies 40 out at -0.1 rad in the
        ' temporary plane.
        CenterAngle = 0.5 * (MinAngle + MaxAngle)
        CenFactor = 0.5 * (MinDist + MaxDist)
        ThisNewCenPosAcs(0) = CenFactor * Cos(CenterAngle)
        ThisNewCenPosAcs(1) = CenFactor * Sin(CenterAngle)
        ThisNewCenPosAcs(2) = 0
        ' The point is converted to ACS while the temporary WCS is active, then converted back
        ' once the saved WCS is restored. This expresses it in the original WCS.
        MapWCS_to_ACS(ThisNewCenPosAcs)

        ufSess.Csys.SetWcs(TheWorkWcs)

        MapACS_to_WCS(ThisNewCenPosAcs)

        ' The output is an offset from the rotation centre, not an absolute point. CenterAngle is
        ' recomputed from that offset in the original WCS XY plane.
        ThisNewCenPosAcs(0) = ThisNewCenPosAcs(0) - RotCenPtWcs(0)
        ThisNewCenPosAcs(1) = ThisNewCenPosAcs(1) - RotCenPtWcs(1)
        ThisNewCenPosAcs(2) = ThisNewCenPosAcs(2) - RotCenPtWcs(2)

        CenterAngle = ATan2(ThisNewCenPosAcs(1), ThisNewCenPosAcs(0))

        CenterPointWcs(0) = ThisNewCenPosAcs(0)
        CenterPointWcs(1) = ThisNewCenPosAcs(1)
        CenterPointWcs(2) = ThisNewCenPosAcs(2)

        '以上代码为求出字符串的中心点

    End Sub

    ''' <summary>
    ''' Single-pass centre finder. It measures every sample's angle about the rotation centre in the
    ''' WCS XY plane and averages the samples for a centroid. It takes the midpoint of the angle
    ''' range as CenterAngle and flips it by pi when it points away from the centroid. The WCS is
    ''' never changed.
    ''' </summary>
    Public Sub GetBoundaryCurvesCenterAngleByCenPt(ByVal InputCurve() As NXOpen.Tag, ByVal ThisIndex As Integer, ByVal CurveDelatLen As Double, ByVal RotCenPtWcs() As Double, _
                                                   ByRef CenterAngle As Double, ByRef CenterPointWcs() As Double)
        If CurveDelatLen < 0.5 Then CurveDelatLen = 0.5
        Dim k, m As Integer
        Dim ThisPtPos(2) As Double
        Dim TempSum As Integer
        Dim TempSumX, TempSumY, TempSumZ As Double
        Dim TempLoc As Integer
        Dim ReturnLen As Double
        Dim TempSumPos(2) As Double

        Dim MinAngle, MaxAngle As Double

        Dim NewAngle As Double

        Dim ThisVariableAngle As Double


        ' Z is ignored for the angle, and the angle lies in ATan2's range (-pi, pi].
        For k = 0 To ThisIndex
            ufSess.Curve.AskArcLength(InputCurve(k), 0, 1, UF.ModlUnits.ModlUnitsPart, ReturnLen)
            TempLoc = CInt(0.5 + ReturnLen / CurveDelatLen)
            For m = 0 To TempLoc
                AskCurvePt(InputCurve(k), m / TempLoc, ThisPtPos)
                MapACS_to_WCS(ThisPtPos)

                NewAngle = ATan2(ThisPtPos(1) - RotCenPtWcs(1), ThisPtPos(0) - RotCenPtWcs(0))

                TempSum = TempSum + 1
                If TempSum = 1 Then
                    TempSumX = ThisPtPos(0)
                    TempSumY = ThisPtPos(1)
                    TempSumZ = ThisPtPos(2)
                    MinAngle = NewAngle
                    MaxAngle = NewAngle

                Else
                    TempSumX = TempSumX + ThisPtPos(0)
                    TempSumY = TempSumY + ThisPtPos(1)
                    TempSumZ = TempSumZ + ThisPtPos(2)

                    If MinAngle > NewAngle Then
                        MinAngle = NewAngle
                    End If
                    If MaxAngle < NewAngle Then
                        MaxAngle = NewAngle
                    End If
                End If
            Next
        Next

        ' For a group that straddles the ±pi seam, this midpoint can point the opposite way, and
        ' the check below corrects that.
        CenterAngle = 0.5 * (MinAngle + MaxAngle)

        TempSumPos(0) = TempSumX / TempSum
        TempSumPos(1) = TempSumY / TempSum
        TempSumPos(2) = TempSumZ / TempSum

        TempSumPos(0) = TempSumPos(0) - RotCenPtWcs(0)
        TempSumPos(1) = TempSumPos(1) - RotCenPtWcs(1)
        TempSumPos(2) = TempSumPos(2) - RotCenPtWcs(2)

        ' Example: samples at 170° and -170° give a midpoint of 0, but the centroid lies at 180°.
        ' The 180° difference exceeds 90°, and because CenterAngle is not positive it becomes +pi.
        ThisVariableAngle = Abs(ATan2(TempSumPos(1), TempSumPos(0)) - CenterAngle)

        If ThisVariableAngle > PI / 2 Then
            If CenterAngle > 0 Then
                CenterAngle = CenterAngle - PI
            Else
                CenterAngle = CenterAngle + PI
            End If
        End If

        ' As in the two-pass version, the result is the centroid offset from the rotation centre.
        CenterPointWcs(0) = TempSumPos(0)
        CenterPointWcs(1) = TempSumPos(1)
        CenterPointWcs(2) = TempSumPos(2)

    End Sub

    ''' <summary>
    ''' Measures the extent of curves 0 to ThisIndex along the Y axis of a temporary WCS. That
    ''' frame's Z points horizontally from RotCenPtWcs to CenterPointWcs, and its origin is the
    ''' current WCS origin. The original WCS is restored before returning.
    ''' </summary>
    Public Sub GetCharCurveLenByCenPt(ByVal InputCurve() As NXOpen.Tag, ByVal ThisIndex As Integer, ByVal PointIndex As Integer, _
                                    ByVal RotCenPtWcs() As Double, ByVal CenterPointWcs() As Double, _
                                 ByRef CharLen As Double, ByRef ThisVectYAcs() As Double)

        Dim TheCsysWcs As NXOpen.Tag
        ufSess.Csys.AskWcs(TheCsysWcs)

        Dim TheCurveOrginWcs(2) As Double
        Dim TheCurveZVectWcs(2) As Double
        Dim TheCurveXAxisWcs(2) As Double
        Dim TestVect1(2) As Double

        ' CenterPointWcs is treated as a WCS point, because the rotation centre is subtracted from
        ' it. Only the XY direction is kept, so the frame's Z lies in the WCS plane.
        TheCurveZVectWcs(0) = CenterPointWcs(0) - RotCenPtWcs(0)
        TheCurveZVectWcs(1) = CenterPointWcs(1) - RotCenPtWcs(1)
        TheCurveZVectWcs(2) = 0
        UnitVect(TheCurveZVectWcs)
        TestVect1(0) = 0
        TestVect1(1) = 0
        TestVect1(2) = 1

        Vect1XtoVect2(TestVect1, TheCurveZVectWcs, TheCurveXAxisWcs)
        UnitVect(TheCurveXAxisWcs)
        ' The origin is the WCS origin, mapped to ACS like the vectors because SetWcsByTwoVect
        ' takes absolute values.
        TheCurveOrginWcs(0) = 0
        TheCurveOrginWcs(1) = 0
        TheCurveOrginWcs(2) = 0
        MapWCS_to_ACS(TheCurveOrginWcs)
        MapVectWCS_to_ACS(TheCurveZVectWcs)
        MapVectWCS_to_ACS(TheCurveXAxisWcs)

        ' ThisVectYAcs receives the horizontal axis in absolute coordinates, copied before the WCS
        ' is switched.
        ThisVectYAcs(0) = TheCurveXAxisWcs(0)
        ThisVectYAcs(1) = TheCurveXAxisWcs(1)
        ThisVectYAcs(2) = TheCurveXAxisWcs(2)

        SetWcsByTwoVect(TheCurveZVectWcs, TheCurveXAxisWcs, TheCurveOrginWcs)
        ' At least 2 intervals, so at least 3 samples per curve. Samples are spaced evenly in
        ' curve parameter, not in length.
        If PointIndex < 2 Then PointIndex = 2
        Dim k, m As Integer
        Dim TempPointPos(2) As Double
        Dim TempSum As Integer = 0
        Dim TempZ, MinZ, MaxZ As Double

        For k = 0 To ThisIndex
            For m = 0 To PointIndex
                AskCurvePt(InputCurve(k), m / PointIndex, TempPointPos)
                MapACS_to_WCS(TempPointPos)
                ' Only the temporary frame's Y coordinate is ranged. For example, Y values of -2,
                ' 3.5 and 1 give a CharLen of 5.5.
                TempZ = TempPointPos(1)
                TempSum = TempSum + 1
                If TempSum = 1 Then
                    MinZ = TempZ
                    MaxZ = TempZ
                Else
                    If MaxZ < TempZ Then
                        MaxZ = TempZ
                    End If
                    If MinZ > TempZ Then
                        MinZ = TempZ
                    End If
                End If
            Next
        Next
        CharLen = MaxZ - MinZ
        ' The saved WCS is restored so that later mappings elsewhere use the caller's frame again.
        ufSess.Csys.SetWcs(TheCsysWcs)

    End Sub

    ''' <summary>
    ''' Finds the angular range of curves 0 to ThisIndex about RotCenPtWcs in the WCS XY plane. Each
    ''' curve is unwrapped from its own first sample, so a single curve crossing the ±pi seam gives
    ''' a continuous range instead of a jump.
    ''' </summary>
    Public Sub GetCurvesMaxMinAngle(ByVal InputCurve() As NXOpen.Tag, ByVal ThisIndex As Integer, ByVal PointIndex As Integer, _
                                    ByVal RotCenPtWcs() As Double, _
                                 ByRef MaxAngle As Double, ByRef MinAngle As Double)

        If PointIndex < 2 Then PointIndex = 2
        Dim k, m As Integer
        Dim TempPointPos(2) As Double
        Dim TempSum As Integer = 0
        Dim TempAngle, MinAngle1 As Double
        Dim TempVect(2) As Double
        Dim DetVect As Double = 1
        Dim LastVect(2) As Double
        Dim ThisVect(2) As Double
        Dim Vect1(2) As Double


        ' For each curve, the m = 0 sample gives a base angle from Atan2, and LastVect stays fixed
        ' at that first sample for the rest of the curve.
        For k = 0 To ThisIndex
            For m = 0 To PointIndex
                AskCurvePt(InputCurve(k), m / PointIndex, TempPointPos)
                MapACS_to_WCS(TempPointPos)
                If m = 0 Then
                    LastVect(0) = TempPointPos(0) - RotCenPtWcs(0)
                    LastVect(1) = TempPointPos(1) - RotCenPtWcs(1)
                    LastVect(2) = 0
                    TempAngle = Math.Atan2(LastVect(1), LastVect(0))
                    MinAngle1 = TempAngle
                Else
                    Vect1(0) = TempPointPos(0) - RotCenPtWcs(0)
                    Vect1(1) = TempPointPos(1) - RotCenPtWcs(1)
                    Vect1(2) = 0
                    ' A later sample's angle is the base plus the signed angle from the
                    ' first-sample vector. Example: a start at 170° and a later point at -170°
                    ' give a positive Z component and a 20° gap, so 190° is recorded instead of
                    ' -170°.
                    Vect1XtoVect2(LastVect, Vect1, TempVect)
                    ' The sign comes from the Z component of Vect1XtoVect2. A zero Z (collinear
                    ' vectors) is treated as negative.
                    If TempVect(2) > 0 Then
                        DetVect = 1
                    Else
                        DetVect = -1
                    End If
                    MinAngle1 = DetVect * VectAngle(LastVect, Vect1) + TempAngle
                End If
                ' TempSum counts across all curves, so only the very first sample seeds MaxAngle
                ' and MinAngle. MinAngle1 holds the current sample's angle, not a minimum.
                TempSum = TempSum + 1
                If TempSum = 1 Then
                    MaxAngle = MinAngle1
                    MinAngle = MinAngle1
                Else
                    If MaxAngle < MinAngle1 Then
                        MaxAngle = MinAngle1
                    End If
                    If MinAngle > MinAngle1 Then
                        MinAngle = MinAngle1
                    End If
                End If
            Next
        Next

    End Sub


    ''' <summary>
    ''' Measures the radial band of the boundary curves around RotCenPt, picks a reference radius,
    ''' pads the band by 10, and builds fill curves for CharFillLineType 0 to 3. CurveTag receives
    ''' the tags and CurveNum the last valid index, or -1 when nothing was made. StartAngle,
    ''' EndAngle and ThisStart_EndAngle are in radians.
    ''' </summary>
    Public Sub CreatWholeFillCurve(ByVal InputBoundaryTag() As NXOpen.Tag, ByVal InputBoundaryIndex As Integer, _
                                   ByVal UserCurve() As NXOpen.NXObject, ByVal UserCurveIndex As Integer, _
                                   ByVal CharFillLineType As Integer, _
                                   ByVal CharFillLineAngle As Double, ByVal CharFillLineDist As Double, _
                                   ByVal CharFillLineStartDelat As Double, ByVal CharFillLineStartAngleDelat As Double, _
                                   ByRef CurveTag() As NXOpen.Tag, ByRef CurveNum As Integer, _
                                   ByVal RotCenPt() As Double, ByVal StartAngle As Double, ByVal EndAngle As Double, _
                                   ByVal ThisStart_EndAngle As Double, ByVal CharFill_UnitAngle As Double, ByVal UserFillCurveNoTrans As Boolean)
        'RotCenPt()中为文字旋转中心或者阵列中心
        'StartAngle和EndAngle为文字的起始角度和终止角度

        Dim k, m, n As Integer

        Dim CurveAngle As Double

        Dim TempPointPos(2) As Double
        Dim TempPoitnTag As NXOpen.Tag = Nothing
        Dim MaxDist, MinDist, ThisDist As Double

        Dim TempNumber As Integer = 0
        Dim TempCurveDirectDrivenPointPos(2) As Double
        Dim LineEnameType As Integer = 0
        Dim TempPerpendicularToCurvePoint(2) As Double
        Dim CurveParameter(2) As Double
        Dim PointParameter(2) As Double


        Dim BoundaryPointPos1(2) As Double
        Dim BoundaryPointPos2(2) As Double
        Dim BoundaryPointPos3(2) As Double
        Dim BoundaryPointPos4(2) As Double
        Dim BoundaryPointPos5(2) As Double

        Dim LineParamT(2) As Double

        ' The probe point sits at the rotation centre's XY, at the height of the first boundary
        ' curve's midpoint, so distances are taken in that curve's plane.
        AskCurvePt(InputBoundaryTag(0), 0.5, BoundaryPointPos1)
        MapACS_to_WCS(BoundaryPointPos1)
        TempPointPos(0) = RotCenPt(0)
        TempPointPos(1) = RotCenPt(1)
        TempPointPos(2) = BoundaryPointPos1(2)
        MapWCS_to_ACS(TempPointPos)
        ' The point exists only so AskMinimumDist can measure against it, and it is deleted once
        ' the band is known.
        ufSess.Curve.CreatePoint(TempPointPos, TempPoitnTag)

        MaxDist = 0
        MinDist = 0
        ThisDist = 0

        ' Per boundary curve, the exact minimum distance is combined with the distances to five
        ' samples at parameters 0, 0.25, 0.5, 0.75 and 1. The maximum is therefore only as good as
        ' those samples.
        For k = 0 To InputBoundaryIndex
            '直接求点到线段的距离
            ufSess.Modl.AskMinimumDist(TempPoitnTag, InputBoundaryTag(k), TempNumber, TempCurveDirectDrivenPointPos, LineEnameType, TempPerpendicularToCurvePoint, ThisDist, CurveParameter, PointParameter)
            ' The first curve seeds both bounds with its minimum distance, and the samples then
            ' widen the bounds.
            If k = 0 Then
                MaxDist = ThisDist
                MinDist = ThisDist
            End If
            If MaxDist < ThisDist Then
                MaxDist = ThisDist
            End If
            If MinDist > ThisDist Then
                MinDist = ThisDist
            End If
            AskCurvePt(InputBoundaryTag(k), 0, BoundaryPointPos1)
            ' The sampled positions are compared directly with the ACS copy of the probe point.
            ThisDist = DistOfTwoPt(TempPointPos, BoundaryPointPos1)
            If MaxDist < ThisDist Then
                MaxDist = ThisDist
            End If
            If MinDist > ThisDist Then
                MinDist = ThisDist
            End If

            AskCurvePt(InputBoundaryTag(k), 0.25, BoundaryPointPos1)
            ThisDist = DistOfTwoPt(TempPointPos, BoundaryPointPos1)
            If MaxDist < ThisDist Then
                MaxDist = ThisDist
            End If
            If MinDist > ThisDist Then
                MinDist = ThisDist
            End If

            AskCurvePt(InputBoundaryTag(k), 0.5, BoundaryPointPos1)
            ThisDist = DistOfTwoPt(TempPointPos, BoundaryPointPos1)
            If MaxDist < ThisDist Then
                MaxDist = ThisDist
            End If
            If MinDist > ThisDist Then
                MinDist = ThisDist
            End If

            AskCurvePt(InputBoundaryTag(k), 0.75, BoundaryPointPos1)
            ThisDist = DistOfTwoPt(TempPointPos, BoundaryPointPos1)
            If MaxDist < ThisDist Then
                MaxDist = ThisDist
            End If
            If MinDist > ThisDist Then
                MinDist = ThisDist
            End If

            AskCurvePt(InputBoundaryTag(k), 1, BoundaryPointPos1)
            ThisDist = DistOfTwoPt(TempPointPos, BoundaryPointPos1)
            If MaxDist < ThisDist Then
                MaxDist = ThisDist
            End If
            If MinDist > ThisDist Then
                MinDist = ThisDist
            End If
        Next

        ' The band is kept at least 2 wide, so the padded band and the line counts below never
        ' collapse.
        If MaxDist <= MinDist + 2 Then
            MaxDist = MinDist + 2
        End If

        Dim ThisCenPtDist As Double
        ' TheDistLocation, a module-level setting, picks the radius used to turn angles into arc
        ' length for line counts, and the pivot radius in case 2.
        Select Case TheDistLocation
            Case 1
                '最近距离值
                ThisCenPtDist = MinDist
            Case 2
                '最大距离值
                ThisCenPtDist = MaxDist
            Case 3
                ThisCenPtDist = GetValueFromExpression(TheDistSpecifyRadStr, 235)
            Case Else
                '平均距离值
                ThisCenPtDist = 0.5 * (MaxDist + MinDist)
        End Select

        ' Padding is applied only after the reference radius is chosen. Generated lines and
        ' circles therefore reach 10 beyond the measured band on both sides, while ThisCenPtDist
        ' stays unpadded.
        MinDist = MinDist - 10
        MaxDist = MaxDist + 10


        ' The probe point is no longer needed once the band is measured.
        ufSess.Obj.DeleteObject(TempPoitnTag)

        ' -1 marks "nothing created"; it stays -1 for unknown fill types.
        CurveNum = -1
        Select Case CharFillLineType
            Case 0
                '直线填充()
                Dim TempLineCurveTag As NXOpen.Tag = Nothing
                Dim MinPointPos(2) As Double
                Dim MaxPointPos(2) As Double
                ' The degree input is turned into radians, shifted by -90° and folded into [-pi/2,
                ' pi/2]. For example, 30° becomes -60° and 270° becomes 0.
                CharFillLineAngle = CharFillLineAngle * PiDivBy180
                CharFillLineAngle = CharFillLineAngle - PI / 2
                While CharFillLineAngle < -PI / 2
                    CharFillLineAngle = CharFillLineAngle + PI
                End While
                While CharFillLineAngle > PI / 2
                    CharFillLineAngle = CharFillLineAngle - PI
                End While

                ' The template line starts on the WCS X direction from the rotation centre, at the
                ' padded inner radius.
                MinPointPos(0) = RotCenPt(0) + MinDist
                MinPointPos(1) = RotCenPt(1)
                MinPointPos(2) = RotCenPt(2)

                Dim TempX, TempY As Double
                Dim Ta, Tb, Tc, LinearTerm, ConstTerm As Double
                TempX = Cos(CharFillLineAngle)
                TempY = Sin(CharFillLineAngle)
                Tb = MinPointPos(0) - RotCenPt(0)
                Tc = MinPointPos(1) - RotCenPt(1)

                ' Solves |MinPointPos - RotCenPt + t·(TempX, TempY)| = MaxDist for the positive t,
                ' so each line runs from radius MinDist out to radius MaxDist. Example: MinDist
                ' 20, MaxDist 50 and angle 0 give LinearTerm 40 and ConstTerm -2100, so t = (100 - 40)
                ' / 2 = 30 and the end lies 50 out. The constant term is negative while |MinDist|
                ' < MaxDist, which the widening above ensures for non-negative distances, so the
                ' root is real.
                Ta = TempX * TempX + TempY * TempY
                LinearTerm = 2 * (TempX * Tb + TempY * Tc)
                ConstTerm = Tb * Tb + Tc * Tc - MaxDist * MaxDist

                ' Both entries get the same root. The end point is that distance along the line
                ' direction from MinPointPos.
                LineParamT(0) = (Sqrt(LinearTerm * LinearTerm - 4 * Ta * ConstTerm) - LinearTerm) * 0.5 / Ta
                LineParamT(1) = (Sqrt(LinearTerm * LinearTerm - 4 * Ta * ConstTerm) - LinearTerm) * 0.5 / Ta

                MaxPointPos(0) = LineParamT(0) * TempX + MinPointPos(0)
                MaxPointPos(1) = LineParamT(1) * TempY + MinPointPos(1)
                MaxPointPos(2) = RotCenPt(2)

                ' Line count is arc length at the reference radius divided by spacing, rounded on
                ' assignment. For example, a span of pi/2 at radius 40 with spacing 2 gives 31.4,
                ' so 31 lines.
                Dim CurveTempNum As Integer = (EndAngle - StartAngle) * ThisCenPtDist / CharFillLineDist
                ' In unit-angle mode, the count is the rounded degree span over the unit angle,
                ' plus one, and EndAngle is stretched to a whole number of units. For example, 90°
                ' with 4° units gives CInt(22.5) = 22, plus 1 makes 23, and the span becomes 92°,
                ' so each step is exactly 4°.
                If FillCurveUnitDistType = 1 Then
                    CurveTempNum = CInt(RadianToDegree * (EndAngle - StartAngle) / CharFill_UnitAngle) + 1
                    EndAngle = StartAngle + CurveTempNum * CharFill_UnitAngle * PiDivBy180
                End If

                ' At least two lines.
                If CurveTempNum < 2 Then
                    CurveTempNum = 2
                End If

                ' Lines sit at StartAngle + k·step for k = 0 to count-1, so the last one falls one
                ' step before EndAngle. The count is then turned into a last index.
                CurveAngle = (EndAngle - StartAngle) / CurveTempNum
                CurveTempNum = CurveTempNum - 1

                ReDim CurveTag(CurveTempNum)

                Dim LineCurvePointPos1(2), LineCurvePointPos2(2) As Double

                ' In this case the start offset is read as degrees and added as an angular shift
                ' to every line.
                CharFillLineStartDelat = CharFillLineStartDelat * PiDivBy180
                For k = 0 To CurveTempNum

                    ' The template is moved to the rotation centre, rotated by Rot_z and moved
                    ' back, so every line is a rotated copy of the same segment.
                    LineCurvePointPos1(0) = MinPointPos(0) - RotCenPt(0)
                    LineCurvePointPos1(1) = MinPointPos(1) - RotCenPt(1)
                    LineCurvePointPos1(2) = MinPointPos(2) - RotCenPt(2)
                    LineCurvePointPos2(0) = MaxPointPos(0) - RotCenPt(0)
                    LineCurvePointPos2(1) = MaxPointPos(1) - RotCenPt(1)
                    LineCurvePointPos2(2) = MaxPointPos(2) - RotCenPt(2)

                    Rot_z(LineCurvePointPos1, k * CurveAngle + CharFillLineStartDelat + StartAngle)
                    Rot_z(LineCurvePointPos2, k * CurveAngle + CharFillLineStartDelat + StartAngle)

                    LineCurvePointPos1(0) = LineCurvePointPos1(0) + RotCenPt(0)
                    LineCurvePointPos1(1) = LineCurvePointPos1(1) + RotCenPt(1)
                    LineCurvePointPos1(2) = LineCurvePointPos1(2) + RotCenPt(2)
                    LineCurvePointPos2(0) = LineCurvePointPos2(0) + RotCenPt(0)
                    LineCurvePointPos2(1) = LineCurvePointPos2(1) + RotCenPt(1)
                    LineCurvePointPos2(2) = LineCurvePointPos2(2) + RotCenPt(2)

                    TempLineCurveTag = NXOpen.Tag.Null
                    CreateLine_ug_Curve(LineCurvePointPos1, LineCurvePointPos2, TempLineCurveTag)

                    CurveTag(k) = TempLineCurveTag

                Next
                ' CurveNum holds the last index, not the count.
                CurveNum = CurveTempNum

            Case 1
                '圆环填充()
                Dim TempCurveNum As Integer = (MaxDist - MinDist) / CharFillLineDist
                If TempCurveNum < 2 Then
                    TempCurveNum = 2
                End If
                TempCurveNum = TempCurveNum - 1

                CurveNum = TempCurveNum

                ReDim CurveTag(CurveNum)

                For k = 0 To TempCurveNum
                    ' The radius is MinDist + CharFillLineStartDelat + (k+1)·spacing, so in the
                    ' example the rings run from 15 to 70. Here the start offset is used as a
                    ' length, with no degree conversion.
                    CreateFullCircle(RotCenPt, MinDist + CharFillLineStartDelat + (k + 1) * CharFillLineDist, CurveTag(k))
                    ' Each ring is hidden as soon as it is created.
                    ufSess.Obj.SetBlankStatus(CurveTag(k), UFConstants.UF_OBJ_BLANKED)
                Next


            Case 2
                '折线填充(根据字符串的首末尾中心点来定)
                CharFillLineAngle = CharFillLineAngle * PiDivBy180
                Dim TempAngle As Double
                If CharFillLineAngle > PiDivBy180 * 85 Then
                    TempAngle = PiDivBy180 * 85
                Else
                    TempAngle = CharFillLineAngle
                End If


                Dim TempLineCurveTag As NXOpen.Tag = Nothing
                Dim MinPointPos(2) As Double
                Dim MaxPointPos(2) As Double

                Dim TempCenPt(2) As Double
                Dim LineLen, MaxH, MaxL As Double
                ' The extension allows for the length lost when the line is tilted. For example, a
                ' band of 60 at 30° gives MaxH 34.64 and MaxL 9.28, so each end reaches about 13.9
                ' further.
                LineLen = MaxDist - MinDist
                MaxH = LineLen * Tan(TempAngle)
                MaxL = Sqrt(LineLen * LineLen + MaxH * MaxH) - LineLen
                MinPointPos(0) = MinDist + RotCenPt(0) - 1.5 * MaxL
                MinPointPos(1) = RotCenPt(1)
                MinPointPos(2) = RotCenPt(2)

                MaxPointPos(0) = MaxDist + RotCenPt(0) + 1.5 * MaxL
                MaxPointPos(1) = RotCenPt(1)
                MaxPointPos(2) = RotCenPt(2)

                ' The pivot is the chosen reference radius on the WCS X direction, so the tilted
                ' line crosses that radius.
                TempCenPt(0) = RotCenPt(0) + ThisCenPtDist
                TempCenPt(1) = RotCenPt(1)
                TempCenPt(2) = RotCenPt(2)

                MinPointPos(0) = MinPointPos(0) - TempCenPt(0)
                MinPointPos(1) = MinPointPos(1) - TempCenPt(1)
                MinPointPos(2) = MinPointPos(2) - TempCenPt(2)

                ' Both ends are rotated about the pivot by the negative fill angle, which tilts
                ' the template away from the radial direction.
                Rot_z(MinPointPos, -CharFillLineAngle)

                MinPointPos(0) = MinPointPos(0) + TempCenPt(0)
                MinPointPos(1) = MinPointPos(1) + TempCenPt(1)
                MinPointPos(2) = MinPointPos(2) + TempCenPt(2)


                MaxPointPos(0) = MaxPointPos(0) - TempCenPt(0)
                MaxPointPos(1) = MaxPointPos(1) - TempCenPt(1)
                MaxPointPos(2) = MaxPointPos(2) - TempCenPt(2)

                Rot_z(MaxPointPos, -CharFillLineAngle)

                MaxPointPos(0) = MaxPointPos(0) + TempCenPt(0)
                MaxPointPos(1) = MaxPointPos(1) + TempCenPt(1)
                MaxPointPos(2) = MaxPointPos(2) + TempCenPt(2)

                ' Same counting as the straight-line case, including unit-angle mode, but with a
                ' floor of one line instead of two.
                Dim CurveTempNum As Integer = (EndAngle - StartAngle) * ThisCenPtDist / CharFillLineDist
                If FillCurveUnitDistType = 1 Then
                    CurveTempNum = CInt(RadianToDegree * (EndAngle - StartAngle) / CharFill_UnitAngle) + 1
                    EndAngle = StartAngle + CurveTempNum * CharFill_UnitAngle * PiDivBy180
                End If


                If CurveTempNum < 1 Then
                    CurveTempNum = 1
                End If

                CurveAngle = (EndAngle - StartAngle) / CurveTempNum
                CurveTempNum = CurveTempNum - 1

                ReDim CurveTag(CurveTempNum)

                Dim LineCurvePointPos1(2), LineCurvePointPos2(2) As Double


                For k = 0 To CurveTempNum


                    LineCurvePointPos1(0) = MinPointPos(0) - RotCenPt(0)
                    LineCurvePointPos1(1) = MinPointPos(1) - RotCenPt(1)
                    LineCurvePointPos1(2) = MinPointPos(2) - RotCenPt(2)
                    LineCurvePointPos2(0) = MaxPointPos(0) - RotCenPt(0)
                    LineCurvePointPos2(1) = MaxPointPos(1) - RotCenPt(1)
                    LineCurvePointPos2(2) = MaxPointPos(2) - RotCenPt(2)


                    ' This case shifts the start by CharFillLineStartAngleDelat (degrees) instead
                    ' of CharFillLineStartDelat.
                    Rot_z(LineCurvePointPos1, k * CurveAngle + CharFillLineStartAngleDelat * PiDivBy180 + StartAngle)
                    Rot_z(LineCurvePointPos2, k * CurveAngle + CharFillLineStartAngleDelat * PiDivBy180 + StartAngle)


                    LineCurvePointPos1(0) = LineCurvePointPos1(0) + RotCenPt(0)
                    LineCurvePointPos1(1) = LineCurvePointPos1(1) + RotCenPt(1)
                    LineCurvePointPos1(2) = LineCurvePointPos1(2) + RotCenPt(2)
                    LineCurvePointPos2(0) = LineCurvePointPos2(0) + RotCenPt(0)
                    LineCurvePointPos2(1) = LineCurvePointPos2(1) + RotCenPt(1)
                    LineCurvePointPos2(2) = LineCurvePointPos2(2) + RotCenPt(2)

                    TempLineCurveTag = NXOpen.Tag.Null
                    CreateLine_ug_Curve(LineCurvePointPos1, LineCurvePointPos2, TempLineCurveTag)
                    CurveTag(k) = TempLineCurveTag
                Next
                CurveNum = CurveTempNum

            Case 3
                '自定义曲线填充(直接选取或者输入曲线前面计算的点或者最大距离或者最小距离)
                '自动求出阵列中心为曲线的中心
                Dim BoundaryPointPos(2) As Double

                Dim TheCurveOrginWcs(2) As Double
                Dim TheCurveZVectWcs(2) As Double
                Dim TheCurveXAxisWcs(2) As Double

                Dim UserCurveTag(UserCurveIndex) As NXOpen.Tag
                Dim ThisCurveTag(UserCurveIndex) As NXOpen.Tag
                Dim NewThisCurveTag(UserCurveIndex) As NXOpen.Tag

                ' Without user curves, the case warns ("no custom curve selected") and returns -1
                ' with no geometry made.
                If UserCurve Is Nothing Or UserCurveIndex < 0 Then
                    MsgBox("还没有选择自定义曲线！")
                    CurveNum = -1
                    Exit Sub
                End If

                ' The angular range comes from the module-level final boundary list, not from
                ' InputBoundaryTag.
                Dim TheFinallyFillBoundaryCurveTag1(TheFinallyFillBoundaryCurveIndex) As NXOpen.Tag
                Dim CenterAngle, MaxAngle, MinAngle As Double

                For k = 0 To TheFinallyFillBoundaryCurveIndex
                    TheFinallyFillBoundaryCurveTag1(k) = TheFinallyFillBoundaryCurveTag(k)
                Next

                Module_CreatCurve.GetCurvesMaxMinFillAngle(TheFinallyFillBoundaryCurveTag1, TheFinallyFillBoundaryCurveIndex, RotCenPt, CenterAngle, MaxAngle, MinAngle, MaxDist, MinDist)

                For k = 0 To UserCurveIndex
                    UserCurveTag(k) = UserCurve(k).Tag
                Next

                ''求出自定义曲线阵列中心的角度
                Dim OnlyUseCurveCenterAngle As Double
                ' The user curves' own centre angle about RotCenPt, sampled every 3 units, is the
                ' reference that gets rotated onto the boundary.
                GetCurvesCenterAngleByCenPt(UserCurveTag, UserCurveIndex, 3, RotCenPt, OnlyUseCurveCenterAngle, TheCurveXAxisWcs)

                '求出理论上使用曲线进行的第一组阵列需要旋转的角度
                Dim HarfUseFillAngle As Double
                ' This is the rotation that moves the user curves' centre onto the boundary's
                ' MaxAngle.
                HarfUseFillAngle = MaxAngle - OnlyUseCurveCenterAngle


                TheCurveOrginWcs(0) = RotCenPt(0)
                TheCurveOrginWcs(1) = RotCenPt(1)
                TheCurveOrginWcs(2) = RotCenPt(2)
                TheCurveZVectWcs(0) = 0
                TheCurveZVectWcs(1) = 0
                TheCurveZVectWcs(2) = 1
                ' Mapping the centre and a point 100 above it to ACS and subtracting gives the WCS
                ' Z direction in absolute coordinates, which is the rotation axis. The (0,0,1)
                ' written just before is overwritten.
                TheCurveZVectWcs(0) = RotCenPt(0)
                TheCurveZVectWcs(1) = RotCenPt(1)
                TheCurveZVectWcs(2) = RotCenPt(2) + 100

                MapWCS_to_ACS(TheCurveOrginWcs)
                MapWCS_to_ACS(TheCurveZVectWcs)

                TheCurveZVectWcs(0) = TheCurveZVectWcs(0) - TheCurveOrginWcs(0)
                TheCurveZVectWcs(1) = TheCurveZVectWcs(1) - TheCurveOrginWcs(1)
                TheCurveZVectWcs(2) = TheCurveZVectWcs(2) - TheCurveOrginWcs(2)
                UnitVect(TheCurveZVectWcs)

                Dim TheUseFillNum1 As Integer
                ' Copy count follows the same rules as the line cases, over ThisStart_EndAngle,
                ' with a floor of one.
                TheUseFillNum1 = ThisStart_EndAngle * ThisCenPtDist / CharFillLineDist
                If FillCurveUnitDistType = 1 Then
                    TheUseFillNum1 = CInt(RadianToDegree * ThisStart_EndAngle / CharFill_UnitAngle) + 1
                    ThisStart_EndAngle = TheUseFillNum1 * CharFill_UnitAngle * PiDivBy180
                End If

                If TheUseFillNum1 < 1 Then
                    TheUseFillNum1 = 1
                End If

                ' Unlike the other cases, the step here is in degrees, because the rotation
                ' helpers take degrees.
                CurveAngle = RadianToDegree * ThisStart_EndAngle / TheUseFillNum1
                TheUseFillNum1 = TheUseFillNum1 - 1

                ' This is a provisional size, replaced once the real number of copies is known.
                ReDim CurveTag((TheUseFillNum1 + 1) * (UserCurveIndex + 1) + 6)
                Dim CurveTagIndex As Integer = -1

                Try
                    ' When no transform is requested, the user's own curves are fed straight to
                    ' the pattern step.
                    If UserFillCurveNoTrans Then
                        '不用对填充曲线进行变换
                        For k = 0 To UserCurveIndex
                            NewThisCurveTag(k) = UserCurveTag(k)
                        Next
                    Else
                        ' The first placement moves the user curves' centre to MaxAngle minus half
                        ' the span, plus the start offset in degrees. For example, a MaxAngle of
                        ' 1.2, a curve centre of 0.2 and a span of 0.8 give a rotation of 0.6 rad,
                        ' about 34.4°.
                        RotObjByVect(TheCurveOrginWcs, TheCurveZVectWcs, RadianToDegree * (HarfUseFillAngle - 0.5 * (ThisStart_EndAngle)) + CharFillLineStartAngleDelat, UserCurveTag, 2, NewThisCurveTag)

                    End If


                    ' This produces TheUseFillNum1 + 1 rotated instances one CurveAngle apart.
                    ' ThisCurveTag and CurveTagIndex receive all resulting tags.
                    RotObjByVect_NXOpen(TheCurveOrginWcs, TheCurveZVectWcs, CurveAngle, NewThisCurveTag, 2, TheUseFillNum1 + 1, ThisCurveTag, CurveTagIndex)
                    ReDim CurveTag(CurveTagIndex)

                    For k = 0 To CurveTagIndex
                        CurveTag(k) = ThisCurveTag(k)
                        ' Every resulting fill curve is put on FillCurveLayer.
                        ufSess.Obj.SetLayer(CurveTag(k), FillCurveLayer)
                    Next

                    '删除之前创建的辅助曲线
                    For k = 0 To UserCurveIndex
                        ' The intermediate rotated copies are removed only when they are copies.
                        ' In no-transform mode they are the user's original curves and must
                        ' survive.
                        If UserFillCurveNoTrans = False Then
                            ufSess.Obj.DeleteObject(NewThisCurveTag(k))
                        End If
                    Next

                Catch ex As Exception
                    ' On failure, the error is shown, everything created so far is deleted, and -1
                    ' is reported.
                    MsgBox(ex.ToString)
                    DeleteCurveWhenError(ThisCurveTag, CurveTagIndex)
                    If UserFillCurveNoTrans = False Then
                        DeleteCurveWhenError(NewThisCurveTag, UserCurveIndex)
                    End If
                    CurveTagIndex = -1
                    CurveNum = -1

                End Try

                ' After an error this is -1, and ReDim Preserve to -1 leaves CurveTag empty.
                CurveNum = CurveTagIndex

                ReDim Preserve CurveTag(CurveNum)

            Case Else
                CurveNum = -1

        End Select


    End Sub


    ''' <summary>
    ''' Creates a full circle of radius arcRadius around cPt in the WCS XY plane, at cPt's height.
    ''' The three points are converted to absolute coordinates before the curve call, and the circle
    ''' gets ObjColor.
    ''' </summary>
    Public Sub CreateFullCircle(ByVal cPt() As Double, ByVal arcRadius As Double, ByRef ArcTag As NXOpen.Tag)

        Dim Pt1 As Double() = New Double(2) {}
        Dim Pt2 As Double() = New Double(2) {}
        Dim Pt3 As Double() = New Double(2) {}
        Dim iType As Integer = 1
        Dim theta1 As Double = 0
        Dim theta2 As Double = 0
        Dim theta3 As Double = 0

        Dim PointPos(2), ReturnPointPos(2) As Double

        ' iType is switched to 2 before CreateArcThru3pts so a closed circle is requested. The
        ' three points sit at angles -PI_2/3, 0 and PI_2/3 about the centre.
        iType = 2
        theta1 = PI_2 / 3 * -1
        theta2 = 0
        theta3 = PI_2 / 3


        ' A zero radius puts all three points on cPt, which cannot define a circle.
        Pt1(0) = cPt(0) + arcRadius * Math.Cos(theta1)
        Pt1(1) = cPt(1) + arcRadius * Math.Sin(theta1)
        Pt1(2) = cPt(2)
        Pt2(0) = cPt(0) + arcRadius * Math.Cos(theta2)
        Pt2(1) = cPt(1) + arcRadius * Math.Sin(theta2)
        Pt2(2) = cPt(2)
        Pt3(0) = cPt(0) + arcRadius * Math.Cos(theta3)
        Pt3(1) = cPt(1) + arcRadius * Math.Sin(theta3)
        Pt3(2) = cPt(2)


        PointPos(0) = Pt1(0)
        PointPos(1) = Pt1(1)
        PointPos(2) = Pt1(2)

        ' The points are built in the WCS but the curve call takes absolute positions, so each one
        ' is mapped from WCS to ACS.
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, PointPos, The_Acs_Csys_Const, ReturnPointPos)

        Pt1(0) = ReturnPointPos(0)
        Pt1(1) = ReturnPointPos(1)
        Pt1(2) = ReturnPointPos(2)


        PointPos(0) = Pt2(0)
        PointPos(1) = Pt2(1)
        PointPos(2) = Pt2(2)

        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, PointPos, The_Acs_Csys_Const, ReturnPointPos)

        Pt2(0) = ReturnPointPos(0)
        Pt2(1) = ReturnPointPos(1)
        Pt2(2) = ReturnPointPos(2)

        PointPos(0) = Pt3(0)
        PointPos(1) = Pt3(1)
        PointPos(2) = Pt3(2)

        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, PointPos, The_Acs_Csys_Const, ReturnPointPos)

        Pt3(0) = ReturnPointPos(0)
        Pt3(1) = ReturnPointPos(1)
        Pt3(2) = ReturnPointPos(2)

        ' The new circle's display attributes are set with ObjColor through the shared helper.
        ufSess.Curve.CreateArcThru3pts(iType, Pt1, Pt2, Pt3, ArcTag)
        SetCurveLayerFontColorAttrib(ArcTag, ObjColor)

    End Sub

    ''' <summary>
    ''' Deletes the objects behind tags 0 to ThisIndex under a visible "Delete" undo mark. An index
    ''' of -1 gives an empty list.
    ''' </summary>
    Private Sub DeleteCurveWhenError(ByRef ThisCurveTag() As NXOpen.Tag, ByVal ThisIndex As Integer)
        Try
            Dim k As Integer
            Dim markId2 As NXOpen.Session.UndoMarkId
            Dim ThisCurve(ThisIndex) As NXOpen.NXObject
            For k = 0 To ThisIndex
                ' Tags are resolved to NXObjects because the update manager's delete list takes
                ' objects, not tags.
                ThisCurve(k) = NXOpen.Utilities.NXObjectManager.Get(ThisCurveTag(k))

            Next
            ' The mark lets the deletion be undone as one step. DoUpdate is what actually removes
            ' the listed objects.
            markId2 = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "Delete")

            TheSess.UpdateManager.AddObjectsToDeleteList(ThisCurve)

            TheSess.UpdateManager.DoUpdate(markId2)
            ' Any exception is swallowed, so a cleanup failure never escapes from the caller's own
            ' error handler.
            ThisIndex = -1
        Catch ex As Exception
        End Try
    End Sub


#End Region

End Module
