Imports NXOpen
Imports NXOpen.CAM
Imports System.IO
Imports System.Math
Partial Public Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Loads a type-slot program group into the form. It returns False only when the group lacks
    ''' DalbezoPlanMillBoundNum or CheckBoxHilight. Otherwise it returns True once the required fields
    ''' are read. ThisNcGroup is never reassigned despite ByRef.
    ''' </summary>
    Private Function GetDataFromGroupAttrib(ByRef ThisNcGroup As NcGroup) As Boolean
        ' Only the file name, without its folder, goes into the rebuilt handles, so
        ' "C:\parts\a.prt" gives "a.prt". Handles are resolved against the current part's name,
        ' not against the prefix that was stored.
        Dim ThisFileName As String = System.IO.Path.GetFileName(Gate.ThePartFilePath)
        ' Reset before any check, so a False return leaves the boundary count at -1 and no radial
        ' line.
        DalbezoPlanMillBoundNum = -1
        DalbezoRadialLine = Nothing
        ' The result starts as False and is raised to True only after the fixed block of reads
        ' below ends. Both early Return False paths, and any exception thrown before that point,
        ' therefore never yield True.
        GetDataFromGroupAttrib = False
        ' TempInt stays -1 throughout and is passed as the index argument of the attribute
        ' queries. In NXOpen an index of -1 addresses a plain attribute rather than one element of
        ' an array attribute.
        Dim TempInt As Integer = -1
        ' The presence of DalbezoPlanMillBoundNum marks a type-slot program group. Without it, the
        ' user is told the group is not one and nothing is read.
        If Not ThisNcGroup.HasUserAttribute("DalbezoPlanMillBoundNum", NXObject.AttributeType.String, TempInt) Then
            ' The message box is modal, so the caller resumes only after the user closes it. At
            ' this point only the boundary count, the radial line and the result have been
            ' changed.
            MsgBox("所选的程序组不是活字槽专用程序组！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
            Return False
        End If

        ' These four scratch variables are shared by every handle block below. Each block
        ' overwrites all four before using them, so no value carries over from one block to the
        ' next.
        Dim TempString As String
        Dim TempStrLen As Integer
        Dim TempStrLast As String '变量TempStrLast是字符串TempString中最后一个空格（包含空格）后的任意字符串
        Dim TempTag As String

        ' The bottom face is optional. When the attribute is absent, CM_BotFaceObj is not reset
        ' and keeps its previous value.
        If ThisNcGroup.HasUserAttribute("CM_BotFaceObj", NXObject.AttributeType.String, TempInt) Then
            ' The stored text is a handle recorded when the group was saved, and only its last
            ' space-separated token is kept. With the open part a.prt, a stored "RMold.prt 17" is
            ' rebuilt as "RMa.prt 17".
            TempString = ThisNcGroup.GetUserAttribute("CM_BotFaceObj", NXObject.AttributeType.String, TempInt).StringValue
            TempStrLen = TempString.LastIndexOf(" "c)
            TempStrLast = TempString.Substring(TempStrLen + 1)
            ' The rebuilt handle always starts with "RM", then the current file name, then one
            ' space, whatever prefix the stored text carried.
            TempTag = "RM" & ThisFileName & " " & TempStrLast
            ' AskTagOfHandle turns the rebuilt handle text into a tag, and NXObjectManager.Get
            ' turns that tag into an object. The same two-step lookup is used for every handle
            ' read in this function.
            CM_BotFaceObj = Utilities.NXObjectManager.Get(Gate.ufSess.Tag.AskTagOfHandle(TempTag))
        End If

        ' Reset here because the inside-curve block below runs only for a non-negative boundary
        ' count. The DalbezoPlanMillInsideCurveObj array itself is not cleared.
        DalbezoPlanMillBoundCurveObj = Nothing
        DalbezoPlanMillInsideCurveNum = -1
        ' Assigning Nothing to an Integer gives 0. Ix is the shared counter for all five handle
        ' loops, and each For statement sets it afresh, so this start value is never used.
        Dim Ix As Integer = Nothing

        ' This attribute is always present at this point, since the check above returned
        ' otherwise.
        If ThisNcGroup.HasUserAttribute("DalbezoPlanMillBoundNum", NXObject.AttributeType.String, TempInt) Then
            ' CInt converts the stored text, so "3" gives 3 and a fractional "2.5" is rounded to
            ' the even value 2. Text that is not numeric throws. Since this line is outside the
            ' Try, that exception reaches the caller.
            DalbezoPlanMillBoundNum = CInt(ThisNcGroup.GetUserAttribute("DalbezoPlanMillBoundNum", NXObject.AttributeType.String, TempInt).StringValue)
            If DalbezoPlanMillBoundNum >= 0 Then
                ' The count attribute holds the highest index, not the number of items. A stored 2
                ' gives a three-element array filled from DalbezoBoundCurveObjHandle_0, _1 and _2. A
                ' negative count skips the whole block.
                ReDim DalbezoPlanMillBoundCurveObj(DalbezoPlanMillBoundNum)
                ' The loop reads each DalbezoBoundCurveObjHandle_ attribute from 0 up to the
                ' stored count without first testing that it exists. The group-level attributes,
                ' by contrast, are tested with HasUserAttribute.
                For Ix = 0 To DalbezoPlanMillBoundNum
                    TempString = ThisNcGroup.GetUserAttribute("DalbezoBoundCurveObjHandle_" & Ix.ToString, NXObject.AttributeType.String, TempInt).StringValue
                    ' Only the text after the last space is kept, and the front is rebuilt from
                    ' the current part's file name. With file a.prt, a stored "x y 45" becomes
                    ' "RMa.prt 45". With no space, LastIndexOf gives -1 and the whole string is
                    ' kept.
                    TempStrLen = TempString.LastIndexOf(" "c)
                    TempStrLast = TempString.Substring(TempStrLen + 1)
                    TempTag = "RM" & ThisFileName & " " & TempStrLast
                    ' The array element is written before its own attributes are examined.
                    ' DalbezoPlanMillBoundCurveObj(Ix) therefore holds the looked-up object
                    ' whether or not it carries the middle-thick marker.
                    DalbezoPlanMillBoundCurveObj(Ix) = Utilities.NXObjectManager.Get(Gate.ufSess.Tag.AskTagOfHandle(TempTag))
                    ' A boundary curve carrying DranoTix_HzkMiddleThick supplies the width, centre
                    ' radius and LocalHzkTopArcTag. If several curves carry it, the last one in
                    ' index order wins.
                    If DalbezoPlanMillBoundCurveObj(Ix).HasUserAttribute("DranoTix_HzkMiddleThick", NXObject.AttributeType.String, -1) Then
                        ' The width is taken only from a curve that also carries
                        ' DranoTix_HzkMiddleThick. Only the marker's presence counts; its value is
                        ' never read.
                        If DalbezoPlanMillBoundCurveObj(Ix).HasUserAttribute("DranoTix_HzkWidth", NXObject.AttributeType.String, -1) Then
                            ' Val returns 0 for text that does not start with a number. When
                            ' either attribute is absent, that local value keeps its previous
                            ' content.
                            LocalHzkWidth = Val(DalbezoPlanMillBoundCurveObj(Ix).GetUserAttribute("DranoTix_HzkWidth", NXObject.AttributeType.String, -1).StringValue)
                        End If
                        If DalbezoPlanMillBoundCurveObj(Ix).HasUserAttribute("DranoTix_HzkCenRad", NXObject.AttributeType.String, -1) Then
                            ' Val stops at the first character that cannot belong to a number. A
                            ' stored "12.5mm" gives 12.5 and "abc" gives 0.
                            LocalHzkCenRad = Val(DalbezoPlanMillBoundCurveObj(Ix).GetUserAttribute("DranoTix_HzkCenRad", NXObject.AttributeType.String, -1).StringValue)
                        End If

                        ' The tag comes from the marked curve itself, so after the loop
                        ' LocalHzkTopArcTag names the highest-index curve that has the marker. If
                        ' no curve has it, the tag keeps whatever value it held before the call.
                        LocalHzkTopArcTag = DalbezoPlanMillBoundCurveObj(Ix).Tag
                    End If

                Next
                ' Everything from here to the radial line is read only when the boundary count is
                ' zero or more. With a negative count, the inside curves, drill arcs, pre-drill
                ' arc and section curves keep whatever the form held before. The one exception is
                ' DalbezoPlanMillInsideCurveNum, which was reset to -1 above.
                If ThisNcGroup.HasUserAttribute("DalbezoInsideCurveNum", NXObject.AttributeType.String, TempInt) Then
                    ' The same highest-index convention holds. A stored 0 means one inside curve,
                    ' read from DalbezoInsideCurveObjHandle_0.
                    DalbezoPlanMillInsideCurveNum = CInt(ThisNcGroup.GetUserAttribute("DalbezoInsideCurveNum", NXObject.AttributeType.String, TempInt).StringValue)
                    If DalbezoPlanMillInsideCurveNum >= 0 Then
                        ' ReDim without Preserve discards every earlier element, so no inside
                        ' curve from a previously loaded group survives next to the new ones.
                        ReDim DalbezoPlanMillInsideCurveObj(DalbezoPlanMillInsideCurveNum)
                        ' A stored inside count of 2 fills elements 0, 1 and 2 from the matching
                        ' handle attributes. Each handle is rebuilt against the current part name
                        ' in the same way as the boundary curves.
                        For Ix = 0 To DalbezoPlanMillInsideCurveNum
                            TempString = ThisNcGroup.GetUserAttribute("DalbezoInsideCurveObjHandle_" & Ix.ToString, NXObject.AttributeType.String, TempInt).StringValue
                            TempStrLen = TempString.LastIndexOf(" "c)
                            TempStrLast = TempString.Substring(TempStrLen + 1)
                            TempTag = "RM" & ThisFileName & " " & TempStrLast
                            DalbezoPlanMillInsideCurveObj(Ix) = Utilities.NXObjectManager.Get(Gate.ufSess.Tag.AskTagOfHandle(TempTag))
                        Next
                    End If
                End If

                ' DalbezoDrillPtArcNum, DALBEZODrillArcNum and LocalSectionIndex are never reset in this
                ' function. A group lacking one of these attributes leaves the previous count and
                ' objects in place.
                If ThisNcGroup.HasUserAttribute("DalbezoDrillPtArcNum", NXObject.AttributeType.String, TempInt) Then
                    ' A stored count of 1 resizes DalbezoDrillPtArcObj to two elements and reads
                    ' DalbezoDrillPtArcObjHandle_0 and _1.
                    DalbezoDrillPtArcNum = CInt(ThisNcGroup.GetUserAttribute("DalbezoDrillPtArcNum", NXObject.AttributeType.String, TempInt).StringValue)
                    If DalbezoDrillPtArcNum >= 0 Then
                        ' Resizing discards the earlier drill-point arcs. When the stored count is
                        ' negative, the old array is kept, even though DalbezoDrillPtArcNum has
                        ' just taken that negative value.
                        ReDim DalbezoDrillPtArcObj(DalbezoDrillPtArcNum)
                        For Ix = 0 To DalbezoDrillPtArcNum
                            TempString = ThisNcGroup.GetUserAttribute("DalbezoDrillPtArcObjHandle_" & Ix.ToString, NXObject.AttributeType.String, TempInt).StringValue
                            TempStrLen = TempString.LastIndexOf(" "c)
                            TempStrLast = TempString.Substring(TempStrLen + 1)
                            TempTag = "RM" & ThisFileName & " " & TempStrLast
                            DalbezoDrillPtArcObj(Ix) = Utilities.NXObjectManager.Get(Gate.ufSess.Tag.AskTagOfHandle(TempTag))
                        Next
                    End If
                End If

                ' The pre-drill arc is a single handle, with no count attribute and no index
                ' suffix, unlike the counted object lists around it.
                If ThisNcGroup.HasUserAttribute("DalbezoPreDrilArcObjHandle", NXObject.AttributeType.String, TempInt) Then
                    TempString = ThisNcGroup.GetUserAttribute("DalbezoPreDrilArcObjHandle", NXObject.AttributeType.String, TempInt).StringValue
                    TempStrLen = TempString.LastIndexOf(" "c)
                    TempStrLast = TempString.Substring(TempStrLen + 1)
                    TempTag = "RM" & ThisFileName & " " & TempStrLast
                    ' Only element 0 is written, and the array is not resized here.
                    ' DalbezoPreDrilArcObj must already hold at least one element.
                    DalbezoPreDrilArcObj(0) = Utilities.NXObjectManager.Get(Gate.ufSess.Tag.AskTagOfHandle(TempTag))
                Else
                    ' A group without this attribute clears element 0. Unlike the counted lists,
                    ' no pre-drill arc carries over from a previous group.
                    DalbezoPreDrilArcObj(0) = Nothing
                End If

                If ThisNcGroup.HasUserAttribute("DALBEZODrillArcNum", NXObject.AttributeType.String, TempInt) Then
                    DALBEZODrillArcNum = CInt(ThisNcGroup.GetUserAttribute("DALBEZODrillArcNum", NXObject.AttributeType.String, TempInt).StringValue)
                    ' A stored 0 gives a one-element array, read from DALBEZODrillArcObjHandle_0.
                    If DALBEZODrillArcNum >= 0 Then
                        ReDim DALBEZODrillArcObj(DALBEZODrillArcNum)
                        For Ix = 0 To DALBEZODrillArcNum
                            TempString = ThisNcGroup.GetUserAttribute("DALBEZODrillArcObjHandle_" & Ix.ToString, NXObject.AttributeType.String, TempInt).StringValue
                            TempStrLen = TempString.LastIndexOf(" "c)
                            TempStrLast = TempString.Substring(TempStrLen + 1)
                            TempTag = "RM" & ThisFileName & " " & TempStrLast
                            DALBEZODrillArcObj(Ix) = Utilities.NXObjectManager.Get(Gate.ufSess.Tag.AskTagOfHandle(TempTag))
                        Next
                    End If
                End If
'***************************************************************************************	
                If ThisNcGroup.HasUserAttribute("SectionCurveIndex", NXObject.AttributeType.String, TempInt) Then
                    ' The same highest-index rule applies. A missing or negative index leaves the
                    ' previous section curves in place.
                    LocalSectionIndex = CInt(ThisNcGroup.GetUserAttribute("SectionCurveIndex", NXObject.AttributeType.String, TempInt).StringValue)
                    If LocalSectionIndex >= 0 Then
                        ' ReDim drops the previous section curves. Each SectionCurveHandle_
                        ' attribute from 0 up to the index is then looked up in order, with the
                        ' same handle rebuild as above.
                        ReDim LocalSectionCurve(LocalSectionIndex)
                        For Ix = 0 To LocalSectionIndex
                            TempString = ThisNcGroup.GetUserAttribute("SectionCurveHandle_" & Ix.ToString, NXObject.AttributeType.String, TempInt).StringValue
                            TempStrLen = TempString.LastIndexOf(" "c)
                            TempStrLast = TempString.Substring(TempStrLen + 1)
                            TempTag = "RM" & ThisFileName & " " & TempStrLast
                            LocalSectionCurve(Ix) = Utilities.NXObjectManager.Get(Gate.ufSess.Tag.AskTagOfHandle(TempTag))
                        Next
                    End If


                End If
'***************************************************************************************	
                If ThisNcGroup.HasUserAttribute("DalbezoPtSelected", NXObject.AttributeType.String, TempInt) Then
                    ' A flag counts as true when its lowercased text contains "true" anywhere, so
                    ' "True" and "TRUE" both count. Any other text counts as false. DalbezoRadialLine
                    ' is read only under this flag. Otherwise it stays Nothing from the reset at
                    ' the top.
                    If ThisNcGroup.GetUserAttribute("DalbezoPtSelected", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true") Then
                        ' Once the flag is true, the DalbezoRadialLine handle is read without a
                        ' presence test. It is rebuilt against the current part name like the
                        ' other handles.
                        TempString = ThisNcGroup.GetUserAttribute("DalbezoRadialLine", NXObject.AttributeType.String, TempInt).StringValue
                        TempStrLen = TempString.LastIndexOf(" "c)
                        TempStrLast = TempString.Substring(TempStrLen + 1)
                        TempTag = "RM" & ThisFileName & " " & TempStrLast
                        DalbezoRadialLine = Utilities.NXObjectManager.Get(Gate.ufSess.Tag.AskTagOfHandle(TempTag))
                    End If
                End If
            End If
        End If

        '开始读取数据！
        '***********************************************零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零
        If ThisNcGroup.HasUserAttribute("CheckBoxHilight", NXObject.AttributeType.String, TempInt) Then
            ' This is the second gate. Without CheckBoxHilight the load is reported as failed and
            ' False is returned, but the objects assigned above stay assigned.
            CheckBoxHilight.Checked = ThisNcGroup.GetUserAttribute("CheckBoxHilight", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            ' CheckedChanged is raised only when the value actually changes. Calling the handler
            ' directly refreshes the dependent controls even when the saved state equals the
            ' current one.
            CheckBoxHilight_CheckedChanged(Nothing, Nothing)
        Else
            ' The return happens before any text box, combo or radio of the form is touched, so
            ' the form's controls keep their previous contents on this path.
            MsgBox("活字槽数据导入失败！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
            Return False
        End If

        '***********************************************零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零零
        ComboBox_R.SelectedIndex = 0
        ' The four combos are put on their first entry here. They move to their stored indexes
        ' only after the text boxes and checkboxes below are filled, so anything that runs in
        ' between sees index 0.
        ComboBox_C.SelectedIndex = 0
        ComboBox_F.SelectedIndex = 0
        ComboBox_F2.SelectedIndex = 0
        '****************************************************************************************************************************************************************************************
        TextBoxProg.Text = ThisNcGroup.GetUserAttribute("TextBoxProg", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxMcs.Text = ThisNcGroup.GetUserAttribute("TextBoxMcs", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxMcs2.Text = ThisNcGroup.GetUserAttribute("TextBoxMcs2", NXObject.AttributeType.String, TempInt).StringValue

        ' Tool names are copied as plain text from the attributes named after their controls. No
        ' lookup of the tool itself happens here.
        TextBoxTool_R.Text = ThisNcGroup.GetUserAttribute("TextBoxTool_R", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxTool_F.Text = ThisNcGroup.GetUserAttribute("TextBoxTool_F", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxTool_Clear.Text = ThisNcGroup.GetUserAttribute("TextBoxTool_Clear", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxTool_MillFloor.Text = ThisNcGroup.GetUserAttribute("TextBoxTool_MillFloor", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxTool_Hole.Text = ThisNcGroup.GetUserAttribute("TextBoxTool_Hole", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxTool_QC.Text = ThisNcGroup.GetUserAttribute("TextBoxTool_QC", NXObject.AttributeType.String, TempInt).StringValue

        TextBoxTool_BackDrill.Text = ThisNcGroup.GetUserAttribute("TextBoxTool_BackDrill", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxTool_Chf.Text = ThisNcGroup.GetUserAttribute("TextBoxTool_Chf", NXObject.AttributeType.String, TempInt).StringValue

        TextBoxMth.Text = ThisNcGroup.GetUserAttribute("TextBoxMth", NXObject.AttributeType.String, TempInt).StringValue

        ' CInt throws on text that is not numeric. SelectedIndex throws when the number is outside
        ' the range of tabs.
        TabControlGroupSetup.SelectedIndex = CInt(ThisNcGroup.GetUserAttribute("TabControlGroupSetup", NXObject.AttributeType.String, TempInt).StringValue)

        Rdb_Zvalue.Checked = ThisNcGroup.GetUserAttribute("Rdb_Zvalue", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        ' The two radios are kept opposite: RdbRelative is checked exactly when Rdb_Zvalue is not.
        RdbRelative.Checked = Not Rdb_Zvalue.Checked
        ' Both the relative value and the absolute Z value are restored, whichever radio ends up
        ' checked. Switching the radio later therefore shows the other stored value.
        TextBoxRelative.Text = ThisNcGroup.GetUserAttribute("TextBoxRelative", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxZvalue.Text = ThisNcGroup.GetUserAttribute("TextBoxZvalue", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxEngSafeDist.Text = ThisNcGroup.GetUserAttribute("TextBoxEngSafeDist", NXObject.AttributeType.String, TempInt).StringValue
        CheckBoxEngOnShape.Checked = ThisNcGroup.GetUserAttribute("CheckBoxEngOnShape", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")

        ' Only the clamp angle text is restored here. Whether it can be edited is decided later,
        ' inside the Try, from Mill_K_Type_VerLevel.
        TextBoxClampAngle.Text = ThisNcGroup.GetUserAttribute("TextBoxClampAngle", NXObject.AttributeType.String, TempInt).StringValue

        ' Part stock, floor stock, common depth and step-over are kept per stage in four parallel
        ' sets with the suffixes _R, _C, _F and _F2. Each one is restored from the attribute of
        ' the same name as its control.
        TextBoxPartStock_R.Text = ThisNcGroup.GetUserAttribute("TextBoxPartStock_R", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxPartStock_C.Text = ThisNcGroup.GetUserAttribute("TextBoxPartStock_C", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxPartStock_F.Text = ThisNcGroup.GetUserAttribute("TextBoxPartStock_F", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxPartStock_F2.Text = ThisNcGroup.GetUserAttribute("TextBoxPartStock_F2", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxFloorStock_R.Text = ThisNcGroup.GetUserAttribute("TextBoxFloorStock_R", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxFloorStock_C.Text = ThisNcGroup.GetUserAttribute("TextBoxFloorStock_C", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxFloorStock_F.Text = ThisNcGroup.GetUserAttribute("TextBoxFloorStock_F", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxFloorStock_F2.Text = ThisNcGroup.GetUserAttribute("TextBoxFloorStock_F2", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxCommonDepth_R.Text = ThisNcGroup.GetUserAttribute("TextBoxCommonDepth_R", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxCommonDepth_C.Text = ThisNcGroup.GetUserAttribute("TextBoxCommonDepth_C", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxCommonDepth_F.Text = ThisNcGroup.GetUserAttribute("TextBoxCommonDepth_F", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxCommonDepth_F2.Text = ThisNcGroup.GetUserAttribute("TextBoxCommonDepth_F2", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxStepOver_R.Text = ThisNcGroup.GetUserAttribute("TextBoxStepOver_R", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxStepOver_C.Text = ThisNcGroup.GetUserAttribute("TextBoxStepOver_C", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxStepOver_F.Text = ThisNcGroup.GetUserAttribute("TextBoxStepOver_F", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxStepOver_F2.Text = ThisNcGroup.GetUserAttribute("TextBoxStepOver_F2", NXObject.AttributeType.String, TempInt).StringValue
        ' These depth and length fields hold a single value for the whole group, not one per
        ' stage.
        TextBoxDepth.Text = ThisNcGroup.GetUserAttribute("TextBoxDepth", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxExtend_C.Text = ThisNcGroup.GetUserAttribute("TextBoxExtend_C", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxOverLapLen.Text = ThisNcGroup.GetUserAttribute("TextBoxOverLapLen", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxBottomGroveDepth.Text = ThisNcGroup.GetUserAttribute("TextBoxBottomGroveDepth", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxHoleDepth.Text = ThisNcGroup.GetUserAttribute("TextBoxHoleDepth", NXObject.AttributeType.String, TempInt).StringValue
        '****************************************************************************************************************************************************************************************
        CheckBox_R.Checked = ThisNcGroup.GetUserAttribute("CheckBox_R", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        ' Each operation on/off box is restored on its own. None of these assignments calls a
        ' change handler directly, unlike CheckBoxHilight and the four stage combos.
        CheckBox_Clear.Checked = ThisNcGroup.GetUserAttribute("CheckBox_Clear", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        CheckBox_F.Checked = ThisNcGroup.GetUserAttribute("CheckBox_F", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        CheckBox_DM.Checked = ThisNcGroup.GetUserAttribute("CheckBox_DM", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        CheckBox_QC.Checked = ThisNcGroup.GetUserAttribute("CheckBox_QC", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        CheckBox_Hole.Checked = ThisNcGroup.GetUserAttribute("CheckBox_Hole", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        ' The break-chip flag and the step, retract and dwell boxes that follow it are restored
        ' together. The boxes are filled even when the flag is off.
        CheckBoxBreakChp.Checked = ThisNcGroup.GetUserAttribute("CheckBoxBreakChp", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        TextBoxStep.Text = ThisNcGroup.GetUserAttribute("TextBoxStep", NXObject.AttributeType.String, TempInt).StringValue              'Z分层切削量（断屑用）	
        TextBoxBoxRtrcto.Text = ThisNcGroup.GetUserAttribute("TextBoxBoxRtrcto", NXObject.AttributeType.String, TempInt).StringValue              '自动缩回´1´，返回初始平面´1.0´，退回至切削间隙定义值´1.5´
        TextBoxDwell.Text = ThisNcGroup.GetUserAttribute("TextBoxDwell", NXObject.AttributeType.String, TempInt).StringValue					'孔底暂停时间（MS)

        ' The back-drilling settings mirror the hole-drilling ones just above, with Back inserted
        ' in each control and attribute name.
        CheckBox_Back.Checked = ThisNcGroup.GetUserAttribute("CheckBox_Back", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")

        CheckBoxBreakChpBack.Checked = ThisNcGroup.GetUserAttribute("CheckBoxBreakChpBack", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        TextBoxBackStep.Text = ThisNcGroup.GetUserAttribute("TextBoxBackStep", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxBoxBackRtrcto.Text = ThisNcGroup.GetUserAttribute("TextBoxBoxBackRtrcto", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxBackDwell.Text = ThisNcGroup.GetUserAttribute("TextBoxBackDwell", NXObject.AttributeType.String, TempInt).StringValue
        CheckBox_BackChf.Checked = ThisNcGroup.GetUserAttribute("CheckBox_BackChf", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")

        ' This attribute is optional. When it is absent, the checkbox keeps its current state.
        If ThisNcGroup.HasUserAttribute("CheckBox_BackChf2", NXObject.AttributeType.String, TempInt) Then
            CheckBox_BackChf2.Checked = ThisNcGroup.GetUserAttribute("CheckBox_BackChf2", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        End If

        TextBoxSinkDia.Text = ThisNcGroup.GetUserAttribute("TextBoxSinkDia", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxChfDwell.Text = ThisNcGroup.GetUserAttribute("TextBoxChfDwell", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxToolDiaPercen.Text = ThisNcGroup.GetUserAttribute("TextBoxToolDiaPercen", NXObject.AttributeType.String, TempInt).StringValue

        CheckBoxCreateSubProgram.Checked = ThisNcGroup.GetUserAttribute("CheckBoxCreateSubProgram", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        ' A stored "1" selects the second tab of TabControlCutMove.
        TabControlCutMove.SelectedIndex = CInt(ThisNcGroup.GetUserAttribute("TabControlCutMove", NXObject.AttributeType.String, TempInt).StringValue)
        '************************************************************************************************************************************************************************************************************************
        '****************************************************************************************************************************************************************************************
        ComboBox_R.SelectedIndex = CInt(ThisNcGroup.GetUserAttribute("ComboBox_R", NXObject.AttributeType.String, TempInt).StringValue)
        ' Called directly for the same reason as the checkbox handler: the dependent fields
        ' refresh even when the saved index equals the current index.
        ComboBox_R_SelectedIndexChanged(Nothing, Nothing)

        ' Each combo is set before its handler runs, so the handler sees the stored index. A
        ' stored index beyond the combo's item count makes the SelectedIndex setter throw an
        ' ArgumentOutOfRangeException.
        ComboBox_C.SelectedIndex = CInt(ThisNcGroup.GetUserAttribute("ComboBox_C", NXObject.AttributeType.String, TempInt).StringValue)
        ComboBox_C_SelectedIndexChanged(Nothing, Nothing)

        ComboBox_F.SelectedIndex = CInt(ThisNcGroup.GetUserAttribute("ComboBox_F", NXObject.AttributeType.String, TempInt).StringValue)
        ComboBox_F_SelectedIndexChanged(Nothing, Nothing)

        ComboBox_F2.SelectedIndex = CInt(ThisNcGroup.GetUserAttribute("ComboBox_F2", NXObject.AttributeType.String, TempInt).StringValue)
        ComboBox_F2_SelectedIndexChanged(Nothing, Nothing)

        '****************************************************************************************************************************************************************************************
        TextBoxCommonNum_R.Text = ThisNcGroup.GetUserAttribute("TextBoxCommonNum_R", NXObject.AttributeType.String, TempInt).StringValue
        ' These counts are filled after the four combo handlers have run. The stored values are
        ' therefore what remains in the boxes, even if a handler writes to them.
        TextBoxCommonNum_C.Text = ThisNcGroup.GetUserAttribute("TextBoxCommonNum_C", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxCommonNum_F.Text = ThisNcGroup.GetUserAttribute("TextBoxCommonNum_F", NXObject.AttributeType.String, TempInt).StringValue
        TextBoxCommonNum_F2.Text = ThisNcGroup.GetUserAttribute("TextBoxCommonNum_F2", NXObject.AttributeType.String, TempInt).StringValue
        '************************************************************************************************************************************************************************************************************************
        Rdb_CreateByCutterName.Checked = ThisNcGroup.GetUserAttribute("Rdb_CreateByCutterName", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        ' Unlike the Z-value pair, these two radios are each set from their own attribute; neither
        ' is derived as the negation of the other.
        Rdb_CreateByDalbezoName.Checked = ThisNcGroup.GetUserAttribute("Rdb_CreateByDalbezoName", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        '************************************************************************************************************************************************************************************************************************
        TextBox_K_Tag.Text = ThisNcGroup.GetUserAttribute("TextBox_K_Tag", NXObject.AttributeType.String, TempInt).StringValue
        TextBox_Q_Tag.Text = ThisNcGroup.GetUserAttribute("TextBox_Q_Tag", NXObject.AttributeType.String, TempInt).StringValue
        TextBox_C_Tag.Text = ThisNcGroup.GetUserAttribute("TextBox_C_Tag", NXObject.AttributeType.String, TempInt).StringValue
        TextBox_D_Tag.Text = ThisNcGroup.GetUserAttribute("TextBox_D_Tag", NXObject.AttributeType.String, TempInt).StringValue
        TextBox_QC_Tag.Text = ThisNcGroup.GetUserAttribute("TextBox_QC_Tag", NXObject.AttributeType.String, TempInt).StringValue
        TextBox_DK_Tag.Text = ThisNcGroup.GetUserAttribute("TextBox_DK_Tag", NXObject.AttributeType.String, TempInt).StringValue
        TextBox_CK_Tag.Text = ThisNcGroup.GetUserAttribute("TextBox_CK_Tag", NXObject.AttributeType.String, TempInt).StringValue
        TextBox_DJ_Tag.Text = ThisNcGroup.GetUserAttribute("TextBox_DJ_Tag", NXObject.AttributeType.String, TempInt).StringValue
        TextBox_DJ_Tag2.Text = ThisNcGroup.GetUserAttribute("TextBox_DJ_Tag2", NXObject.AttributeType.String, TempInt).StringValue
        TextBox_ChmfSize.Text = ThisNcGroup.GetUserAttribute("TextBox_ChmfSize", NXObject.AttributeType.String, TempInt).StringValue
        ' TextBoxHoleDia is filled from the attribute named TextBoxSinkDia2, so the stored name
        ' and the control name differ here.
        TextBoxHoleDia.Text = ThisNcGroup.GetUserAttribute("TextBoxSinkDia2", NXObject.AttributeType.String, TempInt).StringValue
        TextBox_ChmfSize2.Text = ThisNcGroup.GetUserAttribute("TextBox_ChmfSize2", NXObject.AttributeType.String, TempInt).StringValue
        '**************************************************************************************************************************************************************************************************
        RdbTopLayer.Checked = ThisNcGroup.GetUserAttribute("RdbTopLayer", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
        ' The mid layer is always the opposite of the top layer. Both handlers are called, so each
        ' one refreshes whichever way the state moved.
        RdbMidLayer.Checked = Not RdbTopLayer.Checked

        RdbTopLayer_CheckedChanged(Nothing, Nothing)
        RdbMidLayer_CheckedChanged(Nothing, Nothing)
        ' The result is set to True before the Try below. A read that fails inside it is absorbed
        ' and the function still reports success. Every field after the failing read keeps the
        ' value it had before the call.
        GetDataFromGroupAttrib = True
        '**************************************************************************************************************************************************************************************************
        Try
            '***************************************************************************************************************************************************
            CheckBoxPreDrill.Checked = False
            ' CheckBoxPreDrill was cleared just before this read. If any read from here up to the
            ' pre-drill flag's own assignment throws, that box is left unchecked and all later
            ' settings keep their earlier values.
            TextBoxEnageHeight_R.Text = ThisNcGroup.GetUserAttribute("TextBoxEnageHeight_R", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxEnageHeight_C.Text = ThisNcGroup.GetUserAttribute("TextBoxEnageHeight_C", NXObject.AttributeType.String, TempInt).StringValue
            ' TextBoxEnageHeight_F1 is filled from the attribute ending in _F. The other F1
            ' controls in this block read attributes ending in _F1.
            TextBoxEnageHeight_F1.Text = ThisNcGroup.GetUserAttribute("TextBoxEnageHeight_F", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxEnageHeight_F2.Text = ThisNcGroup.GetUserAttribute("TextBoxEnageHeight_F2", NXObject.AttributeType.String, TempInt).StringValue

            TextBoxMillMinDist_R.Text = ThisNcGroup.GetUserAttribute("TextBoxMillMinDist_R", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxMillMinDist_C.Text = ThisNcGroup.GetUserAttribute("TextBoxMillMinDist_C", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxMillMinDist_F1.Text = ThisNcGroup.GetUserAttribute("TextBoxMillMinDist_F1", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxMillMinDist_F2.Text = ThisNcGroup.GetUserAttribute("TextBoxMillMinDist_F2", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxRetractHeight_R.Text = ThisNcGroup.GetUserAttribute("TextBoxRetractHeight_R", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxRetractHeight_C.Text = ThisNcGroup.GetUserAttribute("TextBoxRetractHeight_C", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxRetractHeight_F1.Text = ThisNcGroup.GetUserAttribute("TextBoxRetractHeight_F1", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxRetractHeight_F2.Text = ThisNcGroup.GetUserAttribute("TextBoxRetractHeight_F2", NXObject.AttributeType.String, TempInt).StringValue

            CheckBoxPreDrill.Checked = ThisNcGroup.GetUserAttribute("CheckBoxPreDrill", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            Rdb_PreDrillCen.Checked = ThisNcGroup.GetUserAttribute("Rdb_PreDrillCen", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            ' The same pairing applies here: the default option is checked exactly when the centre
            ' option is not.
            Rdb_PreDrillDef.Checked = Not Rdb_PreDrillCen.Checked
            ' LocalPreDrillPt must already hold at least three elements. Each one is assigned
            ' straight from its stored string.
            LocalPreDrillPt(0) = ThisNcGroup.GetUserAttribute("LocalPreDrillPt_0", NXObject.AttributeType.String, TempInt).StringValue
            LocalPreDrillPt(1) = ThisNcGroup.GetUserAttribute("LocalPreDrillPt_1", NXObject.AttributeType.String, TempInt).StringValue
            LocalPreDrillPt(2) = ThisNcGroup.GetUserAttribute("LocalPreDrillPt_2", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxPreDrillDepthOffset.Text = ThisNcGroup.GetUserAttribute("TextBoxPreDrillDepthOffset", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxTool_PreDrill.Text = ThisNcGroup.GetUserAttribute("TextBoxTool_PreDrill", NXObject.AttributeType.String, TempInt).StringValue
            '***************************************************************************************************************************************************
            CheckBoxArcSpeedControl.Checked = False
            ' Both speed-control boxes are cleared before either is read. A read that fails before
            ' a box's own assignment therefore leaves that box unchecked, not showing the previous
            ' group's state.
            CheckBoxConerSpeedControl.Checked = False
            CheckBoxArcSpeedControl.Checked = ThisNcGroup.GetUserAttribute("CheckBoxArcSpeedControl", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            ' The handler is called right after the arc box is set, so the dependent fields
            ' refresh even when the box was already unchecked and stays so.
            CheckBoxArcSpeedControl_CheckedChanged(Nothing, Nothing)
            ' The scale limits are read after the handler call. The stored values are therefore
            ' what the boxes hold, even if the handler writes into them.
            TextBoxArcMinScale.Text = ThisNcGroup.GetUserAttribute("TextBoxArcMinScale", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxArcMaxScale.Text = ThisNcGroup.GetUserAttribute("TextBoxArcMaxScale", NXObject.AttributeType.String, TempInt).StringValue
            CheckBoxConerSpeedControl.Checked = ThisNcGroup.GetUserAttribute("CheckBoxConerSpeedControl", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            CheckBoxConerSpeedControl_CheckedChanged(Nothing, Nothing)

            CheckBoxOnlyOnSideMill.Checked = ThisNcGroup.GetUserAttribute("CheckBoxOnlyOnSideMill", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            TextBoxToolDiaPer.Text = ThisNcGroup.GetUserAttribute("TextBoxToolDiaPer", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxSpeedSlowToPer.Text = ThisNcGroup.GetUserAttribute("TextBoxSpeedSlowToPer", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxStepNum.Text = ThisNcGroup.GetUserAttribute("TextBoxStepNum", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxMinAngle.Text = ThisNcGroup.GetUserAttribute("TextBoxMinAngle", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxMaxAngle.Text = ThisNcGroup.GetUserAttribute("TextBoxMaxAngle", NXObject.AttributeType.String, TempInt).StringValue


            '***************************************************************************************************************************************************
            Dim TextDalbezoDepthLocation As String
            TextDalbezoDepthLocation = ThisNcGroup.GetUserAttribute("DalbezoDepthLocation", NXObject.AttributeType.String, TempInt).StringValue
            ' The value must start with the prefix "DalbezoDepthLocation/", which is stripped before
            ' the digit test. Without the prefix, none of the thickness radios is touched.
            If TextDalbezoDepthLocation.StartsWith("DalbezoDepthLocation/") Then
                ' Replace removes every occurrence of the prefix, not only the leading one, so
                ' "DalbezoDepthLocation/3" leaves "3" for the tests below.
                TextDalbezoDepthLocation = TextDalbezoDepthLocation.Replace("DalbezoDepthLocation/", "")
                Dim ReadOK As Boolean = True
                ' ReadOK is always True, so each test only asks whether the text contains the
                ' digit. Digits are tried from 0 to 4 and the first hit wins, so
                ' "DalbezoDepthLocation/2" selects RdbThick_Max. With no digit from 0 to 4, no radio
                ' changes.
                If ReadOK = TextDalbezoDepthLocation.Contains("0") Then
                    ' Because "0" is tested first, a remainder such as "10" selects RdbThick_Mid
                    ' rather than RdbThick_Min.
                    RdbThick_Mid.Checked = True
                ElseIf ReadOK = TextDalbezoDepthLocation.Contains("1") Then
                    RdbThick_Min.Checked = True
                ElseIf ReadOK = TextDalbezoDepthLocation.Contains("2") Then
                    RdbThick_Max.Checked = True
                ElseIf ReadOK = TextDalbezoDepthLocation.Contains("3") Then
                    RdbThick_Inside.Checked = True
                ElseIf ReadOK = TextDalbezoDepthLocation.Contains("4") Then
                    RdbThick_OutSide.Checked = True
                End If
            End If
            '***************************************************************************************************************************************************
            TextBoxBaseToolDia.Text = ThisNcGroup.GetUserAttribute("TextBoxBaseToolDia", NXObject.AttributeType.String, TempInt).StringValue
            '***************************************************************************************************************************************************
            CheckBoxToolAuto.Checked = ThisNcGroup.GetUserAttribute("CheckBoxToolAuto", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            '***************************************************************************************************************************************************
            TextBox_Feadrate_K.Text = ThisNcGroup.GetUserAttribute("TextBox_Feadrate_K", NXObject.AttributeType.String, TempInt).StringValue
            ' Each feed-rate box here has a spindle box with the same suffix in the next block.
            ' Both are copied as text from attributes named after their controls.
            TextBox_Feadrate_CK.Text = ThisNcGroup.GetUserAttribute("TextBox_Feadrate_CK", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Feadrate_D.Text = ThisNcGroup.GetUserAttribute("TextBox_Feadrate_D", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Feadrate_DJ.Text = ThisNcGroup.GetUserAttribute("TextBox_Feadrate_DJ", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Feadrate_DK.Text = ThisNcGroup.GetUserAttribute("TextBox_Feadrate_DK", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Feadrate_Q.Text = ThisNcGroup.GetUserAttribute("TextBox_Feadrate_Q", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Feadrate_QC.Text = ThisNcGroup.GetUserAttribute("TextBox_Feadrate_QC", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Feadrate_C.Text = ThisNcGroup.GetUserAttribute("TextBox_Feadrate_C", NXObject.AttributeType.String, TempInt).StringValue
            '***************************************************************************************************************************************************
            TextBox_Spindle_C.Text = ThisNcGroup.GetUserAttribute("TextBox_Spindle_C", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Spindle_CK.Text = ThisNcGroup.GetUserAttribute("TextBox_Spindle_CK", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Spindle_D.Text = ThisNcGroup.GetUserAttribute("TextBox_Spindle_D", NXObject.AttributeType.String, TempInt).StringValue
            ' The DJ spindle value goes into the control TextBox9, read from the attribute
            ' TextBox_Spindle_DJ.
            TextBox9.Text = ThisNcGroup.GetUserAttribute("TextBox_Spindle_DJ", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Spindle_DK.Text = ThisNcGroup.GetUserAttribute("TextBox_Spindle_DK", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Spindle_K.Text = ThisNcGroup.GetUserAttribute("TextBox_Spindle_K", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Spindle_Q.Text = ThisNcGroup.GetUserAttribute("TextBox_Spindle_Q", NXObject.AttributeType.String, TempInt).StringValue
            TextBox_Spindle_QC.Text = ThisNcGroup.GetUserAttribute("TextBox_Spindle_QC", NXObject.AttributeType.String, TempInt).StringValue
            '***************************************************************************************************************************************************
            ComboBoxToolCompPosition.SelectedIndex = CInt(ThisNcGroup.GetUserAttribute("ComboBoxToolCompPosition", NXObject.AttributeType.String, TempInt).StringValue)
            ' Both tool-compensation combos go through CInt. Unlike the four stage combos, no
            ' change handler is called directly for them.
            ComboBoxToolCompUnit.SelectedIndex = CInt(ThisNcGroup.GetUserAttribute("ComboBoxToolCompUnit", NXObject.AttributeType.String, TempInt).StringValue)
            TextBoxToolCompMinDist.Text = ThisNcGroup.GetUserAttribute("TextBoxToolCompMinDist", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxToolCompMinAngle.Text = ThisNcGroup.GetUserAttribute("TextBoxToolCompMinAngle", NXObject.AttributeType.String, TempInt).StringValue

            CheckBoxToolCompSuppresIfMindist.Checked = ThisNcGroup.GetUserAttribute("CheckBoxToolCompSuppresIfMindist", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            CheckBoxToolCompOutPlan.Checked = ThisNcGroup.GetUserAttribute("CheckBoxToolCompOutPlan", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            CheckBoxToolCompOutContactData.Checked = ThisNcGroup.GetUserAttribute("CheckBoxToolCompOutContactData", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            TextBoxToolCompAddressNum.Text = ThisNcGroup.GetUserAttribute("TextBoxToolCompAddressNum", NXObject.AttributeType.String, TempInt).StringValue
            '*************************************************************************************************************************************************************************************************
            DalbezoMillProgIndexChange = ThisNcGroup.GetUserAttribute("DalbezoMillProgIndexChange", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            ' When set, side finishing is numbered 4 and placed at CheckBox_R's left. Floor
            ' finishing becomes 5 and sits 34 pixels right of LabelChangeProgIndex. The other
            ' branch swaps both the numbers and the positions back.
            If DalbezoMillProgIndexChange Then
                ' The label's image follows the flag: ImageIndex is 1 in this branch and 0 in the
                ' other.
                LabelChangeProgIndex.ImageIndex = 1
                CheckBox_F.Left = CheckBox_R.Left
                ' Blue text marks the swapped numbering. The other branch returns both checkboxes
                ' to SystemColors.WindowText.
                CheckBox_F.ForeColor = Drawing.Color.Blue
                CheckBox_F.Text = "4" & "精铣侧面"
                ' The positions are relative. With LabelChangeProgIndex.Left at 100, the floor box
                ' goes to 134, while the side box takes CheckBox_R.Left.
                CheckBox_DM.Left = LabelChangeProgIndex.Left + 34
                CheckBox_DM.ForeColor = Drawing.Color.Blue
                CheckBox_DM.Text = "5" & "精铣底面"
            End If
            ' This tests the opposite condition of the block above, so exactly one of the two
            ' layouts is applied.
            If Not DalbezoMillProgIndexChange Then
                LabelChangeProgIndex.ImageIndex = 0
                CheckBox_F.Left = LabelChangeProgIndex.Left + 34
                CheckBox_F.ForeColor = SystemColors.WindowText
                CheckBox_F.Text = "5" & "精铣侧面"
                CheckBox_DM.Left = CheckBox_R.Left
                CheckBox_DM.ForeColor = SystemColors.WindowText
                CheckBox_DM.Text = "4" & "精铣底面"
            End If
            '**************************************************************************************************************************************************
            CheckBox_ConnectHoleChangeToPreDrill.Checked = ThisNcGroup.GetUserAttribute("CheckBox_ChangeToPreDrill", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            ' The connection-hole checkbox and depth are read from the attributes
            ' CheckBox_ChangeToPreDrill and TextBoxBotHoleDepth, whose names differ from the
            ' controls they fill.
            TextBoxBotConnectionHoleDepth.Text = ThisNcGroup.GetUserAttribute("TextBoxBotHoleDepth", NXObject.AttributeType.String, TempInt).StringValue
            '**************************************************************************************************************************************************
            RdbToolDiaPercent.Checked = True
            ' The radio pair is set to its default before TextBoxCircleDia is read. If that read
            ' fails, the tool-diameter percent option stays selected.
            RdbCircleDia.Checked = False
            TextBoxCircleDia.Text = ThisNcGroup.GetUserAttribute("TextBoxCircleDia", NXObject.AttributeType.String, TempInt).StringValue

            RdbToolDiaPercent.Checked = ThisNcGroup.GetUserAttribute("RdbToolDiaPercent", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            ' The attribute is read a second time and negated, which gives the same result as
            ' negating the value just assigned. Exactly one of the two radios ends up checked.
            RdbCircleDia.Checked = Not ThisNcGroup.GetUserAttribute("RdbToolDiaPercent", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            '**************************************************************************************************************************************************
            Mill_K_Type_VerLevel = ThisNcGroup.GetUserAttribute("Mill_K_Type_VerLevel", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            If Mill_K_Type_VerLevel Then
                Label_K.Text = "粗铣-V"
                Label_K.ForeColor = Drawing.Color.Blue
                ' In V mode the clamp angle cannot be edited. In H mode it can.
                TextBoxClampAngle.ReadOnly = True
            Else
                Label_K.Text = "粗铣-H"
                ' In H mode the label returns to Control.DefaultForeColor, the standard control
                ' text colour, instead of blue.
                Label_K.ForeColor = DefaultForeColor
                TextBoxClampAngle.ReadOnly = False
            End If
            ' The checkbox text is "1" followed by the label, for example "1粗铣-V".
            CheckBox_R.Text = "1" & Label_K.Text

            TextBoxToolLenChangeAddressNum.Text = ThisNcGroup.GetUserAttribute("TextBoxToolLenChangeAddressNum", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxQiCaoClampAngle.Text = ThisNcGroup.GetUserAttribute("TextBoxQiCaoClampAngle", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxEnageRectArcAngle.Text = ThisNcGroup.GetUserAttribute("TextBoxEnageRectArcAngle", NXObject.AttributeType.String, TempInt).StringValue

            ' Out-of-range values are clamped, so a stored 5 becomes 2 and -1 becomes 0. The
            ' Select below then checks exactly one of the three entry-location radios.
            LocalStartLocation = CInt(ThisNcGroup.GetUserAttribute("LocalStartLocation", NXObject.AttributeType.String, TempInt).StringValue)
            If LocalStartLocation < 0 Then LocalStartLocation = 0
            If LocalStartLocation > 2 Then LocalStartLocation = 2
            ' Each case writes all three radios explicitly, so the final state does not depend on
            ' the radios sharing a container.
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
            TextBoxInitialEnageZValue.Text = ThisNcGroup.GetUserAttribute("TextBoxInitialEnageZValue", NXObject.AttributeType.String, TempInt).StringValue
            ''***************************************************************************************************************************************************************************************
            TextBoxFloorClampAngle.Text = ThisNcGroup.GetUserAttribute("TextBoxFloorClampAngle", NXObject.AttributeType.String, TempInt).StringValue
            '***************************************************************************************************************************************************
            TextBoxMillMinDistB_R.Text = ThisNcGroup.GetUserAttribute("TextBoxMillMinDistB_R", NXObject.AttributeType.String, TempInt).StringValue
            ' This second set of minimum distances, with a B in the name, parallels the
            ' TextBoxMillMinDist_ set read earlier. It uses the same _R, _C, _F1 and _F2 suffixes
            ' in both control and attribute names.
            TextBoxMillMinDistB_C.Text = ThisNcGroup.GetUserAttribute("TextBoxMillMinDistB_C", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxMillMinDistB_F1.Text = ThisNcGroup.GetUserAttribute("TextBoxMillMinDistB_F1", NXObject.AttributeType.String, TempInt).StringValue
            TextBoxMillMinDistB_F2.Text = ThisNcGroup.GetUserAttribute("TextBoxMillMinDistB_F2", NXObject.AttributeType.String, TempInt).StringValue

            TextBoxSideMoldBackStock.Text = ThisNcGroup.GetUserAttribute("TextBoxSideMoldBackStock", NXObject.AttributeType.String, TempInt).StringValue
            '**********************************************************************************************************************************
            If ThisNcGroup.HasUserAttribute("HZK_TYPE", NXObject.AttributeType.String, -1) Then
                ' LocalHzk_Type takes the stored integer. A value of 0 sets the perimeter cut
                ' length scale to 4.0 and 1 sets it to 3.14. Any other value changes the type but
                ' leaves the scale as it was.
                LocalHzk_Type = CInt(ThisNcGroup.GetUserAttribute("HZK_TYPE", NXObject.AttributeType.String, -1).StringValue)
                If LocalHzk_Type = 0 Then LocalHzk_PerimeterCutLenScale = 4.0
                If LocalHzk_Type = 1 Then LocalHzk_PerimeterCutLenScale = 3.14
            End If
            ' HZK_TYPE_L is read after HZK_TYPE, so when a group carries both, this one decides
            ' LocalHzk_Type. For example, HZK_TYPE 1 with HZK_TYPE_L 2 leaves type 2 with the
            ' scale 3.14.
            If ThisNcGroup.HasUserAttribute("HZK_TYPE_L", NXObject.AttributeType.String, -1) Then
                LocalHzk_Type = CInt(ThisNcGroup.GetUserAttribute("HZK_TYPE_L", NXObject.AttributeType.String, -1).StringValue)
                If LocalHzk_Type = 0 Then LocalHzk_PerimeterCutLenScale = 4.0
                If LocalHzk_Type = 1 Then LocalHzk_PerimeterCutLenScale = 3.14
            End If

            '*********************************************************************************************************************************************************************************************************
            CheckBox_PushOutHoleChangeToPreDrill.Checked = ThisNcGroup.GetUserAttribute("CheckBox_PushOutHoleChangeToPreDrill", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            TextBoxBotPushOutHoleDepth.Text = ThisNcGroup.GetUserAttribute("TextBoxBotPushOutHoleDepth", NXObject.AttributeType.String, TempInt).StringValue
            CheckBox_NotMillPaiQiCao.Checked = ThisNcGroup.GetUserAttribute("CheckBox_NotMillPaiQiCao", NXObject.AttributeType.String, TempInt).StringValue.ToLower.Contains("true")
            ' This is the last read in the Try. If it fails, only TextBox_DC_Tag keeps its
            ' previous text, since every other field has already been written.
            TextBox_DC_Tag.Text = ThisNcGroup.GetUserAttribute("TextBox_DC_Tag", NXObject.AttributeType.String, TempInt).StringValue
            '*********************************************************************************************************************************************************************************************************
        Catch ex As Exception

        End Try

    End Function
End Class
