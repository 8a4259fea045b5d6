' Stand-in for NX: the curve geometry (lines, arcs, NURBS) that the stand-in's curve objects hold and evaluate.

Option Strict On
Option Explicit On

Namespace Global.NXOpen.Geom

    ''' <summary>
    ''' A parametric curve C(t), t in [T0, T1]. NX's normalised parameter u in [0, 1] maps linearly onto
    ''' that range (TAt / UOf).
    ''' </summary>
    Public MustInherit Class CurveGeom
        Public MustOverride ReadOnly Property T0 As Double
        Public MustOverride ReadOnly Property T1 As Double
        ''' <summary>Point, first and second derivative at t (t may lie slightly outside the range).</summary>
        Public MustOverride Sub Eval(t As Double, ByRef p As V3, ByRef d1 As V3, ByRef d2 As V3)
        ''' <summary>The curve carried by an affine map; an arc under a non-similarity becomes a NURBS.</summary>
        Public MustOverride Function Transformed(x As Xf) As CurveGeom
        ''' <summary>The part between ta and tb (ta &lt; tb, both in range, or beyond for lines and arcs).</summary>
        Public MustOverride Function Piece(ta As Double, tb As Double) As CurveGeom
        ''' <summary>Parameters where smoothness may break; integration and sampling work span by span.</summary>
        Public Overridable Function Breaks() As Double()
            Return New Double() {T0, T1}
        End Function

        Public Function Point(t As Double) As V3
            Dim p, d1, d2 As V3
            Eval(t, p, d1, d2)
            Return p
        End Function
        Public Function Tangent(t As Double) As V3
            Dim p, d1, d2 As V3
            Eval(t, p, d1, d2)
            Return d1
        End Function
        Public ReadOnly Property StartPoint As V3
            Get
                Return Point(T0)
            End Get
        End Property
        Public ReadOnly Property EndPoint As V3
            Get
                Return Point(T1)
            End Get
        End Property
        Public Function TAt(u As Double) As Double
            Return T0 + u * (T1 - T0)
        End Function
        Public Function UOf(t As Double) As Double
            If T1 = T0 Then Return 0
            Return (t - T0) / (T1 - T0)
        End Function
        Public Function IsClosed(Optional tol As Double = 0.000001) As Boolean
            Return StartPoint.Dist(EndPoint) <= tol
        End Function

        ''' <summary>Arc length between two parameters (signed: negative when tb &lt; ta).</summary>
        Public Overridable Function Length(ta As Double, tb As Double) As Double
            If tb < ta Then Return -Length(tb, ta)
            Dim s As Double = 0
            Dim br = Breaks()
            Dim lo = ta
            For Each b In br
                If b > lo AndAlso b < tb Then
                    s += Integrate(lo, b)
                    lo = b
                End If
            Next
            If tb > lo Then s += Integrate(lo, tb)
            Return s
        End Function
        Public Function TotalLength() As Double
            Return Length(T0, T1)
        End Function

        Private Shared ReadOnly GX As Double() = {-0.97390652851717174, -0.86506336668898454, -0.67940956829902444, -0.43339539412924721, -0.14887433898163122, 0.14887433898163122, 0.43339539412924721, 0.67940956829902444, 0.86506336668898454, 0.97390652851717174}
        Private Shared ReadOnly GW As Double() = {0.066671344308688138, 0.14945134915058059, 0.21908636251598204, 0.26926671930999635, 0.29552422471475287, 0.29552422471475287, 0.26926671930999635, 0.21908636251598204, 0.14945134915058059, 0.066671344308688138}
        ''' <summary>Gauss-Legendre integration of |C'| over one smooth piece, in four parts.</summary>
        Private Function Integrate(a As Double, b As Double) As Double
            Dim s As Double = 0
            Const parts As Integer = 4
            Dim h = (b - a) / parts
            For k = 0 To parts - 1
                Dim m = a + (k + 0.5) * h
                For i = 0 To 9
                    s += GW(i) * Tangent(m + 0.5 * h * GX(i)).Length() * 0.5 * h
                Next
            Next
            Return s
        End Function

        ''' <summary>
        ''' The parameter reached by walking the arc length s from t0 towards larger (dir &gt; 0) or smaller
        ''' parameters. Returns NaN when the curve ends first.
        ''' </summary>
        Public Function ParamAtLength(t0 As Double, s As Double, dir As Integer) As Double
            If s < 0 Then s = -s : dir = -dir
            Dim tEnd = If(dir >= 0, T1, T0)
            Dim avail = Math.Abs(Length(Math.Min(t0, tEnd), Math.Max(t0, tEnd)))
            If s > avail * (1 + 0.0000000001) + 0.0000000001 Then Return Double.NaN
            If s >= avail Then Return tEnd
            ' Bisection on the length, finished by Newton steps.
            Dim lo = Math.Min(t0, tEnd), hi = Math.Max(t0, tEnd)
            Dim f As Func(Of Double, Double) = Function(x) If(dir >= 0, Length(t0, x), Length(x, t0)) - s
            Dim t = t0 + (tEnd - t0) * s / Math.Max(avail, 1.0E-300)
            For it = 0 To 60
                Dim v = f(t)
                If Math.Abs(v) < 0.000000000001 * Math.Max(1, s) Then Exit For
                If (v > 0) = (dir >= 0) Then hi = t Else lo = t
                Dim sp = Tangent(t).Length() * If(dir >= 0, 1, -1)
                Dim tn = If(sp <> 0, t - v / sp, Double.NaN)
                t = If(Double.IsNaN(tn) OrElse tn <= lo OrElse tn >= hi, 0.5 * (lo + hi), tn)
            Next
            Return t
        End Function

        ''' <summary>Closest point of the curve to p (within the range); t receives its parameter.</summary>
        Public Overridable Function Closest(p As V3, ByRef t As Double) As V3
            Dim ts = SampleParams(0, 0, 0, 8)
            Dim best = Double.MaxValue, bt = T0
            ' Best sample segment, then Newton from the nearest point on it.
            For i = 0 To ts.Count - 2
                Dim a = Point(ts(i)), b = Point(ts(i + 1))
                Dim ab = b - a, l2 = ab.Dot(ab)
                Dim f = If(l2 > 0, Math.Max(0, Math.Min(1, (p - a).Dot(ab) / l2)), 0)
                Dim d = (a + f * ab).Dist(p)
                If d < best Then best = d : bt = ts(i) + f * (ts(i + 1) - ts(i))
            Next
            t = Refine(p, bt)
            Return Point(t)
        End Function

        ''' <summary>Newton iteration on (C(t) - p) . C'(t) = 0, kept in range.</summary>
        Protected Function Refine(p As V3, t0 As Double) As Double
            Dim t = t0
            For it = 0 To 30
                Dim c, d1, d2 As V3
                Eval(t, c, d1, d2)
                Dim f = (c - p).Dot(d1)
                Dim fp = d1.Dot(d1) + (c - p).Dot(d2)
                If fp <= 0 Then Exit For
                Dim tn = Math.Max(T0, Math.Min(T1, t - f / fp))
                If Math.Abs(tn - t) < 0.000000000001 * Math.Max(1, Math.Abs(T1 - T0)) Then t = tn : Exit For
                t = tn
            Next
            ' Newton may settle on a worse local point than the sample it started from.
            If Point(t).Dist(p) > Point(t0).Dist(p) Then t = t0
            Return t
        End Function

        ''' <summary>
        ''' Parameters of points along the curve: the chord's sag stays within chordTol, the turn between
        ''' neighbours within angleTol (radians) and the step within maxStep (0 leaves a limit out). At least
        ''' minPerSpan pieces per smooth span.
        ''' </summary>
        Public Function SampleParams(chordTol As Double, angleTol As Double, maxStep As Double, Optional minPerSpan As Integer = 1) As List(Of Double)
            Dim res As New List(Of Double) From {T0}
            Dim br = Breaks()
            For k = 0 To br.Length - 2
                Dim a = br(k), b = br(k + 1)
                If b <= a Then Continue For
                Dim n = Math.Max(1, minPerSpan)
                For i = 0 To n - 1
                    Subdivide(a + (b - a) * i / n, a + (b - a) * (i + 1) / n, chordTol, angleTol, maxStep, res, 0)
                Next
            Next
            Return res
        End Function
        Private Sub Subdivide(a As Double, b As Double, ctol As Double, atol As Double, stol As Double, res As List(Of Double), depth As Integer)
            Dim m = 0.5 * (a + b)
            If depth < 24 Then
                Dim pa = Point(a), pb = Point(b), pm = Point(m)
                Dim split As Boolean = False
                If ctol > 0 Then
                    Dim ab = pb - pa, l2 = ab.Dot(ab)
                    Dim f = If(l2 > 0, (pm - pa).Dot(ab) / l2, 0)
                    Dim sag = (pa + f * ab).Dist(pm)
                    ' Quarter points too, so an S-shaped piece is not taken as straight.
                    Dim q1 = Point(0.5 * (a + m)), q3 = Point(0.5 * (m + b))
                    Dim sag1 = (pa + ((q1 - pa).Dot(ab) / Math.Max(l2, 1.0E-300)) * ab).Dist(q1)
                    Dim sag3 = (pa + ((q3 - pa).Dot(ab) / Math.Max(l2, 1.0E-300)) * ab).Dist(q3)
                    If Math.Max(sag, Math.Max(sag1, sag3)) > ctol Then split = True
                End If
                If Not split AndAlso atol > 0 Then
                    Dim ta = Tangent(a).Unit(), tb = Tangent(b).Unit()
                    If Math.Acos(Math.Max(-1, Math.Min(1, ta.Dot(tb)))) > atol Then split = True
                End If
                If Not split AndAlso stol > 0 AndAlso pa.Dist(pb) > stol Then split = True
                If split Then
                    Subdivide(a, m, ctol, atol, stol, res, depth + 1)
                    Subdivide(m, b, ctol, atol, stol, res, depth + 1)
                    Return
                End If
            End If
            res.Add(b)
        End Sub

        ''' <summary>Points at SampleParams, for polylines and fitting.</summary>
        Public Function SamplePoints(chordTol As Double, Optional minPerSpan As Integer = 1) As List(Of V3)
            Return SampleParams(chordTol, 0, 0, minPerSpan).Select(Function(t) Point(t)).ToList()
        End Function

        ''' <summary>Frenet data at t: unit tangent, principal normal (towards the centre of curvature), binormal, torsion, radius of curvature (0 where straight).</summary>
        Public Sub Frenet(t As Double, ByRef p As V3, ByRef tan As V3, ByRef nrm As V3, ByRef bin As V3, ByRef torsion As Double, ByRef radius As Double)
            Dim d1, d2 As V3
            Eval(t, p, d1, d2)
            tan = d1.Unit()
            Dim c = d1.Cross(d2)
            Dim sp = d1.Length()
            If c.Length() <= 0.000000000001 * Math.Max(1, sp * sp * sp) OrElse sp = 0 Then
                ' Straight here: no principal normal, zero radius.
                nrm = New V3() : bin = New V3() : radius = 0 : torsion = 0
                Return
            End If
            bin = c.Unit()
            nrm = bin.Cross(tan)
            radius = sp * sp * sp / c.Length()
            ' Torsion from the third derivative, by a central difference of the second.
            Dim h = 0.000001 * Math.Max(1, Math.Abs(T1 - T0))
            Dim pa, a1, a2, pb, b1, b2 As V3
            Eval(t - h, pa, a1, a2) : Eval(t + h, pb, b1, b2)
            Dim d3 = (b2 - a2) / (2 * h)
            torsion = c.Dot(d3) / c.Dot(c)
        End Sub
    End Class

    ''' <summary>A straight segment, t in [0, 1] from P0 to P1.</summary>
    Public Class LineGeom
        Inherits CurveGeom
        Public P0 As V3, P1 As V3
        Public Sub New(a As V3, b As V3)
            P0 = a : P1 = b
        End Sub
        Public Overrides ReadOnly Property T0 As Double
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property T1 As Double
            Get
                Return 1
            End Get
        End Property
        Public Overrides Sub Eval(t As Double, ByRef p As V3, ByRef d1 As V3, ByRef d2 As V3)
            d1 = P1 - P0 : p = P0 + t * d1 : d2 = New V3()
        End Sub
        Public Overrides Function Length(ta As Double, tb As Double) As Double
            Return (tb - ta) * P0.Dist(P1)
        End Function
        Public Overrides Function Closest(p As V3, ByRef t As Double) As V3
            Dim d = P1 - P0, l2 = d.Dot(d)
            t = If(l2 > 0, Math.Max(0, Math.Min(1, (p - P0).Dot(d) / l2)), 0)
            Return Point(t)
        End Function
        Public Overrides Function Transformed(x As Xf) As CurveGeom
            Return New LineGeom(x.Apply(P0), x.Apply(P1))
        End Function
        Public Overrides Function Piece(ta As Double, tb As Double) As CurveGeom
            Return New LineGeom(Point(ta), Point(tb))
        End Function
    End Class

    ''' <summary>A circular arc in its own frame: C(t) = O + R (cos t X + sin t Y), t = angle in radians.</summary>
    Public Class ArcGeom
        Inherits CurveGeom
        Public F As Frame
        Public R As Double, A0 As Double, A1 As Double
        Public Sub New(f As Frame, r As Double, a0 As Double, a1 As Double)
            Me.F = f : Me.R = r : Me.A0 = a0 : Me.A1 = a1
        End Sub
        Public ReadOnly Property Center As V3
            Get
                Return F.Origin
            End Get
        End Property
        Public Overrides ReadOnly Property T0 As Double
            Get
                Return A0
            End Get
        End Property
        Public Overrides ReadOnly Property T1 As Double
            Get
                Return A1
            End Get
        End Property
        Public Overrides Sub Eval(t As Double, ByRef p As V3, ByRef d1 As V3, ByRef d2 As V3)
            Dim c = Math.Cos(t), s = Math.Sin(t)
            p = F.Origin + (R * c) * F.X + (R * s) * F.Y
            d1 = (-R * s) * F.X + (R * c) * F.Y
            d2 = (-R * c) * F.X + (-R * s) * F.Y
        End Sub
        Public Overrides Function Length(ta As Double, tb As Double) As Double
            Return R * (tb - ta)
        End Function
        Public Overrides Function Closest(p As V3, ByRef t As Double) As V3
            Dim l = F.ToLocal(p)
            Dim a = Math.Atan2(l.Y, l.X)
            ' The angle of p, brought into or next to [A0, A1].
            While a < A0 : a += 2 * Math.PI : End While
            While a > A0 + 2 * Math.PI : a -= 2 * Math.PI : End While
            If a <= A1 Then
                t = a
            Else
                t = If(Point(A0).Dist(p) <= Point(A1).Dist(p), A0, A1)
            End If
            Return Point(t)
        End Function
        Public Overrides Function Transformed(x As Xf) As CurveGeom
            ' A circle stays a circle when the map keeps its plane's axes equal and square.
            Dim ax = x.ApplyVec(F.X), ay = x.ApplyVec(F.Y)
            Dim lx = ax.Length(), ly = ay.Length()
            If lx > 1.0E-12 AndAlso Math.Abs(lx - ly) <= 1.0E-9 * lx AndAlso Math.Abs(ax.Dot(ay)) <= 1.0E-9 * lx * ly Then
                Dim nf = New Frame With {.Origin = x.Apply(F.Origin), .X = ax.Unit(), .Y = ay.Unit()}
                nf.Z = nf.X.Cross(nf.Y)
                Return New ArcGeom(nf, R * lx, A0, A1)
            End If
            Return NurbsGeom.FromArc(Me).Transformed(x)
        End Function
        Public Overrides Function Piece(ta As Double, tb As Double) As CurveGeom
            Return New ArcGeom(F.Clone(), R, ta, tb)
        End Function
        ''' <summary>Arc through three points (counter-clockwise about its Z); full = a whole circle. Nothing when the points are collinear.</summary>
        Public Shared Function Thru3(p1 As V3, p2 As V3, p3 As V3, full As Boolean) As ArcGeom
            Dim a = p2 - p1, b = p3 - p1
            Dim n = a.Cross(b)
            If n.Length() <= 0.000000000001 * Math.Max(1, a.Length() * b.Length()) Then Return Nothing
            ' Circumcentre in the plane of the three points.
            Dim c = p1 + (a.Dot(a) * b.Cross(n) + b.Dot(b) * n.Cross(a)) / (2 * n.Dot(n))
            Dim f = Frame.FromZ(c, n)
            Dim r = c.Dist(p1)
            If full Then Return New ArcGeom(f, r, 0, 2 * Math.PI)
            Dim l1 = f.ToLocal(p1), l3 = f.ToLocal(p3)
            Dim s = Math.Atan2(l1.Y, l1.X), e = Math.Atan2(l3.Y, l3.X)
            If s < 0 Then s += 2 * Math.PI
            While e <= s : e += 2 * Math.PI : End While
            Return New ArcGeom(f, r, s, e)
        End Function
    End Class

    ''' <summary>A (possibly rational) NURBS curve of degree Deg, t in [Knots(Deg), Knots(n)].</summary>
    Public Class NurbsGeom
        Inherits CurveGeom
        Public Deg As Integer
        Public Knots As Double()
        Public Poles As V3()
        ''' <summary>Weights; Nothing for a polynomial B-spline.</summary>
        Public W As Double()

        Public Sub New(deg As Integer, knots As Double(), poles As V3(), Optional w As Double() = Nothing)
            Me.Deg = deg : Me.Knots = knots : Me.Poles = poles : Me.W = w
        End Sub
        Public ReadOnly Property IsRational As Boolean
            Get
                Return W IsNot Nothing AndAlso W.Any(Function(x) Math.Abs(x - W(0)) > 0.000000000001)
            End Get
        End Property
        Public Overrides ReadOnly Property T0 As Double
            Get
                Return Knots(Deg)
            End Get
        End Property
        Public Overrides ReadOnly Property T1 As Double
            Get
                Return Knots(Poles.Length)
            End Get
        End Property
        Public Overrides Function Breaks() As Double()
            Return Knots.Where(Function(k) k >= T0 AndAlso k <= T1).Distinct().ToArray()
        End Function

        Private Function Span(t As Double) As Integer
            Dim n = Poles.Length - 1
            If t >= Knots(n + 1) Then
                Dim s = n
                While s > Deg AndAlso Knots(s) >= Knots(n + 1) : s -= 1 : End While
                Return s
            End If
            If t <= Knots(Deg) Then
                Dim s = Deg
                While s < n AndAlso Knots(s + 1) <= Knots(Deg) : s += 1 : End While
                Return s
            End If
            Dim lo = Deg, hi = n + 1
            While hi - lo > 1
                Dim m = (lo + hi) \ 2
                If t < Knots(m) Then hi = m Else lo = m
            End While
            Return lo
        End Function

        ''' <summary>Basis functions and their first two derivatives at t on span s (The NURBS Book, A2.3).</summary>
        Private Function DersBasis(s As Integer, t As Double) As Double(,)
            Dim p = Deg
            Dim ndu(p, p) As Double, lft(p) As Double, rgt(p) As Double
            ndu(0, 0) = 1
            For j = 1 To p
                lft(j) = t - Knots(s + 1 - j) : rgt(j) = Knots(s + j) - t
                Dim saved As Double = 0
                For r = 0 To j - 1
                    ndu(j, r) = rgt(r + 1) + lft(j - r)
                    Dim tmp = If(ndu(j, r) = 0, 0, ndu(r, j - 1) / ndu(j, r))
                    ndu(r, j) = saved + rgt(r + 1) * tmp
                    saved = lft(j - r) * tmp
                Next
                ndu(j, j) = saved
            Next
            Const nd As Integer = 2
            Dim ders(nd, p) As Double
            For j = 0 To p : ders(0, j) = ndu(j, p) : Next
            Dim a(1, p) As Double
            For r = 0 To p
                Dim s1 = 0, s2 = 1
                a(0, 0) = 1
                For k = 1 To Math.Min(nd, p)
                    Dim d As Double = 0
                    Dim rk = r - k, pk = p - k
                    If r >= k Then
                        a(s2, 0) = If(ndu(pk + 1, rk) = 0, 0, a(s1, 0) / ndu(pk + 1, rk))
                        d = a(s2, 0) * ndu(rk, pk)
                    End If
                    Dim j1 = If(rk >= -1, 1, -rk)
                    Dim j2 = If(r - 1 <= pk, k - 1, p - r)
                    For j = j1 To j2
                        a(s2, j) = If(ndu(pk + 1, rk + j) = 0, 0, (a(s1, j) - a(s1, j - 1)) / ndu(pk + 1, rk + j))
                        d += a(s2, j) * ndu(rk + j, pk)
                    Next
                    If r <= pk Then
                        a(s2, k) = If(ndu(pk + 1, r) = 0, 0, -a(s1, k - 1) / ndu(pk + 1, r))
                        d += a(s2, k) * ndu(r, pk)
                    End If
                    ders(k, r) = d
                    Dim tmp = s1 : s1 = s2 : s2 = tmp
                Next
            Next
            Dim f = p
            For k = 1 To Math.Min(nd, p)
                For j = 0 To p : ders(k, j) *= f : Next
                f *= (p - k)
            Next
            Return ders
        End Function

        Public Overrides Sub Eval(t As Double, ByRef p As V3, ByRef d1 As V3, ByRef d2 As V3)
            Dim s = Span(t)
            Dim nb = DersBasis(s, t)
            Dim A0v, A1v, A2v As V3, w0, w1, w2 As Double
            For j = 0 To Deg
                Dim i = s - Deg + j
                Dim wi = If(W Is Nothing, 1.0, W(i))
                Dim pw = wi * Poles(i)
                A0v += nb(0, j) * pw : w0 += nb(0, j) * wi
                If Deg >= 1 Then A1v += nb(1, j) * pw : w1 += nb(1, j) * wi
                If Deg >= 2 Then A2v += nb(2, j) * pw : w2 += nb(2, j) * wi
            Next
            p = A0v / w0
            d1 = (A1v - w1 * p) / w0
            d2 = (A2v - 2 * w1 * d1 - w2 * p) / w0
        End Sub

        Public Overrides Function Transformed(x As Xf) As CurveGeom
            Return New NurbsGeom(Deg, CType(Knots.Clone(), Double()), Poles.Select(Function(q) x.Apply(q)).ToArray(), If(W Is Nothing, Nothing, CType(W.Clone(), Double())))
        End Function

        ''' <summary>Knot insertion (The NURBS Book, A5.1) in homogeneous form, r times.</summary>
        Public Function InsertKnot(t As Double, r As Integer) As NurbsGeom
            Dim cur = Me
            For rep = 1 To r
                Dim n = cur.Poles.Length - 1
                Dim k = cur.Span(t)
                If t >= cur.Knots(n + 1) Then k = n
                Dim p = cur.Deg
                Dim nk(cur.Knots.Length) As Double
                For i = 0 To k : nk(i) = cur.Knots(i) : Next
                nk(k + 1) = t
                For i = k + 1 To cur.Knots.Length - 1 : nk(i + 1) = cur.Knots(i) : Next
                Dim np(n + 1) As V3, nw(n + 1) As Double
                For i = 0 To n + 1
                    Dim wi As Double, qi As V3
                    If i <= k - p Then
                        wi = cur.Wt(i) : qi = cur.Wt(i) * cur.Poles(i)
                    ElseIf i >= k + 1 Then
                        wi = cur.Wt(i - 1) : qi = cur.Wt(i - 1) * cur.Poles(i - 1)
                    Else
                        Dim den = cur.Knots(i + p) - cur.Knots(i)
                        Dim a = If(den = 0, 0, (t - cur.Knots(i)) / den)
                        wi = a * cur.Wt(i) + (1 - a) * cur.Wt(i - 1)
                        qi = a * (cur.Wt(i) * cur.Poles(i)) + (1 - a) * (cur.Wt(i - 1) * cur.Poles(i - 1))
                    End If
                    nw(i) = wi : np(i) = qi / wi
                Next
                cur = New NurbsGeom(p, nk, np, If(W Is Nothing, Nothing, nw))
            Next
            Return cur
        End Function
        Public Function Wt(i As Integer) As Double
            Return If(W Is Nothing, 1.0, W(i))
        End Function
        Private Function Multiplicity(t As Double) As Integer
            Return Knots.Count(Function(k) Math.Abs(k - t) <= 0.000000000001 * Math.Max(1, Math.Abs(t)))
        End Function

        Public Overrides Function Piece(ta As Double, tb As Double) As CurveGeom
            If ta <= T0 AndAlso tb >= T1 Then Return Transformed(New Xf())
            If ta < T0 OrElse tb > T1 Then Return Extended(ta, tb)
            ' Insert both ends to full multiplicity and keep the poles between.
            Dim c = Me
            If ta > T0 Then c = c.InsertKnot(ta, Math.Max(0, Deg - c.Multiplicity(ta)))
            If tb < T1 Then c = c.InsertKnot(tb, Math.Max(0, Deg - c.Multiplicity(tb)))
            Dim tol = 0.000000000001 * Math.Max(1, Math.Abs(T1 - T0))
            Dim first = Array.FindIndex(c.Knots, Function(k) k >= ta - tol)
            Dim last = Array.FindLastIndex(c.Knots, Function(k) k <= tb + tol)
            ' ta sits Deg times from index first, so C(ta) is pole first-1; likewise C(tb) is pole last-Deg.
            Dim p0 = If(ta > T0, first - 1, 0)
            Dim p1 = If(tb < T1, last - Deg, c.Poles.Length - 1)
            Dim np = c.Poles.Skip(p0).Take(p1 - p0 + 1).ToArray()
            Dim nw = If(c.W Is Nothing, Nothing, c.W.Skip(p0).Take(p1 - p0 + 1).ToArray())
            ' Clamped: Deg+1 copies at both ends.
            Dim kk As New List(Of Double)
            For i = 0 To Deg : kk.Add(ta) : Next
            For Each k In c.Knots
                If k > ta + tol AndAlso k < tb - tol Then kk.Add(k)
            Next
            For i = 0 To Deg : kk.Add(tb) : Next
            If kk.Count <> np.Length + Deg + 1 Then Return Refit(ta, tb)
            Return New NurbsGeom(Deg, kk.ToArray(), np, nw)
        End Function

        ''' <summary>Beyond the ends the end spans' polynomials continue (natural extension); the result is refitted.</summary>
        Private Function Extended(ta As Double, tb As Double) As CurveGeom
            Return Refit(ta, tb)
        End Function
        Private Function Refit(ta As Double, tb As Double) As CurveGeom
            Dim n = Math.Max(8, 4 * (Poles.Length + 1))
            Dim pts As New List(Of V3)
            For i = 0 To n
                pts.Add(Point(ta + (tb - ta) * i / n))
            Next
            Return Fit.Interpolate(pts, Nothing, 3)
        End Function

        ''' <summary>Exact rational quadratic form of an arc (pieces of at most 90 degrees).</summary>
        Public Shared Function FromArc(a As ArcGeom) As NurbsGeom
            Dim sweep = a.A1 - a.A0
            Dim nseg = Math.Max(1, CInt(Math.Ceiling(sweep / (Math.PI / 2) - 0.000000001)))
            Dim dth = sweep / nseg
            Dim w1 = Math.Cos(dth / 2)
            Dim poles As New List(Of V3), ws As New List(Of Double), kn As New List(Of Double)
            kn.AddRange({a.A0, a.A0, a.A0})
            Dim p0 = a.Point(a.A0)
            poles.Add(p0) : ws.Add(1)
            For i = 1 To nseg
                Dim th0 = a.A0 + (i - 1) * dth, th1 = a.A0 + i * dth
                Dim mid = a.F.Origin + (a.R / w1) * (Math.Cos(0.5 * (th0 + th1)) * a.F.X + Math.Sin(0.5 * (th0 + th1)) * a.F.Y)
                poles.Add(mid) : ws.Add(w1)
                poles.Add(a.Point(th1)) : ws.Add(1)
                If i < nseg Then kn.AddRange({th1, th1})
            Next
            kn.AddRange({a.A1, a.A1, a.A1})
            Return New NurbsGeom(2, kn.ToArray(), poles.ToArray(), ws.ToArray())
        End Function
    End Class

End Namespace
