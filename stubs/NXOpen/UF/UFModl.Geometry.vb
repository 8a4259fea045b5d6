' Stand-in for Siemens NX (NXOpen .NET API): the geometric UF_MODL calls: curve evaluation and sampling, points along curves,
' minimum distance, face evaluation and inversion, iso-curves, body/face/edge topology, transforms and modelling tolerances.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.UF

    Partial Public Class [UFModl]

        ' ---------------- curves ----------------

        ''' <summary>
        ''' Point, tangent (derivative along the normalised parameter), unit principal normal (towards the
        ''' centre of curvature), unit binormal, torsion and radius of curvature (0 where straight) at parm.
        ''' </summary>
        Public Sub [AskCurveProps](ByVal curve_id As Global.NXOpen.Tag, ByVal parm As Double, ByRef point As Double(), ByRef tangent As Double(), ByRef p_norm As Double(), ByRef b_norm As Double(), ByRef torsion As Double, ByRef rad_of_cur As Double)
            Dim c = CurveOf(curve_id)
            Dim t = c.TAt(parm)
            Dim p, tan, nrm, bin As V3
            c.Frenet(t, p, tan, nrm, bin, torsion, rad_of_cur)
            p.CopyTo(point)
            Call (c.Tangent(t) * (c.T1 - c.T0)).CopyTo(tangent)
            nrm.CopyTo(p_norm)
            bin.CopyTo(b_norm)
        End Sub

        ''' <summary>
        ''' Points along a curve: chords within ctol of the curve, tangents turning at most atol (radians)
        ''' between points, steps at most stol; a zero leaves that limit out. pts holds x, y, z per point.
        ''' </summary>
        Public Sub [AskCurvePoints](ByVal curve_id As Global.NXOpen.Tag, ByVal ctol As Double, ByVal atol As Double, ByVal stol As Double, ByRef numpts As Integer, ByRef pts As Double())
            Dim c = CurveOf(curve_id)
            If ctol <= 0 AndAlso atol <= 0 AndAlso stol <= 0 Then ctol = WorkPart().DistanceTolerance
            Dim ts = c.SampleParams(ctol, atol, stol)
            pts = ts.SelectMany(Function(t) c.Point(t).ToArr()).ToArray()
            numpts = ts.Count
        End Sub

        ''' <summary>The normalised parameter and the point of the curve nearest ref_pnt.</summary>
        Public Sub [AskCurveParm](ByVal curve_id As Global.NXOpen.Tag, ByVal ref_pnt As Double(), ByRef parameter As Double, ByRef curve_pnt As Double())
            Dim c = CurveOf(curve_id)
            Dim t As Double
            c.Closest(V3.FromArr(ref_pnt), t).CopyTo(curve_pnt)
            parameter = c.UOf(t)
        End Sub

        ''' <summary>
        ''' The point reached by walking offset along the curve from the projection of point, with the curve
        ''' (direction 1) or against it (-1); parameter is its normalised parameter. An error past the curve's end.
        ''' </summary>
        Public Sub [AskPointAlongCurve2](ByVal point As Double(), ByVal curve As Global.NXOpen.Tag, ByVal offset As Double, ByVal direction As Integer, ByVal tolerance As Double, ByRef point_along_curve As Double(), ByRef parameter As Double)
            Dim c = CurveOf(curve)
            Dim t0 As Double
            c.Closest(V3.FromArr(point), t0)
            Dim t = c.ParamAtLength(t0, offset, If(direction < 0, -1, 1))
            If Double.IsNaN(t) Then Throw New GeomException("沿曲线的距离超出曲线")
            c.Point(t).CopyTo(point_along_curve)
            parameter = c.UOf(t)
        End Sub

        ' ---------------- distance ----------------

        ''' <summary>Points, curves and faces making up an object (a body gives its faces and edges).</summary>
        Private Shared Sub Pieces(ByVal t As Global.NXOpen.Tag, ByVal guessGiven As Integer, ByVal guess As Double(), ByVal pts As List(Of V3), ByVal crvs As List(Of CurveGeom), ByVal srfs As List(Of SurfaceGeom))
            If t = Global.NXOpen.Tag.Null Then pts.Add(V3.FromArr(guess)) : Return
            Dim o = TaggedObject.Find(t)
            If TypeOf o Is Global.NXOpen.Point Then
                pts.Add(DirectCast(o, Global.NXOpen.Point).Pos)
            ElseIf TypeOf o Is Global.NXOpen.Curve OrElse TypeOf o Is Edge Then
                crvs.Add(CurveOf(t))
            ElseIf TypeOf o Is Face Then
                srfs.Add(DirectCast(o, Face).Surf)
                crvs.AddRange(DirectCast(o, Face).GetEdges().Select(Function(e) e.Geom))
            ElseIf TypeOf o Is Body Then
                srfs.AddRange(DirectCast(o, Body).GetFaces().Select(Function(f) f.Surf))
                crvs.AddRange(DirectCast(o, Body).GetEdges().Select(Function(e) e.Geom))
            ElseIf TypeOf o Is Global.NXOpen.Plane Then
                srfs.Add(DirectCast(o, Global.NXOpen.Plane).Surface())
            Else
                Throw New GeomException("不能测距的对象: " & CInt(t))
            End If
        End Sub

        ''' <summary>Nearest point of a face to p, or Nothing when the nearest surface point lies off the face.</summary>
        Private Shared Function OnFace(ByVal s As SurfaceGeom, ByVal p As V3) As V3?
            Dim u, v As Double
            Dim q = s.Closest(p, u, v)
            Return If(s.Contains(u, v), q, CType(Nothing, V3?))
        End Function

        ''' <summary>
        ''' The minimum distance between two objects (points, curves, edges, faces, bodies, planes); a Null tag
        ''' stands for the point given as its guess. The guesses of real objects are not needed here.
        ''' </summary>
        Public Sub [AskMinimumDist](ByVal object1 As Global.NXOpen.Tag, ByVal object2 As Global.NXOpen.Tag, ByVal guess1_given As Integer, ByVal guess1 As Double(), ByVal guess2_given As Integer, ByVal guess2 As Double(),
                                    ByRef min_dist As Double, ByRef pt_on_obj1 As Double(), ByRef pt_on_obj2 As Double())
            Dim p1 As New List(Of V3), c1 As New List(Of CurveGeom), s1 As New List(Of SurfaceGeom)
            Dim p2 As New List(Of V3), c2 As New List(Of CurveGeom), s2 As New List(Of SurfaceGeom)
            Pieces(object1, guess1_given, guess1, p1, c1, s1)
            Pieces(object2, guess2_given, guess2, p2, c2, s2)
            Dim best = Double.MaxValue, a As V3, b As V3
            Dim consider = Sub(x As V3, y As V3)
                               If x.Dist(y) < best Then best = x.Dist(y) : a = x : b = y
                           End Sub
            Dim t As Double
            ' Each pair of pieces, in both orders where the kinds differ.
            For Each x In p1
                For Each y In p2 : consider(x, y) : Next
                For Each cy In c2 : consider(x, cy.Closest(x, t)) : Next
                For Each sy In s2
                    Dim q = OnFace(sy, x)
                    If q.HasValue Then consider(x, q.Value)
                Next
            Next
            For Each cx In c1
                For Each y In p2 : consider(cx.Closest(y, t), y) : Next
                For Each cy In c2
                    Dim h = Ops.ClosestPair(cx, cy)
                    consider(cx.Point(h.T1), cy.Point(h.T2))
                Next
                For Each sy In s2
                    Dim tt, u, v As Double, pc, ps As V3
                    Ops.CurveSurfaceClosest(cx, sy, tt, u, v, pc, ps)
                    If sy.Contains(u, v) Then consider(pc, ps)
                Next
            Next
            For Each sx In s1
                For Each y In p2
                    Dim q = OnFace(sx, y)
                    If q.HasValue Then consider(q.Value, y)
                Next
                For Each cy In c2
                    Dim tt, u, v As Double, pc, ps As V3
                    Ops.CurveSurfaceClosest(cy, sx, tt, u, v, pc, ps)
                    If sx.Contains(u, v) Then consider(ps, pc)
                Next
                For Each sy In s2
                    ' Faces against faces: a grid of the first face's points against the second.
                    For i = 0 To 16
                        For j = 0 To 16
                            Dim uu = sx.UMin + (sx.UMax - sx.UMin) * i / 16, vv = sx.VMin + (sx.VMax - sx.VMin) * j / 16
                            If Not sx.Contains(uu, vv) Then Continue For
                            Dim x = sx.Point(uu, vv)
                            Dim q = OnFace(sy, x)
                            If q.HasValue Then consider(x, q.Value)
                        Next
                    Next
                Next
            Next
            If best = Double.MaxValue Then Throw New GeomException("无法计算最小距离")
            min_dist = best
            a.CopyTo(pt_on_obj1)
            b.CopyTo(pt_on_obj2)
        End Sub

        ' ---------------- faces ----------------

        Private Shared Function FaceOf(ByVal t As Global.NXOpen.Tag) As SurfaceGeom
            Return Live(Of Face)(t, "面").Surf
        End Function

        ''' <summary>Point, first and second derivatives in u and v, unit normal and the principal radii at (u, v).</summary>
        Public Sub [AskFaceProps](ByVal face As Global.NXOpen.Tag, ByVal param As Double(), ByRef point As Double(), ByRef u1 As Double(), ByRef v1 As Double(), ByRef u2 As Double(), ByRef v2 As Double(), ByRef unit_norm As Double(), ByRef radii As Double())
            Dim s = FaceOf(face)
            Dim u = param(0), v = param(1)
            Dim p, su, sv, suu, svv, suv As V3
            s.Eval(u, v, p, su, sv, suu, svv, suv)
            p.CopyTo(point) : su.CopyTo(u1) : sv.CopyTo(v1) : suu.CopyTo(u2) : svv.CopyTo(v2)
            s.Normal(u, v).CopyTo(unit_norm)
            Dim r = s.Radii(u, v)
            If radii Is Nothing OrElse radii.Length < 2 Then ReDim Preserve radii(1)
            radii(0) = r(0) : radii(1) = r(1)
        End Sub

        ''' <summary>The (u, v) and the point of the face nearest ref_pnt.</summary>
        Public Sub [AskFaceParm](ByVal face As Global.NXOpen.Tag, ByVal ref_pnt As Double(), ByRef parm As Double(), ByRef face_pnt As Double())
            Dim s = FaceOf(face)
            Dim u, v As Double
            s.Closest(V3.FromArr(ref_pnt), u, v).CopyTo(face_pnt)
            If parm Is Nothing OrElse parm.Length < 2 Then ReDim Preserve parm(1)
            parm(0) = u : parm(1) = v
        End Sub

        ''' <summary>The face's parameter box: u min, u max, v min, v max.</summary>
        Public Sub [AskFaceUvMinmax](ByVal face As Global.NXOpen.Tag, ByRef uv_min_max As Double())
            Dim s = FaceOf(face)
            If uv_min_max Is Nothing OrElse uv_min_max.Length < 4 Then ReDim Preserve uv_min_max(3)
            uv_min_max(0) = s.UMin : uv_min_max(1) = s.UMax : uv_min_max(2) = s.VMin : uv_min_max(3) = s.VMax
        End Sub

        ''' <summary>Origin and unit normal of a plane or of a planar face.</summary>
        Public Sub [AskPlane](ByVal plane_tag As Global.NXOpen.Tag, ByRef origin As Double(), ByRef normal As Double())
            Dim o = TaggedObject.Find(plane_tag)
            Dim pl As PlaneSurf = Nothing
            If TypeOf o Is Global.NXOpen.Plane Then pl = DirectCast(o, Global.NXOpen.Plane).Surface()
            If TypeOf o Is Face Then pl = TryCast(DirectCast(o, Face).Surf, PlaneSurf)
            If pl Is Nothing Then Throw New GeomException("不是平面: " & CInt(plane_tag))
            pl.F.Origin.CopyTo(origin)
            Call (If(pl.Reversed, -pl.F.Z, pl.F.Z)).CopyTo(normal)
        End Sub

        ''' <summary>Curves of the face at a constant u (uv_flag 1) or v (2) = parameter, as new curve objects.</summary>
        Public Sub [CreateIsocurve](ByVal face_tag As Global.NXOpen.Tag, ByVal uv_flag As Integer, ByVal parameter As Double, ByVal tolerance As Double, ByRef isocurve_id As Global.NXOpen.Tag(), ByRef isocurve_cnt As Integer)
            Dim s = FaceOf(face_tag)
            Dim g = Iso.IsoCurve(s, uv_flag = 1, parameter)
            If g Is Nothing Then
                isocurve_id = New Global.NXOpen.Tag() {}
            Else
                isocurve_id = {AddToWork(NewCurve(g)).Tag}
            End If
            isocurve_cnt = isocurve_id.Length
        End Sub

        ' ---------------- topology ----------------

        Public Sub [AskFaceBody](ByVal face_id As Global.NXOpen.Tag, ByRef body_id As Global.NXOpen.Tag)
            body_id = Live(Of Face)(face_id, "面").BodyTag
        End Sub
        Public Sub [AskBodyFaces](ByVal body_id As Global.NXOpen.Tag, ByRef face_list As Global.NXOpen.Tag())
            face_list = Live(Of Body)(body_id, "体").GetFaces().Select(Function(f) f.Tag).ToArray()
        End Sub
        Public Sub [AskBodyEdges](ByVal body_id As Global.NXOpen.Tag, ByRef edge_list As Global.NXOpen.Tag())
            edge_list = Live(Of Body)(body_id, "体").GetEdges().Select(Function(e) e.Tag).ToArray()
        End Sub
        Public Sub [AskFaceEdges](ByVal face_id As Global.NXOpen.Tag, ByRef edge_list As Global.NXOpen.Tag())
            edge_list = Live(Of Face)(face_id, "面").GetEdges().Select(Function(e) e.Tag).ToArray()
        End Sub
        Public Sub [AskEdgeFaces](ByVal edge_id As Global.NXOpen.Tag, ByRef face_list As Global.NXOpen.Tag())
            face_list = Live(Of Edge)(edge_id, "边").GetFaces().Select(Function(f) f.Tag).ToArray()
        End Sub
        ''' <summary>5601 for a solid body, 5602 for a sheet body.</summary>
        Public Sub [AskBodyType](ByVal body_id As Global.NXOpen.Tag, ByRef body_type As Integer)
            body_type = If(Live(Of Body)(body_id, "体").IsSheetBody, 5602, 5601)
        End Sub

        ''' <summary>The end points of an edge; vertex_count 1 for a closed edge, else 2.</summary>
        Public Sub [AskEdgeVerts](ByVal edge As Global.NXOpen.Tag, ByRef point1 As Double(), ByRef point2 As Double(), ByRef vertex_count As Integer)
            Dim g = Live(Of Edge)(edge, "边").Geom
            g.StartPoint.CopyTo(point1)
            g.EndPoint.CopyTo(point2)
            vertex_count = If(g.IsClosed(), 1, 2)
        End Sub

        ''' <summary>A curve object with the edge's geometry.</summary>
        Public Sub [CreateCurveFromEdge](ByVal edge_id As Global.NXOpen.Tag, ByRef ugcrv_id As Global.NXOpen.Tag)
            ugcrv_id = AddToWork(NewCurve(Live(Of Edge)(edge_id, "边").Geom.Transformed(New Xf()))).Tag
        End Sub

        ' ---------------- transforms and tolerances ----------------

        ''' <summary>Moves the objects in place by a 16-value (UF_MTX4) matrix.</summary>
        Public Sub [TransformEntities](ByVal n_entities As Integer, ByVal entities As Global.NXOpen.Tag(), ByVal matrix As Double())
            Dim x = Xf.FromRows(matrix)
            For i = 0 To n_entities - 1
                If Not Live(Of NXObject)(entities(i), "对象").TransformBy(x) Then Throw New GeomException("对象不能变换: " & CInt(entities(i)))
            Next
        End Sub

        Public Sub [AskDistanceTolerance](ByRef tolerance As Double)
            tolerance = WorkPart().DistanceTolerance
        End Sub
        ''' <summary>A tolerance that is not positive is refused; the old one stays.</summary>
        Public Sub [SetDistanceTolerance](ByRef tolerance As Double)
            If tolerance <= 0 Then Return
            WorkPart().DistanceTolerance = tolerance
        End Sub
        ''' <summary>Angle tolerance in degrees.</summary>
        Public Sub [AskAngleTolerance](ByRef tolerance As Double)
            tolerance = WorkPart().AngleTolerance
        End Sub
        Public Sub [SetAngleTolerance](ByRef tolerance As Double)
            If tolerance <= 0 Then Return
            WorkPart().AngleTolerance = tolerance
        End Sub
    End Class

End Namespace
