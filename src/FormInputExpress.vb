' A dialog for editing one expression string kept in gate.InputExpressString: the text is loaded
' into the box on open and written back, and mirrored into Comput.TheExpTextBridge, on OK or
' Apply. While the dialog is open its owner form is hidden and disabled, and closing it restores
' both. It needs an owner, since Load and FormClosed use Me.Owner unchecked.
Option Compare Text

Public Class FormInputExpress
    ''' <summary>
    ''' OK saves the text and mirrors it like Apply, but skips the main-form refresh before closing.
    ''' </summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        gate.InputExpressString = TextBoxExp.Text
        Comput.TheExpTextBridge.Text = gate.InputExpressString
        Me.Close()
    End Sub

    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        gate.InputExpressString = TextBoxExp.Text
        Comput.TheExpTextBridge.Text = gate.InputExpressString
        ' The main form is only refreshed when the owner's title differs from this fixed title;
        ' Load also disables Apply for that owner.
        If Me.Owner.Text <> "图案填充" Then
            gate.TheMainForm.StartTypeUpdateArcText()
            ' Values 2 to 10 pick the matching RtBox; any other value, such as 0 or 1, falls to
            ' RtBox1, whose GotFocus handler is then called directly with Apply's arguments.
            Select Case Comput.TheExpCurrentBox
                Case 2
                    gate.TheMainForm.RtBox2.Focus()
                    gate.TheMainForm.RtBox2_GotFocus(sender, e)
                Case 3
                    gate.TheMainForm.RtBox3.Focus()
                    gate.TheMainForm.RtBox3_GotFocus(sender, e)
                Case 4
                    gate.TheMainForm.RtBox4.Focus()
                    gate.TheMainForm.RtBox4_GotFocus(sender, e)
                Case 5
                    gate.TheMainForm.RtBox5.Focus()
                    gate.TheMainForm.RtBox5_GotFocus(sender, e)
                Case 6
                    gate.TheMainForm.RtBox6.Focus()
                    gate.TheMainForm.RtBox6_GotFocus(sender, e)
                Case 7
                    gate.TheMainForm.RtBox7.Focus()
                    gate.TheMainForm.RtBox7_GotFocus(sender, e)
                Case 8
                    gate.TheMainForm.RtBox8.Focus()
                    gate.TheMainForm.RtBox8_GotFocus(sender, e)
                Case 9
                    gate.TheMainForm.RtBox9.Focus()
                    gate.TheMainForm.RtBox9_GotFocus(sender, e)
                Case 10
                    gate.TheMainForm.RtBox10.Focus()
                    gate.TheMainForm.RtBox10_GotFocus(sender, e)
                Case Else
                    gate.TheMainForm.RtBox1.Focus()
                    gate.TheMainForm.RtBox1_GotFocus(sender, e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs for OK, Cancel and the window's close box alike, undoing what Load did to the owner.
    ''' </summary>
    Private Sub FormInputExpress_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner.Visible = True
        Me.Owner.Enabled = True
    End Sub

    Private Sub FormInputExpress_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Owner.BringToFront()
        Me.Owner.Enabled = False
        Me.Owner.Visible = False
        Me.Text = "请输入" & gate.InputExpressTitle & "表达式"
        TextBoxExp.Text = gate.InputExpressString
        Me.StartPosition = FormStartPosition.CenterParent
        If Me.Owner.Text = "图案填充" Then
            BtnApply.Enabled = False
        Else
            BtnApply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Cancel writes nothing back, but text saved by an earlier Apply stays in
    ''' gate.InputExpressString.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
