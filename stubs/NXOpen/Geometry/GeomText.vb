' Stand-in for NX: how the stand-in's curve and surface geometry is written into, and read back from, the plain part text.

Option Strict On
Option Explicit On

Namespace Global.NXOpen.Geom

    ' Curves (after "curve" of a Line/Arc/Spline, "edge" of an Edge, or inside a surface):
    '   L x0 y0 z0 x1 y1 z1                                  line from start to end, parameter 0..1
    '   A ox oy oz  xx xy xz  yx yy yz  r a0 a1              arc: centre, X and Y axes, radius, angles (radians)
    '   N deg npoles rational  knots(npoles+deg+1)  poles(x y z each)  [weights]
    ' Surfaces (after "surface" of a Face): kind, then umin umax vmin vmax reversed(0/1), then
    '   PLANE    ox oy oz  xx xy xz  yx yy yz               S = O + u X + v Y
    '   REVOLVED ox oy oz  xx xy xz  yx yy yz  <curve>      profile in the X-Z half plane turned u radians about Z
    '   EXTRUDED dx dy dz  <curve>                           S = C(u) + v D
    '   SWEPT    <section curve> <guide curve>               the section carried along the guide (SweptSurf)
    ' A face's "loop u v u v ..." lines bound it inside its uv box (first loop outer, others holes).
    ''' <summary>Curves and surfaces as tokens: a kind letter, then numbers (see PartTextWriter).</summary>
    Public Module GeomText

        Public Function CurveTokens(c As CurveGeom) As Object()
            Dim l As New List(Of Object)
            AddCurve(c, l)
            Return l.ToArray()
        End Function
        Private Sub AddCurve(c As CurveGeom, l As List(Of Object))
            If TypeOf c Is LineGeom Then
                Dim x = DirectCast(c, LineGeom)
                l.Add("L") : l.Add(x.P0.ToArr()) : l.Add(x.P1.ToArr())
            ElseIf TypeOf c Is ArcGeom Then
                Dim a = DirectCast(c, ArcGeom)
                l.Add("A") : l.Add(a.F.Origin.ToArr()) : l.Add(a.F.X.ToArr()) : l.Add(a.F.Y.ToArr())
                l.Add(New Double() {a.R, a.A0, a.A1})
            Else
                Dim n = DirectCast(c, NurbsGeom)
                l.Add("N") : l.Add(New Double() {n.Deg, n.Poles.Length, If(n.W Is Nothing, 0, 1)})
                l.Add(n.Knots)
                For Each p In n.Poles : l.Add(p.ToArr()) : Next
                If n.W IsNot Nothing Then l.Add(n.W)
            End If
        End Sub

        ''' <summary>Reads a curve from values starting at i; i moves past it.</summary>
        Public Function ReadCurve(v As String(), ByRef i As Integer) As CurveGeom
            Dim k = i
            Dim nx As Func(Of Double) = Function()
                                            k += 1
                                            Return Double.Parse(v(k - 1), Globalization.CultureInfo.InvariantCulture)
                                        End Function
            Dim p3 As Func(Of V3) = Function() New V3(nx(), nx(), nx())
            Dim kind = v(k) : k += 1
            Dim res As CurveGeom
            Select Case kind
                Case "L"
                    res = New LineGeom(p3(), p3())
                Case "A"
                    Dim o = p3(), x = p3(), y = p3()
                    Dim f As New Frame With {.Origin = o, .X = x, .Y = y, .Z = x.Cross(y)}
                    res = New ArcGeom(f, nx(), nx(), nx())
                Case Else
                    Dim deg = CInt(nx()), np = CInt(nx()), rat = CInt(nx())
                    Dim kn(np + deg) As Double
                    For j = 0 To np + deg : kn(j) = nx() : Next
                    Dim poles(np - 1) As V3
                    For j = 0 To np - 1 : poles(j) = p3() : Next
                    Dim w As Double() = Nothing
                    If rat = 1 Then
                        ReDim w(np - 1)
                        For j = 0 To np - 1 : w(j) = nx() : Next
                    End If
                    res = New NurbsGeom(deg, kn, poles, w)
            End Select
            i = k
            Return res
        End Function

        Public Function SurfaceTokens(s As SurfaceGeom) As Object()
            Dim l As New List(Of Object)
            l.Add(s.Kind)
            l.Add(New Double() {s.UMin, s.UMax, s.VMin, s.VMax, If(s.Reversed, 1, 0)})
            If TypeOf s Is PlaneSurf Then
                Dim p = DirectCast(s, PlaneSurf)
                l.Add(p.F.Origin.ToArr()) : l.Add(p.F.X.ToArr()) : l.Add(p.F.Y.ToArr())
            ElseIf TypeOf s Is RevolvedSurf Then
                Dim r = DirectCast(s, RevolvedSurf)
                l.Add(r.F.Origin.ToArr()) : l.Add(r.F.X.ToArr()) : l.Add(r.F.Y.ToArr())
                AddCurve(r.Profile, l)
            ElseIf TypeOf s Is SweptSurf Then
                Dim w = DirectCast(s, SweptSurf)
                AddCurve(w.Section, l)
                AddCurve(w.Guide, l)
            Else
                Dim e = DirectCast(s, ExtrudedSurf)
                l.Add(e.D.ToArr())
                AddCurve(e.Base, l)
            End If
            Return l.ToArray()
        End Function

        Public Function ReadSurface(v As String()) As SurfaceGeom
            Dim k = 1
            Dim nx As Func(Of Double) = Function()
                                            k += 1
                                            Return Double.Parse(v(k - 1), Globalization.CultureInfo.InvariantCulture)
                                        End Function
            Dim p3 As Func(Of V3) = Function() New V3(nx(), nx(), nx())
            Dim box = New Double() {nx(), nx(), nx(), nx(), nx()}
            Dim s As SurfaceGeom
            Select Case v(0)
                Case "PLANE"
                    Dim o = p3(), x = p3(), y = p3()
                    s = New PlaneSurf(New Frame(o, x, y))
                Case "REVOLVED"
                    Dim o = p3(), x = p3(), y = p3()
                    s = New RevolvedSurf(New Frame(o, x, y), ReadCurve(v, k))
                Case "SWEPT"
                    Dim c = ReadCurve(v, k)
                    s = New SweptSurf(c, ReadCurve(v, k))
                Case Else
                    Dim d = p3()
                    s = New ExtrudedSurf(ReadCurve(v, k), d, 0, 0)
            End Select
            s.UMin = box(0) : s.UMax = box(1) : s.VMin = box(2) : s.VMax = box(3) : s.Reversed = box(4) <> 0
            Return s
        End Function

        ''' <summary>A (u, v) loop as numbers u v u v ...</summary>
        Public Function LoopTokens(lp As List(Of V3)) As Double()
            Return lp.SelectMany(Function(p) {p.X, p.Y}).ToArray()
        End Function
        Public Function ReadLoop(v As String()) As List(Of V3)
            Dim l As New List(Of V3)
            For j = 0 To v.Length - 2 Step 2
                l.Add(New V3(Double.Parse(v(j), Globalization.CultureInfo.InvariantCulture), Double.Parse(v(j + 1), Globalization.CultureInfo.InvariantCulture), 0))
            Next
            Return l
        End Function
    End Module

End Namespace
