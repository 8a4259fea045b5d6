' Restores the operation-creation dialog and the shared NXCAMSetup settings from the string user
' attributes stored on a CAM object. GetAttribParamFromCamObject first writes fixed defaults into
' controls and NXCAMSetup. It then reads attributes by name and converts them: Contains("true")
' for flags, Val for numbers and CInt for integer codes. After setting several radio buttons and
' check boxes, it calls their change handlers directly with Nothing arguments. Order matters
' because several fields are written more than once, and the last rule after the Try acts on
' whatever state the loading reached.
Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.Utilities
Imports System.Math

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the dialog and NXCAMSetup from the string user attributes stored on an existing CAM
    ''' object. Defaults go in first, then attributes are read one by one inside a single Try. The
    ''' first read that throws ends the loading, with a message when warnings are on, so every later field keeps its default or
    ''' its earlier value.
    ''' </summary>
    Private Sub GetAttribParamFromCamObject(ByRef ThisCamObject As CAMObject)
        ' The change handlers are called directly rather than raised by a click, so they receive
        ' these Nothing values and must not depend on sender or e.
        Dim sender As Object = Nothing
        Dim e As EventArgs = Nothing
        ' The same Index of -1 is passed to every GetUserAttribute and HasUserAttribute call
        ' below.
        Dim Index As Integer = -1
        Try
            ' Everything from here to the first attribute read only sets defaults, so a field
            ' keeps this value whenever loading ends before its own read.
            RdbDriveManu.Checked = True
            NXCAMSetup.ProjVectType = 0
            NXCAMSetup.xProjPt = 0.0
            NXCAMSetup.yProjPt = 0.0
            NXCAMSetup.zProjPt = 0.0
            NXCAMSetup.iProjVect = 0.0
            NXCAMSetup.jProjVect = 0.0
            NXCAMSetup.kProjVect = -1.0
            NXCAMSetup.InsertToolAxisMethod = 0                         '刀轴插补

            ' Unlike most fields, this default and the PlanMillCutMode default are overwritten
            ' near the end of the reads, so they survive an early stop.
            NXCAMSetup.FaceProfileToolPathTolearnce = 0.15
            NXCAMSetup.PlanMillCutMode = 0
            CheckBoxAutoGetLine.Checked = False
            TextBoxDepth.Text = "0"
            TextBoxPartStock.Text = "0"
            TextBoxRotateAngle.Text = "0"
            TextBoxOperationDepthOffset.Text = "0"
            TextBoxDepthAlongToolOffset.Text = "0"
            CheckBoxAddNormalDepth.Checked = False
            CheckBoxRotate.Checked = False
            NXCAMSetup.ProgramAutoStartAngle = True
            CheckBox_AutoStartAngle.Checked = True
            NXCAMSetup.UseRefernceToolID = False
            CheckBoxUseReferenceTool.Checked = False
            TextBoxReferenceTool.Text = "EM2"
            TextBoxOverlapDist.Text = "1.0"

            ' These cut-step and curve-drive defaults matter beyond an early stop:
            ' CutStepLengthType and CutStepPercentDiaValue are only replaced when their attributes
            ' exist.
            NXCAMSetup.CutStepLengthType = 0
            NXCAMSetup.CutStepPercentDiaValue = 30.0
            NXCAMSetup.CutStepRealLengthValue = 0.7
            CheckBoxSparateChar.Checked = False
            TextBoxDivCharFrameSlantAngle.Text = "0"
            NXCAMSetup.CurveDriveTolearnceValue = 0.0025
            NXCAMSetup.CurveDriveTolearnceType = 0
            NXCAMSetup.CurveDriveSegmentNum = 3

            ' Flags are read as text, lower-cased and tested with Contains("true"), so "True",
            ' "TRUE" and "true" all check the box, while an empty value leaves it unchecked.
            CheckBoxBufferOper.Checked = (ThisCamObject.GetUserAttribute("CheckBoxBufferOper", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            ' The handler runs right after the box changes, so any controls it updates already
            ' match the loaded flag before the next field is read.
            CheckBoxBufferOper_CheckedChanged(sender, e)

            TextBoxBufferOper.Text = ThisCamObject.GetUserAttribute("TextBoxBufferOper", NXObject.AttributeType.String, Index).StringValue

            ' CInt on empty or non-numeric text throws, which ends the whole load here. The two
            ' visibility lines below are reset before the Select, so only case 3 swaps to the
            ' drill group box.
            Dim DriveTypeFlag As Integer = CInt(ThisCamObject.GetUserAttribute("DriveTypeFlag", NXObject.AttributeType.String, Index).StringValue)
            Chk_Manu.Checked = False
            GroupBoxSetup.Visible = True
            GroupBoxDrillSetup.Visible = False
            ' A flag outside 0 to 3 selects no radio button and calls no handler, so the
            ' drive-type buttons keep their earlier state.
            Select Case DriveTypeFlag
                Case 0
                    RdbOpen.Checked = True
                    RdbOpen_CheckedChanged(sender, e)
                    ' These open-boundary values are overwritten by the reads right after the
                    ' Select; CutOutStepNum is overwritten much later. They only remain if loading
                    ' stops before those reads.
                    ChkBoundaryOn.Checked = True
                    TextBox_Offset.Text = "0"
                    NXCAMSetup.OffsetBoundary = 0.0
                    NXCAMSetup.BoundaryCutMode = 2
                    NXCAMSetup.CutOutStepNum = 0
                Case 1
                    RdbClose.Checked = True
                    RdbClose_CheckedChanged(sender, e)

                Case 2
                    RdbCurve.Checked = True
                    RdbCurve_CheckedChanged(sender, e)

                Case 3
                    RdbDrillOper.Checked = True
                    GroupBoxSetup.Visible = False
                    GroupBoxDrillSetup.Visible = True
                    RdbDrillOper_CheckedChanged(sender, e)
                    ' This inner Try makes a failed spindle-speed query show its own message box,
                    ' even when GiveTheReCreateOperWarning is off, and then lets loading continue.
                    Try
                        gate.ufSess.Param.AskDoubleValue(ThisCamObject.Tag, 4005, NXCAMSetup.SpindleSpeed)
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
            End Select


            ' The offset text goes into the text box first and is then parsed with Val, so "1.5mm"
            ' gives 1.5 and empty text gives 0.
            TextBox_Offset.Text = ThisCamObject.GetUserAttribute("TextBox_Offset", NXObject.AttributeType.String, Index).StringValue
            NXCAMSetup.OffsetBoundary = Val(TextBox_Offset.Text)
            ChkBoundaryOn.Checked = (ThisCamObject.GetUserAttribute("ChkBoundaryOn", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            ' The mode is clamped to 0 through 14 after conversion, so "20" becomes 14 and "-3"
            ' becomes 0.
            NXCAMSetup.BoundaryCutMode = CInt(ThisCamObject.GetUserAttribute("BoundaryCutMode", NXObject.AttributeType.String, Index).StringValue)
            If NXCAMSetup.BoundaryCutMode < 0 Then NXCAMSetup.BoundaryCutMode = 0
            If NXCAMSetup.BoundaryCutMode > 14 Then NXCAMSetup.BoundaryCutMode = 14


            ' Manual is set to True before the read, and the empty Catch swallows any failure, so
            ' an object without this attribute is loaded as manual instead of ending the load.
            Try
                RdbDriveManu.Checked = True
                RdbDriveManu.Checked = (ThisCamObject.GetUserAttribute("RdbDriveManuType", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            Catch ex As Exception

            End Try
            ' The auto button is always the inverse of manual, and the manual handler runs once
            ' both are set.
            RdbDriveAuto.Checked = Not RdbDriveManu.Checked
            RdbDriveManu_CheckedChanged(sender, e)

            CheckBoxConvenMill.Checked = (ThisCamObject.GetUserAttribute("CheckBoxConvenMill", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            Dim DriveIndexFlag As Integer = CInt(ThisCamObject.GetUserAttribute("DriveIndexFlag", NXObject.AttributeType.String, Index).StringValue)
            ' Codes 0, 1 and 2 pick one of three buttons; any other code leaves the current choice
            ' unchanged.
            Select Case DriveIndexFlag
                Case 0
                    RdbCircleFirst.Checked = True
                Case 1
                    RdbRadFirst.Checked = True
                Case 2
                    RdbManulFirst.Checked = True
            End Select

            CheckBoxShortCurve.Checked = (ThisCamObject.GetUserAttribute("CheckBoxShortCurve", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            TextBoxShortCurve.Text = ThisCamObject.GetUserAttribute("TextBoxShortCurve", NXObject.AttributeType.String, Index).StringValue

            ' Lengths at or below 0.02 are raised to 0.02. Empty text gives Val 0, so it also
            ' becomes "0.02", and any exception from Val falls back to the same value.
            Try
                If Val(TextBoxShortCurve.Text) <= 0.02 Then TextBoxShortCurve.Text = "0.02"
            Catch ex As Exception
                TextBoxShortCurve.Text = "0.02"
            End Try

            Chk_CW.Checked = (ThisCamObject.GetUserAttribute("Chk_CW", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            ChkUpToLow.Checked = (ThisCamObject.GetUserAttribute("ChkUpToLow", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            Chk_RightToLeft.Checked = (ThisCamObject.GetUserAttribute("Chk_RightToLeft", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")

            ' Coordinates and counts are copied into the text boxes as raw strings, without
            ' parsing or range checks.
            TextBox_X.Text = ThisCamObject.GetUserAttribute("TextBox_X", NXObject.AttributeType.String, Index).StringValue
            TextBox_Y.Text = ThisCamObject.GetUserAttribute("TextBox_Y", NXObject.AttributeType.String, Index).StringValue
            TextBox_Z.Text = ThisCamObject.GetUserAttribute("TextBox_Z", NXObject.AttributeType.String, Index).StringValue
            TextBox_StartAngle.Text = ThisCamObject.GetUserAttribute("TextBox_StartAngle", NXObject.AttributeType.String, Index).StringValue
            TextBoxNameCharNum.Text = ThisCamObject.GetUserAttribute("TextBoxNameCharNum", NXObject.AttributeType.String, Index).StringValue
            ChkNameDivBySpaceChar.Checked = (ThisCamObject.GetUserAttribute("ChkNameDivBySpaceChar", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")

            TextBox_WordNum.Text = ThisCamObject.GetUserAttribute("TextBox_WordNum", NXObject.AttributeType.String, Index).StringValue
            TextBoxCharNum.Text = ThisCamObject.GetUserAttribute("TextBoxCharNum", NXObject.AttributeType.String, Index).StringValue

            ChBDiv.Checked = (ThisCamObject.GetUserAttribute("ChBDiv", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            ' The division handler runs after ChBDiv is set and before BreakFlag picks its radio
            ' button.
            ChBDiv_CheckedChanged(sender, e)

            Dim BreakFlag As Integer = CInt(ThisCamObject.GetUserAttribute("BreakFlag", NXObject.AttributeType.String, Index).StringValue)
            ' Only 0 and 1 are mapped; any other value leaves both division buttons as they were.
            Select Case BreakFlag
                Case 0
                    RdbDivByLine.Checked = True
                Case 1
                    RdbDivByChar.Checked = True
            End Select
            ChkDivByFontColor.Checked = (ThisCamObject.GetUserAttribute("ChkDivByFontColor", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")

            TextBoxProg.Text = ThisCamObject.GetUserAttribute("TextBoxProg", NXObject.AttributeType.String, Index).StringValue
            TextBoxMcs.Text = ThisCamObject.GetUserAttribute("TextBoxMcs", NXObject.AttributeType.String, Index).StringValue
            TextBoxTool.Text = ThisCamObject.GetUserAttribute("TextBoxTool", NXObject.AttributeType.String, Index).StringValue
            TextBoxMth.Text = ThisCamObject.GetUserAttribute("TextBoxMth", NXObject.AttributeType.String, Index).StringValue
            CheckBox_CreateProg.Checked = (ThisCamObject.GetUserAttribute("CheckBox_CreateProg", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            ' This handler runs after the prog, MCS, tool and method names are already in their
            ' text boxes.
            CheckBox_CreateProg_CheckedChanged(sender, e)

            CheckBoxSubProgToOper.Checked = (ThisCamObject.GetUserAttribute("CheckBoxSubProgToOper", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            TextBoxSubProg.Text = ThisCamObject.GetUserAttribute("TextBoxSubProg", NXObject.AttributeType.String, Index).StringValue
            TextBoxSubGroupIndex.Text = ThisCamObject.GetUserAttribute("TextBoxSubGroupIndex", NXObject.AttributeType.String, Index).StringValue

            Dim RdbOperTypeIndex As Integer = CInt(ThisCamObject.GetUserAttribute("RdbOperType", NXObject.AttributeType.String, Index).StringValue)
            ' Codes other than 0 or 1 change no button and call neither handler.
            Select Case RdbOperTypeIndex
                Case 0
                    RdbOperType0.Checked = True
                    RdbOperType0_CheckedChanged(sender, e)
                Case 1
                    RdbOperType1.Checked = True
                    RdbOperType1_CheckedChanged(sender, e)
            End Select

            ChkAddFixToolAxis.Checked = (ThisCamObject.GetUserAttribute("ChkAddFixToolAxis", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            ChkAddFixToolAxis_CheckedChanged(sender, e)
            ' Val never throws on ordinary text and returns 0 for empty or non-numeric input, so
            ' these axis values silently become 0 instead of ending the load.
            NXCAMSetup.xToolAxis = Val(ThisCamObject.GetUserAttribute("xToolAxis", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.yToolAxis = Val(ThisCamObject.GetUserAttribute("yToolAxis", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.zToolAxis = Val(ThisCamObject.GetUserAttribute("zToolAxis", NXObject.AttributeType.String, Index).StringValue)

            NXCAMSetup.xToolAxisPt = Val(ThisCamObject.GetUserAttribute("xToolAxisPt", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.yToolAxisPt = Val(ThisCamObject.GetUserAttribute("yToolAxisPt", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.zToolAxisPt = Val(ThisCamObject.GetUserAttribute("zToolAxisPt", NXObject.AttributeType.String, Index).StringValue)
            ChkSelectFaceHilight.Checked = (ThisCamObject.GetUserAttribute("ChkSelectFaceHilight", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            ChkSelectFaceHilight_CheckedChanged(sender, e)


            Dim ToolAxisTypeIndex As Integer = CInt(ThisCamObject.GetUserAttribute("ToolAxisType", NXObject.AttributeType.String, Index).StringValue)
            ' Codes 0 to 6 each map to one tool-axis button; any other code leaves the current
            ' selection.
            Select Case ToolAxisTypeIndex
                Case 0
                    Rdb_NXToolAxis.Checked = True
                Case 1
                    Rdb_NormalFace.Checked = True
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

            NXCAMSetup.xToolAxisToPoint = Val(ThisCamObject.GetUserAttribute("xToolAxisToPoint", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.yToolAxisToPoint = Val(ThisCamObject.GetUserAttribute("yToolAxisToPoint", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.zToolAxisToPoint = Val(ThisCamObject.GetUserAttribute("zToolAxisToPoint", NXObject.AttributeType.String, Index).StringValue)

            NXCAMSetup.xToolAxisFromPoint = Val(ThisCamObject.GetUserAttribute("xToolAxisFromPoint", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.yToolAxisFromPoint = Val(ThisCamObject.GetUserAttribute("yToolAxisFromPoint", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.zToolAxisFromPoint = Val(ThisCamObject.GetUserAttribute("zToolAxisFromPoint", NXObject.AttributeType.String, Index).StringValue)

            ' The attribute holds a check-box-style flag, but it drives a pair of radio buttons
            ' here. The label is enabled only while the "more" option is chosen.
            Dim CheckBoxMoreCutParamSwitch As String = ThisCamObject.GetUserAttribute("CheckBoxMoreCutParamSwitch", NXObject.AttributeType.String, Index).StringValue.ToLower
            RdbMoreCutParam.Checked = CheckBoxMoreCutParamSwitch.Contains("true")
            LabelLocalSetup.Enabled = RdbMoreCutParam.Checked
            RdbDefaultCutParam.Checked = Not RdbMoreCutParam.Checked

            NXCAMSetup.DistRegionDist = Val(ThisCamObject.GetUserAttribute("DistRegionDist", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.DistFirstLastRapid = Val(ThisCamObject.GetUserAttribute("DistFirstLastRapid", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.DistRapid = Val(ThisCamObject.GetUserAttribute("DistRapid", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.DistEnageRetract = Val(ThisCamObject.GetUserAttribute("DistEnageRetract", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ApproachFedratRapid = Val(ThisCamObject.GetUserAttribute("ApproachFedratRapid", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.TraversalFedratRapid = Val(ThisCamObject.GetUserAttribute("TraversalFedratRapid", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.DepartureFedratRapid = Val(ThisCamObject.GetUserAttribute("DepartureFedratRapid", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.FedratEnage = Val(ThisCamObject.GetUserAttribute("FedratEnage", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.FedratRetract = Val(ThisCamObject.GetUserAttribute("FedratRetract", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.FedratCut = Val(ThisCamObject.GetUserAttribute("FedratCut", NXObject.AttributeType.String, Index).StringValue)
            ' First-cut and step-cut feeds copy the cut feed here, but both are overwritten by
            ' their own attributes further down, so the copies stand only if loading stops in
            ' between.
            NXCAMSetup.FedratFirstCut = NXCAMSetup.FedratCut
            NXCAMSetup.FedratStepCut = NXCAMSetup.FedratCut

            NXCAMSetup.ToleranceBoundary = Val(ThisCamObject.GetUserAttribute("ToleranceBoundary", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.CurveDriveTolearnceValue = Val(ThisCamObject.GetUserAttribute("ToleranceCurveDrive", NXObject.AttributeType.String, Index).StringValue)

            ' These attributes are read only when HasUserAttribute finds them. Otherwise the
            ' defaults of 0 and 30.0 from the top stay, and the percent value is never read
            ' without the type.
            If ThisCamObject.HasUserAttribute("CutStepLengthType", NXObject.AttributeType.String, Index) Then
                NXCAMSetup.CutStepLengthType = CInt(ThisCamObject.GetUserAttribute("CutStepLengthType", NXObject.AttributeType.String, Index).StringValue)
                If ThisCamObject.HasUserAttribute("CutStepPercentDiaValue", NXObject.AttributeType.String, Index) Then
                    NXCAMSetup.CutStepPercentDiaValue = Val(ThisCamObject.GetUserAttribute("CutStepPercentDiaValue", NXObject.AttributeType.String, Index).StringValue)
                End If
            End If
            ' This reads the "CutStepValue" key. The same field is overwritten from
            ' "CutStepValue_DiaPercent" a few lines later, so this value stays only if loading
            ' stops before that read.
            NXCAMSetup.CutStepValue_DiaPercent = Val(ThisCamObject.GetUserAttribute("CutStepValue", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.CutStepNum = CInt(ThisCamObject.GetUserAttribute("CutStepNum", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.OpenToolPathStartEvent = (ThisCamObject.GetUserAttribute("OpenToolPathStartEvent", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            NXCAMSetup.OpenToolPathEndEvent = (ThisCamObject.GetUserAttribute("OpenToolPathEndEvent", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")

            ' These integer-like fields use Val rather than CInt, so bad or empty text gives 0
            ' instead of ending the load.
            NXCAMSetup.UsePartBoundary = Val(ThisCamObject.GetUserAttribute("UsePartBoundary", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathCutDirection = Val(ThisCamObject.GetUserAttribute("ToolPathCutDirection", NXObject.AttributeType.String, Index).StringValue)

            NXCAMSetup.ProjVectType = Val(ThisCamObject.GetUserAttribute("ProjVectType", NXObject.AttributeType.String, Index).StringValue)
            ' Wrapping Val in a second Val leaves the number unchanged, for example "-1" gives
            ' -1.0 either way.
            NXCAMSetup.xProjPt = Val(Val(ThisCamObject.GetUserAttribute("xProjPt", NXObject.AttributeType.String, Index).StringValue))
            NXCAMSetup.yProjPt = Val(Val(ThisCamObject.GetUserAttribute("yProjPt", NXObject.AttributeType.String, Index).StringValue))
            NXCAMSetup.zProjPt = Val(Val(ThisCamObject.GetUserAttribute("zProjPt", NXObject.AttributeType.String, Index).StringValue))

            NXCAMSetup.iProjVect = Val(Val(ThisCamObject.GetUserAttribute("iProjVect", NXObject.AttributeType.String, Index).StringValue))
            NXCAMSetup.jProjVect = Val(Val(ThisCamObject.GetUserAttribute("jProjVect", NXObject.AttributeType.String, Index).StringValue))
            NXCAMSetup.kProjVect = Val(Val(ThisCamObject.GetUserAttribute("kProjVect", NXObject.AttributeType.String, Index).StringValue))
            ' OutPutSingleCurveDrive is cleared before the read, so a failure swallowed by the
            ' empty Catch leaves it False. The operation name is only read when the flag is True.
            Try
                OutPutSingleCurveDrive = False
                OutPutSingleCurveDrive = (ThisCamObject.GetUserAttribute("OutPutSingleCurveDrive", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
                If OutPutSingleCurveDrive Then
                    TextBox_Oper.Text = ThisCamObject.GetUserAttribute("TextBox_Oper", NXObject.AttributeType.String, Index).StringValue
                End If
            Catch ex As Exception

            End Try

            NXCAMSetup.ToolPathCenType = Val(ThisCamObject.GetUserAttribute("ToolPathCenType", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathStepType = Val(ThisCamObject.GetUserAttribute("ToolPathStepType", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.CutAngleType = Val(ThisCamObject.GetUserAttribute("CutAngleType", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.CutAngleToXC = Val(ThisCamObject.GetUserAttribute("CutAngleToXC", NXObject.AttributeType.String, Index).StringValue)

            NXCAMSetup.CutStepValue_mm_Const = Val(ThisCamObject.GetUserAttribute("CutStepValue_Const", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.CutStepValue_Scallop = Val(ThisCamObject.GetUserAttribute("CutStepValue_Scallop", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.CutStepValue_DiaPercent = Val(ThisCamObject.GetUserAttribute("CutStepValue_DiaPercent", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathCenPtX = Val(ThisCamObject.GetUserAttribute("ToolPathCenPtX", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathCenPtY = Val(ThisCamObject.GetUserAttribute("ToolPathCenPtY", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathCenPtZ = Val(ThisCamObject.GetUserAttribute("ToolPathCenPtZ", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathVectPtX = Val(ThisCamObject.GetUserAttribute("ToolPathVectPtX", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathVectPtY = Val(ThisCamObject.GetUserAttribute("ToolPathVectPtY", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathVectPtZ = Val(ThisCamObject.GetUserAttribute("ToolPathVectPtZ", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathVectX = Val(ThisCamObject.GetUserAttribute("ToolPathVectX", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathVectY = Val(ThisCamObject.GetUserAttribute("ToolPathVectY", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ToolPathVectZ = Val(ThisCamObject.GetUserAttribute("ToolPathVectZ", NXObject.AttributeType.String, Index).StringValue)
            ' These three flags follow the same Contains("true") rule as the check boxes, and the
            ' stock value between them uses Val.
            NXCAMSetup.RegionConnectionID = (ThisCamObject.GetUserAttribute("RegionConnectionID", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            NXCAMSetup.EndLastProfileID = (ThisCamObject.GetUserAttribute("EndLastProfileID", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            NXCAMSetup.EndLastProfileStock = Val(ThisCamObject.GetUserAttribute("EndLastProfileStock", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.ClearIslandConerID = (ThisCamObject.GetUserAttribute("ClearIslandConerID", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")

            TextBoxDepth.Text = ThisCamObject.GetUserAttribute("TextBoxDepth", NXObject.AttributeType.String, Index).StringValue
            TextBoxLayerDepth.Text = ThisCamObject.GetUserAttribute("TextBoxLayerDepth", NXObject.AttributeType.String, Index).StringValue
            ' The setup flag is read first and then mirrored into the check box, so the two always
            ' agree after this point.
            NXCAMSetup.ProgramAutoStartAngle = (ThisCamObject.GetUserAttribute("ProgramAutoStartAngle", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            CheckBox_AutoStartAngle.Checked = NXCAMSetup.ProgramAutoStartAngle

            ' The tool-path division controls get their defaults here instead of at the top, so
            ' they reset only if loading got this far.
            CheckBoxDivToolPath.Checked = False
            RdbLenByTool.Checked = True
            RdbLenOnly.Checked = False
            TextBoxToolPathLen.Text = "1700"
            TextBoxDivPercent.Text = "5.0"
            CheckBoxDivToolPath.Checked = (ThisCamObject.GetUserAttribute("CheckBoxDivToolPath", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            TextBoxToolPathLen.Text = ThisCamObject.GetUserAttribute("TextBoxToolPathLen", NXObject.AttributeType.String, Index).StringValue
            TextBoxDivPercent.Text = ThisCamObject.GetUserAttribute("TextBoxDivPercent", NXObject.AttributeType.String, Index).StringValue
            ' The only-length button is always the inverse of the by-tool button.
            RdbLenByTool.Checked = (ThisCamObject.GetUserAttribute("RdbLenByTool", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            RdbLenOnly.Checked = Not RdbLenByTool.Checked

            TextBoxDrillDelayTime.Text = ThisCamObject.GetUserAttribute("DrillDelayTime", NXObject.AttributeType.String, Index).StringValue
            TextBoxDrillRetrc.Text = ThisCamObject.GetUserAttribute("DrillRetractDist", NXObject.AttributeType.String, Index).StringValue
            TextBoxDrillStep.Text = ThisCamObject.GetUserAttribute("DrillStepDist", NXObject.AttributeType.String, Index).StringValue
            ' CInt throws on empty text, which ends the load before the drill depth and everything
            ' after it is read. Codes outside 0 to 4 leave the drill-type buttons unchanged.
            Dim DrillOperType As Integer = CInt(ThisCamObject.GetUserAttribute("DrillOperType", NXObject.AttributeType.String, Index).StringValue)
            Select Case DrillOperType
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
            TextBoxDrillDepth.Text = ThisCamObject.GetUserAttribute("DrillTipDepth", NXObject.AttributeType.String, Index).StringValue

            CheckBox_ShortPath.Checked = (ThisCamObject.GetUserAttribute("CheckBox_ShortPath", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            CheckBoxWholeCurveFirst.Checked = (ThisCamObject.GetUserAttribute("CheckBoxWholeCurveFirst", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")

            ' The index is set to 2 first. If the CInt fails, or the stored index is outside the
            ' combo box's item range (WinForms throws then), index 2 remains and loading ends.
            ComboBox_DrillToolAxis.SelectedIndex = 2
            ComboBox_DrillToolAxis.SelectedIndex = CInt(ThisCamObject.GetUserAttribute("DrillToolAxisVectType", NXObject.AttributeType.String, Index).StringValue)
            TextBoxDrillTool_i.Text = ThisCamObject.GetUserAttribute("DrillToolAxis_i", NXObject.AttributeType.String, Index).StringValue
            TextBoxDrillTool_j.Text = ThisCamObject.GetUserAttribute("DrillToolAxis_j", NXObject.AttributeType.String, Index).StringValue
            TextBoxDrillTool_k.Text = ThisCamObject.GetUserAttribute("DrillToolAxis_k", NXObject.AttributeType.String, Index).StringValue
            TextBoxDrillTool_X.Text = ThisCamObject.GetUserAttribute("DrillToolAxis_X", NXObject.AttributeType.String, Index).StringValue
            TextBoxDrillTool_Y.Text = ThisCamObject.GetUserAttribute("DrillToolAxis_Y", NXObject.AttributeType.String, Index).StringValue
            TextBoxDrillTool_Z.Text = ThisCamObject.GetUserAttribute("DrillToolAxis_Z", NXObject.AttributeType.String, Index).StringValue
            ' The handler is called after all six axis text boxes are filled, so it runs with the
            ' loaded values in place.
            ComboBox_DrillToolAxis_SelectedIndexChanged(sender, e)
            ' This read is guarded, so objects stored without this flag keep the check box's
            ' current state instead of ending the load.
            If ThisCamObject.HasUserAttribute("CheckBoxOneCharOneOper", NXObject.AttributeType.String, Index) Then
                CheckBoxOneCharOneOper.Checked = (ThisCamObject.GetUserAttribute("CheckBoxOneCharOneOper", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            End If

            ' The offset and OffsetBoundary are assigned again from the same attribute read
            ' earlier, giving the same result.
            TextBox_Offset.Text = ThisCamObject.GetUserAttribute("TextBox_Offset", NXObject.AttributeType.String, Index).StringValue
            NXCAMSetup.OffsetBoundary = Val(TextBox_Offset.Text)
            ' Val runs before CInt, so empty text becomes 0 instead of throwing. CInt rounds half
            ' to even, so "2.5" gives 2 and "3.5" gives 4.
            NXCAMSetup.SideClearType = CInt(Val(ThisCamObject.GetUserAttribute("SideClearType", NXObject.AttributeType.String, Index).StringValue))
            NXCAMSetup.InsertToolAxisAngle = Val(ThisCamObject.GetUserAttribute("InsertToolAxisAngle", NXObject.AttributeType.String, Index).StringValue)

            ' The text box shows the parsed number, so stored text such as "15.0" appears as "15".
            TextBoxInsertToolAngle.Text = NXCAMSetup.InsertToolAxisAngle.ToString
            NXCAMSetup.InsertToolAxis_Auto = (ThisCamObject.GetUserAttribute("CheckBoxInsertAngleAuto", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            CheckBoxInsertAngleAuto.Checked = NXCAMSetup.InsertToolAxis_Auto
            NXCAMSetup.InsertToolAxisStepLen = Val(ThisCamObject.GetUserAttribute("InsertToolAxisStepLen", NXObject.AttributeType.String, Index).StringValue)
            TextBoxInsertToolAxisStepLen.Text = NXCAMSetup.InsertToolAxisStepLen.ToString

            NXCAMSetup.ClearProfile_OppSide = (ThisCamObject.GetUserAttribute("ClearProfile_OppSide", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            ' The second-side flag is cleared first, and CutOutStepNum is cleared the same way
            ' below. A failed read then leaves False or 0 rather than an earlier value.
            NXCAMSetup.ClearProfile_Opp2Side = False
            NXCAMSetup.ClearProfile_Opp2Side = (ThisCamObject.GetUserAttribute("ClearProfile_Opp2Side", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")

            NXCAMSetup.CutOutStepNum = 0
            NXCAMSetup.CutOutStepNum = CInt(ThisCamObject.GetUserAttribute("CutOutStepNum", NXObject.AttributeType.String, Index).StringValue)
            TextBoxOperationDepthOffset.Text = ThisCamObject.GetUserAttribute("TextBoxOperationDepthOffset", NXObject.AttributeType.String, Index).StringValue
            CheckBoxAddNormalDepth.Checked = (ThisCamObject.GetUserAttribute("CheckBoxAddNormalDepth", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            ' ThisLaydepthID mirrors the normal-depth check box as loaded.
            ThisLaydepthID = CheckBoxAddNormalDepth.Checked
            TextBoxPartStock.Text = ThisCamObject.GetUserAttribute("TextBoxPartStock", NXObject.AttributeType.String, Index).StringValue
            TextBoxRotateAngle.Text = ThisCamObject.GetUserAttribute("TextBoxRotateAngle", NXObject.AttributeType.String, Index).StringValue
            CheckBoxRotate.Checked = (ThisCamObject.GetUserAttribute("CheckBoxRotate", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")

            NXCAMSetup.FedratFirstCut = Val(ThisCamObject.GetUserAttribute("FedratFirstCut", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.FedratStepCut = Val(ThisCamObject.GetUserAttribute("FedratStepCut", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.FaceProfileTolearnce = Val(ThisCamObject.GetUserAttribute("FaceProfileTolearnce", NXObject.AttributeType.String, Index).StringValue)

            NXCAMSetup.InsertToolAxisMethod = CInt(ThisCamObject.GetUserAttribute("InsertToolAxisMethod", NXObject.AttributeType.String, Index).StringValue)
            ' Only methods 0 and 1 set the caption; any other value keeps the current label text.
            Select Case NXCAMSetup.InsertToolAxisMethod
                Case 0
                    LabelToolAxisMethod.Text = "刀轴插补"
                Case 1
                    LabelToolAxisMethod.Text = "刀轨驱动"
            End Select

            NXCAMSetup.FaceProfileToolPathTolearnce = Val(ThisCamObject.GetUserAttribute("FaceProfileToolPathTolearnce", NXObject.AttributeType.String, Index).StringValue)
            CheckBoxSparateChar.Checked = (ThisCamObject.GetUserAttribute("CheckBoxSparateChar", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            TextBoxDivCharFrameSlantAngle.Text = ThisCamObject.GetUserAttribute("TextBoxDivCharFrameSlantAngle", NXObject.AttributeType.String, Index).StringValue

            ' The flag is cleared first, so if its read fails, the box is left unchecked.
            CheckBoxReserveAfterCreate.Checked = False
            CheckBoxReserveAfterCreate.Checked = (ThisCamObject.GetUserAttribute("CheckBoxReserveAfterCreate", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            TextBoxDepthAlongToolOffset.Text = ThisCamObject.GetUserAttribute("TextBoxDepthAlongToolOffset", NXObject.AttributeType.String, Index).StringValue
            ' Chk_Manu was forced False before the drive-type Select and only gets its stored
            ' value this late in the load.
            Chk_Manu.Checked = (ThisCamObject.GetUserAttribute("Chk_Manu", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")

            NXCAMSetup.CutStepRealLengthValue = Val(ThisCamObject.GetUserAttribute("CutStepRealLengthValue", NXObject.AttributeType.String, Index).StringValue)
            ' These integer codes use CInt, so empty text here ends the load and skips the
            ' reference-tool fields below.
            NXCAMSetup.CurveDriveTolearnceType = CInt(ThisCamObject.GetUserAttribute("CurveDriveTolearnceType", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.CurveDriveSegmentNum = CInt(ThisCamObject.GetUserAttribute("CurveDriveSegmentNum", NXObject.AttributeType.String, Index).StringValue)
            Me.CheckBoxAutoGetLine.Checked = (ThisCamObject.GetUserAttribute("CheckBoxAutoGetLine", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            NXCAMSetup.CutStepValue_Const_Type = CInt(ThisCamObject.GetUserAttribute("CutStepValue_Type", NXObject.AttributeType.String, Index).StringValue)
            NXCAMSetup.CutStepValue_Percen_Const = Val(ThisCamObject.GetUserAttribute("CutStepValue_Percen_Const", NXObject.AttributeType.String, Index).StringValue)


            CheckBoxUseReferenceTool.Checked = (ThisCamObject.GetUserAttribute("CheckBoxUseReferenceTool", NXObject.AttributeType.String, Index).StringValue).ToLower.Contains("true")
            ' UseRefernceToolID follows the check box, and the final rule after the Try depends on
            ' it.
            NXCAMSetup.UseRefernceToolID = CheckBoxUseReferenceTool.Checked
            TextBoxReferenceTool.Text = ThisCamObject.GetUserAttribute("TextBoxReferenceTool", NXObject.AttributeType.String, Index).StringValue
            TextBoxOverlapDist.Text = ThisCamObject.GetUserAttribute("TextBoxOverlapDist", NXObject.AttributeType.String, Index).StringValue
            ' The plan-mill mode is clamped to 0 or 1, so "5" becomes 1 and "-2" becomes 0.
            NXCAMSetup.PlanMillCutMode = CInt(ThisCamObject.GetUserAttribute("PlanMillCutMode", NXObject.AttributeType.String, Index).StringValue)
            If NXCAMSetup.PlanMillCutMode < 0 Then NXCAMSetup.PlanMillCutMode = 0
            If NXCAMSetup.PlanMillCutMode > 1 Then NXCAMSetup.PlanMillCutMode = 1
        Catch ex As Exception
            ' A failed read ends loading without a message unless GiveTheReCreateOperWarning is
            ' on; either way, execution continues to the rule below.
            If GiveTheReCreateOperWarning Then MsgBox(ex.ToString)

        End Try
        ' This runs whether or not loading finished. ClearProfile_OppSide stays True only for a
        ' closed boundary with BoundaryCutMode 1, or when a reference tool is used; for example,
        ' closed with mode 2 and no reference tool clears it.
        If Not (RdbClose.Checked And NXCAMSetup.BoundaryCutMode = 1) AndAlso Not NXCAMSetup.UseRefernceToolID Then NXCAMSetup.ClearProfile_OppSide = False
    End Sub

End Class
