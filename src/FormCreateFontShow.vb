' Appends the text typed here to RtBox_Low on the form held by
' CreatFontOnline.TheCreatUserFontForm, then mirrors that whole accumulated text, minus its first
' character, into TextBox1.
Option Compare Text

Public Class FormCreateFontShow

    Private Sub BtnOpenParentForm_Click(sender As Object, e As EventArgs) Handles BtnOpenParentForm.Click
        If TextBoxAddChar.Text <> "" Then
            CreatFontOnline.TheCreatUserFontForm.RtBox_Low.Text += TextBoxAddChar.Text '追加脚本
            TextBoxAddChar.Text = ""
            If CreatFontOnline.TheCreatUserFontForm.RtBox_Low.Text.Length >= 2 Then
                ' For example, a total of "xab" shows "ab"; a one-character total takes the else
                ' branch and clears the box.
                TextBox1.Text = CreatFontOnline.TheCreatUserFontForm.RtBox_Low.Text.Substring(1)
            Else
                TextBox1.Text = ""
            End If

        End If
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        TextBox2.SelectionStart = TextBox2.Text.Length  '将光标移动到最后
    End Sub
End Class
