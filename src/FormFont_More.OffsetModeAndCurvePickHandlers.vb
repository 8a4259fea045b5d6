' Event handlers for a text-layout form that keep per-input-area settings in the shared
' TheTextFormatParam and TheFillDistType arrays in step with the form's controls, and that run NX
' interactive selection to pick curves and points. Handlers index those arrays with ThisLocalBox -
' 1 or CurrentBox - 1, so both must hold a 1-based, in-range area number before any handler runs.
' Each width-table handler first copies the RdbCharWidthScale radio state into
' ControlCharWidthType and only then branches on it, so the stored mode matches the radio at the
' moment of the click. Picking handlers hide and disable the form while NX selection runs and
' restore it in Finally. The radio-button handlers only switch the Enabled state of dependent
' controls, recomputing from the current radio states.
Option Compare Text

Imports NXOpen
Imports NXOpen.UF

Partial Public Class FormFont_More
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A middle-button click on the class-2 width box opens an expression editor instead of normal
    ''' text entry.
    ''' </summary>
    Private Sub TextBox_WValue2_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBox_WValue2.MouseDown

        If e.Button = MouseButtons.Middle Then

            ' The title carries the area number as two digits, so CurrentBox 3 appears as "03".
            SetTextBoxExpress("第" & Format(CurrentBox, "00") & "区二类字宽度表达式", TextBox_WValue2, Me)
            ' The editor's result is read back from InputExpressString, and an empty result leaves
            ' the box's existing text unchanged.
            If InputExpressString <> "" Then TextBox_WValue2.Text = InputExpressString

        End If

    End Sub
    ''' <summary>
    ''' Lists every class-1 character whose width setting differs from its default, one
    ''' "character/value" line each, in a modal viewer owned by this form.
    ''' </summary>
    Private Sub LabelShow1_Click(sender As Object, e As EventArgs) Handles LabelShow1.Click
        Dim i As Integer
        Dim OutString As String = ""
        Dim ListForm As New FormShowASC

        ' The mode is written from the radio button before it is read, so the branch below follows
        ' the current radio state even if the stored mode was stale.
        If RdbCharWidthScale.Checked = True Then
            TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 0
        Else
            TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 1
        End If

        If TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 0 Then

            ' Scans every UTF-16 code unit, 0 through 65535. A factor counts as changed only when
            ' it is more than 0.005 away from 1.0, so 1.004 is hidden and 1.006 is listed.
            For i = 0 To 65535
                If Math.Abs(TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale1(i) - 1.0#) > 0.005 Then
                    OutString += ChrW(i) & "/" & TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale1(i).ToString & vbCrLf
                End If
            Next

            ListForm.Text = "第" & ThisLocalBox.ToString & "区1类字体水平比例系数"

        Else

            ' In value mode the string "-1" marks a character with no explicit width, and any
            ' other string is listed as it stands.
            For i = 0 To 65535
                If TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue1(i) <> "-1" Then
                    OutString += ChrW(i) & "/" & TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue1(i) & vbCrLf
                End If
            Next

            ListForm.Text = "第" & ThisLocalBox.ToString & "区1类字体宽度数值"
        End If

        ListForm.TextBoxShow.Text = OutString

        ListForm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Same listing as LabelShow1_Click, but it reads the class-2 scale and value tables.
    ''' </summary>
    Private Sub LabelShow2_Click(sender As Object, e As EventArgs) Handles LabelShow2.Click
        Dim i As Integer
        Dim OutString As String = ""
        Dim ListForm As New FormShowASC

        If RdbCharWidthScale.Checked = True Then
            TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 0
        Else
            TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 1
        End If

        ' The mode has just been synced from the radio, so scale mode lists factors more than
        ' 0.005 from 1.0 and value mode lists entries other than "-1".
        If TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 0 Then

            For i = 0 To 65535
                If Math.Abs(TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale2(i) - 1.0#) > 0.005 Then
                    OutString += ChrW(i) & "/" & TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale2(i).ToString & vbCrLf
                End If
            Next

            ListForm.Text = "第" & ThisLocalBox.ToString & "区2类字水体平比例系数"

        Else

            For i = 0 To 65535
                If TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue2(i) <> "-1" Then
                    OutString += ChrW(i) & "/" & TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue2(i) & vbCrLf
                End If
            Next

            ListForm.Text = "第" & ThisLocalBox.ToString & "区2类字体宽度数值"

        End If

        ListForm.TextBoxShow.Text = OutString

        ListForm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' After confirmation, resets every class-1 entry of the active table to its default: 1.0 for
    ''' scale factors, "-1" for explicit widths.
    ''' </summary>
    Private Sub LabelReset1_Click(sender As Object, e As EventArgs) Handles LabelReset1.Click

        ' The mode is synced before the prompt, so answering No still leaves ControlCharWidthType
        ' updated to match the radio.
        If RdbCharWidthScale.Checked = True Then
            TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 0
        Else
            TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 1
        End If

        If TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 0 Then

            ' Answering No leaves all 65536 entries untouched.
            If MsgBox("确实要复原当前输入区所有1类字符的水平比例系数吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示") = MsgBoxResult.No Then Exit Sub

            Dim i As Integer = 0

            For i = 0 To 65535
                TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale1(i) = 1.0#
            Next

            ' The per-character editor is pointed back at "A" with the default value, and the
            ' other box's TextChanged handler is called directly with this click's sender and e.
            TextBox_WScaleChar1.Text = "A"
            TextBox_WScaleValue1.Text = "1"

            TextBox_WValue1_TextChanged(sender, e)

        Else

            If MsgBox("确实要复原当前输入区所有1类字符的宽度数值吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示") = MsgBoxResult.No Then Exit Sub

            Dim i As Integer = 0

            For i = 0 To 65535
                TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue1(i) = "-1"
            Next

            TextBox_WScaleChar1.Text = "A"
            TextBox_WValue1.Text = "-1"

            TextBox_WScaleValue1_TextChanged(sender, e)

        End If

    End Sub

    ''' <summary>
    ''' Class-2 counterpart of LabelReset1_Click, working on the Scale2/Value2 tables and the
    ''' class-2 edit boxes.
    ''' </summary>
    Private Sub LabelReset2_Click(sender As Object, e As EventArgs) Handles LabelReset2.Click

        If RdbCharWidthScale.Checked = True Then
            TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 0
        Else
            TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 1
        End If

        ' Scale mode restores 1.0 factors; otherwise the "-1" sentinel is written to every
        ' explicit width.
        If TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 0 Then

            If MsgBox("确实要复原当前输入区所有2类字符的水平比例系数吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示") = MsgBoxResult.No Then Exit Sub

            Dim i As Integer = 0

            For i = 0 To 65535
                TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale2(i) = 1.0#
            Next

            TextBox_WScaleChar2.Text = "A"
            TextBox_WScaleValue2.Text = "1"

            TextBox_WValue2_TextChanged(sender, e)

        Else

            If MsgBox("确实要复原当前输入区所有2类字符的宽度数值吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示") = MsgBoxResult.No Then Exit Sub

            Dim i As Integer = 0

            For i = 0 To 65535
                TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue2(i) = "-1"
            Next

            TextBox_WScaleChar2.Text = "A"
            TextBox_WValue2.Text = "-1"

            TextBox_WScaleValue2_TextChanged(sender, e)

        End If

    End Sub
    ''' <summary>
    ''' Keeps ThisSetupForm docked against this form's right edge. With Left 100 and Width 400, the
    ''' companion's Left becomes 500 and its Top matches this form's Top.
    ''' </summary>
    Private Sub FormFont_More_Move(sender As Object, e As EventArgs) Handles Me.Move
        ' The companion form may not exist, and moving this form alone is then allowed.
        If ThisSetupForm Is Nothing Then Exit Sub
        ThisSetupForm.Top = Me.Top
        ThisSetupForm.Left = Me.Left + Me.Width
    End Sub

    ''' <summary>
    ''' Each click advances the class-1 spacing mode, column 0 of TheFillDistType, in the cycle 0 →
    ''' 1 → 2 → 0. The label shows the name of the new mode: 1 inner-diameter, 2 outer-diameter, 0
    ''' mid-diameter spacing.
    ''' </summary>
    Private Sub Label_DiaType1_Click(sender As Object, e As EventArgs) Handles Label_DiaType1.Click

        Select Case TheFillDistType(ThisLocalBox - 1, 0)
            Case 0
                Label_DiaType1.Text = "内径间距"
                TheFillDistType(ThisLocalBox - 1, 0) = 1
            Case 1
                Label_DiaType1.Text = "外径间距"
                TheFillDistType(ThisLocalBox - 1, 0) = 2
            ' Any stored value other than 0 or 1 falls here, so an unexpected value is normalised
            ' back to mode 0.
            Case Else
                Label_DiaType1.Text = "中径间距"
                TheFillDistType(ThisLocalBox - 1, 0) = 0
        End Select

    End Sub

    ''' <summary>
    ''' Same three-state cycle for class 2, stored in column 1 of TheFillDistType for the current
    ''' area.
    ''' </summary>
    Private Sub Label_DiaType2_Click(sender As Object, e As EventArgs) Handles Label_DiaType2.Click
        Select Case TheFillDistType(ThisLocalBox - 1, 1)
            Case 0
                Label_DiaType2.Text = "内径间距"
                TheFillDistType(ThisLocalBox - 1, 1) = 1
            Case 1
                Label_DiaType2.Text = "外径间距"
                TheFillDistType(ThisLocalBox - 1, 1) = 2
            Case Else
                Label_DiaType2.Text = "中径间距"
                TheFillDistType(ThisLocalBox - 1, 1) = 0
        End Select
    End Sub


    ''' <summary>
    ''' Locking the character height and deleting the input curve are offered only for double
    ''' offset. The tangent-curve connection is disabled only when advanced and double offset are
    ''' both selected.
    ''' </summary>
    Private Sub RdbDoubleOffset_CheckedChanged(sender As Object, e As EventArgs) Handles RdbDoubleOffset.CheckedChanged

        Chk_LockCharHight.Enabled = RdbDoubleOffset.Checked
        CheckBox_DeleteInputCurve.Enabled = RdbDoubleOffset.Checked
        CheckBoxConnetTanCurveForOffset.Enabled = Not (RdbAdvancedOffset.Checked And RdbDoubleOffset.Checked)


    End Sub

    ''' <summary>
    ''' Shares its body with the double-offset handler. When the paired radios switch, each fires
    ''' CheckedChanged and each recomputes from the current states, so the order in which they fire
    ''' does not matter.
    ''' </summary>
    Private Sub RdbSingleOffset_CheckedChanged(sender As Object, e As EventArgs) Handles RdbSingleOffset.CheckedChanged
        Chk_LockCharHight.Enabled = RdbDoubleOffset.Checked
        CheckBox_DeleteInputCurve.Enabled = RdbDoubleOffset.Checked
        CheckBoxConnetTanCurveForOffset.Enabled = Not (RdbAdvancedOffset.Checked And RdbDoubleOffset.Checked)
    End Sub

    ''' <summary>
    ''' The rough-offset options follow the advanced radio, and the corner-blend and notch controls
    ''' follow the standard radio. The tangent-connection rule is the same one used by the
    ''' single/double handlers, so the two radio groups stay consistent whichever changes last.
    ''' </summary>
    Private Sub RdbadvancedOffset_CheckedChanged(sender As Object, e As EventArgs) Handles RdbAdvancedOffset.CheckedChanged

        Dim Flag As Boolean

        Flag = RdbAdvancedOffset.Checked

        CheckBox_RoughOffset1.Enabled = Flag
        CheckBox_RoughOffset2.Enabled = Flag
        CheckBoxConnetTanCurveForOffset.Enabled = Not (Flag And RdbDoubleOffset.Checked)

        CheckBoxBlendVert.Enabled = RdbStandardOffset.Checked
        CheckBoxMaxNotchAngle.Enabled = RdbStandardOffset.Checked
        TextBoxMaxNotchAngle.Enabled = RdbStandardOffset.Checked
        TextBoxNotchRad.Enabled = RdbStandardOffset.Checked

    End Sub

    ''' <summary>
    ''' Same body as the advanced-offset handler, so switching between the two methods gives the
    ''' same control states whichever event fires first.
    ''' </summary>
    Private Sub RdbSimplyOffset_CheckedChanged(sender As Object, e As EventArgs) Handles RdbStandardOffset.CheckedChanged

        Dim Flag As Boolean

        Flag = RdbAdvancedOffset.Checked

        CheckBox_RoughOffset1.Enabled = Flag
        CheckBox_RoughOffset2.Enabled = Flag
        CheckBoxConnetTanCurveForOffset.Enabled = Not (Flag And RdbDoubleOffset.Checked)

        CheckBoxBlendVert.Enabled = RdbStandardOffset.Checked
        CheckBoxMaxNotchAngle.Enabled = RdbStandardOffset.Checked
        TextBoxMaxNotchAngle.Enabled = RdbStandardOffset.Checked
        TextBoxNotchRad.Enabled = RdbStandardOffset.Checked

    End Sub

    ''' <summary>
    ''' Mirrors this checkbox onto the main form's checkbox of the same name, which can in turn
    ''' raise that control's own CheckedChanged.
    ''' </summary>
    Private Sub ChkHighLight_CheckedChanged(sender As Object, e As EventArgs) Handles ChkHighLight.CheckedChanged

        TheMainForm.ChkHighLight.Checked = ChkHighLight.Checked

    End Sub

    ''' <summary>
    ''' Explains that scaling keeps the base diameter fixed and moves the pattern radially toward or
    ''' away from it.
    ''' </summary>
    Private Sub Label38_Click(sender As Object, e As EventArgs) Handles Label38.Click
        MsgBox("缩放时，基准直径不变，图案沿半径方向，向基准直径收缩或放大。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    ''' <summary>
    ''' Sets the scale base diameter to twice the distance from the main form's X/Y/Z centre to a
    ''' picked point. Centre (0,0,0) with point (30,40,0) gives radius 50, so the box receives 100.
    ''' </summary>
    Private Sub LabelSelectScaleDia_Click(sender As Object, e As EventArgs) Handles LabelSelectScaleDia.Click

        Dim BasePt(2) As Double
        Dim PosiCenter(2) As Double
        Dim OrgCenterRad As Double = 0
        Try
            Me.Enabled = False
            Me.Visible = False

            ' CDbl throws on a blank or non-numeric entry. The Catch swallows it, and Finally
            ' brings the form back with the diameter box unchanged.
            PosiCenter(0) = CDbl(TheMainForm.TextBox_X.Text)
            PosiCenter(1) = CDbl(TheMainForm.TextBox_Y.Text)
            PosiCenter(2) = CDbl(TheMainForm.TextBox_Z.Text)

            ' Cancelling the pick exits early, and Exit Sub inside Try still runs the Finally
            ' block that restores the form.
            If SelectWcsPosition("选择基准直径圆弧上的点", BasePt) = False Then Exit Sub
            OrgCenterRad = DistOfTwoPt(PosiCenter, BasePt)

            TextBox_ScaleDia.Text = (2.0# * OrgCenterRad).ToString
        Catch ex As Exception
        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Scale mode enables only the factor boxes, and value mode enables only the explicit width
    ''' boxes, so just one kind of per-character entry is editable at a time.
    ''' </summary>
    Private Sub RdbCharWidthScale_CheckedChanged(sender As Object, e As EventArgs) Handles RdbCharWidthScale.CheckedChanged

        Dim Flag As Boolean
        Flag = RdbCharWidthScale.Checked
        TextBox_WScaleValue1.Enabled = Flag

        TextBox_WScaleValue2.Enabled = Flag
        TextBox_WValue1.Enabled = Not Flag
        TextBox_WValue2.Enabled = Not Flag

    End Sub

    ''' <summary>
    ''' The scale and value radios are complementary, so this one reuses the scale handler, which
    ''' reads RdbCharWidthScale directly.
    ''' </summary>
    Private Sub RdbCharWidthValue_CheckedChanged(sender As Object, e As EventArgs) Handles RdbCharWidthValue.CheckedChanged
        RdbCharWidthScale_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The class-1 single-stroke width input is enabled only while the opened-font option is
    ''' selected.
    ''' </summary>
    Private Sub Rdb_OpenedFont1_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_OpenedFont1.CheckedChanged
        Dim Flag As Boolean
        Flag = Rdb_OpenedFont1.Checked
        Label24.Enabled = Flag
        TextBoxSingleTextWidth1.Enabled = Flag
    End Sub

    ''' <summary>
    ''' Delegates to the opened-font handler, which recomputes from Rdb_OpenedFont1 whichever radio
    ''' of the pair fired.
    ''' </summary>
    Private Sub Rdb_ClosedFont1_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_ClosedFont1.CheckedChanged
        Rdb_OpenedFont1_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Class-2 counterpart: the single-stroke width input follows Rdb_OpenedFont2.
    ''' </summary>
    Private Sub Rdb_OpenedFont2_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_OpenedFont2.CheckedChanged
        Dim Flag As Boolean
        Flag = Rdb_OpenedFont2.Checked
        Label50.Enabled = Flag
        TextBoxSingleTextWidth2.Enabled = Flag
    End Sub

    Private Sub Rdb_ClosedFont2_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_ClosedFont2.CheckedChanged
        Rdb_OpenedFont2_CheckedChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Lets the user pick the seed curves for class-1 free-form fill, stores their tags for area
    ''' CurrentBox, and sets the base point to the average of each curve's point at parameter 0.5.
    ''' </summary>
    Private Sub LabelSelectCurve1_Click(sender As Object, e As EventArgs) Handles LabelSelectCurve1.Click

        Dim i As Integer
        Dim flag As Boolean = False
        Dim Number As Integer
        Dim Mask_2(5) As Selection.MaskTriple
        Dim Temparray() As NXObject = Nothing

        Try
            Me.Enabled = False
            Me.Visible = False

            ' The six mask entries restrict selection to line, circle, spline and three conic
            ' subtypes, so other objects cannot be picked.
            Mask_2(0).Type = UFConstants.UF_line_type
            Mask_2(0).Subtype = 0
            Mask_2(0).SolidBodySubtype = 0
            Mask_2(1).Type = UFConstants.UF_circle_type
            Mask_2(1).Subtype = 2
            Mask_2(1).SolidBodySubtype = 0
            Mask_2(2).Type = UFConstants.UF_spline_type
            Mask_2(2).Subtype = 0
            Mask_2(2).SolidBodySubtype = 0

            Mask_2(3).Type = UFConstants.UF_conic_type
            Mask_2(3).Subtype = 3
            Mask_2(3).SolidBodySubtype = 0

            Mask_2(4).Type = UFConstants.UF_conic_type
            Mask_2(4).Subtype = 2
            Mask_2(4).SolidBodySubtype = 0

            Mask_2(5).Type = UFConstants.UF_conic_type
            Mask_2(5).Subtype = 4
            Mask_2(5).SolidBodySubtype = 0

            ' Cancel restores the form and leaves any earlier selection and base point as they
            ' were.
            If SelectNXObjects("请选择当前输入区一类字填充曲线", flag, Mask_2, Temparray) = False Then
                Me.Enabled = True
                Me.Visible = True
                Me.BringToFront()
                Exit Sub
            End If

            ' The stored value is the last valid index, not the count: three curves store 2.
            Number = Temparray.Length - 1

            ' At most 100 curves, indices 0 to 99, are accepted. Beyond that the index is set to
            ' -1, which the show handler treats as no selection.
            If Number > 99 Then
                TheTextFormatParam(CurrentBox - 1).OtherFillCurveIndex1 = -1
                MsgBox("任意填充曲线的种子曲线数量不能超过" + 100.ToString & "个！请重新选择。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
                Exit Sub
            Else
                TheTextFormatParam(CurrentBox - 1).OtherFillCurveIndex1 = Number
            End If

            Dim SSPoint(2) As Double

            For i = 0 To Number
                TheTextFormatParam(CurrentBox - 1).OtherFillCurveTag1(i) = Temparray(i).Tag
                AskCurvePt(TheTextFormatParam(CurrentBox - 1).OtherFillCurveTag1(i), 0.5R, SSPoint)
                ' The first curve overwrites the base point rather than adding to it, so sums from
                ' a previous selection do not carry over.
                If i = 0 Then
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(0) = SSPoint(0)
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(1) = SSPoint(1)
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(2) = SSPoint(2)
                Else
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(0) += SSPoint(0)
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(1) += SSPoint(1)
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(2) += SSPoint(2)
                End If

            Next

            ' Dividing the sum by the count gives the mean. Points (0,0,0), (10,0,0) and (2,6,0)
            ' sum to (12,6,0), and dividing by 3 gives (4,2,0).
            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(0) /= (Number + 1)
            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(1) /= (Number + 1)
            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(2) /= (Number + 1)


        Catch ex As Exception

        Finally
            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()

        End Try

    End Sub

    ''' <summary>
    ''' Previews the class-1 fill curves and their base point as temporary display. It refuses when
    ''' nothing was stored or when the first stored curve is no longer alive in the part.
    ''' </summary>
    Private Sub LabelShowOtherFillCurve1_Click(sender As Object, e As EventArgs) Handles LabelShowOtherFillCurve1.Click

        If TheTextFormatParam(CurrentBox - 1).OtherFillCurveIndex1 < 0 Then
            MsgBox("还没有选择任意曲线！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "提示")
            Exit Sub
        End If

        ' Only the first tag is checked. The index guard above ensures at least one tag was
        ' stored.
        If ufSess.Obj.AskStatus(TheTextFormatParam(CurrentBox - 1).OtherFillCurveTag1(0)) <> UFConstants.UF_OBJ_ALIVE Then
            MsgBox("还没有选择任意曲线！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "提示")
            Exit Sub
        End If

        ' Refreshing first clears earlier temporary graphics, so only the current base point and
        ' curves are shown.
        ufSess.Disp.Refresh()
        DisplayTempTextAndPoint(TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1, " BasePoint")

        DisplayTempCurvePoint(TheTextFormatParam(CurrentBox - 1).OtherFillCurveTag1, TheTextFormatParam(CurrentBox - 1).OtherFillCurveIndex1, 6)

    End Sub

    ''' <summary>
    ''' Lets the user replace the averaged class-1 base point with an explicitly picked position.
    ''' </summary>
    Private Sub LabelInsertPt1_Click(sender As Object, e As EventArgs) Handles LabelInsertPt1.Click

        Dim SSPoint(2) As Double


        Try
            Me.Enabled = False
            Me.Visible = False

            If SelectWcsPosition("指定当前输入区一类字填充曲线基准点", SSPoint) = False Then Exit Sub

            ' The picked WCS position is converted in place to absolute coordinates before it is
            ' stored.
            MapWCS_to_ACS(SSPoint)

            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(0) = SSPoint(0)
            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(1) = SSPoint(1)
            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt1(2) = SSPoint(2)
        Catch ex As Exception
        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Class-2 counterpart of LabelSelectCurve1_Click. It uses the same selection mask and the same
    ''' 100-curve limit, but writes the Tag2/Index2/BasePt2 fields.
    ''' </summary>
    Private Sub LabelSelectCurve2_Click(sender As Object, e As EventArgs) Handles LabelSelectCurve2.Click

        Dim i As Integer
        Dim flag As Boolean = False
        Dim Number As Integer
        Dim Mask_2(5) As Selection.MaskTriple
        Dim Temparray() As NXObject = Nothing

        Try
            Me.Enabled = False
            Me.Visible = False

            Mask_2(0).Type = UFConstants.UF_line_type
            Mask_2(0).Subtype = 0
            Mask_2(0).SolidBodySubtype = 0
            Mask_2(1).Type = UFConstants.UF_circle_type
            Mask_2(1).Subtype = 2
            Mask_2(1).SolidBodySubtype = 0
            Mask_2(2).Type = UFConstants.UF_spline_type
            Mask_2(2).Subtype = 0
            Mask_2(2).SolidBodySubtype = 0

            Mask_2(3).Type = UFConstants.UF_conic_type
            Mask_2(3).Subtype = 3
            Mask_2(3).SolidBodySubtype = 0

            Mask_2(4).Type = UFConstants.UF_conic_type
            Mask_2(4).Subtype = 2
            Mask_2(4).SolidBodySubtype = 0

            Mask_2(5).Type = UFConstants.UF_conic_type
            Mask_2(5).Subtype = 4
            Mask_2(5).SolidBodySubtype = 0

            If SelectNXObjects("请选择当前输入区二类字填充曲线", flag, Mask_2, Temparray) = False Then
                Me.Enabled = True
                Me.Visible = True
                Me.BringToFront()
                Exit Sub
            End If

            ' Same index rule: the last index is stored, and more than 100 curves resets it to -1.
            Number = Temparray.Length - 1

            If Number > 99 Then
                TheTextFormatParam(CurrentBox - 1).OtherFillCurveIndex2 = -1
                MsgBox("任意填充曲线的种子曲线数量不能超过" + 100.ToString & "个！请重新选择。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
                Exit Sub
            Else
                TheTextFormatParam(CurrentBox - 1).OtherFillCurveIndex2 = Number
            End If

            Dim SSPoint(2) As Double

            For i = 0 To Number
                TheTextFormatParam(CurrentBox - 1).OtherFillCurveTag2(i) = Temparray(i).Tag
                AskCurvePt(TheTextFormatParam(CurrentBox - 1).OtherFillCurveTag2(i), 0.5R, SSPoint)
                ' Starts the sum fresh on the first curve, and the sum is then averaged over
                ' Number + 1 curves below.
                If i = 0 Then
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(0) = SSPoint(0)
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(1) = SSPoint(1)
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(2) = SSPoint(2)
                Else
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(0) += SSPoint(0)
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(1) += SSPoint(1)
                    TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(2) += SSPoint(2)
                End If

            Next

            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(0) /= (Number + 1)
            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(1) /= (Number + 1)
            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(2) /= (Number + 1)


        Catch ex As Exception

        Finally
            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()

        End Try

    End Sub

    ''' <summary>
    ''' Class-2 preview. It is guarded the same way by a negative index or a first curve that is no
    ''' longer alive.
    ''' </summary>
    Private Sub LabelShowOtherFillCurve2_Click(sender As Object, e As EventArgs) Handles LabelShowOtherFillCurve2.Click

        If TheTextFormatParam(CurrentBox - 1).OtherFillCurveIndex2 < 0 Then
            MsgBox("还没有选择任意曲线！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "提示")
            Exit Sub
        End If

        If ufSess.Obj.AskStatus(TheTextFormatParam(CurrentBox - 1).OtherFillCurveTag2(0)) <> UFConstants.UF_OBJ_ALIVE Then
            MsgBox("还没有选择任意曲线！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "提示")
            Exit Sub
        End If

        ufSess.Disp.Refresh()
        DisplayTempTextAndPoint(TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2, " BasePoint")

        DisplayTempCurvePoint(TheTextFormatParam(CurrentBox - 1).OtherFillCurveTag2, TheTextFormatParam(CurrentBox - 1).OtherFillCurveIndex2, 6)

    End Sub

    ''' <summary>
    ''' Class-2 explicit base point. The WCS pick is converted to absolute coordinates before
    ''' storing, as for class 1.
    ''' </summary>
    Private Sub LabelInsertPt2_Click(sender As Object, e As EventArgs) Handles LabelInsertPt2.Click
        Dim SSPoint(2) As Double
        Try
            Me.Enabled = False
            Me.Visible = False

            If SelectWcsPosition("指定当前输入区二类字填充曲线基准点", SSPoint) = False Then Exit Sub

            MapWCS_to_ACS(SSPoint)

            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(0) = SSPoint(0)
            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(1) = SSPoint(1)
            TheTextFormatParam(CurrentBox - 1).OtherFillCurveBasePt2(2) = SSPoint(2)
        Catch ex As Exception

        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try


    End Sub

    ''' <summary>
    ''' One help message serves both labels. It explains that the concentric circles are called
    ''' dynamic because their radius, radius offset and position offset all scale with character
    ''' height.
    ''' </summary>
    Private Sub Label33_Click(sender As Object, e As EventArgs) Handles Label33.Click, Label34.Click
        MsgBox("说明：因为同心圆的半径、半径偏置量与位置偏移量，均与字高成比例变化，所以称之为动态同心圆。", vbCritical + vbQuestion + vbMsgBoxSetForeground, "重要提示")
    End Sub

End Class
