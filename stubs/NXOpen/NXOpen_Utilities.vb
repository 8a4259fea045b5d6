' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Utilities

    Partial Public Class [NXObjectManager]
        Public Shared Function [Get](ByVal a0 As Global.NXOpen.Tag) As Global.NXOpen.TaggedObject
            Return Nothing
        End Function
    End Class

End Namespace
