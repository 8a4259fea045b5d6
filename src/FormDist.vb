''' <summary>
''' Dialog that loads the shared character and line spacing values into text boxes and, on OK,
''' writes edited values back, raising each to at least 5, or falling back to 6 and 10 if conversion
''' throws.
''' </summary>
Public Class FormDist
    Private Sub FormDist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBoxCharDist.Text = TheCharDist.ToString
        TextBoxLineDist.Text = TheLineDist.ToString
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Try
            ' Val reads only a leading number, so text like "abc" gives 0, which the next line
            ' raises to 5.
            TheCharDist = Val(TextBoxCharDist.Text)
            If (TheCharDist < 5) Then TheCharDist = 5

            TheLineDist = Val(TextBoxLineDist.Text)
            If (TheLineDist < 5) Then TheLineDist = 5
        Catch ex As Exception
            TheCharDist = 6
            TheLineDist = 10
        End Try

        Me.Close()
    End Sub
End Class
