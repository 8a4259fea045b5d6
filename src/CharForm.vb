''' <summary>
''' Dialog that replaces the selected text of TheCurrentRichBox with its upper-case form when Opt_0
''' is checked or its lower-case form when Opt_1 is checked, then closes; Cancel just closes.
''' </summary>
Public Class CharForm

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If Opt_0.Checked = True Then
            TheCurrentRichBox.SelectedText = UCase(TheCurrentRichBox.SelectedText)
        ElseIf Opt_1.Checked = True Then
            TheCurrentRichBox.SelectedText = LCase(TheCurrentRichBox.SelectedText)
        End If
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
