' Stand-in for Siemens NX (NXOpen .NET API): the base of coordinate systems. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [CoordinateSystem]
        Inherits Global.NXOpen.SmartObject
    End Class

End Namespace
