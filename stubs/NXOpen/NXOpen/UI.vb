' Stand-in for Siemens NX (NXOpen .NET API): the UI object, one per process. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [UI]
        Private Shared ReadOnly TheUI As New UI

        Public Shared Function [GetUI]() As Global.NXOpen.UI
            Return TheUI
        End Function

        Public ReadOnly Property [NXMessageBox] As Global.NXOpen.NXMessageBox = New Global.NXOpen.NXMessageBox()
        Public ReadOnly Property [SelectionManager] As Global.NXOpen.Selection = New Global.NXOpen.Selection()
    End Class

End Namespace
