' Restores and edits the state the form keeps for one Hzk piece: its boundary curves, the bodies
' and faces built from them, hole arcs, QiCao curves and a width line. Objects are persisted as
' tag handles in user attributes, both on a CAM program group and on the first boundary curve.
' Each list has an "_Index" attribute holding the last array index, plus one numbered attribute
' per element. BtnImportExistDalbezoParam_Click reads the group, then GetLastHzkBodyFromBoundary
' and GetHzkParamFromBoundary read the first curve, while BtnSelectCurve_Click starts a fresh
' boundary and clears the dependent arrays. ChkHilight_CheckedChanged toggles display highlight on
' whichever arrays are currently filled.
Imports NXOpen.UF

Partial Public Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the body arrays from handles stored on LocalHzkBoubdaryCurve(0), which must already
    ''' be loaded; every attribute in this method is read from that element. Each "_Index" attribute
    ''' holds the last index, not a count: a value of "2" gives a three-element array filled from
    ''' the attributes with suffixes _0, _1 and _2. The string value converts implicitly to Integer.
    ''' </summary>
    Private Sub GetLastHzkBodyFromBoundary(ByVal ThisBoundaryCurve As NXOpen.Curve)
        Dim i As Integer
        Dim BodySumNumber As Integer
        Dim BodySumNumber2 As Integer
        Dim ReadTagInfo As NXOpen.Tag
        ReadTagInfo = 0

        ' The M and R arrays start as Nothing, so any list that fails to read below is left empty
        ' rather than holding objects from a previous piece.
        LocalBody_Hzk_M1 = Nothing
        LocalBody_Hzk_M2 = Nothing
        LocalBody_Hzk_R1 = Nothing
        LocalBody_Hzk_R2 = Nothing

        LocalBody_Hzk_M1 = Nothing
        LocalBody_Hzk_M2 = Nothing
        LocalBody_Hzk_R1 = Nothing
        LocalBody_Hzk_R2 = Nothing

        Try
            ' M1 and R1 are read without a presence check. If either attribute is missing, the
            ' exception jumps to the empty Catch and skips every later read in this Try, so a
            ' missing M1 also leaves the R arrays empty. A failure partway through a loop leaves
            ' the remaining slots Nothing.
            BodySumNumber = LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalBody_Hzk_M1_Index", NXOpen.NXObject.AttributeType.String, -1).StringValue
            ReDim LocalBody_Hzk_M1(BodySumNumber)
            For i = 0 To BodySumNumber
                ReadOneHandleStringInfo_From_NXObject(LocalHzkBoubdaryCurve(0), ReadTagInfo, "LocalBody_Hzk_M1_" & i.ToString)
                LocalBody_Hzk_M1(i) = NXOpen.Utilities.NXObjectManager.Get(ReadTagInfo)
            Next
            ' M2 and R2 are optional and are read only when their index attribute exists.
            If LocalHzkBoubdaryCurve(0).HasUserAttribute("LocalBody_Hzk_M2_Index", NXOpen.NXObject.AttributeType.String, -1) = True Then
                BodySumNumber = LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalBody_Hzk_M2_Index", NXOpen.NXObject.AttributeType.String, -1).StringValue
                ReDim LocalBody_Hzk_M2(BodySumNumber)
                For i = 0 To BodySumNumber
                    ReadOneHandleStringInfo_From_NXObject(LocalHzkBoubdaryCurve(0), ReadTagInfo, "LocalBody_Hzk_M2_" & i.ToString)
                    LocalBody_Hzk_M2(i) = NXOpen.Utilities.NXObjectManager.Get(ReadTagInfo)
                Next
            End If
            BodySumNumber = LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalBody_Hzk_R1_Index", NXOpen.NXObject.AttributeType.String, -1).StringValue
            ReDim LocalBody_Hzk_R1(BodySumNumber)
            For i = 0 To BodySumNumber
                ReadOneHandleStringInfo_From_NXObject(LocalHzkBoubdaryCurve(0), ReadTagInfo, "LocalBody_Hzk_R1_" & i.ToString)
                LocalBody_Hzk_R1(i) = NXOpen.Utilities.NXObjectManager.Get(ReadTagInfo)
            Next
            If LocalHzkBoubdaryCurve(0).HasUserAttribute("LocalBody_Hzk_R2_Index", NXOpen.NXObject.AttributeType.String, -1) = True Then
                BodySumNumber = LocalHzkBoubdaryCurve(0).GetUserAttribute("LocalBody_Hzk_R2_Index", NXOpen.NXObject.AttributeType.String, -1).StringValue
                ReDim LocalBody_Hzk_R2(BodySumNumber)
                For i = 0 To BodySumNumber
                    ReadOneHandleStringInfo_From_NXObject(LocalHzkBoubdaryCurve(0), ReadTagInfo, "LocalBody_Hzk_R2_" & i.ToString)
                    LocalBody_Hzk_R2(i) = NXOpen.Utilities.NXObjectManager.Get(ReadTagInfo)
                Next
            End If

        Catch ex As Exception

        End Try
        ' K1 and K2 sit in their own Try, so a failure in the block above does not stop them from
        ' loading. This method does not reset them first, so if this block fails they keep
        ' whatever they held before the call.
        Try
            BodySumNumber2 = LocalHzkBoubdaryCurve(0).GetUserAttribute("ThisBody_Hzk_K1_Index", NXOpen.NXObject.AttributeType.String, -1).StringValue
            ReDim LocalBody_Hzk_K1(BodySumNumber2)
            For i = 0 To BodySumNumber2
                ReadOneHandleStringInfo_From_NXObject(LocalHzkBoubdaryCurve(0), ReadTagInfo, "ThisBody_Hzk_K1_" & i.ToString)
                LocalBody_Hzk_K1(i) = NXOpen.Utilities.NXObjectManager.Get(ReadTagInfo)
            Next

            BodySumNumber2 = LocalHzkBoubdaryCurve(0).GetUserAttribute("ThisBody_Hzk_K2_Index", NXOpen.NXObject.AttributeType.String, -1).StringValue
            ReDim LocalBody_Hzk_K2(BodySumNumber2)
            For i = 0 To BodySumNumber2
                ReadOneHandleStringInfo_From_NXObject(LocalHzkBoubdaryCurve(0), ReadTagInfo, "ThisBody_Hzk_K2_" & i.ToString)
                LocalBody_Hzk_K2(i) = NXOpen.Utilities.NXObjectManager.Get(ReadTagInfo)
            Next

            ' The bottom face is looked up only when the M1 index exists; a zero tag leaves
            ' CM_BotFaceObj with its current value.
            If LocalHzkBoubdaryCurve(0).HasUserAttribute("LocalBody_Hzk_M1_Index", NXOpen.NXObject.AttributeType.String, -1) = True Then
                Dim CM_BotFaceObjTag As NXOpen.Tag
                CM_BotFaceObjTag = 0
                ReadOneHandleStringInfo_From_NXObject(LocalHzkBoubdaryCurve(0), CM_BotFaceObjTag, "CM_BotFaceObj")
                If CM_BotFaceObjTag <> 0 Then
                    CM_BotFaceObj = NXOpen.Utilities.NXObjectManager.Get(CM_BotFaceObjTag)
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Delegates directly; all solid creation happens in CreateSolidHzk.
    ''' </summary>
    Private Sub LabelCreateHzkSolidBody_Click(sender As Object, e As EventArgs) Handles LabelCreateHzkSolidBody.Click
        CreateSolidHzk()
    End Sub

    ''' <summary>
    ''' Tab index maps to navigator view: 0 program order, 1 geometry, 2 machine (tool tab), 3
    ''' method (process tab). Any other index only refreshes.
    ''' </summary>
    Private Sub TabControlGroupSetup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlGroupSetup.SelectedIndexChanged
        ' Exceptions from the navigator calls are swallowed, so a tab change never surfaces an
        ' error; the navigator is refreshed both before and after the view switch.
        Try
            ufSess.UiOnt.Refresh()
            If TabControlGroupSetup.SelectedIndex = 0 Then
                ufSess.UiOnt.SwitchView(UFUiOnt.TreeMode.Order)
            End If
            If TabControlGroupSetup.SelectedIndex = 1 Then
                ufSess.UiOnt.SwitchView(UFUiOnt.TreeMode.Geometry)
            End If
            If TabControlGroupSetup.SelectedIndex = 2 Then
                ufSess.UiOnt.SwitchView(UFUiOnt.TreeMode.Machine)
            End If
            If TabControlGroupSetup.SelectedIndex = 3 Then
                ufSess.UiOnt.SwitchView(UFUiOnt.TreeMode.Method)
            End If
            ufSess.UiOnt.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reloads every saved setting of a previously created piece from the program group named by
    ''' the selected navigator node. SetContorlFaceColor runs on every path that enters the outer
    ''' Try.
    ''' </summary>
    Private Sub BtnImportExistDalbezoParam_Click(sender As Object, e As EventArgs) Handles BtnImportExistDalbezoParam.Click
        Dim CamGroup As NXOpen.CAM.NCGroup = Nothing
        Dim RootCamGroup As NXOpen.CAM.NCGroup = Nothing
        Dim ThisTextBoxObj As TextBox
        ThisTextBoxObj = TextBoxHzkName
        ' The text box is passed through a local and written back so GetTextBoxNameBySelectedNode
        ' can set the name from the current selection; the group is then searched by that text
        ' under the program-order root.
        GetTextBoxNameBySelectedNode(ThisTextBoxObj)
        TextBoxHzkName = ThisTextBoxObj

        RootCamGroup = TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.ProgramOrder)
        SearchCamGroupByName(TextBoxHzkName.Text, RootCamGroup, CamGroup)
        ' This exit happens before any state is cleared, so the form keeps the piece it had.
        If CamGroup Is Nothing Then
            MsgBox("请选择活字块程序组。", vbExclamation + vbMsgBoxSetForeground, "提示")
            Exit Sub
        End If

        ' All stored object arrays and indexes are reset before reading, so nothing from a piece
        ' loaded earlier can mix with this one.
        LocalBody_Hzk_M1 = Nothing
        LocalBody_Hzk_M2 = Nothing
        LocalBody_Hzk_R1 = Nothing
        LocalBody_Hzk_R2 = Nothing
        LocalBody_Hzk_K1 = Nothing
        LocalBody_Hzk_K2 = Nothing

        LocalSideFace_Hzk_M1 = Nothing
        LocalSideFace_Hzk_M2 = Nothing
        LocalSideFace_Hzk_R1 = Nothing
        LocalSideFace_Hzk_R2 = Nothing
        LocalSideFace_Hzk_K1 = Nothing
        LocalSideFace_Hzk_K2 = Nothing
        LocalHzkHoleArcObj = Nothing
        LocalHzkQiCaoIndex = -1
        LocalHzkQiCaoCurve = Nothing

        LocalBody_Hzk_M1 = Nothing
        LocalBody_Hzk_M2 = Nothing
        LocalBody_Hzk_R1 = Nothing
        LocalBody_Hzk_R2 = Nothing
        LocalBody_Hzk_K1 = Nothing
        LocalBody_Hzk_K2 = Nothing

        LocalSideFace_Hzk_M1 = Nothing
        LocalSideFace_Hzk_M2 = Nothing
        LocalSideFace_Hzk_R1 = Nothing
        LocalSideFace_Hzk_R2 = Nothing
        LocalSideFace_Hzk_K1 = Nothing
        LocalSideFace_Hzk_K2 = Nothing
        LocalHzkHoleArcObj = Nothing
        LocalHzkHoleArcIndex = -1
        LocalHzkBoundaryIndex = -1


        Try
            LocalHzkBoundaryIndex = -1
            ' The boundary index attribute marks a group written by this tool; groups without it
            ' are rejected before any curve is read.
            If CamGroup.HasUserAttribute("LocalHzkBoundaryIndex", NXOpen.NXObject.AttributeType.String, -1) = False Then
                MsgBox("选择的程序组不包含活字块信息，请选择活字块专用程序组！", vbExclamation + vbMsgBoxSetForeground, "提示")
                Exit Sub
            End If
            Dim i As Integer
            Dim ReadTagInfo As NXOpen.Tag
            ReadTagInfo = 0
            ' Uses the same last-index convention, so "0" means a single boundary curve. A zero
            ' tag or an exception aborts the whole import with the boundary cleared and its index
            ' set to -1, because every later step reads from LocalHzkBoubdaryCurve(0).
            LocalHzkBoundaryIndex = CamGroup.GetUserAttribute("LocalHzkBoundaryIndex", NXOpen.NXObject.AttributeType.String, -1).StringValue
            ReDim LocalHzkBoubdaryCurve(LocalHzkBoundaryIndex)
            Try
                For i = 0 To LocalHzkBoundaryIndex
                    ReadOneHandleStringInfo_From_NXObject(CamGroup, ReadTagInfo, "LocalHzkBoubdaryCurve_" & i.ToString)
                    If ReadTagInfo = 0 Then
                        LocalHzkBoubdaryCurve = Nothing
                        LocalHzkBoubdaryCurve = Nothing
                        LocalHzkBoundaryIndex = -1
                        MsgBox("活字块轮廓曲线读入失败！请重新选择轮廓曲线，或者删除本活字块全部操作并重新创建。", vbExclamation + vbMsgBoxSetForeground, "提示")
                        Exit Sub
                    End If
                    LocalHzkBoubdaryCurve(i) = NXOpen.Utilities.NXObjectManager.Get(ReadTagInfo)
                Next
            Catch ex As Exception
                LocalHzkBoubdaryCurve = Nothing
                LocalHzkBoubdaryCurve = Nothing
                LocalHzkBoundaryIndex = -1
                MsgBox("活字块轮廓曲线读入失败！请重新选择轮廓曲线，或者删除本活字块全部操作并重新创建。", vbExclamation + vbMsgBoxSetForeground, "提示")
                Exit Sub
            End Try

            ' Each following section has its own Try with an empty Catch, so one missing or
            ' unreadable piece of data does not stop the others from loading.
            Try
                If LocalHzkBoubdaryCurve(0).HasUserAttribute("LocalBody_Hzk_M1_Index", NXOpen.NXObject.AttributeType.String, -1) = True Then
                    GetLastHzkBodyFromBoundary(LocalHzkBoubdaryCurve(0))
                End If
            Catch ex As Exception
            End Try

            ' Parameters are restored only when the first curve carries the TextBoxMinDistToolTip
            ' attribute, which serves here as the sign that parameters were saved.
            Try
                If LocalHzkBoubdaryCurve(0).HasUserAttribute("TextBoxMinDistToolTip", NXOpen.NXObject.AttributeType.String, -1) = True Then
                    GetHzkParamFromBoundary(LocalHzkBoubdaryCurve(0))
                End If
            Catch ex As Exception
            End Try

            ' A negative stored index means no hole arcs, and the thread fields are updated only
            ' when arcs exist.
            Try
                If CamGroup.HasUserAttribute("LocalHzkHoleArcIndex", NXOpen.NXObject.AttributeType.String, -1) = True Then
                    LocalHzkHoleArcIndex = CamGroup.GetUserAttribute("LocalHzkHoleArcIndex", NXOpen.NXObject.AttributeType.String, -1).StringValue
                    If LocalHzkHoleArcIndex >= 0 Then
                        ReDim LocalHzkHoleArcObj(LocalHzkHoleArcIndex)
                        For i = 0 To LocalHzkHoleArcIndex
                            ReadOneHandleStringInfo_From_NXObject(CamGroup, ReadTagInfo, "LocalHzkHoleArcObj_" & i.ToString)
                            LocalHzkHoleArcObj(i) = NXOpen.Utilities.NXObjectManager.Get(ReadTagInfo)
                        Next
                        Dim ThisHoleDia As Double
                        ThisHoleDia = 0

                        ' Only the first arc drives the thread fields: a radius of 4.25 gives a
                        ' diameter of 8.5, which GetThreadPitchByBottomHoleDia maps to a thread
                        ' name and a tap pitch.
                        ThisHoleDia = 2 * LocalHzkHoleArcObj(0).Radius

                        Dim ThisThreadName As String
                        ThisThreadName = ""
                        Dim ThisThreadTapPitch As Double
                        ThisThreadTapPitch = 0.0#

                        GetThreadPitchByBottomHoleDia(ThisHoleDia, ThisThreadName, ThisThreadTapPitch)

                        TextBoxThreadName.Text = ThisThreadName
                        ' "0.0###" keeps at least one decimal and at most four, so a pitch of 1
                        ' shows as "1.0" and a pitch of 1.25 shows as "1.25".
                        TextBoxTapPitch.Text = Format(ThisThreadTapPitch, "0.0###")
                    End If
                End If
            Catch ex As Exception
            End Try
            Try
                ' The index is set first, so a failed read leaves it at -1, matching the QiCao
                ' array that was already set to Nothing above.
                LocalHzkQiCaoIndex = -1
                If CamGroup.HasUserAttribute("LocalHzkQiCaoIndex", NXOpen.NXObject.AttributeType.String, -1) = True Then
                    LocalHzkQiCaoIndex = CamGroup.GetUserAttribute("LocalHzkQiCaoIndex", NXOpen.NXObject.AttributeType.String, -1).StringValue
                    If LocalHzkQiCaoIndex >= 0 Then
                        ReDim LocalHzkQiCaoCurve(LocalHzkQiCaoIndex)
                        For i = 0 To LocalHzkQiCaoIndex
                            ReadOneHandleStringInfo_From_NXObject(CamGroup, ReadTagInfo, "LocalHzkQiCaoCurve_" & i.ToString)
                            LocalHzkQiCaoCurve(i) = NXOpen.Utilities.NXObjectManager.Get(ReadTagInfo)
                        Next
                    End If
                End If
            Catch ex As Exception
            End Try

            ' A zero tag means no width line was stored, so the field is set to Nothing rather
            ' than keeping its earlier object.
            Try
                ReadTagInfo = 0
                ReadOneHandleStringInfo_From_NXObject(CamGroup, ReadTagInfo, "LocalHzkLineForWidth")
                If ReadTagInfo = 0 Then
                    LocalHzkLineForWidth = Nothing
                Else
                    LocalHzkLineForWidth = NXOpen.Utilities.NXObjectManager.Get(ReadTagInfo)
                End If
            Catch ex As Exception
            End Try


            ' The handlers are called directly to refresh the dependent controls and the location
            ' display from the newly loaded state.
            CheckBoxHzkBlankBody_CheckedChanged(sender, e)

            If CheckBoxTransFormByCsys.Checked = True Then
                LabelDisplayLocation_Click(sender, e)
            End If
            CloseShowMessageDialog = False

            ' The confirmation appears only when temporary messages are enabled and no message
            ' thread has started; the display offsets are zeroed first.
            If ShowTempMessageBoolean = True And ThreadShowHasBeenStartID = False Then
                TheShowTempLocationDelat_Y = 0
                TheShowTempLocationDelat_X = 0

                ShowTempMessage("活字块" & TextBoxHzkName.Text & "的上次设置已成功调入！")
                Me.Focus()
            End If
            ' Exit Sub inside the Try still runs the Finally, so SetContorlFaceColor runs after a
            ' successful load as well as after the early exits above.
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            SetContorlFaceColor()
        End Try
    End Sub


    ''' <summary>
    ''' The highlight flag is 1 when the box is checked and 0 otherwise, and it is applied to each
    ''' stored array that is not Nothing.
    ''' </summary>
    Private Sub ChkHilight_CheckedChanged(sender As Object, e As EventArgs) Handles ChkHilight.CheckedChanged
        Dim InputHilight As Integer
        InputHilight = 0

        If ChkHilight.Checked = True Then
            InputHilight = 1
        End If

        Try
            If LocalHzkBoubdaryCurve IsNot Nothing Then
                SetNXObjectTagHilightStatute(LocalHzkBoubdaryCurve, InputHilight)
            End If
            If LocalHzkHoleArcObj IsNot Nothing Then
                SetNXObjectTagHilightStatute(LocalHzkHoleArcObj, InputHilight)
            End If

            If LocalBody_Hzk_M1 IsNot Nothing Then
                SetNXObjectTagHilightStatute(LocalBody_Hzk_M1, InputHilight)
            End If
            If LocalBody_Hzk_M2 IsNot Nothing Then
                SetNXObjectTagHilightStatute(LocalBody_Hzk_M2, InputHilight)
            End If
            If LocalBody_Hzk_R1 IsNot Nothing Then
                SetNXObjectTagHilightStatute(LocalBody_Hzk_R1, InputHilight)
            End If
            If LocalBody_Hzk_R2 IsNot Nothing Then
                SetNXObjectTagHilightStatute(LocalBody_Hzk_R2, InputHilight)
            End If

            If TheTireSideFace IsNot Nothing Then
                SetNXObjectTagHilightStatute(TheTireSideFace, InputHilight)
            End If

            ' The bottom face is a single object, so its highlight is set directly by tag through
            ' the UF display call.
            If CM_BotFaceObj IsNot Nothing Then
                ufSess.Disp.SetHighlight(CM_BotFaceObj.Tag, InputHilight)
            End If

            If LocalHzkQiCaoCurve IsNot Nothing Then
                SetNXObjectTagHilightStatute(LocalHzkQiCaoCurve, InputHilight)
            End If

        Catch ex As Exception

        End Try
        ' Turning highlight off also runs a part cleanup that turns off all highlighting and
        ' deletes temporary groups. This also clears objects the calls above do not touch, such as
        ' the K1 and K2 bodies and the side faces.
        If InputHilight = 0 Then
            Dim ThePartCleanup As NXOpen.PartCleanup
            ThePartCleanup = TheSess.NewPartCleanup
            ThePartCleanup.TurnOffHighlighting = True
            ThePartCleanup.GroupsToDelete = NXOpen.PartCleanup.DeleteGroups.AllTempGroups

            ThePartCleanup.DoCleanup()
            ThePartCleanup.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Lets the user pick a new boundary. A successful pick discards the objects derived from the
    ''' previous boundary and loads any parameters stored on the picked curves.
    ''' </summary>
    Private Sub BtnSelectCurve_Click(sender As Object, e As EventArgs) Handles BtnSelectCurve.Click
        ' Six mask entries, at indexes 0 to 5, limit picking to lines, circles, splines and three
        ' conic subtypes.
        Dim CurveMask(5) As NXOpen.Selection.MaskTriple
        Dim ThisPickHilight As Boolean
        ThisPickHilight = ChkHilight.Checked

        ' The form is disabled and hidden while the interactive selection runs, and it is restored
        ' on both the cancel path and the success path.
        Me.Enabled = False
        Me.Visible = False

        LocalHzkBoundaryIndex = -1
        CurveMask(0).Type = NXOpen.UF.UFConstants.UF_line_type
        CurveMask(0).Subtype = 0
        CurveMask(0).SolidBodySubtype = 0
        CurveMask(1).Type = NXOpen.UF.UFConstants.UF_circle_type
        CurveMask(1).Subtype = 2
        CurveMask(1).SolidBodySubtype = 0
        CurveMask(2).Type = NXOpen.UF.UFConstants.UF_spline_type
        CurveMask(2).Subtype = 0
        CurveMask(2).SolidBodySubtype = 0

        CurveMask(3).Type = NXOpen.UF.UFConstants.UF_conic_type
        CurveMask(3).Subtype = 3
        CurveMask(3).SolidBodySubtype = 0

        CurveMask(4).Type = NXOpen.UF.UFConstants.UF_conic_type
        CurveMask(4).Subtype = 2
        CurveMask(4).SolidBodySubtype = 0

        CurveMask(5).Type = NXOpen.UF.UFConstants.UF_conic_type
        CurveMask(5).Subtype = 4
        CurveMask(5).SolidBodySubtype = 0

        ' Clears existing highlighting and temporary groups before the pick, so earlier highlights
        ' do not show during selection.
        Dim ThePartCleanup As NXOpen.PartCleanup
        ThePartCleanup = TheSess.NewPartCleanup
        ThePartCleanup.TurnOffHighlighting = True
        ThePartCleanup.GroupsToDelete = NXOpen.PartCleanup.DeleteGroups.AllTempGroups

        ThePartCleanup.DoCleanup()
        ThePartCleanup.Dispose()

        Dim PickObjs() As NXOpen.NXObject
        PickObjs = Nothing

        LocalHzkBoubdaryCurve = Nothing
        Dim i As Integer
        ' When SelectNXObjects returns False, the boundary stays cleared with index -1 and the
        ' form is shown again.
        If SelectNXObjects("选择活字块轮廓曲线", ThisPickHilight, CurveMask, PickObjs) = False Then
            LocalHzkBoundaryIndex = -1
            LocalHzkBoubdaryCurve = Nothing
            Me.Visible = True
            Me.Enabled = True
            Me.Focus()
            Exit Sub
        Else
            ' A new boundary invalidates the holes, QiCao curves, width line, bodies and side
            ' faces, so all of them are reset here.
            LocalHzkHoleArcObj = Nothing
            LocalHzkHoleArcIndex = -1
            LocalHzkLineForWidth = Nothing
            LocalHzkQiCaoIndex = -1
            LocalHzkQiCaoCurve = Nothing

            LocalBody_Hzk_M1 = Nothing
            LocalBody_Hzk_M2 = Nothing
            LocalBody_Hzk_R1 = Nothing
            LocalBody_Hzk_R2 = Nothing
            LocalBody_Hzk_K1 = Nothing
            LocalBody_Hzk_K2 = Nothing

            LocalSideFace_Hzk_M1 = Nothing
            LocalSideFace_Hzk_M2 = Nothing
            LocalSideFace_Hzk_R1 = Nothing
            LocalSideFace_Hzk_R2 = Nothing
            LocalSideFace_Hzk_K1 = Nothing
            LocalSideFace_Hzk_K2 = Nothing


            LocalBody_Hzk_M1 = Nothing
            LocalBody_Hzk_M2 = Nothing
            LocalBody_Hzk_R1 = Nothing
            LocalBody_Hzk_R2 = Nothing
            LocalBody_Hzk_K1 = Nothing
            LocalBody_Hzk_K2 = Nothing

            LocalSideFace_Hzk_M1 = Nothing
            LocalSideFace_Hzk_M2 = Nothing
            LocalSideFace_Hzk_R1 = Nothing
            LocalSideFace_Hzk_R2 = Nothing
            LocalSideFace_Hzk_K1 = Nothing
            LocalSideFace_Hzk_K2 = Nothing


            ' The index is the last position, so picking three curves gives 2 and a three-element
            ' array.
            LocalHzkBoundaryIndex = PickObjs.Length - 1

            ReDim LocalHzkBoubdaryCurve(LocalHzkBoundaryIndex)
            Try
                For i = 0 To LocalHzkBoundaryIndex
                    LocalHzkBoubdaryCurve(i) = PickObjs(i)

                    ' Curves carrying DranoTix_HzkMiddleThick hold saved parameters. If several
                    ' picked curves carry them, the last one processed wins, because each one
                    ' overwrites the text boxes.
                    If PickObjs(i).HasUserAttribute("DranoTix_HzkMiddleThick", NXOpen.NXObject.AttributeType.String, -1) = True Then

                        TextBoxDepth.Text = PickObjs(i).GetUserAttribute("DranoTix_HzkMiddleThick", NXOpen.NXObject.AttributeType.String, -1).StringValue

                        Dim ThisHoleTypeString As String
                        ThisHoleTypeString = PickObjs(i).GetUserAttribute("DranoTix_HzkThickType", NXOpen.NXObject.AttributeType.String, -1).StringValue
                        Dim ThisThickType As Integer
                        ' The string converts implicitly to Integer. Values 0 through 4 check
                        ' exactly one radio button, and any other value leaves the buttons as they
                        ' were. If reading the type throws, the Catch ends the loop and the later
                        ' slots of LocalHzkBoubdaryCurve stay Nothing.
                        ThisThickType = ThisHoleTypeString

                        If ThisThickType = 0 Then
                            Rdb_OnMidThick.Checked = True
                            Rdb_OnThin.Checked = False
                            Rdb_OnThick.Checked = False
                            Rdb_OnInside.Checked = False
                            Rdb_OnOutSide.Checked = False
                        End If
                        If ThisThickType = 1 Then
                            Rdb_OnMidThick.Checked = False
                            Rdb_OnThin.Checked = True
                            Rdb_OnThick.Checked = False
                            Rdb_OnInside.Checked = False
                            Rdb_OnOutSide.Checked = False
                        End If
                        If ThisThickType = 2 Then
                            Rdb_OnMidThick.Checked = False
                            Rdb_OnThin.Checked = False
                            Rdb_OnThick.Checked = True
                            Rdb_OnInside.Checked = False
                            Rdb_OnOutSide.Checked = False
                        End If
                        If ThisThickType = 3 Then
                            Rdb_OnMidThick.Checked = False
                            Rdb_OnThin.Checked = False
                            Rdb_OnThick.Checked = False
                            Rdb_OnInside.Checked = True
                            Rdb_OnOutSide.Checked = False
                        End If
                        If ThisThickType = 4 Then
                            Rdb_OnMidThick.Checked = False
                            Rdb_OnThin.Checked = False
                            Rdb_OnThick.Checked = False
                            Rdb_OnInside.Checked = False
                            Rdb_OnOutSide.Checked = True
                        End If
                        ' Each of the remaining fields is optional and is overwritten only when
                        ' its attribute is present.
                        If PickObjs(i).HasUserAttribute("DranoTix_HzkBandWidth", NXOpen.NXObject.AttributeType.String, -1) = True Then
                            TextBoxMateWidth.Text = PickObjs(i).GetUserAttribute("DranoTix_HzkBandWidth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                        End If
                        If PickObjs(i).HasUserAttribute("DranoTix_HoleDalbezoLinkDepth", NXOpen.NXObject.AttributeType.String, -1) = True Then
                            TextBoxHoleDepth.Text = PickObjs(i).GetUserAttribute("DranoTix_HoleDalbezoLinkDepth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                        End If
                        If PickObjs(i).HasUserAttribute("DranoTix_HzkHoleDepth", NXOpen.NXObject.AttributeType.String, -1) = True Then
                            TextBoxHoleDesignDepth.Text = PickObjs(i).GetUserAttribute("DranoTix_HzkHoleDepth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                        End If
                        If PickObjs(i).HasUserAttribute("DranoTix_HzkThreadDepth", NXOpen.NXObject.AttributeType.String, -1) = True Then
                            TextBoxThreadDepth.Text = PickObjs(i).GetUserAttribute("DranoTix_HzkThreadDepth", NXOpen.NXObject.AttributeType.String, -1).StringValue
                        End If
                        If PickObjs(i).HasUserAttribute("DranoTix_OffsetSideDistUsed", NXOpen.NXObject.AttributeType.String, -1) = True Then
                            TextBoxSideOffsetValue.Text = PickObjs(i).GetUserAttribute("DranoTix_OffsetSideDistUsed", NXOpen.NXObject.AttributeType.String, -1).StringValue
                        End If
                    End If
                Next

                SetContorlFaceColor()
            Catch ex As Exception
            Finally
                ' Runs whether or not the loop failed, so the form always comes back after a
                ' successful pick.
                Me.Visible = True
                Me.Enabled = True
                Me.Focus()
            End Try
        End If
    End Sub

End Class
