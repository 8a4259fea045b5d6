' Stand-in for Siemens NX (NXOpen .NET API): kept as plain state. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [WCS]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Visibility] As Boolean
    End Class

End Namespace
