' Stand-in for Siemens NX (NXOpen .NET API): a part and the collections it hands out. Not the real product.
' Each collection is made once per part and knows its part (TaggedObject.OwnerPart).

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Part]
        Inherits Global.NXOpen.BasePart

        Private Function Owned(Of T As {TaggedObject, New})(ByRef field As T) As T
            If field Is Nothing Then
                field = New T()
                field.OwnerPart = Me
            End If
            Return field
        End Function

        Private _Axes As Global.NXOpen.AxisCollection
        Public ReadOnly Property [Axes] As Global.NXOpen.AxisCollection
            Get
                Return Owned(_Axes)
            End Get
        End Property
        Private _BaseFeatures As Global.NXOpen.Features.BaseFeatureCollection
        Public ReadOnly Property [BaseFeatures] As Global.NXOpen.Features.BaseFeatureCollection
            Get
                Return Owned(_BaseFeatures)
            End Get
        End Property
        Private _CAMSetup As Global.NXOpen.CAM.CAMSetup
        Public ReadOnly Property [CAMSetup] As Global.NXOpen.CAM.CAMSetup
            Get
                Return Owned(_CAMSetup)
            End Get
        End Property
        Private _Colors As Global.NXOpen.ColorCollection
        Public ReadOnly Property [Colors] As Global.NXOpen.ColorCollection
            Get
                Return Owned(_Colors)
            End Get
        End Property
        Private _CoordinateSystems As Global.NXOpen.CoordinateSystemCollection
        Public ReadOnly Property [CoordinateSystems] As Global.NXOpen.CoordinateSystemCollection
            Get
                Return Owned(_CoordinateSystems)
            End Get
        End Property
        Private _Directions As Global.NXOpen.DirectionCollection
        Public ReadOnly Property [Directions] As Global.NXOpen.DirectionCollection
            Get
                Return Owned(_Directions)
            End Get
        End Property
        Private _Expressions As Global.NXOpen.ExpressionCollection
        Public ReadOnly Property [Expressions] As Global.NXOpen.ExpressionCollection
            Get
                Return Owned(_Expressions)
            End Get
        End Property
        Private _FaceSetOffsets As Global.NXOpen.GeometricUtilities.FaceSetOffsetCollection
        Public ReadOnly Property [FaceSetOffsets] As Global.NXOpen.GeometricUtilities.FaceSetOffsetCollection
            Get
                Return Owned(_FaceSetOffsets)
            End Get
        End Property
        Private _FacetedBodies As Global.NXOpen.Facet.FacetedBodyCollection
        Public ReadOnly Property [FacetedBodies] As Global.NXOpen.Facet.FacetedBodyCollection
            Get
                Return Owned(_FacetedBodies)
            End Get
        End Property
        Private _Features As Global.NXOpen.Features.FeatureCollection
        Public ReadOnly Property [Features] As Global.NXOpen.Features.FeatureCollection
            Get
                Return Owned(_Features)
            End Get
        End Property
        Private _Fonts As Global.NXOpen.FontCollection
        Public ReadOnly Property [Fonts] As Global.NXOpen.FontCollection
            Get
                Return Owned(_Fonts)
            End Get
        End Property
        Private _Layers As Global.NXOpen.Layer.LayerManager
        Public ReadOnly Property [Layers] As Global.NXOpen.Layer.LayerManager
            Get
                Return Owned(_Layers)
            End Get
        End Property
        Private _ModelingViews As Global.NXOpen.ModelingViewCollection
        Public ReadOnly Property [ModelingViews] As Global.NXOpen.ModelingViewCollection
            Get
                Return Owned(_ModelingViews)
            End Get
        End Property
        Private _Planes As Global.NXOpen.PlaneCollection
        Public ReadOnly Property [Planes] As Global.NXOpen.PlaneCollection
            Get
                Return Owned(_Planes)
            End Get
        End Property
        Private _Points As Global.NXOpen.PointCollection
        Public ReadOnly Property [Points] As Global.NXOpen.PointCollection
            Get
                Return Owned(_Points)
            End Get
        End Property
        Private _Preferences As Global.NXOpen.PartPreferences
        Public ReadOnly Property [Preferences] As Global.NXOpen.PartPreferences
            Get
                Return Owned(_Preferences)
            End Get
        End Property
        Private _ScCollectors As Global.NXOpen.ScCollectorCollection
        Public ReadOnly Property [ScCollectors] As Global.NXOpen.ScCollectorCollection
            Get
                Return Owned(_ScCollectors)
            End Get
        End Property
        Private _Sections As Global.NXOpen.SectionCollection
        Public ReadOnly Property [Sections] As Global.NXOpen.SectionCollection
            Get
                Return Owned(_Sections)
            End Get
        End Property
        Private _SelPref As Global.NXOpen.Display.SelPref
        Public ReadOnly Property [SelPref] As Global.NXOpen.Display.SelPref
            Get
                Return Owned(_SelPref)
            End Get
        End Property
        Private _SettingsManager As Global.NXOpen.Drafting.SettingsManager
        Public ReadOnly Property [SettingsManager] As Global.NXOpen.Drafting.SettingsManager
            Get
                Return Owned(_SettingsManager)
            End Get
        End Property
        Private _Views As Global.NXOpen.ViewCollection
        Public ReadOnly Property [Views] As Global.NXOpen.ViewCollection
            Get
                Return Owned(_Views)
            End Get
        End Property
        Private _WCS As Global.NXOpen.WCS
        Public ReadOnly Property [WCS] As Global.NXOpen.WCS
            Get
                Return Owned(_WCS)
            End Get
        End Property
        Private _Xforms As Global.NXOpen.XformCollection
        Public ReadOnly Property [Xforms] As Global.NXOpen.XformCollection
            Get
                Return Owned(_Xforms)
            End Get
        End Property
        Public Function [CreateTwoExpressionsCollectorSet](Optional ByRef a0 As Global.NXOpen.ScCollector = Nothing, Optional ByVal a1 As String = Nothing, Optional ByVal a2 As String = Nothing, Optional ByVal a3 As String = Nothing, Optional ByVal a4 As Object = Nothing) As Global.NXOpen.GeometricUtilities.TwoExpressionsCollectorSet
            ' Always returns Nothing and ignores every argument, whereas NX builds and returns a
            ' new TwoExpressionsCollectorSet for the collector and expressions given.
            Return Nothing
        End Function
    End Class

End Namespace
