' Stand-in for Siemens NX (NXOpen .NET API): kept as plain state. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ObjectList]
        Public Enum [DeleteOption]
            [Delete] = 0
            [True] = 1
        End Enum
    End Class

End Namespace
