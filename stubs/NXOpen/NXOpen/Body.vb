' Stand-in for Siemens NX (NXOpen .NET API): a solid or sheet body (UF_solid_type, body subtype): its faces and edges. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen

    Partial Public Class [Body]
        Inherits Global.NXOpen.DisplayableObject

        ''' <summary>Stand-in only: a sheet body (open faces) rather than a solid.</summary>
        Public Property IsSheetBody As Boolean
        Public Property FaceTags As New List(Of Tag)
        Public Property EdgeTags As New List(Of Tag)

        Public Function [GetFaces]() As Global.NXOpen.Face()
            Return FaceTags.Select(Function(t) TryCast(TaggedObject.Find(t), Face)).Where(Function(f) f IsNot Nothing).ToArray()
        End Function
        Public Function [GetEdges]() As Global.NXOpen.Edge()
            Return EdgeTags.Select(Function(t) TryCast(TaggedObject.Find(t), Edge)).Where(Function(e) e IsNot Nothing).ToArray()
        End Function

        Protected Friend Overrides ReadOnly Property UFType As Integer
            Get
                Return Global.NXOpen.UF.UFConstants.UF_solid_type
            End Get
        End Property

        ''' <summary>Moving a body moves its faces and edges.</summary>
        Protected Friend Overrides Function TransformBy(ByVal x As Xf) As Boolean
            For Each f In GetFaces() : f.TransformBy(x) : Next
            For Each e In GetEdges() : e.TransformBy(x) : Next
            Return True
        End Function

        ''' <summary>Deleting a body deletes its faces and edges.</summary>
        Protected Friend Overrides Sub OnDelete()
            MyBase.OnDelete()
            Dim p = TryCast(OwningPart, Part)
            If p Is Nothing Then Return
            For Each f In GetFaces() : p.DeleteObject(f) : Next
            For Each e In GetEdges() : p.DeleteObject(e) : Next
        End Sub

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("body", IsSheetBody)
            w.WriteLine("bodyfaces", FaceTags.ToArray())
            w.WriteLine("bodyedges", EdgeTags.ToArray())
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            Select Case key
                Case "body" : IsSheetBody = values(0) = "1"
                Case "bodyfaces" : FaceTags = values.Select(Function(v) r.ToTag(v)).ToList()
                Case "bodyedges" : EdgeTags = values.Select(Function(v) r.ToTag(v)).ToList()
                Case Else : Return False
            End Select
            Return True
        End Function

        ' ---- stand-in only: building bodies ----

        ''' <summary>
        ''' A body in part p from face surfaces and edges; each edge names the indexes of the faces it
        ''' bounds. Faces and edges become objects of the part.
        ''' </summary>
        Public Shared Function Build(ByVal p As Part, ByVal surfaces As IList(Of SurfaceGeom), ByVal edges As IList(Of KeyValuePair(Of CurveGeom, Integer())), ByVal sheet As Boolean) As Body
            Dim b As New Body With {.IsSheetBody = sheet}
            p.AddObject(b)
            Dim faces As New List(Of Face)
            For Each s In surfaces
                Dim f As New Face With {.Surf = s, .BodyTag = b.Tag}
                p.AddObject(f)
                faces.Add(f)
                b.FaceTags.Add(f.Tag)
            Next
            For Each kv In edges
                Dim e As New Edge With {.Geom = kv.Key, .BodyTag = b.Tag}
                p.AddObject(e)
                b.EdgeTags.Add(e.Tag)
                For Each i In kv.Value
                    e.FaceTags.Add(faces(i).Tag)
                    faces(i).EdgeTags.Add(e.Tag)
                Next
            Next
            Return b
        End Function

        ''' <summary>A sheet body of one face (a plane piece, a cylinder, a cone, a tyre side wall ...), edged by its uv box.</summary>
        Public Shared Function Sheet(ByVal p As Part, ByVal s As SurfaceGeom) As Body
            Return Build(p, {s}, Iso.BoxEdges(s).Select(Function(c) New KeyValuePair(Of CurveGeom, Integer())(c, {0})).ToList(), True)
        End Function

        ''' <summary>
        ''' A closed loop of touching curves swept along dir from distance d0 to d1: a side face per curve,
        ''' a planar cap at each end (bounded by the loop) and the edges between them; normals point out.
        ''' </summary>
        Public Shared Function Extrude(ByVal p As Part, ByVal loopCurves As IList(Of CurveGeom), ByVal dir As V3, ByVal d0 As Double, ByVal d1 As Double) As Body
            Dim d = dir.Unit()
            ' The loop as a polygon, for its plane and turning sense about d.
            Dim poly As New List(Of V3)
            For Each c In loopCurves
                Dim pts = c.SamplePoints(0.001 * Math.Max(1, c.TotalLength()), 2)
                poly.AddRange(pts.Take(pts.Count - 1))
            Next
            Dim nrm As New V3()
            For i = 0 To poly.Count - 1
                nrm = nrm + poly(i).Cross(poly((i + 1) Mod poly.Count))
            Next
            Dim ccw = nrm.Dot(d) > 0
            Dim centre = poly.Aggregate(New V3(), Function(a, q) a + q) / Math.Max(1, poly.Count)
            Dim capFrame = If(nrm.Length() > 0, Frame.FromZ(centre, nrm), Frame.FromZ(centre, d))
            Dim surfaces As New List(Of SurfaceGeom)
            For Each c In loopCurves
                surfaces.Add(New ExtrudedSurf(c, d, d0, d1) With {.Reversed = Not ccw})
            Next
            Dim uvLoop = poly.Select(Function(q) capFrame.ToLocal(q)).Select(Function(l) New V3(l.X, l.Y, 0)).ToList()
            For Each dist In {d0, d1}
                Dim f = capFrame.Clone()
                f.Origin = f.Origin + dist * d
                ' The cap's plane is the loop's plane, moved along d: points of the loop land where x + dist d does.
                Dim cap As New PlaneSurf(f)
                Dim lp = poly.Select(Function(q) f.ToLocal(q + dist * d)).Select(Function(l) New V3(l.X, l.Y, 0)).ToList()
                cap.UMin = lp.Min(Function(q) q.X) : cap.UMax = lp.Max(Function(q) q.X)
                cap.VMin = lp.Min(Function(q) q.Y) : cap.VMax = lp.Max(Function(q) q.Y)
                cap.Loops.Add(lp)
                ' Outward: the start cap faces against d, the end cap along it.
                Dim outward = If(dist = d0, -d, d)
                cap.Reversed = f.Z.Dot(outward) < 0
                surfaces.Add(cap)
            Next
            Dim n = loopCurves.Count
            Dim edges As New List(Of KeyValuePair(Of CurveGeom, Integer()))
            For i = 0 To n - 1
                Dim c = loopCurves(i)
                edges.Add(New KeyValuePair(Of CurveGeom, Integer())(c.Transformed(Xf.Translation(d0 * d)), {i, n}))
                edges.Add(New KeyValuePair(Of CurveGeom, Integer())(c.Transformed(Xf.Translation(d1 * d)), {i, n + 1}))
                Dim s = c.StartPoint
                edges.Add(New KeyValuePair(Of CurveGeom, Integer())(New LineGeom(s + d0 * d, s + d1 * d), {(i + n - 1) Mod n, i}))
            Next
            Return Build(p, surfaces, edges, False)
        End Function
    End Class

End Namespace
