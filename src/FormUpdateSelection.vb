''' <summary>
''' Records which button closed the form: 1 for update all, 2 for update selected, 0 for cancel.
''' Load resets it to 0, so closing the window without a button also leaves 0.
''' </summary>
Public Class FormUpdateSelection
    Public LocalUpdateOption As Integer = 0

    Private Sub BtnUpdateAll_Click(sender As Object, e As EventArgs) Handles BtnUpdateAll.Click
        LocalUpdateOption = 1
        Me.Close()
    End Sub

    Private Sub BtnUpdateSelected_Click(sender As Object, e As EventArgs) Handles BtnUpdateSelected.Click
        LocalUpdateOption = 2
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        LocalUpdateOption = 0
        Me.Close()
    End Sub

    Private Sub FormUpdateSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LocalUpdateOption = 0
    End Sub
End Class
