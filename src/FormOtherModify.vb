''' <summary>
''' Edits one OtherModify string in the shared Comput.TheTextFormatParam array: slot 10 when
''' IsTotalRemmasksType is set, otherwise slot CurrentBox - 1. On load, a stored string that
''' contains the separator marker is split into the free remark text and thirteen underscore-joined
''' settings, which fill the controls; a string without the marker goes whole into the remark box.
''' OK rebuilds the string in the same field order and writes it back to the same slot, so load and
''' save must keep matching orders. The two combo handlers enable or disable the inputs that apply
''' to the selected options.
''' </summary>
Public Class FormOtherModify
    ''' <summary>
    ''' Set by the caller before showing the form; it chooses the storage slot on both load and
    ''' save, so it must not change in between.
    ''' </summary>
    Public IsTotalRemmasksType As Boolean = False
    Dim ThisGetRemStr As String

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click

        Dim ThisRemStr As String
        ' The result has the form remark, marker, then the fields joined by "_". For example:
        ' "abc", marker, "True_1_2.5_0_…". Field i here must be read back as TheSplitStrArr(i) in
        ' the load handler.
        ThisRemStr = Me.TextBoxRemStr.Text & "ExampleUser0000RemStrSpliter"
        ThisRemStr = ThisRemStr & CheckGrooveParam.Checked.ToString
        ThisRemStr = ThisRemStr & "_" & CombFaceLocation.SelectedIndex.ToString
        ThisRemStr = ThisRemStr & "_" & TextBoxFacePadHeight.Text
        ThisRemStr = ThisRemStr & "_" & ComboBoxCloseOpen.SelectedIndex.ToString
        ThisRemStr = ThisRemStr & "_" & TextBoxCurveWidth.Text
        ThisRemStr = ThisRemStr & "_" & TextBoxTextSideAngle.Text
        ThisRemStr = ThisRemStr & "_" & TextBoxDepth.Text
        ThisRemStr = ThisRemStr & "_" & TextBoxTopRadius.Text
        ThisRemStr = ThisRemStr & "_" & TextBoxBottomRadius.Text
        ThisRemStr = ThisRemStr & "_" & TextBoxCurveSideAngle.Text
        ThisRemStr = ThisRemStr & "_" & TextBoxTextWidth.Text
        ThisRemStr = ThisRemStr & "_" & TextBoxCurveDepth.Text
        ThisRemStr = ThisRemStr & "_" & CheckBoxSingleCurveOut.Checked.ToString


        '分类储存
        If IsTotalRemmasksType Then
            Comput.TheTextFormatParam(10).OtherModify = ThisRemStr
        Else
            Comput.TheTextFormatParam(Comput.CurrentBox - 1).OtherModify = ThisRemStr
        End If
        Me.Close()

    End Sub

    Private Sub FormOtherModify_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Setting the index from -1 to 0 fires the SelectedIndexChanged handlers. The enabled
        ' states are therefore set even when a plain remark without the marker is loaded.
        Me.CombFaceLocation.SelectedIndex = 0
        Me.ComboBoxCloseOpen.SelectedIndex = 0

        '先判读是否符合格式，符合格式才拆分，否则输入到TextBoxRemStr.Text，使用模式采用当初的方式
        If IsTotalRemmasksType Then
            ThisGetRemStr = Comput.TheTextFormatParam(10).OtherModify
        Else
            ThisGetRemStr = Comput.TheTextFormatParam(Comput.CurrentBox - 1).OtherModify
        End If

        If ThisGetRemStr.Contains("ExampleUser0000RemStrSpliter") Then
            Dim ThisRemStr As String
            Dim ParamStr As String
            ' Only the first marker counts. Text before it is the remark, and everything after it
            ' becomes ParamStr once the marker is removed.
            Dim SpliterIndex As Integer = ThisGetRemStr.IndexOf("ExampleUser0000RemStrSpliter")
            ThisRemStr = ThisGetRemStr.Substring(0, SpliterIndex)
            ParamStr = ThisGetRemStr.Substring(SpliterIndex).Replace("ExampleUser0000RemStrSpliter", "")

            Me.TextBoxRemStr.Text = ThisRemStr
            Try
                Dim TheSplitStrArr() As String = ParamStr.Split("_"c)
                ' Boolean.ToString writes "True" or "False", so a lowercase "true" test reads them
                ' back.
                Me.CheckGrooveParam.Checked = TheSplitStrArr(0).ToLower.Contains("true")
                Me.CombFaceLocation.SelectedIndex = CInt(TheSplitStrArr(1))
                Me.TextBoxFacePadHeight.Text = TheSplitStrArr(2)
                Me.ComboBoxCloseOpen.SelectedIndex = CInt(TheSplitStrArr(3))
                Me.TextBoxCurveWidth.Text = TheSplitStrArr(4)
                Me.TextBoxTextSideAngle.Text = TheSplitStrArr(5)
                Me.TextBoxDepth.Text = TheSplitStrArr(6)
                Me.TextBoxTopRadius.Text = TheSplitStrArr(7)
                Me.TextBoxBottomRadius.Text = TheSplitStrArr(8)
                Me.TextBoxCurveSideAngle.Text = TheSplitStrArr(9)
                Me.TextBoxTextWidth.Text = TheSplitStrArr(10)
                Me.TextBoxCurveDepth.Text = TheSplitStrArr(11)
                Me.CheckBoxSingleCurveOut.Checked = TheSplitStrArr(12).ToLower.Contains("true")
            Catch ex As Exception
            End Try

        Else
            Me.TextBoxRemStr.Text = ThisGetRemStr
        End If
        '光标移动到最后
        Me.TextBoxRemStr.SelectionStart = Me.TextBoxRemStr.Text.Length
        Me.TextBoxRemStr.SelectionLength = 0
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        MsgBox("台阶面的高度以原始曲面为基准计算", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub ComboBoxCloseOpen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCloseOpen.SelectedIndexChanged
        Dim ThisIndex As Integer = ComboBoxCloseOpen.SelectedIndex
        ' Everything is first re-enabled and Label7 reset, so each case only has to disable. Any
        ' index not listed leaves all inputs enabled.
        CheckBoxSingleCurveOut.Enabled = True
        TextBoxTextWidth.Enabled = True
        Label12.Enabled = True
        Label7.Enabled = True
        Label7.Text = "深度"
        TextBoxDepth.Enabled = True
        TextBoxTextSideAngle.Enabled = True
        Label8.Enabled = True
        Label11.Enabled = True
        Select Case ThisIndex
            Case 0
                CheckBoxSingleCurveOut.Enabled = False
                TextBoxTextWidth.Enabled = False
                Label12.Enabled = False
                Label7.Enabled = False
                TextBoxDepth.Enabled = False
                TextBoxTextSideAngle.Enabled = False
                Label8.Enabled = False
                Label11.Enabled = False
            Case 1
                TextBoxTextWidth.Enabled = False
                Label12.Enabled = False
            Case 2
                CheckBoxSingleCurveOut.Enabled = True
            Case 3
                ' Only option 3 relabels the depth field as a height.
                Label7.Text = "高度"
                TextBoxTextWidth.Enabled = False
                Label12.Enabled = False
        End Select

    End Sub

    Private Sub CombFaceLocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CombFaceLocation.SelectedIndexChanged
        Dim ThisIndex As Integer = CombFaceLocation.SelectedIndex
        ' Both controls start disabled, so only index 1 enables the pad height input.
        Label5.Enabled = False
        TextBoxFacePadHeight.Enabled = False
        Select Case ThisIndex
            Case 0
                Label5.Enabled = False
                TextBoxFacePadHeight.Enabled = False
            Case 1
                Label5.Enabled = True
                TextBoxFacePadHeight.Enabled = True
        End Select
    End Sub
End Class
