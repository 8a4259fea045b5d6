' Turns a glyph's stored point and line entities into text records appended to the shared
' DefStringBuilder, one block per entity: optional COLOR/FONT/LAYER headers, the object name, then
' a point marker with coordinates, a straight line, an arc or a resampled spline. Each coordinate
' starts in glyph units, gets a vertical alignment shift in one layout mode, and is then placed by
' whichever transform the global mode flags select (ini, straight line, arc, or the OptIdcate
' options). Lines that must follow a curved layout are rebuilt by GetNewCharByLine as an evenly
' sampled one-spline glyph and passed to LineToSplineToGrip. DrawFontBoundry can append six box
' lines to the glyph before LineToGrip walks its lines. GetTwoProjvectPointDist separately
' projects two points onto faces through NX UF calls and measures how far apart they land.
Option Strict Off
Imports System.Windows.Forms
Imports System.Math
Imports System.Text
Partial Module Comput
    ''' <summary>
    ''' These convert between degrees and radians. Example: 30 × PiDivBy180 ≈ 0.5236.
    ''' </summary>
    ''' <summary>
    ''' RoundRemain sets the decimals of written coordinates, and NumOutFormat sets the decimals
    ''' used in zero and equality tests.
    ''' </summary>
    ''' <summary>
    ''' Straight 3-D distance that reads indices 0–2 of each array. Example: (0,0,0) to (3,4,0)
    ''' gives 5.
    ''' </summary>
    Private Function GetDistance(sPt() As Double, ePt() As Double) As Double
        Return System.Math.Sqrt((ePt(0) - sPt(0)) * (ePt(0) - sPt(0)) + (ePt(1) - sPt(1)) * (ePt(1) - sPt(1)) + (ePt(2) - sPt(2)) * (ePt(2) - sPt(2)))
    End Function
    ''' <summary>
    ''' Rebuilds the segment stPt→edPt as a one-spline glyph of Num+1 evenly spaced samples, so a
    ''' straight line can later be bent point by point. Spline and point arrays are 1-based: index 0
    ''' is allocated but never written, which is why each array is sized Num+1 while NumPoint is
    ''' Num+1. Example: length 10 and ArcMaxExplodeLength 3 give Num = CInt(3.33) = 3, so the points
    ''' sit at 0, 3.33, 6.67 and 10 along the segment, provided MinSplinePtIndex is at most 3.
    ''' </summary>
    Private Sub GetNewCharByLine(ByRef NewChar As UnitFontFormat, stPt() As Double, edPt() As Double, IdColor As Integer, Idlayer As Integer, Idfont As Integer, IdHeight As Double, IdWidth As Double, ThisAddition As Integer)
        Dim DistOfLine As Double = 0
        Dim Num As Integer = 0
        DistOfLine = GetDistance(stPt, edPt)
        ' CInt rounds to the nearest integer with halves going to even, so a ratio of 2.5 gives 2
        ' and 3.5 gives 4; MinSplinePtIndex then sets the lowest sample count allowed.
        Num = CInt(DistOfLine / ArcMaxExplodeLength)
        If Num < MinSplinePtIndex Then Num = MinSplinePtIndex
        Dim DeltaX, DeltaY, DeltaZ As Double
        Dim TanX, TanY, TanZ As Double
        Dim i As Integer
        DeltaX = edPt(0) - stPt(0)
        DeltaY = edPt(1) - stPt(1)
        DeltaZ = edPt(2) - stPt(2)
        ' When both ends coincide the tangent stays 0,0,0 and UnitVect is not called, so no
        ' division by a zero length happens.
        If DistOfLine > 0 Then
            TanX = DeltaX / DistOfLine
            TanY = DeltaY / DistOfLine
            TanZ = DeltaZ / DistOfLine

            Call UnitVect(TanX, TanY, TanZ)
        End If

        ' From here on the deltas are the step per sample. Point i+1 = start + i·step, so at i =
        ' Num the last point lands on edPt, apart from floating rounding.
        DeltaX = DeltaX / Num
        DeltaY = DeltaY / Num
        DeltaZ = DeltaZ / Num

        ' The caller passes color, layer, font in that order, matching IdColor, Idlayer, Idfont.
        ' The glyph's UnitHeigh and UnitWith are copied so later scaling (CharHeight / UnitHeigh)
        ' works the same way it would on the source glyph.
        NewChar.BeInput = True
        NewChar.NumSpline = 1
        ReDim NewChar.SplineObj(1)
        NewChar.SplineObj(1).NumPoint = Num + 1
        NewChar.SplineObj(1).NewSpline = False
        NewChar.SplineObj(1).ColorDefault = IdColor
        NewChar.SplineObj(1).FontDefault = Idfont
        NewChar.SplineObj(1).LayerDefault = Idlayer
        NewChar.UnitHeigh = IdHeight
        NewChar.UnitWith = IdWidth
        NewChar.SplineObj(1).AdditionAttrib = ThisAddition
        ReDim NewChar.SplineObj(1).xPt(Num + 1)
        ReDim NewChar.SplineObj(1).yPt(Num + 1)
        ReDim NewChar.SplineObj(1).zPt(Num + 1)
        ReDim NewChar.SplineObj(1).xTan(Num + 1)
        ReDim NewChar.SplineObj(1).yTan(Num + 1)
        ReDim NewChar.SplineObj(1).zTan(Num + 1)
        NewChar.SplineObj(1).xPt(1) = stPt(0)
        NewChar.SplineObj(1).yPt(1) = stPt(1)
        NewChar.SplineObj(1).zPt(1) = stPt(2)
        ' Every sample, the first included, gets the same unit tangent, since the shape is a
        ' straight line.
        NewChar.SplineObj(1).xTan(1) = TanX
        NewChar.SplineObj(1).yTan(1) = TanY
        NewChar.SplineObj(1).zTan(1) = TanZ
        For i = 1 To Num
            NewChar.SplineObj(1).xPt(i + 1) = stPt(0) + i * DeltaX
            NewChar.SplineObj(1).yPt(i + 1) = stPt(1) + i * DeltaY
            NewChar.SplineObj(1).zPt(i + 1) = stPt(2) + i * DeltaZ
            NewChar.SplineObj(1).xTan(i + 1) = TanX
            NewChar.SplineObj(1).yTan(i + 1) = TanY
            NewChar.SplineObj(1).zTan(i + 1) = TanZ
        Next
    End Sub
    ''' <summary>
    ''' Appends six outline lines to glyph ThisAsc after index Number: top, baseline (y = 0) and
    ''' bottom edges, then left, centre and right verticals of a box that is DrawRadio wide on each
    ''' side and DrawWidth tall on each side, sheared by the glyph's slant. Number comes back 6
    ''' larger. StartNum tells the caller where to begin: past the original lines when HideTextCurve
    ''' is set, otherwise at 1. In fill or offset-outline mode it returns at once and leaves both
    ''' arguments unchanged.
    ''' </summary>
    Private Sub DrawFontBoundry(ByRef ThisChar As UnitFontFormat(), ThisAsc As Integer, ThisHorScale As Double, ByRef Number As Integer, ByRef StartNum As Integer, ThisCharColorNum As Integer)
        If CharFillCurveNow = True Or CharOffsetOutLineNow = True Then Exit Sub
        If HideTextCurve = True Then StartNum = Number + 1 Else StartNum = 1
        Dim DrawRadio As Double, DrawWidth As Double
        Dim DrawSlant As Double
        Dim i As Integer
        Dim NewNum As Integer
        NewNum = Number + 6
        ' The half-sizes come from the glyph's unit box. Example: UnitWith 10 and UnitHeigh 20
        ' give x = ±5 and y = ±10 before slant.
        DrawRadio = 0.5 * ThisChar(ThisAsc).UnitWith
        ' A space (code 32) with CharSpace set takes its half-width from SpaceCharWidth·10 /
        ' (ThisHorScale·CharHeight). Example: SpaceCharWidth 2, ThisHorScale 1 and CharHeight 5
        ' give 0.5·2·10/5 = 2.
        If CharSpace = True And ThisAsc = 32 Then
            DrawRadio = 0.5 * SpaceCharWidth * (10.0#) / (ThisHorScale * CharHeight(ThisCharColorNum))
        End If
        DrawWidth = 0.5 * ThisChar(ThisAsc).UnitHeigh
        ' LineObj grows one slot at a time up to NewNum, and Preserve keeps the existing lines.
        ' This method does not change NumLineBak, so a later call that starts again from
        ' NumLineBak writes over these same six slots instead of adding more.
        For i = Number + 1 To NewNum
            ReDim Preserve ThisChar(ThisAsc).LineObj(i)
        Next
        ' Shear offset at the top and bottom edges: top points move right by DrawSlant, bottom
        ' points move left, and the baseline stays put. Example: DrawWidth 10 and a slant of 15°
        ' give 10·tan(15°) ≈ 2.68.
        DrawSlant = DrawWidth * Tan(PiDivBy180 * ThisChar(ThisAsc).CharSlantAngle)
        ThisChar(ThisAsc).LineObj(Number + 1).sPt_x = -DrawRadio + DrawSlant
        ThisChar(ThisAsc).LineObj(Number + 1).sPt_y = DrawWidth
        ThisChar(ThisAsc).LineObj(Number + 1).sPt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 1).ePt_x = DrawRadio + DrawSlant
        ThisChar(ThisAsc).LineObj(Number + 1).ePt_y = DrawWidth
        ThisChar(ThisAsc).LineObj(Number + 1).ePt_z = 0
        ' SpeciallyLineID −1 is written out by LineToGrip as "SpeciallyID=-1" for each box line.
        ThisChar(ThisAsc).LineObj(Number + 1).SpeciallyLineID = -1
        ThisChar(ThisAsc).LineObj(Number + 2).sPt_x = -DrawRadio
        ThisChar(ThisAsc).LineObj(Number + 2).sPt_y = 0
        ThisChar(ThisAsc).LineObj(Number + 2).sPt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 2).ePt_x = DrawRadio
        ThisChar(ThisAsc).LineObj(Number + 2).ePt_y = 0
        ThisChar(ThisAsc).LineObj(Number + 2).ePt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 2).SpeciallyLineID = -1
        ThisChar(ThisAsc).LineObj(Number + 3).sPt_x = -DrawRadio - DrawSlant
        ThisChar(ThisAsc).LineObj(Number + 3).sPt_y = -DrawWidth
        ThisChar(ThisAsc).LineObj(Number + 3).sPt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 3).ePt_x = DrawRadio - DrawSlant
        ThisChar(ThisAsc).LineObj(Number + 3).ePt_y = -DrawWidth
        ThisChar(ThisAsc).LineObj(Number + 3).ePt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 3).SpeciallyLineID = -1
        ThisChar(ThisAsc).LineObj(Number + 4).sPt_x = -DrawRadio - DrawSlant
        ThisChar(ThisAsc).LineObj(Number + 4).sPt_y = -DrawWidth
        ThisChar(ThisAsc).LineObj(Number + 4).sPt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 4).ePt_x = -DrawRadio + DrawSlant
        ThisChar(ThisAsc).LineObj(Number + 4).ePt_y = DrawWidth
        ThisChar(ThisAsc).LineObj(Number + 4).ePt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 4).SpeciallyLineID = -1
        ' Centre vertical through x = 0, sheared the same way as the side edges.
        ThisChar(ThisAsc).LineObj(Number + 5).sPt_x = -0 - DrawSlant
        ThisChar(ThisAsc).LineObj(Number + 5).sPt_y = -DrawWidth
        ThisChar(ThisAsc).LineObj(Number + 5).sPt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 5).ePt_x = 0 + DrawSlant
        ThisChar(ThisAsc).LineObj(Number + 5).ePt_y = DrawWidth
        ThisChar(ThisAsc).LineObj(Number + 5).ePt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 5).SpeciallyLineID = -1
        ThisChar(ThisAsc).LineObj(Number + 6).sPt_x = DrawRadio - DrawSlant
        ThisChar(ThisAsc).LineObj(Number + 6).sPt_y = -DrawWidth
        ThisChar(ThisAsc).LineObj(Number + 6).sPt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 6).ePt_x = DrawRadio + DrawSlant
        ThisChar(ThisAsc).LineObj(Number + 6).ePt_y = DrawWidth
        ThisChar(ThisAsc).LineObj(Number + 6).ePt_z = 0
        ThisChar(ThisAsc).LineObj(Number + 6).SpeciallyLineID = -1
        Number = NewNum
    End Sub
    ''' <summary>
    ''' Writes one record block for each of the glyph's NumPointBak points. It returns before
    ''' writing anything in part-profile mode, when text curves are hidden while HzkFormBeenOpen is
    ''' set, when the glyph has no points, or when OutToDef is False. Unlike LineToGrip, this method
    ''' checks OutToDef.
    ''' </summary>
    Private Sub PointToGrip(ThisChar As UnitFontFormat(), ThisAsc As Integer, Index As Integer, ThisColorNum As Integer)
        Dim j, k As Integer
        Dim tmpPt(2) As Double
        Dim tmpScale As Double
        Dim tmpHorScale As Double
        ' The horizontal scale is the glyph's own factor times the factor for its color group. It
        ' is worked out once per call, before the early exits.
        tmpHorScale = CharIndividualHorScale(ThisAsc, ThisColorNum, ThisChar(ThisAsc).UnitWith) * CharFacHor(ThisColorNum)
        Dim DefColorNum As Integer
        DefColorNum = 1
        k = ThisChar(ThisAsc).NumPointBak
        If DrawOnlyUsePartProfile = True Then Exit Sub
        If HzkFormBeenOpen = True Then
            If HideTextCurve = True Then Exit Sub
        End If
        If k < 1 Then Exit Sub
        If OutToDef = False Then Exit Sub
        Dim AddtionNum As Integer
        For j = 1 To k
            ' These are module-level fields, overwritten for each point, so after the loop they
            ' hold the last point's values.
            ColorDefault = ThisChar(ThisAsc).PointObj(j).ColorDefault
            FontDefault = ThisChar(ThisAsc).PointObj(j).FontDefault
            LayerDefault = ThisChar(ThisAsc).PointObj(j).LayerDefault
            AddtionNum = ThisChar(ThisAsc).PointObj(j).AdditionAttrib
            ' With UseLibOwenSetup the color is the fixed text color when UseCustomColor is set,
            ' otherwise the point's own color. Without it, the NX default color is taken.
            If UseLibOwenSetup = True Then
                If UseCustomColor Then
                    DefColorNum = TheTextColor
                Else
                    DefColorNum = ColorDefault
                End If
            Else
                DefColorNum = UG_Curve.NX_OBJ_DefaultColor
            End If
            ' Header records are written only in UseLibOwenSetup mode, and only for positive
            ' values, so 0 or a negative value leaves that header out.
            If UseLibOwenSetup = True And DefColorNum > 0 Then
                DefStringBuilder.Append("COLOR=" + Format(DefColorNum, "") + vbLf)
            End If
            If UseLibOwenSetup = True And FontDefault > 0 Then
                DefStringBuilder.Append("FONT=" + Format(FontDefault, "") + vbLf)
            End If
            If UseLibOwenSetup = True And LayerDefault > 0 Then
                DefStringBuilder.Append("LAYER=" + Format(LayerDefault, "") + vbLf)
            End If
            DefStringBuilder.Append("ObjName=" + TheCurrentChar + vbLf)
            ' Glyph-to-output scale, based on the color of FinalTxt(Index), not on ThisColorNum.
            ' Example: CharHeight 5 and UnitHeigh 20 give 0.25.
            tmpScale = CharHeight(FinalTxt(Index).NumColor) / ThisChar(ThisAsc).UnitHeigh
            tmpPt(0) = ThisChar(ThisAsc).PointObj(j).PointValue_x
            tmpPt(1) = ThisChar(ThisAsc).PointObj(j).PointValue_y
            tmpPt(2) = ThisChar(ThisAsc).PointObj(j).PointValue_z
            ' Applies only to color group 1 with TypeLineDist 3. Mode 1 moves y down and mode 3
            ' moves it up by (CharHeight(1) − CharHeight(0))·5 / CharHeight(1);
            ' FontAlignHorDefValue·10 / CharHeight(1) is added in every mode. Example: heights 10
            ' and 6 give a shift of 4·5/10 = 2 glyph units. The shift happens before scaling.
            If ThisColorNum = 1 And TypeLineDist = 3 Then
                If FontAlignHorMth = 1 Then
                    tmpPt(1) = tmpPt(1) - (CharHeight(1) - CharHeight(0)) * (5.0#) / CharHeight(1)
                End If
                If FontAlignHorMth = 3 Then
                    tmpPt(1) = tmpPt(1) + (CharHeight(1) - CharHeight(0)) * (5.0#) / CharHeight(1)
                End If
                tmpPt(1) = tmpPt(1) + FontAlignHorDefValue * (10.0#) / CharHeight(1)
            End If
            ' Picks the placement transform. GetNowNormalFac(tmpPt, …) is evaluated before the
            ' transform call runs, so it sees the y value as it stands on entry to that call. The
            ' four OptIdcate checks do not exclude each other: each flag that is set transforms
            ' tmpPt again, in the order 0, 2, 3, 1. If no flag is set, the point keeps its glyph
            ' coordinates.
            If DrawTextToIni = True Then
                If gate.StartWidthIniText = True Then
                    PtTrueComput(tmpPt, tmpScale, Index, tmpHorScale)
                Else
                    PtComput(tmpPt, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                End If
            Else
                If DrawTextToLine = True And DrawTextToArc = False Then
                    PtComput(tmpPt, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                Else
                    If OptIdcate(0) = True Then
                        PtComputOnly(tmpPt, tmpScale, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                        PtOnlyRot(tmpPt, Index)
                    End If
                    If OptIdcate(2) = True Then
                        PtComput(tmpPt, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                        PtRotateComput(tmpPt)
                    End If
                    If OptIdcate(3) = True Then
                        PtComputOnly(tmpPt, tmpScale, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                        OnlyRotHorLine(tmpPt)
                        PtOnlyRot(tmpPt, Index)
                    End If
                    If OptIdcate(1) = True Then
                        PtComputOnly(tmpPt, tmpScale, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                        OnlyRotVerLine(tmpPt)
                        PtOnlyRot(tmpPt, Index)
                    End If
                End If
            End If
            ' The transformed point is moved by RotCenterPoint before it is written.
            tmpPt(0) = tmpPt(0) + RotCenterPoint(0)
            tmpPt(1) = tmpPt(1) + RotCenterPoint(1)
            tmpPt(2) = tmpPt(2) + RotCenterPoint(2)
            ' An AdditionAttrib of 0 writes the plain "* Point" marker; any other value is added
            ' as a suffix, for example "* Point_2".
            If AddtionNum = 0 Then
                DefStringBuilder.Append("* Point" + vbLf)
            Else
                DefStringBuilder.Append("* Point_" + AddtionNum.ToString + vbLf)
            End If
            ' Each coordinate is rounded to RoundRemain decimals and written as x,y,z on one line.
            DefStringBuilder.Append(CStr(Math.Round(tmpPt(0), RoundRemain)) + "," + CStr(Math.Round(tmpPt(1), RoundRemain)) + "," + CStr(Math.Round(tmpPt(2), RoundRemain)) + vbLf)
        Next
    End Sub
    ''' <summary>
    ''' Writes one record block for each glyph line from StartNum to k, adding the boundary box
    ''' first when ID_DrawFontBoundary is set. After the headers and the alignment shift, each line
    ''' is either rebuilt as a sampled spline (LineToSplineToGrip), turned into a three-point arc
    ''' (Line_Arc_Grip), or has its endpoints transformed and goes to LineOut. BeenDone records
    ''' whether one of the first two already wrote the line, so LineOut is not called a second time.
    ''' </summary>
    Private Sub LineToGrip(ThisChar As UnitFontFormat(), ThisAsc As Integer, Index As Integer, ThisColorNum As Integer)
        Dim j, k As Integer
        Dim tmpSlope, tmpPt(2), tmpPt1(2), tmpMidPt(2) As Double
        Dim tmpScale As Double
        Dim BeenDone As Boolean = False
        Dim tmpHorScale As Double
        tmpHorScale = CharIndividualHorScale(ThisAsc, ThisColorNum, ThisChar(ThisAsc).UnitWith) * CharFacHor(ThisColorNum)
        Dim DefColorNum As Integer
        DefColorNum = 1
        Dim StartNum As Integer
        k = ThisChar(ThisAsc).NumLineBak
        StartNum = 1
        ' The box is appended before the early exits, so the glyph gains the six lines even when
        ' this method then returns without writing anything. k comes back increased by 6.
        If ID_DrawFontBoundary = True Then
            Call DrawFontBoundry(ThisChar, ThisAsc, tmpHorScale, k, StartNum, ThisColorNum)
        End If
        If DrawOnlyUsePartProfile = True Then Exit Sub
        If HzkFormBeenOpen = True Then
            If HideTextCurve = True Then Exit Sub
        End If
        If k < 1 Then Exit Sub
        Dim AddtionNum As Integer
        ' With HideTextCurve set (and HzkFormBeenOpen not set), StartNum is NumLineBak+1, so only
        ' the boundary lines are written.
        For j = StartNum To k
            BeenDone = False
            ColorDefault = ThisChar(ThisAsc).LineObj(j).ColorDefault
            FontDefault = ThisChar(ThisAsc).LineObj(j).FontDefault
            LayerDefault = ThisChar(ThisAsc).LineObj(j).LayerDefault
            AddtionNum = ThisChar(ThisAsc).LineObj(j).AdditionAttrib
            If UseLibOwenSetup = True Then
                If UseCustomColor Then
                    DefColorNum = TheTextColor
                Else
                    DefColorNum = ColorDefault
                End If
            Else
                DefColorNum = UG_Curve.NX_OBJ_DefaultColor
            End If
            If UseLibOwenSetup = True And DefColorNum > 0 Then
                DefStringBuilder.Append("COLOR=" + Format(DefColorNum, "") + vbLf)
            End If
            If UseLibOwenSetup = True And FontDefault > 0 Then
                DefStringBuilder.Append("FONT=" + Format(FontDefault, "") + vbLf)
            End If
            If UseLibOwenSetup = True And LayerDefault > 0 Then
                DefStringBuilder.Append("LAYER=" + Format(LayerDefault, "") + vbLf)
            End If
            DefStringBuilder.Append("SpeciallyID=" + Format(ThisChar(ThisAsc).LineObj(j).SpeciallyLineID, "") + vbLf)
            DefStringBuilder.Append("ObjName=" + TheCurrentChar + vbLf)
            tmpScale = CharHeight(FinalTxt(Index).NumColor) / ThisChar(ThisAsc).UnitHeigh
            tmpPt(0) = ThisChar(ThisAsc).LineObj(j).sPt_x
            tmpPt(1) = ThisChar(ThisAsc).LineObj(j).sPt_y
            tmpPt(2) = ThisChar(ThisAsc).LineObj(j).sPt_z
            tmpPt1(0) = ThisChar(ThisAsc).LineObj(j).ePt_x
            tmpPt1(1) = ThisChar(ThisAsc).LineObj(j).ePt_y
            tmpPt1(2) = ThisChar(ThisAsc).LineObj(j).ePt_z
            If ThisColorNum = 1 And TypeLineDist = 3 Then
                If FontAlignHorMth = 1 Then
                    tmpPt(1) = tmpPt(1) - (CharHeight(1) - CharHeight(0)) * (5.0#) / CharHeight(1)
                    tmpPt1(1) = tmpPt1(1) - (CharHeight(1) - CharHeight(0)) * (5.0#) / CharHeight(1)
                End If
                If FontAlignHorMth = 3 Then
                    tmpPt(1) = tmpPt(1) + (CharHeight(1) - CharHeight(0)) * (5.0#) / CharHeight(1)
                    tmpPt1(1) = tmpPt1(1) + (CharHeight(1) - CharHeight(0)) * (5.0#) / CharHeight(1)
                End If
                tmpPt(1) = tmpPt(1) + FontAlignHorDefValue * (10.0#) / CharHeight(1)
                tmpPt1(1) = tmpPt1(1) + FontAlignHorDefValue * (10.0#) / CharHeight(1)
            End If
            ' In radial-scale ini mode each line, after the alignment shift, is always resampled,
            ' so each sample is placed on its own and the line can follow the curved layout.
            If UG_Curve.RadialScaleOpen = True And DrawTextToIni = True And gate.StartWidthIniText = False Then
                Dim OtherLine As UnitFontFormat
                OtherLine = New UnitFontFormat()
                Call GetNewCharByLine(OtherLine, tmpPt, tmpPt1, ThisChar(ThisAsc).LineObj(j).ColorDefault, ThisChar(ThisAsc).LineObj(j).LayerDefault, ThisChar(ThisAsc).LineObj(j).FontDefault, ThisChar(ThisAsc).UnitHeigh, ThisChar(ThisAsc).UnitWith, AddtionNum)
                Call LineToSplineToGrip(OtherLine, ThisAsc, Index, tmpHorScale, ThisColorNum)
                BeenDone = True
            Else
                ' tmpSlope becomes the line's angle to the x axis in radians, folded into 0..π/2
                ' by Abs, and measured on glyph coordinates before any transform. A dx that rounds
                ' to 0 at NumOutFormat decimals counts as vertical (π/2). Example: (0,0)→(4,4)
                ' gives atan(1) = 45°.
                tmpSlope = tmpPt1(0) - tmpPt(0)
                If Round(tmpSlope, NumOutFormat) = 0# Then
                    tmpSlope = PI / 2
                Else
                    tmpSlope = Atan(Abs((tmpPt1(1) - tmpPt(1)) / (tmpSlope)))
                End If
                If DrawTextToIni = True Then
                    If gate.StartWidthIniText = True Then
                        PtTrueComput(tmpPt, tmpScale, Index, tmpHorScale)
                        PtTrueComput(tmpPt1, tmpScale, Index, tmpHorScale)
                    Else
                        PtComput(tmpPt, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                        PtComput(tmpPt1, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt1, Index), ThisColorNum)
                    End If
                Else
                    If DrawTextToLine = True And DrawTextToArc = False Then
                        PtComput(tmpPt, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                        PtComput(tmpPt1, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt1, Index), ThisColorNum)
                    Else
                        ' If earlier OptIdcate branches have already run, the points arriving here
                        ' are already transformed, because every branch works on the same tmpPt
                        ' and tmpPt1.
                        If OptIdcate(0) = True Then
                            PtComputOnly(tmpPt, tmpScale, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                            PtOnlyRot(tmpPt, Index)
                            PtComputOnly(tmpPt1, tmpScale, tmpHorScale, GetNowNormalFac(tmpPt1, Index), ThisColorNum)
                            PtOnlyRot(tmpPt1, Index)
                        End If
                        If OptIdcate(2) = True Then
                            Dim NewLine As UnitFontFormat
                            NewLine = New UnitFontFormat()
                            ' A line within 0.5° of horizontal counts as horizontal. With
                            ' HorLine_OutToLine only its endpoints are placed, and LineOut writes
                            ' it straight. Otherwise the midpoint is placed too, so a line that
                            ' bends around the arc can be written as a three-point arc.
                            If tmpSlope * RadianToDegree <= (0.5) Then
                                If HorLine_OutToLine = True Then
                                    PtComput(tmpPt, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                                    PtRotateComput(tmpPt)
                                    PtComput(tmpPt1, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt1, Index), ThisColorNum)
                                    PtRotateComput(tmpPt1)
                                Else
                                    ' The midpoint is taken before the swaps below, and swapping
                                    ' the ends does not change it.
                                    tmpMidPt(0) = 0.5 * (tmpPt(0) + tmpPt1(0))
                                    tmpMidPt(1) = 0.5 * (tmpPt(1) + tmpPt1(1))
                                    tmpMidPt(2) = 0.5 * (tmpPt(2) + tmpPt1(2))
                                    ' The endpoints are ordered by the sign of RotateRadius:
                                    ' positive puts the larger x first, negative puts the smaller
                                    ' x first, so arcs made from lines run in one consistent
                                    ' direction. A radius of 0 leaves the order unchanged.
                                    If tmpPt(0) < tmpPt1(0) And RotateRadius > 0 Then
                                        Dim SwapValue As Double
                                        SwapValue = tmpPt(0)
                                        tmpPt(0) = tmpPt1(0)
                                        tmpPt1(0) = SwapValue
                                        SwapValue = tmpPt(1)
                                        tmpPt(1) = tmpPt1(1)
                                        tmpPt1(1) = SwapValue
                                        SwapValue = tmpPt(2)
                                        tmpPt(2) = tmpPt1(2)
                                        tmpPt1(2) = SwapValue
                                    End If
                                    If tmpPt(0) > tmpPt1(0) And RotateRadius < 0 Then
                                        Dim SwapValue As Double
                                        SwapValue = tmpPt(0)
                                        tmpPt(0) = tmpPt1(0)
                                        tmpPt1(0) = SwapValue
                                        SwapValue = tmpPt(1)
                                        tmpPt(1) = tmpPt1(1)
                                        tmpPt1(1) = SwapValue
                                        SwapValue = tmpPt(2)
                                        tmpPt(2) = tmpPt1(2)
                                        tmpPt1(2) = SwapValue
                                    End If
                                    PtComput(tmpPt, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                                    PtRotateComput(tmpPt)
                                    PtComput(tmpMidPt, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpMidPt, Index), ThisColorNum)
                                    PtRotateComput(tmpMidPt)
                                    PtComput(tmpPt1, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt1, Index), ThisColorNum)
                                    PtRotateComput(tmpPt1)
                                    ' If the placed midpoint is still the midpoint of the placed
                                    ' ends (checked to NumOutFormat decimals on x and y), the
                                    ' placement kept the line straight and LineOut is used.
                                    ' Example: ends at x 0 and 10 with the middle at 5 give 10 =
                                    ' 2·5.
                                    If Round(tmpPt(0) + tmpPt1(0), NumOutFormat) = 2 * Round(tmpMidPt(0), NumOutFormat) And Round(tmpPt(1) + tmpPt1(1), NumOutFormat) = 2 * Round(tmpMidPt(1), NumOutFormat) Then
                                        Call LineOut(tmpPt, tmpPt1, AddtionNum)
                                    Else
                                        Call Line_Arc_Grip(tmpPt, tmpMidPt, tmpPt1, tmpScale, AddtionNum, tmpHorScale)
                                    End If
                                    BeenDone = True
                                End If
                            Else
                                ' In VB, And binds tighter than Or, so this reads ((within 0.5° of
                                ' vertical OrElse shorter than 0.5) And Not AllLine_OutToSpline1)
                                ' Or SlantLine_OutToLine. Example: a 30° line of length 5 with
                                ' both flags False fails the test and is resampled. Length is
                                ' measured in glyph units before scaling.
                                If ((tmpSlope * RadianToDegree) >= (90.0# - 0.5) OrElse GetDistance(tmpPt, tmpPt1) < 0.5) And AllLine_OutToSpline1 = False Or SlantLine_OutToLine = True Then
                                    PtComput(tmpPt, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                                    PtRotateComput(tmpPt)
                                    PtComput(tmpPt1, tmpScale, Index, tmpHorScale, GetNowNormalFac(tmpPt1, Index), ThisColorNum)
                                    PtRotateComput(tmpPt1)
                                Else
                                    Call GetNewCharByLine(NewLine, tmpPt, tmpPt1, ThisChar(ThisAsc).LineObj(j).ColorDefault, ThisChar(ThisAsc).LineObj(j).LayerDefault, ThisChar(ThisAsc).LineObj(j).FontDefault, ThisChar(ThisAsc).UnitHeigh, ThisChar(ThisAsc).UnitWith, AddtionNum)
                                    Call LineToSplineToGrip(NewLine, ThisAsc, Index, tmpHorScale, ThisColorNum)
                                    BeenDone = True
                                End If
                            End If
                        End If
                        ' This test sends to the spline path lines that are near-horizontal, at
                        ' most 0.5 long, or slanted while SlantLine_OutToLine is False. Only lines
                        ' longer than 0.5 that are near-vertical (at least 89.5°), or slanted with
                        ' SlantLine_OutToLine set, have just their endpoints placed and go out
                        ' straight.
                        If OptIdcate(3) = True Then
                            If tmpSlope * RadianToDegree < (0.5) Or GetDistance(tmpPt, tmpPt1) <= 0.5 Or (tmpSlope * RadianToDegree < (90.0# - 0.5) And SlantLine_OutToLine = False) Then
                                Dim NewLine As UnitFontFormat
                                NewLine = New UnitFontFormat()
                                Call GetNewCharByLine(NewLine, tmpPt, tmpPt1, ThisChar(ThisAsc).LineObj(j).ColorDefault, ThisChar(ThisAsc).LineObj(j).LayerDefault, ThisChar(ThisAsc).LineObj(j).FontDefault, ThisChar(ThisAsc).UnitHeigh, ThisChar(ThisAsc).UnitWith, AddtionNum)
                                Call LineToSplineToGrip(NewLine, ThisAsc, Index, tmpHorScale, ThisColorNum)
                                BeenDone = True
                            Else
                                PtComputOnly(tmpPt, tmpScale, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                                OnlyRotHorLine(tmpPt)
                                PtComputOnly(tmpPt1, tmpScale, tmpHorScale, GetNowNormalFac(tmpPt1, Index), ThisColorNum)
                                OnlyRotHorLine(tmpPt1)
                                PtOnlyRot(tmpPt, Index)
                                PtOnlyRot(tmpPt1, Index)
                            End If
                        End If
                        ' Lines stay straight unless AllLine_OutToSpline1 is set and
                        ' SlantLine_OutToLine is not, in which case they are resampled.
                        If OptIdcate(1) = True Then
                            If AllLine_OutToSpline1 = False Or SlantLine_OutToLine = True Then
                                PtComputOnly(tmpPt, tmpScale, tmpHorScale, GetNowNormalFac(tmpPt, Index), ThisColorNum)
                                OnlyRotVerLine(tmpPt)
                                PtComputOnly(tmpPt1, tmpScale, tmpHorScale, GetNowNormalFac(tmpPt1, Index), ThisColorNum)
                                OnlyRotVerLine(tmpPt1)
                                PtOnlyRot(tmpPt, Index)
                                PtOnlyRot(tmpPt1, Index)
                            Else
                                Dim NewLine As UnitFontFormat
                                NewLine = New UnitFontFormat()
                                Call GetNewCharByLine(NewLine, tmpPt, tmpPt1, ThisChar(ThisAsc).LineObj(j).ColorDefault, ThisChar(ThisAsc).LineObj(j).LayerDefault, ThisChar(ThisAsc).LineObj(j).FontDefault, ThisChar(ThisAsc).UnitHeigh, ThisChar(ThisAsc).UnitWith, AddtionNum)
                                Call LineToSplineToGrip(NewLine, ThisAsc, Index, tmpHorScale, ThisColorNum)
                                BeenDone = True
                            End If
                        End If
                    End If
                End If
            End If
            ' Reached in ini and straight-line modes and in the endpoint-only branches. When no
            ' OptIdcate flag is set it also catches lines that were never transformed, which go
            ' out with their aligned glyph coordinates.
            If BeenDone = False Then
                Call LineOut(tmpPt, tmpPt1, AddtionNum)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Chooses the normal-angle factor that the Pt… transforms receive. It returns 1 in transform,
    ''' wrap and ini modes, and when text follows a line on a cylinder. Otherwise the settings of
    ''' the current text box (CurrentBox is 1-based) decide: accurate auto mode uses the UpScale of
    ''' the character's text line for y &gt; 0 and LowScale for y ≤ 0; plain auto mode uses the
    ''' scale for that text line; manual mode uses NormalAngleFac.
    ''' </summary>
    Private Function GetNowNormalFac(ThisPt As Double(), ThisCharIndex As Integer) As Double
        GetNowNormalFac = 1.0#
        If gate.StartWidthTransform = True Or gate.StartWidthWrap = True Or DrawTextToIni = True Or (DrawTextToLine = True And DrawTextToCylinder = True) Then Exit Function
        If TheTextFormatParam(CurrentBox - 1).UseAutoNormalAngle = True Then
            If TheTextFormatParam(CurrentBox - 1).UseAutoAccurateNormalAngle = True Then
                If ThisPt(1) > 0.0# Then
                    GetNowNormalFac = TheAccurateNormalscale(FinalTxt(ThisCharIndex).LineNum).UpScale
                Else
                    GetNowNormalFac = TheAccurateNormalscale(FinalTxt(ThisCharIndex).LineNum).LowScale
                End If
            Else
                GetNowNormalFac = TheCurrentNormalscale(FinalTxt(ThisCharIndex).LineNum)
            End If
        Else
            GetNowNormalFac = NormalAngleFac
        End If
    End Function
    ''' <summary>
    ''' Measures the distance between two points after both are projected along ThisProjVect onto
    ''' the given faces. It creates two temporary NX points, projects them with CreateProjCurves,
    ''' reads the first two members of the returned group as the projected points, and measures them
    ''' with DistOfTwoPt. ThisDistID is True only when all of that succeeds; on failure
    ''' ThisReturnDist keeps its incoming value. The Finally block runs on every path, Exit Sub
    ''' included, and deletes the temporary points and any projected points that still exist.
    ''' </summary>
    Public Sub GetTwoProjvectPointDist(ThisPt0Value As Double(), ThisPt1Value As Double(), ThisProjVect As Double(), ThisFace() As NXOpen.Face, ByRef ThisReturnDist As Double, ByRef ThisDistID As Boolean)
        Dim ThisTmpTag(1) As NXOpen.Tag
        Call gate.ufSess.Curve.CreatePoint(ThisPt0Value, ThisTmpTag(0))
        Call gate.ufSess.Curve.CreatePoint(ThisPt1Value, ThisTmpTag(1))
        Dim ThisPtValue(2) As Double, TmpPtValue(2) As Double
        ' The tag array matches the face count; an empty ThisFace gives an empty array.
        Dim ThisFaceTaggedObject(ThisFace.Length - 1) As NXOpen.Tag
        Dim i As Integer
        Dim ThisProjFacePara As NXOpen.UF.UFCurve.Proj, ProjCreateJoint As NXOpen.Tag
        Dim ThisPointTag() As NXOpen.Tag
        ' Each face's Tag is read through TaggedObject for the UF projection call.
        For i = 0 To ThisFace.Length - 1
            ThisFaceTaggedObject(i) = CType(ThisFace(i), NXOpen.TaggedObject).Tag
        Next
        ThisDistID = False
        ThisProjFacePara = New NXOpen.UF.UFCurve.Proj()
        ThisProjFacePara.proj_vec = New Double(2) {}
        ThisProjFacePara.proj_type = 3
        ThisProjFacePara.proj_vec(0) = ThisProjVect(0)
        ThisProjFacePara.proj_vec(1) = ThisProjVect(1)
        ThisProjFacePara.proj_vec(2) = ThisProjVect(2)
        ThisProjFacePara.multiplicity = 2
        ThisPointTag = Nothing
        Try
            Call gate.ufSess.Curve.CreateProjCurves(2, ThisTmpTag, UBound(ThisFaceTaggedObject) + 1, ThisFaceTaggedObject, 1, ThisProjFacePara, ProjCreateJoint)
            ' A zero group tag means nothing was projected. The Exit Sub still runs the Finally
            ' cleanup, which then deletes only the two temporary points because ThisPointTag is
            ' still Nothing.
            If ProjCreateJoint = 0 Then Exit Sub
            Dim ProjCreateCount As Integer
            Call gate.ufSess.Group.AskGroupData(ProjCreateJoint, ThisPointTag, ProjCreateCount)
            ' If the group holds fewer than two members, reading index 1 throws, the Catch sets
            ' ThisDistID to False, and the cleanup still runs.
            Call gate.ufSess.Curve.AskPointData(ThisPointTag(0), ThisPtValue)
            Call gate.ufSess.Curve.AskPointData(ThisPointTag(1), TmpPtValue)
            ThisReturnDist = DistOfTwoPt(ThisPtValue, TmpPtValue)
            ThisDistID = True
        Catch ex As Exception
            ThisDistID = False
        Finally
            Call gate.ufSess.Obj.DeleteObject(ThisTmpTag(0))
            Call gate.ufSess.Obj.DeleteObject(ThisTmpTag(1))
            ' Projected points are deleted only when they are present in the array and still
            ' report alive, so a member already removed is not deleted a second time.
            If ThisPointTag IsNot Nothing AndAlso ThisPointTag.Length > 0 AndAlso gate.ufSess.Obj.AskStatus(ThisPointTag(0)) = UFConstants.UF_OBJ_ALIVE Then gate.ufSess.Obj.DeleteObject(ThisPointTag(0))
            If ThisPointTag IsNot Nothing AndAlso ThisPointTag.Length > 1 AndAlso gate.ufSess.Obj.AskStatus(ThisPointTag(1)) = UFConstants.UF_OBJ_ALIVE Then gate.ufSess.Obj.DeleteObject(ThisPointTag(1))
        End Try
    End Sub
End Module
