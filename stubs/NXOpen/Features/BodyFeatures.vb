' Stand-in for Siemens NX (NXOpen.Features): the face and body builders: offset faces, thicken a sheet, trim a
' body by faces, datum planes, unwrap curves from a cone onto its tangent plane; sweeps, swept, N-sided surfaces, drafts and booleans are recorded
' as features of the bodies they name (the stand-in does not reshape those bodies). Not the real product.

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
        ''' <summary>The face's surface moved by d along its normal at the middle of its uv box (exact for planes).</summary>
        Public Function OffsetSurf(ByVal s As SurfaceGeom, ByVal d As Double) As SurfaceGeom
            Dim n = s.Normal(0.5 * (s.UMin + s.UMax), 0.5 * (s.VMin + s.VMax))
            Return s.Transformed(Xf.Translation(d * n))
        End Function
    End Module

    Partial Public Class [OffsetFaceBuilder]
        ''' <summary>Each face moves along its normal by the distance.</summary>
        Protected Overrides Sub Build()
            Dim d = Value(Distance.RightHandSide)
            Dim faces = FaceCollector.Faces()
            If faces.Count = 0 Then Throw New NXException("没有要偏置的面")
            For Each f In faces
                Dim n = f.Surf.Normal(0.5 * (f.Surf.UMin + f.Surf.UMax), 0.5 * (f.Surf.VMin + f.Surf.VMax))
                f.Surf = OffsetSurf(f.Surf, d)
                Dim b = f.GetBody()
                If b IsNot Nothing AndAlso TypeOf f.Surf Is PlaneSurf Then TrimBody2Builder.SideFacesTo(b, f, n, f.Surf.Point(0, 0))
            Next
            Dim bodies = faces.Select(Function(f) f.GetBody()).Where(Function(b) b IsNot Nothing).Distinct().ToList()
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
        ''' Each target body's cap face on the side the tool faces' normal points to (the other side when ReverseDirection)
        ''' are replaced by the tool surface bounded by the cap's loops carried onto it along the cap normal.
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
                For Each cap In b.GetFaces().Where(Function(f) TypeOf f.Surf Is PlaneSurf AndAlso f.Surf.Loops.Count > 0).ToList()
                    Dim pl = DirectCast(cap.Surf, PlaneSurf)
                    Dim n = pl.Normal(0, 0)
                    Dim c = pl.F.ToAbs(New V3(pl.Loops(0).Average(Function(q) q.X), pl.Loops(0).Average(Function(q) q.Y), 0))
                    Dim sf = -1, su = 0.0, sv = 0.0
                    Dim hit = Ops.ProjectPoint(c, surfs, n, sf, su, sv)
                    If Not hit.HasValue Then Continue For
                    Dim tool = surfs(sf)
                    ' The material on the side the tool's normal points to goes (the other side when reversed):
                    ' the cap facing that side is replaced.
                    Dim beyond = n.Dot(tool.Normal(su, sv)) > 0
                    If beyond = BooleanTool.ReverseDirection Then Continue For
                    Dim loops As New List(Of List(Of V3))
                    For Each lp In pl.Loops
                        Dim uv As New List(Of V3)
                        For Each q In lp
                            Dim qq = Ops.ProjectPoint(pl.F.ToAbs(q), {tool}, n, 0, su, sv)
                            If qq.HasValue Then uv.Add(New V3(su, sv, 0))
                        Next
                        If uv.Count > 2 Then loops.Add(uv)
                    Next
                    If loops.Count = 0 Then Continue For
                    Dim ns = tool.Transformed(New Xf())
                    ns.Loops = loops
                    ns.Reversed = (ns.Normal(su, sv).Dot(n) < 0) <> tool.Reversed
                    cap.Surf = ns
                    made.Add(cap)
                    ' The side faces swept along the cap normal now end at the tool (at the cap's centre).
                    SideFacesTo(b, cap, n, hit.Value)
                Next
            Next
            Dim feat = NewFeature(Of TrimBody2)("TRIM_BODY", Nothing, Nothing)
            feat.TrimmedFaceTags.AddRange(made.Select(Function(f) f.Tag))
            CommitResult = feat
            CommittedList.Add(feat)
        End Sub
        Public Function [GetFeature]() As TrimBody2
            Return TryCast(CommitResult, TrimBody2)
        End Function

        ''' <summary>The body's faces swept along n end at the point's height along n (their end towards the cap).</summary>
        Friend Shared Sub SideFacesTo(ByVal b As Body, ByVal cap As Face, ByVal n As V3, ByVal p As V3)
            For Each f In b.GetFaces()
                Dim e = TryCast(f.Surf, ExtrudedSurf)
                If e Is Nothing OrElse f Is cap OrElse Math.Abs(Math.Abs(e.D.Dot(n)) - 1) > 0.000001 Then Continue For
                Dim h = (p - e.Base.StartPoint).Dot(e.D)
                If e.D.Dot(n) > 0 Then e.VMax = h Else e.VMin = h
            Next
        End Sub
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
