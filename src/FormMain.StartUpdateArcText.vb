' Redraws the arc-arranged text in the NX work part from the form's current settings and then
' records the result in an NX group. It first copies the WCS, the display colours and the ten
' rich-text boxes into shared fields, and checks the licence and conflicting options. It then
' drives UpdateCurrentText, running non-drawing passes when a total radius or total angle is
' requested. Those passes adjust the area-one radius or the placement angle until the computed
' Radius_0 or LocalTempTotalAngle matches the target, and a final pass draws for real. The Finally
' block restores the phase textbox and, unless the run stopped on the empty-first-area check or is
' a linked-arc add computation, groups the curves and bodies in ugCurve and related arrays, writes
' user attributes and drafting labels, rotates horizontal text and refreshes fill curves. Later
' steps read the Radius_0, Radius_1, ugCurve and TheTextGroupTag values that earlier steps leave
' behind, so the order of the steps matters.
Option Compare Text
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.Math

Partial Public Class FormMain
    Inherits Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads form controls and module fields and writes
    ''' its results back into them, into the textboxes and into the NX part, so callers see its
    ''' effect only through that shared state.
    ''' </summary>
    Private Sub StartUpdateArcText()
        ' i and j are plain loop counters. i is reused by every loop below, including as the
        ' correction counter of the total-angle iteration, so no loop can rely on the value
        ' another loop left in it.
        Dim i, j As Integer
        ' ttss holds the most recent computed radius or total angle inside the two convergence
        ' loops. ArcAngleTemp holds the placement angle read back from TextBox_RotAngle before it
        ' is corrected.
        Dim ttss, ArcAngleTemp As Double
        ' Becomes True when area one is the only enabled area, or when only the first text box has
        ' text. It decides whether the radius loop writes TextBoxRadius or
        ' TheTextFormatParam(0).TextRadius, and whether a preliminary non-drawing pass runs.
        Dim ThePosNeg As Boolean = False
        ' Set only by the empty-first-area check. The Finally block tests it to skip all group,
        ' attribute and label work while still restoring the phase and deleting the placeholder
        ' line.
        Dim isTheEndByEndTextError As Boolean = False

        ' Declared outside the Try so the Finally block can test their signs; a negative value on
        ' either one means the phase textbox was shifted by 180 degrees and must be put back.
        Dim localTotalRadius As Double = 0.0
        Dim localRadius_1 As Double = 0.0

        ' Val yields 0 for non-numeric text. This copy is taken before the textbox may be shifted
        ' by 180 degrees, so the Finally block and the label angles use the user's own phase.
        Dim TextPhase As Double = Val(TextBoxPhase.Text)

        ' Start of the temporary tracking line, computed from ThisCpt, ThisTotalRadial and
        ' ThisTotalAngle as they stood after the previous run; the new end point is computed in
        ' Finally after those fields are refreshed.
        Dim StartAlignPt(2) As Double
        Dim EndPointToDraw(2) As Double

        ' The WCS, its origin, its orientation matrix and the work view are captured before any
        ' geometry is created, so every later WCS-to-absolute mapping in this run works from the
        ' same frame.
        ufSess.Csys.AskWcs(Comput.TheIniWcsTag)
        ufSess.Csys.AskCsysInfo(Comput.TheIniWcsTag, Comput.TheIniMatrixTag, Comput.TheIniWcsOriPt)
        ufSess.Csys.AskMatrixValues(Comput.TheIniMatrixTag, TheMatrixValue)
        ufSess.View.AskWorkView(TheWorkViewTag)
        ' Each call turns an RGB triple held in Comput into the nearest colour index of the part
        ' palette and stores it for drawing text, centre lines, fills, boundaries, 3D faces, holes
        ' and vents.
        ufSess.Disp.AskClosestColor(0, Comput.TextColorRgb, 1, Comput.TheTextColor)
        ufSess.Disp.AskClosestColor(0, Comput.CenLineColorRgb, 1, Comput.TheCenterLineColor)
        ufSess.Disp.AskClosestColor(0, Comput.FillColorRgb, 1, Comput.TheFillColor)
        ufSess.Disp.AskClosestColor(0, Comput.BoundaryColorRgb, 1, Comput.TheBoundaryColor)
        ufSess.Disp.AskClosestColor(0, Comput.Text3DColorRgb, 1, Comput.The3DFaceTextColor)
        ufSess.Disp.AskClosestColor(0, Comput.SinkHoleColorRgb, 1, Comput.TheSinkHoleColor)
        ufSess.Disp.AskClosestColor(0, Comput.HoleColorRgb, 1, Comput.TheHoleColor)
        ufSess.Disp.AskClosestColor(0, Comput.MHoleColorRgb, 1, Comput.TheMHoleColor)
        ufSess.Disp.AskClosestColor(0, Comput.VentLineColorRgb, 1, Comput.TheVentLineColor)
        ufSess.Disp.AskClosestColor(0, Comput.VentHoleColorRgb, 1, Comput.TheVentHoleColor)
        ' Default display attributes for geometry created in this run: the phantom line font and
        ' the fill colour just resolved above.
        TheDisplayAttribute.font = UFConstants.UF_OBJ_FONT_PHANTOM
        TheDisplayAttribute.color = Comput.TheFillColor
        ' The ten text boxes are copied into fields here; the single-area test for ThePosNeg below
        ' reads these copies, not the controls.
        NowRTBox_Text_01 = RtBox1.Text
        NowRTBox_Text_02 = RtBox2.Text
        NowRTBox_Text_03 = RtBox3.Text
        NowRTBox_Text_04 = RtBox4.Text
        NowRTBox_Text_05 = RtBox5.Text
        NowRTBox_Text_06 = RtBox6.Text
        NowRTBox_Text_07 = RtBox7.Text
        NowRTBox_Text_08 = RtBox8.Text
        NowRTBox_Text_09 = RtBox9.Text
        NowRTBox_Text_10 = RtBox10.Text
        ThisChk_HZK_Checked = Chk_HZK.Checked
        MirrorTextByTotalAngleLine = CheckBoxMirrorText.Checked

        ' In model 4 the three combination tables are cleared for every index pair from 0 to
        ' ThePairOfCharBoundary inclusive in both dimensions, so no spacing from a previous run
        ' carries over.
        If DefaultModel = 4 Then '和字等组合文字初始化
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    Comput.CombStrValue(i, j) = 0.000
                    Comput.CombSpaceValue(i, j) = 0.000
                    Comput.TheCombStrValue2(i, j) = 0.000
                Next
            Next
        End If

        ' DispProps is a structure, so this is a value with default fields; its colour is set only
        ' when the tracking display is on, and its font is changed just before each temporary line
        ' or point is shown.
        Dim TheTextFrame As UFObj.DispProps
        ' Area-one radius recorded on the first radius iteration, rounded to 7 decimals; from the
        ' thirteenth iteration on, a different current value is treated as a failing reference
        ' chain.
        Dim theExceptionExpressValue As Double = 0

        Try
            ' Licence check: when no serial number has passed, an environment-based verification
            ' is tried first; only if that also fails and the date check fails is the
            ' trial-expired warning shown, which says only areas one and two remain usable with
            ' limited characters. Execution continues after the message.
            If Not SerialNumberBeenPassed Then
                Sense_5_SetVerifyNumByEnv()
                If (Not SerialNumberBeenPassed) AndAlso (Not LicenceDateControl()) Then
                    MsgBox("试用期已到，请注册软件或者使用USB锁，否则只能使用一二分区，且一区最多只能输入10个字符，二区最多输入2个字符", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "请使用正式版")
                End If
            End If

            ' With every area disabled, Exit Try jumps straight to Finally, which still restores
            ' the phase and still runs the grouping step if ModelLink is set and ugCurveNum is 0
            ' or more.
            If Not DrawPart1 And Not DrawPart2 And Not DrawPart3 And Not DrawPart4 And Not DrawPart5 And Not DrawPart6 And Not DrawPart7 And Not DrawPart8 And Not DrawPart9 And Not DrawPart10 Then Exit Try

            ThePosNeg = False
            ' Area one alone enabled. Example: DrawPart1 True and all others False gives ThePosNeg
            ' True; any other enabled area leaves it False unless the text test below sets it.
            If DrawPart1 And Not (DrawPart2 Or DrawPart3 Or DrawPart4 Or DrawPart5 Or DrawPart6 Or DrawPart7 Or DrawPart8 Or DrawPart9 Or DrawPart10) Then
                ThePosNeg = True
            End If
            ' Independently of the enabled flags, text only in the first box also selects the
            ' single-area path.
            If NowRTBox_Text_01 <> "" And NowRTBox_Text_02 = "" And NowRTBox_Text_03 = "" And NowRTBox_Text_04 = "" And NowRTBox_Text_05 = "" And _
               NowRTBox_Text_06 = "" And NowRTBox_Text_07 = "" And NowRTBox_Text_08 = "" And NowRTBox_Text_09 = "" And NowRTBox_Text_10 = "" Then ThePosNeg = True

            ' These report strings and the index are reset so that the report dialogs after
            ' drawing list only what this run failed to read or find.
            TheNoReadFontLibFile = ""
            TheNoFoundFontLibFile = ""
            TheNoFoundCharInLibStr = ""
            TheRadScaleBeltWidthErrorIndex = -1

            ID_DrawFontBoundary = ChBokFontBound.Checked
            JoinCurve = ChkJoin.Checked

            ' Font boundary drawing and curve joining cannot both be on: the boundary wins, and
            ' the checkbox is cleared too, so the next run starts from the same choice.
            If ID_DrawFontBoundary And JoinCurve Then
                MsgBox("绘制字体边框功能打开后，合并曲线功能关闭！请在关闭边框功能后，重新打开合并曲线功能！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "提示")
                JoinCurve = False
                ChkJoin.Checked = False
            End If
            ' With relocation on, any enabled area that creates solid text through either
            ' SolidTextCreate flag turns joining off. theJoinCurveTemp keeps the prior value so
            ' the message appears only when this step switched it off. Example: join on and area
            ' three enabled with SolidTextCreate_ID2 gives join off and the message; join already
            ' off gives no message. Only the field changes here, and ChkJoin keeps its state.
            If StartWidthTransform Then
                Dim theJoinCurveTemp As Boolean = JoinCurve
                If DrawPart1 Then
                    If TheTextFormatParam(0).SolidTextCreate_ID1 OrElse TheTextFormatParam(0).SolidTextCreate_ID2 Then
                        JoinCurve = False
                    End If
                End If
                If DrawPart2 Then
                    If TheTextFormatParam(1).SolidTextCreate_ID1 OrElse TheTextFormatParam(1).SolidTextCreate_ID2 Then
                        JoinCurve = False
                    End If
                End If
                If DrawPart3 Then
                    If TheTextFormatParam(2).SolidTextCreate_ID1 OrElse TheTextFormatParam(2).SolidTextCreate_ID2 Then
                        JoinCurve = False
                    End If
                End If
                If DrawPart4 Then
                    If TheTextFormatParam(3).SolidTextCreate_ID1 OrElse TheTextFormatParam(3).SolidTextCreate_ID2 Then
                        JoinCurve = False
                    End If
                End If
                If DrawPart5 Then
                    If TheTextFormatParam(4).SolidTextCreate_ID1 OrElse TheTextFormatParam(4).SolidTextCreate_ID2 Then
                        JoinCurve = False
                    End If
                End If
                If DrawPart6 Then
                    If TheTextFormatParam(5).SolidTextCreate_ID1 OrElse TheTextFormatParam(5).SolidTextCreate_ID2 Then
                        JoinCurve = False
                    End If
                End If
                If DrawPart7 Then
                    If TheTextFormatParam(6).SolidTextCreate_ID1 OrElse TheTextFormatParam(6).SolidTextCreate_ID2 Then
                        JoinCurve = False
                    End If
                End If
                If DrawPart8 Then
                    If TheTextFormatParam(7).SolidTextCreate_ID1 OrElse TheTextFormatParam(7).SolidTextCreate_ID2 Then
                        JoinCurve = False
                    End If
                End If
                If DrawPart9 Then
                    If TheTextFormatParam(8).SolidTextCreate_ID1 OrElse TheTextFormatParam(8).SolidTextCreate_ID2 Then
                        JoinCurve = False
                    End If
                End If
                If DrawPart10 Then
                    If TheTextFormatParam(9).SolidTextCreate_ID1 OrElse TheTextFormatParam(9).SolidTextCreate_ID2 Then
                        JoinCurve = False
                    End If
                End If
                If theJoinCurveTemp AndAlso (JoinCurve = False) Then
                    MsgBox("使用重定位功能绘制实体文字时，合并曲线功能关闭！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "提示")
                End If
            End If

            ' -1 marks that no sink solid text body exists yet; drawing raises it, and the boolean
            ' step in Finally runs only if it is 0 or more.
            TheSolidSinkTextIndex = -1

            ' The modelling distance tolerance is kept for the sink-text boolean in Finally. The
            ' curve optimisation preferences are read from the work part before any curve is
            ' drawn.
            ufSess.Modl.AskDistanceTolerance(NX_Tolerance)
            TheModlOptimize = TheWorkPart.Preferences.Modeling.OptimizeCurve
            TheModlOptimizeDistTolearnce = TheWorkPart.Preferences.Modeling.OptimizeCurveDistanceToleranceFactor
            TheModlOptimizeAngleTolearnce = TheWorkPart.Preferences.Modeling.OptimizeCurveAngleToleranceFactor
            TheTextCenterLineTag = 0
            TheTextCenterArcTag = 0
            ' Val gives 0 for bad text, while the area-one radius is evaluated as an expression
            ' with 235 as the second argument, the same argument used wherever that expression is
            ' evaluated in this method.
            localTotalRadius = Val(TextBox_AllRadius.Text)
            localRadius_1 = Comput.GetValueFromExpression(TextBoxRadius.Text, 235.000)
            Dim localTotalAngle As Double = 0.0
            Dim localAllRadiusNoZero As Double = 0.0

            ProfileOffsetValue = Val(TextBoxProfileOffset.Text)

            ' These assignments convert the textbox strings implicitly to Double; empty or
            ' non-numeric text throws an InvalidCastException, which the outer Catch reports while
            ' Finally still runs.
            If TotalRotAngleOn Then localTotalAngle = TextBox_TotalAngle.Text
            ' With a total radius target, a positive target makes both working radii absolute;
            ' without one, a positive area-one radius expression does the same. Example: total
            ' radius on with "-50" keeps localTotalRadius at -50, so the phase is flipped below.
            If TotalRadiusOn Then
                localAllRadiusNoZero = TextBox_AllRadius.Text
                If localAllRadiusNoZero > 0.0 Then
                    localTotalRadius = Abs(localTotalRadius)
                    localRadius_1 = Abs(localRadius_1)
                End If
            ElseIf Comput.GetValueFromExpression(TextBoxRadius.Text, 235.000) > 0.0 Then
                localTotalRadius = Abs(localTotalRadius)
                localRadius_1 = Abs(localRadius_1)
            End If
            ' A negative radius puts the text on the opposite side, so the phase textbox is
            ' temporarily advanced by 180 degrees modulo 360. Example: phase 270 becomes 90. The
            ' Finally block writes TextPhase back under the same condition.
            If (localTotalRadius < 0.0) Or (localRadius_1 < 0.0) Then
                TextBoxPhase.Text = ((TextPhase + 180.0) Mod 360.0).ToString
            End If

            ' Set True before any pass; the convergence loops treat a False value after
            ' UpdateCurrentText as a font library read failure.
            Comput.CharAlreadyRead = True
            CharFontLibReadIndex = -1
            ' Base radius for automatic wrapping: 0 takes Radius_0 and 1 takes Radius_1, both
            ' still holding the values from the previous update because no pass has run yet in
            ' this call; any other type takes the textbox value.
            Select Case WrapAutoBaseRadType
                Case 0
                    WrapAutoBaseRadValue = Radius_0
                Case 1
                    WrapAutoBaseRadValue = Radius_1
                Case Else
                    WrapAutoBaseRadValue = Val(TextBoxWrapBaseRadius.Text)
            End Select
            WrapAutoProjZValue = Val(TextBoxWrapZValue.Text)
            TransformWarningHasBeenShow = False
            ' In replace mode a 10-unit line along WCS X, centred on the origin, is created and
            ' made the only member of a new group. TheTextGroupObj therefore exists before
            ' drawing, and Finally adds the text curves to it and then deletes this line.
            If Update_ReplaceFirst Then
                Dim theLine As UFCurve.Line
                ReDim theLine.start_point(2)
                ReDim theLine.end_point(2)
                theLine.start_point(0) = -5.000
                theLine.start_point(1) = 0.000
                theLine.start_point(2) = 0.000
                theLine.end_point(0) = 5.000
                theLine.end_point(1) = 0.000
                theLine.end_point(2) = 0.000
                ' CreateLine takes absolute coordinates, so both WCS end points are mapped first.
                MapWCS_to_ACS(theLine.start_point)
                MapWCS_to_ACS(theLine.end_point)
                ufSess.Curve.CreateLine(theLine, HzkLinkedRefCurveTag)
                Dim theTempObjTag(0) As NXOpen.Tag
                theTempObjTag(0) = HzkLinkedRefCurveTag
                ufSess.Group.CreateGroup(theTempObjTag, 1, TheTextGroupTag)
                TheTextGroupObj = NXObjectManager.Get(TheTextGroupTag)
            End If
            ' A sink boolean feature left from a previous run is deleted only if NX still reports
            ' it alive; any error here is swallowed so a stale reference cannot stop the update.
            Try
                If TheSinkTextBooleanFeature IsNot Nothing Then
                    If ufSess.Obj.AskStatus(TheSinkTextBooleanFeature.Tag) = UFConstants.UF_OBJ_ALIVE Then
                        ufSess.Obj.DeleteObject(TheSinkTextBooleanFeature.Tag)
                    End If
                End If
            Catch ex As Exception

            End Try

            ' The tracking start point must be taken now, because Finally overwrites ThisCpt,
            ' ThisTotalRadial and ThisTotalAngle with this run's values.
            If ShowTextCenPtTrack Then
                TheTextFrame.color = 0
                StartAlignPt(0) = ThisCpt(0) + ThisTotalRadial * Cos(ThisTotalAngle)
                StartAlignPt(1) = ThisCpt(1) + ThisTotalRadial * Sin(ThisTotalAngle)
                StartAlignPt(2) = ThisCpt(2)
                MapWCS_to_ACS(StartAlignPt)
            End If
            ' A linked arc index of 0 or more means the layout follows selected arcs; the link is
            ' set up before its data is read.
            If TheLinkedArcIndex >= 0 Then
                Call SetUpRadLinkArc(LabelSelectArc, ArcAlignLinkType)
                Call GetLinkedArcDataToUse()
            End If
            DrawOnlyUsePartProfile = CheckBoxOnlyDrawProfile.Checked

            ' For each "name = expression" entry, the expression is written into the helper
            ' expression TheExpString, evaluated, and its number written into the named
            ' expression, so the target gets a plain value. Example: "R1 = p5*2" with p5 at 10
            ' sets R1 to 20. An entry without "=" throws on ExpSplit(1) and the silent Catch skips
            ' all entries after it.
            Try
                If CreateLinkExpress Then
                    Dim TheFeaturesCount As Integer
                    TheFeaturesCount = TheLinkExpressToNX.Length - 1
                    Dim TheReadString(TheFeaturesCount) As String
                    Dim ExpName(TheFeaturesCount) As String
                    Dim ExpSplit() As String
                    Dim TheExpNameNow, TheExpStringInPartNow As String
                    ReDim ExpSplit(2)
                    For i = 0 To TheFeaturesCount
                        ExpSplit = TheLinkExpressToNX(i).Split("=")
                        TheExpNameNow = ExpSplit(0).Trim
                        TheExpStringInPartNow = ExpSplit(1).Trim
                        ufSess.Modl.EditExp(TheExpString & "=" & TheExpStringInPartNow)
                        ufSess.Modl.EvalExp(TheExpString, TheExpressUseValue)
                        ufSess.Modl.EditExp(TheExpNameNow & "=" & TheExpressUseValue.ToString)
                    Next
                End If
            Catch ex As Exception
            End Try

            ' ExpressionRightID is tested right after SetPublicData, so the warning reflects the
            ' expressions as that call left them; the run goes on with whatever values were set.
            SetPublicData()

            If Not ExpressionRightID Then
                MsgBox("下面的表达式出现错误，以默认数据代替，请更正表达式并再次更新！" & vbNewLine & vbNewLine & TheExpressStringToShow, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "提示")
            End If
            isTheEndByEndTextError = False
            ' In model 2 area one is the base of the linked layout, so an empty first box stops
            ' the run. The flag makes Finally skip grouping. This test reads the control, not the
            ' snapshot taken above.
            If RtBox1.Text = "" And DefaultModel = 2 Then
                MsgBox("在关联文字模块中，第一区是基础，不能设为空，如果不想在第一区输出任何字符，可将其添加一个空格。或者进入独立文字模块，绘制非参数化文字", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "提示")
                isTheEndByEndTextError = True
                Exit Try
            End If
            ' Mirroring and cylinder layout cannot both apply: both the flag and the main form's
            ' checkbox are cleared, and the message tells the user to flip the radius sign
            ' instead.
            If MirrorTextByTotalAngleLine And (DrawTextToLine And DrawTextToCylinder) Then
                MsgBox("柱面排字和镜像文字不能同时起作用！如果要排布镜像柱面文字，请改变排布半径的正负符号。", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "警告")
                MirrorTextByTotalAngleLine = False
                TheMainForm.CheckBoxMirrorText.Checked = False
            End If
            '如果不是绘制到水平
            If (Not DrawTextToIni) And (TotalRadiusOn Or TotalRotAngleOn) Then
                TextBox_AllRadius.Text = Radius_0.ToString
                If TotalRadiusOn Then
                    ' The first pass computes geometry only: DrawTextReallyNow False and
                    ' DrawOnlyUsePartProfile True, so UpdateCurrentText refreshes Radius_0 and
                    ' Radius_1 without drawing the final text.
                    Dim RadiusLoopCount As Integer = 0
                    DrawTextReallyNow = False
                    DrawOnlyUsePartProfile = Not DrawTextReallyNow
                    Call UpdateCurrentText()
                    Do
                        ' Each iteration moves the area-one radius by the remaining error: new
                        ' radius = Radius_1 + (target - Radius_0). Example: target 100, Radius_0
                        ' 96 and Radius_1 90 give 94; if Radius_0 follows Radius_1 one for one,
                        ' the next pass lands on 100 and the loop ends.
                        ttss = Radius_1
                        If ThePosNeg Then
                            TextBoxRadius.Text = (ttss + localAllRadiusNoZero - Radius_0).ToString
                        Else
                            TheTextFormatParam(0).TextRadius = (ttss + localAllRadiusNoZero - Radius_0).ToString
                        End If
                        RadiusLoopCount = RadiusLoopCount + 1
                        ' Only the first iteration records the reference value used by the drift
                        ' check further down.
                        If RadiusLoopCount = 1 Then theExceptionExpressValue = Round(GetValueFromExpression(TheTextFormatParam(0).TextRadius, 235.000), 7)
                        ' CharAlreadyRead reflects the previous pass; a False value means a font
                        ' library failed to load, and the loop stops with a warning instead of
                        ' iterating on bad sizes.
                        If Not CharAlreadyRead Then
                            MsgBox("读取字库出现错误！更新结果有可能不正确！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "出现严重错误")
                            Exit Do
                        End If
                        ' From the thirteenth iteration on, an area-one radius that differs from
                        ' its first-pass value at 7 decimals is reported as a closed or disabled
                        ' reference chain, and the loop stops.
                        If (RadiusLoopCount >= 13) AndAlso (Round(GetValueFromExpression(TheTextFormatParam(0).TextRadius, 235.000), 7) <> theExceptionExpressValue) Then
                            MsgBox("整体半径计算出现误差！可能有被关闭的区仍在作为参照使用，或者参照链出现封闭。修改错误后，请立即手动恢复整体半径数据！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "提示")
                            Exit Do
                        End If
                        ' The new pass recomputes Radius_0; the loop condition repeats until
                        ' target minus Radius_0 rounds to zero at 7 decimals.
                        Call UpdateCurrentText()
                    Loop While Round(localAllRadiusNoZero - Radius_0, 7) <> 0.000
                End If
                ' Angle alignment runs after the radius has settled and before the total angle is
                ' corrected.
                Call AngleAlignMoveSub()
                ' The total angle loop runs only when Radius_1 does not round to zero at 4
                ' decimals. ttss starts from the total angle box as the preceding pass left it.
                If TotalRotAngleOn And Not (Round(Radius_1, 4) = 0.0) Then
                    DrawTextReallyNow = False
                    DrawOnlyUsePartProfile = Not DrawTextReallyNow
                    Call UpdateCurrentText()
                    ttss = Val(TextBox_TotalAngle.Text)
                    ArcAngleTemp = Val(TextBox_RotAngle.Text)
                    i = 0
                    ' Each correction adds the remaining angle error to the placement angle and
                    ' reruns a non-drawing pass. Example: target 30, current 27 and placement 10
                    ' give 13. After 13 corrections without a match at TheTotalAngleDecimalNum
                    ' places, the loop stops with a warning.
                    Do While Round(localTotalAngle - ttss, TheTotalAngleDecimalNum) <> 0.0
                        If Not CharAlreadyRead Then
                            MsgBox("读取字库出现错误！更新结果有可能不正确！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "出现严重错误")
                            Exit Do
                        End If
                        ArcAngleTemp = Val(TextBox_RotAngle.Text)
                        TextBox_RotAngle.Text = (ArcAngleTemp + localTotalAngle - ttss).ToString
                        DrawTextReallyNow = False
                        DrawOnlyUsePartProfile = Not DrawTextReallyNow
                        Call UpdateCurrentText()
                        ttss = LocalTempTotalAngle
                        If Round(localTotalAngle - ttss, TheTotalAngleDecimalNum) = 0.0 Then Exit Do
                        i = i + 1
                        If i >= 13 Then
                            MsgBox("整体角度计算出现误差！可能有被关闭的区仍在作为参照使用，或者参照链出现封闭。修改错误后，请立即手动恢复整体角度数据！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "提示")
                            Exit Do
                        End If
                    Loop
                    ' The requested total angle is written back to its box however the loop ended.
                    TextBox_TotalAngle.Text = localTotalAngle.ToString
                End If
                ' The real drawing pass, using the user's profile-only choice again.
                DrawTextReallyNow = True
                DrawOnlyUsePartProfile = CheckBoxOnlyDrawProfile.Checked
                Call UpdateCurrentText()
            Else
                ' Direct path: horizontal text skips angle alignment. One non-drawing pass runs
                ' first only for multi-area, non-horizontal text, and that pass keeps the
                ' DrawOnlyUsePartProfile value read from the checkbox earlier.
                If Not DrawTextToIni Then Call AngleAlignMoveSub()
                If (Not ThePosNeg) And (Not DrawTextToIni) Then
                    DrawTextReallyNow = False
                    Call UpdateCurrentText()
                End If
                DrawTextReallyNow = True
                DrawOnlyUsePartProfile = CheckBoxOnlyDrawProfile.Checked
                Call UpdateCurrentText()
            End If

            ' Val ignores any trailing non-numeric text, so these boxes end up holding plain
            ' numbers rounded to the configured decimals.
            TextBox_RotAngle.Text = Round(Val(TextBox_RotAngle.Text), TheRotAngleDecimalNum).ToString
            TextBox_TotalAngle.Text = Round(Val(TextBox_TotalAngle.Text), TheTotalAngleDecimalNum).ToString

            ' For each of the ten areas, every font slot whose UseSystemFont flag is 0 records the
            ' Name of that area's font control as its last used name.
            If TheTextFormatParam(0).UseSystemFont1 = 0 Then TheTextFormatParam(0).SystemFont1LastName = RTBBox1MainFont1.Name
            If TheTextFormatParam(0).UseSystemFont2 = 0 Then TheTextFormatParam(0).SystemFont2LastName = RTBBox1MainFont2.Name
            If TheTextFormatParam(1).UseSystemFont1 = 0 Then TheTextFormatParam(1).SystemFont1LastName = RTBBox2MainFont1.Name
            If TheTextFormatParam(1).UseSystemFont2 = 0 Then TheTextFormatParam(1).SystemFont2LastName = RTBBox2MainFont2.Name
            If TheTextFormatParam(2).UseSystemFont1 = 0 Then TheTextFormatParam(2).SystemFont1LastName = RTBBox3MainFont1.Name
            If TheTextFormatParam(2).UseSystemFont2 = 0 Then TheTextFormatParam(2).SystemFont2LastName = RTBBox3MainFont2.Name
            If TheTextFormatParam(3).UseSystemFont1 = 0 Then TheTextFormatParam(3).SystemFont1LastName = RTBBox4MainFont1.Name
            If TheTextFormatParam(3).UseSystemFont2 = 0 Then TheTextFormatParam(3).SystemFont2LastName = RTBBox4MainFont2.Name
            If TheTextFormatParam(4).UseSystemFont1 = 0 Then TheTextFormatParam(4).SystemFont1LastName = RTBBox5MainFont1.Name
            If TheTextFormatParam(4).UseSystemFont2 = 0 Then TheTextFormatParam(4).SystemFont2LastName = RTBBox5MainFont2.Name
            If TheTextFormatParam(5).UseSystemFont1 = 0 Then TheTextFormatParam(5).SystemFont1LastName = RTBBox6MainFont1.Name
            If TheTextFormatParam(5).UseSystemFont2 = 0 Then TheTextFormatParam(5).SystemFont2LastName = RTBBox6MainFont2.Name
            If TheTextFormatParam(6).UseSystemFont1 = 0 Then TheTextFormatParam(6).SystemFont1LastName = RTBBox7MainFont1.Name
            If TheTextFormatParam(6).UseSystemFont2 = 0 Then TheTextFormatParam(6).SystemFont2LastName = RTBBox7MainFont2.Name
            If TheTextFormatParam(7).UseSystemFont1 = 0 Then TheTextFormatParam(7).SystemFont1LastName = RTBBox8MainFont1.Name
            If TheTextFormatParam(7).UseSystemFont2 = 0 Then TheTextFormatParam(7).SystemFont2LastName = RTBBox8MainFont2.Name
            If TheTextFormatParam(8).UseSystemFont1 = 0 Then TheTextFormatParam(8).SystemFont1LastName = RTBBox9MainFont1.Name
            If TheTextFormatParam(8).UseSystemFont2 = 0 Then TheTextFormatParam(8).SystemFont2LastName = RTBBox9MainFont2.Name
            If TheTextFormatParam(9).UseSystemFont1 = 0 Then TheTextFormatParam(9).SystemFont1LastName = RTBBox10MainFont1.Name
            If TheTextFormatParam(9).UseSystemFont2 = 0 Then TheTextFormatParam(9).SystemFont2LastName = RTBBox10MainFont2.Name

            ' The ten per-area angles and radii are copied into ThePartDataSetup so the drafting
            ' label loop below can address them by area index.
            ThePartDataSetup(0).PartAngle = Angle_1
            ThePartDataSetup(1).PartAngle = Angle_2
            ThePartDataSetup(2).PartAngle = Angle_3
            ThePartDataSetup(3).PartAngle = Angle_4
            ThePartDataSetup(4).PartAngle = Angle_5
            ThePartDataSetup(5).PartAngle = Angle_6
            ThePartDataSetup(6).PartAngle = Angle_7
            ThePartDataSetup(7).PartAngle = Angle_8
            ThePartDataSetup(8).PartAngle = Angle_9
            ThePartDataSetup(9).PartAngle = Angle_10
            ThePartDataSetup(0).PartRadius = Radius_1
            ThePartDataSetup(1).PartRadius = Radius_2
            ThePartDataSetup(2).PartRadius = Radius_3
            ThePartDataSetup(3).PartRadius = Radius_4
            ThePartDataSetup(4).PartRadius = Radius_5
            ThePartDataSetup(5).PartRadius = Radius_6
            ThePartDataSetup(6).PartRadius = Radius_7
            ThePartDataSetup(7).PartRadius = Radius_8
            ThePartDataSetup(8).PartRadius = Radius_9
            ThePartDataSetup(9).PartRadius = Radius_10

            CreateNXOperToolStripButton.Enabled = True
            AcadTextOutHasBeenDone = False
            ' Horizontal text with a radial scale that does not use character height gets a
            ' virtual arc around RotCenterPoint, from 0 to PI_2, at ScaleRadialValue.
            If RadialScaleOpen And DrawTextToIni And (Not StartWidthIniText) And (Not RadialScaleUseCharHeight) Then
                Call CreateVirtualArc(RotCenterPoint, 0.0, PI_2, ScaleRadialValue)
            End If

            ' A linked-arc add computation ends here, skipping the report dialogs and the second
            ' expression transfer; Finally also skips grouping for it.
            If LocalThisIsLinkArcAddComput Then Exit Try

            ' Each non-empty report opens a modal dialog listing fonts that were not read, fonts
            ' not found, or characters outside the font range. The caret is placed at the start
            ' with nothing selected, and each dialog blocks until closed before the next one
            ' opens.
            If TheNoReadFontLibFile <> "" Then
                Dim CheckFontLib As New CheckFontLibForm()
                CheckFontLib.OpenToolStripMenuItem.Visible = False
                CheckFontLib.Text = "未读取的字库统计"
                CheckFontLib.TextBox1.Text = "没有正确读取字库(还没有读取)，整体文字的排布角度和排布尺寸可能有误！请及时修正。" + vbNewLine + vbNewLine + TheNoReadFontLibFile
                CheckFontLib.TextBox1.SelectionStart = 0
                CheckFontLib.TextBox1.SelectionLength = 0
                Call CheckFontLib.ShowDialog(Me)
            End If
            If TheNoFoundFontLibFile <> "" Then
                Dim CheckFontLib As New CheckFontLibForm()
                CheckFontLib.OpenToolStripMenuItem.Visible = False
                CheckFontLib.Text = "未找到的字库统计"
                CheckFontLib.TextBox1.Text = "没有正确读取字库(没有找到字库)，整体文字的排布角度和排布尺寸可能有误！请及时修正。" + vbNewLine + vbNewLine + TheNoFoundFontLibFile
                CheckFontLib.TextBox1.SelectionStart = 0
                CheckFontLib.TextBox1.SelectionLength = 0
                Call CheckFontLib.ShowDialog(Me)
            End If
            If TheNoFoundCharInLibStr <> "" Then
                Dim CheckFontLib As New CheckFontLibForm()
                CheckFontLib.OpenToolStripMenuItem.Visible = False
                CheckFontLib.Text = "超出字库范围字符统计"
                CheckFontLib.TextBox1.Text = "没有正确读取字库(超出字库范围)，整体文字的排布角度和排布尺寸可能有误！请及时修正。" + vbNewLine + vbNewLine + TheNoFoundCharInLibStr
                CheckFontLib.TextBox1.SelectionStart = 0
                CheckFontLib.TextBox1.SelectionLength = 0
                Call CheckFontLib.ShowDialog(Me)
            End If
            If AutoFitToHilightObj Then Call FitHilightObjToAllView()

            ' The same expression transfer repeats after the drawing passes, so each named
            ' expression receives its expression's value as evaluated at this point.
            Try
                If CreateLinkExpress Then
                    Dim TheFeaturesCount As Integer
                    TheFeaturesCount = TheLinkExpressToNX.Length - 1
                    Dim TheReadString(TheFeaturesCount) As String
                    Dim ExpName(TheFeaturesCount) As String
                    Dim ExpSplit() As String
                    Dim TheExpNameNow, TheExpStringInPartNow As String
                    ReDim ExpSplit(2)
                    For i = 0 To TheFeaturesCount
                        ExpSplit = TheLinkExpressToNX(i).Split("=")
                        TheExpNameNow = ExpSplit(0).Trim
                        TheExpStringInPartNow = ExpSplit(1).Trim
                        ufSess.Modl.EditExp(TheExpString & "=" & TheExpStringInPartNow)
                        ufSess.Modl.EvalExp(TheExpString, TheExpressUseValue)
                        ufSess.Modl.EditExp(TheExpNameNow & "=" & TheExpressUseValue.ToString)
                    Next
                End If
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' Any uncaught error is shown in full; the Finally block still runs afterwards.
            MessageBox.Show(ex.ToString)
        Finally
            ' Same sign test as at the start, so a phase shifted by 180 degrees is always put back
            ' to the user's value.
            If (localTotalRadius < 0.0) Or (localRadius_1 < 0.0) Then
                TextBoxPhase.Text = TextPhase.ToString
            End If
            ' Grouping, attributes, labels and fill refresh are skipped for the empty-first-area
            ' stop and for linked-arc add computations.
            If ((Not isTheEndByEndTextError) AndAlso (Not LocalThisIsLinkArcAddComput)) Then
                '********************************************************************************************************************
                If ModelLink And (ugCurveNum >= 0) Then
                    Try
                        Try
                            ' ugCurveNum is the last index, so ugCurve holds ugCurveNum + 1
                            ' curves. Projection onto the tyre side face runs only when a face
                            ' index exists and projection is on.
                            If (TheTireSideFaceIndex >= 0) AndAlso (StartWithProjectText) Then AddProjectCurve(ugCurve, ugCurveNum)
                        Catch ey As Exception
                            MsgBox(ey.ToString)
                        End Try

                        Try
                            ' Outside replace mode a new group is built from all curves. In
                            ' replace mode the curves join the group made before drawing, and the
                            ' placeholder line is then deleted so only the text remains. Projected
                            ' curves join in both cases.
                            If (Not Update_ReplaceFirst) Then
                                TheTextGroupTag = 0
                                ufSess.Group.CreateGroup(ugCurve, ugCurveNum + 1, TheTextGroupTag)
                                TheTextGroupObj = NXObjectManager.Get(TheTextGroupTag)
                            Else
                                For i = 0 To ugCurveNum
                                    ufSess.Group.AddMemberToGroup(ugCurve(i), TheTextGroupTag)
                                Next
                                If Update_ReplaceFirst Then
                                    If (ufSess.Obj.AskStatus(HzkLinkedRefCurveTag) = UFConstants.UF_OBJ_ALIVE) Then ufSess.Obj.DeleteObject(HzkLinkedRefCurveTag)
                                End If
                            End If
                            If (StartWithProjectText) AndAlso (TheProjCurveTextIndex >= 0) Then
                                For i = 0 To TheProjCurveTextIndex
                                    ufSess.Group.AddMemberToGroup(TheProjCurveTextTag(i), TheTextGroupTag)
                                Next
                            End If
                        Catch ex As Exception
                        End Try
                        ' Marker attribute that tags this group as an arc text group; the title
                        ' and value are fixed strings.
                        TheAttribInfo.Title = "ArcTextGroupByTelvizo1990EvlaniaBelrefen"
                        TheAttribInfo.StringValue = "This Is group of ArcText"
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                        Try
                            ' The first curve's handle is stored with the display part name
                            ' replaced by a fixed file name, so the stored string does not contain
                            ' this part's own name. Failures are ignored.
                            Dim firstCurveHandleStr As String = ""
                            ufSess.Tag.AskHandleFromTag(ugCurve(0), firstCurveHandleStr)
                            firstCurveHandleStr = firstCurveHandleStr.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                            TheAttribInfo.Title = "ArcTextMelbetoFirstCurveHandleStr"
                            TheAttribInfo.StringValue = firstCurveHandleStr
                            TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        Catch ex As Exception

                        End Try

                        ' In replace mode the group's own handle is stored the same way.
                        If Update_ReplaceFirst Then
                            Dim groupHandleStr As String = ""
                            ufSess.Tag.AskHandleFromTag(TheTextGroupTag, groupHandleStr)
                            groupHandleStr = groupHandleStr.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                            TheAttribInfo.Title = "GroupHandleString_Melbeto1968"
                            TheAttribInfo.StringValue = groupHandleStr
                            TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        End If

                        ' The last linked arc index is stored, then one handle attribute per
                        ' linked arc, suffixed 0 to that index. AskHandleFromTag writes straight
                        ' into the attribute's StringValue before the part name is replaced.
                        If TheLinkedArcIndex >= 0 Then
                            TheAttribInfo.Title = "LinkLocationArcHandleIndex"
                            TheAttribInfo.StringValue = TheLinkedArcIndex.ToString
                            TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                            For i = 0 To TheLinkedArcIndex
                                TheAttribInfo.Title = "LinkLocationArcHandleStr_" & i.ToString
                                ufSess.Tag.AskHandleFromTag(TheLinkedArcTagForPart1(i), TheAttribInfo.StringValue)
                                TheAttribInfo.StringValue = TheAttribInfo.StringValue.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                                TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                            Next
                        End If

                        ' The update id is stored only when it is 1 or more.
                        If TheUpdateID >= 1 Then
                            TheAttribInfo.Title = "TheUpdateID_Telvizo1990"
                            TheAttribInfo.StringValue = TheUpdateID.ToString
                            TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        End If

                        ' Solid text bodies join the group. For sink text with boolean on, the
                        ' body owning the first tyre side face must be a solid; the sink body
                        ' array is resized to TheSolidSinkTextIndex + 1 entries, the boolean is
                        ' made, and its journal identifier is stored. This is the feature deleted
                        ' at the start of the next run.
                        If TheSolidTextBodyIndex >= 0 Then
                            For i = 0 To TheSolidTextBodyIndex
                                ufSess.Group.AddMemberToGroup(TheSolidTextBodyTag(i), TheTextGroupTag)
                            Next
                            If (TheSolidSinkTextIndex >= 0) And TheSinkSolidTextBooleanID Then
                                Dim FaceBodyTag As NXOpen.Tag
                                Dim BodyType, BodySubtype As Integer
                                ufSess.Modl.AskFaceBody(TheTireSideFace(0).Tag, FaceBodyTag)
                                ufSess.Obj.AskTypeAndSubtype(FaceBodyTag, BodyType, BodySubtype)
                                If BodyType = UFConstants.UF_solid_type Then
                                    ReDim Preserve TheSolidSinkTextBody(TheSolidSinkTextIndex)
                                    TheTireSideSolid = NXObjectManager.Get(FaceBodyTag)
                                    Call CreateSolidBoolean(TheTireSideSolid, TheSolidSinkTextBody, NX_Tolerance, TheSinkTextBooleanFeature)
                                    TheAttribInfo.Title = "SinkSolidTextBooleanJournal"
                                    TheAttribInfo.StringValue = TheSinkTextBooleanFeature.JournalIdentifier
                                    TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                                Else
                                    MsgBox("创建实体凹字，必须选择轮胎实体表面！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "提示")
                                End If
                            End If
                        End If

                        ' Solid fill bodies join the group as well.
                        If TheSolidFillBodyIndex >= 0 Then
                            For i = 0 To TheSolidFillBodyIndex
                                ufSess.Group.AddMemberToGroup(TheSolidFillBodyTag(i), TheTextGroupTag)
                            Next
                        End If

                        If TheNowTireSideFaceIndex >= 0 Then
                            SaveNowTireFaceAttribStringToGroup(TheTextGroupObj, TheNowTireSideFaceTag, TheNowTireSideFaceIndex)
                        End If
                    Catch ex As Exception

                    End Try

                    ' The group name combines TheStartTimeStr with "Group"; any naming error is
                    ' ignored.
                    Try
                        ufSess.Obj.SetName(TheTextGroupTag, TheStartTimeStr + "Group")
                    Catch ex As Exception
                    End Try

                    Try

                        '在创建组的同时再画标注(2013年11月27日 15:00:59)
                        If DrawDrftLabelText And (TheTextGroupTag <> 0) And (Abs(Round(Radius_0, 2)) > 0) Then
                            Dim TheTempLabel As NXOpen.Tag = NXOpen.Tag.Null
                            Dim Phase As Double
                            Dim TextStartLocation As Double = 0.000
                            ' Arrow position along the text: 0 uses the text centre, while 1 and 2
                            ' shift by half the difference between the text length and the offset,
                            ' divided by the radius to turn arc length into radians. Example:
                            ' length 60, offset 10 and radius 100 give 0.25 for case 1 and -0.25
                            ' for case 2.
                            Select Case DraftLabelArrowLocation
                                Case 0
                                    TextStartLocation = 0.000
                                Case 1
                                    TextStartLocation = 0.5 * (TheAllTextLen - DraftLabelLocationOffset) / Radius_0
                                Case 2
                                    TextStartLocation = 0.5 * (DraftLabelLocationOffset - TheAllTextLen) / Radius_0
                            End Select

                            ' Phase is in radians: the total angle plus the user's original phase,
                            ' both in degrees, converted with PiDivBy180, plus the arrow shift.
                            Phase = ((Val(TextBox_TotalAngle.Text) + TextPhase) * PiDivBy180) + TextStartLocation
                            If (TheLinkedArcIndex >= 0.000) AndAlso (Radius_1 < 0.0) Then
                                Phase = Phase
                            End If

                            Dim ArrowPoint_ACS(2), TextAreaPoint_ACS(2) As Double
                            Dim TheTextGenAngle As Double
                            Dim TempPoint_ACS1(2) As Double
                            Dim TempPoint_ACS2(2) As Double
                            Dim TheWorkView As NXOpen.Tag

                            ufSess.View.AskWorkView(TheWorkView)

                            ' The attach type is cast from 2 and the drafting object is left
                            ' Nothing; both are passed unchanged to every label created below.
                            Dim TheAttachType As NXOpen.UF.UFDrf.LeaderAttachType = CType(2, NXOpen.UF.UFDrf.LeaderAttachType)
                            Dim TheUFDrfObject1 As NXOpen.UF.UFDrf.Object = Nothing
                            Dim TheLabeText(3) As String
                            TheLabeText(0) = ""
                            Dim TheDrawLabelStr(0) As String
                            Dim theStringPointer As Integer = 0
                            Dim TheLabeLineNum As Integer = 1

                            ' Labels are made only for areas marked PartTextOut. Their remark text
                            ' is cleaned and written back into OtherModify: doubled newlines are
                            ' collapsed and a trailing vbNewLine is cut. Example: "AB" + CrLf has
                            ' length 4, the pointer is 3, and Substring(0, 2) leaves "AB".
                            For i = 0 To 9
                                If ThePartDataSetup(i).PartTextOut Then
                                    TheTextFormatParam(i).OtherModify = TheTextFormatParam(i).OtherModify.Replace(vbNewLine & vbNewLine, vbNewLine)
                                    theStringPointer = TheTextFormatParam(i).OtherModify.Length - 1
                                    If TheTextFormatParam(i).OtherModify.EndsWith(vbNewLine) Then TheTextFormatParam(i).OtherModify = TheTextFormatParam(i).OtherModify.Substring(0, theStringPointer - 1)
                                    If TheTextFormatParam(i).OtherModify <> "" Then
                                        TheDrawLabelStr(0) = TheTextFormatParam(i).OtherModify + vbLf
                                    Else
                                        TheDrawLabelStr(0) = ""
                                    End If
                                    ' A negative area-one radius turns every area's label
                                    ' direction by PI.
                                    If Radius_1 < 0.0 Then
                                        TheTextGenAngle = ThePartDataSetup(i).PartAngle + PI
                                    Else
                                        TheTextGenAngle = ThePartDataSetup(i).PartAngle
                                    End If
                                    ' The arrow sits on the area's radius, and the text point is
                                    ' moved inward by half the total height plus DraftLabelOffset.
                                    ' Example: radius 100, height 8 and offset 5 put the text at
                                    ' 91. Both points lie at DraftLabelPlanPt_Z.
                                    TempPoint_ACS1(0) = RotCenterPoint(0) + Abs(ThePartDataSetup(i).PartRadius) * Cos(TheTextGenAngle)
                                    TempPoint_ACS1(1) = RotCenterPoint(1) + Abs(ThePartDataSetup(i).PartRadius) * Sin(TheTextGenAngle)
                                    TempPoint_ACS1(2) = DraftLabelPlanPt_Z
                                    TempPoint_ACS2(0) = RotCenterPoint(0) + (Abs(ThePartDataSetup(i).PartRadius) - 0.5 * TotalPartHeight - DraftLabelOffset) * Cos(TheTextGenAngle)
                                    TempPoint_ACS2(1) = RotCenterPoint(1) + (Abs(ThePartDataSetup(i).PartRadius) - 0.5 * TotalPartHeight - DraftLabelOffset) * Sin(TheTextGenAngle)
                                    TempPoint_ACS2(2) = DraftLabelPlanPt_Z

                                    MapWCS_to_ACS(TempPoint_ACS1)
                                    MapWCS_to_ACS(TempPoint_ACS2)

                                    ' With rotation on, the label angle is the area direction in
                                    ' degrees minus the user's phase; otherwise 0. The fill colour
                                    ' is passed in both cases.
                                    If DraftLabelTextRot Then
                                        SetDraftDate(TheTextGenAngle * RadianToDegree - TextPhase, TheFillColor)
                                    Else
                                        SetDraftDate(0.000, TheFillColor)
                                    End If

                                    ' Line breaks are normalised to single LF characters before
                                    ' ExplodeRemString, and each created label joins the group.
                                    If TheDrawLabelStr(0) <> "" Then
                                        TheDrawLabelStr(0) = TheDrawLabelStr(0).Replace(vbCrLf, vbLf)
                                        TheDrawLabelStr(0) = TheDrawLabelStr(0).Replace(vbLf & vbLf, vbLf)
                                        TheDrawLabelStr(0) = ExplodeRemString(TheDrawLabelStr(0))
                                        ufSess.Drf.CreateLabel(TheLabeLineNum, TheDrawLabelStr, TempPoint_ACS2, TheAttachType, TheUFDrfObject1, TempPoint_ACS1, TheTempLabel)
                                        If TheTempLabel <> 0 Then ufSess.Group.AddMemberToGroup(TheTempLabel, TheTextGroupTag)
                                    End If
                                End If
                            Next

                            ' Summary label size: option 1 gives 2 lines (remark and R/A), option
                            ' 2 gives 4 lines (adding Rmax/Amax and Rmin/Amin), and any other
                            ' option gives the remark alone.
                            Select Case DraftLabelRemOutOpt
                                Case 1
                                    TheLabeLineNum = 2
                                Case 2
                                    TheLabeLineNum = 4
                                Case Else
                                    TheLabeLineNum = 1
                            End Select

                            ' Format entry 10 holds the summary remark and gets the same
                            ' trailing-newline trim. An empty string has length 0 and does not end
                            ' with a newline, so it is left as it is.
                            theStringPointer = TheTextFormatParam(10).OtherModify.Length - 1
                            If TheTextFormatParam(10).OtherModify.EndsWith(vbNewLine) Then TheTextFormatParam(10).OtherModify = TheTextFormatParam(10).OtherModify.Substring(0, theStringPointer - 1)
                            TheLabeText(0) = TheTextFormatParam(10).OtherModify

                            ' A remark that is empty or begins with LF is treated as absent.
                            If (TheLabeText(0) = "") Or TheLabeText(0).StartsWith(vbLf) Then
                                TheLabeText(0) = ""
                            Else
                                TheLabeText(0) = TheLabeText(0).Replace(vbCrLf, vbLf)
                                TheLabeText(0) = TheLabeText(0).Replace(vbLf & vbLf, vbLf)
                            End If

                            TheLabeText(0) = ExplodeRemString(TheLabeText(0))

                            ' The angle limits are the phase plus or minus half the text length
                            ' over Radius_0, in degrees. Example: phase 0.5 rad, length 60 and
                            ' radius 100 give Amax 45.837 and Amin 11.459.
                            TheLabeText(1) = "R=" + Round(Abs(Radius_0), 3).ToString + " A=" + Round(Phase * RadianToDegree, 3).ToString + "<$s>"
                            TheLabeText(2) = "Rmax=" + Round(Abs(Radius_Max), 3).ToString + " Amax=" + Round((Phase + 0.5 * TheAllTextLen / Radius_0) * RadianToDegree, 3).ToString + "<$s>"
                            TheLabeText(3) = "Rmin=" + Round(Abs(Radius_Min), 3).ToString + " Amin=" + Round((Phase - 0.5 * TheAllTextLen / Radius_0) * RadianToDegree, 3).ToString + "<$s>"

                            ' The arrow lies on |Radius_0| at Phase, and the text point is moved
                            ' inward as for the per-area labels.
                            ArrowPoint_ACS(0) = RotCenterPoint(0) + Abs(Radius_0) * Cos(Phase)
                            ArrowPoint_ACS(1) = RotCenterPoint(1) + Abs(Radius_0) * Sin(Phase)
                            ArrowPoint_ACS(2) = DraftLabelPlanPt_Z
                            TextAreaPoint_ACS(0) = RotCenterPoint(0) + (Abs(Radius_0) - 0.5 * TotalPartHeight - DraftLabelOffset) * Cos(Phase)
                            TextAreaPoint_ACS(1) = RotCenterPoint(1) + (Abs(Radius_0) - 0.5 * TotalPartHeight - DraftLabelOffset) * Sin(Phase)
                            TextAreaPoint_ACS(2) = DraftLabelPlanPt_Z

                            MapWCS_to_ACS(ArrowPoint_ACS)
                            MapWCS_to_ACS(TextAreaPoint_ACS)

                            If DraftLabelTextRot Then
                                SetDraftDate(Phase * RadianToDegree - TextPhase, TheFillColor)
                            Else
                                SetDraftDate(0.000, TheFillColor)
                            End If

                            ' Without a remark, a single-line label is not created; a 2-line label
                            ' becomes R/A alone, and a 4-line label shifts up to 3 lines of R/A,
                            ' Rmax and Rmin.
                            Dim IsCreateDraftLabel As Boolean = True
                            If TheLabeText(0) = "" Then
                                If TheLabeLineNum = 1 Then
                                    IsCreateDraftLabel = False
                                Else
                                    If TheLabeLineNum = 2 Then
                                        TheLabeLineNum = 1
                                        TheLabeText(0) = TheLabeText(1)
                                    End If
                                    If TheLabeLineNum = 4 Then
                                        TheLabeLineNum = 3
                                        TheLabeText(0) = TheLabeText(1)
                                        TheLabeText(1) = TheLabeText(2)
                                        TheLabeText(2) = TheLabeText(3)
                                    End If
                                End If
                            End If
                            If IsCreateDraftLabel Then
                                ufSess.Drf.CreateLabel(TheLabeLineNum, TheLabeText, TextAreaPoint_ACS, TheAttachType, TheUFDrfObject1, ArrowPoint_ACS, TheTempLabel)
                                If TheTempLabel <> 0 Then ufSess.Group.AddMemberToGroup(TheTempLabel, TheTextGroupTag)
                            End If
                        End If '画标注结束
                    Catch ex As Exception

                    End Try

                    ' The temporary source save below is not inside a Try, so an exception from it
                    ' leaves this Finally and reaches the caller, skipping the remaining steps.
                    If AutoSaveSourceFile Then SaveLinkSourceFile(DrawingFinished)
                    Try
                        Call DeleteOutDataFeature()
                    Catch ex As Exception

                    End Try
                    Call SaveTempSourceFile(TheSystemTempPath & "\temp")

                    ' For each area and each of the two fill curve sets, the last curve index is
                    ' always stored (-1 when there are none). For 0 or more, the base point is
                    ' stored in invariant culture so '.' is the decimal separator, followed by
                    ' each curve handle with the part name replaced.
                    Try
                        Dim iCount, index1 As Integer
                        Dim strValue1 As String = ""
                        For i = 0 To 9
                            iCount = TheTextFormatParam(i).OtherFillCurveIndex1
                            TheAttribInfo.Title = "TheOtherFillCurveIndex1_" & i.ToString
                            TheAttribInfo.StringValue = iCount.ToString
                            TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                            If iCount >= 0 Then
                                TheAttribInfo.Title = "OtherFillBaseX1_" & i.ToString
                                TheAttribInfo.StringValue = TheTextFormatParam(i).OtherFillCurveBasePt1(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                                TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                                TheAttribInfo.Title = "OtherFillBaseY1_" & i.ToString
                                TheAttribInfo.StringValue = TheTextFormatParam(i).OtherFillCurveBasePt1(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                                TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                                TheAttribInfo.Title = "OtherFillBaseZ1_" & i.ToString
                                TheAttribInfo.StringValue = TheTextFormatParam(i).OtherFillCurveBasePt1(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                                TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                                For index1 = 0 To iCount
                                    TheAttribInfo.Title = "OtherHandlStr1_" & i.ToString & "_" & index1.ToString
                                    ufSess.Tag.AskHandleFromTag(TheTextFormatParam(i).OtherFillCurveTag1(index1), strValue1)
                                    strValue1 = strValue1.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                                    TheAttribInfo.StringValue = strValue1
                                    TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                                Next
                            End If

                            iCount = TheTextFormatParam(i).OtherFillCurveIndex2
                            TheAttribInfo.Title = "TheOtherFillCurveIndex2_" & i.ToString
                            TheAttribInfo.StringValue = iCount.ToString
                            TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                            If iCount >= 0 Then
                                TheAttribInfo.Title = "OtherFillBaseX2_" & i.ToString
                                TheAttribInfo.StringValue = TheTextFormatParam(i).OtherFillCurveBasePt2(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                                TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                                TheAttribInfo.Title = "OtherFillBaseY2_" & i.ToString
                                TheAttribInfo.StringValue = TheTextFormatParam(i).OtherFillCurveBasePt2(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                                TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                                TheAttribInfo.Title = "OtherFillBaseZ2_" & i.ToString
                                TheAttribInfo.StringValue = TheTextFormatParam(i).OtherFillCurveBasePt2(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                                TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                                For index1 = 0 To iCount
                                    TheAttribInfo.Title = "OtherHandlStr2_" & i.ToString & "_" & index1.ToString
                                    ufSess.Tag.AskHandleFromTag(TheTextFormatParam(i).OtherFillCurveTag2(index1), strValue1)
                                    strValue1 = strValue1.Replace(TheDisplayPartName, "MelbetoEvlaniaBelrefenTemp.prt")
                                    TheAttribInfo.StringValue = strValue1
                                    TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                                Next
                            End If
                        Next
                    Catch ex As Exception

                    End Try

                    Try
                        '在创建完组以后，开始旋转原有的所有文字(2013年11月27日 00:33:28)
                        If DrawTextToIni Then
                            Dim TheRotCenterPointTemp(2) As Double
                            Dim TheRotAxisVectTemp(2) As Double
                            Dim TheRotTotalAngleTemp As Double = Val(TextBox_RotAngle.Text)

                            If TotalRotAngleOn Then
                                MsgBox("水平文字的周向位置使用<排布角度>，不使用<整体角度>，请修改！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "提示")
                            End If

                            If Round(TheRotTotalAngleTemp, 5) <> 0.000 Then
                                TheRotCenterPointTemp(0) = RotCenterPoint(0)
                                TheRotCenterPointTemp(1) = RotCenterPoint(1)
                                TheRotCenterPointTemp(2) = RotCenterPoint(2)
                                TheRotAxisVectTemp(0) = 0.000
                                TheRotAxisVectTemp(1) = 0.000
                                TheRotAxisVectTemp(2) = 1.000
                                MapWCS_to_ACS(TheRotCenterPointTemp)
                                MapVectWCS_to_ACS(TheRotAxisVectTemp)
                                RotateCurve(TheRotCenterPointTemp, TheRotAxisVectTemp, TheRotTotalAngleTemp, ugCurve, ugCurveNum)
                                ufSess.Modl.Update()
                            End If
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        ' With fill curves off, the first stack entry is set to "NoneGroup", its
                        ' attribute is deleted and the loop stops there. Otherwise group names are
                        ' stored up to the first "NoneGroup" entry.
                        If (Not DrawOnlyUsePartProfile) Then
                            Dim MultiFillCurves() As NXOpen.Tag
                            Dim MultiFillCurvesCount As Integer
                            For i = 0 To TheAppendStackAttribMaxIndex
                                If (CreateAddFillCurve = False) Then
                                    TheAppendStackAttribValue(i) = "NoneGroup"
                                    TheTextGroupObj.DeleteUserAttribute(NXObject.AttributeType.String, "TheFillCurveGroupName_" & i.ToString, True, NXOpen.Update.Option.Now)
                                End If
                                If TheAppendStackAttribValue(i) = "NoneGroup" Then Exit For
                                TheAttribInfo.Title = "TheFillCurveGroupName_" & i.ToString
                                TheAttribInfo.StringValue = TheAppendStackAttribValue(i)
                                TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                            Next

                            MultiFillCurves = Nothing
                            MultiFillCurvesCount = -1
                            ' The fill groups named by those attributes are read back, and each
                            ' one is updated using its name without "_Group" as the base name.
                            Call GetStackGroupFromTargetGroup(TheTextGroupObj, "TheFillCurveGroupName", MultiFillCurves, MultiFillCurvesCount)
                            For i = 0 To MultiFillCurvesCount
                                If MultiFillCurves(i) <> 0 Then
                                    ufSess.Obj.AskName(MultiFillCurves(i), TheFillCurveBaseName)
                                    TheFillCurveBaseName = TheFillCurveBaseName.Replace("_Group", "")
                                    UpdateFillCurve(MultiFillCurves(i), TheFillCurveBaseName)
                                End If
                            Next
                        End If

                    Catch ex As Exception

                    End Try
                End If

                '********************************************************************************************************************
                TextBox_AllRadius.Text = Radius_0.ToString
                ' For straight-line layout that is not on a cylinder, a centre line that is still
                ' alive is moved from the source frame to the target frame with the same
                ' transform.
                If DrawTextToLine And (Not DrawTextToCylinder) And (ufSess.Obj.AskStatus(TheTextCenterLineTag) = UFConstants.UF_OBJ_ALIVE) Then
                    Dim TheTempTagTemp(0) As NXOpen.Tag
                    TheTempTagTemp(0) = TheTextCenterLineTag
                    Call MoveObjByTwoCsys(TheTransFromPt, TheTransFromVectX, TheTransFromVectY, TheTransToPt, TheTransToVectX, TheTransToVectY, TheTempTagTemp, 0)
                End If
                If LocalDeleteUndoMarkID Then TheSess.DeleteAllUndoMarks()
                If CurveKeepHighLight Then Call HighLightLastCurve()

                ' The tracking fields are refreshed from the restored textboxes, and the next run
                ' uses them as its start point. Phase and total angle are summed in degrees before
                ' conversion.
                If ShowTextCenPtTrack Or MirrorTextByTotalAngleLine Then
                    Dim theDispModel As UFDisp.PolyMarker = CType(60, UFDisp.PolyMarker)
                    ThisCpt(0) = Val(TextBox_X.Text)
                    ThisCpt(1) = Val(TextBox_Y.Text)
                    ThisCpt(2) = Val(TextBox_Z.Text)
                    ThisTotalRadial = Abs(Val(TextBox_AllRadius.Text))
                    ThisTotalAngle = PiDivBy180 * (Val(TextBoxPhase.Text) + Val(TextBox_TotalAngle.Text))
                    EndPointToDraw(0) = ThisCpt(0) + ThisTotalRadial * Cos(ThisTotalAngle)
                    EndPointToDraw(1) = ThisCpt(1) + ThisTotalRadial * Sin(ThisTotalAngle)
                    EndPointToDraw(2) = ThisCpt(2)
                    MapWCS_to_ACS(EndPointToDraw)
                    If ShowTextCenPtTrack Then
                        ' StartAlignPt was filled at the top only if tracking was already on then;
                        ' otherwise it is still all zeros. The marker type and view type are
                        ' passed as cast values.
                        ufSess.Disp.DisplayTemporaryPoint(TheWorkViewTag, CType(4, UFDisp.ViewType), StartAlignPt, TheTextFrame, theDispModel)
                        TheTextFrame.color = TheCenterLineColor
                        TheTextFrame.font = UFConstants.UF_OBJ_FONT_LONG_DASHED
                        ufSess.Disp.DisplayTemporaryLine(TheWorkViewTag, CType(4, UFDisp.ViewType), StartAlignPt, EndPointToDraw, TheTextFrame)
                        TheTextFrame.font = UFConstants.UF_OBJ_FONT_SOLID
                        ufSess.Disp.DisplayTemporaryPoint(TheWorkViewTag, CType(4, UFDisp.ViewType), EndPointToDraw, TheTextFrame, theDispModel)
                    End If
                    If MirrorTextByTotalAngleLine Then
                        Call DisplayTempTextByAcsPoint(EndPointToDraw, CType(5, UFDisp.TextRef), "Mirror-Text")
                    End If
                End If

                ' Computed from the textboxes after the phase has been restored, so a temporary
                ' 180-degree shift never reaches the stored angle.
                Dim TotalPhaseRadians As Double = PiDivBy180 * (Val(TextBox_TotalAngle.Text) + Val(TextBoxPhase.Text))

                Try
                    ' In font-library mode the totals come from HZK_Data_All, with height equal to
                    ' width times the mean of the top and bottom scales. Example: width 10 with
                    ' scales 1.2 and 0.8 gives 10. Otherwise they come from TheAllTextLen and
                    ' TotalPartHeight with an optional normal scale. Each enabled area's centre
                    ' radius, angle, length and width are then passed with the running totals.
                    If DrawTextToArc Then
                        Dim TheTotalRadiusForArc As Double = Radius_0
                        Dim TheTotalArcLen As Double
                        Dim TheTotalPartHeight As Double
                        Dim AutoNormalScale As Double = 1.0
                        If ThisChk_HZK_Checked Then
                            TheTotalArcLen = HZK_Data_All.ArcLengthOfCenLine
                            TheTotalPartHeight = 0.5 * HZK_Data_All.Width * (HZK_Data_All.AutoNormalScaleTop + HZK_Data_All.AutoNormalScaleBot)
                            AutoNormalScale = 1.0
                        Else
                            TheTotalArcLen = TheAllTextLen
                            TheTotalPartHeight = TotalPartHeight
                            If TheTextFormatParam(0).UseAutoNormalAngle And TheTextFormatParam(0).UseAutoLineNormalAngle Then
                                Call GetAutoAccurateNormalScale(TheTotalRadiusForArc, TheTotalPartHeight, AutoNormalScale)
                            End If
                        End If
                        If Hzk_01_ToDraw Then Call ComputTotalCenLenAndHeight(HZK_Data_Local(0).CenterRadius, HZK_Data_Local(0).CenterAngle, HZK_Data_Local(0).Final_ArcLengthOfCenLine, HZK_Data_Local(0).Width, TheTotalRadiusForArc, TotalPhaseRadians, TheTotalArcLen, TheTotalPartHeight)
                        If Hzk_02_ToDraw Then Call ComputTotalCenLenAndHeight(HZK_Data_Local(1).CenterRadius, HZK_Data_Local(1).CenterAngle, HZK_Data_Local(1).Final_ArcLengthOfCenLine, HZK_Data_Local(1).Width, TheTotalRadiusForArc, TotalPhaseRadians, TheTotalArcLen, TheTotalPartHeight)
                        If Hzk_03_ToDraw Then Call ComputTotalCenLenAndHeight(HZK_Data_Local(2).CenterRadius, HZK_Data_Local(2).CenterAngle, HZK_Data_Local(2).Final_ArcLengthOfCenLine, HZK_Data_Local(2).Width, TheTotalRadiusForArc, TotalPhaseRadians, TheTotalArcLen, TheTotalPartHeight)
                        If Hzk_04_ToDraw Then Call ComputTotalCenLenAndHeight(HZK_Data_Local(3).CenterRadius, HZK_Data_Local(3).CenterAngle, HZK_Data_Local(3).Final_ArcLengthOfCenLine, HZK_Data_Local(3).Width, TheTotalRadiusForArc, TotalPhaseRadians, TheTotalArcLen, TheTotalPartHeight)
                        If Hzk_05_ToDraw Then Call ComputTotalCenLenAndHeight(HZK_Data_Local(4).CenterRadius, HZK_Data_Local(4).CenterAngle, HZK_Data_Local(4).Final_ArcLengthOfCenLine, HZK_Data_Local(4).Width, TheTotalRadiusForArc, TotalPhaseRadians, TheTotalArcLen, TheTotalPartHeight)
                        If Hzk_06_ToDraw Then Call ComputTotalCenLenAndHeight(HZK_Data_Local(5).CenterRadius, HZK_Data_Local(5).CenterAngle, HZK_Data_Local(5).Final_ArcLengthOfCenLine, HZK_Data_Local(5).Width, TheTotalRadiusForArc, TotalPhaseRadians, TheTotalArcLen, TheTotalPartHeight)
                        If Hzk_07_ToDraw Then Call ComputTotalCenLenAndHeight(HZK_Data_Local(6).CenterRadius, HZK_Data_Local(6).CenterAngle, HZK_Data_Local(6).Final_ArcLengthOfCenLine, HZK_Data_Local(6).Width, TheTotalRadiusForArc, TotalPhaseRadians, TheTotalArcLen, TheTotalPartHeight)
                        If Hzk_08_ToDraw Then Call ComputTotalCenLenAndHeight(HZK_Data_Local(7).CenterRadius, HZK_Data_Local(7).CenterAngle, HZK_Data_Local(7).Final_ArcLengthOfCenLine, HZK_Data_Local(7).Width, TheTotalRadiusForArc, TotalPhaseRadians, TheTotalArcLen, TheTotalPartHeight)
                        If Hzk_09_ToDraw Then Call ComputTotalCenLenAndHeight(HZK_Data_Local(8).CenterRadius, HZK_Data_Local(8).CenterAngle, HZK_Data_Local(8).Final_ArcLengthOfCenLine, HZK_Data_Local(8).Width, TheTotalRadiusForArc, TotalPhaseRadians, TheTotalArcLen, TheTotalPartHeight)
                        If Hzk_10_ToDraw Then Call ComputTotalCenLenAndHeight(HZK_Data_Local(9).CenterRadius, HZK_Data_Local(9).CenterAngle, HZK_Data_Local(9).Final_ArcLengthOfCenLine, HZK_Data_Local(9).Width, TheTotalRadiusForArc, TotalPhaseRadians, TheTotalArcLen, TheTotalPartHeight)
                        ' Totals are stored in invariant culture; the stored height includes
                        ' AutoNormalScale.
                        TheAttribInfo.Title = "TheTextTotalRadius"
                        TheAttribInfo.StringValue = TheTotalRadiusForArc.ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "TheTextTotalAngle"
                        TheAttribInfo.StringValue = (TotalPhaseRadians * RadianToDegree).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "TheTotalTextCenLen"
                        TheAttribInfo.StringValue = TheTotalArcLen.ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "TotalPartHeight"
                        TheAttribInfo.StringValue = (AutoNormalScale * TheTotalPartHeight).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        ' The WCS origin and X and Y axes, expressed in absolute coordinates, are
                        ' stored with the group to record the frame the text was built in; the
                        ' rotation centre is stored as the raw textbox text.
                        Dim ORI_ACS(2), XVect_ACS(2), YVect_ACS(2) As Double
                        ORI_ACS(0) = 0.0
                        ORI_ACS(1) = 0.0
                        ORI_ACS(2) = 0.0
                        XVect_ACS(0) = 1.0
                        XVect_ACS(1) = 0.0
                        XVect_ACS(2) = 0.0
                        YVect_ACS(0) = 0.0
                        YVect_ACS(1) = 1.0
                        YVect_ACS(2) = 0.0
                        MapWCS_to_ACS(ORI_ACS)
                        MapVectWCS_to_ACS(XVect_ACS)
                        MapVectWCS_to_ACS(YVect_ACS)
                        TheAttribInfo.Title = "OriAcsX"
                        TheAttribInfo.StringValue = ORI_ACS(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "OriAcsY"
                        TheAttribInfo.StringValue = ORI_ACS(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "OriAcsZ"
                        TheAttribInfo.StringValue = ORI_ACS(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "xVect_X"
                        TheAttribInfo.StringValue = XVect_ACS(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "xVect_Y"
                        TheAttribInfo.StringValue = XVect_ACS(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "xVect_Z"
                        TheAttribInfo.StringValue = XVect_ACS(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "yVect_X"
                        TheAttribInfo.StringValue = YVect_ACS(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "yVect_Y"
                        TheAttribInfo.StringValue = YVect_ACS(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "yVect_Z"
                        TheAttribInfo.StringValue = YVect_ACS(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "RotCenPt_X"
                        TheAttribInfo.StringValue = TextBox_X.Text
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "RotCenPt_Y"
                        TheAttribInfo.StringValue = TextBox_Y.Text
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "RotCenPt_Z"
                        TheAttribInfo.StringValue = TextBox_Z.Text
                        TheTextGroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    End If
                Catch ex As Exception

                End Try
            End If
            ' Runs on every exit path, so the replace-mode placeholder line is removed even when
            ' grouping was skipped or failed before it could be deleted.
            If Update_ReplaceFirst Then
                If (ufSess.Obj.AskStatus(HzkLinkedRefCurveTag) = UFConstants.UF_OBJ_ALIVE) Then ufSess.Obj.DeleteObject(HzkLinkedRefCurveTag)
            End If
        End Try

    End Sub
End Class
