' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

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
