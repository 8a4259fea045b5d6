' Stand-in for Siemens NX (NXOpen.Features): a feature in the part and the objects it made (bodies,
' curves, points, datum planes). Not the real product.

Option Strict Off
Option Explicit On

Imports NXOpen.Geom

Namespace Global.NXOpen.Features

    Partial Public Class [Feature]
        Inherits Global.NXOpen.NXObject
        Implements Global.NXOpen.Geom.IHasCurves

        ''' <summary>Stand-in only: the feature's kind as NX names it (EXTRUDE, PROJECT_CURVE ...).</summary>
        Public Property FeatureType As String = "FEATURE"
        ''' <summary>Stand-in only: the bodies and the other objects (curves, points, planes) the feature made.</summary>
        Public ReadOnly Property BodyTags As New List(Of Tag)
        Public ReadOnly Property EntityTags As New List(Of Tag)
        ''' <summary>Stand-in only: False once the parameters were removed (the feature stays as the record of what it made).</summary>
        Public Property HasParameters As Boolean = True

        Protected Friend Overrides ReadOnly Property UFType As Integer
            Get
                Return FeatureUFType
            End Get
        End Property
        ''' <summary>Stand-in only: the UF type number of features.</summary>
        Public Const FeatureUFType As Integer = 205

        Public Function GetFeatureName() As String
            Return FeatureType & "(" & CInt(Tag) & ")"
        End Function

        ''' <summary>Stand-in only: the live bodies the feature made.</summary>
        Public Function Bodies() As Body()
            Return BodyTags.Select(Function(t) TryCast(TaggedObject.Find(t), Body)).Where(Function(b) b IsNot Nothing).ToArray()
        End Function
        ''' <summary>Stand-in only: the live non-body objects the feature made.</summary>
        Public Function Entities() As NXObject()
            Return EntityTags.Select(Function(t) TryCast(TaggedObject.Find(t), NXObject)).Where(Function(o) o IsNot Nothing).ToArray()
        End Function

        Public Function CurveTags() As Tag() Implements Global.NXOpen.Geom.IHasCurves.CurveTags
            Return Entities().OfType(Of Curve)().Select(Function(c) c.Tag).ToArray()
        End Function

        ''' <summary>Stand-in only: removes the feature and keeps what it made (remove parameters).</summary>
        Friend Sub Unparameterize()
            BodyTags.Clear()
            EntityTags.Clear()
            Dim p = TryCast(OwningPart, Part)
            If p IsNot Nothing Then p.DeleteObject(Me)
        End Sub

        ''' <summary>Deleting a feature deletes what it made.</summary>
        Protected Friend Overrides Sub OnDelete()
            MyBase.OnDelete()
            Dim p = TryCast(OwningPart, Part)
            If p Is Nothing Then Return
            For Each b In Bodies() : p.DeleteObject(b) : Next
            For Each o In Entities() : p.DeleteObject(o) : Next
        End Sub

        Protected Friend Overrides Sub WriteGeometry(ByVal w As PartTextWriter)
            w.WriteLine("feature", FeatureType)
            If BodyTags.Count > 0 Then w.WriteLine("featbodies", BodyTags.ToArray())
            If EntityTags.Count > 0 Then w.WriteLine("featobjects", EntityTags.ToArray())
            If Not HasParameters Then w.WriteLine("featparms", 0)
        End Sub

        Protected Friend Overrides Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            Select Case key
                Case "feature" : FeatureType = PartText.Text(values(0))
                Case "featbodies" : BodyTags.Clear() : BodyTags.AddRange(values.Select(Function(v) r.ToTag(v)))
                Case "featobjects" : EntityTags.Clear() : EntityTags.AddRange(values.Select(Function(v) r.ToTag(v)))
                Case "featparms" : HasParameters = values(0) <> "0"
                Case Else : Return False
            End Select
            Return True
        End Function

        Public Enum [BooleanType]
            [Create] = 0
            [Unite] = 1
            [Subtract] = 2
            [Intersect] = 3
        End Enum
    End Class

    ''' <summary>A feature that made bodies: its bodies, and their faces and edges.</summary>
    Partial Public Class [BodyFeature]
        Inherits Global.NXOpen.Features.Feature
        Public Function [GetBodies]() As Global.NXOpen.Body()
            Return Bodies()
        End Function
        Public Function [GetFaces]() As Global.NXOpen.Face()
            Return Bodies().SelectMany(Function(b) b.GetFaces()).ToArray()
        End Function
        Public Function [GetEdges]() As Global.NXOpen.Edge()
            Return Bodies().SelectMany(Function(b) b.GetEdges()).ToArray()
        End Function
    End Class

    Partial Public Class [Extrude]
        Inherits Global.NXOpen.Features.BodyFeature
    End Class
    Partial Public Class [BooleanFeature]
        Inherits Global.NXOpen.Features.BodyFeature
    End Class
    Partial Public Class [NSidedSurface]
        Inherits Global.NXOpen.Features.BodyFeature
    End Class
    Partial Public Class [OffsetSurface]
        Inherits Global.NXOpen.Features.BodyFeature
    End Class
    Partial Public Class [SweepAlongGuide]
        Inherits Global.NXOpen.Features.BodyFeature
    End Class
    Partial Public Class [Swept]
        Inherits Global.NXOpen.Features.BodyFeature
    End Class
    Partial Public Class [Thicken]
        Inherits Global.NXOpen.Features.BodyFeature
    End Class
    Partial Public Class [TrimBody2]
        Inherits Global.NXOpen.Features.BodyFeature
    End Class
    ''' <summary>Stand-in only: offset face, draft, blend, cylinder, revolve and other features that change or make bodies.</summary>
    Partial Public Class [BodyFeatureOf]
        Inherits Global.NXOpen.Features.BodyFeature
    End Class
    Partial Public Class [MoveObject]
        Inherits Global.NXOpen.Features.Feature
    End Class
    Partial Public Class [Text]
        Inherits Global.NXOpen.Features.Feature
    End Class
    Partial Public Class [TrimCurve]
        Inherits Global.NXOpen.Features.Feature
    End Class
    Partial Public Class [WrapUnwrap]
        Inherits Global.NXOpen.Features.Feature
    End Class
    Partial Public Class [DatumPlaneFeature]
        Inherits Global.NXOpen.Features.Feature
        Public ReadOnly Property [DatumPlane] As Global.NXOpen.DatumPlane
            Get
                Return Entities().OfType(Of Global.NXOpen.DatumPlane)().FirstOrDefault()
            End Get
        End Property
    End Class

    ''' <summary>The base of the feature builders: Commit records the new feature in the part.</summary>
    Partial Public Class [FeatureBuilder]
        Inherits Global.NXOpen.Builder

        ''' <summary>Stand-in only: puts a new feature into the part with the bodies and objects it made.</summary>
        Protected Function NewFeature(Of T As {Feature, New})(ByVal type As String, ByVal bodies As IEnumerable(Of Body), ByVal entities As IEnumerable(Of NXObject)) As T
            Dim f As New T With {.FeatureType = type}
            BuilderPart().AddObject(f)
            If bodies IsNot Nothing Then f.BodyTags.AddRange(bodies.Select(Function(b) b.Tag))
            If entities IsNot Nothing Then f.EntityTags.AddRange(entities.Select(Function(o) o.Tag))
            Return f
        End Function

        ''' <summary>Stand-in only: a number from an expression's right-hand side (a number, or a name of an expression).</summary>
        Protected Function Value(ByVal rhs As String) As Double
            Return FeatureMath.Evaluate(rhs, BuilderPart())
        End Function
    End Class

    ' ---- the sections of the builders (chain-only types of NX, here sections) ----
    Partial Public Class [SectionToProject]
        Inherits Global.NXOpen.Section
    End Class
    Partial Public Class [CurvesToOffset]
        Inherits Global.NXOpen.Section
    End Class
    Partial Public Class [CurvesToTrim]
        Inherits Global.NXOpen.Section
    End Class
    Partial Public Class [Guide]
        Inherits Global.NXOpen.Section
    End Class
    Partial Public Class [OuterLoop]
        Inherits Global.NXOpen.Section
    End Class
    Partial Public Class [Spine]
        Inherits Global.NXOpen.Section
    End Class
    Partial Public Class [SpineCurve]
        Inherits Global.NXOpen.Section
    End Class
    Partial Public Class [AlignCurve]
        Inherits Global.NXOpen.Section
    End Class
    Partial Public Class [OrientationCurve]
        Inherits Global.NXOpen.Section
    End Class
    Partial Public Class [ScalingCurve]
        Inherits Global.NXOpen.Section
    End Class
    Partial Public Class [ToolSection]
        Inherits Global.NXOpen.Section
    End Class

End Namespace
