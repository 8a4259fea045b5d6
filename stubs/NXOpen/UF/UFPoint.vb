' Stand-in for Siemens NX (NXOpen .NET API): UF_POINT: a point where two curves meet.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.UF

    Partial Public Class [UFPoint]
        ''' <summary>
        ''' A point at the intersection of two curves, the one nearest the first help point; its tag stands for
        ''' the point feature. An error when the curves do not meet.
        ''' </summary>
        Public Sub [CreateAtIntersectionOfTwoCurves](ByVal curve1 As Global.NXOpen.Tag, ByVal curve2 As Global.NXOpen.Tag, ByVal help_point1 As Global.NXOpen.Tag, ByVal help_point2 As Global.NXOpen.Tag, ByRef point_feature As Global.NXOpen.Tag)
            Dim c = CurveOf(curve1)
            Dim help = TryCast(TaggedObject.Find(help_point1), Global.NXOpen.Point)
            If help Is Nothing Then help = TryCast(TaggedObject.Find(help_point2), Global.NXOpen.Point)
            Dim ref = If(help Is Nothing, c.StartPoint, help.Pos)
            Dim t, e0, e1 As Double
            If UFCurve.IntersectAny(c, TaggedObject.Find(curve2), ref, t, e0, e1) <> 1 Then Throw New GeomException("两曲线不相交")
            point_feature = AddToWork(New Global.NXOpen.Point With {.Pos = c.Point(t)}).Tag
        End Sub

        ''' <summary>The point of a point feature (here the point itself).</summary>
        Public Sub [AskPointOutput](ByVal point_feature As Global.NXOpen.Tag, ByRef point As Global.NXOpen.Tag)
            point = Live(Of Global.NXOpen.Point)(point_feature, "点特征").Tag
        End Sub
    End Class

End Namespace
