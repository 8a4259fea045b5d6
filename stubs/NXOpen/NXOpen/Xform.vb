' Stand-in for Siemens NX (NXOpen .NET API): an Xform smart object: origin, X and Y directions and a scale. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [Xform]
        Inherits Global.NXOpen.SmartObject

        ''' <summary>Stand-in only: origin and axes (X and Y as given, made orthonormal).</summary>
        Public Property Frame As New Frame()
        Public Property Scale As Double = 1.0

        Protected Friend Overrides Function TransformBy(ByVal x As Xf) As Boolean
            Frame = Frame.Transformed(x)
            Return True
        End Function

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("xform", Frame.Origin.ToArr(), Frame.Matrix(), Scale)
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            If key <> "xform" Then Return False
            Dim d = PartText.Numbers(values, 0, 13)
            Frame = Frame.FromMatrix(New V3(d(0), d(1), d(2)), d.Skip(3).Take(9).ToArray())
            Scale = d(12)
            Return True
        End Function
    End Class

End Namespace
