' Stand-in for Siemens NX (NXOpen .NET API): a modeling view, kept as plain state. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ModelingView]
        Inherits Global.NXOpen.View
        Public Sub [ChangePerspective](ByVal perspective As Boolean)
            Me.Perspective = perspective
        End Sub
        Public Sub [Fit]()
        End Sub
        Public Sub [Orient](ByVal matrix As Global.NXOpen.Matrix3x3)
            Me.Matrix = matrix
        End Sub
    End Class

End Namespace
