' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [BasePart]
        Inherits Global.NXOpen.NXObject
        Private _ScRuleFactory As Global.NXOpen.ScRuleFactory
        Public Property [ScRuleFactory] As Global.NXOpen.ScRuleFactory
            Get
                If _ScRuleFactory Is Nothing Then _ScRuleFactory = New Global.NXOpen.ScRuleFactory()
                Return _ScRuleFactory
            End Get
            Set(value As Global.NXOpen.ScRuleFactory)
                _ScRuleFactory = value
            End Set
        End Property
    End Class

End Namespace
