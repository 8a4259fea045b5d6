' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [XformCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateXform](Optional ByRef a0 As Global.NXOpen.Point3d = Nothing, Optional ByRef a1 As Global.NXOpen.Vector3d = Nothing, Optional ByRef a2 As Global.NXOpen.Vector3d = Nothing, Optional ByVal a3 As Global.NXOpen.SmartObject.UpdateOption = Nothing, Optional ByVal a4 As Double = Nothing) As Global.NXOpen.Xform
            Return Nothing
        End Function
    End Class

End Namespace
