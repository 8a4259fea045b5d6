' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFTag]
        Public Sub [AskHandleFromTag](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As String = Nothing)
        End Sub
        Public Function [AskTagOfHandle](Optional ByRef a0 As String = Nothing) As Global.NXOpen.Tag
            Return Nothing
        End Function
    End Class

End Namespace
