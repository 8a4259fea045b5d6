' Finds the smallest and largest distance from a given center point reached by a set of curves, by
' sampling each curve at 21 evenly spaced parameters. Each tag that is alive and not a group is
' sampled with Comput.AskCurvePt. The samples are mapped from ACS to WCS and measured against the
' center with Comput.Dist_2D_OfTwoPt. The running extremes are written to the ByRef outputs. The
' first qualifying curve seeds both outputs, and any exception ends the routine quietly.
Imports NXOpen.UF
Imports NXOpen
Imports System.Math
Imports NXOpen.GeometricUtilities
Partial Module Module_CreatCurve


    ''' <summary>
    ''' ThisCurveIndex acts only as a -1 sentinel, because it is overwritten before use.
    ''' ThisRotCenterPt_Wcs is compared against samples already mapped to WCS. MaxRad and MinRad
    ''' keep the caller's values when no tag is alive and non-group, including when the array is
    ''' empty, so callers should preset or check them.
    ''' </summary>
    Public Sub GetCurvesMaxMinRadius(ByVal ThisCurveTag() As Tag, ByVal ThisCurveIndex As Integer, ByVal ThisRotCenterPt_Wcs() As Double, ByRef MaxRad As Double, ByRef MinRad As Double)
        Dim i As Integer
        Dim PointA(2) As Double
        Dim PointB(2) As Double
        Dim PointC(2) As Double
        Dim PointD(2) As Double
        Dim PointE(2) As Double
        Dim PointF(2) As Double
        Dim PointG(2) As Double
        Dim PointH(2) As Double
        Dim PointI(2) As Double
        Dim PointJ(2) As Double
        Dim PointK(2) As Double
        Dim PointL(2) As Double
        Dim PointM(2) As Double
        Dim PointN(2) As Double
        Dim PointO(2) As Double
        Dim PointP(2) As Double
        Dim PointQ(2) As Double
        Dim PointR(2) As Double
        Dim PointS(2) As Double
        Dim PointT(2) As Double
        Dim PointU(2) As Double
        Dim RadA As Double
        Dim RadB As Double
        Dim RadC As Double
        Dim RadD As Double
        Dim RadE As Double
        Dim RadF As Double
        Dim RadG As Double
        Dim RadH As Double
        Dim RadI As Double
        Dim RadJ As Double
        Dim RadK As Double
        Dim RadL As Double
        Dim RadM As Double
        Dim RadN As Double
        Dim RadO As Double
        Dim RadP As Double
        Dim RadQ As Double
        Dim RadR As Double
        Dim RadS As Double
        Dim RadT As Double
        Dim RadU As Double
        Dim NumObjs As Integer
        Dim NumObjType As Integer
        Dim NumObjSubtype As Integer
        Try
            ' A -1 index exits before the array is looked at, so nothing is measured even if the
            ' array holds tags.
            If ThisCurveIndex = -1 Then Exit Sub
            If ThisCurveTag Is Nothing Then
                Exit Sub
            Else
                ' The last array index replaces the passed value, so every tag in the array is
                ' scanned. An empty array gives -1, and the loop below then runs zero times.
                ThisCurveIndex = ThisCurveTag.Length - 1
            End If
        Catch ex As Exception
            ' A failure in these checks returns with both outputs untouched.
            Exit Sub
        End Try
        Try
            ' Starting at -1 makes the first qualifying curve bring the count to 0, which triggers
            ' the seeding below. Only curves that pass both checks are counted, not loop
            ' positions.
            NumObjs = -1
            For i = 0 To ThisCurveIndex
                ' Tags that are not alive are skipped without counting. A dead tag at index 0
                ' therefore does not stop the next live curve from seeding the outputs.
                If gate.ufSess.Obj.AskStatus(ThisCurveTag(i)) = UFConstants.UF_OBJ_ALIVE Then
                    gate.ufSess.Obj.AskTypeAndSubtype(ThisCurveTag(i), NumObjType, NumObjSubtype)
                    ' Objects of group type are skipped. Only other types reach the sampling and
                    ' the count.
                    If NumObjType <> UFConstants.UF_group_type Then

                        NumObjs += 1

                        ' Parameters run from 0 to 1 in steps of 0.05, giving 21 samples per
                        ' curve. The results are extremes among these samples only, so a closest
                        ' or farthest approach falling between two steps is not captured exactly.
                        Comput.AskCurvePt(ThisCurveTag(i), 0, PointA)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.05, PointB)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.1, PointC)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.15, PointD)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.2, PointE)

                        Comput.AskCurvePt(ThisCurveTag(i), 0.25, PointF)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.3, PointG)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.35, PointH)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.4, PointI)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.45, PointJ)

                        Comput.AskCurvePt(ThisCurveTag(i), 0.5, PointK)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.55, PointL)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.6, PointM)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.65, PointN)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.7, PointO)

                        Comput.AskCurvePt(ThisCurveTag(i), 0.75, PointP)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.8, PointQ)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.85, PointR)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.9, PointS)
                        Comput.AskCurvePt(ThisCurveTag(i), 0.95, PointT)

                        Comput.AskCurvePt(ThisCurveTag(i), 1, PointU)

                        ' Every sample is converted to WCS before any distance is taken, so that
                        ' it shares the coordinate system of the center point the caller supplies
                        ' in WCS.
                        Comput.MapACS_to_WCS(PointA)
                        Comput.MapACS_to_WCS(PointB)
                        Comput.MapACS_to_WCS(PointC)
                        Comput.MapACS_to_WCS(PointD)
                        Comput.MapACS_to_WCS(PointE)

                        Comput.MapACS_to_WCS(PointF)
                        Comput.MapACS_to_WCS(PointG)
                        Comput.MapACS_to_WCS(PointH)
                        Comput.MapACS_to_WCS(PointI)
                        Comput.MapACS_to_WCS(PointJ)

                        Comput.MapACS_to_WCS(PointK)
                        Comput.MapACS_to_WCS(PointL)
                        Comput.MapACS_to_WCS(PointM)
                        Comput.MapACS_to_WCS(PointN)
                        Comput.MapACS_to_WCS(PointO)

                        Comput.MapACS_to_WCS(PointP)
                        Comput.MapACS_to_WCS(PointQ)
                        Comput.MapACS_to_WCS(PointR)
                        Comput.MapACS_to_WCS(PointS)
                        Comput.MapACS_to_WCS(PointT)

                        Comput.MapACS_to_WCS(PointU)

                        ' RadA through RadU hold the distance of each of the 21 samples from the
                        ' center. Both the min pass and the max pass below read from these values.
                        RadA = Comput.Dist_2D_OfTwoPt(PointA, ThisRotCenterPt_Wcs)
                        RadB = Comput.Dist_2D_OfTwoPt(PointB, ThisRotCenterPt_Wcs)
                        RadC = Comput.Dist_2D_OfTwoPt(PointC, ThisRotCenterPt_Wcs)
                        RadD = Comput.Dist_2D_OfTwoPt(PointD, ThisRotCenterPt_Wcs)
                        RadE = Comput.Dist_2D_OfTwoPt(PointE, ThisRotCenterPt_Wcs)
                        RadF = Comput.Dist_2D_OfTwoPt(PointF, ThisRotCenterPt_Wcs)
                        RadG = Comput.Dist_2D_OfTwoPt(PointG, ThisRotCenterPt_Wcs)
                        RadH = Comput.Dist_2D_OfTwoPt(PointH, ThisRotCenterPt_Wcs)

                        RadI = Comput.Dist_2D_OfTwoPt(PointI, ThisRotCenterPt_Wcs)
                        RadJ = Comput.Dist_2D_OfTwoPt(PointJ, ThisRotCenterPt_Wcs)
                        RadK = Comput.Dist_2D_OfTwoPt(PointK, ThisRotCenterPt_Wcs)
                        RadL = Comput.Dist_2D_OfTwoPt(PointL, ThisRotCenterPt_Wcs)
                        RadM = Comput.Dist_2D_OfTwoPt(PointM, ThisRotCenterPt_Wcs)

                        RadN = Comput.Dist_2D_OfTwoPt(PointN, ThisRotCenterPt_Wcs)
                        RadO = Comput.Dist_2D_OfTwoPt(PointO, ThisRotCenterPt_Wcs)
                        RadP = Comput.Dist_2D_OfTwoPt(PointP, ThisRotCenterPt_Wcs)
                        RadQ = Comput.Dist_2D_OfTwoPt(PointQ, ThisRotCenterPt_Wcs)
                        RadR = Comput.Dist_2D_OfTwoPt(PointR, ThisRotCenterPt_Wcs)

                        RadS = Comput.Dist_2D_OfTwoPt(PointS, ThisRotCenterPt_Wcs)
                        RadT = Comput.Dist_2D_OfTwoPt(PointT, ThisRotCenterPt_Wcs)
                        RadU = Comput.Dist_2D_OfTwoPt(PointU, ThisRotCenterPt_Wcs)


                        ' On the first counted curve, both outputs are overwritten with the
                        ' parameter-0 distance, so the caller's starting values never win a
                        ' comparison. Later curves carry forward the extremes found on earlier
                        ' ones.
                        If NumObjs = 0 Then
                            MaxRad = RadA
                            MinRad = RadA
                        End If

                        ' Comparisons are strict, so an equal distance leaves the value as it is.
                        ' For example, if curve 1 spans 10 to 14 and curve 2 spans 9 to 12, the
                        ' outputs read Min 10, Max 14 after curve 1, then Min 9 and Max 14 after
                        ' curve 2.
                        If MinRad > RadA Then MinRad = RadA
                        If MinRad > RadB Then MinRad = RadB
                        If MinRad > RadC Then MinRad = RadC
                        If MinRad > RadD Then MinRad = RadD
                        If MinRad > RadE Then MinRad = RadE

                        If MinRad > RadF Then MinRad = RadF
                        If MinRad > RadG Then MinRad = RadG
                        If MinRad > RadH Then MinRad = RadH
                        If MinRad > RadI Then MinRad = RadI
                        If MinRad > RadJ Then MinRad = RadJ

                        If MinRad > RadK Then MinRad = RadK
                        If MinRad > RadL Then MinRad = RadL
                        If MinRad > RadM Then MinRad = RadM
                        If MinRad > RadN Then MinRad = RadN
                        If MinRad > RadO Then MinRad = RadO

                        If MinRad > RadP Then MinRad = RadP
                        If MinRad > RadQ Then MinRad = RadQ
                        If MinRad > RadR Then MinRad = RadR
                        If MinRad > RadS Then MinRad = RadS
                        If MinRad > RadT Then MinRad = RadT

                        If MinRad > RadU Then MinRad = RadU

                        ' The max pass mirrors the min pass over the same 21 distances, keeping
                        ' the larger value at each step.
                        If MaxRad < RadA Then MaxRad = RadA
                        If MaxRad < RadB Then MaxRad = RadB
                        If MaxRad < RadC Then MaxRad = RadC
                        If MaxRad < RadD Then MaxRad = RadD
                        If MaxRad < RadE Then MaxRad = RadE

                        If MaxRad < RadF Then MaxRad = RadF
                        If MaxRad < RadG Then MaxRad = RadG
                        If MaxRad < RadH Then MaxRad = RadH
                        If MaxRad < RadI Then MaxRad = RadI
                        If MaxRad < RadJ Then MaxRad = RadJ

                        If MaxRad < RadK Then MaxRad = RadK
                        If MaxRad < RadL Then MaxRad = RadL
                        If MaxRad < RadM Then MaxRad = RadM
                        If MaxRad < RadN Then MaxRad = RadN
                        If MaxRad < RadO Then MaxRad = RadO

                        If MaxRad < RadP Then MaxRad = RadP
                        If MaxRad < RadQ Then MaxRad = RadQ
                        If MaxRad < RadR Then MaxRad = RadR
                        If MaxRad < RadS Then MaxRad = RadS
                        If MaxRad < RadT Then MaxRad = RadT

                        ' This is the sample at parameter 1, the last one taken. Any exception
                        ' during the loop is swallowed by the Catch that follows, leaving whatever
                        ' extremes were accumulated before the failure.
                        If MaxRad < RadU Then MaxRad = RadU


                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


End Module
