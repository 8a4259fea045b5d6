' Stand-in for Siemens NX (NXOpen .NET API): the part's axes. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [AxisCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateAxis](ByVal point As Global.NXOpen.Point, ByVal direction As Global.NXOpen.Direction, ByVal update As Global.NXOpen.SmartObject.UpdateOption) As Global.NXOpen.Axis
            Dim a As New Axis With {.Origin = If(point Is Nothing, direction.Origin, point.Coordinates), .Direction = direction.Vector}
            Global.NXOpen.Geom.PartFor(OwnerPart).AddObject(a)
            Return a
        End Function
    End Class

End Namespace
