' Stand-in for Siemens NX (NXOpen .NET API): Conic, the base of arcs. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Conic]
        Inherits Global.NXOpen.Curve
    End Class

End Namespace
