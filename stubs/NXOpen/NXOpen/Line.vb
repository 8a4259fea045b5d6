' Stand-in for Siemens NX (NXOpen .NET API): a straight line (UF_line_type); its geometry is a Geom.LineGeom. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Line]
        Inherits Global.NXOpen.Curve

        Public ReadOnly Property StartPoint As Point3d
            Get
                Return Global.NXOpen.Geom.P3(Geom.StartPoint)
            End Get
        End Property
        Public ReadOnly Property EndPoint As Point3d
            Get
                Return Global.NXOpen.Geom.P3(Geom.EndPoint)
            End Get
        End Property
    End Class

End Namespace
