' Turns the stored spline outlines of text characters into text records appended to
' DefStringBuilder, and provides small 3D vector helpers. SplineToGrip walks every spline of one
' character and transforms each point and tangent. Plain text uses PtComput and VectComput. Text
' on an arc uses PtComputOnly, OnlyRotHorLine, OnlyRotVerLine, PtOnlyRot and PtRotateComput. The
' results are shifted by RotCenterPoint and written as "* Spline" ... "Spline_End" blocks.
' ArcOutToUg writes a three-point arc the same way, as a spline rotated about RotCenterPoint, or
' hands a nearly straight one to LineOut. Many helpers keep intermediate values in module-level
' fields such as TheR_temp, TheX_temp, Angle_PtRotateComput, sPt_Map and inputPoint_Map, so any
' routine sharing one of those fields overwrites it.
Option Strict Off
Imports System
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Positioning
Imports System.Text
Imports NXOpen.Drawings
Imports NXOpen.PreferencesBuilder
Imports NXOpen.GeometricUtilities
Imports NXOpen.Features

Partial Module Comput

    ''' <summary>
    ''' Degrees per radian, 180/PI.
    ''' </summary>
    ''' <summary>
    ''' Decimal digits passed to Math.Round in VectAngle.
    ''' </summary>
    ''' <summary>
    ''' Decimal digits passed to Math.Round in UnitVect.
    ''' </summary>

    '############################################################################################################################
    '    手工输入文字的对齐模式和修正
    '############################################################################################################################

    '#扩充功能
    '#创建字符串

    '旋转中心偏置点

    '每个字符的可选选项

#Region "Spline"
    '    绘制SPline曲线

    Private Sub SplineToGrip(ByRef ThisChar() As UnitFontFormat, ByVal ThisAsc As Integer, ByVal Index As Integer, ByVal ThisColorNum As Integer)
        Dim ii As Integer                      'ii 曲线数
        Dim jj As Integer                      'jj 点数
        Dim nn As Integer
        ' PtTemp, Pt1Temp, Pt2Temp and VectTemp are reused for every point. Pt1Temp and Pt2Temp
        ' are only filled in the branches that derive a tangent from two neighbouring points.
        Dim PtTemp(2) As Double
        Dim VectTemp(2) As Double
        Dim Pt1Temp(2) As Double
        Dim Pt2Temp(2) As Double
        Dim VectTemp1(2) As Double
        Dim Fac As Double
        Dim EveryRealHorInScale As Double
        ' EveryRealHorInScale is the character's own horizontal scale times the colour group's
        ' factor. It multiplies the x of every point and tangent, so a negative value mirrors the
        ' glyph.
        EveryRealHorInScale = CharIndividualHorScale(ThisAsc, ThisColorNum, ThisChar(ThisAsc).UnitWith) * CharFacHor(ThisColorNum)
        Dim TheColorNum As Integer
        ' Default colour number; each spline overwrites it before any COLOR line is written.
        TheColorNum = 1

        '#扩充功能
        If DrawOnlyUsePartProfile = False Then
            ' When the font boundary is drawn or the font form is open, and text curves are
            ' hidden, nothing at all is written for this character.
            If (ID_DrawFontBoundary = True Or HzkFormBeenOpen = True) And HideTextCurve = True Then

            Else
                '#扩充功能

                With ThisChar(ThisAsc)
                    ' The spline loop runs from 1 to NumSpline, so a character with zero splines
                    ' appends nothing.
                    nn = .NumSpline

                    For ii = 1 To nn

                        ' The per-spline colour, font and layer go into module fields, which keep
                        ' the last spline's values after the call returns.
                        ColorDefault = .SplineObj(ii).ColorDefault
                        FontDefault = .SplineObj(ii).FontDefault
                        LayerDefault = .SplineObj(ii).LayerDefault
                        Dim ThisAddition As Integer
                        ThisAddition = .SplineObj(ii).AdditionAttrib
                        ' With UseLibOwenSetup on, the colour is either TheTextColor or the
                        ' spline's own default. With it off, it is NX_OBJ_DefaultColor, but then
                        ' no COLOR line is emitted anyway.
                        If UseLibOwenSetup = True Then
                            If UseCustomColor = True Then
                                TheColorNum = TheTextColor
                            Else
                                TheColorNum = ColorDefault
                            End If
                        Else
                            TheColorNum = UG_Curve.NX_OBJ_DefaultColor
                        End If
                        ' COLOR, FONT and LAYER lines are written only when UseLibOwenSetup is on
                        ' and the value is positive, so zero or negative values produce no line.
                        If UseLibOwenSetup = True And TheColorNum > 0 Then
                            DefStringBuilder.Append("COLOR=" & Format(TheColorNum, "") & Chr(10))
                        End If

                        If UseLibOwenSetup = True And FontDefault > 0 Then
                            DefStringBuilder.Append("FONT=" & Format(FontDefault, "") & Chr(10))
                        End If

                        If UseLibOwenSetup = True And LayerDefault > 0 Then
                            DefStringBuilder.Append("LAYER=" & Format(LayerDefault, "") & Chr(10))
                        End If
                        ' The ObjName line is written for every spline, whatever the setup flags
                        ' are.
                        DefStringBuilder.Append("ObjName=" & TheCurrentChar & Chr(10))
                        ' Fac converts glyph units to model size. For example, CharHeight 5 and
                        ' UnitHeigh 100 give 0.05, so a unit y of 40 becomes 2 before HeightScale
                        ' is applied.
                        Fac = CharHeight(FinalTxt(Index).NumColor) / (ThisChar(ThisAsc).UnitHeigh)
                        jj = .SplineObj(ii).NumPoint
                        ' The shared buffers are reallocated only when this spline has more points
                        ' than TheSplinePtNumBoundary. Otherwise the existing buffers are reused,
                        ' so their current size must already cover jj.
                        If jj > TheSplinePtNumBoundary Then
                            ReDim xTemp(jj)
                            ReDim yTemp(jj)
                            ReDim zTemp(jj)
                            ReDim VectX(jj)
                            ReDim VectY(jj)
                            ReDim VectZ(jj)
                        End If
                        ' Point arrays are 1-based; element 0 of the buffers is never written
                        ' here.
                        For i2 As Integer = 1 To jj
                            PtTemp(0) = .SplineObj(ii).xPt(i2)
                            PtTemp(1) = .SplineObj(ii).yPt(i2)
                            PtTemp(2) = .SplineObj(ii).zPt(i2)
                            ' For colour group 1 under TypeLineDist 3, raw y is shifted down
                            ' (FontAlignHorMth 1) or up (mode 3) by the height difference, then by
                            ' FontAlignHorDefValue. For example, CharHeight(1)=10 and
                            ' CharHeight(0)=6 in mode 1 lower y by 4*5/10=2.
                            If ThisColorNum = 1 And TypeLineDist = 3 Then
                                If FontAlignHorMth = 1 Then
                                    PtTemp(1) = PtTemp(1) - (CharHeight(1) - CharHeight(0)) * 5.0 / CharHeight(1)
                                End If
                                If FontAlignHorMth = 3 Then
                                    PtTemp(1) = PtTemp(1) + (CharHeight(1) - CharHeight(0)) * 5.0 / CharHeight(1)
                                End If
                                PtTemp(1) = PtTemp(1) + FontAlignHorDefValue * 10.0 / CharHeight(1)
                            End If

                            ' The raw tangent is read in glyph units and is transformed by
                            ' whichever branch below applies.
                            VectTemp(0) = .SplineObj(ii).xTan(i2)
                            VectTemp(1) = .SplineObj(ii).yTan(i2)
                            VectTemp(2) = .SplineObj(ii).zTan(i2)

                            '#扩充功能
                            If DrawTextToArc = True And OptIdcate(3) = True Then
                                ' For arc mode with OptIdcate(3), the tangent is not transformed
                                ' directly. Two points TheVectComputLength before and after the
                                ' point along it are scaled and bent exactly like the point. Their
                                ' difference becomes the new tangent, so the nonlinear bend shows
                                ' in the direction.
                                Pt1Temp(0) = PtTemp(0) - TheVectComputLength * VectTemp(0)
                                Pt1Temp(1) = PtTemp(1) - TheVectComputLength * VectTemp(1)
                                Pt1Temp(2) = PtTemp(2) - TheVectComputLength * VectTemp(2)

                                Pt2Temp(0) = PtTemp(0) + TheVectComputLength * VectTemp(0)
                                Pt2Temp(1) = PtTemp(1) + TheVectComputLength * VectTemp(1)
                                Pt2Temp(2) = PtTemp(2) + TheVectComputLength * VectTemp(2)

                                PtComputOnly(PtTemp, Fac, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)

                                ' OnlyRotHorLine changes only y, bowing horizontal strokes by the
                                ' circle sagitta. Afterwards PtTemp is already scaled, which the
                                ' arc branch below relies on.
                                OnlyRotHorLine(PtTemp)

                                PtComputOnly(Pt1Temp, Fac, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)

                                OnlyRotHorLine(Pt1Temp)

                                PtComputOnly(Pt2Temp, Fac, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)

                                OnlyRotHorLine(Pt2Temp)
                                ' This difference vector is not yet unit length; it is normalised
                                ' later in the chosen output branch.
                                VectTemp(0) = Pt2Temp(0) - Pt1Temp(0)
                                VectTemp(1) = Pt2Temp(1) - Pt1Temp(1)
                                VectTemp(2) = Pt2Temp(2) - Pt1Temp(2)

                            End If
                            ' The same two-point tangent scheme with OnlyRotVerLine, which widens
                            ' x by height above the baseline. It runs after the OptIdcate(3) block
                            ' when both flags are set.
                            If DrawTextToArc = True And OptIdcate(1) = True Then
                                Pt1Temp(0) = PtTemp(0) - TheVectComputLength * VectTemp(0)
                                Pt1Temp(1) = PtTemp(1) - TheVectComputLength * VectTemp(1)
                                Pt1Temp(2) = PtTemp(2) - TheVectComputLength * VectTemp(2)

                                Pt2Temp(0) = PtTemp(0) + TheVectComputLength * VectTemp(0)
                                Pt2Temp(1) = PtTemp(1) + TheVectComputLength * VectTemp(1)
                                Pt2Temp(2) = PtTemp(2) + TheVectComputLength * VectTemp(2)
                                PtComputOnly(PtTemp, Fac, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)

                                OnlyRotVerLine(PtTemp)

                                PtComputOnly(Pt1Temp, Fac, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)

                                OnlyRotVerLine(Pt1Temp)


                                PtComputOnly(Pt2Temp, Fac, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)

                                OnlyRotVerLine(Pt2Temp)

                                VectTemp(0) = Pt2Temp(0) - Pt1Temp(0)
                                VectTemp(1) = Pt2Temp(1) - Pt1Temp(1)
                                VectTemp(2) = Pt2Temp(2) - Pt1Temp(2)

                            End If
                            '#扩充功能

                            If DrawTextToIni = True Then
                                ' With StartWidthIniText, PtTrueComput only scales and offsets (no
                                ' slant and no HeightScale). The tangent is only normalised, so
                                ' its direction stays that of the unit glyph.
                                If StartWidthIniText = True Then

                                    PtTrueComput(PtTemp, Fac, Index, EveryRealHorInScale)
                                    xTemp(i2) = PtTemp(0)
                                    yTemp(i2) = PtTemp(1)
                                    zTemp(i2) = PtTemp(2)

                                    UnitVect(VectTemp)
                                    VectX(i2) = VectTemp(0)
                                    VectY(i2) = VectTemp(1)
                                    VectZ(i2) = VectTemp(2)
                                Else
                                    ' The normal placed case: full scale, slant and HeightScale on
                                    ' the point, the matching transform on the tangent, then
                                    ' normalisation.
                                    PtComput(PtTemp, Fac, Index, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)
                                    xTemp(i2) = PtTemp(0)
                                    yTemp(i2) = PtTemp(1)
                                    zTemp(i2) = PtTemp(2)

                                    VectComput(VectTemp, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)
                                    UnitVect(VectTemp)
                                    VectX(i2) = VectTemp(0)
                                    VectY(i2) = VectTemp(1)
                                    VectZ(i2) = VectTemp(2)
                                End If
                            ElseIf DrawTextToArc = False Then
                                ' Straight-baseline output, the same transforms as the placed case
                                ' above.
                                PtComput(PtTemp, Fac, Index, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)
                                xTemp(i2) = PtTemp(0)
                                yTemp(i2) = PtTemp(1)
                                zTemp(i2) = PtTemp(2)

                                VectComput(VectTemp, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)
                                UnitVect(VectTemp)
                                VectX(i2) = VectTemp(0)
                                VectY(i2) = VectTemp(1)
                                VectZ(i2) = VectTemp(2)
                            Else
                                ' OptIdcate(0): the point is scaled and slanted about the
                                ' character origin, then PtOnlyRot turns it and moves it onto the
                                ' arc. The tangent gets the same scale and slant, then the same
                                ' turn.
                                If OptIdcate(0) = True Then
                                    PtComputOnly(PtTemp, Fac, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)
                                    PtOnlyRot(PtTemp, Index)
                                    xTemp(i2) = PtTemp(0)
                                    yTemp(i2) = PtTemp(1)
                                    zTemp(i2) = PtTemp(2)
                                    VectComput(VectTemp, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)
                                    Dim AngleTemp As Double
                                    ' The turn angle equals the negative baseline position over
                                    ' the radius. For example, cPt_X 10 and RotateRadius 50 give
                                    ' -0.2 rad, about -11.5 degrees.
                                    AngleTemp = -FinalTxt(Index).cPt_X / RotateRadius
                                    Rot_z(VectTemp, AngleTemp)
                                    UnitVect(VectTemp)
                                    VectX(i2) = VectTemp(0)
                                    VectY(i2) = VectTemp(1)
                                    VectZ(i2) = VectTemp(2)
                                ElseIf OptIdcate(3) = True Or OptIdcate(1) = True Then
                                    ' Here PtTemp and VectTemp were already scaled and bent by the
                                    ' OptIdcate(3) or OptIdcate(1) block above. Only the turn and
                                    ' placement onto the arc remain, using the same angle as
                                    ' PtOnlyRot.
                                    PtOnlyRot(PtTemp, Index)
                                    xTemp(i2) = PtTemp(0)
                                    yTemp(i2) = PtTemp(1)
                                    zTemp(i2) = PtTemp(2)
                                    Dim AngleTemp As Double
                                    AngleTemp = -FinalTxt(Index).cPt_X / RotateRadius
                                    Rot_z(VectTemp, AngleTemp)
                                    UnitVect(VectTemp)
                                    VectX(i2) = VectTemp(0)
                                    VectY(i2) = VectTemp(1)
                                    VectZ(i2) = VectTemp(2)
                                Else
                                    ' Remaining arc mode: the point and its two neighbours are
                                    ' placed on the straight baseline with PtComput, then each is
                                    ' wrapped by PtRotateComput. The tangent is their difference,
                                    ' so it follows the curvature.
                                    Pt1Temp(0) = PtTemp(0) - TheVectComputLength * VectTemp(0)
                                    Pt1Temp(1) = PtTemp(1) - TheVectComputLength * VectTemp(1)
                                    Pt1Temp(2) = PtTemp(2) - TheVectComputLength * VectTemp(2)
                                    Pt2Temp(0) = PtTemp(0) + TheVectComputLength * VectTemp(0)
                                    Pt2Temp(1) = PtTemp(1) + TheVectComputLength * VectTemp(1)
                                    Pt2Temp(2) = PtTemp(2) + TheVectComputLength * VectTemp(2)
                                    PtComput(PtTemp, Fac, Index, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)
                                    PtComput(Pt1Temp, Fac, Index, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)
                                    PtComput(Pt2Temp, Fac, Index, EveryRealHorInScale, GetNowNormalFac(PtTemp, Index), ThisColorNum)
                                    PtRotateComput(PtTemp)
                                    PtRotateComput(Pt1Temp)
                                    PtRotateComput(Pt2Temp)
                                    VectTemp(0) = Pt2Temp(0) - Pt1Temp(0)
                                    VectTemp(1) = Pt2Temp(1) - Pt1Temp(1)
                                    VectTemp(2) = Pt2Temp(2) - Pt1Temp(2)

                                    UnitVect(VectTemp)
                                    xTemp(i2) = PtTemp(0)
                                    yTemp(i2) = PtTemp(1)
                                    zTemp(i2) = PtTemp(2)

                                    VectX(i2) = VectTemp(0)
                                    VectY(i2) = VectTemp(1)
                                    VectZ(i2) = VectTemp(2)
                                End If
                            End If

                        Next i2

                        ' A nonzero AdditionAttrib is carried into the header as "* Spline_n";
                        ' zero gives a plain "* Spline".
                        If ThisAddition = 0 Then
                            DefStringBuilder.Append("* Spline" & Chr(10))
                        Else
                            DefStringBuilder.Append("* Spline_" & ThisAddition.ToString & Chr(10))
                        End If

                        ' RotCenterPoint is added only at output time; all the transforms above
                        ' work relative to the rotation centre.
                        For i2 As Integer = 1 To jj
                            xTemp(i2) = xTemp(i2) + RotCenterPoint(0)
                            yTemp(i2) = yTemp(i2) + RotCenterPoint(1)
                            zTemp(i2) = zTemp(i2) + RotCenterPoint(2)
                            ' Each record line holds six comma-separated values: the point x,y,z
                            ' followed by the unit tangent x,y,z.
                            DefStringBuilder.Append(Format(xTemp(i2), "") & "," & Format(yTemp(i2), "") & "," & Format(zTemp(i2), "") & "," & Format(VectX(i2), "") & "," & Format(VectY(i2), "") & "," & Format(VectZ(i2), "") & Chr(10))
                        Next i2
                        DefStringBuilder.Append("Spline_End" & Chr(10))
                    Next
                End With

            End If
        End If
    End Sub
    ''' <summary>
    ''' Scales without slant or HeightScale, then offsets by the character's reference point. For
    ''' example, ps (2,3,0), horizontal scale 1.2, Fac 0.5 and cPt (10,0,0) give (11.2,1.5,0).
    ''' </summary>
    Private Sub PtTrueComput(ByRef ps() As Double, ByVal ThisFac As Double, ByVal Index As Integer, ByVal ThisHorTotalScale As Double)
        ps(0) = ThisHorTotalScale * ps(0) * ThisFac + FinalTxt(Index).cPt_X
        ps(1) = ps(1) * ThisFac + FinalTxt(Index).cPt_Y
        ps(2) = ps(2) * ThisFac + FinalTxt(Index).cPt_Z
    End Sub
    ''' <summary>
    ''' Applies horizontal scale, then slant: x gains y*tan(RotateAngle) before Fac, so higher
    ''' points lean further. Example: x 0, y 10, RotateAngle 0.2 rad and Fac 1 give x about 2.03. y
    ''' and z also take HeightScale, and all three coordinates get the character offset.
    ''' </summary>
    Private Sub PtComput(ByRef ps() As Double, ByVal ThisFac As Double, ByVal Index As Integer, ByVal ThisHorTotalScale As Double, ByVal HeightScale As Double, ByVal ThisColorNum As Integer)
        ps(0) = ThisHorTotalScale * ps(0)

        ps(0) = (ps(0) + ps(1) * Tan(RotateAngle(ThisColorNum))) * ThisFac + FinalTxt(Index).cPt_X
        ps(1) = ps(1) * ThisFac * HeightScale + FinalTxt(Index).cPt_Y
        ps(2) = ps(2) * ThisFac * HeightScale + FinalTxt(Index).cPt_Z
    End Sub
    ''' <summary>
    ''' Wraps a straight baseline onto a circle of RotateRadius. x is treated as arc length, so the
    ''' angle is x/R, and y adds to the radius. Example: R 100 and point (50,10) give angle 0.5 and
    ''' radius 110, so about (52.74,96.53). z is untouched, and RotateRadius must be nonzero.
    ''' </summary>
    Private Sub PtRotateComput(ByRef pt() As Double)    'Angle = x / rotate, Angle = 2*Pi*x/L=x/R
        Rot_x_PtRotateComput = pt(0)
        Rot_y_PtRotateComput = pt(1)

        Angle_PtRotateComput = Rot_x_PtRotateComput / RotateRadius '即计算出文字走过的角度

        pt(0) = (RotateRadius + Rot_y_PtRotateComput) * Sin(Angle_PtRotateComput) '计算出相对文字半径的X，Y值
        pt(1) = (RotateRadius + Rot_y_PtRotateComput) * Cos(Angle_PtRotateComput)

    End Sub
#End Region '往内

#Region "距离函数，模(矢量的长度), 单位化矢量, 绕Z轴旋转"
    ''' <summary>
    ''' Euclidean 3D distance between two three-element points.
    ''' </summary>
    Public Function DistOfTwoPt(ByVal sPt() As Double, ByVal ePt() As Double) As Double
        DistOfTwoPt = Sqrt((sPt(0) - ePt(0)) * (sPt(0) - ePt(0)) + (sPt(1) - ePt(1)) * (sPt(1) - ePt(1)) + (sPt(2) - ePt(2)) * (sPt(2) - ePt(2)))
    End Function
    Public Function DistOfTwoPt(ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double) As Double
        DistOfTwoPt = Sqrt((x1 - x2) * (x1 - x2) + (y1 - y2) * (y1 - y2) + (z1 - z2) * (z1 - z2))
    End Function
    ''' <summary>
    ''' Squared distance, for comparisons where only the ordering matters.
    ''' </summary>
    Public Function DistOfTwoPt_NoSqrt(ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double) As Double
        DistOfTwoPt_NoSqrt = (x1 - x2) * (x1 - x2) + (y1 - y2) * (y1 - y2) + (z1 - z2) * (z1 - z2)
    End Function
    ''' <summary>
    ''' Planar distance; the z coordinates are ignored.
    ''' </summary>
    Public Function Dist_2D_OfTwoPt(ByVal sPt() As Double, ByVal ePt() As Double) As Double
        Dist_2D_OfTwoPt = Sqrt((sPt(0) - ePt(0)) * (sPt(0) - ePt(0)) + (sPt(1) - ePt(1)) * (sPt(1) - ePt(1)))
    End Function
    ''' <summary>
    ''' Chord length between the curve's points at parameters 0.0 and 1.0, not the arc length. It
    ''' overwrites the shared sPt_Map and ePt_Map, which MapVectWCS_to_ACS also uses.
    ''' </summary>
    Public Function DistOfCurveTwoEndPt(ByVal ThisCurveTag As Tag) As Double
        AskCurvePt(ThisCurveTag, 0.0, sPt_Map)
        AskCurvePt(ThisCurveTag, 1.0, ePt_Map)
        DistOfCurveTwoEndPt = Sqrt((sPt_Map(0) - ePt_Map(0)) * (sPt_Map(0) - ePt_Map(0)) + (sPt_Map(1) - ePt_Map(1)) * (sPt_Map(1) - ePt_Map(1)) + (sPt_Map(2) - ePt_Map(2)) * (sPt_Map(2) - ePt_Map(2)))
    End Function
    Public Function LengthOfVect(ByVal Vect() As Double) As Double
        LengthOfVect = Sqrt(Vect(0) * Vect(0) + Vect(1) * Vect(1) + Vect(2) * Vect(2))
    End Function
    ''' <summary>
    ''' Normalises in place. If the length rounded to NumOutFormat digits is not positive, the
    ''' vector is left as it is. For example, with 3 digits a length of 0.0004 stays unchanged.
    ''' </summary>
    Public Sub UnitVect(ByRef xValue As Double, ByRef yValue As Double, ByRef zValue As Double)
        TheR_temp = Sqrt(xValue * xValue + yValue * yValue + zValue * zValue)
        If Math.Round(TheR_temp, NumOutFormat) <= 0 Then Exit Sub
        xValue = xValue / TheR_temp : yValue = yValue / TheR_temp : zValue = zValue / TheR_temp
    End Sub
    ''' <summary>
    ''' The same rounding rule as the scalar overload; a near-zero vector is returned unchanged
    ''' rather than divided.
    ''' </summary>
    Public Sub UnitVect(ByRef ps() As Double)
        TheR_temp = Sqrt(ps(0) * ps(0) + ps(1) * ps(1) + ps(2) * ps(2))
        If Math.Round(TheR_temp, NumOutFormat) = 0 Then Exit Sub '为零表示是极点，例如圆或椭圆的圆心处的切矢方向
        ps(0) = ps(0) / TheR_temp
        ps(1) = ps(1) / TheR_temp
        ps(2) = ps(2) / TheR_temp
    End Sub
    ''' <summary>
    ''' Counterclockwise rotation about z by Angle radians, with z kept. The copy into TheX_temp and
    ''' its siblings lets ps be overwritten safely. For example, (1,0,0) at PI/2 becomes (0,1,0).
    ''' </summary>
    Public Sub Rot_z(ByRef ps() As Double, ByVal Angle As Double)
        TheX_temp = ps(0) : TheY_temp = ps(1) : TheZ_temp = ps(2)
        ps(0) = TheX_temp * Cos(Angle) - TheY_temp * Sin(Angle)
        ps(1) = TheX_temp * Sin(Angle) + TheY_temp * Cos(Angle)
        ps(2) = TheZ_temp
    End Sub
    ''' <summary>
    ''' The scalar overload uses locals, so it does not disturb the shared TheX_temp fields.
    ''' </summary>
    Public Sub Rot_z(ByRef xValue As Double, ByRef yValue As Double, ByRef zValue As Double, ByVal Angle As Double)
        Dim x1 As Double
        Dim y1 As Double
        Dim z1 As Double
        x1 = xValue : y1 = yValue : z1 = zValue
        xValue = x1 * Cos(Angle) - y1 * Sin(Angle)
        yValue = x1 * Sin(Angle) + y1 * Cos(Angle)
        zValue = z1
    End Sub
    ''' <summary>
    ''' Rotates about a vertical axis through RotCenPt by translating, rotating and translating
    ''' back; z comes out unchanged.
    ''' </summary>
    Public Sub Rot_z_AboutPt(ByRef ps() As Double, ByVal RotCenPt() As Double, ByVal Angle As Double)
        TheX_temp = ps(0) - RotCenPt(0) : TheY_temp = ps(1) - RotCenPt(1) : TheZ_temp = ps(2) - RotCenPt(2)
        ps(0) = TheX_temp * Cos(Angle) - TheY_temp * Sin(Angle) + RotCenPt(0)
        ps(1) = TheX_temp * Sin(Angle) + TheY_temp * Cos(Angle) + RotCenPt(1)
        ps(2) = TheZ_temp + RotCenPt(2)
    End Sub
    ''' <summary>
    ''' Rotation about x: (0,1,0) at PI/2 becomes (0,0,1), and x is kept.
    ''' </summary>
    Public Sub Rot_x(ByRef ps() As Double, ByVal Angle As Double)
        Dim x1 As Double
        Dim y1 As Double
        Dim z1 As Double
        x1 = ps(0) : y1 = ps(1) : z1 = ps(2)
        ps(0) = x1
        ps(1) = y1 * Cos(Angle) - z1 * Sin(Angle)
        ps(2) = y1 * Sin(Angle) + z1 * Cos(Angle)
    End Sub
    Public Sub Rot_x(ByRef xValue As Double, ByRef yValue As Double, ByRef zValue As Double, ByVal Angle As Double)
        Dim x1 As Double
        Dim y1 As Double
        Dim z1 As Double
        x1 = xValue : y1 = yValue : z1 = zValue
        xValue = x1
        yValue = y1 * Cos(Angle) - z1 * Sin(Angle)
        zValue = y1 * Sin(Angle) + z1 * Cos(Angle)
    End Sub
    ''' <summary>
    ''' Right-handed rotation about y: (1,0,0) at PI/2 becomes (0,0,-1), and y is kept.
    ''' </summary>
    Public Sub Rot_y(ByRef ps() As Double, ByVal Angle As Double)
        TheX_temp = ps(0) : TheY_temp = ps(1) : TheZ_temp = ps(2)
        ps(0) = TheZ_temp * Sin(Angle) + TheX_temp * Cos(Angle)
        ps(1) = TheY_temp
        ps(2) = TheZ_temp * Cos(Angle) - TheX_temp * Sin(Angle)
    End Sub
    Public Sub Rot_y(ByRef xValue As Double, ByRef yValue As Double, ByRef zValue As Double, ByVal Angle As Double)
        Dim x1 As Double
        Dim y1 As Double
        Dim z1 As Double
        x1 = xValue : y1 = yValue : z1 = zValue
        xValue = z1 * Sin(Angle) + x1 * Cos(Angle)
        yValue = y1
        zValue = z1 * Cos(Angle) - x1 * Sin(Angle)
    End Sub
#End Region
#Region "VectComput 30,20,10,0,25,45"
    ''' <summary>
    ''' Applies the same horizontal scale and slant as PtComput, but no Fac and no offset, since
    ''' only the direction matters. Only y takes HeightScale. The result is normalised.
    ''' </summary>
    Private Sub VectComput(ByRef ps() As Double, ByVal ThisHorTotalScale As Double, ByVal HeightScale As Double, ByVal ThisColorNum As Integer)

        ps(0) = ps(0) * ThisHorTotalScale
        ps(0) = ps(0) + ps(1) * Tan(RotateAngle(ThisColorNum))
        ps(1) = ps(1) * HeightScale
        UnitVect(ps)
    End Sub

#End Region '往内
#Region "只转换文本的函数"

    ''' <summary>
    ''' Like PtComput but without the character offset, so the point stays relative to the character
    ''' origin for later bending or turning.
    ''' </summary>
    Private Sub PtComputOnly(ByRef ps() As Double, ByVal ThisFac As Double, ByVal ThisTotalHorScale As Double, ByVal HeightScale As Double, ByVal ThisColorNum As Integer)

        ps(0) = ThisTotalHorScale * ps(0)
        ps(0) = (ps(0) + ps(1) * Tan(RotateAngle(ThisColorNum))) * ThisFac
        ps(1) = ps(1) * ThisFac * HeightScale
        ps(2) = ps(2) * ThisFac * HeightScale
    End Sub
    ''' <summary>
    ''' Turns the point by -cPt_X/RotateRadius about z, then adds the character reference point
    ''' wrapped by PtRotateComput. PtRotateComput measures its angle clockwise from +y, so the
    ''' negative counterclockwise turn aligns the glyph with the arc. Angle_PtRotateComput is
    ''' overwritten only after Rot_z has used it.
    ''' </summary>
    Private Sub PtOnlyRot(ByRef ps() As Double, ByVal Index As Integer)
        NewPt_PtRotateComput(0) = FinalTxt(Index).cPt_X
        NewPt_PtRotateComput(1) = FinalTxt(Index).cPt_Y
        NewPt_PtRotateComput(2) = FinalTxt(Index).cPt_Z
        Angle_PtRotateComput = -NewPt_PtRotateComput(0) / RotateRadius
        Rot_z(ps, Angle_PtRotateComput)
        PtRotateComput(NewPt_PtRotateComput)

        ps(0) = ps(0) + NewPt_PtRotateComput(0)
        ps(1) = ps(1) + NewPt_PtRotateComput(1)
        ps(2) = ps(2) + NewPt_PtRotateComput(2)
    End Sub
    ''' <summary>
    ''' If the angle at sPt2 between sPt1 and sPt3 is at least 179.5 degrees, the points are treated
    ''' as collinear and written as a line. Otherwise all three points are shifted by RotCenterPoint
    ''' in place, which the caller's arrays also see, and the arc is rebuilt around RotCenterPoint.
    ''' </summary>
    Private Sub ArcOutToUg(ByVal sPt1() As Double, ByVal sPt2() As Double, ByVal sPt3() As Double, ByVal ThisRadius As Double, ByVal ThisFac As Double, ByVal ThisAddition As Integer)
        If RadianToDegree * VectAngle(sPt1(0) - sPt2(0), sPt1(1) - sPt2(1), sPt1(2) - sPt2(2), sPt3(0) - sPt2(0), sPt3(1) - sPt2(1), sPt3(2) - sPt2(2)) >= 179.5 Then
            LineOut(sPt1, sPt3, ThisAddition)
        Else


            sPt1(0) = sPt1(0) + RotCenterPoint(0)
            sPt1(1) = sPt1(1) + RotCenterPoint(1)
            sPt1(2) = sPt1(2) + RotCenterPoint(2)
            sPt2(0) = sPt2(0) + RotCenterPoint(0)
            sPt2(1) = sPt2(1) + RotCenterPoint(1)
            sPt2(2) = sPt2(2) + RotCenterPoint(2)
            sPt3(0) = sPt3(0) + RotCenterPoint(0)
            sPt3(1) = sPt3(1) + RotCenterPoint(1)
            sPt3(2) = sPt3(2) + RotCenterPoint(2)

            Dim TheAngle As Double
            Dim ArcVect1(2), ArcVect2(2), ArcVect3(2), TheRotAngle As Double
            Dim Incd0(2), Incd1(2) As Double
            Dim PtArr(2), VectArr(2) As Double
            Dim iNum As Integer

            ' Radius vectors are measured from RotCenterPoint, so the generated arc is circular
            ' about that point, not about the arc's own centre.
            ArcVect1(0) = sPt1(0) - RotCenterPoint(0)
            ArcVect1(1) = sPt1(1) - RotCenterPoint(1)
            ArcVect1(2) = sPt1(2) - RotCenterPoint(2)
            Incd0(0) = ArcVect1(0)
            Incd0(1) = ArcVect1(1)
            Incd0(2) = ArcVect1(2)
            ' Turning the start radius vector +90 degrees about z gives the counterclockwise
            ' tangent at sPt1; Incd1 does the same at sPt3.
            Rot_z(Incd0, PI / 2.0)
            UnitVect(Incd0)
            ArcVect2(0) = sPt2(0) - RotCenterPoint(0)
            ArcVect2(1) = sPt2(1) - RotCenterPoint(1)
            ArcVect2(2) = sPt2(2) - RotCenterPoint(2)
            ArcVect3(0) = sPt3(0) - RotCenterPoint(0)
            ArcVect3(1) = sPt3(1) - RotCenterPoint(1)
            ArcVect3(2) = sPt3(2) - RotCenterPoint(2)


            Incd1(0) = ArcVect3(0)
            Incd1(1) = ArcVect3(1)
            Incd1(2) = ArcVect3(2)
            Rot_z(Incd1, PI / 2.0)
            UnitVect(Incd1)

            ' The sweep is the sum of the two angles, each at most PI. For example, 90 degrees
            ' with ArcMaxExplodeAngle 10 gives iNum 9 and 10-degree steps, so 8 interior points
            ' plus both ends are written. CInt rounds to even, and at least 2 segments are kept.
            TheAngle = VectAngle(ArcVect1, ArcVect2) + VectAngle(ArcVect2, ArcVect3)
            iNum = CInt(RadianToDegree * TheAngle / ArcMaxExplodeAngle)
            If iNum < 2 Then iNum = 2
            TheRotAngle = TheAngle / iNum

            If ThisAddition = 0 Then
                DefStringBuilder.Append("* Spline" & Chr(10))
            Else
                DefStringBuilder.Append("* Spline_" & ThisAddition.ToString & Chr(10))
            End If
            ' The start point and its tangent open the block; these lines use ToString rather than
            ' Format.
            DefStringBuilder.Append(sPt1(0).ToString & "," & sPt1(1).ToString & "," & sPt1(2).ToString & "," & Incd0(0).ToString & "," & Incd0(1).ToString & "," & Incd0(2).ToString & Chr(10))
            iNum = iNum - 1
            For i5 As Integer = 1 To iNum
                PtArr(0) = sPt1(0)
                PtArr(1) = sPt1(1)
                PtArr(2) = sPt1(2)
                ' Each interior point is sPt1 rotated counterclockwise by i5 steps about
                ' RotCenterPoint, and its tangent is the start tangent rotated by the same amount.
                ' The arc therefore always runs counterclockwise from sPt1.
                Rot_z_AboutPt(PtArr, RotCenterPoint, i5 * TheRotAngle)
                VectArr(0) = Incd0(0)
                VectArr(1) = Incd0(1)
                VectArr(2) = Incd0(2)
                Rot_z(VectArr, i5 * TheRotAngle)
                UnitVect(VectArr)
                DefStringBuilder.Append(PtArr(0).ToString & "," & PtArr(1).ToString & "," & PtArr(2).ToString & "," & VectArr(0).ToString & "," & VectArr(1).ToString & "," & VectArr(2).ToString & Chr(10))

            Next
            ' The end point is written from sPt3 itself rather than rotated, so the last segment
            ' lands exactly on it.
            DefStringBuilder.Append(sPt3(0).ToString & "," & sPt3(1).ToString & "," & sPt3(2).ToString & "," & Incd1(0).ToString & "," & Incd1(1).ToString & "," & Incd1(2).ToString & Chr(10))
            DefStringBuilder.Append("Spline_End" & Chr(10))

        End If
    End Sub


