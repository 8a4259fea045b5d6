''' <summary>
''' On load, raises the form and puts the caret after the text, unselected.
''' </summary>
Public Class FormShowASC

    Private Sub FormShowASC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BringToFront()
        Me.TextBoxShow.SelectionStart = Me.TextBoxShow.Text.Length
        Me.TextBoxShow.SelectionLength = 0
    End Sub
End Class
