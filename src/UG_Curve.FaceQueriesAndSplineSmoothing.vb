' Works on NX curves and faces through the module's UF and NXOpen sessions. One routine previews
' or builds the outline of a band around a curve: it samples points, offsets each one sideways in
' the WCS XY plane, and joins the offsets with lines and end circles. A group of thin wrappers
' over face property queries return the point, radius, derivative vectors or unit normal at a
' (u,v) parameter. The smoothing routines resample a spline into points, pin its end tangents, and
' recreate or edit it as a cubic through those points; four of them share the module-level
' Spline_pt_Slope buffer along with TheSplineParm. SmoothSpline adds a studio spline rebuild
' between two resampling passes and deletes the intermediate curves under one undo mark, while
' SmoothSplineNew uses the library's spline data smoothing and marks processed curves by name.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Module UG_Curve


    ''' <summary>
    ''' Draws the outline of a band of half-width ThisPtDistance along the curve: a cross line at
    ''' each sampled point, rails joining consecutive cross-line ends, and a circle at the first and
    ''' last points. ShowRealCurve chooses between real curves tagged with OperProgramName and
    ''' temporary display in the work view. ThisChord is both the sampling chord tolerance and the
    ''' length a segment must exceed to be drawn.
    ''' </summary>
    Private Sub CreatePreviewCurve(ByVal ThisCurveTag As Tag, ByVal ThisD0 As Double, ByVal ThisDepth As Double,
            ByVal ThisA As Double, ByVal ThisType As Integer, ByVal ThisChord As Double,
            ByVal ThisLength As Double, ByVal ThisDistTolearnce As Double, ByVal ShowRealCurve As Boolean)
        Dim ThisPtNum As Integer
        Dim ThisArray() As Double = Nothing
        Dim TempPtArray(2) As Double
        Dim ThisArcLength As Double
        Dim ThiseI As Integer
        Dim ThisPtuv(2) As Double
        Dim ThisProj(2) As Double
        Dim ThisPrimNormal(2) As Double
        Dim ThisCurVature As Double
        Dim ThisRadius As Double
        Dim ThisPtDistance As Double
        Dim ThisPt1(2) As Double
        Dim ThisPt2(2) As Double
        Dim Thispt(2) As Double
        Dim ThisPtIn(2) As Double
        Dim ThisPtOut(2) As Double
        Dim TempDispObjProp As UFObj.DispProps
        Dim TempCurveTag As Tag = NXOpen.Tag.Null
        Dim ThisTan(2) As Double
        Dim ThisCsysTag As Tag
        Dim ThisViewTag As Tag

        Dim ThisCSYS(8) As Double
        Dim ThisWorkCsysTag As Tag = NXOpen.Tag.Null
        Dim ThisWorkCsysOriginArray(2) As Double


        ' Half-width of the band, with ThisA in degrees and halved before the tangent. Type 0 adds
        ' half of ThisD0: ThisD0=6, ThisDepth=2, ThisA=90 gives 3 + 2*tan(45°) = 5, while any
        ' other type gives just 2.
        If ThisType = 0 Then
            ThisPtDistance = 0.5 * ThisD0 + ThisDepth * Math.Tan(ThisA * 0.5 * Math.PI / 180)
        Else
            ThisPtDistance = ThisDepth * Math.Tan(ThisA * 0.5 * Math.PI / 180)
        End If

        Dim ThisDis As Double
        ' Length of the whole curve from parameter 0 to 1, used only for the early exit below.
        ufSess.Curve.AskArcLength(ThisCurveTag, 0, 1, CType(2, ModlUnits), ThisDis)
        ' A curve no longer than the tolerance, or a half-width under it, produces no geometry at
        ' all.
        If ThisDis <= ThisDistTolearnce Or ThisPtDistance < ThisDistTolearnce Then Exit Sub

        ThisCsysTag = NXOpen.Tag.Null


        ThisViewTag = NXOpen.Tag.Null
        ' The WCS origin and rotation matrix are read once, before the loop; the matrix orients
        ' the temporary circles and the origin shifts their centres.
        ufSess.Csys.AskWcs(ThisWorkCsysTag)  '返回当前工作WCS的标签
        ufSess.Csys.AskCsysInfo(ThisWorkCsysTag, ThisCsysTag, ThisWorkCsysOriginArray)
        ufSess.Csys.AskMatrixValues(ThisCsysTag, ThisCSYS)  '返回一个矩阵的旋转分量 
        ufSess.View.AskWorkView(ThisViewTag)

        ' A negative chord tolerance is clamped to zero here, before it reaches both the sampler
        ' and the segment-length tests.
        If ThisChord <= 0 Then ThisChord = 0
        ' Returns a flat XYZ array with three doubles per point, using ThisLength as the maximum
        ' step. After the decrement ThisPtNum is the last index, so 5 points give indices 0 to 4.
        ufSess.Modl.AskCurvePoints(ThisCurveTag, ThisChord, 0, ThisLength, ThisPtNum, ThisArray)
        ThisPtNum = ThisPtNum - 1
        For ThiseI = 0 To ThisPtNum
            TempPtArray(0) = ThisArray(3 * ThiseI)
            TempPtArray(1) = ThisArray(3 * ThiseI + 1)
            TempPtArray(2) = ThisArray(3 * ThiseI + 2)
            ' AskCurveParm projects the sample onto the curve and returns its parameter in
            ' ThisArcLength. AskCurveProps then evaluates that parameter, writing the point into
            ' ThisPtuv and the tangent into ThisTan.
            ufSess.Modl.AskCurveParm(ThisCurveTag, TempPtArray, ThisArcLength, ThisPtuv)
            ufSess.Modl.AskCurveProps(ThisCurveTag, ThisArcLength, ThisPtuv, ThisTan, ThisPrimNormal, Thispt, ThisCurVature, ThisRadius)
            ' Temporary circles are centred on this point: the curve point shifted by the WCS
            ' origin and then mapped to WCS.
            ThisProj(0) = ThisPtuv(0) + ThisWorkCsysOriginArray(0)
            ThisProj(1) = ThisPtuv(1) + ThisWorkCsysOriginArray(1)
            ThisProj(2) = ThisPtuv(2) + ThisWorkCsysOriginArray(2)
            MapACS_to_WCS(ThisProj)

            ' Point and tangent are taken into WCS so that the quarter turn below is made about
            ' the WCS Z axis.
            MapACS_to_WCS(ThisPtuv)
            MapVectACS_to_WCS(ThisTan)
            ' After the quarter turn the offset direction lies in the WCS XY plane whatever plane
            ' the curve lies in; a tangent along WCS X becomes one along the WCS Y axis.
            Rot_z(ThisTan, 0.5 * Math.PI)
            ' Temporary display takes absolute coordinates, so the point and direction go back to
            ' ACS; for real curves they stay in WCS coordinates.
            If ShowRealCurve = False Then
                MapWCS_to_ACS(ThisPtuv)
                MapVectWCS_to_ACS(ThisTan)
            End If
            ' The direction must be unit length so that ±ThisPtDistance is the true offset.
            UnitVect(ThisTan)
            ' The inner and outer ends of the cross line lie ThisPtDistance either side of the
            ' curve point.
            ThisPtIn(0) = ThisPtuv(0) - ThisPtDistance * ThisTan(0)
            ThisPtIn(1) = ThisPtuv(1) - ThisPtDistance * ThisTan(1)
            ThisPtIn(2) = ThisPtuv(2) - ThisPtDistance * ThisTan(2)
            ThisPtOut(0) = ThisPtuv(0) + ThisPtDistance * ThisTan(0)
            ThisPtOut(1) = ThisPtuv(1) + ThisPtDistance * ThisTan(1)
            ThisPtOut(2) = ThisPtuv(2) + ThisPtDistance * ThisTan(2)
            ' At the first point the start cap is drawn: the cross line if 2*ThisPtDistance
            ' exceeds ThisChord, plus a full circle of the half-width around the point.
            If ThiseI = 0 Then
                If DistOfTwoPt(ThisPtIn, ThisPtOut) > ThisChord Then
                    If ShowRealCurve = True Then
                        CreateLine_ug_Curve(ThisPtIn, ThisPtOut, TempCurveTag)
                        SetCurveAttribute(TempCurveTag, 0, OperProgramName)
                        ' The handle is reset after each curve gets its attribute, so every
                        ' creation call starts from a null tag.
                        TempCurveTag = NXOpen.Tag.Null
                        CreateArc_ug_Curve(ThisPtuv, ThisPtDistance, 0, 360, TempCurveTag)
                        SetCurveAttribute(TempCurveTag, 0, OperProgramName)
                        TempCurveTag = NXOpen.Tag.Null
                    Else
                        ufSess.Disp.DisplayTemporaryLine(ThisViewTag, CType(4, UFDisp.ViewType), ThisPtIn, ThisPtOut, TempDispObjProp)
                        ufSess.Disp.DisplayTemporaryArc(ThisViewTag, CType(0, UFDisp.ViewType), ThisCSYS, 0, PI_2, ThisProj, ThisPtDistance, TempDispObjProp)
                    End If
                End If
            End If
            ' From the second point on, ThisPt1 and ThisPt2 hold the previous inner and outer
            ' ends, so the cross line and the two rails back to those ends are drawn. Any of these
            ' no longer than ThisChord is skipped.
            If ThiseI > 0 Then
                If DistOfTwoPt(ThisPtIn, ThisPtOut) > ThisChord Then
                    If ShowRealCurve = True Then
                        CreateLine_ug_Curve(ThisPtIn, ThisPtOut, TempCurveTag)
                        SetCurveAttribute(TempCurveTag, 0, OperProgramName)
                        TempCurveTag = NXOpen.Tag.Null
                    Else
                        ufSess.Disp.DisplayTemporaryLine(ThisViewTag, CType(4, UFDisp.ViewType), ThisPtIn, ThisPtOut, TempDispObjProp)
                    End If
                End If
                If DistOfTwoPt(ThisPtIn, ThisPt1) > ThisChord Then
                    If ShowRealCurve = True Then
                        CreateLine_ug_Curve(ThisPtIn, ThisPt1, TempCurveTag)
                        SetCurveAttribute(TempCurveTag, 0, OperProgramName)
                        TempCurveTag = NXOpen.Tag.Null
                    Else
                        ufSess.Disp.DisplayTemporaryLine(ThisViewTag, CType(4, UFDisp.ViewType), ThisPtIn, ThisPt1, TempDispObjProp)
                    End If
                End If
                If DistOfTwoPt(ThisPt2, ThisPtOut) > ThisChord Then
                    If ShowRealCurve = True Then
                        CreateLine_ug_Curve(ThisPtOut, ThisPt2, TempCurveTag)
                        SetCurveAttribute(TempCurveTag, 0, OperProgramName)
                        TempCurveTag = NXOpen.Tag.Null
                    Else
                        ufSess.Disp.DisplayTemporaryLine(ThisViewTag, CType(4, UFDisp.ViewType), ThisPtOut, ThisPt2, TempDispObjProp)
                    End If
                End If
            End If
            ' The end-cap circle is drawn without a length test. When sampling yields a single
            ' point, index 0 is both first and last, so both cap branches run.
            If ThiseI = ThisPtNum Then
                If ShowRealCurve = True Then
                    CreateArc_ug_Curve(ThisPtuv, ThisPtDistance, 0, 360, TempCurveTag)
                    SetCurveAttribute(TempCurveTag, 0, OperProgramName)
                    TempCurveTag = NXOpen.Tag.Null
                Else
                    ufSess.Disp.DisplayTemporaryArc(ThisViewTag, CType(4, UFDisp.ViewType), ThisCSYS, 0, PI_2, ThisProj, ThisPtDistance, TempDispObjProp)
                End If
            End If
            ' The current ends become the previous ends for the next sample; this copy has to
            ' follow the drawing above.
            ThisPt1(0) = ThisPtIn(0)
            ThisPt1(1) = ThisPtIn(1)
            ThisPt1(2) = ThisPtIn(2)
            ThisPt2(0) = ThisPtOut(0)
            ThisPt2(1) = ThisPtOut(1)
            ThisPt2(2) = ThisPtOut(2)
        Next
    End Sub

    ''' <summary>
    ''' Returns the point and first curvature radius of the face at (u,v). AskFaceProps fills its
    ''' outputs in the order point, u and v first derivatives, u and v second derivatives, unit
    ''' normal, radii, so the local names do not match what they receive. Only the point and
    ''' RadiusOfTS(0) are kept.
    ''' </summary>
    Public Sub AskFacePt(ByVal ThisFaceTag As Tag, ByVal uPram As Double, ByVal vParm As Double,
                ByRef ThisPt() As Double, ByRef ThisRadius As Double)

        Dim ThisBinorm(2) As Double
        Dim ThisNormal(2) As Double
        Dim ThisRefAcs(2) As Double
        Dim ThisTan(2) As Double
        Dim ThisCurVature(2) As Double
        Dim ThisPtParm(1) As Double
        Dim RadiusOfTS(1) As Double
        ThisPtParm(0) = uPram
        ThisPtParm(1) = vParm
        ufSess.Modl.AskFaceProps(ThisFaceTag, ThisPtParm, ThisPt, ThisNormal, ThisTan, ThisBinorm, ThisCurVature, ThisRefAcs, RadiusOfTS)
        ThisRadius = RadiusOfTS(0)
    End Sub

    ''' <summary>
    ''' Same query as the overload above, keeping only the point.
    ''' </summary>
    Public Sub AskFacePt(ByVal ThisFaceTag As Tag, ByVal uPram As Double, ByVal vParm As Double,
                ByRef ThisPt() As Double)

        Dim ThisBinorm(2) As Double
        Dim ThisNormal(2) As Double
        Dim ThisRefAcs(2) As Double
        Dim ThisTan(2) As Double
        Dim ThisCurVature(2) As Double
        Dim ThisPtParm(1) As Double
        Dim RadiusOfTS(1) As Double
        ThisPtParm(0) = uPram
        ThisPtParm(1) = vParm
        ufSess.Modl.AskFaceProps(ThisFaceTag, ThisPtParm, ThisPt, ThisNormal, ThisTan, ThisBinorm, ThisCurVature, ThisRefAcs, RadiusOfTS)
    End Sub

    ''' <summary>
    ''' Inverse of AskFacePt: gives the (u,v) parameters of the face point nearest ThisRefPt, and
    ''' the projected point itself is discarded.
    ''' </summary>
    Public Sub AskFaceParam(ByVal ThisFaceTag As Tag, ByVal ThisRefPt() As Double, ByRef ThisParam() As Double)
        Dim ThisPt(2) As Double

        ufSess.Modl.AskFaceParm(ThisFaceTag, ThisRefPt, ThisParam, ThisPt)
    End Sub


    ''' <summary>
    ''' Unit normal at (u,v). ThisPrimNormal sits in the eighth argument of AskFaceProps, the normal
    ''' slot, and is normalised again afterwards.
    ''' </summary>
    Public Sub AskFaceNormal(ByVal ThisFaceTag As Tag, ByVal uPram As Double, ByVal vParm As Double,
                ByRef ThisPrimNormal() As Double)
        Dim ThisBinorm(2) As Double
        Dim ThisNormal(2) As Double
        Dim ThisTan(2) As Double
        Dim ThisCurVature(2) As Double
        Dim ThisPtParm(1) As Double
        Dim RadiusOfTS(1) As Double
        Dim ThisPt(2) As Double

        ThisPtParm(0) = uPram
        ThisPtParm(1) = vParm

        ufSess.Modl.AskFaceProps(ThisFaceTag, ThisPtParm, ThisPt, ThisNormal, ThisTan, ThisBinorm, ThisCurVature, ThisPrimNormal, RadiusOfTS)
        UnitVect(ThisPrimNormal)
    End Sub

    ''' <summary>
    ''' ThisU_Vect and ThisV_Vect receive the first partial derivatives along u and v. They are
    ''' returned unnormalised, so their lengths follow the parameterisation; only the normal is made
    ''' unit length.
    ''' </summary>
    Public Sub AskFaceNormalAndUVVect(ByVal ThisFaceTag As Tag, ByVal uPram As Double, ByVal vParm As Double,
                ByRef ThisU_Vect() As Double, ByRef ThisV_Vect() As Double, ByRef ThisPrimNormal() As Double)

        Dim ThisTan(2) As Double
        Dim ThisCurVature(2) As Double
        Dim ThisPtParm(1) As Double
        Dim RadiusOfTS(1) As Double
        Dim ThisPt(2) As Double
        ThisPtParm(0) = uPram
        ThisPtParm(1) = vParm

        ufSess.Modl.AskFaceProps(ThisFaceTag, ThisPtParm, ThisPt, ThisU_Vect, ThisV_Vect, ThisTan, ThisCurVature, ThisPrimNormal, RadiusOfTS)
        UnitVect(ThisPrimNormal)
    End Sub

    ''' <summary>
    ''' Like the method above, but the v derivative is dropped and the u derivative is normalised as
    ''' well as the normal.
    ''' </summary>
    Public Sub AskFaceNormalAndU_Vect(ByVal ThisFaceTag As Tag, ByVal uPram As Double, ByVal vParm As Double,
                ByRef ThisU_Vect() As Double, ByRef ThisNormal() As Double)
        Dim ThisBinorm(2) As Double

        Dim ThisTan(2) As Double
        Dim ThisCurVature(2) As Double
        Dim ThisPtParm(1) As Double
        Dim RadiusOfTS(1) As Double
        Dim ThisPt(2) As Double
        ThisPtParm(0) = uPram
        ThisPtParm(1) = vParm

        ufSess.Modl.AskFaceProps(ThisFaceTag, ThisPtParm, ThisPt, ThisU_Vect, ThisBinorm, ThisTan, ThisCurVature, ThisNormal, RadiusOfTS)
        UnitVect(ThisNormal)
        UnitVect(ThisU_Vect)
    End Sub

    ''' <summary>
    ''' Point and unit normal at (u,v) from a single AskFaceProps call.
    ''' </summary>
    Public Sub AskFacePtNormal(ByVal ThisFaceTag As Tag, ByVal uPram As Double, ByVal vParm As Double,
            ByRef FacePt() As Double, ByRef ThisFaceNormal() As Double)

        Dim ThisU_Vect(2) As Double
        Dim ThisBinorm(2) As Double

        Dim ThisRefAcs(2) As Double
        Dim ThisCurVature(2) As Double
        Dim ThisPtParm(1) As Double
        Dim RadiusOfTS(1) As Double
        ThisPtParm(0) = uPram
        ThisPtParm(1) = vParm
        ufSess.Modl.AskFaceProps(ThisFaceTag, ThisPtParm, FacePt, ThisU_Vect, ThisBinorm, ThisRefAcs, ThisCurVature, ThisFaceNormal, RadiusOfTS)
        UnitVect(ThisFaceNormal)
    End Sub

    ''' <summary>
    ''' Rebuilds the spline as a cubic through points sampled from itself, keeping the original end
    ''' tangents, and returns the new tag through ThisSplineTag. Tolerances come from module
    ''' settings, and the point data is built in the shared Spline_pt_Slope buffer.
    ''' </summary>
    Public Sub SmoothSingleSpline(ByRef ThisSplineTag As Tag)
        Dim ThisPtNum As Integer
        Dim ThiseI As Integer
        Dim ThisArray() As Double = Nothing
        Dim ThisAngleTolerance As Double
        Dim ThisStartSlope(2) As Double
        Dim ThisEndSlope(2) As Double
        Dim ThisPtPreview(2) As Double

        ' This setting goes into the chord-tolerance slot of AskCurvePoints; the angle tolerance
        ' passed there is zero.
        ThisAngleTolerance = MaxSplineDivChordOfCurve
        Dim TheMaxStep As Double
        TheMaxStep = MaxSplineDivLengthOfCurve
        ' A step floor of 0.05 keeps the point count bounded when the setting is very small.
        If TheMaxStep < 0.05 Then TheMaxStep = 0.05
        ' Values at most 0.0001 or at least 1.1 become 0 before sampling; 0.01 is kept, while 2
        ' becomes 0.
        If ThisAngleTolerance <= 0.0001 Or ThisAngleTolerance >= 1.1 Then ThisAngleTolerance = 0
        ufSess.Modl.AskCurvePoints(ThisSplineTag, ThisAngleTolerance, 0, TheMaxStep, ThisPtNum, ThisArray)
        ThisPtNum = ThisPtNum - 1

        ' Spline_pt_Slope only grows. New tail entries get their point and slope arrays and
        ' earlier entries keep theirs. Entries beyond ThisPtNum stay in place but are not passed
        ' to the spline call.
        If ThisPtNum > TheSplinePointNumBound Then
            ReDim Preserve Spline_pt_Slope(ThisPtNum)
            For ThiseI = TheSplinePointNumBound + 1 To ThisPtNum
                ReDim Spline_pt_Slope(ThiseI).point(2)
                ReDim Spline_pt_Slope(ThiseI).slope(2)
            Next
        End If
        ' Every entry in use is reset to no slope and no curvature, so an end slope left by an
        ' earlier, longer call cannot carry over to an interior point.
        For ThiseI = 0 To ThisPtNum
            Spline_pt_Slope(ThiseI).slope_type = UF_CURVE_SLOPE_NONE
            Spline_pt_Slope(ThiseI).crvatr_type = UF_CURVE_CRVATR_NONE
            Spline_pt_Slope(ThiseI).point(0) = ThisArray(3 * ThiseI)
            Spline_pt_Slope(ThiseI).point(1) = ThisArray(3 * ThiseI + 1)
            Spline_pt_Slope(ThiseI).point(2) = ThisArray(3 * ThiseI + 2)
        Next
        ' Parameters 0 and 1 are the curve ends. The vector AskCurvePt returns is stored as the
        ' end slope, so the rebuilt spline leaves and arrives in the original directions.
        AskCurvePt(ThisSplineTag, 0, ThisPtPreview, ThisStartSlope)
        Spline_pt_Slope(0).slope_type = 1
        Spline_pt_Slope(0).slope(0) = ThisStartSlope(0)
        Spline_pt_Slope(0).slope(1) = ThisStartSlope(1)
        Spline_pt_Slope(0).slope(2) = ThisStartSlope(2)

        AskCurvePt(ThisSplineTag, 1, ThisPtPreview, ThisEndSlope)
        Spline_pt_Slope(ThisPtNum).slope_type = 1
        Spline_pt_Slope(ThisPtNum).slope(0) = ThisEndSlope(0)
        Spline_pt_Slope(ThisPtNum).slope(1) = ThisEndSlope(1)
        Spline_pt_Slope(ThisPtNum).slope(2) = ThisEndSlope(2)

        ' The original is deleted first, and the creation call writes a fresh tag into the ByRef
        ' argument, so callers must use the returned tag. The arguments ask for a non-periodic
        ' degree 3 spline through ThisPtNum + 1 points.
        ufSess.Obj.DeleteObject(ThisSplineTag)
        ufSess.Curve.CreateSplineThruPts(3, 0, ThisPtNum + 1, Spline_pt_Slope, TheSplineParm, 1, ThisSplineTag)

    End Sub

    ''' <summary>
    ''' Same rebuild as SmoothSingleSpline, but the tolerances and step are passed in; AngleTol is
    ''' in degrees and is converted with PiDivBy180.
    ''' </summary>
    Public Sub SmoothSingleSpline_create(ByRef ThisSplineTag As Tag, ByVal DistTol As Double, ByVal AngleTol As Double, ByVal StepLen As Double)
        Dim ThisPtNum As Integer
        Dim ThiseI As Integer
        Dim ThisArray() As Double = Nothing
        Dim ThisStartSlope(2) As Double
        Dim ThisEndSlope(2) As Double
        Dim ThisPtPreview(2) As Double

        ' DistTol above 1 or at most 0.001 becomes 0: 0.05 is kept, while 1.5 and 0.0005 both
        ' become 0.
        If DistTol > 1 Then DistTol = 0
        If DistTol <= 0.001 Then DistTol = 0

        ufSess.Modl.AskCurvePoints(ThisSplineTag, DistTol, PiDivBy180 * AngleTol, StepLen, ThisPtNum, ThisArray)
        ThisPtNum = ThisPtNum - 1
        If ThisPtNum > TheSplinePointNumBound Then
            ReDim Preserve Spline_pt_Slope(ThisPtNum)
            For ThiseI = TheSplinePointNumBound + 1 To ThisPtNum
                ReDim Spline_pt_Slope(ThiseI).point(2)
                ReDim Spline_pt_Slope(ThiseI).slope(2)
            Next
        End If
        For ThiseI = 0 To ThisPtNum
            Spline_pt_Slope(ThiseI).slope_type = UF_CURVE_SLOPE_NONE
            Spline_pt_Slope(ThiseI).crvatr_type = UF_CURVE_CRVATR_NONE
            Spline_pt_Slope(ThiseI).point(0) = ThisArray(3 * ThiseI)
            Spline_pt_Slope(ThiseI).point(1) = ThisArray(3 * ThiseI + 1)
            Spline_pt_Slope(ThiseI).point(2) = ThisArray(3 * ThiseI + 2)
        Next
        AskCurvePt(ThisSplineTag, 0, ThisPtPreview, ThisStartSlope)
        Spline_pt_Slope(0).slope_type = 1
        Spline_pt_Slope(0).slope(0) = ThisStartSlope(0)
        Spline_pt_Slope(0).slope(1) = ThisStartSlope(1)
        Spline_pt_Slope(0).slope(2) = ThisStartSlope(2)
        AskCurvePt(ThisSplineTag, 1, ThisPtPreview, ThisEndSlope)
        Spline_pt_Slope(ThisPtNum).slope_type = 1
        Spline_pt_Slope(ThisPtNum).slope(0) = ThisEndSlope(0)
        Spline_pt_Slope(ThisPtNum).slope(1) = ThisEndSlope(1)
        Spline_pt_Slope(ThisPtNum).slope(2) = ThisEndSlope(2)
        ufSess.Obj.DeleteObject(ThisSplineTag)
        ufSess.Curve.CreateSplineThruPts(3, 0, ThisPtNum + 1, Spline_pt_Slope, TheSplineParm, 1, ThisSplineTag)
    End Sub


    ''' <summary>
    ''' Same resampling as the create variants, but the spline is edited in place with
    ''' EditSplineThruPts, so the tag stays valid and nothing is deleted. DistTol and StepLen reach
    ''' the sampler unchanged, and any exception is shown in a message box instead of propagating.
    ''' </summary>
    Public Sub SmoothSingleSpline_Edit(ByRef ThisSplineTag As Tag, ByVal DistTol As Double, ByVal StepLen As Double)
        Dim ThisPtNum As Integer
        Dim ThiseI As Integer
        Dim ThisArray() As Double = Nothing
        Dim ThisStartSlope(2) As Double
        Dim ThisEndSlope(2) As Double
        Dim ThisPtPreview(2) As Double
        Try
            ufSess.Modl.AskCurvePoints(ThisSplineTag, DistTol, 0, StepLen, ThisPtNum, ThisArray)
            ThisPtNum = ThisPtNum - 1
            If ThisPtNum > TheSplinePointNumBound Then
                ReDim Preserve Spline_pt_Slope(ThisPtNum)
                For ThiseI = TheSplinePointNumBound + 1 To ThisPtNum
                    ReDim Spline_pt_Slope(ThiseI).point(2)
                    ReDim Spline_pt_Slope(ThiseI).slope(2)
                Next
            End If
            For ThiseI = 0 To ThisPtNum
                Spline_pt_Slope(ThiseI).slope_type = UF_CURVE_SLOPE_NONE
                Spline_pt_Slope(ThiseI).crvatr_type = UF_CURVE_CRVATR_NONE
                Spline_pt_Slope(ThiseI).point(0) = ThisArray(3 * ThiseI)
                Spline_pt_Slope(ThiseI).point(1) = ThisArray(3 * ThiseI + 1)
                Spline_pt_Slope(ThiseI).point(2) = ThisArray(3 * ThiseI + 2)
            Next
            AskCurvePt(ThisSplineTag, 0, ThisPtPreview, ThisStartSlope)
            Spline_pt_Slope(0).slope_type = 1
            Spline_pt_Slope(0).slope(0) = ThisStartSlope(0)
            Spline_pt_Slope(0).slope(1) = ThisStartSlope(1)
            Spline_pt_Slope(0).slope(2) = ThisStartSlope(2)
            AskCurvePt(ThisSplineTag, 1, ThisPtPreview, ThisEndSlope)
            Spline_pt_Slope(ThisPtNum).slope_type = 1
            Spline_pt_Slope(ThisPtNum).slope(0) = ThisEndSlope(0)
            Spline_pt_Slope(ThisPtNum).slope(1) = ThisEndSlope(1)
            Spline_pt_Slope(ThisPtNum).slope(2) = ThisEndSlope(2)
            ufSess.Curve.EditSplineThruPts(ThisSplineTag, 3, 0, ThisPtNum + 1, Spline_pt_Slope, TheSplineParm, 1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same body as SmoothSingleSpline_Edit: in-place edit through the shared buffer.
    ''' </summary>
    Public Sub SmoothSpline_Edit(ByRef ThisSplineTag As Tag, ByVal DistTol As Double, ByVal StepLen As Double)
        Dim ThisPtNum As Integer
        Dim ThiseI As Integer
        Dim ThisArray() As Double = Nothing
        Dim ThisStartSlope(2) As Double
        Dim ThisEndSlope(2) As Double
        Dim ThisPtPreview(2) As Double
        Try
            ufSess.Modl.AskCurvePoints(ThisSplineTag, DistTol, 0, StepLen, ThisPtNum, ThisArray)
            ThisPtNum = ThisPtNum - 1
            If ThisPtNum > TheSplinePointNumBound Then
                ReDim Preserve Spline_pt_Slope(ThisPtNum)
                For ThiseI = TheSplinePointNumBound + 1 To ThisPtNum
                    ReDim Spline_pt_Slope(ThiseI).point(2)
                    ReDim Spline_pt_Slope(ThiseI).slope(2)
                Next
            End If
            For ThiseI = 0 To ThisPtNum
                Spline_pt_Slope(ThiseI).slope_type = UF_CURVE_SLOPE_NONE
                Spline_pt_Slope(ThiseI).crvatr_type = UF_CURVE_CRVATR_NONE
                Spline_pt_Slope(ThiseI).point(0) = ThisArray(3 * ThiseI)
                Spline_pt_Slope(ThiseI).point(1) = ThisArray(3 * ThiseI + 1)
                Spline_pt_Slope(ThiseI).point(2) = ThisArray(3 * ThiseI + 2)
            Next
            AskCurvePt(ThisSplineTag, 0, ThisPtPreview, ThisStartSlope)
            Spline_pt_Slope(0).slope_type = 1
            Spline_pt_Slope(0).slope(0) = ThisStartSlope(0)
            Spline_pt_Slope(0).slope(1) = ThisStartSlope(1)
            Spline_pt_Slope(0).slope(2) = ThisStartSlope(2)
            AskCurvePt(ThisSplineTag, 1, ThisPtPreview, ThisEndSlope)
            Spline_pt_Slope(ThisPtNum).slope_type = 1
            Spline_pt_Slope(ThisPtNum).slope(0) = ThisEndSlope(0)
            Spline_pt_Slope(ThisPtNum).slope(1) = ThisEndSlope(1)
            Spline_pt_Slope(ThisPtNum).slope(2) = ThisEndSlope(2)
            ufSess.Curve.EditSplineThruPts(ThisSplineTag, 3, 0, ThisPtNum + 1, Spline_pt_Slope, TheSplineParm, 1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Smooths splines 0 to ThisIndex in three passes each. First it resamples and recreates the
    ''' spline as a cubic through points. Then it rebuilds that curve with the studio spline builder
    ''' at a degree taken from the original pole count. Finally it resamples the rebuilt curve into
    ''' a final through-points spline. SplineToSmoothTag ends up holding the final curves.
    ''' </summary>
    Public Sub SmoothSpline(ByRef SplineToSmoothTag() As Tag, ByVal ThisIndex As Integer, ByVal ThisChordTol As Double,
                            ByVal ThisAngTol As Double, ByVal ThisSplinePtNum As Integer, ByVal ThisMaxStepLen As Double,
                            ByVal MaxDegreeValue As Integer)
        Dim ThiseI As Integer
        Dim ThiseJ As Integer
        Dim ThisPtNum As Integer
        Dim ThisCurvePtArray() As Double = Nothing
        Dim ThisPtSlope() As UFCurve.PtSlopeCrvatr
        Dim ObjToDelete(ThisIndex) As NXObject
        Dim ThisSplineData As UFCurve.Spline = Nothing
        Dim ThisDegree As Integer = 3
        Dim ThisStepUnit As Double = 0.5 ' 暂时为0.5mm
        Dim ThisStartSlope(2) As Double
        Dim ThisEndSlope(2) As Double
        Dim ThisPtPreview(2) As Double
        Dim ThisSplileBuilder As Features.StudioSplineBuilderEx = Nothing
        ' Clearing first ensures that the update below deletes only the objects collected in this
        ' call.
        TheSess.UpdateManager.ClearDeleteList()
        TheSess.UpdateManager.ClearErrorList()
        If ThisSplinePtNum < 2 Then ThisSplinePtNum = 2
        For ThiseI = 0 To ThisIndex
            ufSess.Curve.AskSplineData(SplineToSmoothTag(ThiseI), ThisSplineData)
            ' The step starts as the curve's full length and is capped by ThisMaxStepLen; length
            ' 80 with ThisMaxStepLen 10 gives steps of at most 10.
            ufSess.Curve.AskArcLength(SplineToSmoothTag(ThiseI), 0, 1, CType(0, ModlUnits), ThisStepUnit)
            ' A non-positive maximum is replaced by the first curve's length, and that value then
            ' caps the step for every later curve too.
            If ThisMaxStepLen <= 0 Then ThisMaxStepLen = ThisStepUnit
            If ThisStepUnit > ThisMaxStepLen Then
                ThisStepUnit = ThisMaxStepLen
            End If
            ' The degree is the original pole count minus one, capped by MaxDegreeValue. 6 poles
            ' with a cap of 5 gives 5; 1 pole gives 0, which skips the studio rebuild.
            ThisDegree = ThisSplineData.num_poles - 1
            If ThisDegree > MaxDegreeValue Then ThisDegree = MaxDegreeValue
            ' First pass: sampling at this step and chord tolerance gives the points for the first
            ' cubic, with end slopes taken from the original curve.
            ufSess.Modl.AskCurvePoints(SplineToSmoothTag(ThiseI), ThisChordTol, 0, ThisStepUnit, ThisPtNum, ThisCurvePtArray)
            ThisPtNum = ThisPtNum - 1
            ReDim ThisPtSlope(ThisPtNum)
            For ThiseJ = 0 To ThisPtNum
                ReDim ThisPtSlope(ThiseJ).point(2)
                ReDim ThisPtSlope(ThiseJ).crvatr(2)
                ReDim ThisPtSlope(ThiseJ).slope(2)
                ThisPtSlope(ThiseJ).slope_type = UF_CURVE_SLOPE_NONE
                ThisPtSlope(ThiseJ).crvatr_type = UF_CURVE_CRVATR_NONE
                ThisPtSlope(ThiseJ).point(0) = ThisCurvePtArray(3 * ThiseJ)
                ThisPtSlope(ThiseJ).point(1) = ThisCurvePtArray(3 * ThiseJ + 1)
                ThisPtSlope(ThiseJ).point(2) = ThisCurvePtArray(3 * ThiseJ + 2)
            Next
            AskCurvePt(SplineToSmoothTag(ThiseI), 0, ThisPtPreview, ThisStartSlope)
            ThisPtSlope(0).slope_type = 1
            ThisPtSlope(0).slope(0) = ThisStartSlope(0)
            ThisPtSlope(0).slope(1) = ThisStartSlope(1)
            ThisPtSlope(0).slope(2) = ThisStartSlope(2)
            AskCurvePt(SplineToSmoothTag(ThiseI), 1, ThisPtPreview, ThisEndSlope)
            ThisPtSlope(ThisPtNum).slope_type = 1
            ThisPtSlope(ThisPtNum).slope(0) = ThisEndSlope(0)
            ThisPtSlope(ThisPtNum).slope(1) = ThisEndSlope(1)
            ThisPtSlope(ThisPtNum).slope(2) = ThisEndSlope(2)
            ' The original is deleted outright, and its slot is nulled so the creation call writes
            ' the new tag into it.
            ufSess.Obj.DeleteObject(SplineToSmoothTag(ThiseI))
            SplineToSmoothTag(ThiseI) = NXOpen.Tag.Null
            ufSess.Curve.CreateSplineThruPts(3, 0, ThisPtNum + 1, ThisPtSlope, TheSplineParm, 1, SplineToSmoothTag(ThiseI))
            ' The studio rebuild acts on the curve under this tag, so the next sampling reads the
            ' rebuilt shape.
            If ThisDegree >= 1 Then AutoSmoothSpline(ThisSplileBuilder, SplineToSmoothTag(ThiseI), ThisDegree)
            ufSess.Modl.AskCurvePoints(SplineToSmoothTag(ThiseI), ThisChordTol, 0, ThisStepUnit, ThisPtNum, ThisCurvePtArray)
            ThisPtNum = ThisPtNum - 1
            ReDim ThisPtSlope(ThisPtNum)
            For ThiseJ = 0 To ThisPtNum
                ReDim ThisPtSlope(ThiseJ).point(2)
                ReDim ThisPtSlope(ThiseJ).crvatr(2)
                ReDim ThisPtSlope(ThiseJ).slope(2)
                ThisPtSlope(ThiseJ).slope_type = UF_CURVE_SLOPE_NONE
                ThisPtSlope(ThiseJ).crvatr_type = UF_CURVE_CRVATR_NONE
                ThisPtSlope(ThiseJ).point(0) = ThisCurvePtArray(3 * ThiseJ)
                ThisPtSlope(ThiseJ).point(1) = ThisCurvePtArray(3 * ThiseJ + 1)
                ThisPtSlope(ThiseJ).point(2) = ThisCurvePtArray(3 * ThiseJ + 2)
            Next
            AskCurvePt(SplineToSmoothTag(ThiseI), 0, ThisPtPreview, ThisStartSlope)
            ThisPtSlope(0).slope_type = 1
            ThisPtSlope(0).slope(0) = ThisStartSlope(0)
            ThisPtSlope(0).slope(1) = ThisStartSlope(1)
            ThisPtSlope(0).slope(2) = ThisStartSlope(2)
            AskCurvePt(SplineToSmoothTag(ThiseI), 1, ThisPtPreview, ThisEndSlope)
            ThisPtSlope(ThisPtNum).slope_type = 1
            ThisPtSlope(ThisPtNum).slope(0) = ThisEndSlope(0)
            ThisPtSlope(ThisPtNum).slope(1) = ThisEndSlope(1)
            ThisPtSlope(ThisPtNum).slope(2) = ThisEndSlope(2)
            ' The rebuilt curve is collected here rather than deleted, so all intermediates go in
            ' one update after the loop. The slot then receives the final spline.
            ObjToDelete(ThiseI) = NXObjectManager.Get(SplineToSmoothTag(ThiseI))
            SplineToSmoothTag(ThiseI) = NXOpen.Tag.Null
            ufSess.Curve.CreateSplineThruPts(3, 0, ThisPtNum + 1, ThisPtSlope, TheSplineParm, 1, SplineToSmoothTag(ThiseI))
        Next ThiseI

        ' A single visible undo mark covers the batch delete. Any failure in it is ignored, and
        ' the final splines remain either way.
        Try
            Dim mark1 As Session.UndoMarkId
            mark1 = TheSess.SetUndoMark(Session.MarkVisibility.Visible, "Delete")
            TheSess.UpdateManager.AddObjectsToDeleteList(ObjToDelete)
            TheSess.UpdateManager.DoUpdate(mark1)
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Smooths splines 0 to ThisIndex with the library's spline data smoothing, using the chord
    ''' tolerance as given and the angle tolerance converted from degrees to radians. A name marker
    ''' for each JoinType lets repeated calls skip curves already handled with that join type.
    ''' </summary>
    Public Sub SmoothSplineNew(ByRef SplineToSmoothObj() As NXObject, ByRef SplineToSmoothTag() As Tag, ByVal ThisIndex As Integer,
                        ByVal ThisChordTol As Double, ByVal ThisAngTol As Double, ByVal thisMaxLen As Double, ByVal DeleteInputSpline As Boolean, ByVal JoinType As Integer)
        Dim ThiseI As Integer
        Dim ThisSplineData As UFCurve.Spline = Nothing
        Dim status As Integer = 0
        Dim ThisKnotsNum As Integer = 0
        Dim theKnots As UFCurve.State() = Nothing
        Dim ThisNewSplineTag As Tag = Tag.Null


        TheSess.UpdateManager.ClearDeleteList()
        TheSess.UpdateManager.ClearErrorList()

        For ThiseI = 0 To ThisIndex
            Try
                ' The match is case-insensitive. A curve marked for join type 0 is still processed
                ' for join type 1, and any other JoinType skips nothing.
                If JoinType = 0 And SplineToSmoothObj(ThiseI).Name.ToLower.Contains("alreadybeensmoothed0") Then Continue For
                If JoinType = 1 And SplineToSmoothObj(ThiseI).Name.ToLower.Contains("alreadybeensmoothed1") Then Continue For
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try


            ufSess.Curve.AskSplineData(SplineToSmoothTag(ThiseI), ThisSplineData)
            ' The spline data is smoothed in place, and the knot states to apply come back in
            ' ThisKnotsNum and theKnots; CreateSpline then receives both the data and the knots.
            ufSess.Curve.SmoothSplineData(ThisSplineData, status, ThisChordTol, ThisAngTol * Math.PI / 180, ThisKnotsNum, theKnots)
            ' The smoothed result is a new curve. The input gets the marker name and is kept
            ' unless DeleteInputSpline is set; then it is deleted, and the new curve takes its
            ' place in both arrays and gets the marker name.
            ufSess.Curve.CreateSpline(ThisSplineData, ThisNewSplineTag, ThisKnotsNum, theKnots)
            ufSess.Obj.SetName(SplineToSmoothTag(ThiseI), "AlreadyBeenSmoothed" + JoinType.ToString)
            If DeleteInputSpline Then
                ufSess.Obj.DeleteObject(SplineToSmoothTag(ThiseI))
                SplineToSmoothTag(ThiseI) = ThisNewSplineTag
                SplineToSmoothObj(ThiseI) = NXObjectManager.Get(ThisNewSplineTag)
                ufSess.Obj.SetName(ThisNewSplineTag, "AlreadyBeenSmoothed" + JoinType.ToString)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rebuilds an existing spline with a non-associative studio spline builder at CurveDegree,
    ''' then commits and destroys the builder within the call. The builder argument is ByVal and is
    ''' replaced at once, so the caller's variable is left unchanged.
    ''' </summary>
    Public Sub AutoSmoothSpline(ByVal studioSplineBuilderEx_This As Features.StudioSplineBuilderEx,
            ByVal ThisInputSplineTag As Tag, ByVal CurveDegree As Integer)
        Dim EidtSpline As Spline = NXObjectManager.Get(ThisInputSplineTag)
        studioSplineBuilderEx_This = TheWorkPart.Features.CreateStudioSplineBuilderEx(EidtSpline)

        studioSplineBuilderEx_This.OrientExpress.ReferenceOption = CType(3, GeometricUtilities.OrientXpressBuilder.Reference)
        studioSplineBuilderEx_This.WCSOption = CType(5, Features.StudioSplineBuilderEx.WCSOptionType)
        studioSplineBuilderEx_This.IsAssociative = False
        studioSplineBuilderEx_This.OrientExpress.AxisOption = CType(3, GeometricUtilities.OrientXpressBuilder.Axis)
        studioSplineBuilderEx_This.OrientExpress.PlaneOption = CType(3, GeometricUtilities.OrientXpressBuilder.Plane)
        ' PlaneOption is assigned twice, and the second value is the one in effect at commit.
        studioSplineBuilderEx_This.OrientExpress.PlaneOption = CType(2, GeometricUtilities.OrientXpressBuilder.Plane)
        studioSplineBuilderEx_This.Type = CType(1, Features.StudioSplineBuilderEx.Types)


        studioSplineBuilderEx_This.Degree = CurveDegree
        studioSplineBuilderEx_This.Commit()

        ' The builder is destroyed only after Commit, so the committed spline remains.
        studioSplineBuilderEx_This.Destroy()
    End Sub
End Module
