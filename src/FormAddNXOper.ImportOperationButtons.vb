' Imports machining parameters and drive geometry from the CAM object selected in the NX operation
' navigator back into this form. LabelImportLastOperation_Click checks the first selected node and
' reads its "MixedDriveMarker" attribute. It then sends the import to the mixed-drive import, the
' automatic import or the manual import, and both button handlers read the navigator selection
' again on their own. Every import path requires the "CheckBoxBufferOper" attribute on the object.
' Recovered curves go into form-level arrays (TheMixedBoundaryClosedAndOpenedCurveTag,
' TheTextLinkCurveTag), and cutter-library entries fill the feed and spindle settings.
Option Compare Text

Imports System.io.Ports
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.Math

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

#Region "导入NX操作"
    ''' <summary>
    ''' Decides which import path fits the first selected navigator node. A node that is not a group
    ''' must not be a divided operation, and a group must report object type 121 from
    ''' AskTypeAndSubtype. Otherwise the user is told and nothing is imported. Every early exit
    ''' skips the final FlashStartOrStop call.
    ''' </summary>
    Private Sub LabelImportLastOperation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelImportLastOperation.Click
        Dim NumberSelected As Integer
        Dim SelectedTag() As Tag
        Dim IsGroup As Boolean = False
        Dim TheCamOperationTag As Tag = 0
        Dim theString As String = ""

        Dim ThisCamObject As NXOpen.CAM.CAMObject
        ' Reset before any validation, so it is cleared even when the import is later refused.
        LocalFlashTimeNum = -1

        Try
            ufSess.UiOnt.AskSelectedNodes(NumberSelected, SelectedTag)
            If NumberSelected <= 0 Then
                MsgBox("没有选中任何程序组或者操作！")
                TheCamOperationTag = 0
                Exit Sub
            Else
                ' Only the first selected node is used; any further selections are ignored.
                TheCamOperationTag = SelectedTag(0)
                ufSess.Ncgroup.IsGroup(SelectedTag(0), IsGroup)
                If IsGroup = False Then
                    ' The direct cast expects an Operation; a node that fails the cast ends in the
                    ' Catch and is shown as a message.
                    If CType(NXObjectManager.Get(TheCamOperationTag), NXOpen.CAM.Operation).IsDivided = True Then
                        MsgBox("不能导入分段后的操作，请选择原始操作！")
                        Exit Sub
                    End If
                Else
                    Dim [cType], cSubType As Integer
                    ufSess.Obj.AskTypeAndSubtype(TheCamOperationTag, [cType], cSubType)
                    If [cType] <> 121 Then
                        MsgBox("此处，只能导入程序顺序组或者加工操作！")
                        Exit Sub
                    End If
                End If
                ufSess.Obj.AskName(TheCamOperationTag, theString)
                TextBox_Oper.Text = theString
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' The previous drive-curve selection is cleared before the new object's data is read.
        ClearLastSelectDriveCurve()
        ThisCamObject = NXObjectManager.Get(TheCamOperationTag)

        ' Reset to 0 so an object without the attribute takes the non-mixed path; the stored
        ' string is converted implicitly when assigned and compared.
        TheMixedDriveMarker = 0
        If ThisCamObject.HasUserAttribute("MixedDriveMarker", NXOpen.NXObject.AttributeType.String, -1) Then
            TheMixedDriveMarker = ThisCamObject.GetUserAttribute("MixedDriveMarker", NXOpen.NXObject.AttributeType.String, -1).StringValue
        End If

        If TheMixedDriveMarker = 0 Then
            ' Objects carrying TheTextLinkCurveGroupIndex go through the automatic import. The
            ' chosen handler reads the navigator selection again instead of reusing ThisCamObject.
            If ThisCamObject.HasUserAttribute("TheTextLinkCurveGroupIndex", NXOpen.NXObject.AttributeType.String, -1) Then
                BtnImportAutoOperation_Click(sender, e)
            Else
                BtnImportOperation_Click(sender, e)
            End If
        Else
            ' A literal True is passed for the ByRef result, so the success flag computed there is
            ' discarded here.
            ImportMixedDriveParam(ThisCamObject, True)
        End If
        ProgressWrapAutoExit = False
        FlashStartOrStop()
    End Sub

    ''' <summary>
    ''' ThisReturnValue becomes True when either a valid boundary curve was recovered or ProcessFlag
    ''' comes back True. If the object lacks CheckBoxBufferOper, it is left untouched.
    ''' </summary>
    Private Sub ImportMixedDriveParam(ByVal ThisCamObject As NXOpen.CAM.CAMObject, ByRef ThisReturnValue As Boolean)
        Dim ImportBoundaryOK As Boolean = True

        If ThisCamObject.HasUserAttribute("CheckBoxBufferOper", NXOpen.NXObject.AttributeType.String, -1) = False Then
            MsgBox("选择的目标没有设置加工参数！ ", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        ' The radio buttons are tested only after this call, so any state it restores from the
        ' object decides which boundary kind is loaded.
        GetAttribParamFromCamObject(ThisCamObject)

        '======the following code execute the import of boundary==========
        TheMixedBoundaryClosedAndOpenedCurveIndex = -1

        ' Open boundaries and plain curves share the "OpenMixedBoundary" attribute. The helper
        ' returns the last index of all stored tags and the last index of those still valid, and
        ' only entries up to the valid index are copied. Example: all index 5 and valid index 3
        ' copy four tags, and the warning reports 2 missing.
        If RdbOpen.Checked Or RdbCurve.Checked Then
            TheCurrentSelectedBoundaryOpenState = True
            '导入开边界
            Dim OpenedBoundaryAllTag() As Tag = Nothing
            Dim OpenedBoundaryAllIndex As Integer
            Dim OpendBoundaryValidCurveIndex As Integer = -1

            GetBoundaryTagByHandleAttrib(ThisCamObject, "OpenMixedBoundary", OpenedBoundaryAllTag, OpenedBoundaryAllIndex, OpendBoundaryValidCurveIndex)

            ' A valid index of -1 means nothing usable was found, so the open highlight is removed
            ' and the boundary import counts as failed.
            If OpendBoundaryValidCurveIndex >= 0 Then
                ReDim TheMixedBoundaryClosedAndOpenedCurveTag(OpendBoundaryValidCurveIndex)
                TheMixedBoundaryClosedAndOpenedCurveIndex = OpendBoundaryValidCurveIndex
                For ii = 0 To OpendBoundaryValidCurveIndex
                    TheMixedBoundaryClosedAndOpenedCurveTag(ii) = OpenedBoundaryAllTag(ii)
                Next
                If (OpendBoundaryValidCurveIndex <> OpenedBoundaryAllIndex) Then
                    If GiveTheReCreateOperWarning = True Then
                        MsgBox(("非参数开曲线没有完全导入！没有导入的曲线数量： " + (OpenedBoundaryAllIndex - OpendBoundaryValidCurveIndex).ToString), MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                    End If
                End If
            Else
                UnHighLightOpenedBoundary()
                ImportBoundaryOK = False
            End If
            ' Set whether or not any curve was recovered.
            NXCAMSetup.CurveNC_manu = True
        End If

        ' Same procedure, reading point-drive geometry from "DrillArcMixedDrive". Every block
        ' rebuilds the same shared array, so a later checked block would replace an earlier one's
        ' result.
        If RdbDrillOper.Checked Then '导入点驱动
            TheCurrentSelectedBoundaryOpenState = True
            Dim OpenedBoundaryAllTag() As Tag = Nothing
            Dim OpenedBoundaryAllIndex As Integer
            Dim OpendBoundaryValidCurveIndex As Integer = -1

            GetBoundaryTagByHandleAttrib(ThisCamObject, "DrillArcMixedDrive", OpenedBoundaryAllTag, OpenedBoundaryAllIndex, OpendBoundaryValidCurveIndex)

            If OpendBoundaryValidCurveIndex >= 0 Then
                ReDim TheMixedBoundaryClosedAndOpenedCurveTag(OpendBoundaryValidCurveIndex)
                TheMixedBoundaryClosedAndOpenedCurveIndex = OpendBoundaryValidCurveIndex
                For ii = 0 To OpendBoundaryValidCurveIndex
                    TheMixedBoundaryClosedAndOpenedCurveTag(ii) = OpenedBoundaryAllTag(ii)
                Next
                If (OpendBoundaryValidCurveIndex <> OpenedBoundaryAllIndex) Then
                    If GiveTheReCreateOperWarning = True Then
                        MsgBox(("点驱动几何体没有完全导入！没有导入的几何体数量： " + (OpenedBoundaryAllIndex - OpendBoundaryValidCurveIndex).ToString), MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                    End If
                End If
            Else
                UnHighLightOpenedBoundary()
                ImportBoundaryOK = False
            End If
            NXCAMSetup.CurveNC_manu = True
        End If


        ' Closed boundaries come from "CloseMixedBoundary" and set the open state to False. Only
        ' this block has its own Try: on an exception ugCurveNum becomes -1, and the shared index
        ' stays -1 if the failure comes before a valid curve is recorded.
        If RdbClose.Checked Then
            Dim ClosedBoundaryAllTag() As Tag = Nothing
            Dim ClosedBoundaryAllIndex As Integer = -1
            Dim ClosedBoundaryValidCurveIndex As Integer = -1

            TheCurrentSelectedBoundaryOpenState = False
            '导入闭边界
            Try
                ClosedBoundaryAllIndex = -1
                ClosedBoundaryValidCurveIndex = -1
                TheMixedBoundaryClosedAndOpenedCurveIndex = -1
                GetBoundaryTagByHandleAttrib(ThisCamObject, "CloseMixedBoundary", ClosedBoundaryAllTag, ClosedBoundaryAllIndex, ClosedBoundaryValidCurveIndex)
                If ClosedBoundaryValidCurveIndex >= 0 Then
                    TheMixedBoundaryClosedAndOpenedCurveIndex = ClosedBoundaryValidCurveIndex
                    ReDim TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex)
                    For Ijk = 0 To ClosedBoundaryValidCurveIndex
                        TheMixedBoundaryClosedAndOpenedCurveTag(Ijk) = ClosedBoundaryAllTag(Ijk)
                    Next
                    If (ClosedBoundaryValidCurveIndex <> ClosedBoundaryAllIndex) Then
                        If GiveTheReCreateOperWarning = True Then
                            MsgBox(("非参数封闭边界没有完全导入！没有导入的外边界曲线数量： " + (ClosedBoundaryAllIndex - ClosedBoundaryValidCurveIndex).ToString), MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                        End If
                    End If
                Else
                    UnHighLightClosedBoundary()
                    ImportBoundaryOK = False
                End If
                NXCAMSetup.CurveNC_manu = True
            Catch ex As Exception
                ugCurveNum = -1
            End Try
        End If


        Dim ProcessFlag As Boolean = True
        ' The main parameter import runs even when no boundary curve was recovered.
        ImportCAMParamToMainFormAuto(False, ThisCamObject.Tag, ProcessFlag)
        ThisReturnValue = ImportBoundaryOK Or ProcessFlag
    End Sub

    ''' <summary>
    ''' Looks up the tool in TextBoxTool in the cutter library; the entry is an underscore-separated
    ''' string. Field 1 feeds cut, first cut and step cut, field 2 is the spindle speed and field 3
    ''' the layer depth; field 0 is not read. Example: "x_1200_8000_0.3" gives feed 1200, spindle
    ''' 8000 and layer depth "0.3".
    ''' </summary>
    Private Sub SetupEvveTixMouldParam()
        Dim ThisToolnumber As Integer = GetToolNumberFroomTool(TextBoxTool.Text)

        If TheReadCutterLibCollection.Contains(ThisToolnumber.ToString) = True Then
            Dim [ParamArray]() As String

            [ParamArray] = TheReadCutterLibCollection(ThisToolnumber.ToString).ToString.Split("_")

            ' An entry with fewer than four fields raises IndexOutOfRangeException here.
            TextBoxLayerDepth.Text = [ParamArray](3)

            ' Val reads the leading number of the field and yields 0 for non-numeric text.
            NXCAMSetup.FedratCut = Val([ParamArray](1))
            NXCAMSetup.FedratFirstCut = NXCAMSetup.FedratCut
            NXCAMSetup.FedratStepCut = NXCAMSetup.FedratCut

            NXCAMSetup.SpindleSpeed = Val([ParamArray](2))
            ' When MoreCutParamFormShowID is 1, the ThisMoreCutForm text boxes are kept in step
            ' with the values just set.
            If MoreCutParamFormShowID = 1 Then
                ThisMoreCutForm.TextBoxSpindleSpeed.Text = [ParamArray](2)
                ThisMoreCutForm.TextBoxCutFedrat.Text = [ParamArray](1)
                ThisMoreCutForm.TextBoxStepCutFedrat.Text = [ParamArray](1)
                ThisMoreCutForm.TextBoxFirstCutFedrat.Text = [ParamArray](1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Manual import: takes the first selected node without the group or divided checks of the
    ''' label handler and passes its tag to ImportCAMParamToMainFormUsedByManu.
    ''' </summary>
    Private Sub BtnImportOperation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImportOperation.Click
        Dim NumberSelected As Integer
        Dim SelectedTag() As Tag
        Dim IsGroup As Boolean = False
        Dim TheCamOperationTag As Tag = 0
        Dim theString As String = ""
        Dim ThisCamObject As NXOpen.CAM.CAMObject = Nothing

        Try
            ufSess.UiOnt.AskSelectedNodes(NumberSelected, SelectedTag)
            If NumberSelected <= 0 Then
                MsgBox("没有选中任何操作！")
                TheCamOperationTag = 0
                Exit Sub
            Else
                ufSess.Ncgroup.IsGroup(SelectedTag(0), IsGroup)
                TheCamOperationTag = SelectedTag(0)
                ' The assignment is inside the Try, so a node that is not a CAMObject is shown as
                ' a message rather than reaching the attribute check.
                ThisCamObject = NXObjectManager.Get(TheCamOperationTag)
                ufSess.Obj.AskName(TheCamOperationTag, theString)
                TextBox_Oper.Text = theString
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Set False before the attribute check, the opposite of GetLinkTextCurveBoundary, so it is
        ' cleared even if the import is then refused.
        NXCAMSetup.UpdateLinkToCurve = False

        If ThisCamObject.HasUserAttribute("CheckBoxBufferOper", NXOpen.NXObject.AttributeType.String, -1) = False Then
            MsgBox("选择的目标没有设置加工参数！ ", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        Dim TheReturnValue As Boolean = True
        ImportCAMParamToMainFormUsedByManu(False, TheCamOperationTag, TheReturnValue)
    End Sub

    ''' <summary>
    ''' Automatic import: same selection handling, but it resets LocalAutoUpdateErrorIndex first and
    ''' calls ImportCAMParamToMainFormAuto. It leaves UpdateLinkToCurve as it was.
    ''' </summary>
    Private Sub BtnImportAutoOperation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImportAutoOperation.Click
        Dim NumberSelected As Integer
        Dim SelectedTag() As Tag
        Dim IsGroup As Boolean = False
        Dim TheCamOperationTag As Tag = 0
        Dim theString As String = ""
        Dim ThisCamObject As NXOpen.CAM.CAMObject = Nothing

        Try
            LocalAutoUpdateErrorIndex = 0
            ufSess.UiOnt.AskSelectedNodes(NumberSelected, SelectedTag)
            If NumberSelected <= 0 Then
                MsgBox("没有选中任何操作！")
                TheCamOperationTag = 0
                Exit Sub
            Else
                ufSess.Ncgroup.IsGroup(SelectedTag(0), IsGroup)
                TheCamOperationTag = SelectedTag(0)
                ThisCamObject = NXObjectManager.Get(TheCamOperationTag)
                ufSess.Obj.AskName(TheCamOperationTag, theString)
                TextBox_Oper.Text = theString
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        If ThisCamObject.HasUserAttribute("CheckBoxBufferOper", NXOpen.NXObject.AttributeType.String, -1) = False Then
            MsgBox("选择的目标没有设置加工参数！ ", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        Dim ProcessFlag As Boolean = True
        ' The returned ProcessFlag is not examined here.
        ImportCAMParamToMainFormAuto(False, TheCamOperationTag, ProcessFlag)
    End Sub

    ''' <summary>
    ''' Collects the curve tags of each text-link group named in TheTextLinkCurveGroupNameStruct,
    ''' entries 0 to TheTextLinkCurveGroupIndex, and copies each group's name and main title into
    ''' NXCAMSetup. A group member is taken only when its MyCurveMainTitle_ByTelvizo1990 attribute
    ''' matches that group's main title.
    ''' </summary>
    Private Sub GetLinkTextCurveBoundary()
        Dim LinkTextGroupNum As Integer
        Dim TextGroupObj As Group = Nothing
        Dim TextGroupTag As Tag = 0
        Dim GroupHandleNum As Integer = -1
        Dim tempGroupNum As Integer
        Dim GroupMemberTag() As Tag
        Dim LocalNxObject As NXOpen.NXObject

        '汉字变量
        NXCAMSetup.UpdateLinkToCurve = True
        NXCAMSetup.TheLinkObjIndex = TheTextLinkCurveGroupIndex


        ' The buffer starts with 72001 slots and the index at -1. The final ReDim Preserve trims
        ' it to the used length, which is a zero-length array when nothing matched.
        ReDim TheTextLinkCurveTag(72000)
        TheTextLinkCurveIndex = -1


        For LinkTextGroupNum = 0 To TheTextLinkCurveGroupIndex
            TextGroupTag = NULL_TAG
            ' Searching from NULL_TAG returns the first object with that name; a group that cannot
            ' be found is skipped without a message.
            ufSess.Obj.CycleByName(TheTextLinkCurveGroupNameStruct(LinkTextGroupNum).TextGroupName, TextGroupTag)

            If TextGroupTag = NULL_TAG Then

            Else
                TextGroupObj = CType(NXObjectManager.Get(TextGroupTag), Group)

                ' The "_AllIndex" attribute gives the group's stored last index. Groups without it
                ' contribute no curves, and their names are not copied into NXCAMSetup.
                If TextGroupObj.HasUserAttribute((TheTextLinkCurveGroupNameStruct(LinkTextGroupNum).MainTitle + "_AllIndex"), NXOpen.NXObject.AttributeType.String, -1) Then
                    GroupHandleNum = TextGroupObj.GetUserAttribute((TheTextLinkCurveGroupNameStruct(LinkTextGroupNum).MainTitle + "_AllIndex"), NXOpen.NXObject.AttributeType.String, -1).StringValue
                    '----------取得组中闭边界的Tag值--------------

                    NXCAMSetup.TheTextLineGroupName(LinkTextGroupNum) = TheTextLinkCurveGroupNameStruct(LinkTextGroupNum).TextGroupName
                    NXCAMSetup.ThetextLinkCurveMainTitle_ByTelvizo1990(LinkTextGroupNum) = TheTextLinkCurveGroupNameStruct(LinkTextGroupNum).MainTitle

                    '----------开始获得与第INum个组有关的边界----------
                    If (TheTextLinkCurveIndex + GroupHandleNum + 1) > 72000 Then
                        ' Example: with the index at 71990 and GroupHandleNum 20, the sum 72011
                        ' exceeds 72000, so the array grows to upper bound 72011 and keeps the
                        ' existing tags.
                        ReDim Preserve TheTextLinkCurveTag(TheTextLinkCurveIndex + GroupHandleNum + 1)
                    End If
                    GroupMemberTag = Nothing
                    tempGroupNum = -1
                    ufSess.Group.AskGroupData(TextGroupTag, GroupMemberTag, tempGroupNum)
                    ' AskGroupData returns a count, so it is decremented to the last member index;
                    ' an empty group gives -1 and the loop does not run.
                    tempGroupNum -= 1
                    For ool = 0 To tempGroupNum
                        LocalNxObject = CType(NXObjectManager.Get(GroupMemberTag(ool)), NXObject)
                        If LocalNxObject.HasUserAttribute(("MyCurveMainTitle_ByTelvizo1990"), NXOpen.NXObject.AttributeType.String, -1) Then
                            ' With Option Compare Text in force, StrComp compares
                            ' case-insensitively here, and 0 means the titles are equal.
                            If (StrComp(LocalNxObject.GetUserAttribute(("MyCurveMainTitle_ByTelvizo1990"), NXOpen.NXObject.AttributeType.String, -1).StringValue, NXCAMSetup.ThetextLinkCurveMainTitle_ByTelvizo1990(LinkTextGroupNum)) = 0) Then
                                TheTextLinkCurveIndex += 1
                                TheTextLinkCurveTag(TheTextLinkCurveIndex) = GroupMemberTag(ool)
                                ' Depth attributes are read for every matching curve, so the last
                                ' such curve decides the text boxes. HZK_Normal_BottomBoltDepth
                                ' overrides HZK_Normal_Depth in TextBoxDepth when both exist.
                                If LocalNxObject.HasUserAttribute(("HZK_Normal_Depth"), NXOpen.NXObject.AttributeType.String, -1) Then
                                    Me.TextBoxDepth.Text = LocalNxObject.GetUserAttribute(("HZK_Normal_Depth"), NXOpen.NXObject.AttributeType.String, -1).StringValue
                                End If

                                If LocalNxObject.HasUserAttribute(("HZK_Normal_BottomBoltDepth"), NXOpen.NXObject.AttributeType.String, -1) Then
                                    Me.TextBoxDepth.Text = LocalNxObject.GetUserAttribute(("HZK_Normal_BottomBoltDepth"), NXOpen.NXObject.AttributeType.String, -1).StringValue
                                End If

                                If LocalNxObject.HasUserAttribute(("HZK_Normal_BottomOffset_Depth"), NXOpen.NXObject.AttributeType.String, -1) Then
                                    Me.TextBoxOperationDepthOffset.Text = LocalNxObject.GetUserAttribute(("HZK_Normal_BottomOffset_Depth"), NXOpen.NXObject.AttributeType.String, -1).StringValue
                                End If

                            End If
                        End If
                    Next
                End If
                '----------结束获得与第INum个组有关的边界----------
            End If
        Next
        ReDim Preserve TheTextLinkCurveTag(TheTextLinkCurveIndex)
    End Sub
#End Region
End Class
