' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ModelingViewCollection]
        Inherits Global.NXOpen.TaggedObject
        Private _WorkView As Global.NXOpen.ModelingView
        Public Property [WorkView] As Global.NXOpen.ModelingView
            Get
                If _WorkView Is Nothing Then _WorkView = New Global.NXOpen.ModelingView()
                Return _WorkView
            End Get
            Set(value As Global.NXOpen.ModelingView)
                _WorkView = value
            End Set
        End Property
    End Class

End Namespace
