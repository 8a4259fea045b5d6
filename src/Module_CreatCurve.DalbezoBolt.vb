Imports ArcText.ModuleDALBEZO_Mill
Partial Module Module_CreatCurve
    ''' <summary>
    ''' Draws the bolt section outline with Vect_Hor across the bolt and Vect_Ver along its axis.
    ''' The head sits on the -Vect_Ver side of insPt, beyond HoleDalbezoLinkDepth, and the shank runs
    ''' toward +Vect_Ver. Both vectors should be perpendicular unit vectors, or the fillet midpoints
    ''' fall off their arcs. ThisBoltTextPt must already hold at least three elements, because it is
    ''' written by index and not reallocated.
    ''' </summary>
    Private Sub CreateDalbezoBolt(ThisHzk As HZK_Struct, insPt() As Double,
                             Vect_Hor() As Double, Vect_Ver() As Double, ByRef ThisBoltTextPt() As Double, ByRef ThisShowBoltMessage As String)


        Dim UpperFilletCenterPt(2) As Double
        Dim UpperFilletTopPt(2) As Double


        Dim FilletCenterPt(2) As Double


        Dim TempPt1(2) As Double
        Dim TempPt2(2) As Double
        Dim TempPt4(2) As Double   '_sLen
        Dim TempPt6(2) As Double   '_sLen
        Dim TempPt7(2) As Double   '_sLen
        Dim TempPt9(2) As Double   '_sLen
        Dim TempPt10(2) As Double   '_sLen
        Dim TempPt11(2) As Double   '_sLen
        Dim TempPt12(2) As Double   '_sLen


        Dim Temp_Line As NXOpen.UF.UFCurve.Line
        Temp_Line = New NXOpen.UF.UFCurve.Line
        Dim tempNewCreateObj As NXOpen.Tag
        tempNewCreateObj = 0  ' as Tag

        Temp_Line.start_point = New Double(2) {}
        Temp_Line.end_point = New Double(2) {}

        '0'''''''''''''''
        Temp_Line.start_point(0) = insPt(0) - 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(0) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(0)
        Temp_Line.start_point(1) = insPt(1) - 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(1) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(1)
        Temp_Line.start_point(2) = insPt(2) - 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(2) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(2)


        'TempPt1（0）
        TempPt1(0) = insPt(0) - 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(0) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen - ThisHzk.BoltHead_chmR) * Vect_Ver(0)
        ' TempPt1 stops BoltHead_chmR short of the head's top line so the fillet can fill the
        ' corner. With HoleDalbezoLinkDepth=2, BoltHeadLen=6 and BoltHead_chmR=1, it lies 7 behind
        ' insPt along Vect_Ver, while the top line lies 8 behind.
        TempPt1(1) = insPt(1) - 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(1) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen - ThisHzk.BoltHead_chmR) * Vect_Ver(1)
        TempPt1(2) = insPt(2) - 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(2) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen - ThisHzk.BoltHead_chmR) * Vect_Ver(2)

        '直线1
        Temp_Line.end_point(0) = TempPt1(0)
        Temp_Line.end_point(1) = TempPt1(1)
        Temp_Line.end_point(2) = TempPt1(2)

        '生成曲线
        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ' ugCurveNum is raised before the store, so it always holds the index of the last stored
        ' curve. The same bookkeeping follows each of the 17 curves this method creates, so one
        ' call advances ugCurveNum by 17.
        ugCurveNum += 1
        ' Slots up to index 100000 are written without resizing, so ugCurve must already reach
        ' that bound. Past it, the array grows by one element per curve, and each growth copies
        ' the whole array.
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        ' Every curve in this method, arcs included, goes through this call with TheBoundaryColor.
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)


        '计算螺栓标注文字位置
        ThisBoltTextPt(0) = insPt(0) - (ThisHzk.HoleDalbezoLinkDepth + 0.5 * ThisHzk.BoltHeadLen) * Vect_Ver(0)
        ' The label point sits on the bolt axis, halfway through the head's length. With
        ' HoleDalbezoLinkDepth=2 and BoltHeadLen=6, it is 5 behind insPt along Vect_Ver.
        ThisBoltTextPt(1) = insPt(1) - (ThisHzk.HoleDalbezoLinkDepth + 0.5 * ThisHzk.BoltHeadLen) * Vect_Ver(1)
        ThisBoltTextPt(2) = insPt(2) - (ThisHzk.HoleDalbezoLinkDepth + 0.5 * ThisHzk.BoltHeadLen) * Vect_Ver(2)

        '显示螺栓参数
        ThisShowBoltMessage = "M" + Format(ThisHzk.BoltDia) + "X" + Format(ThisHzk.Bolt_Len)
        ' For BoltDia=10 and Bolt_Len=40 the message reads M10X40. TheHzkAttribInfo is
        ' module-level, so each call overwrites its title and value before applying them to
        ' The_Top_Hzk_Arc.
        TheHzkAttribInfo.Title = "ChenHao_DalbezoBoltLength"
        TheHzkAttribInfo.StringValue = ThisHzk.Bolt_Len.ToString
        ' With Update.Option.Now, the attribute change is applied immediately, on each bolt drawn.
        The_Top_Hzk_Arc.SetUserAttribute(TheHzkAttribInfo, NXOpen.Update.Option.Now)

        '9'''''''''''''''
        Temp_Line.start_point(0) = insPt(0) + 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(0) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(0)
        Temp_Line.start_point(1) = insPt(1) + 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(1) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(1)
        Temp_Line.start_point(2) = insPt(2) + 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(2) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(2)

        TempPt7(0) = insPt(0) + 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(0) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen - ThisHzk.BoltHead_chmR) * Vect_Ver(0)
        ' TempPt7 ends the right side BoltHead_chmR short of the top line, as TempPt1 does on the
        ' left. It is later the last point of the right fillet.
        TempPt7(1) = insPt(1) + 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(1) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen - ThisHzk.BoltHead_chmR) * Vect_Ver(1)
        TempPt7(2) = insPt(2) + 0.5 * ThisHzk.BoltHeadDia * Vect_Hor(2) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen - ThisHzk.BoltHead_chmR) * Vect_Ver(2)

        Temp_Line.end_point(0) = TempPt7(0)
        Temp_Line.end_point(1) = TempPt7(1)
        Temp_Line.end_point(2) = TempPt7(2)

        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)


        '4''''''''''''''''
        TempPt4(0) = insPt(0) - (0.5 * ThisHzk.BoltHeadDia - ThisHzk.BoltHead_chmR) * Vect_Hor(0) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen) * Vect_Ver(0)
        ' The top line is inset by BoltHead_chmR at both ends. With BoltHeadDia=16 and
        ' BoltHead_chmR=1, it runs from -7 to +7 along Vect_Hor, and the two fillets close the
        ' gaps to the side lines.
        TempPt4(1) = insPt(1) - (0.5 * ThisHzk.BoltHeadDia - ThisHzk.BoltHead_chmR) * Vect_Hor(1) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen) * Vect_Ver(1)
        TempPt4(2) = insPt(2) - (0.5 * ThisHzk.BoltHeadDia - ThisHzk.BoltHead_chmR) * Vect_Hor(2) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen) * Vect_Ver(2)

        Temp_Line.start_point(0) = TempPt4(0)
        Temp_Line.start_point(1) = TempPt4(1)
        Temp_Line.start_point(2) = TempPt4(2)

        TempPt6(0) = insPt(0) + (0.5 * ThisHzk.BoltHeadDia - ThisHzk.BoltHead_chmR) * Vect_Hor(0) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen) * Vect_Ver(0)
        ' TempPt6 is the top line's right end and the first point of the right fillet. It is
        ' overwritten later for the shank, so the right fillet must be drawn before that.
        TempPt6(1) = insPt(1) + (0.5 * ThisHzk.BoltHeadDia - ThisHzk.BoltHead_chmR) * Vect_Hor(1) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen) * Vect_Ver(1)
        TempPt6(2) = insPt(2) + (0.5 * ThisHzk.BoltHeadDia - ThisHzk.BoltHead_chmR) * Vect_Hor(2) - (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.BoltHeadLen) * Vect_Ver(2)

        Temp_Line.end_point(0) = TempPt6(0)
        Temp_Line.end_point(1) = TempPt6(1)
        Temp_Line.end_point(2) = TempPt6(2)

        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)

        ''''最左上角的弧
        Dim Temp_Vect_1(2) As Double
        Dim Temp_Vect_2(2) As Double


        ' This is the diagonal toward the head's top-left corner. After UnitVect, with
        ' perpendicular unit axes, each component is about 0.707. That puts the arc midpoint at 45
        ' degrees between the two fillet ends.
        Temp_Vect_1(0) = -Vect_Ver(0) - Vect_Hor(0)
        Temp_Vect_1(1) = -Vect_Ver(1) - Vect_Hor(1)
        Temp_Vect_1(2) = -Vect_Ver(2) - Vect_Hor(2)

        UnitVect(Temp_Vect_1)

        ' This is the diagonal toward the top-right corner, +Vect_Hor and -Vect_Ver, used for the
        ' right fillet's midpoint.
        Temp_Vect_2(0) = Vect_Hor(0) - Vect_Ver(0)
        Temp_Vect_2(1) = Vect_Hor(1) - Vect_Ver(1)
        Temp_Vect_2(2) = Vect_Hor(2) - Vect_Ver(2)

        UnitVect(Temp_Vect_2)

        '左上圆角圆心
        FilletCenterPt(0) = TempPt1(0) + ThisHzk.BoltHead_chmR * Vect_Hor(0)
        ' Moving TempPt1 BoltHead_chmR inward along Vect_Hor gives a point that is also
        ' BoltHead_chmR from TempPt4 along +Vect_Ver. That makes it the center, equidistant from
        ' both fillet ends. With the sample values it is 7 across and 7 behind insPt.
        FilletCenterPt(1) = TempPt1(1) + ThisHzk.BoltHead_chmR * Vect_Hor(1)
        FilletCenterPt(2) = TempPt1(2) + ThisHzk.BoltHead_chmR * Vect_Hor(2)

        '最左上角圆弧的中间点
        TempPt2(0) = FilletCenterPt(0) + ThisHzk.BoltHead_chmR * Temp_Vect_1(0)
        ' The midpoint lies one radius from the center along the corner diagonal, so it falls on
        ' the same circle as TempPt1 and TempPt4.
        TempPt2(1) = FilletCenterPt(1) + ThisHzk.BoltHead_chmR * Temp_Vect_1(1)
        TempPt2(2) = FilletCenterPt(2) + ThisHzk.BoltHead_chmR * Temp_Vect_1(2)

        ' The three-point arc runs from the side line's end, through the 45 degree point, to the
        ' start of the top line. All three must lie on the radius BoltHead_chmR circle for the arc
        ' to blend.
        CreateArc3_ug_CurveOnly(TempPt1, TempPt2, TempPt4, tempNewCreateObj)

        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)

        '''''''''''''''''
        '右圆弧
        UpperFilletCenterPt(0) = TempPt6(0) + ThisHzk.BoltHead_chmR * Vect_Ver(0)
        ' The right center lies BoltHead_chmR from TempPt6 along +Vect_Ver. It equals TempPt7
        ' moved BoltHead_chmR along -Vect_Hor, so both arc ends are one radius away.
        UpperFilletCenterPt(1) = TempPt6(1) + ThisHzk.BoltHead_chmR * Vect_Ver(1)
        UpperFilletCenterPt(2) = TempPt6(2) + ThisHzk.BoltHead_chmR * Vect_Ver(2)

        UpperFilletTopPt(0) = UpperFilletCenterPt(0) + ThisHzk.BoltHead_chmR * Temp_Vect_2(0)
        UpperFilletTopPt(1) = UpperFilletCenterPt(1) + ThisHzk.BoltHead_chmR * Temp_Vect_2(1)
        UpperFilletTopPt(2) = UpperFilletCenterPt(2) + ThisHzk.BoltHead_chmR * Temp_Vect_2(2)

        ' The left arc runs from the side to the top, and this one runs from the top to the side.
        ' Both still pass through their 45 degree point.
        CreateArc3_ug_CurveOnly(TempPt6, UpperFilletTopPt, TempPt7, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)

        ' The shank's left side starts at the head face, HoleDalbezoLinkDepth behind insPt, and
        ' sits half of BoltDia out along -Vect_Hor.
        Temp_Line.start_point(0) = insPt(0) - 0.5 * ThisHzk.BoltDia * Vect_Hor(0) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(0)
        Temp_Line.start_point(1) = insPt(1) - 0.5 * ThisHzk.BoltDia * Vect_Hor(1) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(1)
        Temp_Line.start_point(2) = insPt(2) - 0.5 * ThisHzk.BoltDia * Vect_Hor(2) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(2)


        ' This must follow the start_point assignment above, because it is measured from it. It
        ' also overwrites TempPt1, which the left head fillet used, so that arc has to be created
        ' first. With HoleDalbezoLinkDepth=2, Bolt_Len=40 and BoltChmf=1, the shank side ends 37 along
        ' Vect_Ver from insPt.
        TempPt1(0) = Temp_Line.start_point(0) + (ThisHzk.Bolt_Len - ThisHzk.BoltChmf) * Vect_Ver(0)
        TempPt1(1) = Temp_Line.start_point(1) + (ThisHzk.Bolt_Len - ThisHzk.BoltChmf) * Vect_Ver(1)
        TempPt1(2) = Temp_Line.start_point(2) + (ThisHzk.Bolt_Len - ThisHzk.BoltChmf) * Vect_Ver(2)

        TempPt9(0) = TempPt1(0)
        ' TempPt9 keeps this shank end as the start of the left thread line drawn further down.
        TempPt9(1) = TempPt1(1)
        TempPt9(2) = TempPt1(2)

        Temp_Line.end_point(0) = TempPt1(0)
        Temp_Line.end_point(1) = TempPt1(1)
        Temp_Line.end_point(2) = TempPt1(2)

        ' This lands HoleThreadDepth along Vect_Ver from insPt, because the start point already
        ' sits HoleDalbezoLinkDepth behind it.
        TempPt11(0) = Temp_Line.start_point(0) + (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.HoleThreadDepth) * Vect_Ver(0)
        TempPt11(1) = Temp_Line.start_point(1) + (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.HoleThreadDepth) * Vect_Ver(1)
        TempPt11(2) = Temp_Line.start_point(2) + (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.HoleThreadDepth) * Vect_Ver(2)

        ' This draws the shank's left outer line from the head face to the base of the tip
        ' chamfer.
        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)


        '10'''''''''''''''''
        Temp_Line.start_point(0) = insPt(0) + 0.5 * ThisHzk.BoltDia * Vect_Hor(0) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(0)
        ' This is the shank's right side, mirroring the left one at +0.5 BoltDia along Vect_Hor.
        Temp_Line.start_point(1) = insPt(1) + 0.5 * ThisHzk.BoltDia * Vect_Hor(1) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(1)
        Temp_Line.start_point(2) = insPt(2) + 0.5 * ThisHzk.BoltDia * Vect_Hor(2) - ThisHzk.HoleDalbezoLinkDepth * Vect_Ver(2)

        ''''''''''''''
        TempPt6(0) = Temp_Line.start_point(0) + (ThisHzk.Bolt_Len - ThisHzk.BoltChmf) * Vect_Ver(0)
        ' TempPt6 is overwritten here. Its head top-line value has already been used by the top
        ' line and the right fillet.
        TempPt6(1) = Temp_Line.start_point(1) + (ThisHzk.Bolt_Len - ThisHzk.BoltChmf) * Vect_Ver(1)
        TempPt6(2) = Temp_Line.start_point(2) + (ThisHzk.Bolt_Len - ThisHzk.BoltChmf) * Vect_Ver(2)

        TempPt10(0) = TempPt6(0)
        TempPt10(1) = TempPt6(1)
        TempPt10(2) = TempPt6(2)

        Temp_Line.end_point(0) = TempPt6(0)
        Temp_Line.end_point(1) = TempPt6(1)
        Temp_Line.end_point(2) = TempPt6(2)

        ' TempPt12 is the right side's thread-depth point, HoleThreadDepth along Vect_Ver from
        ' insPt, matching TempPt11 on the left.
        TempPt12(0) = Temp_Line.start_point(0) + (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.HoleThreadDepth) * Vect_Ver(0)
        TempPt12(1) = Temp_Line.start_point(1) + (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.HoleThreadDepth) * Vect_Ver(1)
        TempPt12(2) = Temp_Line.start_point(2) + (ThisHzk.HoleDalbezoLinkDepth + ThisHzk.HoleThreadDepth) * Vect_Ver(2)

        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)

        '''螺纹高度
        Temp_Line.start_point(0) = TempPt9(0)
        ' The left thread line lies on the shank's left side line and runs from the chamfer base
        ' back to the thread depth. With Bolt_Len=40, HoleDalbezoLinkDepth=2, BoltChmf=1 and
        ' HoleThreadDepth=20, it spans 37 to 20 along Vect_Ver.
        Temp_Line.start_point(1) = TempPt9(1)
        Temp_Line.start_point(2) = TempPt9(2)

        Temp_Line.end_point(0) = TempPt11(0)
        Temp_Line.end_point(1) = TempPt11(1)
        Temp_Line.end_point(2) = TempPt11(2)

        '生成曲线
        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)

        '''''''''''''''''''''''''''''''螺纹深度
        TheDalbezoLengthData9.CurveObj = NXOpen.Utilities.NXObjectManager.Get(tempNewCreateObj)
        TheDalbezoLengthData9.xPtValue = 0.5 * (TempPt11(0) + TempPt9(0))
        TheDalbezoLengthData9.yPtValue = 0.5 * (TempPt11(1) + TempPt9(1))
        TheDalbezoLengthData9.zPtValue = 0.5 * (TempPt11(2) + TempPt9(2))
        ' Length takes HoleThreadDepth as given and is not measured from the segment between
        ' TempPt9 and TempPt11.
        TheDalbezoLengthData9.Length = ThisHzk.HoleThreadDepth
        TheDalbezoLengthData9.DisplayMessage = "T_Depth="
        Temp_Line.start_point(0) = TempPt10(0)
        ' The right thread line runs from the right shank end, TempPt10, back to TempPt12 along
        ' the right side.
        Temp_Line.start_point(1) = TempPt10(1)
        Temp_Line.start_point(2) = TempPt10(2)

        Temp_Line.end_point(0) = TempPt12(0)
        Temp_Line.end_point(1) = TempPt12(1)
        Temp_Line.end_point(2) = TempPt12(2)

        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)
        '''''''''''''''''''''''''''''''''''

        '''''''''''''''''
        Temp_Line.start_point(0) = TempPt11(0)
        ' This cross line joins the two thread-depth points and marks where the thread ends,
        ' across the full BoltDia.
        Temp_Line.start_point(1) = TempPt11(1)
        Temp_Line.start_point(2) = TempPt11(2)

        Temp_Line.end_point(0) = TempPt12(0)
        Temp_Line.end_point(1) = TempPt12(1)
        Temp_Line.end_point(2) = TempPt12(2)

        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)
        ' '''''''''''''''''''''''''''

        TempPt2(0) = insPt(0) - (0.5 * ThisHzk.BoltDia - ThisHzk.BoltChmf) * Vect_Hor(0) + (ThisHzk.Bolt_Len - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(0)
        ' TempPt2 is the left tip corner. It sits BoltChmf further in along Vect_Hor and BoltChmf
        ' further along Vect_Ver than TempPt1, so the chamfer runs at 45 degrees. With BoltDia=10
        ' and BoltChmf=1, TempPt1 is at -5 across and 37 along, and TempPt2 is at -4 and 38.
        TempPt2(1) = insPt(1) - (0.5 * ThisHzk.BoltDia - ThisHzk.BoltChmf) * Vect_Hor(1) + (ThisHzk.Bolt_Len - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(1)
        TempPt2(2) = insPt(2) - (0.5 * ThisHzk.BoltDia - ThisHzk.BoltChmf) * Vect_Hor(2) + (ThisHzk.Bolt_Len - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(2)

        '''''''''''''''''''''''''''''''''
        UpperFilletTopPt(0) = insPt(0) + (0.5 * ThisHzk.BoltDia - ThisHzk.BoltChmf) * Vect_Hor(0) + (ThisHzk.Bolt_Len - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(0)
        ' UpperFilletTopPt is reused here as the right tip corner. The tip lies Bolt_Len beyond
        ' the head face, which is HoleDalbezoLinkDepth behind insPt; with Bolt_Len=40 and
        ' HoleDalbezoLinkDepth=2 that is 38 along Vect_Ver.
        UpperFilletTopPt(1) = insPt(1) + (0.5 * ThisHzk.BoltDia - ThisHzk.BoltChmf) * Vect_Hor(1) + (ThisHzk.Bolt_Len - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(1)
        UpperFilletTopPt(2) = insPt(2) + (0.5 * ThisHzk.BoltDia - ThisHzk.BoltChmf) * Vect_Hor(2) + (ThisHzk.Bolt_Len - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(2)


        ''''''''''''''''''''''''''''''''

        Temp_Line.start_point(0) = TempPt1(0)
        Temp_Line.start_point(1) = TempPt1(1)
        Temp_Line.start_point(2) = TempPt1(2)

        Temp_Line.end_point(0) = TempPt2(0)
        Temp_Line.end_point(1) = TempPt2(1)
        Temp_Line.end_point(2) = TempPt2(2)

        ' This is the left chamfer, from the shank side end to the tip corner.
        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)


        Temp_Line.start_point(0) = TempPt6(0)
        Temp_Line.start_point(1) = TempPt6(1)
        Temp_Line.start_point(2) = TempPt6(2)

        Temp_Line.end_point(0) = UpperFilletTopPt(0)
        Temp_Line.end_point(1) = UpperFilletTopPt(1)
        Temp_Line.end_point(2) = UpperFilletTopPt(2)

        ' This is the right chamfer, from the new TempPt6 to the right tip corner.
        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)


        Temp_Line.start_point(0) = TempPt2(0)
        Temp_Line.start_point(1) = TempPt2(1)
        Temp_Line.start_point(2) = TempPt2(2)

        Temp_Line.end_point(0) = UpperFilletTopPt(0)
        Temp_Line.end_point(1) = UpperFilletTopPt(1)
        Temp_Line.end_point(2) = UpperFilletTopPt(2)

        ' The tip line spans BoltDia minus twice BoltChmf, for example 8 for BoltDia=10 and
        ' BoltChmf=1.
        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)

        ' This line joins the two shank side ends, closing the base of the chamfered tip.
        Temp_Line.start_point(0) = TempPt1(0)
        Temp_Line.start_point(1) = TempPt1(1)
        Temp_Line.start_point(2) = TempPt1(2)

        Temp_Line.end_point(0) = TempPt6(0)
        Temp_Line.end_point(1) = TempPt6(1)
        Temp_Line.end_point(2) = TempPt6(2)

        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)

        '''''''''''''''''''''
        '11'''''''''''''''''
        Temp_Line.start_point(0) = insPt(0) - 0.5 * ThisHzk.BoltDia * Vect_Hor(0) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(0)
        ' Bolt_sLen is measured from the head face, as Bolt_Len is. This cross line sits Bolt_sLen
        ' minus HoleDalbezoLinkDepth along Vect_Ver from insPt and spans the full BoltDia.
        Temp_Line.start_point(1) = insPt(1) - 0.5 * ThisHzk.BoltDia * Vect_Hor(1) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(1)
        Temp_Line.start_point(2) = insPt(2) - 0.5 * ThisHzk.BoltDia * Vect_Hor(2) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(2)

        Temp_Line.end_point(0) = insPt(0) + 0.5 * ThisHzk.BoltDia * Vect_Hor(0) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(0)
        Temp_Line.end_point(1) = insPt(1) + 0.5 * ThisHzk.BoltDia * Vect_Hor(1) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(1)
        Temp_Line.end_point(2) = insPt(2) + 0.5 * ThisHzk.BoltDia * Vect_Hor(2) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(2)

        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)

        ' The two BoltMRad lines start at insPt's level along Vect_Ver. The outer shank lines
        ' start HoleDalbezoLinkDepth behind it. Both kinds end at the cross line above.
        Temp_Line.start_point(0) = insPt(0) - ThisHzk.BoltMRad * Vect_Hor(0)
        ' This is the left BoltMRad line, BoltMRad out along -Vect_Hor from the axis. It runs from
        ' insPt's level to the Bolt_sLen cross line.
        Temp_Line.start_point(1) = insPt(1) - ThisHzk.BoltMRad * Vect_Hor(1)
        Temp_Line.start_point(2) = insPt(2) - ThisHzk.BoltMRad * Vect_Hor(2)

        Temp_Line.end_point(0) = insPt(0) - ThisHzk.BoltMRad * Vect_Hor(0) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(0)
        Temp_Line.end_point(1) = insPt(1) - ThisHzk.BoltMRad * Vect_Hor(1) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(1)
        Temp_Line.end_point(2) = insPt(2) - ThisHzk.BoltMRad * Vect_Hor(2) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(2)

        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)

        ' This is the right BoltMRad line, mirroring the left one on the +Vect_Hor side.
        Temp_Line.start_point(0) = insPt(0) + ThisHzk.BoltMRad * Vect_Hor(0)
        Temp_Line.start_point(1) = insPt(1) + ThisHzk.BoltMRad * Vect_Hor(1)
        Temp_Line.start_point(2) = insPt(2) + ThisHzk.BoltMRad * Vect_Hor(2)

        Temp_Line.end_point(0) = insPt(0) + ThisHzk.BoltMRad * Vect_Hor(0) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(0)
        Temp_Line.end_point(1) = insPt(1) + ThisHzk.BoltMRad * Vect_Hor(1) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(1)
        Temp_Line.end_point(2) = insPt(2) + ThisHzk.BoltMRad * Vect_Hor(2) + (ThisHzk.Bolt_sLen - ThisHzk.HoleDalbezoLinkDepth) * Vect_Ver(2)

        ufSess.Curve.CreateLine(Temp_Line, tempNewCreateObj)
        ugCurveNum += 1
        If ugCurveNum > 100000 Then
            ReDim Preserve ugCurve(ugCurveNum)
        End If
        ugCurve(ugCurveNum) = tempNewCreateObj
        SetCurveLayerFontColorAttrib(tempNewCreateObj, TheBoundaryColor)
    End Sub

    ''' <summary>
    ''' Shows the text at the given point in the current work view. Failures inside the Try are
    ''' reported in a message box and not rethrown.
    ''' </summary>
    Public Sub DisplayTempTextByAcsPoint(xPtValue As Double, yPtValue As Double, zPtValue As Double, ThisTextStr As String)
        ' disp_props is declared here and never filled before it is passed to
        ' DisplayTemporaryText.
        Dim disp_props As NXOpen.UF.UFObj.DispProps
        Dim TempPartWinView As NXOpen.Tag


        ' This sits outside the Try, so a failure here reaches the caller with no message box.
        ufSess.View.AskWorkView(TempPartWinView)

        Dim TempPt(2) As Double
        Try
            ' The three separate coordinates are packed into one array because
            ' DisplayTemporaryText takes the position as a single point.
            TempPt(0) = xPtValue
            TempPt(1) = yPtValue
            TempPt(2) = zPtValue

            ' A leading space is added before the text. disp_props is passed without being
            ' assigned in this method.
            ufSess.Disp.DisplayTemporaryText(TempPartWinView, CType(4, NXOpen.UF.UFDisp.ViewType), " " + ThisTextStr, TempPt,
                                             CType(9, NXOpen.UF.UFDisp.TextRef), disp_props, DisplayScreenSize, 1)
        Catch ex As Exception
            ' The exception message is shown to the user and the method then returns normally, so
            ' the caller cannot tell that the text was not shown.
            MsgBox(ex.Message)
        End Try
    End Sub


End Module
