' Keeps the add-operation form's controls in step with the chosen drive type (open curve, closed
' curve, curve or drill), copies every field into the shared NXCAMSetup settings and module-level
' group names, and creates operations from the OK button. Radio changes chain RdbCurve to RdbOpen
' to RdbClose, so one refresh routine serves all drive types; the drill radio also clears the
' current selection state. GetNXCAMSetupValue must run before creation: OkButn_Sub wraps it, and
' BtnOk_Click then overrides some settings, writes OperInfo.txt and calls NX_CamCreate_Sub. Option
' Compare Text makes the label-text test in the refresh routine case-insensitive.
Option Compare Text
Imports System.IO
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Features
Imports NXOpen.Drawings
Imports NXOpen.Annotations
Imports NXOpen.CAM
Imports System.Text
Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared refresh routine, also called by the other radio handlers with their own sender. It
    ''' reads every radio's current Checked state rather than using the sender, so the outcome
    ''' depends only on the final selection. A radio switch raises CheckedChanged for both the old
    ''' and the new button, so this runs twice; the second run sees both final values.
    ''' </summary>
    Private Sub RdbClose_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RdbClose.CheckedChanged
        Dim rdbclose_ As Boolean = RdbClose.Checked
        ' Keep-after-create is offered only for closed curves with no reference tool, the same
        ' condition under which GetNXCAMSetupValue flips Circle_CW.
        CheckBoxReserveAfterCreate.Enabled = rdbclose_ And Not CheckBoxUseReferenceTool.Checked
        BtnSelectAllClosedBoundary.Visible = rdbclose_
        BtnAddStringCloseCurve.Visible = rdbclose_
        BtnStringClosedCurveSelect.Visible = rdbclose_
        LabelSelectRem.Visible = rdbclose_
        BtnSelectOutCurve.Visible = rdbclose_
        BtnSelectInCurve.Visible = rdbclose_
        BtnClearClosedCurve.Visible = rdbclose_
        BtnAddCloseBoundary.Visible = rdbclose_
        BtnRemoveManuClosedBoundary.Visible = rdbclose_
        BtnSelectExternalCloseCurve.Visible = rdbclose_
        BtnSelectInternalCloseCurve.Visible = rdbclose_

        ' The open-curve buttons are the inverse of the closed ones, so they also show for the
        ' curve and drill types, not only for open.
        BtnAddOpenCurveBoundary.Visible = Not rdbclose_
        BtnClearSelectOpenCurve.Visible = Not rdbclose_
        BtnSelectOpenCurve.Visible = Not rdbclose_

        FlowLayoutPanel4.Enabled = rdbclose_

        Dim rdbDrillOper_ As Boolean = RdbDrillOper.Checked
        LabelPartStock.Enabled = Not rdbDrillOper_
        TextBoxPartStock.Enabled = Not rdbDrillOper_
        ' Not binds tighter than And, so this reads (not drill) and (not closed): these four
        ' controls are enabled only for the open and curve types.
        Chk_RightToLeft.Enabled = Not rdbDrillOper_ And (Not rdbclose_)
        CheckBoxWholeCurveFirst.Enabled = Not rdbDrillOper_ And (Not rdbclose_)
        LabelSetUpParentCurve.Enabled = Not rdbDrillOper_ And (Not rdbclose_)
        LabelRemoveRefCurve.Enabled = Not rdbDrillOper_ And (Not rdbclose_)

        ' The single-toolpath button needs both the open drive and operation type 0.
        BtnCreateSingleCurveOper.Enabled = RdbOpen.Checked And RdbOperType0.Checked ''' 创建单刀路式操作
        MoveBtnPoistion(rdbclose_)

        ' ThisMoreCutForm is touched only while MoreCutParamFormShowID is 1.
        If MoreCutParamFormShowID = 1 Then
            ThisMoreCutForm.GroupBox_Drive.Enabled = RdbClose.Checked Or RdbOpen.Checked
        End If
        If RdbDrillOper.Checked Then
            GroupBoxSetup.Visible = False
            GroupBoxDrillSetup.Visible = True
        Else
            GroupBoxSetup.Visible = True
            GroupBoxDrillSetup.Visible = False
        End If

        ' Despite its name, rdbOpen_ is true for closed as well as open drives.
        Dim rdbOpen_ As Boolean = RdbClose.Checked Or RdbOpen.Checked
        CheckBox_ShortPath.Enabled = rdbOpen_ ''' 优化开放曲线短路径开始点
        ChkBoundaryOn.Enabled = rdbOpen_
        Label21.Enabled = rdbOpen_
        ' Unlike its neighbours, this label follows the closed drive alone.
        LabelBoundaryRem.Enabled = rdbclose_
        TextBox_Offset.Enabled = rdbOpen_

        CheckBoxConvenMill.Enabled = rdbOpen_
        CheckBoxOneCharOneOper.Enabled = Not rdbDrillOper_ ''' 每个字一个操作      

        TextBoxOneCharDelayTime.Enabled = Not rdbDrillOper_
        Label37.Enabled = Not rdbDrillOper_
        CheckBoxSparateChar.Enabled = Not rdbDrillOper_ ''' 分割字符 分割封闭边界，分离字体内外         
        Label4.Enabled = Not rdbDrillOper_
        LabelPreview.Enabled = Not rdbDrillOper_
        TextBoxDivCharFrameSlantAngle.Enabled = Not rdbDrillOper_ ''' 分割字符边框倾角

        ' Enabled for the curve and open drives, but not for closed.
        LabelSetCurveStringTolearnce.Enabled = RdbCurve.Checked Or RdbOpen.Checked

        Rdb_InsertToolAxis.Enabled = Not rdbDrillOper_ ''' 插补刀轴钻孔操作不需要这一段增加
        ' Follows whether the interpolation radio is checked, not whether it is enabled.
        CheckBoxInsertAngleAuto.Enabled = Rdb_InsertToolAxis.Checked ''' 自动获取相邻两段曲线的中心角        

        LabelToolAxisMethod.Enabled = (rdbclose_ Or RdbOpen.Checked) And Rdb_InsertToolAxis.Checked ''' 刀轴插补方式
        ' Enabled only with interpolation checked, and then either for the curve drive or for an
        ' open or closed drive whose method label equals the interpolation caption. Example:
        ' closed drive, interpolation checked, label showing that caption gives true. A curve
        ' drive gives true whatever the label says.
        Label39.Enabled = Rdb_InsertToolAxis.Checked And (((rdbclose_ Or RdbOpen.Checked) And LabelToolAxisMethod.Text = "刀轴插补") Or RdbCurve.Checked)
        TextBoxInsertToolAxisStepLen.Enabled = Rdb_InsertToolAxis.Checked And (((rdbclose_ Or RdbOpen.Checked) And LabelToolAxisMethod.Text = "刀轴插补") Or RdbCurve.Checked) ''' 刀轴插补步长

        ' Re-runs the checkbox handler so controls that depend on it pick up the enablement just
        ' set.
        CheckBoxInsertAngleAuto_CheckedChanged(sender, e)

        ' Called last, after every control has its final state.
        FlashStartOrStop()
    End Sub
    ''' <summary>
    ''' After the shared refresh, hides the normal-depth checkbox for the drill type only.
    ''' </summary>
    Private Sub RdbOpen_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RdbOpen.CheckedChanged
        RdbClose_CheckedChanged(sender, e)
        CheckBoxAddNormalDepth.Visible = (Not RdbDrillOper.Checked)
    End Sub
    ''' <summary>
    ''' Chains through RdbOpen so the curve type also gets the normal-depth visibility update.
    ''' </summary>
    Private Sub RdbCurve_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RdbCurve.CheckedChanged
        RdbOpen_CheckedChanged(sender, e)
    End Sub
    Private Sub RdbDrillOper_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RdbDrillOper.CheckedChanged
        If RdbDrillOper.Checked Then
            ' Entering drill saves the user's normal-depth choice in ThisLaydepthID and forces it
            ' off. Leaving drill puts the saved value back. If the Else branch runs before drill
            ' was ever checked, it restores whatever ThisLaydepthID already held.
            ThisLaydepthID = CheckBoxAddNormalDepth.Checked
            CheckBoxAddNormalDepth.Checked = False
        Else
            CheckBoxAddNormalDepth.Checked = ThisLaydepthID
        End If
        RdbOpen_CheckedChanged(sender, e)
        UnHighLightLastCurve()
        UnHighLightClosedBoundary()
        UnHighLightOpenedBoundary()
        ' Each index goes to -1, meaning nothing is selected. BtnOk_Click refuses to run while
        ' ugCurveNum is below 0, so entering or leaving drill forces the curves to be selected
        ' again.
        TheMixedBoundaryClosedAndOpenedCurveIndex = -1
        ugCurveNum = -1
        TheSingleOpenCurveIndex = -1
        TheTextLinkCurveIndex = -1
        TheTextLinkCurveGroupIndex = -1
        NXCAMSetup.UpdateLinkToCurve = False
        TheCurrentSelectedBoundaryOpenState = False
        ThisLocalNcObjNum = -1
        OutDriveCurve = Nothing
        InDriveCurve = Nothing
    End Sub
    ''' <summary>
    ''' Cancel still stores the form's settings through OkButn_Sub, with CreatAtonce cleared first.
    ''' Any exception is swallowed, so the form always closes.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click
        NXCAMSetup.CreatAtonce = False
        Try
            OkButn_Sub()
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the form into NXCAMSetup and the group-name fields. Each Select Case True takes the
    ''' first checked radio; if none is checked, the previous value stays. Fields assigned straight
    ''' from a text box rely on implicit conversion, which throws on non-numeric text, while Val
    ''' reads only a leading number and gives 0 for empty text.
    ''' </summary>
    Sub GetNXCAMSetupValue()
        Select Case True
            Case Rdb_NormalFace.Checked
                NXCAMSetup.VarTaxisType = 0
            Case Rdb_NXToolAxis.Checked
                NXCAMSetup.VarTaxisType = 1
            Case Rdb_ToPoint.Checked
                NXCAMSetup.VarTaxisType = 2
            Case Rdb_FromPoint.Checked
                NXCAMSetup.VarTaxisType = 3
            Case Rdb_TowardLine.Checked
                NXCAMSetup.VarTaxisType = 4
            Case Rdb_AwayFromLine.Checked
                NXCAMSetup.VarTaxisType = 5
            Case Rdb_InsertToolAxis.Checked
                NXCAMSetup.VarTaxisType = 6
        End Select
        ThisProgGroup = TextBoxProg.Text
        ThisMcsGroup = TextBoxMcs.Text
        ThisToolGroup = TextBoxTool.Text
        ThisMthGroup = TextBoxMth.Text

        NXCAMSetup.TemplateOperationName = TextBoxBufferOper.Text

        NXCAMSetup.ProgramNameBase = TextBox_Oper.Text
        NXCAMSetup.ProgramIniNameBase = NXCAMSetup.ProgramNameBase  '''  保存操作程序名称
        NXCAMSetup.SubGroupName = TextBoxSubProg.Text
        NXCAMSetup.SubGroupIndex = TextBoxSubGroupIndex.Text        '''  初始数字
        NXCAMSetup.CreateSubGroup = CheckBox_CreateProg.Checked
        NXCAMSetup.OperGroupOneByOne = CheckBoxSubProgToOper.Checked
        NXCAMSetup.KeepTeplateOperationBoundary = False
        NXCAMSetup.CamParmSwitchOpen = RdbMoreCutParam.Checked
        NXCAMSetup.ReserveAfterCreateID = CheckBoxReserveAfterCreate.Checked
        NXCAMSetup.ToolName = TextBoxTool.Text  '''  刀具名称
        ' Val takes the leading numeric part: "12abc" gives 12, and "" gives 0.
        NXCAMSetup.TextPartStock = Val(TextBoxPartStock.Text)
        NXCAMSetup.TextDepth = TextBoxDepth.Text
        NXCAMSetup.TextLayerDepth = TextBoxLayerDepth.Text  '''  每层深度
        NXCAMSetup.OperationDepthOffset = TextBoxOperationDepthOffset.Text
        NXCAMSetup.OperationDepthNormalOffset = TextBoxDepthAlongToolOffset.Text
        NXCAMSetup.OperationRotateAngle = TextBoxRotateAngle.Text
        Select Case True
            Case RdbOpen.Checked ''' 开放式曲线
                NXCAMSetup.DriveTypeFlag = 0
            Case RdbClose.Checked ''' 封闭式曲线
                NXCAMSetup.DriveTypeFlag = 1
            Case RdbCurve.Checked
                NXCAMSetup.DriveTypeFlag = 2
            Case RdbDrillOper.Checked
                NXCAMSetup.DriveTypeFlag = 3
        End Select
        NXCAMSetup.BoundaryOn = ChkBoundaryOn.Checked ''' 是否需要边界
        NXCAMSetup.AddNormalDepth = CheckBoxAddNormalDepth.Checked     ''' 是否需要沿法线加厚
        NXCAMSetup.ShowNormalDepthWhenCreated = CheckBoxShowDepthWhenCreated.Checked
        NXCAMSetup.OperationRotateID = CheckBoxRotate.Checked
        NXCAMSetup.ProgramDiv = ChBDiv.Checked ''' 是否需要分段
        NXCAMSetup.DivByChar = RdbDivByChar.Checked ''' 按照字符分段
        NXCAMSetup.DivByCharNum = TextBoxCharNum.Text ''' 按照字符个数分段的字符数
        NXCAMSetup.DivByFontColor = ChkDivByFontColor.Checked
        NXCAMSetup.DivToolPathID = CheckBoxDivToolPath.Checked
        NXCAMSetup.DivToolPathUseTool = RdbLenByTool.Checked
        NXCAMSetup.DivToolPtahLen = Val(TextBoxToolPathLen.Text)
        ' Floor of 100: a text of "50", or an empty box, gives 100.
        If NXCAMSetup.DivToolPtahLen < 100 Then
            NXCAMSetup.DivToolPtahLen = 100
        End If
        NXCAMSetup.DivToolPathTolPer = Val(TextBoxDivPercent.Text)
        ' Floor of 0.01, so an empty or zero entry becomes 0.01.
        If NXCAMSetup.DivToolPathTolPer < 0.01 Then
            NXCAMSetup.DivToolPathTolPer = 0.01
        End If
        NXCAMSetup.NormalDirection = True
        NXCAMSetup.AddToolAxis = ChkAddFixToolAxis.Checked
        Select Case True
            Case RdbManulFirst.Checked
                NXCAMSetup.Circle_First = 2
            Case RdbCircleFirst.Checked
                NXCAMSetup.Circle_First = 0
            Case RdbRadFirst.Checked
                NXCAMSetup.Circle_First = 1
        End Select
        NXCAMSetup.Circle_CW = Chk_CW.Checked
        NXCAMSetup.Manu_Reserve = Chk_Manu.Checked
        ' For a kept closed boundary without a reference tool, the direction is inverted. For
        ' example, with Chk_CW checked, Circle_CW ends up False.
        If NXCAMSetup.ReserveAfterCreateID And NXCAMSetup.DriveTypeFlag = 1 And Not CheckBoxUseReferenceTool.Checked Then
            NXCAMSetup.Circle_CW = Not NXCAMSetup.Circle_CW
        End If
        NXCAMSetup.UpToLow = ChkUpToLow.Checked
        NXCAMSetup.ClosedShortPath = CheckBox_ShortPath.Checked

        NXCAMSetup.WholeCurveFirst = CheckBoxWholeCurveFirst.Checked
        ' Whole-curve-first never applies to closed (1) or drill (3) drives, whatever the checkbox
        ' says.
        If NXCAMSetup.DriveTypeFlag = 1 Or NXCAMSetup.DriveTypeFlag = 3 Then
            NXCAMSetup.WholeCurveFirst = False
        End If
        NXCAMSetup.DivCurveToLineID = CheckBoxAutoGetLine.Checked
        NXCAMSetup.DivCurveLineStep = Val(TextBoxAutoLineStep.Text)
        ' A step below 0.001, including empty text, becomes 0.2 rather than 0.001.
        If NXCAMSetup.DivCurveLineStep < 0.001 Then
            NXCAMSetup.DivCurveLineStep = 0.2
        End If
        NXCAMSetup.DivDriveCurveToSingleCharID = CheckBoxSparateChar.Checked
        NXCAMSetup.DivDriveCurveFrameSlantAngle = Val(TextBoxDivCharFrameSlantAngle.Text)
        Dim theNXTolerance As Double
        ' Uses the custom tolerance when set, otherwise the modelling distance tolerance, then
        ' floors it at 0.05. The minimum segment length is twice that: a tolerance of 0.01 becomes
        ' 0.05 and gives 0.1, while 0.08 gives 0.16.
        If UseCustomTolearnce Then
            theNXTolerance = TheLineTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(NX_Tolerance) ''' 3D建模公差
            theNXTolerance = NX_Tolerance
        End If
        If theNXTolerance <= 0.05 Then
            theNXTolerance = 0.05
        End If
        NXCAMSetup.WholeCurveSegmentMinLen = theNXTolerance * 2.0
        NXCAMSetup.DivFromOutToIn = CheckBoxFromOutToIn.Checked
        NXCAMSetup.OffsetBoundary = Val(TextBox_Offset.Text)
        NXCAMSetup.RightTopStart = Chk_RightToLeft.Checked
        NXCAMSetup.xCenterPoint = TextBox_X.Text
        NXCAMSetup.yCenterPoint = TextBox_Y.Text
        NXCAMSetup.zCenterPoint = TextBox_Z.Text
        ' The centre point is kept both as typed (WCS) and as converted in place to absolute
        ' coordinates by MapWCS_to_ACS.
        Dim theConfig(2) As Double
        theConfig(0) = NXCAMSetup.xCenterPoint
        theConfig(1) = NXCAMSetup.yCenterPoint
        theConfig(2) = NXCAMSetup.zCenterPoint
        MapWCS_to_ACS(theConfig)
        NXCAMSetup.xAcsCenterPoint = theConfig(0)
        NXCAMSetup.yAcsCenterPoint = theConfig(1)
        NXCAMSetup.zAcsCenterPoint = theConfig(2)
        NXCAMSetup.UseRefernceToolID = CheckBoxUseReferenceTool.Checked
        NXCAMSetup.RefernceToolName = TextBoxReferenceTool.Text
        NXCAMSetup.OverlapDistance = Val(TextBoxOverlapDist.Text)
        NXCAMSetup.ProgramStartAngle = Val(TextBox_StartAngle.Text)
        NXCAMSetup.ProgramAutoStartAngle = CheckBox_AutoStartAngle.Checked
        NXCAMSetup.ConvenMill = CheckBoxConvenMill.Checked
        NXCAMSetup.ReadCutterLibFileID = CheckBoxUseCutterLib.Checked
        Select Case True
            Case RdbDrillType0.Checked
                NXCAMSetup.DrillOperType = 0
            Case RdbDrillType1.Checked
                NXCAMSetup.DrillOperType = 1
            Case RdbDrillType2.Checked
                NXCAMSetup.DrillOperType = 2
            Case RdbDrillType3.Checked
                NXCAMSetup.DrillOperType = 3
            Case RdbDrillType4.Checked
                NXCAMSetup.DrillOperType = 4
        End Select
        NXCAMSetup.DrillDelayTime = Val(TextBoxDrillDelayTime.Text)
        NXCAMSetup.DrillRetractDist = Val(TextBoxDrillRetrc.Text)
        NXCAMSetup.DrillStepDist = Val(TextBoxDrillStep.Text)
        NXCAMSetup.DrillTipDepth = Val(TextBoxDrillDepth.Text)
        NXCAMSetup.DrillToolAxisVectType = ComboBox_DrillToolAxis.SelectedIndex
        NXCAMSetup.DrillToolAxis_i = Val(TextBoxDrillTool_i.Text)
        NXCAMSetup.DrillToolAxis_j = Val(TextBoxDrillTool_j.Text)
        NXCAMSetup.DrillToolAxis_k = Val(TextBoxDrillTool_k.Text)
        NXCAMSetup.DrillToolAxis_X = Val(TextBoxDrillTool_X.Text)
        NXCAMSetup.DrillToolAxis_Y = Val(TextBoxDrillTool_Y.Text)
        NXCAMSetup.DrillToolAxis_Z = Val(TextBoxDrillTool_Z.Text)

        ' If neither type radio is checked, OperationType keeps its previous value.
        If RdbOperType0.Checked = True Then NXCAMSetup.OperationType = 0
        If RdbOperType1.Checked = True Then NXCAMSetup.OperationType = 1
        NXCAMSetup.CreatOperManul = RdbDriveManu.Checked
        NXCAMSetup.OperNameBreakAtSpaceChar = ChkNameDivBySpaceChar.Checked
        NXCAMSetup.SubProgramNameNum = Val(TextBoxNameCharNum.Text)
        ' Clamped to at least 1, and the text box is rewritten so the form shows the clamped
        ' value.
        If NXCAMSetup.SubProgramNameNum < 1 Then
            NXCAMSetup.SubProgramNameNum = 1
            TextBoxNameCharNum.Text = "1"
        End If
        NXCAMSetup.SubNameWordNum = TextBox_WordNum.Text
        If NXCAMSetup.SubNameWordNum < 1 Then
            NXCAMSetup.SubNameWordNum = 1
            TextBox_WordNum.Text = "1"
        End If

        OneCharOneOperation = CheckBoxOneCharOneOper.Checked
        OneCharOneOperDelay = Val(TextBoxOneCharDelayTime.Text)
        ' Delay is clamped to the range 0.75 to 10: 0.2 becomes 0.75, and 15 becomes 10.
        If OneCharOneOperDelay < 0.75 Then
            OneCharOneOperDelay = 0.75
        End If
        If OneCharOneOperDelay > 10 Then
            OneCharOneOperDelay = 10
        End If
        NXCAMSetup.InsertToolAxisAngle = Val(TextBoxInsertToolAngle.Text)

        NXCAMSetup.InsertToolAxis_Auto = CheckBoxInsertAngleAuto.Checked
        NXCAMSetup.InsertToolAxisStepLen = Val(TextBoxInsertToolAxisStepLen.Text)
    End Sub
    ''' <summary>
    ''' Applies the extra cutting-parameter form first, with errors ignored, so its values are in
    ''' NXCAMSetup before the settings are read and checked.
    ''' </summary>
    Private Sub OkButn_Sub()
        Try
            If MoreCutParamFormShowID = 1 Then ThisMoreCutForm.Apply_Sub()
        Catch ex As Exception
        End Try
        GetNXCAMSetupValue()
        If NXCAMSetup.DriveTypeFlag = 1 Then
            ' For a closed drive whose cut mode is neither 1 nor 2, with a last finishing profile,
            ' the finishing stock may not exceed the boundary offset. For example, offset 0.2 and
            ' stock 0.3 set the stock to 0.2; the extra form reloads to show it and the user is
            ' told.
            If NXCAMSetup.BoundaryCutMode <> 1 And NXCAMSetup.BoundaryCutMode <> 2 Then
                If NXCAMSetup.EndLastProfileID Then
                    If NXCAMSetup.EndLastProfileStock > NXCAMSetup.OffsetBoundary Then
                        NXCAMSetup.EndLastProfileStock = NXCAMSetup.OffsetBoundary
                        If MoreCutParamFormShowID = 1 Then
                            ThisMoreCutForm.LoadParam()
                        End If
                        MsgBox("边界精加工余量不能大于边界余量，已经将精加工余量设置为何边界余量相等！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
                    End If
                End If
            End If
        End If
        ThisProgGroup = TextBoxProg.Text
        ThisMcsGroup = TextBoxMcs.Text
        ThisToolGroup = TextBoxTool.Text
        ThisMthGroup = TextBoxMth.Text

        FilterShortLengthCurve = CheckBoxShortCurve.Checked
        ' Records the current view and maps the fill and boundary RGB values to the nearest
        ' display colour indices, for use later in creation.
        ufSess.UiOnt.AskView(TheCurrentModeView)
        TheAttribCamOperation = Nothing
        ufSess.Disp.AskClosestColor(Nothing, FillColorRgb, 1, TheFillColor)
        ufSess.Disp.AskClosestColor(Nothing, BoundaryColorRgb, 1, TheBoundaryColor)
    End Sub
    Sub BtnOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnOk.Click
        Dim savedWcs As Tag = 0
        Dim thePoints(2) As Double
        ' BtnOk_Click forces DriveTypeFlag to 2 for creation. Finally restores the value held
        ' before the click, which is read here before OkButn_Sub overwrites it.
        Dim WasDriveType As Integer = NXCAMSetup.DriveTypeFlag
        Try
            UpdateCamInformation()
            ' Saves the user's WCS and switches to TheCurrentWcs for the whole run; Finally puts
            ' the saved one back.
            ufSess.Csys.AskWcs(savedWcs)
            ufSess.Csys.SetWcs(TheCurrentWcs)

            ' Creation stops here unless the serial check passed or LicenceDateControl allows it.
            ' The Finally block still runs after these early Returns.
            If SerialNumberBeenPassed = False Then
                If LicenceDateControl() = False Then
                    MessageBox.Show("试用到期，软件没有注册！只能作为试用版使用，不能进行CAM编程。请联系作者 support@vendor.example", "软件需要注册", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
                    ufSess.Csys.SetWcs(savedWcs)
                    ufSess.UiOnt.Refresh()
                    Me.Visible = True
                    Me.BringToFront()
                    Me.Focus()
                    Me.Enabled = True
                    Return
                End If
            End If
            ' A negative ugCurveNum means no curve text is selected, for example right after the
            ' drill radio reset it.
            If ugCurveNum < 0 Then
                MessageBox.Show("还没有选择单线曲线文字！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
                ufSess.Csys.SetWcs(savedWcs)
                ufSess.UiOnt.Refresh()
                Me.Visible = True
                Me.BringToFront()
                Me.Focus()
                Me.Enabled = True
                Return
            End If
            JoinCurve = ChkJoin.Checked
            TheMainForm.ChkJoin.Checked = JoinCurve
            OkButn_Sub()
            ' These overrides are applied after the settings are copied, so they win over the form
            ' for this run. The stock check in OkButn_Sub therefore saw the previous
            ' BoundaryCutMode, not 2.
            NXCAMSetup.BoundaryOn = True
            NXCAMSetup.BoundaryCutMode = 2
            NXCAMSetup.CutOutStepNum = 0
            NXCAMSetup.CutStepNum = 0
            NXCAMSetup.CurveNC_manu = False
            NXCAMSetup.CreatAtonce = True
            NXCAMSetup.CreatOperManul = False ''' 手动创建操作
            CreatNewOperByNowSetup = True
            ' The form is hidden and disabled while GetToolVectBySelectedLine runs. The arrays
            ' carry the current axis and point in and the results back out.
            If NXCAMSetup.AddToolAxis Then
                Me.Enabled = False
                Me.Visible = False
                Dim theToolAxis(2) As Double
                theToolAxis(0) = NXCAMSetup.xToolAxis
                theToolAxis(1) = NXCAMSetup.yToolAxis
                theToolAxis(2) = NXCAMSetup.zToolAxis
                thePoints(0) = NXCAMSetup.xToolAxisPt
                thePoints(1) = NXCAMSetup.yToolAxisPt
                thePoints(2) = NXCAMSetup.zToolAxisPt
                GetToolVectBySelectedLine(theToolAxis, thePoints)
                NXCAMSetup.xToolAxis = theToolAxis(0)
                NXCAMSetup.yToolAxis = theToolAxis(1)
                NXCAMSetup.zToolAxis = theToolAxis(2)
                NXCAMSetup.xToolAxisPt = thePoints(0)
                NXCAMSetup.yToolAxisPt = thePoints(1)
                NXCAMSetup.zToolAxisPt = thePoints(2)
            End If
            ' Creation and the info file both use drive type 2, whatever radio is chosen.
            NXCAMSetup.DriveTypeFlag = 2
            ' Overwrites OperInfo.txt in the temp folder using the system default encoding. Each
            ' line is a Key/Value pair, for example DriveTypeFlag/2.
            Dim theWriteToFile As StreamWriter = New StreamWriter(ArcText_Temp_Dir & "\OperInfo.txt", False, System.Text.Encoding.Default)
            theWriteToFile.WriteLine("OperationType/" & NXCAMSetup.OperationType.ToString)
            theWriteToFile.WriteLine("TemplateOperationName/" & NXCAMSetup.TemplateOperationName.ToString)
            theWriteToFile.WriteLine("SubGroupName/" & NXCAMSetup.SubGroupName.ToString)
            theWriteToFile.WriteLine("CreateSubGroup/" & NXCAMSetup.CreateSubGroup.ToString)
            theWriteToFile.WriteLine("OperGroupOneByOne/" & NXCAMSetup.OperGroupOneByOne.ToString)
            theWriteToFile.WriteLine("SubGroupIndex/" & NXCAMSetup.SubGroupIndex.ToString)
            theWriteToFile.WriteLine("DriveTypeFlag/" & NXCAMSetup.DriveTypeFlag.ToString)
            theWriteToFile.WriteLine("ThisProgGroup/" & ThisProgGroup)
            theWriteToFile.WriteLine("ThisMcsGroup/" & ThisMcsGroup)
            theWriteToFile.WriteLine("ThisToolGroup/" & ThisToolGroup)
            theWriteToFile.WriteLine("ThisMthGroup/" & ThisMthGroup)
            theWriteToFile.Close()
            Dim CreateType As Integer = 0
            ' CreateType is 1 only when the buffer-operation box is ticked.
            If CheckBoxBufferOper.Checked Then
                CreateType = 1
            Else
                CreateType = 0
            End If
            ' Creates the operations under the four group names, with CreateType choosing the
            ' buffer-operation path.
            NX_CamCreate_Sub(ThisProgGroup, ThisMcsGroup, ThisToolGroup, ThisMthGroup, CreateType, 0)
            ' Shows whatever SubGroupIndex holds after creation, so the next run starts from it.
            TextBoxSubGroupIndex.Text = NXCAMSetup.SubGroupIndex.ToString
            CloseShowMessageDialog = False
            ' The completion message appears only when temporary messages are on, the message
            ' thread is not yet started, and an operation was created.
            If ShowTempMessageBoolean And Not ThreadShowHasBeenStartID Then
                If OperationHasBeenCreated Then
                    ShowTempMessage("全部操作，创建完毕！")
                    Me.Focus()
                End If
            End If
        Catch ex As Exception
            ' Any failure is shown as a plain message; Finally still restores the drive type, the
            ' WCS and the form.
            MsgBox(ex.Message)
        Finally
            NXCAMSetup.DriveTypeFlag = WasDriveType
            ufSess.Csys.SetWcs(savedWcs)
            ufSess.UiOnt.Refresh()
            Me.Visible = True
            Me.BringToFront()
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' The two division modes are usable only while division is checked; their checked states are
    ''' left unchanged.
    ''' </summary>
    Private Sub ChBDiv_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChBDiv.CheckedChanged
        RdbDivByChar.Enabled = ChBDiv.Checked
        RdbDivByLine.Enabled = ChBDiv.Checked
    End Sub
End Class
