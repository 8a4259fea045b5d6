' Rescales curves, points, splines and single radii about a centre. Each point's radial gap from a
' base or face radius is walked along one of two reference curves, and the point is then placed on
' the same ray at the radius that walk reaches. CreateTwoBaseRefCurve or CreateTwoBaseRefCurveAuto
' builds those curves and sets the shared tags, lengths and start points that the mapping routines
' read. The mapping routines are CreateTransScaleCurve, CreateTransScale_B_Spline,
' CreateTransScaleCurveAuto, GetTransScaleCharCenPt and CreateTransScaleOneRadAuto. They write
' results through CreateOrEditPoint, CreateOrEditSpline or new splines filled from the shared
' point buffers. Option Compare Text makes the module's = and <> string tests ignore case.
Option Compare Text
Imports NXOpen
Imports NXOpen.UF
Imports System.Threading
Imports System.Math

Module Module_TransScaleCurve
    Public ScaleTimesBeenLeft As Integer

    ''' <summary>
    ''' Tags of the reference curves: the outside one is walked for points at or beyond the base
    ''' radius, the inside one for points below it. Both builders edit these curves in place while
    ''' they are alive, so the tags stay stable across rebuilds.
    ''' </summary>
    Public InSideRefCurveTag, OutSideRefCurveTag As Tag
    ''' <summary>
    ''' Arc lengths of the two reference curves, used as the walk limit by every mapping routine.
    ''' Both are reset to zero at the start of each rebuild, so a side that gets no curve keeps zero
    ''' and any positive walk on that side ends the mapping.
    ''' </summary>
    Public InSideRefCurveLen, OutSideRefCurveLen As Double
    Public TheParentCurveIndex As Integer
    ''' <summary>
    ''' When True, the B-spline and point/curve mapping routines walk TheJoinedParentCurveTag from
    ''' TheParentRefPt through GetPointAlongCurve instead of the separate outside and inside curves.
    ''' </summary>
    Public TheParentCurveUseID As Boolean
    ''' <summary>
    ''' Direction value for walks along the joined parent curve for outside points; inside points
    ''' use its negation, so one curve serves both sides of the reference point.
    ''' </summary>
    Public TheParentAlongCurveDirection As Integer
    Public WrapAutoBaseRadType As Integer
    Public WrapAutoBaseRadValue As Double
    Public WrapAutoTextOption As Integer

    Public WrapAutoProjZValue As Double
    Public ExportGroupIndex, ExportGroupTotalNum As Integer

    ''  进度条参数
    Public ProgressBaseIndex As Integer
    Public ProgressBaseNumber As Integer
    Public ProgressWrapTotalNum As Integer
    Public ProgressWrapTotalIndex As Integer
    Public ProgressWrapMessage As String

    '贴合异步
    Public ProgressWrapAutoExit As Boolean = True
    Public ShowWrapProcessThread As Threading.Thread
    '插接近轴异步
    Public ShowInsertToolAxisProcessThread As Threading.Thread
    Public ThreadShowHasBeenStartID As Boolean = False
    Public ShowProcessThread As Threading.Thread

    Public ShowWholeMotherLineIndexProcessThread As Threading.Thread

    '都是引用因此 不需要手动限制上下限
    Public TheParentCurveTag() As Tag

    '半径软件生成的样条曲线状态
    '生成 B 样条 是对这个线定义的。
    Public TheState_For_B_Spline() As UFCurve.State

    ''' <summary>
    ''' Count and state array passed to CreateSpline when CreateTransScale_B_Spline rebuilds a
    ''' spline from its modified poles.
    ''' </summary>
    Public TheNumStatu_For_B_Spline As Integer


    Public TheJoinedParentCurveTag As Tag
    ''' <summary>
    ''' TheParentRefPt is where walks along the joined parent curve begin; the other two arrays hold
    ''' the start points of the outside and inside reference curves, filled when those curves are
    ''' built.
    ''' </summary>
    Public TheParentRefPt(2) As Double, TheOutStartPtOnRefCurv(2) As Double, TheInStartPtOnRefCurv(2) As Double
    ''' <summary>
    ''' Multiplier applied to each point's radial gap before it is walked; at 1.0 the walked length
    ''' equals the gap, at 2.0 a gap of 10 is walked as 20.
    ''' </summary>
    Public WrapScaleFac As Double = 1.0#
    Public TheDrillToolTipAngle As Double = 118.0#

    ''' <summary>
    ''' Highest index the shared point buffers are initialised to, giving 5001 entries (0 to 5000).
    ''' The buffers grow with ReDim Preserve when a sampled curve needs more, but this value is not
    ''' raised, so a grown buffer keeps its larger size for later calls.
    ''' </summary>
    Public TheWrapPtIndexBoundary As Integer = 5000
    ''' <summary>
    ''' Through-point buffer for mapped splines; callers fill entries 0 to point count minus one and
    ''' pass that count alongside the array.
    ''' </summary>
    Public TheWrapPtSlope(TheWrapPtIndexBoundary) As NXOpen.UF.UFCurve.PtSlopeCrvatr
    ''' <summary>
    ''' Second buffer, filled only for option 2 of CreateTransScaleCurveAuto; it mirrors the X and Y
    ''' of TheWrapPtSlope with Z fixed to the flat height.
    ''' </summary>
    Public TheWrapBakPtSlope(TheWrapPtIndexBoundary) As NXOpen.UF.UFCurve.PtSlopeCrvatr

    ''' <summary>
    ''' Writes into GetPoint the foot of the perpendicular from FromPoint to the line through
    ''' PointOnLine along LineVect. T is the dot product of (FromPoint - PointOnLine) with the
    ''' direction, divided by the direction's squared length, so the result holds for any nonzero
    ''' length. Example: a line through (0,0,0) along (1,0,0) and FromPoint (3,4,5) give T = 3 and a
    ''' foot of (3,0,0). LineVect is passed ByVal, but an array is a reference, so whatever UnitVect
    ''' does to it reaches the caller's array.
    ''' </summary>
    Public Sub GetFootPointToLine(ByVal PointOnLine() As Double, ByVal LineVect() As Double, ByVal FromPoint() As Double, ByRef GetPoint() As Double)
        Call UnitVect(LineVect)
        ' A zero direction makes numerator and denominator zero; Double division then gives NaN
        ' coordinates rather than raising.
        Dim TheT As Double = (LineVect(0) * FromPoint(0) + LineVect(1) * FromPoint(1) + LineVect(2) * FromPoint(2) - LineVect(0) * PointOnLine(0) - LineVect(1) * PointOnLine(1) - LineVect(2) * PointOnLine(2)) / (LineVect(0) * LineVect(0) + LineVect(1) * LineVect(1) + LineVect(2) * LineVect(2))
        GetPoint(0) = PointOnLine(0) + LineVect(0) * TheT
        GetPoint(1) = PointOnLine(1) + LineVect(1) * TheT
        GetPoint(2) = PointOnLine(2) + LineVect(2) * TheT
    End Sub

    ''' <summary>
    ''' Projects FromPt orthogonally onto the plane through PlanPt with normal PlanVect. Each
    ''' coordinate is FromPt - ((FromPt - PlanPt)·N / |N|²)·N expanded over the common denominator
    ''' TheLen2, so the normal need not be unit length. Example: PlanPt (0,0,0), normal (0,0,2) and
    ''' FromPt (3,4,5) give TheLen2 = 4 and a foot of (12/4, 16/4, 0) = (3,4,0). A zero normal makes
    ''' TheLen2 zero and every coordinate NaN.
    ''' </summary>
    Public Sub GetFootPointToPlan(ByVal PlanPt() As Double, ByVal PlanVect() As Double, ByVal FromPt() As Double, ByRef DsFootPt() As Double)
        Dim TheLen2 As Double = PlanVect(0) * PlanVect(0) + PlanVect(1) * PlanVect(1) + PlanVect(2) * PlanVect(2)
        DsFootPt(0) = (PlanPt(0) * PlanVect(0) * PlanVect(0) + FromPt(0) * PlanVect(1) * PlanVect(1) + FromPt(0) * PlanVect(2) * PlanVect(2) + PlanPt(2) * PlanVect(0) * PlanVect(2) + PlanPt(1) * PlanVect(0) * PlanVect(1) - FromPt(2) * PlanVect(0) * PlanVect(2) - FromPt(1) * PlanVect(0) * PlanVect(1)) / TheLen2
        DsFootPt(1) = (FromPt(1) * PlanVect(0) * PlanVect(0) + PlanPt(1) * PlanVect(1) * PlanVect(1) + FromPt(1) * PlanVect(2) * PlanVect(2) + PlanPt(2) * PlanVect(1) * PlanVect(2) + PlanPt(0) * PlanVect(0) * PlanVect(1) - FromPt(0) * PlanVect(0) * PlanVect(1) - FromPt(2) * PlanVect(1) * PlanVect(2)) / TheLen2
        DsFootPt(2) = (FromPt(2) * PlanVect(0) * PlanVect(0) + FromPt(2) * PlanVect(1) * PlanVect(1) + PlanPt(2) * PlanVect(2) * PlanVect(2) + PlanPt(0) * PlanVect(0) * PlanVect(2) + PlanPt(1) * PlanVect(1) * PlanVect(2) - FromPt(0) * PlanVect(0) * PlanVect(2) - FromPt(1) * PlanVect(1) * PlanVect(2)) / TheLen2
    End Sub


    ''' <summary>
    ''' Walks ThisRadDist along the joined parent curve from TheParentRefPt. It uses
    ''' TheParentAlongCurveDirection when ThisNowRad is at or outside ThisRad, and the opposite
    ''' direction otherwise. The limit is OutSideRefCurveLen or InSideRefCurveLen for the matching
    ''' side. When the distance reaches or passes that limit, no walk is made and ThisPtOnRefCurve
    ''' keeps whatever it held, whereas the callers' own branches leave the calling routine in that
    ''' case.
    ''' </summary>
    Private Sub GetPointAlongCurve(ByVal ThisNowRad As Double, ByVal ThisRad As Double, ByVal ThisRadDist As Double, ByVal ThisDistTol As Double, ByRef ThisPtOnRefCurve() As Double)
        Dim aResult As Double
        If ThisNowRad >= ThisRad Then
            If ThisRadDist < OutSideRefCurveLen Then
                ufSess.Modl.AskPointAlongCurve2(TheParentRefPt, TheJoinedParentCurveTag, ThisRadDist, TheParentAlongCurveDirection, ThisDistTol, ThisPtOnRefCurve, aResult)
            End If
        Else
            If ThisRadDist < InSideRefCurveLen Then
                ufSess.Modl.AskPointAlongCurve2(TheParentRefPt, TheJoinedParentCurveTag, ThisRadDist, 0 - TheParentAlongCurveDirection, ThisDistTol, ThisPtOnRefCurve, aResult)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds a spline with every pole moved by the radial mapping, keeping the knots, degree and
    ''' weights of ThisCurveTag. If ThisPointOrSplineTag is alive, the new spline is added to
    ''' ThisGroupTag (when that group is alive) and the old object is deleted; the tag then points
    ''' at the new spline. Source and result are linked both ways through string attributes holding
    ''' their handles. WrapAllCurve becomes True only after all of this succeeds; an early exit or
    ''' an exception leaves it False.
    ''' </summary>
    Public Sub CreateTransScale_B_Spline(ByVal ThisCurveTag As Tag, ByVal ThisDistTol As Double, ByVal ThisMinChord As Double, ByVal ThisMinLen As Double, ByVal ThisFaceRad As Double, ByVal ThisIniCurveRad As Double, ByVal ThisIniCenPt() As Double, ByVal ThisCenPt() As Double, ByVal ThisZValue As Double, ByVal Create2DCurve As Boolean, ByVal ThisRotateAngle As Double, ByVal ThisGroupTag As Tag, ByRef ThisPointOrSplineTag As Tag, ByRef WrapAllCurve As Boolean, ByVal ThisType As Integer, ByVal ThisSubType As Integer)
        Dim TheSplinePtNum As Integer
        Dim TheSpline As UFCurve.Spline = Nothing
        Dim ThePt(2) As Double, n1(2) As Double, aPt(2) As Double
        Dim NewSplineTag As Tag = Nothing
        Dim Ptline(2) As Double, tempPt(2) As Double, tempRad As Double
        Dim RadCrvLen As Double, ParmDist As Double
        Dim ZDist As Double = 0.0#
        WrapAllCurve = False
        Try
            ufSess.Curve.AskSplineData(ThisCurveTag, TheSpline)

            ' Poles are visited in order. The first pole whose walk distance exceeds its reference
            ' curve length ends the routine, nothing is created and the edits made so far to the
            ' local spline data are dropped.
            For TheSplinePtNum = 0 To TheSpline.num_poles - 1
                ' For rational splines the fourth pole column is the weight; dividing by it gives
                ' the Cartesian position the mapping works on, and the write-back below multiplies
                ' by the same weight.
                If TheSpline.is_rational = 0 Then
                    ThePt(0) = TheSpline.poles(TheSplinePtNum, 0)
                    ThePt(1) = TheSpline.poles(TheSplinePtNum, 1)
                    ThePt(2) = TheSpline.poles(TheSplinePtNum, 2)
                Else
                    ThePt(0) = TheSpline.poles(TheSplinePtNum, 0) / TheSpline.poles(TheSplinePtNum, 3)
                    ThePt(1) = TheSpline.poles(TheSplinePtNum, 1) / TheSpline.poles(TheSplinePtNum, 3)
                    ThePt(2) = TheSpline.poles(TheSplinePtNum, 2) / TheSpline.poles(TheSplinePtNum, 3)
                End If

                Call MapACS_to_WCS(ThePt)
                ' Height above the initial centre, kept so the mapped point sits the same distance
                ' above its new base height.
                ZDist = ThePt(2) - ThisIniCenPt(2)
                ' Radial distance from the initial centre, shifted by the face radius minus the
                ' initial curve radius. Example: distance 50, face radius 100 and initial curve
                ' radius 60 give tempRad 90.
                tempRad = Dist_2D_OfTwoPt(ThePt, ThisIniCenPt) + (ThisFaceRad - ThisIniCurveRad)
                Ptline(0) = ThePt(0) - ThisIniCenPt(0)
                Ptline(1) = ThePt(1) - ThisIniCenPt(1)
                Ptline(2) = 0
                ' Horizontal unit direction from the initial centre to the point. Both the sample
                ' points and the final point are placed along this ray, so the angular position is
                ' kept until the rotation step.
                Call UnitVect(Ptline)
                ' tempPt lies on the ray at the face radius and ThePt at tempRad, both with Z
                ' zero, so their separation is the radial gap |tempRad - ThisFaceRad|. Example:
                ' tempRad 90 and face radius 100 give 10, which is walked as 10 × WrapScaleFac.
                tempPt(0) = ThisIniCenPt(0) + ThisFaceRad * Ptline(0)
                tempPt(1) = ThisIniCenPt(1) + ThisFaceRad * Ptline(1)
                tempPt(2) = 0
                ThePt(0) = ThisIniCenPt(0) + tempRad * Ptline(0)
                ThePt(1) = ThisIniCenPt(1) + tempRad * Ptline(1)
                ThePt(2) = 0
                RadCrvLen = WrapScaleFac * Dist_2D_OfTwoPt(ThePt, tempPt)

                ' The side of the face radius picks the curve: at or beyond it the outside
                ' reference curve, below it the inside one. A gap longer than that curve ends the
                ' routine without creating anything.
                If TheParentCurveUseID = True Then
                    GetPointAlongCurve(tempRad, ThisFaceRad, RadCrvLen, ThisDistTol, n1)
                Else
                    If tempRad >= ThisFaceRad Then
                        If RadCrvLen > OutSideRefCurveLen Then
                            Exit Sub
                        Else
                            ' Direction 1 walks from the stored start point in the curve's own
                            ' direction, so the distance is measured from that start.
                            ufSess.Modl.AskPointAlongCurve2(TheOutStartPtOnRefCurv, OutSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, ParmDist)
                        End If
                    Else
                        If RadCrvLen > InSideRefCurveLen Then
                            Exit Sub
                        Else
                            ufSess.Modl.AskPointAlongCurve2(TheInStartPtOnRefCurv, InSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, ParmDist)
                        End If
                    End If
                End If
                ' The walked point's distance from the new centre ThisCenPt becomes the new
                ' radius. With the straight lines from CreateTwoBaseRefCurve built about ThisCenPt
                ' with base 100, a walk of 10 on the inside line lands at radius 90.
                MapACS_to_WCS(n1)
                RadCrvLen = Dist_2D_OfTwoPt(ThisCenPt, n1)
                ThePt(0) = ThisCenPt(0) + RadCrvLen * Ptline(0)
                ThePt(1) = ThisCenPt(1) + RadCrvLen * Ptline(1)
                ' In 2D mode the height is ThisZValue plus the kept offset; otherwise it is the
                ' walked point's height plus the offset.
                If Create2DCurve Then
                    ThePt(2) = ThisZValue + ZDist
                Else
                    ThePt(2) = n1(2) + ZDist
                End If

                ' The rotation about ThisCenPt is applied before mapping back to the stored frame.
                Call Rot_z_AboutPt(ThePt, ThisCenPt, ThisRotateAngle)
                Call MapWCS_to_ACS(ThePt)
                If TheSpline.is_rational = 0 Then
                    TheSpline.poles(TheSplinePtNum, 0) = ThePt(0)
                    TheSpline.poles(TheSplinePtNum, 1) = ThePt(1)
                    TheSpline.poles(TheSplinePtNum, 2) = ThePt(2)
                Else
                    TheSpline.is_rational = 1
                    TheSpline.poles(TheSplinePtNum, 0) = ThePt(0) * TheSpline.poles(TheSplinePtNum, 3)
                    TheSpline.poles(TheSplinePtNum, 1) = ThePt(1) * TheSpline.poles(TheSplinePtNum, 3)
                    TheSpline.poles(TheSplinePtNum, 2) = ThePt(2) * TheSpline.poles(TheSplinePtNum, 3)
                End If
            Next TheSplinePtNum
            Dim TheObjStatus As Integer
            ' A live ThisPointOrSplineTag means an earlier result exists. The new spline is
            ' created first and the old object is deleted only afterward, so a failed creation (UF
            ' calls raise an exception) leaves the old object in place.
            TheObjStatus = ufSess.Obj.AskStatus(ThisPointOrSplineTag)
            If TheObjStatus = UFConstants.UF_OBJ_ALIVE Then
                ufSess.Curve.CreateSpline(TheSpline, NewSplineTag, TheNumStatu_For_B_Spline, TheState_For_B_Spline)
                TheObjStatus = ufSess.Obj.AskStatus(ThisGroupTag)
                If TheObjStatus = UFConstants.UF_OBJ_ALIVE Then
                    Call ufSess.Group.AddMemberToGroup(NewSplineTag, ThisGroupTag)
                End If
                ufSess.Obj.DeleteObject(ThisPointOrSplineTag)
            Else
                ufSess.Curve.CreateSpline(TheSpline, NewSplineTag, TheNumStatu_For_B_Spline, TheState_For_B_Spline)
            End If
            ThisPointOrSplineTag = NewSplineTag
            ufSess.Obj.SetName(ThisPointOrSplineTag, "ScaleCurve")
            Dim TempHandleName As String = ""
            ' Each object stores the other's handle: the scaled curve records its source under the
            ' parent title, and the source records the scaled curve under the child title. Both
            ' attributes are written with an immediate update.
            ufSess.Tag.AskHandleFromTag(ThisCurveTag, TempHandleName)
            ' The stored handle has the display part name swapped for the fixed name
            ' VelmeVikTemp.prt, so the link text does not carry the current display part name.
            TempHandleName = TempHandleName.Replace(TheDisplayPartName, "VelmeVikTemp.prt")
            TheAttribInfo.Title = "MyParentCurveToScale"
            TheAttribInfo.StringValue = TempHandleName
            NXOpen.Utilities.NXObjectManager.Get(ThisPointOrSplineTag).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
            ufSess.Tag.AskHandleFromTag(ThisPointOrSplineTag, TempHandleName)
            TempHandleName = TempHandleName.Replace(TheDisplayPartName, "VelmeVikTemp.prt")
            TheAttribInfo.Title = "MyChildCurveToScale"
            TheAttribInfo.StringValue = TempHandleName
            NXOpen.Utilities.NXObjectManager.Get(ThisCurveTag).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
            ' Reached only when every pole was mapped and both attributes were written.
            WrapAllCurve = True
        Catch ex As Exception
            ' Any exception shows its full text in a message box; WrapAllCurve stays False and the
            ' routine returns normally.
            MsgBox("贴合报警：" & vbCrLf & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same radial mapping either to a single point (ThisType 2) or to a curve sampled
    ''' into points and refitted as a through-points spline. Results are written through
    ''' CreateOrEditPoint or CreateOrEditSpline. A live ThisPointOrSplineTag is therefore edited in
    ''' place and keeps its tag; otherwise the new object's tag is returned. Naming, the two-way
    ''' handle attributes and the WrapAllCurve result follow the same rules as
    ''' CreateTransScale_B_Spline.
    ''' </summary>
    Public Sub CreateTransScaleCurve(ByVal ThisCurveTag As Tag, ByVal ThisDistTol As Double, ByVal ThisMinChord As Double, ByVal ThisMinLen As Double, ByVal ThisFaceRad As Double, ByVal ThisIniCurveRad As Double, ByVal ThisIniCenPt() As Double, ByVal ThisCenPt() As Double, ByVal ThisZValue As Double, ByVal Create2DCurve As Boolean, ByVal ThisRotateAngle As Double, ByRef ThisPointOrSplineTag As Tag, ByRef WrapAllCurve As Boolean, ByVal ThisType As Integer, ByVal ThisSubType As Integer)
        Dim BlendCurveNum As Integer, BlendCurveData() As Double = Nothing, ThePt(2) As Double
        Dim TheBlendCurveIndex As Integer, TheSplinePtNum As Integer, Ptline(2) As Double, tempPt(2) As Double, tempRad As Double, n1(2) As Double
        Dim RadCrvLen As Double, ParmDist As Double
        Dim ZDist As Double = 0.0#
        WrapAllCurve = False
        Try
            ' Type 2 is read as a point object with AskPointData; every other type is sampled as a
            ' curve.
            If ThisType = 2 Then
                ufSess.Curve.AskPointData(ThisCurveTag, ThePt)
                Call MapACS_to_WCS(ThePt)
                ZDist = ThePt(2) - ThisIniCenPt(2)
                tempRad = Dist_2D_OfTwoPt(ThePt, ThisIniCenPt) + (ThisFaceRad - ThisIniCurveRad)
                Ptline(0) = ThePt(0) - ThisIniCenPt(0)
                Ptline(1) = ThePt(1) - ThisIniCenPt(1)
                Ptline(2) = 0
                Call UnitVect(Ptline)
                tempPt(0) = ThisIniCenPt(0) + ThisFaceRad * Ptline(0)
                tempPt(1) = ThisIniCenPt(1) + ThisFaceRad * Ptline(1)
                tempPt(2) = 0
                ThePt(0) = ThisIniCenPt(0) + tempRad * Ptline(0)
                ThePt(1) = ThisIniCenPt(1) + tempRad * Ptline(1)
                ThePt(2) = 0
                RadCrvLen = WrapScaleFac * Dist_2D_OfTwoPt(ThePt, tempPt)
                If TheParentCurveUseID = True Then
                    GetPointAlongCurve(tempRad, ThisFaceRad, RadCrvLen, ThisDistTol, n1)
                Else
                    If tempRad >= ThisFaceRad Then
                        If RadCrvLen > OutSideRefCurveLen Then
                            Exit Sub
                        Else
                            ufSess.Modl.AskPointAlongCurve2(TheOutStartPtOnRefCurv, OutSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, ParmDist)
                        End If
                    Else
                        If RadCrvLen > InSideRefCurveLen Then
                            Exit Sub
                        Else
                            ufSess.Modl.AskPointAlongCurve2(TheInStartPtOnRefCurv, InSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, ParmDist)
                        End If
                    End If
                End If
                MapACS_to_WCS(n1)
                RadCrvLen = Dist_2D_OfTwoPt(ThisCenPt, n1)
                ThePt(0) = ThisCenPt(0) + RadCrvLen * Ptline(0)
                ThePt(1) = ThisCenPt(1) + RadCrvLen * Ptline(1)
                ThePt(2) = n1(2)
                ' tempPt carries the final position before rotation and mapping back. Its Z is
                ' ThisZValue plus the offset in 2D mode, otherwise the walked height plus the
                ' offset.
                tempPt(0) = ThePt(0)
                tempPt(1) = ThePt(1)
                If Create2DCurve Then
                    tempPt(2) = ThisZValue + ZDist
                Else
                    tempPt(2) = ThePt(2) + ZDist
                End If
                Call Rot_z_AboutPt(tempPt, ThisCenPt, ThisRotateAngle)
                Call MapWCS_to_ACS(tempPt)
                Call CreateOrEditPoint(tempPt, ThisPointOrSplineTag)
            Else
                ' Each buffer entry up to the boundary gets a fresh three-element point array and
                ' the same slope and curvature settings. No entry keeps settings from an earlier
                ' call, and each point has storage before it is written.
                For TheSplinePtNum = 0 To TheWrapPtIndexBoundary
                    ReDim TheWrapPtSlope(TheSplinePtNum).point(2)
                    TheWrapPtSlope(TheSplinePtNum).slope_type = -1
                    TheWrapPtSlope(TheSplinePtNum).crvatr_type = -1
                Next TheSplinePtNum
                ' AskCurvePoints returns BlendCurveNum points as a flat X,Y,Z array, so point i is
                ' at 3i, 3i+1 and 3i+2. The chord tolerance and step come from the caller, and the
                ' angle tolerance is zero.
                ufSess.Modl.AskCurvePoints(ThisCurveTag, ThisMinChord, 0.0#, ThisMinLen, BlendCurveNum, BlendCurveData)
                TheBlendCurveIndex = BlendCurveNum - 1
                ' The sample has more points than the buffer holds, so the buffer grows keeping
                ' its existing entries and only the new ones are initialised. Example: 6200 points
                ' give index 6199, so entries 5001 to 6199 are added.
                If TheBlendCurveIndex > TheWrapPtIndexBoundary Then ''超过了边界
                    ReDim Preserve TheWrapPtSlope(TheBlendCurveIndex)
                    For TheSplinePtNum = TheWrapPtIndexBoundary + 1 To TheBlendCurveIndex
                        ReDim TheWrapPtSlope(TheSplinePtNum).point(2)
                        TheWrapPtSlope(TheSplinePtNum).slope_type = -1
                        TheWrapPtSlope(TheSplinePtNum).crvatr_type = -1
                    Next TheSplinePtNum
                End If
                For TheSplinePtNum = 0 To TheBlendCurveIndex
                    ThePt(0) = BlendCurveData(3 * TheSplinePtNum)
                    ThePt(1) = BlendCurveData(3 * TheSplinePtNum + 1)
                    ThePt(2) = BlendCurveData(3 * TheSplinePtNum + 2)
                    Call MapACS_to_WCS(ThePt)
                    ZDist = ThePt(2) - ThisIniCenPt(2)
                    tempRad = Dist_2D_OfTwoPt(ThePt, ThisIniCenPt) + (ThisFaceRad - ThisIniCurveRad)
                    Ptline(0) = ThePt(0) - ThisIniCenPt(0)
                    Ptline(1) = ThePt(1) - ThisIniCenPt(1)
                    Ptline(2) = 0
                    Call UnitVect(Ptline)
                    tempPt(0) = ThisIniCenPt(0) + ThisFaceRad * Ptline(0)
                    tempPt(1) = ThisIniCenPt(1) + ThisFaceRad * Ptline(1)
                    tempPt(2) = 0
                    ThePt(0) = ThisIniCenPt(0) + tempRad * Ptline(0)
                    ThePt(1) = ThisIniCenPt(1) + tempRad * Ptline(1)
                    ThePt(2) = 0
                    RadCrvLen = WrapScaleFac * Dist_2D_OfTwoPt(ThePt, tempPt)
                    If TheParentCurveUseID = True Then
                        GetPointAlongCurve(tempRad, ThisFaceRad, RadCrvLen, ThisDistTol, n1)
                    Else
                        If tempRad >= ThisFaceRad Then
                            If RadCrvLen > OutSideRefCurveLen Then
                                ' Returning here leaves the sampled points unused; the existing
                                ' object is not edited and WrapAllCurve stays False.
                                Exit Sub
                            Else
                                ufSess.Modl.AskPointAlongCurve2(TheOutStartPtOnRefCurv, OutSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, ParmDist)
                            End If
                        Else
                            If RadCrvLen > InSideRefCurveLen Then
                                Exit Sub
                            Else
                                ufSess.Modl.AskPointAlongCurve2(TheInStartPtOnRefCurv, InSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, ParmDist)
                            End If
                        End If
                    End If
                    MapACS_to_WCS(n1)
                    RadCrvLen = Dist_2D_OfTwoPt(ThisCenPt, n1)
                    ThePt(0) = ThisCenPt(0) + RadCrvLen * Ptline(0)
                    ThePt(1) = ThisCenPt(1) + RadCrvLen * Ptline(1)
                    ThePt(2) = n1(2)

                    If Create2DCurve Then
                        TheWrapPtSlope(TheSplinePtNum).point(0) = ThePt(0)
                        TheWrapPtSlope(TheSplinePtNum).point(1) = ThePt(1)
                        TheWrapPtSlope(TheSplinePtNum).point(2) = ThisZValue + ZDist
                    Else
                        TheWrapPtSlope(TheSplinePtNum).point(0) = ThePt(0)
                        TheWrapPtSlope(TheSplinePtNum).point(1) = ThePt(1)
                        TheWrapPtSlope(TheSplinePtNum).point(2) = ThePt(2) + ZDist
                    End If
                    Call Rot_z_AboutPt(TheWrapPtSlope(TheSplinePtNum).point, ThisCenPt, ThisRotateAngle)
                    Call MapWCS_to_ACS(TheWrapPtSlope(TheSplinePtNum).point)
                Next TheSplinePtNum
                Call CreateOrEditSpline(BlendCurveNum, ThisPointOrSplineTag, TheWrapPtSlope)
            End If
            ' Both branches reach this point, so points and splines are named and cross-linked the
            ' same way.
            ufSess.Obj.SetName(ThisPointOrSplineTag, "ScaleCurve")
            Dim TempHandleName As String = ""
            ufSess.Tag.AskHandleFromTag(ThisCurveTag, TempHandleName)
            TempHandleName = TempHandleName.Replace(TheDisplayPartName, "VelmeVikTemp.prt")
            TheAttribInfo.Title = "MyParentCurveToScale"
            TheAttribInfo.StringValue = TempHandleName
            NXOpen.Utilities.NXObjectManager.Get(ThisPointOrSplineTag).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
            ufSess.Tag.AskHandleFromTag(ThisPointOrSplineTag, TempHandleName)
            TempHandleName = TempHandleName.Replace(TheDisplayPartName, "VelmeVikTemp.prt")
            TheAttribInfo.Title = "MyChildCurveToScale"
            TheAttribInfo.StringValue = TempHandleName
            NXOpen.Utilities.NXObjectManager.Get(ThisCurveTag).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
            WrapAllCurve = True
        Catch ex As Exception
            MsgBox("贴合报警：" & vbCrLf & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a sampled curve about a single centre and base radius ThisRad using the outside or
    ''' inside reference curves, and always creates a new spline in ThisSplineTag. Option 2 also
    ''' creates a flat copy in ThisBakSplineTag. A string title attribute on the source decides a
    ''' type attribute on each new spline, and the new splines take the source's font and layer.
    ''' There is no exception handler, so failures propagate to the caller. An early exit leaves
    ''' ThisSplineTag as Nothing and creates no spline.
    ''' </summary>
    Public Sub CreateTransScaleCurveAuto(ByVal ThisCurveTag As Tag, ByVal ThisDistTol As Double, ByVal ThisMinChord As Double, ByVal ThisMinLen As Double, ByVal ThisRad As Double, ByVal ThisCenPt() As Double, ByVal ThisZValue As Double, ByVal Create2DCurveOption As Integer, ByRef ThisSplineTag As Tag, ByRef ThisBakSplineTag As Tag)
        Dim BlendCurveNum As Integer, BlendCurveData() As Double = Nothing, ThePt(2) As Double
        Dim TheBlendCurveIndex As Integer, TheSplinePtNum As Integer, Ptline(2) As Double, tempPt(2) As Double, tempRad As Double, CopyArray As Double(), n1(2) As Double
        Dim RadCrvLen As Double, ParmDist As Double, OutPt(2) As Double
        Dim aNXObject As NXOpen.NXObject = Nothing
        Dim bNXObject As NXOpen.NXObject = Nothing
        Dim TheTireCurveTitle As String = ""
        Dim TheMyTireReturnValue As Boolean = False
        aNXObject = NXOpen.Utilities.NXObjectManager.Get(ThisCurveTag)
        ' The title is read only when the attribute exists; otherwise it stays empty and no type
        ' attribute is written later.
        TheMyTireReturnValue = aNXObject.HasUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXOpen.NXObject.AttributeType.String, -1)
        If TheMyTireReturnValue Then
            TheTireCurveTitle = aNXObject.GetUserAttribute("MyCurveMainTitle_ByTelvizo1990", NXOpen.NXObject.AttributeType.String, -1).StringValue
        Else
            TheTireCurveTitle = ""
        End If
        Dim TheDispProperty As New UFObj.DispProps
        ThisSplineTag = Nothing
        For TheSplinePtNum = 0 To TheWrapPtIndexBoundary
            ReDim TheWrapPtSlope(TheSplinePtNum).point(2)
            TheWrapPtSlope(TheSplinePtNum).slope_type = -1
            TheWrapPtSlope(TheSplinePtNum).crvatr_type = -1
            If Create2DCurveOption = 2 Then
                ReDim TheWrapBakPtSlope(TheSplinePtNum).point(2)
                TheWrapBakPtSlope(TheSplinePtNum).slope_type = -1
                TheWrapBakPtSlope(TheSplinePtNum).crvatr_type = -1
            End If
        Next TheSplinePtNum
        ' Sampling tolerances are clamped first: a chord tolerance at or below 0.0001 becomes 0,
        ' and a step below 0.05 becomes 0.05.
        If ThisMinChord <= 0.0001 Then ThisMinChord = 0.0#
        If ThisMinLen < 0.05 Then ThisMinLen = 0.05
        ufSess.Modl.AskCurvePoints(ThisCurveTag, ThisMinChord, 0.0#, ThisMinLen, BlendCurveNum, BlendCurveData)
        TheBlendCurveIndex = BlendCurveNum - 1
        If TheBlendCurveIndex > TheWrapPtIndexBoundary Then ''超过了边界
            ReDim Preserve TheWrapPtSlope(TheBlendCurveIndex)
            For TheSplinePtNum = TheWrapPtIndexBoundary + 1 To TheBlendCurveIndex
                ReDim TheWrapPtSlope(TheSplinePtNum).point(2)
                TheWrapPtSlope(TheSplinePtNum).slope_type = -1
                TheWrapPtSlope(TheSplinePtNum).crvatr_type = -1
            Next TheSplinePtNum
            ' The flat-copy buffer is grown only when option 2 needs it; for other options it can
            ' stay smaller than TheWrapPtSlope.
            If Create2DCurveOption = 2 Then
                ReDim Preserve TheWrapBakPtSlope(TheBlendCurveIndex)
                For TheSplinePtNum = TheWrapPtIndexBoundary + 1 To TheBlendCurveIndex
                    ReDim TheWrapBakPtSlope(TheSplinePtNum).point(2)
                    TheWrapBakPtSlope(TheSplinePtNum).slope_type = -1
                    TheWrapBakPtSlope(TheSplinePtNum).crvatr_type = -1
                Next TheSplinePtNum
            End If
        End If
        For TheSplinePtNum = 0 To TheBlendCurveIndex
            ThePt(0) = BlendCurveData(3 * TheSplinePtNum)
            ThePt(1) = BlendCurveData(3 * TheSplinePtNum + 1)
            ThePt(2) = BlendCurveData(3 * TheSplinePtNum + 2)
            Call MapACS_to_WCS(ThePt)
            ' Unlike CreateTransScaleCurve there is no shift between initial and face radii. The
            ' point's distance from ThisCenPt is compared with ThisRad directly, and the same
            ' centre is used for sampling and placement.
            tempRad = Dist_2D_OfTwoPt(ThePt, ThisCenPt)
            Ptline(0) = ThePt(0) - ThisCenPt(0)
            Ptline(1) = ThePt(1) - ThisCenPt(1)
            Ptline(2) = 0
            Call UnitVect(Ptline)
            tempPt(0) = ThisCenPt(0) + ThisRad * Ptline(0)
            tempPt(1) = ThisCenPt(1) + ThisRad * Ptline(1)
            tempPt(2) = 0
            CopyArray = New Double(2) {}
            CopyArray(0) = ThePt(0) - tempPt(0)
            CopyArray(1) = ThePt(1) - tempPt(1)
            CopyArray(2) = 0
            Call UnitVect(CopyArray)
            RadCrvLen = Dist_2D_OfTwoPt(ThePt, tempPt)
            If tempRad >= ThisRad Then
                If RadCrvLen > OutSideRefCurveLen Then
                    Exit Sub
                Else
                    ' The walk starts at the point AskCurvePt returns for parameter 0, fetched
                    ' again for each sampled point instead of read from the stored start points.
                    Call AskCurvePt(OutSideRefCurveTag, 0.0#, OutPt)
                    ufSess.Modl.AskPointAlongCurve2(OutPt, OutSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, ParmDist)
                End If
            Else
                If RadCrvLen > InSideRefCurveLen Then
                    Exit Sub
                Else
                    Call AskCurvePt(InSideRefCurveTag, 0.0#, OutPt)
                    ufSess.Modl.AskPointAlongCurve2(OutPt, InSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, ParmDist)
                End If
            End If
            MapACS_to_WCS(n1)
            RadCrvLen = Dist_2D_OfTwoPt(ThisCenPt, n1)
            ThePt(0) = ThisCenPt(0) + RadCrvLen * Ptline(0)
            ThePt(1) = ThisCenPt(1) + RadCrvLen * Ptline(1)
            ThePt(2) = n1(2)
            TheWrapPtSlope(TheSplinePtNum).point(0) = ThePt(0)
            TheWrapPtSlope(TheSplinePtNum).point(1) = ThePt(1)
            ' Option 0 keeps the walked height and option 1 flattens every point to ThisZValue.
            ' Option 2 keeps the walked height in the main buffer and writes a flat copy at
            ' ThisZValue into the backup buffer. Any other value leaves Z at the zero set when the
            ' buffer was reset.
            Select Case Create2DCurveOption
                Case 0
                    TheWrapPtSlope(TheSplinePtNum).point(2) = ThePt(2)
                Case 1
                    TheWrapPtSlope(TheSplinePtNum).point(2) = ThisZValue
                Case 2
                    TheWrapPtSlope(TheSplinePtNum).point(2) = ThePt(2)
                    TheWrapBakPtSlope(TheSplinePtNum).point(0) = TheWrapPtSlope(TheSplinePtNum).point(0)
                    TheWrapBakPtSlope(TheSplinePtNum).point(1) = TheWrapPtSlope(TheSplinePtNum).point(1)
                    TheWrapBakPtSlope(TheSplinePtNum).point(2) = ThisZValue
            End Select
            Call MapWCS_to_ACS(TheWrapPtSlope(TheSplinePtNum).point)
            If Create2DCurveOption = 2 Then Call MapWCS_to_ACS(TheWrapBakPtSlope(TheSplinePtNum).point)
        Next TheSplinePtNum
        ' Creates a new degree-3, non-periodic spline on every call; an existing ThisSplineTag is
        ' never edited here.
        Call ufSess.Curve.CreateSplineThruPts(3, 0, BlendCurveNum, TheWrapPtSlope, TheSplineParm, 1, ThisSplineTag)
        If TheMyTireReturnValue AndAlso TheTireCurveTitle <> "" Then
            TheAttribInfo.Title = "WrapCurveTypeUseTemp"
            bNXObject = NXOpen.Utilities.NXObjectManager.Get(ThisSplineTag)
            ' Select Case True takes the first branch whose prefix matches the lower-cased title,
            ' so the order of the tests settles overlaps. A title matching no prefix gets the text
            ' type, and the 3D suffix marks the main spline.
            Select Case True
                Case TheTireCurveTitle.ToLower.StartsWith("hole") '编码类型
                    TheAttribInfo.StringValue = "Hole_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case TheTireCurveTitle.ToLower.StartsWith("scnd")
                    TheAttribInfo.StringValue = "Scnd_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case TheTireCurveTitle.ToLower.StartsWith("thrd")
                    TheAttribInfo.StringValue = "Thrd_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case TheTireCurveTitle.ToLower.StartsWith("fouth")
                    TheAttribInfo.StringValue = "Fouth_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case TheTireCurveTitle.ToLower.StartsWith("five")
                    TheAttribInfo.StringValue = "Five_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case TheTireCurveTitle.ToLower.StartsWith("six")
                    TheAttribInfo.StringValue = "Six_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case TheTireCurveTitle.ToLower.StartsWith("seven")
                    TheAttribInfo.StringValue = "Seven_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case TheTireCurveTitle.ToLower.StartsWith("eight")
                    TheAttribInfo.StringValue = "Eight_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case TheTireCurveTitle.ToLower.StartsWith("nine")
                    TheAttribInfo.StringValue = "Nine_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case TheTireCurveTitle.ToLower.StartsWith("fill")
                    TheAttribInfo.StringValue = "Fill_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case TheTireCurveTitle.ToLower.StartsWith("ofst")
                    TheAttribInfo.StringValue = "Ofst_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                Case Else
                    TheAttribInfo.StringValue = "Text_3D"
                    bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
            End Select
        End If

        If Create2DCurveOption = 2 Then
            ' The flat copy gets the same prefix mapping with a 2D suffix.
            Call ufSess.Curve.CreateSplineThruPts(3, 0, BlendCurveNum, TheWrapBakPtSlope, TheSplineParm, 1, ThisBakSplineTag)
            If TheMyTireReturnValue AndAlso TheTireCurveTitle <> "" Then
                TheAttribInfo.Title = "WrapCurveTypeUseTemp"
                bNXObject = NXOpen.Utilities.NXObjectManager.Get(ThisBakSplineTag)
                Select Case True
                    Case TheTireCurveTitle.ToLower.StartsWith("hole") '编码类型
                        TheAttribInfo.StringValue = "Hole_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case TheTireCurveTitle.ToLower.StartsWith("scnd")
                        TheAttribInfo.StringValue = "Scnd_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case TheTireCurveTitle.ToLower.StartsWith("thrd")
                        TheAttribInfo.StringValue = "Thrd_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case TheTireCurveTitle.ToLower.StartsWith("fouth")
                        TheAttribInfo.StringValue = "Fouth_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case TheTireCurveTitle.ToLower.StartsWith("five")
                        TheAttribInfo.StringValue = "Five_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case TheTireCurveTitle.ToLower.StartsWith("six")
                        TheAttribInfo.StringValue = "Six_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case TheTireCurveTitle.ToLower.StartsWith("seven")
                        TheAttribInfo.StringValue = "Seven_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case TheTireCurveTitle.ToLower.StartsWith("eight")
                        TheAttribInfo.StringValue = "Eight_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case TheTireCurveTitle.ToLower.StartsWith("nine")
                        TheAttribInfo.StringValue = "Nine_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case TheTireCurveTitle.ToLower.StartsWith("fill")
                        TheAttribInfo.StringValue = "Fill_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case TheTireCurveTitle.ToLower.StartsWith("ofst")
                        TheAttribInfo.StringValue = "Ofst_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Case Else
                        TheAttribInfo.StringValue = "Text_2D"
                        bNXObject.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                End Select
            End If
        End If
        ' Font and layer come from the source curve. Colour comes from the source when
        ' Text3DColorUseParent is set and from The3DFaceTextColor otherwise; the flat copy follows
        ' the same rules.
        ufSess.Obj.AskDisplayProperties(ThisCurveTag, TheDispProperty)
        Call ufSess.Obj.SetFont(ThisSplineTag, TheDispProperty.font)
        Call ufSess.Obj.SetLayer(ThisSplineTag, TheDispProperty.layer)
        If Text3DColorUseParent Then
            Call ufSess.Obj.SetColor(ThisSplineTag, TheDispProperty.color)
        Else
            Call ufSess.Obj.SetColor(ThisSplineTag, The3DFaceTextColor)
        End If
        If Create2DCurveOption = 2 Then
            Call ufSess.Obj.SetFont(ThisBakSplineTag, TheDispProperty.font)
            Call ufSess.Obj.SetLayer(ThisBakSplineTag, TheDispProperty.layer)
            If Text3DColorUseParent Then
                Call ufSess.Obj.SetColor(ThisBakSplineTag, TheDispProperty.color)
            Else
                Call ufSess.Obj.SetColor(ThisBakSplineTag, The3DFaceTextColor)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps one point, given in the working frame, with the same reference-curve walk as
    ''' CreateTransScaleCurveAuto and returns it in ThisWrapCharCenPtWcs. Z is taken from the walked
    ''' point and no rotation is applied. When the gap exceeds the matching curve length, the
    ''' routine returns without writing the output, so the caller's array keeps its previous
    ''' contents.
    ''' </summary>
    Public Sub GetTransScaleCharCenPt(ByVal ThisCharPt() As Double, ByVal ThisDistTol As Double, ByVal ThisRad As Double, ByVal ThisCenPt() As Double, ByRef ThisWrapCharCenPtWcs() As Double)
        Dim n1(2) As Double, Ptline(2) As Double, tempPt(2) As Double, RadCrvLen As Double, CopyArray As Double(), ParmDist As Double, OutPt(2) As Double
        Dim tempRad As Double = Dist_2D_OfTwoPt(ThisCharPt, ThisCenPt)
        Ptline(0) = ThisCharPt(0) - ThisCenPt(0)
        Ptline(1) = ThisCharPt(1) - ThisCenPt(1)
        Ptline(2) = 0
        Call UnitVect(Ptline)
        tempPt(0) = ThisCenPt(0) + ThisRad * Ptline(0)
        tempPt(1) = ThisCenPt(1) + ThisRad * Ptline(1)
        tempPt(2) = 0
        CopyArray = New Double(2) {}
        CopyArray(0) = ThisCharPt(0) - tempPt(0)
        CopyArray(1) = ThisCharPt(1) - tempPt(1)
        CopyArray(2) = 0
        Call UnitVect(CopyArray)
        RadCrvLen = Dist_2D_OfTwoPt(ThisCharPt, tempPt)
        If tempRad >= ThisRad Then
            If RadCrvLen > OutSideRefCurveLen Then
                Exit Sub
            Else
                Call AskCurvePt(OutSideRefCurveTag, 0.0#, OutPt)
                ufSess.Modl.AskPointAlongCurve2(OutPt, OutSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, ParmDist)
            End If
        Else
            If RadCrvLen > InSideRefCurveLen Then
                Exit Sub
            Else
                Call AskCurvePt(InSideRefCurveTag, 0.0#, OutPt)
                ufSess.Modl.AskPointAlongCurve2(OutPt, InSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, ParmDist)
            End If
        End If
        MapACS_to_WCS(n1)
        RadCrvLen = Dist_2D_OfTwoPt(ThisCenPt, n1)
        ThisWrapCharCenPtWcs(0) = ThisCenPt(0) + RadCrvLen * Ptline(0)
        ThisWrapCharCenPtWcs(1) = ThisCenPt(1) + RadCrvLen * Ptline(1)
        ThisWrapCharCenPtWcs(2) = n1(2)
    End Sub

    ''' <summary>
    ''' Maps a single radius. The gap to the base radius is walked along the outside curve when
    ''' InputRad is at or above ThisBaseRad, and along the inside curve otherwise; the walked
    ''' point's distance from ThisCenPt is returned. A gap longer than that curve returns InputRad
    ''' unchanged. Example with the straight lines from CreateTwoBaseRefCurve for base 50 about the
    ''' same centre: InputRad 60 gives gap 10, the walk lands 10 beyond the base point and 60 comes
    ''' back. Along a projected reference curve the 10 is measured on the curve, so the result can
    ''' differ.
    ''' </summary>
    Public Function CreateTransScaleOneRadAuto(ByVal ThisDistTol As Double, ByVal ThisCenPt() As Double, ByVal ThisBaseRad As Double, ByVal InputRad As Double) As Double
        CreateTransScaleOneRadAuto = InputRad
        Dim RadCrvLen As Double = System.Math.Abs(InputRad - ThisBaseRad), n1(2) As Double, OutPt(2) As Double, aParm As Double
        If InputRad >= ThisBaseRad Then
            If RadCrvLen > OutSideRefCurveLen Then
                Exit Function
            Else
                Call AskCurvePt(OutSideRefCurveTag, 0, OutPt)
                ufSess.Modl.AskPointAlongCurve2(OutPt, OutSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, aParm)
            End If
        Else
            If RadCrvLen > InSideRefCurveLen Then
                Exit Function
            Else
                Call AskCurvePt(InSideRefCurveTag, 0, OutPt)
                ufSess.Modl.AskPointAlongCurve2(OutPt, InSideRefCurveTag, RadCrvLen, 1, ThisDistTol, n1, aParm)
            End If
        End If
        MapACS_to_WCS(n1)
        CreateTransScaleOneRadAuto = Dist_2D_OfTwoPt(ThisCenPt, n1)
    End Function
    ''' <summary>
    ''' Edits the point in place when ThisPointTag is alive, keeping its tag; otherwise creates a
    ''' point and returns the new tag through ThisPointTag.
    ''' </summary>
    Public Sub CreateOrEditPoint(ByVal ThisPtValue() As Double, ByRef ThisPointTag As Tag)
        Dim TheObjStatus As Integer = ufSess.Obj.AskStatus(ThisPointTag)
        If TheObjStatus = UFConstants.UF_OBJ_ALIVE Then
            ufSess.Curve.EditPointData(ThisPointTag, ThisPtValue)
        Else
            ufSess.Curve.CreatePoint(ThisPtValue, ThisPointTag)
        End If
    End Sub
    ''' <summary>
    ''' Same edit-or-create rule for a degree-3, non-periodic through-points spline. It is fitted to
    ''' the first ThisPointNum entries of ThisPtSlope with the shared TheSplineParm, and its
    ''' definition data is kept.
    ''' </summary>
    Public Sub CreateOrEditSpline(ByVal ThisPointNum As Integer, ByRef ThisSplineTag As Tag, ByVal ThisPtSlope() As NXOpen.UF.UFCurve.PtSlopeCrvatr)
        Dim TheObjStatus As Integer
        TheObjStatus = ufSess.Obj.AskStatus(ThisSplineTag)
        If TheObjStatus = UFConstants.UF_OBJ_ALIVE Then
            ufSess.Curve.EditSplineThruPts(ThisSplineTag, 3, 0, ThisPointNum, ThisPtSlope, TheSplineParm, 1)
        Else
            ufSess.Curve.CreateSplineThruPts(3, 0, ThisPointNum, ThisPtSlope, TheSplineParm, 1, ThisSplineTag)
        End If
    End Sub
    ''' <summary>
    ''' Drops a temporary point at ThisPtValue onto the faces in ThisInputFaceTag along
    ''' ThisProjVect, returning the projected point in ThisReturnPt with PointID True.
    ''' ThisDeleteIndex is the last used slot of ThisDeleteObjtag: the temporary point takes the
    ''' next slot, and a successful projection's point the one after. A caller starting at -1
    ''' therefore gets a compact list to delete. A missing result group, or an exception inside the
    ''' Try, leaves PointID False and ThisReturnPt unchanged.
    ''' </summary>
    Public Sub CreateProjvectPoint(ByVal ThisPtValue() As Double, ByVal ThisProjVect() As Double, ByVal ThisInputFaceTag() As Tag, ByRef ThisReturnPt() As Double, ByRef PointID As Boolean, ByRef ThisDeleteObjtag() As Tag, ByRef ThisDeleteIndex As Integer)
        Dim TheTransPoint As Tag
        Call ufSess.Curve.CreatePoint(ThisPtValue, TheTransPoint)
        ThisDeleteIndex = ThisDeleteIndex + 1
        ThisDeleteObjtag(ThisDeleteIndex) = TheTransPoint
        Dim ProjCurveTag() As Tag = New Tag(0) {}
        Dim ProjFaceTag() As Tag = New Tag(ThisInputFaceTag.Length - 1) {}
        For i As Integer = 0 To ThisInputFaceTag.Length - 1
            ProjFaceTag(i) = ThisInputFaceTag(i)
        Next i
        ProjCurveTag(0) = TheTransPoint
        PointID = False
        Dim ProjCrv As New UFCurve.Proj
        Dim PointGroup As Tag
        ProjCrv.proj_vec = New Double(2) {}
        ProjCrv.proj_type = 3
        ProjCrv.proj_vec(0) = ThisProjVect(0)
        ProjCrv.proj_vec(1) = ThisProjVect(1)
        ProjCrv.proj_vec(2) = ThisProjVect(2)
        ProjCrv.multiplicity = 2
        Try
            Call ufSess.Curve.CreateProjCurves(1, ProjCurveTag, ThisInputFaceTag.Length, ProjFaceTag, 1, ProjCrv, PointGroup)
            ' No result group means nothing was projected, so PointID stays False.
            If PointGroup = Nothing Then
                Exit Sub
            End If
            Dim GroupProjMember() As Tag = Nothing
            Dim MemberCnt As Integer
            Call ufSess.Group.AskGroupData(PointGroup, GroupProjMember, MemberCnt)
            ' Only the first member of the result group is read, even if the projection returned
            ' more.
            Call ufSess.Curve.AskPointData(GroupProjMember(0), ThisReturnPt)
            PointID = True
            ThisDeleteIndex = ThisDeleteIndex + 1
            ThisDeleteObjtag(ThisDeleteIndex) = GroupProjMember(0)
        Catch ex As Exception
            PointID = False
        End Try
    End Sub
    ''' <summary>
    ''' Builds two hidden straight reference lines in the working frame, offset along the first
    ''' coordinate from ThisCenPt. The outside line runs from centre + BaseRadius to centre +
    ''' 2·BaseRadius, and the inside line from centre + BaseRadius back to the centre, each of
    ''' length BaseRadius. Example: centre (0,0,0) and base 50 give (50,0,0)→(100,0,0) and
    ''' (50,0,0)→(0,0,0), so walks of up to 50 are allowed on each side. Live curves are edited in
    ''' place and keep their tags.
    ''' </summary>
    Public Sub CreateTwoBaseRefCurve(ByVal BaseRadius As Double, ByVal ThisCenPt() As Double)
        InSideRefCurveLen = 0.0#
        OutSideRefCurveLen = 0.0#
        ThePublicLine.start_point(0) = ThisCenPt(0) + BaseRadius
        ThePublicLine.start_point(1) = ThisCenPt(1)
        ThePublicLine.start_point(2) = ThisCenPt(2)
        ThePublicLine.end_point(0) = ThisCenPt(0) + 2 * BaseRadius
        ThePublicLine.end_point(1) = ThisCenPt(1)
        ThePublicLine.end_point(2) = ThisCenPt(2)
        ' Both ends pass through MapWCS_to_ACS before the line is written, the same conversion the
        ' mapping routines apply to their results.
        Call MapWCS_to_ACS(ThePublicLine.start_point)
        Call MapWCS_to_ACS(ThePublicLine.end_point)
        Dim TheObjStatus As Integer
        TheObjStatus = ufSess.Obj.AskStatus(OutSideRefCurveTag)
        If (TheObjStatus = UFConstants.UF_OBJ_ALIVE) Then
            Call ufSess.Curve.EditLineData(OutSideRefCurveTag, ThePublicLine)
        Else
            Call ufSess.Curve.CreateLine(ThePublicLine, OutSideRefCurveTag)
        End If
        ' The length is set from BaseRadius rather than measured, which matches the line just
        ' built.
        OutSideRefCurveLen = BaseRadius
        Call ufSess.Obj.SetBlankStatus(OutSideRefCurveTag, NXOpen.UF.UFConstants.UF_OBJ_BLANKED)
        ThePublicLine.start_point(0) = ThisCenPt(0) + BaseRadius
        ThePublicLine.start_point(1) = ThisCenPt(1)
        ThePublicLine.start_point(2) = ThisCenPt(2)
        ThePublicLine.end_point(0) = ThisCenPt(0)
        ThePublicLine.end_point(1) = ThisCenPt(1)
        ThePublicLine.end_point(2) = ThisCenPt(2)
        Call MapWCS_to_ACS(ThePublicLine.start_point)
        Call MapWCS_to_ACS(ThePublicLine.end_point)
        TheObjStatus = ufSess.Obj.AskStatus(InSideRefCurveTag)
        If (TheObjStatus = UFConstants.UF_OBJ_ALIVE) Then
            Call ufSess.Curve.EditLineData(InSideRefCurveTag, ThePublicLine)
        Else
            Call ufSess.Curve.CreateLine(ThePublicLine, InSideRefCurveTag)
        End If
        InSideRefCurveLen = BaseRadius
        Call ufSess.Obj.SetBlankStatus(InSideRefCurveTag, NXOpen.UF.UFConstants.UF_OBJ_BLANKED)
        ' The walks along the reference curves start where both begin, at the base radius.
        Call AskCurvePt(OutSideRefCurveTag, 0.0#, TheOutStartPtOnRefCurv)
        Call AskCurvePt(InSideRefCurveTag, 0.0#, TheInStartPtOnRefCurv)
    End Sub

    ''' <summary>
    ''' Builds the reference curves by projecting points down onto the faces in TheTireSideFaceTag
    ''' along one radial ray. One march steps ThisStepValue outward from BaseRadius and the other
    ''' inward, and each march stops at the first miss. A run of at least two hits is fitted as a
    ''' through-points spline, and its start point and measured arc length become the shared walk
    ''' start and limit. A shorter run leaves that side's length at zero and its curve unchanged.
    ''' All temporary points are deleted at the end.
    ''' </summary>
    Public Sub CreateTwoBaseRefCurveAuto(ByVal BaseRadius As Double, ByVal ThisStepValue As Double, ByVal ThisCenPt() As Double)
        Dim TheCreateRad As Double
        Dim ToolFacePt(2), RadVecPt(2), aPt(2) As Double
        Dim aFaceParm As Double
        Dim MAXPtNum As Integer = 2000
        Dim TheProjPt(MAXPtNum) As NXOpen.UF.UFCurve.PtSlopeCrvatr
        Dim TheInPtNum, TheOutPtNum As Integer
        Dim TheInValuePt(2), TheOutValuePt(2), ProjVect(2) As Double
        ProjVect(0) = 0.0#
        ProjVect(1) = 0.0#
        ProjVect(2) = -1.0#
        ' The projection direction is straight down in the working frame, converted to the frame
        ' the projection call uses.
        Call MapVectWCS_to_ACS(ProjVect)
        Dim HasCreatePointID As Boolean = False
        Dim DeleteProjPoint(MAXPtNum * 4) As Tag, TheDeleteIDnum As Integer
        For i As Integer = 0 To MAXPtNum
            ReDim TheProjPt(i).point(2)
            TheProjPt(i).slope_type = -1
            TheProjPt(i).crvatr_type = -1
        Next i

        InSideRefCurveLen = 0.0#
        OutSideRefCurveLen = 0.0#
        ' The ray direction comes from the first side face's point at mid parameters (0.5, 0.5),
        ' flattened to horizontal and normalised, so both marches follow the radial line through
        ' that face point.
        Call AskFacePt(TheTireSideFace(0).Tag, 0.5, 0.5, aPt, aFaceParm)
        Call MapACS_to_WCS(aPt)
        RadVecPt(0) = aPt(0) - ThisCenPt(0)
        RadVecPt(1) = aPt(1) - ThisCenPt(1)
        RadVecPt(2) = 0.0#
        Call UnitVect(RadVecPt)
        ' Starts at -1 because CreateProjvectPoint increments the index before storing each tag.
        TheDeleteIDnum = -1
        TheInPtNum = -1
        For TheRadIndex As Integer = 0 To MAXPtNum
            HasCreatePointID = False
            ' Example: base 50 and step 0.5 put sample 10 at radius 55 here and at 45 in the
            ' inward march.
            TheCreateRad = BaseRadius + TheRadIndex * ThisStepValue
            ToolFacePt(0) = ThisCenPt(0) + TheCreateRad * RadVecPt(0)
            ToolFacePt(1) = ThisCenPt(1) + TheCreateRad * RadVecPt(1)
            ToolFacePt(2) = 9000.0#
            Call MapWCS_to_ACS(ToolFacePt)
            Call CreateProjvectPoint(ToolFacePt, ProjVect, TheTireSideFaceTag, TheInValuePt, HasCreatePointID, DeleteProjPoint, TheDeleteIDnum)
            ' Stopping at the first miss means the curve covers only the unbroken run of hits
            ' starting at the base radius.
            If HasCreatePointID = False Then Exit For
            TheInPtNum = TheInPtNum + 1
            TheProjPt(TheInPtNum).point(0) = TheInValuePt(0)
            TheProjPt(TheInPtNum).point(1) = TheInValuePt(1)
            TheProjPt(TheInPtNum).point(2) = TheInValuePt(2)
        Next TheRadIndex
        ' At least two hits are needed for a spline; the outward run builds OutSideRefCurveTag,
        ' and its start point and whole-curve arc length become the walk start and limit.
        If TheInPtNum >= 1 Then
            Call CreateOrEditSpline(TheInPtNum + 1, OutSideRefCurveTag, TheProjPt)
            Call AskCurvePt(OutSideRefCurveTag, 0.0#, TheOutStartPtOnRefCurv)
            Call ufSess.Curve.AskArcLength(OutSideRefCurveTag, 0.0#, 1.0#, NXOpen.UF.ModlUnits.ModlUnitsPart, OutSideRefCurveLen)
            Call ufSess.Obj.SetBlankStatus(OutSideRefCurveTag, NXOpen.UF.UFConstants.UF_OBJ_BLANKED)
        End If
        TheOutPtNum = -1
        ' The inward march reuses TheProjPt from index 0, and only its first TheOutPtNum + 1
        ' entries are passed, so leftovers from the outward march are ignored.
        For TheRadIndex As Integer = 0 To MAXPtNum
            HasCreatePointID = False
            TheCreateRad = BaseRadius - TheRadIndex * ThisStepValue
            ToolFacePt(0) = ThisCenPt(0) + TheCreateRad * RadVecPt(0)
            ToolFacePt(1) = ThisCenPt(1) + TheCreateRad * RadVecPt(1)
            ToolFacePt(2) = 9000.0#
            Call MapWCS_to_ACS(ToolFacePt)
            Call CreateProjvectPoint(ToolFacePt, ProjVect, TheTireSideFaceTag, TheOutValuePt, HasCreatePointID, DeleteProjPoint, TheDeleteIDnum)
            If HasCreatePointID = False Then Exit For
            TheOutPtNum = TheOutPtNum + 1
            TheProjPt(TheOutPtNum).point(0) = TheOutValuePt(0)
            TheProjPt(TheOutPtNum).point(1) = TheOutValuePt(1)
            TheProjPt(TheOutPtNum).point(2) = TheOutValuePt(2)
        Next TheRadIndex
        If TheOutPtNum >= 1 Then
            Call CreateOrEditSpline(TheOutPtNum + 1, InSideRefCurveTag, TheProjPt)
            Call AskCurvePt(InSideRefCurveTag, 0.0#, TheInStartPtOnRefCurv)
            Call ufSess.Curve.AskArcLength(InSideRefCurveTag, 0.0#, 1.0#, NXOpen.UF.ModlUnits.ModlUnitsPart, InSideRefCurveLen)
            Call ufSess.Obj.SetBlankStatus(InSideRefCurveTag, NXOpen.UF.UFConstants.UF_OBJ_BLANKED)
        End If
        ' Trims the delete list to the used slots; when none were used it becomes an empty array.
        ReDim Preserve DeleteProjPoint(TheDeleteIDnum)
        Call DeleteDefinedUgCurve(DeleteProjPoint, TheDeleteIDnum)
    End Sub
    ''' <summary>
    ''' Shows the progress form modally; ShowDialog blocks whichever thread runs this routine until
    ''' the form closes.
    ''' </summary>
    Sub ShowWrapProcessSub()
        Dim TempForm As New FormShowWrap
        TempForm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Sets the highlight on each live object in the array and skips tags that are not alive. Any
    ''' exception is swallowed, so a failure ends the loop silently and leaves later objects
    ''' unchanged. The overloads below apply the same rule through the Tag of arcs, curves, bodies
    ''' and faces, where a Nothing element also raises and ends the loop.
    ''' </summary>
    Public Sub SetNXObjectTagHilightStatute(ByRef ThisCurve() As Tag, ByVal ThisHilightStatute As Integer)
        Try
            Dim i As Integer
            For i = 0 To ThisCurve.Length - 1
                If ufSess.Obj.AskStatus(ThisCurve(i)) = UFConstants.UF_OBJ_ALIVE Then ufSess.Disp.SetHighlight(ThisCurve(i), ThisHilightStatute)
            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SetNXObjectTagHilightStatute(ByRef ThisObject() As Arc, ByVal ThisHilightStatute As Integer)
        Try
            Dim i As Integer
            For i = 0 To ThisObject.Length - 1
                If ufSess.Obj.AskStatus(ThisObject(i).Tag) = UFConstants.UF_OBJ_ALIVE Then ufSess.Disp.SetHighlight(ThisObject(i).Tag, ThisHilightStatute)
            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SetNXObjectTagHilightStatute(ByRef ThisObject() As Curve, ByVal ThisHilightStatute As Integer)
        Try
            Dim i As Integer
            For i = 0 To ThisObject.Length - 1
                If ufSess.Obj.AskStatus(ThisObject(i).Tag) = UFConstants.UF_OBJ_ALIVE Then ufSess.Disp.SetHighlight(ThisObject(i).Tag, ThisHilightStatute)
            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SetNXObjectTagHilightStatute(ByRef ThisObject() As Body, ByVal ThisHilightStatute As Integer)
        Try
            Dim i As Integer
            For i = 0 To ThisObject.Length - 1
                If ufSess.Obj.AskStatus(ThisObject(i).Tag) = UFConstants.UF_OBJ_ALIVE Then ufSess.Disp.SetHighlight(ThisObject(i).Tag, ThisHilightStatute)
            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SetNXObjectTagHilightStatute(ByRef ThisObject() As Face, ByVal ThisHilightStatute As Integer)
        Try
            Dim i As Integer
            For i = 0 To ThisObject.Length - 1
                If ufSess.Obj.AskStatus(ThisObject(i).Tag) = UFConstants.UF_OBJ_ALIVE Then ufSess.Disp.SetHighlight(ThisObject(i).Tag, ThisHilightStatute)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Joins InPutCrveTags(0) through InPutCrveTags(ThisIndex) inclusive into one non-associative
    ''' single spline with a JoinCurvesBuilder, returning the first entity of the resulting feature
    ''' in OutPutCurveTag. A visible undo mark is set first, so the join can be undone as one step.
    ''' On a failed commit the error appears in a message box and OutPutCurveTag keeps its input
    ''' value; the builder is destroyed either way.
    ''' </summary>
    Public Sub JoinedCurveByNXOpen(ByVal InPutCrveTags() As Tag, ByVal ThisIndex As Integer, ByVal ThisDistTol As Double, ByVal ThisAngleTol As Double, ByRef OutPutCurveTag As Tag)
        Dim theSession As Session = Session.GetSession
        Dim workPart As Part = theSession.Parts.Work
        ' ----------------------------------------------
        '   Menu: Insert->Curve->Join...
        ' ----------------------------------------------
        theSession.SetUndoMark(Session.MarkVisibility.Visible, "Join Curves")
        Dim joinCurveBuilder1 As NXOpen.Features.JoinCurvesBuilder
        joinCurveBuilder1 = workPart.Features.CreateJoinCurvesBuilder(nullNXOpen_Features_Feature)
        joinCurveBuilder1.DistanceTolerance = ThisDistTol
        joinCurveBuilder1.AngleTolerance = ThisAngleTol
        joinCurveBuilder1.CurveOptions.Associative = False
        joinCurveBuilder1.CurveOptions.InputCurveOption = NXOpen.GeometricUtilities.CurveOptions.InputCurve.Dependent
        joinCurveBuilder1.OutputCurveType = NXOpen.Features.JoinCurvesBuilder.OutputCurve.Single_spline
        joinCurveBuilder1.Section.DistanceTolerance = ThisDistTol
        ' The chaining tolerance is kept at 95% of the distance tolerance; for example, 0.01 gives
        ' 0.0095.
        joinCurveBuilder1.Section.ChainingTolerance = 0.95 * ThisDistTol
        joinCurveBuilder1.Section.AngleTolerance = ThisAngleTol
        joinCurveBuilder1.Section.SetAllowedEntityTypes(NXOpen.Section.AllowTypes.CurvesAndPoints)
        Dim IniCurveName(0) As Curve  ''导入的有用的曲线
        Dim rule1(0) As NXOpen.SelectionIntentRule
        ' Each curve is added as its own single-curve rule through the one-element arrays
        ' IniCurveName and rule1, which are refilled on every pass; the help point is taken at
        ' parameter 0.25 on that curve.
        For i As Integer = 0 To ThisIndex
            IniCurveName(0) = NXOpen.Utilities.NXObjectManager.Get(InPutCrveTags(i))
            curveDumbRulePublic = TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleBaseCurveDumb(IniCurveName)
            joinCurveBuilder1.Section.AllowSelfIntersection(True)
            rule1(0) = curveDumbRulePublic
            Dim aPt(2) As Double
            Call AskCurvePt(InPutCrveTags(i), 0.25, aPt)
            Dim Helppoint1 As Point3d
            Helppoint1 = New Point3d(aPt(0), aPt(1), aPt(2))
            Dim aNXObject As NXOpen.NXObject = Nothing
            joinCurveBuilder1.Section.AddToSection(rule1, IniCurveName(0), aNXObject, aNXObject, Helppoint1, NXOpen.Section.Mode.Create, False)
        Next i
        Try
            joinCurveBuilder1.Commit()
            ' Only the first entity of the committed feature is returned.
            Dim TheFeature As NXOpen.NXObject() = joinCurveBuilder1.GetFeature().GetEntities()
            OutPutCurveTag = TheFeature(0).Tag
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            joinCurveBuilder1.Destroy()
        End Try
    End Sub
End Module
