' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [UI]
        Public Shared ReadOnly Property [GetUI] As Global.NXOpen.UI
            Get
                Return Nothing
            End Get
        End Property
        Private _NXMessageBox As Global.NXOpen.NXMessageBox
        Public Property [NXMessageBox] As Global.NXOpen.NXMessageBox
            Get
                If _NXMessageBox Is Nothing Then _NXMessageBox = New Global.NXOpen.NXMessageBox()
                Return _NXMessageBox
            End Get
            Set(value As Global.NXOpen.NXMessageBox)
                _NXMessageBox = value
            End Set
        End Property
        Private _SelectionManager As Global.NXOpen.Selection
        Public Property [SelectionManager] As Global.NXOpen.Selection
            Get
                If _SelectionManager Is Nothing Then _SelectionManager = New Global.NXOpen.Selection()
                Return _SelectionManager
            End Get
            Set(value As Global.NXOpen.Selection)
                _SelectionManager = value
            End Set
        End Property
    End Class

End Namespace
