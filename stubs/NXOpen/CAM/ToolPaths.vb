' Stand-in for Siemens NX CAM: a plain tool path for an operation (rapid, engage, cut along its curves or down
' at its points, retract) and its CLSF text. Not the real product.

Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.IO
Imports NXOpen.Geom

Namespace Global.NXOpen.CAM

    Friend Module ToolPaths

        Private Function Builder(ByVal op As Operation) As String
            Return If(TypeOf op Is PlanarMilling, "PlanarMillingBuilder", "SurfaceContourBuilder")
        End Function

        ''' <summary>The tool axis: the Z of the machine coordinate system above the operation, else absolute Z.</summary>
        Public Function Axis(ByVal op As Operation) As V3
            Dim g As CAMObject = op.ParentIn(CAMSetup.View.Geometry)
            While g IsNot Nothing
                Dim cs = TryCast(g.ParamValue("MillOrientGeomBuilder.Mcs"), CartesianCoordinateSystem)
                If cs IsNot Nothing Then Return cs.Frame.Z
                g = g.ParentIn(CAMSetup.View.Geometry)
            End While
            Return New V3(0, 0, 1)
        End Function

        ''' <summary>The cut depth below the drive geometry: the text depth, less the part stock.</summary>
        Public Function Depth(ByVal op As Operation) As Double
            Dim b = Builder(op)
            Dim d = op.ParamNumber(b & ".CutParameters.TextDepth.Value", 0) - op.ParamNumber(b & ".CutParameters.PartStock.Value", 0)
            Dim g As Double
            If d = 0 AndAlso op.GripValues.TryGetValue("Depth", g) Then d = g
            Return d
        End Function

        Public Function Feed(ByVal op As Operation, ByVal which As String, ByVal dflt As Double) As Double
            Dim v = op.ParamNumber(Builder(op) & ".FeedsBuilder." & which & ".Value", 0)
            Dim g As Double
            If v <= 0 AndAlso op.GripValues.TryGetValue(which.Replace("Builder", ""), g) Then v = g
            Return If(v > 0, v, dflt)
        End Function

        Public Sub Generate(ByVal op As Operation)
            op.Path.Clear()
            Dim a = Axis(op)
            ' A tool axis a GRIP program gave the operation.
            If op.GripValues.ContainsKey("AxisX") Then a = New V3(op.GripValues("AxisX"), op.GripValues("AxisY"), op.GripValues("AxisZ")).Unit()
            Dim dep = Depth(op)
            Dim clear = 10.0
            If op.GripValues.ContainsKey("Clearance") AndAlso op.GripValues("Clearance") > 0 Then clear = op.GripValues("Clearance")
            Dim cut = Feed(op, "FeedCutBuilder", 250), eng = Feed(op, "FeedEngageBuilder", cut), ret = Feed(op, "FeedRetractBuilder", cut)
            Dim sets = CamDrives.PartSets(op)
            If sets.Count > 0 Then
                PlanarPath(op, sets, clear, eng, cut, ret)
                Return
            End If
            Dim flows = CamDrives.FlowSections(op)
            If flows.Count >= 2 Then
                StreamlinePath(op, flows(0), flows(1), a, clear, eng, cut, ret)
                Return
            End If
            Dim geo = op.GeometryTags.Select(Function(t) TryCast(TaggedObject.Find(t), NXObject)).Where(Function(o) o IsNot Nothing).ToList()
            Dim curves As New List(Of CurveGeom)
            For Each o In geo
                If TypeOf o Is Curve AndAlso DirectCast(o, Curve).Geom IsNot Nothing Then curves.Add(DirectCast(o, Curve).Geom)
                If TypeOf o Is Edge AndAlso DirectCast(o, Edge).Geom IsNot Nothing Then curves.Add(DirectCast(o, Edge).Geom)
            Next
            Dim drilling = op.Subtype.ToUpperInvariant().Contains("DRILL")
            Dim arcs = If(drilling, geo.OfType(Of Arc)().Where(Function(x) TypeOf x.Geom Is ArcGeom).ToList(), New List(Of Arc))
            If drilling Then curves.Clear()
            For Each ch In SectionChain.Build(curves, 0.01)
                Dim pts As New List(Of V3)
                For Each c In ch.Curves
                    Dim s = c.SamplePoints(0.01, 2)
                    If pts.Count > 0 Then s.RemoveAt(0)
                    pts.AddRange(s)
                Next
                Pass(op, pts.Select(Function(p) p - dep * a).ToList(), a, Function(p) p + (clear + dep) * a, eng, cut, ret)
            Next
            ' Points and the centres of circles: down to the depth and back (drilling). A drill program that gave
            ' the top plane and the tool axis starts each hole on that plane; one that asked for the arcs' normals
            ' drills each circle along its own axis (turned to the operation's side).
            Dim holes = geo.OfType(Of Point)().Select(Function(x) Tuple.Create(x.Pos, a)).Concat(arcs.Select(Function(x) DirectCast(x.Geom, ArcGeom)).Select(Function(x) Tuple.Create(x.Center, If(op.GripValues.ContainsKey("AxisOfArcs"), If(x.F.Z.Dot(a) < 0, -x.F.Z, x.F.Z), a))))
            Dim g = op.GripValues
            Dim hasTop = g.ContainsKey("TopX")
            Dim top = If(hasTop, New V3(g("TopX"), g("TopY"), g("TopZ")), New V3())
            For Each h In holes
                Dim ha = h.Item2
                Dim pt = If(hasTop, h.Item1 - (h.Item1 - top).Dot(ha) * ha, h.Item1)
                Add(op, 0, 0, pt + clear * ha, ha)
                Add(op, 1, eng, pt - dep * ha, ha)
                Add(op, 3, ret, pt + clear * ha, ha)
            Next
        End Sub

        ''' <summary>One pass: rapid to the clearance over its start, engage, cut along it, retract to the clearance.</summary>
        Private Sub Pass(ByVal op As Operation, ByVal pts As List(Of V3), ByVal a As V3, ByVal clearOf As Func(Of V3, V3), ByVal eng As Double, ByVal cut As Double, ByVal ret As Double)
            If pts.Count = 0 Then Return
            Add(op, 0, 0, clearOf(pts(0)), a)
            Add(op, 1, eng, pts(0), a)
            For i = 1 To pts.Count - 1
                Add(op, 2, cut, pts(i), a)
            Next
            Add(op, 3, ret, clearOf(pts(pts.Count - 1)), a)
        End Sub

        ''' <summary>Where the line through p along a meets the plane (p itself when the plane is missing or parallel).</summary>
        Private Function AlongTo(ByVal p As V3, ByVal a As V3, ByVal pl As Plane) As V3
            If pl Is Nothing Then Return p
            Dim n = ToV3(pl.Normal).Unit()
            Dim an = a.Dot(n)
            If Math.Abs(an) < 0.000000001 Then Return p
            Return p + ((ToV3(pl.Origin) - p).Dot(n) / an) * a
        End Function

        ''' <summary>The points along a chain, closed chains back to their start.</summary>
        Private Function ChainPoints(ByVal ch As SectionChain) As List(Of V3)
            Dim pts = ch.Polygon(0.01)
            If ch.Closed AndAlso pts.Count > 1 Then pts.Add(pts(0))
            Return pts
        End Function

        ''' <summary>
        ''' Planar milling: each part boundary set, its curves brought onto the set's plane along the tool axis, is cut
        ''' at each cut level from that plane down to the floor plane (levels the common depth apart, the last one
        ''' the floor stock above the floor); rapids go to the clearance plane.
        ''' </summary>
        Private Sub PlanarPath(ByVal op As Operation, ByVal sets As List(Of BoundarySetPlanarMill), ByVal clear As Double, ByVal eng As Double, ByVal cut As Double, ByVal ret As Double)
            Dim pm = CamDrives.Held(Of PlanarMillingBuilder)(op)
            Dim a As V3
            If pm.ToolAxisFix.Vector IsNot Nothing Then
                a = ToV3(pm.ToolAxisFix.Vector.Vector).Unit()
            ElseIf sets(0).Plane IsNot Nothing Then
                a = ToV3(sets(0).Plane.Normal).Unit()
            Else
                a = Axis(op)
            End If
            Dim floor = pm.Geometry.FloorPlane
            Dim clearPlane = pm.NonCuttingBuilder.ClearanceBuilder.PlaneXform
            Dim common = pm.CutLevel.CommonDepth.Value
            Dim floorStock = pm.CutParameters.FloorStock.Value
            Dim clearOf As Func(Of V3, V3) = Function(p)
                                                 Dim q = AlongTo(p, a, clearPlane)
                                                 Return If(clearPlane IsNot Nothing AndAlso (q - p).Dot(a) > 0, q, p + clear * a)
                                             End Function
            For Each s In sets
                For Each ch In SectionChain.Build(s.Curves().Where(Function(c) c.Geom IsNot Nothing).Select(Function(c) c.Geom).ToList(), 0.01)
                    Dim pts = ChainPoints(ch).Select(Function(p) AlongTo(p, a, s.Plane)).ToList()
                    Dim total = If(floor Is Nothing, 0.0, (pts(0) - AlongTo(pts(0), a, floor)).Dot(a)) - floorStock
                    Dim levels As New List(Of Double)
                    If common > 0 AndAlso total > common Then
                        For k = 1 To CInt(Math.Ceiling(total / common - 0.000001)) - 1
                            levels.Add(k * common)
                        Next
                    End If
                    levels.Add(Math.Max(total, 0))
                    For Each d In levels
                        Pass(op, pts.Select(Function(p) p - d * a).ToList(), a, clearOf, eng, cut, ret)
                    Next
                Next
            Next
        End Sub

        ''' <summary>Points at equal steps along a polyline (count points, its ends included).</summary>
        Private Function Resample(ByVal pts As List(Of V3), ByVal count As Integer) As List(Of V3)
            Dim cum As New List(Of Double) From {0}
            For i = 1 To pts.Count - 1
                cum.Add(cum(i - 1) + pts(i).Dist(pts(i - 1)))
            Next
            Dim total = cum(cum.Count - 1)
            Dim res As New List(Of V3)
            Dim j = 1
            For k = 0 To count - 1
                Dim s = total * k / (count - 1)
                While j < pts.Count - 1 AndAlso cum(j) < s
                    j += 1
                End While
                If pts.Count = 1 OrElse total = 0 Then res.Add(pts(0)) : Continue For
                Dim seg = cum(j) - cum(j - 1)
                Dim f = If(seg > 0, (s - cum(j - 1)) / seg, 0)
                res.Add(pts(j - 1) + f * (pts(j) - pts(j - 1)))
            Next
            Return res
        End Function

        ''' <summary>
        ''' Streamline (flow curve) drive: passes across the cut area from the first flow curve to the second, each
        ''' pass the blend of the two at its fraction (the step extents reach past them by their percentages); the
        ''' passes are the stepover distance apart, or only the extents when intermediate paths are left out.
        ''' </summary>
        Private Sub StreamlinePath(ByVal op As Operation, ByVal s0 As Section, ByVal s1 As Section, ByVal a As V3, ByVal clear As Double, ByVal eng As Double, ByVal cut As Double, ByVal ret As Double)
            Dim dp = CamDrives.Held(Of DPMItpBuilder)(op)
            Dim sc = CamDrives.Held(Of SurfaceContourBuilder)(op)
            Dim c0 = s0.Chains(), c1 = s1.Chains()
            If c0.Count = 0 OrElse c1.Count = 0 Then Return
            Dim p0 = ChainPoints(c0(0)), p1 = ChainPoints(c1(0))
            Dim n = Math.Min(Math.Max(Math.Max(p0.Count, p1.Count), 2), 2000)
            Dim r0 = Resample(p0, n), r1 = Resample(p1, n)
            If c0(0).Closed AndAlso c1(0).Closed Then
                ' The second loop started at the point nearest the first one's start and run the same way round.
                Dim ring = r1.Take(n - 1).ToList()
                Dim j = Enumerable.Range(0, ring.Count).OrderBy(Function(i) ring(i).Dist(r0(0))).First()
                Dim fwd = ring.Skip(j).Concat(ring.Take(j)).ToList()
                Dim bwd = New List(Of V3) From {fwd(0)}
                bwd.AddRange(fwd.Skip(1).Reverse())
                Dim q = (n - 1) \ 4
                r1 = If(fwd(q).Dist(r0(q)) <= bwd(q).Dist(r0(q)), fwd, bwd)
                r1.Add(r1(0))
            ElseIf r0(0).Dist(r1(0)) > r0(0).Dist(r1(n - 1)) Then
                r1.Reverse()
            End If
            Dim gap = Enumerable.Range(0, n).Max(Function(i) r0(i).Dist(r1(i)))
            Dim t0 = -dp.TrimExtendBuilder.StartStep / 100.0, t1 = 1 + dp.TrimExtendBuilder.EndStep / 100.0
            Dim passes As Integer
            If dp.StepoverBuilder.StepoverType = StepoverBuilder.StepoverTypes.EliminateIntermediatePaths Then
                passes = Math.Max(dp.StepoverBuilder.NumberOfStepovers, 0) + 1
            Else
                Dim stepDist = dp.StepoverBuilder.DistanceBuilder.Value
                passes = If(stepDist > 0, CInt(Math.Min(Math.Ceiling(gap * (t1 - t0) / stepDist - 0.000001), 1000)), 1)
            End If
            passes = Math.Max(passes, 1)
            Dim clearPlane = sc.NonCuttingBuilder.TransferCommonClearanceBuilder.PlaneXform
            Dim clearOf As Func(Of V3, V3) = Function(p)
                                                 Dim q = AlongTo(p, a, clearPlane)
                                                 Return If(clearPlane IsNot Nothing AndAlso (q - p).Dot(a) > 0, q, p + clear * a)
                                             End Function
            For k = 0 To passes
                Dim t = t0 + (t1 - t0) * k / passes
                Pass(op, Enumerable.Range(0, n).Select(Function(i) r0(i) + t * (r1(i) - r0(i))).ToList(), a, clearOf, eng, cut, ret)
            Next
        End Sub

        Private Sub Add(ByVal op As Operation, ByVal kind As Integer, ByVal feed As Double, ByVal p As V3, ByVal a As V3)
            op.Path.Add(New ToolPathMove With {.Kind = kind, .Feed = feed, .P = op.Placement.Apply(p), .A = op.Placement.ApplyVec(a).Unit()})
        End Sub

        Private Function N(ByVal d As Double) As String
            Return d.ToString("0.0000", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' CLSF_STANDARD text: TOOL PATH/name,TOOL,tool; TLDATA; MSYS; then RAPID and GOTO/x,y,z,i,j,k moves with a
        ''' FEDRAT/MMPM,f line wherever the feed changes; END-OF-PATH.
        ''' </summary>
        Public Sub WriteClsf(ByVal op As Operation, ByVal sw As TextWriter)
            Dim tool = op.ParentIn(CAMSetup.View.MachineTool)
            Dim toolName = If(tool Is Nothing, "NONE", tool.Name)
            sw.WriteLine("TOOL PATH/" & op.Name & ",TOOL," & toolName)
            Dim dia = If(tool Is Nothing, 0, tool.ParamNumber("MillToolBuilder.TlDiameterBuilder.Value", tool.ParamNumber("DrillStdToolBuilder.TlDiameterBuilder.Value", 0)))
            Dim rad = If(tool Is Nothing, 0, tool.ParamNumber("MillToolBuilder.TlCor1RadBuilder.Value", 0))
            Dim len = If(tool Is Nothing, 0, tool.ParamNumber("MillToolBuilder.TlHeightBuilder.Value", 0))
            sw.WriteLine("TLDATA/MILL," & N(dia) & "," & N(rad) & "," & N(len) & ",0.0000,0.0000")
            sw.WriteLine("MSYS/0.0000,0.0000,0.0000,1.0000000,0.0000000,0.0000000,0.0000000,1.0000000,0.0000000")
            sw.WriteLine("PAINT/PATH")
            sw.WriteLine("PAINT/SPEED,10")
            Dim lastFeed = -1.0
            For Each m In op.Path
                If m.Kind = 0 Then
                    sw.WriteLine("PAINT/COLOR,186")
                    sw.WriteLine("RAPID")
                    lastFeed = -1
                ElseIf m.Feed <> lastFeed Then
                    sw.WriteLine("PAINT/COLOR," & If(m.Kind = 2, "42", "37"))
                    sw.WriteLine("FEDRAT/MMPM," & N(m.Feed))
                    lastFeed = m.Feed
                End If
                sw.WriteLine("GOTO/" & N(m.P.X) & "," & N(m.P.Y) & "," & N(m.P.Z) & "," & m.A.X.ToString("0.0000000", CultureInfo.InvariantCulture) & "," & m.A.Y.ToString("0.0000000", CultureInfo.InvariantCulture) & "," & m.A.Z.ToString("0.0000000", CultureInfo.InvariantCulture))
            Next
            sw.WriteLine("PAINT/SPEED,10")
            sw.WriteLine("PAINT/TOOL,NOMORE")
            sw.WriteLine("END-OF-PATH")
        End Sub
    End Module

End Namespace
