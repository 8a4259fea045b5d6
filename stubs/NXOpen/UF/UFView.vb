' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFView]
        Public Sub [AskWorkView](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [Delete](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
    End Class

End Namespace
