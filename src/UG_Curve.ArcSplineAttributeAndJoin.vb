' Builds NX curves (arcs through three points, splines through point lists, and three-sided
' rectangle outlines), gives them display attributes and names, and joins loose curves into
' chains. Creation routines take points in the work coordinate system and map them to the absolute
' system before calling ufSess. After creation they apply the module-level ObjColor, ObjFont and
' ObjLayer. The spline routines share the Spline_pt_Slope buffer, grow it on demand and fill it
' from SplinePtSlopeUgCurve. SetCurveAttribute appends each curve to ugCurve, so ugCurveNum must
' start at -1 for the first curve to land at index 0. TheJoinCurveSub temporarily replaces the
' modeling tolerances and restores them on exit.
Option Compare Text
Option Strict Off
Imports System
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Partial Module UG_Curve
    '------------------------------------------------------------------------------
    'Description: Creates an arc through 3 points
    '1 - create arc through start middle, and end points
    '2 - create arc through start, end, and CenterPt
    'Input Parameters:Start middle and end points of arc
    'Returns:Tag of arc object
    '------------------------------------------------------------------------------
    Public Sub CreateArc3_ug_Curve(ByVal stPt() As Double, ByVal mdPt() As Double, ByVal edPt() As Double, ByRef ArcTag As Tag)
        ' The create flag depends on whether the arc closes. If start and end lie within
        ' NX_Tolerance of each other, flag 2 is used, otherwise flag 1. For example, stPt=(0,0,0)
        ' and edPt=(0,0,0) give 2. The test uses the points before they are mapped.
        Dim [type] As Integer
        [type] = 1

        If DistOfTwoPt(stPt, edPt) < NX_Tolerance Then
            [type] = 2
        Else
            [type] = 1
        End If

        ' Each point goes through the shared inputPoint/outPoint buffers and is mapped from
        ' The_Wcs_Csys_Const to The_Acs_Csys_Const. The result is written back into the caller's
        ' array, which ByVal does not protect, so the caller sees mapped coordinates afterwards.
        inputPoint(0) = stPt(0)
        inputPoint(1) = stPt(1)
        inputPoint(2) = stPt(2)
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, inputPoint, The_Acs_Csys_Const, outPoint)
        stPt(0) = outPoint(0)
        stPt(1) = outPoint(1)
        stPt(2) = outPoint(2)

        inputPoint(0) = mdPt(0)
        inputPoint(1) = mdPt(1)
        inputPoint(2) = mdPt(2)
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, inputPoint, The_Acs_Csys_Const, outPoint)
        mdPt(0) = outPoint(0)
        mdPt(1) = outPoint(1)
        mdPt(2) = outPoint(2)

        inputPoint(0) = edPt(0)
        inputPoint(1) = edPt(1)
        inputPoint(2) = edPt(2)
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, inputPoint, The_Acs_Csys_Const, outPoint)
        edPt(0) = outPoint(0)
        edPt(1) = outPoint(1)
        edPt(2) = outPoint(2)

        ufSess.Curve.CreateArcThru3pts([type], stPt, mdPt, edPt, ArcTag)
        ' The arc takes its display attributes from module state, not from parameters.
        ufSess.Obj.SetColor(ArcTag, ObjColor)
        ufSess.Obj.SetFont(ArcTag, ObjFont)
        ufSess.Obj.SetLayer(ArcTag, ObjLayer)
    End Sub
    ''' <summary>
    ''' Takes the points exactly as given, with no mapping, always uses flag 1 and sets no display
    ''' attributes. Callers must pass coordinates already in the system the arc needs.
    ''' </summary>
    Public Sub CreateArc3_ug_CurveOnly(ByVal stPt() As Double, ByVal mdPt() As Double, ByVal edPt() As Double, ByRef ArcTag As Tag)
        Dim [type] As Integer
        [type] = 1

        ufSess.Curve.CreateArcThru3pts([type], stPt, mdPt, edPt, ArcTag)
    End Sub
    ''' <summary>
    ''' ThisBound is the last index, so ThisBound+1 points are read from SplinePtSlopeUgCurve, which
    ''' the caller must fill first. Each point is passed through ComputeCylinderPoint with
    ''' ThisCharCenPt and ThisRad before the WCS-to-ACS map.
    ''' </summary>
    Public Sub CreateSpline_ug_Curve(ByVal ThisBound As Integer, ByRef SplineTag As Tag, ByVal ThisCharCenPt() As Double, ByVal ThisRad As Double)
        Dim I As Integer
        If ThisBound > TheSplinePointNumBound Then
            ' ReDim Preserve keeps existing entries, but new entries have no point or slope
            ' arrays. Those arrays are allocated before indexing, and the slope arrays only when
            ' UseSplineSlop is set.
            ReDim Preserve Spline_pt_Slope(ThisBound)
            For I = TheSplinePointNumBound + 1 To ThisBound
                ReDim Spline_pt_Slope(I).point(2)
                If UseSplineSlop Then
                    ReDim Spline_pt_Slope(I).slope(2)
                End If
            Next I
        End If

        For I = 0 To ThisBound
            Spline_pt_Slope(I).point(0) = SplinePtSlopeUgCurve(I).pt(0)
            Spline_pt_Slope(I).point(1) = SplinePtSlopeUgCurve(I).pt(1)
            Spline_pt_Slope(I).point(2) = SplinePtSlopeUgCurve(I).pt(2)

            ' The order matters: the cylinder step works in work coordinates, and only its result
            ' is mapped to absolute.
            ComputeCylinderPoint(Spline_pt_Slope(I).point, ThisCharCenPt, ThisRad)
            MapWCS_to_ACS(Spline_pt_Slope(I).point)

            If UseSplineSlop Then
                ' Slope type 1 marks a supplied slope. Without UseSplineSlop the entry is flagged
                ' UF_CURVE_SLOPE_NONE and its slope array is never touched.
                Spline_pt_Slope(I).slope_type = 1
                Spline_pt_Slope(I).slope(0) = SplinePtSlopeUgCurve(I).slope(0)
                Spline_pt_Slope(I).slope(1) = SplinePtSlopeUgCurve(I).slope(1)
                Spline_pt_Slope(I).slope(2) = SplinePtSlopeUgCurve(I).slope(2)

                ' The slope is derived from the original input point, not the cylinder-adjusted
                ' one. It is then mapped as a vector, so only its direction changes frame.
                ComputeCylinderVect(SplinePtSlopeUgCurve(I).pt, Spline_pt_Slope(I).slope, ThisCharCenPt, ThisRad)
                MapVectWCS_to_ACS(Spline_pt_Slope(I).slope)
            Else
                Spline_pt_Slope(I).slope_type = UF_CURVE_SLOPE_NONE
            End If
            Spline_pt_Slope(I).crvatr_type = UF_CURVE_CRVATR_NONE

        Next I

        '! Create the spline
        ufSess.Curve.CreateSplineThruPts(TheSpline_Degree, 0, ThisBound + 1, Spline_pt_Slope, TheSplineParm, 1, SplineTag)
        ' The spline above uses TheSpline_Degree, periodicity 0 and parameters TheSplineParm;
        ' module attributes are then applied to it.
        ufSess.Obj.SetColor(SplineTag, ObjColor)
        ufSess.Obj.SetFont(SplineTag, ObjFont)
        ufSess.Obj.SetLayer(SplineTag, ObjLayer)
    End Sub
    ''' <summary>
    ''' Same as the cylinder overload but without the cylinder step: points and optional slopes are
    ''' only copied and mapped from WCS to ACS.
    ''' </summary>
    Public Sub CreateSpline_ug_Curve(ByVal ThisBound As Integer, ByRef SplineTag As Tag)
        Dim I As Integer
        If ThisBound > TheSplinePointNumBound Then
            ReDim Preserve Spline_pt_Slope(ThisBound)
            For I = TheSplinePointNumBound + 1 To ThisBound
                ReDim Spline_pt_Slope(I).point(2)
                If UseSplineSlop Then
                    ReDim Spline_pt_Slope(I).slope(2)
                End If
            Next I
        End If

        For I = 0 To ThisBound
            Spline_pt_Slope(I).point(0) = SplinePtSlopeUgCurve(I).pt(0)
            Spline_pt_Slope(I).point(1) = SplinePtSlopeUgCurve(I).pt(1)
            Spline_pt_Slope(I).point(2) = SplinePtSlopeUgCurve(I).pt(2)

            MapWCS_to_ACS(Spline_pt_Slope(I).point)

            If UseSplineSlop Then
                Spline_pt_Slope(I).slope_type = 1
                Spline_pt_Slope(I).slope(0) = SplinePtSlopeUgCurve(I).slope(0)
                Spline_pt_Slope(I).slope(1) = SplinePtSlopeUgCurve(I).slope(1)
                Spline_pt_Slope(I).slope(2) = SplinePtSlopeUgCurve(I).slope(2)

                MapVectWCS_to_ACS(Spline_pt_Slope(I).slope)
            Else
                Spline_pt_Slope(I).slope_type = UF_CURVE_SLOPE_NONE
            End If
            Spline_pt_Slope(I).crvatr_type = UF_CURVE_CRVATR_NONE

        Next I

        '! Create the spline
        ufSess.Curve.CreateSplineThruPts(TheSpline_Degree, 0, ThisBound + 1, Spline_pt_Slope, TheSplineParm, 1, SplineTag)
        ufSess.Obj.SetColor(SplineTag, ObjColor)
        ufSess.Obj.SetFont(SplineTag, ObjFont)
        ufSess.Obj.SetLayer(SplineTag, ObjLayer)
    End Sub
    ''' <summary>
    ''' Builds a degree-1 spline through ThisBound+1 points taken as given, with no coordinate
    ''' mapping and no slopes. For that reason only point arrays are allocated for new buffer
    ''' entries.
    ''' </summary>
    Public Sub CreateEnveLopeSpline(ByVal ThisBound As Integer, ByRef SplineTag As Tag)
        Dim I, Index As Integer
        If ThisBound > TheSplinePointNumBound Then
            ReDim Preserve Spline_pt_Slope(ThisBound)
            For I = TheSplinePointNumBound + 1 To ThisBound
                ReDim Spline_pt_Slope(I).point(2)
            Next I
        End If

        For I = 0 To ThisBound
            Spline_pt_Slope(I).slope_type = UF_CURVE_SLOPE_NONE
            Spline_pt_Slope(I).crvatr_type = UF_CURVE_CRVATR_NONE
            Spline_pt_Slope(I).point(0) = SplinePtSlopeUgCurve(I).pt(0)
            Spline_pt_Slope(I).point(1) = SplinePtSlopeUgCurve(I).pt(1)
            Spline_pt_Slope(I).point(2) = SplinePtSlopeUgCurve(I).pt(2)
        Next I
        ' Passed as the periodicity argument; 0 gives an open spline.
        Index = 0
        '! Create the spline
        ufSess.Curve.CreateSplineThruPts(1, Index, ThisBound + 1, Spline_pt_Slope, TheSplineParm, 1, SplineTag)
        ufSess.Obj.SetColor(SplineTag, ObjColor)
        ufSess.Obj.SetFont(SplineTag, ObjFont)
        ufSess.Obj.SetLayer(SplineTag, ObjLayer)
    End Sub
    ''' <summary>
    ''' Null tags are ignored. The color comes from the caller, while font and layer come from
    ''' module state.
    ''' </summary>
    Public Sub SetCurveLayerFontColorAttrib(ByRef CurveTag As Tag, ByVal ThisColor As Integer)
        If CurveTag <> NXOpen.Tag.Null Then
            ufSess.Obj.SetColor(CurveTag, ThisColor)
            ufSess.Obj.SetFont(CurveTag, ObjFont)
            ufSess.Obj.SetLayer(CurveTag, ObjLayer)
        End If
    End Sub
    ''' <summary>
    ''' Does nothing unless DrawTextReallyNow is set. Font and color come from the caller and the
    ''' layer from ObjLayer.
    ''' </summary>
    Public Sub SetTextCurveLayerFontColorAttrib(ByRef CurveTag As Tag, ByVal ThisColor As Integer, ByVal ThisFont As Integer)
        If DrawTextReallyNow Then
            If CurveTag <> NXOpen.Tag.Null Then
                ufSess.Obj.SetColor(CurveTag, ThisColor)
                ufSess.Obj.SetFont(CurveTag, ThisFont)
                ufSess.Obj.SetLayer(CurveTag, ObjLayer)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Changes only the color, to ObjColor; null tags are ignored.
    ''' </summary>
    Public Sub SetColorOnly(ByVal CurveTag As Tag)
        If CurveTag <> NXOpen.Tag.Null Then
            ufSess.Obj.SetColor(CurveTag, ObjColor)
        End If
    End Sub
    ''' <summary>
    ''' Records a drawn curve and names it or attaches attributes, depending on DefaultModel.
    ''' Nothing happens unless DrawTextReallyNow is set and the tag is non-null.
    ''' </summary>
    Public Sub SetCurveAttribute(ByVal CurveTag As Tag, ByVal OutPutType As Integer, ByVal ProgName As String)
        If DrawTextReallyNow Then
            If CurveTag <> NXOpen.Tag.Null Then
                ' Output type 0 marks a curve "LN". Type 1 marks it "LB" and advances
                ' OutTextLineIndex. Any other value keeps the previous call's end type and line
                ' index.
                Select Case OutPutType
                    Case 0
                        TheCharCurveEndType = "LN"
                        LastOutIsLB = False
                    Case 1
                        TheCharCurveEndType = "LB"
                        LastOutIsLB = True
                        OutTextLineIndex = OutTextLineIndex + 1
                End Select
                ugCurveNum = ugCurveNum + 1
                ' ugCurve grows to exactly ugCurveNum only once the counter passes CurveBoundary.
                If ugCurveNum > CurveBoundary Then
                    ReDim Preserve ugCurve(ugCurveNum)
                End If
                ugCurve(ugCurveNum) = CurveTag
                If ugCurveNum = 0 Then
                    TheFirstCurveTag = CurveTag
                End If
                ' Naming and attribute errors are swallowed, and the curve stays recorded in
                ' ugCurve either way.
                Try
                    ' In model 2, ObjName only gates naming; the name itself is built from the
                    ' start string, line index, end type and curve number. For example,
                    ' OutTextLineIndex 3, "LB" and ugCurveNum 5 give TheStartTimeStr & "3LB5". The
                    ' first curve gets "____" instead of a number.
                    If DefaultModel = 2 Then
                        If ObjName <> "" Then
                            If ugCurveNum = 0 Then
                                ufSess.Obj.SetName(CurveTag, TheStartTimeStr + OutTextLineIndex.ToString + TheCharCurveEndType + "____")
                            Else
                                ufSess.Obj.SetName(CurveTag, TheStartTimeStr + OutTextLineIndex.ToString + TheCharCurveEndType + ugCurveNum.ToString)
                            End If
                        End If
                        ' When operations are not created manually, the program name is stored as
                        ' OperationName on both the text group and the curve. The update is
                        ' deferred with Update.Option.Later.
                        If NXCAMSetup.CreatOperManul = False Then
                            TheAttribInfo.Title = "OperationName"
                            TheAttribInfo.StringValue = ProgName
                            CType(TheTextGroupObj, NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Later)
                            CType(NXObjectManager.Get(CurveTag), NXObject).SetUserAttribute(TheAttribInfo, Update.Option.Later)

                        End If

                    End If
                    ' Model 4 uses ObjName verbatim as the curve name.
                    If DefaultModel = 4 Then
                        If ObjName <> "" Then
                            ufSess.Obj.SetName(CurveTag, ObjName)
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Groups CurveTag(0..TagIndex) into chains whose ends meet within LinkDistTolearance. Each
    ''' chain is joined with AutoJoinCurves, and any curve with no partner is passed through a zero
    ''' translation. CurveTag is replaced by the results and TagIndex becomes their last index. For
    ''' example, with A (0,0)-(1,0), B (1,0)-(2,0) and C (5,5)-(6,5): B joins A's end, then A is
    ''' added, [B,A] is joined and C goes out alone, so TagIndex becomes 1.
    ''' </summary>
    Public Sub TheJoinCurveSub(ByRef CurveTag() As Tag, ByRef TagIndex As Integer, ByVal LinkAngleTolearnce As Double, ByVal LinkDistTolearance As Double, ByVal JoinTypeNew As Integer)
        Dim TagNum As Integer = TagIndex
        Dim TagNum0 As Integer
        Dim TempNum As Integer = 0
        Dim sVector(2) As Double
        Dim eVector(2) As Double
        Dim CurrentCurPoint(2) As Double
        Dim umin As Double
        Dim vVector(2) As Double
        Dim v1Vector(2) As Double
        Dim v2Vector(2) As Double
        Dim umax As Double
        Dim I, J As Integer
        Dim SelectTag() As Tag
        Dim SelectProc As Integer = -1
        Dim IfFind As Boolean = False
        Dim TransTag() As Tag
        ReDim TransTag(TagIndex)
        ReDim SelectTag(TagIndex)
        ' JoinreturnTag is sized to the full input count so one AutoJoinCurves call can return up
        ' to that many curves.
        Dim JoinreturnTag(TagNum) As Tag
        Dim JoinreturnTagNum As Integer
        Dim DoWhat As Integer = 1
        Dim LayerTransType As Integer = 2
        Dim NewLayer As Integer = 0
        Dim PartTransType As Integer = 2
        Dim MirrorMatrix(11) As Double
        Dim TransToTag As Tag = NXOpen.Tag.Null
        Dim ObjectNum As Integer = 0
        Dim TransVect(2) As Double
        Dim EntityTagArry(0) As Tag
        Dim DistTolTemp As Double
        Dim AngleTrue As Double
        Dim disp_props As NXOpen.UF.UFObj.DispProps
        ' --- get the distance and angle toleance
        ufSess.Modl.AskDistanceTolerance(DistTolTemp)
        ufSess.Modl.AskAngleTolerance(AngleTrue)
        ufSess.Modl.SetDistanceTolerance(LinkDistTolearance)
        ufSess.Modl.SetAngleTolerance(LinkAngleTolearnce)
        ' A zero translation matrix, used to transform curves that have no partner so they still
        ' yield a result tag in EntityTagArry(0).
        TransVect(0) = 0.0
        TransVect(1) = 0.0
        TransVect(2) = 0.0
        ufSess.Trns.CreateTranslationMatrix(TransVect, MirrorMatrix)

        ' sVector and eVector hold the two open ends of the chain being grown, seeded from
        ' CurveTag(0) at normalized parameters 0 and 1.
        ufSess.Modl.AskCurveProps(CurveTag(0), 0.0, sVector, vVector, v1Vector, v2Vector, umin, umax)
        ufSess.Modl.AskCurveProps(CurveTag(0), 1.0, eVector, vVector, v1Vector, v2Vector, umin, umax)
        ufSess.Obj.AskDisplayProperties(CurveTag(0), disp_props)
        Try
            SelectProc = -1
            ' Every pass removes exactly one live entry, either a matched curve or the finished
            ' seed, so TagNum falls by one each time and the loop ends.
            While TagNum >= 1       '数组中的线的数量大于1（还有可以连接的线）
                IfFind = False '是否找到可以连接在一起的线
                TagNum0 = TagNum
                ' Index 0 is the chain seed, so the scan starts at 1. The first curve touching
                ' either chain end is taken, which is why each branch exits the For.
                For I = 1 To TagNum0  '选择要连接到第一个线的所有的数组中的线（从1开始，不是从0开始）
                    ' --- GET THE PROPS FROM THE NEXT CURVE
                    IfFind = False
                    ufSess.Modl.AskCurveProps(CurveTag(I), 0.0, CurrentCurPoint, vVector, v1Vector, v2Vector, umin, umax)
                    If DistOfTwoPt(CurrentCurPoint, sVector) <= LinkDistTolearance Then
                        SelectProc = SelectProc + 1
                        SelectTag(SelectProc) = CurveTag(I)
                        ' The curve's start touched the chain start, so the new chain start
                        ' becomes the curve's far end. The three following branches mirror this
                        ' for the other end pairings.
                        ufSess.Modl.AskCurveProps(CurveTag(I), 1.0, sVector, vVector, v1Vector, v2Vector, umin, umax)
                        IfFind = True
                        ' The matched curve is removed by copying the last live entry over it, so
                        ' the order of CurveTag is not kept.
                        CurveTag(I) = CurveTag(TagNum)
                        TagNum = TagNum - 1
                        Exit For
                    ElseIf DistOfTwoPt(CurrentCurPoint, eVector) <= LinkDistTolearance Then
                        SelectProc = SelectProc + 1
                        SelectTag(SelectProc) = CurveTag(I)
                        ufSess.Modl.AskCurveProps(CurveTag(I), 1.0, eVector, vVector, v1Vector, v2Vector, umin, umax)
                        IfFind = True
                        CurveTag(I) = CurveTag(TagNum)
                        TagNum = TagNum - 1
                        Exit For
                    End If
                    ufSess.Modl.AskCurveProps(CurveTag(I), 1.0, CurrentCurPoint, vVector, v1Vector, v2Vector, umin, umax)
                    If DistOfTwoPt(CurrentCurPoint, sVector) <= LinkDistTolearance Then
                        SelectProc = SelectProc + 1
                        SelectTag(SelectProc) = CurveTag(I)
                        ufSess.Modl.AskCurveProps(CurveTag(I), 0.0, sVector, vVector, v1Vector, v2Vector, umin, umax)
                        IfFind = True
                        CurveTag(I) = CurveTag(TagNum)
                        TagNum = TagNum - 1
                        Exit For
                    ElseIf DistOfTwoPt(CurrentCurPoint, eVector) <= LinkDistTolearance Then
                        SelectProc = SelectProc + 1
                        SelectTag(SelectProc) = CurveTag(I)
                        ufSess.Modl.AskCurveProps(CurveTag(I), 0.0, eVector, vVector, v1Vector, v2Vector, umin, umax)
                        IfFind = True
                        CurveTag(I) = CurveTag(TagNum)
                        TagNum = TagNum - 1
                        Exit For
                    End If
                Next I

                ' No curve touches either end, so the current chain is finished.
                If Not IfFind Then '没有找到要连接到第一条线的线，把第一条线加入到要连接的数组中（判断找到的线的数量=0认为已经找到要连接的直线或曲线）
                    If SelectProc >= 0 Then     '如果是第一条线接上其他的线，可能已经找到第二条线
                        SelectProc = SelectProc + 1
                        SelectTag(SelectProc) = CurveTag(0)
                        CurveTag(0) = CurveTag(TagNum)
                        TagNum = TagNum - 1
                        ReDim Preserve SelectTag(SelectProc)
                        ' Display properties are taken from the seed, which SelectTag(SelectProc)
                        ' now holds. The joined result inherits its font and layer, and also its
                        ' color when Text3DColorUseParent is set.
                        ufSess.Obj.AskDisplayProperties(SelectTag(SelectProc), disp_props)
                        Try
                            '用存放连接线的数组中的线进行连接
                            ufSess.Curve.AutoJoinCurves(SelectTag, SelectProc + 1, JoinTypeNew, JoinreturnTag, JoinreturnTagNum)
                        Catch ex As Exception
                            ' On a join failure no results are kept. The midpoint of each selected
                            ' curve goes into JoinedErrorPt from slot JoinedErrorNum+1, all tagged
                            ' with this failure's number. For example, JoinedErrorNum 4 with three
                            ' curves fills slots 5 to 7 and leaves JoinedErrorNum at 7.
                            JoinreturnTagNum = 0
                            JoinedCurveErrorOccur = True
                            JoinedCurveErrorOccurNum = JoinedCurveErrorOccurNum + 1
                            Dim errorPointPt(2) As Double
                            For K = 0 To SelectProc
                                AskCurvePt(SelectTag(K), 0.5, errorPointPt)
                                JoinedErrorPt((JoinedErrorNum + K) + 1).xThis = errorPointPt(0)
                                JoinedErrorPt((JoinedErrorNum + K) + 1).yThis = errorPointPt(1)
                                JoinedErrorPt((JoinedErrorNum + K) + 1).zThis = errorPointPt(2)
                                JoinedErrorPt((JoinedErrorNum + K) + 1).Index = JoinedCurveErrorOccurNum
                            Next K
                            JoinedErrorNum = JoinedErrorNum + SelectProc + 1
                        End Try
                        ' The selection is reset for the next chain, whose seed is the entry just
                        ' moved into index 0.
                        ReDim SelectTag(TagNum)
                        SelectProc = -1
                        ufSess.Modl.AskCurveProps(CurveTag(0), 0.0, sVector, vVector, v1Vector, v2Vector, umin, umax)
                        ufSess.Modl.AskCurveProps(CurveTag(0), 1.0, eVector, vVector, v1Vector, v2Vector, umin, umax)
                        ' Results are appended to TransTag at TempNum. Zero tags are still stored
                        ' but get no attributes.
                        For J = 0 To JoinreturnTagNum - 1
                            TransTag(TempNum + J) = JoinreturnTag(J)
                            ' --- get the props for the new curve
                            If JoinreturnTag(J) <> 0 Then
                                If Text3DColorUseParent Then
                                    ufSess.Obj.SetColor(JoinreturnTag(J), disp_props.color)
                                Else
                                    ufSess.Obj.SetColor(JoinreturnTag(J), The3DFaceTextColor)
                                End If

                                ufSess.Obj.SetFont(JoinreturnTag(J), disp_props.font)
                                ufSess.Obj.SetLayer(JoinreturnTag(J), disp_props.layer)
                            End If
                        Next J
                        TempNum = TempNum + JoinreturnTagNum
                    Else   '已经是最后一条要连接的线（只在数组中剩下最后一条线或一条曲线，如果还有可以连接到的线在一条线上，就会在50行以上处理了。）
                        ' The seed touched nothing and nothing was selected, so it is output alone
                        ' through the zero transform.
                        SelectProc = 0
                        SelectTag(0) = CurveTag(0)
                        ReDim Preserve SelectTag(0)
                        Try
                            '基于要连接的线创建平移线，目的是改变NXopen context(要分开，不要改变就是跟传入的npts middle相同)
                            ufSess.Trns.TransformObjects(MirrorMatrix, SelectTag, DoWhat, LayerTransType, NewLayer, PartTransType, EntityTagArry, TransToTag, ObjectNum)
                        Catch ex As Exception

                        End Try
                        ReDim JoinreturnTag(0)
                        JoinreturnTagNum = 1
                        JoinreturnTag(0) = EntityTagArry(0)
                        ' Display properties are read before CurveTag(0) is overwritten by the
                        ' next seed.
                        ufSess.Obj.AskDisplayProperties(CurveTag(0), disp_props)
                        CurveTag(0) = CurveTag(TagNum)
                        TagNum = TagNum - 1
                        ReDim SelectTag(TagNum)
                        SelectProc = -1
                        For J = 0 To JoinreturnTagNum - 1
                            TransTag(TempNum + J) = JoinreturnTag(J)
                            ' --- get the props for the last curve
                            If Text3DColorUseParent Then
                                ufSess.Obj.SetColor(JoinreturnTag(J), disp_props.color)
                            Else
                                ufSess.Obj.SetColor(JoinreturnTag(J), The3DFaceTextColor)
                            End If
                            ufSess.Obj.SetFont(JoinreturnTag(J), disp_props.font)
                            ufSess.Obj.SetLayer(JoinreturnTag(J), disp_props.layer)
                        Next J
                        TempNum = TempNum + JoinreturnTagNum
                        ' The single-element JoinreturnTag from this branch is widened back to
                        ' full size before a later AutoJoinCurves call writes into it.
                        ReDim JoinreturnTag(TagIndex)
                        ufSess.Modl.AskCurveProps(CurveTag(0), 0.0, sVector, vVector, v1Vector, v2Vector, umin, umax)
                        ufSess.Modl.AskCurveProps(CurveTag(0), 1.0, eVector, vVector, v1Vector, v2Vector, umin, umax)
                    End If
                End If
            End While
            ' After the loop, CurveTag(0) is the last seed. It is either appended to a pending
            ' selection and joined, or output alone, using the same steps as inside the loop.
            ufSess.Obj.AskDisplayProperties(CurveTag(0), disp_props)
            '重新处理存放连接线的数组中的线
            If SelectProc >= 0 Then     '不是第一条线，就是曲线了，可能已经找到一条或几条要连接的曲线了
                SelectProc = SelectProc + 1
                SelectTag(SelectProc) = CurveTag(0)
                ReDim Preserve SelectTag(SelectProc)
                Try
                    '用存放连接线的数组中的线进行连接
                    ufSess.Curve.AutoJoinCurves(SelectTag, SelectProc + 1, JoinTypeNew, JoinreturnTag, JoinreturnTagNum)
                Catch ex As Exception
                    JoinreturnTagNum = 0
                    JoinedCurveErrorOccur = True
                    JoinedCurveErrorOccurNum = JoinedCurveErrorOccurNum + 1
                    Dim errorPointPt(2) As Double
                    For K = 0 To SelectProc
                        AskCurvePt(SelectTag(K), 0.5, errorPointPt)
                        JoinedErrorPt((JoinedErrorNum + K) + 1).xThis = errorPointPt(0)
                        JoinedErrorPt((JoinedErrorNum + K) + 1).yThis = errorPointPt(1)
                        JoinedErrorPt((JoinedErrorNum + K) + 1).zThis = errorPointPt(2)
                        JoinedErrorPt((JoinedErrorNum + K) + 1).Index = JoinedCurveErrorOccurNum
                    Next K
                    JoinedErrorNum = JoinedErrorNum + SelectProc + 1
                End Try
                SelectProc = -1
                For J = 0 To JoinreturnTagNum - 1
                    TransTag(TempNum + J) = JoinreturnTag(J)
                    ' --- get the props for the last curve
                    If JoinreturnTag(J) <> 0 Then
                        If Text3DColorUseParent Then
                            ufSess.Obj.SetColor(JoinreturnTag(J), disp_props.color)
                        Else
                            ufSess.Obj.SetColor(JoinreturnTag(J), The3DFaceTextColor)
                        End If

                        ufSess.Obj.SetFont(JoinreturnTag(J), disp_props.font)
                        ufSess.Obj.SetLayer(JoinreturnTag(J), disp_props.layer)
                    End If
                Next J

                TempNum = TempNum + JoinreturnTagNum
            Else       '不是第一条线，就是曲线了，没有找到要连接的曲线了，把其加入到连接完成的数组中。
                SelectProc = 0
                SelectTag(0) = CurveTag(0)
                ReDim Preserve SelectTag(0)
                Try
                    '基于要连接的线创建平移线，目的是改变NXopen context(要分开，不要改变就是跟传入的npts middle相同)
                    ufSess.Trns.TransformObjects(MirrorMatrix, SelectTag, DoWhat, LayerTransType, NewLayer, PartTransType, EntityTagArry, TransToTag, ObjectNum)
                Catch ex As Exception

                End Try
                ReDim JoinreturnTag(0)
                JoinreturnTagNum = 1
                JoinreturnTag(0) = EntityTagArry(0)
                SelectProc = -1
                For J = 0 To JoinreturnTagNum - 1
                    TransTag(TempNum + J) = JoinreturnTag(J)
                    ' --- get the props for the last curve
                    If Text3DColorUseParent Then
                        ufSess.Obj.SetColor(JoinreturnTag(J), disp_props.color)
                    Else
                        ufSess.Obj.SetColor(JoinreturnTag(J), The3DFaceTextColor)
                    End If

                    ufSess.Obj.SetFont(JoinreturnTag(J), disp_props.font)
                    ufSess.Obj.SetLayer(JoinreturnTag(J), disp_props.layer)
                Next J

                TempNum = TempNum + JoinreturnTagNum
            End If
            ' TempNum counted the result tags, so subtracting one gives the last index. That value
            ' is returned in TagIndex, and CurveTag is trimmed to it.
            TempNum = TempNum - 1
            TagIndex = TempNum
            For I = 0 To TempNum
                CurveTag(I) = TransTag(I)
            Next I
            ReDim Preserve CurveTag(TempNum)
        Catch ex As Exception

        Finally
            '恢复距离和角度公差
            ufSess.Modl.SetDistanceTolerance(DistTolTemp)
            ufSess.Modl.SetAngleTolerance(AngleTrue)
        End Try
    End Sub
    ''' <summary>
    ''' Draws three sides of a rectangle in front of Pt along vect: two parallel sides SideLen apart
    ''' and a far side joining them. The side through Pt stays open. Pt and vect are taken in ACS
    ''' and changed in the caller's arrays.
    ''' </summary>
    Private Sub CreatRecBoundary(ByVal Pt() As Double, ByVal vect() As Double, ByVal SideLen As Double, ByRef LineTag() As Tag)
        Dim RecPtVect(2), RecPt1(2), RecPt2(2), RecPt3(2), RecPt4(2) As Double
        Dim LineData As UF.UFCurve.Line
        Dim OrigPt(2) As Double

        ' LineTag must hold at least three elements. Each tag is zeroed first, so a line that is
        ' not created stays 0.
        LineTag(0) = 0
        LineTag(1) = 0
        LineTag(2) = 0
        ' vect is mapped as a direction by mapping Pt and Pt+vect and taking their difference.
        OrigPt(0) = Pt(0) + vect(0)
        OrigPt(1) = Pt(1) + vect(1)
        OrigPt(2) = Pt(2) + vect(2)
        MapACS_to_WCS(Pt)
        MapACS_to_WCS(OrigPt)
        vect(0) = OrigPt(0) - Pt(0)
        vect(1) = OrigPt(1) - Pt(1)
        vect(2) = OrigPt(2) - Pt(2)
        RecPtVect(0) = vect(0)
        RecPtVect(1) = vect(1)
        RecPtVect(2) = vect(2)
        UnitVect(RecPtVect)
        ' RecPtVect is turned through π/2 by Rot_z to give the side direction; vect is normalized
        ' separately as the depth direction.
        Rot_z(RecPtVect, Math.PI / 2)
        UnitVect(vect)
        ' The side lines run 0.5*SideLen deep. For example, Pt (0,0,0), depth direction (1,0,0),
        ' side direction (0,1,0) and SideLen 10 give corners (0,5,0), (0,-5,0), (5,5,0) and
        ' (5,-5,0).
        RecPt1(0) = 0.5 * SideLen * RecPtVect(0) + Pt(0)
        RecPt1(1) = 0.5 * SideLen * RecPtVect(1) + Pt(1)
        RecPt1(2) = 0.5 * SideLen * RecPtVect(2) + Pt(2)
        RecPt2(0) = -0.5 * SideLen * RecPtVect(0) + Pt(0)
        RecPt2(1) = -0.5 * SideLen * RecPtVect(1) + Pt(1)
        RecPt2(2) = -0.5 * SideLen * RecPtVect(2) + Pt(2)
        RecPt3(0) = 0.5 * SideLen * vect(0) + RecPt1(0)
        RecPt3(1) = 0.5 * SideLen * vect(1) + RecPt1(1)
        RecPt3(2) = 0.5 * SideLen * vect(2) + RecPt1(2)
        RecPt4(0) = 0.5 * SideLen * vect(0) + RecPt2(0)
        RecPt4(1) = 0.5 * SideLen * vect(1) + RecPt2(1)
        RecPt4(2) = 0.5 * SideLen * vect(2) + RecPt2(2)

        ' The corners are computed in WCS and mapped back to ACS before the lines are created.
        MapWCS_to_ACS(RecPt1)
        MapWCS_to_ACS(RecPt2)
        MapWCS_to_ACS(RecPt3)
        MapWCS_to_ACS(RecPt4)

        LineData = New UF.UFCurve.Line
        LineData.end_point = New Double(2) {}
        LineData.start_point = New Double(2) {}
        LineData.start_point(0) = RecPt1(0)
        LineData.start_point(1) = RecPt1(1)
        LineData.start_point(2) = RecPt1(2)
        LineData.end_point(0) = RecPt3(0)
        LineData.end_point(1) = RecPt3(1)
        LineData.end_point(2) = RecPt3(2)
        ufSess.Curve.CreateLine(LineData, LineTag(0))
        ' Except in model 2, each line is recorded and named through SetCurveAttribute as an "LN"
        ' curve, which also depends on DrawTextReallyNow.
        If DefaultModel <> 2 Then
            SetCurveAttribute(LineTag(0), 0, OperProgramName)
        End If
        LineData.start_point(0) = RecPt2(0)
        LineData.start_point(1) = RecPt2(1)
        LineData.start_point(2) = RecPt2(2)
        LineData.end_point(0) = RecPt4(0)
        LineData.end_point(1) = RecPt4(1)
        LineData.end_point(2) = RecPt4(2)
        ufSess.Curve.CreateLine(LineData, LineTag(1))
        If DefaultModel <> 2 Then
            SetCurveAttribute(LineTag(1), 0, OperProgramName)
        End If
        LineData.start_point(0) = RecPt3(0)
        LineData.start_point(1) = RecPt3(1)
        LineData.start_point(2) = RecPt3(2)
        LineData.end_point(0) = RecPt4(0)
        LineData.end_point(1) = RecPt4(1)
        LineData.end_point(2) = RecPt4(2)
        ufSess.Curve.CreateLine(LineData, LineTag(2))
        If DefaultModel <> 2 Then
            SetCurveAttribute(LineTag(2), 0, OperProgramName)
        End If

    End Sub
End Module
