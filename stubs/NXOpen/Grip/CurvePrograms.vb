' Stand-in for the curve and font GRIP programs of ArcText (Fillet3, creatalsfontforvb, createfontdataforvb_a..d,
' Creat_Tool), written from their callers: the curves are found by the names or handed over as arguments, and
' the answer is a named curve, the font data file in the layout the font readers parse, or the tools of a tool
' library list. Not the vendor's programs.

Option Strict Off
Option Explicit On

Imports System.Globalization
Imports NXOpen.CAM
Imports NXOpen.Geom

Namespace Global.NXOpen.Grip

    Friend Module CurvePrograms

        Private Function F(ByVal d As Double) As String
            Return Math.Round(d, 9).ToString(CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The tangent direction angle (degrees) in the WCS XY plane.</summary>
        Private Function AngleDeg(ByVal t As V3) As Double
            Return Math.Atan2(t.Y, t.X) * 180 / Math.PI
        End Function

        ''' <summary>Pieces of a curve short enough that five points and three tangents describe them (about a quarter turn each).</summary>
        Private Function Pieces(ByVal g As CurveGeom) As List(Of CurveGeom)
            Dim turn = 0.0
            Dim ts = g.SampleParams(0, 0.1, 0, 8)
            For i = 1 To ts.Count - 1
                Dim a = g.Tangent(ts(i - 1)), b = g.Tangent(ts(i))
                If a.Length() > 0 AndAlso b.Length() > 0 Then turn += Math.Acos(Math.Max(-1.0, Math.Min(1.0, a.Unit().Dot(b.Unit()))))
            Next
            Dim n = Math.Max(1, CInt(Math.Ceiling(turn / (Math.PI / 4))))
            Dim res As New List(Of CurveGeom)
            For k = 0 To n - 1
                res.Add(g.Piece(g.T0 + (g.T1 - g.T0) * k / n, g.T0 + (g.T1 - g.T0) * (k + 1) / n))
            Next
            Return res
        End Function

        ''' <summary>createfontdataforvb_a..d: each spline handed over (as many as FontCharInfo.txt counts) as five points and three tangent angles in the WCS, with its fill type and colour, into GripFontForVB.txt.</summary>
        Public Sub FontData(ByVal args As Object)
            Dim a = DirectCast(args, Object())
            Dim curves = DirectCast(a(0), IList)
            Dim fill = DirectCast(a(1), IList), r = DirectCast(a(2), IList), gr = DirectCast(a(3), IList), b = DirectCast(a(4), IList), font = DirectCast(a(5), IList)
            Dim info = ReadLines("FontCharInfo.txt")
            Dim count = CInt(Num(info(2)))
            Dim w = Wcs()
            Dim lines As New List(Of String)
            For i = 0 To Math.Min(count, curves.Count) - 1
                Dim c = TryCast(curves(i), Curve)
                If c Is Nothing OrElse c.Geom Is Nothing Then Continue For
                Dim suffix = "_" & CInt(fill(i)).ToString() & "/" & CInt(r(i)).ToString() & "|" & CInt(gr(i)).ToString() & "|" & CInt(b(i)).ToString() & "|" & CInt(font(i)).ToString()
                For Each pc In Pieces(c.Geom)
                    Dim vals As New List(Of String)
                    For k = 0 To 4
                        Dim q = w.ToLocal(pc.Point(pc.T0 + (pc.T1 - pc.T0) * k / 4))
                        vals.Add(F(q.X)) : vals.Add(F(q.Y))
                    Next
                    For Each k In {0, 2, 4}
                        vals.Add(F(AngleDeg(w.VecToLocal(pc.Tangent(pc.T0 + (pc.T1 - pc.T0) * k / 4)))))
                    Next
                    lines.Add(String.Join(",", vals) & suffix)
                Next
            Next
            WriteLines("GripFontForVB.txt", lines)
        End Sub

        ''' <summary>creatalsfontforvb: the curves FontCharCurveName.txt names, in the WCS: lines "x1,y1,x2,y2", arcs "a0,cx,cy,a1,r" (radians, counter-clockwise), splines "n SplineStart", n lines "x,y,z,tx,ty,tz", "SplineEnd".</summary>
        Public Sub AlsFont(ByVal args As Object)
            Dim names = ReadLines("FontCharCurveName.txt").TakeWhile(Function(l) l.Trim() <> "END_OF_CURVE").Select(Function(l) l.Trim()).ToList()
            Dim info = ReadLines("FontCharInfo.txt")
            Dim tol = If(info.Length > 3, Math.Max(Num(info(3)), 0.001), 0.01)
            Dim w = Wcs()
            Dim lines As New List(Of String)
            For Each n In names
                For Each c In Named(n).OfType(Of Curve)()
                    Dim g = c.Geom
                    If TypeOf g Is LineGeom Then
                        Dim p0 = w.ToLocal(g.StartPoint), p1 = w.ToLocal(g.EndPoint)
                        lines.Add(F(p0.X) & "," & F(p0.Y) & "," & F(p1.X) & "," & F(p1.Y))
                    ElseIf TypeOf g Is ArcGeom AndAlso Math.Abs(DirectCast(g, ArcGeom).F.Z.Dot(w.Z)) > 0.999999 Then
                        Dim arc = DirectCast(g, ArcGeom)
                        Dim ccw = If(arc.F.Z.Dot(w.Z) > 0, arc, DirectCast(SectionChain.Flip(arc), ArcGeom))
                        Dim cen = w.ToLocal(ccw.Center)
                        Dim s = w.ToLocal(ccw.StartPoint) - cen, e = w.ToLocal(ccw.EndPoint) - cen
                        Dim a0 = Math.Atan2(s.Y, s.X), a1 = a0 + (ccw.A1 - ccw.A0)
                        lines.Add(F(a0) & "," & F(cen.X) & "," & F(cen.Y) & "," & F(a1) & "," & F(ccw.R))
                    Else
                        Dim ts = g.SampleParams(tol, 0.1, 0, 2)
                        lines.Add(ts.Count.ToString() & " SplineStart")
                        For Each t In ts
                            Dim q = w.ToLocal(g.Point(t)), d = w.VecToLocal(g.Tangent(t).Unit())
                            lines.Add(String.Join(",", {F(q.X), F(q.Y), F(q.Z), F(d.X), F(d.Y), F(d.Z)}))
                        Next
                        lines.Add("SplineEnd")
                    End If
                Next
            Next
            WriteLines("GripFontForVB.txt", lines)
        End Sub

        ''' <summary>Fillet3: the arc tangent to ARCTEXT_FILLET3_1, _2 and _3 whose centre is found from the point ARCTEXT_FILLET3_P, from its touch on the first curve through the second to the third; named ARCTEXT_FILLET3_R.</summary>
        Public Sub Fillet3(ByVal args As Object)
            Dim cs = {"ARCTEXT_FILLET3_1", "ARCTEXT_FILLET3_2", "ARCTEXT_FILLET3_3"}.Select(Function(n) Named(n).OfType(Of Curve)().FirstOrDefault()).ToList()
            Dim pt = Named("ARCTEXT_FILLET3_P").OfType(Of Point)().FirstOrDefault()
            If cs.Any(Function(c) c Is Nothing) OrElse pt Is Nothing Then Throw New NXException("倒圆的曲线或点不存在")
            Dim w = Wcs()
            ' Unknowns: the centre (x, y in the WCS plane of the point) and the radius; each curve's distance equals the radius.
            Dim z = w.ToLocal(pt.Pos).Z
            Dim x = w.ToLocal(pt.Pos).X, y = w.ToLocal(pt.Pos).Y
            Dim dist As Func(Of Double, Double, Integer, Double) = Function(px, py, k)
                                                                    Dim t As Double
                                                                    Return cs(k).Geom.Closest(w.ToAbs(New V3(px, py, z)), t).Dist(w.ToAbs(New V3(px, py, z)))
                                                                End Function
            Dim r = (dist(x, y, 0) + dist(x, y, 1) + dist(x, y, 2)) / 3
            For it = 0 To 60
                Dim fv = {dist(x, y, 0) - r, dist(x, y, 1) - r, dist(x, y, 2) - r}
                If fv.All(Function(v) Math.Abs(v) < 0.0000001) Then Exit For
                Const h As Double = 0.000001
                Dim jm(2, 2) As Double
                For k = 0 To 2
                    jm(k, 0) = (dist(x + h, y, k) - dist(x - h, y, k)) / (2 * h)
                    jm(k, 1) = (dist(x, y + h, k) - dist(x, y - h, k)) / (2 * h)
                    jm(k, 2) = -1
                Next
                Dim det = jm(0, 0) * (jm(1, 1) * jm(2, 2) - jm(1, 2) * jm(2, 1)) - jm(0, 1) * (jm(1, 0) * jm(2, 2) - jm(1, 2) * jm(2, 0)) + jm(0, 2) * (jm(1, 0) * jm(2, 1) - jm(1, 1) * jm(2, 0))
                If Math.Abs(det) < 1.0E-15 Then Throw New NXException("三条曲线无法倒圆")
                ' Cramer's rule for J d = -f.
                Dim sol(2) As Double
                For c = 0 To 2
                    Dim m(2, 2) As Double
                    For i = 0 To 2
                        For j = 0 To 2
                            m(i, j) = If(j = c, -fv(i), jm(i, j))
                        Next
                    Next
                    sol(c) = (m(0, 0) * (m(1, 1) * m(2, 2) - m(1, 2) * m(2, 1)) - m(0, 1) * (m(1, 0) * m(2, 2) - m(1, 2) * m(2, 0)) + m(0, 2) * (m(1, 0) * m(2, 1) - m(1, 1) * m(2, 0))) / det
                Next
                x += sol(0) : y += sol(1) : r += sol(2)
            Next
            If r <= 0 Then Throw New NXException("三条曲线无法倒圆")
            Dim cen = w.ToAbs(New V3(x, y, z))
            Dim touch = cs.Select(Function(c)
                                      Dim t As Double
                                      Return c.Geom.Closest(cen, t)
                                  End Function).ToList()
            Dim arc = ArcGeom.Thru3(touch(0), touch(1), touch(2), False)
            If arc Is Nothing Then Throw New NXException("三条曲线无法倒圆")
            Dim res = New Arc With {.Geom = arc}
            WorkPart().AddObject(res)
            res.SetName("ARCTEXT_FILLET3_R")
        End Sub

        ''' <summary>Creat_Tool: each "Tool5/" block of ToolParmFromLib.txt (name, diameter, number, corner radius, length, flute length, taper and tip angle) becomes a mill under the machine root, unless one of that name exists.</summary>
        Public Sub CreateTools(ByVal args As Object)
            Dim lines = ReadLines("ToolParmFromLib.txt").Select(Function(l) l.Trim()).ToList()
            Dim part = WorkPart()
            Dim root = part.CAMSetup.GetRoot(CAMSetup.View.MachineTool)
            Dim i = 0
            While i < lines.Count AndAlso lines(i) <> "EndToolLib"
                If lines(i) = "Tool5/" AndAlso i + 8 < lines.Count Then
                    Dim v = lines.Skip(i + 1).Take(8).ToList()
                    If part.CAMSetup.CAMGroupCollection.FindObject(v(0)) Is Nothing Then
                        Dim tool = part.CAMSetup.CAMGroupCollection.CreateTool(root, "mill_planar", "MILL", NCGroupCollection.UseDefaultName.False, v(0))
                        Dim b = part.CAMSetup.CAMGroupCollection.CreateMillToolBuilder(tool)
                        b.TlDiameterBuilder.Value = Num(v(1))
                        b.TlNumberBuilder.Value = CInt(Num(v(2)))
                        b.TlCor1RadBuilder.Value = Num(v(3))
                        b.TlHeightBuilder.Value = Num(v(4))
                        b.TlFluteLnBuilder.Value = Num(v(5))
                        b.TlTaperAngBuilder.Value = Num(v(6))
                        b.TlTipAngBuilder.Value = Num(v(7))
                        b.Commit()
                        b.Destroy()
                    End If
                    i += 10
                Else
                    i += 1
                End If
            End While
        End Sub
    End Module

End Namespace
