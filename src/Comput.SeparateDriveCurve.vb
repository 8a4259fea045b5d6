' Groups curves lying around a center point into angular clusters separated by empty angular gaps,
' and records each cluster's extents, an orientation frame and a center point. It first uses the
' curves' midpoints to find a mean radius and a mean direction. It then temporarily moves the WCS
' so its origin is the center point and its X axis points along that direction, which lets every
' sampled curve point be read as polar coordinates. Each curve's slant-corrected angle span and
' its radius span are collected, and the whole angle range is swept in arc-length steps to find
' separator angles where no curve lies. Curves are assigned to the groups between consecutive
' separators and tagged with user attributes, and the original WCS is restored in the Finally
' block whether or not an exception occurs.
Option Strict Off
Imports System
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Positioning
Imports NXOpen.GeometricUtilities


Partial Module Comput

    ''' <summary>
    ''' ThisInputIndex is the last valid index into ThisInputCurveTag, not the count, so index 0
    ''' must exist. ThisRadius is returned as the mean midpoint radius, and OutCurveTextIndex as the
    ''' last valid index of OutCurveTextTag. StepLen must be positive: with zero, the angle sweep
    ''' below never advances. At least one curve midpoint must lie off CenPt, or ThisRadius is zero
    ''' and the later divisions by it yield infinities or NaN.
    ''' </summary>
    Public Sub SeparateDriveCurve(ByRef ThisInputCurveTag() As Tag, ByVal ThisInputIndex As Integer, ByVal CenPt() As Double, ByVal StepLen As Double, ByVal SlantAngle As Double, ByVal ThisAngleTolearnce As Double, ByVal ThisDistTolearnce As Double, ByVal Chk_CW As Boolean, ByRef OutCurveTextTag() As SeparateCurveTextStruct, ByRef OutCurveTextIndex As Integer, ByRef ThisRadius As Double)

        Dim SeparateIndex1, SeparateIndex2, SeparateIndex3 As Integer
        Dim Reset_Angle As Double
        Dim ThisMaxDist, ThisMinDist, ThisMinDist0 As Double
        Dim TempPt(2) As Double
        Dim ThisCenterAngle As Double
        Dim ThisCurveCenterPt(2) As Double
        Dim ThisCurveMidPt(2) As Double
        Dim ThisCurveCenterPt_ACS(2), ThisCurveMidPt_ACS(2) As Double

        ' The current WCS is saved here because it is replaced further down and must be restored
        ' in the Finally block.
        Dim WorkWcs As Tag
        gate.ufSess.Csys.AskWcs(WorkWcs)

        Dim ClassVect(2) As Double
        Dim XVect(2), TempVect(2), YVect(2) As Double

        Dim CurvePoints() As Double
        Dim TempPtStruct() As SeparatorIniCurveStruct
        Dim TempCurveAngle, TempCurveDist As Double
        Dim TempPtDist As Double
        Dim CurveMinAngle, CurveMaxAngle, CurveMinDist, CurveMaxDist As Double
        Dim AllMinDist, AllMaxDist As Double
        Dim ThisVect() As Double
        Dim TempVectAngle, ThisAngleStep As Double
        Dim ThisAngle, ThisAngle1 As Double

        Dim ThisVectAngle() As Double
        Dim IsAngleEmpty As Boolean
        Dim PreIsAngleEmpty As Boolean
        Dim AngleIndex As Integer

        Try
            ' The Z axis of the WCS as it stands at entry, converted to absolute coordinates
            ' before the WCS is changed. It stays the reference normal for building every frame
            ' below.
            ClassVect(0) = 0.0#
            ClassVect(1) = 0.0#
            ClassVect(2) = 1.0#
            MapVectWCS_to_ACS(ClassVect)

            ' CenPt arrives in WCS coordinates and is converted to absolute so it can serve as the
            ' origin of the new WCS.
            XVect(0) = CenPt(0)
            XVect(1) = CenPt(1)
            XVect(2) = CenPt(2)
            MapWCS_to_ACS(XVect)

            ' First pass over the curves: midpoints give the radial spread and a centroid that
            ' sets the direction of the new X axis.
            For SeparateIndex2 = 0 To ThisInputIndex

                ' The midpoint is asked at normalized parameter 0.5 and kept in absolute
                ' coordinates for the centroid sum. A WCS copy is taken only for the distance
                ' test.
                AskCurvePt(ThisInputCurveTag(SeparateIndex2), 0.5, ThisCurveMidPt_ACS)
                ThisCurveMidPt(0) = ThisCurveMidPt_ACS(0)
                ThisCurveMidPt(1) = ThisCurveMidPt_ACS(1)
                ThisCurveMidPt(2) = ThisCurveMidPt_ACS(2)
                MapACS_to_WCS(ThisCurveMidPt)

                ' The distance is measured in the original WCS, so it is the in-plane radius of
                ' this midpoint about CenPt.
                ThisMinDist0 = Dist_2D_OfTwoPt(ThisCurveMidPt, CenPt)

                ' The first curve seeds min, max and the centroid sum; later curves widen the
                ' range and add to the sum.
                If SeparateIndex2 = 0 Then
                    ThisMaxDist = ThisMinDist0
                    ThisMinDist = ThisMinDist0
                    ThisCurveCenterPt(0) = ThisCurveMidPt_ACS(0)
                    ThisCurveCenterPt(1) = ThisCurveMidPt_ACS(1)
                    ThisCurveCenterPt(2) = ThisCurveMidPt_ACS(2)
                Else
                    If ThisMaxDist < ThisMinDist0 Then
                        ThisMaxDist = ThisMinDist0
                    End If
                    If ThisMinDist > ThisMinDist0 Then
                        ThisMinDist = ThisMinDist0
                    End If
                    ThisCurveCenterPt(0) = ThisCurveCenterPt(0) + ThisCurveMidPt_ACS(0)
                    ThisCurveCenterPt(1) = ThisCurveCenterPt(1) + ThisCurveMidPt_ACS(1)
                    ThisCurveCenterPt(2) = ThisCurveCenterPt(2) + ThisCurveMidPt_ACS(2)
                End If
            Next

            ' The mean radius is halfway between the nearest and farthest midpoint. For example,
            ' midpoint radii of 48 and 52 give 50. The caller also receives this value through the
            ' ByRef parameter.
            ThisRadius = 0.5# * (ThisMinDist + ThisMaxDist)

            ' The sum is divided by the curve count (last index plus one), giving the centroid of
            ' the midpoints in absolute coordinates. An absolute copy is kept before converting to
            ' the WCS.
            ThisCurveCenterPt(0) = ThisCurveCenterPt(0) / (ThisInputIndex + 1)
            ThisCurveCenterPt(1) = ThisCurveCenterPt(1) / (ThisInputIndex + 1)
            ThisCurveCenterPt(2) = ThisCurveCenterPt(2) / (ThisInputIndex + 1)
            ThisCurveCenterPt_ACS(0) = ThisCurveCenterPt(0)
            ThisCurveCenterPt_ACS(1) = ThisCurveCenterPt(1)
            ThisCurveCenterPt_ACS(2) = ThisCurveCenterPt(2)
            MapACS_to_WCS(ThisCurveCenterPt)

            ' Z is zeroed so the direction lies in the WCS plane. It is normalized, mapped to
            ' absolute, and normalized again, so it is a unit vector in both frames.
            TempVect(0) = ThisCurveCenterPt(0) - CenPt(0)
            TempVect(1) = ThisCurveCenterPt(1) - CenPt(1)
            TempVect(2) = 0.0#
            UnitVect(TempVect)
            MapVectWCS_to_ACS(TempVect)
            UnitVect(TempVect)

            ' YVect is derived from the saved normal and the direction, giving the second axis for
            ' the new WCS.
            Vect1XtoVect2(ClassVect, TempVect, YVect)

            ' The working WCS now has its origin at CenPt and its X axis toward the midpoint
            ' centroid. Every MapACS_to_WCS after this returns coordinates about the center point.
            ' Because the curves cluster around the X axis, their Atan2 angles sit near 0°, away
            ' from the ±180° seam.
            gate.SetWcsByTwoVect(TempVect, YVect, XVect)

            ' This reconverts the centroid into the new WCS. After this, the array named _ACS
            ' holds new-WCS coordinates, and only its Z is read later, as the height of each group
            ' center.
            MapACS_to_WCS(ThisCurveCenterPt_ACS)

            ' There is one record per input curve, holding its tag and its angle and radius spans.
            ReDim TempPtStruct(ThisInputIndex)

            ' SeparateIndex2 is reused as the point-count output of AskCurvePoints.
            SeparateIndex2 = -1
            CurvePoints = Nothing
            ReDim TempPt(2)
            ReDim ThisVect(2)

            For SeparateIndex1 = 0 To ThisInputIndex

                ' Each curve is sampled to the chord tolerance ThisDistTolearnce, with the angle
                ' and step tolerances passed as zero. The flat array holds x, y, z triples in
                ' absolute coordinates.
                gate.ufSess.Modl.AskCurvePoints(ThisInputCurveTag(SeparateIndex1), _
                                                 ThisDistTolearnce, 0.0#, 0.0#, _
                                                 SeparateIndex2, CurvePoints)

                ' The returned point count becomes the last point index for the loop below.
                SeparateIndex2 = SeparateIndex2 - 1

                TempPtStruct(SeparateIndex1).CurveTag = ThisInputCurveTag(SeparateIndex1)

                ' Every sample point is converted to the new WCS, so its x and y are already
                ' relative to the center point.
                For SeparateIndex3 = 0 To SeparateIndex2
                    TempPt(0) = CurvePoints(3 * SeparateIndex3)
                    TempPt(1) = CurvePoints(3 * SeparateIndex3 + 1)
                    TempPt(2) = CurvePoints(3 * SeparateIndex3 + 2)
                    MapACS_to_WCS(TempPt)
                    ThisVect(0) = TempPt(0)
                    ThisVect(1) = TempPt(1)
                    ThisVect(2) = 0.0#
                    UnitVect(ThisVect)

                    ' TempPtDist is the point's radius about the origin, which is the center
                    ' point.
                    TempPtDist = Sqrt(TempPt(0) * TempPt(0) + TempPt(1) * TempPt(1))
                    ' This slant correction in radians shifts the angle in proportion to the
                    ' radial offset from the mean radius. For example, with R = 50, r = 55 and
                    ' SlantAngle = 30°, the result is 5 × 0.5774 / 50 ≈ 0.0577 rad, about 3.31°.
                    ' Points on the mean radius are not shifted.
                    Reset_Angle = (TempPtDist - ThisRadius) * Tan(PiDivBy180 * SlantAngle) / ThisRadius

                    ' The angle is converted to degrees and rounded to NumOutFormat digits, so the
                    ' range tests below compare rounded values.
                    TempCurveAngle = Round(RadianToDegree * (Atan2(TempPt(1), TempPt(0)) + Reset_Angle), NumOutFormat)

                    ' The first sample seeds this curve's angle and radius spans; later samples
                    ' widen them.
                    If SeparateIndex3 = 0 Then
                        CurveMinAngle = TempCurveAngle
                        CurveMaxAngle = TempCurveAngle
                        CurveMinDist = TempPtDist
                        CurveMaxDist = TempPtDist
                    Else
                        If CurveMinAngle > TempCurveAngle Then CurveMinAngle = TempCurveAngle
                        If CurveMaxAngle < TempCurveAngle Then CurveMaxAngle = TempCurveAngle
                        If CurveMinDist > TempPtDist Then CurveMinDist = TempPtDist
                        If CurveMaxDist < TempPtDist Then CurveMaxDist = TempPtDist
                    End If
                Next

                ' The per-curve spans stored here drive both the gap sweep and the group
                ' assignment.
                TempPtStruct(SeparateIndex1).xaMax = CurveMaxAngle
                TempPtStruct(SeparateIndex1).xaMin = CurveMinAngle

                TempPtStruct(SeparateIndex1).yrMax = CurveMaxDist
                TempPtStruct(SeparateIndex1).yrMin = CurveMinDist

                ' ThisAngle and ThisAngle1 become the overall minimum and maximum angle across all
                ' curves. AllMinDist and AllMaxDist become the overall radius span.
                If SeparateIndex1 = 0 Then
                    ThisAngle = CurveMinAngle
                    ThisAngle1 = CurveMaxAngle
                    AllMinDist = CurveMinDist
                    AllMaxDist = CurveMaxDist
                Else
                    If ThisAngle > CurveMinAngle Then ThisAngle = CurveMinAngle
                    If ThisAngle1 < CurveMaxAngle Then ThisAngle1 = CurveMaxAngle
                    If AllMinDist > CurveMinDist Then AllMinDist = CurveMinDist
                    If AllMaxDist < CurveMaxDist Then AllMaxDist = CurveMaxDist
                End If
            Next

            ' The band half-width is the largest of half the radial span and the distances of both
            ' extremes from the mean radius. For example, with span 45 to 58 and R = 50, the
            ' candidates are 6.5, 5 and 8, so 8 is used. Every group gets the same ±value.
            TempCurveDist = 0.5# * Abs(AllMaxDist - AllMinDist)
            If TempCurveDist < Abs(AllMinDist - ThisRadius) Then
                TempCurveDist = Abs(AllMinDist - ThisRadius)
            End If

            If TempCurveDist < Abs(AllMaxDist - ThisRadius) Then
                TempCurveDist = Abs(AllMaxDist - ThisRadius)
            End If

            ' StepLen is an arc length, converted to degrees at the mean radius. For example,
            ' StepLen 1 with R = 50 gives about 1.146°.
            ThisAngleStep = RadianToDegree * StepLen / ThisRadius

            ' The separator list is sized to the curve count. Only the first AngleIndex + 1
            ' entries are filled.
            ReDim ThisVectAngle(ThisInputIndex)

            ' The sweep starts exactly at the smallest curve angle, so the first sample is always
            ' occupied. Starting PreIsAngleEmpty at False therefore records no separator before
            ' the first curve.
            TempVectAngle = ThisAngle
            IsAngleEmpty = True
            PreIsAngleEmpty = False
            AngleIndex = -1

            ' The sweep runs a little past the largest angle, by 1.5 times the angle tolerance, so
            ' a gap after the last curve can also be detected.
            Do While TempVectAngle <= (ThisAngle1 + 1.5 * ThisAngleTolearnce)
                IsAngleEmpty = True

                For SeparateIndex1 = 0 To ThisInputIndex
                    ' A sample counts as occupied if it lies inside some curve's angle span. It
                    ' also counts as occupied if a curve's whole span falls within the step just
                    ' passed, which keeps a curve narrower than one step from slipping between
                    ' samples unseen.
                    If (TempVectAngle >= TempPtStruct(SeparateIndex1).xaMin And TempVectAngle <= TempPtStruct(SeparateIndex1).xaMax) Or
                        ((TempPtStruct(SeparateIndex1).xaMin >= (TempVectAngle - ThisAngleStep)) And (TempPtStruct(SeparateIndex1).xaMax <= TempVectAngle)) Then
                        IsAngleEmpty = False
                        Exit For
                    End If
                Next

                ' A separator is recorded only on the transition from occupied to empty. Each
                ' empty run yields one angle, its first sample, and the list stays in ascending
                ' order.
                If PreIsAngleEmpty = False And IsAngleEmpty = True Then
                    AngleIndex = AngleIndex + 1
                    ThisVectAngle(AngleIndex) = TempVectAngle
                End If

                TempVectAngle = TempVectAngle + ThisAngleStep
                PreIsAngleEmpty = IsAngleEmpty
            Loop

            ' The list is trimmed to the separators found. With AngleIndex -1, the array becomes
            ' empty.
            ReDim Preserve ThisVectAngle(AngleIndex)

            ' With no separator, all curves form a single group 0 spanning the full angle and
            ' radius range.
            If AngleIndex = -1 Then
                ReDim OutCurveTextTag(0)
                ReDim OutCurveTextTag(0).CurveTag(ThisInputIndex)
                OutCurveTextTag(0).CurveIndex = ThisInputIndex
                OutCurveTextTag(0).xaMax = ThisAngle1
                OutCurveTextTag(0).xaMin = ThisAngle
                OutCurveTextTag(0).yrMinReal = AllMinDist
                OutCurveTextTag(0).yrMaxReal = AllMaxDist
                OutCurveTextTag(0).yrMin = -TempCurveDist
                OutCurveTextTag(0).yrMax = TempCurveDist

                For SeparateIndex1 = 0 To ThisInputIndex
                    OutCurveTextTag(0).CurveTag(SeparateIndex1) = TempPtStruct(SeparateIndex1).CurveTag
                    ' Every curve is tagged with group number "0" through the shared
                    ' TheAttribInfo3 object.
                    TheAttribInfo3.StringValue = "0"
                    CType(NXObjectManager.Get(OutCurveTextTag(0).CurveTag(SeparateIndex1)), NXObject).SetUserAttribute(TheAttribInfo3, Update.Option.Now)
                Next

                OutCurveTextIndex = 0

                ' The group's Y vector is the radial direction at the middle of its angle span,
                ' mapped to absolute coordinates. The X vector is derived from it and the saved
                ' normal, then normalized.
                TempVect(0) = Cos(0.5# * PiDivBy180 * (ThisAngle + ThisAngle1))
                TempVect(1) = Sin(0.5# * PiDivBy180 * (ThisAngle + ThisAngle1))
                TempVect(2) = 0.0#
                MapVectWCS_to_ACS(TempVect)
                Vect1XtoVect2(TempVect, ClassVect, YVect)
                UnitVect(YVect)

                OutCurveTextTag(0).xVect_x = YVect(0)
                OutCurveTextTag(0).xVect_y = YVect(1)
                OutCurveTextTag(0).xVect_z = YVect(2)

                OutCurveTextTag(0).yVect_x = TempVect(0)
                OutCurveTextTag(0).yVect_y = TempVect(1)
                OutCurveTextTag(0).yVect_z = TempVect(2)

                ' The group center lies on the mean radius at the middle angle, at the centroid's
                ' WCS height, and is stored in absolute coordinates.
                ThisCurveCenterPt(0) = ThisRadius * Cos(0.5# * PiDivBy180 * (ThisAngle + ThisAngle1))
                ThisCurveCenterPt(1) = ThisRadius * Sin(0.5# * PiDivBy180 * (ThisAngle + ThisAngle1))
                ThisCurveCenterPt(2) = ThisCurveCenterPt_ACS(2)

                MapWCS_to_ACS(ThisCurveCenterPt)
                OutCurveTextTag(0).cPt_x = ThisCurveCenterPt(0)
                OutCurveTextTag(0).cPt_y = ThisCurveCenterPt(1)
                OutCurveTextTag(0).cPt_z = ThisCurveCenterPt(2)

            ElseIf AngleIndex = 0 Then ' 数组中只有一个角度值
                ' One separator splits the curves into two groups: below it and above it. A
                ' separator is only taken where no curve span contains it, so each curve passes
                ' exactly one of the two strict comparisons.
                ReDim OutCurveTextTag(1)

                ReDim OutCurveTextTag(0).CurveTag(ThisInputIndex)
                ReDim OutCurveTextTag(1).CurveTag(ThisInputIndex)

                OutCurveTextTag(0).CurveIndex = -1
                OutCurveTextTag(1).CurveIndex = -1

                ' CurveIndex starts at -1 and is incremented before each store, so it ends as the
                ' last filled index of that group's CurveTag array.
                For SeparateIndex1 = 0 To ThisInputIndex
                    ' A curve whose whole span ends before the separator goes to group 0.
                    If TempPtStruct(SeparateIndex1).xaMax < ThisVectAngle(0) Then
                        OutCurveTextTag(0).CurveIndex = OutCurveTextTag(0).CurveIndex + 1
                        OutCurveTextTag(0).CurveTag(OutCurveTextTag(0).CurveIndex) = TempPtStruct(SeparateIndex1).CurveTag
                        TheAttribInfo3.StringValue = "0"
                        CType(NXObjectManager.Get(OutCurveTextTag(0).CurveTag(OutCurveTextTag(0).CurveIndex)), NXObject).SetUserAttribute(TheAttribInfo3, Update.Option.Now)

                        ' The first member seeds the group's angle extent; later members widen it.
                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).xaMin = TempPtStruct(SeparateIndex1).xaMin
                            OutCurveTextTag(0).xaMax = TempPtStruct(SeparateIndex1).xaMax
                        Else
                            If OutCurveTextTag(0).xaMin > TempPtStruct(SeparateIndex1).xaMin Then
                                OutCurveTextTag(0).xaMin = TempPtStruct(SeparateIndex1).xaMin
                            End If
                            If OutCurveTextTag(0).xaMax < TempPtStruct(SeparateIndex1).xaMax Then
                                OutCurveTextTag(0).xaMax = TempPtStruct(SeparateIndex1).xaMax
                            End If
                        End If

                        ' yrMinReal and yrMaxReal keep the actual radius span of the group's
                        ' members. yrMin and yrMax hold the shared symmetric band.
                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).yrMinReal = TempPtStruct(SeparateIndex1).yrMin
                            OutCurveTextTag(0).yrMaxReal = TempPtStruct(SeparateIndex1).yrMax
                        Else
                            If OutCurveTextTag(0).yrMinReal > TempPtStruct(SeparateIndex1).yrMin Then
                                OutCurveTextTag(0).yrMinReal = TempPtStruct(SeparateIndex1).yrMin
                            End If
                            If OutCurveTextTag(0).yrMaxReal < TempPtStruct(SeparateIndex1).yrMax Then
                                OutCurveTextTag(0).yrMaxReal = TempPtStruct(SeparateIndex1).yrMax
                            End If
                        End If
                        OutCurveTextTag(0).yrMin = -TempCurveDist
                        OutCurveTextTag(0).yrMax = TempCurveDist
                    End If

                    ' A curve whose whole span starts after the separator goes to group 1 and is
                    ' tagged "1".
                    If TempPtStruct(SeparateIndex1).xaMin > ThisVectAngle(0) Then
                        OutCurveTextTag(1).CurveIndex = OutCurveTextTag(1).CurveIndex + 1
                        OutCurveTextTag(1).CurveTag(OutCurveTextTag(1).CurveIndex) = TempPtStruct(SeparateIndex1).CurveTag
                        TheAttribInfo3.StringValue = "1"
                        CType(NXObjectManager.Get(OutCurveTextTag(1).CurveTag(OutCurveTextTag(1).CurveIndex)), NXObject).SetUserAttribute(TheAttribInfo3, Update.Option.Now)

                        If OutCurveTextTag(1).CurveIndex = 0 Then
                            OutCurveTextTag(1).xaMin = TempPtStruct(SeparateIndex1).xaMin
                            OutCurveTextTag(1).xaMax = TempPtStruct(SeparateIndex1).xaMax
                        Else
                            If OutCurveTextTag(1).xaMin > TempPtStruct(SeparateIndex1).xaMin Then
                                OutCurveTextTag(1).xaMin = TempPtStruct(SeparateIndex1).xaMin
                            End If
                            If OutCurveTextTag(1).xaMax < TempPtStruct(SeparateIndex1).xaMax Then
                                OutCurveTextTag(1).xaMax = TempPtStruct(SeparateIndex1).xaMax
                            End If
                        End If

                        If OutCurveTextTag(1).CurveIndex = 0 Then
                            OutCurveTextTag(1).yrMinReal = TempPtStruct(SeparateIndex1).yrMin
                            OutCurveTextTag(1).yrMaxReal = TempPtStruct(SeparateIndex1).yrMax
                        Else
                            If OutCurveTextTag(1).yrMinReal > TempPtStruct(SeparateIndex1).yrMin Then
                                OutCurveTextTag(1).yrMinReal = TempPtStruct(SeparateIndex1).yrMin
                            End If
                            If OutCurveTextTag(1).yrMaxReal < TempPtStruct(SeparateIndex1).yrMax Then
                                OutCurveTextTag(1).yrMaxReal = TempPtStruct(SeparateIndex1).yrMax
                            End If
                        End If
                        OutCurveTextTag(1).yrMin = -TempCurveDist
                        OutCurveTextTag(1).yrMax = TempCurveDist
                    End If
                Next

                OutCurveTextIndex = 1

            ElseIf AngleIndex > 0 Then
                ' n separators (AngleIndex = n − 1) give n + 1 groups, indexed 0 to AngleIndex +
                ' 1, so OutCurveTextIndex is the last group index.
                OutCurveTextIndex = AngleIndex + 1
                ReDim OutCurveTextTag(OutCurveTextIndex)

                For SeparateIndex1 = 0 To OutCurveTextIndex
                    ' Each group's tag array is sized for all curves, because any group could
                    ' receive every curve.
                    ReDim OutCurveTextTag(SeparateIndex1).CurveTag(ThisInputIndex)
                    OutCurveTextTag(SeparateIndex1).CurveIndex = -1
                Next

                For SeparateIndex1 = 0 To ThisInputIndex
                    ' Group 0 holds curves lying wholly below the first separator.
                    If TempPtStruct(SeparateIndex1).xaMax < ThisVectAngle(0) Then

                        OutCurveTextTag(0).CurveIndex = OutCurveTextTag(0).CurveIndex + 1
                        OutCurveTextTag(0).CurveTag(OutCurveTextTag(0).CurveIndex) = TempPtStruct(SeparateIndex1).CurveTag
                        TheAttribInfo3.StringValue = "0"
                        CType(NXObjectManager.Get(OutCurveTextTag(0).CurveTag(OutCurveTextTag(0).CurveIndex)), NXObject).SetUserAttribute(TheAttribInfo3, Update.Option.Now)

                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).xaMin = TempPtStruct(SeparateIndex1).xaMin
                            OutCurveTextTag(0).xaMax = TempPtStruct(SeparateIndex1).xaMax
                        Else
                            If OutCurveTextTag(0).xaMin > TempPtStruct(SeparateIndex1).xaMin Then
                                OutCurveTextTag(0).xaMin = TempPtStruct(SeparateIndex1).xaMin
                            End If
                            If OutCurveTextTag(0).xaMax < TempPtStruct(SeparateIndex1).xaMax Then
                                OutCurveTextTag(0).xaMax = TempPtStruct(SeparateIndex1).xaMax
                            End If
                        End If

                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).yrMinReal = TempPtStruct(SeparateIndex1).yrMin
                            OutCurveTextTag(0).yrMaxReal = TempPtStruct(SeparateIndex1).yrMax
                        Else
                            If OutCurveTextTag(0).yrMinReal > TempPtStruct(SeparateIndex1).yrMin Then
                                OutCurveTextTag(0).yrMinReal = TempPtStruct(SeparateIndex1).yrMin
                            End If
                            If OutCurveTextTag(0).yrMaxReal < TempPtStruct(SeparateIndex1).yrMax Then
                                OutCurveTextTag(0).yrMaxReal = TempPtStruct(SeparateIndex1).yrMax
                            End If
                        End If
                        OutCurveTextTag(0).yrMin = -TempCurveDist
                        OutCurveTextTag(0).yrMax = TempCurveDist
                    End If

                    ' The last group holds curves lying wholly above the last separator, and its
                    ' number is written as the attribute.
                    If TempPtStruct(SeparateIndex1).xaMin > ThisVectAngle(AngleIndex) Then

                        OutCurveTextTag(OutCurveTextIndex).CurveIndex = OutCurveTextTag(OutCurveTextIndex).CurveIndex + 1
                        OutCurveTextTag(OutCurveTextIndex).CurveTag(OutCurveTextTag(OutCurveTextIndex).CurveIndex) = TempPtStruct(SeparateIndex1).CurveTag
                        ' The attribute text is the group number, here equal to OutCurveTextIndex.
                        TheAttribInfo3.StringValue = OutCurveTextIndex.ToString
                        CType(NXObjectManager.Get(OutCurveTextTag(OutCurveTextIndex).CurveTag(OutCurveTextTag(OutCurveTextIndex).CurveIndex)), NXObject).SetUserAttribute(TheAttribInfo3, Update.Option.Now)

                        If OutCurveTextTag(OutCurveTextIndex).CurveIndex = 0 Then
                            OutCurveTextTag(OutCurveTextIndex).xaMin = TempPtStruct(SeparateIndex1).xaMin
                            OutCurveTextTag(OutCurveTextIndex).xaMax = TempPtStruct(SeparateIndex1).xaMax
                        Else
                            If OutCurveTextTag(OutCurveTextIndex).xaMin > TempPtStruct(SeparateIndex1).xaMin Then
                                OutCurveTextTag(OutCurveTextIndex).xaMin = TempPtStruct(SeparateIndex1).xaMin
                            End If
                            If OutCurveTextTag(OutCurveTextIndex).xaMax < TempPtStruct(SeparateIndex1).xaMax Then
                                OutCurveTextTag(OutCurveTextIndex).xaMax = TempPtStruct(SeparateIndex1).xaMax
                            End If
                        End If

                        If OutCurveTextTag(OutCurveTextIndex).CurveIndex = 0 Then
                            OutCurveTextTag(OutCurveTextIndex).yrMinReal = TempPtStruct(SeparateIndex1).yrMin
                            OutCurveTextTag(OutCurveTextIndex).yrMaxReal = TempPtStruct(SeparateIndex1).yrMax
                        Else
                            If OutCurveTextTag(OutCurveTextIndex).yrMinReal > TempPtStruct(SeparateIndex1).yrMin Then
                                OutCurveTextTag(OutCurveTextIndex).yrMinReal = TempPtStruct(SeparateIndex1).yrMin
                            End If
                            If OutCurveTextTag(OutCurveTextIndex).yrMaxReal < TempPtStruct(SeparateIndex1).yrMax Then
                                OutCurveTextTag(OutCurveTextIndex).yrMaxReal = TempPtStruct(SeparateIndex1).yrMax
                            End If
                        End If
                        OutCurveTextTag(OutCurveTextIndex).yrMin = -TempCurveDist
                        OutCurveTextTag(OutCurveTextIndex).yrMax = TempCurveDist
                    End If
                Next

                ' Inner groups: group k + 1 receives curves lying strictly between separators k
                ' and k + 1. For example, with separators at 10° and 25°, a curve spanning 12° to
                ' 20° goes to group 1. Because the separators ascend and none falls inside a curve
                ' span, each curve matches at most one interval here and none of the outer tests
                ' above.
                For SeparateIndex1 = 0 To ThisInputIndex
                    For SeparateIndex2 = 0 To (OutCurveTextIndex - 2)
                        ' Both comparisons are strict. A curve touching a separator angle cannot
                        ' occur, since that sample would have counted as occupied.
                        If (TempPtStruct(SeparateIndex1).xaMin > ThisVectAngle(SeparateIndex2)) And (TempPtStruct(SeparateIndex1).xaMax < ThisVectAngle(SeparateIndex2 + 1)) Then
                            OutCurveTextTag(SeparateIndex2 + 1).CurveIndex = OutCurveTextTag(SeparateIndex2 + 1).CurveIndex + 1
                            OutCurveTextTag(SeparateIndex2 + 1).CurveTag(OutCurveTextTag(SeparateIndex2 + 1).CurveIndex) = TempPtStruct(SeparateIndex1).CurveTag
                            TheAttribInfo3.StringValue = (SeparateIndex2 + 1).ToString()
                            CType(NXObjectManager.Get(OutCurveTextTag(SeparateIndex2 + 1).CurveTag(OutCurveTextTag(SeparateIndex2 + 1).CurveIndex)), NXObject).SetUserAttribute(TheAttribInfo3, Update.Option.Now)

                            If OutCurveTextTag(SeparateIndex2 + 1).CurveIndex = 0 Then
                                OutCurveTextTag(SeparateIndex2 + 1).xaMin = TempPtStruct(SeparateIndex1).xaMin
                                OutCurveTextTag(SeparateIndex2 + 1).xaMax = TempPtStruct(SeparateIndex1).xaMax
                            Else
                                If OutCurveTextTag(SeparateIndex2 + 1).xaMin > TempPtStruct(SeparateIndex1).xaMin Then
                                    OutCurveTextTag(SeparateIndex2 + 1).xaMin = TempPtStruct(SeparateIndex1).xaMin
                                End If
                                If OutCurveTextTag(SeparateIndex2 + 1).xaMax < TempPtStruct(SeparateIndex1).xaMax Then
                                    OutCurveTextTag(SeparateIndex2 + 1).xaMax = TempPtStruct(SeparateIndex1).xaMax
                                End If
                            End If

                            If OutCurveTextTag(SeparateIndex2 + 1).CurveIndex = 0 Then
                                OutCurveTextTag(SeparateIndex2 + 1).yrMinReal = TempPtStruct(SeparateIndex1).yrMin
                                OutCurveTextTag(SeparateIndex2 + 1).yrMaxReal = TempPtStruct(SeparateIndex1).yrMax
                            Else
                                If OutCurveTextTag(SeparateIndex2 + 1).yrMinReal > TempPtStruct(SeparateIndex1).yrMin Then
                                    OutCurveTextTag(SeparateIndex2 + 1).yrMinReal = TempPtStruct(SeparateIndex1).yrMin
                                End If
                                If OutCurveTextTag(SeparateIndex2 + 1).yrMaxReal < TempPtStruct(SeparateIndex1).yrMax Then
                                    OutCurveTextTag(SeparateIndex2 + 1).yrMaxReal = TempPtStruct(SeparateIndex1).yrMax
                                End If
                            End If
                            OutCurveTextTag(SeparateIndex2 + 1).yrMin = -TempCurveDist
                            OutCurveTextTag(SeparateIndex2 + 1).yrMax = TempCurveDist
                        End If
                    Next
                Next
            End If

            ' The group array already has this bound, so Preserve keeps all filled groups
            ' unchanged.
            ReDim Preserve OutCurveTextTag(OutCurveTextIndex)

            ' For every group, the orientation frame and center point are computed from the middle
            ' of its angle span, and the center-angle attribute is written to each member curve.
            For SeparateIndex1 = 0 To OutCurveTextIndex
                ' TempVect is the unit radial direction at the group's mid angle in the new WCS.
                ' After mapping to absolute it serves as the Y vector, and the X vector comes from
                ' Vect1XtoVect2 with the saved normal.
                TempVect(0) = Cos(0.5# * PiDivBy180 * (OutCurveTextTag(SeparateIndex1).xaMin + OutCurveTextTag(SeparateIndex1).xaMax))
                TempVect(1) = Sin(0.5# * PiDivBy180 * (OutCurveTextTag(SeparateIndex1).xaMin + OutCurveTextTag(SeparateIndex1).xaMax))
                TempVect(2) = 0.0#
                MapVectWCS_to_ACS(TempVect)
                Vect1XtoVect2(TempVect, ClassVect, YVect)
                UnitVect(YVect)

                OutCurveTextTag(SeparateIndex1).xVect_x = YVect(0)
                OutCurveTextTag(SeparateIndex1).xVect_y = YVect(1)
                OutCurveTextTag(SeparateIndex1).xVect_z = YVect(2)

                OutCurveTextTag(SeparateIndex1).yVect_x = TempVect(0)
                OutCurveTextTag(SeparateIndex1).yVect_y = TempVect(1)
                OutCurveTextTag(SeparateIndex1).yVect_z = TempVect(2)

                ' The center is on the mean radius at the mid angle. Its Z is the centroid height
                ' in the new WCS.
                ThisCurveCenterPt(0) = ThisRadius * Cos(0.5# * PiDivBy180 * (OutCurveTextTag(SeparateIndex1).xaMin + OutCurveTextTag(SeparateIndex1).xaMax))
                ThisCurveCenterPt(1) = ThisRadius * Sin(0.5# * PiDivBy180 * (OutCurveTextTag(SeparateIndex1).xaMin + OutCurveTextTag(SeparateIndex1).xaMax))
                ThisCurveCenterPt(2) = ThisCurveCenterPt_ACS(2)
                ' The loop runs over the group's filled tags only. A group with CurveIndex -1 gets
                ' no center-angle attribute.
                For SeparateIndex2 = 0 To OutCurveTextTag(SeparateIndex1).CurveIndex
                    ' Chk_CW picks the sense of the reported angle: 180 plus the polar angle, or
                    ' 180 minus it. For example, a mid angle of 12.5° gives 192.5 or 167.5.
                    If Chk_CW Then
                        ThisCenterAngle = 180.0# + RadianToDegree * Atan2(ThisCurveCenterPt(1), ThisCurveCenterPt(0))
                    Else
                        ThisCenterAngle = 180.0# - RadianToDegree * Atan2(ThisCurveCenterPt(1), ThisCurveCenterPt(0))
                    End If
                    TheAttribInfo.Title = "TheSeparateDriveCenterAngle"
                    ' The angle is padded to "000.000" and its dot replaced by an underscore. For
                    ' example, 192.5 becomes "192_500".
                    TheAttribInfo.StringValue = Format(ThisCenterAngle, "000.000").Replace(".", "_")
                    CType(NXObjectManager.Get(OutCurveTextTag(SeparateIndex1).CurveTag(SeparateIndex2)), NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Now)
                Next

                ' The center is converted back to absolute coordinates before it is stored,
                ' matching the absolute X and Y vectors.
                MapWCS_to_ACS(ThisCurveCenterPt)
                OutCurveTextTag(SeparateIndex1).cPt_x = ThisCurveCenterPt(0)
                OutCurveTextTag(SeparateIndex1).cPt_y = ThisCurveCenterPt(1)
                OutCurveTextTag(SeparateIndex1).cPt_z = ThisCurveCenterPt(2)

            Next

        Catch ex As Exception
            ' Any failure is shown to the user as a message box. The output arrays may then be
            ' only partly filled.
            MsgBox(ex.ToString)

        Finally
            ' The WCS saved at entry is restored on every exit path, undoing the temporary frame
            ' set up for the polar measurements.
            gate.ufSess.Csys.SetWcs(WorkWcs)

        End Try
    End Sub
End Module
