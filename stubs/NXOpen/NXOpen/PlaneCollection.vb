' Stand-in for Siemens NX (NXOpen .NET API): the part's planes. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [PlaneCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreatePlane](ByVal origin As Global.NXOpen.Point3d, ByVal normal As Global.NXOpen.Vector3d, ByVal update As Global.NXOpen.SmartObject.UpdateOption) As Global.NXOpen.Plane
            Dim p As New Plane With {.Origin = origin, .Normal = normal, .UpdateOption = update}
            Global.NXOpen.Geom.PartFor(OwnerPart).AddObject(p)
            Return p
        End Function
    End Class

End Namespace
