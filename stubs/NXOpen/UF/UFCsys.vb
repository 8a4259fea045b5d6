' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFCsys]
        Public Sub [AskCsysInfo](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Double() = Nothing)
        End Sub
        Public Sub [AskMatrixOfObject](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskMatrixValues](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [AskWcs](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateMatrix](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateTempCsys](Optional ByRef a0 As Double() = Nothing, Optional ByVal a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [MapPoint](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Integer = Nothing, Optional ByRef a3 As Double() = Nothing)
        End Sub
        Public Sub [SetWcs](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [SetWcsDisplay](Optional ByVal a0 As Integer = Nothing)
        End Sub
    End Class

End Namespace