#End Region

    ''' <summary>
    ''' Direction from ps1 to ps2 in the XY plane, in radians within (-PI, PI].
    ''' </summary>
    Private Function AngleComput(ByVal ps1() As Double, ByVal ps2() As Double) As Double
        Dim Angle As Double
        Angle = System.Math.Atan2(ps2(1) - ps1(1), ps2(0) - ps1(0))

        AngleComput = Angle

    End Function
    ''' <summary>
    ''' Finds the centre of the three points, then hands them to ArcOutToUg. A non-positive
    ''' horizontal scale mirrors the glyph and reverses its turning direction, so the ends are
    ''' swapped to keep the counterclockwise order.
    ''' </summary>
    Private Sub Line_Arc_Grip(ByVal sPt() As Double, ByVal mPt() As Double, ByVal ePt() As Double, ByVal ThisFac As Double, ByVal ThisAddition As Integer, ByVal ThisHorScale As Double)
        '从读入按序的三个点得到:起始角度，终止角度,圆弧半径
        Dim PtTemp(2) As Double
        Dim TheRadius As Double
        Dim AngleTemp As Double
        Dim AngleTemp1 As Double


        TheRadius = ThreePointsToCen(sPt, mPt, ePt, PtTemp)

        AngleTemp = AngleComput(PtTemp, sPt)
        AngleTemp1 = AngleComput(PtTemp, ePt)
        If AngleTemp >= AngleTemp1 Then AngleTemp1 = AngleTemp1 + PI_2

        If ThisHorScale > 0 Then
            ArcOutToUg(sPt, mPt, ePt, TheRadius, ThisFac, ThisAddition)
        Else
            ArcOutToUg(ePt, mPt, sPt, TheRadius, ThisFac, ThisAddition)
        End If


    End Sub


    ''' <summary>
    ''' v1 is the squared distance from the chord midpoint to mPt, and v2 is the squared half-chord,
    ''' so R=(v1+v2)/(2*sqrt(v1)). The centre is R from mPt along the chord's left normal. Example:
    ''' s(-1,0), e(1,0), m(0,-1) give R 1 and centre (0,0). z is taken from mPt.
    ''' </summary>
    Private Function ThreePointsToCen(ByVal sPt() As Double, ByVal mPt() As Double, ByVal ePt() As Double, ByRef cPt() As Double) As Double
        Dim StoE, v1, v2, xm, ym, CircleRadius As Double
        Dim VectTemp(2) As Double
        xm = 0.5 * (sPt(0) + ePt(0))
        ym = 0.5 * (sPt(1) + ePt(1))
        v1 = (xm - mPt(0)) * (xm - mPt(0)) + (ym - mPt(1)) * (ym - mPt(1))
        v2 = (sPt(0) - xm) * (sPt(0) - xm) + (sPt(1) - ym) * (sPt(1) - ym)
        CircleRadius = 0.5 * (v1 + v2) / Sqrt(v1)
        VectTemp(0) = ePt(0) - sPt(0)
        VectTemp(1) = ePt(1) - sPt(1)
        VectTemp(2) = 0
        Dim xTemp As Double
        Dim yTemp As Double
        xTemp = VectTemp(0)
        yTemp = VectTemp(1)
        VectTemp(0) = -yTemp
        VectTemp(1) = xTemp
        UnitVect(VectTemp)
        cPt(0) = mPt(0) + CircleRadius * VectTemp(0)
        cPt(1) = mPt(1) + CircleRadius * VectTemp(1)
        cPt(2) = mPt(2)
        ThreePointsToCen = CircleRadius


    End Function

    ''' <summary>
    ''' Angle between two vectors in radians, within [0, PI], from the law of cosines. A near-zero
    ''' vector at RoundRemain digits gives 0, and cosines rounding to 1 or -1 snap to 0 or PI.
    ''' Example: (1,0,0) and (0,1,0) give cos 0 and hence PI/2.
    ''' </summary>
    Public Function VectAngle(ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double) As Double
        Dim v1 As Double
        Dim v2 As Double
        Dim v3 As Double
        Dim b As Double
        Dim CosV As Double

        v1 = x1 * x1 + y1 * y1 + z1 * z1
        v2 = x2 * x2 + y2 * y2 + z2 * z2
        v3 = (x2 - x1) * (x2 - x1) + (y2 - y1) * (y2 - y1) + (z2 - z1) * (z2 - z1)
        If Math.Round(v1, RoundRemain) = 0 Or Math.Round(v2, RoundRemain) = 0 Then
            VectAngle = 0
        Else
            b = 0.5 * ((v1 + v2 - v3) / Sqrt(v1 * v2))
            CosV = b
            If Math.Round(CosV, RoundRemain) = 1 Then
                VectAngle = 0
            ElseIf Math.Round(CosV, RoundRemain) = -1 Then
                VectAngle = PI
            Else
                ' PI/2 - Atan(c/sqrt(1-c*c)) equals arccos(c); the snapping above keeps the square
                ' root away from zero.
                VectAngle = (PI / 2) - Atan(CosV / Sqrt(1 - CosV * CosV))
            End If
        End If

    End Function
    ''' <summary>
    ''' The array overload with the same rounding and snapping rules as the scalar VectAngle.
    ''' </summary>
    Public Function VectAngle(ByVal Vect1() As Double, ByVal Vect2() As Double) As Double
        Dim x1 As Double, y1 As Double, z1 As Double
        Dim x2 As Double, y2 As Double, z2 As Double

        Dim v1 As Double
        Dim v2 As Double
        Dim v3 As Double
        Dim b As Double
        Dim CosV As Double
        x1 = Vect1(0) : y1 = Vect1(1) : z1 = Vect1(2)
        x2 = Vect2(0) : y2 = Vect2(1) : z2 = Vect2(2)

        v1 = x1 * x1 + y1 * y1 + z1 * z1
        v2 = x2 * x2 + y2 * y2 + z2 * z2
        v3 = (x2 - x1) * (x2 - x1) + (y2 - y1) * (y2 - y1) + (z2 - z1) * (z2 - z1)
        If Math.Round(v1, RoundRemain) = 0 Or Math.Round(v2, RoundRemain) = 0 Then
            VectAngle = 0
        Else
            b = 0.5 * ((v1 + v2 - v3) / Sqrt(v1 * v2))
            CosV = b
            If Math.Round(CosV, RoundRemain) = 1 Then
                VectAngle = 0
            ElseIf Math.Round(CosV, RoundRemain) = -1 Then
                VectAngle = PI
            Else
                VectAngle = (PI / 2) - Atan(CosV / Sqrt(1 - CosV * CosV))
            End If
        End If

    End Function
    Public Sub Vect1XtoVect2(ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double, ByRef xNew As Double, ByRef yNew As Double, ByRef zNew As Double)
        'X=AyBz-AzBy,Y=AzBx-AxBz,Z=AxBy-AyBx
        xNew = y1 * z2 - z1 * y2
        ' The order matters: swapping the inputs negates the result. For example, x cross y gives
        ' (0,0,1).
        yNew = z1 * x2 - x1 * z2
        zNew = x1 * y2 - y1 * x2
    End Sub
    Public Sub Vect1XtoVect2(ByVal vect1() As Double, ByVal vect2() As Double, ByRef vect3() As Double)
        'X=AyBz-AzBy,Y=AzBx-AxBz,Z=AxBy-AyBx
        vect3(0) = vect1(1) * vect2(2) - vect1(2) * vect2(1)
        ' vect3 must already hold three elements; it is filled in place.
        vect3(1) = vect1(2) * vect2(0) - vect1(0) * vect2(2)
        vect3(2) = vect1(0) * vect2(1) - vect1(1) * vect2(0)
    End Sub

    ''' <summary>
    ''' Only y moves. The offset is ycen - sign(R)*sqrt(ycen^2 - x^2) with ycen = R+y, the sagitta
    ''' of a circle. Example: R 100 and point (30,0) give offset about 4.61, so y becomes -4.61. If
    ''' |x| exceeds |ycen| the root is undefined and no offset is applied.
    ''' </summary>
    Private Sub OnlyRotHorLine(ByRef Pt() As Double)
        Dim x1 As Double, y1 As Double
        Dim yOffset As Double
        Dim ycen As Double, tt1 As Double

        x1 = Pt(0) : y1 = Pt(1)
        ycen = RotateRadius + y1
        tt1 = (ycen - x1) * (ycen + x1)
        If tt1 < 0 Then
            yOffset = 0
        Else
            yOffset = ycen - Sign(RotateRadius) * Sqrt(tt1)
        End If
        Pt(1) = y1 - yOffset
    End Sub
    Private Sub OnlyRotVerLine(ByRef Pt() As Double)
        Dim x1 As Double, y1 As Double
        x1 = Pt(0) : y1 = Pt(1)
        ' x scales by (R+y)/R, so strokes higher above the baseline spread out. For example, R 100
        ' and y 20 multiply x by 1.2. y is unchanged.
        Pt(0) = Pt(0) * (RotateRadius + y1) / RotateRadius
    End Sub
    '将点坐标拷贝
    Public Sub MoveTwoPt(ByVal SourcePt() As Double, ByRef DesPt() As Double)
        ' Copies only the first three elements into an existing DesPt, which stays a separate
        ' array from SourcePt.
        DesPt(0) = SourcePt(0)
        DesPt(1) = SourcePt(1)
        DesPt(2) = SourcePt(2)
    End Sub
    ''' <summary>
    ''' 将坐标点从WCS转换到ACS
    ''' </summary>
    ''' <param name="pt"></param>
    ''' <remarks></remarks>
    Public Sub MapWCS_to_ACS(ByRef pt() As Double)
        ' The point goes through the shared inputPoint_Map and outPoint_Map buffers and is written
        ' back into pt in place.
        inputPoint_Map(0) = pt(0)
        inputPoint_Map(1) = pt(1)
        inputPoint_Map(2) = pt(2)
        ufSess.Csys.MapPoint(The_Wcs_Csys_Const, inputPoint_Map, The_Acs_Csys_Const, outPoint_Map)
        pt(0) = outPoint_Map(0)
        pt(1) = outPoint_Map(1)
        pt(2) = outPoint_Map(2)
    End Sub
    ''' <summary>
    ''' 将坐标点于ACS转到WCS
    ''' </summary>
    ''' <param name="pt"></param>
    ''' <remarks></remarks>
    Public Sub MapACS_to_WCS(ByRef pt() As Double)
        inputPoint_Map(0) = pt(0)
        inputPoint_Map(1) = pt(1)
        inputPoint_Map(2) = pt(2)
        ' The same as MapWCS_to_ACS with the source and target systems swapped.
        ufSess.Csys.MapPoint(The_Acs_Csys_Const, inputPoint_Map, The_Wcs_Csys_Const, outPoint_Map)
        pt(0) = outPoint_Map(0)
        pt(1) = outPoint_Map(1)
        pt(2) = outPoint_Map(2)
    End Sub
    ''' <summary>
    ''' 将矢量从WCS转到ACS内。
    ''' </summary>
    ''' <param name="Vect"></param>
    ''' <remarks></remarks>
    Public Sub MapVectWCS_to_ACS(ByRef Vect() As Double)
        ' The origin and the tip are mapped as points and then subtracted, so the translation
        ' between the systems cancels and only the orientation change remains in Vect.
        sPt_Map(0) = 0 : sPt_Map(1) = 0 : sPt_Map(2) = 0
        ePt_Map(0) = Vect(0) : ePt_Map(1) = Vect(1) : ePt_Map(2) = Vect(2)
        MapWCS_to_ACS(sPt_Map)
        MapWCS_to_ACS(ePt_Map)
        Vect(0) = ePt_Map(0) - sPt_Map(0)
        Vect(1) = ePt_Map(1) - sPt_Map(1)
        Vect(2) = ePt_Map(2) - sPt_Map(2)
    End Sub
End Module
