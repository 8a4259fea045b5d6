' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [AxisCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateAxis](Optional ByRef a0 As Global.NXOpen.Point = Nothing, Optional ByRef a1 As Global.NXOpen.Direction = Nothing, Optional ByVal a2 As Global.NXOpen.SmartObject.UpdateOption = Nothing) As Global.NXOpen.Axis
            Return Nothing
        End Function
    End Class

End Namespace
