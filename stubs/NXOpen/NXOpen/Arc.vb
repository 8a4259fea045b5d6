' Stand-in for Siemens NX (NXOpen .NET API): a circular arc in its own matrix (UF_circle_type); its geometry is a Geom.ArcGeom. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [Arc]
        Inherits Global.NXOpen.Conic

        Private _Matrix As NXMatrix
        ''' <summary>Stand-in only: the arc's matrix object, kept up to date with its orientation.</summary>
        Public ReadOnly Property Matrix As NXMatrix
            Get
                If _Matrix Is Nothing OrElse _Matrix.IsDeleted Then _Matrix = New NXMatrix()
                _Matrix.Values = ArcGeom().F.Matrix()
                Return _Matrix
            End Get
        End Property

        Private Function ArcGeom() As ArcGeom
            Dim a = TryCast(Geom, Global.NXOpen.Geom.ArcGeom)
            If a Is Nothing Then Throw New GeomException("圆弧已变形为样条: " & CInt(Tag))
            Return a
        End Function

        Public ReadOnly Property [CenterPoint] As Global.NXOpen.Point3d
            Get
                Return P3(ArcGeom().Center)
            End Get
        End Property
        Public ReadOnly Property [Radius] As Double
            Get
                Return ArcGeom().R
            End Get
        End Property
        Public ReadOnly Property StartAngle As Double
            Get
                Return ArcGeom().A0
            End Get
        End Property
        Public ReadOnly Property EndAngle As Double
            Get
                Return ArcGeom().A1
            End Get
        End Property
    End Class

End Namespace
