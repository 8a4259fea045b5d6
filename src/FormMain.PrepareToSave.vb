' Builds one string holding a plain-text snapshot of the form's state. It covers the text of the
' ten rich text areas, their zoom factors, layout and tolerance settings, the HZK_Data_All values,
' splitter positions, the NX work coordinate system and several lists. The areas are walked in
' order 1 to 10: each area's GotFocus handler runs, then SubProgramPrepareToSave is called with
' that area's number. After the areas, mostly one "key/value" line is appended per setting, with
' lines starting "*" opening groups and dashed lines between groups. Besides returning the text,
' it overwrites the split position fields and thins blank lines in the remark of
' TheTextFormatParam(10).
Imports System.Runtime
Imports System.Runtime.Serialization.Formatters.Binary
Imports NXOpen.UF
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.BlockStyler
Imports System.Text
Imports System.Math

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the whole snapshot as a string and writes nothing to disk itself. It has three side
    ''' effects: it runs all ten GotFocus handlers, it copies the current splitter distances into
    ''' the Split…Pos fields, and it rewrites TheTextFormatParam(10).OtherModify. The key text on
    ''' each line is what appears in the output. Because several keys differ from the field they
    ''' carry, keep each key paired with its value exactly as written.
    ''' </summary>
    Private Function PrepareToSave() As String
        ' Shared loop counter, reused by the AutoCAD name loop, the link expression join and the
        ' combined character block.
        Dim I As Integer
        ' sender and e stay Nothing because the GotFocus handlers below are called directly rather
        ' than raised by a real focus change.
        Dim sender As System.Object = Nothing
        Dim e As System.EventArgs = Nothing
        Dim TWorldXAxisArc As Double()
        Dim TWorldYAxisArc As Double()
        Dim TheOriginDistance As Double()
        ' ReDim with an upper bound of 2 gives each array the three indices 0 to 2, one per
        ' coordinate.
        ReDim TWorldXAxisArc(2)
        ReDim TWorldYAxisArc(2)
        ReDim TheOriginDistance(2)
        ' The origin (0,0,0), the point (1,0,0) and the point (0,1,0) are set up so that mapping
        ' them gives the position of the origin and of one point along each of the first two axes.
        TheOriginDistance(0) = 0
        TheOriginDistance(1) = 0
        TheOriginDistance(2) = 0
        TWorldXAxisArc(0) = 1
        TWorldXAxisArc(1) = 0
        TWorldXAxisArc(2) = 0
        TWorldYAxisArc(0) = 0
        TWorldYAxisArc(1) = 1
        TWorldYAxisArc(2) = 0
        ' Each array is passed to MapWCS_to_ACS and its contents are read back afterwards, so the
        ' three calls must come before the subtractions.
        Call MapWCS_to_ACS(TheOriginDistance)
        Call MapWCS_to_ACS(TWorldXAxisArc)
        Call MapWCS_to_ACS(TWorldYAxisArc)
        ' Subtracting the mapped origin turns the mapped axis point into a direction, so any shift
        ' between the two systems cancels. For example, if the mapping only moved points by
        ' (10,5,0), the X point maps to (11,5,0) and the origin to (10,5,0), and the difference is
        ' (1,0,0).
        TWorldXAxisArc(0) = TWorldXAxisArc(0) - TheOriginDistance(0)
        TWorldXAxisArc(1) = TWorldXAxisArc(1) - TheOriginDistance(1)
        TWorldXAxisArc(2) = TWorldXAxisArc(2) - TheOriginDistance(2)
        ' The X direction goes through UnitVect before it is written out under the MatrixWcs key
        ' further down.
        Call UnitVect(TWorldXAxisArc)
        ' Same subtraction for the Y direction; it must use the mapped origin, not the raw one.
        TWorldYAxisArc(0) = TWorldYAxisArc(0) - TheOriginDistance(0)
        TWorldYAxisArc(1) = TWorldYAxisArc(1) - TheOriginDistance(1)
        TWorldYAxisArc(2) = TWorldYAxisArc(2) - TheOriginDistance(2)
        Call UnitVect(TWorldYAxisArc)

        Dim sbARC As New System.Text.StringBuilder
        sbARC.Clear()
        ' Area 1 is laid out differently from the others. It gets no marker line and no dashed
        ' line in front; its text is followed by a dashed line and then the marker for area 2.
        RtBox1_GotFocus(sender, e)    '回到1区
        ' The second argument is the area's number, 1 to 10, and matches the box passed in.
        sbARC.Append(SubProgramPrepareToSave(RtBox1, 1) + vbCrLf)  '对话框--1
        sbARC.Append("-------------------------" + vbCrLf)
        ' Areas 2 to 10 each follow the same four-step pattern: marker line naming the area
        ' number, dashed line, the area's text, dashed line. Anything reading this text relies on
        ' that order.
        sbARC.Append(">>>@@@---以下为数据区2---@@@" + vbCrLf)
        ' The handler always runs before SubProgramPrepareToSave reads the same box, for every
        ' area.
        RtBox2_GotFocus(sender, e)
        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(SubProgramPrepareToSave(RtBox2, 2) + vbCrLf)  '对话框--2
        sbARC.Append("-------------------------" + vbCrLf)

        sbARC.Append(">>>@@@---以下为数据区3---@@@" + vbCrLf)
        RtBox3_GotFocus(sender, e)
        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(SubProgramPrepareToSave(RtBox3, 3) + vbCrLf)  '对话框--3
        sbARC.Append("-------------------------" + vbCrLf)

        sbARC.Append(">>>@@@---以下为数据区4---@@@" + vbCrLf)
        RtBox4_GotFocus(sender, e)
        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(SubProgramPrepareToSave(RtBox4, 4) + vbCrLf)  '对话框--4
        sbARC.Append("-------------------------" + vbCrLf)

        sbARC.Append(">>>@@@---以下为数据区5---@@@" + vbCrLf)
        RtBox5_GotFocus(sender, e)
        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(SubProgramPrepareToSave(RtBox5, 5) + vbCrLf)   '对话框--5
        sbARC.Append("-------------------------" + vbCrLf)

        sbARC.Append(">>>@@@---以下为数据区6---@@@" + vbCrLf)
        RtBox6_GotFocus(sender, e)
        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(SubProgramPrepareToSave(RtBox6, 6) + vbCrLf)   '对话框--6
        sbARC.Append("-------------------------" + vbCrLf)

        sbARC.Append(">>>@@@---以下为数据区7---@@@" + vbCrLf)
        RtBox7_GotFocus(sender, e)
        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(SubProgramPrepareToSave(RtBox7, 7) + vbCrLf)   '对话框--7
        sbARC.Append("-------------------------" + vbCrLf)

        sbARC.Append(">>>@@@---以下为数据区8---@@@" + vbCrLf)
        RtBox8_GotFocus(sender, e)
        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(SubProgramPrepareToSave(RtBox8, 8) + vbCrLf)    '对话框--8
        sbARC.Append("-------------------------" + vbCrLf)

        sbARC.Append(">>>@@@---以下为数据区9---@@@" + vbCrLf)
        RtBox9_GotFocus(sender, e)
        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(SubProgramPrepareToSave(RtBox9, 9) + vbCrLf)     '对话框--9
        sbARC.Append("-------------------------" + vbCrLf)

        sbARC.Append(">>>@@@---以下为数据区10---@@@" + vbCrLf)
        RtBox10_GotFocus(sender, e)
        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(SubProgramPrepareToSave(RtBox10, 10) + vbCrLf)     '对话框--10
        sbARC.Append("-------------------------" + vbCrLf)

        '------缩放比例
        sbARC.Append("*缩放比例/" + vbCrLf)
        ' ZoomFactor and the other numbers in this text go through ToString with the current
        ' culture, so the text has to be read back under the same number format. The line
        ' widths are the exception: they are written with the invariant culture for Val.
        sbARC.Append(" 一区/" + Me.RtBox1.ZoomFactor.ToString + vbCrLf)
        ' One zoom line per area follows, in area order 1 to 10, each key naming its area.
        sbARC.Append(" 二区/" + Me.RtBox2.ZoomFactor.ToString + vbCrLf)
        sbARC.Append(" 三区/" + Me.RtBox3.ZoomFactor.ToString + vbCrLf)
        sbARC.Append(" 四区/" + Me.RtBox4.ZoomFactor.ToString + vbCrLf)
        sbARC.Append(" 五区/" + Me.RtBox5.ZoomFactor.ToString + vbCrLf)
        sbARC.Append(" 六区/" + Me.RtBox6.ZoomFactor.ToString + vbCrLf)
        sbARC.Append(" 七区/" + Me.RtBox7.ZoomFactor.ToString + vbCrLf)
        sbARC.Append(" 八区/" + Me.RtBox8.ZoomFactor.ToString + vbCrLf)
        sbARC.Append(" 九区/" + Me.RtBox9.ZoomFactor.ToString + vbCrLf)
        sbARC.Append(" 十区/" + Me.RtBox10.ZoomFactor.ToString + vbCrLf)
        ' The dashed line closes the zoom group before the next "*" header.
        sbARC.Append("-------------------------" + vbCrLf)

        '-------隐形字符对话框的数据
        sbARC.Append("*隐形字符对话框数据/" + vbCrLf)
        ' Width, height and zoom of the hidden-character dialog are written from the fields that
        ' hold them, not read from a live dialog.
        sbARC.Append(" 对话框宽度/" + InsertHideCharFormWidth.ToString + vbCrLf)
        sbARC.Append(" 对话框高度/" + insertHideCharFormHeigth.ToString + vbCrLf)
        sbARC.Append(" 字符缩放比例/" + InsertHideCharFormZoom.ToString + vbCrLf)
        sbARC.Append("-------------------------" + vbCrLf)
        '-------

        '-------字体排布的方位信息
        sbARC.Append("*字体排布方位信息/" + vbCrLf)
        ' These values are written straight from the text boxes as typed, so an empty box gives a
        ' key with nothing after the slash.
        sbARC.Append(" 排布角度/" + TextBox_RotAngle.Text + vbCrLf)
        sbARC.Append(" 相位/" + TextBoxPhase.Text + vbCrLf)
        sbARC.Append(" 中心点坐标X/" + TextBox_X.Text + vbCrLf)
        sbARC.Append(" 中心点坐标Y/" + TextBox_Y.Text + vbCrLf)
        sbARC.Append(" 中心点坐标Z/" + TextBox_Z.Text + vbCrLf)
        sbARC.Append(" TotalAngLocat/" + TextBox_TotalAngle.Text + vbCrLf)
        ' The on/off flag and its value are written as separate lines, so both are kept even when
        ' the flag is off.
        sbARC.Append(" TotalRotAngleOn/" + TotalRotAngleOn.ToString + vbCrLf)
        sbARC.Append(" TotalRotAngleValue/" + TotalRotAngle.ToString + vbCrLf)
        sbARC.Append(" TotalRadiusOn/" + TotalRadiusOn.ToString + vbCrLf)
        ' Radius_0 is written here under TotalRadius and again later under HZK_RAD_0, so both keys
        ' always carry the same number.
        sbARC.Append(" TotalRadius/" + Radius_0.ToString + vbCrLf)
        sbARC.Append(" RotCenterByArc_Z_Offset/" + RotCenterByArc_Z_Offset.ToString + vbCrLf) '201.08.05
        sbARC.Append(" ArcAlignTotalType/" + ArcAlignTotalType.ToString + vbCrLf)  '2019.11.09
        ' The fields ending in Str are appended as strings without conversion, keeping the text
        ' exactly as stored.
        sbARC.Append(" ArcAlignOffsetTotalValueStr/" + ArcAlignOffsetTotalValueStr + vbCrLf)
        sbARC.Append(" ArcAlignType/" + ArcAlignType.ToString + vbCrLf)
        sbARC.Append(" ArcAlignOffsetValueStr/" + ArcAlignOffsetValueStr + vbCrLf)
        sbARC.Append(" ArcAlignLinkType/" + ArcAlignLinkType.ToString + vbCrLf)
        sbARC.Append(" ArcAlignLinkOffsetValueStr/" + ArcAlignLinkOffsetValueStr + vbCrLf)
        sbARC.Append(" ArcAlignRadTotalType/" + ArcAlignRadTotalType.ToString + vbCrLf)  '2019.11.09
        sbARC.Append(" ArcAlignRadOffsetTotalValueStr/" + ArcAlignRadOffsetTotalValueStr + vbCrLf)
        sbARC.Append(" ArcAlignRadType/" + ArcAlignRadType.ToString + vbCrLf)
        sbARC.Append(" ArcAlignRadOffsetValueStr/" + ArcAlignRadOffsetValueStr + vbCrLf)
        sbARC.Append(" ArcAlignRadLinkType/" + ArcAlignRadLinkType.ToString + vbCrLf)
        sbARC.Append(" ArcAlignRadLinkOffsetValueStr/" + ArcAlignRadLinkOffsetValueStr + vbCrLf)
        sbARC.Append("-------------------------" + vbCrLf)
        '-------

        '-------内部数据设定
        sbARC.Append("*内部数据设定/" + vbCrLf)
        ' The key MinLengthOfLine carries MaxSplineDivLengthOfCurve; the key, not the field name,
        ' is what appears in the output.
        sbARC.Append(" MinLengthOfLine/" + MaxSplineDivLengthOfCurve.ToString + vbCrLf)
        ' The key SECTION carries ArcMaxExplodeAngle.
        sbARC.Append(" SECTION/" + ArcMaxExplodeAngle.ToString + vbCrLf)
        sbARC.Append(" MaxDivChordOfCurve/" + MaxSplineDivChordOfCurve.ToString + vbCrLf)

        ' The flag comes first, then the two tolerance values, so the values are kept whether or
        ' not the flag is set.
        sbARC.Append(" UseCustomTolearnce/" + UseCustomTolearnce.ToString + vbCrLf)
        sbARC.Append(" LineTolearnce/" + TheLineTolearnce.ToString + vbCrLf)
        sbARC.Append(" AngleTolearnce/" + TheAngleTolearnce.ToString + vbCrLf)

        sbARC.Append(" TheDistTolScale/" + TheDistTolScale.ToString + vbCrLf)
        sbARC.Append(" TheAngleTolScale/" + TheAngleTolScale.ToString + vbCrLf)

        sbARC.Append(" LineMinLenInFontLib/" + LineMinLenInFontLib.ToString + vbCrLf)
        sbARC.Append(" MaxLenInLib/" + MaxLenInLib.ToString + vbCrLf)
        sbARC.Append(" CurveThinkToTanAngle/" + CurveThinkToTanAngle.ToString + vbCrLf) '2019.11.21
        sbARC.Append(" CurveThinkToLineCharHeigthPercetLen/" + CurveThinkToLineCharHeigthPercetLen.ToString + vbCrLf) '2021.05.24
        sbARC.Append(" CurveThinkToArcCharHeigthPercentLen/" + CurveThinkToArcCharHeigthPercentLen.ToString + vbCrLf) '2021.05.24
        sbARC.Append(" OffsetTolearnceScale/" + OffsetTolearnceScale.ToString + vbCrLf)
        sbARC.Append(" MinSplinePtIndex/" + MinSplinePtIndex.ToString + vbCrLf)
        sbARC.Append(" MaxSplineDivAngleOfCurve/" + MaxSplineDivAngleOfCurve.ToString + vbCrLf)
        sbARC.Append(" ArcMaxExplodeLength/" + ArcMaxExplodeLength.ToString + vbCrLf)

        sbARC.Append("-------------------------" + vbCrLf)

        ' Four groups of nine lines follow, each covering the indices 2 to 10 in the same order:
        ' the Use flags, the angle text boxes, the align values and the arc text boxes.
        sbARC.Append(" Use2AngleToOne/" + Use2AngleToOne.ToString + vbCrLf)
        sbARC.Append(" Use3AngleToOne/" + Use3AngleToOne.ToString + vbCrLf)
        sbARC.Append(" Use4AngleToOne/" + Use4AngleToOne.ToString + vbCrLf)
        sbARC.Append(" Use5AngleToOne/" + Use5AngleToOne.ToString + vbCrLf)
        sbARC.Append(" Use6AngleToOne/" + Use6AngleToOne.ToString + vbCrLf)
        sbARC.Append(" Use7AngleToOne/" + Use7AngleToOne.ToString + vbCrLf)
        sbARC.Append(" Use8AngleToOne/" + Use8AngleToOne.ToString + vbCrLf)
        sbARC.Append(" Use9AngleToOne/" + Use9AngleToOne.ToString + vbCrLf)
        sbARC.Append(" Use10AngleToOne/" + Use10AngleToOne.ToString + vbCrLf)

        ' The angle and arc entries come from text boxes and are written as typed, not as parsed
        ' numbers.
        sbARC.Append(" Angle2ToOne/" + Ang2ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Angle3ToOne/" + Ang3ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Angle4ToOne/" + Ang4ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Angle5ToOne/" + Ang5ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Angle6ToOne/" + Ang6ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Angle7ToOne/" + Ang7ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Angle8ToOne/" + Ang8ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Angle9ToOne/" + Ang9ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Angle10ToOne/" + Ang10ToOneTextBox.Text + vbCrLf)

        sbARC.Append(" Angle2AlignValue/" + Angle2AlignValue.ToString + vbCrLf)
        sbARC.Append(" Angle3AlignValue/" + Angle3AlignValue.ToString + vbCrLf)
        sbARC.Append(" Angle4AlignValue/" + Angle4AlignValue.ToString + vbCrLf)
        sbARC.Append(" Angle5AlignValue/" + Angle5AlignValue.ToString + vbCrLf)
        sbARC.Append(" Angle6AlignValue/" + Angle6AlignValue.ToString + vbCrLf)
        sbARC.Append(" Angle7AlignValue/" + Angle7AlignValue.ToString + vbCrLf)
        sbARC.Append(" Angle8AlignValue/" + Angle8AlignValue.ToString + vbCrLf)
        sbARC.Append(" Angle9AlignValue/" + Angle9AlignValue.ToString + vbCrLf)
        sbARC.Append(" Angle10AlignValue/" + Angle10AlignValue.ToString + vbCrLf)

        sbARC.Append(" Arc2ToOne/" + Arc2ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Arc3ToOne/" + Arc3ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Arc4ToOne/" + Arc4ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Arc5ToOne/" + Arc5ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Arc6ToOne/" + Arc6ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Arc7ToOne/" + Arc7ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Arc8ToOne/" + Arc8ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Arc9ToOne/" + Arc9ToOneTextBox.Text + vbCrLf)
        sbARC.Append(" Arc10ToOne/" + Arc10ToOneTextBox.Text + vbCrLf)

        sbARC.Append("-------------------------" + vbCrLf)
        ' Checked.ToString gives "True" or "False".
        sbARC.Append(" ChkPartOneBoundary/" + ChkPartOneBoundary.Checked.ToString + vbCrLf)
        sbARC.Append(" CheckBoxCylinder/" + CheckBoxCylinder.Checked.ToString + vbCrLf)
        sbARC.Append(" TheUpdateID/" + TheUpdateID.ToString + vbCrLf)
        sbARC.Append(" RadialScaleOpen/" + RadialScaleOpen.ToString + vbCrLf)
        sbARC.Append(" RadialScaleUseCharHeight/" + RadialScaleUseCharHeight.ToString + vbCrLf)
        sbARC.Append(" RadialBeltUse/" + RadialBeltUse.ToString + vbCrLf)
        sbARC.Append(" RadialIniScaleValue/" + RadialIniScaleValue.ToString + vbCrLf)
        sbARC.Append(" RadialBeltWidth/" + RadialBeltWidthStr + vbCrLf)
        sbARC.Append(" ScaleRadialValue/" + ScaleRadialValue.ToString + vbCrLf)   '------
        sbARC.Append(" CHK_HZK/" + Chk_HZK.Checked.ToString + vbCrLf)
        sbARC.Append(" CheckBoxMirrorText/" + CheckBoxMirrorText.Checked.ToString + vbCrLf)
        sbARC.Append(" HZK_NAME/" + HZK_Data_All.Hzk_Name + vbCrLf)
        sbARC.Append(" HZK_TYPE/" + HZK_Data_All.Type.ToString + vbCrLf)
        ' The _Bak copies of arc length and width are the ones written here, not the live values.
        sbARC.Append(" HZK_ARCLEN/" + HZK_Data_All.ArcLengthOfCenLine_Bak.ToString + vbCrLf)  '2014.4.6 _Bak
        sbARC.Append(" HZK_WIDTH/" + HZK_Data_All.Width_Bak.ToString + vbCrLf)   '2014.4.6 _Bak
        sbARC.Append(" HZK_RAD/" + HZK_Data_All.CornerRadius.ToString + vbCrLf)
        sbARC.Append(" HZK_RAD2/" + HZK_Data_All.CornerRadius2.ToString + vbCrLf)
        sbARC.Append(" Left_Right_Angle/" + HZK_Data_All.Left_Right_Angle.ToString + vbCrLf)
        sbARC.Append(" HZK_BD_CNT/" + HZK_Data_All.BoundaryCount.ToString + vbCrLf)
        sbARC.Append(" HZK_BD_OFT/" + HZK_Data_All.BoundaryOffset.ToString + vbCrLf)
        sbARC.Append(" HZK_RADIUS_DELAT/" + HZK_Data_All.RadiusDelat + vbCrLf)
        sbARC.Append(" HZK_ANG_DELAT/" + HZK_Data_All.AngleDelat.ToString + vbCrLf)
        sbARC.Append(" HZK_ARCLEN_DELAT/" + HZK_Data_All.ArcLenDelat + vbCrLf)
        sbARC.Append(" HZK_USELEN_DELAT/" + HZK_Data_All.UseArcLenDelat.ToString + vbCrLf)
        ' Same Radius_0 as under TotalRadius.
        sbARC.Append(" HZK_RAD_0/" + Radius_0.ToString + vbCrLf)
        sbARC.Append(" HZK_DRAW_CEN/" + HZK_Data_All.DrawCenterLine.ToString + vbCrLf)
        ' HZK_CEN_EXT comes from HZK_Data_All, while the CenterLineExten key further down comes
        ' from the TextBox_CenExten text box; the two can differ.
        sbARC.Append(" HZK_CEN_EXT/" + HZK_Data_All.CenterLineExten.ToString + vbCrLf)
        sbARC.Append(" HZK_ARC_ARR_NUM/" + HZK_Data_All.ArcArrayNum.ToString + vbCrLf)
        sbARC.Append(" HZK_ARC_ARR_LEN/" + HZK_Data_All.ArcArrayLen.ToString + vbCrLf)
        sbARC.Append(" HZK_FixedType/" + HZK_Data_All.FixedType.ToString + vbCrLf)
        sbARC.Append(" HZK_FixedLength/" + HZK_Data_All.FixedLength.ToString + vbCrLf)
        sbARC.Append(" HZK_Hzk_AutoUpd/" + HZK_Data_All.Hzk_AutoUpd.ToString + vbCrLf)
        sbARC.Append(" HZK_HzkToLine/" + HZK_Data_All.HzkToLine.ToString + vbCrLf)
        sbARC.Append(" HZK_DrawQiCao/" + HZK_Data_All.DrawQiCao.ToString + vbCrLf)
        sbARC.Append(" HZK_DrawDalbezoQiCao/" + HZK_Data_All.DrawDalbezoQiCao.ToString + vbCrLf)
        sbARC.Append(" HZK_VentFixedType/" + HZK_Data_All.VentFixedType.ToString + vbCrLf)
        sbARC.Append(" HZK_VentSideWidth/" + HZK_Data_All.VentSideWidth.ToString + vbCrLf)
        sbARC.Append(" HZK_VentSlotWidth/" + HZK_Data_All.VentSlotWidth.ToString + vbCrLf)
        sbARC.Append(" HZK_DrawDalbezoSection/" + HZK_Data_All.DrawDalbezoSection.ToString + vbCrLf)
        sbARC.Append(" HZK_GetDalbezoSectionData/" + HZK_Data_All.GetDalbezoSectionData.ToString + vbCrLf)
        sbARC.Append(" HZK_OffsetSideDistance/" + HZK_Data_All.OffsetSideDistance.ToString + vbCrLf)
        sbARC.Append(" HZK_AutoOffsetSideID/" + HZK_Data_All.AutoOffsetSideID.ToString + vbCrLf)
        sbARC.Append(" HZK_AutoHZK/" + HZK_Data_All.AutoHZK.ToString + vbCrLf)
        sbARC.Append(" HZK_CenLenAdd/" + HZK_Data_All.AutoHZK_CenLenAdd.ToString + vbCrLf)
        sbARC.Append(" HZK_RadiusAdd/" + HZK_Data_All.AutoHZK_RadiusAdd.ToString + vbCrLf)
        sbARC.Append(" UseHZKAutoNormalScale/" + HZK_Data_All.UseHZKAutoNormalScale.ToString + vbCrLf)
        sbARC.Append(" VirtualHzk/" + HZK_Data_All.VirtualHzk.ToString + vbCrLf)
        sbARC.Append(" FullCircleDia/" + HZK_Data_All.FullCircleDia.ToString + vbCrLf)
        sbARC.Append(" HzkThickType/" + HZK_Data_All.HzkThickType.ToString + vbCrLf)
        sbARC.Append(" MiddleThick/" + HZK_Data_All.HzkThickValue.ToString + vbCrLf)
        sbARC.Append(" BandWidth/" + HZK_Data_All.BandWidth.ToString + vbCrLf)
        sbARC.Append(" HoleTipDepth/" + HZK_Data_All.HoleTipDepth.ToString + vbCrLf)
        sbARC.Append(" HoleThreadDepth/" + HZK_Data_All.HoleThreadDepth.ToString + vbCrLf)
        sbARC.Append(" HoleDalbezoLinkDepth/" + HZK_Data_All.HoleDalbezoLinkDepth.ToString + vbCrLf)
        sbARC.Append(" HoleDia/" + HZK_Data_All.HoleDia.ToString + vbCrLf)
        sbARC.Append(" HoleCinkDia/" + HZK_Data_All.HoleSinkDia.ToString + vbCrLf)
        sbARC.Append(" HoleBoltIndex/" + HZK_Data_All.HoleBoltIndex.ToString + vbCrLf)
        sbARC.Append(" HoleNumManu/" + HZK_Data_All.HoleNumManu.ToString + vbCrLf)
        sbARC.Append(" HoleDiaManu/" + HZK_Data_All.HoleDiaManu.ToString + vbCrLf)
        sbARC.Append(" HoleToDraw/" + HZK_Data_All.HoleBoltToDraw.ToString + vbCrLf)

        sbARC.Append(" CreateNormalHzk/" + HZK_Data_All.CreateNormalHzk.ToString + vbCrLf)
        sbARC.Append(" NormalHzkDepth/" + HZK_Data_All.NormalHzkDepth.ToString + vbCrLf)
        sbARC.Append(" NormalHzkBotBoltLen/" + HZK_Data_All.NormalHzkBotBoltLen.ToString + vbCrLf)
        sbARC.Append(" NormalHzkBotBoltWidth/" + HZK_Data_All.NormalHzkBotBoltWidth.ToString + vbCrLf)
        sbARC.Append(" NormalHzkBotBoltDepth/" + HZK_Data_All.NormalHzkBotBoltDepth.ToString + vbCrLf)

        sbARC.Append(" HzkDefaultLayerID/" + HZK_Data_All.HzkDefaultLayerID.ToString + vbCrLf)
        sbARC.Append(" HzkLayer/" + HZK_Data_All.HzkLayer.ToString + vbCrLf)
        sbARC.Append(" HoleNumCount/" + HZK_Data_All.HoleNumCount.ToString + vbCrLf)

        sbARC.Append(" NormalHzkBotFaceType/" + HZK_Data_All.NormalHzkBotFaceType.ToString + vbCrLf)
        sbARC.Append(" NormalHzkBotBoltPos/" + HZK_Data_All.NormalHzkBotBoltPos.ToString + vbCrLf)

        sbARC.Append(" NormalHzkBotDepthType/" + HZK_Data_All.NormalHzkBotDepthType.ToString + vbCrLf)
        sbARC.Append(" NormalHzkBotShapType/" + HZK_Data_All.NormalHzkBotShapType.ToString + vbCrLf)
        sbARC.Append(" NormalHzkBotHoleDiameter/" + HZK_Data_All.NormalHzkBotHoleDiameter.ToString + vbCrLf)

        sbARC.Append(" HoleEndDist1/" + HZK_Data_All.HoleEndDist.ToString + vbCrLf)
        sbARC.Append(" HoleMove/" + HZK_Data_All.HoleMove.ToString + vbCrLf)

        sbARC.Append(" HoleAddUsed/" + HZK_Data_All.HoleAddUsed.ToString + vbCrLf)
        sbARC.Append(" HoleAddDist/" + HZK_Data_All.HoleAddDist.ToString + vbCrLf)

        ' These two indices are plain form fields, not members of HZK_Data_All, although they sit
        ' among the HZK entries.
        sbARC.Append(" HzkHoleMoveIndex/" + HzkHoleMoveIndex.ToString + vbCrLf)
        sbARC.Append(" HzkLinkHoleMoveIndex/" + HzkLinkHoleMoveIndex.ToString + vbCrLf)

        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(" CenterLineExten/" + TextBox_CenExten.Text + vbCrLf)
        ' All nine values go on one line. Each value is prefixed with "_" and its index, 1 to 9,
        ' giving "_1" + value1 + "_2" + value2 and so on up to "_9". Index 0 is not written.
        sbARC.Append(" FindPartCenter/" +
               "_1" + FindPartCenter(1).ToString +
               "_2" + FindPartCenter(2).ToString +
               "_3" + FindPartCenter(3).ToString +
               "_4" + FindPartCenter(4).ToString +
               "_5" + FindPartCenter(5).ToString +
               "_6" + FindPartCenter(6).ToString +
               "_7" + FindPartCenter(7).ToString +
               "_8" + FindPartCenter(8).ToString +
               "_9" + FindPartCenter(9).ToString + vbCrLf)
        ' Each of the five bottom hole arrays that follow is written for indices 0 to 5, six lines
        ' per array, with the index as the key suffix.
        sbARC.Append(" HzkBottomHoleDia_0/" + HzkBottomHoleDia(0).ToString + vbCrLf)
        sbARC.Append(" HzkBottomHoleDia_1/" + HzkBottomHoleDia(1).ToString + vbCrLf)
        sbARC.Append(" HzkBottomHoleDia_2/" + HzkBottomHoleDia(2).ToString + vbCrLf)
        sbARC.Append(" HzkBottomHoleDia_3/" + HzkBottomHoleDia(3).ToString + vbCrLf)
        sbARC.Append(" HzkBottomHoleDia_4/" + HzkBottomHoleDia(4).ToString + vbCrLf)
        sbARC.Append(" HzkBottomHoleDia_5/" + HzkBottomHoleDia(5).ToString + vbCrLf)

        sbARC.Append(" HzkBottomMholeDia_0/" + HzkBottomMholeDia(0).ToString + vbCrLf)
        sbARC.Append(" HzkBottomMholeDia_1/" + HzkBottomMholeDia(1).ToString + vbCrLf)
        sbARC.Append(" HzkBottomMholeDia_2/" + HzkBottomMholeDia(2).ToString + vbCrLf)
        sbARC.Append(" HzkBottomMholeDia_3/" + HzkBottomMholeDia(3).ToString + vbCrLf)
        sbARC.Append(" HzkBottomMholeDia_4/" + HzkBottomMholeDia(4).ToString + vbCrLf)
        sbARC.Append(" HzkBottomMholeDia_5/" + HzkBottomMholeDia(5).ToString + vbCrLf)

        sbARC.Append(" HzkBottomSinkDia_0/" + HzkBottomSinkDia(0).ToString + vbCrLf)
        sbARC.Append(" HzkBottomSinkDia_1/" + HzkBottomSinkDia(1).ToString + vbCrLf)
        sbARC.Append(" HzkBottomSinkDia_2/" + HzkBottomSinkDia(2).ToString + vbCrLf)
        sbARC.Append(" HzkBottomSinkDia_3/" + HzkBottomSinkDia(3).ToString + vbCrLf)
        sbARC.Append(" HzkBottomSinkDia_4/" + HzkBottomSinkDia(4).ToString + vbCrLf)
        sbARC.Append(" HzkBottomSinkDia_5/" + HzkBottomSinkDia(5).ToString + vbCrLf)

        sbARC.Append(" HzkBottomBoltMateLen_0/" + HzkBottomBoltMateLen(0).ToString + vbCrLf)
        sbARC.Append(" HzkBottomBoltMateLen_1/" + HzkBottomBoltMateLen(1).ToString + vbCrLf)
        sbARC.Append(" HzkBottomBoltMateLen_2/" + HzkBottomBoltMateLen(2).ToString + vbCrLf)
        sbARC.Append(" HzkBottomBoltMateLen_3/" + HzkBottomBoltMateLen(3).ToString + vbCrLf)
        sbARC.Append(" HzkBottomBoltMateLen_4/" + HzkBottomBoltMateLen(4).ToString + vbCrLf)
        sbARC.Append(" HzkBottomBoltMateLen_5/" + HzkBottomBoltMateLen(5).ToString + vbCrLf)

        sbARC.Append(" HzkBottomBoltHeadHeigth_0/" + HzkBottomBoltHeadHeigth(0).ToString + vbCrLf)
        sbARC.Append(" HzkBottomBoltHeadHeigth_1/" + HzkBottomBoltHeadHeigth(1).ToString + vbCrLf)
        sbARC.Append(" HzkBottomBoltHeadHeigth_2/" + HzkBottomBoltHeadHeigth(2).ToString + vbCrLf)
        sbARC.Append(" HzkBottomBoltHeadHeigth_3/" + HzkBottomBoltHeadHeigth(3).ToString + vbCrLf)
        sbARC.Append(" HzkBottomBoltHeadHeigth_4/" + HzkBottomBoltHeadHeigth(4).ToString + vbCrLf)
        sbARC.Append(" HzkBottomBoltHeadHeigth_5/" + HzkBottomBoltHeadHeigth(5).ToString + vbCrLf)

        ' Single value, not an array like the six-entry groups above it.
        sbARC.Append(" HzkBottomMinSinkDepth/" + HzkBottomMinSinkDepth.ToString + vbCrLf)

        sbARC.Append(" JoinCurve/" + JoinCurve.ToString + vbCrLf)                '2013.12.20
        ' The key DrawToDefaultLayer carries DrawToLayerType.
        sbARC.Append(" DrawToDefaultLayer/" + DrawToLayerType.ToString + vbCrLf)
        sbARC.Append(" CustomLayerToDraw/" + CustomLayerToDraw.ToString + vbCrLf)

        sbARC.Append("-------------------------" + vbCrLf)
        ' Unlike most group headers, this header and the colour and remark headers below carry no
        ' trailing slash.
        sbARC.Append("*启动模块代号" + vbCrLf)
        sbARC.Append(" DefaultModel/" + DefaultModel.ToString + vbCrLf)              '2013.9.10
        sbARC.Append(" TheLastFoucsBoxNum/" + TheLastFoucsBoxNum.ToString + vbCrLf)  '2013.9.21
        sbARC.Append("-------------------------" + vbCrLf)

        sbARC.Append("*颜色设置" + vbCrLf)                         '2013.9.10
        sbARC.Append(" UseLibOwenSetup/" + UseLibOwenSetup.ToString + vbCrLf)
        sbARC.Append(" UseCustomColor/" + UseCustomColor.ToString + vbCrLf)
        sbARC.Append(" TheCenterLineColor/" + TheCenterLineColor.ToString + vbCrLf)

        sbARC.Append("-------------------------" + vbCrLf)
        ' The live splitter distances are copied into the position fields first, and the lines
        ' below are written from those fields. After this call the fields therefore match the
        ' current layout. Reordering these two steps would write the previous positions.
        Split1234567890Pos = SplitRT1234567890.SplitterDistance
        Split34567890Pos = SplitRT34567890.SplitterDistance
        SplitAllPos = Split_UP.SplitterDistance
        SplitBottomPos = SplitBottom.SplitterDistance
        SplitTotalPos = SplitTotal.SplitterDistance
        Split3456Pos = SplitRT3456.SplitterDistance
        Split7890Pos = SplitRT7890.SplitterDistance
        Split12Pos = SplitRT12.SplitterDistance
        Split34Pos = SplitRT34.SplitterDistance
        Split56Pos = SplitRT56.SplitterDistance
        Split78Pos = SplitRT78.SplitterDistance
        Split90Pos = SplitRT90.SplitterDistance

        ' The write order here differs from the copy order above; the key names identify each
        ' splitter.
        sbARC.Append(" SplitAllPos/" + SplitAllPos.ToString + vbCrLf)
        sbARC.Append(" SplitBottomPos/" + SplitBottomPos.ToString + vbCrLf)
        sbARC.Append(" SplitTotalPos/" + SplitTotalPos.ToString + vbCrLf)
        sbARC.Append(" Split1234567890Pos/" + Split1234567890Pos.ToString + vbCrLf)
        sbARC.Append(" Split34567890Pos/" + Split34567890Pos.ToString + vbCrLf)
        sbARC.Append(" Split3456Pos/" + Split3456Pos.ToString + vbCrLf)
        sbARC.Append(" Split7890Pos/" + Split7890Pos.ToString + vbCrLf)
        sbARC.Append(" Split12Pos/" + Split12Pos.ToString + vbCrLf)
        sbARC.Append(" Split34Pos/" + Split34Pos.ToString + vbCrLf)
        sbARC.Append(" Split56Pos/" + Split56Pos.ToString + vbCrLf)
        sbARC.Append(" Split78Pos/" + Split78Pos.ToString + vbCrLf)
        sbARC.Append(" Split90Pos/" + Split90Pos.ToString + vbCrLf)

        '-----------------原点坐标定位
        Dim WcsOrigin() As Double
        ' Three entries, for the X, Y and Z of the WCS origin.
        ReDim WcsOrigin(2)
        ' Both tags start at zero and are filled in by the two NX Open UF calls below.
        Dim WcsTag As Tag = CType(0, Tag)
        Dim WcsMatrixTag As Tag = CType(0, Tag)
        ' AskWcs returns the tag of the current work coordinate system, and AskCsysInfo then fills
        ' its matrix tag and origin. The origin written here is the raw WCS origin from NX, while
        ' MatrixWcs below uses the vectors mapped at the top of the method.
        ufSess.Csys.AskWcs(WcsTag)
        ufSess.Csys.AskCsysInfo(WcsTag, WcsMatrixTag, WcsOrigin)
        sbARC.Append(" OriAcsX/" + WcsOrigin(0).ToString + vbCrLf)
        sbARC.Append(" OriAcsY/" + WcsOrigin(1).ToString + vbCrLf)
        sbARC.Append(" OriAcsZ/" + WcsOrigin(2).ToString + vbCrLf)

        ' Six numbers separated by ", ": X direction first, then Y direction. With a mapping that
        ' changes nothing, the line reads "1, 0, 0, 0, 1, 0".
        sbARC.Append(" MatrixWcs/" + TWorldXAxisArc(0).ToString + ", " + TWorldXAxisArc(1).ToString + ", " + TWorldXAxisArc(2).ToString + ", " + TWorldYAxisArc(0).ToString + ", " + TWorldYAxisArc(1).ToString + ", " + TWorldYAxisArc(2).ToString + vbCrLf)
        '------------------

        sbARC.Append("-------------------------" + vbCrLf)  '以下是给AutoCad汉字库用的参数

        ' The count line precedes the names so the number of following lines is known. There are
        ' HzkIndexForAcad + 1 of them: with 2, three names follow, and with -1, none.
        sbARC.Append(" HzkIndexForAcad/" + HzkIndexForAcad.ToString + vbCrLf)  '2013.11.30

        For I = 0 To HzkIndexForAcad
            ' Each name goes on its own line with only a leading space and no key.
            sbARC.Append(" " + HzkNameForAcad(I) + vbCrLf)  '2013.11.30
        Next

        ' This key has no leading space, unlike most value lines.
        sbARC.Append("WrapAutoBaseRadType/" + WrapAutoBaseRadType.ToString + vbCrLf)         '2013.12.11
        ' This "*" line carries its value on the same line, unlike the other group headers.
        sbARC.Append("*设计者/" + TextBox8.Text + vbCrLf)           '2013.12.18
        sbARC.Append(" CharFillAreaScale/" + CharFillAreaScale.ToString + vbCrLf)           '2014.2.8
        sbARC.Append(" SpaceCharDefaultWidthBy/" + SpaceCharDefaultWidthBy.ToString + vbCrLf)  '2014.4.9
        sbARC.Append(" TheArcTextUpdateType/" + TheArcTextUpdateType.ToString + vbCrLf)    '2020.02.10

        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append("*TotalRemarkStr" + vbCrLf)

        ' Every double line break becomes a single one, which drops the blank line but keeps the
        ' lines around it apart. For example, "a" + vbCrLf + vbCrLf + "b" becomes "a" + vbCrLf +
        ' "b". The stored remark itself is changed, not just the saved copy.
        TheTextFormatParam(10).OtherModify = TheTextFormatParam(10).OtherModify.Replace(vbCrLf + vbCrLf, vbCrLf)
        '--------2015.05.17
        If TheTextFormatParam(10).OtherModify.EndsWith(vbCrLf) = True Then
            ' A remark that already ends in a line break is appended as is; otherwise one break is
            ' added, so the dashed line after it always starts on its own line. For example, "abc"
            ' becomes "abc" + vbCrLf.
            sbARC.Append(TheTextFormatParam(10).OtherModify)                              '2014.7.15
        Else
            sbARC.Append(TheTextFormatParam(10).OtherModify + vbCrLf)
        End If
        sbARC.Append("-------------------------" + vbCrLf)
        sbARC.Append(" DrawDrftLabelText/" + DrawDrftLabelText.ToString + vbCrLf)          '2015.1.11
        sbARC.Append(" CreateLinkExpress/" + CreateLinkExpress.ToString + vbCrLf)                  '2015.5.1
        sbARC.Append(" UseSplineSlop/" + UseSplineSlop.ToString + vbCrLf)                          '2015.8.22
        sbARC.Append(" LongTanCurveJoinedID/" + LongTanCurveJoinedID.ToString + vbCrLf)            '2016.11.28

        ' thelength starts at -1, so if it is never set the loop body cannot run.
        Dim thelength As Integer = -1
        Dim TheAllString As String = ""
        Try
            ' The entries are joined with "|" between them and none after the last: {"a","b","c"}
            ' gives "a|b|c". An empty array gives -1 and an empty string. If the array is Nothing,
            ' reading Length throws, the Catch below swallows it, and the key is written with an
            ' empty value.
            thelength = TheLinkExpressToNX.Length - 1
            For I = 0 To thelength
                TheAllString = TheAllString + TheLinkExpressToNX(I)
                If I < thelength Then
                    TheAllString = TheAllString + "|"
                End If
            Next

        Catch ex As Exception
        End Try
        ' The join result is written whether or not the Try block completed.
        sbARC.Append(" TheLinkExpressToNX/" + TheAllString + vbCrLf)                                '2015.11.3
        sbARC.Append(" Hzk_Hole_Distance_Delat/" + Hzk_Hole_Distance_Delat.ToString + vbCrLf)      '2021.7.23
        sbARC.Append(" Hzk_Hole_Distance_Sink/" + Hzk_Hole_Distance_Sink.ToString + vbCrLf)        '2021.7.23

        sbARC.Append("-------------------------" + vbCrLf)
        ' The combined character block appears only when ModelBlock is 1 and TheCombinChar is set;
        ' otherwise nothing, not even the brace lines, is written.
        If ModelBlock = 1 Then
            If TheCombinChar IsNot Nothing Then
                Dim NumberComb As Integer
                NumberComb = TheCombinChar.Length - 1
                ' The brace lines bound the block. An empty array leaves just the opening and
                ' closing brace lines.
                sbARC.Append("{{{{{{{{{{{{{{{{{{{{{{{{{" + vbCrLf)
                For I = 0 To NumberComb
                    ' One "CombinChar=AllInOne" line per entry, so the first "=" splits the two
                    ' parts when the entry's own text has none.
                    sbARC.Append(TheCombinChar(I).CombinChar + "=" + TheCombinChar(I).AllInOne + vbCrLf)
                Next
                sbARC.Append("}}}}}}}}}}}}}}}}}}}}}}}}}" + vbCrLf)
            End If
        End If
        ' This closing line has no trailing line break and is the last line of the returned text.
        sbARC.Append("以上文字排列格式， 请勿改动")  '这是最后一行
        ' The text is only returned; the caller decides where it goes.
        Return sbARC.ToString
    End Function

End Class
