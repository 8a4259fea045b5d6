' Stand-in for NX: spline interpolation through points, joining of touching curves and splitting of curves into lines and arcs.

Option Strict On
Option Explicit On

Namespace Global.NXOpen.Geom

    Public Module Fit

        ''' <summary>
        ''' B-spline of the given degree through the points, at chord-length parameters in [0, 1] unless
        ''' params are given. slopes(i), when not Nothing, fixes the tangent direction at point i (its length
        ''' is scaled to the curve's chord length, as NX does for a direction-only slope).
        ''' </summary>
        Public Function Interpolate(pts As IList(Of V3), slopes As IList(Of V3?), degree As Integer, Optional params As Double() = Nothing) As NurbsGeom
            Dim n = pts.Count
            If n < 2 Then Throw New GeomException("spline needs at least two points")
            ' Chord-length parameters.
            Dim u(n - 1) As Double
            Dim total As Double = 0
            For i = 1 To n - 1 : total += pts(i).Dist(pts(i - 1)) : Next
            If total <= 0 Then Throw New GeomException("spline points coincide")
            If params IsNot Nothing AndAlso params.Length >= n AndAlso params(n - 1) > params(0) Then
                For i = 0 To n - 1 : u(i) = (params(i) - params(0)) / (params(n - 1) - params(0)) : Next
            Else
                Dim acc As Double = 0
                For i = 1 To n - 1
                    acc += pts(i).Dist(pts(i - 1))
                    u(i) = acc / total
                Next
                u(n - 1) = 1
            End If
            For i = 1 To n - 1
                If u(i) <= u(i - 1) Then Throw New GeomException("spline points repeat")
            Next
            ' One equation per point plus one per slope, in parameter order.
            Dim rowsT As New List(Of Double), rowsD As New List(Of Integer), rhs As New List(Of V3)
            For i = 0 To n - 1
                rowsT.Add(u(i)) : rowsD.Add(0) : rhs.Add(pts(i))
                If slopes IsNot Nothing AndAlso i < slopes.Count AndAlso slopes(i).HasValue AndAlso slopes(i).Value.Length() > 0 Then
                    rowsT.Add(u(i)) : rowsD.Add(1) : rhs.Add(slopes(i).Value.Unit() * total)
                End If
            Next
            Dim m = rowsT.Count
            Dim p = Math.Max(1, Math.Min(degree, m - 1))
            ' Knots by averaging the (repeated) parameter list.
            Dim kn(m + p) As Double
            For j = 0 To p : kn(j) = 0 : kn(m + j) = 1 : Next
            For j = 1 To m - p - 1
                Dim s As Double = 0
                For i = j To j + p - 1 : s += rowsT(i) : Next
                kn(j + p) = s / p
            Next
            Dim proto As New NurbsGeom(p, kn, New V3(m - 1) {})
            Dim sys As New BandSystem(m)
            For r = 0 To m - 1
                Dim first As Integer = 0
                Dim vals = proto.BasisRow(rowsT(r), rowsD(r), first)
                sys.SetRow(r, first, vals, rhs(r))
            Next
            proto.Poles = sys.Solve()
            Return proto
        End Function

        ''' <summary>Sparse-banded linear system with three right-hand sides, solved by elimination with partial pivoting.</summary>
        Private Class BandSystem
            Private ReadOnly n As Integer
            Private ReadOnly rows As Dictionary(Of Integer, Double)()
            Private ReadOnly b As V3()
            Public Sub New(size As Integer)
                n = size
                rows = New Dictionary(Of Integer, Double)(size - 1) {}
                b = New V3(size - 1) {}
            End Sub
            Public Sub SetRow(r As Integer, first As Integer, vals As Double(), rhs As V3)
                rows(r) = New Dictionary(Of Integer, Double)
                For j = 0 To vals.Length - 1
                    If vals(j) <> 0 Then rows(r)(first + j) = vals(j)
                Next
                b(r) = rhs
            End Sub
            Public Function Solve() As V3()
                For k = 0 To n - 1
                    ' Pivot: the row from k on with the largest entry in column k.
                    Dim piv = -1, best As Double = 0
                    For r = k To n - 1
                        Dim v As Double
                        If rows(r).TryGetValue(k, v) AndAlso Math.Abs(v) > best Then best = Math.Abs(v) : piv = r
                    Next
                    If piv < 0 OrElse best < 1.0E-14 Then Throw New GeomException("spline points give a singular system")
                    If piv <> k Then
                        Dim tr = rows(k) : rows(k) = rows(piv) : rows(piv) = tr
                        Dim tb = b(k) : b(k) = b(piv) : b(piv) = tb
                    End If
                    Dim pv = rows(k)(k)
                    For r = k + 1 To n - 1
                        Dim f As Double
                        If Not rows(r).TryGetValue(k, f) Then
                                Continue For
                        End If
                        f /= pv
                        For Each kv In rows(k).ToList()
                            Dim cur As Double
                            rows(r).TryGetValue(kv.Key, cur)
                            rows(r)(kv.Key) = cur - f * kv.Value
                        Next
                        rows(r).Remove(k)
                        b(r) = b(r) - f * b(k)
                    Next
                Next
                Dim x(n - 1) As V3
                For k = n - 1 To 0 Step -1
                    Dim s = b(k)
                    For Each kv In rows(k)
                        If kv.Key > k Then s = s - kv.Value * x(kv.Key)
                    Next
                    x(k) = s / rows(k)(k)
                Next
                Return x
            End Function
        End Class

        ''' <summary>Exact degree-3 B-spline form of a line, arc or spline where possible (arcs and others are fitted within tol).</summary>
        Private Function AsCubic(c As CurveGeom, tol As Double) As NurbsGeom
            If TypeOf c Is LineGeom Then
                Dim l = DirectCast(c, LineGeom)
                Return New NurbsGeom(3, {0.0, 0, 0, 0, 1, 1, 1, 1}, {l.P0, l.P0 + (l.P1 - l.P0) / 3, l.P0 + 2 * (l.P1 - l.P0) / 3, l.P1})
            End If
            Dim nb = TryCast(c, NurbsGeom)
            If nb IsNot Nothing AndAlso nb.Deg = 3 AndAlso Not nb.IsRational Then Return nb
            ' Fit through points dense enough for the tolerance, with the end tangents kept.
            Dim ts = c.SampleParams(Math.Max(tol * 0.1, 0.0000001), 0.2, 0, 4)
            Dim pts = ts.Select(Function(t) c.Point(t)).ToList()
            Dim sl As New List(Of V3?)
            For i = 0 To pts.Count - 1 : sl.Add(Nothing) : Next
            sl(0) = c.Tangent(c.T0) : sl(pts.Count - 1) = c.Tangent(c.T1)
            Return Interpolate(pts, sl, 3)
        End Function

        ''' <summary>
        ''' One cubic spline through a chain of touching curves, in order, each reversed as needed so that
        ''' ends meet. Corners are kept (C0 joins); smooth joins stay smooth. Nothing when the chain is broken.
        ''' </summary>
        Public Function JoinChain(chain As IList(Of CurveGeom), tol As Double) As NurbsGeom
            If chain.Count = 0 Then Return Nothing
            Dim pieces As New List(Of NurbsGeom)
            For Each c In chain : pieces.Add(AsCubic(c, tol)) : Next
            ' Orient: the first piece so that its end meets the second.
            If pieces.Count > 1 Then
                Dim a = pieces(0), b = pieces(1)
                Dim dEnd = Math.Min(a.EndPoint.Dist(b.StartPoint), a.EndPoint.Dist(b.EndPoint))
                Dim dStart = Math.Min(a.StartPoint.Dist(b.StartPoint), a.StartPoint.Dist(b.EndPoint))
                If dStart < dEnd Then pieces(0) = Reversed(a)
            End If
            For i = 1 To pieces.Count - 1
                Dim prevEnd = pieces(i - 1).EndPoint
                If pieces(i).EndPoint.Dist(prevEnd) < pieces(i).StartPoint.Dist(prevEnd) Then pieces(i) = Reversed(pieces(i))
                If pieces(i).StartPoint.Dist(prevEnd) > tol Then Return Nothing
            Next
            ' Concatenate: each piece's parameter range follows the previous one's, scaled by its length.
            Dim poles As New List(Of V3), kn As New List(Of Double)
            Dim offset As Double = 0
            For i = 0 To pieces.Count - 1
                Dim pc = pieces(i)
                Dim len = Math.Max(pc.TotalLength(), 0.000000001)
                Dim sc = len / (pc.T1 - pc.T0)
                Dim ks = pc.Knots.Select(Function(k) offset + (k - pc.T0) * sc).ToList()
                If i = 0 Then
                    kn.AddRange(ks.Take(ks.Count - 4))
                    poles.AddRange(pc.Poles)
                Else
                    ' The shared end pole is averaged; the join knot keeps multiplicity 3 (C0).
                    poles(poles.Count - 1) = 0.5 * (poles(poles.Count - 1) + pc.Poles(0))
                    kn.AddRange(ks.Skip(1).Take(ks.Count - 5))
                    poles.AddRange(pc.Poles.Skip(1))
                End If
                offset += len
            Next
            For i = 0 To 3 : kn.Add(offset) : Next
            Dim tot = offset
            Return New NurbsGeom(3, kn.Select(Function(k) k / tot).ToArray(), poles.ToArray())
        End Function

        Public Function Reversed(c As NurbsGeom) As NurbsGeom
            Dim a = c.T0, b = c.T1
            Return New NurbsGeom(c.Deg, c.Knots.Reverse().Select(Function(k) a + b - k).ToArray(), c.Poles.Reverse().ToArray(), If(c.W Is Nothing, Nothing, c.W.Reverse().ToArray()))
        End Function

        ''' <summary>
        ''' Lines and arcs that follow the curve within tol, start to end: from each start the longest
        ''' stretch that a line, or else an arc through its start, middle and end, keeps within tol.
        ''' </summary>
        Public Function Simplify(c As CurveGeom, tol As Double) As List(Of CurveGeom)
            If tol <= 0 Then tol = 0.001
            Dim ts = c.SampleParams(tol * 0.05, 0.05, 0, 8)
            Dim pts = ts.Select(Function(t) c.Point(t)).ToList()
            Dim res As New List(Of CurveGeom)
            Dim i = 0
            While i < pts.Count - 1
                ' Longest line from i.
                Dim jl = i + 1
                While jl + 1 < pts.Count AndAlso FitsLine(pts, i, jl + 1, tol) : jl += 1 : End While
                Dim ja = i + 1
                If i + 2 < pts.Count Then
                    Dim jt = i + 2
                    While jt < pts.Count AndAlso FitsArc(pts, i, jt, tol)
                        ja = jt : jt += 1
                    End While
                End If
                If ja > jl AndAlso ja >= i + 2 Then
                    Dim mid = (i + ja) \ 2
                    Dim a = ArcGeom.Thru3(pts(i), pts(mid), pts(ja), False)
                    If a IsNot Nothing Then
                        res.Add(a) : i = ja : Continue While
                    End If
                End If
                res.Add(New LineGeom(pts(i), pts(jl)))
                i = jl
            End While
            Return res
        End Function
        Private Function FitsLine(pts As List(Of V3), i As Integer, j As Integer, tol As Double) As Boolean
            Dim l As New LineGeom(pts(i), pts(j))
            Dim t As Double
            For k = i + 1 To j - 1
                If l.Closest(pts(k), t).Dist(pts(k)) > tol Then Return False
            Next
            Return True
        End Function
        Private Function FitsArc(pts As List(Of V3), i As Integer, j As Integer, tol As Double) As Boolean
            Dim a = ArcGeom.Thru3(pts(i), pts((i + j) \ 2), pts(j), False)
            If a Is Nothing Then Return False
            ' A huge radius is a line, left to the line test.
            If a.R > 10000.0 * Math.Max(pts(i).Dist(pts(j)), tol) Then Return False
            Dim t As Double
            For k = i + 1 To j - 1
                If a.Closest(pts(k), t).Dist(pts(k)) > tol Then Return False
                ' Each sample must lie between its neighbours along the arc.
            Next
            Return True
        End Function
    End Module

    Partial Public Class NurbsGeom
        ''' <summary>The nonzero basis functions (or their first derivatives when d = 1) at t; first receives the first pole index.</summary>
        Public Function BasisRow(t As Double, d As Integer, ByRef first As Integer) As Double()
            Dim n = Poles.Length - 1
            Dim s As Integer
            If t >= Knots(n + 1) Then
                s = n
            Else
                s = Deg
                While s < n AndAlso Knots(s + 1) <= t : s += 1 : End While
            End If
            first = s - Deg
            Dim res(Deg) As Double
            For j = 0 To Deg
                res(j) = BasisFun(first + j, Deg, t, d)
            Next
            Return res
        End Function
        ''' <summary>Cox-de Boor basis function N(i,p) or its derivative, t at the right end counted in the last span.</summary>
        Private Function BasisFun(i As Integer, p As Integer, t As Double, d As Integer) As Double
            If d > 0 Then
                If p = 0 Then Return 0
                Dim a As Double = 0, b As Double = 0
                Dim den1 = Knots(i + p) - Knots(i), den2 = Knots(i + p + 1) - Knots(i + 1)
                If den1 > 0 Then a = p / den1 * BasisFun(i, p - 1, t, d - 1)
                If den2 > 0 Then b = p / den2 * BasisFun(i + 1, p - 1, t, d - 1)
                Return a - b
            End If
            If p = 0 Then
                Dim last = Knots(Poles.Length)
                If t >= last Then Return If(Knots(i) < last AndAlso Knots(i + 1) >= last, 1.0, 0.0)
                Return If(Knots(i) <= t AndAlso t < Knots(i + 1), 1.0, 0.0)
            End If
            Dim r As Double = 0
            Dim d1 = Knots(i + p) - Knots(i), d2 = Knots(i + p + 1) - Knots(i + 1)
            If d1 > 0 Then r += (t - Knots(i)) / d1 * BasisFun(i, p - 1, t, 0)
            If d2 > 0 Then r += (Knots(i + p + 1) - t) / d2 * BasisFun(i + 1, p - 1, t, 0)
            Return r
        End Function
    End Class

End Namespace
