' Stand-in for Siemens NX (NXOpen .NET API): the part's xforms. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [XformCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateXform](ByVal origin As Global.NXOpen.Point3d, ByVal xDirection As Global.NXOpen.Vector3d, ByVal yDirection As Global.NXOpen.Vector3d, ByVal update As Global.NXOpen.SmartObject.UpdateOption, ByVal scale As Double) As Global.NXOpen.Xform
            Dim x As New Xform With {.Frame = New Frame(ToV3(origin), ToV3(xDirection), ToV3(yDirection)), .Scale = scale}
            PartFor(OwnerPart).AddObject(x)
            Return x
        End Function
    End Class

End Namespace
