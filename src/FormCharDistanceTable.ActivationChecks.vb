Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF

Partial Public Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every time this window gains focus, so the drawing checks repeat on each return to it.
    ''' Each failed check shuts the flag form and closes this form, so FormClosed brings back the
    ''' main spacing editor.
    ''' </summary>
    Private Sub FormCharDistanceTable_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Any exception from the session calls is caught and ignored, so a check that throws
        ' leaves both forms open.
        Try
            ' No display part means the drawing was closed. This is checked before the part count
            ' and the tag comparison.
            If gate.TheSess.Parts.Display Is Nothing Then
                gate.TheFlagForm.Close()
                Me.Close()
                ' Leaves at once so no later check runs on the closed form.
                Exit Sub
            End If

            ' Zero open parts. Here the flag form is disposed rather than closed.
            If gate.ufSess.Part.AskNumParts <= 0 Then
                gate.TheFlagForm.Dispose()
                Me.Close()
                Exit Sub
            End If

            ' The window belongs only to the part it was started from, matched by tag. The message
            ' names that starting file.
            If gate.ufSess.Part.AskDisplayPart <> gate.TheStartPartTag Then
                gate.TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & gate.TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                gate.TheFlagForm.Close()
                Me.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
