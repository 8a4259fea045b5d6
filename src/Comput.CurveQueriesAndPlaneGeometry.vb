' Geometry helpers for NX Open. They convert coordinates between the absolute frame, the work
' frame and arbitrary frames, read curve properties at normalized parameters, and find circle
' centres and intersections. They also re-base arcs onto the work coordinate system, build splines
' through points, evaluate expression text and let the user pick a vector. Most routines write
' results element by element into ByRef arrays, so callers pass arrays of at least three doubles.
' Several methods share module state: the sPt_Map and ePt_Map buffers, the expression fields used
' by GetValueFromExpression, and the text-format table indexed by CurrentBox. WcsGetOldFromNew and
' WcsGetNewFromOld are an inverse pair, used by the circle solver and by ReorganizeArcDate.
Imports System.Math
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Partial Module Comput
    ''' <summary>
    ''' Multiplying radians by this gives degrees.
    ''' </summary>
    ''' <summary>
    ''' Number of decimals Round keeps before distances are compared.
    ''' </summary>
    ''' <summary>
    ''' Upper bound of the printable range checked by RangeInAscii.
    ''' </summary>

    '以下几个变量用于弹出表达式窗体上

    ''' <summary>
    ''' 将输入的向量从绝对坐标系转换为工作坐标系
    ''' </summary>
    '''<param name="Vect">待转换的向量</param>
    ''' <remarks></remarks>
    Public Sub MapVectACS_to_WCS(ByRef Vect() As Double)
        ' Maps the origin and the vector's tip as two points and subtracts them. Any translation
        ' between the frames cancels, so only the change of axes stays in the result. sPt_Map and
        ' ePt_Map are module-level buffers that this call overwrites.
        sPt_Map(0) = 0 : sPt_Map(1) = 0 : sPt_Map(2) = 0
        ePt_Map(0) = Vect(0) : ePt_Map(1) = Vect(1) : ePt_Map(2) = Vect(2)

        MapACS_to_WCS(sPt_Map)
        MapACS_to_WCS(ePt_Map)

        Vect(0) = ePt_Map(0) - sPt_Map(0)
        Vect(1) = ePt_Map(1) - sPt_Map(1)
        Vect(2) = ePt_Map(2) - sPt_Map(2)
    End Sub

    ''' <summary>
    ''' Wraps a flat point onto a circle about RotCenterPoint. oldPt_y is added to ThisRadius as a
    ''' radial offset and oldPt_z is kept. oldPt_x is treated as arc length and becomes the angle
    ''' -oldPt_x/RotateRadius passed to Rot_z; with RotateRadius 10, an x of 5 gives -0.5. The
    ''' divisor is the module value RotateRadius, not ThisRadius, so the two can differ.
    ''' </summary>
    Private Sub Point_Rotate(ByVal oldPt_x As Double, ByVal oldPt_y As Double, ByVal oldPt_z As Double, ByVal ThisRadius As Double, ByRef newPt_x As Double, ByRef newPt_y As Double, ByRef newPt_z As Double)
        Dim TempPoint(2) As Double
        TempPoint(0) = 0 : TempPoint(1) = ThisRadius + oldPt_y : TempPoint(2) = oldPt_z
        Rot_z(TempPoint(0), TempPoint(1), TempPoint(2), 0 - oldPt_x / RotateRadius)
        newPt_x = TempPoint(0) + RotCenterPoint(0)
        newPt_y = TempPoint(1) + RotCenterPoint(1)
        newPt_z = TempPoint(2) + RotCenterPoint(2)
    End Sub

    ''' <summary>
    ''' Builds one rotation transform about the axis through RotPt along RotVect by RotAngleDegree
    ''' degrees, then applies it to all tags in InputObjTag in a single TransformObjects call.
    ''' move_or_copy is forwarded unchanged, and the resulting tags come back in OutPutObjTag.
    ''' </summary>
    Public Sub RotObjByVect(ByVal RotPt() As Double, ByVal RotVect() As Double, ByVal RotAngleDegree As Double, ByVal InputObjTag() As NXOpen.Tag, ByVal move_or_copy As Integer, ByRef OutPutObjTag() As NXOpen.Tag)
        Dim NumObject As Integer = InputObjTag.Length
        Dim move_or_copy_option As Integer = 0
        Dim jfy_option As Integer = 2
        Dim TranMatrix(NumOutFormat - 1) As Double
        Dim ThisFeatureTag As NXOpen.Tag
        Dim ModifiteDefault As Integer
        Dim UFError As Integer
        gate.ufSess.Trns.CreateRotationMatrix(RotPt, RotVect, RotAngleDegree, TranMatrix, UFError)
        gate.ufSess.Trns.TransformObjects(TranMatrix, InputObjTag, NumObject, move_or_copy, move_or_copy_option, jfy_option, OutPutObjTag, ThisFeatureTag, ModifiteDefault)
    End Sub

    ''' <summary>
    ''' Queries AskCurveProps at normalized parameter nPram (0 at the start, 1 at the end) and keeps
    ''' only the point and tangent; the other outputs are local scratch.
    ''' </summary>
    Public Sub AskCurvePt(ByVal ThisCurveTag As NXOpen.Tag, ByVal nPram As Double, ByRef ThisPt() As Double, ByRef ThisTan() As Double)
        Dim ThisNormal(2) As Double, ThisBiNormal(2) As Double, a As Double, b As Double

        gate.ufSess.Modl.AskCurveProps(ThisCurveTag, nPram, ThisPt, ThisTan, ThisBiNormal, ThisNormal, a, b)

    End Sub

    ''' <summary>
    ''' Same query, but only the tangent is returned; ThisPt is a local buffer because AskCurveProps
    ''' takes a point output.
    ''' </summary>
    Public Sub AskCurveTan(ByVal ThisCurveTag As NXOpen.Tag, ByVal nPram As Double, ByRef ThisTan() As Double)
        Dim ThisNormal(2) As Double, ThisBiNormal(2) As Double, a As Double, b As Double
        Dim ThisPt(2) As Double

        gate.ufSess.Modl.AskCurveProps(ThisCurveTag, nPram, ThisPt, ThisTan, ThisBiNormal, ThisNormal, a, b)

    End Sub

    ''' <summary>
    ''' Returns the point, the tangent and the vector from AskCurveProps' principal-normal slot;
    ''' binormal, torsion and radius are discarded.
    ''' </summary>
    Public Sub AskCurveTanAndNormal(ByVal ThisCurveTag As NXOpen.Tag, ByVal nPram As Double, ByRef ThisPt() As Double, ByRef ThisTan() As Double, ByRef ThisNormal() As Double)
        Dim ThisBiNormal(2) As Double, a As Double, b As Double

        gate.ufSess.Modl.AskCurveProps(ThisCurveTag, nPram, ThisPt, ThisTan, ThisNormal, ThisBiNormal, a, b)

    End Sub

    ''' <summary>
    ''' Point-only overload; every other output is thrown away.
    ''' </summary>
    Public Sub AskCurvePt(ByVal ThisCurveTag As NXOpen.Tag, ByVal nPram As Double, ByRef ThisPt() As Double)
        Dim ThisNormal(2) As Double, ThisBiNormal(2) As Double, ThisTan(2) As Double, ThisRadius As Double, a As Double

        gate.ufSess.Modl.AskCurveProps(ThisCurveTag, nPram, ThisPt, ThisTan, ThisBiNormal, ThisNormal, ThisRadius, a)

    End Sub

    ''' <summary>
    ''' Returns the point and the radius of curvature, which AskCurveProps writes to its last
    ''' output. The direction buffers are scratch, so their order in the call has no effect on what
    ''' is returned.
    ''' </summary>
    Public Sub AskCurvePt(ByVal ThisCurveTag As NXOpen.Tag, ByVal nPram As Double, ByRef ThisPt() As Double, ByRef ThisRadius As Double)
        Dim ThisNormal(2) As Double, ThisBiNormal(2) As Double, ThisTan(2) As Double, a As Double

        gate.ufSess.Modl.AskCurveProps(ThisCurveTag, nPram, ThisPt, ThisBiNormal, ThisTan, ThisNormal, a, ThisRadius)

    End Sub

    ''' <summary>
    ''' Returns the point, the principal normal pN, the binormal bN and the radius of curvature at
    ''' nPram; pN and bN must be allocated by the caller.
    ''' </summary>
    Public Sub AskCurvePt(ByVal ThisCurveTag As NXOpen.Tag, ByVal nPram As Double, ByRef ThisPt() As Double, ByRef pN() As Double, ByRef bN() As Double, ByRef ThisRadius As Double)
        Dim ThisTan(2) As Double, a As Double

        gate.ufSess.Modl.AskCurveProps(ThisCurveTag, nPram, ThisPt, ThisTan, pN, bN, a, ThisRadius)

    End Sub

    Public Sub AskCurvePtNormal(ByVal ThisCurveTag As NXOpen.Tag, ByVal nPram As Double, ByRef ThisPt() As Double, ByRef ThisNormal() As Double)
        Dim ThisBiNormal(2) As Double, ThisTan(2) As Double, a As Double, b As Double

        gate.ufSess.Modl.AskCurveProps(ThisCurveTag, nPram, ThisPt, ThisTan, ThisNormal, ThisBiNormal, a, b)

    End Sub
    ''' <summary>
    ''' Derives an arc's centre from its midpoint. It queries at parameter 0.5, unit-scales the
    ''' vector from the principal-normal output slot, reverses it and steps ThisRadius along it from
    ''' the midpoint. Example: midpoint (0,5,0), radius 5 and a reversed unit vector (0,-1,0) give
    ''' centre (0,0,0).
    ''' </summary>
    Public Sub AskArcCenPtAndRadius(ByVal ThisCurveTag As NXOpen.Tag, ByRef ThisCenPt() As Double, ByRef ThisMidPt() As Double, ByRef ThisRadius As Double)
        Dim ThisNormal(2) As Double, ThisTan(2) As Double, ThisBiNormal(2) As Double, a As Double

        gate.ufSess.Modl.AskCurveProps(ThisCurveTag, 0.5, ThisMidPt, ThisBiNormal, ThisNormal, ThisTan, a, ThisRadius)
        UnitVect(ThisNormal)
        ThisNormal(0) = -ThisNormal(0)
        ThisNormal(1) = -ThisNormal(1)
        ThisNormal(2) = -ThisNormal(2)
        ThisCenPt(0) = ThisMidPt(0) + ThisRadius * ThisNormal(0)
        ThisCenPt(1) = ThisMidPt(1) + ThisRadius * ThisNormal(1)
        ThisCenPt(2) = ThisMidPt(2) + ThisRadius * ThisNormal(2)

    End Sub
    ''' <summary>
    ''' 对换两个点的坐标
    ''' </summary>
    ''' <param name="Pt1">第一个点，会变为第二个点的坐标</param>
    ''' <param name="Pt2">第二个点，会变为第一个点的坐标</param>
    ''' <remarks></remarks>
    Public Sub SwetpTwoPoint(ByRef Pt1() As Double, ByRef Pt2() As Double)
        ' Swaps elements 0 to 2 by value, so each array keeps its identity and any holder of
        ' either reference sees the exchanged coordinates.
        Dim TempValue As Double
        TempValue = Pt1(0) : Pt1(0) = Pt2(0) : Pt2(0) = TempValue
        TempValue = Pt1(1) : Pt1(1) = Pt2(1) : Pt2(1) = TempValue
        TempValue = Pt1(2) : Pt1(2) = Pt2(2) : Pt2(2) = TempValue
    End Sub


    ''' <summary>
    ''' Shortest distance from a bare point to an NX object. The first object is passed as a null
    ''' tag with the guess flag set to 1, so ThisPt is used as that side of the measurement. If
    ''' AskMinimumDist throws, the result is -1, because Thedist starts at -1 and is not written.
    ''' </summary>
    Public Function AskDistPtToNXObject(ByVal ThisPt() As Double, ByRef ThisNXObjectTag As NXOpen.Tag) As Double
        Dim FromPt(2) As Double
        Dim Thedist As Double = -1
        Dim EndPt1(2) As Double, EndPt2(2) As Double

        Try
            gate.ufSess.Modl.AskMinimumDist(CType(0, Tag), ThisNXObjectTag, 1, ThisPt, 0, FromPt, Thedist, EndPt1, EndPt2)
        Catch ex As Exception
            AskDistPtToNXObject = -1
        End Try

        AskDistPtToNXObject = Thedist
        Return AskDistPtToNXObject
    End Function

    '下面用指定点坐标生成Spline  不带切矢和曲率
    Public Sub CreateSplineThroughPtsWithoutSlop(ByVal xPt() As Double, ByVal yPt() As Double, ByVal zPt() As Double, ByVal ThisPtIndex As Integer, ByRef ThisCurveTag As NXOpen.Tag)
        ' ThisPtIndex is the last index, not the count. xPt, yPt and zPt need ThisPtIndex+1
        ' entries, and that count is what goes to CreateSplineThruPts. Each point carries a
        ' position only.
        Dim TheSplinePts(ThisPtIndex) As UFCurve.PtSlopeCrvatr, i As Integer

        For i = 0 To ThisPtIndex
            TheSplinePts(i) = New UFCurve.PtSlopeCrvatr
            TheSplinePts(i).point = New Double(2) {}
            TheSplinePts(i).slope_type = -1 : TheSplinePts(i).crvatr_type = -1
            TheSplinePts(i).point(0) = xPt(i) : TheSplinePts(i).point(1) = yPt(i) : TheSplinePts(i).point(2) = zPt(i)
        Next

        ' Degree and parameters come from the module values TheSpline_Degree and TheSplineParm;
        ' the 0 argument requests a non-periodic spline.
        gate.ufSess.Curve.CreateSplineThruPts(TheSpline_Degree, 0, ThisPtIndex + 1, TheSplinePts, TheSplineParm, 1, ThisCurveTag)

    End Sub

    ''' <summary>
    ''' Uses one named expression, gate.TheExpString, as a calculator. The expression is redefined
    ''' to the input text and then evaluated, so each call replaces the previous definition and
    ''' TheExpressUseValue. Example: input 2*3 becomes &lt;name&gt;=2*3 and evaluates to 6.
    ''' </summary>
    Public Function GetValueFromExpression(ByVal ThisExpString As String, ByVal ErrorReturnValue As Double) As Double
        '此函数从输入的表达式中计算实数
        Try
            gate.ufSess.Modl.EditExp(gate.TheExpString + "=" + ThisExpString)
            gate.ufSess.Modl.EvalExp(gate.TheExpString, TheExpressUseValue)
            GetValueFromExpression = TheExpressUseValue
        Catch ex As Exception
            ' ExpressionRightID is only cleared here and never set back to True by this method, so
            ' a caller checking it must reset it first. TheExpressStringToShow keeps the failing
            ' definition for display.
            ExpressionRightID = False
            TheExpressStringToShow = gate.TheExpString + "=" + ThisExpString
            Return ErrorReturnValue
        End Try
    End Function

    '选择点 向量
    Public Function SelectPointAndVector(ByVal MessageStr As String, ByRef ThisVect() As Double, ByRef ThisIniPt() As Double) As Boolean
        ' Switches the operation navigator view mode for the pick and restores the saved mode in
        ' Finally, whether the pick is accepted, cancelled or throws. Only select_option 2 returns
        ' True. Exceptions are swallowed and yield False, the value set at entry.
        SelectPointAndVector = False
        Dim select_option As Integer
        Dim VectView As UFUiOnt.TreeMode = CType(0, UFUiOnt.TreeMode)

        gate.ufSess.UiOnt.AskView(VectView)
        gate.ufSess.UiOnt.SwitchView(CType(4, UFUiOnt.TreeMode))

        Try
            gate.ufSess.Ui.LockUgAccess(1)
            gate.ufSess.Ui.SetStatus(MessageStr)    '选择点
            gate.ufSess.Ui.SpecifyVector(MessageStr, 13, 1, ThisVect, ThisIniPt, select_option)
            gate.ufSess.Ui.SetStatus(MessageStr)    '选择点
            If select_option <> 2 Then
                SelectPointAndVector = False
                gate.ufSess.Ui.UnlockUgAccess(1)
                Exit Function
            Else
                Return True
            End If
        Catch ex As Exception

        Finally
            gate.ufSess.Ui.UnlockUgAccess(1)
            gate.ufSess.UiOnt.SwitchView(VectView)
        End Try
    End Function

    ''' <summary>
    ''' Picks a vector without changing the navigator view. The result lands in local buffers and is
    ''' copied to ThisVect and ThisPt only when select_option is 2, so on cancel or error the
    ''' caller's arrays keep their old contents.
    ''' </summary>
    Public Sub GetLineVector(ByVal ThisMessage As String, ByRef ThisVect() As Double, ByRef ThisPt() As Double)
        Dim AuVect(2) As Double, AuPt(2) As Double, select_option As Integer

        Try
            gate.ufSess.Ui.LockUgAccess(1)
            gate.ufSess.Ui.SetStatus(ThisMessage)    '选择点
            gate.ufSess.Ui.SpecifyVector(ThisMessage, 13, 1, AuVect, AuPt, select_option)
            gate.ufSess.Ui.SetStatus(ThisMessage)    '选择点
            If select_option = 2 Then
                ThisVect(0) = AuVect(0) : ThisVect(1) = AuVect(1) : ThisVect(2) = AuVect(2)
                ThisPt(0) = AuPt(0) : ThisPt(1) = AuPt(1) : ThisPt(2) = AuPt(2)
            End If
            Return
        Catch
            Return
        Finally
            gate.ufSess.Ui.UnlockUgAccess(1)
        End Try
    End Sub
    ''' <summary>
    ''' Solves a1·x + b1·y = c1 and a2·x + b2·y = c2 by Cramer's rule. Example: x+y=3 and x−y=1 give
    ''' d = −2, x = 2 and y = 1. Parallel lines make d zero, and Double division then yields
    ''' infinities or NaN instead of an exception.
    ''' </summary>
    Public Sub GetValueOfLineEquationsSet(ByVal a1 As Double, ByVal b1 As Double, ByVal c1 As Double, ByVal a2 As Double, ByVal b2 As Double, ByVal c2 As Double, ByRef x As Double, ByRef y As Double)
        Dim d As Double = a1 * b2 - a2 * b1
        x = (b2 * c1 - b1 * c2) / d
        y = (a1 * c2 - a2 * c1) / d
    End Sub
    ''' <summary>
    ''' Opens FormInputExpress modelessly to edit ThisTextBox's text. The form gets no arguments, so
    ''' it learns its target from the fields set first. TheExpTextBridge holds the text box,
    ''' TheExpCurrentBox holds the box index, and InputExpressString and InputExpressTitle hold the
    ''' initial text and the prompt. Show returns at once, so the edit finishes after this method
    ''' has returned.
    ''' </summary>
    Public Sub SetTextBoxExpress(ByVal InputMessage As String, ByRef ThisTextBox As TextBox, ByRef ThisOwner As Form)
        TheExpTextBridge = ThisTextBox
        TheExpCurrentBox = CurrentBox
        Dim ThisForm As New FormInputExpress

        gate.InputExpressString = ThisTextBox.Text
        gate.InputExpressTitle = InputMessage
        ThisForm.Show(ThisOwner)
        ThisForm.BringToFront()
    End Sub
    ''' <summary>
    ''' Per-character horizontal scale, 1 by default. With ControlCharWidthType 0, it reads a stored
    ''' scale from one of two tables, where ThisColorNum 0 selects the first. Otherwise it divides
    ''' an evaluated width by the nominal width 0.1 × char height × FontFacHor × ThisCharUnitWidth.
    ''' CurrentBox is 1-based, hence the −1.
    ''' </summary>
    Public Function CharIndividualHorScale(ByVal ThisAscIndex As Integer, ByVal ThisColorNum As Integer, ByVal ThisCharUnitWidth As Double) As Double
        CharIndividualHorScale = 1
        Dim a As Double
        If TheTextFormatParam(CurrentBox - 1).ControlCharWidthType = 0 Then
            If ThisColorNum = 0 Then
                CharIndividualHorScale = TheTextFormatParam(CurrentBox - 1).CharFontLibWidthScale1(ThisAscIndex)
            Else
                CharIndividualHorScale = TheTextFormatParam(CurrentBox - 1).CharFontLibWidthScale2(ThisAscIndex)
            End If
        Else
            If ThisColorNum = 0 Then
                a = GetValueFromExpression(TheTextFormatParam(CurrentBox - 1).CharFontLibWidthValue1(ThisAscIndex), 10)
                ' Widths below 0.05 keep scale 1. Example: width 3, height 5, FontFacHor 1 and
                ' unit width 6 give 3 / (0.1×5×1×6) = 1. A failed expression evaluates to the
                ' fallback 10.
                If a >= 0.05 Then
                    CharIndividualHorScale = a / (0.1 * GetValueFromExpression(TheTextFormatParam(CurrentBox - 1).TheCharHeight(0), 10) * Val(TheTextFormatParam(CurrentBox - 1).FontFacHor(0)) * ThisCharUnitWidth)
                End If
            Else
                a = GetValueFromExpression(TheTextFormatParam(CurrentBox - 1).CharFontLibWidthValue2(ThisAscIndex), 10)
                If a >= 0.05 Then
                    CharIndividualHorScale = a / (0.1 * GetValueFromExpression(TheTextFormatParam(CurrentBox - 1).TheCharHeight(1), 10) * Val(TheTextFormatParam(CurrentBox - 1).FontFacHor(1)) * ThisCharUnitWidth)
                End If
            End If
        End If

        ' When both flags are set, the computed value is overridden with 1. VB's And evaluates
        ' both operands.
        If DrawTextToIni And gate.StartWidthIniText Then
            CharIndividualHorScale = 1
        End If
    End Function
    ''' <summary>
    ''' True when the code lies from 32 (space) up to ThePairOfCharBoundary, both ends inclusive.
    ''' </summary>
    Public Function RangeInAscii(ByVal ThisAcs As Integer) As Boolean
        If ThisAcs >= 32 And ThisAcs <= ThePairOfCharBoundary Then
            RangeInAscii = True
        Else
            RangeInAscii = False
        End If
    End Function
    ''' <summary>
    ''' Pair version: both codes must fall in that range.
    ''' </summary>
    Public Function RangeInAscii(ByVal ThisAcs1 As Integer, ByVal ThisAcs2 As Integer) As Boolean
        If ThisAcs1 >= 32 And ThisAcs1 <= ThePairOfCharBoundary And ThisAcs2 >= 32 And ThisAcs2 <= ThePairOfCharBoundary Then
            RangeInAscii = True
        Else
            RangeInAscii = False
        End If
    End Function

    '交换两个变量
    Public Sub ChangeTwoVraible(ByRef FirstVar As NXOpen.Tag, ByRef SecondVar As NXOpen.Tag)
        Dim ThisTempTag As NXOpen.Tag
        ThisTempTag = FirstVar
        FirstVar = SecondVar
        SecondVar = ThisTempTag
    End Sub
    '交换两个变量
    Public Sub ChangeTwoVraible(ByRef FirstVar As Double, ByRef SecondVar As Double)
        Dim ThisTemp As Double
        ThisTemp = FirstVar
        FirstVar = SecondVar
        SecondVar = ThisTemp
    End Sub
    '交换两个变量
    Public Sub ChangeTwoVraible(ByRef FirstVar() As Double, ByRef SecondVar() As Double)
        ' Exchanges elements 0 to 2 through a temporary rather than swapping references, so both
        ' variables still point at their original arrays; any further elements are untouched.
        Dim ThisTemp(2) As Double

        ThisTemp(0) = FirstVar(0) : ThisTemp(1) = FirstVar(1) : ThisTemp(2) = FirstVar(2)
        FirstVar(0) = SecondVar(0) : FirstVar(1) = SecondVar(1) : FirstVar(2) = SecondVar(2)
        SecondVar(0) = ThisTemp(0) : SecondVar(1) = ThisTemp(1) : SecondVar(2) = ThisTemp(2)
    End Sub

    ''' <summary>
    ''' Converts a point from a frame with origin IniPt_New and axes xVect_New and yVect_New back to
    ''' the outer frame as Old = R·New + origin, where column j of R holds the direction cosines of
    ''' new axis j. Z is derived from x and y, y is re-derived from z and x, and all three are
    ''' unit-scaled. Arrays pass by reference even when declared ByVal, so the caller's x and y
    ''' arrays receive these writes.
    ''' </summary>
    Public Sub WcsGetOldFromNew(ByRef OldPt() As Double, ByVal NewPt() As Double, ByVal xVect_New() As Double, ByVal yVect_New() As Double, ByVal IniPt_New() As Double)
        Dim alp(2, 2) As Double, zVect_new(2) As Double

        Vect1XtoVect2(xVect_New, yVect_New, zVect_new)
        Vect1XtoVect2(zVect_new, xVect_New, yVect_New)
        UnitVect(xVect_New) : UnitVect(yVect_New) : UnitVect(zVect_new)

        ' alp(i, j) is the angle between new axis j and old axis i. VectAngle yields radians,
        ' which is why its result is multiplied by RadianToDegree elsewhere, so Cos(alp(i, j)) is
        ' component i of unit axis j.
        alp(0, 0) = VectAngle(xVect_New(0), xVect_New(1), xVect_New(2), 1, 0, 0)
        alp(0, 1) = VectAngle(yVect_New(0), yVect_New(1), yVect_New(2), 1, 0, 0)
        alp(0, 2) = VectAngle(zVect_new(0), zVect_new(1), zVect_new(2), 1, 0, 0)

        alp(1, 0) = VectAngle(xVect_New(0), xVect_New(1), xVect_New(2), 0, 1, 0)
        alp(1, 1) = VectAngle(yVect_New(0), yVect_New(1), yVect_New(2), 0, 1, 0)
        alp(1, 2) = VectAngle(zVect_new(0), zVect_new(1), zVect_new(2), 0, 1, 0)

        alp(2, 0) = VectAngle(xVect_New(0), xVect_New(1), xVect_New(2), 0, 0, 1)
        alp(2, 1) = VectAngle(yVect_New(0), yVect_New(1), yVect_New(2), 0, 0, 1)
        alp(2, 2) = VectAngle(zVect_new(0), zVect_new(1), zVect_new(2), 0, 0, 1)

        ' Example: x axis (0,1,0), origin (1,0,0) and NewPt (1,0,0) give the cosines 0, 1, 0 for
        ' the x column, so OldPt = (1,1,0).
        OldPt(0) = NewPt(0) * Cos(alp(0, 0)) + NewPt(1) * Cos(alp(0, 1)) + NewPt(2) * Cos(alp(0, 2)) + IniPt_New(0)
        OldPt(1) = NewPt(0) * Cos(alp(1, 0)) + NewPt(1) * Cos(alp(1, 1)) + NewPt(2) * Cos(alp(1, 2)) + IniPt_New(1)
        OldPt(2) = NewPt(0) * Cos(alp(2, 0)) + NewPt(1) * Cos(alp(2, 1)) + NewPt(2) * Cos(alp(2, 2)) + IniPt_New(2)


    End Sub

    '把输入的旧坐标系下的原始点坐标转换成相对于IniPt_New,坐标轴为xVect_New,yVect_New的转换后的新点坐标
    Public Sub WcsGetNewFromOld(ByVal OldPt() As Double, ByRef NewPt() As Double, ByVal xVect_New() As Double, ByVal yVect_New() As Double, ByVal IniPt_new() As Double)
        ' Inverse of WcsGetOldFromNew: it subtracts the origin and multiplies by the transpose
        ' (note the swapped alp indices). This undoes the rotation because the axes are
        ' orthonormal; in the same example, OldPt (1,1,0) maps back to (1,0,0).
        Dim alp(2, 2) As Double, zVect_new(2) As Double

        Vect1XtoVect2(xVect_New, yVect_New, zVect_new)
        Vect1XtoVect2(zVect_new, xVect_New, yVect_New)
        UnitVect(xVect_New) : UnitVect(yVect_New) : UnitVect(zVect_new)

        alp(0, 0) = VectAngle(xVect_New(0), xVect_New(1), xVect_New(2), 1, 0, 0)
        alp(0, 1) = VectAngle(yVect_New(0), yVect_New(1), yVect_New(2), 1, 0, 0)
        alp(0, 2) = VectAngle(zVect_new(0), zVect_new(1), zVect_new(2), 1, 0, 0)

        alp(1, 0) = VectAngle(xVect_New(0), xVect_New(1), xVect_New(2), 0, 1, 0)
        alp(1, 1) = VectAngle(yVect_New(0), yVect_New(1), yVect_New(2), 0, 1, 0)
        alp(1, 2) = VectAngle(zVect_new(0), zVect_new(1), zVect_new(2), 0, 1, 0)

        alp(2, 0) = VectAngle(xVect_New(0), xVect_New(1), xVect_New(2), 0, 0, 1)
        alp(2, 1) = VectAngle(yVect_New(0), yVect_New(1), yVect_New(2), 0, 0, 1)
        alp(2, 2) = VectAngle(zVect_new(0), zVect_new(1), zVect_new(2), 0, 0, 1)

        NewPt(0) = (OldPt(0) - IniPt_new(0)) * Cos(alp(0, 0)) + (OldPt(1) - IniPt_new(1)) * Cos(alp(1, 0)) + (OldPt(2) - IniPt_new(2)) * Cos(alp(2, 0))
        NewPt(1) = (OldPt(0) - IniPt_new(0)) * Cos(alp(0, 1)) + (OldPt(1) - IniPt_new(1)) * Cos(alp(1, 1)) + (OldPt(2) - IniPt_new(2)) * Cos(alp(2, 1))
        NewPt(2) = (OldPt(0) - IniPt_new(0)) * Cos(alp(0, 2)) + (OldPt(1) - IniPt_new(1)) * Cos(alp(1, 2)) + (OldPt(2) - IniPt_new(2)) * Cos(alp(2, 2))

    End Sub

    ''' <summary>
    ''' Finds a circle's centre through three points in a local frame with origin Pt1, x toward Pt2
    ''' and Pt3 in the xy plane, where all three points have z near 0. The bisector equations 2Δx·cx
    ''' + 2Δy·cy = |Pb|² − |Pa|² for the pairs (Pt1,Pt2) and (Pt2,Pt3) are solved by Cramer's rule.
    ''' The centre is then mapped back with WcsGetOldFromNew.
    ''' </summary>
    Public Sub ComputCircLeCenPointByThreePoint_old(ByVal Pt1() As Double, ByVal Pt2() As Double, ByVal Pt3() As Double, ByRef CenPt() As Double)
        Dim Pt1_X(2) As Double

        ' Pt1 is the frame origin, so it is set directly to (0,0,0) locally instead of being
        ' converted.
        Pt1_X(0) = Pt1(0) : Pt1_X(1) = Pt1(1) : Pt1_X(2) = Pt1(2)

        Dim ViewVect_X(2) As Double, ViewVect_Y(2) As Double

        ViewVect_X(0) = Pt2(0) - Pt1(0) : ViewVect_X(1) = Pt2(1) - Pt1(1) : ViewVect_X(2) = Pt2(2) - Pt1(2)
        ViewVect_Y(0) = Pt3(0) - Pt1(0) : ViewVect_Y(1) = Pt3(1) - Pt1(1) : ViewVect_Y(2) = Pt3(2) - Pt1(2)

        Dim Pt1_NR(2) As Double, Pt2_NR(2) As Double, Pt3_NR(2) As Double

        Pt1_NR(0) = 0 : Pt1_NR(1) = 0 : Pt1_NR(2) = 0
        WcsGetNewFromOld(Pt2, Pt2_NR, ViewVect_X, ViewVect_Y, Pt1_X)
        WcsGetNewFromOld(Pt3, Pt3_NR, ViewVect_X, ViewVect_Y, Pt1_X)

        Dim x1 As Double = 2 * (Pt2_NR(0) - Pt1_NR(0)), y1 As Double = 2 * (Pt2_NR(1) - Pt1_NR(1)), r1 As Double = Pt2_NR(0) * Pt2_NR(0) + Pt2_NR(1) * Pt2_NR(1) - Pt1_NR(0) * Pt1_NR(0) - Pt1_NR(1) * Pt1_NR(1)
        Dim x2 As Double = 2 * (Pt3_NR(0) - Pt2_NR(0)), y2 As Double = 2 * (Pt3_NR(1) - Pt2_NR(1)), r2 As Double = Pt3_NR(0) * Pt3_NR(0) + Pt3_NR(1) * Pt3_NR(1) - Pt2_NR(0) * Pt2_NR(0) - Pt2_NR(1) * Pt2_NR(1)

        Dim cNr(2) As Double

        ' Collinear points make y1·x2 − y2·x1 zero, giving infinite or NaN coordinates.
        cNr(0) = (y1 * r2 - y2 * r1) / (y1 * x2 - y2 * x1)
        cNr(1) = (x2 * r1 - x1 * r2) / (y1 * x2 - y2 * x1)
        cNr(2) = 0
        WcsGetOldFromNew(CenPt, cNr, ViewVect_X, ViewVect_Y, Pt1_X)

    End Sub
    '根据不在一条直线上的三点，求得通过这三点的圆(或圆弧)的圆心坐标。
    Public Sub ComputCircLeCenPointByThreePoint(ByVal Pt1() As Double, ByVal Pt2() As Double, ByVal Pt3() As Double, ByRef cPt() As Double)

        ' Solves, in absolute coordinates, the 3×3 system formed by the plane through the three
        ' points and the bisector planes of Pt1–Pt2 and Pt1–Pt3.
        Dim detA, detAx, detAy, detAz As Double
        Dim a1, b1, c1, d1, a2, b2, c2, d2 As Double
        Dim x1, y1, z1, x2, y2, z2, x3, y3, z3 As Double
        x1 = Pt1(0) : x2 = Pt2(0) : x3 = Pt3(0)
        y1 = Pt1(1) : y2 = Pt2(1) : y3 = Pt3(1)
        z1 = Pt1(2) : z2 = Pt2(2) : z3 = Pt3(2)
        ' detA, detAx and detAy are the components of (Pt2−Pt1)×(Pt3−Pt1), the plane normal; detAz
        ' is the constant that puts the points on that plane.
        detA = y1 * z2 - y2 * z1 - y1 * z3 + y3 * z1 + y2 * z3 - y3 * z2
        detAx = -(x1 * z2 - x2 * z1 - x1 * z3 + x3 * z1 + x2 * z3 - x3 * z2)
        detAy = x1 * y2 - x2 * y1 - x1 * y3 + x3 * y1 + x2 * y3 - x3 * y2
        detAz = -(x1 * y2 * z3 - x1 * y3 * z2 - x2 * y1 * z3 + x2 * y3 * z1 + x3 * y1 * z2 - x3 * y2 * z1)

        ' Each set a, b, c, d encodes |C−Pt1|² = |C−Pt2|² (or Pt3), rearranged as a·x + b·y + c·z
        ' + d = 0.
        a1 = 2 * (x2 - x1) : b1 = 2 * (y2 - y1) : c1 = 2 * (z2 - z1) : d1 = x1 * x1 + y1 * y1 + z1 * z1 - x2 * x2 - y2 * y2 - z2 * z2
        a2 = 2 * (x3 - x1) : b2 = 2 * (y3 - y1) : c2 = 2 * (z3 - z1) : d2 = x1 * x1 + y1 * y1 + z1 * z1 - x3 * x3 - y3 * y3 - z3 * z3

        ' Cramer's rule with one shared denominator, which vanishes for collinear points. Example:
        ' (1,0,0), (0,1,0) and (−1,0,0) give detAy 2, a1 −2, b1 2, a2 −4 and zero d1, d2 and
        ' detAz. The denominator is then 16 and the centre (0,0,0).
        cPt(0) = -(detAx * c1 * d2 - detAx * c2 * d1 - b1 * detAy * d2 + b1 * c2 * detAz + b2 * detAy * d1 - b2 * c1 * detAz) / (detA * b1 * c2 - detA * b2 * c1 - a1 * detAx * c2 + a1 * b2 * detAy + a2 * detAx * c1 - a2 * b1 * detAy)
        cPt(1) = (detA * c1 * d2 - detA * c2 * d1 - a1 * detAy * d2 + a1 * c2 * detAz + a2 * detAy * d1 - a2 * c1 * detAz) / (detA * b1 * c2 - detA * b2 * c1 - a1 * detAx * c2 + a1 * b2 * detAy + a2 * detAx * c1 - a2 * b1 * detAy)
        cPt(2) = -(detA * b1 * d2 - detA * b2 * d1 - a1 * detAx * d2 + a1 * b2 * detAz + a2 * detAx * d1 - a2 * b1 * detAz) / (detA * b1 * c2 - detA * b2 * c1 - a1 * detAx * c2 + a1 * b2 * detAy + a2 * detAx * c1 - a2 * b1 * detAy)

    End Sub


    ''' <summary>
    ''' Re-expresses an arc on the WCS matrix without changing its shape. It converts the centre to
    ''' absolute and then to WCS coordinates, and chooses which end becomes the start from the side
    ''' the arc normal faces. It then recomputes the angles in WCS and writes the matrix, centre and
    ''' angles back with EditArcData. The sweep a is kept.
    ''' </summary>
    Public Sub ReorganizeArcDate(ByRef ThisArcTag As NXOpen.Tag, ByVal NXAngleDegree_Tolerance As Double, ByVal NXDist_Tolerance As Double)
        '用于 将圆弧的改变 到圆: 由于圆弧的开始角度/截止角度/矩阵 不能被锁定;
        Dim ArcParal As New UFCurve.Arc, a As Double

        gate.ufSess.Curve.AskArcData(ThisArcTag, ArcParal)
        a = ArcParal.end_angle - ArcParal.start_angle
        Dim CenPt(2) As Double, Zvect(2) As Double

        CenPt(0) = 0 : CenPt(1) = 0 : CenPt(2) = 0
        Zvect(0) = 0 : Zvect(1) = 0 : Zvect(2) = 1 : MapVectWCS_to_ACS(Zvect)

        Dim ThisNewPt(2) As Double, WcsNewPt(2) As Double, a1(8) As Double, WcsXvect(2) As Double, WcsYvect(2) As Double, WcsZvect(2) As Double

        ' a1 holds the arc matrix row by row: 0–2 is the X axis, 3–5 Y and 6–8 Z. The direct
        ' assignments replace what XVec wrote.
        gate.ufSess.Csys.AskMatrixValues(ArcParal.matrix_tag, a1)
        gate.ufSess.Mtx3.XVec(a1, WcsXvect)
        WcsXvect(0) = a1(0) : WcsXvect(1) = a1(1) : WcsXvect(2) = a1(2) : WcsYvect(0) = a1(3) : WcsYvect(1) = a1(4) : WcsYvect(2) = a1(5)
        WcsZvect(0) = a1(6) : WcsZvect(1) = a1(7) : WcsZvect(2) = a1(8)

        ' arc_center is in the arc matrix's coordinates. With a zero origin, WcsGetOldFromNew
        ' turns it into absolute coordinates, and a copy is then mapped into WCS.
        WcsGetOldFromNew(ThisNewPt, ArcParal.arc_center, WcsXvect, WcsYvect, CenPt)
        WcsNewPt(0) = ThisNewPt(0) : WcsNewPt(1) = ThisNewPt(1) : WcsNewPt(2) = ThisNewPt(2)
        MapACS_to_WCS(WcsNewPt)
        Dim ArcMatrix_tag As NXOpen.Tag
        gate.ufSess.Csys.AskWcs(ArcMatrix_tag)
        Dim ArcMatrixValue_tag As NXOpen.Tag
        gate.ufSess.Csys.AskMatrixOfObject(ArcMatrix_tag, ArcMatrixValue_tag)
        ' Angle in degrees between the WCS Z axis and the arc's Z axis. Below 90 the normal faces
        ' the WCS side and parameter 0 is the start; otherwise the arc runs the other way seen
        ' from WCS, so the end at parameter 1 becomes the start.
        Dim Zvect_WOAngle As Double = RadianToDegree * VectAngle(Zvect, WcsZvect), StartAngle As Double, EndAngle As Double, ThisPoint(2) As Double

        If Zvect_WOAngle < 90 Then
            AskCurvePt(ThisArcTag, 0, ThisPoint)
        Else
            AskCurvePt(ThisArcTag, 1, ThisPoint)
        End If
        MapACS_to_WCS(ThisPoint)

        ' Start angle about the centre, measured in WCS; a negative Atan2 result gets PI_2 added.
        StartAngle = Math.Atan2(ThisPoint(1) - WcsNewPt(1), ThisPoint(0) - WcsNewPt(0))
        If StartAngle < 0 Then
            StartAngle = PI_2 + StartAngle
        End If
        EndAngle = a + StartAngle
        ' Leaves the arc untouched when its normal already faces WCS, the start angle agrees
        ' within a tenth of the angle tolerance, and the centre's absolute and matrix coordinates
        ' are within a hundredth of the distance tolerance.
        If Zvect_WOAngle < 90 And System.Math.Abs(RadianToDegree * (ArcParal.start_angle - StartAngle)) < 0.1 * NXAngleDegree_Tolerance And DistOfTwoPt(ThisNewPt, ArcParal.arc_center) < 0.01 * NXDist_Tolerance Then
            Exit Sub
        End If

        ' Expresses the absolute centre along the WCS axes (WCS X and Y mapped to absolute, origin
        ' zero) and writes it straight into ArcParal.arc_center.
        WcsXvect(0) = 1 : WcsXvect(1) = 0 : WcsXvect(2) = 0
        WcsYvect(0) = 0 : WcsYvect(1) = 1 : WcsYvect(2) = 0
        MapVectWCS_to_ACS(WcsXvect) : MapVectWCS_to_ACS(WcsYvect)
        WcsGetNewFromOld(ThisNewPt, ArcParal.arc_center, WcsXvect, WcsYvect, CenPt)

        ' The matrix tag changes together with the centre and angles, because all three are read
        ' in that matrix's frame.
        ArcParal.matrix_tag = ArcMatrixValue_tag
        ArcParal.start_angle = StartAngle : ArcParal.end_angle = EndAngle
        gate.ufSess.Curve.EditArcData(ThisArcTag, ArcParal)
    End Sub

    Public Sub ComputTwoCircleCrossPoint(ByVal cPt1() As Double, ByVal r1 As Double, ByVal cPt2() As Double, ByVal r2 As Double, ByRef crossPt1() As Double, ByRef crossPt2() As Double, ByRef PointNum As Integer)
        ' The distance is rounded to RoundRemain decimals before comparison, so exact equality can
        ' detect tangency. Centres too far apart, one circle inside the other, or centres closer
        ' than RoundTolearnce give PointNum 0 and a message, and leave the outputs unchanged.
        Dim a As Double = Round(DistOfTwoPt(cPt1, cPt2), RoundRemain)

        If a > Round(r1 + r2, RoundRemain) Then
            PointNum = 0
            MsgBox("圆心距离太远，两圆没有交点！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "距离太远")
            Exit Sub
        End If
        If a < Round(Math.Abs(r1 - r2), RoundRemain) Then
            PointNum = 0
            MsgBox("圆心距离太近，两圆没有交点！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "距离太近")
            Exit Sub
        End If
        If a < RoundTolearnce Then
            PointNum = 0
            MsgBox("圆心距离太近，两圆没有交点！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "距离太近")
            Exit Sub
        End If
        ' The law of cosines at cPt1 gives the angle between the centre line and each crossing.
        ' Example: centres (0,0,0) and (8,0,0) with radii 5 and 5 give cos = (25+64−25)/80 = 0.8
        ' and TheAngle ≈ 0.6435 rad.
        Dim TheAngle As Double = Acos((r1 * r1 + a * a - r2 * r2) / (2 * r1 * a))
        Dim Vect(2) As Double, Vect1(2) As Double, Vect2(2) As Double

        Vect(0) = cPt2(0) - cPt1(0) : Vect(1) = cPt2(1) - cPt1(1) : Vect(2) = cPt2(2) - cPt1(2)
        Vect1(0) = Vect(0) : Vect1(1) = Vect(1) : Vect1(2) = Vect(2) : Vect2(0) = Vect(0) : Vect2(1) = Vect(1) : Vect2(2) = Vect(2)
        ' The centre-to-centre vector is turned by −TheAngle and +TheAngle, unit-scaled and
        ' stepped r1 from cPt1, giving one crossing on each side of the centre line. In the
        ' example, for a turn about Z, these are (4,±3,0).
        Rot_z(Vect1, -TheAngle) : Rot_z(Vect2, TheAngle) : UnitVect(Vect1) : UnitVect(Vect2)
        crossPt1(0) = cPt1(0) + r1 * Vect1(0) : crossPt1(1) = cPt1(1) + r1 * Vect1(1) : crossPt1(2) = cPt1(2) + r1 * Vect1(2)
        crossPt2(0) = cPt1(0) + r1 * Vect2(0) : crossPt2(1) = cPt1(1) + r1 * Vect2(1) : crossPt2(2) = cPt1(2) + r1 * Vect2(2)
        PointNum = 2
        ' Tangency, external or internal, still fills both arrays, which then coincide, but
        ' reports PointNum 1.
        If a = Round(r1 + r2, RoundRemain) Then
            PointNum = 1
        End If
        If a = Round(Math.Abs(r1 - r2), RoundRemain) Then
            PointNum = 1
        End If

    End Sub

    Public Sub ComputCircleAndLineCrossPoint(ByVal cPt() As Double, ByVal radius As Double, ByVal LinePoint() As Double, ByVal LineVect() As Double, ByRef CrossPt1() As Double, ByRef CrossPt2() As Double, ByRef PointNum As Integer)
        ' Drops a perpendicular from the centre to the line, and the rounded centre-to-foot
        ' distance picks the case. A distance above the radius reports 0 crossings. A distance
        ' equal to the radius after rounding is tangency, and both outputs receive the foot point.
        Dim FoopPt(2) As Double
        GetFootPointToLine(LinePoint, LineVect, cPt, FoopPt)
        Dim a As Double = Round(DistOfTwoPt(cPt, FoopPt), RoundRemain)

        If a > Round(radius, RoundRemain) Then
            PointNum = 0
        End If

        If a = Round(radius, RoundRemain) Then
            CrossPt1(0) = FoopPt(0) : CrossPt1(1) = FoopPt(1) : CrossPt1(2) = FoopPt(2)
            CrossPt2(0) = FoopPt(0) : CrossPt2(1) = FoopPt(1) : CrossPt2(2) = FoopPt(2)

        End If
        Dim d As Double = Round(radius, RoundRemain)
    End Sub

End Module
