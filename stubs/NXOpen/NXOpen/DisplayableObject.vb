' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [DisplayableObject]
        Inherits Global.NXOpen.NXObject
        Public Sub [Highlight]()
        End Sub
        Public Property [LineFont] As Global.NXOpen.DisplayableObject.ObjectFont
        Public Property [LineWidth] As Global.NXOpen.DisplayableObject.ObjectWidth
        Public Sub [Unhighlight]()
        End Sub
        Public Enum [ObjectFont]
            [Centerline] = 0
        End Enum
        Public Enum [ObjectWidth]
            [Thin] = 0
        End Enum
    End Class

End Namespace
