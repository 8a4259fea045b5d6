' Stand-in for Siemens NX (NXOpen .NET API): a seed face and the faces of its body joined to it by smooth edges. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [FaceTangentRule]
        Inherits Global.NXOpen.SelectionIntentRule

        Private ReadOnly Seed As Face
        Private ReadOnly Stops As New List(Of Face)
        Private ReadOnly AngleTol As Double

        Friend Sub New(ByVal seed As Face, ByVal boundary As IEnumerable, ByVal angleTolDeg As Double)
            MyBase.New(New Object() {seed})
            Me.Seed = seed
            If boundary IsNot Nothing Then Stops.AddRange(boundary.OfType(Of Face)())
            AngleTol = If(angleTolDeg > 0, angleTolDeg, 0.5)
        End Sub

        ''' <summary>The seed, then each face across an edge where both faces' normals agree within the angle tolerance.</summary>
        Friend Overrides Function Objects() As List(Of NXObject)
            Dim res As New List(Of NXObject)
            If Seed Is Nothing OrElse Seed.IsDeleted Then Return res
            Dim todo As New Queue(Of Face)
            todo.Enqueue(Seed) : res.Add(Seed)
            While todo.Count > 0
                Dim f = todo.Dequeue()
                For Each e In f.GetEdges()
                    If e.Geom Is Nothing Then Continue For
                    Dim m = e.Geom.Point(0.5 * (e.Geom.T0 + e.Geom.T1))
                    For Each g In e.GetFaces()
                        If res.Contains(g) OrElse Stops.Contains(g) Then Continue For
                        If Smooth(f, g, m) Then res.Add(g) : todo.Enqueue(g)
                    Next
                Next
            End While
            Return res
        End Function

        Private Function Smooth(ByVal a As Face, ByVal b As Face, ByVal p As V3) As Boolean
            Dim ua, va, ub, vb As Double
            a.Surf.Closest(p, ua, va)
            b.Surf.Closest(p, ub, vb)
            Dim c = Math.Max(-1.0, Math.Min(1.0, a.Surf.Normal(ua, va).Dot(b.Surf.Normal(ub, vb))))
            Return Math.Acos(c) * 180 / Math.PI <= AngleTol
        End Function
    End Class

End Namespace
