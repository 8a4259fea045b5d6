Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormHZK_PlanMill
    Inherits System.Windows.Forms.Form

#Region "窗体"

    ''' <summary>
    ''' Runs once when the form opens. The order matters: hide the main form, set the defaults, then
    ''' read the configuration file so its values replace those defaults. After that the form syncs
    ''' the tab page to the navigator view and refreshes the dependent controls and the selection
    ''' buttons from the shared selection state.
    ''' </summary>
    Private Sub FormHZK_PlanMill_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Receives the navigator view that is current in NX, so the tab control can start on the
        ' matching page.
        Dim Treestyle As UFUiOnt.TreeMode
        Me.BringToFront()
        ' 主窗体在本窗体打开期间隐藏，关闭时恢复
        If TheMainForm IsNot Nothing Then
            TheMainForm.Enabled = False
            TheMainForm.Visible = False
        End If
        ' 刀轴(主轴)方向默认为WCS的Z向，选择侧模底面后由底面法向确定
        If DalbezoPlanMillSplindleVect(0) = 0.0 And DalbezoPlanMillSplindleVect(1) = 0.0 And DalbezoPlanMillSplindleVect(2) = 0.0 Then
            DalbezoPlanMillSplindleVect(2) = 1.0
        End If
        ' Each combo starts at index 0, which is depth-per-layer mode in SetDepthOrNumBox. Setting
        ' SelectedIndex fires the combo's SelectedIndexChanged handler, so the matching text boxes
        ' are switched at once.
        ComboBox_R.SelectedIndex = 0
        ComboBox_C.SelectedIndex = 0
        ComboBox_F.SelectedIndex = 0
        ComboBox_F2.SelectedIndex = 0
        ' These two combos are only defaulted when nothing is selected, so an index that is
        ' already set is kept.
        If ComboBoxToolCompPosition.SelectedIndex < 0 Then ComboBoxToolCompPosition.SelectedIndex = 0
        If ComboBoxToolCompUnit.SelectedIndex < 0 Then ComboBoxToolCompUnit.SelectedIndex = 0
        ' Runs after the defaults above, so any value the file sets wins over them. The side width
        ' box is filled afterwards from the shared value, which the read may have changed.
        ReadDalbezoConfigFile(LocalIniFilePath & "\" & LocalIniFileName)
        TextBoxSideWidth.Text = HzkDalbezoFloorSideWidth.ToString
        ' Failures here are swallowed, so the form still opens if the navigator query fails.
        ' Example: an NX navigator in geometry view puts the form on tab page 1.
        Try
            ufSess.UiOnt.Refresh()
            ufSess.UiOnt.AskView(Treestyle)
            Select Case Treestyle
                Case UFUiOnt.TreeMode.ProgramOrder
                    TabControlGroupSetup.SelectedIndex = 0
                Case UFUiOnt.TreeMode.Geometry
                    TabControlGroupSetup.SelectedIndex = 1
                Case UFUiOnt.TreeMode.MachineTool
                    TabControlGroupSetup.SelectedIndex = 2
                Case UFUiOnt.TreeMode.MachineMethod
                    TabControlGroupSetup.SelectedIndex = 3
            End Select
        Catch ex As Exception
        End Try
        ' These two calls bring the enabled boxes and the button colours in line with the loaded
        ' options and with objects still held in the shared selection fields.
        RefreshDependentControls()
        SetSelectButtonState()
    End Sub

    ''' <summary>
    ''' Runs every time the form regains focus. A user who switches to another part in NX therefore
    ''' finds the form closed the next time they come back to it.
    ''' </summary>
    Private Sub FormHZK_PlanMill_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            ' 没有显示部件，或显示部件已不是启动时的部件时，关闭本窗体
            If TheSess.Parts.Display Is Nothing Then
                Me.Close()
                Exit Sub
            End If
            ' TheStartPartTag is the display part recorded at start-up. Any other display part
            ' closes the form after the message, and Close raises FormClosed, which saves the
            ' configuration and restores the main form.
            If ufSess.Part.AskDisplayPart <> TheStartPartTag Then
                TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the side width back into the shared field before saving, so it is written to the
    ''' default ini file and is there on the next load. Val turns non-numeric text into 0.
    ''' </summary>
    Private Sub FormHZK_PlanMill_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        HzkDalbezoFloorSideWidth = Val(TextBoxSideWidth.Text)
        SaveDalbezoConfigFile(LocalIniFilePath & "\" & LocalIniFileName)
        ' Removes the highlight before control returns to the main form, so no selection stays
        ' highlighted in the graphics window.
        HighLightDalbezoObj(0)
        If TheMainForm IsNot Nothing Then
            TheMainForm.Enabled = True
            TheMainForm.Visible = True
            TheMainForm.BringToFront()
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads another ini file into the shared settings. The dependent controls are then refreshed,
    ''' because the loaded check boxes and combos may need different boxes enabled.
    ''' </summary>
    Private Sub BtnOpen_Click(sender As Object, e As EventArgs) Handles BtnOpen.Click
        OpenFileDialog.Filter = "活字槽配置文件(*.ini)|*.ini|所有文件(*.*)|*.*"
        OpenFileDialog.InitialDirectory = LocalIniFilePath
        OpenFileDialog.FileName = LocalIniFileName
        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            ReadDalbezoConfigFile(OpenFileDialog.FileName)
            RefreshDependentControls()
        End If
    End Sub

    ''' <summary>
    ''' Writes the current settings to the chosen file. The default file is still written again when
    ''' the form closes.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SaveFileDialog.Filter = "活字槽配置文件(*.ini)|*.ini|所有文件(*.*)|*.*"
        SaveFileDialog.DefaultExt = ".ini"
        SaveFileDialog.InitialDirectory = LocalIniFilePath
        SaveFileDialog.FileName = LocalIniFileName
        If SaveFileDialog.ShowDialog(Me) = DialogResult.OK Then
            SaveDalbezoConfigFile(SaveFileDialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' 重新调入在操作导航器中选中的活字槽程序组的参数和选择对象。
    ''' </summary>
    Private Sub BtnImportDalbezoAttribParam_Click(sender As Object, e As EventArgs) Handles BtnImportDalbezoAttribParam.Click
        ' A throwaway TextBox serves as the receiver, because GetTextBoxNameBySelectedNode writes
        ' the selected node's name into a TextBox. Empty text means no usable node was selected.
        Dim TheGroupName As New TextBox
        GetTextBoxNameBySelectedNode(TheGroupName)
        Dim TheGroup As NCGroup = Nothing
        If TheGroupName.Text <> "" Then
            ' The search covers only the program-order tree. If no group matches, TheGroup stays
            ' Nothing and the check below reports it.
            Call SearchCamGroupByName(TheGroupName.Text, TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.ProgramOrder), TheGroup)
        End If
        If TheGroup Is Nothing Then
            MsgBox("请在操作导航器中选择活字槽程序组。", vbExclamation + vbMsgBoxSetForeground, "提示")
            Exit Sub
        End If
        ' Clears the highlight of the current selection first, because the group's stored
        ' selection is about to replace it.
        HighLightDalbezoObj(0)
        ' Only a successful read makes the group the current one and shows its name. On failure
        ' the previous group stays current, but the buttons and highlight are still refreshed from
        ' whatever state the read left.
        If GetDataFromGroupAttrib(TheGroup) Then
            LocalDalbezoNcGroup = TheGroup
            TextBoxOperName.Text = TheGroup.Name
        End If
        SetSelectButtonState()
        If CheckBoxHilight.Checked Then HighLightDalbezoObj(1)
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        ' The default button is No, so pressing Enter does not delete anything.
        If vbYes <> MsgBox("删除所有自动创建的活字槽程序吗？", vbYesNo + vbQuestion + vbDefaultButton2 + vbMsgBoxSetForeground, "删除活字槽程序") Then Exit Sub
        Try
            ' Deletes every group under the program-order root that carries this attribute. The
            ' form's current group is then set to Nothing, so no later action refers to a deleted
            ' group.
            Call SearchCamGroupAndDeleteByAttribute("SampleOwner_DALBEZO_Flag", TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.ProgramOrder))
            LocalDalbezoNcGroup = Nothing
            Call Refresh_CAM_UiOnt()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ''' <summary>
    ''' Maps tab pages 0 to 3 onto the four navigator views. The navigator is refreshed before and
    ''' after the switch, and errors are ignored so that changing tabs never stops the form.
    ''' </summary>
    Private Sub TabControlGroupSetup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlGroupSetup.SelectedIndexChanged
        Try
            ufSess.UiOnt.Refresh()
            Select Case TabControlGroupSetup.SelectedIndex
                Case 0
                    ufSess.UiOnt.SwitchView(UFUiOnt.TreeMode.Order)
                Case 1
                    ufSess.UiOnt.SwitchView(UFUiOnt.TreeMode.Geometry)
                Case 2
                    ufSess.UiOnt.SwitchView(UFUiOnt.TreeMode.Machine)
                Case 3
                    ufSess.UiOnt.SwitchView(UFUiOnt.TreeMode.Method)
            End Select
            ufSess.UiOnt.Refresh()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "横截面"

    ''' <summary>
    ''' 只计算活字槽剖面数据并画出横截面，不创建工序。
    ''' </summary>
    Private Sub BtnCreateSection_Click(sender As Object, e As EventArgs) Handles BtnCreateSection.Click
        ' The index and the count both use -1 for "nothing selected". The side face comes from the
        ' main window, while the outer contour is chosen on this form.
        If TheTireSideFaceIndex < 0 Then
            Call MsgBox("还没有选择侧模曲面！请返回主界面选取", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        If DalbezoPlanMillBoundNum < 0 Then
            Call MsgBox("还没有选择活字槽外轮廓！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        ' The current WCS is saved into the module field here and restored in Finally. This lets
        ' the section calculation move the WCS without leaving it changed for the user.
        ufSess.Csys.AskWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
        Try
            ' Maps the checked thickness option to a code from 1 to 4. If no option is checked, 0
            ' is passed on.
            Dim LocalUGHZK_ClearType As Integer = 0
            Select Case True
                Case RdbThick_Min.Checked
                    LocalUGHZK_ClearType = 1
                Case RdbThick_Max.Checked
                    LocalUGHZK_ClearType = 2
                Case RdbThick_Inside.Checked
                    LocalUGHZK_ClearType = 3
                Case RdbThick_OutSide.Checked
                    LocalUGHZK_ClearType = 4
            End Select
            ' Passes the depth, the layer choice and the relative or absolute Z value to the
            ' section preparation. A False result exits before the previous section is touched, so
            ' the old section stays visible.
            If PrepareHzkData(LocalUGHZK_ClearType, Val(TextBoxDepth.Text), RdbMidLayer.Checked, RdbRelative.Checked, Val(TextBoxRelative.Text), Val(TextBoxZvalue.Text), LocalHzkWidth, LocalHzkCenRad, LocalHzkTopArcTag) = False Then
                Exit Sub
            End If
            Try
                ' The previous section curves are deleted under a visible undo mark named for this
                ' step, so the user can undo the deletion. Any error during deletion is ignored,
                ' so a new section is drawn anyway.
                If LocalSectionIndex >= 0 Then
                    TheSess.UpdateManager.InterpartDelay = True
                    Dim DeleteMark As NXOpen.Session.UndoMarkId = TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "删除上次横截面")
                    TheSess.UpdateManager.AddObjectsToDeleteList(CType(LocalSectionCurve, NXOpen.TaggedObject()))
                    TheSess.UpdateManager.DoUpdate(DeleteMark)
                End If
            Catch ex As Exception
            End Try
            ' The section state is reset before CreateSectionCurve, so that call starts from an
            ' empty set. An index of -1 means no section exists.
            LocalSectionIndex = -1
            LocalSectionCurve = Nothing
            CreateSectionCurve(LocalSectionCurve, LocalSectionIndex)
        Finally
            ufSess.Csys.SetWcs(ModuleDALBEZO_Mill.DalbezoCsysTag)
        End Try
    End Sub

    ''' <summary>
    ''' 选择横截面上的关键曲线，显示保存在曲线上的剖面数据。
    ''' </summary>
    Private Sub LabelCheck_Click(sender As Object, e As EventArgs) Handles LabelCheck.Click
        ' The form is hidden while the user picks a curve in the graphics window, and Finally
        ' shows it again even if selection or display throws.
        Dim ThisCurve As TaggedObject = Nothing
        Me.Visible = False
        Try
            If SelectSingleCurve("选择活字块剖面关键曲线", ThisCurve) Then
                SubShowDalbezoData(CType(ThisCurve, NXObject))
            End If
        Catch ex As Exception
        Finally
            Me.Visible = True
        End Try
    End Sub

