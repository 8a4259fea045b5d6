' Event handlers on a partial form that keep the hole, bolt, ejector and depth controls in step
' with the shared record HZK_Data_Now and the lookup arrays Hzk_Width_Div, HzkBottomHoleDia and
' HzkBottomSinkDia. In automatic diameter mode the width picks a bolt index. Setting that index
' fires the combo handler, which copies the matching hole and sink diameters into the text boxes.
' The depth label's context menu reads and writes HzkThickType, and the label caption follows it.
' Other handlers hide or disable this form while a child form, a point pick or a view change runs,
' then restore it. String comparisons in this file ignore case.
Option Compare Text

Imports NXOpenUI
Imports System.ComponentModel

Partial Public Class FormHZK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the current width onto one of six bolt indices using Hzk_Width_Div(0..4) as band
    ''' limits: below the first limit gives 0, each half-open band [Div(i-1), Div(i)) gives i, and a
    ''' width at or above Div(4) gives 5. Select Case True takes the first true case. If the limits
    ''' were 10, 20, 30, 40, 50, a width of 25 fails the first two cases and matches the third,
    ''' giving index 2.
    ''' </summary>
    Private Sub AutoSetBoltName()
        Select Case True
            ' The combo needs at least six items. Setting SelectedIndex raises
            ' SelectedIndexChanged only when the index actually changes, so an unchanged index
            ' leaves the diameter boxes as they are.
            Case HZK_Data_Now.Width < Hzk_Width_Div(0)
                ComboBoxBoltName.SelectedIndex = 0
            Case HZK_Data_Now.Width >= Hzk_Width_Div(0) And HZK_Data_Now.Width < Hzk_Width_Div(1)
                ComboBoxBoltName.SelectedIndex = 1
            Case HZK_Data_Now.Width >= Hzk_Width_Div(1) And HZK_Data_Now.Width < Hzk_Width_Div(2)
                ComboBoxBoltName.SelectedIndex = 2
            Case HZK_Data_Now.Width >= Hzk_Width_Div(2) And HZK_Data_Now.Width < Hzk_Width_Div(3)
                ComboBoxBoltName.SelectedIndex = 3
            Case HZK_Data_Now.Width >= Hzk_Width_Div(3) And HZK_Data_Now.Width < Hzk_Width_Div(4)
                ComboBoxBoltName.SelectedIndex = 4
            Case Else
                ComboBoxBoltName.SelectedIndex = 5
        End Select
    End Sub

    ''' <summary>
    ''' Auto mode locks the bolt combo and both diameter boxes and re-derives the bolt from the
    ''' width. Both radio handlers read only RdbDiaAuto.Checked, so when the pair toggles each one
    ''' gives the same result and AutoSetBoltName may run twice.
    ''' </summary>
    Private Sub RdbDiaAuto_CheckedChanged(sender As Object, e As EventArgs) Handles RdbDiaAuto.CheckedChanged
        ComboBoxBoltName.Enabled = Not RdbDiaAuto.Checked
        If Not ComboBoxBoltName.Enabled Then AutoSetBoltName()
        TextBoxHoleCinkDia.ReadOnly = RdbDiaAuto.Checked
        TextBoxHoleDia.ReadOnly = RdbDiaAuto.Checked
    End Sub

    Private Sub RdbDiaManu_CheckedChanged(sender As Object, e As EventArgs) Handles RdbDiaManu.CheckedChanged
        ComboBoxBoltName.Enabled = Not RdbDiaAuto.Checked
        If Not ComboBoxBoltName.Enabled Then AutoSetBoltName()
        TextBoxHoleCinkDia.ReadOnly = RdbDiaAuto.Checked
        TextBoxHoleDia.ReadOnly = RdbDiaAuto.Checked
    End Sub

    ''' <summary>
    ''' Copies the hole and sink diameters at the selected index from the parallel arrays. Index -1
    ''' (no selection) or anything above 5 matches no case and leaves both boxes unchanged.
    ''' </summary>
    Private Sub ComboBoxBoltName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxBoltName.SelectedIndexChanged
        Select Case ComboBoxBoltName.SelectedIndex
            Case 0
                TextBoxHoleDia.Text = HzkBottomHoleDia(0).ToString
                TextBoxHoleCinkDia.Text = HzkBottomSinkDia(0).ToString
            Case 1
                TextBoxHoleDia.Text = HzkBottomHoleDia(1).ToString
                TextBoxHoleCinkDia.Text = HzkBottomSinkDia(1).ToString
            Case 2
                TextBoxHoleDia.Text = HzkBottomHoleDia(2).ToString
                TextBoxHoleCinkDia.Text = HzkBottomSinkDia(2).ToString
            Case 3
                TextBoxHoleDia.Text = HzkBottomHoleDia(3).ToString
                TextBoxHoleCinkDia.Text = HzkBottomSinkDia(3).ToString
            Case 4
                TextBoxHoleDia.Text = HzkBottomHoleDia(4).ToString
                TextBoxHoleCinkDia.Text = HzkBottomSinkDia(4).ToString
            Case 5
                TextBoxHoleDia.Text = HzkBottomHoleDia(5).ToString
                TextBoxHoleCinkDia.Text = HzkBottomSinkDia(5).ToString
        End Select
    End Sub

    ''' <summary>
    ''' Help popup explaining the edge distance between connection holes and the block ends.
    ''' </summary>
    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click
        MsgBox("边缘距离，指的是连接孔边缘与活字块端部边缘的距离。活字块过小时，连接孔将不按常规位置排布。", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, "提示")


    End Sub

    ''' <summary>
    ''' Auto hole count makes the count box read-only. RdbNumManu applies the same rule from
    ''' RdbNumAuto's state.
    ''' </summary>
    Private Sub RdbNumAuto_CheckedChanged(sender As Object, e As EventArgs) Handles RdbNumAuto.CheckedChanged
        Dim TempBool As Boolean = RdbNumAuto.Checked

        TextBoxHoleNum.ReadOnly = TempBool
    End Sub

    Private Sub RdbNumManu_CheckedChanged(sender As Object, e As EventArgs) Handles RdbNumManu.CheckedChanged
        TextBoxHoleNum.ReadOnly = RdbNumAuto.Checked

    End Sub

    ''' <summary>
    ''' Val reads only the leading numeric part, so text with no leading number counts as 0 and is
    ''' reset to "1". CInt rounds half to even, so "0.5" becomes 0 and is reset, while "0.6" becomes
    ''' 1 and passes.
    ''' </summary>
    Private Sub TextBoxHoleNumCheck()
        If CInt(Val(TextBoxHoleNum.Text)) < 1 Then
            MsgBox("自定义孔数量不能少于1个！", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, "提示")
            TextBoxHoleNum.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' Disables and hides this form, reparents the extra-settings form and tints two of its group
    ''' boxes, then shows it modelessly with this form as owner.
    ''' </summary>
    Private Sub LabelMore_Click(sender As Object, e As EventArgs) Handles LabelMore.Click
        Dim TheFormSetUp_More As New FormSetUp_More
        Me.Enabled = False
        Me.Visible = False
        FormUtilities.ReparentForm(TheFormSetUp_More)
        TheFormSetUp_More.GroupBox2.BackColor = Color.Wheat
        TheFormSetUp_More.GroupBox7.BackColor = Color.Wheat
        TheFormSetUp_More.Show(Me)
    End Sub

    ''' <summary>
    ''' Runs BtnApply_Click with HzkOnlyDrawHzkForHoleMove and HzkHoleIndexShow forced True, so the
    ''' apply pass produces HzkHoleMoveArcLen and HzkHoleMoveIndex. The first flag is then restored
    ''' to its saved value, while the second is set to False whatever it was before.
    ''' </summary>
    Private Sub LabelHoleMove_Click(sender As Object, e As EventArgs) Handles LabelHoleMove.Click
        Dim Temp_HzkOnlyDrawHzkForHoleMove As Boolean = HzkOnlyDrawHzkForHoleMove
        HzkOnlyDrawHzkForHoleMove = True
        HzkHoleIndexShow = True
        BtnApply_Click(sender, e)
        HzkOnlyDrawHzkForHoleMove = Temp_HzkOnlyDrawHzkForHoleMove
        HzkHoleIndexShow = False
        ' Without arc-length data or a non-negative hole index there is nothing to move, so a
        ' warning is shown and the move form is not opened.
        If (HzkHoleMoveArcLen Is Nothing) Or (HzkHoleMoveIndex < 0) Then
            MsgBox("最新的连接孔位置数据还没有生成，请更新后再进行设置！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "警告信息")
            Exit Sub
        End If
        ' Here the form is shown before it is reparented, the reverse of the order in
        ' LabelMore_Click.
        Dim TheFormMoveHzkHole As New FormMoveHzkHole
        TheFormMoveHzkHole.Show(Me)
        FormUtilities.ReparentForm(TheFormMoveHzkHole)
    End Sub

    Private Sub CheckBoxMoveHole_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxMoveHole.CheckedChanged
        ' The hole-move button is usable only while the move option is ticked.
        LabelHoleMove.Enabled = CheckBoxMoveHole.Checked
    End Sub

    Private Sub FormHZK_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Brings this form to the front whenever it becomes visible again, for example after the
        ' hide-and-restore flows in this file.
        If Me.Visible Then Me.BringToFront()
    End Sub

    Private Sub Label42_Click(sender As Object, e As EventArgs) Handles Label42.Click
        MsgBox("这个距离指的是当活字块过小，需要在非常规位置添加顶出孔时，孔边缘与活字槽边缘的最小距离。注意！只有总体活字块槽有这个功能，各分区活字块只有常规顶出孔。", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub LabelSelectText_Click(sender As Object, e As EventArgs) Handles LabelSelectText.Click
        ' Closes this form before asking the main form to pick text curves. If the main form's
        ' Chk_HZK is ticked, its Label41_Click handler is then called.
        Me.Close()
        TheMainForm.PickTextCurveBlock(False)
        If TheMainForm.Chk_HZK.Checked Then TheMainForm.Label41_Click(sender, e)
    End Sub

    Private Sub ChkHighLight_CheckedChanged(sender As Object, e As EventArgs) Handles ChkHighLight.CheckedChanged
        ' Mirrors the highlight option onto the main form's checkbox.
        TheMainForm.ChkHighLight.Checked = ChkHighLight.Checked

    End Sub

    Private Sub CheckBoxHzkToLine_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHzkToLine.CheckedChanged
        Dim TempEnabled As Boolean = CheckBoxHzkToLine.Checked

        ' The length and arc boxes are disabled when the to-line option is ticked or when Type is
        ' 2.
        TextBoxLen.Enabled = Not TempEnabled And Not HZK_Data_Now.Type = 2
        TextBoxArcLen.Enabled = Not TempEnabled And Not HZK_Data_Now.Type = 2
        TextBoxArcAngle.Enabled = Not TempEnabled And Not HZK_Data_Now.Type = 2
        Dim TempRadius As Double = Val(TextBoxCenRadius.Text)
        ' Hole-move controls need the option unticked and a positive centre radius. Val turns
        ' empty or non-numeric radius text into 0, which disables them.
        CheckBoxMoveHole.Enabled = Not TempEnabled And TempRadius > 0
        LabelHoleMove.Enabled = Not TempEnabled And TempRadius > 0

        ' Focus moves to the matching total-length box only when the option is ticked: the _F box
        ' for type 0, the _Y box for type 1.
        If HZK_Data_Now.Type = 0 Then
            If TempEnabled Then TextBoxTotalLen_F.Focus()
        End If

        If HZK_Data_Now.Type = 1 Then
            If TempEnabled Then TextBoxTotalLen_Y.Focus()
        End If

    End Sub

    Private Sub Label43_Click(sender As Object, e As EventArgs) Handles Label43.Click
        Dim TempForm As New FormShowHzkBotSide

        ' The dialog works through these shared globals. They are filled from the text boxes
        ' before ShowDialog and read back into them after it closes.
        HzkDalbezoFloorSideWidth = Val(TextBox_SideWidth.Text)
        HzkDalbezoFloorSlotWidth = Val(TextBox_SlotWidth.Text)

        TempForm.ShowDialog(Me)

        TextBox_SideWidth.Text = HzkDalbezoFloorSideWidth.ToString
        TextBox_SlotWidth.Text = HzkDalbezoFloorSlotWidth.ToString
    End Sub

    ''' <summary>
    ''' Clears all five check marks so that the Opening handler can tick exactly one.
    ''' </summary>
    Private Sub SetMidThickContextMenuStripEnable()
        HzkThickToolStripMenuItem_0.Checked = False
        HzkThickToolStripMenuItem_1.Checked = False
        HzkThickToolStripMenuItem_2.Checked = False
        HzkThickToolStripMenuItem_3.Checked = False
        HzkThickToolStripMenuItem_4.Checked = False
    End Sub

    Private Sub MidThickContextMenuStrip_Opening(sender As Object, e As CancelEventArgs) Handles MidThickContextMenuStrip.Opening
        SetMidThickContextMenuStripEnable()
        ' Ticks the item matching HzkThickType. A value outside 0..4 leaves every item unticked.
        Select Case HZK_Data_Now.HzkThickType
            Case 0
                HzkThickToolStripMenuItem_0.Checked = True
            Case 1
                HzkThickToolStripMenuItem_1.Checked = True
            Case 2
                HzkThickToolStripMenuItem_2.Checked = True
            Case 3
                HzkThickToolStripMenuItem_3.Checked = True
            Case 4
                HzkThickToolStripMenuItem_4.Checked = True
        End Select
    End Sub

    Private Sub SetLabelDepthText()
        ' The caption follows HzkThickType. A value outside 0..4 keeps the previous caption.
        Select Case HZK_Data_Now.HzkThickType
            Case 0
                LabelDepth.Text = "中部厚度"
            Case 1
                LabelDepth.Text = "最薄处厚"
            Case 2
                LabelDepth.Text = "最厚处厚"
            Case 3
                LabelDepth.Text = "里圈厚度"
            Case 4
                LabelDepth.Text = "外圈厚度"
        End Select
    End Sub


    Private Sub LabelDepth_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelDepth.MouseDown
        ' ContextMenuStrip.Show returns at once, so this SetLabelDepthText call runs before any
        ' choice is made. Each item's click handler refreshes the caption again after updating
        ' HzkThickType.
        MidThickContextMenuStrip.Show(LabelDepth, e.Location)
        SetLabelDepthText()
    End Sub

    Private Sub HzkThickToolStripMenuItem_0_Click(sender As Object, e As EventArgs) Handles HzkThickToolStripMenuItem_0.Click
        ' The other items were already cleared by the Opening handler before the menu appeared, so
        ' only this item ends up ticked.
        HzkThickToolStripMenuItem_0.Checked = True
        HZK_Data_Now.HzkThickType = 0
        SetLabelDepthText()
    End Sub

    Private Sub HzkThickToolStripMenuItem_1_Click(sender As Object, e As EventArgs) Handles HzkThickToolStripMenuItem_1.Click
        HzkThickToolStripMenuItem_1.Checked = True
        HZK_Data_Now.HzkThickType = 1
        SetLabelDepthText()
    End Sub

    Private Sub HzkThickToolStripMenuItem_2_Click(sender As Object, e As EventArgs) Handles HzkThickToolStripMenuItem_2.Click
        HzkThickToolStripMenuItem_2.Checked = True
        HZK_Data_Now.HzkThickType = 2
        SetLabelDepthText()
    End Sub

    Private Sub HzkThickToolStripMenuItem_3_Click(sender As Object, e As EventArgs) Handles HzkThickToolStripMenuItem_3.Click
        HzkThickToolStripMenuItem_3.Checked = True
        HZK_Data_Now.HzkThickType = 3
        SetLabelDepthText()
    End Sub

    Private Sub HzkThickToolStripMenuItem_4_Click(sender As Object, e As EventArgs) Handles HzkThickToolStripMenuItem_4.Click
        HzkThickToolStripMenuItem_4.Checked = True
        HZK_Data_Now.HzkThickType = 4
        SetLabelDepthText()
    End Sub

    Private Sub LabelSaveSetup_Click(sender As Object, e As EventArgs) Handles LabelSaveSetup.Click
        ' DefaultButton2 makes No the default, so pressing Enter cancels the save.
        If MsgBox("本界面以及其他界面上的设置将保存为默认的启动设置，确实要保存吗？", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "请确认") = MsgBoxResult.No Then Exit Sub

        ' A blank radius delta is stored as 0. Any other text goes through GetValueFromExpression
        ' with 0 as its second argument.
        If TextBox_RadDelat.Text = "" Then
            ThisRadiusDelat = 0
        Else
            ThisRadiusDelat = GetValueFromExpression(TextBox_RadDelat.Text, 0)
        End If

        ' Applies the form, recomputes the data and transforms it to local coordinates, in that
        ' order, so the template written next holds current values.
        BtnOk_Click_Sub()

        HZK_Date_Comput()

        Transform_HZK_Date_ByIndex_NowToLocal()

        '保存
        TheMainForm.SaveOnlySetupTemplateFile(IniFilePath & "\inifile\start")

        MsgBox("本界面以及其他界面上的设置已经保存为默认的启动设置！" + vbCrLf + vbCrLf +
        "返回主界面，点击文件菜单下的模板保存功能，也可以保存本界面设置。", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, "提示")


    End Sub

    Private Sub Label45_Click(sender As Object, e As EventArgs) Handles Label45.Click
        MsgBox("1 钻头尖部的角度，钻孔时，钻尖的角度不允许小于这个度数！" +
               vbCrLf + vbCrLf + "2 这个数据是公共数据，不随文字块保存", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, "提示")

    End Sub

    Private Sub CheckBoxBoundaryOffsetAuto_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxBoundaryOffsetAuto.CheckedChanged
        Dim TempChecked As Boolean = CheckBoxBoundaryOffsetAuto.Checked

    End Sub

    Private Sub Label44_Click(sender As Object, e As EventArgs) Handles Label44.Click
        MsgBox("活字块左右两端的边线斜度说明" +
               vbCrLf + vbCrLf + "先按0度绘制出两侧的边线，然后，边线再绕各自的顶部圆角的圆心旋转指定的角度。", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub CheckBoxCreateNormalHzk_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxCreateNormalHzk.CheckedChanged
        Dim TempChecked As Boolean = Not CheckBoxCreateNormalHzk.Checked
        GroupBox11.Enabled = TempChecked
        GroupBox9.Enabled = TempChecked
        CheckBoxDrawSection.Enabled = TempChecked
        CheckBoxOnlyGetHzkSectionData.Enabled = TempChecked

        Label45.Enabled = TempChecked
        TextBoxDrillToolTipAngle.Enabled = TempChecked

    End Sub

    Private Sub Label39_Click(sender As Object, e As EventArgs) Handles Label39.Click
        MsgBox("如果对某些参数不理解，可立即更新，把法向活字槽绘制出来，参照理解。", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub LabelSetWorkViewToNow_Click(sender As Object, e As EventArgs) Handles LabelSetWorkViewToNow.Click
        ' Default vectors are WCS X (up), WCS Y (from) and WCS Z (world), each mapped into ACS
        ' before use.
        Dim ViewLookVect(2), ViewCenPos(2), UpVect(2), FromVect(2), WorldVect(2) As Double
        UpVect(0) = 1
        UpVect(1) = 0
        UpVect(2) = 0
        FromVect(0) = 0
        FromVect(1) = 1
        FromVect(2) = 0
        WorldVect(0) = 0
        WorldVect(1) = 0
        WorldVect(2) = 1
        MapVectWCS_to_ACS(UpVect)
        MapVectWCS_to_ACS(FromVect)
        MapVectWCS_to_ACS(WorldVect)
        Try
            ' The view centre comes from the main form's X/Y/Z boxes. Text that will not convert
            ' to Double throws, and the Catch swallows it, so no view is set.
            ViewCenPos(0) = TheMainForm.TextBox_X.Text
            ViewCenPos(1) = TheMainForm.TextBox_Y.Text
            ViewCenPos(2) = TheMainForm.TextBox_Z.Text
            Me.Enabled = False


            Me.Visible = False
            If SelectWcsPosition("选择视图位置点", ViewLookVect) Then
                ' Z is zeroed so the view direction is horizontal in WCS. For example, centre
                ' (0,0,5) and pick (3,4,9) give (3,4,0), which UnitVect scales to (0.6,0.8,0).
                FromVect(0) = ViewLookVect(0) - ViewCenPos(0)
                FromVect(1) = ViewLookVect(1) - ViewCenPos(1)
                FromVect(2) = 0

                MapVectWCS_to_ACS(FromVect)

                UnitVect(FromVect)
                ' UpVect is rebuilt by Vect1XtoVect2 from the new view direction and the world
                ' vector, then normalised before the work view is set.
                Vect1XtoVect2(FromVect, WorldVect, UpVect)
                UnitVect(UpVect)
                SetWorkView(UpVect, FromVect, WorldVect)
            End If
        Catch ex As Exception

        Finally
            ' Runs after success, a cancelled pick or an exception, so the form never stays hidden
            ' or disabled.
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True

        End Try

    End Sub

    Private Sub Label53_Click(sender As Object, e As EventArgs) Handles Label53.Click
        ' Delegates to the main form's rotate-view button handler.
        TheMainForm.RotateViewToolStripButton_Click(sender, e)
    End Sub

    Private Sub Label54_Click(sender As Object, e As EventArgs) Handles Label54.Click
        ' Nine values forming the 3x3 identity matrix, so the work view is set to the identity
        ' orientation.
        Dim MatrixArray(8) As Double
        MatrixArray(0) = 1
        MatrixArray(1) = 0
        MatrixArray(2) = 0
        MatrixArray(3) = 0
        MatrixArray(4) = 1
        MatrixArray(5) = 0
        MatrixArray(6) = 0
        MatrixArray(7) = 0
        MatrixArray(8) = 1
        SetWorkView(MatrixArray)
    End Sub

End Class
