' Turns a glyph's circular arcs into output. It can append rings of quarter arcs to a character's
' arc list, pass an arc to ArcDrawToUGNX, or write it as text records into DefStringBuilder. The
' text writers emit either a '* Arc' record (radius, start and end angle in degrees, centre) or a
' '* Spline' block of points with unit tangents, closed by 'Spline_End'. ArcOutToGripTrueOrSpline
' chooses between the two forms. When its narrow test passes, it maps the end points and centre
' itself and hands off to ArcToGripWithNoComput_1; otherwise it samples the arc and maps every
' sample. Each writer adds RotCenterPoint last and reads shared module state such as the Draw*
' flags, OptIdcate and the text index.
Imports System.Text
Imports System.Math

Partial Module Comput
    ''' <summary>
    ''' Degrees-to-radians factor; RadianToDegree is its inverse, 180/π, used to write angles in degrees.
    ''' </summary>
    ''' <summary>
    ''' Number of decimals kept when a scale factor is rounded before being compared with 1.
    ''' </summary>


#Region "Add Arc"
    ''' <summary>
    ''' Appends AddArcNumNow rings of four quarter arcs about (AddArcCenHorNow, AddArcCenVerNow).
    ''' ArcObj grows one slot at a time after the Number existing entries, and Number and NumArc end
    ''' at the new count. Example: Number=3 and AddArcNumNow=2 fill slots 4 to 11, and Number
    ''' becomes 11.
    ''' </summary>
    Private Sub AddArcSub(ByRef ThisChar() As UnitFontFormat, ByVal ThisAsc As Integer, ByRef Number As Integer)
        ' Four quarters per ring, so the loop covers ArcTotalNum slots but makes only
        ' ArcTotalNum/4 passes.
        Dim ArcTotalNum As Integer = AddArcNumNow * 4
        ' Old count kept: the new slots start at NewNumber+1, and slot NewNumber supplies colour,
        ' font and layer for every added arc. With Number=0 that is slot 0.
        Dim NewNumber = Number
        Number += ArcTotalNum
        ThisChar(ThisAsc).NumArc = Number
        ThisChar(ThisAsc).BeInput = True

        Dim X As Double
        Dim I As Integer
        Dim J As Double
        ' J climbs 0.25 per quarter, so 1 per ring, and X = AddArcRadNow + k*AddArcDltNow for ring
        ' k counted from 0. For example, radius 10 with step 5 gives rings of 10, 15 and 20.
        J = 1
        For I = 1 To ArcTotalNum
            X = AddArcRadNow + (J - 1) * AddArcDltNow
            J += 0.25
            ReDim Preserve ThisChar(ThisAsc).ArcObj(0 To NewNumber + I)
            ' First quadrant, 0 to 90, runs from +X at (cx+X, cy) to +Y at (cx, cy+X); the angles
            ' written by this routine are degree values.
            ThisChar(ThisAsc).ArcObj(NewNumber + I).stAngle = 0
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_x = AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_y = AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).edAngle = 90
            ThisChar(ThisAsc).ArcObj(NewNumber + I).Radius = X
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_x = X + AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_y = 0 + AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_x = 0 + AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_y = X + AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_z = 0

            ' Quarter circumference, π/2 times the radius; radius 10 gives about 15.708.
            ThisChar(ThisAsc).ArcObj(NewNumber + I).Length = 1.5707963267948966 * X
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ColorDefault = ThisChar(ThisAsc).ArcObj(NewNumber).ColorDefault
            ThisChar(ThisAsc).ArcObj(NewNumber + I).FontDefault = ThisChar(ThisAsc).ArcObj(NewNumber).FontDefault
            ThisChar(ThisAsc).ArcObj(NewNumber + I).LayerDefault = ThisChar(ThisAsc).ArcObj(NewNumber).LayerDefault
            I += 1
            J += 0.25
            ReDim Preserve ThisChar(ThisAsc).ArcObj(0 To NewNumber + I)
            ' Second quadrant, 90 to 180, runs from +Y to -X, so its start point equals the
            ' previous arc's end point.
            ThisChar(ThisAsc).ArcObj(NewNumber + I).stAngle = 90
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_x = AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_y = AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).edAngle = 180
            ThisChar(ThisAsc).ArcObj(NewNumber + I).Radius = X
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_x = 0 + AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_y = X + AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_x = -X + AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_y = 0 + AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).Length = 1.5707963267948966 * X
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ColorDefault = ThisChar(ThisAsc).ArcObj(NewNumber).ColorDefault
            ThisChar(ThisAsc).ArcObj(NewNumber + I).FontDefault = ThisChar(ThisAsc).ArcObj(NewNumber).FontDefault
            ThisChar(ThisAsc).ArcObj(NewNumber + I).LayerDefault = ThisChar(ThisAsc).ArcObj(NewNumber).LayerDefault
            I += 1
            J += 0.25
            ReDim Preserve ThisChar(ThisAsc).ArcObj(0 To NewNumber + I)
            ' Third quadrant is written as -180 to -90, from -X to -Y, keeping each arc's start
            ' angle below its end angle.
            ThisChar(ThisAsc).ArcObj(NewNumber + I).stAngle = -180
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_x = AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_y = AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).edAngle = -90
            ThisChar(ThisAsc).ArcObj(NewNumber + I).Radius = X
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_x = -X + AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_y = 0 + AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_x = 0 + AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_y = -X + AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).Length = 1.5707963267948966 * X
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ColorDefault = ThisChar(ThisAsc).ArcObj(NewNumber).ColorDefault
            ThisChar(ThisAsc).ArcObj(NewNumber + I).FontDefault = ThisChar(ThisAsc).ArcObj(NewNumber).FontDefault
            ThisChar(ThisAsc).ArcObj(NewNumber + I).LayerDefault = ThisChar(ThisAsc).ArcObj(NewNumber).LayerDefault
            I += 1
            J += 0.25
            ReDim Preserve ThisChar(ThisAsc).ArcObj(0 To NewNumber + I)
            ' Fourth quadrant, -90 to 0, ends at the first quadrant's start point, so the four
            ' arcs close the circle counter-clockwise.
            ThisChar(ThisAsc).ArcObj(NewNumber + I).stAngle = -90
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_x = AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_y = AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).cPt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).edAngle = 0
            ThisChar(ThisAsc).ArcObj(NewNumber + I).Radius = X
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_x = 0 + AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_y = -X + AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).sPt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_x = X + AddArcCenHorNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_y = 0 + AddArcCenVerNow
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ePt_z = 0

            ThisChar(ThisAsc).ArcObj(NewNumber + I).Length = 1.5707963267948966 * X
            ThisChar(ThisAsc).ArcObj(NewNumber + I).ColorDefault = ThisChar(ThisAsc).ArcObj(NewNumber).ColorDefault
            ThisChar(ThisAsc).ArcObj(NewNumber + I).FontDefault = ThisChar(ThisAsc).ArcObj(NewNumber).FontDefault
            ThisChar(ThisAsc).ArcObj(NewNumber + I).LayerDefault = ThisChar(ThisAsc).ArcObj(NewNumber).LayerDefault
        Next
    End Sub