#End Region

#Region "选择"

    ''' <summary>
    ''' Builds six mask entries: line, circle, spline and three conic subtypes. VB array bounds are
    ''' inclusive, so Pro(5) has six elements.
    ''' </summary>
    Private Function DalbezoCurveMask() As NXOpen.Selection.MaskTriple()
        Dim Pro(5) As NXOpen.Selection.MaskTriple
        Pro(0).Type = UFConstants.UF_line_type : Pro(0).Subtype = 0
        Pro(1).Type = UFConstants.UF_circle_type : Pro(1).Subtype = 2
        Pro(2).Type = UFConstants.UF_spline_type : Pro(2).Subtype = 0
        Pro(3).Type = UFConstants.UF_conic_type : Pro(3).Subtype = 2
        Pro(4).Type = UFConstants.UF_conic_type : Pro(4).Subtype = 4
        Pro(5).Type = UFConstants.UF_conic_type : Pro(5).Subtype = 3
        Return Pro
    End Function

    ''' <summary>
    ''' A one-entry mask that limits selection to the circle type, used for the holes and for
    ''' reading diameters.
    ''' </summary>
    Private Function DalbezoArcMask() As NXOpen.Selection.MaskTriple()
        Dim Pro(0) As NXOpen.Selection.MaskTriple
        Pro(0).Type = UFConstants.UF_circle_type
        Pro(0).Subtype = 2
        Return Pro
    End Function

    ''' <summary>
    ''' 选择对象的按钮：已选的显示为选中颜色(面按钮换图标)。
    ''' </summary>
    Private Sub SetSelectButtonState()
        ' A count or reference of -1 or Nothing shows the unselected look: the form's own back
        ' colour, or image 0 or 1. A present selection shows SpringGreen, or image 2 or 3.
        Dim SelectOkColor As Color = Color.SpringGreen
        Try
            BtnSelectTopFace.ImageIndex = If(TheTireSideFaceIndex < 0, 0, 2)
            BtnSelectBotFace.ImageIndex = If(CM_BotFaceObj Is Nothing, 1, 3)
            BtnSelectCurveOutside.BackColor = If(DalbezoPlanMillBoundNum < 0, BackColor, SelectOkColor)
            BtnSelectCurveInside.BackColor = If(DalbezoPlanMillInsideCurveNum < 0, BackColor, SelectOkColor)
            BtnSelectRadialSectionLine.BackColor = If(DalbezoRadialLine Is Nothing, BackColor, SelectOkColor)
            BtnSelectHole.BackColor = If(DalbezoDrillPtArcNum < 0, BackColor, SelectOkColor)
            BtnSelectHoleSink.BackColor = If(DALBEZODrillArcNum < 0, BackColor, SelectOkColor)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 亮显(1)或取消亮显(0)所有已选的活字槽对象。
    ''' </summary>
    Private Sub HighLightDalbezoObj(ByVal IdFlag As Integer)
        ' Applies the same flag to the four curve arrays, using their upper-index counts, and then
        ' to the single radial line and the bottom face when those are set.
        HighLightObj(DalbezoPlanMillBoundCurveObj, DalbezoPlanMillBoundNum, IdFlag)
        HighLightObj(DalbezoPlanMillInsideCurveObj, DalbezoPlanMillInsideCurveNum, IdFlag)
        HighLightObj(DalbezoDrillPtArcObj, DalbezoDrillPtArcNum, IdFlag)
        HighLightObj(DALBEZODrillArcObj, DALBEZODrillArcNum, IdFlag)
        If DalbezoRadialLine IsNot Nothing Then HighLightObj(DalbezoRadialLine.Tag, IdFlag)
        If CM_BotFaceObj IsNot Nothing Then HighLightObj(CM_BotFaceObj.Tag, IdFlag)
    End Sub

    ''' <summary>
    ''' Shared wrapper for multi-object picks. It disables and hides the form, clears the old
    ''' highlight so only the new picks appear highlighted, and returns False on any exception.
    ''' Finally still runs after the Return, so the form always reappears.
    ''' </summary>
    Private Function PickDalbezoObjects(ByVal ThisTitle As String, ByVal ThisMask() As NXOpen.Selection.MaskTriple, ByRef ThisObj() As NXObject) As Boolean
        Me.Enabled = False
        Me.Visible = False
        Try
            HighLightDalbezoObj(0)
            Return SelectNXObjects(ThisTitle, CheckBoxHilight.Checked, ThisMask, ThisObj)
        Catch ex As Exception
            Return False
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.Focus()
        End Try
    End Function

    ''' <summary>
    ''' Called after every pick, whatever its outcome, so the button colours and the highlight match
    ''' the shared selection fields.
    ''' </summary>
    Private Sub AfterDalbezoPick()
        SetSelectButtonState()
        If CheckBoxHilight.Checked Then HighLightDalbezoObj(1)
    End Sub

    Private Sub BtnSelectTopFace_Click(sender As Object, e As EventArgs) Handles BtnSelectTopFace.Click
        MsgBox("请从主窗口选择轮胎侧曲面。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    ''' <summary>
    ''' 选择侧模底面。刀轴(主轴)方向取底面中点法向的反向(WCS)。
    ''' </summary>
    Private Sub BtnSelectBotFace_Click(sender As Object, e As EventArgs) Handles BtnSelectBotFace.Click
        ' Single-face mask for the bottom face.
        Dim Pro(0) As NXOpen.Selection.MaskTriple
        Pro(0).Type = 71
        Pro(0).Subtype = 2
        Dim ThisFace As TaggedObject = Nothing
        Me.Enabled = False
        Me.Visible = False
        Try
            HighLightDalbezoObj(0)
            ' Only a real ObjectSelected response with an object replaces the bottom face. Any
            ' other response leaves the previous face and spindle vector unchanged.
            If SelectSingleObj("选择侧模底面", "选择侧模底面", CheckBoxHilight.Checked, Pro, ThisFace) = NXOpen.Selection.Response.ObjectSelected AndAlso ThisFace IsNot Nothing Then
                CM_BotFaceObj = CType(ThisFace, Face)
                Dim FacePt(2) As Double
                Dim FaceNormal(2) As Double
                ' Takes the normal at parameters (0.5, 0.5), maps it from absolute to WCS, and
                ' normalises it. Its negation becomes the spindle direction. Example: a WCS normal
                ' of (0, 0, 1) gives a spindle vector of (0, 0, -1).
                AskFacePtNormal(CM_BotFaceObj.Tag, 0.5, 0.5, FacePt, FaceNormal)
                MapVectACS_to_WCS(FaceNormal)
                UnitVect(FaceNormal)
                DalbezoPlanMillSplindleVect(0) = -FaceNormal(0)
                DalbezoPlanMillSplindleVect(1) = -FaceNormal(1)
                DalbezoPlanMillSplindleVect(2) = -FaceNormal(2)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.Focus()
        End Try
        ' Runs even when nothing was picked, so the buttons always show the current state.
        AfterDalbezoPick()
    End Sub

    ''' <summary>
    ''' 选择活字槽外轮廓。带活字块属性的轮廓曲线(活字块顶弧)给出宽度、中心半径与活字块类型。
    ''' </summary>
    Private Sub BtnSelectCurveOutside_Click(sender As Object, e As EventArgs) Handles BtnSelectCurveOutside.Click
        ' If the pick fails or is abandoned, the earlier contour selection is kept. The
        ' inside-curve and hole buttons clear theirs instead.
        Dim Sel() As NXObject = Nothing
        If PickDalbezoObjects("选择活字槽外轮廓", DalbezoCurveMask(), Sel) Then
            ' The count is stored as an upper index. Example: three picked curves give 2, and
            ' ReDim then makes an array of three elements.
            DalbezoPlanMillBoundNum = Sel.Length - 1
            ReDim DalbezoPlanMillBoundCurveObj(DalbezoPlanMillBoundNum)
            ' The top arc tag is reset, so only a curve in this new selection can set it again. If
            ' several curves carry the marker attribute, the last one wins.
            LocalHzkTopArcTag = NXOpen.Tag.Null
            For Ix As Integer = 0 To DalbezoPlanMillBoundNum
                DalbezoPlanMillBoundCurveObj(Ix) = CType(Sel(Ix), Curve)
                ' The middle-thickness attribute marks a top arc of a type block. Width and centre
                ' radius are read with Val, so "12.5" gives 12.5 and non-numeric text gives 0.
                If Sel(Ix).HasUserAttribute("DranoTix_HzkMiddleThick", NXObject.AttributeType.String, -1) Then
                    If Sel(Ix).HasUserAttribute("DranoTix_HzkWidth", NXObject.AttributeType.String, -1) Then
                        LocalHzkWidth = Val(Sel(Ix).GetUserAttribute("DranoTix_HzkWidth", NXObject.AttributeType.String, -1).StringValue)
                    End If
                    If Sel(Ix).HasUserAttribute("DranoTix_HzkCenRad", NXObject.AttributeType.String, -1) Then
                        LocalHzkCenRad = Val(Sel(Ix).GetUserAttribute("DranoTix_HzkCenRad", NXObject.AttributeType.String, -1).StringValue)
                    End If
                    If Sel(Ix).HasUserAttribute("DranoTix_HzkType", NXObject.AttributeType.String, -1) Then
                        ' Only types 0 and 1 set the perimeter cut length scale. Any other type
                        ' leaves the previous scale in place.
                        LocalHzk_Type = CInt(Val(Sel(Ix).GetUserAttribute("DranoTix_HzkType", NXObject.AttributeType.String, -1).StringValue))
                        If LocalHzk_Type = 0 Then LocalHzk_PerimeterCutLenScale = 4.0
                        If LocalHzk_Type = 1 Then LocalHzk_PerimeterCutLenScale = 3.14
                    End If
                    LocalHzkTopArcTag = Sel(Ix).Tag
                End If
            Next
        End If
        AfterDalbezoPick()
    End Sub

    Private Sub BtnSelectCurveInside_Click(sender As Object, e As EventArgs) Handles BtnSelectCurveInside.Click
        Dim Sel() As NXObject = Nothing
        ' A failed pick clears the inside curves. This is how the user removes the optional vent
        ' slot contour.
        If PickDalbezoObjects("选择活字槽底部排气槽轮廓线", DalbezoCurveMask(), Sel) Then
            DalbezoPlanMillInsideCurveNum = Sel.Length - 1
            ReDim DalbezoPlanMillInsideCurveObj(DalbezoPlanMillInsideCurveNum)
            For Ix As Integer = 0 To DalbezoPlanMillInsideCurveNum
                DalbezoPlanMillInsideCurveObj(Ix) = CType(Sel(Ix), Curve)
            Next
        Else
            DalbezoPlanMillInsideCurveNum = -1
            DalbezoPlanMillInsideCurveObj = Nothing
        End If
        AfterDalbezoPick()
    End Sub

    Private Sub BtnSelectRadialSectionLine_Click(sender As Object, e As EventArgs) Handles BtnSelectRadialSectionLine.Click
        Dim ThisLine As TaggedObject = Nothing
        Me.Enabled = False
        Me.Visible = False
        Try
            HighLightDalbezoObj(0)
            ' DalbezoPtSelected mirrors whether a radial line is held, and it becomes False when
            ' the pick is abandoned.
            If SelectSingleCurve("选取活字槽径向宽度线", ThisLine) AndAlso ThisLine IsNot Nothing Then
                DalbezoRadialLine = CType(ThisLine, NXObject)
                DalbezoPtSelected = True
            Else
                DalbezoRadialLine = Nothing
                DalbezoPtSelected = False
            End If
        Catch ex As Exception
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.Focus()
        End Try
        AfterDalbezoPick()
    End Sub

    Private Sub BtnSelectHole_Click(sender As Object, e As EventArgs) Handles BtnSelectHole.Click
        Dim Sel() As NXObject = Nothing
        ' All connecting holes are picked together, and the diameter box is filled from the first
        ' arc only. Example: a radius of 3.2 gives "6.4", rounded to three decimals.
        If PickDalbezoObjects("选择活字槽连接孔-选择所有底部孔", DalbezoArcMask(), Sel) Then
            DalbezoDrillPtArcNum = Sel.Length - 1
            ReDim DalbezoDrillPtArcObj(DalbezoDrillPtArcNum)
            For Ix As Integer = 0 To DalbezoDrillPtArcNum
                DalbezoDrillPtArcObj(Ix) = Sel(Ix)
            Next
            TextBoxHoleDia.Text = Math.Round(2 * CType(Sel(0), Arc).Radius, 3).ToString
        Else
            DalbezoDrillPtArcNum = -1
            DalbezoDrillPtArcObj = Nothing
        End If
        AfterDalbezoPick()
    End Sub

    Private Sub BtnSelectHoleSink_Click(sender As Object, e As EventArgs) Handles BtnSelectHoleSink.Click
        Dim Sel() As NXObject = Nothing
        ' Same flow as the connecting holes, but for the back counterbores. The first arc sets the
        ' counterbore diameter, which later drives the counterbore and chamfer tool creation.
        If PickDalbezoObjects("选择活字槽后背沉孔", DalbezoArcMask(), Sel) Then
            DALBEZODrillArcNum = Sel.Length - 1
            ReDim DALBEZODrillArcObj(DALBEZODrillArcNum)
            For Ix As Integer = 0 To DALBEZODrillArcNum
                DALBEZODrillArcObj(Ix) = Sel(Ix)
            Next
            TextBoxSinkDia.Text = Math.Round(2 * CType(Sel(0), Arc).Radius, 3).ToString
        Else
            DALBEZODrillArcNum = -1
            DALBEZODrillArcObj = Nothing
        End If
        AfterDalbezoPick()
    End Sub

    ''' <summary>
    ''' Only fills the given box with a rounded diameter. It does not change the stored hole
    ''' selections, and it picks without highlighting.
    ''' </summary>
    Private Sub PickArcDiameter(ByVal ThisTitle As String, ByVal ThisTextBox As TextBox)
        Dim ThisArc As TaggedObject = Nothing
        Me.Visible = False
        Try
            If SelectSingleObj(ThisTitle, ThisTitle, False, DalbezoArcMask(), ThisArc) = NXOpen.Selection.Response.ObjectSelected AndAlso ThisArc IsNot Nothing Then
                ThisTextBox.Text = Math.Round(2 * CType(ThisArc, Arc).Radius, 3).ToString
            End If
        Catch ex As Exception
        Finally
            Me.Visible = True
        End Try
    End Sub

    Private Sub LabelSelectArc_Click(sender As Object, e As EventArgs) Handles LabelSelectArc.Click
        PickArcDiameter("选择圆弧，得到沉孔直径", TextBoxSinkDia)
    End Sub

    Private Sub LabelSelectArc2_Click(sender As Object, e As EventArgs) Handles LabelSelectArc2.Click
        PickArcDiameter("选择圆弧，得到孔直径", TextBoxHoleDia)
    End Sub

    ''' <summary>
    ''' 指定预钻孔点(绝对坐标)，并改为自定义预钻孔点。
    ''' </summary>
    Private Sub LabelSelectPrePoint_Click(sender As Object, e As EventArgs) Handles LabelSelectPrePoint.Click
        ' The coordinates are stored as invariant-culture strings, so the decimal separator is a
        ' period whatever the Windows locale is. A successful pick also switches to the custom
        ' pre-drill point.
        Dim ThisPt(2) As Double
        Me.Visible = False
        Try
            If SelectAcsPosition("指定预钻孔点", ThisPt) Then
                LocalPreDrillPt(0) = ThisPt(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
                LocalPreDrillPt(1) = ThisPt(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
                LocalPreDrillPt(2) = ThisPt(2).ToString(System.Globalization.CultureInfo.InvariantCulture)
                Rdb_PreDrillDef.Checked = True
                Rdb_PreDrillCen.Checked = False
            End If
        Catch ex As Exception
        Finally
            Me.Visible = True
        End Try
    End Sub

#End Region

#Region "程序组、刀具"

    ''' <summary>
    ''' Each of these labels copies the name of the node selected in the navigator into its text
    ''' box.
    ''' </summary>
    Private Sub LabelProg_Click(sender As Object, e As EventArgs) Handles LabelProg.Click
        GetTextBoxNameBySelectedNode(TextBoxProg)
    End Sub

    Private Sub LabelMcs_Click(sender As Object, e As EventArgs) Handles LabelMcs.Click
        GetTextBoxNameBySelectedNode(TextBoxMcs)
    End Sub

    Private Sub LabelMcs2_Click(sender As Object, e As EventArgs) Handles LabelMcs2.Click
        GetTextBoxNameBySelectedNode(TextBoxMcs2)
    End Sub

    Private Sub LabelMth_Click(sender As Object, e As EventArgs) Handles LabelMth.Click
        GetTextBoxNameBySelectedNode(TextBoxMth)
    End Sub

    Private Sub LabelTool_R_Click(sender As Object, e As EventArgs) Handles LabelTool_R.Click
        GetTextBoxNameBySelectedNode(TextBoxTool_R)
    End Sub

    Private Sub LabelTool_C_Click(sender As Object, e As EventArgs) Handles LabelTool_C.Click
        GetTextBoxNameBySelectedNode(TextBoxTool_Clear)
    End Sub

    Private Sub LabelTool_F_Click(sender As Object, e As EventArgs) Handles LabelTool_F.Click
        GetTextBoxNameBySelectedNode(TextBoxTool_F)
    End Sub

    Private Sub LabelTool_Floor_Click(sender As Object, e As EventArgs) Handles LabelTool_Floor.Click
        GetTextBoxNameBySelectedNode(TextBoxTool_MillFloor)
    End Sub

    Private Sub LabelTool_PreDrill_Click(sender As Object, e As EventArgs) Handles LabelTool_PreDrill.Click
        GetTextBoxNameBySelectedNode(TextBoxTool_PreDrill)
    End Sub

    Private Sub LabelTool_QiCao_Click(sender As Object, e As EventArgs) Handles LabelTool_QiCao.Click
        GetTextBoxNameBySelectedNode(TextBoxTool_QC)
    End Sub

    Private Sub LabelTool_Hole_Click(sender As Object, e As EventArgs) Handles LabelTool_Hole.Click
        GetTextBoxNameBySelectedNode(TextBoxTool_Hole)
    End Sub

    Private Sub LabelTool_BackDill_Click(sender As Object, e As EventArgs) Handles LabelTool_BackDill.Click
        GetTextBoxNameBySelectedNode(TextBoxTool_BackDrill)
    End Sub

    Private Sub LabelTool_BackSink_Click(sender As Object, e As EventArgs) Handles LabelTool_BackSink.Click
        GetTextBoxNameBySelectedNode(TextBoxTool_Chf)
    End Sub

    ''' <summary>
    ''' 打开创建刀具窗口，新建刀具的名称填入对应的刀具文本框。
    ''' </summary>
    Private Sub CreateToolForTextBox(ByVal ThisTextBox As TextBox)
        ' An empty LocalToolName means no tool was made, so the box keeps its previous text. The
        ' dialog is disposed explicitly because ShowDialog does not dispose it.
        Dim TheCamToolDlg As New FormSelectDalbezoMillTool
        TheCamToolDlg.ShowDialog(Me)
        If TheCamToolDlg.LocalToolName <> "" Then ThisTextBox.Text = TheCamToolDlg.LocalToolName
        TheCamToolDlg.Dispose()
    End Sub

    Private Sub Label_R_Click(sender As Object, e As EventArgs) Handles Label_R.Click
        CreateToolForTextBox(TextBoxTool_R)
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        CreateToolForTextBox(TextBoxTool_Clear)
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        CreateToolForTextBox(TextBoxTool_F)
    End Sub

    Private Sub Label32_Click(sender As Object, e As EventArgs) Handles Label32.Click
        CreateToolForTextBox(TextBoxTool_MillFloor)
    End Sub

    Private Sub Label26_Click(sender As Object, e As EventArgs) Handles Label26.Click
        CreateToolForTextBox(TextBoxTool_PreDrill)
    End Sub

    Private Sub Label38_Click(sender As Object, e As EventArgs) Handles Label38.Click
        CreateToolForTextBox(TextBoxTool_QC)
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        CreateToolForTextBox(TextBoxTool_Hole)
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        CreateToolForTextBox(TextBoxTool_BackDrill)
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        CreateToolForTextBox(TextBoxTool_Chf)
    End Sub

    ''' <summary>
    ''' 根据主刀直径和所选孔的直径批量创建刀具(已存在的同名刀具不变)，并填入刀具文本框。开粗刀具不自动指定。
    ''' </summary>
    Private Sub BtnCreateToolByLib_Click(sender As Object, e As EventArgs) Handles BtnCreateToolByLib.Click, LabelCreateDefaultTool.Click
        ' New tools go under the machine-tool root. A main diameter of 0 or less, which includes
        ' non-numeric text, stops the method before anything is created.
        Dim ToolRoot As NCGroup = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool)
        Dim MainDia As Double = Val(TextBoxBaseToolDia.Text)
        Dim HoleDia As Double = Val(TextBoxHoleDia.Text)
        Dim SinkDia As Double = Val(TextBoxSinkDia.Text)
        If MainDia <= 0.0 Then
            MsgBox("主刀直径必须大于0！", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        ' Template parts are loaded from the NX install directory. Errors while adding them are
        ' ignored, so tool creation is still attempted.
        Dim PartPath As String = Environment.GetEnvironmentVariable("UGII_BASE_DIR") & "\MACH\resource\template_part\metric"
        Try
            ufSess.Cam.OptAddType(PartPath & "\mill_planar_DALBEZO.prt")
        Catch ex As Exception
        End Try
        Try
            ufSess.Cam.OptAddType(PartPath & "\drill_dalbezo.prt")
        Catch ex As Exception
        End Try
        Try
            ' Names are built from the diameters. Example: a main diameter of 6 gives "EM6" for
            ' the mills and "DRL6A118" for the pre-drill.
            Dim MillName As String = "EM" & MainDia.ToString()
            CreateMillTool_5_Param(MillName, ToolRoot, MainDia, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
            TextBoxTool_R.Text = MillName
            TextBoxTool_Clear.Text = MillName
            TextBoxTool_F.Text = MillName
            TextBoxTool_MillFloor.Text = MillName
            TextBoxTool_QC.Text = MillName
            Dim PreDrillName As String = "DRL" & MainDia.ToString() & "A118"
            CreateDrillTool(PreDrillName, ToolRoot, MainDia, 118, 75, 50, 0, 2, 0, 0, 0, 0)
            TextBoxTool_PreDrill.Text = PreDrillName
            ' The hole drill and the counterbore tools are only made when their diameter is
            ' positive. Otherwise their text boxes keep their old names.
            If HoleDia > 0.0 Then
                Dim DrillName As String = "DRL" & HoleDia.ToString() & "A118"
                CreateDrillTool(DrillName, ToolRoot, HoleDia, 118, 75, 50, 0, 2, 0, 0, 0, 0)
                TextBoxTool_Hole.Text = DrillName
            End If
            If SinkDia > 0.0 Then
                Dim SinkName As String = "EM" & SinkDia.ToString()
                CreateMillTool_5_Param(SinkName, ToolRoot, SinkDia, 0, 0, 75, 50, 0, 0, 2, 0, 0, 0)
                TextBoxTool_BackDrill.Text = SinkName
                ' 倒角刀直径至少比沉孔大4
                Dim ChfDia As Double = SinkDia + 4.0
                ' The chamfer length is the larger of the two chamfer sizes, or 1 when both are 0
                ' or less. Example: a counterbore of 10 with sizes 0.5 and 0.8 gives
                ' "CHF14C0.8B45".
                Dim ChfLen As Double = Math.Max(Val(TextBox_ChmfSize.Text), Val(TextBox_ChmfSize2.Text))
                If ChfLen <= 0.0 Then ChfLen = 1.0
                Dim ChfName As String = "CHF" & ChfDia.ToString() & "C" & ChfLen.ToString() & "B45"
                CreateChamferTool(ChfName, ToolRoot, ChfDia, 0, 45, 75, 50, ChfLen, 0, 2, 0, 0, 0)
                TextBoxTool_Chf.Text = ChfName
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
        ' Refreshes the navigator even after an error, so the tools created before the failure are
        ' shown.
        Call Refresh_CAM_UiOnt()
    End Sub

    Private Sub LabelCreateToolFromLib_Click(sender As Object, e As EventArgs) Handles LabelCreateToolFromLib.Click
        OpenFileDialog.Filter = "刀具库文件(*.txt)|*.txt|所有文件(*.*)|*.*"
        ' Opens the tool library dialog in the library folder under the NX install directory, with
        ' ToolLib.txt suggested.
        OpenFileDialog.InitialDirectory = The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\CAM_Ini"
        OpenFileDialog.FileName = "ToolLib.txt"
        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            CreateToolFromToolLib(OpenFileDialog.FileName)
        End If
    End Sub

    Private Sub LabelSetToDefault_Click(sender As Object, e As EventArgs) Handles LabelSetToDefault.Click
        ' Restores the default name suffix for each operation type.
        TextBox_K_Tag.Text = "_K"
        TextBox_Q_Tag.Text = "_Q"
        TextBox_C_Tag.Text = "_C"
        TextBox_D_Tag.Text = "_D"
        TextBox_QC_Tag.Text = "_P"
        TextBox_DK_Tag.Text = "_LJ"
        TextBox_DC_Tag.Text = "_DC"
        TextBox_CK_Tag.Text = "_BCK"
        TextBox_DJ_Tag.Text = "_DJ1"
        TextBox_DJ_Tag2.Text = "_DJ2"
    End Sub

#End Region

#Region "选项"

    ''' <summary>
    ''' 根据复选框与下拉框的当前状态刷新相关的输入框。
    ''' </summary>
    Private Sub RefreshDependentControls()
        ' Calls each dependent handler directly, with Nothing arguments that they do not use. This
        ' applies the enabled and colour rules after a bulk change such as loading or opening a
        ' configuration.
        ComboBox_R_SelectedIndexChanged(Nothing, Nothing)
        ComboBox_C_SelectedIndexChanged(Nothing, Nothing)
        ComboBox_F_SelectedIndexChanged(Nothing, Nothing)
        ComboBox_F2_SelectedIndexChanged(Nothing, Nothing)
        CheckBoxDell_CheckedChanged(Nothing, Nothing)
        CheckBoxBackDwell_CheckedChanged(Nothing, Nothing)
        CheckBoxChfDwell_CheckedChanged(Nothing, Nothing)
        CheckBoxArcSpeedControl_CheckedChanged(Nothing, Nothing)
        CheckBoxConerSpeedControl_CheckedChanged(Nothing, Nothing)
        CheckBoxPreDrill_CheckedChanged(Nothing, Nothing)
        RdbTopLayer_CheckedChanged(Nothing, Nothing)
        RdbMidLayer_CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Switches the highlight of all current selections on or off at once.
    ''' </summary>
    Private Sub CheckBoxHilight_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHilight.CheckedChanged
        If CheckBoxHilight.Checked Then
            HighLightDalbezoObj(1)
        Else
            HighLightDalbezoObj(0)
        End If
    End Sub

    ''' <summary>
    ''' 切深(0)时用每层深度，层数(1)时用层数。
    ''' </summary>
    Private Sub SetDepthOrNumBox(ByVal ThisCombo As ComboBox, ByVal DepthBox As TextBox, ByVal NumBox As TextBox)
        ' An index of 0 or less, which includes -1 for no selection, counts as depth mode. Only
        ' one of the two boxes is ever enabled.
        Dim UseDepth As Boolean = ThisCombo.SelectedIndex <= 0
        DepthBox.Enabled = UseDepth
        NumBox.Enabled = Not UseDepth
    End Sub

    Private Sub ComboBox_R_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_R.SelectedIndexChanged
        SetDepthOrNumBox(ComboBox_R, TextBoxCommonDepth_R, TextBoxCommonNum_R)
    End Sub

    Private Sub ComboBox_C_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_C.SelectedIndexChanged
        SetDepthOrNumBox(ComboBox_C, TextBoxCommonDepth_C, TextBoxCommonNum_C)
    End Sub

    Private Sub ComboBox_F_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_F.SelectedIndexChanged
        SetDepthOrNumBox(ComboBox_F, TextBoxCommonDepth_F, TextBoxCommonNum_F)
    End Sub

    Private Sub ComboBox_F2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_F2.SelectedIndexChanged
        SetDepthOrNumBox(ComboBox_F2, TextBoxCommonDepth_F2, TextBoxCommonNum_F2)
    End Sub

    Private Sub RdbTopLayer_CheckedChanged(sender As Object, e As EventArgs) Handles RdbTopLayer.CheckedChanged
        ' The checked layer option is marked green, and the unchecked one gets the system control
        ' colour.
        RdbTopLayer.BackColor = If(RdbTopLayer.Checked, Color.SpringGreen, SystemColors.Control)
    End Sub

    Private Sub RdbMidLayer_CheckedChanged(sender As Object, e As EventArgs) Handles RdbMidLayer.CheckedChanged
        RdbMidLayer.BackColor = If(RdbMidLayer.Checked, Color.SpringGreen, SystemColors.Control)
    End Sub

    Private Sub CheckBoxDell_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDell.CheckedChanged
        TextBoxDwell.Enabled = CheckBoxDell.Checked
    End Sub

    Private Sub CheckBoxBackDwell_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxBackDwell.CheckedChanged
        TextBoxBackDwell.Enabled = CheckBoxBackDwell.Checked
    End Sub

    Private Sub CheckBoxChfDwell_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxChfDwell.CheckedChanged
        TextBoxChfDwell.Enabled = CheckBoxChfDwell.Checked
    End Sub

    Private Sub CheckBoxArcSpeedControl_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxArcSpeedControl.CheckedChanged
        TextBoxArcMinScale.Enabled = CheckBoxArcSpeedControl.Checked
        TextBoxArcMaxScale.Enabled = CheckBoxArcSpeedControl.Checked
    End Sub

    Private Sub CheckBoxConerSpeedControl_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxConerSpeedControl.CheckedChanged
        ' One check box enables or disables all six corner slow-down inputs together.
        Dim OnOff As Boolean = CheckBoxConerSpeedControl.Checked
        CheckBoxOnlyOnSideMill.Enabled = OnOff
        TextBoxToolDiaPer.Enabled = OnOff
        TextBoxSpeedSlowToPer.Enabled = OnOff
        TextBoxStepNum.Enabled = OnOff
        TextBoxMinAngle.Enabled = OnOff
        TextBoxMaxAngle.Enabled = OnOff
    End Sub

    Private Sub CheckBoxPreDrill_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxPreDrill.CheckedChanged
        ' Turning off pre-drilling also disables its tool box and its point options.
        Dim OnOff As Boolean = CheckBoxPreDrill.Checked
        Rdb_PreDrillCen.Enabled = OnOff
        Rdb_PreDrillDef.Enabled = OnOff
        LabelSelectPrePoint.Enabled = OnOff
        TextBoxPreDrillDepthOffset.Enabled = OnOff
        TextBoxTool_PreDrill.Enabled = OnOff
    End Sub

    ''' <summary>
    ''' 粗铣在水平分层(H)与垂直分层(V)之间切换。V方式的下刀夹角由程序计算，不能输入。
    ''' </summary>
    Private Sub Label_K_Click(sender As Object, e As EventArgs) Handles Label_K.Click
        ' Each click flips the mode. The roughing check box text follows the label, for example
        ' "1粗铣-V", so the operation list shows the active mode.
        Mill_K_Type_VerLevel = Not Mill_K_Type_VerLevel
        If Mill_K_Type_VerLevel Then
            Label_K.Text = "粗铣-V"
            Label_K.ForeColor = Color.Blue
            TextBoxClampAngle.ReadOnly = True
        Else
            Label_K.Text = "粗铣-H"
            Label_K.ForeColor = DefaultForeColor
            TextBoxClampAngle.ReadOnly = False
        End If
        CheckBox_R.Text = "1" & Label_K.Text
    End Sub

    ''' <summary>
    ''' 交换精铣侧面与精铣底面的先后顺序。
    ''' </summary>
    Private Sub LabelChangeProgIndex_Click(sender As Object, e As EventArgs) Handles LabelChangeProgIndex.Click
        ' Swaps the order by exchanging the two check boxes' horizontal positions and their 4 and
        ' 5 labels. The slot at LabelChangeProgIndex.Left + 34 is always the fifth step.
        DalbezoMillProgIndexChange = Not DalbezoMillProgIndexChange
        If DalbezoMillProgIndexChange Then
            LabelChangeProgIndex.ImageIndex = 1
            CheckBox_F.Left = CheckBox_R.Left
            CheckBox_F.ForeColor = Color.Blue
            CheckBox_F.Text = "4精铣侧面"
            CheckBox_DM.Left = LabelChangeProgIndex.Left + 34
            CheckBox_DM.ForeColor = Color.Blue
            CheckBox_DM.Text = "5精铣底面"
        Else
            LabelChangeProgIndex.ImageIndex = 0
            CheckBox_F.Left = LabelChangeProgIndex.Left + 34
            CheckBox_F.ForeColor = SystemColors.WindowText
            CheckBox_F.Text = "5精铣侧面"
            CheckBox_DM.Left = CheckBox_R.Left
            CheckBox_DM.ForeColor = SystemColors.WindowText
            CheckBox_DM.Text = "4精铣底面"
        End If
    End Sub

    Private Sub Label68_Click(sender As Object, e As EventArgs) Handles Label68.Click
        ' The side width is passed to the dialog through the shared field in both directions, and
        ' it is read back into the box after the dialog closes.
        HzkDalbezoFloorSideWidth = Val(TextBoxSideWidth.Text)
        Dim TheBotSideForm As New FormShowHzkBotSide
        TheBotSideForm.ShowDialog(Me)
        TheBotSideForm.Dispose()
        TextBoxSideWidth.Text = HzkDalbezoFloorSideWidth.ToString
    End Sub

    Private Sub Label54_Click(sender As Object, e As EventArgs) Handles Label54.Click
        MsgBox("主刀直径，指的是批量创建的铣刀的直径。钻孔刀具根据孔直径创建。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub Label78_Click(sender As Object, e As EventArgs) Handles Label78.Click
        MsgBox("连接孔或顶出孔改为预钻孔时，只钻到活字槽底面以下的这个深度；否则钻通到侧模后背。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub LabelWarning_Click(sender As Object, e As EventArgs) Handles LabelWarning.Click
        ' Builds the usage notes as a single string, one numbered item per line after a blank
        ' line.
        Dim strMsg As String = "活字槽加工重要说明" & vbCrLf
        strMsg = strMsg & vbCrLf & "1 侧模曲面在主窗口选取；侧模底面、活字槽外轮廓、排气槽、连接孔和后背沉孔在本窗口选取。"
        strMsg = strMsg & vbCrLf & "2 创建操作前，WCS必须与正面加工坐标系(MCS)重合。"
        strMsg = strMsg & vbCrLf & "3 侧模后背余量改变后，必须重新设置后背加工坐标系的位置。"
        strMsg = strMsg & vbCrLf & "4 打开预钻孔功能时，不要漏掉预钻孔程序。"
        MsgBox(strMsg, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "重要说明")
    End Sub

#End Region

End Class
