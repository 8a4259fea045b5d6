' Stand-in for Siemens NX (NXOpen .NET API): kept as plain state. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [SmartObject]
        Inherits Global.NXOpen.DisplayableObject
        Public Enum [UpdateOption]
            [AfterModeling] = 0
            [AfterParentBody] = 1
            [WithinModeling] = 2
        End Enum
    End Class

End Namespace
