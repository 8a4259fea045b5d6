' Saves the form's machining settings to a text profile whose path the caller supplies. One method
' reads text boxes, check boxes, radio buttons, combo boxes and tab controls, plus a few values
' from ModuleDALBEZO_Mill and other members of the form, and writes each as a key/value line in a
' fixed order. Text boxes give their raw Text, toggles give their Checked state, and selectors
' give their SelectedIndex. The form is only read, never changed.
Partial Public Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one line per setting as the key, a slash, then the raw value, with no escaping. Text
    ''' containing a line break therefore spans more than one line. Any exception is shown in a
    ''' message box, so a failure is reported. Lines written before the failure still
    ''' reach the file when it is closed.
    ''' </summary>
    Private Sub SaveDalbezoConfigFile(ByVal ThisFileName As String)
        ' Starts as Nothing so the Finally block can tell whether the writer was ever opened; if
        ' the constructor throws, sw stays Nothing and Close is skipped.
        Dim sw As System.IO.StreamWriter = Nothing
        ' One Try covers every write, so the first line that fails stops all later lines from
        ' being written.
        Try
            ' The False argument truncates an existing file instead of appending, so each save
            ' replaces the whole profile, and a missing file is created. A missing directory makes
            ' the constructor throw, and the Catch reports it. Encoding.Default is the platform's
            ' default encoding, so how non-ASCII text is stored depends on the machine doing the
            ' save.
            sw = New System.IO.StreamWriter(ThisFileName, False, System.Text.Encoding.Default)
            ' No key contains a slash, so the first slash on a line ends the key; a value such as
            ' "a/b" only adds slashes after it. Example: TextBoxOperName holding "OP1" writes
            ' "TextBoxOperName/OP1".
            sw.WriteLine("TextBoxOperName/" & TextBoxOperName.Text)
            ' Boolean.ToString gives "True" or "False", so every check box and radio button line
            ' carries one of those two words.
            sw.WriteLine("CheckBoxHilight/" & CheckBoxHilight.Checked.ToString)
            sw.WriteLine("TextBoxProg/" & TextBoxProg.Text)
            sw.WriteLine("TextBoxMcs/" & TextBoxMcs.Text)
            sw.WriteLine("TextBoxMcs2/" & TextBoxMcs2.Text)
            ' Text box values are not parsed or checked here, so an empty box writes the key and a
            ' bare slash, e.g. "TextBoxTool_R/".
            sw.WriteLine("TextBoxTool_R/" & TextBoxTool_R.Text)
            sw.WriteLine("TextBoxTool_F/" & TextBoxTool_F.Text)
            sw.WriteLine("TextBoxTool_Clear/" & TextBoxTool_Clear.Text)
            sw.WriteLine("TextBoxTool_MillFloor/" & TextBoxTool_MillFloor.Text)
            sw.WriteLine("TextBoxTool_PreDrill/" & TextBoxTool_PreDrill.Text)
            sw.WriteLine("TextBoxBaseToolDia/" & TextBoxBaseToolDia.Text)
            sw.WriteLine("CheckBoxToolAuto/" & CheckBoxToolAuto.Checked.ToString)
            sw.WriteLine("TextBoxTool_Hole/" & TextBoxTool_Hole.Text)
            sw.WriteLine("TextBoxTool_QC/" & TextBoxTool_QC.Text)
            sw.WriteLine("TextBoxTool_BackDrill/" & TextBoxTool_BackDrill.Text)
            sw.WriteLine("TextBoxTool_Chf/" & TextBoxTool_Chf.Text)
            sw.WriteLine("TextBoxMth/" & TextBoxMth.Text)
            ' The zero-based tab index is written as a number, e.g. "TabControlGroupSetup/1" when
            ' the second tab is selected.
            sw.WriteLine("TabControlGroupSetup/" & TabControlGroupSetup.SelectedIndex.ToString)
            sw.WriteLine("Rdb_Zvalue/" & Rdb_Zvalue.Checked.ToString)
            sw.WriteLine("TextBoxRelative/" & TextBoxRelative.Text)
            sw.WriteLine("TextBoxZvalue/" & TextBoxZvalue.Text)
            sw.WriteLine("TextBoxEngSafeDist/" & TextBoxEngSafeDist.Text)
            sw.WriteLine("CheckBoxEngOnShape/" & CheckBoxEngOnShape.Checked.ToString)
            sw.WriteLine("TextBoxClampAngle/" & TextBoxClampAngle.Text)
            sw.WriteLine("TextBoxPartStock_R/" & TextBoxPartStock_R.Text)
            sw.WriteLine("TextBoxPartStock_C/" & TextBoxPartStock_C.Text)
            sw.WriteLine("TextBoxPartStock_F/" & TextBoxPartStock_F.Text)
            sw.WriteLine("TextBoxPartStock_F2/" & TextBoxPartStock_F2.Text)
            sw.WriteLine("TextBoxFloorStock_R/" & TextBoxFloorStock_R.Text)
            sw.WriteLine("TextBoxFloorStock_C/" & TextBoxFloorStock_C.Text)
            sw.WriteLine("TextBoxFloorStock_F/" & TextBoxFloorStock_F.Text)
            sw.WriteLine("TextBoxFloorStock_F2/" & TextBoxFloorStock_F2.Text)
            ' The _R, _C, _F and _F2 groups each write four parallel values, one per line, in that
            ' suffix order.
            sw.WriteLine("TextBoxCommonDepth_R/" & TextBoxCommonDepth_R.Text)
            sw.WriteLine("TextBoxCommonDepth_C/" & TextBoxCommonDepth_C.Text)
            sw.WriteLine("TextBoxCommonDepth_F/" & TextBoxCommonDepth_F.Text)
            sw.WriteLine("TextBoxCommonDepth_F2/" & TextBoxCommonDepth_F2.Text)
            sw.WriteLine("TextBoxStepOver_R/" & TextBoxStepOver_R.Text)
            sw.WriteLine("TextBoxStepOver_C/" & TextBoxStepOver_C.Text)
            sw.WriteLine("TextBoxStepOver_F/" & TextBoxStepOver_F.Text)
            sw.WriteLine("TextBoxStepOver_F2/" & TextBoxStepOver_F2.Text)
            sw.WriteLine("TextBoxDepth/" & TextBoxDepth.Text)
            sw.WriteLine("TextBoxExtend_C/" & TextBoxExtend_C.Text)
            sw.WriteLine("TextBoxOverLapLen/" & TextBoxOverLapLen.Text)
            sw.WriteLine("TextBoxBottomGroveDepth/" & TextBoxBottomGroveDepth.Text)
            sw.WriteLine("TextBoxHoleDepth/" & TextBoxHoleDepth.Text)
            sw.WriteLine("CheckBox_R/" & CheckBox_R.Checked.ToString)
            sw.WriteLine("CheckBox_Clear/" & CheckBox_Clear.Checked.ToString)
            sw.WriteLine("CheckBox_F/" & CheckBox_F.Checked.ToString)
            sw.WriteLine("CheckBox_DM/" & CheckBox_DM.Checked.ToString)
            sw.WriteLine("CheckBox_QC/" & CheckBox_QC.Checked.ToString)
            sw.WriteLine("CheckBox_Hole/" & CheckBox_Hole.Checked.ToString)
            sw.WriteLine("CheckBoxBreakChp/" & CheckBoxBreakChp.Checked.ToString)
            sw.WriteLine("TextBoxStep/" & TextBoxStep.Text)
            sw.WriteLine("TextBoxBoxRtrcto/" & TextBoxBoxRtrcto.Text)
            sw.WriteLine("TextBoxDwell/" & TextBoxDwell.Text)
            sw.WriteLine("CheckBox_Back/" & CheckBox_Back.Checked.ToString)
            sw.WriteLine("CheckBoxBreakChpBack/" & CheckBoxBreakChpBack.Checked.ToString)
            sw.WriteLine("TextBoxBackStep/" & TextBoxBackStep.Text)
            sw.WriteLine("TextBoxBoxBackRtrcto/" & TextBoxBoxBackRtrcto.Text)
            sw.WriteLine("TextBoxBackDwell/" & TextBoxBackDwell.Text)
            sw.WriteLine("CheckBox_BackChf/" & CheckBox_BackChf.Checked.ToString)
            sw.WriteLine("CheckBox_BackChf2/" & CheckBox_BackChf2.Checked.ToString)
            sw.WriteLine("TextBoxSinkDia/" & TextBoxSinkDia.Text)
            sw.WriteLine("TextBoxChfDwell/" & TextBoxChfDwell.Text)
            sw.WriteLine("TextBoxToolDiaPercen/" & TextBoxToolDiaPercen.Text)
            sw.WriteLine("TextBoxCircleDia/" & TextBoxCircleDia.Text)
            sw.WriteLine("RdbToolDiaPercent/" & RdbToolDiaPercent.Checked.ToString)
            ' This value comes from ModuleDALBEZO_Mill, not from a control on this form, so it is
            ' saved as the module holds it at save time.
            sw.WriteLine("Mill_K_Type_VerLevel/" & ModuleDALBEZO_Mill.Mill_K_Type_VerLevel.ToString)
            sw.WriteLine("CheckBoxCreateSubProgram/" & CheckBoxCreateSubProgram.Checked.ToString)
            sw.WriteLine("TabControlCutMove/" & TabControlCutMove.SelectedIndex.ToString)
            ' A combo box with no selected item reports SelectedIndex -1, which is written as
            ' "-1", so these values range from -1 up to the item count minus one.
            sw.WriteLine("ComboBox_R/" & ComboBox_R.SelectedIndex.ToString)
            sw.WriteLine("ComboBox_C/" & ComboBox_C.SelectedIndex.ToString)
            sw.WriteLine("ComboBox_F/" & ComboBox_F.SelectedIndex.ToString)
            sw.WriteLine("ComboBox_F2/" & ComboBox_F2.SelectedIndex.ToString)
            sw.WriteLine("TextBoxCommonNum_R/" & TextBoxCommonNum_R.Text)
            sw.WriteLine("TextBoxCommonNum_C/" & TextBoxCommonNum_C.Text)
            sw.WriteLine("TextBoxCommonNum_F/" & TextBoxCommonNum_F.Text)
            sw.WriteLine("TextBoxCommonNum_F2/" & TextBoxCommonNum_F2.Text)
            sw.WriteLine("Rdb_CreateByCutterName/" & Rdb_CreateByCutterName.Checked.ToString)
            sw.WriteLine("Rdb_CreateByDalbezoName/" & Rdb_CreateByDalbezoName.Checked.ToString)
            sw.WriteLine("TextBox_K_Tag/" & TextBox_K_Tag.Text)
            sw.WriteLine("TextBox_Q_Tag/" & TextBox_Q_Tag.Text)
            sw.WriteLine("TextBox_C_Tag/" & TextBox_C_Tag.Text)
            sw.WriteLine("TextBox_D_Tag/" & TextBox_D_Tag.Text)
            sw.WriteLine("TextBox_QC_Tag/" & TextBox_QC_Tag.Text)
            sw.WriteLine("TextBox_DK_Tag/" & TextBox_DK_Tag.Text)
            sw.WriteLine("TextBox_DC_Tag/" & TextBox_DC_Tag.Text)
            sw.WriteLine("TextBox_CK_Tag/" & TextBox_CK_Tag.Text)
            sw.WriteLine("TextBox_DJ_Tag/" & TextBox_DJ_Tag.Text)
            sw.WriteLine("TextBox_DJ_Tag2/" & TextBox_DJ_Tag2.Text)
            sw.WriteLine("TextBoxMillMinDist_R/" & TextBoxMillMinDist_R.Text)
            sw.WriteLine("TextBoxMillMinDist_C/" & TextBoxMillMinDist_C.Text)
            sw.WriteLine("TextBoxMillMinDist_F1/" & TextBoxMillMinDist_F1.Text)
            sw.WriteLine("TextBoxMillMinDist_F2/" & TextBoxMillMinDist_F2.Text)
            sw.WriteLine("TextBoxMillMinDistB_R/" & TextBoxMillMinDistB_R.Text)
            sw.WriteLine("TextBoxMillMinDistB_C/" & TextBoxMillMinDistB_C.Text)
            sw.WriteLine("TextBoxMillMinDistB_F1/" & TextBoxMillMinDistB_F1.Text)
            sw.WriteLine("TextBoxMillMinDistB_F2/" & TextBoxMillMinDistB_F2.Text)
            ' These two lines let the & operator turn the Boolean into text, which gives the same
            ' "True"/"False" form as the ToString calls.
            sw.WriteLine("CheckBoxPreDrill/" & CheckBoxPreDrill.Checked)
            sw.WriteLine("Rdb_PreDrillCen/" & Rdb_PreDrillCen.Checked)
            ' LocalPreDrillPt needs at least three elements. An index past its end throws, the
            ' Catch shows the message, and every line before this one still reaches the file when
            ' the writer closes.
            sw.WriteLine("LocalPreDrillPt_0/" & LocalPreDrillPt(0))
            sw.WriteLine("LocalPreDrillPt_1/" & LocalPreDrillPt(1))
            sw.WriteLine("LocalPreDrillPt_2/" & LocalPreDrillPt(2))
            sw.WriteLine("TextBoxPreDrillDepthOffset/" & TextBoxPreDrillDepthOffset.Text)
            sw.WriteLine("LocalStartLocation/" & LocalStartLocation.ToString)
            sw.WriteLine("TextBox_ChmfSize/" & TextBox_ChmfSize.Text)
            ' The key text, not the control name, is what goes into the file. Here TextBoxHoleDia
            ' is stored under the key TextBoxSinkDia2. Renaming a control leaves the file
            ' unchanged, but editing a key string changes it.
            sw.WriteLine("TextBoxSinkDia2/" & TextBoxHoleDia.Text)
            sw.WriteLine("TextBox_ChmfSize2/" & TextBox_ChmfSize2.Text)
            sw.WriteLine("RdbTopLayer/" & RdbTopLayer.Checked.ToString)
            sw.WriteLine("CheckBoxDell/" & CheckBoxDell.Checked.ToString)
            sw.WriteLine("CheckBoxBackDwell/" & CheckBoxBackDwell.Checked.ToString)
            sw.WriteLine("CheckBoxChfDwell/" & CheckBoxChfDwell.Checked.ToString)

            sw.WriteLine("TextBoxEnageHeight_R/" & TextBoxEnageHeight_R.Text)
            sw.WriteLine("TextBoxEnageHeight_C/" & TextBoxEnageHeight_C.Text)
            ' The key ends in _F while the control is TextBoxEnageHeight_F1; the retract-height
            ' key below keeps the F1 suffix.
            sw.WriteLine("TextBoxEnageHeight_F/" & TextBoxEnageHeight_F1.Text)
            sw.WriteLine("TextBoxEnageHeight_F2/" & TextBoxEnageHeight_F2.Text)

            sw.WriteLine("TextBoxRetractHeight_R/" & TextBoxRetractHeight_R.Text)
            sw.WriteLine("TextBoxRetractHeight_C/" & TextBoxRetractHeight_C.Text)
            sw.WriteLine("TextBoxRetractHeight_F1/" & TextBoxRetractHeight_F1.Text)
            sw.WriteLine("TextBoxRetractHeight_F2/" & TextBoxRetractHeight_F2.Text)

            sw.WriteLine("CheckBoxArcSpeedControl/" & CheckBoxArcSpeedControl.Checked.ToString)
            ' The minimum and maximum scales are saved as typed, with no check against each other.
            sw.WriteLine("TextBoxArcMinScale/" & TextBoxArcMinScale.Text)
            sw.WriteLine("TextBoxArcMaxScale/" & TextBoxArcMaxScale.Text)

            sw.WriteLine("CheckBoxConerSpeedControl/" & CheckBoxConerSpeedControl.Checked.ToString)
            sw.WriteLine("CheckBoxOnlyOnSideMill/" & CheckBoxOnlyOnSideMill.Checked.ToString)

            sw.WriteLine("TextBoxToolDiaPer/" & TextBoxToolDiaPer.Text)

            sw.WriteLine("TextBoxSpeedSlowToPer/" & TextBoxSpeedSlowToPer.Text)
            sw.WriteLine("TextBoxStepNum/" & TextBoxStepNum.Text)
            sw.WriteLine("TextBoxMinAngle/" & TextBoxMinAngle.Text)
            sw.WriteLine("TextBoxMaxAngle/" & TextBoxMaxAngle.Text)
            ' Only the first checked button in this order is saved, as a code from 0 to 4 (Mid,
            ' Min, Max, Inside, OutSide). If none is checked, the DalbezoDepthLocation line is left
            ' out of the profile.
            Select Case True
                ' Select Case True tests each Case expression in order and runs only the first
                ' that is True. Example: with RdbThick_Min and RdbThick_Inside both checked, Mid
                ' is False and Min is True, so "DalbezoDepthLocation/1" is written and Inside is
                ' never tested.
                Case RdbThick_Mid.Checked
                    sw.WriteLine("DalbezoDepthLocation/0")
                Case RdbThick_Min.Checked
                    sw.WriteLine("DalbezoDepthLocation/1")
                Case RdbThick_Max.Checked
                    sw.WriteLine("DalbezoDepthLocation/2")
                Case RdbThick_Inside.Checked
                    sw.WriteLine("DalbezoDepthLocation/3")
                Case RdbThick_OutSide.Checked
                    sw.WriteLine("DalbezoDepthLocation/4")
            End Select

            sw.WriteLine("TextBox_Feadrate_K/" & TextBox_Feadrate_K.Text)
            sw.WriteLine("TextBox_Feadrate_CK/" & TextBox_Feadrate_CK.Text)
            sw.WriteLine("TextBox_Feadrate_D/" & TextBox_Feadrate_D.Text)
            sw.WriteLine("TextBox_Feadrate_DJ/" & TextBox_Feadrate_DJ.Text)
            sw.WriteLine("TextBox_Feadrate_DK/" & TextBox_Feadrate_DK.Text)
            sw.WriteLine("TextBox_Feadrate_Q/" & TextBox_Feadrate_Q.Text)
            sw.WriteLine("TextBox_Feadrate_QC/" & TextBox_Feadrate_QC.Text)
            sw.WriteLine("TextBox_Feadrate_C/" & TextBox_Feadrate_C.Text)

            sw.WriteLine("TextBox_Spindle_C/" & TextBox_Spindle_C.Text)
            sw.WriteLine("TextBox_Spindle_CK/" & TextBox_Spindle_CK.Text)
            sw.WriteLine("TextBox_Spindle_D/" & TextBox_Spindle_D.Text)
            ' The DJ spindle value is read from TextBox9 and stored under the key
            ' TextBox_Spindle_DJ.
            sw.WriteLine("TextBox_Spindle_DJ/" & TextBox9.Text)
            sw.WriteLine("TextBox_Spindle_DK/" & TextBox_Spindle_DK.Text)
            sw.WriteLine("TextBox_Spindle_K/" & TextBox_Spindle_K.Text)
            sw.WriteLine("TextBox_Spindle_Q/" & TextBox_Spindle_Q.Text)
            sw.WriteLine("TextBox_Spindle_QC/" & TextBox_Spindle_QC.Text)

            ' These selectors use SelectedIndex like the combo boxes above, so "-1" appears when
            ' nothing is chosen.
            sw.WriteLine("ComboBoxToolCompPosition/" & ComboBoxToolCompPosition.SelectedIndex.ToString)
            sw.WriteLine("ComboBoxToolCompUnit/" & ComboBoxToolCompUnit.SelectedIndex.ToString)
            sw.WriteLine("TextBoxToolCompMinDist/" & TextBoxToolCompMinDist.Text)
            sw.WriteLine("TextBoxToolCompMinAngle/" & TextBoxToolCompMinAngle.Text)
            sw.WriteLine("CheckBoxToolCompSuppresIfMindist/" & CheckBoxToolCompSuppresIfMindist.Checked.ToString)
            sw.WriteLine("CheckBoxToolCompOutPlan/" & CheckBoxToolCompOutPlan.Checked.ToString)
            sw.WriteLine("CheckBoxToolCompOutContactData/" & CheckBoxToolCompOutContactData.Checked.ToString)
            sw.WriteLine("TextBoxToolCompAddressNum/" & TextBoxToolCompAddressNum.Text)

            ' Like Mill_K_Type_VerLevel, this value is read from the module at save time, not from
            ' a control. Its ToString form decides the saved text.
            sw.WriteLine("DalbezoMillProgIndexChange/" & ModuleDALBEZO_Mill.DalbezoMillProgIndexChange.ToString)
            ' The key drops "ConnectHole" from the control name
            ' CheckBox_ConnectHoleChangeToPreDrill, and the next line stores
            ' TextBoxBotConnectionHoleDepth under TextBoxBotHoleDepth.
            sw.WriteLine("CheckBox_ChangeToPreDrill/" & CheckBox_ConnectHoleChangeToPreDrill.Checked.ToString)
            sw.WriteLine("TextBoxBotHoleDepth/" & TextBoxBotConnectionHoleDepth.Text)
            sw.WriteLine("TextBoxBotPushOutHoleDepth/" & TextBoxBotPushOutHoleDepth.Text)
            sw.WriteLine("TextBoxToolLenChangeAddressNum/" & TextBoxToolLenChangeAddressNum.Text)
            sw.WriteLine("TextBoxQiCaoClampAngle/" & TextBoxQiCaoClampAngle.Text)
            sw.WriteLine("TextBoxEnageRectArcAngle/" & TextBoxEnageRectArcAngle.Text)
            sw.WriteLine("TextBoxInitialEnageZValue/" & TextBoxInitialEnageZValue.Text)
            sw.WriteLine("TextBoxFloorClampAngle/" & TextBoxFloorClampAngle.Text)
            sw.WriteLine("TextBoxSideMoldBackStock/" & TextBoxSideMoldBackStock.Text)
            sw.WriteLine("CheckBox_PushOutHoleChangeToPreDrill/" & CheckBox_PushOutHoleChangeToPreDrill.Checked.ToString)
            ' Last line written; when no exception occurs, the Finally block closes the writer
            ' right after it.
            sw.WriteLine("CheckBox_NotMillPaiQiCao/" & CheckBox_NotMillPaiQiCao.Checked.ToString)


        Catch ex As Exception
            ' The exception is not rethrown, so the caller returns normally and cannot tell from
            ' this method whether the save failed. Critical shows the error icon, and
            ' MsgBoxSetForeground brings the box to the front.
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground)
        Finally
            ' Close flushes the buffered lines to the file and releases it. An exception thrown by
            ' Close itself, such as a full disk during the flush, is outside the Catch and reaches
            ' the caller.
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

End Class
