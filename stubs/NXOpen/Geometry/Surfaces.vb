' Stand-in for NX: surface geometry for faces (planes, surfaces of revolution such as cylinders, cones and tyre side walls, extrusions, sweeps along a guide).

Option Strict On
Option Explicit On

Namespace Global.NXOpen.Geom

    ''' <summary>A parametric surface S(u, v) over the box [UMin, UMax] x [VMin, VMax].</summary>
    Public MustInherit Class SurfaceGeom
        Public UMin As Double, UMax As Double, VMin As Double, VMax As Double
        ''' <summary>True when the face normal is opposite to Su x Sv.</summary>
        Public Reversed As Boolean
        ''' <summary>Optional boundary loops in (u, v) (polygons); a point is on the face when inside the outer and outside the others.</summary>
        Public Loops As New List(Of List(Of V3))

        Public MustOverride Sub Eval(u As Double, v As Double, ByRef p As V3, ByRef su As V3, ByRef sv As V3, ByRef suu As V3, ByRef svv As V3, ByRef suv As V3)
        Public MustOverride Function Transformed(x As Xf) As SurfaceGeom
        Public MustOverride ReadOnly Property Kind As String

        Public Function Point(u As Double, v As Double) As V3
            Dim p, a, b, c, d, e As V3
            Eval(u, v, p, a, b, c, d, e)
            Return p
        End Function
        Public Function Normal(u As Double, v As Double) As V3
            Dim p, su, sv, c, d, e As V3
            Eval(u, v, p, su, sv, c, d, e)
            Dim n = su.Cross(sv).Unit()
            Return If(Reversed, -n, n)
        End Function

        ''' <summary>Principal radii of curvature at (u, v); 0 for a direction that does not bend.</summary>
        Public Function Radii(u As Double, v As Double) As Double()
            Dim p, su, sv, suu, svv, suv As V3
            Eval(u, v, p, su, sv, suu, svv, suv)
            Dim n = su.Cross(sv).Unit()
            Dim e = su.Dot(su), f = su.Dot(sv), g = sv.Dot(sv)
            Dim l = suu.Dot(n), m = suv.Dot(n), nn = svv.Dot(n)
            Dim den = e * g - f * f
            If den <= 0 Then Return New Double() {0, 0}
            Dim k = (l * nn - m * m) / den, h = (e * nn + g * l - 2 * f * m) / (2 * den)
            Dim disc = Math.Sqrt(Math.Max(0, h * h - k))
            Dim k1 = h + disc, k2 = h - disc
            Return New Double() {If(Math.Abs(k1) < 0.000000000001, 0, 1 / k1), If(Math.Abs(k2) < 0.000000000001, 0, 1 / k2)}
        End Function

        Protected Function Copy(Of T As SurfaceGeom)(s As T) As T
            s.UMin = UMin : s.UMax = UMax : s.VMin = VMin : s.VMax = VMax : s.Reversed = Reversed
            s.Loops = Loops.Select(Function(l) l.ToList()).ToList()
            Return s
        End Function

        ''' <summary>True when (u, v) lies on the face: inside the box and the boundary loops.</summary>
        Public Function Contains(u As Double, v As Double, Optional tol As Double = 0.000001) As Boolean
            Dim tu = tol * Math.Max(1, UMax - UMin), tv = tol * Math.Max(1, VMax - VMin)
            If u < UMin - tu OrElse u > UMax + tu OrElse v < VMin - tv OrElse v > VMax + tv Then Return False
            If Loops.Count = 0 Then Return True
            Dim inside = InPoly(Loops(0), u, v)
            For i = 1 To Loops.Count - 1
                If InPoly(Loops(i), u, v) Then inside = False
            Next
            Return inside
        End Function
        Private Shared Function InPoly(poly As List(Of V3), u As Double, v As Double) As Boolean
            Dim c = False
            Dim j = poly.Count - 1
            For i = 0 To poly.Count - 1
                Dim a = poly(i), b = poly(j)
                If (a.Y > v) <> (b.Y > v) AndAlso u < (b.X - a.X) * (v - a.Y) / (b.Y - a.Y) + a.X Then c = Not c
                j = i
            Next
            Return c
        End Function

        ''' <summary>Closest point to p with (u, v) kept in the box; u, v receive the parameters.</summary>
        Public Overridable Function Closest(p As V3, ByRef u As Double, ByRef v As Double) As V3
            Dim best = Double.MaxValue
            Const g As Integer = 12
            For i = 0 To g
                For j = 0 To g
                    Dim uu = UMin + (UMax - UMin) * i / g, vv = VMin + (VMax - VMin) * j / g
                    Dim d = Point(uu, vv).Dist(p)
                    If d < best Then best = d : u = uu : v = vv
                Next
            Next
            NewtonClosest(p, u, v)
            Return Point(u, v)
        End Function
        Protected Sub NewtonClosest(p As V3, ByRef u As Double, ByRef v As Double)
            For it = 0 To 40
                Dim s, su, sv, suu, svv, suv As V3
                Eval(u, v, s, su, sv, suu, svv, suv)
                Dim r = s - p
                Dim gu = r.Dot(su), gv = r.Dot(sv)
                Dim a = su.Dot(su) + r.Dot(suu), b = su.Dot(sv) + r.Dot(suv), c = sv.Dot(sv) + r.Dot(svv)
                Dim det = a * c - b * b
                Dim du, dv As Double
                If Math.Abs(det) > 1.0E-20 AndAlso a > 0 AndAlso c > 0 Then
                    du = -(c * gu - b * gv) / det : dv = -(a * gv - b * gu) / det
                Else
                    du = If(su.Dot(su) > 0, -gu / su.Dot(su), 0) : dv = If(sv.Dot(sv) > 0, -gv / sv.Dot(sv), 0)
                End If
                Dim nu = Math.Max(UMin, Math.Min(UMax, u + du)), nv = Math.Max(VMin, Math.Min(VMax, v + dv))
                Dim moved = Math.Abs(nu - u) + Math.Abs(nv - v)
                u = nu : v = nv
                If moved < 0.000000000001 * (1 + Math.Abs(UMax - UMin) + Math.Abs(VMax - VMin)) Then Exit For
            Next
        End Sub

        ''' <summary>
        ''' Points where the line p + s d meets the surface inside its face, as (u, v, s) in X, Y, Z, nearest
        ''' to the seed first. seedU/seedV, when given, start the search (a neighbour's answer).
        ''' </summary>
        Public Overridable Function LineHits(p As V3, d As V3, Optional seedU As Double = Double.NaN, Optional seedV As Double = Double.NaN) As List(Of V3)
            Dim res As New List(Of V3)
            Dim dd = d.Unit()
            ' A neighbour's answer usually leads straight to this one.
            If Not Double.IsNaN(seedU) Then
                LineNewton(p, dd, seedU, seedV, res)
                If res.Count > 0 Then Return res
            End If
            Dim cu, cv As Double
            Closest(p, cu, cv)
            LineNewton(p, dd, cu, cv, res)
            Const g As Integer = 4
            For i = 0 To g
                For j = 0 To g
                    LineNewton(p, dd, UMin + (UMax - UMin) * i / g, VMin + (VMax - VMin) * j / g, res)
                Next
            Next
            Return res.OrderBy(Function(h) Math.Abs(h.Z)).ToList()
        End Function
        ''' <summary>Newton on S(u, v) = p + s d from one start; a hit inside the face is added once.</summary>
        Private Sub LineNewton(p As V3, dd As V3, u As Double, v As Double, res As List(Of V3))
            Dim s = (Point(u, v) - p).Dot(dd)
            For it = 0 To 40
                Dim q, su, sv, a, b, c As V3
                Eval(u, v, q, su, sv, a, b, c)
                Dim f = q - (p + s * dd)
                If f.Length() < 0.000000001 * (1 + Math.Abs(s)) Then
                    Dim ss = s
                    If Contains(u, v) AndAlso Not res.Any(Function(h) Math.Abs(h.Z - ss) < 0.0000001 * (1 + Math.Abs(ss))) Then res.Add(New V3(u, v, s))
                    Return
                End If
                ' Solve [su sv -d] x = -f for the steps in u, v and s.
                Dim m2 = -dd
                Dim det = su.Dot(sv.Cross(m2))
                If Math.Abs(det) < 1.0E-18 Then Return
                u += -f.Dot(sv.Cross(m2)) / det
                v += -su.Dot(f.Cross(m2)) / det
                s += -su.Dot(sv.Cross(f)) / det
                If Math.Abs(u) > 1.0E+9 OrElse Math.Abs(v) > 1.0E+9 Then Return
            Next
        End Sub
    End Class

    ''' <summary>A plane through Origin spanned by the unit X and Y: S = O + u X + v Y.</summary>
    Public Class PlaneSurf
        Inherits SurfaceGeom
        Public F As Frame
        Public Sub New(f As Frame, Optional size As Double = 1.0E+6)
            Me.F = f
            UMin = -size : UMax = size : VMin = -size : VMax = size
        End Sub
        Public Overrides ReadOnly Property Kind As String
            Get
                Return "PLANE"
            End Get
        End Property
        Public Overrides Sub Eval(u As Double, v As Double, ByRef p As V3, ByRef su As V3, ByRef sv As V3, ByRef suu As V3, ByRef svv As V3, ByRef suv As V3)
            p = F.Origin + u * F.X + v * F.Y : su = F.X : sv = F.Y
            suu = New V3() : svv = New V3() : suv = New V3()
        End Sub
        Public Overrides Function Closest(p As V3, ByRef u As Double, ByRef v As Double) As V3
            Dim l = F.ToLocal(p)
            u = Math.Max(UMin, Math.Min(UMax, l.X)) : v = Math.Max(VMin, Math.Min(VMax, l.Y))
            Return Point(u, v)
        End Function
        Public Overrides Function LineHits(p As V3, d As V3, Optional seedU As Double = Double.NaN, Optional seedV As Double = Double.NaN) As List(Of V3)
            Dim res As New List(Of V3)
            Dim dd = d.Unit(), den = dd.Dot(F.Z)
            If Math.Abs(den) < 0.000000000001 Then Return res
            Dim s = (F.Origin - p).Dot(F.Z) / den
            Dim l = F.ToLocal(p + s * dd)
            If Contains(l.X, l.Y) Then res.Add(New V3(l.X, l.Y, s))
            Return res
        End Function
        Public Overrides Function Transformed(x As Xf) As SurfaceGeom
            Return Copy(New PlaneSurf(F.Transformed(x)))
        End Function
    End Class

    ''' <summary>
    ''' A surface of revolution: the profile curve (in the half plane of F.X and F.Z) turned by u radians
    ''' about the axis through F.Origin along F.Z; v is the profile's parameter. A line profile parallel
    ''' to the axis gives a cylinder, a slanted one a cone, an arc a torus or tyre side wall.
    ''' </summary>
    Public Class RevolvedSurf
        Inherits SurfaceGeom
        Public F As Frame
        Public Profile As CurveGeom
        Public Sub New(f As Frame, profile As CurveGeom, Optional a0 As Double = 0, Optional a1 As Double = 2 * Math.PI)
            Me.F = f : Me.Profile = profile
            UMin = a0 : UMax = a1 : VMin = profile.T0 : VMax = profile.T1
        End Sub
        ''' <summary>Cylinder of radius r around the axis from base, height h.</summary>
        Public Shared Function Cylinder(f As Frame, r As Double, h As Double) As RevolvedSurf
            Return New RevolvedSurf(f, New LineGeom(f.ToAbs(New V3(r, 0, 0)), f.ToAbs(New V3(r, 0, h))))
        End Function
        ''' <summary>Cone from radius r0 at the base to r1 at height h.</summary>
        Public Shared Function Cone(f As Frame, r0 As Double, r1 As Double, h As Double) As RevolvedSurf
            Return New RevolvedSurf(f, New LineGeom(f.ToAbs(New V3(r0, 0, 0)), f.ToAbs(New V3(r1, 0, h))))
        End Function
        Public Overrides ReadOnly Property Kind As String
            Get
                Return "REVOLVED"
            End Get
        End Property
        Public Overrides Sub Eval(u As Double, v As Double, ByRef p As V3, ByRef su As V3, ByRef sv As V3, ByRef suu As V3, ByRef svv As V3, ByRef suv As V3)
            Dim c, c1, c2 As V3
            Profile.Eval(v, c, c1, c2)
            Dim rot = Xf.Rotation(F.Origin, F.Z, u)
            p = rot.Apply(c)
            Dim r = p - F.Origin
            su = F.Z.Cross(r)
            suu = F.Z.Cross(su)
            sv = rot.ApplyVec(c1)
            svv = rot.ApplyVec(c2)
            suv = F.Z.Cross(sv)
        End Sub
        Public Overrides Function Closest(p As V3, ByRef u As Double, ByRef v As Double) As V3
            Dim l = F.ToLocal(p)
            Dim a = Math.Atan2(l.Y, l.X)
            While a < UMin : a += 2 * Math.PI : End While
            While a > UMin + 2 * Math.PI : a -= 2 * Math.PI : End While
            If a > UMax Then
                ' Outside the swept angle: the nearer end, then a 2-D search.
                a = If(a - UMax < UMin + 2 * Math.PI - a, UMax, UMin)
            End If
            ' The point turned into the profile's half plane.
            Dim rr = Math.Sqrt(l.X * l.X + l.Y * l.Y)
            Dim q = F.ToAbs(New V3(rr, 0, l.Z))
            Profile.Closest(q, v)
            u = a
            NewtonClosest(p, u, v)
            Return Point(u, v)
        End Function
        Public Overrides Function Transformed(x As Xf) As SurfaceGeom
            Return Copy(New RevolvedSurf(F.Transformed(x), Profile.Transformed(x), UMin, UMax))
        End Function
    End Class

    ''' <summary>A curve swept along a direction: S = C(u) + v D (D a unit vector).</summary>
    Public Class ExtrudedSurf
        Inherits SurfaceGeom
        Public Base As CurveGeom
        Public D As V3
        Public Sub New(base As CurveGeom, dir As V3, v0 As Double, v1 As Double)
            Me.Base = base : D = dir.Unit()
            UMin = base.T0 : UMax = base.T1 : VMin = v0 : VMax = v1
        End Sub
        Public Overrides ReadOnly Property Kind As String
            Get
                Return "EXTRUDED"
            End Get
        End Property
        Public Overrides Sub Eval(u As Double, v As Double, ByRef p As V3, ByRef su As V3, ByRef sv As V3, ByRef suu As V3, ByRef svv As V3, ByRef suv As V3)
            Dim c, c1, c2 As V3
            Base.Eval(u, c, c1, c2)
            p = c + v * D : su = c1 : suu = c2 : sv = D : svv = New V3() : suv = New V3()
        End Sub
        Public Overrides Function Closest(p As V3, ByRef u As Double, ByRef v As Double) As V3
            ' Nearest base point seen along D, then the height.
            Dim best = Double.MaxValue
            Dim ts = Base.SampleParams(0, 0, 0, 16)
            For Each t In ts
                Dim c = Base.Point(t)
                Dim r = p - c
                Dim dd = (r - r.Dot(D) * D).Length()
                If dd < best Then best = dd : u = t
            Next
            v = Math.Max(VMin, Math.Min(VMax, (p - Base.Point(u)).Dot(D)))
            NewtonClosest(p, u, v)
            Return Point(u, v)
        End Function
        Public Overrides Function Transformed(x As Xf) As SurfaceGeom
            Dim nd = x.ApplyVec(D)
            Dim sc = nd.Length()
            Dim s = Copy(New ExtrudedSurf(Base.Transformed(x), nd, 0, 0))
            s.VMin = VMin * sc : s.VMax = VMax * sc
            Return s
        End Function
    End Class


    ''' <summary>
    ''' A section curve swept along a guide: S(u, v) = G(v) + R(v) (C(u) - G(T0)), R(v) the turn that carries the
    ''' guide's start along it without twisting about it (a rotation-minimising frame, by double reflection).
    ''' </summary>
    Public Class SweptSurf
        Inherits SurfaceGeom
        Public Section As CurveGeom, Guide As CurveGeom
        Private ReadOnly Ts As List(Of Double)
        Private ReadOnly Tans As New List(Of V3), Refs As New List(Of V3)

        Public Sub New(section As CurveGeom, guide As CurveGeom)
            Me.Section = section : Me.Guide = guide
            UMin = section.T0 : UMax = section.T1 : VMin = guide.T0 : VMax = guide.T1
            Ts = guide.SampleParams(0, 0.02, 0, 16)
            Dim t0 = guide.Tangent(Ts(0)).Unit()
            Dim r = t0.AnyPerp()
            Tans.Add(t0) : Refs.Add(r)
            For i = 1 To Ts.Count - 1
                Dim v1 = guide.Point(Ts(i)) - guide.Point(Ts(i - 1))
                Dim t1 = guide.Tangent(Ts(i)).Unit()
                Dim c1 = v1.Dot(v1)
                If c1 > 0 Then
                    Dim rl = r - (2 / c1) * v1.Dot(r) * v1, tl = Tans(i - 1) - (2 / c1) * v1.Dot(Tans(i - 1)) * v1
                    Dim v2 = t1 - tl, c2 = v2.Dot(v2)
                    r = If(c2 > 0, rl - (2 / c2) * v2.Dot(rl) * v2, rl)
                End If
                r = (r - r.Dot(t1) * t1).Unit()
                Tans.Add(t1) : Refs.Add(r)
            Next
        End Sub

        Public Overrides ReadOnly Property Kind As String
            Get
                Return "SWEPT"
            End Get
        End Property

        ''' <summary>The map that carries the section from the guide's start to v.</summary>
        Public Function At(v As Double) As Xf
            Dim k = 0
            While k < Ts.Count - 2 AndAlso Ts(k + 1) <= v : k += 1 : End While
            Dim t = Guide.Tangent(v).Unit()
            ' The sample's frame turned the least way onto the tangent at v.
            Dim ax = Tans(k).Cross(t)
            Dim r = Refs(k)
            If ax.Length() > 1.0E-15 Then r = Xf.Rotation(New V3(), ax, Math.Atan2(ax.Length(), Tans(k).Dot(t))).ApplyVec(r)
            Dim x = Xf.FrameToFrame(New Frame(New V3(), Tans(0), Refs(0)), New Frame(New V3(), t, r))
            x.T = Guide.Point(v) - x.ApplyVec(Guide.Point(Guide.T0))
            Return x
        End Function

        Public Overrides Sub Eval(u As Double, v As Double, ByRef p As V3, ByRef su As V3, ByRef sv As V3, ByRef suu As V3, ByRef svv As V3, ByRef suv As V3)
            Dim c, c1, c2 As V3
            Section.Eval(u, c, c1, c2)
            Dim h = 0.00001 * Math.Max(1, Math.Abs(Guide.T1 - Guide.T0))
            Dim x = At(v), xa = At(v - h), xb = At(v + h)
            p = x.Apply(c) : su = x.ApplyVec(c1) : suu = x.ApplyVec(c2)
            Dim pa = xa.Apply(c), pb = xb.Apply(c)
            sv = (pb - pa) / (2 * h)
            svv = (pb - 2 * p + pa) / (h * h)
            suv = (xb.ApplyVec(c1) - xa.ApplyVec(c1)) / (2 * h)
        End Sub

        Public Overrides Function Transformed(x As Xf) As SurfaceGeom
            Return Copy(New SweptSurf(Section.Transformed(x), Guide.Transformed(x)))
        End Function
    End Class

End Namespace

Namespace Global.NXOpen.Geom
    Public Module Iso
        ''' <summary>
        ''' The curve of the surface where u (uConst) or v is held at value, over the face's box, or on a face
        ''' bounded by loops over the first stretch inside them; Nothing when it shrinks to a point or misses the face.
        ''' </summary>
        Public Function IsoCurve(s As SurfaceGeom, uConst As Boolean, value As Double) As CurveGeom
            If s.Loops.Count > 0 Then
                Dim span = InsideSpan(s.Loops, uConst, value)
                If span Is Nothing Then Return Nothing
                Dim c = s.Transformed(New Xf())
                c.Loops = New List(Of List(Of V3))
                If uConst Then
                    c.VMin = span(0) : c.VMax = span(1)
                Else
                    c.UMin = span(0) : c.UMax = span(1)
                End If
                Return IsoCurve(c, uConst, value)
            End If
            If TypeOf s Is PlaneSurf Then
                Dim f = DirectCast(s, PlaneSurf).F
                If uConst Then Return New LineGeom(s.Point(value, s.VMin), s.Point(value, s.VMax))
                Return New LineGeom(s.Point(s.UMin, value), s.Point(s.UMax, value))
            ElseIf TypeOf s Is RevolvedSurf Then
                Dim r = DirectCast(s, RevolvedSurf)
                If uConst Then Return r.Profile.Piece(s.VMin, s.VMax).Transformed(Xf.Rotation(r.F.Origin, r.F.Z, value))
                Dim p = r.Profile.Point(value)
                Dim c = r.F.Origin + (p - r.F.Origin).Dot(r.F.Z) * r.F.Z
                Dim rad = p.Dist(c)
                If rad < 0.000000001 Then Return Nothing
                Dim x = (p - c).Unit()
                Return New ArcGeom(New Frame(c, x, r.F.Z.Cross(x)), rad, s.UMin, s.UMax)
            ElseIf TypeOf s Is SweptSurf Then
                Dim w = DirectCast(s, SweptSurf)
                If Not uConst Then Return w.Section.Piece(s.UMin, s.UMax).Transformed(w.At(value))
                Dim g = w.Guide.Piece(s.VMin, s.VMax)
                Return Fit.Interpolate(g.SampleParams(0, 0.02, 0, 8).Select(Function(t) s.Point(value, t)).ToList(), Nothing, 3)
            Else
                Dim e = DirectCast(s, ExtrudedSurf)
                If uConst Then Return New LineGeom(s.Point(value, s.VMin), s.Point(value, s.VMax))
                Return e.Base.Piece(s.UMin, s.UMax).Transformed(Xf.Translation(value * e.D))
            End If
        End Function

        ''' <summary>The first stretch of the line u = value (uConst) or v = value inside the loops (even-odd), as the other parameter's range.</summary>
        Private Function InsideSpan(loops As List(Of List(Of V3)), uConst As Boolean, value As Double) As Double()
            Dim cuts As New List(Of Double)
            For Each lp In loops
                For i = 0 To lp.Count - 1
                    Dim a = lp(i), b = lp((i + 1) Mod lp.Count)
                    Dim ax = If(uConst, a.X, a.Y), bx = If(uConst, b.X, b.Y), ay = If(uConst, a.Y, a.X), by = If(uConst, b.Y, b.X)
                    If (ax > value) <> (bx > value) Then cuts.Add(ay + (value - ax) / (bx - ax) * (by - ay))
                Next
            Next
            cuts.Sort()
            For i = 0 To cuts.Count - 2 Step 2
                If cuts(i + 1) > cuts(i) Then Return New Double() {cuts(i), cuts(i + 1)}
            Next
            Return Nothing
        End Function

        ''' <summary>The sides of the face's box as curves (closed directions and points left out).</summary>
        Public Function BoxEdges(s As SurfaceGeom) As List(Of CurveGeom)
            Dim res As New List(Of CurveGeom)
            Dim closedU = TypeOf s Is RevolvedSurf AndAlso s.UMax - s.UMin >= 2 * Math.PI - 0.000000001
            For Each v In {s.VMin, s.VMax}
                Dim c = IsoCurve(s, False, v)
                If c IsNot Nothing AndAlso c.TotalLength() > 0.000000001 Then res.Add(c)
            Next
            If Not closedU Then
                For Each u In {s.UMin, s.UMax}
                    Dim c = IsoCurve(s, True, u)
                    If c IsNot Nothing AndAlso c.TotalLength() > 0.000000001 Then res.Add(c)
                Next
            End If
            Return res
        End Function
    End Module
End Namespace
