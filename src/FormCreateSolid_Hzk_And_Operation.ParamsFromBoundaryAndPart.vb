' Restores the settings of this form's controls from string user attributes stored in NX. The
' values come from the first boundary curve in LocalHzkBoubdaryCurve and from the work part
' reached through gate.TheWorkPart. Each stored string is mapped onto a control: text boxes take
' it as is, check boxes and radio buttons test it for "true", combo boxes take it as an index, and
' radio groups take it as an option number. Three numeric three-element arrays that describe a
' transform are also filled in. Errors are caught and ignored, so controls that were not reached
' keep whatever they held before the call.
Imports System.Management
Imports NXOpen


Partial Public Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

#Region "Function"
    ''' <summary>
    ''' Reads every value from LocalHzkBoubdaryCurve(0), so that element must already be set when
    ''' this runs. The reads are split into two independent Try blocks, each gated on its own marker
    ''' attribute. A curve that carries only the location and depth group, or only the CAM group,
    ''' still fills the controls of the group it has.
    ''' </summary>
    Private Sub GetHzkParamFromBoundary(ByVal ThisBoundaryCurve As NXOpen.Curve)
        ' Holds -1 and is passed as the index argument on many of the reads below. The literal -1
        ' passed on the other reads is the same value, so both forms read attributes in the same
        ' way.
        Dim CheckVisible As Integer = -1
        ' This first block covers the thickness-location option and four geometry text boxes. A
        ' failure here does not stop the second block from running.
        Try
            ' The presence of HZK_ThickLocationOpt is taken to mean that the four attributes read
            ' after the Select also exist.
            If LocalHzkBoubdaryCurve(0).HasUserAttribute("HZK_ThickLocationOpt", NXOpen.NXObject.AttributeType.String, -1) = True Then
                Dim HZK_ThickLocationOpt As Integer = 0
                ' CInt throws on text that is not numeric. The Catch then swallows the error and
                ' skips the four text-box reads below.
                HZK_ThickLocationOpt = CInt(LocalHzkBoubdaryCurve(0).GetUserAttribute("HZK_ThickLocationOpt", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                ' Stored values 0 to 4 each select one radio button: 0 mid, 1 thin, 2 thick, 3
                ' inside, 4 outside. Any other number matches no Case, so every radio button keeps
                ' its current state.
                Select Case HZK_ThickLocationOpt
                    Case 0
                        Rdb_OnMidThick.Checked = True
                    Case 2
                        Rdb_OnThick.Checked = True
                    Case 1
                        Rdb_OnThin.Checked = True
                    Case 3
                        Rdb_OnInside.Checked = True
                    Case 4
                        Rdb_OnOutSide.Checked = True
                End Select
                ' These four are copied as raw strings with no parsing, so even text that is not a
                ' number is shown unchanged.
                TextBoxDepth.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxDepth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxMateWidth.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxMateWidth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxSideOffsetValue.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxSideOffsetValue", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxSingleTaperAngle.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxSingleTaperAngle", NXOpen.NXObject.AttributeType.String, -1).StringValue
            End If
        Catch ex As Exception

        End Try
        ' This second block covers the toolpath, feed, tool and transform settings. Its reads run
        ' in sequence, so an exception from any read or conversion ends the block. Controls
        ' assigned before the failure keep their new values, and those after it keep their old
        ' ones.
        Try
            ' TextBoxMinDistToolTip acts as the marker for this whole group, so the later reads
            ' assume the other attributes were stored alongside it.
            If LocalHzkBoubdaryCurve(0).HasUserAttribute("TextBoxMinDistToolTip", NXOpen.NXObject.AttributeType.String, -1) = True Then
                TextBoxMinDistToolTip.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxMinDistToolTip", NXOpen.NXObject.AttributeType.String, -1).StringValue

                TextBoxStepOver_Finish.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxStepOver_Finish", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxLayerDepth_F.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxLayerDepth_F", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTopExtend_F.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTopExtend_F", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxBotExtend_F.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxBotExtend_F", NXOpen.NXObject.AttributeType.String, -1).StringValue

                TextBoxLayerDepth_Chmf.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxLayerDepth_Chmf", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTopExtend_Chmf.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTopExtend_Chmf", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxBotExtend_Chmf.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxBotExtend_Chmf", NXOpen.NXObject.AttributeType.String, -1).StringValue

                TextBoxLayerDepth_Offset.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxLayerDepth_Offset", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTopExtend_Offset.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTopExtend_Offset", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxBotExtend_Offset.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxBotExtend_Offset", NXOpen.NXObject.AttributeType.String, -1).StringValue

                TextBoxLayerDepth_K1.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxLayerDepth_K1", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTopExtend_K1.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTopExtend_K1", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxBotExtend_K1.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxBotExtend_K1", NXOpen.NXObject.AttributeType.String, -1).StringValue

                TextBoxLayerDepth_K2.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxLayerDepth_K2", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTopExtend_K2.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTopExtend_K2", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxBotExtend_K2.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxBotExtend_K2", NXOpen.NXObject.AttributeType.String, -1).StringValue

                TextBoxStock_F.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxStock_F", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxStock_Chmf.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxStock_Chmf", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxStock_Offset.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxStock_Offset", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxStock_K1.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxStock_K1", NXOpen.NXObject.AttributeType.String, -1).StringValue

                TextBoxHzkBlankThick.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxHzkBlankThick", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxHzkMinThick.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxHzkMinThick", NXOpen.NXObject.AttributeType.String, -1).StringValue
                ' Check boxes are set by testing the lower-cased text for "true". For example,
                ' "True" and "TRUE" give checked, while "False" or an empty value give unchecked.
                ' Any other text that contains "true" also counts as checked.
                CheckBoxBreakChp.Checked = LocalHzkBoubdaryCurve(0).GetUserAttribute("CheckBoxBreakChp", NXOpen.NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                TextBoxStep.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxStep", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxBoxRtrcto.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxBoxRtrcto", NXOpen.NXObject.AttributeType.String, -1).StringValue
                CheckBoxDell.Checked = LocalHzkBoubdaryCurve(0).GetUserAttribute("CheckBoxDell", NXOpen.NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                TextBoxDwell.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxDwell", NXOpen.NXObject.AttributeType.String, -1).StringValue

                CheckBoxChmfDwell.Checked = LocalHzkBoubdaryCurve(0).GetUserAttribute("CheckBoxChmfDwell", NXOpen.NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                TextBoxChmfDwell.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxChmfDwell", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxChmfSize.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxChmfSize", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxHoleDepth.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxHoleDepth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxMinDistToolTip.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxMinDistToolTip", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxDrillMinDist.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxDrillMinDist", NXOpen.NXObject.AttributeType.String, -1).StringValue

                TextBoxClearncePlan.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxClearncePlan", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxProg.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxProg", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxMth.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxMth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTool_Top_R.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTool_Top_R", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTool_Side_R.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTool_Side_R", NXOpen.NXObject.AttributeType.String, -1).StringValue
                ' The attribute key read here is TextBoxTool_MillFinished, not this control's own
                ' name. Any code that stores this value must use that key for the round trip to
                ' work.
                TextBoxTool_MillHalfFinished.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTool_MillFinished", NXOpen.NXObject.AttributeType.String, -1).StringValue

                TextBoxCutFeed_K1.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxCutFeed_K1", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxCutFeed_Offset.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxCutFeed_Offset", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxCutFeed_Chmf.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxCutFeed_Chmf", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxCutFeed_F.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxCutFeed_F", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxCutFeed_Finish.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxCutFeed_Finish", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxSpindleRPM_K1.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxSpindleRPM_K1", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxSpindleRPM_Offset.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxSpindleRPM_Offset", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxSpindleRPM_Chmf.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxSpindleRPM_Chmf", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxSpindleRPM_F.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxSpindleRPM_F", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxSpindleRPM_Finish.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxSpindleRPM_Finish", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxSpindleRPM_D.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxSpindleRPM_D", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxCutFeed_D.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxCutFeed_D", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxSpindleRPM_ZK.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxSpindleRPM_ZK", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxStock_JG.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxStock_JG", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxToolPathOverlapLen.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxToolPathOverlapLen", NXOpen.NXObject.AttributeType.String, -1).StringValue

                ' The spindle-type combo box is reset to its first entry before the reads below.
                ' If any read between here and the stored-index read fails, the box is left on
                ' entry 0 rather than on a stale choice.
                ComboBoxSpindleType.SelectedIndex = 0
                CheckBoxThreadTap.Checked = LocalHzkBoubdaryCurve(0).GetUserAttribute("CheckBoxThreadTap", NXOpen.NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                CheckBoxTapDelay.Checked = LocalHzkBoubdaryCurve(0).GetUserAttribute("CheckBoxTapDelay", NXOpen.NXObject.AttributeType.String, -1).StringValue.ToLower.Contains("true")
                TextBoxTapDelay.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTapDelay", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTapPitch.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTapPitch", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTapSpindleSpeed.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTapSpindleSpeed", NXOpen.NXObject.AttributeType.String, -1).StringValue
                ' The stored text is converted with CInt and used as the selected index. An index
                ' outside the item range makes the WinForms combo box throw
                ' ArgumentOutOfRangeException, which ends this block through the Catch.
                ComboBoxSpindleType.SelectedIndex = CInt(LocalHzkBoubdaryCurve(0).GetUserAttribute("ComboBoxSpindleType", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                ' The tool-compensation position and unit are restored the same way, as numeric
                ' indexes into their combo boxes. Their stored values must therefore match the
                ' current order of the items.
                ComboBoxToolCompPosition.SelectedIndex = CInt(LocalHzkBoubdaryCurve(0).GetUserAttribute("ComboBoxToolCompPosition", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)
                ComboBoxToolCompUnit.SelectedIndex = CInt(LocalHzkBoubdaryCurve(0).GetUserAttribute("ComboBoxToolCompUnit", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)
                TextBoxToolCompMinDist.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxToolCompMinDist", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue
                TextBoxToolCompMinAngle.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxToolCompMinAngle", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue
                CheckBoxToolCompSuppresIfMindist.Checked = LocalHzkBoubdaryCurve(0).GetUserAttribute("CheckBoxToolCompSuppresIfMindist", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue.ToLower.Contains("true")
                CheckBoxToolCompOutPlan.Checked = LocalHzkBoubdaryCurve(0).GetUserAttribute("CheckBoxToolCompOutPlan", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue.ToLower.Contains("true")
                CheckBoxToolCompOutContactData.Checked = LocalHzkBoubdaryCurve(0).GetUserAttribute("CheckBoxToolCompOutContactData", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue.ToLower.Contains("true")
                TextBoxToolCompAddressNum.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxToolCompAddressNum", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue
                TextBox_OffsetKongDao.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBox_OffsetKongDao", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue
                ' The stored text decides whether this panel is shown, using the same "true"
                ' substring test as the check boxes.
                Panel_KongDao.Visible = LocalHzkBoubdaryCurve(0).GetUserAttribute("Panel_KongDao", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue.ToLower.Contains("true")
                TextBoxTool_KongDao.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTool_KongDao", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue

                TextBoxProfileTolearnce.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxProfileTolearnce", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue
                TextBoxToolDiaPercen.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxToolDiaPercen", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue
                TextBoxCircleDia.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxCircleDia", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue
                ' Both radio buttons derive from the single RdbToolDiaPercent attribute, so
                ' exactly one of the pair ends up checked. For example, "True" checks
                ' RdbToolDiaPercent and clears RdbCircleDia, while "False" does the reverse.
                RdbToolDiaPercent.Checked = LocalHzkBoubdaryCurve(0).GetUserAttribute("RdbToolDiaPercent", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue.ToLower.Contains("true")
                RdbCircleDia.Checked = Not LocalHzkBoubdaryCurve(0).GetUserAttribute("RdbToolDiaPercent", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue.ToLower.Contains("true")

                TextBoxHoleDesignDepth.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxHoleDesignDepth", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue
                TextBoxCircleAngle.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxCircleAngle", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue
                TextBoxToolLenChangeAddressNum.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxToolLenChangeAddressNum", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue
                ' This read passes the literal -1 where its neighbours pass CheckVisible, which
                ' holds the same value.
                TextBoxNewBaseMcs.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxNewBaseMcs", NXOpen.NXObject.AttributeType.String, -1).StringValue
                CheckBoxTransFormByCsys.Checked = LocalHzkBoubdaryCurve(0).GetUserAttribute("CheckBoxTransFormByCsys", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue.ToLower.Contains("true")

                ' Val parses the leading number and returns 0 for text without one. For example,
                ' "12.5" gives 12.5 and "abc" gives 0. Bad text therefore becomes a zero component
                ' rather than an exception, and only a failed attribute read can stop this group.
                LocalTransFormIniPt(0) = Val(LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalTransFormIniPt_0", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)

                ' Components 1 and 2 are read from LocalHzkBoubdaryCurve(0), like every other
                ' attribute in this block, so a single boundary curve is enough.
                LocalTransFormIniPt(1) = Val(LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalTransFormIniPt_1", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)

                LocalTransFormIniPt(2) = Val(LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalTransFormIniPt_2", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)

                ' The X direction vector is stored as three separate attributes with suffixes _0
                ' to _2. They are read into LocalTransFormVectX in the same component order.
                LocalTransFormVectX(0) = Val(LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalTransFormVectX_0", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)

                LocalTransFormVectX(1) = Val(LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalTransFormVectX_1", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)

                LocalTransFormVectX(2) = Val(LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalTransFormVectX_2", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)

                ' The Y direction vector follows the same three-attribute pattern into
                ' LocalTransFormVectY. Together with the origin above, the arrays hold the point
                ' and the two axis vectors read for this transform.
                LocalTransFormVectY(0) = Val(LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalTransFormVectY_0", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)

                LocalTransFormVectY(1) = Val(LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalTransFormVectY_1", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)

                LocalTransFormVectY(2) = Val(LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalTransFormVectY_2", NXOpen.NXObject.AttributeType.String, CheckVisible).StringValue)

                ' These two tool fields come last in the block, so any earlier failure leaves them
                ' unchanged. GetSomeCamParamFromPart fills the same two controls from the work
                ' part.
                TextBox_FinishedMill.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBox_FinishedMill", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTool_QiCao.Text = LocalHzkBoubdaryCurve(0).GetUserAttribute("TextBoxTool_QiCao", NXOpen.NXObject.AttributeType.String, -1).StringValue

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills seven program, method and tool text boxes from attributes stored on gate.TheWorkPart.
    ''' It uses the same attribute keys as the boundary-curve reader and fills the same controls.
    ''' When both run, the values from whichever call runs later remain in these seven boxes.
    ''' </summary>
    Private Sub GetSomeCamParamFromPart()
        Try
            ' TextBoxProg on the work part is the marker for this group. Without it, nothing is
            ' read and the seven boxes keep their current text.
            If gate.TheWorkPart.HasUserAttribute("TextBoxProg", NXOpen.NXObject.AttributeType.String, -1) = True Then
                TextBoxProg.Text = gate.TheWorkPart.GetUserAttribute("TextBoxProg", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxMth.Text = gate.TheWorkPart.GetUserAttribute("TextBoxMth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTool_Top_R.Text = gate.TheWorkPart.GetUserAttribute("TextBoxTool_Top_R", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTool_Side_R.Text = gate.TheWorkPart.GetUserAttribute("TextBoxTool_Side_R", NXOpen.NXObject.AttributeType.String, -1).StringValue
                ' This read uses the same TextBoxTool_MillFinished key that
                ' GetHzkParamFromBoundary uses for this control, so both sources stay consistent.
                TextBoxTool_MillHalfFinished.Text = gate.TheWorkPart.GetUserAttribute("TextBoxTool_MillFinished", NXOpen.NXObject.AttributeType.String, -1).StringValue
                TextBoxTool_QiCao.Text = gate.TheWorkPart.GetUserAttribute("TextBoxTool_QiCao", NXOpen.NXObject.AttributeType.String, -1).StringValue
                ' If any earlier read in this block throws, the Catch leaves this and every later
                ' box unchanged, while boxes already assigned keep their new values.
                TextBox_FinishedMill.Text = gate.TheWorkPart.GetUserAttribute("TextBox_FinishedMill", NXOpen.NXObject.AttributeType.String, -1).StringValue
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
