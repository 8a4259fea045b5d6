' Event handlers for the main operation form: a borderless side panel docked to its right edge, NX
' curve and point/vector selection, and collection of tool group data from the CAM tree. Opening
' the panel stores its form in ThisMoreCutForm and sets Comput.MoreCutParamFormShowID to 1. The
' move, visibility and enabled handlers read that flag and keep the panel in step with this form.
' The two curve handlers share a set of user attribute titles: marking a curve saves its original
' colour and font, and unmarking reads them back. The tool group handlers fill
' ToolPathLenDataStruct through the shared ToolPathLenDataIndex before opening a dialog.
Option Compare Text

Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.CAM
Imports NXOpenUI

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles the side panel. When the panel is showing, it closes it and exits. Otherwise it
    ''' builds a new borderless panel, loads its parameters, shows it owned by this form and places
    ''' it flush against the right edge.
    ''' </summary>
    Private Sub Label_ShowMore_Click(sender As Object, e As EventArgs) Handles Label_ShowMore.Click
        ' Non-client sizes of this form, used to place the panel. Example: Height 600 with a
        ' client height of 561 gives a caption of 39; Width 800 with a client width of 784 gives
        ' 16 for both borders together.
        Dim sizeCaptionH = Me.Height - Me.DisplayRectangle.Height        '窗体标题高度
        Dim sizeSideV = Me.Width - Me.DisplayRectangle.Width          '窗体侧边宽度
        ' This value is set before either branch, so it changes on both open and close.
        Comput.MoreCutParamFormShowType = 1
        Try
            If Comput.MoreCutParamFormShowID = 1 Then
                ThisMoreCutForm.Close()
                Comput.MoreCutParamFormShowID = 0
                LabelLocalSetup.Enabled = True
                Label_ShowMore.Text = "展开 >>>"
                Comput.MoreCutParamFormShowLast = Comput.MoreCutParamFormShowID
                Exit Sub
            End If
            ' The offset is copied into the shared setup before the panel is created, so the panel
            ' sees the current text box value when it loads.
            NXCAMSetup.OffsetBoundary = Val(TextBox_Offset.Text)
            ThisMoreCutForm = New FormMoreCutParm
            ThisMoreCutForm.FormBorderStyle = FormBorderStyle.None
            ThisMoreCutForm.LoadParam()
            Comput.MoreCutParamFormShowID = 1
            Comput.MoreCutParamFormShowLast = Comput.MoreCutParamFormShowID
            LabelLocalSetup.Enabled = False
            Label_ShowMore.Text = "折叠 <<<"
            ' Drive options in the panel are only usable when a closed or open boundary mode is
            ' chosen here.
            ThisMoreCutForm.GroupBox_Drive.Enabled = RdbClose.Checked Or RdbOpen.Checked
            ThisMoreCutForm.Show(Me)
            ' A borderless panel's client height equals its full height. Its bottom therefore
            ' lands at Me.Top + Height - half the border width. With the example sizes, that is
            ' Me.Top + 561 + 39 - 8.
            ThisMoreCutForm.Top = Me.Top + (Me.DisplayRectangle.Height - ThisMoreCutForm.DisplayRectangle.Height) + sizeCaptionH - CInt(0.5 * sizeSideV)
            ' With the example width of 800 this gives Me.Left + 794, which overlaps half of this
            ' form's right border and adds 2 pixels.
            ThisMoreCutForm.Left = Me.Left + Me.Width - CInt(0.5 * sizeSideV) + 2
            FormUtilities.ReparentForm(ThisMoreCutForm)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' Re-docks the panel on every move using the same formulas as the open handler, so both
    ''' windows drag together.
    ''' </summary>
    Private Sub FormAddNXOper_Move(sender As Object, e As EventArgs) Handles Me.Move
        Dim sizeSideV = Me.Width - Me.DisplayRectangle.Width          '窗体侧边宽度
        Dim sizeCaptionH = Me.Height - Me.DisplayRectangle.Height        '窗体标题高度
        If Comput.MoreCutParamFormShowID = 1 Then
            If Not (ThisMoreCutForm Is Nothing) Then
                ThisMoreCutForm.Top = Me.Top + (Me.DisplayRectangle.Height - ThisMoreCutForm.DisplayRectangle.Height) + sizeCaptionH - CInt(0.5 * sizeSideV)
                ThisMoreCutForm.Left = Me.Left + Me.Width - CInt(0.5 * sizeSideV) + 2
            End If
            ' Pumps pending messages so that both windows repaint during a drag.
            Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Keeps LabelLocalSetup disabled for as long as the panel is open and enabled once it is
    ''' closed.
    ''' </summary>
    Private Sub FormAddNXOper_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If (Comput.MoreCutParamFormShowID = 0) Then
            LabelLocalSetup.Enabled = True
        Else
            LabelLocalSetup.Enabled = False
        End If
    End Sub
    Private Sub CheckBox_AutoStartAngle_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_AutoStartAngle.CheckedChanged
        Dim ThisID As Boolean
        ' True means manual mode: the start angle box is then editable, and the check box shows
        ' its default colours.
        ThisID = Not (CheckBox_AutoStartAngle.Checked)
        TextBox_StartAngle.Enabled = ThisID
        Label15.Enabled = ThisID
        If Not (ThisID) Then
            CheckBox_AutoStartAngle.BackColor = Color.Blue
            CheckBox_AutoStartAngle.ForeColor = Color.White
            CheckBox_AutoStartAngle.Text = "自动"
        Else
            CheckBox_AutoStartAngle.BackColor = DefaultBackColor
            CheckBox_AutoStartAngle.ForeColor = DefaultForeColor
            CheckBox_AutoStartAngle.Text = "手动"
        End If
    End Sub
    ''' <summary>
    ''' The panel follows this form's visibility. Handlers that hide this form during selection or
    ''' dialogs therefore hide the panel too.
    ''' </summary>
    Private Sub FormAddNXOper_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If (Comput.MoreCutParamFormShowID = 1) Then
            ThisMoreCutForm.Visible = Me.Visible
        End If
    End Sub
    Private Sub FormAddNXOper_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        If (Comput.MoreCutParamFormShowID = 1) Then
            ThisMoreCutForm.Enabled = Me.Enabled
        End If
    End Sub
    ''' <summary>
    ''' Depth-first walk below a tool group. Each nested group is appended at the next
    ''' ToolPathLenDataIndex, and recursion follows only for groups with members. Non-group members
    ''' are skipped. Called from LabelSetup_Click, which resets the index and the default lengths
    ''' first.
    ''' </summary>
    Private Sub CycleAllToolInPart(ThisToolNcGroup As CAM.NCGroup)
        Dim jj As Integer
        Dim IsGroup As Boolean = False
        Dim ThisMembersSet() As NXOpen.CAM.CAMObject = Nothing

        ThisMembersSet = ThisToolNcGroup.GetMembers()
        For jj = 0 To ThisMembersSet.Length - 1
            ufSess.Ncgroup.IsGroup(ThisMembersSet(jj).Tag, IsGroup)
            If (IsGroup = True) Then
                ToolPathLenDataIndex = ToolPathLenDataIndex + 1
                ' Slots 0 to TOOL_MAXNUMBER were already reset to 1800 by the caller. Only a slot
                ' added past that range needs its default set here.
                If ToolPathLenDataIndex > TOOL_MAXNUMBER Then
                    ReDim Preserve ToolPathLenDataStruct(ToolPathLenDataIndex)
                    ToolPathLenDataStruct(ToolPathLenDataIndex).ToolPathLength = 1800
                End If
                Dim SubNCGroup As NXOpen.CAM.NCGroup = ThisMembersSet(jj)
                ToolPathLenDataStruct(ToolPathLenDataIndex).ToolName = SubNCGroup.Name
                ToolPathLenDataStruct(ToolPathLenDataIndex).ToolNcGroup = SubNCGroup
                If SubNCGroup.HasUserAttribute("ToolPathSegmentLength", NXObject.AttributeType.String, -1) = True Then
                    ' Val reads the leading number of the attribute text and gives 0 when the text
                    ' has none.
                    ToolPathLenDataStruct(ToolPathLenDataIndex).ToolPathLength = Val(SubNCGroup.GetUserAttribute("ToolPathSegmentLength", NXObject.AttributeType.String, -1).StringValue)
                End If
                If (SubNCGroup.GetMembers.Length > 0) Then
                    CycleAllToolInPart(SubNCGroup)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Collects every tool group under the machine tool view root, together with its segment
    ''' length, then opens FormToolPathDivData with the index of the last filled slot.
    ''' </summary>
    Private Sub LabelSetup_Click(sender As Object, e As EventArgs) Handles LabelSetup.Click
        Dim ThisNcGroup As CAM.NCGroup = Nothing
        ' Starting at -1 puts the first group at slot 0. If no group is found, -1 is passed to the
        ' dialog.
        ToolPathLenDataIndex = -1
        ThisNcGroup = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool)
        Dim ij As Integer
        ' Resets every preset slot to the default length so that values from an earlier run do not
        ' carry over.
        For ij = 0 To TOOL_MAXNUMBER
            ToolPathLenDataStruct(ij).ToolPathLength = 1800.0
        Next

        Dim IsGroup As Boolean = False
        Dim ThisMembersSet() As NXOpen.CAM.CAMObject = Nothing
        ThisMembersSet = ThisNcGroup.GetMembers()

        ' Top-level pass, the same as CycleAllToolInPart but over the root's members. Nested
        ' groups are handed to the recursive walk.
        For ij = 0 To ThisMembersSet.Length - 1
            ufSess.Ncgroup.IsGroup(ThisMembersSet(ij).Tag, IsGroup)
            If (IsGroup = True) Then
                ToolPathLenDataIndex = ToolPathLenDataIndex + 1
                If ToolPathLenDataIndex > TOOL_MAXNUMBER Then
                    ReDim Preserve ToolPathLenDataStruct(ToolPathLenDataIndex)
                    ToolPathLenDataStruct(ToolPathLenDataIndex).ToolPathLength = 1800
                End If
                Dim SubNCGroup As NXOpen.CAM.NCGroup = ThisMembersSet(ij)
                ToolPathLenDataStruct(ToolPathLenDataIndex).ToolName = SubNCGroup.Name
                ToolPathLenDataStruct(ToolPathLenDataIndex).ToolNcGroup = SubNCGroup
                If SubNCGroup.HasUserAttribute("ToolPathSegmentLength", NXObject.AttributeType.String, -1) = True Then
                    ToolPathLenDataStruct(ToolPathLenDataIndex).ToolPathLength = Val(SubNCGroup.GetUserAttribute("ToolPathSegmentLength", NXObject.AttributeType.String, -1).StringValue)
                End If
                If (SubNCGroup.GetMembers.Length > 0) Then
                    CycleAllToolInPart(SubNCGroup)
                End If
            End If
        Next
        Dim formReformComputeCut As New FormToolPathDivData(ToolPathLenDataIndex)
        ' This form is hidden while the dialog is modal. It is not shown again in this handler.
        Visible = False
        formReformComputeCut.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Marks the selected curves as reference parent curves with a user attribute and draws them in
    ''' a highlight font and colour. The original appearance is kept so that
    ''' LabelRemoveRefCurve_Click can restore it.
    ''' </summary>
    Private Sub LabelSetUpParentCurve_Click(sender As Object, e As EventArgs) Handles LabelSetUpParentCurve.Click
        Dim IsRemove As Boolean = False
        ' The six masks limit picking to lines, circles, splines and three conic subtypes.
        Dim SelectionMask(5) As NXOpen.Selection.MaskTriple
        Dim Tip As String
        Dim ii As Integer
        Dim SelectionData As UF.UFObj.DispProps = New UF.UFObj.DispProps
        ' The form is disabled and hidden so that the user can pick in the NX graphics window. The
        ' Finally block always brings it back.
        Enabled = False
        Visible = False
        SelectionMask(0).Type = UFConstants.UF_line_type
        SelectionMask(0).Subtype = 0
        SelectionMask(0).SolidBodySubtype = 0

        SelectionMask(1).Type = UFConstants.UF_circle_type
        SelectionMask(1).Subtype = 2
        SelectionMask(1).SolidBodySubtype = 0

        SelectionMask(2).Type = UFConstants.UF_spline_type
        SelectionMask(2).Subtype = 0
        SelectionMask(2).SolidBodySubtype = 0

        SelectionMask(3).Type = UFConstants.UF_conic_type
        SelectionMask(3).Subtype = 2
        SelectionMask(3).SolidBodySubtype = 0

        SelectionMask(4).Type = UFConstants.UF_conic_type
        SelectionMask(4).Subtype = 4
        SelectionMask(4).SolidBodySubtype = 0

        SelectionMask(5).Type = UFConstants.UF_conic_type
        SelectionMask(5).Subtype = 3
        SelectionMask(5).SolidBodySubtype = 0

        Tip = "将选择的曲线设置为参考母线"
        Try
            CloseShowMessageDialog = False
            ' The hint message appears only when all three global flags allow it.
            If ((ShowTempMessageBoolean = True) And (ThreadShowHasBeenStartID = False) And (GiveTheReCreateOperWarning = True)) Then
                ShowTempMessage("选择参考母线 - 多选")
                Focus()
            End If
            ' SelectNXObjects fills ThisLocalNcObject. Nothing is changed unless it returns True.
            If (True = SelectNXObjects(Tip, IsRemove, SelectionMask, ThisLocalNcObject)) Then
                ThisLocalNcObjNum = ThisLocalNcObject.Length - 1
                For ii = 0 To ThisLocalNcObjNum
                    TheAttribInfo.Title = "TheReferBaseParentCurve"
                    TheAttribInfo.StringValue = "This is base refParentCurve for index boundary"
                    ThisLocalNcObject(ii).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    ' Colour and font are saved only when no saved colour exists yet. Marking an
                    ' already marked curve therefore does not overwrite its original look with the
                    ' highlight.
                    If (ThisLocalNcObject(ii).HasUserAttribute("TheReferBaseColorOfCurve", NXOpen.NXObject.AttributeType.String, -1) = False) Then
                        ufSess.Obj.AskDisplayProperties(ThisLocalNcObject(ii).Tag, SelectionData)
                        TheAttribInfo.Title = "TheReferBaseColorOfCurve"
                        TheAttribInfo.StringValue = SelectionData.color.ToString
                        ThisLocalNcObject(ii).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "TheReferBaseLineFontOfCurve"
                        TheAttribInfo.StringValue = SelectionData.font.ToString
                        ThisLocalNcObject(ii).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    End If
                    ' Font 3 and TheFillColor form the highlight that marks a reference curve.
                    ufSess.Obj.SetFont(ThisLocalNcObject(ii).Tag, 3)
                    ufSess.Obj.SetColor(ThisLocalNcObject(ii).Tag, TheFillColor)
                Next
            End If
            CloseShowMessageDialog = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs on both success and exception, so the message dialog flag and the form state
            ' are always restored.
            CloseShowMessageDialog = True
            Visible = True
            Focus()
            Enabled = True                  ' 再次开放窗体的可激活能力
        End Try

    End Sub

    ''' <summary>
    ''' Reverses the marking. For each selected curve that has the parent curve attribute, the
    ''' attribute is deleted and the saved colour and font are applied again.
    ''' </summary>
    Private Sub LabelRemoveRefCurve_Click(sender As Object, e As EventArgs) Handles LabelRemoveRefCurve.Click
        Dim IsRemove As Boolean = False
        Dim SelectionMask(5) As NXOpen.Selection.MaskTriple
        Dim Tip As String
        Dim ii As Integer
        Dim TheLineColor As Integer = 0
        Dim TheLineFont As Integer = 0
        Enabled = False
        Visible = False
        SelectionMask(0).Type = UFConstants.UF_line_type
        SelectionMask(0).Subtype = 0
        SelectionMask(0).SolidBodySubtype = 0

        SelectionMask(1).Type = UFConstants.UF_circle_type
        SelectionMask(1).Subtype = 2
        SelectionMask(1).SolidBodySubtype = 0

        SelectionMask(2).Type = UFConstants.UF_spline_type
        SelectionMask(2).Subtype = 0
        SelectionMask(2).SolidBodySubtype = 0

        SelectionMask(3).Type = UFConstants.UF_conic_type
        SelectionMask(3).Subtype = 2
        SelectionMask(3).SolidBodySubtype = 0

        SelectionMask(4).Type = UFConstants.UF_conic_type
        SelectionMask(4).Subtype = 4
        SelectionMask(4).SolidBodySubtype = 0

        SelectionMask(5).Type = UFConstants.UF_conic_type
        SelectionMask(5).Subtype = 3
        SelectionMask(5).SolidBodySubtype = 0

        Tip = "将选择的曲线设置为参考母线"
        Try
            CloseShowMessageDialog = False
            If ((ShowTempMessageBoolean = True) And (ThreadShowHasBeenStartID = False) And (GiveTheReCreateOperWarning = True)) Then
                ShowTempMessage("选择参考母线 - 多选")
                Focus()
            End If
            If (True = SelectNXObjects(Tip, IsRemove, SelectionMask, ThisLocalNcObject)) Then
                ThisLocalNcObjNum = ThisLocalNcObject.Length - 1
                For ii = 0 To ThisLocalNcObjNum
                    ' Unmarked curves are left alone. The saved colour and font attributes are not
                    ' deleted, so a later marking keeps the first saved values.
                    If (ThisLocalNcObject(ii).HasUserAttribute("TheReferBaseParentCurve", NXOpen.NXObject.AttributeType.String, -1) = True) Then
                        ThisLocalNcObject(ii).DeleteUserAttribute(NXOpen.NXObject.AttributeType.String, "TheReferBaseParentCurve", True, NXOpen.Update.Option.Now)
                        ' The saved colour and font are stored as text and converted back to
                        ' integers with CInt.
                        TheLineColor = CInt(ThisLocalNcObject(ii).GetUserAttribute("TheReferBaseColorOfCurve", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                        ufSess.Obj.SetColor(ThisLocalNcObject(ii).Tag, TheLineColor)
                        TheLineFont = CInt(ThisLocalNcObject(ii).GetUserAttribute("TheReferBaseLineFontOfCurve", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                        ufSess.Obj.SetFont(ThisLocalNcObject(ii).Tag, TheLineFont)
                    End If
                Next
            End If
            CloseShowMessageDialog = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseShowMessageDialog = True
            Visible = True
            Focus()
            Enabled = True '再次开放窗体的可激活能力
        End Try

    End Sub

    Private Sub Label36_Click(sender As Object, e As EventArgs) Handles Label36.Click
        MsgBox("操作参数导入失败，有可能是下述三方面原因：" + vbCrLf + vbCrLf +
               "1.原始文字曲线已删除" + vbCrLf + vbCrLf +
               "2.原始文字仍然存在，后来更新时，没有打开创建CAM信息的功能。请打开后，再次更新。" + vbCrLf + vbCrLf +
               "3.当前文字块使用NX的功能被复制过。请删除复制的副本，用本软件复制。" + vbCrLf + vbCrLf,
               MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "重要说明")
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        MsgBox("手动模式创建操作时，基础操作名为全称，必须输入；自动模式创建时，基础名称只作为前缀，可以省略。" + vbCrLf + vbCrLf,
               MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "重要说明")
    End Sub

    ''' <summary>
    ''' Index 1 enables manual drill axis entry and draws the current axis at once. Any other index
    ''' disables both controls.
    ''' </summary>
    Private Sub ComboBox_DrillToolAxis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_DrillToolAxis.SelectedIndexChanged
        If (ComboBox_DrillToolAxis.SelectedIndex = 1) Then
            BtnSpecifyDrillToolAxis.Enabled = True
            LabelDisplayDrillToolAxis.Enabled = True
            LabelDisplayDrillToolAxis_Click(sender, e)
            Exit Sub
        End If
        BtnSpecifyDrillToolAxis.Enabled = False
        LabelDisplayDrillToolAxis.Enabled = False
        Exit Sub
    End Sub
    ''' <summary>
    ''' The six text boxes seed the point and vector selection, with Val turning empty text into 0.
    ''' On confirmation the picked values are written back. Exceptions are ignored, and the form is
    ''' always restored.
    ''' </summary>
    Private Sub BtnSpecifyToolAxis_Click(sender As Object, e As EventArgs) Handles BtnSpecifyDrillToolAxis.Click
        Enabled = False
        Visible = False
        Dim DrillAxisPt(2) As Double
        Dim DrillAxisVect(2) As Double
        Try
            DrillAxisVect(0) = Val(TextBoxDrillTool_i.Text)
            DrillAxisVect(1) = Val(TextBoxDrillTool_j.Text)
            DrillAxisVect(2) = Val(TextBoxDrillTool_k.Text)
            DrillAxisPt(0) = Val(TextBoxDrillTool_X.Text)
            DrillAxisPt(1) = Val(TextBoxDrillTool_Y.Text)
            DrillAxisPt(2) = Val(TextBoxDrillTool_Z.Text)
            If (True = SelectPointAndVector(ThisSelectVectMessage, DrillAxisVect, DrillAxisPt)) Then
                TextBoxDrillTool_i.Text = DrillAxisVect(0).ToString
                TextBoxDrillTool_j.Text = DrillAxisVect(1).ToString
                TextBoxDrillTool_k.Text = DrillAxisVect(2).ToString
                TextBoxDrillTool_X.Text = DrillAxisPt(0).ToString
                TextBoxDrillTool_Y.Text = DrillAxisPt(1).ToString
                TextBoxDrillTool_Z.Text = DrillAxisPt(2).ToString
            End If
        Catch ex As Exception
        Finally
            Enabled = True
            Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Refresh clears the previous temporary display before a cone arrow is drawn at the entered
    ''' point along the entered vector.
    ''' </summary>
    Private Sub LabelDisplayDrillToolAxis_Click(sender As Object, e As EventArgs) Handles LabelDisplayDrillToolAxis.Click
        Dim StartPoint(2) As Double
        Dim StartVector(2) As Double
        StartVector(0) = Val(TextBoxDrillTool_i.Text)
        StartVector(1) = Val(TextBoxDrillTool_j.Text)
        StartVector(2) = Val(TextBoxDrillTool_k.Text)
        StartPoint(0) = Val(TextBoxDrillTool_X.Text)
        StartPoint(1) = Val(TextBoxDrillTool_Y.Text)
        StartPoint(2) = Val(TextBoxDrillTool_Z.Text)
        ufSess.Disp.Refresh()
        ufSess.Disp.Conehead(-1, StartPoint, StartVector, 0)
    End Sub

    Private Sub Label37_Click(sender As Object, e As EventArgs) Handles Label37.Click
        MsgBox("延时说明：" + vbCrLf + vbCrLf +
               "使用边界驱动创建加工操作，在NX中是异步创建。" + vbCrLf + vbCrLf +
               "打开一个字符一个操作模式时，本软件会不间断连续进行创建，可能会出现上个操作还没有创建完毕，下个操作就已开始创建的现象。" + vbCrLf + vbCrLf +
               "这就有可能导致有些字符的边界出现混乱，因此需要延时。如果发现个别字符出现混乱，请增加延时时间。" + vbCrLf + vbCrLf,
               MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "重要说明")
    End Sub
    ''' <summary>
    ''' Changes made here are mirrored into the panel only while this box has focus. This stops an
    ''' echo when the panel writes back into this box.
    ''' </summary>
    Private Sub TextBox_Offset_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Offset.TextChanged
        If (TextBox_Offset.Focused = True) Then
            If (ThisMoreCutForm Is Nothing = False) Then
                ThisMoreCutForm.TextBox_Offset.Text = TextBox_Offset.Text
            End If
        End If
        ' Rounding to 4 places decides the colour. For example, 0.00004 rounds to 0 and keeps the
        ' default colours, while 0.0001 turns the box blue to flag a non-zero offset.
        If Math.Round(Val(TextBox_Offset.Text), 4) = 0 Then
            TextBox_Offset.BackColor = SystemColors.Window
            TextBox_Offset.ForeColor = SystemColors.WindowText
        Else
            TextBox_Offset.BackColor = Color.Blue
            TextBox_Offset.ForeColor = Color.White
        End If
    End Sub

    Private Sub LabelSetCurveStringTolearnce_Click(sender As Object, e As EventArgs) Handles LabelSetCurveStringTolearnce.Click
        ' The dialog opens with GroupBox2 tinted so that the tolerance settings stand out.
        Dim ThisFormSetUp As New FormSetUp
        ThisFormSetUp.GroupBox2.BackColor = Color.Wheat
        ThisFormSetUp.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Enables the insert tool axis controls from the current radio buttons and check box. The
    ''' angle box and axis picker are live only in insert axis mode with auto angle off.
    ''' </summary>
    Private Sub CheckBoxInsertAngleAuto_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInsertAngleAuto.CheckedChanged
        Dim TempBoolType As Boolean
        Dim TempBoolType1 As Boolean
        TempBoolType = CheckBoxInsertAngleAuto.Checked
        TempBoolType1 = Rdb_InsertToolAxis.Checked
        ' In VB, = binds tighter than And, so this reads as (not auto) And (insert axis mode).
        TextBoxInsertToolAngle.Enabled = TempBoolType = False And TempBoolType1
        LabelSelectInsertToolAxis.Enabled = TempBoolType1 And TempBoolType = False
        Label38.Enabled = Not RdbDrillOper.Checked And TempBoolType1
        ' And binds tighter than Or, so this is insert axis mode And ((closed or open boundary And
        ' method text is 刀轴插补) Or curve mode). Option Compare Text makes the text test ignore
        ' case.
        Label39.Enabled = Rdb_InsertToolAxis.Checked And ((RdbClose.Checked Or RdbOpen.Checked) And LabelToolAxisMethod.Text = "刀轴插补" Or
            RdbCurve.Checked)
        TextBoxInsertToolAxisStepLen.Enabled = Rdb_InsertToolAxis.Checked And ((RdbClose.Checked Or RdbOpen.Checked) And LabelToolAxisMethod.Text = "刀轴插补" Or
            RdbCurve.Checked)
        LabelToolAxisMethod.Enabled = (RdbClose.Checked Or RdbOpen.Checked) And TempBoolType1
    End Sub

    ''' <summary>
    ''' Lets the user pick a line as the insert tool axis, stores its vector and point in
    ''' NXCAMSetup, and derives the insert angle from them.
    ''' </summary>
    Private Sub LabelSelectInsertToolAxis_Click(sender As Object, e As EventArgs) Handles LabelSelectInsertToolAxis.Click
        Dim ThisPoint(2) As Double
        Dim ThisToolVector(2) As Double
        Dim theAng As Double
        Try
            Enabled = False
            Visible = False
            ThisToolVector(0) = NXCAMSetup.xToolAxis
            ThisToolVector(1) = NXCAMSetup.yToolAxis
            ThisToolVector(2) = NXCAMSetup.zToolAxis
            ThisPoint(0) = NXCAMSetup.xToolAxisPt
            ThisPoint(1) = NXCAMSetup.yToolAxisPt
            ThisPoint(2) = NXCAMSetup.zToolAxisPt
            GetToolVectBySelectedLine(ThisToolVector, ThisPoint)
            NXCAMSetup.xToolAxis = ThisToolVector(0)
            NXCAMSetup.yToolAxis = ThisToolVector(1)
            NXCAMSetup.zToolAxis = ThisToolVector(2)
            NXCAMSetup.xToolAxisPt = ThisPoint(0)
            NXCAMSetup.yToolAxisPt = ThisPoint(1)
            NXCAMSetup.zToolAxisPt = ThisPoint(2)
            ' Point and vector are converted to work coordinates before the angle is measured. The
            ' stored setup values stay in absolute coordinates.
            MapACS_to_WCS(ThisPoint)
            MapACS_to_WCS(ThisToolVector)
            ' theAng is the point's polar angle about Z. Rotating the vector by -theAng brings it
            ' into the plane through Z and the point.
            theAng = Math.Atan2(ThisPoint(1), ThisPoint(0))
            Rot_z(ThisToolVector, -theAng)
            ' The angle is measured from Z toward X in that plane. For example, a rotated vector
            ' of (1, 0, 1) gives 45 degrees.
            NXCAMSetup.InsertToolAxisAngle = Comput.RadianToDegree * Math.Atan2(ThisToolVector(0), ThisToolVector(2))
            TextBoxInsertToolAngle.Text = NXCAMSetup.InsertToolAxisAngle.ToString
        Catch ex As Exception
        Finally
            Visible = True
            BringToFront()
            Focus()
            Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' These step length rules apply to TextBoxInsertToolAxisStepLen: negative values mean every N
    ''' strings, 0 means every curve, and positive values mean a spacing along each curve.
    ''' </summary>
    Private Sub Label39_Click(sender As Object, e As EventArgs) Handles Label39.Click
        MsgBox("刀轴插补说明：" + vbCrLf + vbCrLf +
               "中心角固定的加工方式，是依靠刀轴插补来实现的。" + vbCrLf + vbCrLf +
               "(1).步长取值-1，表示每1条线串插补一个刀轴；-2表示每2条线串插补一个刀轴；-3表示每3条线串插补一个刀轴..." + vbCrLf + vbCrLf +
               "(2).步长取值0，每条曲线插补一个刀轴" + vbCrLf + vbCrLf +
               "(3).步长取正值，每条曲线按照这个长度依次取点插补刀轴。此种方法刀轴控制精度高，但是花费时间较长。",
               MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "重要说明")
    End Sub

    ''' <summary>
    ''' Recursive walk of a CAM group. Subgroups are searched in turn, and every non-group member is
    ''' passed to GetOperationInfo_ToolMcsStock. An exception ends only the loop of the level where
    ''' it is caught.
    ''' </summary>
    Public Sub GetNcGroupInfo_ToolMcsStock(ThisNcGroup As NXOpen.CAM.NCGroup)
        Dim ii As Integer
        Dim ThisMembersSet() As NXOpen.CAM.CAMObject = Nothing
        Dim ThisSubGroup As NXOpen.CAM.NCGroup = Nothing
        Dim IsGroup As Boolean = False
        Try
            ThisMembersSet = ThisNcGroup.GetMembers()
            ' A group with no members array ends the walk at this level.
            If ThisMembersSet Is Nothing Then Exit Sub
            For ii = 0 To ThisMembersSet.Length - 1
                ufSess.Ncgroup.IsGroup(ThisMembersSet(ii).Tag, IsGroup)
                If (IsGroup = True) Then
                    ThisSubGroup = ThisMembersSet(ii)
                    GetNcGroupInfo_ToolMcsStock(ThisSubGroup)
                Else
                    GetOperationInfo_ToolMcsStock(ThisMembersSet(ii))
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LabelDisplayMulitToolPath_Click(sender As Object, e As EventArgs) Handles LabelDisplayMulitToolPath.Click
        DisplayMulitiToolPath(True)
    End Sub
End Class
