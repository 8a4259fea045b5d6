' A settings dialog that edits projection and tool-path options held in NXCAMSetup. Load copies
' the stored values into the controls, and OK writes them back with lower limits applied. The
' projection-vector combo writes ProjVectType at once and sets the two prompt fields that BtnPoint
' and BtnLine pass to the selection routines. Those buttons also store the projection point and
' vector as soon as a pick succeeds, so Cancel does not undo them. While the dialog is open its
' owner form is hidden and disabled, and FormClosed restores it.
Imports NXOpen
Public Class FormCamMoreSetup
    ''' <summary>
    ''' Prompt texts chosen by Cmb_ProjVect_SelectedIndexChanged for the current projection type. An
    ''' empty string marks a type that needs no pick.
    ''' </summary>
    Dim ThisSelectPointMessage As String
    Dim ThisSelectVectMessage As String

    ''' <summary>
    ''' Re-checks the NX session each time the form is activated. If there is no display part, or
    ''' the display part is not the one the tool was started from, both this form and TheFlagForm
    ''' are closed. Any exception here is swallowed.
    ''' </summary>
    Private Sub FormCamMoreSetup_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If TheSess.Parts.Display Is Nothing Then
                TheFlagForm.Close()
                Me.Close()
            Else
                If ufSess.Part.AskNumParts <= 0 Then
                    TheFlagForm.Dispose()
                    Me.Close()
                    Exit Sub
                End If
                ' The tool is bound to the part it was started in, so switching to another file
                ' ends it with an error box. The user must restart the tool from the new file.
                If ufSess.Part.AskDisplayPart <> TheStartPartTag Then
                    TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                    TheFlagForm.Close()
                    Me.Close()
                    Exit Sub
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the window position for the next opening and restores the owner that Load hid. This
    ''' needs the form to have been shown with an owner.
    ''' </summary>
    Private Sub FormCamMoreSetup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TheWindowLocation.NC_MoreForm_Top = Me.Top
        TheWindowLocation.NC_MoreForm_Left = Me.Left
        Me.Owner.Visible = True
        Me.Owner.Enabled = True
    End Sub

    Private Sub FormCamMoreSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ComboBoxUsePartType.SelectedIndex = NXCAMSetup.UsePartBoundary
        ChK_OpenPathStartEvent.Checked = NXCAMSetup.OpenToolPathStartEvent
        ChK_OpenPathEndEvent.Checked = NXCAMSetup.OpenToolPathEndEvent
        ' Setting SelectedIndex only raises SelectedIndexChanged when the index actually changes,
        ' so the handler is called explicitly below. That way the button states and prompts are
        ' set even when the index is unchanged.
        Cmb_ProjVect.SelectedIndex = NXCAMSetup.ProjVectType
        TextBoxNormalDalbezoClampAngle.Text = NXCAMSetup.NormalHzkRetractClampAngle.ToString
        TextBoxFaceTolearnce.Text = NXCAMSetup.FaceProfileTolearnce.ToString
        TextBoxTolearnceScale.Text = NXCAMSetup.FaceProfileToolPathTolearnce.ToString
        '调用一次投影矢量选择，调整显示
        Cmb_ProjVect_SelectedIndexChanged(sender, e)

        Me.Left = TheWindowLocation.NC_MoreForm_Left
        Me.Top = TheWindowLocation.NC_MoreForm_Top
        Try
            Me.Owner.Enabled = False
            Me.Owner.Visible = False
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Val reads only the leading numeric part of each text, so "abc" becomes 0 and "12mm" becomes
    ''' 12. Each value is then raised to its floor.
    ''' </summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        NXCAMSetup.UsePartBoundary = ComboBoxUsePartType.SelectedIndex
        NXCAMSetup.OpenToolPathStartEvent = ChK_OpenPathStartEvent.Checked
        NXCAMSetup.OpenToolPathEndEvent = ChK_OpenPathEndEvent.Checked

        NXCAMSetup.NormalHzkRetractClampAngle = Val(TextBoxNormalDalbezoClampAngle.Text)
        ' A negative angle such as -5 is stored as 0.
        If NXCAMSetup.NormalHzkRetractClampAngle < 0 Then NXCAMSetup.NormalHzkRetractClampAngle = 0

        NXCAMSetup.FaceProfileTolearnce = Val(TextBoxFaceTolearnce.Text)
        If NXCAMSetup.FaceProfileTolearnce < 0.00001 Then NXCAMSetup.FaceProfileTolearnce = 0.00001

        ' The tool-path tolerance is kept at least 5% above the face tolerance. For example, a
        ' face tolerance of 0.01 with 0.01 entered here is stored as 0.0105. This floor must be
        ' applied after the face tolerance has been clamped.
        NXCAMSetup.FaceProfileToolPathTolearnce = Val(TextBoxTolearnceScale.Text)
        If NXCAMSetup.FaceProfileToolPathTolearnce < 1.05 * NXCAMSetup.FaceProfileTolearnce Then NXCAMSetup.FaceProfileToolPathTolearnce = 1.05 * NXCAMSetup.FaceProfileTolearnce

        Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Runs on every combo change and once from Load. It stores the type, enables only the pick
    ''' buttons that type needs, and, for the types that use a stored vector, displays it.
    ''' </summary>
    Private Sub Cmb_ProjVect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_ProjVect.SelectedIndexChanged
        Dim OutPnt(2) As Double
        Dim OutVect(2) As Double
        Dim ProjVectTypeIndex As Integer
        ProjVectTypeIndex = Cmb_ProjVect.SelectedIndex
        NXCAMSetup.ProjVectType = ProjVectTypeIndex

        ' Copies the currently stored point and vector before Case 0 overwrites them. Cases 1, 5
        ' and 6 display these copies.
        OutPnt(0) = NXCAMSetup.xProjPt
        OutPnt(1) = NXCAMSetup.yProjPt
        OutPnt(2) = NXCAMSetup.zProjPt
        OutVect(0) = NXCAMSetup.iProjVect
        OutVect(1) = NXCAMSetup.jProjVect
        OutVect(2) = NXCAMSetup.kProjVect

        Select Case ProjVectTypeIndex
            Case 0  '-ZM 方向
                ThisSelectPointMessage = "" : ThisSelectVectMessage = "-Z方向"
                BtnPoint.Enabled = False : BtnLine.Enabled = False
                Dim pt(2) As Double
                Dim vct(2) As Double
                ' Case 0 is fixed: the WCS origin and the WCS -Z direction. Both are converted in
                ' place to absolute coordinates and stored, so later readers get absolute values.
                pt(0) = 0 : pt(1) = 0 : pt(2) = 0
                vct(0) = 0 : vct(1) = 0 : vct(2) = -1
                MapWCS_to_ACS(pt)
                MapVectWCS_to_ACS(vct)
                NXCAMSetup.xProjPt = pt(0)
                NXCAMSetup.yProjPt = pt(1)
                NXCAMSetup.zProjPt = pt(2)
                NXCAMSetup.iProjVect = vct(0)
                NXCAMSetup.jProjVect = vct(1)
                NXCAMSetup.kProjVect = vct(2)

            Case 1  '指定矢量；
                ThisSelectPointMessage = "选择矢量起点" : ThisSelectVectMessage = "选择矢量"
                BtnPoint.Enabled = False : BtnLine.Enabled = True
                DisplayVect(OutPnt, OutVect)    '显示矢量
            Case 2  '刀轴
                ThisSelectPointMessage = "" : ThisSelectVectMessage = "刀轴"
                BtnPoint.Enabled = False : BtnLine.Enabled = False
            Case 3  '远离点
                ThisSelectPointMessage = "选择离开点" : ThisSelectVectMessage = "选择矢量"
                BtnPoint.Enabled = True : BtnLine.Enabled = False
            Case 4  '朝向点
                ThisSelectPointMessage = "选择朝向点" : ThisSelectVectMessage = "选择矢量"
                BtnPoint.Enabled = True : BtnLine.Enabled = False
            Case 5  '远离直线
                ThisSelectPointMessage = "选择离开直线上一点" : ThisSelectVectMessage = "选择离开直线矢量"
                BtnPoint.Enabled = True : BtnLine.Enabled = True
                DisplayVect(OutPnt, OutVect)    '显示矢量
            Case 6  '朝向直线
                ThisSelectPointMessage = "选择朝向直线上一点" : ThisSelectVectMessage = "选择朝向直线矢量"
                BtnPoint.Enabled = True : BtnLine.Enabled = True
                DisplayVect(OutPnt, OutVect)    '显示矢量
        End Select
    End Sub

    ''' <summary>
    ''' Hides and disables the dialog so the user can pick in the graphics window. The Finally block
    ''' brings it back even if the pick throws, and that exception is swallowed. A point that was
    ''' picked is mapped from WCS to absolute before it is stored.
    ''' </summary>
    Private Sub BtnPoint_Click(sender As Object, e As EventArgs) Handles BtnPoint.Click
        Me.Enabled = False
        Me.Visible = False
        Dim InPnt(2) As Double
        Try
            If SelectWcsPosition(ThisSelectPointMessage, InPnt) = True Then
                MapWCS_to_ACS(InPnt)
                NXCAMSetup.xProjPt = InPnt(0)
                NXCAMSetup.yProjPt = InPnt(1)
                NXCAMSetup.zProjPt = InPnt(2)
            End If
        Catch ex As Exception
        Finally
            Me.Enabled = True
            Me.Visible = True
        End Try
    End Sub

    Private Sub BtnLine_Click(sender As Object, e As EventArgs) Handles BtnLine.Click
        Me.Enabled = False
        Me.Visible = False
        Dim InPnt(2) As Double
        Dim InVct(2) As Double
        Try
            ' Point and vector are stored exactly as SelectPointAndVector returns them, with no
            ' mapping step here.
            If SelectPointAndVector(ThisSelectVectMessage, InVct, InPnt) = True Then
                NXCAMSetup.xProjPt = InPnt(0)
                NXCAMSetup.yProjPt = InPnt(1)
                NXCAMSetup.zProjPt = InPnt(2)
                NXCAMSetup.iProjVect = InVct(0)
                NXCAMSetup.jProjVect = InVct(1)
                NXCAMSetup.kProjVect = InVct(2)
            End If
        Catch ex As Exception
        Finally
            Me.Enabled = True
            Me.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Draws a cone-head preview of the projection vector for the stored type. Types 3 to 6 have no
    ''' fixed vector, so they show a message and exit instead.
    ''' </summary>
    Private Sub LabelDisplayProjVect_Click(sender As Object, e As EventArgs) Handles LabelDisplayProjVect.Click

        Dim ThisPnt(2) As Double
        Dim ThisVect(2) As Double
        Select Case NXCAMSetup.ProjVectType
            Case 0  '-ZM 方向
                ThisPnt(0) = 0
                ThisPnt(1) = 0
                ThisPnt(2) = 0
                ThisVect(0) = 0
                ThisVect(1) = 0
                ThisVect(2) = -1
                MapWCS_to_ACS(ThisPnt)
                MapVectWCS_to_ACS(ThisVect)
            Case 1  '指定矢量；
                ThisPnt(0) = NXCAMSetup.xProjPt
                ThisPnt(1) = NXCAMSetup.yProjPt
                ThisPnt(2) = NXCAMSetup.zProjPt
                ThisVect(0) = NXCAMSetup.iProjVect
                ThisVect(1) = NXCAMSetup.jProjVect
                ThisVect(2) = NXCAMSetup.kProjVect
            Case 2  '刀轴
                ThisPnt(0) = NXCAMSetup.xToolAxisPt
                ThisPnt(1) = NXCAMSetup.yToolAxisPt
                ThisPnt(2) = NXCAMSetup.zToolAxisPt
                ' The tool-axis case draws the negated axis, so the cone points against the tool
                ' axis.
                ThisVect(0) = -NXCAMSetup.xToolAxis
                ThisVect(1) = -NXCAMSetup.yToolAxis
                ThisVect(2) = -NXCAMSetup.zToolAxis
            Case 3, 4, 5, 6
                MsgBox("无法显示动态投影矢量！", vbCritical + vbMsgBoxSetForeground, "提示") : Exit Sub
        End Select
        ' The display is refreshed first so that earlier temporary display is cleared before the
        ' new cone is drawn.
        ufSess.Disp.Refresh()
        ufSess.Disp.Conehead(-1, ThisPnt, ThisVect, 0)
    End Sub

End Class
