' Loads the cutting parameters of an existing NX CAM operation or group back into this form and
' its shared NXCAMSetup state, and handles the controls that choose between default and extended
' cut parameters. ImportCAMParamToMainFormAuto resolves the object from its tag, opens a temporary
' SurfaceContourBuilder for accepted operation subtypes, and copies boundary, stepover, feed and
' text-link data from it. It then rebuilds the boundary from the linked text curves, destroys the
' builder, and reports whether the caller may go on through ThisReturnContinue. CycleOperationName
' walks a program group recursively and appends operation names to shared fields. The remaining
' handlers keep paired radio buttons and check boxes consistent and open or close the extra
' parameter forms.
Option Strict Off
Imports NXOpen
Imports NXOpen.UF
Imports System.Data.OleDb
Imports System.DateTime
Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' AutoImportID selects batch behaviour: when True, errors are counted instead of shown and the
    ''' success message is suppressed. ThisReturnContinue is set False on every early exit or failed
    ''' step, so callers must check it before using the imported state.
    ''' </summary>
    Private Sub ImportCAMParamToMainFormAuto(ByVal AutoImportID As Boolean, ByVal ThisCamObjectTag As Tag, ByRef ThisReturnContinue As Boolean)

        ' Clears any previous highlighting and curve selection before import, so boundaries
        ' rebuilt later in this method are not mixed with ones from an earlier selection.
        gate.UnHighLightLastCurve()
        UnHighLightClosedBoundary()
        UnHighLightOpenedBoundary()
        ugCurveNum = -1
        NXCAMSetup.CurveNC_manu = False

        Dim I As Integer
        Dim ThisCamObjectName As String = ""
        Dim dummy As Object = Nothing
        Dim e As System.EventArgs = Nothing

        Dim ThisCamObjectSurfaceBoundary As NXOpen.CAM.SurfaceContourBuilder = Nothing

        ' A status of zero stops the import at once with ThisReturnContinue False, before any
        ' name, type or object lookup is attempted.
        If gate.ufSess.Obj.AskStatus(ThisCamObjectTag) = 0 Then ThisReturnContinue = False : Exit Sub
        gate.ufSess.Obj.AskName(ThisCamObjectTag, ThisCamObjectName)
        Dim thiscamobjecttype As Integer
        Dim thiscamobjectsubtype As Integer
        gate.ufSess.Obj.AskTypeAndSubtype(ThisCamObjectTag, thiscamobjecttype, thiscamobjectsubtype)

        Dim NojectCamOperation As NXOpen.CAM.CAMObject
        NojectCamOperation = NXOpen.Utilities.NXObjectManager.Get(ThisCamObjectTag)


        Dim CamOperation As NXOpen.CAM.Operation = Nothing

        ' Only objects of type 100 are filtered by subtype; 210, 211 and 450 pass and any other
        ' subtype is rejected. Objects of other types continue and are handled as groups near the
        ' end.
        If thiscamobjecttype = 100 Then
            CamOperation = NXOpen.Utilities.NXObjectManager.Get(ThisCamObjectTag)
            If thiscamobjectsubtype <> 210 Then
                If thiscamobjectsubtype <> 211 Then
                    If thiscamobjectsubtype <> 450 Then
                        ThisReturnContinue = False
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Attribute parameters are read only when TheMixedDriveMarker is 0; any exception from
        ' that read is swallowed so the rest of the import still runs.
        Try
            If TheMixedDriveMarker = 0 Then
                GetAttribParamFromCamObject(NojectCamOperation)
            End If
        Catch ex As Exception

        End Try

        ' A builder is created only for subtypes 210 and 211; the Finally block below destroys it
        ' under the same test, so every builder opened here is released even when a later step
        ' throws.
        If thiscamobjecttype = 100 Then
            If thiscamobjectsubtype = 210 Or thiscamobjectsubtype = 211 Then
                ThisCamObjectSurfaceBoundary = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(CamOperation)
                NXCAMSetup.SpindleSpeed = ThisCamObjectSurfaceBoundary.FeedsBuilder.SpindleRpmBuilder.Value
            End If
        End If

        Try
            ThisReturnContinue = True
            ' The checked boundary radio button decides the open or closed state; only the closed
            ' case reads the detailed boundary pattern parameters below.
            If RdbOpen.Checked Or RdbCurve.Checked Then
                TheCurrentSelectedBoundaryOpenState = True
                NXCAMSetup.CurveNC_manu = True
            End If
            If RdbClose.Checked Then
                TheCurrentSelectedBoundaryOpenState = False
                NXCAMSetup.CurveNC_manu = True
                If thiscamobjecttype = 100 Then

                    If thiscamobjectsubtype = 210 Or thiscamobjectsubtype = 211 Then
                        ' Pattern parameters are imported only when DriveTypeFlag is neither 0 nor
                        ' 1 and VarTaxisType is not 6; otherwise the existing NXCAMSetup values
                        ' stay as they were.
                        If NXCAMSetup.DriveTypeFlag <> 0 And NXCAMSetup.DriveTypeFlag <> 1 And NXCAMSetup.VarTaxisType <> 6 Then
                            ' Translates the builder's cut pattern value into the sequential 0 to
                            ' 14 codes used by NXCAMSetup, for example pattern 7 gives
                            ' BoundaryCutMode 1 and pattern 25 gives 14. A pattern value not
                            ' listed leaves BoundaryCutMode unchanged.
                            Select Case CInt(ThisCamObjectSurfaceBoundary.DmboundaryBuilder.CutPatternBuilder.CutPattern)
                                Case 2
                                    NXCAMSetup.BoundaryCutMode = 0
                                Case 7
                                    NXCAMSetup.BoundaryCutMode = 1
                                Case 8
                                    NXCAMSetup.BoundaryCutMode = 2
                                Case 10
                                    NXCAMSetup.BoundaryCutMode = 3
                                Case 11
                                    NXCAMSetup.BoundaryCutMode = 4
                                Case 15
                                    NXCAMSetup.BoundaryCutMode = 5
                                Case 16
                                    NXCAMSetup.BoundaryCutMode = 6
                                Case 17
                                    NXCAMSetup.BoundaryCutMode = 7
                                Case 18
                                    NXCAMSetup.BoundaryCutMode = 8
                                Case 19
                                    NXCAMSetup.BoundaryCutMode = 9
                                Case 20
                                    NXCAMSetup.BoundaryCutMode = 10
                                Case 21
                                    NXCAMSetup.BoundaryCutMode = 11
                                Case 22
                                    NXCAMSetup.BoundaryCutMode = 12
                                Case 24
                                    NXCAMSetup.BoundaryCutMode = 13
                                Case 25
                                    NXCAMSetup.BoundaryCutMode = 14
                            End Select
                            Select Case CInt(ThisCamObjectSurfaceBoundary.DmboundaryBuilder.CutPatternCenter)
                                Case 0
                                    NXCAMSetup.ToolPathCenType = 0
                                Case 1
                                    NXCAMSetup.ToolPathCenType = 1
                            End Select
                            ' A pocket direction of 1 maps to cut direction 0; every other value
                            ' maps to 1.
                            If CInt(ThisCamObjectSurfaceBoundary.DmboundaryBuilder.BndPocketDir) = 1 Then
                                NXCAMSetup.ToolPathCutDirection = 0
                            Else
                                NXCAMSetup.ToolPathCutDirection = 1
                            End If
                            Try
                                ' The number of added passes goes to CutOutStepNum only when
                                ' BoundaryCutMode is 1 with ClearProfile_OppSide set and
                                ' ClearProfile_Opp2Side clear; in all other cases it goes to
                                ' CutStepNum. BoundaryCutMode here is the value just imported, or
                                ' the earlier one if the pattern was unmapped.
                                If NXCAMSetup.BoundaryCutMode = 1 And NXCAMSetup.ClearProfile_OppSide = True And NXCAMSetup.ClearProfile_Opp2Side = False Then
                                    NXCAMSetup.CutOutStepNum = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.BndAddPasses
                                Else
                                    NXCAMSetup.CutStepNum = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.BndAddPasses
                                End If
                                NXCAMSetup.ToolPathCenPtX = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.PatternCenterPoint.Coordinates.X
                                NXCAMSetup.ToolPathCenPtY = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.PatternCenterPoint.Coordinates.Y
                                NXCAMSetup.ToolPathCenPtZ = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.PatternCenterPoint.Coordinates.Z
                            Catch ex As Exception
                            End Try
                            Try
                                ' Region sequencing 1 turns on the short-path option and any other
                                ' value turns it off; the check box is updated in the same step so
                                ' the form shows the imported choice.
                                If CInt(ThisCamObjectSurfaceBoundary.CutParameters.RegionSequencing) = 1 Then
                                    NXCAMSetup.ClosedShortPath = True
                                Else
                                    NXCAMSetup.ClosedShortPath = False
                                End If
                                CheckBox_ShortPath.Checked = NXCAMSetup.ClosedShortPath
                            Catch ex As Exception

                            End Try
                            Try
                                ' Reads the cut-angle vector's origin and direction; if the vector
                                ' cannot be read the whole group is skipped and the previous
                                ' values remain.
                                NXCAMSetup.ToolPathVectPtX = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.CutAngle.Vector.Origin.X
                                NXCAMSetup.ToolPathVectPtY = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.CutAngle.Vector.Origin.Y
                                NXCAMSetup.ToolPathVectPtZ = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.CutAngle.Vector.Origin.Z
                                NXCAMSetup.ToolPathVectX = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.CutAngle.Vector.Vector.X
                                NXCAMSetup.ToolPathVectY = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.CutAngle.Vector.Vector.Y
                                NXCAMSetup.ToolPathVectZ = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.CutAngle.Vector.Vector.Z
                            Catch ex As Exception
                            End Try
                            Try
                                NXCAMSetup.SpindleSpeed = ThisCamObjectSurfaceBoundary.FeedsBuilder.SpindleRpmBuilder.Value
                                NXCAMSetup.CutAngleToXC = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.CutAngle.Value
                                ' The stepover distance is stored according to its intent: part
                                ' units fill the millimetre value with type 0, tool-dependent
                                ' fills the percentage with type 1. Any other intent leaves both
                                ' the type and the values untouched, while scallop and diameter
                                ' percent are always copied.
                                If ThisCamObjectSurfaceBoundary.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Intent = NXOpen.CAM.ParamValueIntent.PartUnits Then
                                    NXCAMSetup.CutStepValue_Const_Type = 0
                                    NXCAMSetup.CutStepValue_mm_Const = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Value
                                End If
                                If ThisCamObjectSurfaceBoundary.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Intent = NXOpen.CAM.ParamValueIntent.ToolDep Then
                                    NXCAMSetup.CutStepValue_Const_Type = 1
                                    NXCAMSetup.CutStepValue_Percen_Const = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.StepoverBuilder.DistanceBuilder.Value
                                End If
                                NXCAMSetup.CutStepValue_Scallop = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.StepoverBuilder.ScallopBuilder.Value
                                NXCAMSetup.CutStepValue_DiaPercent = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.StepoverBuilder.PercentToolFlatBuilder.Value
                            Catch ex As Exception
                            End Try
                            Try
                                NXCAMSetup.RegionConnectionID = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.RegionConnection
                            Catch ex As Exception

                            End Try
                            Try
                                NXCAMSetup.EndLastProfileID = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.BndProfilePass
                            Catch ex As Exception

                            End Try
                            Try
                                NXCAMSetup.EndLastProfileStock = ThisCamObjectSurfaceBoundary.DmboundaryBuilder.BndProfilePassStock
                            Catch ex As Exception

                            End Try
                            Try

                                ' The text boxes are first filled from the builder, then
                                ' overwritten by user attributes stored on the operation when
                                ' present, so saved attribute text wins. A failure on any read
                                ' skips the rest of this group.
                                TextBoxDepth.Text = ThisCamObjectSurfaceBoundary.CutParameters.TextDepth.Value.ToString()
                                TextBoxPartStock.Text = ThisCamObjectSurfaceBoundary.CutParameters.PartStock.Value.ToString()
                                TextBoxLayerDepth.Text = ThisCamObjectSurfaceBoundary.DmCmBuilder.DmCmMultiplePassesBuilder.FloorIncrementBuilder.Value.ToString()
                                If CamOperation.HasUserAttribute("TextBoxDepth", NXOpen.NXObject.AttributeType.String, -1) Then
                                    TextBoxDepth.Text = CamOperation.GetUserAttribute("TextBoxDepth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                                End If
                                If CamOperation.HasUserAttribute("TextBoxDepthAlongToolOffset", NXOpen.NXObject.AttributeType.String, -1) Then
                                    TextBoxDepthAlongToolOffset.Text =
                                                                CamOperation.GetUserAttribute("TextBoxDepthAlongToolOffset", NXOpen.NXObject.AttributeType.String, -1).StringValue
                                End If
                                If CamOperation.HasUserAttribute("TextBoxLayerDepth", NXOpen.NXObject.AttributeType.String, -1) Then
                                    TextBoxLayerDepth.Text = CamOperation.GetUserAttribute("TextBoxLayerDepth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                                End If
                            Catch ex As Exception

                            End Try
                            Try
                                ' Stepover type 1 maps to 0, type 2 maps to 1, and every other
                                ' type maps to 2.
                                Select Case CInt(ThisCamObjectSurfaceBoundary.DmboundaryBuilder.StepoverBuilder.StepoverType)
                                    Case 1
                                        NXCAMSetup.ToolPathStepType = 0
                                    Case 2
                                        NXCAMSetup.ToolPathStepType = 1
                                    Case Else
                                        NXCAMSetup.ToolPathStepType = 2
                                End Select

                            Catch ex As Exception
                            End Try
                            Try
                                ' Wall cleanup values 0 to 2 are copied one to one; other values
                                ' leave SideClearType as it was.
                                Select Case CInt(ThisCamObjectSurfaceBoundary.WallCleanupType)
                                    Case 0
                                        NXCAMSetup.SideClearType = 0
                                    Case 1
                                        NXCAMSetup.SideClearType = 1
                                    Case 2
                                        NXCAMSetup.SideClearType = 2
                                End Select
                            Catch ex As Exception
                            End Try
                            Try
                                ' Cut angle types 0 and 1 are kept, all others collapse to 2.
                                Select Case CInt(ThisCamObjectSurfaceBoundary.DmboundaryBuilder.CutAngle.Type)
                                    Case 0
                                        NXCAMSetup.CutAngleType = 0
                                    Case 1
                                        NXCAMSetup.CutAngleType = 1
                                    Case Else
                                        NXCAMSetup.CutAngleType = 2
                                End Select
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            End If

            ' Runs the closed-boundary handler directly with empty arguments so the controls
            ' refresh to match the imported state, whichever radio button is checked.
            Call RdbClose_CheckedChanged(dummy, e)

            Try
                ' Feed rates are read for every boundary mode. When no builder was created these
                ' reads throw and the empty catch keeps the previous feed values; a failure on one
                ' feed also skips the feeds after it.
                NXCAMSetup.FedratCut = ThisCamObjectSurfaceBoundary.FeedsBuilder.FeedCutBuilder.Value
                NXCAMSetup.FedratFirstCut = ThisCamObjectSurfaceBoundary.FeedsBuilder.FeedFirstCutBuilder.Value
                NXCAMSetup.FedratStepCut = ThisCamObjectSurfaceBoundary.FeedsBuilder.FeedStepoverBuilder.Value
                NXCAMSetup.FedratEnage = ThisCamObjectSurfaceBoundary.FeedsBuilder.FeedEngageBuilder.Value
                NXCAMSetup.FedratRetract = ThisCamObjectSurfaceBoundary.FeedsBuilder.FeedRetractBuilder.Value
            Catch ex As Exception

            End Try


            ' -1 marks that no linked text group is known; it is replaced below only when the
            ' operation carries the index attribute.
            TheTextLinkCurveGroupIndex = -1

            ' The attribute holds the last group index, not a count, so the loop reads suffixes 0
            ' through that index; a stored value of 1 reads "_0" and "_1". A missing per-group
            ' attribute or a non-numeric index throws into the catch below, which resets the index
            ' and clears ThisReturnContinue.
            If NojectCamOperation.HasUserAttribute("TheTextLinkCurveGroupIndex", NXOpen.NXObject.AttributeType.String, -1) Then
                Try
                    TheTextLinkCurveGroupIndex = CInt(NojectCamOperation.GetUserAttribute("TheTextLinkCurveGroupIndex", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                    For I = 0 To TheTextLinkCurveGroupIndex Step 1
                        TheTextLinkCurveGroupNameStruct(I).TextGroupName = NojectCamOperation.GetUserAttribute("TheTextLinkCurveGroupName_" & I.ToString(), NXOpen.NXObject.AttributeType.String, -1).StringValue
                        TheTextLinkCurveGroupNameStruct(I).MainTitle = NojectCamOperation.GetUserAttribute("TheTextLinkCurveGroupMainTitle_" & I.ToString(), NXOpen.NXObject.AttributeType.String, -1).StringValue
                    Next
                    ' A negative stored index runs the loop zero times and lands in the Else
                    ' branch, which treats the operation as having no valid linked text.
                    If TheTextLinkCurveGroupIndex >= 0 Then

                        Call GetLinkTextCurveBoundary()

                        ' TheTextLinkCurveIndex below zero after the curve lookup means the linked
                        ' text curves could not be found; the user is warned and the import is
                        ' marked as not continuing.
                        If TheTextLinkCurveIndex < 0 Then
                            MsgBox(ThisCamObjectName & "操作中关联的字符已失效！更新文字时，请确认创建了CAM关联信息(注1)。", vbOKOnly + vbExclamation + vbMsgBoxSetForeground, "错误提示")
                            ThisReturnContinue = False
                        End If
                        ' Without a mixed drive the boundary is rebuilt from the text curves
                        ' alone; with a mixed drive the existing mixed boundary curves come first,
                        ' followed by the text curves, in one combined array.
                        If TheMixedDriveMarker = 0 Then
                            Call Set_Close_Opened_BoundaryByGivenCurveTag(TheTextLinkCurveTag, TheTextLinkCurveIndex, False)
                        Else

                            Dim TempTotalTextlinkTag() As Tag
                            Dim TempTotalTextlinkTagIndex As Integer
                            ' Both index values are last indices, so the combined array needs M +
                            ' T + 2 slots, which ReDim to M + T + 1 gives. With M = 2 and T = 3
                            ' the array spans 0 to 6 and the running index ends at 6, which is
                            ' passed on as the last index.
                            ReDim TempTotalTextlinkTag(TheMixedBoundaryClosedAndOpenedCurveIndex + TheTextLinkCurveIndex + 1)
                            TempTotalTextlinkTagIndex = -1
                            For I = 0 To TheMixedBoundaryClosedAndOpenedCurveIndex Step 1
                                TempTotalTextlinkTagIndex += 1
                                TempTotalTextlinkTag(TempTotalTextlinkTagIndex) = TheMixedBoundaryClosedAndOpenedCurveTag(I)

                            Next
                            For I = 0 To TheTextLinkCurveIndex Step 1
                                TempTotalTextlinkTagIndex += 1
                                TempTotalTextlinkTag(TempTotalTextlinkTagIndex) = TheTextLinkCurveTag(I)
                            Next
                            Call Set_Close_Opened_BoundaryByGivenCurveTag(TempTotalTextlinkTag, TempTotalTextlinkTagIndex, False)
                        End If
                    Else
                        If GiveTheReCreateOperWarning = True Then
                            MsgBox(ThisCamObjectName & "操作中关联的字符已失效！更新文字时，请确认创建了CAM关联信息(注2)。", vbOKOnly + vbExclamation + vbMsgBoxSetForeground, "错误提示")
                        End If
                        ThisReturnContinue = False
                    End If
                Catch ex As Exception
                    TheTextLinkCurveGroupIndex = -1
                    If GiveTheReCreateOperWarning = True Then
                        MsgBox(ThisCamObjectName & "操作中关联的字符已失效！更新文字时，请确认创建了CAM关联信息(注3)。", vbOKOnly + vbExclamation + vbMsgBoxSetForeground, "错误提示")
                    End If
                    ThisReturnContinue = False
                End Try
            Else
                If GiveTheReCreateOperWarning = True Then
                    MsgBox("本操作中没有关联任何字符！", vbOKOnly + vbExclamation + vbMsgBoxSetForeground, "错误提示")
                End If
                ThisReturnContinue = False
            End If
            Try
                If thiscamobjecttype = 100 Then
                    ' For operations the form shows the names of the parents in the program,
                    ' geometry, tool and method views; for any other object type the tag is
                    ' treated as an NC group and only its parent name is shown.
                    TextBoxProg.Text = CamOperation.GetParent(NXOpen.CAM.CAMSetup.View.ProgramOrder).Name
                    TextBoxMcs.Text = CamOperation.GetParent(NXOpen.CAM.CAMSetup.View.Geometry).Name
                    TextBoxTool.Text = CamOperation.GetParent(NXOpen.CAM.CAMSetup.View.MachineTool).Name
                    TextBoxMth.Text = CamOperation.GetParent(NXOpen.CAM.CAMSetup.View.MachineMethod).Name
                    If thiscamobjectsubtype = 210 Or thiscamobjectsubtype = 211 Then
                        ' The boundary stock is converted via its string form with Val, which
                        ' reads the leading number and yields 0 if the text does not start with
                        ' one.
                        NXCAMSetup.OffsetBoundary = Val(ThisCamObjectSurfaceBoundary.DmboundaryBuilder.DmBndStock.ToString)
                    End If
                Else
                    Dim NojectCamGroup As NXOpen.CAM.NCGroup = NXOpen.Utilities.NXObjectManager.Get(ThisCamObjectTag)
                    TextBoxProg.Text = NojectCamGroup.GetParent().Name
                End If
            Catch ex As Exception

            End Try

            ' The temporary success message appears only when temporary messages are enabled, no
            ' display thread has started, warnings are on and the import is manual; focus then
            ' returns to this form.
            gate.CloseShowMessageDialog = False
            If Comput.ShowTempMessageBoolean = True Then
                If ThreadShowHasBeenStartID = False Then
                    If GiveTheReCreateOperWarning Then
                        If AutoImportID = False Then
                            Call gate.ShowTempMessage(TextBox_Oper.Text & "的上次设置已成功调入！")
                            Me.Focus()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' A manual import shows the full exception text, while an automatic import only
            ' increments LocalAutoUpdateErrorIndex so a batch can keep running without dialogs.
            If AutoImportID = False Then
                MsgBox("出现错误：" & vbCrLf & ex.ToString)
            Else
                LocalAutoUpdateErrorIndex += 1
            End If
            ThisReturnContinue = False
        Finally
            If thiscamobjecttype = 100 Then
                If thiscamobjectsubtype = 210 Or thiscamobjectsubtype = 211 Then
                    ThisCamObjectSurfaceBoundary.Destroy()
                End If
            End If

        End Try
        ' When the extended parameter form is open it reloads its values so it reflects what was
        ' just imported.
        If Comput.MoreCutParamFormShowID = 1 Then
            ThisMoreCutForm.LoadParam()
        End If
    End Sub

    ''' <summary>
    ''' Recursive walk of a program group: nested groups are descended into and each operation's
    ''' name is appended to ThisOperName at the shared ThisOperIndex, which callers must initialise
    ''' before the first call. Errors from a member are swallowed, ending the walk of that group.
    ''' </summary>
    Private Sub CycleOperationName(ByVal ThisProgGroupTag As Tag)
        Dim I As Integer
        Dim ThisGroupNumber As Integer
        Dim ThisGroupop As Tag() = Nothing
        Dim ThisOperCurrentName As String = ""

        Dim ThisMemberListIsGroupID As Boolean = False

        If ThisProgGroupTag <> NXOpen.Tag.Null Then
            Try
                gate.ufSess.Ncgroup.AskMemberList(ThisProgGroupTag, ThisGroupNumber, ThisGroupop)
                If ThisGroupNumber >= 1 Then
                    ' The member count becomes the last index for the loop, so a count of 3 visits
                    ' members 0 to 2.
                    ThisGroupNumber = ThisGroupNumber - 1
                    For I = 0 To ThisGroupNumber Step 1
                        ThisMemberListIsGroupID = False
                        gate.ufSess.Ncgroup.IsGroup(ThisGroupop(I), ThisMemberListIsGroupID)
                        If ThisMemberListIsGroupID = True Then
                            Call CycleOperationName(ThisGroupop(I))
                        Else
                            gate.ufSess.Obj.AskName(ThisGroupop(I), ThisOperCurrentName)
                            ThisOperIndex = ThisOperIndex + 1
                            ' The array grows one slot at a time with Preserve only after the
                            ' index passes ThisOperConstCount, so earlier names are kept.
                            If ThisOperIndex > ThisOperConstCount Then
                                ReDim Preserve ThisOperName(ThisOperIndex)
                            End If
                            ThisOperName(ThisOperIndex) = ThisOperCurrentName
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Acts only when the extended parameter form is marked as shown: it closes it, clears the
    ''' shown flag, re-enables the local setup label, restores the expand label text and records the
    ''' new state as the last one.
    ''' </summary>
    Private Sub CloseMoreCutForm()
        If Comput.MoreCutParamFormShowID = 1 Then
            ThisMoreCutForm.Close()
            Comput.MoreCutParamFormShowID = 0
            LabelLocalSetup.Enabled = True
            Label_ShowMore.Text = "展开>>>"
            Comput.MoreCutParamFormShowLast = Comput.MoreCutParamFormShowID
        End If
    End Sub
    ''' <summary>
    ''' Both radio handlers share the same body, so whichever fires on a switch the labels follow
    ''' RdbMoreCutParam, and choosing the default parameters closes the extended form.
    ''' </summary>
    Private Sub RdbDefaultCutParam_CheckedChanged(sender As Object, e As EventArgs) Handles RdbDefaultCutParam.CheckedChanged
        If RdbMoreCutParam.Checked = True Then
            Label30.Enabled = False
            LabelLocalSetup.Enabled = True
            LabelLocalSetup.Visible = True
            Label_ShowMore.Enabled = True
            Label_ShowMore.Visible = True
        Else
            Label30.Enabled = True
            LabelLocalSetup.Enabled = False
            LabelLocalSetup.Visible = False
            Label_ShowMore.Enabled = False
            Label_ShowMore.Visible = False
        End If
        If RdbDefaultCutParam.Checked = True Then
            Call CloseMoreCutForm()
        End If
    End Sub

    Private Sub RdbMoreCutParam_CheckedChanged(sender As Object, e As EventArgs) Handles RdbMoreCutParam.CheckedChanged
        If RdbMoreCutParam.Checked = True Then
            Label30.Enabled = False
            LabelLocalSetup.Enabled = True
            LabelLocalSetup.Visible = True
            Label_ShowMore.Enabled = True
            Label_ShowMore.Visible = True
        Else
            Label30.Enabled = True
            LabelLocalSetup.Enabled = False
            LabelLocalSetup.Visible = False
            Label_ShowMore.Enabled = False
            Label_ShowMore.Visible = False
        End If
        If RdbDefaultCutParam.Checked = True Then
            Call CloseMoreCutForm()
        End If
    End Sub


    ''' <summary>
    ''' Each click creates a new modeless settings form owned by this form and reparents it to the
    ''' NX main window through NXOpenUI.
    ''' </summary>
    Private Sub LabelMoreSetup_Click_1(sender As Object, e As EventArgs) Handles LabelMoreSetup.Click
        Dim FormCam As FormCamMoreSetup
        FormCam = New FormCamMoreSetup

        FormCam.Show(Me)
        FormCam.BringToFront()
        NXOpenUI.FormUtilities.ReparentForm(FormCam)
    End Sub

    ''' <summary>
    ''' Shows an advisory message only; it changes no settings.
    ''' </summary>
    Private Sub Label22_Click(sender As Object, e As EventArgs) Handles Label22.Click
        MsgBox("请优先使用加工几何体程序组来设置加工面，不推荐使用本功能！", vbOKOnly + vbExclamation + vbMsgBoxSetForeground, "提示")
    End Sub

    ''' <summary>
    ''' Explains the allowed range for the line split distance entered in TextBoxAutoLineStep; the
    ''' message itself performs no validation.
    ''' </summary>
    Private Sub Label34_Click(sender As Object, e As EventArgs) Handles Label34.Click
        MsgBox("注意！分行距离不能大于行间距，否则无法拆分！ 分行距离取值范围0.05到10毫米，建议取值0.2到1毫米，推荐0.5毫米。 ", vbOKOnly + vbInformation + vbMsgBoxSetForeground, "分行距离取值说明")
    End Sub

    ''' <summary>
    ''' Checking this box clears the separate-character box, whose own handler then runs. The shared
    ''' label and step text box stay enabled while either box is checked, but the out-to-in option
    ''' depends on this box alone.
    ''' </summary>
    Private Sub CheckBoxAutoGetLine_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAutoGetLine.CheckedChanged
        Dim LableEnableBoolean As Boolean = CheckBoxAutoGetLine.Checked
        If LableEnableBoolean = True Then
            CheckBoxSparateChar.Checked = False
        End If
        Label34.Enabled = LableEnableBoolean Or CheckBoxSparateChar.Checked
        TextBoxAutoLineStep.Enabled = LableEnableBoolean Or CheckBoxSparateChar.Checked
        CheckBoxFromOutToIn.Enabled = LableEnableBoolean
    End Sub
    ''' <summary>
    ''' Mirror of the auto-line handler: checking it clears the auto-line box, enables the preview
    ''' and slant-angle controls, and keeps the shared step controls enabled while either box is
    ''' checked.
    ''' </summary>
    Private Sub CheckBoxSparateChar_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxSparateChar.CheckedChanged
        Dim LableEnableBoolean As Boolean = CheckBoxSparateChar.Checked
        If LableEnableBoolean = True Then
            CheckBoxAutoGetLine.Checked = False

        End If
        LabelPreview.Enabled = LableEnableBoolean
        Label4.Enabled = LableEnableBoolean
        TextBoxDivCharFrameSlantAngle.Enabled = LableEnableBoolean
        Label34.Enabled = LableEnableBoolean Or CheckBoxAutoGetLine.Checked
        TextBoxAutoLineStep.Enabled = LableEnableBoolean Or CheckBoxAutoGetLine.Checked
    End Sub
End Class
