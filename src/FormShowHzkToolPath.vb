''' <summary>
''' Closes this form when its back button is clicked.
''' </summary>
Public Class FormShowHzkToolPath


    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub
End Class
