' Computes the angular span and radial band that a set of NX curves covers around a rotation
' center in the work coordinate system, and looks up a reference radius and height for a text box.
' The angle routine makes two passes over the same tag array. The first averages each curve's
' point at parameter 0.5 to get a central direction. The second samples every curve at 21 points,
' flattens them onto the WCS XY plane, turns them by minus that direction and takes the minimum
' and maximum polar angle and distance. Both passes skip dead objects and groups and use the
' shared gate.ufSess session. The lookup routine picks module-level height and radius values by
' the box's RefRadiaPartIndex.
Option Strict Off
Imports NXOpen
Imports NXOpen.UF

Partial Module Module_CreatCurve

    ''' <summary>
    ''' Returns, through its ByRef arguments, the smallest and largest polar angle (radians, from
    ''' Math.Atan2) and the smallest and largest distance of the sampled curve points about
    ''' ThisRotCenterPt_Wcs. MidAngle is the mean of the two angle bounds. ThisCurveIndex only acts
    ''' as a flag: -1 returns at once, and any other value is replaced by the array's last index.
    ''' When no tag is a live non-group object, MinAngle, MaxAngle, MinRad and MaxRad keep the
    ''' caller's values, because the final shift adds a MidAngle1 of zero.
    ''' </summary>
    Public Sub GetCurvesMaxMinFillAngle(ByVal ThisCurveTag() As Tag, ByVal ThisCurveIndex As Integer, ByVal ThisRotCenterPt_Wcs As Double(), ByRef MaxAngle As Double, ByRef MidAngle As Double, ByRef MinAngle As Double, ByRef MaxRad As Double, ByRef MinRad As Double)
        Dim index As Integer
        ' One three-element XYZ buffer per sample. The 21 buffers are reused for every curve and
        ' are overwritten in place by each step below.
        Dim thisCurvePt1(2) As Double
        Dim thisCurvePt2(2) As Double
        Dim thisCurvePt3(2) As Double
        Dim thisCurvePt4(2) As Double
        Dim thisCurvePt5(2) As Double
        Dim thisCurvePt6(2) As Double
        Dim thisCurvePt7(2) As Double
        Dim thisCurvePt8(2) As Double
        Dim thisCurvePt9(2) As Double
        Dim thisCurvePt10(2) As Double
        Dim thisCurvePt11(2) As Double
        Dim thisCurvePt12(2) As Double
        Dim thisCurvePt13(2) As Double
        Dim thisCurvePt14(2) As Double
        Dim thisCurvePt15(2) As Double
        Dim thisCurvePt16(2) As Double
        Dim thisCurvePt17(2) As Double
        Dim thisCurvePt18(2) As Double
        Dim thisCurvePt19(2) As Double
        Dim thisCurvePt20(2) As Double
        Dim thisCurvePt21(2) As Double
        ' Central direction of the curves around the center. It stays 0 if the first pass finds no
        ' valid curve or throws, so the second pass then measures angles from the WCS +X axis.
        Dim MidAngle1 As Double = 0.0R
        ' Polar angle of each sample after the turn by -MidAngle1, so it is relative to the
        ' central direction and lies in -π to π.
        Dim CheckPt1Angle As Double
        Dim CheckPt2Angle As Double
        Dim CheckPt3Angle As Double
        Dim CheckPt4Angle As Double
        Dim CheckPt5Angle As Double
        Dim CheckPt6Angle As Double
        Dim CheckPt7Angle As Double
        Dim CheckPt8Angle As Double
        Dim CheckPt9Angle As Double
        Dim CheckPt10Angle As Double
        Dim CheckPt11Angle As Double
        Dim CheckPt12Angle As Double
        Dim CheckPt13Angle As Double
        Dim CheckPt14Angle As Double
        Dim CheckPt15Angle As Double
        Dim CheckPt16Angle As Double
        Dim CheckPt17Angle As Double
        Dim CheckPt18Angle As Double
        Dim CheckPt19Angle As Double
        Dim CheckPt20Angle As Double
        Dim CheckPt21Angle As Double
        ' Distance of each flattened, turned sample from the center, as returned by
        ' GetVectModLength.
        Dim CheckPt1Rad As Double
        Dim CheckPt2Rad As Double
        Dim CheckPt3Rad As Double
        Dim CheckPt4Rad As Double
        Dim CheckPt5Rad As Double
        Dim CheckPt6Rad As Double
        Dim CheckPt7Rad As Double
        Dim CheckPt8Rad As Double
        Dim CheckPt9Rad As Double
        Dim CheckPt10Rad As Double
        Dim CheckPt11Rad As Double
        Dim CheckPt12Rad As Double
        Dim CheckPt13Rad As Double
        Dim CheckPt14Rad As Double
        Dim CheckPt15Rad As Double
        Dim CheckPt16Rad As Double
        Dim CheckPt17Rad As Double
        Dim CheckPt18Rad As Double
        Dim CheckPt19Rad As Double
        Dim CheckPt20Rad As Double
        Dim CheckPt21Rad As Double
        ' Number of live non-group curves seen so far, minus one, so -1 means none yet. Each pass
        ' resets it, and 0 marks the first valid curve.
        Dim Index_ As Integer
        ' Filled by AskTypeAndSubtype. Only the type is tested against the group type.
        Dim CurvType As Integer
        Dim CurvSubtype As Integer

        ' A Nothing array or a -1 index ends the call before anything is computed or changed,
        ' including the center's Z.
        Try
            If ThisCurveIndex = -1 Then
                Return
            End If
            If ThisCurveTag Is Nothing Then
                Return
            End If
            ' ThisCurveIndex is ByVal, so overwriting it only affects this call. Both loops below
            ' walk the whole array whatever index the caller passed.
            ThisCurveIndex = ThisCurveTag.Length - 1
        Catch ex As Exception
            ' Any failure in the guards ends the call with all outputs untouched.
            Exit Sub
        End Try

        ' Zeroing Z writes into the caller's array, since the array is a reference even when
        ' passed ByVal. Together with the per-sample Z reset below, this keeps every later
        ' difference and length in the WCS XY plane.
        ThisRotCenterPt_Wcs(2) = 0.0R

        ' Holds the running sum, then the average, of the curves' 0.5-parameter points. After the
        ' center is subtracted it becomes the vector from the center to that average.
        Dim pt_7(2) As Double

        ' Scratch point that receives each curve's point at parameter 0.5.
        Dim temp_(2) As Double

        Try

            ' First pass: only live, non-group objects are counted, so Index_ + 1 is the divisor
            ' for the average.
            Index_ = -1

            ' Walks index 0 through the last element, so an empty array makes the loop run zero
            ' times.
            For index = 0 To ThisCurveIndex

                ' Tags whose status is not alive are skipped without error, so deleted curves in
                ' the array neither add a point nor change the count.
                If gate.ufSess.Obj.AskStatus(ThisCurveTag(index)) = UFConstants.UF_OBJ_ALIVE Then
                    ' curve is active
                    gate.ufSess.Obj.AskTypeAndSubtype(ThisCurveTag(index), CurvType, CurvSubtype)
                    ' Group objects are left out of both the count and the sum, exactly as in the
                    ' second pass.
                    If CurvType = UFConstants.UF_group_type Then
                        Continue For
                    End If
                    Index_ = Index_ + 1

                    ' Each curve contributes one point, at parameter 0.5, whatever its size. A
                    ' short curve therefore weighs as much as a long one in the average direction.
                    AskCurvePt(ThisCurveTag(index), 0.5R, temp_)

                    ' The first valid curve seeds the sum instead of adding to it, so pt_7's prior
                    ' content does not matter.
                    If Index_ = 0 Then

                        pt_7(0) = temp_(0)
                        pt_7(1) = temp_(1)
                        pt_7(2) = temp_(2)

                    Else
                        ' Each later valid curve adds its point to the running sum, and the
                        ' division below turns the sum into the mean.
                        pt_7(0) = pt_7(0) + temp_(0)
                        pt_7(1) = pt_7(1) + temp_(1)
                        pt_7(2) = pt_7(2) + temp_(2)

                    End If

                End If
            Next index

            ' Skipped when no valid curve was found, which also avoids a division by zero.
            ' MidAngle1 then stays 0.
            If Index_ >= 0 Then

                ' Example: mid-points (10,0,0) and (0,10,0) sum to (10,10,0) and average to
                ' (5,5,0).
                pt_7(0) = pt_7(0) / (Index_ + 1)
                pt_7(1) = pt_7(1) / (Index_ + 1)
                pt_7(2) = pt_7(2) / (Index_ + 1)

                ' The average is built from AskCurvePt output and only then passed to
                ' MapACS_to_WCS. The center subtraction below is therefore done on values that
                ' went through the same call as the samples in the second pass.
                MapACS_to_WCS(pt_7)

                ' Shifting by the center makes the vector's direction that of the average point as
                ' seen from the rotation center, not from the WCS origin.
                pt_7(0) = pt_7(0) - ThisRotCenterPt_Wcs(0)
                pt_7(1) = pt_7(1) - ThisRotCenterPt_Wcs(1)
                pt_7(2) = pt_7(2) - ThisRotCenterPt_Wcs(2)

                ' Atan2 of y and x alone gives the direction in (-π, π], and Z plays no part.
                ' Continuing the example with the center at the origin, (5,5) gives π/4.
                MidAngle1 = Math.Atan2(pt_7(1), pt_7(0))


            End If


        Catch ex As Exception

        End Try

        ' An exception in this block is swallowed. The bounds then keep the values from the curves
        ' handled so far, and the handler still adds MidAngle1 back and sets MidAngle, so
        ' MinAngle and MaxAngle are returned as WCS angles.
        Try
            ' Also search for max and min rad
            Index_ = -1
            ' Second pass: it uses the same live, non-group filter as the first pass, so Index_ =
            ' 0 marks the same first curve.
            For index = 0 To ThisCurveIndex
                If gate.ufSess.Obj.AskStatus(ThisCurveTag(index)) = UFConstants.UF_OBJ_ALIVE Then
                    ' curve is active
                    gate.ufSess.Obj.AskTypeAndSubtype(ThisCurveTag(index), CurvType, CurvSubtype)
                    If CurvType = UFConstants.UF_group_type Then
                        Continue For
                    End If
                    ' Counted only after both filters, matching the first pass.
                    Index_ = Index_ + 1

                    ' Samples the curve at 21 parameters from 0 to 1 in steps of 0.05, ends
                    ' included. The bounds come only from these samples, so an extreme of angle or
                    ' radius lying between two samples is not seen.
                    AskCurvePt(ThisCurveTag(index), 0.0R, thisCurvePt1)
                    AskCurvePt(ThisCurveTag(index), 0.05R, thisCurvePt2)
                    AskCurvePt(ThisCurveTag(index), 0.1R, thisCurvePt3)
                    AskCurvePt(ThisCurveTag(index), 0.15R, thisCurvePt4)
                    AskCurvePt(ThisCurveTag(index), 0.2R, thisCurvePt5)
                    AskCurvePt(ThisCurveTag(index), 0.25R, thisCurvePt6)
                    AskCurvePt(ThisCurveTag(index), 0.3R, thisCurvePt7)
                    AskCurvePt(ThisCurveTag(index), 0.35R, thisCurvePt8)
                    AskCurvePt(ThisCurveTag(index), 0.4R, thisCurvePt9)
                    AskCurvePt(ThisCurveTag(index), 0.45R, thisCurvePt10)
                    AskCurvePt(ThisCurveTag(index), 0.5R, thisCurvePt11)
                    AskCurvePt(ThisCurveTag(index), 0.55R, thisCurvePt12)
                    AskCurvePt(ThisCurveTag(index), 0.6R, thisCurvePt13)
                    AskCurvePt(ThisCurveTag(index), 0.65R, thisCurvePt14)
                    AskCurvePt(ThisCurveTag(index), 0.7R, thisCurvePt15)
                    AskCurvePt(ThisCurveTag(index), 0.75R, thisCurvePt16)
                    AskCurvePt(ThisCurveTag(index), 0.8R, thisCurvePt17)
                    AskCurvePt(ThisCurveTag(index), 0.85R, thisCurvePt18)
                    AskCurvePt(ThisCurveTag(index), 0.9R, thisCurvePt19)
                    AskCurvePt(ThisCurveTag(index), 0.95R, thisCurvePt20)
                    AskCurvePt(ThisCurveTag(index), 1.0R, thisCurvePt21)

                    ' Each sample goes through MapACS_to_WCS before the center, given in WCS, is
                    ' subtracted.
                    MapACS_to_WCS(thisCurvePt1)
                    MapACS_to_WCS(thisCurvePt2)
                    MapACS_to_WCS(thisCurvePt3)
                    MapACS_to_WCS(thisCurvePt4)
                    MapACS_to_WCS(thisCurvePt5)
                    MapACS_to_WCS(thisCurvePt6)
                    MapACS_to_WCS(thisCurvePt7)
                    MapACS_to_WCS(thisCurvePt8)
                    MapACS_to_WCS(thisCurvePt9)
                    MapACS_to_WCS(thisCurvePt10)
                    MapACS_to_WCS(thisCurvePt11)
                    MapACS_to_WCS(thisCurvePt12)
                    MapACS_to_WCS(thisCurvePt13)
                    MapACS_to_WCS(thisCurvePt14)
                    MapACS_to_WCS(thisCurvePt15)
                    MapACS_to_WCS(thisCurvePt16)
                    MapACS_to_WCS(thisCurvePt17)
                    MapACS_to_WCS(thisCurvePt18)
                    MapACS_to_WCS(thisCurvePt19)
                    MapACS_to_WCS(thisCurvePt20)
                    MapACS_to_WCS(thisCurvePt21)

                    ' Dropping Z projects the samples onto the WCS XY plane, so the radius below
                    ' is a distance in that plane, not in space.
                    thisCurvePt1(2) = 0.0R
                    thisCurvePt2(2) = 0.0R
                    thisCurvePt3(2) = 0.0R
                    thisCurvePt4(2) = 0.0R
                    thisCurvePt5(2) = 0.0R
                    thisCurvePt6(2) = 0.0R
                    thisCurvePt7(2) = 0.0R
                    thisCurvePt8(2) = 0.0R
                    thisCurvePt9(2) = 0.0R
                    thisCurvePt10(2) = 0.0R
                    thisCurvePt11(2) = 0.0R
                    thisCurvePt12(2) = 0.0R
                    thisCurvePt13(2) = 0.0R
                    thisCurvePt14(2) = 0.0R
                    thisCurvePt15(2) = 0.0R
                    thisCurvePt16(2) = 0.0R
                    thisCurvePt17(2) = 0.0R
                    thisCurvePt18(2) = 0.0R
                    thisCurvePt19(2) = 0.0R
                    thisCurvePt20(2) = 0.0R
                    thisCurvePt21(2) = 0.0R

                    ' These lines form the vectors from the center to each sample. The Z parts
                    ' subtract the zero set on the center earlier, so they stay 0.
                    thisCurvePt1(0) = thisCurvePt1(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt1(1) = thisCurvePt1(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt1(2) = thisCurvePt1(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt2(0) = thisCurvePt2(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt2(1) = thisCurvePt2(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt2(2) = thisCurvePt2(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt3(0) = thisCurvePt3(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt3(1) = thisCurvePt3(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt3(2) = thisCurvePt3(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt4(0) = thisCurvePt4(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt4(1) = thisCurvePt4(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt4(2) = thisCurvePt4(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt5(0) = thisCurvePt5(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt5(1) = thisCurvePt5(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt5(2) = thisCurvePt5(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt6(0) = thisCurvePt6(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt6(1) = thisCurvePt6(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt6(2) = thisCurvePt6(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt7(0) = thisCurvePt7(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt7(1) = thisCurvePt7(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt7(2) = thisCurvePt7(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt8(0) = thisCurvePt8(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt8(1) = thisCurvePt8(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt8(2) = thisCurvePt8(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt9(0) = thisCurvePt9(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt9(1) = thisCurvePt9(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt9(2) = thisCurvePt9(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt10(0) = thisCurvePt10(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt10(1) = thisCurvePt10(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt10(2) = thisCurvePt10(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt11(0) = thisCurvePt11(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt11(1) = thisCurvePt11(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt11(2) = thisCurvePt11(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt12(0) = thisCurvePt12(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt12(1) = thisCurvePt12(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt12(2) = thisCurvePt12(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt13(0) = thisCurvePt13(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt13(1) = thisCurvePt13(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt13(2) = thisCurvePt13(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt14(0) = thisCurvePt14(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt14(1) = thisCurvePt14(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt14(2) = thisCurvePt14(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt15(0) = thisCurvePt15(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt15(1) = thisCurvePt15(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt15(2) = thisCurvePt15(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt16(0) = thisCurvePt16(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt16(1) = thisCurvePt16(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt16(2) = thisCurvePt16(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt17(0) = thisCurvePt17(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt17(1) = thisCurvePt17(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt17(2) = thisCurvePt17(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt18(0) = thisCurvePt18(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt18(1) = thisCurvePt18(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt18(2) = thisCurvePt18(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt19(0) = thisCurvePt19(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt19(1) = thisCurvePt19(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt19(2) = thisCurvePt19(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt20(0) = thisCurvePt20(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt20(1) = thisCurvePt20(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt20(2) = thisCurvePt20(2) - ThisRotCenterPt_Wcs(2)

                    thisCurvePt21(0) = thisCurvePt21(0) - ThisRotCenterPt_Wcs(0)
                    thisCurvePt21(1) = thisCurvePt21(1) - ThisRotCenterPt_Wcs(1)
                    thisCurvePt21(2) = thisCurvePt21(2) - ThisRotCenterPt_Wcs(2)

                    ' Every sample is passed to Rot_z with -MidAngle1 so that the central
                    ' direction lands on +X. Atan2 then measures from that direction, which puts
                    ' the jump from π to -π on the far side of the center instead of inside the
                    ' curves' span.
                    Rot_z(thisCurvePt1, -MidAngle1)
                    Rot_z(thisCurvePt2, -MidAngle1)
                    Rot_z(thisCurvePt3, -MidAngle1)
                    Rot_z(thisCurvePt4, -MidAngle1)
                    Rot_z(thisCurvePt5, -MidAngle1)
                    Rot_z(thisCurvePt6, -MidAngle1)
                    Rot_z(thisCurvePt7, -MidAngle1)
                    Rot_z(thisCurvePt8, -MidAngle1)
                    Rot_z(thisCurvePt9, -MidAngle1)
                    Rot_z(thisCurvePt10, -MidAngle1)
                    Rot_z(thisCurvePt11, -MidAngle1)
                    Rot_z(thisCurvePt12, -MidAngle1)
                    Rot_z(thisCurvePt13, -MidAngle1)
                    Rot_z(thisCurvePt14, -MidAngle1)
                    Rot_z(thisCurvePt15, -MidAngle1)
                    Rot_z(thisCurvePt16, -MidAngle1)
                    Rot_z(thisCurvePt17, -MidAngle1)
                    Rot_z(thisCurvePt18, -MidAngle1)
                    Rot_z(thisCurvePt19, -MidAngle1)
                    Rot_z(thisCurvePt20, -MidAngle1)
                    Rot_z(thisCurvePt21, -MidAngle1)

                    ' Example: with MidAngle1 = 170°, samples at 160° and 185° (185° reads as
                    ' -175° unturned) come out as -10° and +15°. Without the turn, the bounds
                    ' would be -175° and 160°, which spans the wrong side of the circle.
                    CheckPt1Angle = Math.Atan2(thisCurvePt1(1), thisCurvePt1(0))
                    CheckPt2Angle = Math.Atan2(thisCurvePt2(1), thisCurvePt2(0))
                    CheckPt3Angle = Math.Atan2(thisCurvePt3(1), thisCurvePt3(0))
                    CheckPt4Angle = Math.Atan2(thisCurvePt4(1), thisCurvePt4(0))
                    CheckPt5Angle = Math.Atan2(thisCurvePt5(1), thisCurvePt5(0))
                    CheckPt6Angle = Math.Atan2(thisCurvePt6(1), thisCurvePt6(0))
                    CheckPt7Angle = Math.Atan2(thisCurvePt7(1), thisCurvePt7(0))
                    CheckPt8Angle = Math.Atan2(thisCurvePt8(1), thisCurvePt8(0))
                    CheckPt9Angle = Math.Atan2(thisCurvePt9(1), thisCurvePt9(0))
                    CheckPt10Angle = Math.Atan2(thisCurvePt10(1), thisCurvePt10(0))
                    CheckPt11Angle = Math.Atan2(thisCurvePt11(1), thisCurvePt11(0))
                    CheckPt12Angle = Math.Atan2(thisCurvePt12(1), thisCurvePt12(0))
                    CheckPt13Angle = Math.Atan2(thisCurvePt13(1), thisCurvePt13(0))
                    CheckPt14Angle = Math.Atan2(thisCurvePt14(1), thisCurvePt14(0))
                    CheckPt15Angle = Math.Atan2(thisCurvePt15(1), thisCurvePt15(0))
                    CheckPt16Angle = Math.Atan2(thisCurvePt16(1), thisCurvePt16(0))
                    CheckPt17Angle = Math.Atan2(thisCurvePt17(1), thisCurvePt17(0))
                    CheckPt18Angle = Math.Atan2(thisCurvePt18(1), thisCurvePt18(0))
                    CheckPt19Angle = Math.Atan2(thisCurvePt19(1), thisCurvePt19(0))
                    CheckPt20Angle = Math.Atan2(thisCurvePt20(1), thisCurvePt20(0))
                    CheckPt21Angle = Math.Atan2(thisCurvePt21(1), thisCurvePt21(0))

                    ' Radius of each flattened sample from the center. MinRad and MaxRad are taken
                    ' from these and are never shifted afterwards.
                    CheckPt1Rad = GetVectModLength(thisCurvePt1)
                    CheckPt2Rad = GetVectModLength(thisCurvePt2)
                    CheckPt3Rad = GetVectModLength(thisCurvePt3)
                    CheckPt4Rad = GetVectModLength(thisCurvePt4)
                    CheckPt5Rad = GetVectModLength(thisCurvePt5)
                    CheckPt6Rad = GetVectModLength(thisCurvePt6)
                    CheckPt7Rad = GetVectModLength(thisCurvePt7)
                    CheckPt8Rad = GetVectModLength(thisCurvePt8)
                    CheckPt9Rad = GetVectModLength(thisCurvePt9)
                    CheckPt10Rad = GetVectModLength(thisCurvePt10)
                    CheckPt11Rad = GetVectModLength(thisCurvePt11)
                    CheckPt12Rad = GetVectModLength(thisCurvePt12)
                    CheckPt13Rad = GetVectModLength(thisCurvePt13)
                    CheckPt14Rad = GetVectModLength(thisCurvePt14)
                    CheckPt15Rad = GetVectModLength(thisCurvePt15)
                    CheckPt16Rad = GetVectModLength(thisCurvePt16)
                    CheckPt17Rad = GetVectModLength(thisCurvePt17)
                    CheckPt18Rad = GetVectModLength(thisCurvePt18)
                    CheckPt19Rad = GetVectModLength(thisCurvePt19)
                    CheckPt20Rad = GetVectModLength(thisCurvePt20)
                    CheckPt21Rad = GetVectModLength(thisCurvePt21)

                    ' Only the first valid curve seeds the four bounds, from its first sample.
                    ' Later curves fold into the running values, so the result spans all curves
                    ' together.
                    If Index_ = 0 Then
                        MinAngle = CheckPt1Angle
                        MaxAngle = CheckPt1Angle

                        MaxRad = CheckPt1Rad
                        MinRad = CheckPt1Rad
                    End If

                    ' Running minimum of the turned angles over all 21 samples. A sample exactly
                    ' on the center has Atan2(0,0) = 0, so it pulls the angle bounds toward the
                    ' central direction and sets MinRad to 0.
                    If MinAngle > CheckPt1Angle Then
                        MinAngle = CheckPt1Angle
                    End If

                    If MinAngle > CheckPt2Angle Then
                        MinAngle = CheckPt2Angle
                    End If

                    If MinAngle > CheckPt3Angle Then
                        MinAngle = CheckPt3Angle
                    End If

                    If MinAngle > CheckPt4Angle Then
                        MinAngle = CheckPt4Angle
                    End If

                    If MinAngle > CheckPt5Angle Then
                        MinAngle = CheckPt5Angle
                    End If

                    If MinAngle > CheckPt6Angle Then
                        MinAngle = CheckPt6Angle
                    End If

                    If MinAngle > CheckPt7Angle Then
                        MinAngle = CheckPt7Angle
                    End If

                    If MinAngle > CheckPt8Angle Then
                        MinAngle = CheckPt8Angle
                    End If

                    If MinAngle > CheckPt9Angle Then
                        MinAngle = CheckPt9Angle
                    End If

                    If MinAngle > CheckPt10Angle Then
                        MinAngle = CheckPt10Angle
                    End If

                    If MinAngle > CheckPt11Angle Then
                        MinAngle = CheckPt11Angle
                    End If

                    If MinAngle > CheckPt12Angle Then
                        MinAngle = CheckPt12Angle
                    End If

                    If MinAngle > CheckPt13Angle Then
                        MinAngle = CheckPt13Angle
                    End If

                    If MinAngle > CheckPt14Angle Then
                        MinAngle = CheckPt14Angle
                    End If

                    If MinAngle > CheckPt15Angle Then
                        MinAngle = CheckPt15Angle
                    End If

                    If MinAngle > CheckPt16Angle Then
                        MinAngle = CheckPt16Angle
                    End If

                    If MinAngle > CheckPt17Angle Then
                        MinAngle = CheckPt17Angle
                    End If

                    If MinAngle > CheckPt18Angle Then
                        MinAngle = CheckPt18Angle
                    End If

                    If MinAngle > CheckPt19Angle Then
                        MinAngle = CheckPt19Angle
                    End If

                    If MinAngle > CheckPt20Angle Then
                        MinAngle = CheckPt20Angle
                    End If

                    If MinAngle > CheckPt21Angle Then
                        MinAngle = CheckPt21Angle
                    End If


                    ' Running maximum of the turned angles, over the same samples as the minimum
                    ' above.
                    If MaxAngle < CheckPt1Angle Then
                        MaxAngle = CheckPt1Angle
                    End If

                    If MaxAngle < CheckPt2Angle Then
                        MaxAngle = CheckPt2Angle
                    End If

                    If MaxAngle < CheckPt3Angle Then
                        MaxAngle = CheckPt3Angle
                    End If

                    If MaxAngle < CheckPt4Angle Then
                        MaxAngle = CheckPt4Angle
                    End If

                    If MaxAngle < CheckPt5Angle Then
                        MaxAngle = CheckPt5Angle
                    End If

                    If MaxAngle < CheckPt6Angle Then
                        MaxAngle = CheckPt6Angle
                    End If

                    If MaxAngle < CheckPt7Angle Then
                        MaxAngle = CheckPt7Angle
                    End If

                    If MaxAngle < CheckPt8Angle Then
                        MaxAngle = CheckPt8Angle
                    End If

                    If MaxAngle < CheckPt9Angle Then
                        MaxAngle = CheckPt9Angle
                    End If

                    If MaxAngle < CheckPt10Angle Then
                        MaxAngle = CheckPt10Angle
                    End If

                    If MaxAngle < CheckPt11Angle Then
                        MaxAngle = CheckPt11Angle
                    End If

                    If MaxAngle < CheckPt12Angle Then
                        MaxAngle = CheckPt12Angle
                    End If

                    If MaxAngle < CheckPt13Angle Then
                        MaxAngle = CheckPt13Angle
                    End If

                    If MaxAngle < CheckPt14Angle Then
                        MaxAngle = CheckPt14Angle
                    End If

                    If MaxAngle < CheckPt15Angle Then
                        MaxAngle = CheckPt15Angle
                    End If

                    If MaxAngle < CheckPt16Angle Then
                        MaxAngle = CheckPt16Angle
                    End If

                    If MaxAngle < CheckPt17Angle Then
                        MaxAngle = CheckPt17Angle
                    End If

                    If MaxAngle < CheckPt18Angle Then
                        MaxAngle = CheckPt18Angle
                    End If

                    If MaxAngle < CheckPt19Angle Then
                        MaxAngle = CheckPt19Angle
                    End If

                    If MaxAngle < CheckPt20Angle Then
                        MaxAngle = CheckPt20Angle
                    End If

                    If MaxAngle < CheckPt21Angle Then
                        MaxAngle = CheckPt21Angle
                    End If


                    ' Running minimum radius, kept across all curves. Distance from the center
                    ' does not depend on the turn, so it needs no correction at the end.
                    If MinRad > CheckPt1Rad Then
                        MinRad = CheckPt1Rad
                    End If

                    If MinRad > CheckPt2Rad Then
                        MinRad = CheckPt2Rad
                    End If

                    If MinRad > CheckPt3Rad Then
                        MinRad = CheckPt3Rad
                    End If

                    If MinRad > CheckPt4Rad Then
                        MinRad = CheckPt4Rad
                    End If

                    If MinRad > CheckPt5Rad Then
                        MinRad = CheckPt5Rad
                    End If

                    If MinRad > CheckPt6Rad Then
                        MinRad = CheckPt6Rad
                    End If

                    If MinRad > CheckPt7Rad Then
                        MinRad = CheckPt7Rad
                    End If

                    If MinRad > CheckPt8Rad Then
                        MinRad = CheckPt8Rad
                    End If

                    If MinRad > CheckPt9Rad Then
                        MinRad = CheckPt9Rad
                    End If

                    If MinRad > CheckPt10Rad Then
                        MinRad = CheckPt10Rad
                    End If

                    If MinRad > CheckPt11Rad Then
                        MinRad = CheckPt11Rad
                    End If

                    If MinRad > CheckPt12Rad Then
                        MinRad = CheckPt12Rad
                    End If

                    If MinRad > CheckPt13Rad Then
                        MinRad = CheckPt13Rad
                    End If

                    If MinRad > CheckPt14Rad Then
                        MinRad = CheckPt14Rad
                    End If

                    If MinRad > CheckPt15Rad Then
                        MinRad = CheckPt15Rad
                    End If

                    If MinRad > CheckPt16Rad Then
                        MinRad = CheckPt16Rad
                    End If

                    If MinRad > CheckPt17Rad Then
                        MinRad = CheckPt17Rad
                    End If

                    If MinRad > CheckPt18Rad Then
                        MinRad = CheckPt18Rad
                    End If

                    If MinRad > CheckPt19Rad Then
                        MinRad = CheckPt19Rad
                    End If

                    If MinRad > CheckPt20Rad Then
                        MinRad = CheckPt20Rad
                    End If

                    If MinRad > CheckPt21Rad Then
                        MinRad = CheckPt21Rad
                    End If


                    ' Running maximum radius. Together with the minimum it gives the radial band
                    ' of the sampled points; for example, samples at 40 and 60 from the center
                    ' give MinRad 40 and MaxRad 60.
                    If MaxRad < CheckPt1Rad Then
                        MaxRad = CheckPt1Rad
                    End If

                    If MaxRad < CheckPt2Rad Then
                        MaxRad = CheckPt2Rad
                    End If

                    If MaxRad < CheckPt3Rad Then
                        MaxRad = CheckPt3Rad
                    End If

                    If MaxRad < CheckPt4Rad Then
                        MaxRad = CheckPt4Rad
                    End If

                    If MaxRad < CheckPt5Rad Then
                        MaxRad = CheckPt5Rad
                    End If

                    If MaxRad < CheckPt6Rad Then
                        MaxRad = CheckPt6Rad
                    End If

                    If MaxRad < CheckPt7Rad Then
                        MaxRad = CheckPt7Rad
                    End If

                    If MaxRad < CheckPt8Rad Then
                        MaxRad = CheckPt8Rad
                    End If

                    If MaxRad < CheckPt9Rad Then
                        MaxRad = CheckPt9Rad
                    End If

                    If MaxRad < CheckPt10Rad Then
                        MaxRad = CheckPt10Rad
                    End If

                    If MaxRad < CheckPt11Rad Then
                        MaxRad = CheckPt11Rad
                    End If

                    If MaxRad < CheckPt12Rad Then
                        MaxRad = CheckPt12Rad
                    End If

                    If MaxRad < CheckPt13Rad Then
                        MaxRad = CheckPt13Rad
                    End If

                    If MaxRad < CheckPt14Rad Then
                        MaxRad = CheckPt14Rad
                    End If

                    If MaxRad < CheckPt15Rad Then
                        MaxRad = CheckPt15Rad
                    End If

                    If MaxRad < CheckPt16Rad Then
                        MaxRad = CheckPt16Rad
                    End If

                    If MaxRad < CheckPt17Rad Then
                        MaxRad = CheckPt17Rad
                    End If

                    If MaxRad < CheckPt18Rad Then
                        MaxRad = CheckPt18Rad
                    End If

                    If MaxRad < CheckPt19Rad Then
                        MaxRad = CheckPt19Rad
                    End If

                    If MaxRad < CheckPt20Rad Then
                        MaxRad = CheckPt20Rad
                    End If

                    If MaxRad < CheckPt21Rad Then
                        MaxRad = CheckPt21Rad
                    End If


                End If

            Next index

            ' Adding MidAngle1 back turns the bounds into angles from the WCS +X axis. They can
            ' leave (-π, π], as in the 160° to 185° example, while MaxAngle - MinAngle stays the
            ' span width.
            MaxAngle = MaxAngle + MidAngle1
            MinAngle = MinAngle + MidAngle1
            ' MidAngle is the middle of the span, not the first pass's average direction. In the
            ' example it is 172.5° while MidAngle1 was 170°.
            MidAngle = 0.5 * (MinAngle + MaxAngle)
        Catch ex As Exception
            ' Applies the same finish as the normal path to the bounds reached before the failure.
            ' If the failure came before the first curve seeded them, they are the caller's input
            ' values shifted by MidAngle1.
            MaxAngle = MaxAngle + MidAngle1
            MinAngle = MinAngle + MidAngle1
            MidAngle = 0.5 * (MinAngle + MaxAngle)
        End Try

    End Sub

    ''' <summary>
    ''' Gives the reference radius and height for text box ThisCurrentBox, counted from 1, chosen by
    ''' that box's RefRadiaPartIndex in TheTextFormatParam. Index 0 takes the radius from the first
    ''' box's TextRadius through GetValueFromExpression, with 235.0 as the second argument. Indexes
    ''' 1 to 9 read module-level pairs offset by one. Any other index leaves both ByRef outputs as
    ''' the caller passed them.
    ''' </summary>
    Public Sub GetRefPartRadiusAndHeight2(ByVal ThisCurrentBox As Integer, ByRef ThisRefRad As Double, ByRef ThisRefHeight As Double)
        ' ThisCurrentBox is lowered by one to index the array. A value of 0, or one past the
        ' array's end, throws here, and this routine does not catch it.
        Select Case TheTextFormatParam(ThisCurrentBox - 1).RefRadiaPartIndex

            ' Case 0 reads TheTextFormatParam(0) whatever box is current, so every box with index
            ' 0 gets the first box's radius expression.
            Case 0
                ThisRefHeight = PartHigth1
                ThisRefRad = GetValueFromExpression(TheTextFormatParam(0).TextRadius, 235.0R)
                Exit Select

            ' Example: RefRadiaPartIndex = 1 gives ThisRefHeight = PartHigth2 and ThisRefRad =
            ' Radius_2; each later case shifts both names by one in the same way.
            Case 1
                ThisRefHeight = PartHigth2
                ThisRefRad = Radius_2
                Exit Select

            Case 2
                ThisRefHeight = PartHigth3
                ThisRefRad = Radius_3
                Exit Select

            Case 3
                ThisRefHeight = PartHigth4
                ThisRefRad = Radius_4
                Exit Select

            Case 4
                ThisRefHeight = PartHigth5
                ThisRefRad = Radius_5
                Exit Select

            Case 5
                ThisRefHeight = PartHigth6
                ThisRefRad = Radius_6
                Exit Select

            Case 6
                ThisRefHeight = PartHigth7
                ThisRefRad = Radius_7
                Exit Select

            Case 7
                ThisRefHeight = PartHigth8
                ThisRefRad = Radius_8
                Exit Select

            Case 8
                ThisRefHeight = PartHigth9
                ThisRefRad = Radius_9
                Exit Select

            Case 9
                ThisRefHeight = PartHigth10
                ThisRefRad = Radius_10
                Exit Select

            ' Unlisted indexes, negative or above 9, return without assigning anything, so callers
            ' get back whatever values they preset.
            Case Else
                Exit Select

        End Select
    End Sub

End Module
