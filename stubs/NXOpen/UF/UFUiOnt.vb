' Stand-in for Siemens NX (NXOpen.UF): the operation navigator, kept as plain state (its view and selected
' nodes). Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFUiOnt]
        Private CurrentView As TreeMode = TreeMode.ProgramOrder
        ''' <summary>Stand-in only: the nodes selected in the navigator (the CAM stand-in or a try sets them).</summary>
        Public Property SelectedNodes As Global.NXOpen.Tag() = New Global.NXOpen.Tag() {}

        Public Sub [AskSelectedNodes](ByRef count As Integer, ByRef nodes As Global.NXOpen.Tag())
            nodes = SelectedNodes.Where(Function(t) Global.NXOpen.Utilities.NXObjectManager.Get(t) IsNot Nothing).ToArray()
            count = nodes.Length
        End Sub
        Public Sub [AskView](ByRef view As TreeMode)
            view = CurrentView
        End Sub
        Public Sub [SwitchView](ByVal view As TreeMode)
            CurrentView = view
        End Sub
        Public Sub [Refresh]()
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
