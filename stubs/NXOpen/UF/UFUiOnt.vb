' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFUiOnt]
        Public Sub [AskSelectedNodes](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskView](Optional ByRef a0 As Global.NXOpen.UF.UFUiOnt.TreeMode = Nothing)
        End Sub
        Public Sub [Refresh]()
        End Sub
        Public Sub [SwitchView](ByVal a0 As Global.NXOpen.UF.UFUiOnt.TreeMode)
        End Sub
        Public Enum [TreeMode]
            [Geometry] = 0
            [GeometryView] = 1
            [Machine] = 2
            [MachineMethod] = 3
            [MachineTool] = 4
            [MachineView] = 5
            [Mctool] = 6
            [Method] = 7
            [MethodView] = 8
            [Order] = 9
            [OrderView] = 10
            [ProgramOrder] = 11
        End Enum
    End Class

End Namespace
