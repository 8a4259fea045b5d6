''' <summary>
''' Applies one arithmetic step to the number shown in TheComputTextBox, using the operand typed
''' into TextBoxDate, and writes the result back as text. Each operator reads the box again before
''' calculating, so repeated clicks build on the latest result. The _Upd handlers also call
''' TheMainForm.StartTypeUpdateArcText after the step. The default button restores the text that was
''' captured when the form was created.
''' </summary>
Public Class FormTextBoxComput

    '=============================================================================================类内变量
    Dim ThisSourceDate As Double = TheComputTextBox.Text        '需要计算的数据
    ''' <summary>
    ''' Kept unchanged after construction, so BtnDefault can undo every step made since the form
    ''' opened.
    ''' </summary>
    Dim DefaultDateStr As String = TheComputTextBox.Text       '默认数据

    '=============================================================================================加减乘除
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' Non-numeric input leaves the handler here before the field changes.
        Dim TargData As Double                                                '目标数据
        If Not Double.TryParse(Me.TextBoxDate.Text, TargData) Then Exit Sub
        ' Reloaded here rather than reusing the field, so the sum includes any change made to the
        ' box after the form opened.
        ThisSourceDate = TheComputTextBox.Text                              '需要计算的数据
        ' The format keeps at least one digit on each side of the point and up to seven decimals,
        ' so 2 + 2 shows "4.0" and 0.1 + 0.25 shows "0.35".
        TheComputTextBox.Text = Format(ThisSourceDate + TargData, "#0.0######")

    End Sub

    Private Sub BtnAdd_Upd_Click(sender As Object, e As EventArgs) Handles BtnAdd_Upd.Click
        BtnAdd_Click(sender, e)

        ' This still runs when BtnAdd_Click returned early on unparsable input, because that
        ' return is normal.
        Call TheMainForm.StartTypeUpdateArcText()
    End Sub

    Private Sub BtnMinus_Click(sender As Object, e As EventArgs) Handles BtnMinus.Click
        Dim TargData As Double                                                '目标数据
        If Not Double.TryParse(Me.TextBoxDate.Text, TargData) Then Exit Sub
        ThisSourceDate = TheComputTextBox.Text                              '需要计算的数据
        TheComputTextBox.Text = Format(ThisSourceDate - TargData, "#0.0######")

    End Sub

    Private Sub BtnMinus_Upd_Click(sender As Object, e As EventArgs) Handles BtnMinus_Upd.Click
        BtnMinus_Click(sender, e)

        Call TheMainForm.StartTypeUpdateArcText()
    End Sub

    Private Sub BtnAdd2_Click(sender As Object, e As EventArgs) Handles BtnAdd2.Click
        Dim TargData As Double                                                '目标数据
        If Not Double.TryParse(Me.TextBoxDate.Text, TargData) Then Exit Sub
        ThisSourceDate = TheComputTextBox.Text                              '需要计算的数据
        TheComputTextBox.Text = Format(ThisSourceDate * TargData, "#0.0######")

    End Sub

    Private Sub BtnAdd2_Upd_Click(sender As Object, e As EventArgs) Handles BtnAdd2_Upd.Click
        BtnAdd2_Click(sender, e)

        Call TheMainForm.StartTypeUpdateArcText()
    End Sub

    Private Sub BtnDiv_Click(sender As Object, e As EventArgs) Handles BtnDiv.Click
        Dim TargData As Double                                     '目标数据
        If Not Double.TryParse(Me.TextBoxDate.Text, TargData) Then Exit Sub
        ThisSourceDate = TheComputTextBox.Text                                           '需要计算的数据

        ' This rejects zero and near-zero divisors of either sign.
        If Math.Abs(TargData) <= 0.00001 Then
            MsgBox("B值太小！")
            Exit Sub
        End If

        TheComputTextBox.Text = Format(ThisSourceDate / TargData, "#0.0######")

    End Sub

    ''' <summary>
    ''' Repeats the division inline instead of calling BtnDiv_Click, so a rejected or unparsable
    ''' operand also skips the update call at the end.
    ''' </summary>
    Private Sub BtnDiv_Upd_Click(sender As Object, e As EventArgs) Handles BtnDiv_Upd.Click
        Dim TargData As Double                                     '目标数据
        If Not Double.TryParse(Me.TextBoxDate.Text, TargData) Then Exit Sub
        ThisSourceDate = TheComputTextBox.Text                                           '需要计算的数据

        ' Same threshold as BtnDiv_Click: an operand of 0.00001 is refused, while 0.00002 is
        ' accepted.
        If Math.Abs(TargData) <= 0.00001 Then
            MsgBox("B值太小！")
            Exit Sub
        End If

        TheComputTextBox.Text = Format(ThisSourceDate / TargData, "#0.0######")

        Call TheMainForm.StartTypeUpdateArcText()
    End Sub

    Private Sub BtnDefault_Click(sender As Object, e As EventArgs) Handles BtnDefault.Click
        TheComputTextBox.Text = DefaultDateStr
    End Sub


End Class
