' Saves the machining settings chosen on this form onto a boundary curve as NX string user
' attributes, one attribute per setting. SetCamAttribOnFormToHzkBoundary reads each control in a
' fixed order and writes its text, check state, selected index or array element. Its later writes
' go through SetDataFromGroupAttrib_Sub, which repeats the same set-title, set-value, write
' sequence. Both methods use the class member TheAttribInfo as a reusable buffer, so nothing else
' may change it between a title being set and the write that uses it. Values are stored as raw
' strings with no parsing, so a reader must convert and validate them itself.
Imports NXOpen.UF
Imports NXOpen
Imports System
Imports System.Math
Imports NXOpen.Assemblies
Imports NXOpen.Route
Imports NXOpen.Utilities
Imports NXOpen.Features

Partial Public Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

#Region "赋值"

    ''' <summary>
    ''' Copies every machining setting on the form onto the curve as string user attributes, so a
    ''' later step can read them back from the geometry alone. The title of each attribute is the
    ''' key a reader looks up, so renaming a title leaves curves tagged earlier under the old name.
    ''' All writes share the one TheAttribInfo field, so Title and StringValue must both be set
    ''' before each SetUserAttribute call, or the previous value is stored under the new title. Each
    ''' call uses NXOpen.Update.Option.Now, so NX updates once per attribute rather than once at the end.
    ''' </summary>
    Private Sub SetCamAttribOnFormToHzkBoundary(ByVal ThisCurve As Curve)
        ' Starts at 0, so if none of the five radio buttons is checked the curve is tagged the
        ' same as the mid-thickness choice.
        Dim ThickLocationCode As Integer = 0
        ' Select Case True tests the cases top to bottom and takes the first whose Checked is
        ' True, so if more than one were checked the earliest listed would win. The codes do not
        ' follow the order of the cases: thick maps to 2 and thin to 1. For example, with
        ' Rdb_OnThick checked the string "2" is stored, while inside and outside give 3 and 4.
        Select Case True
            Case Rdb_OnMidThick.Checked
                ThickLocationCode = 0
            Case Rdb_OnThick.Checked
                ThickLocationCode = 2
            Case Rdb_OnThin.Checked
                ThickLocationCode = 1
            Case Rdb_OnInside.Checked
                ThickLocationCode = 3
            Case Rdb_OnOutSide.Checked
                ThickLocationCode = 4
        End Select
        ' The thickness choice is stored as the decimal text of the code, "0" to "4", rather than
        ' as a control name, so a reader compares against these digits.
        TheAttribInfo.Title = "HZK_ThickLocationOpt"
        TheAttribInfo.StringValue = ThickLocationCode.ToString
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        ' For most entries from here on, the title is the name of the control whose value is
        ' stored. Each text box value is its Text exactly as typed, untrimmed and unchecked.
        TheAttribInfo.Title = "TextBoxDepth"
        TheAttribInfo.StringValue = TextBoxDepth.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxMateWidth"
        TheAttribInfo.StringValue = TextBoxMateWidth.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxSideOffsetValue"
        TheAttribInfo.StringValue = TextBoxSideOffsetValue.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxSingleTaperAngle"
        TheAttribInfo.StringValue = TextBoxSingleTaperAngle.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxMinDistToolTip"
        TheAttribInfo.StringValue = TextBoxMinDistToolTip.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxStepOver_Finish"
        TheAttribInfo.StringValue = TextBoxStepOver_Finish.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        ' Layer depth, top extend and bottom extend come in five sets, with the suffixes _F,
        ' _Chmf, _Offset, _K1 and _K2, written in that order. Each set uses the same three titles
        ' apart from its suffix.
        TheAttribInfo.Title = "TextBoxLayerDepth_F"
        TheAttribInfo.StringValue = TextBoxLayerDepth_F.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxTopExtend_F"
        TheAttribInfo.StringValue = TextBoxTopExtend_F.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxBotExtend_F"
        TheAttribInfo.StringValue = TextBoxBotExtend_F.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxLayerDepth_Chmf"
        TheAttribInfo.StringValue = TextBoxLayerDepth_Chmf.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxTopExtend_Chmf"
        TheAttribInfo.StringValue = TextBoxTopExtend_Chmf.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxBotExtend_Chmf"
        TheAttribInfo.StringValue = TextBoxBotExtend_Chmf.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxLayerDepth_Offset"
        TheAttribInfo.StringValue = TextBoxLayerDepth_Offset.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxTopExtend_Offset"
        TheAttribInfo.StringValue = TextBoxTopExtend_Offset.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxBotExtend_Offset"
        TheAttribInfo.StringValue = TextBoxBotExtend_Offset.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxLayerDepth_K1"
        TheAttribInfo.StringValue = TextBoxLayerDepth_K1.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxTopExtend_K1"
        TheAttribInfo.StringValue = TextBoxTopExtend_K1.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxBotExtend_K1"
        TheAttribInfo.StringValue = TextBoxBotExtend_K1.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxLayerDepth_K2"
        TheAttribInfo.StringValue = TextBoxLayerDepth_K2.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxTopExtend_K2"
        TheAttribInfo.StringValue = TextBoxTopExtend_K2.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxBotExtend_K2"
        TheAttribInfo.StringValue = TextBoxBotExtend_K2.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        ' Stock allowances follow for four of those suffixes: _F, _Chmf, _Offset and _K1. No _K2
        ' stock title is written.
        TheAttribInfo.Title = "TextBoxStock_F"
        TheAttribInfo.StringValue = TextBoxStock_F.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxStock_Chmf"
        TheAttribInfo.StringValue = TextBoxStock_Chmf.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxStock_Offset"
        TheAttribInfo.StringValue = TextBoxStock_Offset.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxStock_K1"
        TheAttribInfo.StringValue = TextBoxStock_K1.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        ' Blank thickness and minimum thickness are stored as typed; nothing in this method
        ' compares them with each other or with the depths above.
        TheAttribInfo.Title = "TextBoxHzkBlankThick"
        TheAttribInfo.StringValue = TextBoxHzkBlankThick.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxHzkMinThick"
        TheAttribInfo.StringValue = TextBoxHzkMinThick.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        ' Check boxes are stored with Boolean.ToString, which gives "True" or "False", so a reader
        ' can restore them with Boolean.Parse.
        TheAttribInfo.Title = "CheckBoxBreakChp"
        TheAttribInfo.StringValue = CheckBoxBreakChp.Checked.ToString
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxStep"
        TheAttribInfo.StringValue = TextBoxStep.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxBoxRtrcto"
        TheAttribInfo.StringValue = TextBoxBoxRtrcto.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        ' CheckBoxDell is paired with TextBoxDwell, and CheckBoxChmfDwell with TextBoxChmfDwell.
        ' The number is stored whatever the check state, so the stored number alone does not show
        ' whether it applies.
        TheAttribInfo.Title = "CheckBoxDell"
        TheAttribInfo.StringValue = CheckBoxDell.Checked.ToString
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxDwell"
        TheAttribInfo.StringValue = TextBoxDwell.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "CheckBoxChmfDwell"
        TheAttribInfo.StringValue = CheckBoxChmfDwell.Checked.ToString
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxChmfDwell"
        TheAttribInfo.StringValue = TextBoxChmfDwell.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxChmfSize"
        TheAttribInfo.StringValue = TextBoxChmfSize.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

        TheAttribInfo.Title = "TextBoxHoleDepth"
        TheAttribInfo.StringValue = TextBoxHoleDepth.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        ' TextBoxMinDistToolTip was already written earlier from the same control; this call
        ' writes that title again with the same text.
        TheAttribInfo.Title = "TextBoxMinDistToolTip"
        TheAttribInfo.StringValue = TextBoxMinDistToolTip.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxDrillMinDist"
        TheAttribInfo.StringValue = TextBoxDrillMinDist.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxClearncePlan"
        TheAttribInfo.StringValue = TextBoxClearncePlan.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        ' Program, MCS, method and tool entries are stored as the text typed, with no check here
        ' that anything of that name exists.
        TheAttribInfo.Title = "TextBoxProg"
        TheAttribInfo.StringValue = TextBoxProg.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxNewBaseMcs"
        TheAttribInfo.StringValue = TextBoxNewBaseMcs.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxMth"
        TheAttribInfo.StringValue = TextBoxMth.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxTool_Top_R"
        TheAttribInfo.StringValue = TextBoxTool_Top_R.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxTool_Side_R"
        TheAttribInfo.StringValue = TextBoxTool_Side_R.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        ' The title TextBoxTool_MillFinished carries the text of TextBoxTool_MillHalfFinished,
        ' while TextBox_FinishedMill is stored under its own title two entries later. Any reader
        ' keyed on these titles must keep this pairing.
        TheAttribInfo.Title = "TextBoxTool_MillFinished"
        TheAttribInfo.StringValue = TextBoxTool_MillHalfFinished.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBoxTool_QiCao"
        TheAttribInfo.StringValue = TextBoxTool_QiCao.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        TheAttribInfo.Title = "TextBox_FinishedMill"
        TheAttribInfo.StringValue = TextBox_FinishedMill.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        ' Feed and spindle speed entries reuse the stage suffixes from the depth groups (_K1,
        ' _Offset, _Chmf, _F) and add _Finish, _D and _ZK. The trailing comments name the stage
        ' each entry belongs to.
        TheAttribInfo.Title = "TextBoxCutFeed_K1"
        TheAttribInfo.StringValue = TextBoxCutFeed_K1.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '粗加工进给
        TheAttribInfo.Title = "TextBoxCutFeed_Offset"
        TheAttribInfo.StringValue = TextBoxCutFeed_Offset.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '中加工进给
        TheAttribInfo.Title = "TextBoxCutFeed_Chmf"
        TheAttribInfo.StringValue = TextBoxCutFeed_Chmf.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '倒角加工进给
        TheAttribInfo.Title = "TextBoxCutFeed_F"
        TheAttribInfo.StringValue = TextBoxCutFeed_F.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '精加工进给
        TheAttribInfo.Title = "TextBoxCutFeed_Finish"
        TheAttribInfo.StringValue = TextBoxCutFeed_Finish.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '精轮边1
        TheAttribInfo.Title = "TextBoxSpindleRPM_K1"
        TheAttribInfo.StringValue = TextBoxSpindleRPM_K1.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '粗加工主轴转速
        TheAttribInfo.Title = "TextBoxSpindleRPM_Offset"
        TheAttribInfo.StringValue = TextBoxSpindleRPM_Offset.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '中加工主轴转速
        TheAttribInfo.Title = "TextBoxSpindleRPM_Chmf"
        TheAttribInfo.StringValue = TextBoxSpindleRPM_Chmf.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '倒角加工主轴转速
        TheAttribInfo.Title = "TextBoxSpindleRPM_F"
        TheAttribInfo.StringValue = TextBoxSpindleRPM_F.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '精加工主轴转速
        TheAttribInfo.Title = "TextBoxSpindleRPM_Finish"
        TheAttribInfo.StringValue = TextBoxSpindleRPM_Finish.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '精轮边2
        TheAttribInfo.Title = "TextBoxSpindleRPM_D"
        TheAttribInfo.StringValue = TextBoxSpindleRPM_D.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '倒斜度加工主轴转速
        TheAttribInfo.Title = "TextBoxCutFeed_D"
        TheAttribInfo.StringValue = TextBoxCutFeed_D.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '倒斜度加工进给量
        TheAttribInfo.Title = "TextBoxSpindleRPM_ZK"
        TheAttribInfo.StringValue = TextBoxSpindleRPM_ZK.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '钻空主轴转速
        TheAttribInfo.Title = "TextBoxStock_JG"
        TheAttribInfo.StringValue = TextBoxStock_JG.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '精轮边够给量

        TheAttribInfo.Title = "TextBoxToolPathOverlapLen"
        TheAttribInfo.StringValue = TextBoxToolPathOverlapLen.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        ' Tapping uses two flags, stored as "True" or "False", and three numeric texts. The delay
        ' and pitch texts are written whether or not their flags are set.
        TheAttribInfo.Title = "CheckBoxThreadTap"
        TheAttribInfo.StringValue = CheckBoxThreadTap.Checked.ToString
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '螺纹攻牙
        TheAttribInfo.Title = "CheckBoxTapDelay"
        TheAttribInfo.StringValue = CheckBoxTapDelay.Checked.ToString
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '刚性攻牙
        TheAttribInfo.Title = "TextBoxTapDelay"
        TheAttribInfo.StringValue = TextBoxTapDelay.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '刚性攻牙暂停时间
        TheAttribInfo.Title = "TextBoxTapPitch"
        TheAttribInfo.StringValue = TextBoxTapPitch.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '攻牙螺距

        TheAttribInfo.Title = "TextBoxTapSpindleSpeed"
        TheAttribInfo.StringValue = TextBoxTapSpindleSpeed.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)    '攻牙主轴速度
        ' The spindle type is stored by SelectedIndex rather than by its text, so its meaning
        ' depends on the order of the combo box items. Reordering the items would change how
        ' curves tagged earlier read back. With nothing selected the index is -1, and "-1" is
        ' stored.
        TheAttribInfo.Title = "ComboBoxSpindleType"
        TheAttribInfo.StringValue = ComboBoxSpindleType.SelectedIndex.ToString
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        ' TextBoxProfileTolearnce is written here and again through the helper further down, both
        ' times from the same control.
        TheAttribInfo.Title = "TextBoxProfileTolearnce"
        TheAttribInfo.StringValue = TextBoxProfileTolearnce.Text
        ThisCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)


        ' The remaining writes go through SetDataFromGroupAttrib_Sub, which leaves the same result
        ' on the curve as the inline pattern above. The two combo boxes here are stored by index
        ' like ComboBoxSpindleType, so their item order is also part of the stored format.
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "ComboBoxToolCompPosition", ComboBoxToolCompPosition.SelectedIndex.ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "ComboBoxToolCompUnit", ComboBoxToolCompUnit.SelectedIndex.ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBoxToolCompMinDist", TextBoxToolCompMinDist.Text)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBoxToolCompMinAngle", TextBoxToolCompMinAngle.Text)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "CheckBoxToolCompSuppresIfMindist", CheckBoxToolCompSuppresIfMindist.Checked.ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "CheckBoxToolCompOutPlan", CheckBoxToolCompOutPlan.Checked.ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "CheckBoxToolCompOutContactData", CheckBoxToolCompOutContactData.Checked.ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "CheckBoxTransFormByCsys", CheckBoxTransFormByCsys.Checked.ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBoxToolCompAddressNum", TextBoxToolCompAddressNum.Text)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBoxToolLenChangeAddressNum", TextBoxToolLenChangeAddressNum.Text)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBox_OffsetKongDao", TextBox_OffsetKongDao.Text)
        ' Stores whether Panel_KongDao is visible, not a value the user typed. In Windows Forms,
        ' Visible reads False while the form or any parent container is hidden, so the result
        ' depends on when this method runs.
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "Panel_KongDao", Panel_KongDao.Visible.ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBoxTool_KongDao", TextBoxTool_KongDao.Text)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBoxProfileTolearnce", TextBoxProfileTolearnce.Text)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBoxToolDiaPercen", TextBoxToolDiaPercen.Text)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBoxCircleDia", TextBoxCircleDia.Text)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBoxCircleAngle", TextBoxCircleAngle.Text)
        ' The percent, circle diameter and circle angle texts are all stored whatever the state of
        ' RdbToolDiaPercent, which is itself recorded as "True" or "False".
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "RdbToolDiaPercent", RdbToolDiaPercent.Checked.ToString)

        Call SetDataFromGroupAttrib_Sub(ThisCurve, "TextBoxHoleDesignDepth", TextBoxHoleDesignDepth.Text)

        ' The three arrays LocalTransFormIniPt, LocalTransFormVectX and LocalTransFormVectY are
        ' flattened into nine attributes, one per element, with the index 0 to 2 as the title
        ' suffix. Each array must hold at least three elements or the index access fails partway
        ' through, after the earlier attributes are already on the curve. The text form is
        ' whatever ToString gives for the element type.
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "LocalTransFormIniPt_0", LocalTransFormIniPt(0).ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "LocalTransFormIniPt_1", LocalTransFormIniPt(1).ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "LocalTransFormIniPt_2", LocalTransFormIniPt(2).ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "LocalTransFormVectX_0", LocalTransFormVectX(0).ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "LocalTransFormVectX_1", LocalTransFormVectX(1).ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "LocalTransFormVectX_2", LocalTransFormVectX(2).ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "LocalTransFormVectY_0", LocalTransFormVectY(0).ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "LocalTransFormVectY_1", LocalTransFormVectY(1).ToString)
        Call SetDataFromGroupAttrib_Sub(ThisCurve, "LocalTransFormVectY_2", LocalTransFormVectY(2).ToString)

    End Sub

    ''' <summary>
    ''' Writes one string attribute to the curve through the shared TheAttribInfo buffer,
    ''' overwriting its Title and StringValue on every call. After it returns, the buffer still
    ''' holds this title and value. The curve is passed ByRef but never reassigned, so the caller's
    ''' variable is unchanged.
    ''' </summary>
    Private Sub SetDataFromGroupAttrib_Sub(ByRef ThisNcGroup As Curve, ByVal ThisTitle As String, ByVal ThisStrValue As String)
        ' Title is set before StringValue, and both before the write, so the write never pairs
        ' this value with the title left from the previous call.
        TheAttribInfo.Title = ThisTitle
        TheAttribInfo.StringValue = ThisStrValue
        ThisNcGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
    End Sub

#End Region


End Class
