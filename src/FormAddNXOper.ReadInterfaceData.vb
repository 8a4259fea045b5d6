' Loads a saved settings file into this form's controls and into NXCAMSetup fields, reading one
' line at a time where each line is a key, a slash and a value. Defaults are written first, so any
' key absent from the file keeps that default or the control's current state. Each line is tested
' against the whole list of known keys. Booleans come from whether the line contains "true",
' numbers come through Val or CInt, and text goes straight into text boxes. After the last line,
' ThisMoreCutForm.LoadParam runs when Comput.MoreCutParamFormShowID is 1, and the reader is closed
' whether or not parsing failed.
Option Strict Off
Imports System.IO
Imports NXOpen

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Applies the lines of ThisFileName to controls and NXCAMSetup. A failure in the constructor
    ''' below reaches the caller, while a failure during parsing is swallowed and keeps whatever
    ''' settings were applied before it.
    ''' </summary>
    Private Sub ReadInterfaceData(ByVal ThisFileName As String)
        Dim ThisStr As String
        Dim ThisValue As String
        ThisStr = ""
        ThisValue = ""


        ' Opened before the Try, so an exception here, such as a missing file, goes to the caller
        ' and the Finally block is never reached.
        Dim sr As StreamReader = New StreamReader(ThisFileName, System.Text.Encoding.Default)
        ' Chk_Manu is cleared first so that it ends up checked only when a Chk_Manu line contains
        ' "true". Check boxes that are not reset here keep their prior state when their key is
        ' absent.
        Chk_Manu.Checked = False

        ' Defaults for NXCAMSetup fields that matching lines may later replace. For example, a
        ' file without a CurveDriveSegmentNum line leaves that field at 3.
        NXCAMSetup.ProgramAutoStartAngle = True

        NXCAMSetup.CutStepLengthType = 0 '0 camount percendia 1 cam real value
        NXCAMSetup.CutStepPercentDiaValue = 30 'cam amout
        NXCAMSetup.CutStepRealLengthValue = 0.7 'cam real length value
        NXCAMSetup.CurveDriveTolearnceValue = 0.0025
        NXCAMSetup.CurveDriveTolearnceType = 0
        NXCAMSetup.CurveDriveSegmentNum = 3
        ' From here on, any exception, such as CInt on a non-numeric value, ends the loop at that
        ' line with no message. Lines after the bad one are never applied, and the LoadParam call
        ' below is skipped.
        Try
            ' An empty file skips the loop entirely, so only the defaults above take effect before
            ' the LoadParam check.
            Do Until sr.EndOfStream
                ThisStr = sr.ReadLine

                ' ThisValue is everything after the first slash. With no slash, IndexOf gives -1,
                ' so Substring(0) returns the whole line. For example, "TextBox_X/12.5" gives
                ' "12.5" and "A/b/c" gives "b/c".
                ThisValue = ThisStr.Substring(ThisStr.IndexOf("/") + 1)
                ' A few boolean keys use StartsWith, so the key must open the line. The result is
                ' True when the lowercased line contains "true" anywhere.
                ' "CheckBoxBufferOper/True" checks the box, and any other value, such as "1" or
                ' "yes", unchecks it.
                If ThisStr.StartsWith("CheckBoxBufferOper/") = True Then CheckBoxBufferOper.Checked = ThisStr.ToLower.Contains("true")
                ' Most keys use IndexOf, which finds the key anywhere in the line. No check exits
                ' early, so each line is tested against every check below and can trigger more
                ' than one when a key string occurs inside the line.
                If ThisStr.IndexOf("TextBoxBufferOper/") >= 0 Then Me.TextBoxBufferOper.Text = ThisValue
                If ThisStr.StartsWith("CheckBoxSparateChar/") = True Then CheckBoxSparateChar.Checked = ThisStr.ToLower.Contains("true")
                If ThisStr.IndexOf("TextBoxDivCharFrameSlantAngle/") >= 0 Then Me.TextBoxDivCharFrameSlantAngle.Text = ThisValue
                ' OutPutSingleCurveDrive is assigned directly from the line instead of through a
                ' control.
                If ThisStr.StartsWith("OutPutSingleCurveDrive/") = True Then OutPutSingleCurveDrive = ThisStr.ToLower.Contains("true")

                If (ThisStr.IndexOf("TextBox_Oper/") >= 0) Then TextBox_Oper.Text = ThisValue

                If (ThisStr.IndexOf("DriveTypeFlag/") >= 0) Then
                    ' CInt throws on an empty or non-numeric value and rounds halves to even, so
                    ' "2.5" selects case 2. A value outside 0 to 3 matches no case and leaves the
                    ' radio buttons unchanged.
                    Select Case CInt(ThisValue)
                        Case 0
                            Me.RdbOpen.Checked = True
                        Case 1
                            Me.RdbClose.Checked = True
                        Case 2
                            Me.RdbCurve.Checked = True
                        Case 3
                            Me.RdbDrillOper.Checked = True
                    End Select
                End If


                If (ThisStr.IndexOf("TextBox_Offset/") >= 0) Then
                    Me.TextBox_Offset.Text = ThisValue
                    ' The offset goes into the text box as typed and into OffsetBoundary through
                    ' Val. Val reads the leading number and ignores the rest, so "1.5mm" stores
                    ' 1.5 and "abc" stores 0.
                    NXCAMSetup.OffsetBoundary = Val(ThisValue)

                End If
                ' Uses StartsWith like the first boolean keys, so a ChkBoundaryOn key later in a
                ' line is not matched.
                If (ThisStr.StartsWith("ChkBoundaryOn/") = True) Then ChkBoundaryOn.Checked = ThisStr.ToLower.Contains("true")
                ' Keys parsed with CInt throw on bad input and stop the load. Keys parsed with
                ' Val, such as DrillDelayTime below, never throw and fall back to 0.
                If (ThisStr.IndexOf("BoundaryCutMode/") >= 0) Then NXCAMSetup.BoundaryCutMode = CInt(ThisValue)
                If (ThisStr.IndexOf("PlanMillCutMode/") >= 0) Then NXCAMSetup.PlanMillCutMode = CInt(ThisValue)
                ' Val always treats a period as the decimal separator, whatever the culture, so
                ' "0,5" yields 0.
                If (ThisStr.IndexOf("DrillDelayTime/") >= 0) Then NXCAMSetup.DrillDelayTime = Val(ThisValue)
                If (ThisStr.IndexOf("DrillOperType/") >= 0) Then NXCAMSetup.DrillOperType = CInt(ThisValue)
                If (ThisStr.IndexOf("DrillRetractDist/") >= 0) Then NXCAMSetup.DrillRetractDist = Val(ThisValue)
                If (ThisStr.IndexOf("DrillStepDist/") >= 0) Then NXCAMSetup.DrillStepDist = Val(ThisValue)
                If (ThisStr.IndexOf("DrillTipDepth/") >= 0) Then NXCAMSetup.DrillTipDepth = Val(ThisValue)
                If (ThisStr.IndexOf("DrillToolAxisVectType/") >= 0) Then NXCAMSetup.DrillToolAxisVectType = CInt(ThisValue)
                If (ThisStr.IndexOf("DrillToolAxis_i/") >= 0) Then NXCAMSetup.DrillToolAxis_i = Val(ThisValue)
                If (ThisStr.IndexOf("DrillToolAxis_j/") >= 0) Then NXCAMSetup.DrillToolAxis_j = Val(ThisValue)
                If (ThisStr.IndexOf("DrillToolAxis_k/") >= 0) Then NXCAMSetup.DrillToolAxis_k = Val(ThisValue)
                If (ThisStr.IndexOf("DrillToolAxis_X/") >= 0) Then NXCAMSetup.DrillToolAxis_X = Val(ThisValue)
                If (ThisStr.IndexOf("DrillToolAxis_Y/") >= 0) Then NXCAMSetup.DrillToolAxis_Y = Val(ThisValue)
                If (ThisStr.IndexOf("DrillToolAxis_Z/") >= 0) Then NXCAMSetup.DrillToolAxis_Z = Val(ThisValue)

                If (ThisStr.IndexOf("RdbDriveManuType/") >= 0) Then
                    ' The key RdbDriveManuType sets the radio button RdbDriveManu.
                    Me.RdbDriveManu.Checked = ThisStr.ToLower.Contains("true")
                End If

                If (ThisStr.IndexOf("CheckBoxConvenMill/") >= 0) Then CheckBoxConvenMill.Checked = ThisStr.ToLower.Contains("true")

                If (ThisStr.IndexOf("DriveIndexFlag/") >= 0) Then
                    ' 0, 1 and 2 select RdbCircleFirst, RdbRadFirst and RdbManulFirst. Any other
                    ' integer leaves them as they were.
                    Select Case CInt(ThisValue)
                        Case 0
                            Me.RdbCircleFirst.Checked = True
                        Case 1
                            Me.RdbRadFirst.Checked = True
                        Case 2
                            Me.RdbManulFirst.Checked = True
                    End Select
                End If
                If (ThisStr.IndexOf("CheckBoxShortCurve/") >= 0) Then Me.CheckBoxShortCurve.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("TextBoxShortCurve/") >= 0) Then Me.TextBoxShortCurve.Text = ThisValue

                If (ThisStr.IndexOf("Chk_CW/") >= 0) Then Me.Chk_CW.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("ChkUpToLow/") >= 0) Then Me.ChkUpToLow.Checked = ThisStr.ToLower.Contains("true")
                ' Overrides the False set before the loop.
                If (ThisStr.IndexOf("Chk_Manu/") >= 0) Then Me.Chk_Manu.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("CheckBox_ShortPath/") >= 0) Then Me.CheckBox_ShortPath.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("CheckBoxWholeCurveFirst/") >= 0) Then Me.CheckBoxWholeCurveFirst.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("Chk_RightToLeft/") >= 0) Then Me.Chk_RightToLeft.Checked = ThisStr.ToLower.Contains("true")

                ' Text values are copied verbatim without validation, so "TextBox_X/abc" puts
                ' "abc" in the box.
                If (ThisStr.IndexOf("TextBox_X/") >= 0) Then Me.TextBox_X.Text = ThisValue
                If (ThisStr.IndexOf("TextBox_Y/") >= 0) Then Me.TextBox_Y.Text = ThisValue
                If (ThisStr.IndexOf("TextBox_Z/") >= 0) Then Me.TextBox_Z.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxReferenceTool/") >= 0) Then Me.TextBoxReferenceTool.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxOverlapDist/") >= 0) Then Me.TextBoxOverlapDist.Text = ThisValue
                If (ThisStr.IndexOf("CheckBoxUseReferenceTool/") >= 0) Then Me.CheckBoxUseReferenceTool.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("TextBox_StartAngle/") >= 0) Then Me.TextBox_StartAngle.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxNameCharNum/") >= 0) Then Me.TextBoxNameCharNum.Text = ThisValue
                If (ThisStr.IndexOf("ChkNameDivBySpaceChar/") >= 0) Then Me.ChkNameDivBySpaceChar.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("TextBox_WordNum/") >= 0) Then Me.TextBox_WordNum.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxCharNum/") >= 0) Then Me.TextBoxCharNum.Text = ThisValue

                If (ThisStr.IndexOf("ChBDiv/") >= 0) Then Me.ChBDiv.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("BreakFlag/") >= 0) Then
                    ' 0 selects RdbDivByLine and 1 selects RdbDivByChar. Other values change
                    ' nothing.
                    Select Case CInt(ThisValue)
                        Case 0
                            Me.RdbDivByLine.Checked = True
                        Case 1
                            Me.RdbDivByChar.Checked = True
                    End Select
                End If
                If (ThisStr.IndexOf("ChkDivByFontColor/") >= 0) Then Me.ChkDivByFontColor.Checked = ThisStr.ToLower.Contains("true")

                If (ThisStr.IndexOf("CheckBox_CreateProg/") >= 0) Then Me.CheckBox_CreateProg.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("CheckBoxSubProgToOper/") >= 0) Then Me.CheckBoxSubProgToOper.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("TextBoxSubProg/") >= 0) Then Me.TextBoxSubProg.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxSubGroupIndex/") >= 0) Then Me.TextBoxSubGroupIndex.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxPartStock/") >= 0) Then Me.TextBoxPartStock.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxRotateAngle/") >= 0) Then Me.TextBoxRotateAngle.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxDepth/") >= 0) Then Me.TextBoxDepth.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxLayerDepth/") >= 0) Then Me.TextBoxLayerDepth.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxOperationDepthOffset/") >= 0) Then Me.TextBoxOperationDepthOffset.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxDepthAlongToolOffset/") >= 0) Then Me.TextBoxDepthAlongToolOffset.Text = ThisValue
                If (ThisStr.IndexOf("CheckBoxAddNormalDepth/") >= 0) Then
                    CheckBoxAddNormalDepth.Checked = ThisStr.ToLower.Contains("true")
                    ' ThisLaydepthID is set to the check box state right after loading it. In this
                    ' method, only this key updates the field.
                    ThisLaydepthID = CheckBoxAddNormalDepth.Checked
                End If
                If (ThisStr.IndexOf("CheckBoxShowDepthWhenCreated/") >= 0) Then Me.CheckBoxShowDepthWhenCreated.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("CheckBoxRotate/") >= 0) Then Me.CheckBoxRotate.Checked = ThisStr.ToLower.Contains("true")

                If (ThisStr.IndexOf("RdbOperType/") >= 0) Then
                    ' 0 selects RdbOperType0 and 1 selects RdbOperType1. Other values change
                    ' nothing.
                    Select Case CInt(ThisValue)
                        Case 0
                            Me.RdbOperType0.Checked = True
                        Case 1
                            Me.RdbOperType1.Checked = True
                    End Select
                End If


                If (ThisStr.IndexOf("ChkAddFixToolAxis/") >= 0) Then Me.ChkAddFixToolAxis.Checked = ThisStr.ToLower.Contains("true")
                ' Axis components are stored as raw numbers with no normalising here, so a vector
                ' written as 0, 0, 2 stays 0, 0, 2.
                If (ThisStr.IndexOf("xToolAxis/") >= 0) Then NXCAMSetup.xToolAxis = Val(ThisValue)
                If (ThisStr.IndexOf("yToolAxis/") >= 0) Then NXCAMSetup.yToolAxis = Val(ThisValue)
                If (ThisStr.IndexOf("zToolAxis/") >= 0) Then NXCAMSetup.zToolAxis = Val(ThisValue)
                If (ThisStr.IndexOf("xToolAxisPt/") >= 0) Then NXCAMSetup.xToolAxisPt = Val(ThisValue)
                If (ThisStr.IndexOf("yToolAxisPt/") >= 0) Then NXCAMSetup.yToolAxisPt = Val(ThisValue)
                If (ThisStr.IndexOf("zToolAxisPt/") >= 0) Then NXCAMSetup.zToolAxisPt = Val(ThisValue)

                If (ThisStr.IndexOf("ChkSelectFaceHilight/") >= 0) Then Me.ChkSelectFaceHilight.Checked = ThisStr.ToLower.Contains("true")
                ' "InsertToolAxisAngle/" further down also matches inside this key, so a NorneTec_
                ' line writes InsertToolAxisAngle through both checks with the same value.
                If (ThisStr.IndexOf("NorneTec_InsertToolAxisAngle/") >= 0) Then NXCAMSetup.InsertToolAxisAngle = Val(ThisValue)

                ' Values 0 to 6 each check one of the seven tool-axis radio buttons in the order
                ' listed. Any other integer changes none of them.
                If (ThisStr.IndexOf("ToolAxisType/") >= 0) Then

                    Select Case CInt(ThisValue)
                        Case 0
                            Me.Rdb_NXToolAxis.Checked = True
                        Case 1
                            Me.Rdb_NormalFace.Checked = True
                        Case 2
                            Me.Rdb_ToPoint.Checked = True
                        Case 3
                            Me.Rdb_FromPoint.Checked = True
                        Case 4
                            Me.Rdb_TowardLine.Checked = True
                        Case 5
                            Me.Rdb_AwayFromLine.Checked = True
                        Case 6
                            Me.Rdb_InsertToolAxis.Checked = True
                    End Select
                End If

                If (ThisStr.IndexOf("xToolAxisToPoint/") >= 0) Then NXCAMSetup.xToolAxisToPoint = Val(ThisValue)
                If (ThisStr.IndexOf("yToolAxisToPoint/") >= 0) Then NXCAMSetup.yToolAxisToPoint = Val(ThisValue)
                If (ThisStr.IndexOf("zToolAxisToPoint/") >= 0) Then NXCAMSetup.zToolAxisToPoint = Val(ThisValue)
                If (ThisStr.IndexOf("xToolAxisFromPoint/") >= 0) Then NXCAMSetup.xToolAxisFromPoint = Val(ThisValue)
                If (ThisStr.IndexOf("yToolAxisFromPoint/") >= 0) Then NXCAMSetup.yToolAxisFromPoint = Val(ThisValue)
                If (ThisStr.IndexOf("zToolAxisFromPoint/") >= 0) Then NXCAMSetup.zToolAxisFromPoint = Val(ThisValue)

                ' The key CheckBoxMoreCutParamSwitch drives the radio button RdbMoreCutParam.
                If (ThisStr.IndexOf("CheckBoxMoreCutParamSwitch/") >= 0) Then Me.RdbMoreCutParam.Checked = ThisStr.ToLower.Contains("true")

                If (ThisStr.IndexOf("DistRegionDist/") >= 0) Then NXCAMSetup.DistRegionDist = Val(ThisValue)
                If (ThisStr.IndexOf("DistFirstLastRapid/") >= 0) Then NXCAMSetup.DistFirstLastRapid = Val(ThisValue)
                If (ThisStr.IndexOf("DistRapid/") >= 0) Then NXCAMSetup.DistRapid = Val(ThisValue)
                If (ThisStr.IndexOf("DistEnageRetract/") >= 0) Then NXCAMSetup.DistEnageRetract = Val(ThisValue)

                If (ThisStr.IndexOf("ApproachFedratRapid/") >= 0) Then NXCAMSetup.ApproachFedratRapid = Val(ThisValue)
                If (ThisStr.IndexOf("TraversalFedratRapid/") >= 0) Then NXCAMSetup.TraversalFedratRapid = Val(ThisValue)
                If (ThisStr.IndexOf("DepartureFedratRapid/") >= 0) Then NXCAMSetup.DepartureFedratRapid = Val(ThisValue)
                If (ThisStr.IndexOf("FedratEnage/") >= 0) Then NXCAMSetup.FedratEnage = Val(ThisValue)
                If (ThisStr.IndexOf("FedratRetract/") >= 0) Then NXCAMSetup.FedratRetract = Val(ThisValue)
                If (ThisStr.IndexOf("FedratCut/") >= 0) Then NXCAMSetup.FedratCut = Val(ThisValue)
                If (ThisStr.IndexOf("FedratFirstCut/") >= 0) Then NXCAMSetup.FedratFirstCut = Val(ThisValue)
                If (ThisStr.IndexOf("FedratStepCut/") >= 0) Then NXCAMSetup.FedratStepCut = Val(ThisValue)

                If (ThisStr.IndexOf("ToleranceBoundary/") >= 0) Then NXCAMSetup.ToleranceBoundary = Val(ThisValue)

                If (ThisStr.IndexOf("CurveDriveTolearnceType/") >= 0) Then NXCAMSetup.CurveDriveTolearnceType = CInt(ThisValue)
                ' The key ToleranceCurveDrive writes CurveDriveTolearnceValue, replacing the
                ' 0.0025 default.
                If (ThisStr.IndexOf("ToleranceCurveDrive/") >= 0) Then NXCAMSetup.CurveDriveTolearnceValue = Val(ThisValue)
                If (ThisStr.IndexOf("CurveDriveSegmentNum/") >= 0) Then NXCAMSetup.CurveDriveSegmentNum = CInt(ThisValue)
                If (ThisStr.IndexOf("FaceProfileTolearnce/") >= 0) Then NXCAMSetup.FaceProfileTolearnce = Val(ThisValue)
                If (ThisStr.IndexOf("FaceProfileToolPathTolearnce/") >= 0) Then NXCAMSetup.FaceProfileToolPathTolearnce = Val(ThisValue)


                ' Replaces the default of 0 set before the loop.
                If (ThisStr.IndexOf("CutStepLengthType/") >= 0) Then NXCAMSetup.CutStepLengthType = CInt(ThisValue)
                ' CInt here rounds a fractional count, so "3.6" stores 4, and it throws on
                ' non-numeric text.
                If (ThisStr.IndexOf("CutStepNum/") >= 0) Then NXCAMSetup.CutStepNum = CInt(ThisValue) ''cam's 
                If (ThisStr.IndexOf("CutOutStepNum/") >= 0) Then NXCAMSetup.CutOutStepNum = CInt(ThisValue) 'cam's
                If (ThisStr.IndexOf("CutStepPercentDiaValue/") >= 0) Then NXCAMSetup.CutStepPercentDiaValue = Val(ThisValue)
                If (ThisStr.IndexOf("CutStepRealLengthValue/") >= 0) Then NXCAMSetup.CutStepRealLengthValue = Val(ThisValue)
                ' This key and CutStepValue_DiaPercent further down both write
                ' CutStepValue_DiaPercent. Whichever of the two lines comes later in the file sets
                ' the final value.
                If (ThisStr.IndexOf("CutStepValue/") >= 0) Then NXCAMSetup.CutStepValue_DiaPercent = Val(ThisValue)   'cam's

                If (ThisStr.IndexOf("ToolPathCenPtX/") >= 0) Then NXCAMSetup.ToolPathCenPtX = Val(ThisValue)
                If (ThisStr.IndexOf("ToolPathCenPtY/") >= 0) Then NXCAMSetup.ToolPathCenPtY = Val(ThisValue)
                If (ThisStr.IndexOf("ToolPathCenPtZ/") >= 0) Then NXCAMSetup.ToolPathCenPtZ = Val(ThisValue)
                If (ThisStr.IndexOf("ToolPathVectPtX/") >= 0) Then NXCAMSetup.ToolPathVectPtX = Val(ThisValue)
                If (ThisStr.IndexOf("ToolPathVectPtY/") >= 0) Then NXCAMSetup.ToolPathVectPtY = Val(ThisValue)
                If (ThisStr.IndexOf("ToolPathVectPtZ/") >= 0) Then NXCAMSetup.ToolPathVectPtZ = Val(ThisValue)

                If (ThisStr.IndexOf("ToolPathVectX/") >= 0) Then NXCAMSetup.ToolPathVectX = Val(ThisValue)
                If (ThisStr.IndexOf("ToolPathVectY/") >= 0) Then NXCAMSetup.ToolPathVectY = Val(ThisValue)
                If (ThisStr.IndexOf("ToolPathVectZ/") >= 0) Then NXCAMSetup.ToolPathVectZ = Val(ThisValue)

                If (ThisStr.IndexOf("CutAngleType/") >= 0) Then NXCAMSetup.CutAngleType = CInt(ThisValue)
                If (ThisStr.IndexOf("SideClearType/") >= 0) Then NXCAMSetup.SideClearType = CInt(ThisValue)
                If (ThisStr.IndexOf("CutAngleToXC/") >= 0) Then NXCAMSetup.CutAngleToXC = Val(ThisValue)

                ' These NXCAMSetup flags use the same whole-line "true" test as the check boxes,
                ' so any value other than one containing "true" stores False.
                If (ThisStr.IndexOf("RegionConnectionID/") >= 0) Then NXCAMSetup.RegionConnectionID = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("EndLastProfileID/") >= 0) Then NXCAMSetup.EndLastProfileID = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("UseOneCutSpeedID/") >= 0) Then NXCAMSetup.UseOneCutSpeedID = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("ClearIslandConerID/") >= 0) Then NXCAMSetup.ClearIslandConerID = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("ClearProfile_OppSide/") >= 0) Then NXCAMSetup.ClearProfile_OppSide = ThisStr.ToLower.Contains("true")

                If (ThisStr.IndexOf("ClearProfile_Opp2Side/") >= 0) Then NXCAMSetup.ClearProfile_Opp2Side = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("EndLastProfileStock/") >= 0) Then NXCAMSetup.EndLastProfileStock = Val(ThisValue)
                If (ThisStr.IndexOf("CutStepValue_Const/") >= 0) Then NXCAMSetup.CutStepValue_mm_Const = Val(ThisValue)
                If (ThisStr.IndexOf("CutStepValue_Type/") >= 0) Then NXCAMSetup.CutStepValue_Const_Type = CInt(ThisValue)
                If (ThisStr.IndexOf("CutStepValue_Percen_Const/") >= 0) Then NXCAMSetup.CutStepValue_Percen_Const = Val(ThisValue)
                If (ThisStr.IndexOf("CutStepValue_Scallop/") >= 0) Then NXCAMSetup.CutStepValue_Scallop = Val(ThisValue)
                If (ThisStr.IndexOf("CutStepValue_DiaPercent/") >= 0) Then NXCAMSetup.CutStepValue_DiaPercent = Val(ThisValue)

                If (ThisStr.IndexOf("OpenToolPathStartEvent/") >= 0) Then NXCAMSetup.OpenToolPathStartEvent = ThisStr.ToLower.Contains("true")

                ' Replaces the True default set before the loop. A line whose value lacks "true"
                ' turns it off.
                If (ThisStr.IndexOf("ProgramAutoStartAngle/") >= 0) Then NXCAMSetup.ProgramAutoStartAngle = ThisStr.ToLower.Contains("true")

                If (ThisStr.IndexOf("OpenToolPathEndEvent/") >= 0) Then NXCAMSetup.OpenToolPathEndEvent = ThisStr.ToLower.Contains("true")

                If (ThisStr.IndexOf("UsePartBoundary/") >= 0) Then NXCAMSetup.UsePartBoundary = CInt(ThisValue)
                If (ThisStr.IndexOf("ToolPathCutDirection/") >= 0) Then NXCAMSetup.ToolPathCutDirection = CInt(ThisValue)
                If (ThisStr.IndexOf("ToolPathCenType/") >= 0) Then NXCAMSetup.ToolPathCenType = CInt(ThisValue)
                If (ThisStr.IndexOf("ToolPathStepType/") >= 0) Then NXCAMSetup.ToolPathStepType = CInt(ThisValue)

                ' ProjVectType is an integer through CInt, while the projection point and vector
                ' components below go through Val.
                If (ThisStr.IndexOf("ProjVectType/") >= 0) Then NXCAMSetup.ProjVectType = CInt(ThisValue)
                If (ThisStr.IndexOf("xProjPt/") >= 0) Then NXCAMSetup.xProjPt = Val(ThisValue)
                If (ThisStr.IndexOf("yProjPt/") >= 0) Then NXCAMSetup.yProjPt = Val(ThisValue)
                If (ThisStr.IndexOf("zProjPt/") >= 0) Then NXCAMSetup.zProjPt = Val(ThisValue)
                If (ThisStr.IndexOf("iProjVect/") >= 0) Then NXCAMSetup.iProjVect = Val(ThisValue)
                If (ThisStr.IndexOf("jProjVect/") >= 0) Then NXCAMSetup.jProjVect = Val(ThisValue)
                If (ThisStr.IndexOf("kProjVect/") >= 0) Then NXCAMSetup.kProjVect = Val(ThisValue)
                If (ThisStr.IndexOf("CheckBoxDivToolPath/") >= 0) Then Me.CheckBoxDivToolPath.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("TextBoxToolPathLen/") >= 0) Then Me.TextBoxToolPathLen.Text = ThisValue
                If (ThisStr.IndexOf("TextBoxDivPercent/") >= 0) Then Me.TextBoxDivPercent.Text = ThisValue
                If (ThisStr.IndexOf("RdbLenByTool/") >= 0) Then Me.RdbLenByTool.Checked = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("CheckBoxOneCharOneOper/") >= 0) Then Me.CheckBoxOneCharOneOper.Checked = ThisStr.ToLower.Contains("true")

                ' For a plain InsertToolAxisAngle line only this check sets the field. A NorneTec_
                ' line reaches it as well as the earlier check.
                If (ThisStr.IndexOf("InsertToolAxisAngle/") >= 0) Then NXCAMSetup.InsertToolAxisAngle = Val(ThisValue)
                If (ThisStr.IndexOf("CheckBoxInsertAngleAuto/") >= 0) Then Me.CheckBoxInsertAngleAuto.Checked = ThisStr.ToLower.Contains("true")
                ' The key InsertToolAxisStepLen fills TextBoxInsertToolAxisStepLen as text, not an
                ' NXCAMSetup field.
                If (ThisStr.IndexOf("InsertToolAxisStepLen/") >= 0) Then Me.TextBoxInsertToolAxisStepLen.Text = ThisValue
                If (ThisStr.IndexOf("ReadCutterLibFileID/") >= 0) Then NXCAMSetup.ReadCutterLibFileID = ThisStr.ToLower.Contains("true")
                If (ThisStr.IndexOf("InsertToolAxisMethod/") >= 0) Then
                    ' The method is stored first and then used to choose the label text. Values
                    ' other than 0 or 1 are stored but leave the label unchanged.
                    NXCAMSetup.InsertToolAxisMethod = CInt(ThisValue) '0 by toolaxis 
                    ' 1 by tool path
                    Select Case NXCAMSetup.InsertToolAxisMethod
                        Case 0
                            Me.LabelToolAxisMethod.Text = "刀轴插补"
                        Case 1
                            Me.LabelToolAxisMethod.Text = "刀轨驱动"
                    End Select
                End If

            Loop
            ' Runs only once every line has been applied, and is skipped when an exception in the
            ' loop jumps to Catch.
            If Comput.MoreCutParamFormShowID = 1 Then
                ThisMoreCutForm.LoadParam()
            End If
        Catch ex As Exception
        Finally
            ' Closing in Finally releases the file both after normal completion and after a
            ' swallowed exception.
            sr.Close()
        End Try

    End Sub


End Class
