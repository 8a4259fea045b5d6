' Splits a set of planar curves into groups along a line direction, and supplies a radius measure
' and a framed preview for each group. SeparateLineCurveText installs a temporary WCS whose X
' follows the line, samples every curve, shears the points by the slant angle, and scans the
' sheared X axis for free gaps. It then fills one SeparateCurveTextStruct per group with that
' group's curve tags, extents, axes and center, and restores the caller's WCS in its Finally
' block. GetCurvesTotalLocationRadius and ShowCharDirectionAndFrame consume such data. All three
' map points through whatever WCS is current, so the WCS active at call time affects their
' results.
Option Strict Off
Imports NXOpen
Imports NXOpen.UF
Imports System
Imports NXOpen.Utilities
Imports NXOpen.UI
Partial Module Comput

#Region "计算函数"

    ''' <summary>
    ''' Degree-to-radian factor for Math.Tan calls on slant angles given in degrees.
    ''' </summary>
    ''' <summary>
    ''' Number of decimals kept when rounding mapped coordinates with Math.Round.
    ''' </summary>

    '*************************************************************************************************************************
    Sub SeparateLineCurveText(ByRef ThisInputCurveTag() As Tag, ByVal ThisInputIndex As Integer, ByVal LineVect() As Double, ByVal IniPt() As Double, ByVal StepLen As Double, _
                             ByVal ThisDistTolearnce As Double, ByVal SlantAngle As Double, ByRef OutCurveTextTag() As SeparateCurveTextStruct, ByRef OutCurveTextIndex As Integer, ByVal CollectDeleteID As Boolean)
        '*****************************************************
        Dim i, j As Integer
        ' The caller's WCS is saved here so that the Finally block can put it back after the
        ' temporary line-aligned WCS has been used for every point mapping below.
        Dim WcsOrgin As Tag
        gate.ufSess.Csys.AskWcs(WcsOrgin)
        Dim xVect(2), yVect(2), Vtemp(2), Rotpt(2) As Double
        Dim CurveXaMin, CurveXaMax, CurveYrMin, CurveYrMax As Double
        Dim TotalXaMin, TotalXaMax, TotalYrMin, TotalYrMax As Double
        Try
            xVect(0) = LineVect(0)
            xVect(1) = LineVect(1)
            xVect(2) = LineVect(2)
            ' Vtemp starts as the current WCS Z axis and is mapped to absolute coordinates; yVect
            ' is then derived from it and the line direction, so the new frame stays in the
            ' current WCS plane while its X follows the line.
            Vtemp(0) = 0.0 : Vtemp(1) = 0.0 : Vtemp(2) = 1.0
            MapVectWCS_to_ACS(Vtemp)
            Vect1XtoVect2(Vtemp, xVect, yVect)
            UnitVect(xVect)
            UnitVect(yVect)
            ' From here MapACS_to_WCS returns coordinates in the line frame at IniPt, so y is the
            ' offset across the line and y = 0 is the line through IniPt.
            gate.SetWcsByTwoVect(xVect, yVect, IniPt)

            ' CurveTextInf holds one sheared bounding box per input curve, indexed like
            ' ThisInputCurveTag; ThisInputIndex is the last index, not a count.
            Dim CurveTextInf(ThisInputIndex) As SeparatorIniCurveStruct
            Dim NumCurvePt As Integer = -1
            Dim CurvePtArray() As Double = Nothing
            Dim CharPtArray(2) As Double
            ' TheDeleteIndex is module-level state, reset here so that CollectDeleteObj builds a
            ' fresh list from the input curves.
            If CollectDeleteID = True Then TheDeleteIndex = -1
            For i = 0 To ThisInputIndex
                If CollectDeleteID = True Then CollectDeleteObj(ThisInputCurveTag(i))
                ' The points come back as a flat xyz array, with point j at 3j..3j+2; NumCurvePt
                ' is then turned into the last valid point index for the loop.
                gate.ufSess.Modl.AskCurvePoints(ThisInputCurveTag(i), ThisDistTolearnce, 0.0, 0.0, NumCurvePt, CurvePtArray)
                NumCurvePt = NumCurvePt - 1
                CurveTextInf(i).CurveTag = ThisInputCurveTag(i)
                For j = 0 To NumCurvePt
                    CharPtArray(0) = CurvePtArray(3 * j)
                    CharPtArray(1) = CurvePtArray(3 * j + 1)
                    CharPtArray(2) = CurvePtArray(3 * j + 2)
                    MapACS_to_WCS(CharPtArray)

                    Dim yr1 As Double = Math.Round(CharPtArray(1), NumOutFormat)
                    ' The shear removes the lean of slanted text so that neighbouring slanted
                    ' curves get separate xa ranges; for example, with slant 15 degrees the point
                    ' (10, 4) gives xa = 10 - 4 * 0.268 ≈ 8.93, while yr stays 4.
                    Dim xa2 As Double = Math.Round(CharPtArray(0) - CharPtArray(1) * Math.Tan(SlantAngle * PiDivBy180), NumOutFormat)
                    ' The first sampled point seeds this curve's box, and later points only widen
                    ' it.
                    If j = 0 Then
                        CurveXaMin = xa2
                        CurveXaMax = xa2
                        CurveYrMin = yr1
                        CurveYrMax = yr1
                    Else
                        If CurveXaMin > xa2 Then CurveXaMin = xa2
                        If CurveXaMax < xa2 Then CurveXaMax = xa2
                        If CurveYrMin > yr1 Then CurveYrMin = yr1
                        If CurveYrMax < yr1 Then CurveYrMax = yr1
                    End If
                Next
                CurveTextInf(i).xaMax = CurveXaMax
                CurveTextInf(i).xaMin = CurveXaMin
                CurveTextInf(i).yrMax = CurveYrMax
                CurveTextInf(i).yrMin = CurveYrMin
                ' The first curve seeds the overall box, and later curves widen it; the overall
                ' box drives the scan range and the shared height.
                If i = 0 Then
                    TotalXaMin = CurveXaMin
                    TotalXaMax = CurveXaMax
                    TotalYrMin = CurveYrMin
                    TotalYrMax = CurveYrMax
                Else
                    If TotalXaMin > CurveXaMin Then TotalXaMin = CurveXaMin
                    If TotalXaMax < CurveXaMax Then TotalXaMax = CurveXaMax
                    If TotalYrMin > CurveYrMin Then TotalYrMin = CurveYrMin
                    If TotalYrMax < CurveYrMax Then TotalYrMax = CurveYrMax
                End If
            Next
            ' TotalHeight is the half-height of a band centered on y = 0 that covers every curve;
            ' for yr in [-1, 3] the half-span is 2 and |TotalYrMin| is 1, but |TotalYrMax| is 3,
            ' so the band is ±3.
            Dim TotalHeight As Double = 0.5 * Math.Abs(TotalYrMax - TotalYrMin)
            If TotalHeight < Math.Abs(TotalYrMin) Then TotalHeight = Math.Abs(TotalYrMin)
            If TotalHeight < Math.Abs(TotalYrMax) Then TotalHeight = Math.Abs(TotalYrMax)

            ' SeparatePt has room for ThisInputIndex + 1 separators, and the ReDim below trims it
            ' to those actually found.
            Dim SeparatePt(ThisInputIndex) As Double
            Dim TestPos As Double = TotalXaMin
            Dim IsAllInside As Boolean = True
            Dim Prev_IsAllInside As Boolean = False
            Dim SeparateNum As Integer = -1
            ' TestPos steps by StepLen from the left edge; the 1.5 * tolerance margin lets a
            ' position just past the right edge still be tested.
            Do While TestPos <= TotalXaMax + 1.5 * ThisDistTolearnce
                IsAllInside = True
                For i = 0 To ThisInputIndex
                    ' A position is blocked when it lies inside a curve's xa range, or when a
                    ' whole curve fits between the previous position and this one; with StepLen
                    ' 0.5, a curve at [2.1, 2.3] contains neither 2.0 nor 2.5, but the second test
                    ' blocks 2.5.
                    If (TestPos >= CurveTextInf(i).xaMin And TestPos <= CurveTextInf(i).xaMax) Or _
                          (CurveTextInf(i).xaMin >= TestPos - StepLen And CurveTextInf(i).xaMax <= TestPos) Then
                        IsAllInside = False : Exit For
                    End If
                Next
                ' Only a change from blocked to free records a separator, so a run of free
                ' positions gives one separator at its first position; for curves at [0, 2] and
                ' [3, 5] with StepLen 0.5, 2.5 is the first free position and becomes the
                ' separator.
                If Prev_IsAllInside = False And IsAllInside = True Then
                    SeparateNum = SeparateNum + 1 : SeparatePt(SeparateNum) = TestPos
                End If
                TestPos += StepLen
                Prev_IsAllInside = IsAllInside
            Loop
            ' When no separator was found, SeparateNum is -1 and this leaves SeparatePt empty,
            ' which the -1 branch below never reads.
            ReDim Preserve SeparatePt(SeparateNum)
            ' With no gap, a single group is returned that holds every input curve and the overall
            ' box.
            If SeparateNum = -1 Then
                ReDim OutCurveTextTag(0)
                ReDim OutCurveTextTag(0).CurveTag(ThisInputIndex) : OutCurveTextTag(0).CurveIndex = ThisInputIndex
                OutCurveTextTag(0).xaMax = TotalXaMax : OutCurveTextTag(0).xaMin = TotalXaMin
                ' The *Real fields keep the group's true vertical extent, while yrMin and yrMax
                ' are set to the symmetric ±TotalHeight band.
                OutCurveTextTag(0).yrMinReal = TotalYrMin : OutCurveTextTag(0).yrMaxReal = TotalYrMax : OutCurveTextTag(0).yrMin = -TotalHeight : OutCurveTextTag(0).yrMax = TotalHeight
                For i = 0 To ThisInputIndex
                    OutCurveTextTag(0).CurveTag(i) = CurveTextInf(i).CurveTag
                Next
                OutCurveTextIndex = 0
                OutCurveTextTag(0).xVect_x = xVect(0) : OutCurveTextTag(0).xVect_y = xVect(1) : OutCurveTextTag(0).xVect_z = xVect(2)
                OutCurveTextTag(0).yVect_x = yVect(0) : OutCurveTextTag(0).yVect_y = yVect(1) : OutCurveTextTag(0).yVect_z = yVect(2)

                ' The center lies on the line at y = 0, where the shear has no effect, so the xa
                ' midpoint is a true WCS x; it is stored in absolute coordinates because the WCS
                ' is restored before the caller uses it.
                Rotpt(0) = 0.5 * (TotalXaMin + TotalXaMax) : Rotpt(1) = 0.0 : Rotpt(2) = 0.0
                MapWCS_to_ACS(Rotpt)
                OutCurveTextTag(0).cPt_x = Rotpt(0) : OutCurveTextTag(0).cPt_y = Rotpt(1) : OutCurveTextTag(0).cPt_z = Rotpt(2)
            End If

            ' With one separator there are two groups, split by which side of SeparatePt(0) each
            ' curve lies on.
            If SeparateNum = 0 Then
                ReDim OutCurveTextTag(1)
                ReDim OutCurveTextTag(0).CurveTag(ThisInputIndex)
                ReDim OutCurveTextTag(1).CurveTag(ThisInputIndex)
                ' CurveIndex -1 marks an empty group; it is incremented before each store, so it
                ' always holds the last filled index.
                OutCurveTextTag(0).CurveIndex = -1
                OutCurveTextTag(1).CurveIndex = -1
                For i = 0 To ThisInputIndex
                    ' A separator is a position that no curve's inclusive xa range contains, so
                    ' each curve lies strictly on one side and passes exactly one of the two
                    ' tests.
                    If CurveTextInf(i).xaMax < SeparatePt(0) Then
                        'first part
                        OutCurveTextTag(0).CurveIndex += 1
                        OutCurveTextTag(0).CurveTag(OutCurveTextTag(0).CurveIndex) = CurveTextInf(i).CurveTag
                        ' The axes are the same for every group; they are copied each time a curve
                        ' is added, so only non-empty groups get them.
                        OutCurveTextTag(0).xVect_x = xVect(0) : OutCurveTextTag(0).xVect_y = xVect(1) : OutCurveTextTag(0).xVect_z = xVect(2)
                        OutCurveTextTag(0).yVect_x = yVect(0) : OutCurveTextTag(0).yVect_y = yVect(1) : OutCurveTextTag(0).yVect_z = yVect(2)
                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).xaMin = CurveTextInf(i).xaMin
                            OutCurveTextTag(0).xaMax = CurveTextInf(i).xaMax
                        Else
                            If OutCurveTextTag(0).xaMin > CurveTextInf(i).xaMin Then OutCurveTextTag(0).xaMin = CurveTextInf(i).xaMin
                            If OutCurveTextTag(0).xaMax < CurveTextInf(i).xaMax Then OutCurveTextTag(0).xaMax = CurveTextInf(i).xaMax
                        End If
                        ' The group's first curve seeds its true vertical extent, and later curves
                        ' widen it.
                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).yrMinReal = CurveTextInf(i).yrMin
                            OutCurveTextTag(0).yrMaxReal = CurveTextInf(i).yrMax
                        Else
                            If OutCurveTextTag(0).yrMinReal > CurveTextInf(i).yrMin Then OutCurveTextTag(0).yrMinReal = CurveTextInf(i).yrMin
                            If OutCurveTextTag(0).yrMaxReal < CurveTextInf(i).yrMax Then OutCurveTextTag(0).yrMaxReal = CurveTextInf(i).yrMax
                        End If
                        OutCurveTextTag(0).yrMin = -TotalHeight : OutCurveTextTag(0).yrMax = TotalHeight
                        ' The center is recomputed after every added curve, so the value left at
                        ' the end matches the group's final xa range.
                        Rotpt(0) = 0.5 * (OutCurveTextTag(0).xaMin + OutCurveTextTag(0).xaMax) : Rotpt(1) = 0.0 : Rotpt(2) = 0.0
                        MapWCS_to_ACS(Rotpt)
                        OutCurveTextTag(0).cPt_x = Rotpt(0) : OutCurveTextTag(0).cPt_y = Rotpt(1) : OutCurveTextTag(0).cPt_z = Rotpt(2)
                    End If
                    ' Curves right of the separator go to the second group, which is filled the
                    ' same way as the first.
                    If CurveTextInf(i).xaMin > SeparatePt(0) Then
                        'second part
                        OutCurveTextTag(1).CurveIndex += 1
                        OutCurveTextTag(1).CurveTag(OutCurveTextTag(1).CurveIndex) = CurveTextInf(i).CurveTag
                        OutCurveTextTag(1).xVect_x = xVect(0) : OutCurveTextTag(1).xVect_y = xVect(1) : OutCurveTextTag(1).xVect_z = xVect(2)
                        OutCurveTextTag(1).yVect_x = yVect(0) : OutCurveTextTag(1).yVect_y = yVect(1) : OutCurveTextTag(1).yVect_z = yVect(2)
                        If OutCurveTextTag(1).CurveIndex = 0 Then
                            OutCurveTextTag(1).xaMin = CurveTextInf(i).xaMin
                            OutCurveTextTag(1).xaMax = CurveTextInf(i).xaMax
                        Else
                            If OutCurveTextTag(1).xaMin > CurveTextInf(i).xaMin Then OutCurveTextTag(1).xaMin = CurveTextInf(i).xaMin
                            If OutCurveTextTag(1).xaMax < CurveTextInf(i).xaMax Then OutCurveTextTag(1).xaMax = CurveTextInf(i).xaMax
                        End If
                        If OutCurveTextTag(1).CurveIndex = 0 Then
                            OutCurveTextTag(1).yrMinReal = CurveTextInf(i).yrMin
                            OutCurveTextTag(1).yrMaxReal = CurveTextInf(i).yrMax
                        Else
                            If OutCurveTextTag(1).yrMinReal > CurveTextInf(i).yrMin Then OutCurveTextTag(1).yrMinReal = CurveTextInf(i).yrMin
                            If OutCurveTextTag(1).yrMaxReal < CurveTextInf(i).yrMax Then OutCurveTextTag(1).yrMaxReal = CurveTextInf(i).yrMax
                        End If
                        OutCurveTextTag(1).yrMin = -TotalHeight : OutCurveTextTag(1).yrMax = TotalHeight
                        Rotpt(0) = 0.5 * (OutCurveTextTag(1).xaMin + OutCurveTextTag(1).xaMax) : Rotpt(1) = 0.0 : Rotpt(2) = 0.0
                        MapWCS_to_ACS(Rotpt)
                        OutCurveTextTag(1).cPt_x = Rotpt(0) : OutCurveTextTag(1).cPt_y = Rotpt(1) : OutCurveTextTag(1).cPt_z = Rotpt(2)
                    End If
                Next
                ' The last valid index of the output is 1, because there are two groups.
                OutCurveTextIndex = 1
            End If
            ' N + 1 separators give N + 2 groups: group 0 before the first separator, the last
            ' group after the last one, and group j + 1 between separators j and j + 1.
            If SeparateNum > 0 Then
                OutCurveTextIndex = SeparateNum + 1
                ReDim OutCurveTextTag(OutCurveTextIndex)
                ' Each group's CurveTag array is sized for all input curves, because any one group
                ' could receive them all.
                For i = 0 To OutCurveTextIndex
                    ReDim OutCurveTextTag(i).CurveTag(ThisInputIndex)
                    OutCurveTextTag(i).CurveIndex = -1
                Next
                For i = 0 To ThisInputIndex
                    If CurveTextInf(i).xaMax < SeparatePt(0) Then
                        'first part
                        OutCurveTextTag(0).CurveIndex += 1
                        OutCurveTextTag(0).CurveTag(OutCurveTextTag(0).CurveIndex) = CurveTextInf(i).CurveTag
                        OutCurveTextTag(0).xVect_x = xVect(0) : OutCurveTextTag(0).xVect_y = xVect(1) : OutCurveTextTag(0).xVect_z = xVect(2)
                        OutCurveTextTag(0).yVect_x = yVect(0) : OutCurveTextTag(0).yVect_y = yVect(1) : OutCurveTextTag(0).yVect_z = yVect(2)
                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).xaMin = CurveTextInf(i).xaMin
                            OutCurveTextTag(0).xaMax = CurveTextInf(i).xaMax
                        Else
                            If OutCurveTextTag(0).xaMin > CurveTextInf(i).xaMin Then OutCurveTextTag(0).xaMin = CurveTextInf(i).xaMin
                            If OutCurveTextTag(0).xaMax < CurveTextInf(i).xaMax Then OutCurveTextTag(0).xaMax = CurveTextInf(i).xaMax
                        End If
                        If OutCurveTextTag(0).CurveIndex = 0 Then
                            OutCurveTextTag(0).yrMinReal = CurveTextInf(i).yrMin
                            OutCurveTextTag(0).yrMaxReal = CurveTextInf(i).yrMax
                        Else
                            If OutCurveTextTag(0).yrMinReal > CurveTextInf(i).yrMin Then OutCurveTextTag(0).yrMinReal = CurveTextInf(i).yrMin
                            If OutCurveTextTag(0).yrMaxReal < CurveTextInf(i).yrMax Then OutCurveTextTag(0).yrMaxReal = CurveTextInf(i).yrMax
                        End If
                        OutCurveTextTag(0).yrMin = -TotalHeight : OutCurveTextTag(0).yrMax = TotalHeight
                        Rotpt(0) = 0.5 * (OutCurveTextTag(0).xaMin + OutCurveTextTag(0).xaMax) : Rotpt(1) = 0.0 : Rotpt(2) = 0.0
                        MapWCS_to_ACS(Rotpt)
                        OutCurveTextTag(0).cPt_x = Rotpt(0) : OutCurveTextTag(0).cPt_y = Rotpt(1) : OutCurveTextTag(0).cPt_z = Rotpt(2)
                    End If
                    ' A separator found in the margin past the right edge leaves this last group
                    ' with no curves, so its CurveIndex stays -1.
                    If CurveTextInf(i).xaMin > SeparatePt(SeparateNum) Then
                        'Last part
                        OutCurveTextTag(OutCurveTextIndex).CurveIndex += 1
                        OutCurveTextTag(OutCurveTextIndex).CurveTag(OutCurveTextTag(OutCurveTextIndex).CurveIndex) = CurveTextInf(i).CurveTag
                        OutCurveTextTag(OutCurveTextIndex).xVect_x = xVect(0) : OutCurveTextTag(OutCurveTextIndex).xVect_y = xVect(1) : OutCurveTextTag(OutCurveTextIndex).xVect_z = xVect(2)
                        OutCurveTextTag(OutCurveTextIndex).yVect_x = yVect(0) : OutCurveTextTag(OutCurveTextIndex).yVect_y = yVect(1) : OutCurveTextTag(OutCurveTextIndex).yVect_z = yVect(2)
                        If OutCurveTextTag(OutCurveTextIndex).CurveIndex = 0 Then
                            OutCurveTextTag(OutCurveTextIndex).xaMin = CurveTextInf(i).xaMin
                            OutCurveTextTag(OutCurveTextIndex).xaMax = CurveTextInf(i).xaMax
                        Else
                            If OutCurveTextTag(OutCurveTextIndex).xaMin > CurveTextInf(i).xaMin Then OutCurveTextTag(OutCurveTextIndex).xaMin = CurveTextInf(i).xaMin
                            If OutCurveTextTag(OutCurveTextIndex).xaMax < CurveTextInf(i).xaMax Then OutCurveTextTag(OutCurveTextIndex).xaMax = CurveTextInf(i).xaMax
                        End If
                        If OutCurveTextTag(OutCurveTextIndex).CurveIndex = 0 Then
                            OutCurveTextTag(OutCurveTextIndex).yrMinReal = CurveTextInf(i).yrMin
                            OutCurveTextTag(OutCurveTextIndex).yrMaxReal = CurveTextInf(i).yrMax
                        Else
                            If OutCurveTextTag(OutCurveTextIndex).yrMinReal > CurveTextInf(i).yrMin Then OutCurveTextTag(OutCurveTextIndex).yrMinReal = CurveTextInf(i).yrMin
                            If OutCurveTextTag(OutCurveTextIndex).yrMaxReal < CurveTextInf(i).yrMax Then OutCurveTextTag(OutCurveTextIndex).yrMaxReal = CurveTextInf(i).yrMax
                        End If
                        OutCurveTextTag(OutCurveTextIndex).yrMin = -TotalHeight : OutCurveTextTag(OutCurveTextIndex).yrMax = TotalHeight
                        Rotpt(0) = 0.5 * (OutCurveTextTag(OutCurveTextIndex).xaMin + OutCurveTextTag(OutCurveTextIndex).xaMax) : Rotpt(1) = 0.0 : Rotpt(2) = 0.0
                        MapWCS_to_ACS(Rotpt)
                        OutCurveTextTag(OutCurveTextIndex).cPt_x = Rotpt(0) : OutCurveTextTag(OutCurveTextIndex).cPt_y = Rotpt(1) : OutCurveTextTag(OutCurveTextIndex).cPt_z = Rotpt(2)
                    End If
                Next
                ' j runs from 0 to SeparateNum - 1, so every pair of neighbouring separators is
                ' tested and each middle group j + 1 collects the curves lying strictly between
                ' them.
                For i = 0 To ThisInputIndex
                    For j = 0 To OutCurveTextIndex - 2
                        If CurveTextInf(i).xaMin > SeparatePt(j) And CurveTextInf(i).xaMax < SeparatePt(j + 1) Then
                            OutCurveTextTag(j + 1).CurveIndex += 1
                            OutCurveTextTag(j + 1).CurveTag(OutCurveTextTag(j + 1).CurveIndex) = CurveTextInf(i).CurveTag
                            OutCurveTextTag(j + 1).xVect_x = xVect(0) : OutCurveTextTag(j + 1).xVect_y = xVect(1) : OutCurveTextTag(j + 1).xVect_z = xVect(2)
                            OutCurveTextTag(j + 1).yVect_x = yVect(0) : OutCurveTextTag(j + 1).yVect_y = yVect(1) : OutCurveTextTag(j + 1).yVect_z = yVect(2)
                            If OutCurveTextTag(j + 1).CurveIndex = 0 Then
                                OutCurveTextTag(j + 1).xaMin = CurveTextInf(i).xaMin
                                OutCurveTextTag(j + 1).xaMax = CurveTextInf(i).xaMax
                            Else
                                If OutCurveTextTag(j + 1).xaMin > CurveTextInf(i).xaMin Then OutCurveTextTag(j + 1).xaMin = CurveTextInf(i).xaMin
                                If OutCurveTextTag(j + 1).xaMax < CurveTextInf(i).xaMax Then OutCurveTextTag(j + 1).xaMax = CurveTextInf(i).xaMax
                            End If
                            If OutCurveTextTag(j + 1).CurveIndex = 0 Then
                                OutCurveTextTag(j + 1).yrMinReal = CurveTextInf(i).yrMin
                                OutCurveTextTag(j + 1).yrMaxReal = CurveTextInf(i).yrMax
                            Else
                                If OutCurveTextTag(j + 1).yrMinReal > CurveTextInf(i).yrMin Then OutCurveTextTag(j + 1).yrMinReal = CurveTextInf(i).yrMin
                                If OutCurveTextTag(j + 1).yrMaxReal < CurveTextInf(i).yrMax Then OutCurveTextTag(j + 1).yrMaxReal = CurveTextInf(i).yrMax
                            End If
                            OutCurveTextTag(j + 1).yrMin = -TotalHeight : OutCurveTextTag(j + 1).yrMax = TotalHeight
                            Rotpt(0) = 0.5 * (OutCurveTextTag(j + 1).xaMin + OutCurveTextTag(j + 1).xaMax) : Rotpt(1) = 0.0 : Rotpt(2) = 0.0
                            MapWCS_to_ACS(Rotpt)
                            OutCurveTextTag(j + 1).cPt_x = Rotpt(0) : OutCurveTextTag(j + 1).cPt_y = Rotpt(1) : OutCurveTextTag(j + 1).cPt_z = Rotpt(2)
                        End If
                    Next
                Next
            End If
            ' This keeps the upper bound at OutCurveTextIndex and preserves the filled records.
            ReDim Preserve OutCurveTextTag(OutCurveTextIndex)
        Catch ex As Exception
            ' An error is shown in a message box, and the output arguments keep whatever was
            ' filled before the failure.
            MsgBox(ex.ToString)
        Finally
            ' Restoring the saved WCS here means the temporary line frame never outlives this
            ' call, even on error.
            gate.ufSess.Csys.SetWcs(WcsOrgin)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the midpoint between the nearest and the farthest sampled curve point, measured in
    ''' the current WCS XY plane from RotWcsPt; the caller must set the WCS first, because the
    ''' mapping below depends on it.
    ''' </summary>
    Function GetCurvesTotalLocationRadius(ByVal ThisInputCurveTag() As Tag, ByVal ThisInputIndex As Integer, ByVal RotWcsPt() As Double, ByVal ThisDistTol As Double) As Double
        Dim i, j As Integer
        Dim NumCurvePt As Integer = -1
        Dim CurvePtArray() As Double = Nothing
        Dim CharPtArray(2) As Double
        Dim TempDist As Double
        Dim CurveMinDist, CurveMaxDist, TotalMinDist, TotalMaxDist As Double
        For i = 0 To ThisInputIndex
            ' The same flat xyz layout as in SeparateLineCurveText is used here, but the two
            ' trailing tolerances are 0.5 instead of 0.0.
            gate.ufSess.Modl.AskCurvePoints(ThisInputCurveTag(i), ThisDistTol, 0.5, 0.5, NumCurvePt, CurvePtArray)
            NumCurvePt = NumCurvePt - 1
            For j = 0 To NumCurvePt
                CharPtArray(0) = CurvePtArray(3 * j)
                CharPtArray(1) = CurvePtArray(3 * j + 1)
                CharPtArray(2) = CurvePtArray(3 * j + 2)
                MapACS_to_WCS(CharPtArray)
                ' Only the WCS x and y are used, so this is the radial distance from an axis
                ' through RotWcsPt along WCS Z.
                TempDist = Math.Sqrt((CharPtArray(0) - RotWcsPt(0)) * (CharPtArray(0) - RotWcsPt(0)) + (CharPtArray(1) - RotWcsPt(1)) * (CharPtArray(1) - RotWcsPt(1)))
                If j = 0 Then
                    CurveMinDist = TempDist : CurveMaxDist = TempDist
                Else
                    If CurveMinDist > TempDist Then CurveMinDist = TempDist
                    If CurveMaxDist < TempDist Then CurveMaxDist = TempDist
                End If
            Next
            ' The first curve seeds the overall range, and later curves only widen it.
            If i = 0 Then
                TotalMinDist = CurveMinDist : TotalMaxDist = CurveMaxDist
            Else
                If TotalMinDist > CurveMinDist Then TotalMinDist = CurveMinDist
                If TotalMaxDist < CurveMaxDist Then TotalMaxDist = CurveMaxDist
            End If
        Next
        ' For example, if the nearest point is 9 away and the farthest is 11, the result is 10.
        GetCurvesTotalLocationRadius = 0.5 * (TotalMinDist + TotalMaxDist)
    End Function
    ''' <summary>
    ''' Draws a temporary parallelogram around one group record: its width comes from the xa span
    ''' treated as an arc, its height from the group's yr band, and its sides lean by the slant
    ''' angle.
    ''' </summary>
    Sub ShowCharDirectionAndFrame(ByVal ThisCharSeparateStruct As SeparateCurveTextStruct, ByVal ThisSlantAngle As Double, ByVal ThisRadius As Double, ByVal FrameDist As Double)
        Dim p(2), v1(2), v2(2), d(2), v3(2), v5(2), v4(2) As Double
        Dim disp_props As UFObj.DispProps
        disp_props = New UFObj.DispProps
        disp_props.font = UFConstants.UF_OBJ_FONT_PHANTOM
        Dim WorkViewTag As Tag = 0
        Dim SlantRad As Double = ThisSlantAngle * PiDivBy180
        ' The radius is clamped to at least 0.1 so that the frame width never collapses to zero or
        ' turns negative.
        If ThisRadius < 0.1 Then ThisRadius = 0.1
        gate.ufSess.View.AskWorkView(WorkViewTag)
        Dim TotalRadWidth, TotalHeightWidth As Double
        ' The xa span is treated as an angle in degrees and turned into arc length at ThisRadius;
        ' for radius 50 and a span of 10, the width is 50 * 0.01745 * 10 ≈ 8.73, plus FrameDist on
        ' each side.
        TotalRadWidth = ThisRadius * PiDivBy180 * (ThisCharSeparateStruct.xaMax - ThisCharSeparateStruct.xaMin) + 2.0 * FrameDist
        ' yrMin and yrMax are the shared ±TotalHeight band from SeparateLineCurveText, so groups
        ' from one call all get the same frame height.
        TotalHeightWidth = (ThisCharSeparateStruct.yrMax - ThisCharSeparateStruct.yrMin) + 2.0 * FrameDist
        Try
            ' Groups with CurveIndex -1 hold no curves and carry no valid center or axes, so
            ' nothing is drawn for them.
            If ThisCharSeparateStruct.CurveIndex >= 0 Then
                p(0) = ThisCharSeparateStruct.cPt_x : p(1) = ThisCharSeparateStruct.cPt_y : p(2) = ThisCharSeparateStruct.cPt_z
                v1(0) = ThisCharSeparateStruct.xVect_x : v1(1) = ThisCharSeparateStruct.xVect_y : v1(2) = ThisCharSeparateStruct.xVect_z
                v2(0) = ThisCharSeparateStruct.yVect_x : v2(1) = ThisCharSeparateStruct.yVect_y : v2(2) = ThisCharSeparateStruct.yVect_z

                ' The axes are normalized so that the widths and offsets below are true lengths.
                UnitVect(v1) : UnitVect(v2)
                ' d is the bottom-left corner: half the width back along v1 and half the height
                ' down along v2 from the center.
                d(0) = p(0) - 0.5 * TotalRadWidth * v1(0) - 0.5 * TotalHeightWidth * v2(0)
                d(1) = p(1) - 0.5 * TotalRadWidth * v1(1) - 0.5 * TotalHeightWidth * v2(1)
                d(2) = p(2) - 0.5 * TotalRadWidth * v1(2) - 0.5 * TotalHeightWidth * v2(2)
                ' Bottom corners shift back along v1 by half-height times tan(slant), and top
                ' corners shift forward by the same amount, so the side edges lean at the slant
                ' angle.
                d(0) = d(0) - 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(0)
                d(1) = d(1) - 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(1)
                d(2) = d(2) - 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(2)

                ' v3 is the top-left corner.
                v3(0) = p(0) - 0.5 * TotalRadWidth * v1(0) + 0.5 * TotalHeightWidth * v2(0)
                v3(1) = p(1) - 0.5 * TotalRadWidth * v1(1) + 0.5 * TotalHeightWidth * v2(1)
                v3(2) = p(2) - 0.5 * TotalRadWidth * v1(2) + 0.5 * TotalHeightWidth * v2(2)
                v3(0) = v3(0) + 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(0)
                v3(1) = v3(1) + 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(1)
                v3(2) = v3(2) + 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(2)

                ' v5 is the bottom-right corner.
                v5(0) = p(0) + 0.5 * TotalRadWidth * v1(0) - 0.5 * TotalHeightWidth * v2(0)
                v5(1) = p(1) + 0.5 * TotalRadWidth * v1(1) - 0.5 * TotalHeightWidth * v2(1)
                v5(2) = p(2) + 0.5 * TotalRadWidth * v1(2) - 0.5 * TotalHeightWidth * v2(2)
                v5(0) = v5(0) - 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(0)
                v5(1) = v5(1) - 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(1)
                v5(2) = v5(2) - 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(2)

                ' v4 is the top-right corner.
                v4(0) = p(0) + 0.5 * TotalRadWidth * v1(0) + 0.5 * TotalHeightWidth * v2(0)
                v4(1) = p(1) + 0.5 * TotalRadWidth * v1(1) + 0.5 * TotalHeightWidth * v2(1)
                v4(2) = p(2) + 0.5 * TotalRadWidth * v1(2) + 0.5 * TotalHeightWidth * v2(2)
                v4(0) = v4(0) + 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(0)
                v4(1) = v4(1) + 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(1)
                v4(2) = v4(2) + 0.5 * TotalHeightWidth * Math.Tan(SlantRad) * v1(2)


                ' The four edges d-v3, d-v5, v5-v4 and v3-v4 close the parallelogram; they are
                ' drawn as temporary phantom-font lines in the work view, so they are not model
                ' objects.
                gate.ufSess.Disp.DisplayTemporaryLine(WorkViewTag, CType(4, NXOpen.UF.UFDisp.ViewType), d, v3, disp_props)
                gate.ufSess.Disp.DisplayTemporaryLine(WorkViewTag, CType(4, NXOpen.UF.UFDisp.ViewType), d, v5, disp_props)

                gate.ufSess.Disp.DisplayTemporaryLine(WorkViewTag, CType(4, NXOpen.UF.UFDisp.ViewType), v5, v4, disp_props)
                gate.ufSess.Disp.DisplayTemporaryLine(WorkViewTag, CType(4, NXOpen.UF.UFDisp.ViewType), v3, v4, disp_props)
            End If
        Catch ex As Exception
            ' Display errors are only reported, and a frame may then be left partly drawn.
            MsgBox(ex.ToString)
        End Try
    End Sub
#End Region


End Module
