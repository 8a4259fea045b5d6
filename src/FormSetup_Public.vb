' Keeps this setup form tied to the part it was started from and offers a way to show a resizing
' prompt in the listing window. Each time the form regains focus, it checks the display part, the
' open-part count and the starting part tag, and any failed check closes both this form and the
' shared TheFlagForm.
Imports System.Windows.Forms
Imports NXOpen

Partial Public Class FormSetup_Public
    Inherits System.Windows.Forms.Form

    Private Sub FormSetup_Public_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If theSess.Parts.Display Is Nothing Then '查找是不是有属于自己的文件，即使没有文件，则启动NX时，theSess.Parts.Display也会有一个虚的文件
                Dim myform As Form = TheFlagForm
                myform.Close()
                Me.Close()
                Exit Sub
            End If
            ' With zero parts open there is nothing to work on, so the shared flag form is
            ' disposed here rather than closed.
            If ufSess.Part.AskNumParts <= 0 Then
                Dim myform As Form = TheFlagForm
                myform.Dispose()
                Me.Close()
                Exit Sub
            End If

            ' Tags are compared instead of names so a switch to any other part is caught, while
            ' the message quotes the starting part's name to show where to relaunch.
            If ufSess.Part.AskDisplayPart <> TheStartPartTag Then
                theNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" + TheDisplayPartName + "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                Dim myform As Form = TheFlagForm
                myform.Close()
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click
        Dim ListingWindowOpen As Boolean = Nothing
        ufSess.Ui.IsListingWindowOpen(ListingWindowOpen)
        ' An already open window is exited and reopened so the prompt appears in a fresh window.
        If ListingWindowOpen Then
            ufSess.Ui.ExitListingWindow() '关闭之
            ufSess.Ui.OpenListingWindow() '重新打开 '整理一下窗口
        Else
            ufSess.Ui.OpenListingWindow() '打开信息窗口
        End If
        ufSess.Ui.WriteListingWindow("请手动调整本对话框的大小、位置，完成后关闭。") '输出相应的描述语句
        ufSess.Ui.UpdateListingWindow() '强制最后一次更新显示，如果不更新，最后一行不能显示出来

        Me.Close() '关闭用户对话选框
    End Sub

End Class
