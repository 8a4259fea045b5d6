Imports NXOpen
Imports NXOpen.UF

Partial Module UG_Curve
    ''' <summary>
    ''' Hatch curves across one drawn character for the automatic text fill: the fill settings of
    ''' its input zone and font class, as the drawing reads them (type, angle, spacing, the
    ''' character's own start offset). Returns the curves in FillLineTag, FillLineIndex being the
    ''' last index (-1 for none); the caller projects them onto the character's sheet. Types 0 to 2
    ''' (平行线, 同心圆, 径向线) are those of CreatCharFillCurve; the spacing is always the distance
    ''' FillLineDist, measured for radial lines at the radius FillDistType names (0 centre, 1 inner,
    ''' 2 outer, 3 the set radius). Type 3 repeats the zone's own fill curves (OtherFillCurveTag1 or
    ''' 2 of TheTextFormatParam(TextPartIndex), by TextCategory), turned onto the character about
    ''' RotCenPt and copied across it every FillLineDist along the arc.
    ''' </summary>
    Public Sub CreatCharFillCurveAuto(ByVal FillLineType As Integer, ByVal CharLen As Double, ByVal CharWidth As Double,
                                      ByVal CharCenPt() As Double, ByVal FillLineAngle As Double, ByVal FillLineDist As Double,
                                      ByVal FillLineStartDelat As Double, ByRef FillLineTag() As Tag, ByRef FillLineIndex As Integer,
                                      ByVal RotCenPt() As Double, ByVal ToArc As Boolean, ByVal FillDistType As Integer,
                                      ByVal TextPartIndex As Integer, ByVal TextCategory As Integer)
        FillLineIndex = -1
        FillLineTag = Nothing
        If FillLineDist <= 0 Then Exit Sub

        If FillLineType <> 3 Then
            ' The radial step as an angle, so the global distance/angle switch of the fill dialog
            ' does not change how text is filled.
            Dim CharRadius As Double = Math.Sqrt((CharCenPt(0) - RotCenPt(0)) ^ 2 + (CharCenPt(1) - RotCenPt(1)) ^ 2)
            Select Case FillDistType
                Case 1
                    CharRadius -= 0.5 * CharLen
                Case 2
                    CharRadius += 0.5 * CharLen
                Case 3
                    CharRadius = GetValueFromExpression(TheDistSpecifyRadStr, 235)
            End Select
            Dim UnitAngle As Double = 0.5
            If CharRadius > 0 Then UnitAngle = RadianToDegree * FillLineDist / CharRadius
            CreatCharFillCurve(FillLineType, CharLen, CharWidth, CharCenPt, FillLineAngle, FillLineDist, FillLineStartDelat, 0.0, 0.0,
                               FillLineTag, FillLineIndex, RotCenPt, ToArc, FillDistType, Nothing, -1, UnitAngle, False)
            Exit Sub
        End If

        ' 任意曲线: only for text on an arc, as the font settings offer it.
        If Not ToArc Or TextPartIndex < 0 Or TextPartIndex > UBound(TheTextFormatParam) Then Exit Sub
        Dim SeedIndex As Integer
        Dim SeedSource() As Tag
        If TextCategory = 0 Then
            SeedIndex = TheTextFormatParam(TextPartIndex).OtherFillCurveIndex1
            SeedSource = TheTextFormatParam(TextPartIndex).OtherFillCurveTag1
        Else
            SeedIndex = TheTextFormatParam(TextPartIndex).OtherFillCurveIndex2
            SeedSource = TheTextFormatParam(TextPartIndex).OtherFillCurveTag2
        End If
        If SeedIndex < 0 Or SeedSource Is Nothing Then Exit Sub
        Dim SeedTag(SeedIndex) As Tag
        For i As Integer = 0 To SeedIndex
            SeedTag(i) = SeedSource(i)
        Next

        ' The seeds are turned about the WCS Z axis through RotCenPt from their own angle to the
        ' character's.
        Dim SeedAngle As Double, SeedOffset(2) As Double
        GetCurvesCenterAngleByCenPt(SeedTag, SeedIndex, 3.0, RotCenPt, SeedAngle, SeedOffset)
        Dim CharAngle As Double = Math.Atan2(CharCenPt(1) - RotCenPt(1), CharCenPt(0) - RotCenPt(0))
        Dim AxisPt() As Double = {RotCenPt(0), RotCenPt(1), RotCenPt(2)}
        Dim AxisTop() As Double = {RotCenPt(0), RotCenPt(1), RotCenPt(2) + 100}
        MapWCS_to_ACS(AxisPt)
        MapWCS_to_ACS(AxisTop)
        Dim AxisDir() As Double = {AxisTop(0) - AxisPt(0), AxisTop(1) - AxisPt(1), AxisTop(2) - AxisPt(2)}
        UnitVect(AxisDir)
        Dim TurnedTag(SeedIndex) As Tag
        RotObjByVect(AxisPt, AxisDir, RadianToDegree * (CharAngle - SeedAngle), SeedTag, 2, TurnedTag)

        ' Copies along the tangent of the character's arc, centred on it and spanning its diagonal
        ' with one spacing to spare on each side.
        Dim CopyDir() As Double = {-Math.Sin(CharAngle), Math.Cos(CharAngle), 0.0}
        MapVectWCS_to_ACS(CopyDir)
        Dim HalfSpan As Double = 0.5 * Math.Sqrt(CharLen * CharLen + CharWidth * CharWidth) + FillLineDist
        Dim CopyNum As Integer = CInt(2 * HalfSpan / FillLineDist)
        ReDim FillLineTag((CopyNum + 1) * (SeedIndex + 1) - 1)
        Dim CopyTag(SeedIndex) As Tag
        Try
            For i As Integer = 0 To CopyNum
                CopyObjByDirection(FillLineStartDelat + i * FillLineDist - HalfSpan, CopyDir, 2, TurnedTag, SeedIndex, CopyTag)
                For j As Integer = 0 To SeedIndex
                    FillLineIndex += 1
                    FillLineTag(FillLineIndex) = CopyTag(j)
                Next
            Next
        Finally
            For j As Integer = 0 To SeedIndex
                If TurnedTag(j) <> Tag.Null Then ufSess.Obj.DeleteObject(TurnedTag(j))
            Next
            ReDim Preserve FillLineTag(FillLineIndex)
        End Try
    End Sub
End Module
