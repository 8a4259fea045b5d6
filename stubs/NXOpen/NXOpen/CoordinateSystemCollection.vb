' Stand-in for Siemens NX (NXOpen .NET API): the part's coordinate systems. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [CoordinateSystemCollection]
        Inherits Global.NXOpen.TaggedObject

        Private Function Add(ByVal f As Frame) As CartesianCoordinateSystem
            Dim c As New CartesianCoordinateSystem With {.Frame = f}
            PartFor(OwnerPart).AddObject(c)
            Return c
        End Function

        ''' <summary>A coordinate system at origin with the matrix's rows as axes.</summary>
        Public Function [CreateCoordinateSystem](ByVal origin As Global.NXOpen.Point3d, ByVal matrix As Global.NXOpen.Matrix3x3, ByVal isTemporary As Boolean) As Global.NXOpen.CartesianCoordinateSystem
            Dim m = matrix
            Return Add(New Frame(ToV3(origin), New V3(m.Xx, m.Xy, m.Xz), New V3(m.Yx, m.Yy, m.Yz)))
        End Function

        Public Function [CreateCoordinateSystem](ByVal xform As Global.NXOpen.Xform, ByVal update As Global.NXOpen.SmartObject.UpdateOption) As Global.NXOpen.CartesianCoordinateSystem
            Return Add(xform.Frame.Clone())
        End Function
    End Class

End Namespace
