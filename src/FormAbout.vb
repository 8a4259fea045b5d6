Public Class FormAbout

    Private Sub FormAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelVersion.Text = "版本：" & TheVersionNum
        LabelCopyRight.Text = TheCopyRightStr
    End Sub

    Private Sub LinkLabelCopyright_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelCopyright.LinkClicked
        ' Any exception from opening FormCopyright is shown in a message box and does not
        ' propagate.
        Try
            Dim TheFormCopyright As New FormCopyright
            TheFormCopyright.ShowDialog(Me)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
        End Try
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Me.Close()
    End Sub
End Class
