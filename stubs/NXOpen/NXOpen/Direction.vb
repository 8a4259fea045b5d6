' Stand-in for Siemens NX (NXOpen .NET API): a direction smart object: an origin and a vector. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [Direction]
        Inherits Global.NXOpen.SmartObject

        Public Property [Origin] As Global.NXOpen.Point3d
        Public Property [Vector] As Global.NXOpen.Vector3d

        Protected Friend Overrides Function TransformBy(ByVal x As Xf) As Boolean
            Origin = P3(x.Apply(ToV3(Origin)))
            Dim d = x.ApplyVec(ToV3(Vector))
            Vector = New Vector3d(d.X, d.Y, d.Z)
            Return True
        End Function

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("direction", ToV3(Origin).ToArr(), ToV3(Vector).ToArr())
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            If key <> "direction" Then Return False
            Dim d = PartText.Numbers(values, 0, 6)
            Origin = New Point3d(d(0), d(1), d(2)) : Vector = New Vector3d(d(3), d(4), d(5))
            Return True
        End Function
    End Class

End Namespace
