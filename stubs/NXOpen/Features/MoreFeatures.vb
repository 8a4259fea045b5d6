' Stand-in for Siemens NX (NXOpen.Features): offset surfaces (offset copies of faces as a sheet), studio splines
' through their constraint points or edited at a new degree, unite booleans (the tool's faces join the target body); swept and N-sided
' surfaces are recorded. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.Features

    Partial Public Class [FaceSets]
        Inherits Global.NXOpen.TaggedObject
        Friend ReadOnly Items As New List(Of Object)
        Public Sub [Append](ByVal faceSet As Global.NXOpen.GeometricUtilities.FaceSetOffset)
            Items.Add(faceSet)
        End Sub
    End Class

    Partial Public Class [OffsetSurfaceBuilder]
        ''' <summary>Each face set's faces, copied and moved along their normals by its offset (flipped by ItemFlipFlag), as one sheet body.</summary>
        Protected Overrides Sub Build()
            Dim p = BuilderPart()
            Dim surfaces As New List(Of SurfaceGeom)
            For Each fs In FaceSets.Items.OfType(Of Global.NXOpen.GeometricUtilities.FaceSetOffset)()
                Dim d = Value(fs.Offset.RightHandSide)
                If fs.ItemFlipFlag Then d = -d
                If fs.FaceCollector Is Nothing Then Continue For
                For Each f In fs.FaceCollector.Faces()
                    surfaces.Add(OffsetSurf(f.Surf, d))
                Next
            Next
            If surfaces.Count = 0 Then Throw New NXException("没有要偏置的面")
            Dim sheet = Global.NXOpen.Body.Build(p, surfaces, New List(Of KeyValuePair(Of CurveGeom, Integer())), True)
            Dim feat = NewFeature(Of OffsetSurface)("OFFSET_SURFACE", {sheet}, Nothing)
            CommitResult = feat
            CommittedList.Add(feat)
        End Sub
        Public Function [GetFeature]() As OffsetSurface
            Return TryCast(CommitResult, OffsetSurface)
        End Function
    End Class

    Partial Public Class [ConstraintManager]
        Inherits Global.NXOpen.TaggedObject
        Friend ReadOnly Items As New List(Of Object)
        Public Sub [Append](ByVal data As GeometricConstraintData)
            Items.Add(data)
        End Sub
        Public Function [CreateGeometricConstraintData]() As GeometricConstraintData
            Return New GeometricConstraintData()
        End Function
    End Class

    Partial Public Class [StudioSplineBuilderEx]
        ''' <summary>The spline the builder was made to edit, or Nothing for a new one.</summary>
        Private Edited As Spline

        ''' <summary>Made to edit a spline: its degree, and by poles unless it was made through points.</summary>
        Friend Sub Load(ByVal spline As Spline)
            Dim g = TryCast(spline.Geom, NurbsGeom)
            If g Is Nothing Then Throw New NXException("不是样条: " & CInt(spline.Tag))
            Edited = spline
            Degree = g.Deg
            Type = If(spline.ThruPoints Is Nothing, Types.ByPoles, Types.ThroughPoints)
        End Sub

        ''' <summary>
        ''' A spline of the degree through the constraint points (closed when periodic). An edited spline by poles
        ''' keeps its shape and its number of poles at the new degree; through points it runs through its defining points at that degree.
        ''' </summary>
        Protected Overrides Sub Build()
            Dim p = BuilderPart()
            Dim pts = ConstraintManager.Items.OfType(Of GeometricConstraintData)().Where(Function(d) d.Point IsNot Nothing).Select(Function(d) d.Point.Pos).ToList()
            If Edited IsNot Nothing AndAlso pts.Count = 0 Then
                Dim g = DirectCast(Edited.Geom, NurbsGeom)
                If Type = Types.ByPoles Then
                    Edited.Geom = WithDegree(g, Math.Max(1, Math.Min(Degree, g.Poles.Length - 1)))
                ElseIf Edited.ThruPoints IsNot Nothing Then
                    Dim thru = Edited.ThruPoints.Select(Function(q) V3.FromArr(q.point)).ToList()
                    Edited.Geom = Fit.Interpolate(thru, Nothing, Math.Max(1, Math.Min(Degree, thru.Count - 1)))
                End If
                Edited.ThruPoints = Nothing
                CommitResult = NewFeature(Of Feature)("STUDIO_SPLINE", Nothing, {Edited})
                CommittedList.Add(Edited)
                Return
            End If
            If pts.Count < 2 Then Throw New NXException("样条的点不足")
            If IsPeriodic AndAlso pts(0).Dist(pts(pts.Count - 1)) > 0.000001 Then pts.Add(pts(0))
            Dim gn As CurveGeom = If(pts.Count = 2, CType(New LineGeom(pts(0), pts(1)), CurveGeom), Fit.Interpolate(pts, Nothing, Math.Max(1, Math.Min(Degree, pts.Count - 1))))
            Dim made = AddCurves(p, {gn})
            CommitResult = NewFeature(Of Feature)("STUDIO_SPLINE", Nothing, made)
            CommittedList.AddRange(made)
        End Sub

        ''' <summary>
        ''' The spline at degree q with as many poles: refitted through its own points at its poles' places (their
        ''' Greville abscissae), so it keeps its shape; at its own degree it is unchanged.
        ''' </summary>
        Private Shared Function WithDegree(ByVal g As NurbsGeom, ByVal q As Integer) As NurbsGeom
            If q = g.Deg Then Return g
            Dim n = g.Poles.Length - 1
            Dim gr(n) As Double
            For i = 0 To n
                For j = i + 1 To i + g.Deg : gr(i) += g.Knots(j) / g.Deg : Next
            Next
            Return Fit.Interpolate(gr.Select(Function(t) g.Point(t)).ToList(), Nothing, q, gr)
        End Function
    End Class

    Partial Public Class [BooleanBuilder]
        ''' <summary>Unite: the tool bodies' faces and edges join the target body and the tool bodies go.</summary>
        Protected Overrides Sub Build()
            Dim p = BuilderPart()
            Dim target = Targets.Items.OfType(Of Body)().FirstOrDefault()
            If target Is Nothing Then Throw New NXException("没有目标体")
            For Each tool In If(ToolBodyCollector Is Nothing, New List(Of Body), ToolBodyCollector.Bodies()).Where(Function(b) b IsNot target).ToList()
                For Each f In tool.GetFaces() : f.BodyTag = target.Tag : target.FaceTags.Add(f.Tag) : Next
                For Each e In tool.GetEdges() : e.BodyTag = target.Tag : target.EdgeTags.Add(e.Tag) : Next
                tool.FaceTags.Clear() : tool.EdgeTags.Clear()
                p.DeleteObject(tool)
            Next
            Dim feat = NewFeature(Of BooleanFeature)("UNITE", {target}, Nothing)
            CommitResult = feat
            CommittedList.Add(feat)
        End Sub
        Public Function [GetFeature]() As BooleanFeature
            Return TryCast(CommitResult, BooleanFeature)
        End Function
    End Class

    Partial Public Class [SweptBuilder]
        Protected Overrides Sub Build()
            Record(Of Swept)("SWEPT")
        End Sub
        Public Function [GetFeature]() As Swept
            Return TryCast(CommitResult, Swept)
        End Function
    End Class

    Partial Public Class [NSidedSurfaceBuilder]
        Protected Overrides Sub Build()
            Record(Of NSidedSurface)("N_SIDED_SURFACE")
        End Sub
    End Class

End Namespace
