' Stand-in for Siemens NX (NXOpen .NET API): NX's message box, shown as a plain message box. Not the real product.

Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Namespace Global.NXOpen

    Partial Public Class [NXMessageBox]
        Public Sub [Show](ByVal title As String, ByVal type As Global.NXOpen.NXMessageBox.DialogType, ByVal message As String)
            Dim icon As MessageBoxIcon = MessageBoxIcon.Information
            If type = DialogType.Error Then icon = MessageBoxIcon.Error
            If type = DialogType.Warning Then icon = MessageBoxIcon.Warning
            MessageBox.Show(message, title, MessageBoxButtons.OK, icon)
        End Sub
        Public Enum [DialogType]
            [Error] = 0
            [Information] = 1
            [Warning] = 2
        End Enum
    End Class

End Namespace
