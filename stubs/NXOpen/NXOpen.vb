' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Arc]
        Inherits Global.NXOpen.Conic
        Public Property [CenterPoint] As Global.NXOpen.Point3d
        Public Property [Radius] As Double
    End Class

    Partial Public Class [Axis]
        Inherits Global.NXOpen.SmartObject
    End Class

    Partial Public Class [AxisCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateAxis](Optional ByRef a0 As Global.NXOpen.Point = Nothing, Optional ByRef a1 As Global.NXOpen.Direction = Nothing, Optional ByVal a2 As Global.NXOpen.SmartObject.UpdateOption = Nothing) As Global.NXOpen.Axis
            Return Nothing
        End Function
    End Class

    Partial Public Class [BasePart]
        Inherits Global.NXOpen.NXObject
        Private _ScRuleFactory As Global.NXOpen.ScRuleFactory
        Public Property [ScRuleFactory] As Global.NXOpen.ScRuleFactory
            Get
                If _ScRuleFactory Is Nothing Then _ScRuleFactory = New Global.NXOpen.ScRuleFactory()
                Return _ScRuleFactory
            End Get
            Set(value As Global.NXOpen.ScRuleFactory)
                _ScRuleFactory = value
            End Set
        End Property
    End Class

    Partial Public Class [Body]
        Inherits Global.NXOpen.DisplayableObject
        Public Property [GetEdges] As Global.NXOpen.Edge()
        Public Function [GetFaces]() As Global.NXOpen.Face()
            Return Nothing
        End Function
    End Class

    Partial Public Class [BodyDumbRule]
        Inherits Global.NXOpen.SelectionIntentRule
    End Class

    Partial Public Class [Builder]
        Inherits Global.NXOpen.TaggedObject
        Public Function [Commit]() As Global.NXOpen.NXObject
            Return Nothing
        End Function
        Public Function [CommitFeature]() As Global.NXOpen.Features.Feature
            Return Nothing
        End Function
        Public Sub [Destroy]()
        End Sub
        Public Function [GetCommittedObjects]() As Global.NXOpen.NXObject()
            Return Nothing
        End Function
        Public Sub [ShowResults]()
        End Sub
    End Class

    Partial Public Class [CartesianCoordinateSystem]
        Inherits Global.NXOpen.CoordinateSystem
        Public Sub [GetDirections](Optional ByRef a0 As Global.NXOpen.Vector3d = Nothing, Optional ByRef a1 As Global.NXOpen.Vector3d = Nothing)
        End Sub
        Private _Orientation As Global.NXOpen.NXMatrix
        Public Property [Orientation] As Global.NXOpen.NXMatrix
            Get
                If _Orientation Is Nothing Then _Orientation = New Global.NXOpen.NXMatrix()
                Return _Orientation
            End Get
            Set(value As Global.NXOpen.NXMatrix)
                _Orientation = value
            End Set
        End Property
        Public Property [Origin] As Global.NXOpen.Point3d
    End Class

    Partial Public Class [ColorCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [Find](Optional ByRef a0 As Integer = Nothing) As Global.NXOpen.Find
            Return Nothing
        End Function
    End Class

    Partial Public Class [Conic]
        Inherits Global.NXOpen.Curve
    End Class

    Partial Public Class [CoordinateSystem]
        Inherits Global.NXOpen.SmartObject
    End Class

    Partial Public Class [CoordinateSystemCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateCoordinateSystem](ByRef a0 As Object, ByVal a1 As Object, Optional ByVal a2 As Boolean = Nothing) As Global.NXOpen.CartesianCoordinateSystem
            Return Nothing
        End Function
    End Class

    Partial Public Class [Curve]
        Inherits Global.NXOpen.SmartObject
    End Class

    Partial Public Class [CurveDumbRule]
        Inherits Global.NXOpen.SelectionIntentRule
    End Class

    Partial Public Class [DatumPlane]
        Inherits Global.NXOpen.DisplayableObject
        Public Sub [SetReverseSection](Optional ByVal a0 As Boolean = Nothing)
        End Sub
    End Class

    Partial Public Class [Direction]
        Inherits Global.NXOpen.SmartObject
        Public Property [Origin] As Global.NXOpen.Point3d
        Public Property [Vector] As Global.NXOpen.Vector3d
    End Class

    Partial Public Class [DirectionCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateDirection](ByRef a0 As Object, ByRef a1 As Object, Optional ByVal a2 As Global.NXOpen.SmartObject.UpdateOption = Nothing) As Global.NXOpen.Direction
            Return Nothing
        End Function
    End Class

    Partial Public Class [DisplayableObject]
        Inherits Global.NXOpen.NXObject
        Public Sub [Highlight]()
        End Sub
        Public Property [LineFont] As Global.NXOpen.DisplayableObject.ObjectFont
        Public Property [LineWidth] As Global.NXOpen.DisplayableObject.ObjectWidth
        Public Sub [Unhighlight]()
        End Sub
        Public Enum [ObjectFont]
            [Centerline] = 0
        End Enum
        Public Enum [ObjectWidth]
            [Thin] = 0
        End Enum
    End Class

    Partial Public Class [Edge]
        Inherits Global.NXOpen.DisplayableObject
    End Class

    Partial Public Class [Expression]
        Inherits Global.NXOpen.NXObject
    End Class

    Partial Public Class [ExpressionCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [FindObject](Optional ByRef a0 As String = Nothing) As Global.NXOpen.Expression
            Return Nothing
        End Function
    End Class

    Partial Public Class [Face]
        Inherits Global.NXOpen.DisplayableObject
        Private _GetBody As Global.NXOpen.NXObject
        Public Property [GetBody] As Global.NXOpen.NXObject
            Get
                If _GetBody Is Nothing Then _GetBody = New Global.NXOpen.NXObject()
                Return _GetBody
            End Get
            Set(value As Global.NXOpen.NXObject)
                _GetBody = value
            End Set
        End Property
    End Class

    Partial Public Class [FaceDumbRule]
        Inherits Global.NXOpen.SelectionIntentRule
    End Class

    Partial Public Class [FaceTangentRule]
        Inherits Global.NXOpen.SelectionIntentRule
    End Class

    Partial Public Class [Find]
        Inherits Global.NXOpen.TaggedObject
        Public Property [GetRgb] As Global.NXOpen.NXColor.Rgb
    End Class

    Partial Public Class [FontCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [AddFont](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.FontCollection.Type = Nothing) As Integer
            Return Nothing
        End Function
        Public Enum [Type]
            [Standard] = 0
        End Enum
    End Class

    Partial Public Class [Group]
        Inherits Global.NXOpen.DisplayableObject
    End Class

    Public Interface [IBaseCurve]
    End Interface

    Public Interface [IBasePlane]
    End Interface

    Partial Public Class [Line]
        Inherits Global.NXOpen.Curve
    End Class

    Partial Public Class [LogFile]
        Inherits Global.NXOpen.TaggedObject
        Public Property [FileName] As Object
    End Class

    Partial Public Structure [Matrix3x3]
        Public [Xx] As Double
        Public [Xy] As Double
        Public [Xz] As Double
        Public [Yx] As Double
        Public [Yy] As Double
        Public [Yz] As Double
        Public [Zx] As Double
        Public [Zy] As Double
        Public [Zz] As Double
    End Structure

    Partial Public Class [Modeling]
        Inherits Global.NXOpen.TaggedObject
        Public Property [NotifyOnDelete] As Boolean
    End Class

    Partial Public Class [ModelingView]
        Inherits Global.NXOpen.View
        Public Sub [ChangePerspective](Optional ByVal a0 As Boolean = Nothing)
        End Sub
        Public Sub [Fit]()
        End Sub
        Public Sub [Orient](Optional ByRef a0 As Global.NXOpen.Matrix3x3 = Nothing)
        End Sub
    End Class

    Partial Public Class [ModelingViewCollection]
        Inherits Global.NXOpen.TaggedObject
        Private _WorkView As Global.NXOpen.ModelingView
        Public Property [WorkView] As Global.NXOpen.ModelingView
            Get
                If _WorkView Is Nothing Then _WorkView = New Global.NXOpen.ModelingView()
                Return _WorkView
            End Get
            Set(value As Global.NXOpen.ModelingView)
                _WorkView = value
            End Set
        End Property
    End Class

    Partial Public Class [NXColor]
        Inherits Global.NXOpen.NXObject
        Partial Public Structure [Rgb]
            Public [B] As Integer
            Public [G] As Integer
            Public [R] As Integer
        End Structure
    End Class

    Partial Public Class [NXException]
    End Class

    Partial Public Class [NXMatrix]
        Inherits Global.NXOpen.NXObject
    End Class

    Partial Public Class [NXMessageBox]
        Public Sub [Show](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.NXMessageBox.DialogType = Nothing, Optional ByVal a2 As String = Nothing)
        End Sub
        Public Enum [DialogType]
            [Error] = 0
            [Information] = 1
            [Warning] = 2
        End Enum
    End Class

    Partial Public Class [NXObject]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [DeleteUserAttribute](Optional ByVal a0 As Global.NXOpen.NXObject.AttributeType = Nothing, Optional ByVal a1 As String = Nothing, Optional ByVal a2 As Boolean = Nothing, Optional ByVal a3 As Global.NXOpen.Update.Option = Nothing)
        End Sub
        Public Sub [DeleteUserAttributes](Optional ByVal a0 As Global.NXOpen.NXObject.AttributeType = Nothing, Optional ByVal a1 As Global.NXOpen.Update.Option = Nothing)
        End Sub
        Public Function [GetUserAttribute](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.NXObject.AttributeType = Nothing, Optional ByVal a2 As Integer = Nothing) As Global.NXOpen.NXObject.UserAttribute
            Return Nothing
        End Function
        Public Function [HasUserAttribute](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.NXObject.AttributeType = Nothing, Optional ByVal a2 As Integer = Nothing) As Boolean
            Return Nothing
        End Function
        Public Property [JournalIdentifier] As String
        Public Property [Name] As String
        Public Sub [SetName](Optional ByVal a0 As String = Nothing)
        End Sub
        Public Sub [SetUserAttribute](Optional ByRef a0 As Global.NXOpen.NXObject.AttributeInformation = Nothing, Optional ByVal a1 As Global.NXOpen.Update.Option = Nothing)
        End Sub
        Partial Public Structure [AttributeInformation]
            Public [Array] As Boolean
            Public [IntegerValue] As Integer
            Public [StringValue] As String
            Public [Title] As String
            Public [Type] As Global.NXOpen.NXObject.AttributeType
        End Structure
        Public Enum [AttributeType]
            [Any] = 0
            [Integer] = 1
            [String] = 2
        End Enum
        Partial Public Class [UserAttribute]
            Public Property [IntegerValue] As Integer
            Public Property [StringValue] As String
        End Class
    End Class

    Partial Public Class [ObjectList]
        Public Enum [DeleteOption]
            [Delete] = 0
            [True] = 1
        End Enum
    End Class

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

    Partial Public Class [PartCleanup]
        Inherits Global.NXOpen.TaggedObject
        Public Property [CleanupCAMObjects] As Boolean
        Public Property [CleanupDraftingObjects] As Boolean
        Public Property [CleanupFeatureData] As Boolean
        Public Property [DeleteBrokenInterpartLinks] As Boolean
        Public Property [DeleteUnusedExpressions] As Boolean
        Public Property [DeleteUnusedObjects] As Boolean
        Public Sub [Dispose]()
        End Sub
        Public Function [DoCleanup]() As Integer
            Return Nothing
        End Function
        Public Property [GroupsToDelete] As Global.NXOpen.PartCleanup.DeleteGroups
        Public Property [PartsToCleanup] As Global.NXOpen.PartCleanup.CleanupParts
        Public Property [TurnOffHighlighting] As Boolean
        Public Enum [CleanupParts]
            [CleanCurrentDisplay] = 0
        End Enum
        Public Enum [DeleteGroups]
            [All] = 0
            [AllTempGroups] = 1
            [Backplot] = 2
            [Empty] = 3
            [EmptySet] = 4
            [GroupsEmpty] = 5
            [MarkedEmptyGroups] = 6
        End Enum
    End Class

    Partial Public Class [PartCollection]
        Inherits Global.NXOpen.TaggedObject
        Private _BaseDisplay As Global.NXOpen.BasePart
        Public Property [BaseDisplay] As Global.NXOpen.BasePart
            Get
                If _BaseDisplay Is Nothing Then _BaseDisplay = New Global.NXOpen.BasePart()
                Return _BaseDisplay
            End Get
            Set(value As Global.NXOpen.BasePart)
                _BaseDisplay = value
            End Set
        End Property
        Private _BaseWork As Global.NXOpen.BasePart
        Public Property [BaseWork] As Global.NXOpen.BasePart
            Get
                If _BaseWork Is Nothing Then _BaseWork = New Global.NXOpen.BasePart()
                Return _BaseWork
            End Get
            Set(value As Global.NXOpen.BasePart)
                _BaseWork = value
            End Set
        End Property
        Private _Display As Global.NXOpen.Part
        Public Property [Display] As Global.NXOpen.Part
            Get
                If _Display Is Nothing Then _Display = New Global.NXOpen.Part()
                Return _Display
            End Get
            Set(value As Global.NXOpen.Part)
                _Display = value
            End Set
        End Property
        Private _Work As Global.NXOpen.Part
        Public Property [Work] As Global.NXOpen.Part
            Get
                If _Work Is Nothing Then _Work = New Global.NXOpen.Part()
                Return _Work
            End Get
            Set(value As Global.NXOpen.Part)
                _Work = value
            End Set
        End Property
    End Class

    Partial Public Class [PartPreferences]
        Inherits Global.NXOpen.TaggedObject
        Private _Modeling As Global.NXOpen.Preferences.PartModeling
        Public Property [Modeling] As Global.NXOpen.Preferences.PartModeling
            Get
                If _Modeling Is Nothing Then _Modeling = New Global.NXOpen.Preferences.PartModeling()
                Return _Modeling
            End Get
            Set(value As Global.NXOpen.Preferences.PartModeling)
                _Modeling = value
            End Set
        End Property
        Private _ObjectPreferences As Global.NXOpen.Preferences.PartObject
        Public Property [ObjectPreferences] As Global.NXOpen.Preferences.PartObject
            Get
                If _ObjectPreferences Is Nothing Then _ObjectPreferences = New Global.NXOpen.Preferences.PartObject()
                Return _ObjectPreferences
            End Get
            Set(value As Global.NXOpen.Preferences.PartObject)
                _ObjectPreferences = value
            End Set
        End Property
    End Class

    Partial Public Class [Plane]
        Inherits Global.NXOpen.SmartObject
        Public Sub [DestroyPlane]()
        End Sub
        Public Sub [Evaluate]()
        End Sub
        Public Property [Matrix] As Object
        Public Sub [RemoveOffsetData]()
        End Sub
        Public Sub [SetAlternate](Optional ByVal a0 As Global.NXOpen.PlaneTypes.AlternateType = Nothing)
        End Sub
        Public Sub [SetGeometry](Optional ByRef a0 As Global.NXOpen.NXObject() = Nothing)
        End Sub
        Public Sub [SetMethod](Optional ByVal a0 As Global.NXOpen.PlaneTypes.MethodType = Nothing)
        End Sub
        Public Sub [SetUpdateOption](Optional ByVal a0 As Global.NXOpen.SmartObject.UpdateOption = Nothing)
        End Sub
        Public Property [Value] As Global.NXOpen.DatumPlane
    End Class

    Partial Public Class [PlaneCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreatePlane](Optional ByRef a0 As Global.NXOpen.Point3d = Nothing, Optional ByRef a1 As Global.NXOpen.Vector3d = Nothing, Optional ByVal a2 As Global.NXOpen.SmartObject.UpdateOption = Nothing) As Global.NXOpen.Plane
            Return Nothing
        End Function
    End Class

    Partial Public Class [PlaneTypes]
        Public Enum [AlternateType]
            [One] = 0
        End Enum
        Public Enum [MethodType]
            [FixedZ] = 0
            [PointDir] = 1
            [XAxisYAxis] = 2
            [XYZ] = 3
        End Enum
    End Class

    Partial Public Class [Point]
        Inherits Global.NXOpen.SmartObject
        Public Property [Coordinates] As Global.NXOpen.Point3d
    End Class

    Partial Public Structure [Point3d]
        Public [X] As Double
        Public [Y] As Double
        Public [Z] As Double
    End Structure

    Partial Public Class [PointCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreatePoint](ByRef a0 As Object, Optional ByVal a1 As Object = Nothing, Optional ByVal a2 As Object = Nothing, Optional ByRef a3 As Global.NXOpen.Point = Nothing, Optional ByVal a4 As Global.NXOpen.SmartObject.UpdateOption = Nothing) As Global.NXOpen.Point
            Return Nothing
        End Function
        Public Sub [DeletePoint](Optional ByRef a0 As Global.NXOpen.Point = Nothing)
        End Sub
    End Class

    Partial Public Class [ScCollector]
        Inherits Global.NXOpen.NXObject
        Public Sub [ReplaceRules](Optional ByVal a0 As Global.NXOpen.SelectionIntentRule() = Nothing, Optional ByVal a1 As Boolean = Nothing)
        End Sub
    End Class

    Partial Public Class [ScCollectorCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateCollector]() As Global.NXOpen.ScCollector
            Return Nothing
        End Function
    End Class

    Partial Public Class [ScRuleFactory]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateRuleBaseCurveDumb](ByRef a0 As Object) As Global.NXOpen.CurveDumbRule
            Return Nothing
        End Function
        Public Function [CreateRuleBodyDumb](Optional ByRef a0 As Global.NXOpen.Body() = Nothing, Optional ByVal a1 As Boolean = Nothing) As Global.NXOpen.BodyDumbRule
            Return Nothing
        End Function
        Public Function [CreateRuleCurveDumb](Optional ByRef a0 As Global.NXOpen.Curve() = Nothing) As Global.NXOpen.CurveDumbRule
            Return Nothing
        End Function
        Public Function [CreateRuleCurveDumbFromPoints](Optional ByRef a0 As Global.NXOpen.Point() = Nothing) As Global.NXOpen.CurveDumbRule
            Return Nothing
        End Function
        Public Function [CreateRuleFaceDumb](Optional ByRef a0 As Global.NXOpen.Face() = Nothing) As Global.NXOpen.FaceDumbRule
            Return Nothing
        End Function
        Public Function [CreateRuleFaceTangent](Optional ByRef a0 As Global.NXOpen.Face = Nothing, Optional ByRef a1 As Global.NXOpen.Face() = Nothing, Optional ByRef a2 As Double = Nothing) As Global.NXOpen.FaceTangentRule
            Return Nothing
        End Function
    End Class

    Partial Public Class [Section]
        Inherits Global.NXOpen.DisplayableObject
        Public Sub [AddToSection](Optional ByRef a0 As Global.NXOpen.SelectionIntentRule() = Nothing, Optional ByRef a1 As Object = Nothing, Optional ByVal a2 As Object = Nothing, Optional ByVal a3 As Object = Nothing, Optional ByRef a4 As Global.NXOpen.Point3d = Nothing, Optional ByVal a5 As Global.NXOpen.Section.Mode = Nothing, Optional ByVal a6 As Boolean = Nothing)
        End Sub
        Public Sub [AllowSelfIntersection](Optional ByVal a0 As Boolean = Nothing)
        End Sub
        Public Property [AngleTolerance] As Double
        Public Property [ChainingTolerance] As Double
        Public Sub [Clear]()
        End Sub
        Public Sub [Destroy]()
        End Sub
        Public Property [DistanceTolerance] As Double
        Public Sub [GetStartAndDirectionOfLoop](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Point3d = Nothing, Optional ByRef a2 As Global.NXOpen.Vector3d = Nothing)
        End Sub
        Public Sub [ReverseDirection]()
        End Sub
        Public Sub [SetAllowedEntityTypes](Optional ByVal a0 As Global.NXOpen.Section.AllowTypes = Nothing)
        End Sub
        Public Sub [SetInterpart](Optional ByVal a0 As Boolean = Nothing)
        End Sub
        Public Sub [SkipSorting](Optional ByVal a0 As Boolean = Nothing)
        End Sub
        Public Enum [AllowTypes]
            [CurvesAndPoints] = 0
            [OnlyCurves] = 1
            [OnlyPoints] = 2
        End Enum
        Public Enum [Mode]
            [Create] = 0
        End Enum
    End Class

    Partial Public Class [SectionCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateSection](Optional ByVal a0 As Double = Nothing, Optional ByVal a1 As Double = Nothing, Optional ByVal a2 As Double = Nothing) As Global.NXOpen.Section
            Return Nothing
        End Function
    End Class

    Partial Public Class [SelectObjectList]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [Add](Optional ByRef a0 As Global.NXOpen.Plane = Nothing)
        End Sub
        Public Property [GetArray] As Global.NXOpen.TaggedObject()
    End Class

    Partial Public Class [Selection]
        Public Function [SelectTaggedObject](Optional ByRef a0 As String = Nothing, Optional ByRef a1 As String = Nothing, Optional ByRef a2 As Global.NXOpen.Selection.SelectionScope = Nothing, Optional ByVal a3 As Object = Nothing, Optional ByVal a4 As Boolean = Nothing, Optional ByRef a5 As Object = Nothing, Optional ByRef a6 As Object = Nothing, Optional ByRef a7 As Global.NXOpen.TaggedObject = Nothing, Optional ByRef a8 As Global.NXOpen.Point3d = Nothing) As Global.NXOpen.Selection.Response
            Return Nothing
        End Function
        Public Function [SelectTaggedObjects](Optional ByRef a0 As String = Nothing, Optional ByRef a1 As String = Nothing, Optional ByRef a2 As Global.NXOpen.Selection.SelectionScope = Nothing, Optional ByRef a3 As Global.NXOpen.Selection.SelectionAction = Nothing, Optional ByRef a4 As Boolean = Nothing, Optional ByRef a5 As Boolean = Nothing, Optional ByRef a6 As Global.NXOpen.Selection.MaskTriple() = Nothing, Optional ByRef a7 As Global.NXOpen.TaggedObject() = Nothing) As Global.NXOpen.Selection.Response
            Return Nothing
        End Function
        Partial Public Structure [MaskTriple]
            Public [SolidBodySubtype] As Integer
            Public [Subtype] As Integer
            Public [Type] As Integer
        End Structure
        Public Enum [Response]
            [Back] = 0
            [Cancel] = 1
            [ObjectSelected] = 2
            [Ok] = 3
        End Enum
        Public Enum [SelectSolidBodySubtype]
            [All] = 0
        End Enum
        Public Enum [SelectSubtype]
            [All] = 0
            [CurveSegment] = 1
            [Line] = 2
            [SplineCurve] = 3
        End Enum
        Public Enum [SelectType]
            [Curve] = 0
            [SolidBody] = 1
        End Enum
        Public Enum [SelectionAction]
            [ClearAndEnableSpecific] = 0
        End Enum
        Public Enum [SelectionScope]
            [AnyInAssembly] = 0
            [WorkPart] = 1
        End Enum
    End Class

    Partial Public Class [SelectionIntentRule]
        Inherits Global.NXOpen.TaggedObject
    End Class

    Partial Public Class [Session]
        Public Sub [ApplicationSwitchImmediate](Optional ByVal a0 As String = Nothing)
        End Sub
        Private _CAMSession As Global.NXOpen.CAM.CAMSession
        Public Property [CAMSession] As Global.NXOpen.CAM.CAMSession
            Get
                If _CAMSession Is Nothing Then _CAMSession = New Global.NXOpen.CAM.CAMSession()
                Return _CAMSession
            End Get
            Set(value As Global.NXOpen.CAM.CAMSession)
                _CAMSession = value
            End Set
        End Property
        Public Sub [CreateCamSession]()
        End Sub
        Public Sub [DeleteAllUndoMarks]()
        End Sub
        Public Sub [DeleteUndoMark](Optional ByRef a0 As Global.NXOpen.Session.UndoMarkId = Nothing, Optional ByVal a1 As String = Nothing)
        End Sub
        Public Function [DoesUndoMarkExist](Optional ByRef a0 As Global.NXOpen.Session.UndoMarkId = Nothing, Optional ByRef a1 As String = Nothing) As Boolean
            Return Nothing
        End Function
        Public Sub [ExecuteGrip](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Object = Nothing)
        End Sub
        Public Shared ReadOnly Property [GetSession] As Global.NXOpen.Session
            Get
                Return Nothing
            End Get
        End Property
        Public Function [IsCamSessionInitialized]() As Boolean
            Return Nothing
        End Function
        Private _LogFile As Global.NXOpen.LogFile
        Public Property [LogFile] As Global.NXOpen.LogFile
            Get
                If _LogFile Is Nothing Then _LogFile = New Global.NXOpen.LogFile()
                Return _LogFile
            End Get
            Set(value As Global.NXOpen.LogFile)
                _LogFile = value
            End Set
        End Property
        Private _NewPartCleanup As Global.NXOpen.PartCleanup
        Public Property [NewPartCleanup] As Global.NXOpen.PartCleanup
            Get
                If _NewPartCleanup Is Nothing Then _NewPartCleanup = New Global.NXOpen.PartCleanup()
                Return _NewPartCleanup
            End Get
            Set(value As Global.NXOpen.PartCleanup)
                _NewPartCleanup = value
            End Set
        End Property
        Private _Parts As Global.NXOpen.PartCollection
        Public Property [Parts] As Global.NXOpen.PartCollection
            Get
                If _Parts Is Nothing Then _Parts = New Global.NXOpen.PartCollection()
                Return _Parts
            End Get
            Set(value As Global.NXOpen.PartCollection)
                _Parts = value
            End Set
        End Property
        Private _Preferences As Global.NXOpen.SessionPreferences
        Public Property [Preferences] As Global.NXOpen.SessionPreferences
            Get
                If _Preferences Is Nothing Then _Preferences = New Global.NXOpen.SessionPreferences()
                Return _Preferences
            End Get
            Set(value As Global.NXOpen.SessionPreferences)
                _Preferences = value
            End Set
        End Property
        Public Function [SetUndoMark](Optional ByVal a0 As Global.NXOpen.Session.MarkVisibility = Nothing, Optional ByVal a1 As String = Nothing) As Global.NXOpen.Session.UndoMarkId
            Return Nothing
        End Function
        Public Sub [SetUndoMarkName](Optional ByRef a0 As Global.NXOpen.Session.UndoMarkId = Nothing, Optional ByVal a1 As String = Nothing)
        End Sub
        Public Sub [UndoToMark](Optional ByRef a0 As Global.NXOpen.Session.UndoMarkId = Nothing, Optional ByVal a1 As String = Nothing)
        End Sub
        Private _UpdateManager As Global.NXOpen.Update
        Public Property [UpdateManager] As Global.NXOpen.Update
            Get
                If _UpdateManager Is Nothing Then _UpdateManager = New Global.NXOpen.Update()
                Return _UpdateManager
            End Get
            Set(value As Global.NXOpen.Update)
                _UpdateManager = value
            End Set
        End Property
        Public Enum [MarkVisibility]
            [Invisible] = 0
            [Visible] = 1
        End Enum
        Public Enum [UndoMarkId]
            [None] = 0
        End Enum
    End Class

    Partial Public Class [SessionPreferences]
        Inherits Global.NXOpen.TaggedObject
        Private _Modeling As Global.NXOpen.Modeling
        Public Property [Modeling] As Global.NXOpen.Modeling
            Get
                If _Modeling Is Nothing Then _Modeling = New Global.NXOpen.Modeling()
                Return _Modeling
            End Get
            Set(value As Global.NXOpen.Modeling)
                _Modeling = value
            End Set
        End Property
    End Class

    Partial Public Class [Sketch]
        Inherits Global.NXOpen.DisplayableObject
    End Class

    Partial Public Class [SmartObject]
        Inherits Global.NXOpen.DisplayableObject
        Public Enum [UpdateOption]
            [AfterModeling] = 0
            [AfterParentBody] = 1
            [WithinModeling] = 2
        End Enum
    End Class

    Partial Public Class [Spline]
        Inherits Global.NXOpen.Curve
    End Class

    Public Enum [Tag]
        [Null] = 0
    End Enum

    Partial Public Class [TaggedObject]
        Public Function [GetItems]() As Global.NXOpen.TaggedObject()
            Return Nothing
        End Function
        Public Property [Name] As String
        Private _ScCollector As Global.NXOpen.ScCollector
        Public Property [ScCollector] As Global.NXOpen.ScCollector
            Get
                If _ScCollector Is Nothing Then _ScCollector = New Global.NXOpen.ScCollector()
                Return _ScCollector
            End Get
            Set(value As Global.NXOpen.ScCollector)
                _ScCollector = value
            End Set
        End Property
        Public Sub [SetUserAttribute](Optional ByRef a0 As Global.NXOpen.NXObject.AttributeInformation = Nothing, Optional ByVal a1 As Global.NXOpen.Update.Option = Nothing)
        End Sub
        Public Property [Tag] As Global.NXOpen.Tag
    End Class

    Partial Public Class [UI]
        Public Shared ReadOnly Property [GetUI] As Global.NXOpen.UI
            Get
                Return Nothing
            End Get
        End Property
        Private _NXMessageBox As Global.NXOpen.NXMessageBox
        Public Property [NXMessageBox] As Global.NXOpen.NXMessageBox
            Get
                If _NXMessageBox Is Nothing Then _NXMessageBox = New Global.NXOpen.NXMessageBox()
                Return _NXMessageBox
            End Get
            Set(value As Global.NXOpen.NXMessageBox)
                _NXMessageBox = value
            End Set
        End Property
        Private _SelectionManager As Global.NXOpen.Selection
        Public Property [SelectionManager] As Global.NXOpen.Selection
            Get
                If _SelectionManager Is Nothing Then _SelectionManager = New Global.NXOpen.Selection()
                Return _SelectionManager
            End Get
            Set(value As Global.NXOpen.Selection)
                _SelectionManager = value
            End Set
        End Property
    End Class

    Partial Public Class [Update]
        Public Sub [AddObjectsToDeleteList](ByVal a0 As Object)
        End Sub
        Public Sub [AddToDeleteList](ByVal a0 As Object)
        End Sub
        Public Sub [ClearDeleteList]()
        End Sub
        Public Sub [ClearErrorList]()
        End Sub
        Public Function [DoUpdate](Optional ByRef a0 As Global.NXOpen.Session.UndoMarkId = Nothing) As Integer
            Return Nothing
        End Function
        Public Property [InterpartDelay] As Boolean
        Public Enum [Option]
            [Later] = 0
            [Now] = 1
        End Enum
    End Class

    Partial Public Structure [Vector3d]
        Public [X] As Double
        Public [Y] As Double
        Public [Z] As Double
    End Structure

    Partial Public Class [View]
        Inherits Global.NXOpen.NXObject
        Public Property [Origin] As Global.NXOpen.Point3d
    End Class

    Partial Public Class [ViewCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [FindObject](Optional ByRef a0 As String = Nothing) As Global.NXOpen.View
            Return Nothing
        End Function
        Public Property [GetCustomViews] As String()
        Public Function [SaveAs](Optional ByVal a0 As Object = Nothing, Optional ByVal a1 As String = Nothing, Optional ByVal a2 As Boolean = Nothing, Optional ByVal a3 As Boolean = Nothing) As Global.NXOpen.View
            Return Nothing
        End Function
        Public Property [WorkView] As Object
    End Class

    Partial Public Class [WCS]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Visibility] As Boolean
    End Class

    Partial Public Class [Xform]
        Inherits Global.NXOpen.SmartObject
    End Class

    Partial Public Class [XformCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateXform](Optional ByRef a0 As Global.NXOpen.Point3d = Nothing, Optional ByRef a1 As Global.NXOpen.Vector3d = Nothing, Optional ByRef a2 As Global.NXOpen.Vector3d = Nothing, Optional ByVal a3 As Global.NXOpen.SmartObject.UpdateOption = Nothing, Optional ByVal a4 As Double = Nothing) As Global.NXOpen.Xform
            Return Nothing
        End Function
    End Class

End Namespace
