' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [DirectionCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateDirection](ByRef a0 As Object, ByRef a1 As Object, Optional ByVal a2 As Global.NXOpen.SmartObject.UpdateOption = Nothing) As Global.NXOpen.Direction
            Return Nothing
        End Function
    End Class

End Namespace
