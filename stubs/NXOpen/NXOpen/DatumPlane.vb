' Stand-in for Siemens NX (NXOpen .NET API): a datum plane (origin and normal) in the part. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [DatumPlane]
        Inherits Global.NXOpen.DisplayableObject

        Public Property Origin As V3
        Public Property Normal As New V3(0, 0, 1)
        ''' <summary>Stand-in only: whether sections on the plane run the other way.</summary>
        Public Property ReverseSection As Boolean

        Public Sub [SetReverseSection](ByVal reverse As Boolean)
            ReverseSection = reverse
        End Sub

        ''' <summary>Stand-in only: the plane as a surface.</summary>
        Public Function Surface() As PlaneSurf
            Return New PlaneSurf(Frame.FromZ(Origin, Normal))
        End Function

        Protected Friend Overrides Function TransformBy(ByVal x As Xf) As Boolean
            Origin = x.Apply(Origin)
            Normal = x.ApplyVec(Normal).Unit()
            Return True
        End Function

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("datumplane", Origin.ToArr(), Normal.ToArr(), ReverseSection)
        End Sub
        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            If key <> "datumplane" Then Return False
            Dim d = PartText.Numbers(values, 0, 6)
            Origin = New V3(d(0), d(1), d(2)) : Normal = New V3(d(3), d(4), d(5))
            ReverseSection = values(6) = "1"
            Return True
        End Function
    End Class

End Namespace
