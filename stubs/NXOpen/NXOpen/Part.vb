' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Part]
        Inherits Global.NXOpen.BasePart
        Private _Axes As Global.NXOpen.AxisCollection
        Public Property [Axes] As Global.NXOpen.AxisCollection
            Get
                If _Axes Is Nothing Then _Axes = New Global.NXOpen.AxisCollection()
                Return _Axes
            End Get
            Set(value As Global.NXOpen.AxisCollection)
                _Axes = value
            End Set
        End Property
        Private _BaseFeatures As Global.NXOpen.Features.BaseFeatureCollection
        Public Property [BaseFeatures] As Global.NXOpen.Features.BaseFeatureCollection
            Get
                If _BaseFeatures Is Nothing Then _BaseFeatures = New Global.NXOpen.Features.BaseFeatureCollection()
                Return _BaseFeatures
            End Get
            Set(value As Global.NXOpen.Features.BaseFeatureCollection)
                _BaseFeatures = value
            End Set
        End Property
        Private _CAMSetup As Global.NXOpen.CAM.CAMSetup
        Public Property [CAMSetup] As Global.NXOpen.CAM.CAMSetup
            Get
                If _CAMSetup Is Nothing Then _CAMSetup = New Global.NXOpen.CAM.CAMSetup()
                Return _CAMSetup
            End Get
            Set(value As Global.NXOpen.CAM.CAMSetup)
                _CAMSetup = value
            End Set
        End Property
        Private _Colors As Global.NXOpen.ColorCollection
        Public Property [Colors] As Global.NXOpen.ColorCollection
            Get
                If _Colors Is Nothing Then _Colors = New Global.NXOpen.ColorCollection()
                Return _Colors
            End Get
            Set(value As Global.NXOpen.ColorCollection)
                _Colors = value
            End Set
        End Property
        Private _CoordinateSystems As Global.NXOpen.CoordinateSystemCollection
        Public Property [CoordinateSystems] As Global.NXOpen.CoordinateSystemCollection
            Get
                If _CoordinateSystems Is Nothing Then _CoordinateSystems = New Global.NXOpen.CoordinateSystemCollection()
                Return _CoordinateSystems
            End Get
            Set(value As Global.NXOpen.CoordinateSystemCollection)
                _CoordinateSystems = value
            End Set
        End Property
        Public Function [CreateTwoExpressionsCollectorSet](Optional ByRef a0 As Global.NXOpen.ScCollector = Nothing, Optional ByVal a1 As String = Nothing, Optional ByVal a2 As String = Nothing, Optional ByVal a3 As String = Nothing, Optional ByVal a4 As Object = Nothing) As Global.NXOpen.GeometricUtilities.TwoExpressionsCollectorSet
            Return Nothing
        End Function
        Private _Directions As Global.NXOpen.DirectionCollection
        Public Property [Directions] As Global.NXOpen.DirectionCollection
            Get
                If _Directions Is Nothing Then _Directions = New Global.NXOpen.DirectionCollection()
                Return _Directions
            End Get
            Set(value As Global.NXOpen.DirectionCollection)
                _Directions = value
            End Set
        End Property
        Private _Expressions As Global.NXOpen.ExpressionCollection
        Public Property [Expressions] As Global.NXOpen.ExpressionCollection
            Get
                If _Expressions Is Nothing Then _Expressions = New Global.NXOpen.ExpressionCollection()
                Return _Expressions
            End Get
            Set(value As Global.NXOpen.ExpressionCollection)
                _Expressions = value
            End Set
        End Property
        Private _FaceSetOffsets As Global.NXOpen.GeometricUtilities.FaceSetOffsetCollection
        Public Property [FaceSetOffsets] As Global.NXOpen.GeometricUtilities.FaceSetOffsetCollection
            Get
                If _FaceSetOffsets Is Nothing Then _FaceSetOffsets = New Global.NXOpen.GeometricUtilities.FaceSetOffsetCollection()
                Return _FaceSetOffsets
            End Get
            Set(value As Global.NXOpen.GeometricUtilities.FaceSetOffsetCollection)
                _FaceSetOffsets = value
            End Set
        End Property
        Private _FacetedBodies As Global.NXOpen.Facet.FacetedBodyCollection
        Public Property [FacetedBodies] As Global.NXOpen.Facet.FacetedBodyCollection
            Get
                If _FacetedBodies Is Nothing Then _FacetedBodies = New Global.NXOpen.Facet.FacetedBodyCollection()
                Return _FacetedBodies
            End Get
            Set(value As Global.NXOpen.Facet.FacetedBodyCollection)
                _FacetedBodies = value
            End Set
        End Property
        Private _Features As Global.NXOpen.Features.FeatureCollection
        Public Property [Features] As Global.NXOpen.Features.FeatureCollection
            Get
                If _Features Is Nothing Then _Features = New Global.NXOpen.Features.FeatureCollection()
                Return _Features
            End Get
            Set(value As Global.NXOpen.Features.FeatureCollection)
                _Features = value
            End Set
        End Property
        Private _Fonts As Global.NXOpen.FontCollection
        Public Property [Fonts] As Global.NXOpen.FontCollection
            Get
                If _Fonts Is Nothing Then _Fonts = New Global.NXOpen.FontCollection()
                Return _Fonts
            End Get
            Set(value As Global.NXOpen.FontCollection)
                _Fonts = value
            End Set
        End Property
        Public Property [FullPath] As String
        Private _Layers As Global.NXOpen.Layer.LayerManager
        Public Property [Layers] As Global.NXOpen.Layer.LayerManager
            Get
                If _Layers Is Nothing Then _Layers = New Global.NXOpen.Layer.LayerManager()
                Return _Layers
            End Get
            Set(value As Global.NXOpen.Layer.LayerManager)
                _Layers = value
            End Set
        End Property
        Private _ModelingViews As Global.NXOpen.ModelingViewCollection
        Public Property [ModelingViews] As Global.NXOpen.ModelingViewCollection
            Get
                If _ModelingViews Is Nothing Then _ModelingViews = New Global.NXOpen.ModelingViewCollection()
                Return _ModelingViews
            End Get
            Set(value As Global.NXOpen.ModelingViewCollection)
                _ModelingViews = value
            End Set
        End Property
        Private _Planes As Global.NXOpen.PlaneCollection
        Public Property [Planes] As Global.NXOpen.PlaneCollection
            Get
                If _Planes Is Nothing Then _Planes = New Global.NXOpen.PlaneCollection()
                Return _Planes
            End Get
            Set(value As Global.NXOpen.PlaneCollection)
                _Planes = value
            End Set
        End Property
        Private _Points As Global.NXOpen.PointCollection
        Public Property [Points] As Global.NXOpen.PointCollection
            Get
                If _Points Is Nothing Then _Points = New Global.NXOpen.PointCollection()
                Return _Points
            End Get
            Set(value As Global.NXOpen.PointCollection)
                _Points = value
            End Set
        End Property
        Private _Preferences As Global.NXOpen.PartPreferences
        Public Property [Preferences] As Global.NXOpen.PartPreferences
            Get
                If _Preferences Is Nothing Then _Preferences = New Global.NXOpen.PartPreferences()
                Return _Preferences
            End Get
            Set(value As Global.NXOpen.PartPreferences)
                _Preferences = value
            End Set
        End Property
        Private _ScCollectors As Global.NXOpen.ScCollectorCollection
        Public Property [ScCollectors] As Global.NXOpen.ScCollectorCollection
            Get
                If _ScCollectors Is Nothing Then _ScCollectors = New Global.NXOpen.ScCollectorCollection()
                Return _ScCollectors
            End Get
            Set(value As Global.NXOpen.ScCollectorCollection)
                _ScCollectors = value
            End Set
        End Property
        Private _Sections As Global.NXOpen.SectionCollection
        Public Property [Sections] As Global.NXOpen.SectionCollection
            Get
                If _Sections Is Nothing Then _Sections = New Global.NXOpen.SectionCollection()
                Return _Sections
            End Get
            Set(value As Global.NXOpen.SectionCollection)
                _Sections = value
            End Set
        End Property
        Private _SelPref As Global.NXOpen.Display.SelPref
        Public Property [SelPref] As Global.NXOpen.Display.SelPref
            Get
                If _SelPref Is Nothing Then _SelPref = New Global.NXOpen.Display.SelPref()
                Return _SelPref
            End Get
            Set(value As Global.NXOpen.Display.SelPref)
                _SelPref = value
            End Set
        End Property
        Private _SettingsManager As Global.NXOpen.Drafting.SettingsManager
        Public Property [SettingsManager] As Global.NXOpen.Drafting.SettingsManager
            Get
                If _SettingsManager Is Nothing Then _SettingsManager = New Global.NXOpen.Drafting.SettingsManager()
                Return _SettingsManager
            End Get
            Set(value As Global.NXOpen.Drafting.SettingsManager)
                _SettingsManager = value
            End Set
        End Property
        Private _Views As Global.NXOpen.ViewCollection
        Public Property [Views] As Global.NXOpen.ViewCollection
            Get
                If _Views Is Nothing Then _Views = New Global.NXOpen.ViewCollection()
                Return _Views
            End Get
            Set(value As Global.NXOpen.ViewCollection)
                _Views = value
            End Set
        End Property
        Private _WCS As Global.NXOpen.WCS
        Public Property [WCS] As Global.NXOpen.WCS
            Get
                If _WCS Is Nothing Then _WCS = New Global.NXOpen.WCS()
                Return _WCS
            End Get
            Set(value As Global.NXOpen.WCS)
                _WCS = value
            End Set
        End Property
        Private _Xforms As Global.NXOpen.XformCollection
        Public Property [Xforms] As Global.NXOpen.XformCollection
            Get
                If _Xforms Is Nothing Then _Xforms = New Global.NXOpen.XformCollection()
                Return _Xforms
            End Get
            Set(value As Global.NXOpen.XformCollection)
                _Xforms = value
            End Set
        End Property
    End Class

End Namespace
