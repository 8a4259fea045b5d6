' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFDrf]
        Public Sub [CreateLabel](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As String() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Global.NXOpen.UF.UFDrf.LeaderAttachType = Nothing, Optional ByRef a4 As Global.NXOpen.UF.UFDrf.Object = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Enum [LeaderAttachType]
            [None] = 0
        End Enum
        Partial Public Structure [Object]
            Public Dummy As Integer
        End Structure
    End Class

End Namespace
