' Stand-in for Siemens NX (NXOpen.UF): the solid and feature calls of UFModl: cylinders, revolved sheets, blends
' (recorded), a feature's body, removing parameters. Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Features
Imports NXOpen.Geom

Namespace Global.NXOpen.UF

    Partial Public Class [UFModl]

        Private Shared Function NewFeature(ByVal type As String, ByVal bodies As IEnumerable(Of Body), ByVal entities As IEnumerable(Of NXObject)) As Feature
            Dim f As New BodyFeatureOf With {.FeatureType = type}
            WorkPart().AddObject(f)
            If bodies IsNot Nothing Then f.BodyTags.AddRange(bodies.Select(Function(b) b.Tag))
            If entities IsNot Nothing Then f.EntityTags.AddRange(entities.Select(Function(o) o.Tag))
            Return f
        End Function

        ''' <summary>A solid cylinder: base point, height and diameter (expressions' right-hand sides), along the direction.</summary>
        Public Sub [CreateCylinder](ByVal sign As Global.NXOpen.UF.FeatureSigns, ByVal targ_tag As Global.NXOpen.Tag, ByVal origin As Double(), ByVal height As String, ByVal diam As String, ByVal direction As Double(), ByRef cyl_obj_id As Global.NXOpen.Tag)
            Dim p = WorkPart()
            Dim h = FeatureMath.Evaluate(height, p), d = FeatureMath.Evaluate(diam, p)
            If h <= 0 OrElse d <= 0 Then Throw New Global.NXOpen.NXException("圆柱的高度或直径无效")
            Dim dir = V3.FromArr(direction)
            If dir.Length() = 0 Then Throw New Global.NXOpen.NXException("圆柱方向为零")
            Dim f = Frame.FromZ(V3.FromArr(origin), dir)
            Dim circle As New SectionChain With {.Closed = True}
            circle.Curves.Add(New ArcGeom(f, d / 2, 0, 2 * Math.PI))
            Dim b = FeatureBodies.ExtrudeRegion(p, circle, New List(Of SectionChain), f.Z, 0, h, p.DistanceTolerance)
            cyl_obj_id = NewFeature("CYLINDER", {b}, Nothing).Tag
        End Sub

        ''' <summary>Sheets made by turning the curves about the axis between the two angles (degrees); one feature per curve.</summary>
        Public Sub [CreateRevolved](ByVal objects As Global.NXOpen.Tag(), ByVal limit As String(), ByVal point As Double(), ByVal direction As Double(), ByVal sign As Global.NXOpen.UF.FeatureSigns, ByRef features As Global.NXOpen.Tag())
            Dim p = WorkPart()
            Dim a0 = FeatureMath.Evaluate(limit(0), p) * Math.PI / 180, a1 = FeatureMath.Evaluate(limit(1), p) * Math.PI / 180
            Dim axisO = V3.FromArr(point), axisZ = V3.FromArr(direction).Unit()
            Dim res As New List(Of Global.NXOpen.Tag)
            For Each t In objects
                Dim c = CurveOf(t)
                ' The frame's X points from the axis to the curve, so the curve lies in its X-Z half plane.
                Dim s = c.Point(0.5 * (c.T0 + c.T1))
                Dim radial = (s - axisO) - (s - axisO).Dot(axisZ) * axisZ
                Dim f = If(radial.Length() > 0.000000001, New Frame(axisO, radial, axisZ.Cross(radial)), Frame.FromZ(axisO, axisZ))
                f.Z = axisZ
                Dim surf As New RevolvedSurf(f, c, a0, a1)
                Dim b = Body.Sheet(p, surf)
                res.Add(NewFeature("REVOLVED", {b}, Nothing).Tag)
            Next
            features = res.ToArray()
        End Sub

        ''' <summary>An edge blend: recorded as a feature of the body (the stand-in keeps the body's sharp edges).</summary>
        Public Sub [CreateBlend](ByVal radius As String, ByVal edges As Global.NXOpen.Tag(), ByVal smooth_overflow As Integer, ByVal cliff_overflow As Integer, ByVal notch_overflow As Integer, ByVal vrb_tol As Double, ByRef feature_obj_id As Global.NXOpen.Tag)
            If edges Is Nothing OrElse edges.Length = 0 Then Throw New Global.NXOpen.NXException("没有要倒圆的边")
            If FeatureMath.Evaluate(radius, WorkPart()) <= 0 Then Throw New Global.NXOpen.NXException("倒圆半径无效")
            Dim es = edges.Select(Function(t) TryCast(Global.NXOpen.TaggedObject.Find(t), Edge)).Where(Function(e) e IsNot Nothing).ToList()
            If es.Count = 0 Then Throw New Global.NXOpen.NXException("没有要倒圆的边")
            Dim f = NewFeature("BLEND", Nothing, Nothing)
            f.SetUserAttribute(New NXObject.AttributeInformation With {.Title = "BlendRadius", .Type = NXObject.AttributeType.String, .StringValue = radius}, Global.NXOpen.Update.Option.Now)
            feature_obj_id = f.Tag
        End Sub

        ''' <summary>The (first) body a feature made.</summary>
        Public Sub [AskFeatBody](ByVal feature_obj_id As Global.NXOpen.Tag, ByRef body_obj_id As Global.NXOpen.Tag)
            Dim f = TryCast(Global.NXOpen.TaggedObject.Find(feature_obj_id), Feature)
            If f Is Nothing Then Throw New Global.NXOpen.NXException("不是特征: " & CInt(feature_obj_id))
            Dim b = f.Bodies().FirstOrDefault()
            If b Is Nothing Then Throw New Global.NXOpen.NXException("特征没有实体")
            body_obj_id = b.Tag
        End Sub

        ''' <summary>The newest feature of the part.</summary>
        Public Sub [AskCurrentFeature](ByVal part As Global.NXOpen.Tag, ByRef feature As Global.NXOpen.Tag)
            Dim p = If(TryCast(Global.NXOpen.TaggedObject.Find(part), Global.NXOpen.Part), WorkPart())
            Dim f = p.ObjectsOf(Of Feature)().LastOrDefault()
            feature = If(f Is Nothing, Global.NXOpen.Tag.Null, f.Tag)
        End Sub

        ''' <summary>The stand-in's features are always up to date.</summary>
        Public Sub [AskOutOfDateFeatures](ByRef count As Integer, ByRef features As Global.NXOpen.Tag())
            features = New Global.NXOpen.Tag() {}
            count = 0
        End Sub

        ''' <summary>Removes the parameters of the bodies: the features that made them stay as their unparameterised record.</summary>
        Public Sub [DeleteBodyParms](ByVal bodies As Global.NXOpen.Tag())
            DeleteObjectParms(bodies)
        End Sub
        Public Sub [DeleteObjectParms](ByVal objects As Global.NXOpen.Tag())
            If objects Is Nothing Then Return
            Dim p = WorkPart()
            For Each t In objects
                If Not TypeOf Global.NXOpen.TaggedObject.Find(t) Is Body Then Continue For
                For Each f In p.ObjectsOf(Of Feature)().Where(Function(x) x.BodyTags.Contains(t))
                    f.HasParameters = False
                Next
            Next
        End Sub

        Public Sub [Update]()
        End Sub
    End Class

End Namespace
