' Copies the advanced font options dialog into the parameter record of the current input box,
' TheTextFormatParam(ThisLocalBox - 1), and into several form-wide globals. BtnOk_Sub does the
' bulk transfer. Apply runs it, rejects a fill line spacing that is too small, and only then asks
' TheMainForm to rebuild the text; Cancel just closes. The per-char start offset handlers work
' differently: they write to the record as soon as a box changes, keyed by the UTF-16 code of the
' char in TextBox_DelatChar1 or 2, so those edits stay whether or not Apply is pressed.
Option Compare Text

Partial Public Class FormFont_More
    Inherits System.Windows.Forms.Form

    '按"确定"按钮的操作
    Private Sub BtnOk_Sub()
        Dim I As Integer

        '卷圆半径要用字符显示高度缩放，使转化为参考高度对应的比例尺
        Dim H1 As Double = 10.0# / GetValueFromExpression(TheTextFormatParam(ThisLocalBox - 1).TheCharHeight(0), 10.0#)
        ' H2 does the same as H1 for the second char set, using TheCharHeight(1). For example, a
        ' height expression worth 5 gives a factor of 2, so a typed radius of 3 is stored as 6,
        ' while a height of 20 gives 0.5. A height of 0 makes the Double division give infinity
        ' rather than throw.
        Dim H2 As Double = 10.0# / GetValueFromExpression(TheTextFormatParam(ThisLocalBox - 1).TheCharHeight(1), 10.0#)

        '保存设定的高级选项的各个参数
        TheTextFormatParam(ThisLocalBox - 1).AddArcChk1 = Chk_Arc1.Checked
        ' Empty or non-numeric text yields 0; a number is read in the culture that Load writes it in.
        TheTextFormatParam(ThisLocalBox - 1).AddArcRad1 = If(IsNumeric(TextBoxRad1.Text), CDbl(TextBoxRad1.Text), 0) * H1
        ' The arc count is an integer and is not scaled by the height factor. CInt rounds half to
        ' even, so 2.5 becomes 2 and 3.5 becomes 4.
        TheTextFormatParam(ThisLocalBox - 1).AddArcNum1 = If(IsNumeric(TextBoxNum1.Text), CInt(TextBoxNum1.Text), 0)
        ' Step, horizontal and vertical centre values are lengths like the radius, so they get the
        ' same H1 scaling. The set-two fields below repeat this with H2.
        TheTextFormatParam(ThisLocalBox - 1).AddArcDlt1 = If(IsNumeric(TextBoxDlt1.Text), CDbl(TextBoxDlt1.Text), 0) * H1
        TheTextFormatParam(ThisLocalBox - 1).AddARcCenHor1 = If(IsNumeric(TextBoxHor1.Text), CDbl(TextBoxHor1.Text), 0) * H1
        TheTextFormatParam(ThisLocalBox - 1).AddARcCenVer1 = If(IsNumeric(TextBoxVer1.Text), CDbl(TextBoxVer1.Text), 0) * H1
        TheTextFormatParam(ThisLocalBox - 1).AddArcChk2 = Chk_Arc2.Checked
        TheTextFormatParam(ThisLocalBox - 1).AddArcRad2 = If(IsNumeric(TextBoxRad2.Text), CDbl(TextBoxRad2.Text), 0) * H2
        TheTextFormatParam(ThisLocalBox - 1).AddArcNum2 = If(IsNumeric(TextBoxNum2.Text), CInt(TextBoxNum2.Text), 0)
        TheTextFormatParam(ThisLocalBox - 1).AddArcDlt2 = If(IsNumeric(TextBoxDlt2.Text), CDbl(TextBoxDlt2.Text), 0) * H2
        TheTextFormatParam(ThisLocalBox - 1).AddARcCenHor2 = If(IsNumeric(TextBoxHor2.Text), CDbl(TextBoxHor2.Text), 0) * H2
        TheTextFormatParam(ThisLocalBox - 1).AddARcCenVer2 = If(IsNumeric(TextBoxVer2.Text), CDbl(TextBoxVer2.Text), 0) * H2

        TheTextFormatParam(ThisLocalBox - 1).OutLineOffset_ID1 = CheckBox_OffsetValue1.Checked
        ' Val reads only a leading number, with '.' as the decimal point whatever the culture, and
        ' ignores the rest: "12abc" gives 12, "1,5" gives 1, and "" gives 0. This differs from the
        ' culture-aware CDbl used for the arc fields.
        TheTextFormatParam(ThisLocalBox - 1).OutLineOffset_Value1 = Val(TextBox_OffsetValue1.Text)
        TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionValue1 = Val(TextBox_OffsetExtValue1.Text)
        TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingle_ID1 = ChkOffset_Single1.Checked
        TheTextFormatParam(ThisLocalBox - 1).OutLineCharShow1 = TextBox_CharSingle1.Text
        ' A single checkbox feeds both DeleteInputCurve_ID1 and DeleteInputCurve_ID2, so the two
        ' char sets always get the same flag from this dialog.
        TheTextFormatParam(ThisLocalBox - 1).DeleteInputCurve_ID1 = CheckBox_DeleteInputCurve.Checked
        TheTextFormatParam(ThisLocalBox - 1).RectOffsetCurveEnd_ID1 = RadioButton_RectEnd1.Checked
        TheTextFormatParam(ThisLocalBox - 1).OutLineOffset_ID2 = CheckBox_OffsetValue2.Checked
        TheTextFormatParam(ThisLocalBox - 1).OutLineOffset_Value2 = Val(TextBox_OffsetValue2.Text)
        TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionValue2 = Val(TextBox_OffsetExtValue2.Text)
        TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingle_ID2 = ChkOffset_Single2.Checked
        TheTextFormatParam(ThisLocalBox - 1).OutLineCharShow2 = TextBox_CharSingle2.Text
        TheTextFormatParam(ThisLocalBox - 1).DeleteInputCurve_ID2 = CheckBox_DeleteInputCurve.Checked
        TheTextFormatParam(ThisLocalBox - 1).RectOffsetCurveEnd_ID2 = RadioButton_RectEnd2.Checked
        TheTextFormatParam(ThisLocalBox - 1).CharFillLine_ID1 = ChkFilletLine1.Checked
        TheTextFormatParam(ThisLocalBox - 1).CharFillLine_ID2 = ChkFilletLine2.Checked
        TheTextFormatParam(ThisLocalBox - 1).CharFillLineByLib1 = ChkFillByLib1.Checked
        TheTextFormatParam(ThisLocalBox - 1).CharFillLineByLib2 = ChkFillByLib2.Checked
        TheTextFormatParam(ThisLocalBox - 1).HoleMoveFollowSingleOffsetID = CheckBoxHoleMoveFollowSingleOffset.Checked
        TheTextFormatParam(ThisLocalBox - 1).LockCharHight = Chk_LockCharHight.Checked
        TheTextFormatParam(ThisLocalBox - 1).SingleOffsetID = RdbSingleOffset.Checked
        TheTextFormatParam(ThisLocalBox - 1).StandardOffsetID = RdbStandardOffset.Checked
        TheTextFormatParam(ThisLocalBox - 1).AllLineOverlap = ChkOverlap.Checked
        TheTextFormatParam(ThisLocalBox - 1).ExtensionFillLineID = CheckBoxExtenFillLine.Checked
        TheTextFormatParam(ThisLocalBox - 1).ConnectTanCurveForOffset = CheckBoxConnetTanCurveForOffset.Checked
        TheTextFormatParam(ThisLocalBox - 1).BlendOffsetCurveVert = CheckBoxBlendVert.Checked
        TheTextFormatParam(ThisLocalBox - 1).BlendOffsetUseMaxNotchAngle = CheckBoxMaxNotchAngle.Checked
        ' Notch angle and notch radius are stored as typed, without the height scaling applied to
        ' the arc values.
        TheTextFormatParam(ThisLocalBox - 1).BlendOffsetMaxNotchAngle = Val(TextBoxMaxNotchAngle.Text)
        TheTextFormatParam(ThisLocalBox - 1).BlendOffsetCurveRad = Val(TextBoxNotchRad.Text)
        TheTextFormatParam(ThisLocalBox - 1).FillLineExtenValue = Val(TextBoxFillLineExtenValue.Text)

        ' Select Case True takes the first radio button that is checked. With neither of the two
        ' checked, the option falls to 0.
        Select Case True
            Case RdbBlankNoAddArc.Checked
                TheTextFormatParam(ThisLocalBox - 1).AddArcOption = 1
            Case RdbAddSpecifyChar.Checked
                TheTextFormatParam(ThisLocalBox - 1).AddArcOption = 2
            Case Else
                TheTextFormatParam(ThisLocalBox - 1).AddArcOption = 0
        End Select

        Try
            ' -9999 marks an arc char box as unset. Otherwise AscW keeps only the UTF-16 code of
            ' the first char, so "AB" stores the code of 'A'. The Catch stores the same marker if
            ' the conversion throws.
            If TextBoxAddArc1.Text = "" Then
                TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc1 = -9999
            Else
                TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc1 = AscW(TextBoxAddArc1.Text)
            End If
        Catch ex As Exception
            TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc1 = -9999
        End Try
        Try
            If TextBoxAddArc2.Text = "" Then
                TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc2 = -9999
            Else
                TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc2 = AscW(TextBoxAddArc2.Text)
            End If
        Catch ex As Exception
            TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc2 = -9999
        End Try
        Try
            If TextBoxAddArc3.Text = "" Then
                TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc3 = -9999
            Else
                TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc3 = AscW(TextBoxAddArc3.Text)
            End If
        Catch ex As Exception
            TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc3 = -9999
        End Try
        Try
            If TextBoxAddArc4.Text = "" Then
                TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc4 = -9999
            Else
                TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc4 = AscW(TextBoxAddArc4.Text)
            End If
        Catch ex As Exception
            TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc4 = -9999
        End Try
        Try
            If TextBoxAddArc5.Text = "" Then
                TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc5 = -9999
            Else
                TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc5 = AscW(TextBoxAddArc5.Text)
            End If
        Catch ex As Exception
            TheTextFormatParam(ThisLocalBox - 1).AddArcCharAsc5 = -9999
        End Try

        ' Each fill type radio overwrites the value in turn. If none in a set is checked,
        ' CharFillLineType keeps whatever it held before. The four codes 0 to 3 are compared
        ' against later, where type 3 needs a chosen fill curve.
        If RdBLine1.Checked = True Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineType1 = 0
        If RdbCircle1.Checked = True Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineType1 = 1
        If RdbRadLine1.Checked = True Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineType1 = 2
        If RdbOtherCurve1.Checked = True Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineType1 = 3
        If RdBLine2.Checked = True Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineType2 = 0
        If RdbCircle2.Checked = True Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineType2 = 1
        If RdbRadLine2.Checked = True Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineType2 = 2
        If RdbOtherCurve2.Checked = True Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineType2 = 3
        ' Angles and unit distances go through Val with no height scaling. A distance read as 0
        ' here is caught later by the Apply spacing check.
        TheTextFormatParam(ThisLocalBox - 1).CharFillLineAngle1 = Val(TextBox_Angle1.Text)
        TheTextFormatParam(ThisLocalBox - 1).CharFillLineAngle2 = Val(TextBox_Angle2.Text)
        TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist1 = Val(TextBox_UnitDist1.Text)
        TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist2 = Val(TextBox_UnitDist2.Text)
        ' An empty char box leaves the previously stored display char in place instead of clearing
        ' it.
        If TextBox_DelatChar1.Text <> "" Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineShow1 = TextBox_DelatChar1.Text
        If TextBox_DelatChar2.Text <> "" Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineShow2 = TextBox_DelatChar2.Text
        TheTextFormatParam(ThisLocalBox - 1).Width0_1 = CheckBox_0W1.Checked
        TheTextFormatParam(ThisLocalBox - 1).Width0_2 = CheckBox_0W2.Checked
        TheTextFormatParam(ThisLocalBox - 1).RoughOffset1 = CheckBox_RoughOffset1.Checked
        TheTextFormatParam(ThisLocalBox - 1).RoughOffset2 = CheckBox_RoughOffset2.Checked
        'solid text
        TheTextFormatParam(ThisLocalBox - 1).SolidTextOpened_ID1 = Rdb_OpenedFont1.Checked
        TheTextFormatParam(ThisLocalBox - 1).SolidTextOpened_ID2 = Rdb_OpenedFont2.Checked
        TheTextFormatParam(ThisLocalBox - 1).SolidTextCreate_ID1 = CheckBoxSolidText1.Checked
        TheTextFormatParam(ThisLocalBox - 1).SolidTextCreate_ID2 = CheckBoxSolidText2.Checked
        TheTextFormatParam(ThisLocalBox - 1).SolidSinkTextCreate_ID1 = CheckBoxSinkText1.Checked
        TheTextFormatParam(ThisLocalBox - 1).SolidSinkTextCreate_ID2 = CheckBoxSinkText2.Checked
        TheTextFormatParam(ThisLocalBox - 1).SolidTextHeight1 = Val(TextBoxSolidTextHeight1.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidTextHeight2 = Val(TextBoxSolidTextHeight2.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidTextTaper1 = Val(TextBoxSolidTextTaper1.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidTextTaper2 = Val(TextBoxSolidTextTaper2.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidFillCurveWidth1 = Val(TextBoxSolidFillWidth1.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidFillCurveWidth2 = Val(TextBoxSolidFillWidth2.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidSingleTextLineWidth1 = Val(TextBoxSingleTextWidth1.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidSingleTextLineWidth2 = Val(TextBoxSingleTextWidth2.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidFillCurveTaper1 = Val(TextBoxSolidFillTaper1.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidFillCurveTaper2 = Val(TextBoxSolidFillTaper2.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidFillHeightDelat1 = Val(TextBoxFillSolidHeightDelat1.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidFillHeightDelat2 = Val(TextBoxFillSolidHeightDelat2.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidFillTopDia1 = Val(TextBoxFillTopDia1.Text)
        TheTextFormatParam(ThisLocalBox - 1).SolidFillTopDia2 = Val(TextBoxFillTopDia2.Text)

        ' This Select Case has no Else, so with neither shape radio checked the stored section
        ' shape keeps its earlier value.
        Select Case True
            Case Rdb_Trapezoid_Shape1.Checked
                TheTextFormatParam(ThisLocalBox - 1).SolidFillSectionShape1 = 0
            Case Rdb_U_Shape1.Checked
                TheTextFormatParam(ThisLocalBox - 1).SolidFillSectionShape1 = 1
        End Select

        Select Case True
            Case Rdb_Trapezoid_Shape2.Checked
                TheTextFormatParam(ThisLocalBox - 1).SolidFillSectionShape2 = 0
            Case Rdb_U_Shape2.Checked
                TheTextFormatParam(ThisLocalBox - 1).SolidFillSectionShape2 = 1
        End Select

        ' 0 selects control by width scale; any other state of the radio gives 1.
        If RdbCharWidthScale.Checked Then TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 0 Else TheTextFormatParam(ThisLocalBox - 1).ControlCharWidthType = 1
        ' The width scale and value are stored per char, indexed by the UTF-16 code of the first
        ' char typed. AscW throws on an empty string, so with an empty char box the stored char and
        ' its widths stay as they were.
        If TextBox_WScaleChar1.Text <> "" Then
            TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthName1 = TextBox_WScaleChar1.Text
            TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale1(AscW(TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthName1)) = Val(TextBox_WScaleValue1.Text)
            ' The scale goes through Val, but the width value is stored as the raw box text, so
            ' non-numeric text is kept as typed.
            TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue1(AscW(TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthName1)) = TextBox_WValue1.Text
        End If
        If TextBox_WScaleChar2.Text <> "" Then
            TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthName2 = TextBox_WScaleChar2.Text
            TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale2(AscW(TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthName2)) = Val(TextBox_WScaleValue2.Text)
            TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue2(AscW(TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthName2)) = TextBox_WValue2.Text
        End If

        '这一步很关键，针对当前文字文本模板，每个字符对应的偏置延伸赋值，区分为前后两种标号
        For I = 0 To TheWindowsCharUpBoundary Step 1
            ' This must run after OutLineExtensionValue1 and 2 are set above. Each per-char entry
            ' whose ValueChangedID is False takes the new global extension value. Entries marked
            ' as individually changed keep their own values. For example, if the global value is
            ' 0.3, an untouched char gets 0.3, while a char set by hand to 0.5 stays at 0.5.
            If TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue1(I).ValueChangedID = False Then TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue1(I).Value = TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionValue1
            If TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue2(I).ValueChangedID = False Then TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue2(I).Value = TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionValue2
        Next

        ' These hole and radial settings are plain globals, not fields of the per-box record, so
        ' they are shared across all input boxes.
        DrawCharHole = CheckBoxDrawCharHole.Checked
        CharHoleDia = Val(TextBoxCharHoleDia.Text)

        RadialScaleOpen = CheckBoxRadScale.Checked
        RadialScaleUseCharHeight = CheckBox_ScaleRadiusUseCharHeight.Checked
        RadialBeltUse = RdbBeltWidth.Checked
        RadialIniScaleValue = Val(TextBox_RadScale.Text)
        RadialBeltWidthStr = TextBox_RadBeltWidth.Text
        ' The box holds a diameter, so the stored radial value is half of it: "40" gives 20.
        ScaleRadialValue = 0.5 * Val(TextBox_ScaleDia.Text)
        ' Fill type 3 needs a curve chosen for the set, and an OtherFillCurveIndex below 0 means
        ' none has been chosen. This only shows an error box. Every value above stays saved, and
        ' the method ends normally.
        If TheTextFormatParam(ThisLocalBox - 1).CharFillLine_ID1 AndAlso TheTextFormatParam(ThisLocalBox - 1).CharFillLineType1 = 3 AndAlso TheTextFormatParam(ThisLocalBox - 1).OtherFillCurveIndex1 < 0 Then
            MsgBox("还没有为本区一类字选择填充曲线！", vbCritical + vbMsgBoxSetForeground, "错误提示")
        End If
        If TheTextFormatParam(ThisLocalBox - 1).CharFillLine_ID2 AndAlso TheTextFormatParam(ThisLocalBox - 1).CharFillLineType2 = 3 AndAlso TheTextFormatParam(ThisLocalBox - 1).OtherFillCurveIndex2 < 0 Then
            MsgBox("还没有为本区二类字选择填充曲线！", vbCritical + vbMsgBoxSetForeground, "错误提示")
        End If

    End Sub

    '按"取消"按钮的操作
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Cancel closes without running BtnOk_Sub. Per-char start offsets already written by the
        ' TextBox_Delat handlers are not undone.
        Me.Close()
    End Sub

    Private Sub BtnApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnApply.Click
        ' The values are saved first, so the spacing checks below read the stored, Val-parsed
        ' numbers rather than the box text.
        BtnOk_Sub()
        ' A spacing of 0.001 or less, such as "0" or empty text, is replaced by 1.0 in the record
        ' and a message is shown. The method then exits before the redraw, so the second check is
        ' skipped too. The text box still shows the rejected value.
        If ChkFilletLine1.Checked AndAlso TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist1 <= 0.001 Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist1 = 1.0 : MsgBox("一类字线间距太小！请修改！") : Exit Sub
        If ChkFilletLine2.Checked AndAlso TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist2 <= 0.001 Then TheTextFormatParam(ThisLocalBox - 1).CharFillLineDist2 = 1.0 : MsgBox("二类字线间距太小！请修改！") : Exit Sub
        ' The text is rebuilt only when neither spacing check has exited.
        TheMainForm.StartTypeUpdateArcText()
    End Sub

    Private Sub TextBox_DelatChar1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox_DelatChar1.TextChanged
        Dim I As Integer

        If TextBox_DelatChar1.Text <> "" Then
            Try
                ' The first char of the box selects the per-char entry. Writing its values into
                ' TextBox_Delat1 fires TextBox_Delat1_TextChanged, which stores the shown value
                ' back into the same entry. Any exception is swallowed, and the boxes keep their
                ' old text.
                I = AscW(TextBox_DelatChar1.Text)
                TextBox_Delat1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(I).Delat.ToString()
                TextBox_DistScale1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(I).Scale.ToString()
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub TextBox_DelatChar2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox_DelatChar2.TextChanged
        Dim I As Integer
        If TextBox_DelatChar2.Text <> "" Then
            Try
                ' Same lookup as for set one, reading the set-two per-char start values.
                I = AscW(TextBox_DelatChar2.Text)
                TextBox_Delat2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(I).Delat.ToString()
                TextBox_DistScale2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(I).Scale.ToString()
            Catch ex As Exception

            End Try
        End If


    End Sub

    Private Sub TextBox_Delat1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox_Delat1.TextChanged
        Dim I As Integer
        Dim D As Double

        If TextBox_Delat1.Text <> "" Then
            Try
                ' Edits are stored at once into the entry for the char currently in
                ' TextBox_DelatChar1. If that box is empty, AscW throws, the Catch swallows it and
                ' nothing is stored. Text such as "abc" reads as 0 through Val and is stored as 0.
                I = AscW(TextBox_DelatChar1.Text)
                D = Val(TextBox_Delat1.Text)
                TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(I).Delat = D
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub TextBox_Delat2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox_Delat2.TextChanged
        Dim I As Integer
        Dim D As Double
        If TextBox_Delat2.Text <> "" Then
            Try
                ' Set-two counterpart: it writes at once into the entry for the first char of
                ' TextBox_DelatChar2, and an empty char box makes AscW throw so nothing is stored.
                I = AscW(TextBox_DelatChar2.Text)
                D = Val(TextBox_Delat2.Text)
                TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(I).Delat = D
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Label18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label18.Click
        ' Clicking the label shows fixed usage notes on outline offset, pattern fill, partial fill
        ' and negative width scale. It changes no state.
        MsgBox("1.只有字库中的主曲线才支持轮廓偏置与图案填充！" & vbCrLf & vbCrLf &
               "2.轮廓偏置成功率不是百分之百，一定要仔细审核偏置后的字体！" & vbCrLf & vbCrLf &
               "3.合并相切曲线，适当增大样条曲线的弦高公差(推荐0.0254)，均可增加偏置成功的几率！如果仍然出错，可尝试高级偏置中的粗略偏置" & vbCrLf & vbCrLf &
               "4.字体局部填充功能只能单独使用，其与轮廓偏置和图案填充不能同时使用" & vbCrLf & vbCrLf &
               "5.当字体宽度比例系数为负值时，字符会左右镜像，谨防出错！", vbExclamation, "重要说明")
    End Sub

    Private Sub Label25_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label25.Click
        Dim I As Integer

        ' Answering No leaves everything untouched. Yes resets only the set-one per-char start
        ' values; set two is not affected.
        If MsgBox("确实要清空当前输入区所有一类字符的起始值吗？", vbQuestion + vbYesNo + vbMsgBoxSetForeground, "提示") = vbNo Then Exit Sub
        For I = 0 To TheWindowsCharUpBoundary Step 1
            ' Every entry from 0 to TheWindowsCharUpBoundary is reset to offset 0 and scale 1,
            ' which are the neutral values.
            TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(I).Delat = 0.0#
            TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(I).Scale = 1.0#
        Next
        ' Calling the char box handler reloads the boxes for the current char, so they show the
        ' reset values. Through the Delat handler this also writes 0 back to that char's entry.
        TextBox_DelatChar1_TextChanged(sender, e)
    End Sub

End Class
