' Stand-in for NX: curve/curve intersection, minimum distance and projection of curves onto surfaces.

Option Strict On
Option Explicit On

Namespace Global.NXOpen.Geom

    Public Module Ops

        ''' <summary>A point found on two curves: parameters on each and the point.</summary>
        Public Structure Hit
            Public T1 As Double, T2 As Double, P As V3, Dist As Double
        End Structure

        Private Function Polyline(c As CurveGeom) As List(Of Double)
            Dim size = Math.Max(c.StartPoint.Dist(c.EndPoint), c.Point(0.5 * (c.T0 + c.T1)).Dist(c.StartPoint))
            Return c.SampleParams(Math.Max(size, 1) * 0.001, 0.1, 0, 4)
        End Function

        ''' <summary>Closest points of two segments a0-a1 and b0-b1; fa, fb receive the fractions.</summary>
        Private Function SegSeg(a0 As V3, a1 As V3, b0 As V3, b1 As V3, ByRef fa As Double, ByRef fb As Double) As Double
            Dim d1 = a1 - a0, d2 = b1 - b0, r = a0 - b0
            Dim a = d1.Dot(d1), e = d2.Dot(d2), f = d2.Dot(r)
            If a <= 1.0E-300 AndAlso e <= 1.0E-300 Then fa = 0 : fb = 0 : Return r.Length()
            If a <= 1.0E-300 Then
                fa = 0 : fb = Clamp01(f / e)
            Else
                Dim c = d1.Dot(r)
                If e <= 1.0E-300 Then
                    fb = 0 : fa = Clamp01(-c / a)
                Else
                    Dim b = d1.Dot(d2), den = a * e - b * b
                    fa = If(den > 1.0E-300, Clamp01((b * f - c * e) / den), 0)
                    fb = (b * fa + f) / e
                    If fb < 0 Then
                        fb = 0 : fa = Clamp01(-c / a)
                    ElseIf fb > 1 Then
                        fb = 1 : fa = Clamp01((b - c) / a)
                    End If
                End If
            End If
            Return ((a0 + fa * d1) - (b0 + fb * d2)).Length()
        End Function
        Private Function Clamp01(x As Double) As Double
            Return Math.Max(0, Math.Min(1, x))
        End Function

        ''' <summary>Newton on the two parameters towards the nearest pair of points.</summary>
        Private Function RefinePair(c1 As CurveGeom, c2 As CurveGeom, t1 As Double, t2 As Double) As Hit
            For it = 0 To 50
                Dim p1, a1, a2, p2, b1, b2 As V3
                c1.Eval(t1, p1, a1, a2) : c2.Eval(t2, p2, b1, b2)
                Dim r = p1 - p2
                Dim g1 = r.Dot(a1), g2 = -r.Dot(b1)
                Dim h11 = a1.Dot(a1) + r.Dot(a2), h12 = -a1.Dot(b1), h22 = b1.Dot(b1) - r.Dot(b2)
                Dim det = h11 * h22 - h12 * h12
                If Math.Abs(det) < 1.0E-24 Then Exit For
                Dim d1 = -(h22 * g1 - h12 * g2) / det, d2 = -(h11 * g2 - h12 * g1) / det
                Dim n1 = Math.Max(c1.T0, Math.Min(c1.T1, t1 + d1)), n2 = Math.Max(c2.T0, Math.Min(c2.T1, t2 + d2))
                Dim moved = Math.Abs(n1 - t1) + Math.Abs(n2 - t2)
                t1 = n1 : t2 = n2
                If moved < 0.000000000000001 Then Exit For
            Next
            Dim q1 = c1.Point(t1), q2 = c2.Point(t2)
            Return New Hit With {.T1 = t1, .T2 = t2, .P = 0.5 * (q1 + q2), .Dist = q1.Dist(q2)}
        End Function

        ''' <summary>Points where two curves meet (within tol), in the order of the first curve.</summary>
        Public Function Intersect(c1 As CurveGeom, c2 As CurveGeom, tol As Double) As List(Of Hit)
            Dim s1 = Polyline(c1), s2 = Polyline(c2)
            Dim p1 = s1.Select(Function(t) c1.Point(t)).ToList(), p2 = s2.Select(Function(t) c2.Point(t)).ToList()
            Dim res As New List(Of Hit)
            For i = 0 To p1.Count - 2
                For j = 0 To p2.Count - 2
                    Dim fa, fb As Double
                    ' Candidates: segments closer than their own sag could hide.
                    Dim lim = 0.05 * Math.Max(p1(i).Dist(p1(i + 1)), p2(j).Dist(p2(j + 1))) + tol
                    If SegSeg(p1(i), p1(i + 1), p2(j), p2(j + 1), fa, fb) > lim Then Continue For
                    Dim h = RefinePair(c1, c2, s1(i) + fa * (s1(i + 1) - s1(i)), s2(j) + fb * (s2(j + 1) - s2(j)))
                    If h.Dist <= tol AndAlso Not res.Any(Function(x) x.P.Dist(h.P) <= 10 * tol) Then res.Add(h)
                Next
            Next
            Return res.OrderBy(Function(h) h.T1).ToList()
        End Function

        ''' <summary>The nearest pair of points of two curves.</summary>
        Public Function ClosestPair(c1 As CurveGeom, c2 As CurveGeom) As Hit
            Dim s1 = Polyline(c1), s2 = Polyline(c2)
            Dim p1 = s1.Select(Function(t) c1.Point(t)).ToList(), p2 = s2.Select(Function(t) c2.Point(t)).ToList()
            Dim best = Double.MaxValue, bt1 = c1.T0, bt2 = c2.T0
            For i = 0 To p1.Count - 2
                For j = 0 To p2.Count - 2
                    Dim fa, fb As Double
                    Dim d = SegSeg(p1(i), p1(i + 1), p2(j), p2(j + 1), fa, fb)
                    If d < best Then best = d : bt1 = s1(i) + fa * (s1(i + 1) - s1(i)) : bt2 = s2(j) + fb * (s2(j + 1) - s2(j))
                Next
            Next
            Dim h = RefinePair(c1, c2, bt1, bt2)
            If h.Dist > best Then
                h = New Hit With {.T1 = bt1, .T2 = bt2, .P = c1.Point(bt1), .Dist = c1.Point(bt1).Dist(c2.Point(bt2))}
            End If
            Return h
        End Function

        ''' <summary>The nearest point of a curve and a surface face: curve parameter, (u, v) and the two points.</summary>
        Public Function CurveSurfaceClosest(c As CurveGeom, s As SurfaceGeom, ByRef t As Double, ByRef u As Double, ByRef v As Double, ByRef pc As V3, ByRef ps As V3) As Double
            Dim best = Double.MaxValue
            For Each tt In c.SampleParams(0, 0.1, 0, 8)
                Dim uu, vv As Double
                Dim q = s.Closest(c.Point(tt), uu, vv)
                Dim d = q.Dist(c.Point(tt))
                If d < best Then best = d : t = tt : u = uu : v = vv
            Next
            ' Alternate projections settle on the nearest pair.
            For it = 0 To 30
                ps = s.Closest(c.Point(t), u, v)
                pc = c.Closest(ps, t)
                Dim d = pc.Dist(ps)
                If best - d < 0.000000000001 Then best = Math.Min(best, d) : Exit For
                best = d
            Next
            ps = s.Closest(c.Point(t), u, v) : pc = c.Point(t)
            Return pc.Dist(ps)
        End Function

        ''' <summary>
        ''' A point carried onto the faces: along dir (both ways, the nearest hit) or, when dir is Nothing,
        ''' to the nearest foot on any face. Nothing when no face is reached.
        ''' </summary>
        Public Function ProjectPoint(p As V3, faces As IList(Of SurfaceGeom), dir As V3?, ByRef seedFace As Integer, ByRef seedU As Double, ByRef seedV As Double, Optional oneWay As Boolean = False) As V3?
            Dim best As V3? = Nothing, bestD = Double.MaxValue
            Dim bf = -1, bu = 0.0, bv = 0.0
            For k = 0 To faces.Count - 1
                Dim f = faces(k)
                If dir.HasValue Then
                    Dim hs = If(k = seedFace, f.LineHits(p, dir.Value, seedU, seedV), f.LineHits(p, dir.Value))
                    For Each h In hs
                        ' One way only: images along the vector, not against it.
                        If oneWay AndAlso h.Z < -0.000001 Then Continue For
                        If Math.Abs(h.Z) < bestD Then bestD = Math.Abs(h.Z) : best = f.Point(h.X, h.Y) : bf = k : bu = h.X : bv = h.Y
                    Next
                Else
                    Dim u, v As Double
                    Dim q = f.Closest(p, u, v)
                    If f.Contains(u, v) AndAlso q.Dist(p) < bestD Then bestD = q.Dist(p) : best = q : bf = k : bu = u : bv = v
                End If
            Next
            If best.HasValue Then seedFace = bf : seedU = bu : seedV = bv
            Return best
        End Function

        ''' <summary>
        ''' The curve projected onto the faces (see ProjectPoint), as one curve per stretch that lands on them.
        ''' On a single plane along a vector the projection is the exact affine image; elsewhere a cubic
        ''' spline through points that follow the projection within tol.
        ''' </summary>
        Public Function ProjectCurve(c As CurveGeom, faces As IList(Of SurfaceGeom), dir As V3?, tol As Double, Optional oneWay As Boolean = False) As List(Of CurveGeom)
            If tol <= 0 Then tol = 0.001
            Dim res As New List(Of CurveGeom)
            If faces.Count = 1 AndAlso TypeOf faces(0) Is PlaneSurf AndAlso faces(0).Loops.Count = 0 Then
                Dim pl = DirectCast(faces(0), PlaneSurf)
                Dim d = If(dir.HasValue, dir.Value.Unit(), pl.F.Z)
                Dim den = d.Dot(pl.F.Z)
                If Math.Abs(den) > 0.000000000001 Then
                    ' x -> x - ((x - O).N / d.N) d, written as an affine map.
                    Dim x As New Xf
                    Dim n = pl.F.Z
                    x.A = New Double() {1 - d.X * n.X / den, -d.X * n.Y / den, -d.X * n.Z / den,
                                        -d.Y * n.X / den, 1 - d.Y * n.Y / den, -d.Y * n.Z / den,
                                        -d.Z * n.X / den, -d.Z * n.Y / den, 1 - d.Z * n.Z / den}
                    x.T = (pl.F.Origin.Dot(n) / den) * d
                    Dim img = c.Transformed(x)
                    Dim all = True
                    For Each t In img.SampleParams(0, 0, 0, 4)
                        Dim l = pl.F.ToLocal(img.Point(t))
                        If Not pl.Contains(l.X, l.Y) Then all = False : Exit For
                    Next
                    ' One way only: no point may have to travel against the vector.
                    If oneWay Then
                        For Each t In c.SampleParams(0, 0, 0, 4)
                            If (pl.F.Origin - c.Point(t)).Dot(n) / den < -0.000001 Then all = False : Exit For
                        Next
                    End If
                    If all Then res.Add(img) : Return res
                End If
            End If
            ' General case: adaptive samples of the projected curve.
            Dim sf = -1, su = 0.0, sv = 0.0
            Dim proj As Func(Of Double, V3?) = Function(t) ProjectPoint(c.Point(t), faces, dir, sf, su, sv, oneWay)
            Dim runs As New List(Of List(Of V3))
            Dim cur As List(Of V3) = Nothing
            Dim ts = c.SampleParams(tol, 0.1, 0, 4)
            Dim prevT = ts(0)
            Dim prevP = proj(prevT)
            If prevP.HasValue Then cur = New List(Of V3) From {prevP.Value} : runs.Add(cur)
            For i = 1 To ts.Count - 1
                Dim t = ts(i)
                Dim p = proj(t)
                If p.HasValue AndAlso prevP.HasValue Then
                    Refine(proj, prevT, prevP.Value, t, p.Value, tol, cur, 0)
                ElseIf p.HasValue Then
                    ' Onto the faces between the samples: the stretch starts where they begin.
                    Dim e = EdgeOf(proj, t, prevT)
                    cur = New List(Of V3) From {e.Item2} : runs.Add(cur)
                    Refine(proj, e.Item1, e.Item2, t, p.Value, tol, cur, 0)
                ElseIf prevP.HasValue Then
                    ' Off them: it ends where they end.
                    Dim e = EdgeOf(proj, prevT, t)
                    Refine(proj, prevT, prevP.Value, e.Item1, e.Item2, tol, cur, 0)
                    cur.Add(e.Item2)
                Else
                    ' The faces may still be met between two samples off them.
                    Dim th = HitBetween(proj, prevT, t, 0)
                    If th.HasValue Then
                        Dim a = EdgeOf(proj, th.Value, prevT), b = EdgeOf(proj, th.Value, t)
                        cur = New List(Of V3) From {a.Item2} : runs.Add(cur)
                        Refine(proj, a.Item1, a.Item2, b.Item1, b.Item2, tol, cur, 0)
                        cur.Add(b.Item2)
                    End If
                End If
                If p.HasValue Then cur.Add(p.Value)
                prevT = t : prevP = p
            Next
            For Each r In runs
                ' Drop repeats, then a line when straight, else a spline.
                Dim pts As New List(Of V3)
                For Each q In r
                    If pts.Count = 0 OrElse pts(pts.Count - 1).Dist(q) > tol * 0.01 Then pts.Add(q)
                Next
                If pts.Count < 2 Then Continue For
                Dim ln As New LineGeom(pts(0), pts(pts.Count - 1))
                Dim tt As Double
                If pts.All(Function(q) ln.Closest(q, tt).Dist(q) <= tol * 0.01) Then
                    res.Add(ln)
                Else
                    res.Add(Fit.Interpolate(pts, Nothing, 3))
                End If
            Next
            Return res
        End Function
        ''' <summary>Between a parameter that lands on the faces (tIn) and one that does not: the last that lands, and its image.</summary>
        Private Function EdgeOf(proj As Func(Of Double, V3?), tIn As Double, tOut As Double) As Tuple(Of Double, V3)
            Dim pIn = proj(tIn).Value
            For k = 1 To 50
                Dim tm = 0.5 * (tIn + tOut)
                Dim pm = proj(tm)
                If pm.HasValue Then tIn = tm : pIn = pm.Value Else tOut = tm
            Next
            Return Tuple.Create(tIn, pIn)
        End Function
        ''' <summary>A parameter between ta and tb, both off the faces, that lands on them; Nothing when none is found.</summary>
        Private Function HitBetween(proj As Func(Of Double, V3?), ta As Double, tb As Double, depth As Integer) As Double?
            If depth > 5 Then Return Nothing
            Dim tm = 0.5 * (ta + tb)
            If proj(tm).HasValue Then Return tm
            Dim h = HitBetween(proj, ta, tm, depth + 1)
            Return If(h.HasValue, h, HitBetween(proj, tm, tb, depth + 1))
        End Function
        Private Sub Refine(proj As Func(Of Double, V3?), ta As Double, pa As V3, tb As Double, pb As V3, tol As Double, outp As List(Of V3), depth As Integer)
            If depth > 12 Then Return
            Dim tm = 0.5 * (ta + tb)
            Dim pm = proj(tm)
            If Not pm.HasValue Then Return
            Dim ab = pb - pa, l2 = ab.Dot(ab)
            Dim f = If(l2 > 0, (pm.Value - pa).Dot(ab) / l2, 0)
            If (pa + f * ab).Dist(pm.Value) <= tol * 0.1 Then Return
            Refine(proj, ta, pa, tm, pm.Value, tol, outp, depth + 1)
            outp.Add(pm.Value)
            Refine(proj, tm, pm.Value, tb, pb, tol, outp, depth + 1)
        End Sub

    End Module

End Namespace