#End Region


    ''' <summary>
    ''' Writes one '* Arc' record after mapping only the centre through PtTrueComput. The radius is
    ''' kept unless the ini width switch scales it, and angles arrive in radians and leave in
    ''' degrees. Arrays are references, so afterwards the caller's cPt holds the mapped, shifted
    ''' centre.
    ''' </summary>
    Private Sub ArcTrueToGrip(ByVal cPt() As Double, ByVal Radius As Double, _
                                 ByVal stAngle As Double, ByVal edAngle As Double, _
                                 ByVal sPt() As Double, ByVal ePt() As Double, _
                                 ByVal ThisFac As Double, ByVal Index As Integer, _
                                 ByVal ThisHorTotalScale As Double, ByVal ThisAddition As Integer)
        Dim midPt(2) As Double
        Dim HalfAngle As Double = 0.5 * (stAngle + edAngle)
        Dim CosX As Double = Cos(HalfAngle)
        Dim CosY As Double = Sin(HalfAngle)
        Dim CosZ As Double = 0
        midPt(0) = cPt(0) + Radius * CosX
        midPt(1) = cPt(1) + Radius * CosY
        midPt(2) = cPt(2) + Radius * CosZ
        ' The centre is transformed first and then shifted by RotCenterPoint, the same final
        ' offset the spline path gives each point.
        PtTrueComput(cPt, ThisFac, Index, ThisHorTotalScale)
        cPt(0) = cPt(0) + RotCenterPoint(0)
        cPt(1) = cPt(1) + RotCenterPoint(1)
        cPt(2) = cPt(2) + RotCenterPoint(2)
        ' ThisAddition 0 gives a bare '* Arc' header; any other value is appended, so 2 gives '*
        ' Arc_2'.
        If ThisAddition = 0 Then
            DefStringBuilder.Append("* Arc" & vbLf)
        Else
            DefStringBuilder.Append("* Arc_" & ThisAddition.ToString & vbLf)
        End If

        ' Radius is multiplied by ThisFac only when both flags are set; otherwise the unscaled
        ' radius is written.
        If DrawTextToIni And gate.StartWidthIniText Then
            Radius *= ThisFac
        End If
        ' Record layout is radius, start degrees, end degrees, then centre x, y, z, comma
        ' separated and formatted with the current culture's Double.ToString.
        DefStringBuilder.Append(Radius.ToString & "," & (stAngle * RadianToDegree).ToString & "," & (edAngle * RadianToDegree).ToString & "," & cPt(0).ToString & _
            "," & cPt(1).ToString & "," & cPt(2).ToString & vbLf)
    End Sub

    ''' <summary>
    ''' Sends the arc to ArcDrawToUGNX unless DrawOnlyUsePartProfile is set. Otherwise it is held
    ''' back only when HideTextCurve is on together with ID_DrawFontBoundary or HzkFormBeenOpen.
    ''' </summary>
    Private Sub ArcOutToUGNX(ByRef ThisChar() As UnitFontFormat, ByVal ThisAsc As Integer, ByVal Index As Integer, ByVal ThisColorNum As Integer)
        If Not DrawOnlyUsePartProfile Then
            If Not (ID_DrawFontBoundary Or HzkFormBeenOpen) OrElse Not HideTextCurve Then
                ArcDrawToUGNX(ThisChar, ThisAsc, Index, ThisColorNum)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the same record as ArcTrueToGrip but takes the centre as already mapped, only adding
    ''' RotCenterPoint. ArcOutToGripTrueOrSpline calls it after its own point mapping and angle
    ''' offset.
    ''' </summary>
    Private Sub ArcToGripWithNoComput_1(ByVal cPt() As Double, ByVal Radius As Double, _
                                 ByVal stAngle As Double, ByVal edAngle As Double, _
                                 ByVal sPt() As Double, ByVal ePt() As Double, _
                                 ByVal ThisFac As Double, ByVal ThisAddition As Integer)
        Dim midPt(2) As Double
        Dim HalfAngle As Double = 0.5 * (stAngle + edAngle)
        Dim CosX As Double = Cos(HalfAngle)
        Dim CosY As Double = Sin(HalfAngle)
        Dim CosZ As Double = 0
        midPt(0) = cPt(0) + Radius * CosX
        midPt(1) = cPt(1) + Radius * CosY
        midPt(2) = cPt(2) + Radius * CosZ
        cPt(0) = cPt(0) + RotCenterPoint(0)
        cPt(1) = cPt(1) + RotCenterPoint(1)
        cPt(2) = cPt(2) + RotCenterPoint(2)
        If ThisAddition = 0 Then
            DefStringBuilder.Append("* Arc" & vbLf)
        Else
            DefStringBuilder.Append("* Arc_" & ThisAddition.ToString & vbLf)
        End If

        If DrawTextToIni And gate.StartWidthIniText Then
            Radius *= ThisFac
        End If
        DefStringBuilder.Append(Radius.ToString & "," & (stAngle * RadianToDegree).ToString & "," & (edAngle * RadianToDegree).ToString & "," & cPt(0).ToString & _
            "," & cPt(1).ToString & "," & cPt(2).ToString & vbLf)
    End Sub

    ''' <summary>
    ''' Writes an arc either as an exact '* Arc' record or as a sampled spline. In the spline form,
    ''' each point and tangent has been pushed through the active mapping mode.
    ''' </summary>
    Private Sub ArcOutToGripTrueOrSpline(ByVal cPt() As Double, ByVal Radius As Double, _
                                 ByVal stAngle As Double, ByVal edAngle As Double, _
                                 ByVal sPt() As Double, ByVal ePt() As Double, _
                                 ByVal ThisFac As Double, ByVal Index As Integer, _
                                 ByVal ThisHorTotalScale As Double, ByVal ThisAddition As Integer, ByVal ThisColorNum As Integer)
        'cPt as center point
        Dim ArcTotal, FloatStInterval, StWorkX, StWorkY, StCos, StSin As Double
        Dim Num, IndexMiddle As Integer
        Dim TmpPt(2), StPt(2), EnPt(2) As Double
        Dim TheNowAngle As Double
        Dim TmpPtForNormal(2) As Double

        ' The exact arc is used only when all of these hold: DrawTextToArc and OptIdcate(0), a
        ' sweep of at least 2 degrees, NormalAngleFac and ThisHorTotalScale rounding to 1 at
        ' RoundRemain decimals, and a zero rotate angle for this colour. Auto normal angle must
        ' also be off for the current box, or there is no tire side face. Any other case takes the
        ' spline branch.
        If DrawTextToArc And OptIdcate(0) And (RadianToDegree * (edAngle - stAngle) >= 2) And Round(NormalAngleFac, RoundRemain) = 1 And Round(ThisHorTotalScale, RoundRemain) = 1 And Round(RotateAngle(ThisColorNum), 9) = 0 And (Not TheTextFormatParam(CurrentBox - 1).UseAutoNormalAngle Or UG_Curve.TheTireSideFaceIndex < 0) Then
            PtComputOnly(sPt, ThisFac, ThisHorTotalScale, GetNowNormalFac(sPt, Index), ThisColorNum)
            PtOnlyRot(sPt, Index)
            PtComputOnly(ePt, ThisFac, ThisHorTotalScale, GetNowNormalFac(ePt, Index), ThisColorNum)
            PtOnlyRot(ePt, Index)
            PtComputOnly(cPt, ThisFac, ThisHorTotalScale, GetNowNormalFac(cPt, Index), ThisColorNum)
            PtOnlyRot(cPt, Index)
            ' cPt_X divided by RotateRadius gives the rotation in radians, as arc length over
            ' radius. For example, cPt_X 50 with RotateRadius 100 turns both angles by -0.5.
            TheNowAngle = -FinalTxt(Index).cPt_X / RotateRadius
            stAngle += TheNowAngle
            edAngle += TheNowAngle
            ' Radius is scaled here because ArcToGripWithNoComput_1 applies no mapping of its own.
            Radius *= ThisFac
            ArcToGripWithNoComput_1(cPt, Radius, stAngle, edAngle, sPt, ePt, ThisFac, ThisAddition)
        Else
            ArcTotal = edAngle - stAngle
            ' Segment count is the larger of two counts: by ArcMaxExplodeAngle (degrees, converted
            ' by PiDivBy180) and by ArcMaxExplodeLength of arc length. It is then floored at
            ' MinSplinePtIndex. Example: a quarter arc of radius 20 with limits 10 and 5 gives 9
            ' and CInt(6.28)=6, so Num is 9 and ten points are written.
            Num = CInt(ArcTotal / (PiDivBy180 * ArcMaxExplodeAngle))
            IndexMiddle = CInt(Radius * ArcTotal / ArcMaxExplodeLength)
            If Num < IndexMiddle Then
                Num = IndexMiddle
            End If
            If Num < MinSplinePtIndex Then
                Num = MinSplinePtIndex
            End If
            ' Num+1 samples: indexes 0 and Num hold the given end points, and 1 to Num-1 are
            ' interior.
            Dim MptX(Num), MptY(Num), MptZ(Num), MVT1(Num), MVT2(Num), MVT3(Num) As Double
            FloatStInterval = ArcTotal / Num
            ' The start vector from the centre is rotated by the running angle for each interior
            ' sample, so the samples lie on the circle through sPt.
            StWorkX = sPt(0) - cPt(0)
            StWorkY = sPt(1) - cPt(1)
            MptX(0) = sPt(0)
            MptY(0) = sPt(1)
            MptZ(0) = sPt(2)
            ' The tangent (-sin, cos) of a point's angle is the unit direction of
            ' counter-clockwise travel.
            MVT1(0) = -Sin(stAngle)
            MVT2(0) = Cos(stAngle)
            MVT3(0) = 0
            ArcTotal = 0
            For IndexMiddle = 1 To Num - 1
                ArcTotal += FloatStInterval
                StCos = StWorkX * Cos(ArcTotal) - StWorkY * Sin(ArcTotal)
                StSin = StWorkX * Sin(ArcTotal) + StWorkY * Cos(ArcTotal)
                StCos /= Radius
                StSin /= Radius
                MptX(IndexMiddle) = cPt(0) + Radius * StCos
                MptY(IndexMiddle) = cPt(1) + Radius * StSin
                MptZ(IndexMiddle) = cPt(2)
                MVT1(IndexMiddle) = -Sin(stAngle + ArcTotal)
                MVT2(IndexMiddle) = Cos(stAngle + ArcTotal)
                MVT3(IndexMiddle) = 0
            Next
            MptX(Num) = ePt(0)
            MptY(Num) = ePt(1)
            MptZ(Num) = ePt(2)
            MVT1(Num) = -Sin(edAngle)
            MVT2(Num) = Cos(edAngle)
            MVT3(Num) = 0
            Dim ThisMpt(2) As Double

            ' Each tangent is carried through the mapping by finite difference. Two points
            ' TheVectComputLength either side of the sample along the tangent are mapped with the
            ' same transform and the sample's normal factor, and their normalised difference
            ' becomes the new tangent.
            For IndexMiddle = 0 To Num
                ThisMpt(0) = MptX(IndexMiddle)
                ThisMpt(1) = MptY(IndexMiddle)
                ThisMpt(2) = MptZ(IndexMiddle)
                StPt(0) = ThisMpt(0) - TheVectComputLength * MVT1(IndexMiddle)
                StPt(1) = ThisMpt(1) - TheVectComputLength * MVT2(IndexMiddle)
                StPt(2) = ThisMpt(2) - TheVectComputLength * MVT3(IndexMiddle)
                EnPt(0) = ThisMpt(0) + TheVectComputLength * MVT1(IndexMiddle)
                EnPt(1) = ThisMpt(1) + TheVectComputLength * MVT2(IndexMiddle)
                EnPt(2) = ThisMpt(2) + TheVectComputLength * MVT3(IndexMiddle)
                ' Branch order sets precedence: line or ini output comes first, then OptIdcate(0),
                ' 3 and 1. The final branch maps each point and then applies PtRotateComput to it.
                If DrawTextToLine Or DrawTextToIni Then
                    PtComput(ThisMpt, ThisFac, Index, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    PtComput(StPt, ThisFac, Index, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    PtComput(EnPt, ThisFac, Index, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                ElseIf OptIdcate(0) Then
                    PtComputOnly(ThisMpt, ThisFac, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    PtOnlyRot(ThisMpt, Index)
                    PtComputOnly(StPt, ThisFac, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    PtComputOnly(EnPt, ThisFac, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    PtOnlyRot(StPt, Index)
                    PtOnlyRot(EnPt, Index)
                ElseIf OptIdcate(3) Then
                    PtComputOnly(ThisMpt, ThisFac, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    OnlyRotHorLine(ThisMpt)
                    PtOnlyRot(ThisMpt, Index)
                    PtComputOnly(StPt, ThisFac, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    OnlyRotHorLine(StPt)
                    PtOnlyRot(StPt, Index)
                    PtComputOnly(EnPt, ThisFac, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    OnlyRotHorLine(EnPt)
                    PtOnlyRot(EnPt, Index)
                ElseIf OptIdcate(1) Then
                    PtComputOnly(ThisMpt, ThisFac, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    OnlyRotVerLine(ThisMpt)
                    PtOnlyRot(ThisMpt, Index)
                    PtComputOnly(StPt, ThisFac, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    OnlyRotVerLine(StPt)
                    PtOnlyRot(StPt, Index)
                    PtComputOnly(EnPt, ThisFac, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    OnlyRotVerLine(EnPt)
                    PtOnlyRot(EnPt, Index)
                Else
                    PtComput(ThisMpt, ThisFac, Index, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    PtRotateComput(ThisMpt)
                    PtComput(StPt, ThisFac, Index, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    PtRotateComput(StPt)
                    PtComput(EnPt, ThisFac, Index, ThisHorTotalScale, GetNowNormalFac(ThisMpt, Index), ThisColorNum)
                    PtRotateComput(EnPt)
                End If
                MptX(IndexMiddle) = ThisMpt(0)
                MptY(IndexMiddle) = ThisMpt(1)
                MptZ(IndexMiddle) = ThisMpt(2)
                ' The mapped tangent comes from the two offset points and is normalised by
                ' UnitVect, so every written direction has length 1.
                MVT1(IndexMiddle) = EnPt(0) - StPt(0)
                MVT2(IndexMiddle) = EnPt(1) - StPt(1)
                MVT3(IndexMiddle) = EnPt(2) - StPt(2)
                TmpPtForNormal(0) = MVT1(IndexMiddle)
                TmpPtForNormal(1) = MVT2(IndexMiddle)
                TmpPtForNormal(2) = MVT3(IndexMiddle)
                UnitVect(TmpPtForNormal)
                MVT1(IndexMiddle) = TmpPtForNormal(0)
                MVT2(IndexMiddle) = TmpPtForNormal(1)
                MVT3(IndexMiddle) = TmpPtForNormal(2)
            Next
            ' RotCenterPoint is added only after the tangents are built, since a pure shift leaves
            ' point differences unchanged.
            MptX(0) += RotCenterPoint(0)
            MptY(0) += RotCenterPoint(1)
            MptZ(0) += RotCenterPoint(2)
            If ThisAddition = 0 Then
                DefStringBuilder.Append("* Spline" & vbLf)
            Else
                DefStringBuilder.Append("* Spline_" & ThisAddition.ToString & vbLf)
            End If

            ' Each spline line holds point x, y, z and then unit tangent x, y, z, in sample order
            ' from sPt to ePt.
            DefStringBuilder.Append(MptX(0).ToString & "," & MptY(0).ToString & "," & MptZ(0).ToString & "," & MVT1(0).ToString & "," & MVT2(0).ToString & "," & MVT3(0).ToString + vbLf)
            For IndexMiddle = 1 To Num - 1
                MptX(IndexMiddle) += RotCenterPoint(0)
                MptY(IndexMiddle) += RotCenterPoint(1)
                MptZ(IndexMiddle) += RotCenterPoint(2)
                DefStringBuilder.Append(MptX(IndexMiddle).ToString & "," & MptY(IndexMiddle).ToString & "," & MptZ(IndexMiddle).ToString & "," & MVT1(IndexMiddle).ToString & "," & MVT2(IndexMiddle).ToString & "," & MVT3(IndexMiddle).ToString + vbLf)
            Next
            MptX(Num) += RotCenterPoint(0)
            MptY(Num) += RotCenterPoint(1)
            MptZ(Num) += RotCenterPoint(2)
            DefStringBuilder.Append(MptX(Num).ToString & "," & MptY(Num).ToString & "," & MptZ(Num).ToString & "," & MVT1(Num).ToString & "," & MVT2(Num).ToString & "," & MVT3(Num).ToString + vbLf)
            DefStringBuilder.Append("Spline_End" & vbLf)
        End If
    End Sub

End Module
