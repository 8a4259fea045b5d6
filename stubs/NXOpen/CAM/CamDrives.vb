' Stand-in for Siemens NX CAM: what an operation's builders hold when they are opened (the part and check
' boundaries start with one set for the code to fill; a streamline drive's flow curves are the edge loops that
' bound its cut area faces), and the drive geometry the operation's tool path follows. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.CAM

    Friend Module CamDrives

        ''' <summary>The builder of class T the object holds, Nothing when it has none (nothing is made).</summary>
        Public Function Held(Of T As Builder)(ByVal o As CAMObject) As T
            Dim b As Builder = Nothing
            If o Is Nothing OrElse Not o.Builders.TryGetValue(GetType(T), b) Then Return Nothing
            Return TryCast(b, T)
        End Function

        ''' <summary>A builder opened on a CAM object: the lists NX fills for a new builder.</summary>
        Public Sub Opened(ByVal b As Builder, ByVal o As CAMObject)
            Dim pm = TryCast(b, PlanarMillingBuilder)
            If pm IsNot Nothing Then
                If pm.PartBoundary.BoundaryList.Length = 0 Then pm.PartBoundary.BoundaryList.Append(New BoundarySetPlanarMill())
                If pm.CheckBoundary.BoundaryList.Items.Count = 0 Then pm.CheckBoundary.BoundaryList.Items.Add(New BoundarySetPlanarMill())
            End If
            Dim dp = TryCast(b, DPMItpBuilder)
            If dp IsNot Nothing AndAlso dp.FlowCurveList.Items.Count = 0 Then
                For Each edges In BoundaryLoops(CutAreaFaces(o)).Take(2)
                    Dim s As New Section()
                    s.AddToSection(New SelectionIntentRule() {New CurveDumbRule(edges)})
                    dp.FlowCurveList.Items.Add(s)
                Next
            End If
        End Sub

        ''' <summary>A builder committed: boundary sets left without members are not kept.</summary>
        Public Sub Committed(ByVal b As Builder)
            Dim pm = TryCast(b, PlanarMillingBuilder)
            If pm Is Nothing Then Return
            For Each l In New CamItemList() {pm.PartBoundary.BoundaryList, pm.CheckBoundary.BoundaryList}
                l.Items.RemoveAll(Function(x) TypeOf x Is BoundarySetPlanarMill AndAlso DirectCast(x, BoundarySetPlanarMill).BoundaryMemberList.Items.Count = 0)
            Next
        End Sub

        ''' <summary>The part boundary sets of a planar mill that hold curves.</summary>
        Public Function PartSets(ByVal o As CAMObject) As List(Of BoundarySetPlanarMill)
            Dim pm = Held(Of PlanarMillingBuilder)(o)
            If pm Is Nothing Then Return New List(Of BoundarySetPlanarMill)
            Return pm.PartBoundary.BoundaryList.Items.OfType(Of BoundarySetPlanarMill)().Where(Function(s) s.Curves().Count > 0).ToList()
        End Function

        ''' <summary>The flow curves of a contour operation driven by a streamline or flow cut drive.</summary>
        Public Function FlowSections(ByVal o As CAMObject) As List(Of Section)
            Dim sc = Held(Of SurfaceContourBuilder)(o)
            Dim dp = Held(Of DPMItpBuilder)(o)
            If sc Is Nothing OrElse dp Is Nothing Then Return New List(Of Section)
            If sc.DriveMethod <> SurfaceContourBuilder.DriveMethodTypes.DPMItp AndAlso sc.DriveMethod <> SurfaceContourBuilder.DriveMethodTypes.FlowCut Then Return New List(Of Section)
            Return dp.FlowCurveList.Items.OfType(Of Section)().Where(Function(s) s.GetObjects().Count > 0).ToList()
        End Function

        ''' <summary>The drive geometry: a planar mill's part boundary curves, else a streamline drive's flow curves (empty when neither).</summary>
        Public Function Drive(ByVal o As CAMObject) As List(Of NXObject)
            Dim res As List(Of NXObject) = PartSets(o).SelectMany(Function(s) s.Curves()).Cast(Of NXObject)().Distinct().ToList()
            If res.Count = 0 Then res = FlowSections(o).SelectMany(Function(s) s.GetObjects()).Distinct().ToList()
            Return res
        End Function

        ''' <summary>The faces of the object's cut area (its contour builder's cut area geometry sets).</summary>
        Private Function CutAreaFaces(ByVal o As CAMObject) As List(Of Face)
            Dim sc = Held(Of SurfaceContourBuilder)(o)
            If sc Is Nothing Then Return New List(Of Face)
            Return sc.CutAreaGeometry.GeometryList.Items.OfType(Of GeometrySet)().SelectMany(Function(g) g.ScCollector.Faces()).Distinct().ToList()
        End Function

        ''' <summary>
        ''' The edges that bound a set of faces (used by one face of the set only), grouped into connected loops,
        ''' longest first. A band of wall faces gives its top and its bottom loop.
        ''' </summary>
        Public Function BoundaryLoops(ByVal faces As List(Of Face)) As List(Of List(Of Edge))
            Dim uses As New Dictionary(Of Edge, Integer)
            For Each f In faces
                For Each e In f.GetEdges()
                    If e Is Nothing OrElse e.Geom Is Nothing Then Continue For
                    uses(e) = If(uses.ContainsKey(e), uses(e), 0) + 1
                Next
            Next
            Const tol = 0.01
            Dim groups As New List(Of List(Of Edge))
            For Each e In uses.Where(Function(kv) kv.Value = 1).Select(Function(kv) kv.Key)
                Dim ends = {e.Geom.StartPoint, e.Geom.EndPoint}
                Dim touching = groups.Where(Function(g) g.Any(Function(x) ends.Any(Function(p) p.Dist(x.Geom.StartPoint) <= tol OrElse p.Dist(x.Geom.EndPoint) <= tol))).ToList()
                Dim merged As New List(Of Edge)
                For Each g In touching
                    merged.AddRange(g)
                    groups.Remove(g)
                Next
                merged.Add(e)
                groups.Add(merged)
            Next
            Return groups.OrderByDescending(Function(g) g.Sum(Function(x) x.Geom.TotalLength())).ToList()
        End Function
    End Module

End Namespace
