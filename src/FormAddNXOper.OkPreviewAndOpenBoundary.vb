' Creates NX machining operations from the selected navigator nodes and boundary curves, previews
' separated text characters, picks machining geometry and adds open-curve boundaries. The OK and
' single-boundary buttons both check the form, set the shared flag TheCreateSingleBoundary_ID,
' minimize this form and its optional extra-parameters form, and then hand the work to BtnOk2_Sub.
' Picked curves build up in class-level tag arrays that each have their own last-index counter,
' where -1 means empty, and later steps read those arrays. DriveCurveTwoInOne merges the outer and
' inner drive curves into CamDriveCurveTag, with ugCurveNum as its last index.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    '为了与前一个版本的TransScaleText的数据结构相兼容，引入该局部变量

    '======================================================================= 曲线加工 开始 ================================================

    Public Sub BtnOk2_Click(sender As Object, e As EventArgs) Handles BtnOk2.Click
        ' The position is saved before any message box or minimizing so the form can be put back
        ' where the user left it.
        Dim ThisLeft, ThisTop As Integer
        ThisLeft = Me.Left
        ThisTop = Me.Top
        ' CompareMethod.Text ignores case, so a base name "Oper1" against a template "OPER1" is
        ' still refused.
        If CheckBoxBufferOper.Checked AndAlso StrComp(TextBoxBufferOper.Text, TextBox_Oper.Text, CompareMethod.Text) = 0 Then
            MsgBox("操作基本名称不能与样板操作的名称相同！请修改操作基本名称。",
                    MsgBoxStyle.Exclamation, "提示")

            Me.WindowState = FormWindowState.Normal
            Me.Left = ThisLeft
            Me.Top = ThisTop

            If MoreCutParamFormShowID = 1 Then
                ThisMoreCutForm.WindowState = FormWindowState.Normal
            End If

            Return
        End If

        ' The away-from-line and toward-line tool axes are rejected for operation type 1 unless
        ' curve or drill drive is chosen.
        If RdbCurve.Checked = False And RdbDrillOper.Checked = False And
             RdbOperType1.Checked = True And (Rdb_AwayFromLine.Checked = True Or Rdb_TowardLine.Checked = True) Then
            MsgBox("所选的刀轴只能应用于曲线驱动！", MsgBoxStyle.Exclamation, "提示")

            Me.WindowState = FormWindowState.Normal
            Me.Left = ThisLeft
            Me.Top = ThisTop

            If MoreCutParamFormShowID = 1 Then
                ThisMoreCutForm.WindowState = FormWindowState.Normal
            End If

            Return
        End If

        ' These are only starting values, because both branches below overwrite them with the
        ' custom tolerances or with the modeling tolerances read from NX.
        Dim tolerance As Double = 0.0254
        Dim angleTolerance As Double = 0.5
        If UseCustomTolearnce Then
            tolerance = TheLineTolearnce
            angleTolerance = TheAngleTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(tolerance)
            ufSess.Modl.AskAngleTolerance(angleTolerance)
        End If

        Dim ThisGivenClockWise As Boolean = CheckBoxSparateChar.Checked
        Dim ThisTextChar() As SeparateCurveTextStruct = Nothing
        Dim ThisTextCurveNum As Integer = -1
        Dim ThisMaxZ As Double = 235.0

        ' Characters are separated only when the option is on and at least one mixed boundary
        ' curve exists. Otherwise ThisTextCurveNum stays -1 and the drawing loop further down does
        ' nothing.
        If CheckBoxSparateChar.Checked And TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then
            SeparateDriveCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex,
                               RotCenterPoint, Val(TextBoxAutoLineStep.Text), Val(TextBoxDivCharFrameSlantAngle.Text),
                               angleTolerance, tolerance, Chk_CW.Checked, ThisTextChar, ThisTextCurveNum, ThisMaxZ)
        End If

        ' BtnCreateSingleBoundaryOper_Click sets this True and leaves it set, so this path clears
        ' it before BtnOk2_Sub runs.
        TheCreateSingleBoundary_ID = False '在用单选创建边界后再用群选创建边界时，该变量一定要改回来！

        Dim ThisSelectedBoundaryCurve() As Tag = Nothing
        Dim ThisSelectedBoundaryCurveNum As Integer

        Dim IsGroup As Boolean = False
        ' AskSelectedNodes returns a count, and the decrement turns it into a last index. Three
        ' nodes give 0..2, and none give -1, which skips the loop.
        ufSess.UiOnt.AskSelectedNodes(ThisSelectedBoundaryCurveNum, ThisSelectedBoundaryCurve)
        ThisSelectedBoundaryCurveNum -= 1
        Dim p As Integer

        Dim ThisUiOntTreeMode As UFUiOnt.TreeMode
        For p = 0 To ThisSelectedBoundaryCurveNum
            ' Only nodes that are not groups are cast to CAM.Operation. Any divided operation
            ' stops the command before anything is created.
            ufSess.Ncgroup.IsGroup(ThisSelectedBoundaryCurve(p), IsGroup)
            If IsGroup = False Then
                If CType(NXObjectManager.Get(ThisSelectedBoundaryCurve(p)), CAM.Operation).IsDivided Then
                    MsgBox("创建操作时，分割后的操作不能被选中！请取消选择。", MsgBoxStyle.Exclamation, "提示")
                    Return
                End If
            End If
        Next p

        ' The navigator view mode is queried, and any value other than 0 runs the group radio
        ' handler before creation.
        ThisUiOntTreeMode = CType(0, UFUiOnt.TreeMode)
        ufSess.UiOnt.AskView(ThisUiOntTreeMode)
        If ThisUiOntTreeMode <> CType(0, UFUiOnt.TreeMode) Then
            RdbGroup_Click(sender, e)
        End If

        ' Minimizing here is paired with the restore near the end, which checks the same flag.
        If GiveTheReCreateOperWarning Then
            Me.WindowState = FormWindowState.Minimized
            If MoreCutParamFormShowID = 1 Then
                ThisMoreCutForm.WindowState = FormWindowState.Minimized
            End If
        End If

        ' Cleared before BtnOk2_Sub so a cancel left from an earlier run cannot suppress the depth
        ' display below, which reads the flag again.
        TheOperationCancelID = False
        BtnOk2_Sub()

        ' For projection vector types 1 and 2, the WCS -Z direction mapped to ACS is compared with
        ' the setup's projection vector. An angle of 0.6 degrees against a tolerance of 0.5 gives
        ' the warning unless Use_3_1_ID is set.
        If GiveTheReCreateOperWarning AndAlso (NXCAMSetup.ProjVectType = 1 Or NXCAMSetup.ProjVectType = 2) Then
            Dim tolerance1 As Double
            Dim TempDriveMin(2) As Double
            Dim TempDriveMax(2) As Double
            TempDriveMin(0) = 0.0
            TempDriveMin(1) = 0.0
            TempDriveMin(2) = -1.0
            ' TempDriveMin is used here as the direction (0,0,-1), mapped in place from WCS to
            ' ACS.
            MapWCS_to_ACS(TempDriveMin)

            TempDriveMax(0) = NXCAMSetup.iProjVect
            TempDriveMax(1) = NXCAMSetup.jProjVect
            TempDriveMax(2) = NXCAMSetup.kProjVect
            tolerance1 = Comput.RadianToDegree * VectAngle(TempDriveMin, TempDriveMax)

            If NXCAMSetup.Use_3_1_ID = False And tolerance1 > angleTolerance Then
                ShowSingleWarningNXMessage("提示", "注意：驱动投影矢量不是默认的-ZM，请确认意刀路位置是否正确！")
            End If
        End If

        Try
            ' The depth display runs only for non-drill operations with both depth options on,
            ' warnings enabled and no cancel from BtnOk2_Sub.
            If CheckBoxAddNormalDepth.Checked And CheckBoxShowDepthWhenCreated.Checked And
               Not RdbDrillOper.Checked AndAlso (GiveTheReCreateOperWarning And Not TheOperationCancelID) Then
                ' The progress state is preset to a single step before the display thread may
                ' start.
                ProgressWrapAutoExit = False
                ProgressWrapMessage = "正在设置法向深度和偏置..."
                ProgressWrapTotalIndex = 0
                ProgressWrapTotalNum = 1
                ProgressBaseNumber = 0
                ProgressBaseIndex = 0
                ' ThreadShowHasBeenStartID keeps a second progress thread from starting, and the
                ' thread runs in STA because it shows a window.
                If Not ThreadShowHasBeenStartID Then
                    '启动线程进行实时显示
                    ThreadShowHasBeenStartID = True
                    ProgressWrapAutoExit = False
                    ShowProcessThread = New Threading.Thread(AddressOf ShowWrapProcessSub)
                    ShowProcessThread.SetApartmentState(Threading.ApartmentState.STA)
                    ShowProcessThread.Priority = Threading.ThreadPriority.Normal
                    ShowProcessThread.Start()
                End If

                DisplayMulitiToolPath(False)

                ' The thread is stopped and the flag cleared so the next run starts a new thread.
                If ShowProcessThread IsNot Nothing Then
                    '关闭线程实时显示
                    ShowProcessThread.Abort()
                    ThreadShowHasBeenStartID = False
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            ' Each separated character is drawn with its frame. The last argument is a quarter of
            ' the auto line step, so a step of 2.0 passes 0.5.
            If CheckBoxSparateChar.Checked Then
                Dim tempStep1 As Double
                tempStep1 = Val(TextBoxAutoLineStep.Text)
                For p = 0 To ThisTextCurveNum
                    ShowCharDirectionAndFrame(ThisTextChar(p), Val(TextBoxDivCharFrameSlantAngle.Text), ThisMaxZ, 0.25 * tempStep1)
                Next p
            End If
        Catch ex As Exception

        End Try

        ' Set after both display blocks so the progress display may now close by itself.
        ProgressWrapAutoExit = True

        If GiveTheReCreateOperWarning Then
            Me.WindowState = FormWindowState.Normal
            Me.Left = ThisLeft
            Me.Top = ThisTop

            If MoreCutParamFormShowID = 1 Then
                ThisMoreCutForm.WindowState = FormWindowState.Normal
            End If

            ' Lets the restored windows repaint before the final move handler and flashing run.
            Application.DoEvents()
        End If

        FormAddNXOper_Move(sender, e)
        FlashStartOrStop()
    End Sub

    ''' <summary>
    ''' Previews the character separation without creating any operation. It uses the main form's
    ''' X/Y/Z boxes as the point instead of RotCenterPoint, and refreshes the display before
    ''' drawing.
    ''' </summary>
    Private Sub LabelPreview_Click(sender As Object, e As EventArgs) Handles LabelPreview.Click

        Dim tolerance As Double = 0.0254
        Dim angleTolerance As Double = 0.5
        If UseCustomTolearnce Then
            tolerance = TheLineTolearnce
            angleTolerance = TheAngleTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(tolerance)
            ufSess.Modl.AskAngleTolerance(angleTolerance)
        End If

        Dim ThisGivenClockWise As Boolean = CheckBoxSparateChar.Checked
        Dim ThisTextChar() As SeparateCurveTextStruct = Nothing
        Dim ThisTextCurveNum As Integer = -1
        Dim ThisMaxZ As Double = 235.0

        If ThisGivenClockWise And TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then

            Dim ThisDrivePoint(2) As Double
            ' Val reads only leading numeric text, so an empty or non-numeric box gives 0 for that
            ' coordinate.
            ThisDrivePoint(0) = Val(TheMainForm.TextBox_X.Text)
            ThisDrivePoint(1) = Val(TheMainForm.TextBox_Y.Text)
            ThisDrivePoint(2) = Val(TheMainForm.TextBox_Z.Text)
            SeparateDriveCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex,
                               ThisDrivePoint, Val(TextBoxAutoLineStep.Text), Val(TextBoxDivCharFrameSlantAngle.Text),
                               angleTolerance, tolerance, Chk_CW.Checked, ThisTextChar, ThisTextCurveNum, ThisMaxZ)

            Dim TextStep1 As Double = Val(TextBoxAutoLineStep.Text)
            ufSess.Disp.Refresh()
            For i As Integer = 0 To ThisTextCurveNum
                ShowCharDirectionAndFrame(ThisTextChar(i), Val(TextBoxDivCharFrameSlantAngle.Text), ThisMaxZ, 0.25 * TextStep1)
            Next i
        End If
    End Sub


    ''' <summary>
    ''' Runs the same two checks as BtnOk2_Click, then creates operations with
    ''' TheCreateSingleBoundary_ID set to True and leaves that flag set for BtnOk2_Click to reset.
    ''' </summary>
    Public Sub BtnCreateSingleBoundaryOper_Click(sender As Object, e As EventArgs) Handles BtnCreateSingleBoundaryOper.Click

        If CheckBoxBufferOper.Checked AndAlso StrComp(TextBoxBufferOper.Text, TextBox_Oper.Text, CompareMethod.Text) = 0 Then
            MsgBox("操作基本名称不能与样板操作的名称相同！请修改操作基本名称。",
                    MsgBoxStyle.Exclamation, "提示")
            Return
        End If

        If RdbCurve.Checked = False And RdbDrillOper.Checked = False And
             RdbOperType1.Checked = True And (Rdb_AwayFromLine.Checked = True Or Rdb_TowardLine.Checked = True) Then
            MsgBox("所选的刀轴只能应用于曲线驱动！", MsgBoxStyle.Exclamation, "提示")
            Return
        End If

        TheCreateSingleBoundary_ID = True

        ' The windows are minimized during creation and restored afterwards, but the saved
        ' Left/Top is not reapplied on this path.
        Me.WindowState = FormWindowState.Minimized
        If MoreCutParamFormShowID = 1 Then
            ThisMoreCutForm.WindowState = FormWindowState.Minimized
        End If

        BtnOk2_Sub()

        Me.WindowState = FormWindowState.Normal

        If MoreCutParamFormShowID = 1 Then
            ThisMoreCutForm.WindowState = FormWindowState.Normal
        End If

        FormAddNXOper_Move(sender, e)

        'TheCreateSingleBoundary_ID不在BtnOK2_Sub的程序中改回来！！

    End Sub

    Private Sub CleanupCamError() '清除CAM轨迹中的错误路径！
        ' Invoke the part cleanup class to clean up the display
        Dim cleanup As PartCleanup = TheSess.NewPartCleanup
        ' Dispose releases the cleanup builder after it has run.
        cleanup.DoCleanup()
        cleanup.Dispose()
    End Sub

    ''' <summary>
    ''' Returns False only when the outer boundary is missing. Otherwise it removes shared curves
    ''' from the outer list and writes outer and then inner tags into CamDriveCurveTag, naming each
    ''' curve.
    ''' </summary>
    Private Function DriveCurveTwoInOne() As Boolean

        Dim i As Integer, j As Integer, k As Integer
        Dim LastInTagIndex As Integer
        Dim ThisDriveCurveNumA As Integer = -1
        Dim ThisDriveCurveNumB As Integer = -1

        DriveCurveTwoInOne = True
        ThisDriveCurveNumA = -1
        ThisDriveCurveNumB = -1

        ' Reading the outer list's length sits in a Try, so any failure there is reported the same
        ' way as an empty selection.
        Try
            If OutDriveCurve Is Nothing Then
                ShowSingleWarningNXMessage("出错提示", "还没有正确选择外边界！")
                DriveCurveTwoInOne = False
                Exit Function
            End If
            ThisDriveCurveNumB = (OutDriveCurve.Length - 1)
        Catch
            ThisDriveCurveNumB = -1
            DriveCurveTwoInOne = False
            MsgBox("还没有正确选择外边界！", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "出错提示")

            DriveCurveTwoInOne = False
            Exit Function
        End Try

        Try
            If InDriveCurve Is Nothing Then
                ThisDriveCurveNumA = -1
            Else
                ThisDriveCurveNumA = InDriveCurve.Length - 1
            End If
        Catch
            ThisDriveCurveNumA = -1
        End Try

        ' Any outer curve whose tag is also in the inner list is removed by swapping in the last
        ' entry. With outer A,B,C and inner B, slot 1 becomes C and the count drops to give A,C.
        ' Order is not kept.
        If ThisDriveCurveNumA >= 0 Then

            LastInTagIndex = ThisDriveCurveNumA
            ' A local copy of the inner tags is used so the matched inner tag can be swap-deleted
            ' without reordering InDriveCurve.
            Dim InCurveTag(ThisDriveCurveNumA) As Tag
            For i = 0 To ThisDriveCurveNumA
                InCurveTag(i) = InDriveCurve(i).CurveTag
            Next i

            j = 0
            Do While j <= ThisDriveCurveNumB
                For k = 0 To LastInTagIndex
                    If OutDriveCurve(j).CurveTag = InCurveTag(k) Then

                        OutDriveCurve(j).CurveTag = OutDriveCurve(ThisDriveCurveNumB).CurveTag
                        OutDriveCurve(j).DisplayProps = OutDriveCurve(ThisDriveCurveNumB).DisplayProps
                        OutDriveCurve(j).Name = OutDriveCurve(ThisDriveCurveNumB).Name
                        OutDriveCurve(j).SelectedColor = OutDriveCurve(ThisDriveCurveNumB).SelectedColor
                        OutDriveCurve(j).SelectedName = OutDriveCurve(ThisDriveCurveNumB).SelectedName
                        ThisDriveCurveNumB -= 1

                        InCurveTag(k) = InCurveTag(LastInTagIndex)
                        LastInTagIndex -= 1

                        ' j is stepped back so the entry just moved into slot j is checked again
                        ' on the next pass.
                        j -= 1
                        Exit For
                    End If
                Next k
                j += 1
            Loop

            ' If every outer curve was also inner, the count is -1 and the array becomes
            ' zero-length rather than Nothing.
            ReDim Preserve OutDriveCurve(ThisDriveCurveNumB)
        End If

        ' Outer tags fill the first slots, and inner tags follow. With 2 outer and 3 inner, the
        ' inner tags go to 2..4 and ugCurveNum is 1+3=4.
        ugCurveNum = -1
        If OutDriveCurve IsNot Nothing Then
            ThisLocalNcObjNum = OutDriveCurve.Length - 1
            ugCurveNum = ThisLocalNcObjNum
            ReDim CamDriveCurveTag(ThisLocalNcObjNum)
            For i = 0 To ThisLocalNcObjNum
                ' Slots holding a null outer tag are skipped, so they keep the default tag and are
                ' not named.
                If OutDriveCurve(i).CurveTag <> 0 Then
                    CamDriveCurveTag(i) = OutDriveCurve(i).CurveTag
                    ufSess.Obj.SetName(CamDriveCurveTag(i), OutDriveCurve(i).Name)
                End If
            Next i
        End If

        If InDriveCurve IsNot Nothing Then
            ugCurveNum = ThisLocalNcObjNum + InDriveCurve.Length
            ReDim Preserve CamDriveCurveTag(ugCurveNum)
            ThisLocalNcObjNum += 1
            For i = ThisLocalNcObjNum To ugCurveNum
                CamDriveCurveTag(i) = InDriveCurve(i - ThisLocalNcObjNum).CurveTag
                ufSess.Obj.SetName(CamDriveCurveTag(i), InDriveCurve(i - ThisLocalNcObjNum).Name)
            Next i
        End If

    End Function

    ''' <summary>
    ''' Both radio handlers recompute the same two states. The variable-axis panel needs type 1
    ''' without a fixed axis, and the single-curve button needs an open curve with type 0.
    ''' </summary>
    Private Sub RdbOperType1_CheckedChanged(sender As Object, e As EventArgs) Handles RdbOperType1.CheckedChanged
        PanelVarToolAxis.Enabled = RdbOperType1.Checked And Not ChkAddFixToolAxis.Checked
        BtnCreateSingleCurveOper.Enabled = RdbOpen.Checked And RdbOperType0.Checked
    End Sub

    Private Sub RdbOperType0_CheckedChanged(sender As Object, e As EventArgs) Handles RdbOperType0.CheckedChanged
        PanelVarToolAxis.Enabled = RdbOperType1.Checked And Not ChkAddFixToolAxis.Checked
        BtnCreateSingleCurveOper.Enabled = RdbOpen.Checked And RdbOperType0.Checked
    End Sub

    Private Sub ChkAddFixToolAxis_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAddFixToolAxis.CheckedChanged
        PanelVarToolAxis.Enabled = RdbOperType1.Checked And Not ChkAddFixToolAxis.Checked
    End Sub

    Private Sub BtnSelectText_Click(sender As Object, e As EventArgs) Handles BtnSelectText.Click
        ' The form is disabled and hidden while the main form picks text curves, so the user can
        ' work in the NX window. It is restored afterwards.
        Me.Enabled = False
        Me.Visible = False

        TheMainForm.PickTextCurveBlock(False)
        ChkJoin.Checked = JoinCurve

        Me.Visible = True
        Me.Focus()
        Me.Enabled = True

        TheMainForm.Visible = False
        TheMainForm.Enabled = True

        ' Cleared after a text pick; the open-boundary picker sets it True only when it finishes.
        NXCAMSetup.CurveNC_manu = False

    End Sub

    ''' <summary>
    ''' Lets the user pick machining bodies. After removing the highlight from the previous parts,
    ''' it replaces CamSelectedPartObj and CamSelectedPartNum with the new selection and shows it.
    ''' </summary>
    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

        Dim ThisHightlightOnID As Boolean

        ThisHightlightOnID = ChkSelectFaceHilight.Checked

        Dim MaskArr(1) As Selection.MaskTriple
        Dim SelectedArr() As NXObject = Nothing

        Try
            Me.Enabled = False
            Me.Visible = False

            MaskArr(0).Type = NXOpen.UF.UFConstants.UF_solid_type
            MaskArr(0).Subtype = 0 '   UF_solid_body_subtype
            MaskArr(0).SolidBodySubtype = 0

            MaskArr(1).Type = 71
            MaskArr(1).Subtype = 2
            MaskArr(1).SolidBodySubtype = 0

            ' A cancelled pick returns here, and the Finally block restores the form as well.
            If SelectNXObjects("选择加工几何体", ThisHightlightOnID, MaskArr, SelectedArr) = False Then
                Me.Visible = True
                Me.Focus()
                Me.Enabled = True
                Exit Sub
            End If

            Dim iii, LastSelectedIndex As Integer
            LastSelectedIndex = SelectedArr.Length - 1

            ' The old parts are unhighlighted before the stored list is replaced, or their
            ' highlight would remain.
            UnHighLightLastCamPart()

            CamSelectedPartNum = LastSelectedIndex
            ReDim CamSelectedPartObj(CamSelectedPartNum)
            For iii = 0 To LastSelectedIndex
                CamSelectedPartObj(iii) = SelectedArr(iii)
            Next iii

            SelectObjShow()

        Catch ex As Exception

        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Switches the highlight of the stored machining parts to match the checkbox.
    ''' </summary>
    Private Sub ChkSelectFaceHilight_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSelectFaceHilight.CheckedChanged
        If ChkSelectFaceHilight.Checked Then
            HighLightLastCamPart()
        Else
            UnHighLightLastCamPart()
        End If
    End Sub

    Private Sub BtnAddOpenCurveBoundary_Click(sender As Object, e As EventArgs) Handles BtnAddOpenCurveBoundary.Click
        Dim IsDrill As Boolean = RdbDrillOper.Checked
        ' This is the mask array's last index: 5 gives six curve masks, and drilling uses 1, which
        ' gives point and circle masks.
        Dim ThisMaskNum As Integer = 5
        If IsDrill Then
            ThisMaskNum = 1
        End If

        Dim SelectedArr() As NXObject = Nothing
        Dim ThisTempCurveTag As Tag
        ThisTempCurveTag = NXOpen.Tag.Null
        Dim IsPickByXYZ As Boolean = True

        Dim MaskArr(ThisMaskNum) As Selection.MaskTriple
        Try
            NXCAMSetup.CurveNC_manu = False
            Me.Enabled = False
            Me.Visible = False

            Dim i As Integer
            If IsDrill Then
                MaskArr(0).Type = UFConstants.UF_point_type
                MaskArr(0).Subtype = 0
                MaskArr(0).SolidBodySubtype = 0

                MaskArr(1).Type = UFConstants.UF_circle_type '圆
                MaskArr(1).Subtype = 2
                MaskArr(1).SolidBodySubtype = 0
            Else
                MaskArr(0).Type = UFConstants.UF_line_type '线
                MaskArr(0).Subtype = 0
                MaskArr(0).SolidBodySubtype = 0

                MaskArr(1).Type = UFConstants.UF_circle_type '圆
                MaskArr(1).Subtype = 2
                MaskArr(1).SolidBodySubtype = 0

                MaskArr(2).Type = UFConstants.UF_spline_type '样条
                MaskArr(2).Subtype = 0
                MaskArr(2).SolidBodySubtype = 0

                MaskArr(3).Type = UFConstants.UF_conic_type '二次曲线
                MaskArr(3).Subtype = 2
                MaskArr(3).SolidBodySubtype = 0

                MaskArr(4).Type = UFConstants.UF_conic_type '二次曲线
                MaskArr(4).Subtype = 4
                MaskArr(4).SolidBodySubtype = 0

                MaskArr(5).Type = UFConstants.UF_conic_type '二次曲线
                MaskArr(5).Subtype = 3
                MaskArr(5).SolidBodySubtype = 0

            End If
            ' Existing boundary and text-link curves are highlighted during the pick and
            ' unhighlighted afterwards with mode 0.
            HighLightOpenedBoundary()

            CloseShowMessageDialog = False
            If ShowTempMessageBoolean And (Not ThreadShowHasBeenStartID) And GiveTheReCreateOperWarning Then
                ShowTempMessage("添加开放边界 - 单选")
                Me.Focus()
            End If

            If TheTextLinkCurveIndex >= 0 Then
                SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 1)
            End If

            If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then
                SetHighLightDefinedCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex, 1)
            End If

            Dim NumSelected, LastSelectedIndex As Integer
            If SelectNXObjects("框选封闭轮廓曲线 - 添加", IsPickByXYZ, MaskArr, SelectedArr) = True Then
                LastSelectedIndex = SelectedArr.Length - 1

                ' New picks are appended after the existing mixed curves. With index 2 and four
                ' picks, one of which is already in TheSingleOpenCurve, the array grows to index
                ' 6, NumSelected ends at 2, and it is trimmed to index 5.
                If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then
                    ReDim Preserve TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + LastSelectedIndex + 1)
                Else
                    TheMixedBoundaryClosedAndOpenedCurveIndex = -1
                    ReDim TheMixedBoundaryClosedAndOpenedCurveTag(LastSelectedIndex)
                End If

                NumSelected = -1
                For i = 0 To LastSelectedIndex
                    ThisTempCurveTag = SelectedArr(i).Tag
                    If FoundCurveInMyself(ThisTempCurveTag, TheSingleOpenCurve) Then

                    Else
                        NumSelected += 1
                        TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + NumSelected + 1) = ThisTempCurveTag
                    End If
                Next i
                ReDim Preserve TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + NumSelected + 1)
                TheMixedBoundaryClosedAndOpenedCurveIndex = TheMixedBoundaryClosedAndOpenedCurveIndex + NumSelected + 1

            End If

            If TheTextLinkCurveIndex >= 0 Then
                SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
            End If

            If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then
                SetHighLightDefinedCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex, 0)
            End If

            ' Sized for both lists. Last indices a and b hold a+1 and b+1 tags, so the last index
            ' is a+b+1. The combined set is passed on only when it is not empty.
            Dim ThisMixedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + TheTextLinkCurveIndex + 1) As Tag
            Dim ThisMixedCurveNum As Integer = -1

            For i = 0 To TheMixedBoundaryClosedAndOpenedCurveIndex
                ThisMixedCurveNum += 1
                ThisMixedCurveTag(ThisMixedCurveNum) = TheMixedBoundaryClosedAndOpenedCurveTag(i)
            Next i

            For i = 0 To TheTextLinkCurveIndex
                ThisMixedCurveNum += 1
                ThisMixedCurveTag(ThisMixedCurveNum) = TheTextLinkCurveTag(i)
            Next i
            If ThisMixedCurveNum >= 0 Then
                Set_Close_Opened_BoundaryByGivenCurveTag(ThisMixedCurveTag, ThisMixedCurveNum, True)
            End If

            ' Set True only when the whole pick completes, since it was cleared at the start and
            ' an exception skips this line.
            NXCAMSetup.CurveNC_manu = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' CloseShowMessageDialog and the form state are restored even when the pick or
            ' boundary setup throws.
            CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Serves both the open and the closed string buttons. It clears the previous drive-curve
    ''' selection and runs a part cleanup with highlighting off before starting the string pick.
    ''' </summary>
    Private Sub BtnStringOpenCurveSelect_Click(sender As Object, e As EventArgs) Handles BtnStringOpenCurveSelect.Click, BtnStringClosedCurveSelect.Click
        ClearLastSelectDriveCurve()

        Dim cleanCamError2 As PartCleanup = TheSess.NewPartCleanup
        cleanCamError2.TurnOffHighlighting = True
        cleanCamError2.GroupsToDelete = CType(2, PartCleanup.DeleteGroups)
        cleanCamError2.DoCleanup()
        cleanCamError2.Dispose()

        '抽取已经选中的曲线间的曲线
        BtnAddStringOpenCurve_Click(sender, e)
    End Sub

End Class
