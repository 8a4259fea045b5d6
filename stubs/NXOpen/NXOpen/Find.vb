' Stand-in for Siemens NX (NXOpen .NET API): the colour ColorCollection.Find returns (chain-only name).
' Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Find]
        Inherits Global.NXOpen.NXColor
    End Class

End Namespace
