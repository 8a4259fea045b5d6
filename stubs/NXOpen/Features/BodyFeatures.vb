' Stand-in for Siemens NX (NXOpen.Features): the face and body builders: offset faces (offset surfaces, an extruded
' body's sides and edges following its moved caps), thicken a sheet, trim a body by faces, datum planes, unwrap
' curves from a cone onto its tangent plane; sweeps, drafts and booleans are recorded as features of the bodies
' they name (the stand-in does not reshape those bodies). Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.Features

    ' ---- collectors of the builders (NX's chain-only types, here collectors) ----
    Partial Public Class [FaceCollector]
        Inherits Global.NXOpen.ScCollector
    End Class
    Partial Public Class [Faces]
        Inherits Global.NXOpen.ScCollector
    End Class
    Partial Public Class [StationaryReference]
        Inherits Global.NXOpen.ScCollector
    End Class
    Partial Public Class [Targets]
        Inherits Global.NXOpen.TaggedObject
        Friend ReadOnly Items As New List(Of Object)
        Public Sub [Add](ByVal body As Global.NXOpen.Body)
            Items.Add(body)
        End Sub
    End Class

    Friend Module FaceMoves
        ''' <summary>
        ''' The face's surface moved by d along its normal at each point: a plane moves, a surface of revolution or
        ''' an extrusion gets its profile offset in its own plane (a line moves, an arc changes radius, other curves
        ''' are fitted through offset points); its parameters, box and loops stay.
        ''' </summary>
        Public Function OffsetSurf(ByVal s As SurfaceGeom, ByVal d As Double) As SurfaceGeom
            If TypeOf s Is RevolvedSurf Then
                Dim r = DirectCast(s, RevolvedSurf)
                Return Keep(s, New RevolvedSurf(r.F.Clone(), OffsetCurve(r.Profile, Function(v) r.Normal(0, v), d), r.UMin, r.UMax))
            ElseIf TypeOf s Is ExtrudedSurf Then
                Dim e = DirectCast(s, ExtrudedSurf)
                Return Keep(s, New ExtrudedSurf(OffsetCurve(e.Base, Function(u) e.Normal(u, e.VMin), d), e.D, e.VMin, e.VMax))
            End If
            Return s.Transformed(Xf.Translation(d * s.Normal(0.5 * (s.UMin + s.UMax), 0.5 * (s.VMin + s.VMax))))
        End Function

        Private Function Keep(ByVal from As SurfaceGeom, ByVal s As SurfaceGeom) As SurfaceGeom
            s.UMin = from.UMin : s.UMax = from.UMax : s.VMin = from.VMin : s.VMax = from.VMax : s.Reversed = from.Reversed
            s.Loops = from.Loops.Select(Function(l) l.ToList()).ToList()
            Return s
        End Function

        ''' <summary>The curve moved by d along the normals nf gives at its parameters, keeping its parameters.</summary>
        Private Function OffsetCurve(ByVal c As CurveGeom, ByVal nf As Func(Of Double, V3), ByVal d As Double) As CurveGeom
            If TypeOf c Is LineGeom Then Return c.Transformed(Xf.Translation(d * nf(0.5 * (c.T0 + c.T1))))
            If TypeOf c Is ArcGeom Then
                Dim a = DirectCast(c, ArcGeom)
                Dim m = 0.5 * (a.A0 + a.A1)
                Dim outward = (a.Point(m) - a.Center).Dot(nf(m)) > 0
                Return New ArcGeom(a.F.Clone(), a.R + If(outward, d, -d), a.A0, a.A1)
            End If
            Dim ts = c.SampleParams(0, 0.05, 0, 8)
            Dim g = Fit.Interpolate(ts.Select(Function(t) c.Point(t) + d * nf(t)).ToList(), Nothing, 3, ts.ToArray())
            Return New NurbsGeom(g.Deg, g.Knots.Select(Function(k) c.T0 + k * (c.T1 - c.T0)).ToArray(), g.Poles)
        End Function

        ''' <summary>A copy of the surface without its loops, its box opened wide (a turn either way about an axis).</summary>
        Public Function Unbounded(ByVal s As SurfaceGeom) As SurfaceGeom
            Dim c = s.Transformed(New Xf())
            c.Loops = New List(Of List(Of V3))
            If TypeOf c Is RevolvedSurf Then
                c.UMin = -4 * Math.PI : c.UMax = 4 * Math.PI
                Dim pr = DirectCast(c, RevolvedSurf).Profile
                If TypeOf pr Is LineGeom Then c.VMin = -1000 : c.VMax = 1000
                If TypeOf pr Is ArcGeom Then c.VMin = pr.T0 - Math.PI / 2 : c.VMax = pr.T1 + Math.PI / 2
            ElseIf TypeOf c Is PlaneSurf Then
                c.UMin = -1000000.0 : c.UMax = 1000000.0 : c.VMin = -1000000.0 : c.VMax = 1000000.0
            ElseIf TypeOf c Is ExtrudedSurf Then
                c.VMin = -1000000.0 : c.VMax = 1000000.0
            End If
            Return c
        End Function

        ''' <summary>The distance along dir from p to the surface (the nearest meeting, either way), with its (u, v); NaN when the line misses it.</summary>
        Public Function HitAlong(ByVal s As SurfaceGeom, ByVal p As V3, ByVal dir As V3, ByRef u As Double, ByRef v As Double) As Double
            Dim su, sv As Double
            s.Closest(p, su, sv)
            Dim hs = s.LineHits(p, dir, su, sv)
            If hs.Count = 0 Then Return Double.NaN
            Dim h = hs.OrderBy(Function(x) Math.Abs(x.Z)).First()
            u = h.X : v = h.Y
            Return h.Z
        End Function

        ''' <summary>The loops of one face carried along dir onto another surface (an unbounded one), which gets them and their box.</summary>
        Public Sub CarryLoops(ByVal from As SurfaceGeom, ByVal onto As SurfaceGeom, ByVal dir As V3)
            Dim loops As New List(Of List(Of V3))
            For Each lp In from.Loops
                Dim uv As New List(Of V3)
                For Each q In lp
                    Dim u, v As Double
                    If Double.IsNaN(HitAlong(onto, from.Point(q.X, q.Y), dir, u, v)) Then Continue For
                    ' Angles about an axis run on without jumping a turn.
                    If TypeOf onto Is RevolvedSurf AndAlso uv.Count > 0 Then
                        While u - uv(uv.Count - 1).X > Math.PI : u -= 2 * Math.PI : End While
                        While u - uv(uv.Count - 1).X < -Math.PI : u += 2 * Math.PI : End While
                    End If
                    uv.Add(New V3(u, v, 0))
                Next
                If uv.Count > 2 Then loops.Add(uv)
            Next
            onto.Loops = loops
            If loops.Count = 0 Then Return
            Dim all = loops.SelectMany(Function(l) l).ToList()
            onto.UMin = all.Min(Function(q) q.X) : onto.UMax = all.Max(Function(q) q.X)
            onto.VMin = all.Min(Function(q) q.Y) : onto.VMax = all.Max(Function(q) q.Y)
        End Sub
    End Module

    ''' <summary>Bodies swept along one direction (extruded): side faces along it, caps at its ends.</summary>
    Friend Module Prisms
        ''' <summary>The body's side faces (extrusions, all along one direction d), or Nothing when it has none or they disagree.</summary>
        Public Function SidesOf(ByVal b As Body, ByRef d As V3) As List(Of Face)
            Dim sides = b.GetFaces().Where(Function(f) TypeOf f.Surf Is ExtrudedSurf).ToList()
            If sides.Count = 0 Then Return Nothing
            Dim d0 = DirectCast(sides(0).Surf, ExtrudedSurf).D
            If sides.Any(Function(f) Math.Abs(Math.Abs(DirectCast(f.Surf, ExtrudedSurf).D.Dot(d0)) - 1) > 0.000001) Then Return Nothing
            d = d0
            Return sides
        End Function

        ''' <summary>The middle of a face in (u, v): its first loop's centre, else its box's.</summary>
        Public Function MidUV(ByVal s As SurfaceGeom) As V3
            If s.Loops.Count > 0 AndAlso s.Loops(0).Count > 0 Then Return New V3(s.Loops(0).Average(Function(q) q.X), s.Loops(0).Average(Function(q) q.Y), 0)
            Return New V3(0.5 * (s.UMin + s.UMax), 0.5 * (s.VMin + s.VMax), 0)
        End Function

        ''' <summary>+1 for a cap facing along d (the upper end), -1 for one facing against it.</summary>
        Private Function Facing(ByVal cap As Face, ByVal d As V3) As Integer
            Dim m = MidUV(cap.Surf)
            Return If(cap.Surf.Normal(m.X, m.Y).Dot(d) >= 0, 1, -1)
        End Function

        ''' <summary>Where the line p + v d first meets one of the caps: v, and the cap; the fallback when it meets none.</summary>
        Private Function Reach(ByVal caps As List(Of Tuple(Of Face, SurfaceGeom)), ByVal p As V3, ByVal d As V3, ByVal fallback As Double, ByRef which As Face) As Double
            Dim best = Double.NaN
            For Each c In caps
                Dim u, v As Double
                Dim s = HitAlong(c.Item2, p, d, u, v)
                If Double.IsNaN(s) Then Continue For
                ' With several caps at one end, the one whose outline holds the point.
                If Double.IsNaN(best) OrElse c.Item1.Surf.Contains(u, v) Then best = s : which = c.Item1
            Next
            Return If(Double.IsNaN(best), fallback, best)
        End Function

        ''' <summary>
        ''' After its caps changed: each side face runs from the cap at its lower end to the cap at its upper end
        ''' (outlined in uv where they are not square to it), and the edges between the faces follow.
        ''' </summary>
        Public Sub Refit(ByVal b As Body)
            Dim d As V3
            Dim sides = SidesOf(b, d)
            If sides Is Nothing Then Return
            Dim caps = b.GetFaces().Where(Function(f) Not sides.Contains(f)).Select(Function(f) Tuple.Create(f, Unbounded(f.Surf))).ToList()
            Dim ends As New Dictionary(Of Face, Tuple(Of List(Of Double), Double(), Double(), Face, Face))
            For Each f In sides
                Dim e = DirectCast(f.Surf, ExtrudedSurf)
                Dim lower = caps.Where(Function(c) Facing(c.Item1, e.D) < 0).ToList(), upper = caps.Where(Function(c) Facing(c.Item1, e.D) > 0).ToList()
                Dim ts = e.Base.SampleParams(0.001 * Math.Max(1, e.Base.TotalLength()), 0.05, 0, 4)
                Dim lo(ts.Count - 1), hi(ts.Count - 1) As Double
                Dim loCap As Face = Nothing, hiCap As Face = Nothing
                For k = 0 To ts.Count - 1
                    Dim p = e.Base.Point(ts(k))
                    lo(k) = Reach(lower, p, e.D, e.VMin, loCap)
                    hi(k) = Reach(upper, p, e.D, e.VMax, hiCap)
                Next
                e.VMin = lo.Min() : e.VMax = hi.Max()
                e.Loops.Clear()
                If lo.Max() - lo.Min() > 0.000000001 OrElse hi.Max() - hi.Min() > 0.000000001 Then
                    Dim lp As New List(Of V3)
                    For k = 0 To ts.Count - 1 : lp.Add(New V3(ts(k), lo(k), 0)) : Next
                    For k = ts.Count - 1 To 0 Step -1 : lp.Add(New V3(ts(k), hi(k), 0)) : Next
                    e.Loops.Add(lp)
                End If
                ends(f) = Tuple.Create(ts, lo, hi, loCap, hiCap)
            Next
            For Each ed In b.GetEdges()
                Dim fs = ed.GetFaces()
                Dim sf = fs.Where(Function(x) ends.ContainsKey(x)).ToList()
                If sf.Count = 1 AndAlso fs.Length = 2 Then
                    ' Between a side and a cap: the side's end on that cap.
                    Dim cap = fs.First(Function(x) x IsNot sf(0))
                    Dim en = ends(sf(0))
                    Dim vs = If(cap Is en.Item4, en.Item2, If(cap Is en.Item5, en.Item3, Nothing))
                    If vs IsNot Nothing Then ed.Geom = AlongBase(DirectCast(sf(0).Surf, ExtrudedSurf), en.Item1, vs)
                ElseIf sf.Count = 2 Then
                    ' Between two sides: along d where the first one's base meets the second.
                    Dim a = DirectCast(sf(0).Surf, ExtrudedSurf), bs = DirectCast(sf(1).Surf, ExtrudedSurf)
                    Dim en = ends(sf(0))
                    Dim atEnd = Math.Min(a.Base.EndPoint.Dist(bs.Base.StartPoint), a.Base.EndPoint.Dist(bs.Base.EndPoint)) <
                                Math.Min(a.Base.StartPoint.Dist(bs.Base.StartPoint), a.Base.StartPoint.Dist(bs.Base.EndPoint))
                    Dim k = If(atEnd, en.Item1.Count - 1, 0)
                    Dim q = a.Base.Point(en.Item1(k))
                    ed.Geom = New LineGeom(q + en.Item2(k) * a.D, q + en.Item3(k) * a.D)
                End If
            Next
        End Sub

        ''' <summary>The side's base carried to the heights vs (at its parameters ts): moved when they are equal, else fitted.</summary>
        Private Function AlongBase(ByVal e As ExtrudedSurf, ByVal ts As List(Of Double), ByVal vs As Double()) As CurveGeom
            If vs.Max() - vs.Min() <= 0.000000001 Then Return e.Base.Transformed(Xf.Translation(vs(0) * e.D))
            Dim pts = ts.Select(Function(t, k) e.Base.Point(t) + vs(k) * e.D).ToList()
            Dim ln As New LineGeom(pts(0), pts(pts.Count - 1))
            Dim tt As Double
            If pts.All(Function(q) ln.Closest(q, tt).Dist(q) <= 0.0000001) Then Return ln
            Return Fit.Interpolate(pts, Nothing, 3)
        End Function
    End Module

    Partial Public Class [OffsetFaceBuilder]
        ''' <summary>
        ''' Each face moves along its normal by the distance; a cap of an extruded body keeps its outline as seen
        ''' along the body, whose sides and edges then reach it.
        ''' </summary>
        Protected Overrides Sub Build()
            Dim d = Value(Distance.RightHandSide)
            Dim faces = FaceCollector.Faces()
            If faces.Count = 0 Then Throw New NXException("没有要偏置的面")
            Dim reshaped As New List(Of Body)
            For Each f In faces
                Dim old = f.Surf
                f.Surf = OffsetSurf(old, d)
                Dim b = f.GetBody()
                Dim dir As V3
                Dim sides = If(b Is Nothing, Nothing, SidesOf(b, dir))
                If sides Is Nothing OrElse sides.Contains(f) OrElse old.Loops.Count = 0 Then Continue For
                Dim ns = Unbounded(f.Surf)
                CarryLoops(old, ns, dir)
                f.Surf = ns
                If Not reshaped.Contains(b) Then reshaped.Add(b)
            Next
            For Each b In reshaped : Refit(b) : Next
            Dim feat = NewFeature(Of BodyFeatureOf)("OFFSET_FACE", Nothing, Nothing)
            CommitResult = feat
            CommittedList.Add(feat)
        End Sub
    End Class

    Partial Public Class [ThickenBuilder]
        ''' <summary>A solid between the sheet faces moved by the first and by the second offset along their normals.</summary>
        Protected Overrides Sub Build()
            Dim p = BuilderPart()
            Dim a = Value(FirstOffset.RightHandSide), b = Value(SecondOffset.RightHandSide)
            Dim faces = FaceCollector.Faces()
            If faces.Count = 0 Then Throw New NXException("没有要加厚的面")
            Dim surfaces As New List(Of SurfaceGeom)
            For Each f In faces
                Dim lo = OffsetSurf(f.Surf, Math.Min(a, b)), hi = OffsetSurf(f.Surf, Math.Max(a, b))
                lo.Reversed = Not f.Surf.Reversed
                surfaces.Add(lo) : surfaces.Add(hi)
            Next
            Dim solid = Global.NXOpen.Body.Build(p, surfaces, New List(Of KeyValuePair(Of CurveGeom, Integer())), False)
            Dim feat = NewFeature(Of Thicken)("THICKEN", {solid}, Nothing)
            CommitResult = feat
            CommittedList.Add(feat)
        End Sub
        Public Function [GetFeature]() As Thicken
            Return TryCast(CommitResult, Thicken)
        End Function
    End Class

    Partial Public Class [TrimBody2Builder]
        ''' <summary>
        ''' Each target body's cap on the side the tool faces' normal points to (the other side when ReverseDirection)
        ''' is replaced by the tool surface, bounded by the cap's loops carried onto it along the way the cap faces
        ''' (along the sides of an extruded body, whose sides and edges then end at it).
        ''' </summary>
        Protected Overrides Sub Build()
            Dim p = BuilderPart()
            Dim tools = BooleanTool.FacePlaneTool.ToolFaces.FaceCollector.Faces()
            If tools.Count = 0 Then Throw New NXException("没有修剪面")
            Dim bodies = If(TargetBodyCollector Is Nothing, New List(Of Body), TargetBodyCollector.Bodies())
            If bodies.Count = 0 Then Throw New NXException("没有要修剪的实体")
            Dim surfs = tools.Select(Function(f) f.Surf).ToList()
            Dim made As New List(Of Face)
            For Each b In bodies
                Dim d As V3
                Dim sides = SidesOf(b, d)
                Dim caps = If(sides Is Nothing, b.GetFaces().Where(Function(f) TypeOf f.Surf Is PlaneSurf).ToList(), b.GetFaces().Where(Function(f) Not sides.Contains(f)).ToList())
                For Each cap In caps.Where(Function(f) f.Surf.Loops.Count > 0).ToList()
                    Dim s = cap.Surf
                    Dim m = MidUV(s)
                    Dim n = s.Normal(m.X, m.Y)
                    If sides IsNot Nothing Then n = If(n.Dot(d) >= 0, d, -d)
                    Dim sf = -1, su = 0.0, sv = 0.0
                    Dim hit = Ops.ProjectPoint(s.Point(m.X, m.Y), surfs, n, sf, su, sv)
                    If Not hit.HasValue Then Continue For
                    Dim tool = surfs(sf)
                    ' The material on the side the tool's normal points to goes (the other side when reversed):
                    ' the cap facing that side is replaced.
                    Dim beyond = n.Dot(tool.Normal(su, sv)) > 0
                    If beyond = BooleanTool.ReverseDirection Then Continue For
                    Dim ns = Unbounded(tool)
                    CarryLoops(s, ns, n)
                    If ns.Loops.Count = 0 Then Continue For
                    ns.Reversed = (ns.Normal(su, sv).Dot(n) < 0) <> tool.Reversed
                    cap.Surf = ns
                    made.Add(cap)
                Next
                If sides IsNot Nothing Then Refit(b)
            Next
            Dim feat = NewFeature(Of TrimBody2)("TRIM_BODY", Nothing, Nothing)
            feat.TrimmedFaceTags.AddRange(made.Select(Function(f) f.Tag))
            CommitResult = feat
            CommittedList.Add(feat)
        End Sub
        Public Function [GetFeature]() As TrimBody2
            Return TryCast(CommitResult, TrimBody2)
        End Function
    End Class

    Partial Public Class [TrimBody2]
        ''' <summary>Stand-in only: the faces the trim made (they lie on the tool faces).</summary>
        Public ReadOnly Property TrimmedFaceTags As New List(Of Tag)
        Public Shadows Function [GetFaces]() As Face()
            Return TrimmedFaceTags.Select(Function(t) TryCast(TaggedObject.Find(t), Face)).Where(Function(f) f IsNot Nothing).ToArray()
        End Function
        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            MyBase.WriteGeometry(w)
            If TrimmedFaceTags.Count > 0 Then w.WriteLine("trimfaces", TrimmedFaceTags.ToArray())
        End Sub
        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            If key <> "trimfaces" Then Return MyBase.ReadGeometry(key, values, r)
            TrimmedFaceTags.Clear() : TrimmedFaceTags.AddRange(values.Select(Function(v) r.ToTag(v)))
            Return True
        End Function
    End Class

    Partial Public Class [DatumPlaneBuilder]
        Private _Plane As Global.NXOpen.Plane
        ''' <summary>The plane the builder's datum will lie on (its point and direction are set on it).</summary>
        Public Function [GetPlane]() As Global.NXOpen.Plane
            If _Plane Is Nothing Then
                _Plane = New Global.NXOpen.Plane()
                BuilderPart().AddObject(_Plane)
            End If
            Return _Plane
        End Function
        Protected Overrides Sub Build()
            Dim pl = GetPlane()
            Dim o = ToV3(pl.Origin), n = ToV3(pl.Normal)
            Dim dirObj = If(pl.Geometry, New NXObject() {}).OfType(Of Global.NXOpen.Direction)().FirstOrDefault()
            If dirObj IsNot Nothing Then o = ToV3(dirObj.Origin) : n = ToV3(dirObj.Vector)
            Dim pt = If(pl.Geometry, New NXObject() {}).OfType(Of Global.NXOpen.Point)().FirstOrDefault(Function(x) Not x.IsDeleted)
            If pt IsNot Nothing Then o = pt.Pos
            If n.Length() = 0 Then Throw New NXException("基准平面的法向为零")
            Dim dp As New Global.NXOpen.DatumPlane With {.Origin = o, .Normal = n.Unit()}
            BuilderPart().AddObject(dp)
            Dim feat = NewFeature(Of DatumPlaneFeature)("DATUM_PLANE", Nothing, {dp})
            CommitResult = feat
            CommittedList.Add(feat)
        End Sub
    End Class

    Partial Public Class [WrapBuilder]
        ''' <summary>
        ''' Unwrap: on a cone or cylinder (a face of revolution with a straight profile) the curves, carried onto it
        ''' along its normal, are laid onto the plane that touches it keeping their lengths: the face develops about
        ''' the line where the plane touches it and is cut opposite that line. On other faces they are carried onto
        ''' the plane along its normal.
        ''' </summary>
        Protected Overrides Sub Build()
            Dim p = BuilderPart()
            Dim surf As PlaneSurf = Nothing
            If Plane.Value IsNot Nothing Then
                surf = Plane.Value.Surface()
            ElseIf ToV3(Plane.Normal).Length() > 0 Then
                surf = Plane.Surface()
            End If
            If surf Is Nothing Then Throw New NXException("没有展开平面")
            Dim tol = If(DistanceTolerance > 0, DistanceTolerance, p.DistanceTolerance)
            Dim cone = Faces.Faces().Select(Function(f) TryCast(f.Surf, RevolvedSurf)).FirstOrDefault(Function(s) s IsNot Nothing AndAlso TypeOf s.Profile Is LineGeom)
            Dim dev = If(cone Is Nothing, Nothing, Developed(cone, surf))
            Dim made As New List(Of NXObject)
            For Each g In Curves.CurveGeoms()
                If cone Is Nothing Then
                    made.AddRange(AddCurves(p, Ops.ProjectCurve(g, {surf}, Nothing, tol)))
                    Continue For
                End If
                Dim pts As New List(Of V3)
                For Each t In g.SampleParams(0.1 * tol, 0.05, 0, 8)
                    Dim q = dev(g.Point(t))
                    If pts.Count = 0 OrElse pts(pts.Count - 1).Dist(q) > 0.01 * tol Then pts.Add(q)
                Next
                If pts.Count < 2 Then Continue For
                Dim ln As New LineGeom(pts(0), pts(pts.Count - 1))
                Dim tt As Double
                Dim straight = pts.All(Function(q) ln.Closest(q, tt).Dist(q) <= 0.01 * tol)
                made.AddRange(AddCurves(p, {If(straight, CType(ln, CurveGeom), Fit.Interpolate(pts, Nothing, 3))}))
            Next
            CommitResult = NewFeature(Of WrapUnwrap)("UNWRAP", Nothing, made)
            CommittedList.AddRange(made)
        End Sub

        ''' <summary>
        ''' Where a point, carried onto the cone (or cylinder) along its normal, lands when the cone is rolled out
        ''' onto the plane that touches it: its distance from the apex stays, its angle about the axis from the
        ''' touching line (within half a turn) shrinks by the sine of the cone's half angle.
        ''' </summary>
        Private Shared Function Developed(ByVal s As RevolvedSurf, ByVal pl As PlaneSurf) As Func(Of V3, V3)
            Dim f = s.F
            ' (radius, height, angle) about the axis.
            Dim polar As Func(Of V3, V3) = Function(q)
                                               Dim l = f.ToLocal(q)
                                               Return New V3(Math.Sqrt(l.X * l.X + l.Y * l.Y), l.Z, Math.Atan2(l.Y, l.X))
                                           End Function
            Dim ln = DirectCast(s.Profile, LineGeom)
            Dim a = polar(ln.P0), b = polar(ln.P1)
            Dim len = Math.Sqrt((b.X - a.X) ^ 2 + (b.Y - a.Y) ^ 2)
            If len = 0 Then Throw New NXException("展开面的母线长度为零")
            ' The profile's unit direction in (radius, height): its radius part is the sine of the half angle.
            Dim er = (b.X - a.X) / len, ez = (b.Y - a.Y) / len
            Dim u0 = polar(pl.F.Origin).Z
            Dim radial = Math.Cos(u0) * f.X + Math.Sin(u0) * f.Y
            Dim tang = f.Z.Cross(radial)
            Dim e = er * radial + ez * f.Z
            Dim onLine As Func(Of Double, V3) = Function(sl) f.Origin + (a.X + sl * er) * radial + (a.Y + sl * ez) * f.Z
            Dim n = pl.F.Z
            Return Function(q)
                       Dim h = polar(q)
                       ' The foot on the cone: the distance along the profile from its start.
                       Dim sl = (h.X - a.X) * er + (h.Y - a.Y) * ez
                       Dim du = h.Z - u0
                       While du > Math.PI : du -= 2 * Math.PI : End While
                       While du <= -Math.PI : du += 2 * Math.PI : End While
                       Dim r As V3
                       If Math.Abs(er) < 0.000000000001 Then
                           r = onLine(sl) + ((a.X + sl * er) * du) * tang
                       Else
                           Dim apex = -a.X / er
                           Dim phi = du * er
                           r = onLine(apex) + (sl - apex) * (Math.Cos(phi) * e + Math.Sin(phi) * tang)
                       End If
                       Return r - (r - pl.F.Origin).Dot(n) * n
                   End Function
        End Function
    End Class

    ''' <summary>The builders whose results the stand-in records without reshaping the bodies.</summary>
    Partial Public Class [SweepAlongGuideBuilder]
        Protected Overrides Sub Build()
            Record(Of SweepAlongGuide)("SWEEP_ALONG_GUIDE")
        End Sub
        Public Function [GetFeature]() As SweepAlongGuide
            Return TryCast(CommitResult, SweepAlongGuide)
        End Function
    End Class
    Partial Public Class [DraftBuilder]
        Protected Overrides Sub Build()
            Record(Of BodyFeatureOf)("DRAFT")
        End Sub
    End Class

    Partial Public Class [FeatureBuilder]
        ''' <summary>Stand-in only: records a feature of this kind in the part (for builders whose geometry the stand-in does not make).</summary>
        Protected Sub Record(Of T As {Feature, New})(ByVal type As String)
            Dim feat = NewFeature(Of T)(type, Nothing, Nothing)
            CommitResult = feat
            CommittedList.Add(feat)
        End Sub
    End Class

End Namespace
