' Edits the extra cutting parameters kept in the shared NXCAMSetup object, such as distances, feed
' rates, tolerances, step settings and cut modes. On Load, the form stacks its alternative
' controls in the same positions, marks itself as shown and calls LoadParam to copy NXCAMSetup
' into the controls. On close, Apply_Sub reads the controls back into NXCAMSetup with range
' clamps, and SaveIniFile persists them. The owner form is then restored. Each time the form is
' activated, it checks that the part the program started from is still displayed, and closes
' itself and TheFlagForm otherwise.
Imports NXOpen
Imports NXOpen.UF
Imports System.Math
Imports NXOpen.Utilities
Imports NXOpen.UIStyler

Partial Public Class FormMoreCutParm
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolTip2 As System.Windows.Forms.ToolTip


    ''' <summary>
    ''' Runs every time the form gains focus, so switching to another part in the session is caught
    ''' as soon as the user comes back to the form.
    ''' </summary>
    Private Sub FormMoreCutParm_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Any exception raised by these checks is swallowed, and the form then stays open.
        Try


            If TheSess.Parts.Display Is Nothing Then
                TheFlagForm.Close()
                Me.Close()
                Exit Sub
            End If

            ' When no parts are loaded, TheFlagForm is disposed rather than closed before this
            ' form closes.
            If ufSess.Part.AskNumParts() <= 0 Then

                TheFlagForm.Dispose()
                Me.Close()
                Exit Sub

            End If

            ' TheStartPartTag holds the display part recorded at startup; the message names that
            ' file through TheDisplayPartName and tells the user to restart from the current file.
            If ufSess.Part.AskDisplayPart() <> TheStartPartTag Then

                TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" +
                TheDisplayPartName + "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")

                TheFlagForm.Close()
                Me.Close()
                Exit Sub

            End If

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Apply_Sub must run before SaveIniFile, so that the saved settings hold what was typed into
    ''' the form rather than the values loaded at startup.
    ''' </summary>
    Private Sub FormMoreCutParm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' MoreCutParamFormShowID is the shared flag that Load sets to 1; resetting it to 0 marks
        ' the form as no longer shown.
        MoreCutParamFormShowID = 0

        Apply_Sub()
        Call SaveIniFile()


        MoreCutParamFormShowID = 0


        ' Re-enables the main form's local setup label and resets the toggle text to "展开 >>>" on
        ' the label that opened this panel.
        TheCreateCamOperation_Form.LabelLocalSetup.Enabled = True

        TheCreateCamOperation_Form.Label_ShowMore.Text = "展开 >>>"

        ' Undoes the hiding done in Load when MoreCutParamFormShowType is 0; this assumes the form
        ' was shown with an owner.
        Owner.Visible = True
        Owner.Enabled = True
        Owner.BringToFront()

    End Sub

    ''' <summary>
    ''' Copies every NXCAMSetup field into its control using ToString, then chooses which of each
    ''' pair of overlapping controls is visible; being public, it can be called again to refresh the
    ''' form.
    ''' </summary>
    Public Sub LoadParam()

        TextBoxRegionDist.Text = NXCAMSetup.DistRegionDist.ToString

        TextBoxFirstLastRapid.Text = NXCAMSetup.DistFirstLastRapid.ToString

        TextBoxBetweenRapid.Text = NXCAMSetup.DistBetwennRapid.ToString

        TextBoxRapid.Text = NXCAMSetup.DistRapid.ToString

        TextBoxEnageRetract.Text = NXCAMSetup.DistEnageRetract.ToString

        TextBoxSpindleSpeed.Text = NXCAMSetup.SpindleSpeed.ToString

        TextBoxApproachRapidFedrat.Text = NXCAMSetup.ApproachFedratRapid.ToString

        TextBoxTraversalRapidFedrat.Text = NXCAMSetup.TraversalFedratRapid.ToString

        TextBoxDepartureRapidFedrat.Text = NXCAMSetup.DepartureFedratRapid.ToString

        TextBoxEnageFedrat.Text = NXCAMSetup.FedratEnage.ToString

        TextBoxRetractFedrat.Text = NXCAMSetup.FedratRetract.ToString

        TextBoxCutFedrat.Text = NXCAMSetup.FedratCut.ToString

        TextBoxFirstCutFedrat.Text = NXCAMSetup.FedratFirstCut.ToString

        TextBoxStepCutFedrat.Text = NXCAMSetup.FedratStepCut.ToString

        TextBoxBoundarytol.Text = NXCAMSetup.ToleranceBoundary.ToString

        ' Type 0 shows the tolerance box and type 1 shows the segment count box in the same spot;
        ' any other value leaves visibility as it was. Both boxes are filled below, so switching
        ' type shows a stored value.
        Select Case NXCAMSetup.CurveDriveTolearnceType

            Case 0
                LabelTolearnceType.Text = "公差"
                TextBoxCurveDrivetol.Visible = True
                TextBoxCurveDriveSegNum.Visible = False


            Case 1
                LabelTolearnceType.Text = "数量"
                TextBoxCurveDrivetol.Visible = False
                TextBoxCurveDriveSegNum.Visible = True

        End Select


        TextBoxCurveDrivetol.Text = NXCAMSetup.CurveDriveTolearnceValue.ToString

        TextBoxCurveDriveSegNum.Text = NXCAMSetup.CurveDriveSegmentNum.ToString


        ' Same swap for the fixed cut step: 0 shows millimetres, 1 shows percent of diameter.
        Select Case NXCAMSetup.CutStepValue_Const_Type

            Case 0

                LabelFixedDistType.Text = "(mm)"
                TextBoxCutStepFixed_mm.Visible = True
                TextBoxCutStepFixed_percen.Visible = False

            Case 1

                LabelFixedDistType.Text = "(D%)"
                TextBoxCutStepFixed_mm.Visible = False
                TextBoxCutStepFixed_percen.Visible = True


        End Select


        TextBoxCutStepFixed_mm.Text = NXCAMSetup.CutStepValue_mm_Const.ToString

        TextBoxCutStepFixed_percen.Text = NXCAMSetup.CutStepValue_Percen_Const.ToString


        TextBoxFaceTolearnce.Text = NXCAMSetup.FaceProfileTolearnce.ToString


        ' A ComboBox SelectedIndex must be -1 or a valid item index, otherwise WinForms throws, so
        ' these stored settings must stay within each list's item count.
        ComboBoxPathCenter.SelectedIndex = NXCAMSetup.ToolPathCenType

        ComboBoxCutDirection.SelectedIndex = NXCAMSetup.ToolPathCutDirection

        ComboBoxCutStepType.SelectedIndex = NXCAMSetup.ToolPathStepType

        ComboBoxCutStepLengthType.SelectedIndex = NXCAMSetup.CutStepLengthType

        TextBoxCutStepPercentDiaValue.Text = NXCAMSetup.CutStepPercentDiaValue.ToString

        TextBoxCutStepLengthValue.Text = NXCAMSetup.CutStepRealLengthValue.ToString

        ComboBoxCutAngle.SelectedIndex = NXCAMSetup.CutAngleType

        ComboBoxSideClean.SelectedIndex = NXCAMSetup.SideClearType

        TextBoxInSideAddCutPassNum.Text = NXCAMSetup.CutStepNum.ToString

        TextBoxOutSideAddCutPassNum.Text = NXCAMSetup.CutOutStepNum.ToString

        TextBoxAngleToXC.Text = NXCAMSetup.CutAngleToXC.ToString

        CheckBox_RegionConnect.Checked = NXCAMSetup.RegionConnectionID

        TextBoxEndLastProfile.Text = NXCAMSetup.EndLastProfileStock.ToString

        CheckBoxEndLastProfile.Checked = NXCAMSetup.EndLastProfileID

        CheckBoxOnlyOneSpeed.Checked = NXCAMSetup.UseOneCutSpeedID

        CheckBox_ClearConer.Checked = NXCAMSetup.ClearIslandConerID

        CheckBoxClearProfile_Opp.Checked = NXCAMSetup.ClearProfile_OppSide

        TextBoxCutStepDia.Text = NXCAMSetup.CutStepValue_DiaPercent.ToString

        TextBoxCutStepFixed_mm.Text = NXCAMSetup.CutStepValue_mm_Const.ToString

        TextBoxCutStepFixed_percen.Text = NXCAMSetup.CutStepValue_Percen_Const.ToString

        TextBoxCutStepScallop.Text = NXCAMSetup.CutStepValue_Scallop.ToString

        ' The minimum path step length is a separate global rather than an NXCAMSetup field;
        ' Apply_Sub keeps it at 0.01 or more.
        TextBoxMinPathStepLen.Text = CAMCutStepMinLen.ToString

        TextBox_Offset.Text = NXCAMSetup.OffsetBoundary.ToString


        ' Reference-tool mode applies only when DriveTypeFlag is 1 and UseRefernceToolID is set.
        ' PlanMillCutMode 0 shows image 10 with the follow-part text, and 1 shows image 0 with the
        ' follow-periphery text.
        If NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID = True Then

            If NXCAMSetup.PlanMillCutMode = 0 Then
                LabelCutRefernceToolMode.ImageIndex = 10
                LabelCutRefernceToolMode.Text = FollowPartToolStripMenuItem.Text
            End If

            If NXCAMSetup.PlanMillCutMode = 1 Then
                LabelCutRefernceToolMode.ImageIndex = 0
                LabelCutRefernceToolMode.Text = FollowPeriphery2ToolStripMenuItem.Text
            End If

            Call IniLabelPlanmillCutMode()

        Else

            ' BoundaryCutMode is clamped to 0 through 14 before the label is built. For example,
            ' 20 becomes 14, and the corrected value is written back to the shared setup, so it is
            ' also saved.
            If NXCAMSetup.BoundaryCutMode < 0 Then
                NXCAMSetup.BoundaryCutMode = 0
            End If

            If NXCAMSetup.BoundaryCutMode > 14 Then
                NXCAMSetup.BoundaryCutMode = 14
            End If

            Call IniLabelCutMode()

        End If

        '改变第一刀颜色

        If TheCreateCamOperation_Form IsNot Nothing Then

            ' Keeps the main form's offset box in step with the value just loaded here.
            TheCreateCamOperation_Form.TextBox_Offset.Text = TextBox_Offset.Text

            ' When the main form uses the cutter library, the spindle speed and three cut feed
            ' fields turn blue and ToolTip1 is enabled; otherwise they return to the default text
            ' colour and the tooltip is disabled.
            If TheCreateCamOperation_Form.CheckBoxUseCutterLib.Checked = True Then

                Label4.ForeColor = Color.Blue
                Label19.ForeColor = Color.Blue
                Label25.ForeColor = Color.Blue
                Label26.ForeColor = Color.Blue

                TextBoxSpindleSpeed.ForeColor = Color.Blue
                TextBoxCutFedrat.ForeColor = Color.Blue
                TextBoxFirstCutFedrat.ForeColor = Color.Blue
                TextBoxStepCutFedrat.ForeColor = Color.Blue

                ToolTip1.Active = True

            Else

                Label4.ForeColor = SystemColors.WindowText
                Label19.ForeColor = SystemColors.WindowText
                Label25.ForeColor = SystemColors.WindowText
                Label26.ForeColor = SystemColors.WindowText

                TextBoxSpindleSpeed.ForeColor = SystemColors.WindowText
                TextBoxCutFedrat.ForeColor = SystemColors.WindowText
                TextBoxFirstCutFedrat.ForeColor = SystemColors.WindowText
                TextBoxStepCutFedrat.ForeColor = SystemColors.WindowText

                ToolTip1.Active = False

            End If


        End If


        ' Runs after CheckBoxOnlyOneSpeed.Checked has been loaded, so it sees the stored
        ' UseOneCutSpeedID.
        CheckBoxOnlyOneSpeedSetup()


        ' Exactly one of the two overlapping cut-mode labels is visible, following the same
        ' condition used above.
        LabelCutRefernceToolMode.Visible = (NXCAMSetup.DriveTypeFlag = 1 AndAlso NXCAMSetup.UseRefernceToolID = True)
        LabelCutMode.Visible = (Not LabelCutRefernceToolMode.Visible)


    End Sub

    ''' <summary>
    ''' Sets the shown flag, stacks each alternative control on its partner so visibility swaps
    ''' happen in place, then loads values. MoreCutParamFormShowType 0 hides and disables the owner
    ''' while this form is open.
    ''' </summary>
    Private Sub FormMoreCutParm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MoreCutParamFormShowID = 1


        TextBoxCutStepLengthValue.Top = TextBoxCutStepPercentDiaValue.Top
        TextBoxCutStepLengthValue.Left = TextBoxCutStepPercentDiaValue.Left

        TextBoxCurveDriveSegNum.Left = TextBoxCurveDrivetol.Left
        TextBoxCurveDriveSegNum.Top = TextBoxCurveDrivetol.Top

        TextBoxCutStepFixed_percen.Left = TextBoxCutStepFixed_mm.Left
        TextBoxCutStepFixed_percen.Top = TextBoxCutStepFixed_mm.Top

        ' Default label contents; LoadParam may replace them when reference-tool mode is active.
        LabelCutRefernceToolMode.ImageIndex = 0

        LabelCutRefernceToolMode.Text = FollowPeripheryToolStripMenuItem.Text

        LabelCutRefernceToolMode.Top = LabelCutMode.Top
        LabelCutRefernceToolMode.Left = LabelCutMode.Left


        Call LoadParam()

        '是否单独执行
        If MoreCutParamFormShowType = 0 Then

            Owner.Enabled = False
            Owner.Visible = False

            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()

        End If

    End Sub

    ''' <summary>
    ''' Val parses the leading numeric part of the text with a period as decimal separator, so
    ''' "12abc" gives 12 and an empty or non-numeric box gives 0; the clamps below act on those
    ''' results.
    ''' </summary>
    Sub Apply_Sub()

        NXCAMSetup.DistRegionDist = Val(TextBoxRegionDist.Text)
        NXCAMSetup.DistFirstLastRapid = Val(TextBoxFirstLastRapid.Text)
        NXCAMSetup.DistBetwennRapid = Val(TextBoxBetweenRapid.Text)
        NXCAMSetup.DistRapid = Val(TextBoxRapid.Text)
        NXCAMSetup.DistEnageRetract = Val(TextBoxEnageRetract.Text)

        NXCAMSetup.SpindleSpeed = Val(TextBoxSpindleSpeed.Text)
        NXCAMSetup.ApproachFedratRapid = Val(TextBoxApproachRapidFedrat.Text)
        NXCAMSetup.TraversalFedratRapid = Val(TextBoxTraversalRapidFedrat.Text)
        NXCAMSetup.DepartureFedratRapid = Val(TextBoxDepartureRapidFedrat.Text)
        NXCAMSetup.FedratEnage = Val(TextBoxEnageFedrat.Text)

        ' An engage feed of zero or less, such as from an empty box, triggers a warning and is
        ' replaced by 1.0 in both the setting and the text box, so the two stay in agreement.
        If NXCAMSetup.FedratEnage <= 0.0 Then
            MsgBox("进刀速度不能小于或者等于零，本软件将其设置为1，请立即手动将其改为合理数据！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "警告")
            NXCAMSetup.FedratEnage = 1.0
            TextBoxEnageFedrat.Text = "1.0"
        End If

        NXCAMSetup.FedratRetract = Val(TextBoxRetractFedrat.Text)

        ' A negative retract feed is silently set to 0; zero itself is accepted, unlike the other
        ' feeds.
        If NXCAMSetup.FedratRetract < 0.0 Then
            NXCAMSetup.FedratRetract = 0.0
            TextBoxRetractFedrat.Text = "0.0"
        End If



        ' Cut, first-cut and step-cut feeds follow the same rule as the engage feed: zero or less
        ' warns and becomes 1.0.
        NXCAMSetup.FedratCut = Val(TextBoxCutFedrat.Text)

        If NXCAMSetup.FedratCut <= 0.0 Then
            MsgBox("切削速度不能小于或者等于零，本软件将其设置为1，请立即手动将其改为合理数据！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "警告")
            NXCAMSetup.FedratCut = 1.0
            TextBoxCutFedrat.Text = "1.0"
        End If

        NXCAMSetup.FedratFirstCut = Val(TextBoxFirstCutFedrat.Text)

        If NXCAMSetup.FedratFirstCut <= 0.0 Then
            MsgBox("第一刀切削速度不能小于或者等于零，本软件将其设置为1，请立即手动将其改为合理数据！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "警告")
            NXCAMSetup.FedratFirstCut = 1.0
            TextBoxFirstCutFedrat.Text = "1.0"
        End If

        NXCAMSetup.FedratStepCut = Val(TextBoxStepCutFedrat.Text)

        If NXCAMSetup.FedratStepCut <= 0.0 Then
            MsgBox("步进切削速度不能小于或者等于零，本软件将其设置为1，请立即手动将其改为合理数据！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "警告")
            NXCAMSetup.FedratStepCut = 1.0
            TextBoxStepCutFedrat.Text = "1.0"
        End If

        NXCAMSetup.ToleranceBoundary = Val(TextBoxBoundarytol.Text)

        NXCAMSetup.CurveDriveTolearnceValue = Val(TextBoxCurveDrivetol.Text)
        ' CInt rounds half to even, so "2.5" gives 2; anything below 1, such as "0", becomes 1,
        ' but the text box is not updated.
        NXCAMSetup.CurveDriveSegmentNum = CInt(Val(TextBoxCurveDriveSegNum.Text))

        If NXCAMSetup.CurveDriveSegmentNum < 1 Then
            NXCAMSetup.CurveDriveSegmentNum = 1
        End If

        NXCAMSetup.FaceProfileTolearnce = Val(TextBoxFaceTolearnce.Text)

        ' Only negative face tolerances are replaced by 0.00001; zero is kept.
        If NXCAMSetup.FaceProfileTolearnce < 0 Then
            NXCAMSetup.FaceProfileTolearnce = 0.00001
        End If


        NXCAMSetup.CutStepValue_mm_Const = Val(TextBoxCutStepFixed_mm.Text)
        NXCAMSetup.CutStepValue_Percen_Const = Val(TextBoxCutStepFixed_percen.Text)


        NXCAMSetup.CutStepValue_Scallop = Val(TextBoxCutStepScallop.Text)
        NXCAMSetup.CutStepValue_DiaPercent = Val(TextBoxCutStepDia.Text)

        ' Pass counts are rounded with CInt and floored at 0.
        NXCAMSetup.CutStepNum = CInt(Val(TextBoxInSideAddCutPassNum.Text))

        If NXCAMSetup.CutStepNum < 0 Then
            NXCAMSetup.CutStepNum = 0
        End If

        NXCAMSetup.CutOutStepNum = CInt(Val(TextBoxOutSideAddCutPassNum.Text))

        If NXCAMSetup.CutOutStepNum < 0 Then
            NXCAMSetup.CutOutStepNum = 0
        End If


        NXCAMSetup.CutAngleType = ComboBoxCutAngle.SelectedIndex

        NXCAMSetup.SideClearType = ComboBoxSideClean.SelectedIndex

        NXCAMSetup.CutAngleToXC = Val(TextBoxAngleToXC.Text)

        NXCAMSetup.RegionConnectionID = CheckBox_RegionConnect.Checked

        NXCAMSetup.EndLastProfileStock = Val(TextBoxEndLastProfile.Text)

        NXCAMSetup.EndLastProfileID = CheckBoxEndLastProfile.Checked

        NXCAMSetup.UseOneCutSpeedID = CheckBoxOnlyOneSpeed.Checked


        NXCAMSetup.ClearIslandConerID = CheckBox_ClearConer.Checked

        NXCAMSetup.ClearProfile_OppSide = CheckBoxClearProfile_Opp.Checked

        ' With DriveTypeFlag 0, the opposite-side profile clearing is stored as off, whatever the
        ' check box shows.
        If NXCAMSetup.DriveTypeFlag = 0 Then
            NXCAMSetup.ClearProfile_OppSide = False
        End If

        NXCAMSetup.ToolPathCutDirection = ComboBoxCutDirection.SelectedIndex
        NXCAMSetup.ToolPathCenType = ComboBoxPathCenter.SelectedIndex

        NXCAMSetup.ToolPathStepType = ComboBoxCutStepType.SelectedIndex

        NXCAMSetup.OffsetBoundary = Val(TextBox_Offset.Text)

        ' Computed and clamped before the step length checks below, which compare against it.
        CAMCutStepMinLen = Val(TextBoxMinPathStepLen.Text)

        If CAMCutStepMinLen < 0.01 Then
            CAMCutStepMinLen = 0.01
        End If

        NXCAMSetup.CutStepLengthType = ComboBoxCutStepLengthType.SelectedIndex

        NXCAMSetup.CutStepPercentDiaValue = Val(TextBoxCutStepPercentDiaValue.Text)
        NXCAMSetup.CutStepRealLengthValue = Val(TextBoxCutStepLengthValue.Text)

        ' The percent-of-diameter step has a minimum of 0.1. The real step length is first raised
        ' to 0.01, then to the minimum path step length. For example, with a minimum of 0.5, an
        ' entry of 0.2 becomes 0.5.
        If NXCAMSetup.CutStepPercentDiaValue < 0.1 Then
            NXCAMSetup.CutStepPercentDiaValue = 0.1
        End If

        If NXCAMSetup.CutStepRealLengthValue < 0.01 Then
            NXCAMSetup.CutStepRealLengthValue = 0.01
        End If

        If NXCAMSetup.CutStepRealLengthValue < CAMCutStepMinLen Then
            NXCAMSetup.CutStepRealLengthValue = CAMCutStepMinLen
        End If


    End Sub


End Class
