' Stand-in for Siemens NX (NXOpen .NET API): a view, kept as plain state (nothing is drawn). Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [View]
        Inherits Global.NXOpen.NXObject
        Public Property [Origin] As Global.NXOpen.Point3d
        ''' <summary>Stand-in only: the view's orientation (rows: X, Y, Z axes of the view).</summary>
        Public Property Matrix As Global.NXOpen.Matrix3x3 = New Global.NXOpen.Matrix3x3 With {.Xx = 1, .Yy = 1, .Zz = 1}
        Public Property Perspective As Boolean
    End Class

End Namespace
