' Asks for the number used to group text blocks for a synchronized update and shows a fixed list
' of what that update covers. Load fills the number box from Comput.TheUpdateSendID and builds the
' info text. OK stores the parsed number and sets gate.TheMainForm.LocalUpdateContinue to True,
' while Cancel or unparsable input sets it to False.
Imports NXOpen.Utilities
Imports NXOpen.UF
Public Class FormUpdateCondition

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Set to True before parsing, so only a failed conversion clears it.
        gate.TheMainForm.LocalUpdateContinue = True
        Try
            ' CInt throws on empty or non-numeric text such as "abc", leaving TheUpdateSendID
            ' unchanged; "12.6" rounds to 13.
            Comput.TheUpdateSendID = CInt(Me.TextBoxUpdateNum.Text)
        Catch ex As Exception
            gate.TheMainForm.LocalUpdateContinue = False
        End Try

        Me.Close()
    End Sub

    Private Sub FormUpdateCondition_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TextBoxUpdateNum.Text = Comput.TheUpdateSendID.ToString()

        Dim localtext As String
        ' The eight items are separated by blank lines, built from two vbCrLf pairs each.
        localtext = "目前，相同编号的文字块同步更新的内容如下："
        localtext = localtext & vbCrLf
        localtext = localtext & vbCrLf
        localtext = localtext & "1.文字内容(注意！输入区打开或关闭，输入区之间的相对位置，目前仍不能同步)"
        localtext = localtext & vbCrLf
        localtext = localtext & vbCrLf
        localtext = localtext & "2.字高"
        localtext = localtext & vbCrLf
        localtext = localtext & vbCrLf
        localtext = localtext & "3.字间距(包括隐形字符和高级字间距)"
        localtext = localtext & vbCrLf
        localtext = localtext & vbCrLf
        localtext = localtext & "4.宽度系数"
        localtext = localtext & vbCrLf
        localtext = localtext & vbCrLf
        localtext = localtext & "5.线宽"
        localtext = localtext & vbCrLf
        localtext = localtext & vbCrLf
        localtext = localtext & "6.倾斜角"
        localtext = localtext & vbCrLf
        localtext = localtext & vbCrLf
        localtext = localtext & "7.外部字库(系统字库不能同步更新)"
        localtext = localtext & vbCrLf
        localtext = localtext & vbCrLf
        localtext = localtext & "8.行间距"
        Me.TextBoxInfo.Text = localtext
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        gate.TheMainForm.LocalUpdateContinue = False
        Me.Close()
    End Sub
End Class
