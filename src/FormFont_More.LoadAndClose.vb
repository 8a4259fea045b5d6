' Loads one zone's text-format settings into this advanced font dialog, and gives control back to
' the main form when the dialog closes. On load, the zone number from CurrentBox picks a record in
' TheTextFormatParam, where zone N is index N-1. Each field of that record is copied into a
' control. Arc lengths are scaled by the zone's character heights, and per-character tables are
' indexed by the character shown in a text box. Several CheckedChanged handlers are then called
' directly so that dependent controls match the loaded values. The OK button runs BtnOk_Sub, then
' refuses to close while either fill-line spacing is 0.0001 or smaller.
Imports NXOpen
Imports NXOpen.UF

Partial Public Class FormFont_More
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Whatever state the main form was in while this dialog was open, closing the dialog makes it
    ''' visible, enabled and frontmost again, so the user is never left without a usable main
    ''' window.
    ''' </summary>
    Private Sub FormFont_More_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '窗体关闭
        gate.TheMainForm.Visible = True
        gate.TheMainForm.Enabled = True
        gate.TheMainForm.BringToFront()
    End Sub

    Private Sub FormFont_More_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ThisLocalBox holds the zone number counted from 1, and every array read below subtracts
        ' one: zone 1 reads TheTextFormatParam(0). The caption switch further down only knows
        ' zones 1 to 10.
        ThisLocalBox = CurrentBox

        ' Both scales start at 0, the Double default. If evaluating a character height throws, the
        ' matching scale stays 0, and every scaled arc value for that class is displayed as 0.
        Dim uf_scale1, uf_scale2 As Double
        Dim temvalue As Double = 0
        Try
            ' The first character height expression is evaluated and divided by ten to give the
            ' display scale. For example, a height of 25 gives uf_scale1 = 2.5, so a stored arc
            ' radius of 4 is shown as 10.
            temvalue = GetValueFromExpression(TheTextFormatParam(ThisLocalBox - 1).TheCharHeight(0), 10)
            uf_scale1 = 0.1 * temvalue
        Catch ex As Exception
        End Try

        Try
            ' Index 1 of TheCharHeight is the second character class. Its scale is used only for
            ' the controls ending in 2.
            temvalue = GetValueFromExpression(TheTextFormatParam(ThisLocalBox - 1).TheCharHeight(1), 10)
            uf_scale2 = 0.1 * temvalue
        Catch ex As Exception
        End Try

        ' The captions prefix the zone name ("第一区" means zone one) to ThisName1 and ThisName2. A
        ' zone number outside 1 to 10 matches no case and leaves both captions as they were.
        Select Case ThisLocalBox
            Case 1
                Label_SetupLetter1.Text = "第一区" & ThisName1
                Label_SetupLetter2.Text = "第一区" & ThisName2
            Case 2
                Label_SetupLetter1.Text = "第二区" & ThisName1
                Label_SetupLetter2.Text = "第二区" & ThisName2
            Case 3
                Label_SetupLetter1.Text = "第三区" & ThisName1
                Label_SetupLetter2.Text = "第三区" & ThisName2
            Case 4
                Label_SetupLetter1.Text = "第四区" & ThisName1
                Label_SetupLetter2.Text = "第四区" & ThisName2
            Case 5
                Label_SetupLetter1.Text = "第五区" & ThisName1
                Label_SetupLetter2.Text = "第五区" & ThisName2
            Case 6
                Label_SetupLetter1.Text = "第六区" & ThisName1
                Label_SetupLetter2.Text = "第六区" & ThisName2
            Case 7
                Label_SetupLetter1.Text = "第七区" & ThisName1
                Label_SetupLetter2.Text = "第七区" & ThisName2
            Case 8
                Label_SetupLetter1.Text = "第八区" & ThisName1
                Label_SetupLetter2.Text = "第八区" & ThisName2
            Case 9
                Label_SetupLetter1.Text = "第九区" & ThisName1
                Label_SetupLetter2.Text = "第九区" & ThisName2
            Case 10
                Label_SetupLetter1.Text = "第十区" & ThisName1
                Label_SetupLetter2.Text = "第十区" & ThisName2
        End Select
        ' The radius, spacing and centre offsets are multiplied by uf_scale1 before display, but
        ' the arc count is shown unscaled. With a scale of 2, a stored spacing of 1.5 appears as 3
        ' while a count of 6 stays 6.
        Chk_Arc1.Checked = TheTextFormatParam(ThisLocalBox - 1).AddArcChk1
        TextBoxRad1.Text = (uf_scale1 * TheTextFormatParam(ThisLocalBox - 1).AddArcRad1).ToString()
        TextBoxNum1.Text = TheTextFormatParam(ThisLocalBox - 1).AddArcNum1.ToString()
        TextBoxDlt1.Text = (uf_scale1 * TheTextFormatParam(ThisLocalBox - 1).AddArcDlt1).ToString()
        TextBoxHor1.Text = (uf_scale1 * TheTextFormatParam(ThisLocalBox - 1).AddARcCenHor1).ToString()
        TextBoxVer1.Text = (uf_scale1 * TheTextFormatParam(ThisLocalBox - 1).AddARcCenVer1).ToString()
        ChkOffset_Single1.Checked = TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingle_ID1
        TextBox_CharSingle1.Text = TheTextFormatParam(ThisLocalBox - 1).OutLineCharShow1

        Chk_Arc2.Checked = TheTextFormatParam(ThisLocalBox - 1).AddArcChk2
        ' The second class uses uf_scale2 in the same way, so the two classes can show different
        ' values for the same stored numbers when their character heights differ.
        TextBoxRad2.Text = (uf_scale2 * TheTextFormatParam(ThisLocalBox - 1).AddArcRad2).ToString()
        TextBoxNum2.Text = TheTextFormatParam(ThisLocalBox - 1).AddArcNum2.ToString()
        TextBoxDlt2.Text = (uf_scale2 * TheTextFormatParam(ThisLocalBox - 1).AddArcDlt2).ToString()
        TextBoxHor2.Text = (uf_scale2 * TheTextFormatParam(ThisLocalBox - 1).AddARcCenHor2).ToString()
        TextBoxVer2.Text = (uf_scale2 * TheTextFormatParam(ThisLocalBox - 1).AddARcCenVer2).ToString()
        ChkOffset_Single2.Checked = TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingle_ID2
        TextBox_CharSingle2.Text = TheTextFormatParam(ThisLocalBox - 1).OutLineCharShow2

        CheckBox_OffsetValue1.Checked = TheTextFormatParam(ThisLocalBox - 1).OutLineOffset_ID1
        TextBox_OffsetValue1.Text = TheTextFormatParam(ThisLocalBox - 1).OutLineOffset_Value1.ToString()
        TextBox_OffsetExtValue1.Text = TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionValue1.ToString()
        CheckBox_DeleteInputCurve.Checked = TheTextFormatParam(ThisLocalBox - 1).DeleteInputCurve_ID1
        ' Each radio pair is driven by one Boolean and its negation, so exactly one of the pair is
        ' checked: True selects the rectangular end, False the circular end.
        RadioButton_RectEnd1.Checked = TheTextFormatParam(ThisLocalBox - 1).RectOffsetCurveEnd_ID1
        RadioButton_CircleEnd1.Checked = Not TheTextFormatParam(ThisLocalBox - 1).RectOffsetCurveEnd_ID1

        CheckBox_OffsetValue2.Checked = TheTextFormatParam(ThisLocalBox - 1).OutLineOffset_ID2
        TextBox_OffsetValue2.Text = TheTextFormatParam(ThisLocalBox - 1).OutLineOffset_Value2.ToString()
        TextBox_OffsetExtValue2.Text = TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionValue2.ToString()
        RadioButton_RectEnd2.Checked = TheTextFormatParam(ThisLocalBox - 1).RectOffsetCurveEnd_ID2
        RadioButton_CircleEnd2.Checked = Not TheTextFormatParam(ThisLocalBox - 1).RectOffsetCurveEnd_ID2
        ChkFilletLine1.Checked = TheTextFormatParam(ThisLocalBox - 1).CharFillLine_ID1
        ChkFilletLine2.Checked = TheTextFormatParam(ThisLocalBox - 1).CharFillLine_ID2
        ChkFillByLib1.Checked = TheTextFormatParam(ThisLocalBox - 1).CharFillLineByLib1
        ChkFillByLib2.Checked = TheTextFormatParam(ThisLocalBox - 1).CharFillLineByLib2

        CheckBoxHoleMoveFollowSingleOffset.Checked = TheTextFormatParam(ThisLocalBox - 1).HoleMoveFollowSingleOffsetID
        Chk_LockCharHight.Checked = TheTextFormatParam(ThisLocalBox - 1).LockCharHight

        RdbStandardOffset.Checked = TheTextFormatParam(ThisLocalBox - 1).StandardOffsetID
        RdbAdvancedOffset.Checked = Not TheTextFormatParam(ThisLocalBox - 1).StandardOffsetID

        ' The rough-offset boxes can be used only in advanced offset mode. Standard mode disables
        ' them without changing their checked state.
        CheckBox_RoughOffset1.Enabled = Not TheTextFormatParam(ThisLocalBox - 1).StandardOffsetID
        CheckBox_RoughOffset2.Enabled = Not TheTextFormatParam(ThisLocalBox - 1).StandardOffsetID
        RdbSingleOffset.Checked = TheTextFormatParam(ThisLocalBox - 1).SingleOffsetID
        RdbDoubleOffset.Checked = Not TheTextFormatParam(ThisLocalBox - 1).SingleOffsetID
        ' Single offset disables the height lock and the delete-input-curve option, while double
        ' offset enables them.
        Chk_LockCharHight.Enabled = Not TheTextFormatParam(ThisLocalBox - 1).SingleOffsetID
        CheckBox_DeleteInputCurve.Enabled = Not TheTextFormatParam(ThisLocalBox - 1).SingleOffsetID

        ' This reads the radio buttons set just above, so it must stay after them. The
        ' connect-tangent option is disabled only when advanced and double offset are both
        ' selected.
        CheckBoxConnetTanCurveForOffset.Enabled = Not (RdbAdvancedOffset.Checked And RdbDoubleOffset.Checked)

        ChkOverlap.Checked = TheTextFormatParam(ThisLocalBox - 1).AllLineOverlap
        CheckBoxExtenFillLine.Checked = TheTextFormatParam(ThisLocalBox - 1).ExtensionFillLineID

        CheckBoxConnetTanCurveForOffset.Checked = TheTextFormatParam(ThisLocalBox - 1).ConnectTanCurveForOffset

        CheckBoxBlendVert.Checked = TheTextFormatParam(ThisLocalBox - 1).BlendOffsetCurveVert
        CheckBoxMaxNotchAngle.Checked = TheTextFormatParam(ThisLocalBox - 1).BlendOffsetUseMaxNotchAngle
        TextBoxMaxNotchAngle.Text = TheTextFormatParam(ThisLocalBox - 1).BlendOffsetMaxNotchAngle.ToString()
        TextBoxNotchRad.Text = TheTextFormatParam(ThisLocalBox - 1).BlendOffsetCurveRad.ToString()

        TextBoxFillLineExtenValue.Text = TheTextFormatParam(ThisLocalBox - 1).FillLineExtenValue.ToString()
        ' AddArcOption 1 selects no arc for blanks, 2 selects arcs for the specified characters,
        ' and any other value selects arcs for all characters. The handler is called in every
        ' branch because assigning a Checked value that is already set raises no CheckedChanged
        ' event, and the dependent controls still need refreshing.
        Select Case TheTextFormatParam(ThisLocalBox - 1).AddArcOption

            Case 1
                RdbBlankNoAddArc.Checked = True
                RdbAddSpecifyChar_CheckedChanged(sender, e)
            Case 2
                RdbAddSpecifyChar.Checked = True
                RdbAddSpecifyChar_CheckedChanged(sender, e)
            Case Else
                Rdb_AllAddArc.Checked = True
                RdbAddSpecifyChar_CheckedChanged(sender, e)
        End Select
        Try
            ' A negative code means no character is set, so the box is left empty. ChrW throws for
            ' codes above 65535, and the Catch also shows an empty box in that case. The four
            ' blocks below repeat this for the other slots.
            If TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc1 >= 0 Then
                TextBoxAddArc1.Text = ChrW(TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc1)
            Else
                TextBoxAddArc1.Text = ""
            End If
        Catch ex As Exception
            TextBoxAddArc1.Text = ""
        End Try
        Try
            If TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc2 >= 0 Then
                TextBoxAddArc2.Text = ChrW(TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc2)
            Else
                TextBoxAddArc2.Text = ""
            End If
        Catch ex As Exception
            TextBoxAddArc2.Text = ""
        End Try
        Try
            If TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc3 >= 0 Then
                TextBoxAddArc3.Text = ChrW(TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc3)
            Else
                TextBoxAddArc3.Text = ""
            End If
        Catch ex As Exception
            TextBoxAddArc3.Text = ""
        End Try
        Try
            If TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc4 >= 0 Then
                TextBoxAddArc4.Text = ChrW(TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc4)
            Else
                TextBoxAddArc4.Text = ""
            End If
        Catch ex As Exception
            TextBoxAddArc4.Text = ""
        End Try
        Try
            If TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc5 >= 0 Then
                TextBoxAddArc5.Text = ChrW(TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc5)
            Else
                TextBoxAddArc5.Text = ""
            End If
        Catch ex As Exception
            TextBoxAddArc5.Text = ""
        End Try


        '生成填充线是时
        Select Case TheTextFormatParam(ThisLocalBox - 1).CharFillLineType1

            ' Fill-line type 0 selects straight lines, 1 circles, 2 radial lines, and any other
            ' value the other-curve option. All four buttons are assigned in every branch so that
            ' exactly one ends up checked.
            Case 0
                RdBLine1.Checked = True
                RdbCircle1.Checked = False
                RdbRadLine1.Checked = False
                RdbOtherCurve1.Checked = False
            Case 1
                RdBLine1.Checked = False
                RdbCircle1.Checked = True
                RdbRadLine1.Checked = False
                RdbOtherCurve1.Checked = False
            Case 2
                RdBLine1.Checked = False
                RdbCircle1.Checked = False
                RdbRadLine1.Checked = True
                RdbOtherCurve1.Checked = False
            Case Else
                RdBLine1.Checked = False
                RdbCircle1.Checked = False
                RdbRadLine1.Checked = False
                RdbOtherCurve1.Checked = True
        End Select
        Select Case TheTextFormatParam(ThisLocalBox - 1).CharFillLineType2

            ' The second character class uses the same mapping from type number to radio button.
            Case 0
                RdBLine2.Checked = True
                RdbCircle2.Checked = False
                RdbRadLine2.Checked = False
                RdbOtherCurve2.Checked = False
            Case 1
                RdBLine2.Checked = False
                RdbCircle2.Checked = True
                RdbRadLine2.Checked = False
                RdbOtherCurve2.Checked = False
            Case 2
                RdBLine2.Checked = False
                RdbCircle2.Checked = False
                RdbRadLine2.Checked = True
                RdbOtherCurve2.Checked = False
            Case Else
                RdBLine2.Checked = False
                RdbCircle2.Checked = False
                RdbRadLine2.Checked = False
                RdbOtherCurve2.Checked = True
        End Select
        TextBox_Angle1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineAngle1.ToString()
        TextBox_Angle2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineAngle2.ToString()
        TextBox_UnitDist1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist1.ToString()
        TextBox_UnitDist2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist2.ToString()
        ' These two character boxes, and the width-character boxes below, must be filled before
        ' the per-character lookups further down, because those lookups take their index from the
        ' boxes' text.
        TextBox_DelatChar1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineShow1
        TextBox_DelatChar2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineShow2

        TextBox_WScaleChar1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthName1
        TextBox_WScaleChar2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthName2

        CheckBox_0W1.Checked = TheTextFormatParam(ThisLocalBox - 1).Width0_1
        CheckBox_0W2.Checked = TheTextFormatParam(ThisLocalBox - 1).Width0_2
        CheckBox_RoughOffset1.Checked = TheTextFormatParam(ThisLocalBox - 1).RoughOffset1
        CheckBox_RoughOffset2.Checked = TheTextFormatParam(ThisLocalBox - 1).RoughOffset2
        '实体造字，二维闭口
        Rdb_OpenedFont1.Checked = TheTextFormatParam(ThisLocalBox - 1).SolidTextOpened_ID1
        ' True for SolidTextOpened selects the open-font button and False the closed-font button.
        ' The second class below follows the same rule.
        Rdb_ClosedFont1.Checked = Not TheTextFormatParam(ThisLocalBox - 1).SolidTextOpened_ID1

        Rdb_OpenedFont2.Checked = TheTextFormatParam(ThisLocalBox - 1).SolidTextOpened_ID2
        Rdb_ClosedFont2.Checked = Not TheTextFormatParam(ThisLocalBox - 1).SolidTextOpened_ID2

        CheckBoxSolidText1.Checked = TheTextFormatParam(ThisLocalBox - 1).SolidTextCreate_ID1
        CheckBoxSolidText2.Checked = TheTextFormatParam(ThisLocalBox - 1).SolidTextCreate_ID2

        CheckBoxSinkText1.Checked = TheTextFormatParam(ThisLocalBox - 1).SolidSinkTextCreate_ID1
        CheckBoxSinkText2.Checked = TheTextFormatParam(ThisLocalBox - 1).SolidSinkTextCreate_ID2

        TextBoxSolidTextHeight1.Text = TheTextFormatParam(ThisLocalBox - 1).SolidTextHeight1.ToString()
        TextBoxSolidTextHeight2.Text = TheTextFormatParam(ThisLocalBox - 1).SolidTextHeight2.ToString()
        TextBoxSolidTextTaper1.Text = TheTextFormatParam(ThisLocalBox - 1).SolidTextTaper1.ToString()
        TextBoxSolidTextTaper2.Text = TheTextFormatParam(ThisLocalBox - 1).SolidTextTaper2.ToString()
        TextBoxSolidFillWidth1.Text = TheTextFormatParam(ThisLocalBox - 1).SolidFillCurveWidth1.ToString()
        TextBoxSolidFillWidth2.Text = TheTextFormatParam(ThisLocalBox - 1).SolidFillCurveWidth2.ToString()

        TextBoxSingleTextWidth1.Text = TheTextFormatParam(ThisLocalBox - 1).SolidSingleTextLineWidth1.ToString
        TextBoxSingleTextWidth2.Text = TheTextFormatParam(ThisLocalBox - 1).SolidSingleTextLineWidth2.ToString

        TextBoxSolidFillTaper1.Text = TheTextFormatParam(ThisLocalBox - 1).SolidFillCurveTaper1.ToString()
        TextBoxSolidFillTaper2.Text = TheTextFormatParam(ThisLocalBox - 1).SolidFillCurveTaper2.ToString()
        TextBoxFillSolidHeightDelat1.Text = TheTextFormatParam(ThisLocalBox - 1).SolidFillHeightDelat1.ToString()
        TextBoxFillSolidHeightDelat2.Text = TheTextFormatParam(ThisLocalBox - 1).SolidFillHeightDelat2.ToString()

        TextBoxFillTopDia1.Text = TheTextFormatParam(ThisLocalBox - 1).SolidFillTopDia1.ToString()
        TextBoxFillTopDia2.Text = TheTextFormatParam(ThisLocalBox - 1).SolidFillTopDia2.ToString()

        ' Only section shapes 0 (trapezoid) and 1 (U) are mapped. Any other value leaves both
        ' buttons as they were.
        Select Case TheTextFormatParam(ThisLocalBox - 1).SolidFillSectionShape1

            Case 0
                Rdb_Trapezoid_Shape1.Checked = True
            Case 1
                Rdb_U_Shape1.Checked = True
        End Select
        Select Case TheTextFormatParam(ThisLocalBox - 1).SolidFillSectionShape2
            Case 0
                Rdb_Trapezoid_Shape2.Checked = True
            Case 1
                Rdb_U_Shape2.Checked = True
        End Select
        '具体字符偏移
        TextBox_Delat1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(AscW(TextBox_DelatChar1.Text)).Delat.ToString()
        ' The start-offset arrays are indexed by the UTF-16 code of the first character in the
        ' matching box, so a box holding "A" reads element 65. AscW needs at least one character,
        ' so these boxes must not be empty here.
        TextBox_DistScale1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(AscW(TextBox_DelatChar1.Text)).Scale.ToString()
        TextBox_Delat2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(AscW(TextBox_DelatChar2.Text)).Delat.ToString()
        TextBox_DistScale2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(AscW(TextBox_DelatChar2.Text)).Scale.ToString()
        '具体字符宽度
        TextBox_WScaleValue1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale1(AscW(TextBox_WScaleChar1.Text)).ToString()
        ' The width-scale arrays use the same indexing, taking their character from the
        ' width-character boxes rather than the offset-character boxes.
        TextBox_WScaleValue2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale2(AscW(TextBox_WScaleChar2.Text)).ToString()

        ' Width type 0 selects control by scale, and any other value selects control by absolute
        ' value.
        If TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 0 Then
            RdbCharWidthScale.Checked = True
            RdbCharWidthValue.Checked = False
        Else
            RdbCharWidthScale.Checked = False
            RdbCharWidthValue.Checked = True
        End If

        ' The absolute widths are looked up with the same character as the width scales, so both
        ' width fields always describe one character per class.
        TextBox_WValue1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue1(AscW(TextBox_WScaleChar1.Text)).ToString()
        TextBox_WValue2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue2(AscW(TextBox_WScaleChar2.Text)).ToString()

        ' These handlers run only after every stored value is in place, so the controls they
        ' enable or disable match the loaded zone instead of the designer defaults.
        ChkOffset_Single1_CheckedChanged(sender, e)
        ChkOffset_Single2_CheckedChanged(sender, e)
        ' When DrawTextToArc is False, only the straight-line fill type and the non-curve options
        ' remain usable, although a stored circle, radial or other-curve type stays checked.
        RdbCircle1.Enabled = DrawTextToArc
        RdbRadLine1.Enabled = DrawTextToArc
        RdbCircle2.Enabled = DrawTextToArc
        RdbRadLine2.Enabled = DrawTextToArc
        RdbOtherCurve1.Enabled = DrawTextToArc
        LabelSelectCurve1.Enabled = DrawTextToArc
        LabelInsertPt1.Enabled = DrawTextToArc
        LabelShowOtherFillCurve1.Enabled = DrawTextToArc
        LabelDefFillRem1.Enabled = DrawTextToArc

        RdbOtherCurve2.Enabled = DrawTextToArc
        LabelSelectCurve2.Enabled = DrawTextToArc
        LabelInsertPt2.Enabled = DrawTextToArc
        LabelShowOtherFillCurve2.Enabled = DrawTextToArc
        LabelDefFillRem2.Enabled = DrawTextToArc
        '间距类型设置
        Select Case TheFillDistType(ThisLocalBox - 1, 0)
            ' Spacing type 1 is shown as inner-diameter spacing and 2 as outer-diameter spacing.
            ' Any other value is written back into the shared TheFillDistType array as 0 and shown
            ' as middle-diameter spacing, so later readers see a normalized value.
            Case 1
                Label_DiaType1.Text = "内径间距"
            Case 2
                Label_DiaType1.Text = "外径间距"
            Case Else
                TheFillDistType(ThisLocalBox - 1, 0) = 0
                Label_DiaType1.Text = "中径间距"
        End Select
        Select Case TheFillDistType(ThisLocalBox - 1, 1)
            Case 1
                Label_DiaType2.Text = "内径间距"
            Case 2
                Label_DiaType2.Text = "外径间距"
            Case Else
                TheFillDistType(ThisLocalBox - 1, 1) = 0
                Label_DiaType2.Text = "中径间距"
        End Select
        ' Highlighting mirrors the main form's checkbox rather than a per-zone field.
        ChkHighLight.Checked = gate.TheMainForm.ChkHighLight.Checked
        ' Character-hole and radial-scale settings come from UG_Curve, not from the zone record,
        ' so every zone shows the same values here.
        CheckBoxDrawCharHole.Checked = UG_Curve.DrawCharHole
        TextBoxCharHoleDia.Text = UG_Curve.CharHoleDia.ToString
        CheckBoxRadScale.Checked = UG_Curve.RadialScaleOpen
        CheckBox_ScaleRadiusUseCharHeight.Checked = UG_Curve.RadialScaleUseCharHeight
        RdbBeltWidth.Checked = UG_Curve.RadialBeltUse
        RdbBeltScale.Checked = Not UG_Curve.RadialBeltUse
        TextBox_RadScale.Text = UG_Curve.RadialIniScaleValue.ToString
        TextBox_RadBeltWidth.Text = UG_Curve.RadialBeltWidthStr
        ' ScaleRadialValue is stored as a radius but shown as a diameter: a value of 15 is
        ' displayed as 30.
        TextBox_ScaleDia.Text = (2 * UG_Curve.ScaleRadialValue).ToString
        ' The radial-scale group can be used only when DrawTextToIni is set and
        ' gate.StartWidthIniText is False. In every other combination it is disabled.
        If DrawTextToIni And (gate.StartWidthIniText = False) Then
            GroupBoxRadialScale.Enabled = True
        Else
            GroupBoxRadialScale.Enabled = False
        End If
        ' The character-width handler runs last, after the width-type radio buttons and both width
        ' fields have been loaded.
        RdbCharWidthScale_CheckedChanged(sender, e)
        ' The dialog reopens at the position stored in gate.TheWindowLocation instead of its
        ' designer location.
        Me.Top = gate.TheWindowLocation.FontMoreSetup_Top
        Me.Left = gate.TheWindowLocation.FontMoreSetup_Left
        ' The title reads "zone N font library advanced settings", with N taken from ThisLocalBox.
        Text = "第" & ThisLocalBox.ToString() & "区字库高级设置"
        Me.BringToFront()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' BtnOk_Sub runs before the checks, so the spacing tests below read the stored parameters
        ' as they are after that call.
        BtnOk_Sub()
        ' A spacing of 0.0001 or less, such as 0.00005, is replaced with 1 and reported, and the
        ' dialog stays open. The second class is checked only if the first passes, so one click
        ' shows at most one message.
        If TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist1 <= 0.0001 Then
            TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist1 = 1
            MsgBox("一类字线间距太小！请修改！")
            Exit Sub
        End If
        If TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist2 <= 0.0001 Then
            TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist2 = 1
            MsgBox("二类字线间距太小！请修改！")
            Exit Sub
        End If
        ' Closing raises FormClosed, which makes the main form visible and enabled again.
        Me.Close()
    End Sub

End Class
