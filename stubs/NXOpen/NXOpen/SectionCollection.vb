' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [SectionCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateSection](Optional ByVal a0 As Double = Nothing, Optional ByVal a1 As Double = Nothing, Optional ByVal a2 As Double = Nothing) As Global.NXOpen.Section
            Return Nothing
        End Function
    End Class

End Namespace
