' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFCam]
        Public Sub [InitSession]()
        End Sub
        Public Sub [OptAddType](Optional ByVal a0 As String = Nothing)
        End Sub
        Public Sub [OptAskSubtypes](Optional ByRef a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFCam.OptStypeCls = Nothing, Optional ByRef a2 As Integer = Nothing, Optional ByRef a3 As String() = Nothing)
        End Sub
        Public Sub [OptAskTypes](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As String() = Nothing)
        End Sub
        Public Enum [OptStypeCls]
            [OptStypeClsProgram] = 0
            [PersistentGroup] = 1
        End Enum
    End Class

End Namespace
