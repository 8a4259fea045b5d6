' Works out how much a character's height must be scaled when text lies on a tire side face, and
' appends each character's splines, lines and arcs to the shared DefStringBuilder. The scale
' routines share a file exchange with GRIP programs: they write query points to
' NormalFacePointName.txt, delete the old NormalFaceValue.txt, run a .grx program, then read the
' new NormalFaceValue.txt, so that order must hold. All geometry is measured from RotCenterPoint
' at angle LocationRotAngle_Ini + LocationRotPhase. Output records consist of optional
' COLOR/FONT/LAYER lines, an ObjName line, a "* Spline"/"* Line" header with coordinate lines,
' and, for splines, a closing "Spline_End".
Option Strict Off
Imports System.Data.OleDb, System.Math
Imports NXOpen, System.Globalization
Imports NXOpen.UF, System.Diagnostics

Partial Module Comput
    '======新Mct Module==========
    '********************************************************************************************************
    ''' <summary>
    ''' This multiplies degrees to give radians.
    ''' </summary>



    '计算时的旋转角度，可用于累积自动旋转角度
    '根据标记点记录的文字定位旋转角度


    '===================================

    '=====================================================
    Public Sub GetAuto2NormalScale(ByVal ThisCenRadius As Double, ByVal ThisCharHight As Double, ByRef ThisAutoScale As Double)
        ' Returns in ThisAutoScale a refined scale. A first guess from the face normal at the
        ' query point is corrected by up to five projection passes until the value that
        ' GetTwoProjvectPointDist writes back differs from ThisCharHight by less than the
        ' tolerance.
        Dim TheTxtFile As System.IO.StreamReader
        Dim NowTolerance As Double
        Dim NormalAngle As Double
        Dim FirstLenSave As Double
        Dim LocationAngle As Double
        Dim NowRotPhase As Double
        Dim NowLenValue As Double
        Dim SavedNowLenToPrj As Double
        Dim NormalPtBoundary() As Double = New Double(2) {}
        Dim NormalPtStartHigh() As Double = New Double(2) {}
        Dim NormalPtEndLow() As Double = New Double(2) {}
        Dim NormalPtEndHigh() As Double = New Double(2) {}
        Dim PrjVector() As Double

        ' Every exit path leaves a usable value, so 1 (no scaling) is set before any test.
        ThisAutoScale = 1.0R
        Try
            ' A negative face index is treated as meaning no side face has been picked, and
            ' scaling is skipped.
            If TheTireSideFaceIndex < 0 Then
                ThisAutoScale = 1.0R
                Exit Sub
            End If

            ' The radius is taken as a magnitude, and radii up to 0.1 exit with the default scale
            ' of 1.
            ThisCenRadius = Abs(ThisCenRadius)
            If ThisCenRadius <= 0.1R Then Exit Sub

            ' Adds the initial angle and the accumulated phase, so the query point follows any
            ' rotation already applied to the text.
            LocationAngle = LocationRotAngle_Ini + LocationRotPhase

            NowRotPhase = LocationAngle
            ' The query point lies ThisCenRadius from RotCenterPoint along LocationAngle, in the
            ' plane of the centre's Z.
            NormalPtBoundary(0) = RotCenterPoint(0) + ThisCenRadius * Cos(NowRotPhase)
            NormalPtBoundary(1) = RotCenterPoint(1) + ThisCenRadius * Sin(NowRotPhase)
            NormalPtBoundary(2) = RotCenterPoint(2)

            ' The file is overwritten (append is False) with X, Y and Z on three lines, each
            ' rounded to 9 decimals; autonormalangle.grx reads the point from this file.
            Dim AutoNormalAngleBoundaryPtWrite As New System.IO.StreamWriter(TheVBtoGripPathName & "\NormalFacePointName.txt", False, System.Text.Encoding.Default)
            AutoNormalAngleBoundaryPtWrite.WriteLine(Math.Round(NormalPtBoundary(0), 9))
            AutoNormalAngleBoundaryPtWrite.WriteLine(Math.Round(NormalPtBoundary(1), 9))
            AutoNormalAngleBoundaryPtWrite.WriteLine(Math.Round(NormalPtBoundary(2), 9))
            AutoNormalAngleBoundaryPtWrite.Close()

            ' The loop below stops once the length residual drops under this value, taken either
            ' from the custom setting or from the NX modelling distance tolerance.
            If UseCustomTolearnce Then
                NowTolerance = TheLineTolearnce
            Else
                ufSess.Modl.AskDistanceTolerance(UG_Curve.NX_Tolerance)
                NowTolerance = UG_Curve.NX_Tolerance
            End If

            Try
                Dim TheStringInput(0) As Object
                TheStringInput(0) = "0"

                ' A failure of the GRIP run is swallowed here. The result file from an earlier call
                ' is removed first, so a failed run leaves no file to read and the Catch below gives 1.
                System.IO.File.Delete(TheVBtoGripPathName & "\NormalFaceValue.txt")
                Try
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\autonormalangle.grx", TheStringInput)
                Catch ex As Exception
                End Try

                ' The GRIP result is read as three lines holding a vector's X, Y and Z; Val turns
                ' text it cannot parse into 0.
                TheTxtFile = New System.IO.StreamReader(TheVBtoGripPathName & "\NormalFaceValue.txt", System.Text.Encoding.Default)
                NormalPtEndLow(0) = Val(TheTxtFile.ReadLine)
                NormalPtEndLow(1) = Val(TheTxtFile.ReadLine)
                NormalPtEndLow(2) = Val(TheTxtFile.ReadLine)
                TheTxtFile.Close()

                ' The angle to +Z is folded into 0..PI/2, so a normal pointing either way gives
                ' the same scale: an angle of 2.0944 rad (120°) becomes 60°.
                NormalAngle = VectAngle(0.0R, 0.0R, 1.0R, NormalPtEndLow(0), NormalPtEndLow(1), NormalPtEndLow(2))
                If NormalAngle > PI / 2.0R Then
                    NormalAngle = PI - NormalAngle
                End If
                ' The first guess is the cosine of the folded angle, e.g. 60° gives 0.5 and a face
                ' square to Z gives 1.
                ThisAutoScale = Cos(NormalAngle)

                ' FirstLenSave holds the in-plane span being searched for; it starts at scale
                ' times height and grows by correction steps.
                FirstLenSave = ThisAutoScale * ThisCharHight
                NowLenValue = FirstLenSave

                SavedNowLenToPrj = NowLenValue
                '求投影方向坐标
                PrjVector = New Double(2) {}
                ' The projection direction is WCS -Z, converted in place to absolute coordinates
                ' because the face query works in ACS.
                PrjVector(0) = 0.0R
                PrjVector(1) = 0.0R
                PrjVector(2) = -1.0R
                MapVectWCS_to_ACS(PrjVector)

                Dim ResultBooleanValue As Boolean
                Dim LoopChkNum As Integer

                ResultBooleanValue = True
                ' The two points bracket the radius by half the span on each side along the same
                ' radial line, so the span stays centred on the query point.
                NormalPtStartHigh(0) = RotCenterPoint(0) + (ThisCenRadius - 0.5R * NowLenValue) * Cos(NowRotPhase)
                NormalPtStartHigh(1) = RotCenterPoint(1) + (ThisCenRadius - 0.5R * NowLenValue) * Sin(NowRotPhase)
                NormalPtStartHigh(2) = RotCenterPoint(2)
                NormalPtEndHigh(0) = RotCenterPoint(0) + (ThisCenRadius + 0.5R * NowLenValue) * Cos(NowRotPhase)
                NormalPtEndHigh(1) = RotCenterPoint(1) + (ThisCenRadius + 0.5R * NowLenValue) * Sin(NowRotPhase)
                NormalPtEndHigh(2) = RotCenterPoint(2)

                LoopChkNum = 0
                ' After each call the residual is ThisCharHight minus the length written back into
                ' SavedNowLenToPrj; if ResultBooleanValue comes back False here, the loop never
                ' runs and the scale stays the cosine guess.
                GetTwoProjvectPointDist(NormalPtEndHigh, NormalPtStartHigh, PrjVector, UG_Curve.TheTireSideFace, SavedNowLenToPrj, ResultBooleanValue)
                NowLenValue = ThisCharHight - SavedNowLenToPrj
                ' The loop ends when a projection fails, when the residual is within tolerance, or
                ' after five correction passes, because LoopChkNum is checked before it is
                ' incremented from 0 up to 5.
                Do While ResultBooleanValue And LoopChkNum <= 4
                    If Abs(NowLenValue) < NowTolerance Then
                        Exit Do
                    End If
                    LoopChkNum += 1
                    ' Each correction is the residual damped by the cosine guess. With height 10,
                    ' scale 0.866 and a returned length of 9.8, the residual 0.2 adds 0.1732, so
                    ' the span grows from 8.66 to 8.8332.
                    NowLenValue = NowLenValue * ThisAutoScale
                    FirstLenSave += NowLenValue
                    NowLenValue = FirstLenSave

                    NormalPtStartHigh(0) = RotCenterPoint(0) + (ThisCenRadius - 0.5R * NowLenValue) * Cos(NowRotPhase)
                    NormalPtStartHigh(1) = RotCenterPoint(1) + (ThisCenRadius - 0.5R * NowLenValue) * Sin(NowRotPhase)
                    NormalPtStartHigh(2) = RotCenterPoint(2)
                    NormalPtEndHigh(0) = RotCenterPoint(0) + (ThisCenRadius + 0.5R * NowLenValue) * Cos(NowRotPhase)
                    NormalPtEndHigh(1) = RotCenterPoint(1) + (ThisCenRadius + 0.5R * NowLenValue) * Sin(NowRotPhase)
                    NormalPtEndHigh(2) = RotCenterPoint(2)

                    GetTwoProjvectPointDist(NormalPtEndHigh, NormalPtStartHigh, PrjVector, UG_Curve.TheTireSideFace, SavedNowLenToPrj, ResultBooleanValue)
                    NowLenValue = ThisCharHight - SavedNowLenToPrj
                Loop
                ' The scale is the final span over the height, e.g. 8.8332 / 10 gives 0.88332.
                ' When a projection fails during the loop, the span already extended in that pass
                ' is kept.
                ThisAutoScale = FirstLenSave / ThisCharHight
            Catch ex As Exception
                ThisAutoScale = 1.0R                '直接定位时自动缩放失败时，用原来的轴向单元倍率缩放
            End Try
        Catch ex As Exception
            ThisAutoScale = 1.0R                '直接定位时自动缩放失败时，用原来的轴向单元倍率缩放
        End Try

    End Sub

    ''' <summary>
    ''' Gives only the cosine of the folded angle between the face normal at the query point and +Z,
    ''' with the same guards, point file and GRIP run as GetAuto2NormalScale but with no projection
    ''' refinement.
    ''' </summary>
    Public Sub GetAutoNormalScale(ByVal ThisCenRadius As Double, ByRef ThisAutoScale As Double)
        Dim TheTxtFile As System.IO.StreamReader
        Dim NormalAngle As Double
        Dim LocationAngle As Double
        Dim NormalPtBoundary() As Double = New Double(2) {}
        Dim NormalPtEndLow() As Double = New Double(2) {}

        ThisAutoScale = 1.0R
        Try
            If TheTireSideFaceIndex < 0 Then
                ThisAutoScale = 1.0R
                Exit Sub
            End If

            ThisCenRadius = Abs(ThisCenRadius)
            If ThisCenRadius <= 0.1R Then Exit Sub

            ' The query point is built the same way as in GetAuto2NormalScale, at ThisCenRadius
            ' along the accumulated location angle.
            LocationAngle = LocationRotAngle_Ini + LocationRotPhase

            NormalPtBoundary(0) = RotCenterPoint(0) + ThisCenRadius * Cos(LocationAngle)
            NormalPtBoundary(1) = RotCenterPoint(1) + ThisCenRadius * Sin(LocationAngle)
            NormalPtBoundary(2) = RotCenterPoint(2)

            Dim AutoNormalAngleBoundaryPtWrite As New System.IO.StreamWriter(TheVBtoGripPathName & "\NormalFacePointName.txt", False, System.Text.Encoding.Default)
            AutoNormalAngleBoundaryPtWrite.WriteLine(Math.Round(NormalPtBoundary(0), 9))
            AutoNormalAngleBoundaryPtWrite.WriteLine(Math.Round(NormalPtBoundary(1), 9))
            AutoNormalAngleBoundaryPtWrite.WriteLine(Math.Round(NormalPtBoundary(2), 9))
            AutoNormalAngleBoundaryPtWrite.Close()

            Try
                Dim TheStringInput(0) As Object
                TheStringInput(0) = "0"

                ' The result file from an earlier call is removed before the run, so a failed GRIP
                ' run makes the read below throw and the Catch returns 1.
                System.IO.File.Delete(TheVBtoGripPathName & "\NormalFaceValue.txt")
                Try
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\autonormalangle.grx", TheStringInput)
                Catch ex As Exception
                End Try

                TheTxtFile = New System.IO.StreamReader(TheVBtoGripPathName & "\NormalFaceValue.txt", System.Text.Encoding.Default)
                NormalPtEndLow(0) = Val(TheTxtFile.ReadLine)
                NormalPtEndLow(1) = Val(TheTxtFile.ReadLine)
                NormalPtEndLow(2) = Val(TheTxtFile.ReadLine)
                TheTxtFile.Close()

                ' The folding matches GetAuto2NormalScale, so both routines agree on the
                ' first-guess cosine for the same point.
                NormalAngle = VectAngle(0.0R, 0.0R, 1.0R, NormalPtEndLow(0), NormalPtEndLow(1), NormalPtEndLow(2))
                If NormalAngle > PI / 2.0R Then
                    NormalAngle = PI - NormalAngle
                End If
                ThisAutoScale = Cos(NormalAngle)
            Catch ex As Exception
                ThisAutoScale = 1.0R                '直接定位时自动缩放失败时，用原来的轴向单元倍率缩放
            End Try
        Catch ex As Exception
            ThisAutoScale = 1.0R                '直接定位时自动缩放失败时，用原来的轴向单元倍率缩放
        End Try
    End Sub

    ''' <summary>
    ''' Measures the scale along the face itself: it samples radial points across ThisHeight, has
    ''' GetFacePoints.grx return matching face points, fits a temporary spline of length
    ''' |ThisHeight| and divides its planar chord by |ThisHeight|.
    ''' </summary>
    Public Sub GetAutoAccurateNormalScale(ByVal ThisCenRadius As Double, ByVal ThisHeight As Double, ByRef ThisAutoAccurateScale As Double)
        Dim TheTxtFile As System.IO.StreamReader
        Dim TheTxTPointFile As System.IO.StreamWriter
        Dim LocationAngle As Double

        Dim ReadNumPt As Integer
        Dim NumSplinePoints As Integer
        Dim TheSplineXpt() As Double
        Dim TheSplineYpt() As Double
        Dim TheSplineZpt() As Double
        Dim XyzLow() As Double = New Double(2) {}
        Dim XyzHigh() As Double
        Dim XyzZero() As Double
        Dim RemainPt() As Double
        Dim ReadString As String
        Dim TheSplineTag As Tag

        Dim ThisDistValue1 As Double
        Dim Step2_Height As Double

        ThisAutoAccurateScale = 1.0R
        Try
            ' Besides the face and radius guards, heights under 0.05 in magnitude keep the scale
            ' at 1.
            If TheTireSideFaceIndex < 0 Then Exit Sub
            ThisCenRadius = Abs(ThisCenRadius)
            If ThisCenRadius <= 0.1R Then Exit Sub

            If Abs(ThisHeight) < 0.05R Then Exit Sub

            ' Gives the number of segments: height 12 with ArcMaxExplodeLength 2 gives 6. CInt
            ' rounds to the nearest integer, and the count is raised to at least MinSplinePtIndex.
            NumSplinePoints = CInt(Abs(ThisHeight / ArcMaxExplodeLength))
            If NumSplinePoints < MinSplinePtIndex Then NumSplinePoints = MinSplinePtIndex

            ' The step keeps the sign of ThisHeight, so a negative height samples inward from the
            ' radius toward the centre.
            Step2_Height = ThisHeight / NumSplinePoints
            TheTxTPointFile = New System.IO.StreamWriter(TheVBtoGripPathName & "\NormalFacePointName.txt", False, System.Text.Encoding.Default)
            LocationAngle = LocationRotAngle_Ini + LocationRotPhase
            ' Writes NumSplinePoints + 1 points, indices 0 through NumSplinePoints, running from
            ' ThisCenRadius to ThisCenRadius + ThisHeight along the location angle.
            For ReadNumPt = 0 To NumSplinePoints
                XyzLow(0) = RotCenterPoint(0) + (ThisCenRadius + Step2_Height * ReadNumPt) * Cos(LocationAngle)
                XyzLow(1) = RotCenterPoint(1) + (ThisCenRadius + Step2_Height * ReadNumPt) * Sin(LocationAngle)
                XyzLow(2) = RotCenterPoint(2)
                TheTxTPointFile.WriteLine(Math.Round(XyzLow(0), 9))
                TheTxTPointFile.WriteLine(Math.Round(XyzLow(1), 9))
                TheTxTPointFile.WriteLine(Math.Round(XyzLow(2), 9))
            Next ReadNumPt

            ' The underscore line marks the end of the point list in the file passed to GRIP.
            TheTxTPointFile.WriteLine("_____")
            TheTxTPointFile.Close()

            ' Each array has room for exactly as many points as were written. If the GRIP result
            ' held more triples, the index would overflow and the Catch would return 1.
            TheSplineXpt = New Double(NumSplinePoints) {}
            TheSplineYpt = New Double(NumSplinePoints) {}
            TheSplineZpt = New Double(NumSplinePoints) {}

            XyzZero = New Double(2) {}
            XyzHigh = New Double(2) {}
            RemainPt = New Double(2) {}

            Try
                Dim TheStringInput(0) As Object

                TheStringInput(0) = "0"

                System.IO.File.Delete(TheVBtoGripPathName & "\NormalFaceValue.txt")
                Try
                    TheSess.ExecuteGrip(The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\GetFacePoints.grx", TheStringInput)
                Catch ex As Exception
                End Try

                TheTxtFile = New System.IO.StreamReader(TheVBtoGripPathName & "\NormalFaceValue.txt", System.Text.Encoding.Default)

                ' ReadNumPt ends as the index of the last point stored, not the count; this is the
                ' value passed to the spline builder.
                ReadNumPt = -1
                Do While Not TheTxtFile.EndOfStream
                    ReadString = TheTxtFile.ReadLine
                    ' Reading stops at a line containing four underscores or at end of file; each
                    ' point otherwise takes three consecutive lines.
                    If ReadString.Contains("____") Then Exit Do
                    ReadNumPt += 1
                    XyzZero(0) = Val(ReadString)

                    ReadString = TheTxtFile.ReadLine
                    XyzZero(1) = Val(ReadString)

                    ReadString = TheTxtFile.ReadLine
                    XyzZero(2) = Val(ReadString)

                    ' The returned points are converted from WCS to ACS before storing, since the
                    ' spline is created in absolute coordinates.
                    MapWCS_to_ACS(XyzZero)

                    TheSplineXpt(ReadNumPt) = XyzZero(0)
                    TheSplineYpt(ReadNumPt) = XyzZero(1)
                    TheSplineZpt(ReadNumPt) = XyzZero(2)
                Loop

                TheTxtFile.Close()

                CreateSplineThroughPtsWithoutSlop(TheSplineXpt, TheSplineYpt, TheSplineZpt, ReadNumPt, TheSplineTag)

                ' The temporary spline is set to the length |ThisHeight| through the NX curve
                ' edit-length call, so its far end marks where the height ends along the face.
                ufSess.Curve.EditLength(TheSplineTag, 2, Abs(ThisHeight), 2, 0)

                ' The start point is the first stored face point, mapped back to WCS with Z
                ' dropped, so the distance below is measured in the WCS XY plane.
                XyzHigh(0) = TheSplineXpt(0)
                XyzHigh(1) = TheSplineYpt(0)
                XyzHigh(2) = TheSplineZpt(0)

                MapACS_to_WCS(XyzHigh)
                XyzHigh(2) = 0.0R

                ' The far end is read at curve parameter 1.0 and flattened to WCS Z = 0 in the
                ' same way.
                AskCurvePt(TheSplineTag, 1.0R, RemainPt)
                MapACS_to_WCS(RemainPt)
                RemainPt(2) = 0.0R

                ' Gives the planar chord over the height. A face curve of length 10 whose ends are
                ' 8.5 apart in WCS XY gives 0.85.
                ThisDistValue1 = AskTwoPointDistance(XyzHigh, RemainPt)
                ThisAutoAccurateScale = ThisDistValue1 / Abs(ThisHeight)
                '=========处理完毕
                ufSess.Obj.DeleteObject(TheSplineTag)

                '================
            Catch ex As Exception
                ' TheTxtFile is still Nothing if the failure came before the reader was opened,
                ' hence the check.
                If TheTxtFile IsNot Nothing Then TheTxtFile.Close()
                ThisAutoAccurateScale = 1.0R

            End Try
        Catch ex As Exception
            ThisAutoAccurateScale = 1.0R

        End Try
    End Sub

    ''' <summary>
    ''' Emits each spline of ThisChar as a GRIP text record, transforming every point and its
    ''' tangent according to the active placement flags. The results go to the shared
    ''' xTemp/yTemp/zTemp and VectX/VectY/VectZ buffers at indices 1..PtNum before being offset by
    ''' RotCenterPoint and appended.
    ''' </summary>
    Private Sub LineToSplineToGrip(ByRef ThisChar As UnitFontFormat, ByVal ThisAsc As Integer, ByVal Index As Integer, ByVal ThisFacHor As Double, ByVal ThisColorNum As Integer)
        Dim NumSplin As Integer
        Dim j As Integer
        Dim spline1 As Integer
        Dim PtNum As Integer
        Dim cFac As Double
        Dim Pt As Double() = New Double(2) {}
        Dim Vect As Double() = New Double(2) {}
        Dim GripPhase As Double
        Dim Vect1 As Double() = New Double(2) {}
        Dim Vect2 As Double() = New Double(2) {}
        Dim ObjColor As Integer

        ObjColor = 1
        NumSplin = ThisChar.NumSpline
        ' Splines are numbered from 1, so a character with no splines appends nothing.
        If NumSplin < 1 Then Exit Sub

        For spline1 = 1 To NumSplin

            ' These per-spline defaults are written to module-level fields, so they stay set for
            ' whatever code runs after this loop.
            ColorDefault = ThisChar.SplineObj(spline1).ColorDefault
            FontDefault = ThisChar.SplineObj(spline1).FontDefault
            LayerDefault = ThisChar.SplineObj(spline1).LayerDefault

            Dim TempOptionValue As Integer
            TempOptionValue = ThisChar.SplineObj(spline1).AdditionAttrib

            ' With UseLibOwenSetup, the colour comes from the custom colour or the spline's own
            ' default; otherwise the NX default colour is used, but then no COLOR line is written
            ' below.
            If UseLibOwenSetup Then
                If UseCustomColor Then
                    ObjColor = TheTextColor
                Else
                    ObjColor = ColorDefault
                End If
            Else
                ObjColor = NX_OBJ_DefaultColor
            End If

            ' Attribute lines are written only with UseLibOwenSetup and only for values above 0,
            ' so 0 means keep the current setting.
            If UseLibOwenSetup And ObjColor > 0 Then
                DefStringBuilder.Append("COLOR=" & Format(ObjColor) & ControlChars.Lf)
            End If

            If UseLibOwenSetup And FontDefault > 0 Then
                DefStringBuilder.Append("FONT=" & Format(FontDefault) & ControlChars.Lf)
            End If

            If UseLibOwenSetup And LayerDefault > 0 Then
                DefStringBuilder.Append("LAYER=" & Format(LayerDefault) & ControlChars.Lf)
            End If

            '2015年8月20增加的属性
            DefStringBuilder.Append("ObjName=" & TheCurrentChar & ControlChars.Lf)


            ' Gives the factor from unit-font units to the character height of this text's colour
            ' group: height 5 on a unit height of 10 gives 0.5.
            cFac = CharHeight(FinalTxt(Index).NumColor) / ThisChar.UnitHeigh

            PtNum = ThisChar.SplineObj(spline1).NumPoint

            '这里要判断，是否增大阵列的存储大小==========
            If PtNum > TheSplinePtNumBoundary Then
                ' The shared buffers are reallocated to PtNum + 1 entries whenever a spline has
                ' more points than TheSplinePtNumBoundary, since indices 1..PtNum are used.
                xTemp = New Double(PtNum) {}
                yTemp = New Double(PtNum) {}
                zTemp = New Double(PtNum) {}
                VectX = New Double(PtNum) {}
                VectY = New Double(PtNum) {}
                VectZ = New Double(PtNum) {}
            End If
            '=============================
            For j = 1 To PtNum
                Pt(0) = ThisChar.SplineObj(spline1).xPt(j)
                Pt(1) = ThisChar.SplineObj(spline1).yPt(j)
                Pt(2) = ThisChar.SplineObj(spline1).zPt(j)

                Vect(0) = ThisChar.SplineObj(spline1).xTan(j)
                Vect(1) = ThisChar.SplineObj(spline1).yTan(j)
                Vect(2) = ThisChar.SplineObj(spline1).zTan(j)

                ' A tangent cannot be carried through the non-linear placement directly, so two
                ' points TheVectComputLength either side of Pt along it are transformed too, and
                ' their normalised difference becomes the new tangent.
                If DrawTextToArc And OptIdcate(3) Then
                    Vect1(0) = Pt(0) - TheVectComputLength * Vect(0)
                    Vect1(1) = Pt(1) - TheVectComputLength * Vect(1)
                    Vect1(2) = Pt(2) - TheVectComputLength * Vect(2)
                    Vect2(0) = Pt(0) + TheVectComputLength * Vect(0)
                    Vect2(1) = Pt(1) + TheVectComputLength * Vect(1)
                    Vect2(2) = Pt(2) + TheVectComputLength * Vect(2)

                    PtComputOnly(Pt, cFac, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                    OnlyRotHorLine(Pt)

                    PtComputOnly(Vect1, cFac, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                    OnlyRotHorLine(Vect1)

                    PtComputOnly(Vect2, cFac, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                    OnlyRotHorLine(Vect2)

                    Vect(0) = Vect2(0) - Vect1(0)
                    Vect(1) = Vect2(1) - Vect1(1)
                    Vect(2) = Vect2(2) - Vect1(2)
                    UnitVect(Vect)
                End If

                ' This step works on Pt and Vect as left by the OptIdcate(3) step. When both flags
                ' are set, the vertical rotation applies on top of the horizontal one.
                If DrawTextToArc And OptIdcate(1) Then
                    Vect1(0) = Pt(0) - TheVectComputLength * Vect(0)
                    Vect1(1) = Pt(1) - TheVectComputLength * Vect(1)
                    Vect1(2) = Pt(2) - TheVectComputLength * Vect(2)
                    Vect2(0) = Pt(0) + TheVectComputLength * Vect(0)
                    Vect2(1) = Pt(1) + TheVectComputLength * Vect(1)
                    Vect2(2) = Pt(2) + TheVectComputLength * Vect(2)

                    PtComputOnly(Pt, cFac, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                    OnlyRotVerLine(Pt)

                    PtComputOnly(Vect1, cFac, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                    OnlyRotVerLine(Vect1)

                    PtComputOnly(Vect2, cFac, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                    OnlyRotVerLine(Vect2)

                    Vect(0) = Vect2(0) - Vect1(0)
                    Vect(1) = Vect2(1) - Vect1(1)
                    Vect(2) = Vect2(2) - Vect1(2)
                    UnitVect(Vect)
                End If

                ' Exactly one of the following branches handles the point: the DrawTextToIni
                ' branch, the branch for plain placement without arc drawing, or the arc branch
                ' whose sub-steps depend on the OptIdcate flags.
                If DrawTextToIni Then
                    If StartWidthIniText Then
                        ' In this mode the point goes through PtTrueComput, and the tangent is
                        ' only normalised with no further transform.
                        PtTrueComput(Pt, cFac, Index, ThisFacHor)
                        xTemp(j) = Pt(0)
                        yTemp(j) = Pt(1)
                        zTemp(j) = Pt(2)
                        UnitVect(Vect)
                        VectX(j) = Vect(0)
                        VectY(j) = Vect(1)
                        VectZ(j) = Vect(2)
                    Else
                        PtComput(Pt, cFac, Index, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                        xTemp(j) = Pt(0)
                        yTemp(j) = Pt(1)
                        zTemp(j) = Pt(2)
                        VectComput(Vect, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                        UnitVect(Vect)
                        VectX(j) = Vect(0)
                        VectY(j) = Vect(1)
                        VectZ(j) = Vect(2)
                    End If
                ElseIf Not DrawTextToArc Then
                    PtComput(Pt, cFac, Index, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                    xTemp(j) = Pt(0)
                    yTemp(j) = Pt(1)
                    zTemp(j) = Pt(2)
                    VectComput(Vect, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                    UnitVect(Vect)
                    VectX(j) = Vect(0)
                    VectY(j) = Vect(1)
                    VectZ(j) = Vect(2)
                Else
                    ' For arc drawing, the point is scaled without placement, then rotated onto
                    ' the arc; the tangent is rotated about Z by the same phase.
                    If OptIdcate(0) Then
                        PtComputOnly(Pt, cFac, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                        PtOnlyRot(Pt, Index)
                        xTemp(j) = Pt(0)
                        yTemp(j) = Pt(1)
                        zTemp(j) = Pt(2)
                        VectComput(Vect, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                        ' The phase is the text's X centre turned into an angle on RotateRadius: X
                        ' 31.4 on radius 100 gives -0.314 rad.
                        GripPhase = -FinalTxt(Index).cPt_X / RotateRadius
                        Rot_z(Vect, GripPhase)
                        UnitVect(Vect)
                        VectX(j) = Vect(0)
                        VectY(j) = Vect(1)
                        VectZ(j) = Vect(2)
                    End If

                    ' Pt was already transformed by the OptIdcate(3) or OptIdcate(1) step above,
                    ' so here it is only rotated onto the arc.
                    If OptIdcate(3) Or OptIdcate(1) Then
                        PtOnlyRot(Pt, Index)
                        xTemp(j) = Pt(0)
                        yTemp(j) = Pt(1)
                        zTemp(j) = Pt(2)
                        GripPhase = -FinalTxt(Index).cPt_X / RotateRadius
                        Rot_z(Vect, GripPhase)
                        UnitVect(Vect)
                        VectX(j) = Vect(0)
                        VectY(j) = Vect(1)
                        VectZ(j) = Vect(2)
                    End If

                    ' Uses the same two-point tangent method, but through the full PtComput and
                    ' PtRotateComput chain. The stored values replace any written by the earlier
                    ' sub-steps for this point.
                    If OptIdcate(2) Then
                        Vect1(0) = Pt(0) - TheVectComputLength * Vect(0)
                        Vect1(1) = Pt(1) - TheVectComputLength * Vect(1)
                        Vect1(2) = Pt(2) - TheVectComputLength * Vect(2)
                        Vect2(0) = Pt(0) + TheVectComputLength * Vect(0)
                        Vect2(1) = Pt(1) + TheVectComputLength * Vect(1)
                        Vect2(2) = Pt(2) + TheVectComputLength * Vect(2)

                        PtComput(Pt, cFac, Index, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                        PtComput(Vect1, cFac, Index, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                        PtComput(Vect2, cFac, Index, ThisFacHor, GetNowNormalFac(Pt, Index), ThisColorNum)
                        PtRotateComput(Pt)
                        PtRotateComput(Vect1)
                        PtRotateComput(Vect2)

                        Vect(0) = Vect2(0) - Vect1(0)
                        Vect(1) = Vect2(1) - Vect1(1)
                        Vect(2) = Vect2(2) - Vect1(2)
                        UnitVect(Vect)

                        xTemp(j) = Pt(0)
                        yTemp(j) = Pt(1)
                        zTemp(j) = Pt(2)
                        VectX(j) = Vect(0)
                        VectY(j) = Vect(1)
                        VectZ(j) = Vect(2)
                    End If

                End If
            Next j

            ' A non-zero AdditionAttrib is carried in the header as "* Spline_n".
            If TempOptionValue = 0 Then
                DefStringBuilder.Append("* Spline" & ControlChars.Lf)
            Else
                DefStringBuilder.Append("* Spline_" & TempOptionValue.ToString & ControlChars.Lf)
            End If

            ' Coordinates are computed relative to RotCenterPoint and shifted here. Each record
            ' line is x,y,z followed by the unit tangent tx,ty,tz.
            For j = 1 To PtNum
                xTemp(j) = xTemp(j) + RotCenterPoint(0)
                yTemp(j) = yTemp(j) + RotCenterPoint(1)
                zTemp(j) = zTemp(j) + RotCenterPoint(2)
                DefStringBuilder.Append(Format(xTemp(j)) & "," & Format(yTemp(j)) & "," & Format(zTemp(j)) & "," & Format(VectX(j)) & "," & Format(VectY(j)) & "," & Format(VectZ(j)) & ControlChars.Lf)
            Next j
            ' Closes the spline record; each spline gets its own attribute lines, header and end
            ' marker.
            DefStringBuilder.Append("Spline_End" & ControlChars.Lf)
        Next spline1

    End Sub

    ''' <summary>
    ''' Appends one straight segment as a "* Line" record, skipping segments whose ends coincide in
    ''' X and Y after rounding to RoundRemain places; Z is not checked. With RoundRemain 4, ends
    ''' 0.00001 apart in X and equal in Y are skipped.
    ''' </summary>
    Private Sub LineOut(ByVal sPt() As Double, ByVal ePt() As Double, ByVal ThisAddition As Integer)
        '增加下面的判断，设定线段两端点非退化到一点
        If (Round(sPt(0) - ePt(0), RoundRemain) <> 0.0R) Or (Round(sPt(1) - ePt(1), RoundRemain) <> 0.0R) Then
            ' Array parameters passed ByVal still share their elements, so the caller's sPt and
            ' ePt are shifted by RotCenterPoint here.
            sPt(0) = sPt(0) + RotCenterPoint(0)
            sPt(1) = sPt(1) + RotCenterPoint(1)
            sPt(2) = sPt(2) + RotCenterPoint(2)
            ePt(0) = ePt(0) + RotCenterPoint(0)
            ePt(1) = ePt(1) + RotCenterPoint(1)
            ePt(2) = ePt(2) + RotCenterPoint(2)

            ' A non-zero ThisAddition is carried in the header as "* Line_n", matching the spline
            ' header format.
            If ThisAddition = 0 Then
                DefStringBuilder.Append("* Line" & ControlChars.Lf)
            Else
                DefStringBuilder.Append("* Line_" & ThisAddition.ToString & ControlChars.Lf)
            End If

            ' Both ends are written as six rounded values on one line: start x,y,z then end x,y,z.
            DefStringBuilder.Append(Round(sPt(0), RoundRemain) & "," & Round(sPt(1), RoundRemain) & "," & Round(sPt(2), RoundRemain) & "," & Round(ePt(0), RoundRemain) & "," & Round(ePt(1), RoundRemain) & "," & Round(ePt(2), RoundRemain) & ControlChars.Lf)
        End If

    End Sub

    ''' <summary>
    ''' Appends the arcs of character ThisAsc to the GRIP output. It can first add arcs through
    ''' AddArcSub according to the current box's options, then adjusts and scales each arc and hands
    ''' it to the arc writer that matches the placement mode.
    ''' </summary>
    Private Sub ArcDrawToUGNX(ByVal ThisChar() As UnitFontFormat, ByVal ThisAsc As Integer, ByVal Index As Integer, ByVal ThisColorNum As Integer)
        '按字符输出到Grip Defstring ============
        Dim arc As Integer
        Dim NumArc As Integer
        Dim CirCen(2) As Double
        Dim CirSt(2) As Double
        Dim CirEd(2) As Double
        Dim CirStAngle As Double
        Dim CirEdAngle As Double
        Dim CirRadius As Double
        Dim ObjColor As Integer
        Dim TempOptionValue As Integer

        Dim NowCharHei As Double

        Dim NowCharHorFac As Double

        ObjColor = 1
        ' Nothing is written when only the part profile is drawn, or when text curves are hidden
        ' while the font boundary or the character form is active.
        If DrawOnlyUsePartProfile Then Exit Sub
        If ID_DrawFontBoundary Or HzkFormBeenOpen Then
            If HideTextCurve Then Exit Sub
        End If

        ' The count starts from the stored NumArcBak, and the count after any added arcs is
        ' written to NumArc.
        NumArc = ThisChar(ThisAsc).NumArcBak

        '在这里加上对Ini文件的追加/选择的功能======================================================
        If AddArcChkNow Then
            If TheTextFormatParam(CurrentBox - 1).AddArcOption = 0 Then
                AddArcSub(ThisChar, ThisAsc, NumArc)
            End If
            If TheTextFormatParam(CurrentBox - 1).AddArcOption = 1 Then
                If ThisAsc <> 32 Then
                    AddArcSub(ThisChar, ThisAsc, NumArc)
                End If
            End If

            If TheTextFormatParam(CurrentBox - 1).AddArcOption = 2 Then
                ' Select Case stops at the first matching slot, so a code set in several slots
                ' still adds arcs only once.
                Select Case ThisAsc
                    Case TheTextFormatParam(CurrentBox - 1).AddArcCharAsc1
                        AddArcSub(ThisChar, ThisAsc, NumArc)
                    Case TheTextFormatParam(CurrentBox - 1).AddArcCharAsc2
                        AddArcSub(ThisChar, ThisAsc, NumArc)
                    Case TheTextFormatParam(CurrentBox - 1).AddArcCharAsc3
                        AddArcSub(ThisChar, ThisAsc, NumArc)
                    Case TheTextFormatParam(CurrentBox - 1).AddArcCharAsc4
                        AddArcSub(ThisChar, ThisAsc, NumArc)
                    Case TheTextFormatParam(CurrentBox - 1).AddArcCharAsc5
                        AddArcSub(ThisChar, ThisAsc, NumArc)
                End Select
            End If
        End If
        '=================================================================

        ThisChar(ThisAsc).NumArc = NumArc
        ' Arcs are numbered from 1; a character whose final count is below 1 appends nothing.
        If NumArc < 1 Then Exit Sub

        For arc = 1 To NumArc
            ' Attribute lines follow the same colour, font and layer rules as the spline output.
            ' Without OutToGrip the arcs are still read and adjusted, but nothing is appended.
            If OutToGrip Then
                ColorDefault = ThisChar(ThisAsc).ArcObj(arc).ColorDefault
                FontDefault = ThisChar(ThisAsc).ArcObj(arc).FontDefault
                LayerDefault = ThisChar(ThisAsc).ArcObj(arc).LayerDefault

                TempOptionValue = ThisChar(ThisAsc).ArcObj(arc).AdditionAttrib

                If UseLibOwenSetup Then
                    If UseCustomColor Then
                        ObjColor = TheTextColor
                    Else
                        ObjColor = ColorDefault
                    End If
                Else
                    ObjColor = NX_OBJ_DefaultColor
                End If

                If UseLibOwenSetup And ObjColor > 0 Then
                    DefStringBuilder.Append("COLOR=" & Format(ObjColor) & ControlChars.Lf)
                End If

                If UseLibOwenSetup And FontDefault > 0 Then
                    DefStringBuilder.Append("FONT=" & Format(FontDefault) & ControlChars.Lf)
                End If

                If UseLibOwenSetup And LayerDefault > 0 Then
                    DefStringBuilder.Append("LAYER=" & Format(LayerDefault) & ControlChars.Lf)
                End If

                '2015年8月20增加的属性
                DefStringBuilder.Append("ObjName=" & TheCurrentChar & ControlChars.Lf)

            End If

            ' Same unit-to-height factor as cFac in LineToSplineToGrip, passed to the writer
            ' rather than applied here.
            NowCharHei = CharHeight(FinalTxt(Index).NumColor) / ThisChar(ThisAsc).UnitHeigh

            CirSt(0) = ThisChar(ThisAsc).ArcObj(arc).sPt_x
            CirSt(1) = ThisChar(ThisAsc).ArcObj(arc).sPt_y
            CirSt(2) = ThisChar(ThisAsc).ArcObj(arc).sPt_z

            CirCen(0) = ThisChar(ThisAsc).ArcObj(arc).cPt_x
            CirCen(1) = ThisChar(ThisAsc).ArcObj(arc).cPt_y
            CirCen(2) = ThisChar(ThisAsc).ArcObj(arc).cPt_z

            CirEd(0) = ThisChar(ThisAsc).ArcObj(arc).ePt_x
            CirEd(1) = ThisChar(ThisAsc).ArcObj(arc).ePt_y
            CirEd(2) = ThisChar(ThisAsc).ArcObj(arc).ePt_z

            ' For colour group 1 with TypeLineDist 3, the arc is moved vertically in unit-font
            ' coordinates. With CharHeight(0) = 8 and CharHeight(1) = 10, mode 1 lowers Y by 2 * 5
            ' / 10 = 1 and mode 3 raises it by 1.
            If ThisColorNum = 1 And TypeLineDist = 3 Then
                If FontAlignHorMth = 1 Then
                    CirSt(1) = CirSt(1) - (CharHeight(1) - CharHeight(0)) * 5.0R / CharHeight(1)
                    CirCen(1) = CirCen(1) - (CharHeight(1) - CharHeight(0)) * 5.0R / CharHeight(1)
                    CirEd(1) = CirEd(1) - (CharHeight(1) - CharHeight(0)) * 5.0R / CharHeight(1)
                End If
                If FontAlignHorMth = 3 Then
                    CirSt(1) = CirSt(1) + (CharHeight(1) - CharHeight(0)) * 5.0R / CharHeight(1)
                    CirCen(1) = CirCen(1) + (CharHeight(1) - CharHeight(0)) * 5.0R / CharHeight(1)
                    CirEd(1) = CirEd(1) + (CharHeight(1) - CharHeight(0)) * 5.0R / CharHeight(1)
                End If
                ' The user offset is always added in this case: FontAlignHorDefValue 2 with
                ' CharHeight(1) = 10 raises Y by 2.
                CirSt(1) = CirSt(1) + FontAlignHorDefValue * 10.0R / CharHeight(1)
                CirCen(1) = CirCen(1) + FontAlignHorDefValue * 10.0R / CharHeight(1)
                CirEd(1) = CirEd(1) + FontAlignHorDefValue * 10.0R / CharHeight(1)
            End If

            ' Stored arc angles are in degrees; the writers receive radians.
            CirStAngle = ThisChar(ThisAsc).ArcObj(arc).stAngle * PiDivBy180
            CirEdAngle = ThisChar(ThisAsc).ArcObj(arc).edAngle * PiDivBy180
            CirRadius = ThisChar(ThisAsc).ArcObj(arc).Radius

            ' The horizontal factor combines the character's own horizontal scale with the colour
            ' group's factor.
            NowCharHorFac = CharIndividualHorScale(ThisAsc, ThisColorNum, ThisChar(ThisAsc).UnitWith) * CharFacHor(ThisColorNum)
            If OutToGrip Then
                ' The same condition that routes spline points to PtTrueComput picks ArcTrueToGrip
                ' here, so arcs and splines of a character are placed in the same mode.
                If DrawTextToIni And StartWidthIniText Then
                    ArcTrueToGrip(CirCen, CirRadius, CirStAngle, CirEdAngle, CirSt, CirEd, NowCharHei, Index, NowCharHorFac, TempOptionValue)
                Else
                    ArcOutToGripTrueOrSpline(CirCen, CirRadius, CirStAngle, CirEdAngle, CirSt, CirEd, NowCharHei, Index, NowCharHorFac, TempOptionValue, ThisColorNum)
                End If
            End If

        Next arc
    End Sub


End Module
