' Builds a closed four-curve cross-section at the start of a fill curve and sweeps it along a
' guide curve to make a coloured solid. Each of the two profile builders works the same way. It
' reads the start point and tangent of the fill curve and orients a frame from that tangent and a
' normal, which is either supplied by the caller or derived from the nearest tire side face. It
' places a temporary WCS there, lays out points in WCS coordinates and maps them to absolute
' coordinates. The builders fill ThisSectionCurveTag(0) to (3), which CreateFillCurveSolid then
' consumes as one section. Every created curve is also appended to the shared
' Comput.TheSolidDeleteObject list.
Imports NXOpen
Imports NXOpen.UF

Partial Module Module_CreatCurve
    ''' <summary>
    ''' Draws a trapezoid profile whose top edge lies ThisMainHeight below the fill-curve start
    ''' point and whose slanted sides go ThisHeight further down, opening outward by half of
    ''' ThisDoubleAngleDegree. ThisSectionCurveTag needs at least four slots. ThisSecTionIndex ends
    ''' as 3, the last filled slot, on success, or as -1 on failure.
    ''' </summary>
    Public Sub CreateFillCurveSectionStringByTireFace(ByVal ThisFillCurveTag As Tag, ByVal CharNormalVect() As Double,
                                                      ByVal ThisTopWidth As Double, ByVal ThisDoubleAngleDegree As Double,
                                                      ByVal ThisHeight As Double, ByVal ThisMainHeight As Double,
                                                      ByRef ThisSectionCurveTag() As Tag, ByRef ThisSecTionIndex As Integer,
                                                      ByVal ThisAutoCreateID As Boolean)
        Dim FillStartPt(2) As Double
        Dim CharTanVect(2) As Double
        Dim CharLeftVect(2) As Double
        Dim CharScreenNormVect(2) As Double
        Dim i As Integer
        Dim TempTireFaceTag As Tag
        Dim TempParam() As Double
        Dim TempNormal() As Double
        Dim TempWcsYVect() As Double
        Dim TempLine As New UFCurve.Line
        TempLine.start_point = New Double(2) {}
        TempLine.end_point = New Double(2) {}
        Dim TempLeftPt(2) As Double
        Dim TempRightPt(2) As Double
        '================================================================
        '================================================================
        Comput.AskCurvePt(ThisFillCurveTag, 0.0#, FillStartPt, CharTanVect)
        Dim TempIsFound As Boolean = False
        Dim TempFaceTag As Tag
        ' The search radius for matching a tire side face scales with the profile depth. For
        ' example, a ThisHeight of 2.0 accepts faces up to 2.1 from the start point.
        Dim TempDistTol As Double = 1.05 * ThisHeight '最大投射距离
        '================================================================
        If Not UG_Curve.TheTireSideFaceIndex >= 0 Then
            ' At least one tire side face must be registered, even when ThisAutoCreateID skips the
            ' face search below.
            ThisSecTionIndex = -1
            Exit Sub
        End If
        ' In auto mode the caller's normal is used as it stands; otherwise it is replaced by a
        ' direction taken from the matched face.
        CharScreenNormVect(0) = CharNormalVect(0) : CharScreenNormVect(1) = CharNormalVect(1) : CharScreenNormVect(2) = CharNormalVect(2)
        If Not ThisAutoCreateID Then
            ' Faces are tried in stored order, and the first one within TempDistTol is used, even
            ' if a later face is closer.
            For i = 0 To UG_Curve.TheTireSideFaceIndex
                TempTireFaceTag = UG_Curve.TheTireSideFace(i).Tag
                If Comput.AskDistPtToNXObject(FillStartPt, TempTireFaceTag) <= TempDistTol Then
                    TempFaceTag = UG_Curve.TheTireSideFace(i).Tag
                    TempIsFound = True
                    Exit For
                End If
            Next
            If TempIsFound = False Then
                ThisSecTionIndex = -1
                Exit Sub
            End If
            TempParam = New Double(1) {}
            TempNormal = New Double(2) {}
            ' AskFaceParm writes the face parameters into TempParam and a point on the face into
            ' TempNormal, whatever that array's name suggests.
            gate.ufSess.Modl.AskFaceParm(TempFaceTag, FillStartPt, TempParam, TempNormal)
            ' The frame normal becomes the offset from that face point to the start point. A start
            ' point lying exactly on the face gives a zero vector here.
            CharScreenNormVect(0) = FillStartPt(0) - TempNormal(0)
            CharScreenNormVect(1) = FillStartPt(1) - TempNormal(1)
            CharScreenNormVect(2) = FillStartPt(2) - TempNormal(2)
        End If
        ' Tangent and normal give the frame's X (CharLeftVect), and X with the tangent gives its
        ' Y. Both are unitised before the temporary WCS is placed at the start point.
        Comput.Vect1XtoVect2(CharTanVect, CharScreenNormVect, CharLeftVect)
        TempWcsYVect = New Double(2) {}
        Comput.Vect1XtoVect2(CharLeftVect, CharTanVect, TempWcsYVect)
        ' Every MapWCS_to_ACS call that follows converts through this temporary WCS, so it must be
        ' set before any profile point is mapped.
        Comput.UnitVect(CharLeftVect) : Comput.UnitVect(TempWcsYVect) : gate.SetTempWcsByTwoVect(CharLeftVect, TempWcsYVect, FillStartPt)
        ' Only curve creation is guarded. A failure in the face lookup or the WCS setup above is
        ' not caught here.
        Try
            ' Top edge (slot 1) runs from +w/2 to -w/2 at y = -ThisMainHeight. MapWCS_to_ACS
            ' overwrites each point in place with absolute coordinates.
            TempLeftPt(0) = 0.5 * ThisTopWidth : TempLeftPt(1) = -ThisMainHeight : TempLeftPt(2) = 0.0#
            Comput.MapWCS_to_ACS(TempLeftPt) : TempRightPt(0) = -0.5 * ThisTopWidth : TempRightPt(1) = -ThisMainHeight : TempRightPt(2) = 0.0#
            Comput.MapWCS_to_ACS(TempRightPt)
            TempLine.start_point(0) = TempLeftPt(0) : TempLine.start_point(1) = TempLeftPt(1) : TempLine.start_point(2) = TempLeftPt(2)
            TempLine.end_point(0) = TempRightPt(0) : TempLine.end_point(1) = TempRightPt(1) : TempLine.end_point(2) = TempRightPt(2)
            gate.ufSess.Curve.CreateLine(TempLine, ThisSectionCurveTag(1))
            '删除临时高点
            Comput.TheSolidDeleteIndex += 1
            ' Beyond index 65535 the shared array grows by one slot per curve. Below that, the
            ' existing array must already hold the slot.
            If Comput.TheSolidDeleteIndex > 65535 Then
                ReDim Preserve Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex)
            End If
            Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex) = NXOpen.Utilities.NXObjectManager.Get(ThisSectionCurveTag(1))
            '================================================================
            TempLeftPt(0) = 0.5 * ThisTopWidth + ThisHeight * Math.Tan(0.5 * ThisDoubleAngleDegree * Comput.PiDivBy180) : TempLeftPt(1) = -ThisHeight - ThisMainHeight : TempLeftPt(2) = 0.0#
            Comput.MapWCS_to_ACS(TempLeftPt) : TempRightPt(0) = 0.5 * ThisTopWidth : TempRightPt(1) = -ThisMainHeight : TempRightPt(2) = 0.0#
            Comput.MapWCS_to_ACS(TempRightPt)
            TempLine.start_point(0) = TempLeftPt(0) : TempLine.start_point(1) = TempLeftPt(1) : TempLine.start_point(2) = TempLeftPt(2)
            TempLine.end_point(0) = TempRightPt(0) : TempLine.end_point(1) = TempRightPt(1) : TempLine.end_point(2) = TempRightPt(2)
            gate.ufSess.Curve.CreateLine(TempLine, ThisSectionCurveTag(0))
            '删除临时高点
            Comput.TheSolidDeleteIndex += 1
            If Comput.TheSolidDeleteIndex > 65535 Then
                ReDim Preserve Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex)
            End If
            Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex) = NXOpen.Utilities.NXObjectManager.Get(ThisSectionCurveTag(0))
            '================================================================
            TempLeftPt(0) = -0.5 * ThisTopWidth : TempLeftPt(1) = -ThisMainHeight : TempLeftPt(2) = 0.0#
            Comput.MapWCS_to_ACS(TempLeftPt)
            ' Left side (slot 2) mirrors slot 0 and descends from the top-left corner to x = -w/2
            ' - ThisHeight·tan(angle/2).
            TempRightPt(0) = -0.5 * ThisTopWidth - ThisHeight * Math.Tan(0.5 * ThisDoubleAngleDegree * Comput.PiDivBy180) : TempRightPt(1) = -ThisHeight - ThisMainHeight : TempRightPt(2) = 0.0#
            Comput.MapWCS_to_ACS(TempRightPt)
            TempLine.start_point(0) = TempLeftPt(0) : TempLine.start_point(1) = TempLeftPt(1) : TempLine.start_point(2) = TempLeftPt(2)
            TempLine.end_point(0) = TempRightPt(0) : TempLine.end_point(1) = TempRightPt(1) : TempLine.end_point(2) = TempRightPt(2)
            gate.ufSess.Curve.CreateLine(TempLine, ThisSectionCurveTag(2))
            '删除临时高点
            Comput.TheSolidDeleteIndex += 1
            If Comput.TheSolidDeleteIndex > 65535 Then
                ReDim Preserve Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex)
            End If
            Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex) = NXOpen.Utilities.NXObjectManager.Get(ThisSectionCurveTag(2))
            '================================================================
            TempLeftPt(0) = -0.5 * ThisTopWidth - ThisHeight * Math.Tan(0.5 * ThisDoubleAngleDegree * Comput.PiDivBy180) : TempLeftPt(1) = -ThisHeight - ThisMainHeight : TempLeftPt(2) = 0.0#
            Comput.MapWCS_to_ACS(TempLeftPt)
            TempRightPt(0) = 0.5 * ThisTopWidth + ThisHeight * Math.Tan(0.5 * ThisDoubleAngleDegree * Comput.PiDivBy180) : TempRightPt(1) = -ThisHeight - ThisMainHeight : TempRightPt(2) = 0.0#
            Comput.MapWCS_to_ACS(TempRightPt)
            TempLine.start_point(0) = TempLeftPt(0) : TempLine.start_point(1) = TempLeftPt(1) : TempLine.start_point(2) = TempLeftPt(2)
            TempLine.end_point(0) = TempRightPt(0) : TempLine.end_point(1) = TempRightPt(1) : TempLine.end_point(2) = TempRightPt(2)
            gate.ufSess.Curve.CreateLine(TempLine, ThisSectionCurveTag(3))
            '删除临时高点
            Comput.TheSolidDeleteIndex += 1
            If Comput.TheSolidDeleteIndex > 65535 Then
                ReDim Preserve Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex)
            End If
            Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex) = NXOpen.Utilities.NXObjectManager.Get(ThisSectionCurveTag(3))
            '================================================================
            ThisSecTionIndex = 3
        Catch ex As Exception
            ' Curves created before the failure remain in the part and stay registered in the
            ' delete list.
            ThisSecTionIndex = -1
        End Try
    End Sub
    ''' <summary>
    ''' Same frame and face logic as the trapezoid version, but the top is an arc of diameter
    ''' ThisTopDia through the start point. The two sides drop to y = -ThisHeight and are joined by
    ''' a bottom line. Output slots and the ±1 result follow the same convention.
    ''' </summary>
    Public Sub CreateFillCurveTopArcSectionString(ByVal ThisFillCurveTag As Tag, ByVal CharNormalVect() As Double,
                                                  ByVal ThisDoubleAngleDegree As Double, ByVal ThisHeight As Double,
                                                  ByRef ThisSectionCurveTag() As Tag, ByRef ThisSecTionIndex As Integer,
                                                  ByVal ThisAutoCreateID As Boolean, ByVal ThisTopDia As Double)
        Dim FillStartPt(2) As Double
        Dim CharTanVect(2) As Double
        Dim CharLeftVect(2) As Double
        Dim CharScreenNormVect(2) As Double
        Dim i As Integer
        Dim TempTireFaceTag As Tag
        Dim TempParam() As Double
        Dim TempNormal() As Double
        Dim TempWcsYVect() As Double
        '=======================================================
        Comput.AskCurvePt(ThisFillCurveTag, 0.0#, FillStartPt, CharTanVect)
        Dim TempIsFound As Boolean = False
        Dim TempFaceTag As Tag
        Dim TempDistTol As Double = 1.05 * ThisHeight '最大投射距离
        '================================================================
        If Not UG_Curve.TheTireSideFaceIndex >= 0 Then
            ThisSecTionIndex = -1
            Exit Sub
        End If
        '================================================================
        CharScreenNormVect(0) = CharNormalVect(0) : CharScreenNormVect(1) = CharNormalVect(1) : CharScreenNormVect(2) = CharNormalVect(2)
        ' The face match and normal derivation repeat the trapezoid routine step for step,
        ' including the 1.05·ThisHeight search radius.
        If Not ThisAutoCreateID Then
            For i = 0 To UG_Curve.TheTireSideFaceIndex
                TempTireFaceTag = UG_Curve.TheTireSideFace(i).Tag
                If Comput.AskDistPtToNXObject(FillStartPt, TempTireFaceTag) <= TempDistTol Then
                    TempFaceTag = UG_Curve.TheTireSideFace(i).Tag
                    TempIsFound = True
                    Exit For
                End If
            Next
            If TempIsFound = False Then
                ThisSecTionIndex = -1
                Exit Sub
            End If
            TempParam = New Double(1) {}
            TempNormal = New Double(2) {}
            gate.ufSess.Modl.AskFaceParm(TempFaceTag, FillStartPt, TempParam, TempNormal)
            CharScreenNormVect(0) = FillStartPt(0) - TempNormal(0)
            CharScreenNormVect(1) = FillStartPt(1) - TempNormal(1)
            CharScreenNormVect(2) = FillStartPt(2) - TempNormal(2)
        End If
        Comput.Vect1XtoVect2(CharTanVect, CharScreenNormVect, CharLeftVect)
        TempWcsYVect = New Double(2) {}
        Comput.Vect1XtoVect2(CharLeftVect, CharTanVect, TempWcsYVect)
        ' Once the temporary WCS is placed at the start point, the local origin lies on the top of
        ' the arc.
        Comput.UnitVect(CharLeftVect) : Comput.UnitVect(TempWcsYVect) : gate.SetTempWcsByTwoVect(CharLeftVect, TempWcsYVect, FillStartPt)
        '=================================================================
        '创建圆弧文字上下面的弧线轮廓
        '=================================================================
        Dim TempLeftCirclePt(2) As Double, TempRightCirclePt(2) As Double
        Dim TempCiclePt(2) As Double
        Dim TempTanCirclePt(2) As Double
        Dim TempHudu As Double, TempHuduTop As Double, TempHuduBottom As Double
        ' Circle centre sits one radius below the origin, so the circle passes through the origin.
        TempTanCirclePt(0) = 0.0# : TempTanCirclePt(1) = -0.5 * ThisTopDia : TempTanCirclePt(2) = 0.0#
        Dim TempLine As New UFCurve.Line
        TempLine.start_point = New Double(2) {}
        TempLine.end_point = New Double(2) {}
        Dim TempLeftPt(2) As Double
        '---------------------------------------
        TempHudu = 180.0#
        '---------------------------------------
        TempHudu -= ThisDoubleAngleDegree
        ' The two angles reduce to angle/2 and 180° - angle/2, measured from the centre. For
        ' example, an angle of 60° gives 30° and 150°.
        TempHuduTop = Comput.PiDivBy180 * (90.0# - 0.5 * TempHudu) : TempHuduBottom = Comput.PiDivBy180 * (90.0# + 0.5 * TempHudu)
        ' With ThisTopDia = 10 and an angle of 60°, the radius is 5 and the centre is (0, -5).
        ' TempLeftCirclePt becomes (4.330, -2.5) and TempRightCirclePt becomes (-4.330, -2.5), so
        ' "Left" lies on +X. An angle of 180° collapses both onto the origin.
        TempLeftCirclePt(0) = TempTanCirclePt(0) + 0.5 * ThisTopDia * Math.Cos(TempHuduTop)
        TempLeftCirclePt(1) = TempTanCirclePt(1) + 0.5 * ThisTopDia * Math.Sin(TempHuduTop)
        TempLeftCirclePt(2) = TempTanCirclePt(2)
        TempRightCirclePt(0) = TempTanCirclePt(0) + 0.5 * ThisTopDia * Math.Cos(TempHuduBottom)
        TempRightCirclePt(1) = TempTanCirclePt(1) + 0.5 * ThisTopDia * Math.Sin(TempHuduBottom)
        TempRightCirclePt(2) = TempTanCirclePt(2)
        Try
            '---------------------------创建上弧线
            TempCiclePt(0) = 0.0# : TempCiclePt(1) = 0.0# : TempCiclePt(2) = 0.0#
            ' The arc's middle point is the local origin, which is the top of the circle.
            Comput.MapWCS_to_ACS(TempCiclePt)
            ' FillStartPt is reused from here on as a scratch point. The original start point is
            ' no longer needed because the WCS already holds it.
            FillStartPt(0) = TempLeftCirclePt(0) : FillStartPt(1) = TempLeftCirclePt(1) : FillStartPt(2) = TempLeftCirclePt(2)
            TempLeftPt(0) = TempRightCirclePt(0) : TempLeftPt(1) = TempRightCirclePt(1) : TempLeftPt(2) = TempRightCirclePt(2)
            Comput.MapWCS_to_ACS(FillStartPt) : Comput.MapWCS_to_ACS(TempLeftPt)
            ' Slot 1 is the arc from TempLeftCirclePt over the origin to TempRightCirclePt.
            gate.ufSess.Curve.CreateArcThru3pts(1, FillStartPt, TempCiclePt, TempLeftPt, ThisSectionCurveTag(1))
            '删除临时高点
            Comput.TheSolidDeleteIndex += 1
            If Comput.TheSolidDeleteIndex > 65535 Then
                ReDim Preserve Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex)
            End If
            Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex) = NXOpen.Utilities.NXObjectManager.Get(ThisSectionCurveTag(1))
            '---------------------------创建左下线
            FillStartPt(0) = TempLeftCirclePt(0) : FillStartPt(1) = TempLeftCirclePt(1) : FillStartPt(2) = TempLeftCirclePt(2)
            ' The side's end y is -ThisHeight measured from the local origin, not from the arc
            ' end. With the numbers above and ThisHeight = 3, slot 0 ends at (6.062, -3).
            TempLeftPt(0) = TempLeftCirclePt(0) + ThisHeight * Math.Tan(0.5 * ThisDoubleAngleDegree * Comput.PiDivBy180)
            TempLeftPt(1) = -ThisHeight : TempLeftPt(2) = 0.0#
            Comput.MapWCS_to_ACS(FillStartPt) : Comput.MapWCS_to_ACS(TempLeftPt)
            TempLine.start_point(0) = FillStartPt(0) : TempLine.start_point(1) = FillStartPt(1) : TempLine.start_point(2) = FillStartPt(2)
            TempLine.end_point(0) = TempLeftPt(0) : TempLine.end_point(1) = TempLeftPt(1) : TempLine.end_point(2) = TempLeftPt(2)
            gate.ufSess.Curve.CreateLine(TempLine, ThisSectionCurveTag(0))
            '删除临时高点
            Comput.TheSolidDeleteIndex += 1
            If Comput.TheSolidDeleteIndex > 65535 Then
                ReDim Preserve Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex)
            End If
            Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex) = NXOpen.Utilities.NXObjectManager.Get(ThisSectionCurveTag(0))
            '---------------------------创建右下线
            FillStartPt(0) = TempRightCirclePt(0) : FillStartPt(1) = TempRightCirclePt(1) : FillStartPt(2) = TempRightCirclePt(2)
            ' Slot 2 mirrors slot 0 on the -X side and ends at (-6.062, -3) in the same example.
            TempLeftPt(0) = TempRightCirclePt(0) - ThisHeight * Math.Tan(0.5 * ThisDoubleAngleDegree * Comput.PiDivBy180)
            TempLeftPt(1) = -ThisHeight : TempLeftPt(2) = 0.0#
            Comput.MapWCS_to_ACS(FillStartPt) : Comput.MapWCS_to_ACS(TempLeftPt)
            TempLine.start_point(0) = FillStartPt(0) : TempLine.start_point(1) = FillStartPt(1) : TempLine.start_point(2) = FillStartPt(2)
            TempLine.end_point(0) = TempLeftPt(0) : TempLine.end_point(1) = TempLeftPt(1) : TempLine.end_point(2) = TempLeftPt(2)
            gate.ufSess.Curve.CreateLine(TempLine, ThisSectionCurveTag(2))
            '删除临时高点
            Comput.TheSolidDeleteIndex += 1
            If Comput.TheSolidDeleteIndex > 65535 Then
                ReDim Preserve Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex)
            End If
            Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex) = NXOpen.Utilities.NXObjectManager.Get(ThisSectionCurveTag(2))
            '---------------------------创建下底线
            FillStartPt(0) = TempLeftCirclePt(0) + ThisHeight * Math.Tan(0.5 * ThisDoubleAngleDegree * Comput.PiDivBy180) : FillStartPt(1) = -ThisHeight : FillStartPt(2) = 0.0#
            TempLeftPt(0) = TempRightCirclePt(0) - ThisHeight * Math.Tan(0.5 * ThisDoubleAngleDegree * Comput.PiDivBy180) : TempLeftPt(1) = -ThisHeight : TempLeftPt(2) = 0.0#
            Comput.MapWCS_to_ACS(FillStartPt) : Comput.MapWCS_to_ACS(TempLeftPt)
            TempLine.start_point(0) = FillStartPt(0) : TempLine.start_point(1) = FillStartPt(1) : TempLine.start_point(2) = FillStartPt(2)
            TempLine.end_point(0) = TempLeftPt(0) : TempLine.end_point(1) = TempLeftPt(1) : TempLine.end_point(2) = TempLeftPt(2)
            gate.ufSess.Curve.CreateLine(TempLine, ThisSectionCurveTag(3))
            '删除临时高点
            Comput.TheSolidDeleteIndex += 1
            If Comput.TheSolidDeleteIndex > 65535 Then
                ReDim Preserve Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex)
            End If
            Comput.TheSolidDeleteObject(Comput.TheSolidDeleteIndex) = NXOpen.Utilities.NXObjectManager.Get(ThisSectionCurveTag(3))
            '================================================================
            ThisSecTionIndex = 3
        Catch ex As Exception
            ' As in the trapezoid builder, curves made before the error are kept and stay in the
            ' delete list.
            ThisSecTionIndex = -1
        End Try
    End Sub
    ''' <summary>
    ''' Sweeps the four section curves along the guide curve with a swept builder. OutSolidBodyTag
    ''' returns the first resulting body, coloured with Comput.TheFillColor, or Tag.Null when the
    ''' sweep or body lookup fails.
    ''' </summary>
    Public Sub CreateFillCurveSolid(ByVal ThisSectionCurveTag() As Tag, ByVal ThisGuideCurveTag As Tag,
                                    ByVal ThisDistTol As Double, ByVal ThisAngleTol_Deg As Double,
                                    ByRef OutSolidBodyTag As Tag)
        Dim swBuilder As NXOpen.Features.SweptBuilder

        swBuilder = gate.TheWorkPart.Features.CreateSweptBuilder(Nothing)

        ' G1Tolerance takes the angle tolerance in degrees, the same value that is given to every
        ' AngleTolerance below.
        swBuilder.G0Tolerance = ThisDistTol
        swBuilder.G1Tolerance = ThisAngleTol_Deg

        ' Overridden later: PreserveShapeOption is set to True before commit, and that is the
        ' value used.
        swBuilder.PreserveShapeOption = False

        ' Constant laws: zero twist, and area and perimeter factors of 1, so the profile keeps its
        ' size and rotation along the guide.
        swBuilder.OrientationMethod.AngularLaw.Value.RightHandSide = "0"
        swBuilder.OrientationMethod.AngularLaw.StartValue.RightHandSide = "0"
        swBuilder.OrientationMethod.AngularLaw.EndValue.RightHandSide = "0"

        swBuilder.ScalingMethod.ScaleFactor = 1.0

        swBuilder.ScalingMethod.AreaLaw.Value.RightHandSide = "1"
        swBuilder.ScalingMethod.AreaLaw.StartValue.RightHandSide = "1"
        swBuilder.ScalingMethod.AreaLaw.EndValue.RightHandSide = "1"

        swBuilder.ScalingMethod.PerimeterLaw.Value.RightHandSide = "1"
        swBuilder.ScalingMethod.PerimeterLaw.StartValue.RightHandSide = "1"
        swBuilder.ScalingMethod.PerimeterLaw.EndValue.RightHandSide = "1"

        '# Rail Curve
        swBuilder.Spine.DistanceTolerance = ThisDistTol
        ' Every chaining tolerance is 95% of the distance tolerance. For example, 0.01 gives
        ' 0.0095, matching the first argument of each CreateSection call.
        swBuilder.Spine.ChainingTolerance = 0.95 * ThisDistTol

        swBuilder.AlignmentMethod.AlignCurve.DistanceTolerance = ThisDistTol
        swBuilder.AlignmentMethod.AlignCurve.ChainingTolerance = 0.95 * ThisDistTol

        swBuilder.OrientationMethod.OrientationCurve.DistanceTolerance = ThisDistTol
        swBuilder.OrientationMethod.OrientationCurve.ChainingTolerance = 0.95 * ThisDistTol

        swBuilder.OrientationMethod.AngularLaw.AlongSpineData.Spine.DistanceTolerance = ThisDistTol
        swBuilder.OrientationMethod.AngularLaw.AlongSpineData.Spine.ChainingTolerance = 0.95 * ThisDistTol

        swBuilder.OrientationMethod.AngularLaw.LawCurve.DistanceTolerance = ThisDistTol
        swBuilder.OrientationMethod.AngularLaw.LawCurve.ChainingTolerance = 0.95 * ThisDistTol

        swBuilder.ScalingMethod.ScalingCurve.DistanceTolerance = ThisDistTol
        swBuilder.ScalingMethod.ScalingCurve.ChainingTolerance = 0.95 * ThisDistTol

        swBuilder.ScalingMethod.AreaLaw.AlongSpineData.Spine.DistanceTolerance = ThisDistTol
        swBuilder.ScalingMethod.AreaLaw.AlongSpineData.Spine.ChainingTolerance = 0.95 * ThisDistTol

        swBuilder.ScalingMethod.AreaLaw.LawCurve.DistanceTolerance = ThisDistTol
        swBuilder.ScalingMethod.AreaLaw.LawCurve.ChainingTolerance = 0.95 * ThisDistTol

        swBuilder.ScalingMethod.PerimeterLaw.AlongSpineData.Spine.DistanceTolerance = ThisDistTol
        swBuilder.ScalingMethod.PerimeterLaw.AlongSpineData.Spine.ChainingTolerance = 0.95 * ThisDistTol

        swBuilder.ScalingMethod.PerimeterLaw.LawCurve.DistanceTolerance = ThisDistTol
        swBuilder.ScalingMethod.PerimeterLaw.LawCurve.ChainingTolerance = 0.95 * ThisDistTol


        '# Rail Curve
        swBuilder.Spine.AngleTolerance = ThisAngleTol_Deg

        swBuilder.AlignmentMethod.AlignCurve.AngleTolerance = ThisAngleTol_Deg

        swBuilder.OrientationMethod.OrientationCurve.AngleTolerance = ThisAngleTol_Deg

        swBuilder.OrientationMethod.AngularLaw.AlongSpineData.Spine.AngleTolerance = ThisAngleTol_Deg

        swBuilder.OrientationMethod.AngularLaw.LawCurve.AngleTolerance = ThisAngleTol_Deg

        swBuilder.ScalingMethod.ScalingCurve.AngleTolerance = ThisAngleTol_Deg

        swBuilder.ScalingMethod.AreaLaw.AlongSpineData.Spine.AngleTolerance = ThisAngleTol_Deg

        swBuilder.ScalingMethod.AreaLaw.LawCurve.AngleTolerance = ThisAngleTol_Deg

        swBuilder.ScalingMethod.PerimeterLaw.AlongSpineData.Spine.AngleTolerance = ThisAngleTol_Deg

        swBuilder.ScalingMethod.PerimeterLaw.LawCurve.AngleTolerance = ThisAngleTol_Deg

        Dim nullNXOpen_NXObject As NXOpen.NXObject = Nothing
        '创建截面曲线
        Dim Section1Curve(3) As IBaseCurve

        Dim selectionIntentRule2(0) As NXOpen.SelectionIntentRule
        Dim Section1 As NXOpen.Section
        Dim FillCurveStartPt(2) As Double
        ' The start of section curve 0 serves as the help point that tells the section where the
        ' loop begins.
        Comput.AskCurvePt(ThisSectionCurveTag(0), 0.0#, FillCurveStartPt)
        Section1 = gate.TheWorkPart.Sections.CreateSection(0.95 * ThisDistTol, ThisDistTol, ThisAngleTol_Deg)

        Dim axisPoint1 As Point3d = New Point3d(FillCurveStartPt(0), FillCurveStartPt(1), FillCurveStartPt(2))

        Dim i As Integer
        ' Requires four valid curve tags in slots 0 to 3, which is what either profile builder
        ' leaves on success (index 3). A null or non-curve tag makes the CType fail outside the
        ' Try.
        For i = 0 To 3
            Section1Curve(i) = CType(NXOpen.Utilities.NXObjectManager.Get(ThisSectionCurveTag(i)), NXOpen.Curve)
        Next
        Dim dumbRule1 As CurveDumbRule = gate.TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(Section1Curve)
        selectionIntentRule2(0) = dumbRule1

        ' A dumb curve rule takes exactly the listed curves, with no chaining to neighbours, so
        ' the four slots must already form the closed loop.
        Section1.AddToSection(selectionIntentRule2, nullNXOpen_NXObject, nullNXOpen_NXObject, nullNXOpen_NXObject, axisPoint1, NXOpen.Section.Mode.Create, False)

        Section1.AllowSelfIntersection(True)

        Dim sections1(0) As NXOpen.Section
        sections1(0) = Section1
        ' The same single section both drives parameter alignment and is the sweep's only section.
        swBuilder.AlignmentMethod.SetSections(sections1)

        swBuilder.SectionList.Append(sections1)

        ' Section2 holds the guide curve and also serves as the spine for the area, perimeter and
        ' angular laws.
        Dim section2 As NXOpen.Section = gate.TheWorkPart.Sections.CreateSection(0.95 * ThisDistTol, ThisDistTol, ThisAngleTol_Deg)

        swBuilder.GuideList.Append(section2)

        section2.SetAllowedEntityTypes(Section.AllowTypes.OnlyCurves)

        Dim section2Curves(0) As NXOpen.IBaseCurve
        Dim guidCurve As NXOpen.Curve = NXOpen.Utilities.NXObjectManager.Get(ThisGuideCurveTag)
        section2Curves(0) = guidCurve
        Dim curveDumbRule2 As NXOpen.CurveDumbRule = gate.TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(section2Curves)

        section2.AllowSelfIntersection(True)

        Dim selectionIntentRule3(0) As NXOpen.SelectionIntentRule
        selectionIntentRule3(0) = curveDumbRule2

        Dim axisPoint2 As Point3d = New Point3d(353.910476975537, 0.0, -55.9894739133618)
        section2.AddToSection(selectionIntentRule3, guidCurve, nullNXOpen_NXObject, nullNXOpen_NXObject, axisPoint2, NXOpen.Section.Mode.Create, False)

        swBuilder.ScalingMethod.AreaLaw.AlongSpineData.SetFeatureSpine(section2)

        swBuilder.ScalingMethod.PerimeterLaw.AlongSpineData.SetFeatureSpine(section2)

        swBuilder.OrientationMethod.AngularLaw.AlongSpineData.SetFeatureSpine(section2)

        ' Final options: parameter alignment, orientation along the spine, and area-law scaling,
        ' which has a constant value of 1 here.
        swBuilder.AlignmentMethod.AlignType = GeometricUtilities.AlignmentMethodBuilder.Type.Parameter

        swBuilder.PreserveShapeOption = True

        swBuilder.OrientationMethod.OrientationOption = GeometricUtilities.OrientationMethodBuilder.OrientationOptions.AlongSpine

        swBuilder.ScalingMethod.ScalingOption = GeometricUtilities.ScalingMethodBuilder.ScalingOptions.AreaLaw

        swBuilder.BodyPreference.BodyType = GeometricUtilities.FeatureOptions.BodyStyle.Auto

        Try
            ' Cleared first, so any failure in the block leaves the caller a null tag.
            OutSolidBodyTag = Tag.Null
            swBuilder.Commit()
            Dim FeatureInst As NXOpen.Features.Swept = swBuilder.GetFeature
            Dim CreatBodies() As Body
            CreatBodies = FeatureInst.GetBodies
            ' With no bodies, the array is empty and index 0 throws. OutSolidBodyTag then
            ' stays Tag.Null, which marks the failure to the caller.
            Dim ObjectIndex As Integer = CreatBodies.Length - 1
            Dim CreateObjectTag(ObjectIndex) As Tag
            For i = 0 To ObjectIndex
                CreateObjectTag(i) = CreatBodies(i).Tag
            Next
            ' Only the first body is returned even when the sweep yields several; the others are
            ' collected but not passed out.
            OutSolidBodyTag = CreateObjectTag(0)
            ' If colouring throws, OutSolidBodyTag has already been set and the error is
            ' swallowed.
            gate.ufSess.Obj.SetColor(OutSolidBodyTag, Comput.TheFillColor)
        Catch ex As Exception

        End Try
        ' Destroying the builder after the Try frees it whether or not the commit succeeded, and
        ' the committed feature stays in the part.
        swBuilder.Destroy()
    End Sub

End Module
