''' <summary>
''' Reads tire section width, aspect ratio and rim size from three text boxes, rejects values at or
''' below fixed limits with a warning, and writes the computed overall diameter to TextBoxDia.
''' </summary>
Public Class TireDiaComputForm

    Private Sub BtnComput_Click(sender As Object, e As EventArgs) Handles BtnComput.Click
        Dim Sectw As Double
        Dim AspectR As Double
        Dim WR As Double
        Dim Dia As Double

        Try
            Sectw = Val(TextBoxParam1.Text)
        Catch ex As Exception
            Sectw = 0
        End Try
        Try
            ' The second field is a percentage, so an entry of 55 becomes 0.55.
            AspectR = 0.01 * Val(TextBoxParam2.Text)
        Catch ex As Exception
            AspectR = 0
        End Try
        Try
            WR = Val(TextBoxParam3.Text)
        Catch ex As Exception
            WR = 0
        End Try
        ' Only the first failing field is reported, and TextBoxDia keeps its old text.
        If Sectw <= 10 Then
            MsgBox("第一个数据(轮胎断面宽)不正确！", MsgBoxStyle.Exclamation + vbMsgBoxSetForeground, "请正确输入轮胎规格")
            Exit Sub
        End If
        If AspectR <= 0.05 Then
            MsgBox("第二个数据(轮胎断面高度与宽度的比率)不正确！", MsgBoxStyle.Exclamation + vbMsgBoxSetForeground, "请正确输入轮胎规格")
            Exit Sub
        End If
        If WR <= 0.05 Then
            MsgBox("第三个数据(轮辋尺寸)不正确！", MsgBoxStyle.Exclamation + vbMsgBoxSetForeground, "请正确输入轮胎规格")
            Exit Sub
        End If

        ' Twice the sidewall height plus the rim size, scaled by 25.4; for example, 205, 55 and 16
        ' give 225.5 + 406.4 = 631.9.
        Dia = 2 * Sectw * AspectR + WR * 25.4
        TextBoxDia.Text = Dia.ToString
    End Sub
End Class
