Imports System.IO

Public Class FormReg

    ''' <summary>
    ''' The processor serial is read only once per session, as Win32_Processor_SerialNum_BeenGot
    ''' records, and is shown as the machine code. The status text reflects SerialNumberBeenPassed
    ''' as it stood before this form did anything.
    ''' </summary>
    Private Sub FormReg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Win32_Processor_SerialNum_BeenGot Then Get_CPU_Num()
        TextBoxMachineNum.Text = Win32_Processor_SerialNum
        LabelState.Text = If(SerialNumberBeenPassed, "软件已经注册", "软件还没有注册！请将机器码发给作者，并输入得到的注册码")
    End Sub

    ''' <summary>
    ''' Stores the code as the first line of iniFile\ArcText.lic and runs the licence check on it;
    ''' the form itself passes nothing.
    ''' </summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' An empty or all-blank entry only returns focus to the box. Nothing is written and the
        ' check is not rerun.
        If TextBoxLicenseNum.Text.Trim = "" Then
            TextBoxLicenseNum.Focus()
            Exit Sub
        End If
        Try
            ' Append is False, so any earlier licence file is replaced. The code is written in the
            ' system's default ANSI code page.
            Using sw As New StreamWriter(IniFilePath + "\iniFile\ArcText.lic", False, System.Text.Encoding.Default)
                sw.WriteLine(TextBoxLicenseNum.Text.Trim)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End Try
        ' The form closes only if SerialNumberBeenPassed is True after this call. Otherwise it
        ' stays open so the code can be retyped.
        Get_CPU_Num()
        If SerialNumberBeenPassed Then Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
