Imports NXOpen

Partial Public Class FormMoreCutParm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The cut patterns of DriveTypeContextMenuStrip in the order of NXCAMSetup.BoundaryCutMode
    ''' 0..14 (the order FormAddNXOper reads them back from an operation).
    ''' </summary>
    Private Function CutModeMenuItems() As ToolStripMenuItem()
        Return {FollowPeripheryToolStripMenuItem, ProfileToolStripMenuItem, StandardDriveToolStripMenuItem,
                ZigToolStripMenuItem, ZigZagToolStripMenuItem, ZigWithContourToolStripMenuItem, ZigWithStepoverToolStripMenuItem,
                ConcentricZigToolStripMenuItem, ConcentricZigZagToolStripMenuItem, ConcentricZigWithContourToolStripMenuItem, ConcentricZigWithStepoverToolStripMenuItem,
                RadialZigToolStripMenuItem, RadialZigZagToolStripMenuItem, RadialZigWithContourToolStripMenuItem, RadialZigWithStepoverToolStripMenuItem}
    End Function

    ''' <summary>
    ''' Shows the boundary cut pattern NXCAMSetup.BoundaryCutMode on LabelCutMode, with the picture
    ''' and text of its menu item, and enables what that pattern uses: the cut angle for the zig
    ''' patterns (3..6, the only ones the operation gives a vector angle), the pattern centre for the
    ''' concentric and radial ones (7..14).
    ''' </summary>
    Private Sub IniLabelCutMode()
        Dim Items() As ToolStripMenuItem = CutModeMenuItems()
        Dim Mode As Integer = NXCAMSetup.BoundaryCutMode
        If Mode < 0 Or Mode > 14 Then Exit Sub
        For i As Integer = 0 To 14
            Items(i).Checked = (i = Mode)
        Next
        LabelCutMode.ImageList = Nothing
        LabelCutMode.Image = Items(Mode).Image
        LabelCutMode.Text = Items(Mode).Text
        ComboBoxCutAngle.Enabled = (Mode >= 3 And Mode <= 6)
        LabelCutAngle.Enabled = ComboBoxCutAngle.Enabled
        ComboBoxPathCenter.Enabled = (Mode >= 7)
        LabelPathCenter.Enabled = ComboBoxPathCenter.Enabled
        ComboBoxCutAngle_SelectedIndexChanged(Nothing, Nothing)
        ComboBoxPathCenter_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The reference-tool (planar milling) patterns 跟随部件 / 跟随周边 use neither a cut angle nor a
    ''' pattern centre; the label's text and picture are set by the caller.
    ''' </summary>
    Private Sub IniLabelPlanmillCutMode()
        FollowPartToolStripMenuItem.Checked = (NXCAMSetup.PlanMillCutMode = 0)
        FollowPeriphery2ToolStripMenuItem.Checked = (NXCAMSetup.PlanMillCutMode = 1)
        ComboBoxCutAngle.Enabled = False
        LabelCutAngle.Enabled = False
        ComboBoxPathCenter.Enabled = False
        LabelPathCenter.Enabled = False
        ComboBoxCutAngle_SelectedIndexChanged(Nothing, Nothing)
        ComboBoxPathCenter_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' With 统一速度 the first-cut and step-cut feeds follow the cut feed and cannot be edited.
    ''' </summary>
    Private Sub CheckBoxOnlyOneSpeedSetup()
        Dim OneSpeed As Boolean = CheckBoxOnlyOneSpeed.Checked
        TextBoxFirstCutFedrat.Enabled = Not OneSpeed
        TextBoxStepCutFedrat.Enabled = Not OneSpeed
        If OneSpeed Then
            TextBoxFirstCutFedrat.Text = TextBoxCutFedrat.Text
            TextBoxStepCutFedrat.Text = TextBoxCutFedrat.Text
        End If
    End Sub

    Private Sub CheckBoxOnlyOneSpeed_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxOnlyOneSpeed.CheckedChanged
        CheckBoxOnlyOneSpeedSetup()
    End Sub

    Private Sub TextBoxCutFedrat_TextChanged(sender As Object, e As EventArgs) Handles TextBoxCutFedrat.TextChanged
        If CheckBoxOnlyOneSpeed.Checked Then CheckBoxOnlyOneSpeedSetup()
    End Sub

    ''' <summary>
    ''' The boundary offset is shown on the operation dialog too, as LoadParam does.
    ''' </summary>
    Private Sub TextBox_Offset_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Offset.TextChanged
        If TheCreateCamOperation_Form IsNot Nothing Then TheCreateCamOperation_Form.TextBox_Offset.Text = TextBox_Offset.Text
    End Sub

    Private Sub LabelCutMode_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelCutMode.MouseDown
        DriveTypeContextMenuStrip.Show(LabelCutMode, e.Location)
    End Sub

    ''' <summary>
    ''' A pattern chosen in the menu goes to the shared setup at once, like the other menus here.
    ''' </summary>
    Private Sub CutModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FollowPeripheryToolStripMenuItem.Click,
            ProfileToolStripMenuItem.Click, StandardDriveToolStripMenuItem.Click, ZigToolStripMenuItem.Click, ZigZagToolStripMenuItem.Click,
            ZigWithContourToolStripMenuItem.Click, ZigWithStepoverToolStripMenuItem.Click, ConcentricZigToolStripMenuItem.Click,
            ConcentricZigZagToolStripMenuItem.Click, ConcentricZigWithContourToolStripMenuItem.Click, ConcentricZigWithStepoverToolStripMenuItem.Click,
            RadialZigToolStripMenuItem.Click, RadialZigZagToolStripMenuItem.Click, RadialZigWithContourToolStripMenuItem.Click,
            RadialZigWithStepoverToolStripMenuItem.Click
        Dim Mode As Integer = Array.IndexOf(CutModeMenuItems(), sender)
        If Mode < 0 Then Exit Sub
        NXCAMSetup.BoundaryCutMode = Mode
        IniLabelCutMode()
    End Sub

    ''' <summary>
    ''' 自动 / 指定 / 矢量: the angle to XC is typed for 指定, the vector is picked for 矢量.
    ''' </summary>
    Private Sub ComboBoxCutAngle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCutAngle.SelectedIndexChanged
        TextBoxAngleToXC.Enabled = ComboBoxCutAngle.Enabled And ComboBoxCutAngle.SelectedIndex = 1
        LabelAngleToXC.Enabled = TextBoxAngleToXC.Enabled
        BtnAngleVect.Enabled = ComboBoxCutAngle.Enabled And ComboBoxCutAngle.SelectedIndex = 2
    End Sub

    Private Sub ComboBoxPathCenter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxPathCenter.SelectedIndexChanged
        BtnPoint.Enabled = ComboBoxPathCenter.Enabled And ComboBoxPathCenter.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' 固定步距 / 残余高度 / 刀具平直百分比: only the value of the chosen step-over type is edited.
    ''' </summary>
    Private Sub ComboBoxCutStepType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCutStepType.SelectedIndexChanged
        Dim StepType As Integer = ComboBoxCutStepType.SelectedIndex
        TextBoxCutStepFixed_mm.Enabled = (StepType = 0)
        TextBoxCutStepFixed_percen.Enabled = (StepType = 0)
        LabelFixedStep.Enabled = (StepType = 0)
        LabelFixedDistType.Enabled = (StepType = 0)
        TextBoxCutStepScallop.Enabled = (StepType = 1)
        LabelScallop.Enabled = (StepType = 1)
        TextBoxCutStepDia.Enabled = (StepType = 2)
        LabelCutDia.Enabled = (StepType = 2)
    End Sub

    ''' <summary>
    ''' Picks the pattern centre (absolute coordinates, as the operation builds its point).
    ''' </summary>
    Private Sub BtnPoint_Click(sender As Object, e As EventArgs) Handles BtnPoint.Click
        Dim ThisPt(2) As Double
        Me.Enabled = False
        Me.Visible = False
        Try
            If SelectAcsPosition("指定切削图案中心点", ThisPt) Then
                NXCAMSetup.ToolPathCenPtX = ThisPt(0)
                NXCAMSetup.ToolPathCenPtY = ThisPt(1)
                NXCAMSetup.ToolPathCenPtZ = ThisPt(2)
            End If
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.BringToFront()
        End Try
    End Sub

    ''' <summary>
    ''' Picks the vector that gives the cut angle, with its origin.
    ''' </summary>
    Private Sub BtnAngleVect_Click(sender As Object, e As EventArgs) Handles BtnAngleVect.Click
        Dim ThisVect(2) As Double, ThisPt(2) As Double
        Me.Enabled = False
        Me.Visible = False
        Try
            If SelectPointAndVector("指定切削角度矢量", ThisVect, ThisPt) Then
                NXCAMSetup.ToolPathVectX = ThisVect(0)
                NXCAMSetup.ToolPathVectY = ThisVect(1)
                NXCAMSetup.ToolPathVectZ = ThisVect(2)
                NXCAMSetup.ToolPathVectPtX = ThisPt(0)
                NXCAMSetup.ToolPathVectPtY = ThisPt(1)
                NXCAMSetup.ToolPathVectPtZ = ThisPt(2)
            End If
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.BringToFront()
        End Try
    End Sub

    Private Sub Label15_Click(sender As Object, e As EventArgs) Handles Label15.Click
        Label16_Click(sender, e)
    End Sub

    Private Sub LabelAddCutPassNum_Click(sender As Object, e As EventArgs) Handles LabelAddCutPassNum.Click
        MsgBox("附加刀路数：沿边界轮廓附加的刀路数量。" & vbCrLf & vbCrLf &
               "内：用于文字内部(封闭边界)的加工以及平面铣的附加刀路；" & vbCrLf &
               "外：用于开放边界以及清理轮廓外侧时的附加刀路。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    Private Sub LabelEndLastProfileStock_Click(sender As Object, e As EventArgs) Handles LabelEndLastProfileStock.Click
        MsgBox("精加工余量：勾选后，切削结束时沿边界轮廓再走一刀，形成封闭的轮廓刀路，" &
               "这一刀留下此处设定的余量。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

End Class
