' Event handlers for this form: two pairs of labels open help message boxes, a check box and two
' pairs of shape radio buttons enable or disable related inputs, and a middle click on the radial
' belt width box lets the user enter an expression. Text comparison mode makes string comparisons
' in this file case-insensitive.
Option Compare Text

Partial Public Class FormFont_More
    Inherits System.Windows.Forms.Form

    Private Sub LabelDefFillRem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelDefFillRem1.Click
        ' The help text explains the arbitrary-curve fill: the curve is copied to the layout
        ' center, rotated to each character's angle, moved onto the character center and arrayed
        ' at the given spacing.
        MsgBox("任意曲线填充说明：" & vbCrLf & vbCrLf &
               "1. 任意曲线复制，复制后的曲线平移，基准点放置到排布圆心上。" & vbCrLf & vbCrLf &
               "2. 曲线绕排布圆心旋转，角度为字符中心所在的排布角度。" & vbCrLf & vbCrLf &
               "3. 曲线平移，基准点对准字符中心。" & vbCrLf & vbCrLf &
               "4. 按照指定间距，平移阵列任意曲线，填充字符。" & vbCrLf & vbCrLf &
               "5. 这里的原始任意曲线始终是固定的，不能旋转移动，与手动图案填充中的原始任意曲线不同" & vbCrLf & vbCrLf,
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "任意曲线说明")

    End Sub

    Private Sub LabelDefFillRem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelDefFillRem2.Click
        ' Both labels show the same help by reusing the first handler.
        LabelDefFillRem1_Click(sender, e)
    End Sub

    Private Sub Label17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label17.Click
        ' Explains that a negative extension coefficient rounds contour corners and that zero or
        ' positive keeps them sharp.
        MsgBox("2.当延伸系数是负值时，轮廓尖点倒圆角；延伸系数是零或正值，轮廓保持尖点不变。" & vbCrLf & vbCrLf &
               "2.目前，延伸系数仅仅起到上述作用请，其他功能暂不支持！" & vbCrLf & vbCrLf)
    End Sub

    Private Sub Label21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label21.Click
        Label17_Click(sender, e)
    End Sub


    Private Sub CheckBox_ScaleRadiusUseCharHeight_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_ScaleRadiusUseCharHeight.CheckedChanged
        ' A checked box takes the radius from character height, so the manual scale diameter input
        ' is disabled.
        Dim Enable As Boolean = Not (CheckBox_ScaleRadiusUseCharHeight.Checked)
        Label38.Enabled = Enable
        LabelSelectScaleDia.Enabled = Enable
        TextBox_ScaleDia.Enabled = Enable
    End Sub

    Private Sub Rdb_Trapezoid_Shape1_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Trapezoid_Shape1.CheckedChanged
        ' Trapezoid enables the solid fill width and disables the top diameter; unchecked does the
        ' reverse.
        Dim Enable As Boolean = Rdb_Trapezoid_Shape1.Checked
        Label40.Enabled = Enable
        TextBoxSolidFillWidth1.Enabled = Enable
        Label32.Enabled = Not Enable
        TextBoxFillTopDia1.Enabled = Not Enable
    End Sub

    Private Sub Rdb_U_Shape1_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_U_Shape1.CheckedChanged
        ' This reads the trapezoid button, not its own state, so it gives the same layout as the
        ' trapezoid handler for the same selection.
        Dim Enable As Boolean = Rdb_Trapezoid_Shape1.Checked
        Label40.Enabled = Enable
        TextBoxSolidFillWidth1.Enabled = Enable
        Label32.Enabled = Not Enable
        TextBoxFillTopDia1.Enabled = Not Enable
    End Sub


    Private Sub Rdb_Trapezoid_Shape2_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Trapezoid_Shape2.CheckedChanged
        Dim Enable As Boolean = Rdb_Trapezoid_Shape2.Checked
        Label43.Enabled = Enable
        TextBoxSolidFillWidth2.Enabled = Enable
        Label67.Enabled = Not Enable
        TextBoxFillTopDia2.Enabled = Not Enable
    End Sub

    Private Sub Rdb_U_Shape2_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_U_Shape2.CheckedChanged
        ' As in group 1, the state comes from the trapezoid button.
        Dim Enable As Boolean = Rdb_Trapezoid_Shape2.Checked
        Label43.Enabled = Enable
        TextBoxSolidFillWidth2.Enabled = Enable
        Label67.Enabled = Not Enable
        TextBoxFillTopDia2.Enabled = Not Enable
    End Sub

    Private Sub TextBox_RadBeltWidth_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBox_RadBeltWidth.MouseDown
        ' Only the middle button opens the expression entry; other clicks behave normally.
        If e.Button = MouseButtons.Middle Then
            SetTextBoxExpress("整体字库的径向宽度表达式"，TextBox_RadBeltWidth, Me)
            ' The result is read from InputExpressString after the call, and an empty value leaves
            ' the text unchanged.
            If InputExpressString <> "" Then
                TextBox_RadBeltWidth.Text = InputExpressString
            End If
        End If
    End Sub



End Class
