' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ModelingView]
        Inherits Global.NXOpen.View
        Public Sub [ChangePerspective](Optional ByVal a0 As Boolean = Nothing)
        End Sub
        Public Sub [Fit]()
        End Sub
        Public Sub [Orient](Optional ByRef a0 As Global.NXOpen.Matrix3x3 = Nothing)
        End Sub
    End Class

End Namespace
