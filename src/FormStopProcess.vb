''' <summary>
''' Shown while a draw runs: 停止 raises UG_Curve.StopProcessNow for the running draw to stop at
''' its next check. Showing the form clears the flag.
''' </summary>
Public Class FormStopProcess

    Private Sub FormStopProcess_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        StopProcessNow = False
        LabelMessage.Text = TheShowTempMessage
    End Sub

    Private Sub BtnStop_Click(sender As Object, e As EventArgs) Handles BtnStop.Click
        StopProcessNow = True
        BtnStop.Enabled = False
    End Sub
End Class
