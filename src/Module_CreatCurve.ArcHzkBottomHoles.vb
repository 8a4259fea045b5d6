Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Drawings


Partial Module Module_CreatCurve

    ''' <summary>
    ''' Draws the bottom holes of one part along the arc centred at CenPt with radius ThisRadius,
    ''' from StartAngle to EndAngle in radians. Bolt size comes from the width bands or the manual
    ''' settings, and the layout from the arc-length band. Positions, sizes and counts are stored as
    ''' user attributes on The_Top_Hzk_Arc. ThisHzk is ByRef and gets back the bolt data, diameters
    ''' and bolt index actually used.
    ''' </summary>
    Private Sub DrawHzkBottomHole(ByVal CenPt() As Double, ByVal StartAngle As Double, ByVal EndAngle As Double,
                                   ByVal ThisRadius As Double, ByRef ThisHzk As HZK_Struct)


        ' Arc length in the units of ThisRadius, with the angles in radians. Abs drops the
        ' direction. Example: radius 100 over 0.4 rad gives 40.
        Dim ArchLenFull As Double = Math.Abs(ThisRadius * (EndAngle - StartAngle))
        ' The length bands test this value rounded to one decimal, so 37.96 already counts as
        ' 38.0. The top band's hole count uses the unrounded ArchLenFull instead.
        Dim ArchLen As Double = Math.Round(ArchLenFull, 1)

        ' Scratch point reused for every circle in this method. Each placement writes all three
        ' entries before the point is used, so no coordinate carries over from the previous hole
        ' into the next one.
        Dim Holecorrd(2) As Double
        ' Hole radius of the chosen bolt row. Every hole circle uses it: main holes, in-between
        ' holes and the extra bottom holes. It also feeds the end inset, the in-between offset and
        ' the HoleDia written back to the caller.
        Dim HoleRad As Double
        ' Counterbore radius. Only main-hole positions get a circle of this size. In-between holes
        ' and the extra bottom holes are drawn with HoleRad alone. It also widens the
        ' Hole_Sink_dDist offset.
        Dim SinkRad As Double
        ' An angle in radians, not a length. The alternating bands compare it with half of fi to
        ' decide whether the first and last in-between holes are pulled toward the ends.
        Dim Hole_sDist As Double
        ' Angle in radians from a pulled-in end to the nearest in-between hole. Only the first and
        ' last in-between holes of the alternating bands use it, and only when the end-pull test
        ' passes.
        Dim Hole_Sink_dDist As Double
        ' Last main-hole index, one less than the main-hole count. It sets the loop bounds, the
        ' size of TwoHoleDistCorrd and of both move tables, and it is written as the
        ' AttribLocalHoleIndexStr attribute.
        Dim HoleIndex As Integer
        ' i counts main holes. In the alternating bands j counts half-pitch steps, even for main
        ' holes and odd for in-between holes. k is the number of in-between holes, and it decides
        ' both the move-table size and which chord formula runs at the end.
        Dim i, j, k As Integer
        ' These defaults survive only when a manual bolt index lies outside 0 to 5.
        Dim BoltName As String = "M8"
        ' Default row index that matches the default name M8. Both are replaced whenever a row
        ' from 0 to 5 is chosen.
        Dim BoltIndex As Integer = 2
        ' Angular step between successive positions. It is the full main-hole pitch below 46, half
        ' of that pitch from 46 up, and the whole pulled-in span when HoleIndex is 0. It also
        ' feeds the TwoHoleDist chord.
        Dim fi As Double
        ' Original arc ends, copied before StartAngle and EndAngle are pulled in. Only the
        ' extra-hole placements read them.
        Dim HoleStartAngle As Double = StartAngle
        Dim HoleEndAngle As Double = EndAngle
        ' Radial offset of the extra bottom holes. It is added to the radius for the first hole
        ' and taken from it for the second.
        Dim Bottom_a As Double
        ' Written as DranoTix_HzkTapHoleRadMoveDist. No circle position in this method reads it.
        Dim Bottom_b As Double
        ' Count of extra bottom-hole circles as last set. It is written as
        ' DranoTix_HzkBottomAddStickHoleCount.
        Dim AddIndex As Integer
        ' Last filled slot of TwoHoleDistCorrd; -1 means none.
        Dim DoublePtIndex As Integer = -1
        ' Each layout sizes this before use. It stays Nothing in the two-hole layout with extra
        ' holes, which records no rounded points.
        Dim TwoHoleDistCorrd() As PointCoordStructure = Nothing
        ' Link keys for SaveHzkHoleLinkData, one each for holes, sinks, in-between and extra
        ' holes, the thread circles and the extra midpoint circle. Circles are stored under these
        ' exact strings.
        Dim Two_Bottom_Hole_Layer As String = "HZK_HOLE_0"
        Dim Two_Bottom_Sink_Layer As String = "HZK_HOLE_1"
        Dim Two_Bottom_AddHole_Layer As String = "HZK_HOLE_2"
        Dim Two_Bottom_AddSink_Layer As String = "HZK_HOLE_4"
        Dim Two_Bottom_HoleBolt_Layer As String = "HZK_HOLE_3"
        ' Passed to each CreateCircleFromWcsPt call and then to SaveHzkHoleLinkData. Each
        ' SaveHzkHoleAllIndexLinkDate call after a layout gets the value it holds after the last
        ' circle drawn, whatever layer that circle belongs to.
        Dim TheCircleTag As Tag = Tag.Null

        ' Side angle in degrees. Every use converts it to radians with Math.PI / 180.
        Dim ALeftRightAngle As Double = ThisHzk.Left_Right_Angle
        ' Only Type 0 uses the side angle. Any other type takes 0, which zeroes this sine and
        ' every tangent skew of the extra bottom holes.
        If ThisHzk.Type <> 0 Then ALeftRightAngle = 0

        ' The end offset grows by half the width times the sine of the side angle. Example:
        ' HoleEndDist 5, Width 20 and 30 degrees give 5 + 10 * 0.5 = 10.
        Dim HoleOffset As Double = ThisHzk.HoleEndDist + 0.5 * ThisHzk.Width * Math.Sin(ALeftRightAngle * Math.PI / 180.0)


        ' One Try covers the bolt choice, the layout and the attribute writes. An exception at any
        ' step skips everything after it, including the summary attributes at the end.
        Try
            ' Reset so that DranoTix_HzkTapHoleRadMoveDist reads 0 unless the default path of the
            ' 38 to 46 band sets it.
            Bottom_b = 0.0


            ' With manual diameters, HoleRad, SinkRad and BoltMRad are first taken from the
            ' entered values. Any HoleBoltIndex from 0 to 5 then replaces all three with that
            ' table row. Only an index outside 0 to 5 keeps the entered values. In that case the
            ' name stays at the default M8 and the other bolt fields keep whatever ThisHzk already
            ' holds.
            If ThisHzk.HoleDiaManu Then
                ' Example: HoleDia 9 gives HoleRad 4.5. The entered radii survive only when
                ' HoleBoltIndex lies outside 0 to 5.
                HoleRad = 0.5 * ThisHzk.HoleDia
                ' Example: HoleSinkDia 15 gives SinkRad 7.5.
                SinkRad = 0.5 * ThisHzk.HoleSinkDia
                ' The entered thread radius is the hole radius less 0.5. Example: HoleDia 9 gives
                ' 4.0.
                ThisHzk.BoltMRad = 0.5 * ThisHzk.HoleDia - 0.5
                ' The manual index picks the table row directly. The width is not consulted in
                ' this branch.
                BoltIndex = ThisHzk.HoleBoltIndex
                ' Each row here repeats the bolt data of the same row in the width-based branch
                ' below. The two copies are separate constants and must agree for a given index.
                If BoltIndex = 0 Then
                    ' HzkBottomHoleDia, HzkBottomSinkDia, HzkBottomMholeDia,
                    ' HzkBottomBoltHeadHeigth and HzkBottomBoltMateLen are all read at the same
                    ' index. Each must have entries 0 to 5 in the same bolt order as the names M4
                    ' to M16, or a row mixes sizes of different bolts.
                    HoleRad = 0.5 * HzkBottomHoleDia(0)
                    SinkRad = 0.5 * HzkBottomSinkDia(0)
                    ' Overwrites the thread radius just derived from HoleDia. The table diameter
                    ' is halved here as well.
                    ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(0)
                    BoltName = "M4"
                    ' BoltDia is the nominal size named in BoltName. BoltChmf is computed from it
                    ' after the branch.
                    ThisHzk.BoltDia = 4.0
                    ' Head diameters run 6.78, 9.78, 12.73, 15.73, 17.73 and 23.67 for rows 0 to
                    ' 5. Each row sets its chamfer radius to a tenth of its own head diameter.
                    ThisHzk.BoltHeadDia = 6.78
                    ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(0)
                    ' In every row the head chamfer radius is one tenth of the head diameter, e.g.
                    ' 6.78 gives 0.678.
                    ThisHzk.BoltHead_chmR = 0.678
                    ' Bolt_sLen is 1.4, 2.0, 2.5, 3.0, 3.5 and 4.0 from row 0 to row 5. From M6 up
                    ' it rises by 0.5 per row.
                    ThisHzk.Bolt_sLen = 1.4
                    ' BoltHeadLen and Bolt_WorkLen come from the tables rather than constants, so
                    ' they follow whatever those arrays hold.
                    ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(0)
                ElseIf BoltIndex = 1 Then
                    HoleRad = 0.5 * HzkBottomHoleDia(1)
                    SinkRad = 0.5 * HzkBottomSinkDia(1)
                    ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(1)
                    BoltName = "M6"
                    ThisHzk.BoltDia = 6.0
                    ThisHzk.BoltHeadDia = 9.78
                    ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(1)
                    ThisHzk.BoltHead_chmR = 0.978
                    ThisHzk.Bolt_sLen = 2.0
                    ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(1)
                ElseIf BoltIndex = 2 Then
                    HoleRad = 0.5 * HzkBottomHoleDia(2)
                    SinkRad = 0.5 * HzkBottomSinkDia(2)
                    ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(2)
                    BoltName = "M8"
                    ThisHzk.BoltDia = 8.0
                    ThisHzk.BoltHeadDia = 12.73
                    ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(2)
                    ThisHzk.BoltHead_chmR = 1.273
                    ThisHzk.Bolt_sLen = 2.5
                    ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(2)
                ElseIf BoltIndex = 3 Then
                    HoleRad = 0.5 * HzkBottomHoleDia(3)
                    SinkRad = 0.5 * HzkBottomSinkDia(3)
                    ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(3)
                    BoltName = "M10"
                    ThisHzk.BoltDia = 10.0
                    ThisHzk.BoltHeadDia = 15.73
                    ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(3)
                    ThisHzk.BoltHead_chmR = 1.573
                    ThisHzk.Bolt_sLen = 3.0
                    ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(3)
                ElseIf BoltIndex = 4 Then
                    HoleRad = 0.5 * HzkBottomHoleDia(4)
                    SinkRad = 0.5 * HzkBottomSinkDia(4)
                    ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(4)
                    BoltName = "M12"
                    ThisHzk.BoltDia = 12.0
                    ThisHzk.BoltHeadDia = 17.73
                    ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(4)
                    ThisHzk.BoltHead_chmR = 1.773
                    ThisHzk.Bolt_sLen = 3.5
                    ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(4)
                ElseIf BoltIndex = 5 Then
                    HoleRad = 0.5 * HzkBottomHoleDia(5)
                    SinkRad = 0.5 * HzkBottomSinkDia(5)
                    ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(5)
                    ' The width branch falls back to this same M16 row, so both branches agree on
                    ' the largest bolt.
                    BoltName = "M16"
                    ThisHzk.BoltDia = 16.0
                    ThisHzk.BoltHeadDia = 23.67
                    ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(5)
                    ThisHzk.BoltHead_chmR = 2.367
                    ThisHzk.Bolt_sLen = 4.0
                    ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(5)
                End If
            Else
                ' Cases are tested in order and the first true one wins, so the bands rely on
                ' Hzk_Width_Div rising from index 0 to 4. A width at or above Hzk_Width_Div(4), or
                ' one that fails every comparison, falls to M16.
                Select Case True
                    ' Example: with Hzk_Width_Div at 20, 30, 40, 50 and 60, width 15 takes M4,
                    ' width 35 takes M8 and width 60 takes M16.
                    Case ThisHzk.Width < Hzk_Width_Div(0)
                        HoleRad = 0.5 * HzkBottomHoleDia(0)
                        SinkRad = 0.5 * HzkBottomSinkDia(0)
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(0)
                        BoltName = "M4"
                        ThisHzk.BoltDia = 4.0
                        ' In this branch the row index comes from the width. It is later written
                        ' back to HoleBoltIndex, so the caller sees which row was chosen.
                        BoltIndex = 0
                        ThisHzk.BoltHeadDia = 6.78
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(0)
                        ThisHzk.BoltHead_chmR = 0.678
                        ThisHzk.Bolt_sLen = 1.4
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(0)
                    ' The earlier case already failed, so the lower bound holds here and only the
                    ' upper bound decides. And evaluates both sides, which has no side effect for
                    ' plain comparisons.
                    Case ThisHzk.Width >= Hzk_Width_Div(0) And ThisHzk.Width < Hzk_Width_Div(1)
                        HoleRad = 0.5 * HzkBottomHoleDia(1)
                        SinkRad = 0.5 * HzkBottomSinkDia(1)
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(1)
                        BoltName = "M6"
                        ThisHzk.BoltDia = 6.0
                        BoltIndex = 1
                        ThisHzk.BoltHeadDia = 9.78
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(1)
                        ThisHzk.BoltHead_chmR = 0.978
                        ThisHzk.Bolt_sLen = 2.0
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(1)
                    Case ThisHzk.Width >= Hzk_Width_Div(1) And ThisHzk.Width < Hzk_Width_Div(2)
                        HoleRad = 0.5 * HzkBottomHoleDia(2)
                        SinkRad = 0.5 * HzkBottomSinkDia(2)
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(2)
                        BoltName = "M8"
                        ThisHzk.BoltDia = 8.0
                        BoltIndex = 2
                        ThisHzk.BoltHeadDia = 12.73
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(2)
                        ThisHzk.BoltHead_chmR = 1.273
                        ThisHzk.Bolt_sLen = 2.5
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(2)
                    Case ThisHzk.Width >= Hzk_Width_Div(2) And ThisHzk.Width < Hzk_Width_Div(3)
                        HoleRad = 0.5 * HzkBottomHoleDia(3)
                        SinkRad = 0.5 * HzkBottomSinkDia(3)
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(3)
                        BoltName = "M10"
                        ThisHzk.BoltDia = 10.0
                        BoltIndex = 3
                        ThisHzk.BoltHeadDia = 15.73
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(3)
                        ThisHzk.BoltHead_chmR = 1.573
                        ThisHzk.Bolt_sLen = 3.0
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(3)
                    Case ThisHzk.Width >= Hzk_Width_Div(3) And ThisHzk.Width < Hzk_Width_Div(4)
                        HoleRad = 0.5 * HzkBottomHoleDia(4)
                        SinkRad = 0.5 * HzkBottomSinkDia(4)
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(4)
                        BoltName = "M12"
                        ThisHzk.BoltDia = 12.0
                        BoltIndex = 4
                        ThisHzk.BoltHeadDia = 17.73
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(4)
                        ThisHzk.BoltHead_chmR = 1.773
                        ThisHzk.Bolt_sLen = 3.5
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(4)
                    ' Reached for a width at or above Hzk_Width_Div(4). The row repeats row 5 of
                    ' the manual branch.
                    Case Else
                        HoleRad = 0.5 * HzkBottomHoleDia(5)
                        SinkRad = 0.5 * HzkBottomSinkDia(5)
                        ThisHzk.BoltMRad = 0.5 * HzkBottomMholeDia(5)
                        BoltName = "M16"
                        ThisHzk.BoltDia = 16.0
                        BoltIndex = 5
                        ThisHzk.BoltHeadDia = 23.67
                        ThisHzk.BoltHeadLen = HzkBottomBoltHeadHeigth(5)
                        ThisHzk.BoltHead_chmR = 2.367
                        ThisHzk.Bolt_sLen = 4.0
                        ThisHzk.Bolt_WorkLen = HzkBottomBoltMateLen(5)

                End Select
            End If

            ' The chamfer is the gap between the nominal bolt radius and the thread radius.
            ' Example: BoltDia 8 with BoltMRad 3.4 gives 0.6.
            ThisHzk.BoltChmf = 0.5 * ThisHzk.BoltDia - ThisHzk.BoltMRad

            ' These values go back to the caller through ByRef, so later calls see the sizes
            ' actually used. The extra bottom holes below read ThisHzk.HoleDia, so this line must
            ' run before them.
            ThisHzk.HoleDia = 2.0 * HoleRad
            ' When no table row replaced the entered sizes, doubling the radius gives back the
            ' entered diameter, so the value does not change.
            ThisHzk.HoleSinkDia = 2.0 * SinkRad
            ' In manual mode an index outside 0 to 5 is written back unchanged, while HoleDia and
            ' HoleSinkDia keep the entered sizes.
            ThisHzk.HoleBoltIndex = BoltIndex


            ' Angle by which both ends are pulled in: end offset plus one hole radius, as arc
            ' length over ThisRadius. Example: HoleOffset 10, HoleRad 4.5 and ThisRadius 100 give
            ' 0.145 rad. The bands from 46 up use this value as it stands, and the two shorter
            ' bands compute the same value again. ThisRadius must be nonzero here and in every
            ' other arc-to-angle step.
            Hole_sDist = (HoleOffset + HoleRad) / ThisRadius
            ' Angle from a main hole to its nearest in-between hole: hole radius, sink radius and
            ' Hzk_Hole_Distance_Sink, taken as arc length over the radius. The sign follows
            ' Radius_1. A negative Radius_1 reverses the offset, and a zero Radius_1 makes it 0,
            ' which puts that in-between hole on top of the end main hole.
            Hole_Sink_dDist = Math.Sign(Radius_1) * (HoleRad + SinkRad + Hzk_Hole_Distance_Sink) / ThisRadius   ' 沉孔到小孔的距离

            ' Taken from the angles as passed in, before the ends are pulled in. It is stored only
            ' when HzkHoleDistRoundID is set.
            Dim MidAngle As Double = 0.5 * (StartAngle + EndAngle)  '   中间角度

            ' HoleNumCount is read for the count only under this flag. Every band checks the flag
            ' again before it uses the count.
            If ThisHzk.HoleNumManu Then
                ' A manual count below 1 is raised to 1 and written back, so HoleIndex =
                ' HoleNumCount - 1 is never negative.
                If ThisHzk.HoleNumCount <= 1 Then
                    ' Written back through ByRef, so the caller also sees the raised count.
                    ThisHzk.HoleNumCount = 1
                End If
            End If


            ' With hole moving off, both move indexes go to -1. Every move lookup below, and the
            ' link-move attributes at the end, check for an index of 0 or more.
            If ThisHzk.HoleMove = False Then
                ' Neither index is declared in this method. Without this reset they would keep the
                ' values from an earlier call.
                HzkHoleMoveIndex = -1
                HzkLinkHoleMoveIndex = -1
            End If

            ' AddIndex ends at 2 in the shortest band when extra holes are drawn. In the 38 to 46
            ' band it ends at 1, because the last step there is the single midpoint circle. It
            ' stays 0 when no extra bottom holes are drawn.
            AddIndex = 0
            ' Angular shift from the hole-move table. It stays 0 unless hole moving applies, and
            ' once set it carries into the next placement until it is reassigned.
            Dim OneLine_Move_Dist As Double = 0.0

            ' Bands by rounded arc length. Under 38 there is one hole unless a manual count is
            ' given, and from 38 to 46 there are two end holes. From 46 up, main holes alternate
            ' with in-between holes. Cases are tested in order, so the 46 band exists only while
            ' Hzk_Hole_Distance_Delat is above 46.
            Select Case True
                ' Both bounds test the rounded ArchLen. Example: 37.94 rounds to 37.9 and stays in
                ' this band.
                Case ArchLen < 38.0


                    If ThisHzk.HoleNumManu Then ' 手动确定点数
                        ' Same formula as the value computed after the bolt choice, so the result
                        ' does not change.
                        Hole_sDist = (HoleOffset + HoleRad) / ThisRadius
                        ' StartAngle and EndAngle are ByVal, so the caller's values stay
                        ' unchanged. The inset is added to the start and taken from the end, which
                        ' moves both inward only when EndAngle is greater than StartAngle. If the
                        ' arc is shorter than twice the inset, StartAngle passes EndAngle and fi
                        ' turns negative.
                        StartAngle = StartAngle + Hole_sDist
                        EndAngle = EndAngle - Hole_sDist

                        ' A count of 1 gives HoleIndex 0. Only i = 0 then runs, and StartAngle + 0
                        ' * fi puts the single hole at the pulled-in start, not at the middle.
                        HoleIndex = ThisHzk.HoleNumCount - 1
                        ' HoleIndex is the last hole index, one less than the count. A single hole
                        ' gets fi equal to the whole span. That fi only feeds
                        ' DranoTix_TwoHoleDist, which is written as 0.0 when HoleIndex is 0.
                        If HoleIndex <= 0 Then
                            fi = EndAngle - StartAngle
                        Else
                            ' Even spacing with no in-between holes, so fi is the full pitch.
                            ' Example: 0.6 rad over HoleIndex 3 puts the holes 0.2 rad apart.
                            fi = (EndAngle - StartAngle) / (HoleIndex)
                        End If
                        ' This band has no in-between holes, so k is 0 and the final chord uses fi
                        ' directly.
                        k = 0

                        ' RoundHoleDist runs only when per-point rounding is off. Its first
                        ' argument is 1 where fi is the full pitch and 2 in the bands where fi is
                        ' half the pitch.
                        If HzkHoleDistRoundID = False Then
                            RoundHoleDist(1, ThisRadius, HoleIndex, StartAngle, EndAngle, fi)
                        End If


                        ' The move table is sized only while hole moving is on. Otherwise
                        ' HzkHoleMoveIndex is already -1 and no entry is read.
                        If ThisHzk.HoleMove Then
                            ' With no in-between holes k is 0, so the move table needs entries 0
                            ' to HoleIndex. ReDim Preserve keeps the existing entries and gives
                            ' any new ones their default value.
                            HzkHoleMoveIndex = HoleIndex + k
                            ' The upper bound is one slot past the last entry this layout reads.
                            ' Example: HoleIndex 2 and k 0 give bounds 0 to 3.
                            ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                            ' Equal to HoleIndex in every band. It bounds the LINKHOLE_MOVE
                            ' attribute loop at the end.
                            HzkLinkHoleMoveIndex = HoleIndex
                            ' The link table holds one entry per main hole, indexed by i. ReDim
                            ' Preserve also drops any entries past HoleIndex.
                            ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)

                        End If

                        ' One slot per main hole for the rounded positions, filled from 0 through
                        ' DoublePtIndex.
                        ReDim TwoHoleDistCorrd(HoleIndex)

                        ' Example: HoleIndex 2, fi 0.2 and a pulled-in start of 0.1 rad place the
                        ' holes at 0.1, 0.3 and 0.5 rad before any move.
                        For i = 0 To HoleIndex
                            ' HzkHoleMoveIndex was just set to HoleIndex + k, so when hole moving
                            ' is on this test holds for every i.
                            If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                ' The stored move is an arc length, and dividing by the radius
                                ' turns it into an angle. Example: a move of 5 on radius 100
                                ' shifts the hole by 0.05 rad.
                                OneLine_Move_Dist = HzkHoleMoveArcLen(i).MoveArcLen / ThisRadius

                                ' Copies the move into the link table under main-hole index i. The
                                ' LINKHOLE_MOVE_LEN and LINKHOLE_MOVE_DEL attributes at the end
                                ' are written from these copies.
                                HzkLinkHoleMoveArcLen(i).MoveArcLen = HzkHoleMoveArcLen(i).MoveArcLen
                                HzkLinkHoleMoveArcLen(i).DeleteThisHole = HzkHoleMoveArcLen(i).DeleteThisHole

                            End If


                            ' Example: a centre at the origin, radius 100 and a final angle of 0.2
                            ' rad give x 98.01 and y 19.87.
                            Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + i * fi + OneLine_Move_Dist)
                            Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + i * fi + OneLine_Move_Dist)
                            ' Every hole lies in the plane of the centre, so z is copied rather
                            ' than computed.
                            Holecorrd(2) = CenPt(2)

                            ' With rounding on, the point is adjusted before any circle is drawn.
                            ' The adjusted point is the one recorded and saved as attributes.
                            If HzkHoleDistRoundID Then

                                RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                ' Each main hole adds at most one slot. DoublePtIndex therefore
                                ' never passes HoleIndex and stays inside TwoHoleDistCorrd.
                                DoublePtIndex = DoublePtIndex + 1
                                TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                                TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                                TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                            End If

                            ' Each main position gets three concentric circles: the hole (kind 0),
                            ' the sink (kind 1) and the thread radius (kind 3). Each is linked
                            ' under its own layer name with the same index.
                            CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, i, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            ' The link index here is i. The alternating bands pass j, so one
                            ' main-hole number maps to different link indexes in different bands.
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, i)

                            CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, i, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, i)

                            ' The thread circle uses BoltMRad from the chosen row, or the entered
                            ' value when the manual index lies outside 0 to 5.
                            CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, i, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, i)

                            ' Position attributes are keyed by the main-hole number i, so in the
                            ' bands with in-between holes only main holes get them.
                            ' Double.ToString follows the current culture, so these strings must
                            ' be read back with the same culture.
                            TheHzkAttribInfo.Title = AttribLocalCptStr_X + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                            ' Every attribute write passes Update.Option.Now, so the part updates
                            ' after each one.
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            ' Y uses the same suffix scheme as X, so the three attributes of one
                            ' hole share index i.
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            ' Z stores the centre's z unchanged.
                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)



                        Next
                        ' After the loop i is HoleIndex + 1, so i - 1 is the last index drawn.
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Hole_Layer, i - 1)
                        ' Unlike the single-hole path below, this path also stamps HZK_HOLE_2 with
                        ' the last index, although it draws no circle under that key.
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Sink_Layer, i - 1)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_AddHole_Layer, i - 1)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_HoleBolt_Layer, i - 1)

                    Else ' 小于38毫米，孔数为1个

                        ' No manual count: a single hole at the middle of the pulled-in span.
                        Hole_sDist = (HoleOffset + HoleRad) / ThisRadius


                        ' Both ends move inward by the same angle. The midpoint of the pulled-in
                        ' span therefore equals the midpoint of the original arc.
                        StartAngle = StartAngle + Hole_sDist
                        EndAngle = EndAngle - Hole_sDist
                        ' fi holds the whole span. With HoleIndex 0 it only reaches the chord, and
                        ' the written distance is still 0.0.
                        fi = EndAngle - StartAngle

                        HoleIndex = 0
                        k = 0


                        If ThisHzk.HoleMove Then
                            ' With HoleIndex and k both 0, the move index is 0 and only entry 0 is
                            ' read.
                            HzkHoleMoveIndex = HoleIndex + k
                            ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                            HzkLinkHoleMoveIndex = HoleIndex
                            ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)
                        End If

                        ' The test sits outside any loop because there is only one hole. The move
                        ' shifts the midpoint by MoveArcLen divided by the radius.
                        If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                            OneLine_Move_Dist = HzkHoleMoveArcLen(0).MoveArcLen / ThisRadius

                            HzkLinkHoleMoveArcLen(0).MoveArcLen = HzkHoleMoveArcLen(0).MoveArcLen
                            HzkLinkHoleMoveArcLen(0).DeleteThisHole = HzkHoleMoveArcLen(0).DeleteThisHole


                        End If
                        ' One slot. It is filled only when rounding is on.
                        ReDim TwoHoleDistCorrd(HoleIndex)

                        ' Midpoint of the pulled-in span plus any stored move.
                        Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(0.5 * (StartAngle + EndAngle) + OneLine_Move_Dist)
                        Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(0.5 * (StartAngle + EndAngle) + OneLine_Move_Dist)
                        Holecorrd(2) = CenPt(2)

                        If HzkHoleDistRoundID Then

                            RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                            DoublePtIndex = DoublePtIndex + 1
                            TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                            TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                            TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                        End If

                        ' Circle index and link index are both fixed at 0 for the single hole.
                        CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, 0, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, 0)

                        CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, 0, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, 0)

                        CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, 0, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, 0)

                        ' The index is the literal text 0, matching what i.ToString gives for the
                        ' first hole in the loops.
                        TheHzkAttribInfo.Title = AttribLocalCptStr_X + "0"
                        TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y + "0"
                        TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z + "0"
                        TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
                        ' This path stamps the hole, sink and thread keys but not HZK_HOLE_2.
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Hole_Layer, 0)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Sink_Layer, 0)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_HoleBolt_Layer, 0)
                    End If


                    ' 底部增加孔
                    If ThisHzk.HoleAddUsed And (HZK_Data_Index = 0) Then
                        ' Extra holes are drawn only for data index 0, whichever of the paths
                        ' above placed the main hole.
                        AddIndex = 1
                        ' Measured from the original arc ends kept in HoleStartAngle and
                        ' HoleEndAngle, not from the pulled-in angles. The distance is HoleAddDist
                        ' plus one hole radius, turned into an angle.
                        Dim AddHole_sDist As Double = (ThisHzk.HoleAddDist + HoleRad) / ThisRadius
                        ' Radial offset: half the width, less one hole radius and HoleAddDist.
                        ' Example: Width 30, HoleRad 4.5 and HoleAddDist 5 give 5.5. A negative
                        ' result is cut to 0 before the points are placed.
                        Bottom_a = 0.5 * ThisHzk.Width - HoleRad - ThisHzk.HoleAddDist
                        ' A small angular correction for the radial offset. Here 0.5 *
                        ' ThisHzk.HoleDia equals HoleRad, because HoleDia was set from it above.
                        ' Example: HoleRad 4.5, Bottom_a 5.5 and radius 100 give 0.002475 rad.
                        Dim AddHole_dDist As Double = 0.5 * ThisHzk.HoleDia * Bottom_a / (ThisRadius * ThisRadius)

                        ' Side-angle skew. The tangent is 0 for an angle of 0 or a Type other than
                        ' 0. Both holes then sit HoleAddDist + HoleRad of arc in from the ends,
                        ' less the small correction.
                        AddHole_sDist = AddHole_sDist + (HoleRad + ThisHzk.HoleAddDist - ThisHzk.CornerRadius) * Math.Tan(ALeftRightAngle * Math.PI / 180.0) / ThisRadius
                        ' The clamp runs after AddHole_dDist was computed. With a negative
                        ' Bottom_a the correction turns negative and moves the angle the other
                        ' way, while the radius stays ThisRadius. Example: Width 10, HoleRad 4.5
                        ' and HoleAddDist 5 give Bottom_a -4.5 and a correction of -0.002025 rad
                        ' on radius 100.
                        If Bottom_a < 0.0 Then Bottom_a = 0.0
                        ' Example: Bottom_a 5.5 on radius 100 puts the first extra hole on radius
                        ' 105.5, measured forward from the original start angle.
                        Holecorrd(0) = CenPt(0) + (ThisRadius + Bottom_a) * Math.Cos(HoleStartAngle + AddHole_sDist - AddHole_dDist)
                        Holecorrd(1) = CenPt(1) + (ThisRadius + Bottom_a) * Math.Sin(HoleStartAngle + AddHole_sDist - AddHole_dDist)
                        Holecorrd(2) = CenPt(2)

                        If HzkHoleDistRoundID Then
                            ' Rounded on the offset radius, not on ThisRadius.
                            RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius + Bottom_a, StartAngle, EndAngle)
                        End If

                        ' Kind 4 with index 0, linked under HZK_HOLE_2, the same key the
                        ' in-between holes use in the longer bands.
                        CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 4, 0, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, 0)

                        ' The second hole gets a further skew of twice Bottom_a plus a quarter of
                        ' CornerRadius, again scaled by the tangent.
                        AddHole_sDist = AddHole_sDist + (2 * Bottom_a + 0.25 * ThisHzk.CornerRadius) * Math.Tan(ALeftRightAngle * Math.PI / 180.0) / ThisRadius
                        AddIndex = 2
                        ' The second extra hole sits on radius ThisRadius - Bottom_a. It is
                        ' measured back from the original end angle, with the same correction
                        ' subtracted as for the first hole.
                        Holecorrd(0) = CenPt(0) + (ThisRadius - Bottom_a) * Math.Cos(HoleEndAngle - AddHole_sDist - AddHole_dDist)
                        Holecorrd(1) = CenPt(1) + (ThisRadius - Bottom_a) * Math.Sin(HoleEndAngle - AddHole_sDist - AddHole_dDist)
                        Holecorrd(2) = CenPt(2)

                        If HzkHoleDistRoundID Then
                            RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius - Bottom_a, StartAngle, EndAngle)
                        End If

                        ' Index 1 for both circle and link. Only this second circle gets the
                        ' all-index stamp for HZK_HOLE_2, with index 1.
                        CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 4, 1, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, 1)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_AddHole_Layer, 1)

                    End If
                ' Without a manual count this band draws exactly two main holes, one at each
                ' pulled-in end. Example: an arc length of 40 lands here.
                Case (ArchLen >= 38.0) And (ArchLen < 46.0)
                    ' Corner positions whose straight-line midpoint places the extra circle after
                    ' the layout. Both start at zero. They are set only by the manual path or by
                    ' the extra-hole path, and the midpoint circle is drawn only when extra holes
                    ' are on.
                    Dim Top_Left_Dist(2) As Double
                    Dim Top_Right_Dist(2) As Double
                    If ThisHzk.HoleNumManu Then
                        ' Manual path: both corners are the arc point at MidAngle. When the extra
                        ' midpoint circle is drawn, it therefore lands on the middle of the
                        ' original arc.
                        Top_Left_Dist(0) = CenPt(0) + ThisRadius * Math.Cos(MidAngle)
                        Top_Left_Dist(1) = CenPt(1) + ThisRadius * Math.Sin(MidAngle)
                        Top_Left_Dist(2) = CenPt(2)
                        Top_Right_Dist(0) = Top_Left_Dist(0)
                        Top_Right_Dist(1) = Top_Left_Dist(1)
                        Top_Right_Dist(2) = Top_Left_Dist(2)
                        ' Same inset formula as before. The manual path in this band spreads holes
                        ' exactly as the shortest band's manual path does.
                        Hole_sDist = (HoleOffset + HoleRad) / ThisRadius
                        StartAngle = StartAngle + Hole_sDist
                        EndAngle = EndAngle - Hole_sDist

                        ' Same count rule as the shortest band: a count of 1 gives a single hole
                        ' at the pulled-in start.
                        HoleIndex = ThisHzk.HoleNumCount - 1
                        If HoleIndex <= 0 Then
                            fi = EndAngle - StartAngle
                        Else
                            fi = (EndAngle - StartAngle) / (HoleIndex)
                        End If
                        k = 0

                        If HzkHoleDistRoundID = False Then
                            RoundHoleDist(1, ThisRadius, HoleIndex, StartAngle, EndAngle, fi)
                        End If

                        If ThisHzk.HoleMove Then
                            HzkHoleMoveIndex = HoleIndex + k
                            ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                            HzkLinkHoleMoveIndex = HoleIndex
                            ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)

                        End If

                        ReDim TwoHoleDistCorrd(HoleIndex)
                        ' Example: a manual count of 3 on a pulled-in span of 0.4 rad gives fi
                        ' 0.2, with holes at the start, the middle and the end of that span.
                        For i = 0 To HoleIndex
                            If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                OneLine_Move_Dist = HzkHoleMoveArcLen(i).MoveArcLen / ThisRadius

                                HzkLinkHoleMoveArcLen(i).MoveArcLen = HzkHoleMoveArcLen(i).MoveArcLen
                                HzkLinkHoleMoveArcLen(i).DeleteThisHole = HzkHoleMoveArcLen(i).DeleteThisHole


                            End If

                            Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + i * fi + OneLine_Move_Dist)
                            Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + i * fi + OneLine_Move_Dist)
                            Holecorrd(2) = CenPt(2)

                            If HzkHoleDistRoundID Then

                                RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                DoublePtIndex = DoublePtIndex + 1
                                TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                                TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                                TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                            End If

                            CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, i, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, i)

                            CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, i, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, i)

                            CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, i, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, i)

                            ' Here the attribute index is i, the same as the circle and link
                            ' indexes, because this band has no in-between holes.
                            TheHzkAttribInfo.Title = AttribLocalCptStr_X + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
                        Next
                    Else
                        Hole_sDist = (HoleOffset + HoleRad) / ThisRadius
                        StartAngle = StartAngle + Hole_sDist
                        EndAngle = EndAngle - Hole_sDist

                        ' Example: an original span of 0.45 rad with Hole_sDist 0.145 leaves 0.16
                        ' rad, so the two holes sit 0.16 rad apart.
                        fi = EndAngle - StartAngle
                        ' Two holes, one at each pulled-in end, with fi spanning the whole gap
                        ' between them.
                        HoleIndex = 1

                        k = 0
                        If HzkHoleDistRoundID = False Then
                            RoundHoleDist(1, ThisRadius, HoleIndex, StartAngle, EndAngle, fi)
                        End If

                        If ThisHzk.HoleMove Then
                            HzkHoleMoveIndex = HoleIndex + k
                            ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                            HzkLinkHoleMoveIndex = HoleIndex
                            ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)
                        End If

                        ' Bottom_b is set only in this branch. Everywhere else
                        ' DranoTix_HzkTapHoleRadMoveDist is written as 0. Example: Width 30,
                        ' HoleRad 4.5 and HoleOffset 5 give 5.5. A negative value is cut to 0.
                        Bottom_b = 0.5 * ThisHzk.Width - HoleRad - HoleOffset
                        If Bottom_b < 0.0 Then Bottom_b = 0.0
                        ' With extra holes in the two-hole layout, the two end holes themselves
                        ' move off the arc, the first outward and the second inward. They carry
                        ' the hole, sink and thread circles and the index 0 and 1 attributes. The
                        ' offsets here use HoleEndDist, where the shortest band uses HoleAddDist.
                        If ThisHzk.HoleAddUsed And (HZK_Data_Index = 0) Then
                            Dim AddHole_sDist As Double

                            ' AddIndex goes 1, then 2 in this block, and is set back to 1 for the
                            ' midpoint circle.
                            AddIndex = 1
                            ' Unlike HoleOffset, this start distance has no half-width sine term.
                            ' The side-angle skew is added separately through the tangent below.
                            AddHole_sDist = (ThisHzk.HoleEndDist + HoleRad) / ThisRadius
                            ' Example: Width 30, HoleRad 4.5 and HoleEndDist 5 give 5.5. With a
                            ' side angle of 0 this equals the Bottom_b just computed, since
                            ' HoleOffset is then HoleEndDist.
                            Bottom_a = 0.5 * ThisHzk.Width - HoleRad - ThisHzk.HoleEndDist
                            ' As in the shortest band, this is computed before the clamp below, so
                            ' a negative Bottom_a reverses the correction.
                            Dim AddHole_dDist As Double = 0.5 * ThisHzk.HoleDia * Bottom_a / (ThisRadius * ThisRadius)
                            AddHole_sDist = AddHole_sDist + (HoleRad + ThisHzk.HoleEndDist - ThisHzk.CornerRadius) * Math.Tan(ALeftRightAngle * Math.PI / 180.0) / ThisRadius
                            If Bottom_a < 0.0 Then Bottom_a = 0.0
                            ' Outward end hole on radius ThisRadius + Bottom_a, at the original
                            ' start plus the inset, less the correction.
                            Holecorrd(0) = CenPt(0) + (ThisRadius + Bottom_a) * Math.Cos(HoleStartAngle + AddHole_sDist - AddHole_dDist)
                            Holecorrd(1) = CenPt(1) + (ThisRadius + Bottom_a) * Math.Sin(HoleStartAngle + AddHole_sDist - AddHole_dDist)
                            Holecorrd(2) = CenPt(2)

                            ' This copy is taken before rounding. The midpoint circle drawn after
                            ' this block uses it.
                            Top_Left_Dist(0) = Holecorrd(0)
                            Top_Left_Dist(1) = Holecorrd(1)
                            Top_Left_Dist(2) = Holecorrd(2)

                            If HzkHoleDistRoundID Then
                                RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius + Bottom_a, StartAngle, EndAngle)
                            End If

                            ' Unlike the shortest band's extra holes, these positions get the full
                            ' hole, sink and thread circles under the main-hole keys, with indexes
                            ' 0 and 1.
                            CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, 0, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, 0)

                            CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, 0, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, 0)

                            CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, 0, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, 0)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_X + "0"
                            TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y + "0"
                            TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z + "0"
                            TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            ' With a side angle of 0 the tangent is 0, so the second hole uses the
                            ' same AddHole_sDist as the first.
                            AddHole_sDist = AddHole_sDist + (2 * Bottom_a + 0.25 * ThisHzk.CornerRadius) * Math.Tan(ALeftRightAngle * Math.PI / 180.0) / ThisRadius
                            AddIndex = 2
                            ' Inward end hole on radius ThisRadius - Bottom_a, measured back from
                            ' the original end angle.
                            Holecorrd(0) = CenPt(0) + (ThisRadius - Bottom_a) * Math.Cos(HoleEndAngle - AddHole_sDist - AddHole_dDist)
                            Holecorrd(1) = CenPt(1) + (ThisRadius - Bottom_a) * Math.Sin(HoleEndAngle - AddHole_sDist - AddHole_dDist)
                            Holecorrd(2) = CenPt(2)
                            ' Corner copy taken before rounding, as for the first corner.
                            Top_Right_Dist(0) = Holecorrd(0)
                            Top_Right_Dist(1) = Holecorrd(1)
                            Top_Right_Dist(2) = Holecorrd(2)

                            If HzkHoleDistRoundID Then
                                RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius - Bottom_a, StartAngle, EndAngle)
                            End If

                            CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, 1, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, 1)

                            CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, 1, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, 1)

                            CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, 1, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, 1)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_X + "1"
                            TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y + "1"
                            TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z + "1"
                            TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
                        Else
                            ' Plain two-hole layout. The positions lie on the arc itself at the
                            ' two pulled-in ends, with moves applied when hole moving is on.
                            ReDim TwoHoleDistCorrd(HoleIndex)
                            For i = 0 To HoleIndex
                                If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                    OneLine_Move_Dist = HzkHoleMoveArcLen(i).MoveArcLen / ThisRadius

                                    HzkLinkHoleMoveArcLen(i).MoveArcLen = HzkHoleMoveArcLen(i).MoveArcLen
                                    HzkLinkHoleMoveArcLen(i).DeleteThisHole = HzkHoleMoveArcLen(i).DeleteThisHole


                                End If

                                ' i * fi is 0 for the first hole and the whole pulled-in span for
                                ' the second, so the holes sit exactly at the pulled-in ends.
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + i * fi + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + i * fi + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then

                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                    DoublePtIndex = DoublePtIndex + 1
                                    TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                                    TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                                    TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                                End If

                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, i, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, i)

                                CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, i, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, i)

                                CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, i, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, i)

                                TheHzkAttribInfo.Title = AttribLocalCptStr_X + i.ToString
                                TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                                TheHzkAttribInfo.Title = AttribLocalCptStr_Y + i.ToString
                                TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                                TheHzkAttribInfo.Title = AttribLocalCptStr_Z + i.ToString
                                TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
                            Next
                        End If

                    End If
                    ' HoleIndex is 1 on the default path and the manual index otherwise. Unlike
                    ' the shortest band's manual path, HZK_HOLE_2 is not stamped here.
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Hole_Layer, HoleIndex)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Sink_Layer, HoleIndex)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_HoleBolt_Layer, HoleIndex)

                    ' The midpoint circle is drawn after the all-index stamps above, so it gets
                    ' its own stamp under HZK_HOLE_4.
                    If ThisHzk.HoleAddUsed And (HZK_Data_Index = 0) Then
                        AddIndex = 1
                        ' Straight-line midpoint of the two unrounded corner positions, not a
                        ' point on the arc. It is moved only when rounding is on.
                        Holecorrd(0) = 0.5 * (Top_Left_Dist(0) + Top_Right_Dist(0))
                        Holecorrd(1) = 0.5 * (Top_Left_Dist(1) + Top_Right_Dist(1))
                        Holecorrd(2) = 0.5 * (Top_Left_Dist(2) + Top_Right_Dist(2))
                        If HzkHoleDistRoundID Then
                            RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                        End If
                        ' Kind 4, as for the shortest band's extra holes, but linked under
                        ' HZK_HOLE_4 instead of HZK_HOLE_2.
                        CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 4, 0, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddSink_Layer, 0)

                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_AddSink_Layer, 0)
                    End If

                ' In this band and above, main holes alternate with in-between holes on the same
                ' arc.
                Case (ArchLen >= 46.0) And (ArchLen < Hzk_Hole_Distance_Delat)
                    ' 46<= ArchLen <Hzk_Hole_Distance_Delat
                    If ThisHzk.HoleNumManu Then
                        ' Hole_sDist here is the value computed after the bolt choice. The bands
                        ' from 46 up do not compute it again.
                        StartAngle = StartAngle + Hole_sDist
                        EndAngle = EndAngle - Hole_sDist

                        HoleIndex = ThisHzk.HoleNumCount - 1
                        If HoleIndex <= 0 Then
                            ' With a manual count of 1, fi is the whole span but only j = 0 is
                            ' drawn. The single hole sits at the pulled-in start, and no
                            ' in-between hole follows.
                            fi = EndAngle - StartAngle
                        Else
                            ' Here fi is half the main-hole pitch, because an in-between hole
                            ' takes every odd step. Example: a span of 0.8 rad with HoleIndex 2
                            ' gives fi 0.2, with main holes 0.4 rad apart.
                            fi = (EndAngle - StartAngle) / (2 * HoleIndex)
                        End If
                        ' k counts in-between holes, one per gap between main holes. It is saved
                        ' as DranoTix_HzkBottomStickHoleCount.
                        k = HoleIndex
                        ' Mode 2 tells RoundHoleDist that fi is half the main-hole pitch in this
                        ' layout.
                        If HzkHoleDistRoundID = False Then
                            RoundHoleDist(2, ThisRadius, HoleIndex, StartAngle, EndAngle, fi)
                        End If
                        If ThisHzk.HoleMove Then
                            ' The move table covers every step j from 0 to 2 * HoleIndex, main and
                            ' in-between alike. The link table keeps main holes only.
                            HzkHoleMoveIndex = HoleIndex + k
                            ' Example: HoleIndex 3 and k 3 give HzkHoleMoveIndex 6 and table
                            ' bounds 0 to 7. The loop reads entries 0 to 6.
                            ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                            HzkLinkHoleMoveIndex = HoleIndex
                            ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)

                        End If


                        ReDim TwoHoleDistCorrd(HoleIndex)

                        ' Starts at -1 so the first increment inside the loop gives step 0.
                        j = -1
                        ' Main holes sit at even steps j and in-between holes at odd steps, so
                        ' main hole i uses j = 2i and the loop ends with j = 2 * HoleIndex.
                        ' Example: HoleIndex 3 puts main holes at j 0, 2, 4 and 6 and in-between
                        ' holes at j 1, 3 and 5.
                        For i = 0 To HoleIndex
                            j = j + 1

                            If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                ' Main hole i reads its move from step j but writes it to link
                                ' slot i.
                                OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius

                                HzkLinkHoleMoveArcLen(i).MoveArcLen = HzkHoleMoveArcLen(j).MoveArcLen
                                HzkLinkHoleMoveArcLen(i).DeleteThisHole = HzkHoleMoveArcLen(j).DeleteThisHole

                            End If

                            ' Example: a pulled-in start of 0.1 rad and fi 0.2 put main hole i =
                            ' 2, at step j = 4, at 0.9 rad before any move.
                            Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                            Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                            Holecorrd(2) = CenPt(2)

                            If HzkHoleDistRoundID Then
                                RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                DoublePtIndex = DoublePtIndex + 1
                                TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                                TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                                TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                            End If


                            ' Circle and link indexes use j, so main holes carry the even link
                            ' indexes 0, 2, 4 and so on.
                            CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, j)

                            CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, j)

                            CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                            ' Attributes use i, not j. Example: the main hole at step j = 4 is
                            ' stored under index 2.
                            TheHzkAttribInfo.Title = AttribLocalCptStr_X + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            ' Skipped after the last main hole, so there is one in-between hole
                            ' per gap and HoleIndex of them in all.
                            If i < HoleIndex Then
                                j = j + 1
                                If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                    ' In-between holes take the move of their own step j and have
                                    ' no link-table entry.
                                    OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius
                                End If

                                ' The first in-between hole is pulled toward the first main hole
                                ' by Hole_Sink_dDist instead of sitting one fi step away. This
                                ' happens only when there is more than one in-between hole and the
                                ' end inset Hole_sDist is under half of fi. The next branch does
                                ' the same for the last in-between hole, measured back from
                                ' EndAngle.
                                If (i = 0) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                    ' Example: fi 0.3 and Hole_sDist 0.145 pass the test, since
                                    ' 0.145 is under 0.15. With Hole_Sink_dDist 0.15 this hole
                                    ' then sits 0.15 rad after the pulled-in start instead of 0.3
                                    ' rad.
                                    Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                    Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                    Holecorrd(2) = CenPt(2)

                                    If HzkHoleDistRoundID Then
                                        RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                    End If

                                    ' In-between holes are drawn as a hole circle only (kind 2),
                                    ' with no sink or thread circle, and are linked under
                                    ' HZK_HOLE_2.
                                    CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                    SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                                ElseIf (i = HoleIndex - 1) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                    ' EndAngle is the pulled-in end here, so this hole sits
                                    ' Hole_Sink_dDist before the last main hole, plus any move.
                                    Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                    Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                    Holecorrd(2) = CenPt(2)

                                    If HzkHoleDistRoundID Then
                                        RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                    End If

                                    CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                    SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                                Else
                                    ' Middle in-between holes, and every in-between hole when the
                                    ' test fails, sit halfway between their two main holes.
                                    Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                                    Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                                    Holecorrd(2) = CenPt(2)

                                    If HzkHoleDistRoundID Then
                                        RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                    End If

                                    CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                    SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                                End If
                            End If

                        Next

                        ' j is now 2 * HoleIndex, the last step drawn.
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Hole_Layer, j)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Sink_Layer, j)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                    Else
                        ' This default path of the 46 band tests no end pull, so its in-between
                        ' hole is always placed at its step.
                        StartAngle = StartAngle + Hole_sDist
                        EndAngle = EndAngle - Hole_sDist

                        ' Default for this band: two main holes with one in-between hole, which
                        ' stays at the middle step.
                        HoleIndex = 1
                        k = 1
                        If ThisHzk.HoleNumManu Then
                            HoleIndex = ThisHzk.HoleNumCount - 1
                        End If
                        ' Example: a pulled-in span of 0.5 rad gives fi 0.25. The main holes then
                        ' sit at the two pulled-in ends and the in-between hole at the middle.
                        If HoleIndex <= 0 Then
                            fi = EndAngle - StartAngle
                        Else
                            fi = (EndAngle - StartAngle) / (2 * HoleIndex)
                        End If
                        k = HoleIndex
                        If HzkHoleDistRoundID = False Then
                            RoundHoleDist(2, ThisRadius, HoleIndex, StartAngle, EndAngle, fi)
                        End If

                        If ThisHzk.HoleMove Then
                            HzkHoleMoveIndex = HoleIndex + k
                            ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                            HzkLinkHoleMoveIndex = HoleIndex
                            ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)
                        End If

                        ReDim TwoHoleDistCorrd(HoleIndex)

                        j = -1
                        For i = 0 To HoleIndex
                            j = j + 1

                            If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius

                                HzkLinkHoleMoveArcLen(i).MoveArcLen = HzkHoleMoveArcLen(j).MoveArcLen
                                HzkLinkHoleMoveArcLen(i).DeleteThisHole = HzkHoleMoveArcLen(j).DeleteThisHole
                            End If

                            Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                            Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                            Holecorrd(2) = CenPt(2)

                            If HzkHoleDistRoundID Then
                                RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                DoublePtIndex = DoublePtIndex + 1
                                TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                                TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                                TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                            End If

                            CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, j)

                            CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, j)

                            CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                            SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_X + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_Y + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = AttribLocalCptStr_Z + i.ToString
                            TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            If i < HoleIndex Then
                                j = j + 1
                                If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                    OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius
                                End If

                                ' With one gap this is the exact middle of the pulled-in span,
                                ' plus the move of step j.
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If

                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            End If

                        Next

                        ' With the default count, j ends at 2 here.
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Hole_Layer, j)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Sink_Layer, j)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                        SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                    End If

                ' Same alternating layout, with a default of three main holes and two in-between
                ' holes. A manual count replaces the default.
                Case (ArchLen >= Hzk_Hole_Distance_Delat) And (ArchLen < 2 * Hzk_Hole_Distance_Delat)
                    ' Example with Hzk_Hole_Distance_Delat 60: rounded arc lengths from 60 up to
                    ' 119.9 land in this band.
                    StartAngle = StartAngle + Hole_sDist
                    EndAngle = EndAngle - Hole_sDist

                    ' With two gaps both in-between holes are end ones. When the test passes, i =
                    ' 0 takes the start pull and i = 1 takes the end pull, so neither hole then
                    ' sits at a quarter point.
                    HoleIndex = 2

                    If ThisHzk.HoleNumManu Then
                        HoleIndex = ThisHzk.HoleNumCount - 1
                    End If
                    If HoleIndex <= 0 Then
                        fi = EndAngle - StartAngle
                    Else
                        ' Example: a pulled-in span of 1.0 rad gives fi 0.25, with main holes at
                        ' 0, 0.5 and 1.0 rad past the pulled-in start.
                        fi = (EndAngle - StartAngle) / (2 * HoleIndex)
                    End If
                    k = HoleIndex
                    If HzkHoleDistRoundID = False Then
                        RoundHoleDist(2, ThisRadius, HoleIndex, StartAngle, EndAngle, fi)
                    End If

                    If ThisHzk.HoleMove Then
                        ' With the default count this gives a move index of 4 and table bounds 0
                        ' to 5.
                        HzkHoleMoveIndex = HoleIndex + k
                        ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                        HzkLinkHoleMoveIndex = HoleIndex
                        ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)
                    End If


                    ReDim TwoHoleDistCorrd(HoleIndex)

                    j = -1
                    For i = 0 To HoleIndex

                        j = j + 1

                        If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                            OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius

                            HzkLinkHoleMoveArcLen(i).MoveArcLen = HzkHoleMoveArcLen(j).MoveArcLen
                            HzkLinkHoleMoveArcLen(i).DeleteThisHole = HzkHoleMoveArcLen(j).DeleteThisHole

                        End If

                        Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                        Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                        Holecorrd(2) = CenPt(2)


                        If HzkHoleDistRoundID Then

                            RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                            DoublePtIndex = DoublePtIndex + 1
                            TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                            TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                            TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                        End If

                        CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, j)

                        CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, j)

                        CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_X + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        If i < HoleIndex Then
                            j = j + 1
                            If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius
                            End If

                            ' Example: fi 0.25 with Hole_sDist 0.145 fails the test, because 0.145
                            ' is above 0.125. Both in-between holes then stay at steps 1 and 3.
                            If (i = 0) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If

                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            ElseIf (i = HoleIndex - 1) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If

                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            Else

                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If


                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            End If
                        End If

                    Next
                    ' With the default count, j ends at 4.
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Hole_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Sink_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                ' Default of four main holes and three in-between holes.
                Case (ArchLen >= 2 * Hzk_Hole_Distance_Delat) And (ArchLen < 3 * Hzk_Hole_Distance_Delat)
                    ' Example with Hzk_Hole_Distance_Delat 60: rounded lengths from 120 up to
                    ' 179.9.
                    StartAngle = StartAngle + Hole_sDist
                    EndAngle = EndAngle - Hole_sDist

                    ' Three gaps by default. The first and last in-between holes can take an end
                    ' pull, and the middle one always stays at step 3.
                    HoleIndex = 3

                    If ThisHzk.HoleNumManu Then
                        HoleIndex = ThisHzk.HoleNumCount - 1
                    End If
                    If HoleIndex <= 0 Then
                        fi = EndAngle - StartAngle
                    Else
                        ' Example: a pulled-in span of 1.5 rad gives fi 0.25, so the main holes
                        ' are 0.5 rad apart.
                        fi = (EndAngle - StartAngle) / (2 * HoleIndex)
                    End If
                    k = HoleIndex
                    If HzkHoleDistRoundID = False Then
                        RoundHoleDist(2, ThisRadius, HoleIndex, StartAngle, EndAngle, fi)
                    End If

                    If ThisHzk.HoleMove Then
                        ' With the default count this gives a move index of 6 and table bounds 0
                        ' to 7.
                        HzkHoleMoveIndex = HoleIndex + k
                        ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                        HzkLinkHoleMoveIndex = HoleIndex
                        ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)
                    End If

                    ReDim TwoHoleDistCorrd(HoleIndex)

                    j = -1
                    For i = 0 To HoleIndex
                        j = j + 1
                        If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                            OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius

                            HzkLinkHoleMoveArcLen(i).MoveArcLen = HzkHoleMoveArcLen(j).MoveArcLen
                            HzkLinkHoleMoveArcLen(i).DeleteThisHole = HzkHoleMoveArcLen(j).DeleteThisHole

                        End If

                        Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                        Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                        Holecorrd(2) = CenPt(2)

                        If HzkHoleDistRoundID Then

                            RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                            DoublePtIndex = DoublePtIndex + 1
                            TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                            TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                            TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                        End If

                        CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, j)

                        CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, j)

                        CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_X + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
                        If i < HoleIndex Then
                            j = j + 1
                            If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius
                            End If

                            If (i = 0) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If

                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            ElseIf (i = HoleIndex - 1) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            Else
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)


                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            End If
                        End If

                    Next
                    ' With the default count, j ends at 6.
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Hole_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Sink_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                ' Default of five main holes and four in-between holes.
                Case (ArchLen >= 3 * Hzk_Hole_Distance_Delat) And (ArchLen < 4 * Hzk_Hole_Distance_Delat)
                    ' Rounded lengths from 3 to 4 times Hzk_Hole_Distance_Delat, for example 180
                    ' up to 239.9 with 60.
                    StartAngle = StartAngle + Hole_sDist
                    EndAngle = EndAngle - Hole_sDist

                    ' Four gaps put in-between holes at steps 1, 3, 5 and 7. Steps 3 and 5 never
                    ' take an end pull.
                    HoleIndex = 4
                    If ThisHzk.HoleNumManu Then
                        HoleIndex = ThisHzk.HoleNumCount - 1
                    End If
                    If HoleIndex <= 0 Then
                        fi = EndAngle - StartAngle
                    Else
                        ' Example: a pulled-in span of 2.0 rad gives fi 0.25, with main holes at
                        ' steps 0, 2, 4, 6 and 8.
                        fi = (EndAngle - StartAngle) / (2 * HoleIndex)
                    End If
                    k = HoleIndex
                    If HzkHoleDistRoundID = False Then
                        RoundHoleDist(2, ThisRadius, HoleIndex, StartAngle, EndAngle, fi)
                    End If

                    If ThisHzk.HoleMove Then
                        ' With the default count this gives a move index of 8 and table bounds 0
                        ' to 9.
                        HzkHoleMoveIndex = HoleIndex + k
                        ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                        HzkLinkHoleMoveIndex = HoleIndex
                        ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)
                    End If


                    ReDim TwoHoleDistCorrd(HoleIndex)

                    j = -1
                    For i = 0 To HoleIndex
                        j = j + 1
                        If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                            OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius

                            HzkLinkHoleMoveArcLen(i).MoveArcLen = HzkHoleMoveArcLen(j).MoveArcLen
                            HzkLinkHoleMoveArcLen(i).DeleteThisHole = HzkHoleMoveArcLen(j).DeleteThisHole

                        End If


                        Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                        Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                        Holecorrd(2) = CenPt(2)

                        If HzkHoleDistRoundID Then

                            RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                            DoublePtIndex = DoublePtIndex + 1
                            TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                            TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                            TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                        End If

                        CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, j)

                        CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, j)

                        CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_X + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
                        If i < HoleIndex Then
                            j = j + 1
                            If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius
                            End If

                            If (i = 0) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            ElseIf (i = HoleIndex - 1) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            Else
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)


                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            End If
                        End If

                    Next

                    ' With the default count, j ends at 8.
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Hole_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Sink_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)


                ' Default of six main holes and five in-between holes.
                Case (ArchLen >= 4 * Hzk_Hole_Distance_Delat) And (ArchLen < 5 * Hzk_Hole_Distance_Delat)

                    ' Rounded lengths from 4 to 5 times Hzk_Hole_Distance_Delat, for example 240
                    ' up to 299.9 with 60.
                    StartAngle = StartAngle + Hole_sDist
                    EndAngle = EndAngle - Hole_sDist

                    ' Five gaps and six main holes by default. Main holes take the even steps 0 to
                    ' 10, and in-between holes take 1 to 9.
                    HoleIndex = 5
                    If ThisHzk.HoleNumManu Then
                        HoleIndex = ThisHzk.HoleNumCount - 1

                    End If
                    If HoleIndex <= 0 Then
                        fi = EndAngle - StartAngle
                    Else
                        fi = (EndAngle - StartAngle) / (2 * HoleIndex)
                    End If
                    k = HoleIndex

                    If HzkHoleDistRoundID = False Then
                        RoundHoleDist(2, ThisRadius, HoleIndex, StartAngle, EndAngle, fi)
                    End If

                    If ThisHzk.HoleMove Then
                        ' With the default count this gives a move index of 10 and table bounds 0
                        ' to 11.
                        HzkHoleMoveIndex = HoleIndex + k
                        ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                        HzkLinkHoleMoveIndex = HoleIndex
                        ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)
                    End If


                    ReDim TwoHoleDistCorrd(HoleIndex)

                    j = -1
                    For i = 0 To HoleIndex
                        j = j + 1

                        If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                            OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius

                            HzkLinkHoleMoveArcLen(i).MoveArcLen = HzkHoleMoveArcLen(j).MoveArcLen
                            HzkLinkHoleMoveArcLen(i).DeleteThisHole = HzkHoleMoveArcLen(j).DeleteThisHole

                        End If


                        Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                        Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                        Holecorrd(2) = CenPt(2)


                        If HzkHoleDistRoundID Then

                            RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                            DoublePtIndex = DoublePtIndex + 1
                            TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                            TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                            TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                        End If

                        CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, j)

                        CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, j)

                        CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_X + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
                        If i < HoleIndex Then
                            j = j + 1
                            If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius
                            End If

                            If (i = 0) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            ElseIf (i = HoleIndex - 1) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            Else

                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)


                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            End If
                        End If

                    Next
                    ' With the default count, j ends at 10.
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Hole_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Sink_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                ' Open-ended band where the count follows the length itself.
                Case (ArchLen >= 5 * Hzk_Hole_Distance_Delat)

                    ' Example with Hzk_Hole_Distance_Delat 60: lengths from 300 up. At 300
                    ' CInt(5.0) gives 5, the same main-hole index as the default of the band
                    ' below.
                    StartAngle = StartAngle + Hole_sDist
                    EndAngle = EndAngle - Hole_sDist

                    ' The count uses the unrounded length, and CInt rounds halves to even.
                    ' Example: with Hzk_Hole_Distance_Delat 60, 330 / 60 = 5.5 gives 6, and 390 /
                    ' 60 = 6.5 also gives 6.
                    HoleIndex = CInt(ArchLenFull / Hzk_Hole_Distance_Delat)
                    ' A manual count still replaces the length-based index.
                    If ThisHzk.HoleNumManu Then
                        HoleIndex = ThisHzk.HoleNumCount - 1

                    End If
                    If HoleIndex <= 0 Then
                        fi = EndAngle - StartAngle
                    Else
                        ' Example: 420 with Hzk_Hole_Distance_Delat 60 gives HoleIndex 7, so fi is
                        ' the pulled-in span divided by 14.
                        fi = (EndAngle - StartAngle) / (2 * HoleIndex)
                    End If
                    k = HoleIndex

                    If HzkHoleDistRoundID = False Then
                        RoundHoleDist(2, ThisRadius, HoleIndex, StartAngle, EndAngle, fi)
                    End If

                    If ThisHzk.HoleMove Then
                        ' The tables grow with the length. Example: HoleIndex 7 gives a move index
                        ' of 14 and bounds 0 to 15.
                        HzkHoleMoveIndex = HoleIndex + k
                        ReDim Preserve HzkHoleMoveArcLen(HzkHoleMoveIndex + 1)

                        HzkLinkHoleMoveIndex = HoleIndex
                        ReDim Preserve HzkLinkHoleMoveArcLen(HzkLinkHoleMoveIndex)

                    End If

                    ReDim TwoHoleDistCorrd(HoleIndex)

                    j = -1
                    For i = 0 To HoleIndex
                        j = j + 1

                        If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                            OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius

                            HzkLinkHoleMoveArcLen(i).MoveArcLen = HzkHoleMoveArcLen(j).MoveArcLen
                            HzkLinkHoleMoveArcLen(i).DeleteThisHole = HzkHoleMoveArcLen(j).DeleteThisHole

                        End If

                        Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                        Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                        Holecorrd(2) = CenPt(2)


                        If HzkHoleDistRoundID Then

                            RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                            DoublePtIndex = DoublePtIndex + 1
                            TwoHoleDistCorrd(DoublePtIndex).x = Holecorrd(0)
                            TwoHoleDistCorrd(DoublePtIndex).y = Holecorrd(1)
                            TwoHoleDistCorrd(DoublePtIndex).z = Holecorrd(2)
                        End If

                        CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 0, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Hole_Layer, j)

                        CreateCircleFromWcsPt(Holecorrd, SinkRad, ThisHzk.HzkLayer, 1, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_Sink_Layer, j)

                        CreateCircleFromWcsPt(Holecorrd, ThisHzk.BoltMRad, ThisHzk.HzkLayer, 3, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                        SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_X + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(0).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Y + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(1).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                        TheHzkAttribInfo.Title = AttribLocalCptStr_Z + i.ToString
                        TheHzkAttribInfo.StringValue = Holecorrd(2).ToString
                        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
                        If i < HoleIndex Then
                            j = j + 1
                            If ThisHzk.HoleMove And (HzkHoleMoveIndex >= 0) Then
                                OneLine_Move_Dist = HzkHoleMoveArcLen(j).MoveArcLen / ThisRadius
                            End If

                            If (i = 0) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            ElseIf (i = HoleIndex - 1) And (HoleIndex <> 1) And (Hole_sDist < 0.5 * fi) Then
                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(EndAngle - Hole_Sink_dDist + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)

                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            Else

                                Holecorrd(0) = CenPt(0) + ThisRadius * Math.Cos(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(1) = CenPt(1) + ThisRadius * Math.Sin(StartAngle + j * fi + OneLine_Move_Dist)
                                Holecorrd(2) = CenPt(2)


                                If HzkHoleDistRoundID Then
                                    RoundPtByChordLenInWCS(Holecorrd, CenPt, ThisRadius, StartAngle, EndAngle)
                                End If
                                CreateCircleFromWcsPt(Holecorrd, HoleRad, ThisHzk.HzkLayer, 2, j, ThisHzk.HzkDefaultLayerID, TheCircleTag)
                                SaveHzkHoleLinkData(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                            End If
                        End If

                    Next

                    ' j ends at 2 * HoleIndex, which grows with the arc length in this band.
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Hole_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_Sink_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_AddHole_Layer, j)
                    SaveHzkHoleAllIndexLinkDate(TheCircleTag, Two_Bottom_HoleBolt_Layer, j)
            End Select


            ' Errors while writing the link-move attributes are swallowed, so the remaining
            ' attributes are still written.
            Try
                ' Gated on HZK_Data_All.HoleMove and on HzkLinkHoleMoveIndex, which is -1 whenever
                ' ThisHzk.HoleMove is off.
                If HZK_Data_All.HoleMove Then
                    If (HzkLinkHoleMoveIndex >= 0) Then

                        ' HzkLinkHoleMoveIndex equals the band's HoleIndex, so one pair of
                        ' attributes is written per main hole.
                        For i = 0 To HzkLinkHoleMoveIndex
                            TheHzkAttribInfo.Title = "LINKHOLE_MOVE_LEN_" + i.ToString()
                            ' Written with the invariant culture, unlike the hole positions, so
                            ' the decimal mark is always a point.
                            TheHzkAttribInfo.StringValue = HzkLinkHoleMoveArcLen(i).MoveArcLen.ToString(System.Globalization.CultureInfo.InvariantCulture)
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                            TheHzkAttribInfo.Title = "LINKHOLE_MOVE_DEL_" + i.ToString()
                            ' Uses the default ToString, without the invariant culture used for
                            ' the length just above.
                            TheHzkAttribInfo.StringValue = HzkLinkHoleMoveArcLen(i).DeleteThisHole.ToString
                            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
                        Next
                    End If
                End If
            Catch ex As Exception

            End Try

            ' The last main-hole index, one less than the count.
            TheHzkAttribInfo.Title = AttribLocalHoleIndexStr
            ' Example: six main holes write 5.
            TheHzkAttribInfo.StringValue = HoleIndex.ToString
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

            TheHzkAttribInfo.Title = "DranoTix_HzkBoltName"
            ' Stays M8 when a manual index lies outside 0 to 5, even if the entered diameters
            ' differ from the M8 row.
            TheHzkAttribInfo.StringValue = BoltName
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)


            TheHzkAttribInfo.Title = "DranoTix_HzkBottomHoleDia"
            ' Example: HoleRad 4.5 writes 9. The invariant culture keeps a point as the decimal
            ' mark.
            TheHzkAttribInfo.StringValue = (2 * HoleRad).ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

            TheHzkAttribInfo.Title = "DranoTix_HzkBottomSinkHoleDia"
            TheHzkAttribInfo.StringValue = (2 * SinkRad).ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

            ' k is 0 in the two shorter bands and HoleIndex in the others.
            TheHzkAttribInfo.Title = "DranoTix_HzkBottomStickHoleCount"
            ' Example: HoleIndex 4 in an alternating band writes 4.
            TheHzkAttribInfo.StringValue = k.ToString
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

            TheHzkAttribInfo.Title = "DranoTix_HzkBottomAddStickHoleCount"
            ' 0 when no extra holes were drawn, 2 after the shortest band's pair, and 1 after the
            ' 38 to 46 midpoint circle.
            TheHzkAttribInfo.StringValue = AddIndex.ToString
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

            Dim TwoHoleDist As Double
            ' Chord between neighbouring main holes. The square root of 2 times R times the root
            ' of (1 - cos θ) equals 2R sin(θ/2). Main holes are 2 * fi apart when in-between holes
            ' exist (k of 1 or more) and fi apart otherwise. Example: R 100 and fi 0.3 give 59.10
            ' with in-between holes and 29.89 without.
            If k >= 1 Then
                TwoHoleDist = 1.4142135623730951 * ThisRadius * Math.Sqrt(1.0 - Math.Cos(2.0 * fi))
            Else
                ' The shortest band without a manual count has HoleIndex 0. This value is then
                ' computed, but the attribute below gets 0.0.
                TwoHoleDist = 1.4142135623730951 * ThisRadius * Math.Sqrt(1.0 - Math.Cos(fi))
            End If

            TheHzkAttribInfo.Title = "DranoTix_TwoHoleDist"
            ' A single hole has no neighbour, so the distance is written as 0.0.
            If HoleIndex = 0 Then
                TheHzkAttribInfo.StringValue = "0.0"
            Else
                TheHzkAttribInfo.StringValue = TwoHoleDist.ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If

            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

            TheHzkAttribInfo.Title = "DranoTix_HzkHoleDepth"
            ' Both depth values pass through from ThisHzk unchanged. This method only records
            ' them.
            TheHzkAttribInfo.StringValue = ThisHzk.HoleTipDepth.ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

            TheHzkAttribInfo.Title = "DranoTix_HzkThreadDepth"
            TheHzkAttribInfo.StringValue = ThisHzk.HoleThreadDepth.ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)


            ' Written only when ThisHzk.HoleMove is on, where it equals HoleIndex.
            If ThisHzk.HoleMove Then
                TheHzkAttribInfo.Title = "DranoTix_HzkLinkHoleIndex"
                TheHzkAttribInfo.StringValue = HzkLinkHoleMoveIndex.ToString
                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
            End If

            TheHzkAttribInfo.Title = "DranoTix_HzkTapHoleRadMoveDist"
            ' Nonzero only after the default path of the 38 to 46 band.
            TheHzkAttribInfo.StringValue = Bottom_b.ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)


            TheHzkAttribInfo.Title = "DranoTix_HzkOffsetSideDist"
            ' Passed through from ThisHzk. No layout step in this method reads it.
            TheHzkAttribInfo.StringValue = ThisHzk.OffsetSideDistance.ToString(System.Globalization.CultureInfo.InvariantCulture)
            The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

            If HzkHoleDistRoundID Then
                TheHzkAttribInfo.Title = "DranoTix_HzkMidAngle"
                ' Uses the current culture, like the hole positions, so it must be read back with
                ' the same culture.
                TheHzkAttribInfo.StringValue = MidAngle.ToString
                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                TheHzkAttribInfo.Title = "DranoTix_HzkDoublePtIndex"
                ' Number of recorded rounded points minus one. It is -1 when none were recorded,
                ' for example on the 38 to 46 extra-hole path.
                TheHzkAttribInfo.StringValue = DoublePtIndex.ToString
                The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                ' Runs once per recorded rounded point; with DoublePtIndex still at -1 it writes
                ' nothing. The z entry is always the text 0.
                For i = 0 To DoublePtIndex
                    TheHzkAttribInfo.Title = "Hzk_DB_Pt_x_" + i.ToString
                    ' Current-culture text, like the X and Y position attributes.
                    TheHzkAttribInfo.StringValue = TwoHoleDistCorrd(i).x.ToString
                    The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)


                    TheHzkAttribInfo.Title = "Hzk_DB_Pt_y_" + i.ToString
                    TheHzkAttribInfo.StringValue = TwoHoleDistCorrd(i).y.ToString
                    The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)

                    TheHzkAttribInfo.Title = "Hzk_DB_Pt_z_" + i.ToString
                    ' The stored z is always the text 0, whatever z the recorded point held.
                    TheHzkAttribInfo.StringValue = "0"
                    The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, Update.Option.Now)
                Next
            End If

        Catch ex As Exception
            ' Any failure ends the layout with a message box. Circles and attributes created
            ' before the failure stay in the part.
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
        End Try

    End Sub


End Module
