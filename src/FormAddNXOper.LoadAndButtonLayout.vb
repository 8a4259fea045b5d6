' Prepares the text-engraving CAM form each time it opens. The load handler hides and disables the
' main form and fills the layer list from layers recorded in work-part user attributes. It
' registers three CAM template parts, saves the curve-optimize preferences and then overrides
' them, and starts a CAM session. It then reads group names and tool-axis points from display-part
' attributes into NXCAMSetup. Next it copies the NXCAMSetup and gate settings into the controls
' and calls their change handlers, so that enabled and visible states match the loaded values.
' MoveBtnPoistion packs the visible boundary-selection buttons into one row, and SelectObjShow
' reports from CamSelectedPartNum whether anything has been selected.
Option Compare Text
Option Strict Off
Imports System.Math
Imports System.IO
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.CAM
Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything from the first Try onward is guarded, so a failure shows the exception text in a
    ''' message box. The Finally block disables and hides the main form again in every case, so it
    ''' stays unavailable while this form is open, even after an error.
    ''' </summary>
    Private Sub FormAddNXOper_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BringToFront()
        gate.TheMainForm.Enabled = False
        gate.TheMainForm.Visible = False
        ' Both counters are reset to their starting values on every load rather than kept from a
        ' previous opening of the form.
        LocalFlashTimeNum = -1
        LocalManuIndexNum = 0


        ' The drill group box is placed exactly over the setup group box, and the automatic
        ' boundary panel over the manual one. Only visibility then decides which of each pair
        ' shows; the two panels are switched further down from CreatOperManul.
        GroupBoxDrillSetup.Left = GroupBoxSetup.Left
        GroupBoxDrillSetup.Top = GroupBoxSetup.Top
        PanelAutoSetBoundary.Top = PanelManuSetBoundary.Top
        PanelAutoSetBoundary.Left = PanelManuSetBoundary.Left

        '============================================LayerIntial

        TheAttribInfo3.Title = "Selbelix_CurrentLineCharIndex"
        ' These three indexes are reset to -1 on every load, before any curve has been picked in
        ' this form.
        TheTextLinkCurveIndex = -1
        TheTextLinkCurveGroupIndex = -1
        TheMixedBoundaryClosedAndOpenedCurveIndex = -1

        Dim TextLayer As Integer
        Dim i As Integer
        ' Lminlay is reused as the layer number read from each attribute. Lmaxlay starts at -1 and
        ' goes up by one per accepted layer, so it is still -1 when no recorded layer was added.
        ' iState receives each layer's status from AskStatus.
        Dim Lminlay As Integer = 1
        Dim Lmaxlay As Integer = -1
        Dim iState As Integer = 2

        ComboBoxSetLayer.Items.Clear()
        TextLayer = 1
        ' AskWorkLayer overwrites the starting value 1 with the current work layer number.
        gate.ufSess.Layer.AskWorkLayer(TextLayer)
        Dim TheModelDir As String
        Dim TheIWorkLayerIndex As Integer
        '自己定义的属性信息
        If gate.TheWorkPart.HasUserAttribute("ComboBoxCurrentLayer_AllIndex", NXOpen.NXObject.AttributeType.String, -1) = True Then
            '最大的变量计数器
            With gate.TheWorkPart.GetUserAttribute("ComboBoxCurrentLayer_AllIndex", NXOpen.NXObject.AttributeType.String, -1)
                ' The _AllIndex attribute holds the highest index, so the loop reads
                ' ComboBoxCurrentLayer_0 up to ComboBoxCurrentLayer_N inclusive. For example, a
                ' stored "2" reads three layer attributes.
                TheIWorkLayerIndex = CInt(.StringValue)
            End With
            For i = 0 To TheIWorkLayerIndex
                With gate.TheWorkPart.GetUserAttribute("ComboBoxCurrentLayer_" + i.ToString, NXOpen.NXObject.AttributeType.String, -1)
                    Lminlay = CInt(.StringValue)
                End With
                ' Only layers whose status comes back as 4 are offered; other recorded layers are
                ' skipped without counting.
                gate.ufSess.Layer.AskStatus(Lminlay, iState)
                If iState = 4 Then
                    ComboBoxSetLayer.Items.Add(Lminlay.ToString)
                    Lmaxlay = Lmaxlay + 1 '命中可选择的图层数目
                End If
            Next
        End If

        Try
            ' With no accepted layer, the list holds only the work layer. Otherwise the work layer
            ' is appended unless it is already listed. The list therefore never holds it twice and
            ' always has at least one item, which keeps SelectedIndex = 0 valid. Example: accepted
            ' layers 10 and 20 with work layer 1 give "10", "20", "1", with "10" selected.
            If Lmaxlay < 0 Then
                ComboBoxSetLayer.Items.Add(TextLayer.ToString)
            Else
                If Not ComboBoxSetLayer.Items.Contains(TextLayer.ToString) Then
                    ComboBoxSetLayer.Items.Add(TextLayer.ToString)
                End If
            End If
            ComboBoxSetLayer.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

        ' The template folder is built under the NX base directory taken from the UGII_BASE_DIR
        ' environment variable. If the variable is unset, VB string concatenation leaves only the
        ' relative suffix.
        TheModelDir = System.Environment.GetEnvironmentVariable("UGII_BASE_DIR") + "\MACH\resource\template_part\metric"

        Try
            ' Each template is registered in its own Try with an empty Catch, so failing to
            ' register one file skips neither the other two nor the rest of the load.
            gate.ufSess.Cam.OptAddType(TheModelDir + "\BoundaryOpen.prt")
        Catch ex As Exception

        End Try
        Try
            gate.ufSess.Cam.OptAddType(TheModelDir + "\BoundaryClose.prt")
        Catch ex22 As Exception

        End Try
        Try
            gate.ufSess.Cam.OptAddType(TheModelDir + "\drill_dalbezo.prt")
        Catch ex23 As Exception
        End Try

        '=========================================================================================

        Try
            ' The part's current curve-optimize settings are copied into gate fields before the
            ' lines below switch optimization off and apply TheDistTolScale and TheAngleTolScale.
            ' This keeps the original values available in gate.
            gate.TheModlOptimize = gate.TheWorkPart.Preferences.Modeling.OptimizeCurve
            gate.TheModlOptimizeDistTolearnce = gate.TheWorkPart.Preferences.Modeling.OptimizeCurveDistanceToleranceFactor
            gate.TheModlOptimizeAngleTolearnce = gate.TheWorkPart.Preferences.Modeling.OptimizeCurveAngleToleranceFactor

            gate.TheWorkPart.Preferences.Modeling.OptimizeCurve = False
            gate.TheWorkPart.Preferences.Modeling.OptimizeCurveDistanceToleranceFactor = TheDistTolScale
            gate.TheWorkPart.Preferences.Modeling.OptimizeCurveAngleToleranceFactor = TheAngleTolScale
            ' The CAM session is created before any CAM object is touched; CAMSetup is read near
            ' the end of this method. The two ReDim calls give arrays of 1001 entries (0 to 1000)
            ' and discard their previous contents.
            gate.TheSess.CreateCamSession()
            ReDim NXCAMSetup.TheTextLineGroupName(1000)
            ReDim NXCAMSetup.ThetextLinkCurveMainTitle_ByTelvizo1990(1000)
            ' The defaults set here remain when the attributes are absent. Because all the reads
            ' share one Try, the first read that throws leaves that value and every later one
            ' unchanged.
            Try
                NXCAMSetup.SubGroupName = "Ixtavo"
                NXCAMSetup.SubGroupIndex = 1


                With gate.TheSess.Parts.Display.GetUserAttribute(SubGroupNameAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    NXCAMSetup.SubGroupName = .StringValue
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(SubGroupIndexAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    NXCAMSetup.SubGroupIndex = CInt(.StringValue)
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(ProgGroupNameAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    TextBoxProg.Text = .StringValue
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(GeomGroupNameAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    TextBoxMcs.Text = .StringValue
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(ToolGroupNameAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    TextBoxTool.Text = .StringValue
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(MethGroupNameAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    TextBoxMth.Text = .StringValue
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(xToolAxisToPointAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    ' Val yields 0 for text that is not numeric instead of throwing, unlike the
                    ' CInt used for the sub-group index.
                    NXCAMSetup.xToolAxisToPoint = Val(.StringValue)
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(yToolAxisToPointAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    NXCAMSetup.yToolAxisToPoint = Val(.StringValue)
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(zToolAxisToPointAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    NXCAMSetup.zToolAxisToPoint = Val(.StringValue)
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(xToolAxisFromPointAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    NXCAMSetup.xToolAxisFromPoint = Val(.StringValue)
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(yToolAxisFromPointAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    NXCAMSetup.yToolAxisFromPoint = Val(.StringValue)
                End With
                With gate.TheSess.Parts.Display.GetUserAttribute(zToolAxisFromPointAttrib, NXOpen.NXObject.AttributeType.String, -1)
                    NXCAMSetup.zToolAxisFromPoint = Val(.StringValue)
                End With
            Catch ex As Exception
                '这里清空，是为了适应判断 新的 属性是否存在！
            End Try

            ' From here on, the controls mirror the values held in NXCAMSetup.
            TextBoxBufferOper.Text = NXCAMSetup.TemplateOperationName
            TextBox_Oper.Text = NXCAMSetup.ProgramNameBase
            TextBoxSubProg.Text = NXCAMSetup.SubGroupName

            CheckBoxDivToolPath.Checked = NXCAMSetup.DivToolPathID
            TextBoxToolPathLen.Text = NXCAMSetup.DivToolPtahLen.ToString
            TextBoxDivPercent.Text = NXCAMSetup.DivToolPathTolPer.ToString

            ' Both radio buttons of each pair are set from one Boolean, so exactly one of the pair
            ' ends up checked.
            RdbLenOnly.Checked = Not NXCAMSetup.DivToolPathUseTool
            RdbLenByTool.Checked = NXCAMSetup.DivToolPathUseTool

            '==================================================================================================================
            CheckBox_CreateProg.Checked = NXCAMSetup.CreateSubGroup
            CheckBoxSubProgToOper.Checked = NXCAMSetup.OperGroupOneByOne
            TextBoxSubGroupIndex.Text = NXCAMSetup.SubGroupIndex.ToString
            ' Putting each sub-program into an operation can only be chosen while creating
            ' sub-groups is checked.
            CheckBoxSubProgToOper.Enabled = CheckBox_CreateProg.Checked


            RdbMoreCutParam.Checked = NXCAMSetup.CamParmSwitchOpen

            RdbDefaultCutParam.Checked = Not NXCAMSetup.CamParmSwitchOpen
            CheckBoxReserveAfterCreate.Checked = NXCAMSetup.ReserveAfterCreateID
            LabelLocalSetup.Enabled = RdbMoreCutParam.Checked


            UpdateCamInformation()


            TextBoxPartStock.Text = NXCAMSetup.TextPartStock.ToString
            TextBoxDepth.Text = NXCAMSetup.TextDepth.ToString
            TextBoxLayerDepth.Text = NXCAMSetup.TextLayerDepth.ToString
            TextBoxOperationDepthOffset.Text = NXCAMSetup.OperationDepthOffset.ToString
            TextBoxDepthAlongToolOffset.Text = NXCAMSetup.OperationDepthNormalOffset.ToString
            TextBoxRotateAngle.Text = NXCAMSetup.OperationRotateAngle.ToString

            ' DriveTypeFlag values 0 to 3 pick the open, closed, curve and drill radio buttons.
            ' Any other value leaves them as the designer set them.
            Select Case NXCAMSetup.DriveTypeFlag
                Case 0
                    RdbOpen.Checked = True
                Case 1
                    RdbClose.Checked = True
                Case 2
                    RdbCurve.Checked = True
                Case 3
                    RdbDrillOper.Checked = True
            End Select


            CheckBoxRotate.Checked = NXCAMSetup.OperationRotateID
            ChkBoundaryOn.Checked = NXCAMSetup.BoundaryOn
            CheckBoxAddNormalDepth.Checked = NXCAMSetup.AddNormalDepth
            CheckBoxShowDepthWhenCreated.Checked = NXCAMSetup.ShowNormalDepthWhenCreated
            ChBDiv.Checked = NXCAMSetup.ProgramDiv
            ChkDivByFontColor.Checked = NXCAMSetup.DivByFontColor


            CheckBoxConvenMill.Checked = NXCAMSetup.ConvenMill
            '================================================================================
            Select Case NXCAMSetup.VarTaxisType
                ' VarTaxisType values 0 to 6 pick one tool-axis radio button each. A value outside
                ' that range changes none of them.
                Case 0
                    Rdb_NormalFace.Checked = True
                Case 1
                    Rdb_NXToolAxis.Checked = True
                Case 2
                    Rdb_ToPoint.Checked = True
                Case 3
                    Rdb_FromPoint.Checked = True
                Case 4
                    Rdb_TowardLine.Checked = True
                Case 5
                    Rdb_AwayFromLine.Checked = True
                Case 6
                    Rdb_InsertToolAxis.Checked = True
            End Select
            '----------------------------------------
            TextBoxDrillDelayTime.Text = NXCAMSetup.DrillDelayTime.ToString
            TextBoxDrillRetrc.Text = NXCAMSetup.DrillRetractDist.ToString
            TextBoxDrillStep.Text = NXCAMSetup.DrillStepDist.ToString
            TextBoxDrillDepth.Text = NXCAMSetup.DrillTipDepth.ToString
            ' A stored type of -1 or below is replaced by 2 and written back to NXCAMSetup before
            ' it is used as the combo index.
            If NXCAMSetup.DrillToolAxisVectType <= -1 Then
                NXCAMSetup.DrillToolAxisVectType = 2
            End If
            ComboBox_DrillToolAxis.SelectedIndex = NXCAMSetup.DrillToolAxisVectType
            TextBoxDrillTool_i.Text = NXCAMSetup.DrillToolAxis_i.ToString
            TextBoxDrillTool_j.Text = NXCAMSetup.DrillToolAxis_j.ToString
            TextBoxDrillTool_k.Text = NXCAMSetup.DrillToolAxis_k.ToString
            TextBoxDrillTool_X.Text = NXCAMSetup.DrillToolAxis_X.ToString
            TextBoxDrillTool_Y.Text = NXCAMSetup.DrillToolAxis_Y.ToString
            TextBoxDrillTool_Z.Text = NXCAMSetup.DrillToolAxis_Z.ToString

            Select Case NXCAMSetup.DrillOperType
                Case 0
                    RdbDrillType0.Checked = True
                Case 1
                    RdbDrillType1.Checked = True
                Case 2
                    RdbDrillType2.Checked = True
                Case 3
                    RdbDrillType3.Checked = True
                Case 4
                    RdbDrillType4.Checked = True
            End Select
            ChkAddFixToolAxis.Checked = NXCAMSetup.AddToolAxis
            ' The CheckedChanged handlers are called directly because setting Checked to the value
            ' it already has raises no event. Calling them makes the dependent controls follow the
            ' loaded values anyway.
            ChBDiv_CheckedChanged(sender, e)

            '===========================================================================================

            RdbDivByChar.Checked = NXCAMSetup.DivByChar

            RdbDivByLine.Checked = Not NXCAMSetup.DivByChar

            TextBoxCharNum.Text = NXCAMSetup.DivByCharNum.ToString
            Chk_CW.Checked = NXCAMSetup.Circle_CW
            Chk_RightToLeft.Checked = NXCAMSetup.RightTopStart
            Chk_Manu.Checked = NXCAMSetup.Manu_Reserve
            ChkUpToLow.Checked = NXCAMSetup.UpToLow
            CheckBox_ShortPath.Checked = NXCAMSetup.ClosedShortPath
            CheckBoxWholeCurveFirst.Checked = NXCAMSetup.WholeCurveFirst
            Select Case NXCAMSetup.Circle_First
                Case 0
                    RdbCircleFirst.Checked = True
                Case 1
                    RdbRadFirst.Checked = True
                Case 2
                    RdbManulFirst.Checked = True
            End Select
            '==========================================================================================
            If NXCAMSetup.DivCurveLineStep < 0.001 Then
                ' A line step below 0.001, including zero or a negative value, is replaced by 0.2
                ' in NXCAMSetup itself, not only in the text box.
                NXCAMSetup.DivCurveLineStep = 0.2
            End If

            TextBoxAutoLineStep.Text = NXCAMSetup.DivCurveLineStep.ToString
            CheckBoxSparateChar.Checked = NXCAMSetup.DivDriveCurveToSingleCharID
            TextBoxDivCharFrameSlantAngle.Text = NXCAMSetup.DivDriveCurveFrameSlantAngle.ToString

            '==================================================================================================================

            TextBox_X.Text = Math.Round(NXCAMSetup.xCenterPoint, 9).ToString
            ' The center point is rounded to 9 decimals for display, like X, so floating-point
            ' noise such as 2.0000000000001 shows as "2".
            TextBox_Y.Text = Math.Round(NXCAMSetup.yCenterPoint, 9).ToString
            TextBox_Z.Text = Math.Round(NXCAMSetup.zCenterPoint, 9).ToString
            TextBox_StartAngle.Text = NXCAMSetup.ProgramStartAngle.ToString

            CheckBoxUseReferenceTool.Checked = NXCAMSetup.UseRefernceToolID
            TextBoxReferenceTool.Text = NXCAMSetup.RefernceToolName
            TextBoxOverlapDist.Text = NXCAMSetup.OverlapDistance.ToString
            ' Only OperationType 0 or 1 checks a radio button; any other value leaves both as they
            ' were.
            If NXCAMSetup.OperationType = 0 Then
                RdbOperType0.Checked = True
            End If
            If NXCAMSetup.OperationType = 1 Then
                RdbOperType1.Checked = True
            End If
            ChkNameDivBySpaceChar.Checked = NXCAMSetup.OperNameBreakAtSpaceChar
            TextBoxNameCharNum.Text = NXCAMSetup.SubProgramNameNum.ToString
            TextBox_WordNum.Text = NXCAMSetup.SubNameWordNum.ToString
            RdbOperType0_CheckedChanged(sender, e)
            SelectObjShow()

            Me.Top = gate.TheWindowLocation.NC_Form_Top
            Me.Left = gate.TheWindowLocation.NC_Form_Left

            Dim TestCurveTol As Double

            ' The short-curve threshold is either the custom line tolerance or NX's modeling
            ' distance tolerance, and is then raised to gate's minimum if it is not above it. For
            ' example, with a minimum of 0.001, an NX tolerance of 0.0001 shows as 0.001.
            If UseCustomTolearnce = True Then
                TestCurveTol = TheLineTolearnce

            Else
                gate.ufSess.Modl.AskDistanceTolerance(NX_Tolerance)
                TestCurveTol = NX_Tolerance

            End If
            If TestCurveTol <= gate.THE_USED_NX_SYSTEM_MIN_TOLEARNCE Then
                TestCurveTol = gate.THE_USED_NX_SYSTEM_MIN_TOLEARNCE

            End If
            TextBoxShortCurve.Text = TestCurveTol.ToString
            CheckBoxShortCurve.Checked = FilterShortLengthCurve

            ' Closed-boundary buttons are visible only in closed mode, and open-curve buttons in
            ' every other mode. MoveBtnPoistion then packs the visible buttons into a row and may
            ' hide the string buttons again, for example in drill mode.
            Dim NowClosedBoundary As Boolean = RdbClose.Checked
            BtnSelectOutCurve.Visible = NowClosedBoundary
            BtnSelectInCurve.Visible = NowClosedBoundary
            BtnClearClosedCurve.Visible = NowClosedBoundary
            BtnAddCloseBoundary.Visible = NowClosedBoundary
            BtnRemoveManuClosedBoundary.Visible = NowClosedBoundary

            BtnSelectExternalCloseCurve.Visible = NowClosedBoundary
            BtnSelectInternalCloseCurve.Visible = NowClosedBoundary

            BtnAddOpenCurveBoundary.Visible = Not NowClosedBoundary
            BtnClearSelectOpenCurve.Visible = Not NowClosedBoundary
            BtnSelectOpenCurve.Visible = Not NowClosedBoundary
            BtnStringOpenCurveSelect.Visible = Not NowClosedBoundary

            CheckBoxFromOutToIn.Checked = NXCAMSetup.DivFromOutToIn
            MoveBtnPoistion(NowClosedBoundary)

            CheckBoxBufferOper_CheckedChanged(sender, e)
            ChkJoin.Checked = JoinCurve
            ' Because the two panels were placed on top of each other earlier, exactly one is
            ' shown, chosen by CreatOperManul.
            If NXCAMSetup.CreatOperManul = True Then
                RdbDriveManu.Checked = True
                RdbDriveAuto.Checked = False
                PanelManuSetBoundary.Visible = True
                PanelAutoSetBoundary.Visible = False
            Else
                RdbDriveManu.Checked = False
                RdbDriveAuto.Checked = True
                PanelManuSetBoundary.Visible = False
                PanelAutoSetBoundary.Visible = True
            End If
            ' Selecting open curves is enabled only in manual mode. Text selection and the
            ' sub-program naming controls are enabled only in automatic mode.
            If RdbDriveManu.Checked = True Then
                BtnSelectOpenCurve.Enabled = True
                BtnSelectText.Enabled = False
                Label19.Enabled = False
                TextBoxNameCharNum.Enabled = False
                ChkNameDivBySpaceChar.Enabled = False
            End If
            If RdbDriveAuto.Checked = True Then
                BtnSelectOpenCurve.Enabled = False
                BtnSelectText.Enabled = True
                Label19.Enabled = True
                TextBoxNameCharNum.Enabled = True
                ChkNameDivBySpaceChar.Enabled = True
            End If
            RdbDriveManu_CheckedChanged(sender, e)
            RdbClose_CheckedChanged(sender, e)



            '================================================================================================================================================================
            gate.ufSess.Disp.AskClosestColor(0, TextOutSideColorRgb, 1, TheOutSideColor)
            ' Each stored RGB value is mapped to the closest color in the display palette. The
            ' resulting color numbers become the colors used for outer, inner and open drive
            ' curves.
            gate.ufSess.Disp.AskClosestColor(0, TextInsideColorRgb, 1, TheInSideColor)
            gate.ufSess.Disp.AskClosestColor(0, TextOpenColorRgb, 1, TheOpenColor)
            OutDriveCurveColor = TheOutSideColor
            InDriveCurveColor = TheInSideColor
            OpenDriveCurveColor = TheOpenColor

            CheckBoxAutoGetLine_CheckedChanged(sender, e)
            CheckBoxSparateChar_CheckedChanged(sender, e)
            CheckBox_AutoStartAngle.Checked = NXCAMSetup.ProgramAutoStartAngle
            CheckBox_AutoStartAngle_CheckedChanged(sender, e)

            CheckBoxUseCutterLib.Checked = NXCAMSetup.ReadCutterLibFileID
            ' The cutter-library option stays on only if the file exists and reading it leaves
            ' TheReadCutterLibIndex at 0 or above. Otherwise both NXCAMSetup and the checkbox are
            ' switched off, so the stored setting follows what could actually be loaded.
            If NXCAMSetup.ReadCutterLibFileID = True Then
                If File.Exists(TheReadCutterLibTxtFile) Then
                    ReadCutLibFromTxtFile(TheReadCutterLibTxtFile)
                    If TheReadCutterLibIndex < 0 Then
                        NXCAMSetup.ReadCutterLibFileID = False
                        CheckBoxUseCutterLib.Checked = NXCAMSetup.ReadCutterLibFileID
                    End If
                Else
                    NXCAMSetup.ReadCutterLibFileID = False
                    CheckBoxUseCutterLib.Checked = NXCAMSetup.ReadCutterLibFileID
                End If
            End If

            SetCamPrefernces()
            CheckBoxOneCharOneOper.Checked = OneCharOneOperation
            TextBoxOneCharDelayTime.Text = OneCharOneOperDelay.ToString
            TextBoxInsertToolAngle.Text = NXCAMSetup.InsertToolAxisAngle.ToString
            CheckBoxInsertAngleAuto.Checked = NXCAMSetup.InsertToolAxis_Auto
            TextBoxInsertToolAxisStepLen.Text = NXCAMSetup.InsertToolAxisStepLen.ToString




            '================================================================================================================================================================
            CheckBoxSparateChar.Checked = False
            ' Character separation, frame slant angle and boundary offset are forced to off or 0
            ' on every load. This overrides the values copied into these controls earlier in this
            ' method.
            TextBoxDivCharFrameSlantAngle.Text = "0"
            NXCAMSetup.OffsetBoundary = 0
            TextBox_Offset.Text = NXCAMSetup.OffsetBoundary.ToString
            If MoreCutParamFormShowLast = 1 Then

                ' When the extra cut-parameter panel was left open last time (flag 1), the label's
                ' click handler is run to reopen it.
                Label_ShowMore_Click(sender, e)
            End If
            ClearLastSelectDriveCurve()
            ' InsertToolAxisMethod 0 or 1 sets the label text. Any other value keeps the designer
            ' text, which then fails the test below.
            Select Case NXCAMSetup.InsertToolAxisMethod
                Case 0
                    LabelToolAxisMethod.Text = "刀轴插补"
                Case 1
                    LabelToolAxisMethod.Text = "刀轨驱动"
            End Select
            '刀轨驱动，只与 插补刀轴相关
            Label39.Enabled = Rdb_InsertToolAxis.Checked And ((RdbClose.Checked Or RdbOpen.Checked) And LabelToolAxisMethod.Text = "刀轴插补" Or RdbCurve.Checked)
            ' VB's And binds tighter than Or, so the test reads: insert-axis checked And (((closed
            ' Or open) And interpolation text) Or curve). Example: the curve drive enables the
            ' step length with either method, while the open drive with method 1 leaves it
            ' disabled. Option Compare Text makes the label comparison case-insensitive.
            TextBoxInsertToolAxisStepLen.Enabled = Rdb_InsertToolAxis.Checked And ((RdbClose.Checked Or RdbOpen.Checked) And LabelToolAxisMethod.Text = "刀轴插补" Or RdbCurve.Checked)
            TheGroupToolParent = gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject("GENERIC_MACHINE") '  GENERIC_MACHINE
            If CheckBoxUseCutterLib.Checked = True Then
                SetupEvveTixMouldParam()
            End If
            CheckBoxAddNormalDepth_CheckedChanged(sender, e)
            CheckBoxRotate_CheckedChanged(sender, e)
            ' This is captured after the handler call above, so it reflects the final state of the
            ' checkbox.
            ThisLaydepthID = CheckBoxAddNormalDepth.Checked

        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally

            gate.TheMainForm.Enabled = False
            gate.TheMainForm.Visible = False
        End Try

        '==========================================================================================================


    End Sub

    ''' <summary>
    ''' A negative CamSelectedPartNum means no part is selected yet; zero or above shows the
    ''' "already selected" text.
    ''' </summary>
    Private Sub SelectObjShow()
        If CamSelectedPartNum < 0 Then
            Label6.Text = "还没有选择"
        Else
            Label6.Text = "已选择"
        End If
    End Sub

    ''' <summary>
    ''' Buttons are packed left to right from BtnSelectOpenCurve's position, each one starting at
    ''' the previous button's Left + Width plus a gap of 2 to 12 pixels. Example: with
    ''' BtnSelectOpenCurve at Left 10 and a select-all button 80 wide, the string-select button
    ''' starts at 94. In closed mode, only the first three buttons also take BtnSelectOpenCurve's
    ''' Top; the rest keep their own Top.
    ''' </summary>
    Private Sub MoveBtnPoistion(NowIsCloseBoundary As Boolean)
        If NowIsCloseBoundary = True Then
            BtnSelectAllClosedBoundary.Left = BtnSelectOpenCurve.Left
            BtnSelectAllClosedBoundary.Top = BtnSelectOpenCurve.Top
            BtnStringClosedCurveSelect.Left = BtnSelectAllClosedBoundary.Left + BtnSelectAllClosedBoundary.Width + 4
            BtnStringClosedCurveSelect.Top = BtnSelectAllClosedBoundary.Top
            BtnAddStringCloseCurve.Left = BtnStringClosedCurveSelect.Left + BtnStringClosedCurveSelect.Width + 4
            BtnAddStringCloseCurve.Top = BtnStringClosedCurveSelect.Top
            '================

            BtnAddCloseBoundary.Left = BtnAddStringCloseCurve.Left + BtnAddStringCloseCurve.Width + 4
            BtnClearClosedCurve.Left = BtnAddCloseBoundary.Left + BtnAddCloseBoundary.Width + 2

            LabelSelectRem.Left = BtnClearClosedCurve.Left + BtnClearClosedCurve.Width + 4
            BtnClearLastCurve.Left = LabelSelectRem.Left + LabelSelectRem.Width + 6

            BtnSelectExternalCloseCurve.Left = BtnClearLastCurve.Left + BtnClearLastCurve.Width + 12
            BtnSelectInternalCloseCurve.Left = BtnSelectExternalCloseCurve.Left + BtnSelectExternalCloseCurve.Width + 2
            BtnSelectOutCurve.Left = BtnSelectInternalCloseCurve.Left + BtnSelectInternalCloseCurve.Width + 2
            BtnSelectInCurve.Left = BtnSelectOutCurve.Left + BtnSelectOutCurve.Width + 2
            BtnRemoveManuClosedBoundary.Left = BtnSelectInCurve.Left + BtnSelectInCurve.Width + 2

            ' Closed mode never offers the open-curve string buttons, whatever the load code set
            ' them to before.
            BtnAddStringOpenCurve.Visible = False
            BtnStringOpenCurveSelect.Visible = False

        Else
            ' In drill mode, the add-boundary button follows the clear-last button directly. In
            ' the other open modes, the string-select and add-string buttons are inserted between
            ' them.
            BtnClearLastCurve.Left = BtnSelectOpenCurve.Left + BtnSelectOpenCurve.Width + 6
            If RdbDrillOper.Checked = True Then
                BtnStringOpenCurveSelect.Visible = False
                BtnAddOpenCurveBoundary.Left = BtnClearLastCurve.Left + BtnClearLastCurve.Width + 6
                BtnAddOpenCurveBoundary.Top = BtnSelectOpenCurve.Top
            Else
                BtnStringOpenCurveSelect.Left = BtnClearLastCurve.Left + BtnClearLastCurve.Width + 6
                BtnStringOpenCurveSelect.Top = BtnSelectOpenCurve.Top
                BtnAddStringOpenCurve.Left = BtnStringOpenCurveSelect.Left + BtnStringOpenCurveSelect.Width + 2
                BtnAddStringOpenCurve.Top = BtnSelectOpenCurve.Top
                BtnAddOpenCurveBoundary.Left = BtnAddStringOpenCurve.Left + BtnAddStringOpenCurve.Width + 2
                BtnAddOpenCurveBoundary.Top = BtnSelectOpenCurve.Top

            End If


            ' The string buttons are shown only for the open and curve drive types, so drill mode
            ' hides them even though the load code made them visible for every non-closed mode.
            If RdbOpen.Checked = True Or RdbCurve.Checked = True Then
                BtnAddStringOpenCurve.Visible = True
                BtnStringOpenCurveSelect.Visible = True
            Else
                BtnAddStringOpenCurve.Visible = False
                BtnStringOpenCurveSelect.Visible = False
            End If
            ' The clear button is positioned last because its place depends on where the
            ' add-boundary button ended up in whichever branch ran.
            BtnClearSelectOpenCurve.Left = BtnAddOpenCurveBoundary.Left + BtnAddOpenCurveBoundary.Width + 2

        End If
    End Sub

End Class
