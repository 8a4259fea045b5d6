' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ScCollector]
        Inherits Global.NXOpen.NXObject
        Public Sub [ReplaceRules](Optional ByVal a0 As Global.NXOpen.SelectionIntentRule() = Nothing, Optional ByVal a1 As Boolean = Nothing)
        End Sub
    End Class

End Namespace
