Imports NXOpen
Imports System.Windows.Forms

Partial Public Class FormSetUp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This closes the tool when the drawing it was started from is no longer shown: no display
    ''' part, no parts open, or a different display part. Any exception is swallowed, so the form
    ''' stays open.
    ''' </summary>
    Private Sub FormMain_Activated(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If gate.TheSess.Parts.Display Is Nothing Then
                gate.TheFlagForm.Close()
                Me.Dispose()
            Else
                ' The flag form is disposed here rather than closed. Exit Sub is needed because Me
                ' is already disposed.
                If gate.ufSess.Part.AskNumParts <= 0 Then
                    gate.TheFlagForm.Dispose()
                    Me.Dispose()
                    Exit Sub
                End If

                ' Part tags are compared, not names, so a different file with the same name still
                ' counts as a switch. The message names the file the tool was started from.
                If gate.ufSess.Part.AskDisplayPart <> gate.TheStartPartTag Then
                    gate.TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error,
                                        "圆弧文字程序是从名称为" & gate.TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                    gate.TheFlagForm.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Owner must be set before showing this form, or this throws. It re-enables and shows the
    ''' owner, which the settings window is expected to have hidden or disabled.
    ''' </summary>
    Private Sub FormSetUp_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Me.Owner.Enabled = True
        Me.Owner.Visible = True
        Me.Owner.BringToFront()
    End Sub
End Class
