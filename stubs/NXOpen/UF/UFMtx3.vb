' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFMtx3]
        Public Sub [Initialize](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing)
        End Sub
        Public Sub [InitializeZ](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [XVec](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [YVec](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
    End Class

End Namespace
