' Stand-in for Siemens NX (NXOpen .NET API): the part's smart points. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [PointCollection]
        Inherits Global.NXOpen.TaggedObject

        Private Function Add(ByVal p As V3) As Point
            Dim pt As New Point With {.Pos = p}
            PartFor(OwnerPart).AddObject(pt)
            Return pt
        End Function

        Public Function [CreatePoint](ByVal coordinates As Global.NXOpen.Point3d) As Global.NXOpen.Point
            Return Add(ToV3(coordinates))
        End Function

        ''' <summary>A point at another point, carried by an xform's placement when one is given.</summary>
        Public Function [CreatePoint](ByVal point As Global.NXOpen.Point, ByVal xform As Global.NXOpen.Xform, ByVal update As Global.NXOpen.SmartObject.UpdateOption) As Global.NXOpen.Point
            Dim p = point.Pos
            If xform IsNot Nothing Then p = xform.Frame.ToAbs(xform.Scale * p)
            Return Add(p)
        End Function

        ''' <summary>The point where a curve crosses a plane, the one nearest the help points.</summary>
        Public Function [CreatePoint](ByVal plane As Global.NXOpen.IBasePlane, ByVal curve As Global.NXOpen.IBaseCurve, ByVal help1 As Global.NXOpen.Point, ByVal help2 As Global.NXOpen.Point, ByVal update As Global.NXOpen.SmartObject.UpdateOption) As Global.NXOpen.Point
            Dim pl = DirectCast(plane, Plane).Surface()
            Dim c = DirectCast(curve, Curve).Geom
            Dim help = If(help1 IsNot Nothing, help1.Pos, If(help2 IsNot Nothing, help2.Pos, c.StartPoint))
            ' Signed distances along the curve; each sign change holds a crossing.
            Dim ts = c.SampleParams(0, 0.1, 0, 16)
            Dim sd As Func(Of Double, Double) = Function(t) (c.Point(t) - pl.F.Origin).Dot(pl.F.Z)
            Dim best As V3? = Nothing
            For i = 0 To ts.Count - 2
                Dim a = ts(i), b = ts(i + 1), fa = sd(a), fb = sd(b)
                If fa * fb > 0 Then Continue For
                For it = 0 To 100
                    Dim m = 0.5 * (a + b), fm = sd(m)
                    If fa * fm <= 0 Then b = m : fb = fm Else a = m : fa = fm
                Next
                Dim q = c.Point(0.5 * (a + b))
                If Not best.HasValue OrElse q.Dist(help) < best.Value.Dist(help) Then best = q
            Next
            If Not best.HasValue Then Throw New GeomException("曲线与平面不相交")
            Return Add(best.Value)
        End Function

        Public Sub [DeletePoint](ByVal point As Global.NXOpen.Point)
            Dim p = TryCast(point.OwningPart, Part)
            If p IsNot Nothing Then p.DeleteObject(point)
        End Sub
    End Class

End Namespace
