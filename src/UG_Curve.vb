' Builds NX lines, arcs and splines from points given in the work coordinate system, and holds the
' module-wide state that these builders and the rest of the program share. True lines and arcs are
' converted to absolute coordinates and passed straight to the UF CreateLine and CreateArcThru3pts
' calls. Lines and arcs that must lie on a cylinder are instead sampled into points, wrapped by
' ComputeCylinderPoint and ComputeCylinderVect, mapped to absolute coordinates and fitted with
' CreateSplineThruPts. CreateSpline_RadialScale fits a spline through the prepared
' SplinePtSlopeUgCurve points after stretching them radially. Every spline builder overwrites the
' one shared Spline_pt_Slope buffer, so calls must not overlap. Each created object takes its
' colour, font and layer from ObjColor, ObjFont and ObjLayer (or through
' SetCurveLayerFontColorAttrib) at the moment of the call, so set those first.
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Partial Module UG_Curve

    '原来定义在“UG_NXOpenUIClass.vb”中---Start---
    Public Const UF_CURVE_CRVATR_NONE = -1
    ''' <summary>
    ''' CreateSpline_RadialScale writes this into slope_type so its spline is fitted through the
    ''' points alone, with no slope given; UF_CURVE_CRVATR_NONE plays the same part for crvatr_type
    ''' in every spline builder here.
    ''' </summary>
    Public Const UF_CURVE_SLOPE_NONE = -1
    Public Const CurveBoundary As Integer = 100000
    Public Const FillCurveBoundaryConstIndex As Integer = 36000
    Public FillCurveUnitDistType As Integer
    '原来定义在“UG_NXOpenUIClass.vb”中---End---

    Public ugCurve() As Tag
    Public ugCurveNum As Integer = -1

    ''' <summary>
    ''' Distance below which CreateArc3_ug_Curve treats the start and end points as the same point
    ''' and builds a full circle.
    ''' </summary>
    Public NX_Tolerance As Double
    Public TheIniTireSideFaceTag() As Tag
    Public TheIniTireSideFace() As Face
    Public TheTireSideFace() As Face
    Public TheTireSideSolid As Body
    Public TheTireSideFaceTag() As Tag
    Public TheNowTireSideFaceTag() As Tag

    '輪輞文字雷射打標的輪胎層數-----Start------
    Public TheIniTireSideFaceIndex As Integer = -1
    Public TheTireSideFaceIndex As Integer = -1
    Public TheNowTireSideFaceIndex As Integer = -1

    '輪輞文字雷射打標的輪胎層數-----End------

    Public DrawCharHole As Boolean = True
    Public CharHoleDia As Double = 2.0

    Public RadialIniScaleValue As Double


    '-----直径方向的比例参数初始化--2011年5月21日 ----Start----
    Public RadialNowScaleValue As Double

    Public RadialBeltWidthStr As String
    ''' <summary>
    ''' Inner radius about RotCenterPoint that both CreateSpline_RadialScale overloads hand to
    ''' MapToRadialScalePt_OnWcs; points are stretched only beyond this radius.
    ''' </summary>
    Public ScaleRadialValue As Double
    ''' <summary>
    ''' When True, MapToRadialScalePt_OnWcs ignores the radius it is given and uses half of
    ''' CharHeight for the character's colour index instead.
    ''' </summary>
    Public RadialScaleUseCharHeight As Boolean
    Public TheNowCharRadialBeltWidth As Double


    Public RadialScaleOpen As Boolean = False
    Public RadialBeltUse As Boolean = False
    Public TheRadScaleBeltWidthErrorIndex As Integer = -1

    Public RepositionArcTextWcs_ID As Boolean
    Public ObjName As String
    Public OperProgramName As String
    Public TheFillCurveBaseName As String

    Public TheX_temp As Double
    Public TheY_temp As Double
    Public TheZ_temp As Double
    Public TheR_temp As Double
    ''' <summary>
    ''' Single line record reused by both CreateLine_ug_Curve overloads; its start_point and
    ''' end_point arrays must already hold three elements, because the builders only write into
    ''' them.
    ''' </summary>
    Public ThePublicLine As NXOpen.UF.UFCurve.Line
    Public TheTextFillCenterLineIndex As Integer
    Public TheUserIniFillCurveColor As Boolean

    Public TheUserIniFillCurveFixed As Boolean

    Public JoinedCurveErrorOccurNum As Integer
    Public JoinedCurveErrorOccur As Boolean = False
    Public JoinedErrorPt() As JoinedCurveErrorPtStruct
    Public JoinedErrorNum As Integer

    Public X_Value1_LineComputer As Double
    Public Y_Value1_LineComputer As Double
    Public X_Value2_LineComputer As Double
    Public Y_Value2_LineComputer As Double
    Public LocalArcFontType As Boolean = True
    Public LocalAutoCen As Boolean = False
    Public LocalLineNoChange As Boolean = True
    Public LocalFontCpt(2) As Double
    Public LocalCpt(2) As Double
    Public LocalSpt(2) As Double
    Public LocalFontRadius As Double = 235.0
    Public TheLinkedArcTagForPart1() As Tag
    Public TheLinkedArcIndex As Integer = -1
    Public TheTextCenterLineTag As Tag

    Public TheTransFromPt(2) As Double
    Public TheTransToPt(2) As Double
    Public TheTransFromVectX(2) As Double
    Public TheTransFromVectY(2) As Double
    Public TheTransFromVectZ(2) As Double
    Public TheTransToVectY(2) As Double
    Public TheTransToVectX(2) As Double

    Public TheDrawTextLineMidPoint_X As Double
    Public TheTextCenterArcTag As Tag = NXOpen.Tag.Null
    Public TheCreateSolidText_Switch As Boolean = False

    Public TheHoleSingleOffsetID As Boolean

    Public extrudeBuilderPublic As NXOpen.Features.ExtrudeBuilder

    ''' <summary>
    ''' Source points for CreateSpline_RadialScale; entries 0 through the bound passed in must be
    ''' filled before the call.
    ''' </summary>
    Public SplinePtSlopeUgCurve() As SplineStructureUgCurve
    ''' <summary>
    ''' Scratch point list that every spline builder here overwrites and then passes to
    ''' CreateSplineThruPts, so one call's data does not survive the next. Entries up to
    ''' TheSplinePointNumBound are expected to have their point arrays, and for the sloped builders
    ''' their slope arrays, already sized.
    ''' </summary>
    Public Spline_pt_Slope() As NXOpen.UF.UFCurve.PtSlopeCrvatr

    Public StopProcessNow As Boolean = False


    ''' <summary>
    ''' Highest index of Spline_pt_Slope assumed ready for use. A builder that needs more points
    ''' grows the array and sizes arrays only for the new entries; this bound is not raised
    ''' afterwards.
    ''' </summary>
    Public TheSplinePointNumBound As Integer = 1000

    ''' <summary>
    ''' Scratch input for Csys.MapPoint in the three-point arc builders, overwritten for each of the
    ''' three points in turn.
    ''' </summary>
    Public inputPoint(2) As Double
    Public outPoint(2) As Double
    ''' <summary>
    ''' Coordinate system codes passed to Csys.MapPoint. Points are read in the system given by
    ''' The_Wcs_Csys_Const and returned in the one given by The_Acs_Csys_Const.
    ''' </summary>
    Public The_Acs_Csys_Const As Integer = 1
    Public The_Wcs_Csys_Const As Integer = 3
    '----方案2---Start-矩形阵列单个直线的计算--用于绘制填充线\文字中心辅助线---

    Public inputPoint_Map(2) As Double
    Public outPoint_Map(2) As Double
    Public sPt_Map(2) As Double
    Public ePt_Map(2) As Double

    '----方案2---End-矩形阵列单个直线的计算--用于绘制填充线\文字中心辅助线---

    '中心圆孔时的各圈文字起点坐标及起点连接的直线名----Start-----
    Public TheHoleMaxIndex As Integer = 50
    Public TheHoleIndex As Integer = -1

    ''' <summary>
    ''' The bound is read when the module is initialised, after TheHoleMaxIndex has been set, so the
    ''' array has 51 entries (0 to 50); changing TheHoleMaxIndex later does not resize it.
    ''' </summary>
    Public TheHolePoint(TheHoleMaxIndex) As SingleOffsetHoleSytuct

    '中心圆孔时的各圈文字起点坐标及起点连接的直线名----End------

    '掃掠生成填充边界之后的真实的第1~NNNNNN组边界线信息
    Public TheFinallyFillBoundaryCurveTag() As Tag
    Public TheFinallyFillBoundaryCurveIndex As Integer = -1

    Public TheTextFillCenterLineNameStruct(1000) As TextLinkCurveStructure

    Public FillCurveLayer As Integer = 1

    Public TheDivLineLength As Double = 3.0
    Public TheDiv360Check As Boolean = False

    Public TheDivLineShowSolid As Boolean = False
    Public FaceNormalLineLength As String = "30.0"

    '----车身上下反转定位法,全部重设WCS,分别计算轮辐\轮辋，再旋转对齐---Start-----
    Public RepositionWcsVect_Xnew(2) As Double
    Public RepositionWcsVect_Ynew(2) As Double
    Public RepositionWcsPtNew(2) As Double

    '----车身上下反转定位法,全部重设WCS,分别计算轮辐\轮辋，再旋转对齐----End-----

    Public TheFillBoundaryIndex As Integer = -1


    Public NX_OBJ_DefaultColor As Integer = 1
    Public NX_OBJ_DefaultFont As Integer = 1
    Public NX_OBJ_Work_Layer As Integer = 1
    ''' <summary>
    ''' These copy the defaults once, at module initialisation. The builders read ObjColor, ObjFont
    ''' and ObjLayer, so later changes to the NX_OBJ_ defaults do not reach them.
    ''' </summary>
    Public ObjColor As Integer = NX_OBJ_DefaultColor
    Public ObjFont As Integer = NX_OBJ_DefaultFont
    Public ObjLayer As Integer = NX_OBJ_Work_Layer
    Public ObjOwnerLayer As Integer = 1
    Public TheDefaultColor As Integer

    ''' <summary>
    ''' Passed as the parameter list to every CreateSplineThruPts call here; it stays Nothing unless
    ''' other code assigns it.
    ''' </summary>
    Public TheSplineParm() As Double = Nothing        '2个点的样条线

    Public nullNXOpen_Features_Feature As NXOpen.Features.Feature = Nothing

    Public ProgramRunContinue As Boolean = True

    Public TheSelectFillBoundaryObj() As NXOpen.NXObject = Nothing
    Public TheTextFillBoundary() As NXOpen.NXObject = Nothing
    Public TheTextFillBoundaryIndex As Integer = -1

    Public DrawingFinished As Boolean = False

    Public projectCurveBuilderPublic As NXOpen.Features.ProjectCurveBuilder = Nothing
    Public curveDumbRulePublic As CurveDumbRule = Nothing

    Public OffsetCurveTempFlagDialog As Integer = 0
    Public TheFirstCurveTag As Tag = NXOpen.Tag.Null
    Public RoughOffset_ID As Boolean = False
    Public TheArcTag As Tag = NXOpen.Tag.Null

    Public TheFillCurveHandleAttribName As String = "CURVE_HANDLE_ATTRIB_NAME"

    ''' <summary>
    ''' Each array holds indexes 0 to 9, matching the ten TheColor_RGB_Str fields declared below.
    ''' </summary>
    Public TheColor_rgb_R(9) As Integer
    Public TheColor_rgb_G(9) As Integer
    Public TheColor_rgb_B(9) As Integer
    Public TheColor_RGB_Str0, TheColor_RGB_Str1, TheColor_RGB_Str2, TheColor_RGB_Str3, TheColor_RGB_Str4, TheColor_RGB_Str5, TheColor_RGB_Str6, TheColor_RGB_Str7, TheColor_RGB_Str8, TheColor_RGB_Str9 As String

    Public TheAuxTextFillColor As Integer
    Public TheAuxTextColor1 As Integer
    Public TheAuxTextColor2 As Integer
    Public TheAuxTextColor3 As Integer
    Public TheAuxTextColor4 As Integer
    Public TheAuxTextColor5 As Integer
    Public TheAuxTextColor6 As Integer
    Public TheAuxTextColor7 As Integer
    Public TheAuxTextColor8 As Integer

    ''' <summary>
    ''' Degree used for every spline these builders create.
    ''' </summary>
    Public TheSpline_Degree As Integer = 3
    Public TheSpline_Type As Integer = 2
    Public TheIniPtIndexBoundary As Integer = 5000

    ''' <summary>
    ''' Stretches a point away from RotCenterPoint along its own radial line and writes the result
    ''' back into ThisPt. The part inside the inner radius stays fixed; only the rest is scaled by
    ''' RadialNowScaleValue. Example in the XY plane: centre at the origin, point (10,0,0), inner
    ''' radius 4 and scale 1.5 give base (4,0,0), remaining length 6 and new point (4+1.5*6,0,0) =
    ''' (13,0,0).
    ''' </summary>
    Public Sub MapToRadialScalePt_OnWcs(ByRef ThisPt() As Double, ByVal ThisScaleRadius As Double, ByVal ThisCharColorIndex As Integer)
        Dim TempPt1(2), TempPt2(2), TempVect(2) As Double

        Dim RadialLength, DonotUseThisRad As Double

        ' ThisScaleRadius is the inner radius unless RadialScaleUseCharHeight switches to half the
        ' character height for ThisCharColorIndex.
        DonotUseThisRad = ThisScaleRadius
        If (RadialScaleUseCharHeight = True) Then
            DonotUseThisRad = 0.5 * CharHeight(ThisCharColorIndex)
        End If

        ' Unit direction from the rotation centre to the point; it fixes the radial line along
        ' which the point moves.
        TempPt1(0) = ThisPt(0) - RotCenterPoint(0)
        TempPt1(1) = ThisPt(1) - RotCenterPoint(1)
        TempPt1(2) = ThisPt(2) - RotCenterPoint(2)
        Call UnitVect(TempPt1)

        ' Base point on that radial line at the inner radius; it stays put while the point moves.
        TempPt2(0) = DonotUseThisRad * TempPt1(0) + RotCenterPoint(0)
        TempPt2(1) = DonotUseThisRad * TempPt1(1) + RotCenterPoint(1)
        TempPt2(2) = DonotUseThisRad * TempPt1(2) + RotCenterPoint(2)

        ' Direction from the base to the point. For a point inside the inner radius this points
        ' back toward the centre, so scaling still pivots on the base. Example: a point at
        ' distance 2 with radius 4 and scale 1.5 ends at distance 4-3 = 1.
        TempVect(0) = ThisPt(0) - TempPt2(0)
        TempVect(1) = ThisPt(1) - TempPt2(1)
        TempVect(2) = ThisPt(2) - TempPt2(2)

        Call UnitVect(TempVect)
        RadialLength = Dist_2D_OfTwoPt(ThisPt, TempPt2)

        ' The new distance from the base is RadialLength times RadialNowScaleValue, measured along
        ' that same direction.
        ThisPt(0) = TempPt2(0) + RadialNowScaleValue * RadialLength * TempVect(0)
        ThisPt(1) = TempPt2(1) + RadialNowScaleValue * RadialLength * TempVect(1)
        ThisPt(2) = TempPt2(2) + RadialNowScaleValue * RadialLength * TempVect(2)

    End Sub
    ''' <summary>
    ''' Fits one spline through entries 0 to ThisBound of SplinePtSlopeUgCurve, that is ThisBound+1
    ''' points. Each point is stretched radially, wrapped onto the cylinder set by ThisCharCenPt and
    ''' ThisRad, and mapped to absolute coordinates. The new tag returns in SplineTag and is styled
    ''' through SetCurveLayerFontColorAttrib with ObjColor.
    ''' </summary>
    Public Sub CreateSpline_RadialScale(ByVal ThisBound As Integer, ByRef SplineTag As Tag, ByVal ThisCharCenPt() As Double, ByVal ThisRad As Double, ByVal ThisCharColorIndex As Integer)
        Dim LineNumIndex As Integer
        ' Grows the shared buffer when more points are needed than the entries assumed ready, and
        ' sizes a point array for each new entry; Preserve keeps the earlier entries.
        If ThisBound > TheSplinePointNumBound Then
            ReDim Preserve Spline_pt_Slope(ThisBound)
            For LineNumIndex = TheSplinePointNumBound + 1 To ThisBound
                ReDim Spline_pt_Slope(LineNumIndex).point(2)
            Next
        End If

        For LineNumIndex = 0 To ThisBound

            Spline_pt_Slope(LineNumIndex).slope_type = UF_CURVE_SLOPE_NONE
            Spline_pt_Slope(LineNumIndex).point(0) = SplinePtSlopeUgCurve(LineNumIndex).pt(0)
            Spline_pt_Slope(LineNumIndex).point(1) = SplinePtSlopeUgCurve(LineNumIndex).pt(1)
            Spline_pt_Slope(LineNumIndex).point(2) = SplinePtSlopeUgCurve(LineNumIndex).pt(2)

            ' The order matters. The radial stretch works on the flat WCS layout, the wrap then
            ' bends the stretched point onto the cylinder, and only the final point is mapped to
            ' absolute coordinates.
            MapToRadialScalePt_OnWcs(Spline_pt_Slope(LineNumIndex).point, ScaleRadialValue, ThisCharColorIndex)
            ComputeCylinderPoint(Spline_pt_Slope(LineNumIndex).point, ThisCharCenPt, ThisRad)

            Call MapWCS_to_ACS(Spline_pt_Slope(LineNumIndex).point)

            Spline_pt_Slope(LineNumIndex).crvatr_type = UF_CURVE_CRVATR_NONE

        Next

        ' Arguments in order: degree TheSpline_Degree, periodicity 0 for an open curve,
        ' ThisBound+1 points, parameters TheSplineParm, and 1 to keep the defining data.
        ufSess.Curve.CreateSplineThruPts(TheSpline_Degree, 0, _
                ThisBound + 1, Spline_pt_Slope, TheSplineParm, 1, SplineTag)
        Call SetCurveLayerFontColorAttrib(SplineTag, ObjColor)

    End Sub
    ''' <summary>
    ''' Same as the overload above but without the cylinder wrap: the stretched WCS points are only
    ''' mapped to absolute coordinates before fitting.
    ''' </summary>
    Public Sub CreateSpline_RadialScale(ByVal ThisBound As Integer, ByRef SplineTag As Tag, ByVal ThisCharColorIndex As Integer)
        Dim LineNumIndex As Integer


        If ThisBound > TheSplinePointNumBound Then
            ReDim Preserve Spline_pt_Slope(ThisBound)
            ReDim Spline_pt_Slope(ThisBound).point(2)
            For LineNumIndex = TheSplinePointNumBound + 1 To ThisBound
                ReDim Spline_pt_Slope(LineNumIndex).point(2)
            Next
        End If

        For LineNumIndex = 0 To ThisBound
            Spline_pt_Slope(LineNumIndex).slope_type = UF_CURVE_SLOPE_NONE
            Spline_pt_Slope(LineNumIndex).point(0) = SplinePtSlopeUgCurve(LineNumIndex).pt(0)
            Spline_pt_Slope(LineNumIndex).point(1) = SplinePtSlopeUgCurve(LineNumIndex).pt(1)
            Spline_pt_Slope(LineNumIndex).point(2) = SplinePtSlopeUgCurve(LineNumIndex).pt(2)

            MapToRadialScalePt_OnWcs(Spline_pt_Slope(LineNumIndex).point, ScaleRadialValue, ThisCharColorIndex)

            Call MapWCS_to_ACS(Spline_pt_Slope(LineNumIndex).point)
            Spline_pt_Slope(LineNumIndex).crvatr_type = UF_CURVE_CRVATR_NONE
        Next

        ufSess.Curve.CreateSplineThruPts(TheSpline_Degree, 0, _
                ThisBound + 1, Spline_pt_Slope, TheSplineParm, 1, SplineTag)
        Call SetCurveLayerFontColorAttrib(SplineTag, ObjColor)

    End Sub

    ''' <summary>
    ''' Wraps a flat WCS point onto a cylinder whose axis runs parallel to WCS Y. The X offset from
    ''' ThisCharCenPt is treated as an arc length, so the turn angle is that offset divided by
    ''' |ThisRad| (offset 10 on radius 100 gives 0.1). Y is kept and the point's own Z is dropped. A
    ''' positive ThisRad puts the axis on the +Z side of the character centre; a negative one puts
    ''' it on the -Z side.
    ''' </summary>
    Private Sub ComputeCylinderPoint(ByRef ThisPt() As Double, ByVal ThisCharCenPt() As Double, ByVal ThisRad As Double)
        Dim CenterPt(2), TestPtWcs(2) As Double
        Dim RotAngle, TempVect(2) As Double

        TestPtWcs(0) = ThisPt(0)
        TestPtWcs(1) = ThisPt(1)
        TestPtWcs(2) = ThisPt(2)

        CenterPt(0) = ThisCharCenPt(0)
        CenterPt(1) = ThisCharCenPt(1)
        ' The axis sits ThisRad away from the character centre, shifted by RotCenterPoint's Z. At
        ' zero offset both branches therefore return Z = ThisCharCenPt(2) + RotCenterPoint(2).
        ' Example: both Z values 0 and ThisRad 100 put the axis at Z 100, and the point lands at
        ' 100 - 100 = 0.
        CenterPt(2) = ThisCharCenPt(2) + ThisRad + RotCenterPoint(2)

        ' Negative X offsets give negative angles, so points left of the character centre bend the
        ' opposite way from points on its right.
        RotAngle = (TestPtWcs(0) - ThisCharCenPt(0)) / Abs(ThisRad)
        ' For a positive radius the start is the downward unit vector, turned by -RotAngle and
        ' scaled by ThisRad. For a negative radius the start is upward, turned by +RotAngle, and
        ' ThisRad times it is subtracted; with ThisRad negative this again moves |ThisRad| out
        ' from the axis.
        If ThisRad > 0 Then
            TempVect(0) = 0
            TempVect(1) = 0
            TempVect(2) = -1
            Call Rot_y(TempVect, -RotAngle)
            ThisPt(0) = CenterPt(0) + ThisRad * TempVect(0)
            ThisPt(1) = TestPtWcs(1)
            ThisPt(2) = CenterPt(2) + ThisRad * TempVect(2)
        Else
            TempVect(0) = 0
            TempVect(1) = 0
            TempVect(2) = 1
            Call Rot_y(TempVect, RotAngle)
            ThisPt(0) = CenterPt(0) - ThisRad * TempVect(0)
            ThisPt(1) = TestPtWcs(1)
            ThisPt(2) = CenterPt(2) - ThisRad * TempVect(2)
        End If

    End Sub
    ''' <summary>
    ''' Turns a tangent vector in place by the same angle that ComputeCylinderPoint uses for ThisPt,
    ''' so slopes follow the wrapped curve. ThisPt must be the flat, unwrapped point, because the
    ''' angle comes from its X offset.
    ''' </summary>
    Private Sub ComputeCylinderVect(ByVal ThisPt() As Double, ByRef ThisVect() As Double, ByVal ThisCharCenPt() As Double, ByVal ThisRad As Double)
        Dim TestPtWcs(2) As Double
        Dim RotAngle As Double

        TestPtWcs(0) = ThisPt(0)
        TestPtWcs(1) = ThisPt(1)
        TestPtWcs(2) = ThisPt(2)

        RotAngle = (TestPtWcs(0) - ThisCharCenPt(0)) / Abs(ThisRad)
        If ThisRad > 0 Then
            Call Rot_y(ThisVect, -RotAngle)
        Else
            Call Rot_y(ThisVect, RotAngle)
        End If

    End Sub

    ''' <summary>
    ''' Builds the segment from sPt to ePt as a spline lying on the cylinder. The flat segment is
    ''' sampled at equal steps, and each sample and its direction are wrapped with
    ''' ComputeCylinderPoint and ComputeCylinderVect. Both are mapped to absolute coordinates, then
    ''' one spline is fitted through the points with their slopes. Colour, font and layer come from
    ''' ObjColor, ObjFont and ObjLayer.
    ''' </summary>
    Public Sub CreateLine_To_UgSplineCurve(ByVal sPt() As Double, ByVal ePt() As Double, ByRef ThisSpLineTag As Tag, ByVal ThisCharCenPt() As Double, ByVal ThisRad As Double)
        Dim ptDif_s_e(2) As Double
        Dim ptTempLine(2) As Double
        Dim uValue As Double = 0.5
        Dim distOfTwoPtLine As Double
        Dim divPointNumLine As Integer
        Dim ListIndex As Integer

        ptDif_s_e(0) = ePt(0) - sPt(0)
        ptDif_s_e(1) = ePt(1) - sPt(1)
        ptDif_s_e(2) = ePt(2) - sPt(2)

        Call UnitVect(ptDif_s_e)

        distOfTwoPtLine = DistOfTwoPt(sPt, ePt)
        ' The step count comes from the length and Comput.ArcMaxExplodeLength and is raised to
        ' MinSplinePtIndex for short segments; CInt rounds to nearest, with halves going to even.
        ' Example: length 10 and a maximum step of 0.5 give 20 steps, 21 sample points and uValue
        ' 0.5.
        divPointNumLine = CInt(distOfTwoPtLine / Comput.ArcMaxExplodeLength)

        If divPointNumLine < MinSplinePtIndex Then
            divPointNumLine = MinSplinePtIndex
        End If
        uValue = distOfTwoPtLine / divPointNumLine

        If divPointNumLine > TheSplinePointNumBound Then
            ReDim Preserve Spline_pt_Slope(divPointNumLine)
            ' Only entries past the assumed-ready bound need their point and slope arrays sized
            ' here.
            For ListIndex = TheSplinePointNumBound + 1 To divPointNumLine  '从1000开始计数,已经创建过1000个元素了----start---
                ReDim Spline_pt_Slope(ListIndex).point(2)
                ReDim Spline_pt_Slope(ListIndex).slope(2)
            Next
        End If

        For ListIndex = 0 To divPointNumLine
            Spline_pt_Slope(ListIndex).crvatr_type = UF_CURVE_CRVATR_NONE
            Spline_pt_Slope(ListIndex).slope_type = 1   '--参见UF_CURVE_slope_type_e_t 
            ' ptTempLine keeps the flat sample, because only its values are copied into the
            ' buffer; ComputeCylinderVect below needs this unwrapped point to get the angle.
            ptTempLine(0) = sPt(0) + ListIndex * uValue * ptDif_s_e(0)
            ptTempLine(1) = sPt(1) + ListIndex * uValue * ptDif_s_e(1)
            ptTempLine(2) = sPt(2) + ListIndex * uValue * ptDif_s_e(2)
            Spline_pt_Slope(ListIndex).point(0) = ptTempLine(0)
            Spline_pt_Slope(ListIndex).point(1) = ptTempLine(1)
            Spline_pt_Slope(ListIndex).point(2) = ptTempLine(2)

            ComputeCylinderPoint(Spline_pt_Slope(ListIndex).point, ThisCharCenPt, ThisRad)

            ' Every sample starts with the unit line direction as its slope, before that slope is
            ' turned to follow the cylinder.
            Spline_pt_Slope(ListIndex).slope(0) = ptDif_s_e(0)
            Spline_pt_Slope(ListIndex).slope(1) = ptDif_s_e(1)
            Spline_pt_Slope(ListIndex).slope(2) = ptDif_s_e(2)
            ComputeCylinderVect(ptTempLine, Spline_pt_Slope(ListIndex).slope, ThisCharCenPt, ThisRad)


            Call MapWCS_to_ACS(Spline_pt_Slope(ListIndex).point)
            ' Slopes are directions, so they go through the vector mapping rather than the point
            ' mapping.
            Call MapVectWCS_to_ACS(Spline_pt_Slope(ListIndex).slope)

        Next
        ufSess.Curve.CreateSplineThruPts(TheSpline_Degree, 0, divPointNumLine + 1, Spline_pt_Slope, TheSplineParm, 1, ThisSpLineTag)

        ufSess.Obj.SetColor(ThisSpLineTag, ObjColor)
        ufSess.Obj.SetFont(ThisSpLineTag, ObjFont)
        ufSess.Obj.SetLayer(ThisSpLineTag, ObjLayer)
    End Sub


    ''' <summary>
    ''' Creates a true NX line between two WCS points after converting them to absolute coordinates.
    ''' MapWCS_to_ACS runs on the argument arrays themselves, and ByVal still passes the array
    ''' reference, so any change it makes is visible to the caller.
    ''' </summary>
    Public Sub CreateLine_ug_Curve(ByVal sPt_Wcs() As Double, ByVal ePt_Wcs() As Double, ByRef LineTag As Tag)
        Call MapWCS_to_ACS(sPt_Wcs)
        Call MapWCS_to_ACS(ePt_Wcs)

        ThePublicLine.start_point(0) = sPt_Wcs(0)
        ThePublicLine.start_point(1) = sPt_Wcs(1)
        ThePublicLine.start_point(2) = sPt_Wcs(2)

        ThePublicLine.end_point(0) = ePt_Wcs(0)
        ThePublicLine.end_point(1) = ePt_Wcs(1)
        ThePublicLine.end_point(2) = ePt_Wcs(2)
        ufSess.Curve.CreateLine(ThePublicLine, LineTag)
        ufSess.Obj.SetColor(LineTag, ObjColor)
        ufSess.Obj.SetFont(LineTag, ObjFont)
        ufSess.Obj.SetLayer(LineTag, ObjLayer)
    End Sub

    ''' <summary>
    ''' Same line built from six WCS coordinates. Here the conversion runs on ThePublicLine's own
    ''' arrays, so the caller's values are left untouched.
    ''' </summary>
    Public Sub CreateLine_ug_Curve(ByVal sPt_x As Double, ByVal sPt_y As Double, ByVal sPt_z As Double, _
                   ByVal ePt_x As Double, ByVal ePt_y As Double, ByVal ePt_z As Double, ByRef LineTag As Tag)

        ThePublicLine.start_point(0) = sPt_x
        ThePublicLine.start_point(1) = sPt_y
        ThePublicLine.start_point(2) = sPt_z
        ThePublicLine.end_point(0) = ePt_x
        ThePublicLine.end_point(1) = ePt_y
        ThePublicLine.end_point(2) = ePt_z
        Call MapWCS_to_ACS(ThePublicLine.start_point)
        Call MapWCS_to_ACS(ThePublicLine.end_point)

        ufSess.Curve.CreateLine(ThePublicLine, LineTag)
        ufSess.Obj.SetColor(LineTag, ObjColor)
        ufSess.Obj.SetFont(LineTag, ObjFont)
        ufSess.Obj.SetLayer(LineTag, ObjLayer)
    End Sub

    ''' <summary>
    ''' Builds a WCS arc as a spline on the cylinder, running counterclockwise in degrees from
    ''' stAngle to edAngle. Sampling works as in CreateLine_To_UgSplineCurve, but the tangents come
    ''' from the circle.
    ''' </summary>
    Public Sub CreateArc_ug_Curve(ByVal cPt() As Double, ByVal arcRadius As Double, ByVal stAngle As Double, ByVal edAngle As Double, ByRef ThisSpLineTag As Tag, ByVal ThisCharCenPt() As Double, ByVal ThisRad As Double)
        Dim arcDivPtIndex As Integer
        Dim arcDivPtIndexAngle As Integer
        Dim arcAngle As Double
        Dim uValue As Double
        Dim endAngle As Double
        Dim ptTemp(2) As Double
        Dim CosSinValueIndex As Integer
        Dim ListIndex As Integer


        ' The step count is the larger of arc length over Comput.ArcMaxExplodeLength and sweep
        ' over Comput.ArcMaxExplodeAngle, and is at least MinSplinePtIndex. Example with a maximum
        ' step length of 0.5 and a maximum step angle of 5: radius 10 over 90 degrees gives about
        ' 15.71/0.5, so 31 steps by length and 18 by angle; the result is 31 steps and 32 points.
        arcDivPtIndex = CInt((arcRadius * (edAngle - stAngle) * PiDivBy180) / Comput.ArcMaxExplodeLength)
        arcDivPtIndexAngle = CInt((edAngle - stAngle) / Comput.ArcMaxExplodeAngle)

        If arcDivPtIndex < arcDivPtIndexAngle Then
            arcDivPtIndex = arcDivPtIndexAngle
        End If

        If arcDivPtIndex < MinSplinePtIndex Then
            arcDivPtIndex = MinSplinePtIndex
        End If

        arcAngle = PiDivBy180 * (edAngle - stAngle)

        ' Angular step in radians; for 90 degrees over 31 steps it is about 0.0507.
        uValue = arcAngle / arcDivPtIndex

        If arcDivPtIndex > TheSplinePointNumBound Then
            ReDim Preserve Spline_pt_Slope(arcDivPtIndex)
            For ListIndex = TheSplinePointNumBound + 1 To arcDivPtIndex '从1000开始计数,已经创建过1000个元素了----start---
                ReDim Spline_pt_Slope(ListIndex).point(2)
                ReDim Spline_pt_Slope(ListIndex).slope(2)
            Next
        End If

        ' Despite its name, endAngle holds the start angle in radians; sample i lies at endAngle +
        ' i*uValue.
        endAngle = PiDivBy180 * stAngle

        For CosSinValueIndex = 0 To arcDivPtIndex
            Spline_pt_Slope(CosSinValueIndex).crvatr_type = UF_CURVE_CRVATR_NONE
            Spline_pt_Slope(CosSinValueIndex).slope_type = 1

            ' Samples are taken on the flat circle at cPt's Z. ComputeCylinderPoint then replaces
            ' that Z, so only X and Y of cPt decide the wrapped result.
            ptTemp(0) = cPt(0) + arcRadius * Cos(endAngle + CosSinValueIndex * uValue)
            ptTemp(1) = cPt(1) + arcRadius * Sin(endAngle + CosSinValueIndex * uValue)
            ptTemp(2) = cPt(2)

            Spline_pt_Slope(CosSinValueIndex).point(0) = ptTemp(0)
            Spline_pt_Slope(CosSinValueIndex).point(1) = ptTemp(1)
            Spline_pt_Slope(CosSinValueIndex).point(2) = ptTemp(2)
            ComputeCylinderPoint(Spline_pt_Slope(CosSinValueIndex).point, ThisCharCenPt, ThisRad)

            ' The tangent is the radius direction turned a quarter turn counterclockwise, a unit
            ' vector in the XY plane. It is then turned using the flat ptTemp so that it matches
            ' the wrapped point.
            Spline_pt_Slope(CosSinValueIndex).slope(0) = Cos(endAngle + CosSinValueIndex * uValue + Pi / 2)
            Spline_pt_Slope(CosSinValueIndex).slope(1) = Sin(endAngle + CosSinValueIndex * uValue + Pi / 2)
            Spline_pt_Slope(CosSinValueIndex).slope(2) = 0
            ComputeCylinderVect(ptTemp, Spline_pt_Slope(CosSinValueIndex).slope, ThisCharCenPt, ThisRad)

            Call MapWCS_to_ACS(Spline_pt_Slope(CosSinValueIndex).point)
            Call MapVectWCS_to_ACS(Spline_pt_Slope(CosSinValueIndex).slope)
        Next

        ufSess.Curve.CreateSplineThruPts(TheSpline_Degree, 0, arcDivPtIndex + 1, Spline_pt_Slope, TheSplineParm, 1, ThisSpLineTag)

        ufSess.Obj.SetColor(ThisSpLineTag, ObjColor)
        ufSess.Obj.SetFont(ThisSpLineTag, ObjFont)
        ufSess.Obj.SetLayer(ThisSpLineTag, ObjLayer)
    End Sub
    ''' <summary>
    ''' Creates a true NX arc in the WCS XY plane at the centre's Z, using three points on the
    ''' circle converted to absolute coordinates; colour, font and layer come from ObjColor, ObjFont
    ''' and ObjLayer.
    ''' </summary>
    Public Sub CreateArc_ug_Curve(ByVal cPt_Wcs() As Double, ByVal arcRadius As Double, ByVal stAngle_Deg As Double, ByVal edAngle_Deg As Double, ByRef ArcTag As Tag)
        Dim spt(2), mdpt(2), ept(2) As Double
        Dim UnSuccessful As Integer = 1

        Dim StartAngle As Double = 0
        Dim MiddleAngle As Double = 0
        Dim EndAngle As Double = 0

        ' A sweep whose absolute size modulo 360 lies within 0.01 degree of 0 or 360 is taken as a
        ' full circle, so equal angles, 360 and 720 all qualify. Flag 2 then asks
        ' CreateArcThru3pts for a circle through points at -120, 0 and 120 degrees; flag 1 asks
        ' for an arc through the start, mid-angle and end points.
        If Abs(edAngle_Deg - stAngle_Deg) Mod 360.0 > 359.99 Or Abs(edAngle_Deg - stAngle_Deg) Mod 360.0 <= 0.01 Then
            UnSuccessful = 2
            StartAngle = -120.0 * Pi / 180.0
            MiddleAngle = 0 * Pi / 180.0
            EndAngle = 120.0 * Pi / 180.0
        Else
            UnSuccessful = 1
            StartAngle = stAngle_Deg * PiDivBy180
            ' The middle point sits at the mean angle, which fixes the side the arc runs on.
            ' Example: 0 and 270 give a middle at 135 degrees and so a three-quarter arc.
            MiddleAngle = 0.5 * (stAngle_Deg + edAngle_Deg) * PiDivBy180
            EndAngle = edAngle_Deg * PiDivBy180
        End If

        spt(0) = cPt_Wcs(0) + arcRadius * Cos(StartAngle)
        spt(1) = cPt_Wcs(1) + arcRadius * Sin(StartAngle)
        spt(2) = cPt_Wcs(2)

        mdpt(0) = cPt_Wcs(0) + arcRadius * Cos(MiddleAngle)
        mdpt(1) = cPt_Wcs(1) + arcRadius * Sin(MiddleAngle)
        mdpt(2) = cPt_Wcs(2)

        ept(0) = cPt_Wcs(0) + arcRadius * Cos(EndAngle)
        ept(1) = cPt_Wcs(1) + arcRadius * Sin(EndAngle)
        ept(2) = cPt_Wcs(2)


        ' Each point passes through the shared inputPoint/outPoint pair, so its result must be
        ' copied out before the next point overwrites it.
        inputPoint(0) = spt(0)
        inputPoint(1) = spt(1)
        inputPoint(2) = spt(2)
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, inputPoint, The_Acs_Csys_Const, outPoint)
        spt(0) = outPoint(0)
        spt(1) = outPoint(1)
        spt(2) = outPoint(2)

        inputPoint(0) = mdpt(0)
        inputPoint(1) = mdpt(1)
        inputPoint(2) = mdpt(2)
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, inputPoint, The_Acs_Csys_Const, outPoint)
        mdpt(0) = outPoint(0)
        mdpt(1) = outPoint(1)
        mdpt(2) = outPoint(2)

        inputPoint(0) = ept(0)
        inputPoint(1) = ept(1)
        inputPoint(2) = ept(2)
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, inputPoint, The_Acs_Csys_Const, outPoint)
        ept(0) = outPoint(0)
        ept(1) = outPoint(1)
        ept(2) = outPoint(2)


        ufSess.Curve.CreateArcThru3pts(UnSuccessful, spt, mdpt, ept, ArcTag)
        ufSess.Obj.SetColor(ArcTag, ObjColor)
        ufSess.Obj.SetFont(ArcTag, ObjFont)
        ufSess.Obj.SetLayer(ArcTag, ObjLayer)
    End Sub
    ''' <summary>
    ''' Same as the overload above, with the centre given as three separate coordinates.
    ''' </summary>
    Public Sub CreateArc_ug_Curve(ByVal cPt_Wcs_x As Double, ByVal cPt_Wcs_y As Double, ByVal cPt_Wcs_z As Double, _
                    ByVal arcRadius As Double, ByVal stAngle_Deg As Double, ByVal edAngle_Deg As Double, ByRef ArcTag As Tag)
        '-----
        '-说明
        '   Rx = cPt_Wcs_x + arcRadius * Cos ( SLope_Angle )
        '   Ry = cPt_Wcs_y + arcRadius * Sin ( SLope_Angle )
        '   Rz = cPt_Wcs_z
        '  其中SLope_Angle ='弧的起点的斜率角度\弧的中段圆弧斜率角度\弧的终点的斜率角度'  (单位是Rad \弧度)
        '-----输入
        Dim spt(2), mdpt(2), ept(2) As Double
        Dim UnSuccessful As Integer = 1

        Dim StartAngle As Double = 0
        Dim MiddleAngle As Double = 0
        Dim EndAngle As Double = 0

        If Abs(edAngle_Deg - stAngle_Deg) Mod 360.0 > 359.99 Or Abs(edAngle_Deg - stAngle_Deg) Mod 360.0 <= 0.01 Then
            UnSuccessful = 2
            StartAngle = -120.0 * Pi / 180.0
            MiddleAngle = 0 * Pi / 180.0
            EndAngle = 120.0 * Pi / 180.0
        Else
            UnSuccessful = 1
            StartAngle = stAngle_Deg * PiDivBy180
            MiddleAngle = 0.5 * (stAngle_Deg + edAngle_Deg) * PiDivBy180
            EndAngle = edAngle_Deg * PiDivBy180
        End If

        spt(0) = cPt_Wcs_x + arcRadius * Cos(StartAngle)
        spt(1) = cPt_Wcs_y + arcRadius * Sin(StartAngle)
        spt(2) = cPt_Wcs_z

        mdpt(0) = cPt_Wcs_x + arcRadius * Cos(MiddleAngle)
        mdpt(1) = cPt_Wcs_y + arcRadius * Sin(MiddleAngle)
        mdpt(2) = cPt_Wcs_z

        ept(0) = cPt_Wcs_x + arcRadius * Cos(EndAngle)
        ept(1) = cPt_Wcs_y + arcRadius * Sin(EndAngle)
        ept(2) = cPt_Wcs_z

        inputPoint(0) = spt(0)
        inputPoint(1) = spt(1)
        inputPoint(2) = spt(2)
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, inputPoint, The_Acs_Csys_Const, outPoint)
        spt(0) = outPoint(0)
        spt(1) = outPoint(1)
        spt(2) = outPoint(2)

        inputPoint(0) = mdpt(0)
        inputPoint(1) = mdpt(1)
        inputPoint(2) = mdpt(2)
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, inputPoint, The_Acs_Csys_Const, outPoint)
        mdpt(0) = outPoint(0)
        mdpt(1) = outPoint(1)
        mdpt(2) = outPoint(2)

        inputPoint(0) = ept(0)
        inputPoint(1) = ept(1)
        inputPoint(2) = ept(2)
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, inputPoint, The_Acs_Csys_Const, outPoint)
        ept(0) = outPoint(0)
        ept(1) = outPoint(1)
        ept(2) = outPoint(2)

        ufSess.Curve.CreateArcThru3pts(UnSuccessful, spt, mdpt, ept, ArcTag)
        ufSess.Obj.SetColor(ArcTag, ObjColor)
        ufSess.Obj.SetFont(ArcTag, ObjFont)
        ufSess.Obj.SetLayer(ArcTag, ObjLayer)
    End Sub

    ''' <summary>
    ''' Builds the arc through stPt, mdPt and edPt, given in the WCS XY plane at stPt's Z, on the
    ''' cylinder as the cylinder CreateArc_ug_Curve does, turning counterclockwise. If start and end
    ''' are closer than NX_Tolerance, edPt is replaced by the quarter-turn point on the circle whose
    ''' diameter runs from start to middle, and flag 2 builds that full circle.
    ''' </summary>
    Public Sub CreateArc3_ug_Curve(ByVal stPt() As Double, ByVal mdPt() As Double, ByVal edPt() As Double, ByRef ArcTag As Tag, ByVal ThisCharCenPt() As Double, ByVal ThisRad As Double)
        Dim ArcOK As Integer = 1
        Dim cPt(2), arcRadius, stAngle, edAngle As Double
        Dim SptChangeEpt As Boolean

        ' Ends that coincide mean the caller wants a full circle, whose diameter then runs from
        ' stPt to mdPt.
        If DistOfTwoPt(stPt, edPt) < NX_Tolerance Then
            ArcOK = 2
            ' Example: stPt (0,0) and mdPt (2,0) give edPt (1,1), which lies on the circle with
            ' centre (1,0) and radius 1. edPt is the caller's array, so the caller also sees the
            ' replaced point.
            edPt(0) = 0.5 * (stPt(0) + mdPt(0)) - 0.5 * (mdPt(1) - stPt(1))
            edPt(1) = 0.5 * (stPt(1) + mdPt(1)) + 0.5 * (mdPt(0) - stPt(0))
            edPt(2) = 0.5 * (stPt(2) + mdPt(2))
        Else
            ArcOK = 1
        End If
        ' Centre, radius and start and end angles come back from GetArcDateBy3Point_On_2D_Plan;
        ' the angles are used below as degrees.
        GetArcDateBy3Point_On_2D_Plan(stPt, mdPt, edPt, cPt, arcRadius, stAngle, edAngle, SptChangeEpt)
        ' cPt's Z is set to stPt's, although the cylinder wrap in CreateArc_ug_Curve replaces Z in
        ' any case.
        cPt(2) = stPt(2)
        ' A full circle sweeps 360 degrees from the start angle, for example 30 to 390, so the
        ' sampling covers a whole turn.
        If ArcOK = 2 Then edAngle = stAngle + 360.0
        Call CreateArc_ug_Curve(cPt, arcRadius, stAngle, edAngle, ArcTag, ThisCharCenPt, ThisRad)
    End Sub

End Module
