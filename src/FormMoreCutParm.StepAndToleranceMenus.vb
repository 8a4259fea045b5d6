' Handles the step-length and tolerance option menus of the extra cutting-parameter form. Labels
' open small context menus that switch between paired modes. Each menu's Opening handler reads the
' current mode from NXCAMSetup to tick the matching item. Each item's Click handler writes the
' mode back, relabels the label and shows only the text box for that mode. The step-length combo
' box only swaps visibility and caption without touching NXCAMSetup, and a help label explains how
' large the maximum cut step may be.
Imports NXOpen
Partial Public Class FormMoreCutParm
    Inherits System.Windows.Forms.Form

    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        ' The help text limits the maximum cut step to 57% of character height, recommends 51%,
        ' and says a percent-of-diameter step is first converted to real length before applying
        ' the limit.
        MsgBox("切削步长注意事项：" & vbCrLf & vbCrLf &
               "1.NX切削刀路的创建步骤分为两步：" & vbCrLf & vbCrLf &
               "    (1)将驱动曲线离散到驱动平面上，形成一系列离散点。" & vbCrLf & vbCrLf &
               "    (2)离散点沿投影矢量投影到被加工曲面。" & vbCrLf & vbCrLf &
               "2.如果某条驱动曲线只离散了两个点(比如直线)，而且最大切削步长大于两点距离的57%，则这条曲线可能不会正确加工。" & vbCrLf & vbCrLf &
               "3.根据上述原则，切削步长应该小于或等于字高的57%。为了安全起见，建议最大切削步长不大于字高的51%" & vbCrLf & vbCrLf &
               "比如，字高2mm，则最大切削步长不大于1.1。 字高4mm，则最大切削步长不大于2.2" & vbCrLf & vbCrLf &
               "如果步长类型是刀具直径的百分比，则按照折算后的实际长度计算" & vbCrLf & vbCrLf & vbCrLf &
               "被加工面的轮廓精度也能起到一定作用，但主要作用是最大切削步长。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "字间距特别说明")

    End Sub


    Private Sub ComboBoxCutStepLengthType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCutStepLengthType.SelectedIndexChanged
        ' Index 0 means percent of tool diameter and 1 means millimetres; any other index, such as
        ' -1 with nothing selected, changes nothing. Only visibility swaps, so the hidden box
        ' keeps its value for when the user switches back.
        Select Case ComboBoxCutStepLengthType.SelectedIndex
            Case 0
                TextBoxCutStepPercentDiaValue.Visible = True
                TextBoxCutStepLengthValue.Visible = False
                Label15.Text = "最大(D%)"
            Case 1
                TextBoxCutStepPercentDiaValue.Visible = False
                TextBoxCutStepLengthValue.Visible = True
                Label15.Text = "最大(mm)"
        End Select

    End Sub

    Private Sub LabelTolearnceType_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelTolearnceType.MouseDown
        ' e.Location is relative to the label, and Show with a control takes coordinates relative
        ' to that control, so the menu opens at the pointer; any mouse button opens it.
        CurveDriveTolearnceContextMenuStrip.Show(LabelTolearnceType, e.Location)
    End Sub

    Private Sub CurveDriveTolearnceContextMenuStrip_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CurveDriveTolearnceContextMenuStrip.Opening


        ' Only 0 and 1 are handled, so any other stored value leaves both check marks as they
        ' were.
        Select Case NXCAMSetup.CurveDriveTolearnceType
            Case 0
                ToolStripMenuItem_Tolearnce.Checked = True
                ToolStripMenuItem_SegNum.Checked = False
            Case 1
                ToolStripMenuItem_Tolearnce.Checked = False
                ToolStripMenuItem_SegNum.Checked = True
        End Select
    End Sub

    Private Sub ToolStripMenuItem_Tolearnce_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tolearnce.Click
        ' Mode 0 is tolerance; the segment-count handler below stores 1.
        NXCAMSetup.CurveDriveTolearnceType = 0
        LabelTolearnceType.Text = "公差"
        TextBoxCurveDrivetol.Visible = True
        TextBoxCurveDriveSegNum.Visible = False
    End Sub

    Private Sub ToolStripMenuItem_SegNum_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_SegNum.Click
        NXCAMSetup.CurveDriveTolearnceType = 1
        LabelTolearnceType.Text = "数量"
        TextBoxCurveDrivetol.Visible = False
        TextBoxCurveDriveSegNum.Visible = True
    End Sub

    Private Sub DefaultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultToolStripMenuItem.Click
        ' Running the tolerance handler first resets the mode to 0 and the visible box before the
        ' defaults are filled. The segment count is still filled while hidden, so switching to
        ' count mode later shows 3.
        ToolStripMenuItem_Tolearnce_Click(sender, e)
        TextBoxCurveDrivetol.Text = "0.0025"
        TextBoxCurveDriveSegNum.Text = "3"
        TextBoxBoundarytol.Text = "0.01"
        TextBoxFaceTolearnce.Text = "0.01"
    End Sub


    Private Sub LabelFixedDistType_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelFixedDistType.MouseDown
        FixedDistTypeContextMenuStrip.Show(LabelFixedDistType, e.Location)
    End Sub

    Private Sub FixedDistTypeContextMenuStrip_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles FixedDistTypeContextMenuStrip.Opening
        ' Mode 0 is millimetres and 1 is percent of diameter, matching the two click handlers
        ' below; other values leave the checks untouched.
        Select Case NXCAMSetup.CutStepValue_Const_Type
            Case 0
                mmTypeToolStripMenuItem.Checked = True
                PercentTypeToolStripMenuItem.Checked = False
            Case 1
                mmTypeToolStripMenuItem.Checked = False
                PercentTypeToolStripMenuItem.Checked = True
        End Select
    End Sub

    Private Sub mmTypeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mmTypeToolStripMenuItem.Click
        NXCAMSetup.CutStepValue_Const_Type = 0
        LabelFixedDistType.Text = "(mm)"
        TextBoxCutStepFixed_mm.Visible = True
        TextBoxCutStepFixed_percen.Visible = False
    End Sub

    Private Sub PercentTypeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PercentTypeToolStripMenuItem.Click
        NXCAMSetup.CutStepValue_Const_Type = 1
        LabelFixedDistType.Text = "(D%)"
        TextBoxCutStepFixed_mm.Visible = False
        TextBoxCutStepFixed_percen.Visible = True
    End Sub

    Private Sub LabelCutRefernceToolMode_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelCutRefernceToolMode.MouseDown
        DriveQGTypeContextMenuStrip.Show(LabelCutRefernceToolMode, e.Location)
    End Sub

    Private Sub DriveQGTypeContextMenuStrip_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles DriveQGTypeContextMenuStrip.Opening
        ' Mode 0 ticks the follow-part item and 1 ticks the follow-periphery item.
        Select Case NXCAMSetup.PlanMillCutMode
            Case 0
                FollowPartToolStripMenuItem.Checked = True
                FollowPeriphery2ToolStripMenuItem.Checked = False
            Case 1
                FollowPartToolStripMenuItem.Checked = False
                FollowPeriphery2ToolStripMenuItem.Checked = True
        End Select
    End Sub

    Private Sub FollowPartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FollowPartToolStripMenuItem.Click
        ' The shared mode is written before IniLabelPlanmillCutMode is called, so that call runs
        ' with the new value already stored. ImageIndex picks an image from the label's image
        ' list, and the label copies the item's own text.
        NXCAMSetup.PlanMillCutMode = 0
        LabelCutRefernceToolMode.ImageIndex = 10
        LabelCutRefernceToolMode.Text = FollowPartToolStripMenuItem.Text
        IniLabelPlanmillCutMode()
    End Sub

    Private Sub FollowPeriphery2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FollowPeriphery2ToolStripMenuItem.Click
        ' Same order as the follow-part handler: the mode becomes 1 before the label is refreshed
        ' and IniLabelPlanmillCutMode runs.
        NXCAMSetup.PlanMillCutMode = 1
        LabelCutRefernceToolMode.ImageIndex = 0
        LabelCutRefernceToolMode.Text = FollowPeriphery2ToolStripMenuItem.Text
        IniLabelPlanmillCutMode()
    End Sub
End Class
