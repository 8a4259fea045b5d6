' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFNcgroup]
        Public Sub [AcceptMember](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskMemberInList](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskMemberList](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Integer = Nothing, Optional ByRef a2 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskRootOfObject](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CanAcceptMember](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Boolean = Nothing, Optional ByRef a3 As String = Nothing)
        End Sub
        Public Sub [InsertMember](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing, Optional ByRef a3 As Global.NXOpen.UF.UFNcgroup.Position = Nothing)
        End Sub
        Public Sub [IsAMember](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Boolean = Nothing, Optional ByRef a3 As Integer = Nothing)
        End Sub
        Public Sub [IsGroup](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Boolean = Nothing)
        End Sub
        Public Enum [Position]
            [After] = 0
            [Before] = 1
        End Enum
    End Class

End Namespace
