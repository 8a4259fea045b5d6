''' <summary>
''' Each timer tick reads shared progress values and shows a step counter, a percentage, a bar
''' scaled to 0–1000 and an overall count. Loading sets the shared started flag and enables the
''' timer; closing clears it. Once the shared auto-exit flag is true, the next tick stops the timer
''' and closes the form.
''' </summary>
Public Class FormShowWrap

    Dim ThisValue As Double '当前进度值
    Dim ThisBarValue As Integer '同当前进度值，但是进度条最大值默认为1000

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If ProgressWrapTotalIndex < 0 Then ProgressWrapTotalIndex = 0

        If ProgressWrapTotalNum = 0 Then
            '查分母为0的情况，这种情况，当前进度赋值为0
            ThisValue = 0.0
        Else
            ' For example, 250 of 1000 gives 0.25, so the bar shows 250 and the label shows
            ' 25.00%.
            ThisValue = ProgressWrapTotalIndex / ProgressWrapTotalNum '当前进度值（0-1）
        End If
        '当前进度值的进度条值（默认为1000）
        ThisBarValue = CInt(ThisValue * 1000)
        ' An index above the total would give more than 1000, so it is clamped here.
        If ThisBarValue > 1000 Then ThisBarValue = 1000
        Me.LabelWrapMessage.Text = ProgressWrapMessage + " " + ProgressWrapTotalIndex.ToString + "/" + ProgressWrapTotalNum.ToString
        Me.LabelPercent.Text = Format(ThisValue * 100, "0.00") + "%"
        Me.ProgressBarThis.Value = ThisBarValue
        '总体进度
        Me.Label_TotalProgress.Text = ProgressBaseIndex.ToString + "/" + ProgressBaseNumber.ToString


        '若全局变量“自动退出”设定为真，则开始结束计时器，并且关闭窗体
        If ProgressWrapAutoExit Then
            Me.Timer1.Enabled = False
            Me.Timer1.Dispose()
            Me.Close()
        End If
    End Sub

    Private Sub FormShowWrap_Load(sender As Object, e As EventArgs) Handles Me.Load
        ThreadShowHasBeenStartID = True

        Me.Timer1.Enabled = True
        Me.Label_TotalProgress.Text = "1/1"
        ' With no overall count, the total labels are hidden and the form is narrowed.
        If ProgressBaseNumber = 0 Then
            Me.Label_TotalProgress.Visible = False
            Me.Label1.Visible = False
            Me.Width = CInt(0.5 * (Me.Label_TotalProgress.Left + Me.ProgressBarThis.Left + Me.ProgressBarThis.Width) + 6)
        End If
    End Sub

    Private Sub FormShowWrap_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ThreadShowHasBeenStartID = False
    End Sub
End Class
