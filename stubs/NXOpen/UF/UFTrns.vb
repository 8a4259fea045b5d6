' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFTrns]
        Public Sub [CreateRotationMatrix](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Integer = Nothing)
        End Sub
        Public Sub [CreateTranslationMatrix](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [TransformObjects](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing, Optional ByRef a2 As Integer = Nothing, Optional ByRef a3 As Integer = Nothing, Optional ByRef a4 As Integer = Nothing, Optional ByRef a5 As Integer = Nothing, Optional ByRef a6 As Global.NXOpen.Tag() = Nothing, Optional ByRef a7 As Global.NXOpen.Tag = Nothing, Optional ByRef a8 As Integer = Nothing)
        End Sub
    End Class

End Namespace
