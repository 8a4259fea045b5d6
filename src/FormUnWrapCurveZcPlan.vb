' Lets the user view and edit the shared Comput.UnWrapCurvePlan_ZC value: loading shows it, and
' closing the form by any route writes the box back.
Imports NXOpen.Utilities
Public Class FormUnWrapCurveZcPlan

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Me.Close()
    End Sub

    Private Sub FormUnWrapCurveZcPlan_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        ' Val reads only the leading numeric part, so "12.5mm" stores 12.5 and non-numeric text
        ' stores 0.
        Comput.UnWrapCurvePlan_ZC = Val(Me.TextBox_ZC.Text)
    End Sub

    Private Sub FormUnWrapCurveZcPlan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TextBox_ZC.Text = Comput.UnWrapCurvePlan_ZC.ToString
    End Sub
End Class
