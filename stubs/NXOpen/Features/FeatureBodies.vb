' Stand-in for Siemens NX: bodies the feature builders make from chained section curves (extruded
' regions with holes, extruded sheets, sections swept along a guide, offset outlines of open chains). Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.Features

    Friend Module FeatureBodies

        ''' <summary>A frame whose Z is d, for the plane the chains are seen in.</summary>
        Public Function ViewFrame(ByVal d As V3, ByVal o As V3) As Frame
            Return Frame.FromZ(o, d)
        End Function

        ''' <summary>Signed area of a polygon in the frame's XY plane (positive when counter-clockwise about Z).</summary>
        Public Function Area2D(ByVal pts As IList(Of V3), ByVal f As Frame) As Double
            Dim a = 0.0
            For i = 0 To pts.Count - 1
                Dim p = f.ToLocal(pts(i)), q = f.ToLocal(pts((i + 1) Mod pts.Count))
                a += p.X * q.Y - q.X * p.Y
            Next
            Return a / 2
        End Function

        Public Function Inside2D(ByVal poly As IList(Of V3), ByVal p As V3, ByVal f As Frame) As Boolean
            Dim l = f.ToLocal(p)
            Dim c = False
            Dim j = poly.Count - 1
            For i = 0 To poly.Count - 1
                Dim a = f.ToLocal(poly(i)), b = f.ToLocal(poly(j))
                If (a.Y > l.Y) <> (b.Y > l.Y) AndAlso l.X < (b.X - a.X) * (l.Y - a.Y) / (b.Y - a.Y) + a.X Then c = Not c
                j = i
            Next
            Return c
        End Function

        ''' <summary>
        ''' Closed chains grouped into regions seen along d: each outer loop with the loops directly inside it
        ''' as holes (a loop inside a hole is an outer loop again).
        ''' </summary>
        Public Function Regions(ByVal loops As IList(Of SectionChain), ByVal d As V3, ByVal tol As Double) As List(Of KeyValuePair(Of SectionChain, List(Of SectionChain)))
            Dim res As New List(Of KeyValuePair(Of SectionChain, List(Of SectionChain)))
            If loops.Count = 0 Then Return res
            Dim f = ViewFrame(d, loops(0).StartPoint)
            Dim polys = loops.Select(Function(l) l.Polygon(tol)).ToList()
            Dim areas = polys.Select(Function(p) Math.Abs(Area2D(p, f))).ToList()
            ' The loops containing each loop (tested at a point of its polygon).
            Dim parents As New List(Of List(Of Integer))
            For i = 0 To loops.Count - 1
                Dim ps As New List(Of Integer)
                For j = 0 To loops.Count - 1
                    If i <> j AndAlso areas(j) > areas(i) AndAlso Inside2D(polys(j), polys(i)(0), f) Then ps.Add(j)
                Next
                parents.Add(ps)
            Next
            Dim outerOf As New Dictionary(Of Integer, KeyValuePair(Of SectionChain, List(Of SectionChain)))
            For i = 0 To loops.Count - 1
                If parents(i).Count Mod 2 = 0 Then
                    Dim kv = New KeyValuePair(Of SectionChain, List(Of SectionChain))(loops(i), New List(Of SectionChain))
                    outerOf(i) = kv
                    res.Add(kv)
                End If
            Next
            For i = 0 To loops.Count - 1
                If parents(i).Count Mod 2 = 1 Then
                    ' The smallest outer loop around it.
                    Dim owner = parents(i).Where(Function(j) outerOf.ContainsKey(j)).OrderBy(Function(j) areas(j)).DefaultIfEmpty(-1).First()
                    If owner >= 0 Then outerOf(owner).Value.Add(loops(i))
                End If
            Next
            Return res
        End Function

        ''' <summary>Orients a closed chain counter-clockwise (ccw True) or clockwise about d.</summary>
        Public Sub Orient(ByVal c As SectionChain, ByVal d As V3, ByVal ccw As Boolean, ByVal tol As Double)
            Dim f = ViewFrame(d, c.StartPoint)
            If (Area2D(c.Polygon(tol), f) > 0) <> ccw Then c.Reverse()
        End Sub

        ''' <summary>
        ''' A solid: the region (outer loop and holes) swept along d from s0 to s1. A side face per curve (normals
        ''' out of the material), a planar cap at each end, and their edges.
        ''' </summary>
        Public Function ExtrudeRegion(ByVal p As Part, ByVal outer As SectionChain, ByVal holes As IList(Of SectionChain), ByVal dir As V3, ByVal s0 As Double, ByVal s1 As Double, ByVal tol As Double) As Body
            Dim d = dir.Unit()
            If s1 < s0 Then
                Dim t = s0 : s0 = s1 : s1 = t
            End If
            Orient(outer, d, True, tol)
            For Each h In holes : Orient(h, d, False, tol) : Next
            Dim loops As New List(Of SectionChain) From {outer}
            loops.AddRange(holes)
            Dim surfaces As New List(Of SurfaceGeom)
            Dim firstFace As New List(Of Integer)
            For Each l In loops
                firstFace.Add(surfaces.Count)
                ' Counter-clockwise about d, C'(t) x d points out of the loop: out of the material for the outer
                ' loop; a hole runs clockwise, so the same product points into the hole, also out of the material.
                For Each c In l.Curves
                    surfaces.Add(New ExtrudedSurf(c, d, s0, s1))
                Next
            Next
            Dim nSide = surfaces.Count
            Dim capFrame = ViewFrame(d, outer.StartPoint)
            For Each dist In {s0, s1}
                Dim f = capFrame.Clone()
                f.Origin = f.Origin + dist * d
                Dim cap As New PlaneSurf(f)
                For Each l In loops
                    cap.Loops.Add(l.Polygon(tol).Select(Function(q) f.ToLocal(q + dist * d)).Select(Function(q) New V3(q.X, q.Y, 0)).ToList())
                Next
                Dim lp = cap.Loops(0)
                cap.UMin = lp.Min(Function(q) q.X) : cap.UMax = lp.Max(Function(q) q.X)
                cap.VMin = lp.Min(Function(q) q.Y) : cap.VMax = lp.Max(Function(q) q.Y)
                cap.Reversed = (dist = s0)
                surfaces.Add(cap)
            Next
            Dim edges As New List(Of KeyValuePair(Of CurveGeom, Integer()))
            For k = 0 To loops.Count - 1
                Dim cs = loops(k).Curves
                Dim n = cs.Count
                For i = 0 To n - 1
                    Dim fi = firstFace(k) + i
                    edges.Add(New KeyValuePair(Of CurveGeom, Integer())(cs(i).Transformed(Xf.Translation(s0 * d)), {fi, nSide}))
                    edges.Add(New KeyValuePair(Of CurveGeom, Integer())(cs(i).Transformed(Xf.Translation(s1 * d)), {fi, nSide + 1}))
                    Dim st = cs(i).StartPoint
                    edges.Add(New KeyValuePair(Of CurveGeom, Integer())(New LineGeom(st + s0 * d, st + s1 * d), {firstFace(k) + (i + n - 1) Mod n, fi}))
                Next
            Next
            Return Body.Build(p, surfaces, edges, False)
        End Function

        ''' <summary>
        ''' Each chain of the sections swept along the guide (its chain joined into one curve, run from the end the
        ''' section stands at): see Sweep.
        ''' </summary>
        Public Function SweepSections(ByVal p As Part, ByVal sections As IEnumerable(Of Section), ByVal guide As Section, ByVal tol As Double) As List(Of Body)
            Dim gch = If(guide Is Nothing, New List(Of SectionChain), guide.Chains())
            If gch.Count = 0 Then Throw New NXException("没有引导线")
            Dim g = If(gch(0).Curves.Count = 1, gch(0).Curves(0), Fit.JoinChain(gch(0).Curves, 10 * tol))
            If g Is Nothing Then Throw New NXException("引导线不相连")
            Dim res As New List(Of Body)
            For Each s In sections.Where(Function(x) x IsNot Nothing)
                For Each ch In s.Chains()
                    Dim pts = ch.Polygon(tol)
                    Dim c = pts.Aggregate(New V3(), Function(a, q) a + q) / pts.Count
                    res.Add(Sweep(p, ch, If(c.Dist(g.EndPoint) < c.Dist(g.StartPoint), SectionChain.Flip(g), g), tol))
                Next
            Next
            If res.Count = 0 Then Throw New NXException("没有截面线")
            Return res
        End Function

        ''' <summary>
        ''' A closed chain standing at the guide's start swept along it: a face per curve (normals out of the
        ''' material), a planar cap at each end and their edges. An open chain gives a sheet.
        ''' </summary>
        Public Function Sweep(ByVal p As Part, ByVal chain As SectionChain, ByVal guide As CurveGeom, ByVal tol As Double) As Body
            Dim t0 = guide.Tangent(guide.T0).Unit()
            Dim poly = chain.Polygon(tol)
            Dim nrm As New V3()
            For i = 0 To poly.Count - 1
                nrm = nrm + poly(i).Cross(poly((i + 1) Mod poly.Count))
            Next
            ' Counter-clockwise about the guide, C'(u) x G'(v) points out of the loop.
            Dim ccw = nrm.Dot(t0) > 0
            Dim surfaces As New List(Of SurfaceGeom)
            For Each c In chain.Curves
                surfaces.Add(New SweptSurf(c, guide) With {.Reversed = Not ccw})
            Next
            Dim n = chain.Curves.Count
            Dim toEnd = DirectCast(surfaces(0), SweptSurf).At(guide.T1)
            If chain.Closed Then
                Dim centre = poly.Aggregate(New V3(), Function(a, q) a + q) / poly.Count
                Dim cf = Frame.FromZ(centre, If(nrm.Length() > 0, nrm, t0))
                For Each atEnd In {False, True}
                    Dim f = If(atEnd, cf.Transformed(toEnd), cf.Clone())
                    Dim cap As New PlaneSurf(f)
                    Dim lp = poly.Select(Function(q) f.ToLocal(If(atEnd, toEnd.Apply(q), q))).Select(Function(l) New V3(l.X, l.Y, 0)).ToList()
                    cap.UMin = lp.Min(Function(q) q.X) : cap.UMax = lp.Max(Function(q) q.X)
                    cap.VMin = lp.Min(Function(q) q.Y) : cap.VMax = lp.Max(Function(q) q.Y)
                    cap.Loops.Add(lp)
                    ' Outward: the start cap faces back along the guide, the end cap on along it.
                    Dim outward = If(atEnd, guide.Tangent(guide.T1), -t0)
                    cap.Reversed = f.Z.Dot(outward) < 0
                    surfaces.Add(cap)
                Next
            End If
            Dim edges As New List(Of KeyValuePair(Of CurveGeom, Integer()))
            For i = 0 To n - 1
                Dim c = chain.Curves(i)
                edges.Add(New KeyValuePair(Of CurveGeom, Integer())(c, If(chain.Closed, {i, n}, {i})))
                edges.Add(New KeyValuePair(Of CurveGeom, Integer())(c.Transformed(toEnd), If(chain.Closed, {i, n + 1}, {i})))
                Dim faces As Integer() = If(i > 0, {i - 1, i}, If(chain.Closed AndAlso n > 1, {n - 1, i}, {i}))
                edges.Add(New KeyValuePair(Of CurveGeom, Integer())(Iso.IsoCurve(surfaces(i), True, c.T0), faces))
            Next
            If Not chain.Closed Then edges.Add(New KeyValuePair(Of CurveGeom, Integer())(Iso.IsoCurve(surfaces(n - 1), True, chain.Curves(n - 1).T1), {n - 1}))
            Return Body.Build(p, surfaces, edges, Not chain.Closed)
        End Function

        ''' <summary>A sheet: a face per curve of the chain swept along d from s0 to s1, and their edges.</summary>
        Public Function ExtrudeSheet(ByVal p As Part, ByVal chain As SectionChain, ByVal dir As V3, ByVal s0 As Double, ByVal s1 As Double) As Body
            Dim d = dir.Unit()
            Dim surfaces As New List(Of SurfaceGeom)
            Dim edges As New List(Of KeyValuePair(Of CurveGeom, Integer()))
            Dim n = chain.Curves.Count
            For i = 0 To n - 1
                Dim c = chain.Curves(i)
                surfaces.Add(New ExtrudedSurf(c, d, s0, s1))
                edges.Add(New KeyValuePair(Of CurveGeom, Integer())(c.Transformed(Xf.Translation(s0 * d)), {i}))
                edges.Add(New KeyValuePair(Of CurveGeom, Integer())(c.Transformed(Xf.Translation(s1 * d)), {i}))
                Dim st = c.StartPoint
                Dim faces As Integer() = If(i > 0, {i - 1, i}, If(chain.Closed AndAlso n > 1, {n - 1, i}, {i}))
                edges.Add(New KeyValuePair(Of CurveGeom, Integer())(New LineGeom(st + s0 * d, st + s1 * d), faces))
            Next
            If Not chain.Closed Then
                Dim en = chain.EndPoint
                edges.Add(New KeyValuePair(Of CurveGeom, Integer())(New LineGeom(en + s0 * d, en + s1 * d), {n - 1}))
            End If
            Return Body.Build(p, surfaces, edges, True)
        End Function

        ''' <summary>
        ''' The outline, seen along d, of an open chain thickened by a0 to its left and a1 to its right (round
        ''' ends): a closed chain of lines and arcs that follows the offsets within tol.
        ''' </summary>
        Public Function OffsetOutline(ByVal chain As SectionChain, ByVal d As V3, ByVal a0 As Double, ByVal a1 As Double, ByVal tol As Double) As SectionChain
            Dim f = ViewFrame(d, chain.StartPoint)
            Dim pts = chain.Polygon(tol)
            Dim res As New SectionChain With {.Closed = True}
            If pts.Count < 2 Then Return res
            Dim left As New List(Of V3), right As New List(Of V3)
            For i = 0 To pts.Count - 1
                Dim tin = If(i > 0, (pts(i) - pts(i - 1)), (pts(1) - pts(0)))
                Dim tout = If(i < pts.Count - 1, (pts(i + 1) - pts(i)), tin)
                tin = (tin - tin.Dot(f.Z) * f.Z).Unit() : tout = (tout - tout.Dot(f.Z) * f.Z).Unit()
                Dim nIn = f.Z.Cross(tin), nOut = f.Z.Cross(tout)
                Dim n = (nIn + nOut)
                Dim scale = 1.0
                If n.Length() < 0.000001 Then
                    n = nOut
                Else
                    n = n.Unit()
                    scale = 1 / Math.Max(0.2, n.Dot(nOut))
                End If
                left.Add(pts(i) + (a0 * scale) * n)
                right.Add(pts(i) - (a1 * scale) * n)
            Next
            For i = 0 To left.Count - 2
                res.Curves.Add(New LineGeom(left(i), left(i + 1)))
            Next
            Dim tEnd = (pts(pts.Count - 1) - pts(pts.Count - 2)).Unit()
            res.Curves.Add(CapArc(left(left.Count - 1), right(right.Count - 1), pts(pts.Count - 1), tEnd, f))
            For i = right.Count - 1 To 1 Step -1
                res.Curves.Add(New LineGeom(right(i), right(i - 1)))
            Next
            Dim tStart = (pts(0) - pts(1)).Unit()
            res.Curves.Add(CapArc(right(0), left(0), pts(0), tStart, f))
            Return res
        End Function

        ''' <summary>The round end from a to b about the end point c, bulging along t.</summary>
        Private Function CapArc(ByVal a As V3, ByVal b As V3, ByVal c As V3, ByVal t As V3, ByVal f As Frame) As CurveGeom
            Dim mid = c + (0.5 * (a.Dist(c) + b.Dist(c))) * (t - t.Dot(f.Z) * f.Z).Unit()
            Dim arc = ArcGeom.Thru3(a, mid, b, False)
            If arc Is Nothing Then Return New LineGeom(a, b)
            ' Thru3 runs counter-clockwise about its own normal; keep the start at a.
            If arc.StartPoint.Dist(a) > arc.EndPoint.Dist(a) Then Return SectionChain.Flip(arc)
            Return arc
        End Function
    End Module

End Namespace
