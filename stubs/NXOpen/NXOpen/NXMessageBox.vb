' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [NXMessageBox]
        Public Sub [Show](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.NXMessageBox.DialogType = Nothing, Optional ByVal a2 As String = Nothing)
        End Sub
        Public Enum [DialogType]
            [Error] = 0
            [Information] = 1
            [Warning] = 2
        End Enum
    End Class

End Namespace
