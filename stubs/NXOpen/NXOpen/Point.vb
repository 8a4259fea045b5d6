' Stand-in for Siemens NX (NXOpen .NET API): a point (UF_point_type). Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [Point]
        Inherits Global.NXOpen.SmartObject

        ''' <summary>Stand-in only: the point in absolute coordinates.</summary>
        Public Property Pos As V3

        Public ReadOnly Property [Coordinates] As Global.NXOpen.Point3d
            Get
                Return P3(Pos)
            End Get
        End Property

        Protected Friend Overrides ReadOnly Property UFType As Integer
            Get
                Return Global.NXOpen.UF.UFConstants.UF_point_type
            End Get
        End Property

        Protected Friend Overrides Function TransformBy(ByVal x As Xf) As Boolean
            Pos = x.Apply(Pos)
            Return True
        End Function

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("point", Pos.ToArr())
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            If key <> "point" Then Return False
            Pos = New V3(PartText.Number(values(0)), PartText.Number(values(1)), PartText.Number(values(2)))
            Return True
        End Function
    End Class

End Namespace
