' Loads saved settings for the plan-milling form from a plain-text file that holds one "Key/value"
' line per setting, and copies each value into the matching control or form field.
' ReadDalbezoConfigFile first resets a few radio buttons, checkboxes and the Mill_K_Type_VerLevel
' flag to fixed defaults. It then reads the file line by line and tests each line against every
' known key prefix. Some keys also call the form's own change handlers, or relabel and move
' controls, so a load reproduces the side effects of a user edit. At the end it derives
' LocalBottomStock from the loaded back-stock text; any exception ends the load early and is
' swallowed, and Finally closes the reader.
Imports System.IO
Imports System.Text
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports System.Math
Imports NXOpenUI
Imports NXOpen.CAM
Imports ArcText.ModuleCamOperSetup.ClassOperationParameters
Imports ArcText.ModuleCamOperSetup.ClassCutterParameters
Imports ArcText.ModuleCam

Partial Public Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ThisFileName must name a readable text file. Nothing is returned and no error is reported,
    ''' so the caller can only tell a failed or partial load by the state of the controls. A control
    ''' whose key is missing from the file keeps its current value, except for the defaults set just
    ''' after the file opens. If a key appears on several lines, the last line wins because every
    ''' line overwrites the same control.
    ''' </summary>
    Private Sub ReadDalbezoConfigFile(ByVal ThisFileName As String)
        ' Declared outside Try and starting as Nothing, so Finally can see whether the constructor
        ' succeeded before it calls Close.
        Dim FileStream As StreamReader = Nothing
        Try
            ' Text is decoded with Encoding.Default, not a fixed encoding, so non-ASCII values
            ' must be saved in that same encoding. If the constructor throws (missing file, bad
            ' path), control jumps straight to the empty Catch before the defaults below run, and
            ' the form is left exactly as it was.
            FileStream = New StreamReader(ThisFileName, System.Text.Encoding.Default)
            ' These defaults hold only for keys the file does not contain; a matching line later
            ' in the loop overwrites them. They cover the layer choice, the two speed-control
            ' checkboxes, the tool-diameter-percent versus circle-diameter choice and
            ' pre-drilling.
            RdbTopLayer.Checked = True
            RdbMidLayer.Checked = False
            CheckBoxArcSpeedControl.Checked = False
            CheckBoxConerSpeedControl.Checked = False
            RdbToolDiaPercent.Checked = True
            ' Only the flag is reset here; Label_K, CheckBox_R's caption and
            ' TextBoxClampAngle.ReadOnly change only when the file carries a Mill_K_Type_VerLevel
            ' line, so a file without that key can leave the label out of step with the flag.
            Mill_K_Type_VerLevel = False
            RdbCircleDia.Checked = False
            CheckBoxPreDrill.Checked = False
            Dim OneLineText As String
            ' Each line is compared with every key in turn, with no early exit once a key matches.
            ' Each prefix ends in '/', so a "TextBoxMcs2/..." line does not match the
            ' "TextBoxMcs/" test. Blank lines and unknown keys match nothing and are skipped.
            While Not FileStream.EndOfStream
                OneLineText = FileStream.ReadLine()
                ' Replace strips every occurrence of the key text, not only the leading one, and
                ' does not trim the value. For example, "TextBoxOperName/A/TextBoxOperName/B"
                ' yields "A/B", and "TextBoxOperName/ X " keeps its spaces.
                If OneLineText.StartsWith("TextBoxOperName/") Then TextBoxOperName.Text = OneLineText.Replace("TextBoxOperName/", "")
                ' Boolean keys test the whole lowercased line for "true", so
                ' "CheckBoxHilight/True" and "CheckBoxHilight/TRUE" check the box, while
                ' "CheckBoxHilight/1", "yes" or an empty value clear it.
                If OneLineText.StartsWith("CheckBoxHilight/") Then CheckBoxHilight.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("TextBoxProg/") Then TextBoxProg.Text = OneLineText.Replace("TextBoxProg/", "")
                If OneLineText.StartsWith("TextBoxMcs/") Then TextBoxMcs.Text = OneLineText.Replace("TextBoxMcs/", "")
                If OneLineText.StartsWith("TextBoxMcs2/") Then TextBoxMcs2.Text = OneLineText.Replace("TextBoxMcs2/", "")
                If OneLineText.StartsWith("TextBoxTool_R/") Then TextBoxTool_R.Text = OneLineText.Replace("TextBoxTool_R/", "")
                If OneLineText.StartsWith("TextBoxTool_F/") Then TextBoxTool_F.Text = OneLineText.Replace("TextBoxTool_F/", "")
                If OneLineText.StartsWith("TextBoxTool_Clear/") Then TextBoxTool_Clear.Text = OneLineText.Replace("TextBoxTool_Clear/", "")
                If OneLineText.StartsWith("TextBoxTool_MillFloor/") Then TextBoxTool_MillFloor.Text = OneLineText.Replace("TextBoxTool_MillFloor/", "")
                If OneLineText.StartsWith("TextBoxTool_PreDrill/") Then TextBoxTool_PreDrill.Text = OneLineText.Replace("TextBoxTool_PreDrill/", "")
                If OneLineText.StartsWith("TextBoxBaseToolDia/") Then TextBoxBaseToolDia.Text = OneLineText.Replace("TextBoxBaseToolDia/", "")
                If OneLineText.StartsWith("CheckBoxToolAuto/") Then CheckBoxToolAuto.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("TextBox_Feadrate_K/") Then TextBox_Feadrate_K.Text = OneLineText.Replace("TextBox_Feadrate_K/", "")
                If OneLineText.StartsWith("TextBox_Feadrate_CK/") Then TextBox_Feadrate_CK.Text = OneLineText.Replace("TextBox_Feadrate_CK/", "")
                If OneLineText.StartsWith("TextBox_Feadrate_D/") Then TextBox_Feadrate_D.Text = OneLineText.Replace("TextBox_Feadrate_D/", "")
                If OneLineText.StartsWith("TextBox_Feadrate_DJ/") Then TextBox_Feadrate_DJ.Text = OneLineText.Replace("TextBox_Feadrate_DJ/", "")
                If OneLineText.StartsWith("TextBox_Feadrate_DK/") Then TextBox_Feadrate_DK.Text = OneLineText.Replace("TextBox_Feadrate_DK/", "")
                If OneLineText.StartsWith("TextBox_Feadrate_Q/") Then TextBox_Feadrate_Q.Text = OneLineText.Replace("TextBox_Feadrate_Q/", "")
                If OneLineText.StartsWith("TextBox_Feadrate_QC/") Then TextBox_Feadrate_QC.Text = OneLineText.Replace("TextBox_Feadrate_QC/", "")
                If OneLineText.StartsWith("TextBox_Feadrate_C/") Then TextBox_Feadrate_C.Text = OneLineText.Replace("TextBox_Feadrate_C/", "")
                If OneLineText.StartsWith("TextBox_Spindle_C/") Then TextBox_Spindle_C.Text = OneLineText.Replace("TextBox_Spindle_C/", "")
                If OneLineText.StartsWith("TextBox_Spindle_CK/") Then TextBox_Spindle_CK.Text = OneLineText.Replace("TextBox_Spindle_CK/", "")
                If OneLineText.StartsWith("TextBox_Spindle_D/") Then TextBox_Spindle_D.Text = OneLineText.Replace("TextBox_Spindle_D/", "")
                ' The TextBox_Spindle_DJ key is written into TextBox9, not into a control named
                ' after the key.
                If OneLineText.StartsWith("TextBox_Spindle_DJ/") Then TextBox9.Text = OneLineText.Replace("TextBox_Spindle_DJ/", "")
                If OneLineText.StartsWith("TextBox_Spindle_DK/") Then TextBox_Spindle_DK.Text = OneLineText.Replace("TextBox_Spindle_DK/", "")
                If OneLineText.StartsWith("TextBox_Spindle_K/") Then TextBox_Spindle_K.Text = OneLineText.Replace("TextBox_Spindle_K/", "")
                If OneLineText.StartsWith("TextBox_Spindle_Q/") Then TextBox_Spindle_Q.Text = OneLineText.Replace("TextBox_Spindle_Q/", "")
                If OneLineText.StartsWith("TextBox_Spindle_QC/") Then TextBox_Spindle_QC.Text = OneLineText.Replace("TextBox_Spindle_QC/", "")
                ' Val reads the leading number and gives 0 for text that does not start with one,
                ' so "2" selects index 2 and "abc" selects index 0. An index outside the combo
                ' box's item range throws, which jumps to Catch and abandons every remaining line,
                ' including the LocalBottomStock step after the loop.
                If OneLineText.StartsWith("ComboBoxToolCompPosition/") Then ComboBoxToolCompPosition.SelectedIndex = Val(OneLineText.Replace("ComboBoxToolCompPosition/", ""))
                If OneLineText.StartsWith("ComboBoxToolCompUnit/") Then ComboBoxToolCompUnit.SelectedIndex = Val(OneLineText.Replace("ComboBoxToolCompUnit/", ""))
                If OneLineText.StartsWith("TextBoxToolCompMinDist/") Then TextBoxToolCompMinDist.Text = OneLineText.Replace("TextBoxToolCompMinDist/", "")
                If OneLineText.StartsWith("TextBoxToolCompMinAngle/") Then TextBoxToolCompMinAngle.Text = OneLineText.Replace("TextBoxToolCompMinAngle/", "")
                If OneLineText.StartsWith("CheckBoxToolCompSuppresIfMindist/") Then CheckBoxToolCompSuppresIfMindist.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("CheckBoxToolCompOutPlan/") Then CheckBoxToolCompOutPlan.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("CheckBoxToolCompOutContactData/") Then CheckBoxToolCompOutContactData.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("TextBoxToolCompAddressNum/") Then TextBoxToolCompAddressNum.Text = OneLineText.Replace("TextBoxToolCompAddressNum/", "")
                If OneLineText.StartsWith("TextBoxToolLenChangeAddressNum/") Then TextBoxToolLenChangeAddressNum.Text = OneLineText.Replace("TextBoxToolLenChangeAddressNum/", "")

                If OneLineText.StartsWith("TextBoxQiCaoClampAngle/") Then TextBoxQiCaoClampAngle.Text = OneLineText.Replace("TextBoxQiCaoClampAngle/", "")
                If OneLineText.StartsWith("TextBoxFloorClampAngle/") Then TextBoxFloorClampAngle.Text = OneLineText.Replace("TextBoxFloorClampAngle/", "")
                ' This text is also read again after the loop to compute LocalBottomStock.
                If OneLineText.StartsWith("TextBoxSideMoldBackStock/") Then TextBoxSideMoldBackStock.Text = OneLineText.Replace("TextBoxSideMoldBackStock/", "")
                If OneLineText.StartsWith("TextBoxEnageRectArcAngle/") Then TextBoxEnageRectArcAngle.Text = OneLineText.Replace("TextBoxEnageRectArcAngle/", "")
                If OneLineText.StartsWith("TextBoxInitialEnageZValue/") Then TextBoxInitialEnageZValue.Text = OneLineText.Replace("TextBoxInitialEnageZValue/", "")
                If OneLineText.StartsWith("TextBoxTool_Hole/") Then TextBoxTool_Hole.Text = OneLineText.Replace("TextBoxTool_Hole/", "")
                If OneLineText.StartsWith("TextBoxTool_QC/") Then TextBoxTool_QC.Text = OneLineText.Replace("TextBoxTool_QC/", "")
                If OneLineText.StartsWith("TextBoxTool_BackDrill/") Then TextBoxTool_BackDrill.Text = OneLineText.Replace("TextBoxTool_BackDrill/", "")
                If OneLineText.StartsWith("TextBoxTool_Chf/") Then TextBoxTool_Chf.Text = OneLineText.Replace("TextBoxTool_Chf/", "")
                If OneLineText.StartsWith("TextBoxMth/") Then TextBoxMth.Text = OneLineText.Replace("TextBoxMth/", "")
                ' A non-numeric value selects the first tab through Val's 0; an index past the
                ' last tab throws and ends the load the same way as the combo boxes.
                If OneLineText.StartsWith("TabControlGroupSetup/") Then TabControlGroupSetup.SelectedIndex = Val(OneLineText.Replace("TabControlGroupSetup/", ""))
                ' Rdb_Zvalue and RdbRelative are set as an exclusive pair from one value, so a
                ' "false" line selects the relative option instead of just clearing the Z-value
                ' one.
                If OneLineText.StartsWith("Rdb_Zvalue/") Then Rdb_Zvalue.Checked = OneLineText.ToLower().Contains("true") : RdbRelative.Checked = Not (Rdb_Zvalue.Checked)
                If OneLineText.StartsWith("TextBoxRelative/") Then TextBoxRelative.Text = OneLineText.Replace("TextBoxRelative/", "")
                If OneLineText.StartsWith("TextBoxZvalue/") Then TextBoxZvalue.Text = OneLineText.Replace("TextBoxZvalue/", "")
                If OneLineText.StartsWith("TextBoxEngSafeDist/") Then TextBoxEngSafeDist.Text = OneLineText.Replace("TextBoxEngSafeDist/", "")
                If OneLineText.StartsWith("CheckBoxEngOnShape/") Then CheckBoxEngOnShape.Checked = OneLineText.ToLower().Contains("true")
                ' ReadOnly only blocks typing, so this assignment still works after a
                ' Mill_K_Type_VerLevel line has locked the box; the order of the two keys in the
                ' file does not matter.
                If OneLineText.StartsWith("TextBoxClampAngle/") Then TextBoxClampAngle.Text = OneLineText.Replace("TextBoxClampAngle/", "")
                If OneLineText.StartsWith("TextBoxPartStock_R/") Then TextBoxPartStock_R.Text = OneLineText.Replace("TextBoxPartStock_R/", "")
                If OneLineText.StartsWith("TextBoxPartStock_C/") Then TextBoxPartStock_C.Text = OneLineText.Replace("TextBoxPartStock_C/", "")
                If OneLineText.StartsWith("TextBoxPartStock_F/") Then TextBoxPartStock_F.Text = OneLineText.Replace("TextBoxPartStock_F/", "")
                If OneLineText.StartsWith("TextBoxPartStock_F2/") Then TextBoxPartStock_F2.Text = OneLineText.Replace("TextBoxPartStock_F2/", "")
                If OneLineText.StartsWith("TextBoxFloorStock_R/") Then TextBoxFloorStock_R.Text = OneLineText.Replace("TextBoxFloorStock_R/", "")
                If OneLineText.StartsWith("TextBoxFloorStock_C/") Then TextBoxFloorStock_C.Text = OneLineText.Replace("TextBoxFloorStock_C/", "")
                If OneLineText.StartsWith("TextBoxFloorStock_F/") Then TextBoxFloorStock_F.Text = OneLineText.Replace("TextBoxFloorStock_F/", "")
                If OneLineText.StartsWith("TextBoxFloorStock_F2/") Then TextBoxFloorStock_F2.Text = OneLineText.Replace("TextBoxFloorStock_F2/", "")
                If OneLineText.StartsWith("TextBoxCommonDepth_R/") Then TextBoxCommonDepth_R.Text = OneLineText.Replace("TextBoxCommonDepth_R/", "")
                If OneLineText.StartsWith("TextBoxCommonDepth_C/") Then TextBoxCommonDepth_C.Text = OneLineText.Replace("TextBoxCommonDepth_C/", "")
                If OneLineText.StartsWith("TextBoxCommonDepth_F/") Then TextBoxCommonDepth_F.Text = OneLineText.Replace("TextBoxCommonDepth_F/", "")
                If OneLineText.StartsWith("TextBoxCommonDepth_F2/") Then TextBoxCommonDepth_F2.Text = OneLineText.Replace("TextBoxCommonDepth_F2/", "")
                If OneLineText.StartsWith("TextBoxStepOver_R/") Then TextBoxStepOver_R.Text = OneLineText.Replace("TextBoxStepOver_R/", "")
                If OneLineText.StartsWith("TextBoxStepOver_C/") Then TextBoxStepOver_C.Text = OneLineText.Replace("TextBoxStepOver_C/", "")
                If OneLineText.StartsWith("TextBoxStepOver_F/") Then TextBoxStepOver_F.Text = OneLineText.Replace("TextBoxStepOver_F/", "")
                If OneLineText.StartsWith("TextBoxStepOver_F2/") Then TextBoxStepOver_F2.Text = OneLineText.Replace("TextBoxStepOver_F2/", "")
                If OneLineText.StartsWith("TextBoxDepth/") Then TextBoxDepth.Text = OneLineText.Replace("TextBoxDepth/", "")
                If OneLineText.StartsWith("TextBoxExtend_C/") Then TextBoxExtend_C.Text = OneLineText.Replace("TextBoxExtend_C/", "")
                If OneLineText.StartsWith("TextBoxOverLapLen/") Then TextBoxOverLapLen.Text = OneLineText.Replace("TextBoxOverLapLen/", "")
                If OneLineText.StartsWith("TextBoxBottomGroveDepth/") Then TextBoxBottomGroveDepth.Text = OneLineText.Replace("TextBoxBottomGroveDepth/", "")
                If OneLineText.StartsWith("TextBoxHoleDepth/") Then TextBoxHoleDepth.Text = OneLineText.Replace("TextBoxHoleDepth/", "")
                If OneLineText.StartsWith("CheckBox_R/") Then CheckBox_R.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("CheckBox_Clear/") Then CheckBox_Clear.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("CheckBox_F/") Then CheckBox_F.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("CheckBox_DM/") Then CheckBox_DM.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("CheckBox_QC/") Then CheckBox_QC.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("CheckBox_Hole/") Then CheckBox_Hole.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("CheckBoxBreakChp/") Then CheckBoxBreakChp.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("TextBoxStep/") Then TextBoxStep.Text = OneLineText.Replace("TextBoxStep/", "")
                If OneLineText.StartsWith("TextBoxBoxRtrcto/") Then TextBoxBoxRtrcto.Text = OneLineText.Replace("TextBoxBoxRtrcto/", "")
                If OneLineText.StartsWith("TextBoxDwell/") Then TextBoxDwell.Text = OneLineText.Replace("TextBoxDwell/", "")
                If OneLineText.StartsWith("CheckBox_Back/") Then CheckBox_Back.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("CheckBoxBreakChpBack/") Then CheckBoxBreakChpBack.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("TextBoxBackStep/") Then TextBoxBackStep.Text = OneLineText.Replace("TextBoxBackStep/", "")
                If OneLineText.StartsWith("TextBoxBoxBackRtrcto/") Then TextBoxBoxBackRtrcto.Text = OneLineText.Replace("TextBoxBoxBackRtrcto/", "")
                If OneLineText.StartsWith("TextBoxBackDwell/") Then TextBoxBackDwell.Text = OneLineText.Replace("TextBoxBackDwell/", "")
                If OneLineText.StartsWith("CheckBox_BackChf/") Then CheckBox_BackChf.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("CheckBox_BackChf2/") Then CheckBox_BackChf2.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("TextBoxSinkDia/") Then TextBoxSinkDia.Text = OneLineText.Replace("TextBoxSinkDia/", "")
                If OneLineText.StartsWith("TextBoxChfDwell/") Then TextBoxChfDwell.Text = OneLineText.Replace("TextBoxChfDwell/", "")
                If OneLineText.StartsWith("TextBoxToolDiaPercen/") Then TextBoxToolDiaPercen.Text = OneLineText.Replace("TextBoxToolDiaPercen/", "")
                If OneLineText.StartsWith("TextBoxCircleDia/") Then TextBoxCircleDia.Text = OneLineText.Replace("TextBoxCircleDia/", "")
                ' Both radio buttons come from the same value, which overrides the defaults set
                ' before the loop. "RdbToolDiaPercent/false" selects RdbCircleDia, and "true"
                ' selects RdbToolDiaPercent.
                If OneLineText.StartsWith("RdbToolDiaPercent/") Then RdbToolDiaPercent.Checked = OneLineText.Replace("RdbToolDiaPercent/", "").ToLower().Contains("true") : RdbCircleDia.Checked = Not OneLineText.Replace("RdbToolDiaPercent/", "").ToLower().Contains("true")
                If OneLineText.StartsWith("Mill_K_Type_VerLevel/") Then
                    ' Here only the value part is tested for "true", unlike most boolean keys,
                    ' which test the whole line.
                    Mill_K_Type_VerLevel = OneLineText.Replace("Mill_K_Type_VerLevel/", "").ToLower().Contains("true")
                    ' A true flag marks the rough-milling label "-V" in blue and locks
                    ' TextBoxClampAngle; a false flag restores "-H", the default colour and an
                    ' editable clamp angle.
                    If Mill_K_Type_VerLevel = True Then
                        Label_K.Text = "粗铣-V"
                        Label_K.ForeColor = Color.Blue
                        TextBoxClampAngle.ReadOnly = True
                    Else
                        Label_K.Text = "粗铣-H"
                        Label_K.ForeColor = Control.DefaultForeColor
                        TextBoxClampAngle.ReadOnly = False
                    End If
                    ' The checkbox caption is rebuilt from the label, so a true flag gives "1粗铣-V"
                    ' and a false one "1粗铣-H".
                    CheckBox_R.Text = "1" & Label_K.Text
                End If

                If OneLineText.StartsWith("TextBoxEnageHeight_R/") Then TextBoxEnageHeight_R.Text = OneLineText.Replace("TextBoxEnageHeight_R/", "")
                If OneLineText.StartsWith("TextBoxEnageHeight_C/") Then TextBoxEnageHeight_C.Text = OneLineText.Replace("TextBoxEnageHeight_C/", "")
                ' The key ends in "_F/" but fills TextBoxEnageHeight_F1; the retract-height key
                ' for the same field uses "_F1/".
                If OneLineText.StartsWith("TextBoxEnageHeight_F/") Then TextBoxEnageHeight_F1.Text = OneLineText.Replace("TextBoxEnageHeight_F/", "")
                If OneLineText.StartsWith("TextBoxEnageHeight_F2/") Then TextBoxEnageHeight_F2.Text = OneLineText.Replace("TextBoxEnageHeight_F2/", "")
                If OneLineText.StartsWith("TextBoxRetractHeight_R/") Then TextBoxRetractHeight_R.Text = OneLineText.Replace("TextBoxRetractHeight_R/", "")
                If OneLineText.StartsWith("TextBoxRetractHeight_C/") Then TextBoxRetractHeight_C.Text = OneLineText.Replace("TextBoxRetractHeight_C/", "")
                If OneLineText.StartsWith("TextBoxRetractHeight_F1/") Then TextBoxRetractHeight_F1.Text = OneLineText.Replace("TextBoxRetractHeight_F1/", "")
                If OneLineText.StartsWith("TextBoxRetractHeight_F2/") Then TextBoxRetractHeight_F2.Text = OneLineText.Replace("TextBoxRetractHeight_F2/", "")


                ' Each line that follows has its own key and value; the loop keeps going through
                ' them for every line read.
                If OneLineText.StartsWith("CheckBoxCreateSubProgram/") Then CheckBoxCreateSubProgram.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("TabControlCutMove/") Then TabControlCutMove.SelectedIndex = Val(OneLineText.Replace("TabControlCutMove/", ""))
                ' The value string is assigned straight to SelectedIndex through an implicit
                ' conversion, so text that is not a number throws and ends the load. The change
                ' handler is then called directly with Nothing for sender and event args, so the
                ' handler must not rely on either argument.
                If OneLineText.StartsWith("ComboBox_R/") Then ComboBox_R.SelectedIndex = OneLineText.Replace("ComboBox_R/", "") : ComboBox_R_SelectedIndexChanged(Nothing, Nothing)
                If OneLineText.StartsWith("ComboBox_C/") Then ComboBox_C.SelectedIndex = OneLineText.Replace("ComboBox_C/", "") : ComboBox_C_SelectedIndexChanged(Nothing, Nothing)
                If OneLineText.StartsWith("ComboBox_F/") Then ComboBox_F.SelectedIndex = OneLineText.Replace("ComboBox_F/", "") : ComboBox_F_SelectedIndexChanged(Nothing, Nothing)
                If OneLineText.StartsWith("ComboBox_F2/") Then ComboBox_F2.SelectedIndex = OneLineText.Replace("ComboBox_F2/", "") : ComboBox_F2_SelectedIndexChanged(Nothing, Nothing)
                If OneLineText.StartsWith("TextBoxCommonNum_R/") Then TextBoxCommonNum_R.Text = OneLineText.Replace("TextBoxCommonNum_R/", "")
                If OneLineText.StartsWith("TextBoxCommonNum_C/") Then TextBoxCommonNum_C.Text = OneLineText.Replace("TextBoxCommonNum_C/", "")
                If OneLineText.StartsWith("TextBoxCommonNum_F/") Then TextBoxCommonNum_F.Text = OneLineText.Replace("TextBoxCommonNum_F/", "")
                If OneLineText.StartsWith("TextBoxCommonNum_F2/") Then TextBoxCommonNum_F2.Text = OneLineText.Replace("TextBoxCommonNum_F2/", "")

                ' The two creation-mode radio buttons are read from separate keys and are not
                ' paired, so the resulting state depends on which lines are present and on their
                ' order.
                If OneLineText.StartsWith("Rdb_CreateByCutterName/") Then Rdb_CreateByCutterName.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("Rdb_CreateByDalbezoName/") Then Rdb_CreateByDalbezoName.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("TextBox_K_Tag/") Then TextBox_K_Tag.Text = OneLineText.Replace("TextBox_K_Tag/", "")
                If OneLineText.StartsWith("TextBox_Q_Tag/") Then TextBox_Q_Tag.Text = OneLineText.Replace("TextBox_Q_Tag/", "")
                If OneLineText.StartsWith("TextBox_C_Tag/") Then TextBox_C_Tag.Text = OneLineText.Replace("TextBox_C_Tag/", "")
                If OneLineText.StartsWith("TextBox_D_Tag/") Then TextBox_D_Tag.Text = OneLineText.Replace("TextBox_D_Tag/", "")
                If OneLineText.StartsWith("TextBox_QC_Tag/") Then TextBox_QC_Tag.Text = OneLineText.Replace("TextBox_QC_Tag/", "")
                If OneLineText.StartsWith("TextBox_DK_Tag/") Then TextBox_DK_Tag.Text = OneLineText.Replace("TextBox_DK_Tag/", "")
                If OneLineText.StartsWith("TextBox_DC_Tag/") Then TextBox_DC_Tag.Text = OneLineText.Replace("TextBox_DC_Tag/", "")
                If OneLineText.StartsWith("TextBox_CK_Tag/") Then TextBox_CK_Tag.Text = OneLineText.Replace("TextBox_CK_Tag/", "")
                If OneLineText.StartsWith("TextBox_DJ_Tag/") Then TextBox_DJ_Tag.Text = OneLineText.Replace("TextBox_DJ_Tag/", "")
                If OneLineText.StartsWith("TextBox_DJ_Tag2/") Then TextBox_DJ_Tag2.Text = OneLineText.Replace("TextBox_DJ_Tag2/", "")


                If OneLineText.StartsWith("TextBoxMillMinDist_R/") Then TextBoxMillMinDist_R.Text = OneLineText.Replace("TextBoxMillMinDist_R/", "")
                If OneLineText.StartsWith("TextBoxMillMinDist_C/") Then TextBoxMillMinDist_C.Text = OneLineText.Replace("TextBoxMillMinDist_C/", "")
                If OneLineText.StartsWith("TextBoxMillMinDist_F1/") Then TextBoxMillMinDist_F1.Text = OneLineText.Replace("TextBoxMillMinDist_F1/", "")
                If OneLineText.StartsWith("TextBoxMillMinDist_F2/") Then TextBoxMillMinDist_F2.Text = OneLineText.Replace("TextBoxMillMinDist_F2/", "")

                If OneLineText.StartsWith("TextBoxMillMinDistB_R/") Then TextBoxMillMinDistB_R.Text = OneLineText.Replace("TextBoxMillMinDistB_R/", "")
                If OneLineText.StartsWith("TextBoxMillMinDistB_C/") Then TextBoxMillMinDistB_C.Text = OneLineText.Replace("TextBoxMillMinDistB_C/", "")
                If OneLineText.StartsWith("TextBoxMillMinDistB_F1/") Then TextBoxMillMinDistB_F1.Text = OneLineText.Replace("TextBoxMillMinDistB_F1/", "")
                If OneLineText.StartsWith("TextBoxMillMinDistB_F2/") Then TextBoxMillMinDistB_F2.Text = OneLineText.Replace("TextBoxMillMinDistB_F2/", "")
                If OneLineText.StartsWith("CheckBoxPreDrill/") Then CheckBoxPreDrill.Checked = OneLineText.ToLower().Contains("true")
                ' Rdb_PreDrillCen and Rdb_PreDrillDef are kept as an exclusive pair from the one
                ' value.
                If OneLineText.StartsWith("Rdb_PreDrillCen/") Then Rdb_PreDrillCen.Checked = OneLineText.ToLower().Contains("true") : Rdb_PreDrillDef.Checked = Not Rdb_PreDrillCen.Checked
                ' The raw text goes into slots 0 to 2 of LocalPreDrillPt, with no parsing beyond
                ' the assignment itself; any conversion depends on the element type of that array.
                If OneLineText.StartsWith("LocalPreDrillPt_0/") Then LocalPreDrillPt(0) = OneLineText.Replace("LocalPreDrillPt_0/", "")
                If OneLineText.StartsWith("LocalPreDrillPt_1/") Then LocalPreDrillPt(1) = OneLineText.Replace("LocalPreDrillPt_1/", "")
                If OneLineText.StartsWith("LocalPreDrillPt_2/") Then LocalPreDrillPt(2) = OneLineText.Replace("LocalPreDrillPt_2/", "")
                If OneLineText.StartsWith("TextBoxPreDrillDepthOffset/") Then TextBoxPreDrillDepthOffset.Text = OneLineText.Replace("TextBoxPreDrillDepthOffset/", "")
                If OneLineText.StartsWith("LocalStartLocation/") Then
                    ' CInt throws on text that is not a number, which ends the load. It rounds
                    ' fractions to the nearest even integer, so "1.5" becomes 2 and "0.5" becomes
                    ' 0.
                    LocalStartLocation = CInt(OneLineText.Replace("LocalStartLocation/", ""))
                    ' The value is clamped to the three supported positions: -3 becomes 0 and 7
                    ' becomes 2, so the Select below always hits one case.
                    If LocalStartLocation < 0 Then LocalStartLocation = 0
                    If LocalStartLocation > 2 Then LocalStartLocation = 2
                    ' Each case sets all three engage-location radio buttons, so exactly one is
                    ' checked whatever state they had before.
                    Select Case LocalStartLocation
                        Case 0
                            Rdb_EnageLoc_OutArc.Checked = True
                            Rdb_EnageLoc_InsArc.Checked = False
                            Rdb_EnageLoc_Line.Checked = False
                        Case 1
                            Rdb_EnageLoc_OutArc.Checked = False
                            Rdb_EnageLoc_InsArc.Checked = True
                            Rdb_EnageLoc_Line.Checked = False
                        Case 2
                            Rdb_EnageLoc_OutArc.Checked = False
                            Rdb_EnageLoc_InsArc.Checked = False
                            Rdb_EnageLoc_Line.Checked = True
                    End Select
                End If

                If OneLineText.StartsWith("TextBox_ChmfSize/") Then TextBox_ChmfSize.Text = OneLineText.Replace("TextBox_ChmfSize/", "")
                ' The TextBoxSinkDia2 key fills TextBoxHoleDia.
                If OneLineText.StartsWith("TextBoxSinkDia2/") Then TextBoxHoleDia.Text = OneLineText.Replace("TextBoxSinkDia2/", "")
                If OneLineText.StartsWith("TextBox_ChmfSize2/") Then TextBox_ChmfSize2.Text = OneLineText.Replace("TextBox_ChmfSize2/", "")
                ' Both layer radio buttons are set first, and only then are both handlers called,
                ' so each handler sees the final pair of values rather than a half-updated state.
                If OneLineText.StartsWith("RdbTopLayer/") Then RdbTopLayer.Checked = OneLineText.ToLower().Contains("true") : RdbMidLayer.Checked = Not RdbTopLayer.Checked : RdbTopLayer_CheckedChanged(Nothing, Nothing) : RdbMidLayer_CheckedChanged(Nothing, Nothing)

                ' Each of these checkboxes calls its change handler right after being set, with
                ' Nothing arguments, so any dependent controls follow the loaded value.
                If OneLineText.StartsWith("CheckBoxDell/") Then CheckBoxDell.Checked = OneLineText.ToLower().Contains("true") : CheckBoxDell_CheckedChanged(Nothing, Nothing)
                If OneLineText.StartsWith("CheckBoxBackDwell/") Then CheckBoxBackDwell.Checked = OneLineText.ToLower().Contains("true") : CheckBoxBackDwell_CheckedChanged(Nothing, Nothing)
                If OneLineText.StartsWith("CheckBoxChfDwell/") Then CheckBoxChfDwell.Checked = OneLineText.ToLower().Contains("true") : CheckBoxChfDwell_CheckedChanged(Nothing, Nothing)
                If OneLineText.StartsWith("CheckBoxArcSpeedControl/") Then CheckBoxArcSpeedControl.Checked = OneLineText.ToLower().Contains("true") : CheckBoxArcSpeedControl_CheckedChanged(Nothing, Nothing)
                If OneLineText.StartsWith("TextBoxArcMinScale/") Then TextBoxArcMinScale.Text = OneLineText.Replace("TextBoxArcMinScale/", "")
                If OneLineText.StartsWith("TextBoxArcMaxScale/") Then TextBoxArcMaxScale.Text = OneLineText.Replace("TextBoxArcMaxScale/", "")
                If OneLineText.StartsWith("CheckBoxConerSpeedControl/") Then CheckBoxConerSpeedControl.Checked = OneLineText.ToLower().Contains("true") : CheckBoxConerSpeedControl_CheckedChanged(Nothing, Nothing)
                If OneLineText.StartsWith("CheckBoxOnlyOnSideMill/") Then CheckBoxOnlyOnSideMill.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("TextBoxToolDiaPer/") Then TextBoxToolDiaPer.Text = OneLineText.Replace("TextBoxToolDiaPer/", "")
                If OneLineText.StartsWith("TextBoxSpeedSlowToPer/") Then TextBoxSpeedSlowToPer.Text = OneLineText.Replace("TextBoxSpeedSlowToPer/", "")
                If OneLineText.StartsWith("TextBoxStepNum/") Then TextBoxStepNum.Text = OneLineText.Replace("TextBoxStepNum/", "")
                If OneLineText.StartsWith("TextBoxMinAngle/") Then TextBoxMinAngle.Text = OneLineText.Replace("TextBoxMinAngle/", "")
                If OneLineText.StartsWith("TextBoxMaxAngle/") Then TextBoxMaxAngle.Text = OneLineText.Replace("TextBoxMaxAngle/", "")
                ' The value is tested for the digits 0 to 4 in turn rather than parsed as a
                ' number.
                If OneLineText.StartsWith("DalbezoDepthLocation/") Then
                    Dim TextTemp As String = OneLineText.Replace("DalbezoDepthLocation/", "")
                    ' Select Case True takes the first case whose Contains is true. "3" selects
                    ' RdbThick_Inside, but "10" or "30" selects RdbThick_Mid, because the "0" test
                    ' runs first. A value with none of these digits changes no radio button.
                    Select Case True
                        Case TextTemp.Contains("0")
                            RdbThick_Mid.Checked = True
                        Case TextTemp.Contains("1")
                            RdbThick_Min.Checked = True
                        Case TextTemp.Contains("2")
                            RdbThick_Max.Checked = True
                        Case TextTemp.Contains("3")
                            RdbThick_Inside.Checked = True
                        Case TextTemp.Contains("4")
                            RdbThick_OutSide.Checked = True
                    End Select
                End If
                If OneLineText.StartsWith("DalbezoMillProgIndexChange/") Then
                    ' The whole lowercased line is tested for "true", as with the other boolean
                    ' keys.
                    DalbezoMillProgIndexChange = OneLineText.ToLower().Contains("true")
                    ' A true flag swaps the order of the finishing steps. CheckBox_F moves to
                    ' CheckBox_R's column and becomes step 4 (side), and CheckBox_DM moves 34
                    ' pixels right of LabelChangeProgIndex and becomes step 5 (floor); both turn
                    ' blue and the label shows image 1.
                    If DalbezoMillProgIndexChange = True Then LabelChangeProgIndex.ImageIndex = 1 : CheckBox_F.Left = CheckBox_R.Left : CheckBox_F.ForeColor = Color.Blue : CheckBox_F.Text = "4精铣侧面" : CheckBox_DM.Left = LabelChangeProgIndex.Left + 34 : CheckBox_DM.ForeColor = Color.Blue : CheckBox_DM.Text = "5精铣底面"
                    ' A false flag restores the default order: floor finishing is step 4 in
                    ' CheckBox_R's column, side finishing is step 5 beside the label, with normal
                    ' text colour and image 0.
                    If DalbezoMillProgIndexChange = False Then LabelChangeProgIndex.ImageIndex = 0 : CheckBox_F.Left = LabelChangeProgIndex.Left + 34 : CheckBox_F.ForeColor = SystemColors.WindowText : CheckBox_F.Text = "5精铣侧面" : CheckBox_DM.Left = CheckBox_R.Left : CheckBox_DM.ForeColor = SystemColors.WindowText : CheckBox_DM.Text = "4精铣底面"
                End If

                ' The CheckBox_ChangeToPreDrill key sets CheckBox_ConnectHoleChangeToPreDrill, and
                ' the TextBoxBotHoleDepth key on the next line fills
                ' TextBoxBotConnectionHoleDepth.
                If OneLineText.StartsWith("CheckBox_ChangeToPreDrill/") Then CheckBox_ConnectHoleChangeToPreDrill.Checked = OneLineText.ToLower().Contains("true")
                If OneLineText.StartsWith("TextBoxBotHoleDepth/") Then TextBoxBotConnectionHoleDepth.Text = OneLineText.Replace("TextBoxBotHoleDepth/", "")
                If OneLineText.StartsWith("TextBoxBotPushOutHoleDepth/") Then TextBoxBotPushOutHoleDepth.Text = OneLineText.Replace("TextBoxBotPushOutHoleDepth/", "")
                If OneLineText.StartsWith("CheckBox_PushOutHoleChangeToPreDrill/") Then CheckBox_PushOutHoleChangeToPreDrill.Checked = OneLineText.ToLower().Contains("true")

                ' This is the last key handled; any later keys in the file are ignored.
                If OneLineText.StartsWith("CheckBox_NotMillPaiQiCao/") Then CheckBox_NotMillPaiQiCao.Checked = OneLineText.ToLower().Contains("true")

            End While
            ' Runs only if the whole file was read without an exception. Val reads the leading
            ' number, so "0.12349mm" gives 0.12349 and then 0.123 after rounding to three
            ' decimals; an empty or non-numeric box gives 0.
            LocalBottomStock = Math.Round(Val(TextBoxSideMoldBackStock.Text), 3)
        Catch ex As Exception
        Finally
            ' Runs on both success and failure, so the file is not left open after an early exit
            ' caused by a bad value.
            If FileStream IsNot Nothing Then FileStream.Close()
        End Try
    End Sub
End Class
