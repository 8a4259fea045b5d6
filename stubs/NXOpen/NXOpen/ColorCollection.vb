' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ColorCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [Find](Optional ByRef a0 As Integer = Nothing) As Global.NXOpen.Find
            Return Nothing
        End Function
    End Class

End Namespace
