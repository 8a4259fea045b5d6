' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFParam]
        Public Sub [AskDoubleValue](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As Double = Nothing)
        End Sub
        Public Sub [SetDoubleValue](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As Double = Nothing)
        End Sub
        Public Sub [SetIntValue](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByVal a2 As Integer = Nothing)
        End Sub
    End Class

End Namespace
