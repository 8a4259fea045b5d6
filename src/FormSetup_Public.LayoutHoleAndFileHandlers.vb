Imports System.IO
Imports NXOpen

Partial Public Class FormSetup_Public
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name given to the bolt-hole circles drawn by 更新, so 删除安装孔 and the next update find them.
    ''' </summary>
    Private Const SideWallBackHoleName As String = "SIDEWALLBACK_LAYOUT_HOLE"

    ''' <summary>
    ''' The CAM association option takes effect on OK (Apply_Sub); here the icon beside it shows the
    ''' state, as the update toolbar button of the main form does.
    ''' </summary>
    Private Sub CheckBoxReplaceFirst_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxReplaceFirst.CheckedChanged
        If CheckBoxReplaceFirst.Checked Then
            Label30.ImageIndex = 1
        Else
            Label30.ImageIndex = 2
        End If
    End Sub

    Private Sub Label38_Click(sender As Object, e As EventArgs) Handles Label38.Click
        MsgBox("创建CAM关联信息：绘制文字时，在文字曲线和文字组上记录相互关联的属性，" &
               "文字更新后，用这些曲线创建的NX刻字操作可以找到新的曲线并随之更新。" & vbCrLf & vbCrLf &
               "不需要CAM关联时可以关闭，文字曲线上不再记录这些属性。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    Private Sub LabelVectComputRem_Click(sender As Object, e As EventArgs) Handles LabelVectComputRem.Click
        MsgBox("样条曲线排布到圆弧上时，其切矢量不能直接变换：程序在切线方向前后各取一点，" &
               "两点之间的距离就是这里的参考长度，两点变换后的连线作为新的切矢量。" & vbCrLf & vbCrLf &
               "参考长度越小，切矢量越准确，推荐值 0.5。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    ''' <summary>
    ''' 默认 puts the splitter width back to its default of 3 (index 2); it is greyed while the
    ''' default is chosen.
    ''' </summary>
    Private Sub Label29_Click(sender As Object, e As EventArgs) Handles Label29.Click
        ComboBox_SplitterWidth.SelectedIndex = 2
    End Sub

    Private Sub ComboBox_SplitterWidth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_SplitterWidth.SelectedIndexChanged
        Label29.Enabled = (ComboBox_SplitterWidth.SelectedIndex <> 2)
    End Sub

    Private Sub LabelZeroView_Click(sender As Object, e As EventArgs) Handles LabelZeroView.Click
        ' The main form's 零点位置视图 button does this view.
        gate.TheMainForm.RestoreViewToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Draws the side-wall back bolt holes around the text centre (WCS X/Y/Z of the main form): one,
    ''' two or three rings of radius R1..R3, each with the circle divided into HoleNum holes of the
    ''' given diameter. The first hole sits at the zero angle (custom, or the text's rotation angle),
    ''' or half a pitch after it for 角度平分对齐. Earlier holes are deleted first, and the layout is
    ''' kept in the ini file and on the part.
    ''' </summary>
    Private Sub BtnUpdateLayoutHole_Click(sender As Object, e As EventArgs) Handles BtnUpdateLayoutHole.Click
        Try
            GetSideWallData()
            DeleteLastSideWallCurve(SideWallBackHoleName)
            Dim CenPt(2) As Double
            CenPt(0) = Val(gate.TheMainForm.TextBox_X.Text)
            CenPt(1) = Val(gate.TheMainForm.TextBox_Y.Text)
            CenPt(2) = Val(gate.TheMainForm.TextBox_Z.Text)
            Dim ZeroAngle As Double = SideWallBackLayoutZeroAngle
            If Not SideWallBackLayoutZeroDefineID Then ZeroAngle = Val(gate.TheMainForm.TextBox_RotAngle.Text)
            Dim StepAngle As Double = 360.0 / SideWallBackLayoutHoleNum
            If Not SideWallBackLayoutOffsetAngleID Then ZeroAngle += 0.5 * StepAngle
            Dim RingRadius() As Double = {SideWallBackLayoutDia0, SideWallBackLayoutDia1, SideWallBackLayoutDia2}
            Dim HolePt(2) As Double, HoleAngle As Double, HoleTag As Tag
            For Ring As Integer = 0 To SideWallBackLayoutIndex
                For i As Integer = 0 To SideWallBackLayoutHoleNum - 1
                    HoleAngle = (ZeroAngle + i * StepAngle) * Math.PI / 180
                    HolePt(0) = CenPt(0) + RingRadius(Ring) * Math.Cos(HoleAngle)
                    HolePt(1) = CenPt(1) + RingRadius(Ring) * Math.Sin(HoleAngle)
                    HolePt(2) = CenPt(2)
                    HoleTag = NXOpen.Tag.Null
                    CreateFullCircle(HolePt, 0.5 * SideWallBackLayoutHoleDia, HoleTag)
                    gate.ufSess.Obj.SetName(HoleTag, SideWallBackHoleName)
                Next
            Next
            SaveIniSideWallData(IniFilePath & "\iniFile\lastSideWallBackData.ini")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
        End Try
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DeleteLastSideWallCurve(SideWallBackHoleName)
    End Sub

    ''' <summary>
    ''' Saves the bolt-hole layout shown in the dialog to a layout file (连接孔.dwk by default) in the
    ''' "Key/value" lines of SaveIniSideWallData, which also keeps it on the part.
    ''' </summary>
    Private Sub LabelSave_Click(sender As Object, e As EventArgs) Handles LabelSave.Click
        Dim ThisDialog As New SaveFileDialog
        ThisDialog.Title = "保存侧模安装孔文件"
        ThisDialog.Filter = "侧模安装孔文件(*.dwk)|*.dwk|所有文件(*.*)|*.*"
        ThisDialog.InitialDirectory = Path.GetDirectoryName(SideWallBackLayoutFileName)
        ThisDialog.FileName = Path.GetFileName(SideWallBackLayoutFileName)
        If ThisDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        GetSideWallData()
        SideWallBackLayoutFileName = ThisDialog.FileName
        SaveIniSideWallData(ThisDialog.FileName)
    End Sub

    ''' <summary>
    ''' Reads a layout file into the dialog's bolt-hole controls; OK or 更新 then applies it. The
    ''' file is read here rather than through ReadIniSideWallData, whose part attributes would
    ''' override the file.
    ''' </summary>
    Private Sub LabelOpen_Click(sender As Object, e As EventArgs) Handles LabelOpen.Click
        Dim ThisDialog As New OpenFileDialog
        ThisDialog.Title = "打开侧模安装孔文件"
        ThisDialog.Filter = "侧模安装孔文件(*.dwk)|*.dwk|所有文件(*.*)|*.*"
        ThisDialog.InitialDirectory = Path.GetDirectoryName(SideWallBackLayoutFileName)
        If ThisDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim ThisValue As String
        For Each ThisLine As String In File.ReadAllLines(ThisDialog.FileName, System.Text.Encoding.Default)
            ThisValue = ThisLine.Substring(ThisLine.IndexOf("/") + 1)
            If ThisLine.StartsWith("SideWallBackLayoutIndex/") Then
                RdbLayout0.Checked = (Val(ThisValue) = 0)
                RdbLayout1.Checked = (Val(ThisValue) = 1)
                RdbLayout2.Checked = (Val(ThisValue) = 2)
            End If
            If ThisLine.StartsWith("SideWallBackLayoutDia0/") Then TextBoxLayoutD0.Text = ThisValue
            If ThisLine.StartsWith("SideWallBackLayoutDia1/") Then TextBoxLayoutD1.Text = ThisValue
            If ThisLine.StartsWith("SideWallBackLayoutDia2/") Then TextBoxLayoutD2.Text = ThisValue
            If ThisLine.StartsWith("SideWallBackLayoutOffsetAngleID/") Then
                RdbAngleAlign0.Checked = ThisValue.ToLower.Contains("true")
                RdbAngleAlign1.Checked = Not RdbAngleAlign0.Checked
            End If
            If ThisLine.StartsWith("SideWallBackLayoutHoleNum/") Then TextBoxHoleNum.Text = ThisValue
            If ThisLine.StartsWith("SideWallBackLayoutHoleDia/") Then TextBoxHoleDia.Text = ThisValue
            If ThisLine.StartsWith("SideWallBackLayoutZeroDefineID/") Then
                RdbZeroDefine.Checked = ThisValue.ToLower.Contains("true")
                RdbZeroSameAsLetter.Checked = Not RdbZeroDefine.Checked
            End If
            If ThisLine.StartsWith("SideWallBackLayoutZeroAngle/") Then TextBoxZeroAngleDefine.Text = ThisValue
        Next
        SideWallBackLayoutFileName = ThisDialog.FileName
    End Sub

End Class
