' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [PlaneCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreatePlane](Optional ByRef a0 As Global.NXOpen.Point3d = Nothing, Optional ByRef a1 As Global.NXOpen.Vector3d = Nothing, Optional ByVal a2 As Global.NXOpen.SmartObject.UpdateOption = Nothing) As Global.NXOpen.Plane
            Return Nothing
        End Function
    End Class

End Namespace
