' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFMtx4]
        Public Sub [CsysToCsys](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Double() = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Double() = Nothing)
        End Sub
        Public Sub [Rotation](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double = Nothing, Optional ByRef a3 As Double() = Nothing)
        End Sub
        Public Sub [Scaling](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing)
        End Sub
        Public Sub [Vec3MultiplyT](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing)
        End Sub
    End Class

End Namespace
