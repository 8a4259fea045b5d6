' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Features

    Partial Public Class [AlignmentMethod]
        Inherits Global.NXOpen.TaggedObject
        Private _AlignCurve As Global.NXOpen.Features.AlignCurve
        Public Property [AlignCurve] As Global.NXOpen.Features.AlignCurve
            Get
                If _AlignCurve Is Nothing Then _AlignCurve = New Global.NXOpen.Features.AlignCurve()
                Return _AlignCurve
            End Get
            Set(value As Global.NXOpen.Features.AlignCurve)
                _AlignCurve = value
            End Set
        End Property
        Public Property [AlignType] As Global.NXOpen.GeometricUtilities.AlignmentMethodBuilder.Type
        Public Sub [SetSections](Optional ByRef a0 As Global.NXOpen.Section() = Nothing)
        End Sub
    End Class

    Partial Public Class [AlongSpineData]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [SetFeatureSpine](ByVal a0 As Object)
        End Sub
        Private _Spine As Global.NXOpen.Features.Spine
        Public Property [Spine] As Global.NXOpen.Features.Spine
            Get
                If _Spine Is Nothing Then _Spine = New Global.NXOpen.Features.Spine()
                Return _Spine
            End Get
            Set(value As Global.NXOpen.Features.Spine)
                _Spine = value
            End Set
        End Property
    End Class

    Partial Public Class [Angle]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [AngleToProjectionVector]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [AngularLaw]
        Inherits Global.NXOpen.TaggedObject
        Private _AlongSpineData As Global.NXOpen.Features.AlongSpineData
        Public Property [AlongSpineData] As Global.NXOpen.Features.AlongSpineData
            Get
                If _AlongSpineData Is Nothing Then _AlongSpineData = New Global.NXOpen.Features.AlongSpineData()
                Return _AlongSpineData
            End Get
            Set(value As Global.NXOpen.Features.AlongSpineData)
                _AlongSpineData = value
            End Set
        End Property
        Private _EndValue As Global.NXOpen.Features.EndValue
        Public Property [EndValue] As Global.NXOpen.Features.EndValue
            Get
                If _EndValue Is Nothing Then _EndValue = New Global.NXOpen.Features.EndValue()
                Return _EndValue
            End Get
            Set(value As Global.NXOpen.Features.EndValue)
                _EndValue = value
            End Set
        End Property
        Private _LawCurve As Global.NXOpen.Features.LawCurve
        Public Property [LawCurve] As Global.NXOpen.Features.LawCurve
            Get
                If _LawCurve Is Nothing Then _LawCurve = New Global.NXOpen.Features.LawCurve()
                Return _LawCurve
            End Get
            Set(value As Global.NXOpen.Features.LawCurve)
                _LawCurve = value
            End Set
        End Property
        Private _StartValue As Global.NXOpen.Features.StartValue
        Public Property [StartValue] As Global.NXOpen.Features.StartValue
            Get
                If _StartValue Is Nothing Then _StartValue = New Global.NXOpen.Features.StartValue()
                Return _StartValue
            End Get
            Set(value As Global.NXOpen.Features.StartValue)
                _StartValue = value
            End Set
        End Property
        Private _Value As Global.NXOpen.Features.QAngularLaw_Value
        Public Property [Value] As Global.NXOpen.Features.QAngularLaw_Value
            Get
                If _Value Is Nothing Then _Value = New Global.NXOpen.Features.QAngularLaw_Value()
                Return _Value
            End Get
            Set(value As Global.NXOpen.Features.QAngularLaw_Value)
                _Value = value
            End Set
        End Property
    End Class

    Partial Public Class [AreaLaw]
        Inherits Global.NXOpen.TaggedObject
        Private _AlongSpineData As Global.NXOpen.Features.AlongSpineData
        Public Property [AlongSpineData] As Global.NXOpen.Features.AlongSpineData
            Get
                If _AlongSpineData Is Nothing Then _AlongSpineData = New Global.NXOpen.Features.AlongSpineData()
                Return _AlongSpineData
            End Get
            Set(value As Global.NXOpen.Features.AlongSpineData)
                _AlongSpineData = value
            End Set
        End Property
        Private _EndValue As Global.NXOpen.Features.EndValue
        Public Property [EndValue] As Global.NXOpen.Features.EndValue
            Get
                If _EndValue Is Nothing Then _EndValue = New Global.NXOpen.Features.EndValue()
                Return _EndValue
            End Get
            Set(value As Global.NXOpen.Features.EndValue)
                _EndValue = value
            End Set
        End Property
        Private _LawCurve As Global.NXOpen.Features.LawCurve
        Public Property [LawCurve] As Global.NXOpen.Features.LawCurve
            Get
                If _LawCurve Is Nothing Then _LawCurve = New Global.NXOpen.Features.LawCurve()
                Return _LawCurve
            End Get
            Set(value As Global.NXOpen.Features.LawCurve)
                _LawCurve = value
            End Set
        End Property
        Private _StartValue As Global.NXOpen.Features.StartValue
        Public Property [StartValue] As Global.NXOpen.Features.StartValue
            Get
                If _StartValue Is Nothing Then _StartValue = New Global.NXOpen.Features.StartValue()
                Return _StartValue
            End Get
            Set(value As Global.NXOpen.Features.StartValue)
                _StartValue = value
            End Set
        End Property
        Private _Value As Global.NXOpen.Features.QAreaLaw_Value
        Public Property [Value] As Global.NXOpen.Features.QAreaLaw_Value
            Get
                If _Value Is Nothing Then _Value = New Global.NXOpen.Features.QAreaLaw_Value()
                Return _Value
            End Get
            Set(value As Global.NXOpen.Features.QAreaLaw_Value)
                _Value = value
            End Set
        End Property
    End Class

    Partial Public Class [BodyPreference]
        Inherits Global.NXOpen.TaggedObject
        Public Property [BodyType] As Global.NXOpen.GeometricUtilities.FeatureOptions.BodyStyle
    End Class

    Partial Public Class [BooleanBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _BooleanRegionSelect As Global.NXOpen.GeometricUtilities.BooleanRegionSelect
        Public Property [BooleanRegionSelect] As Global.NXOpen.GeometricUtilities.BooleanRegionSelect
            Get
                If _BooleanRegionSelect Is Nothing Then _BooleanRegionSelect = New Global.NXOpen.GeometricUtilities.BooleanRegionSelect()
                Return _BooleanRegionSelect
            End Get
            Set(value As Global.NXOpen.GeometricUtilities.BooleanRegionSelect)
                _BooleanRegionSelect = value
            End Set
        End Property
        Public Property [Operation] As Global.NXOpen.Features.Feature.BooleanType
        Private _Targets As Global.NXOpen.Features.Targets
        Public Property [Targets] As Global.NXOpen.Features.Targets
            Get
                If _Targets Is Nothing Then _Targets = New Global.NXOpen.Features.Targets()
                Return _Targets
            End Get
            Set(value As Global.NXOpen.Features.Targets)
                _Targets = value
            End Set
        End Property
        Public Property [Tolerance] As Double
        Public Property [ToolBodyCollector] As Global.NXOpen.ScCollector
    End Class

    Partial Public Class [BooleanOperation]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [SetTargetBodies](Optional ByRef a0 As Global.NXOpen.Body() = Nothing)
        End Sub
        Public Property [Type] As Global.NXOpen.GeometricUtilities.BooleanOperation.BooleanType
    End Class

    Partial Public Class [BooleanTool]
        Inherits Global.NXOpen.TaggedObject
        Private _ExtrudeRevolveTool As Global.NXOpen.Features.ExtrudeRevolveTool
        Public Property [ExtrudeRevolveTool] As Global.NXOpen.Features.ExtrudeRevolveTool
            Get
                If _ExtrudeRevolveTool Is Nothing Then _ExtrudeRevolveTool = New Global.NXOpen.Features.ExtrudeRevolveTool()
                Return _ExtrudeRevolveTool
            End Get
            Set(value As Global.NXOpen.Features.ExtrudeRevolveTool)
                _ExtrudeRevolveTool = value
            End Set
        End Property
        Private _FacePlaneTool As Global.NXOpen.Features.FacePlaneTool
        Public Property [FacePlaneTool] As Global.NXOpen.Features.FacePlaneTool
            Get
                If _FacePlaneTool Is Nothing Then _FacePlaneTool = New Global.NXOpen.Features.FacePlaneTool()
                Return _FacePlaneTool
            End Get
            Set(value As Global.NXOpen.Features.FacePlaneTool)
                _FacePlaneTool = value
            End Set
        End Property
        Public Property [ReverseDirection] As Boolean
    End Class

    Partial Public Class [CenterControlTrimFlat]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [CurveFitMethod]
        Inherits Global.NXOpen.TaggedObject
        Public Property [FitOption] As Global.NXOpen.GeometricUtilities.CurveFitOptions.FitMethod
        Public Property [MaximumDegree] As Integer
    End Class

    Partial Public Class [CutLineAngle]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [DatumPlaneBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Public Property [ResizeDuringUpdate] As Boolean
    End Class

    Partial Public Class [Distance]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [RightHandSide] As String
        Public Property [Value] As Integer
    End Class

    Partial Public Class [DistanceAngle]
        Inherits Global.NXOpen.TaggedObject
        Private _OrientXpress As Global.NXOpen.Features.OrientXpress
        Public Property [OrientXpress] As Global.NXOpen.Features.OrientXpress
            Get
                If _OrientXpress Is Nothing Then _OrientXpress = New Global.NXOpen.Features.OrientXpress()
                Return _OrientXpress
            End Get
            Set(value As Global.NXOpen.Features.OrientXpress)
                _OrientXpress = value
            End Set
        End Property
    End Class

    Partial Public Class [Draft]
        Inherits Global.NXOpen.TaggedObject
        Public Property [DraftOption] As Global.NXOpen.GeometricUtilities.SimpleDraft.SimpleDraftType
        Private _FrontDraftAngle As Global.NXOpen.Features.FrontDraftAngle
        Public Property [FrontDraftAngle] As Global.NXOpen.Features.FrontDraftAngle
            Get
                If _FrontDraftAngle Is Nothing Then _FrontDraftAngle = New Global.NXOpen.Features.FrontDraftAngle()
                Return _FrontDraftAngle
            End Get
            Set(value As Global.NXOpen.Features.FrontDraftAngle)
                _FrontDraftAngle = value
            End Set
        End Property
    End Class

    Partial Public Class [DraftBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Public Property [AngleTolerance] As Double
        Public Property [Direction] As Global.NXOpen.Direction
        Public Property [DistanceTolerance] As Double
        Public Property [DraftBothSides] As Boolean
        Public Property [DraftIsoclineOrTruedraft] As Global.NXOpen.Features.DraftBuilder.Method
        Private _EdgeSetAngleExpressionList As Global.NXOpen.Features.EdgeSetAngleExpressionList
        Public Property [EdgeSetAngleExpressionList] As Global.NXOpen.Features.EdgeSetAngleExpressionList
            Get
                If _EdgeSetAngleExpressionList Is Nothing Then _EdgeSetAngleExpressionList = New Global.NXOpen.Features.EdgeSetAngleExpressionList()
                Return _EdgeSetAngleExpressionList
            End Get
            Set(value As Global.NXOpen.Features.EdgeSetAngleExpressionList)
                _EdgeSetAngleExpressionList = value
            End Set
        End Property
        Private _FaceSetAngleExpressionList As Global.NXOpen.Features.FaceSetAngleExpressionList
        Public Property [FaceSetAngleExpressionList] As Global.NXOpen.Features.FaceSetAngleExpressionList
            Get
                If _FaceSetAngleExpressionList Is Nothing Then _FaceSetAngleExpressionList = New Global.NXOpen.Features.FaceSetAngleExpressionList()
                Return _FaceSetAngleExpressionList
            End Get
            Set(value As Global.NXOpen.Features.FaceSetAngleExpressionList)
                _FaceSetAngleExpressionList = value
            End Set
        End Property
        Private _StationaryReference As Global.NXOpen.Features.StationaryReference
        Public Property [StationaryReference] As Global.NXOpen.Features.StationaryReference
            Get
                If _StationaryReference Is Nothing Then _StationaryReference = New Global.NXOpen.Features.StationaryReference()
                Return _StationaryReference
            End Get
            Set(value As Global.NXOpen.Features.StationaryReference)
                _StationaryReference = value
            End Set
        End Property
        Private _TwoDimensionFaceSetsData As Global.NXOpen.Features.TwoDimensionFaceSetsData
        Public Property [TwoDimensionFaceSetsData] As Global.NXOpen.Features.TwoDimensionFaceSetsData
            Get
                If _TwoDimensionFaceSetsData Is Nothing Then _TwoDimensionFaceSetsData = New Global.NXOpen.Features.TwoDimensionFaceSetsData()
                Return _TwoDimensionFaceSetsData
            End Get
            Set(value As Global.NXOpen.Features.TwoDimensionFaceSetsData)
                _TwoDimensionFaceSetsData = value
            End Set
        End Property
        Public Property [TypeOfDraft] As Global.NXOpen.Features.DraftBuilder.Type
        Public Enum [Method]
            [FacesSteelToFaces] = 0
        End Enum
        Public Enum [Type]
            [Pitch] = 0
        End Enum
    End Class

    Partial Public Class [EdgeSetAngleExpressionList]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [Clear](Optional ByVal a0 As Global.NXOpen.ObjectList.DeleteOption = Nothing)
        End Sub
    End Class

    Partial Public Class [EndExtend]
        Inherits Global.NXOpen.TaggedObject
        Private _Value As Global.NXOpen.Features.QEndExtend_Value
        Public Property [Value] As Global.NXOpen.Features.QEndExtend_Value
            Get
                If _Value Is Nothing Then _Value = New Global.NXOpen.Features.QEndExtend_Value()
                Return _Value
            End Get
            Set(value As Global.NXOpen.Features.QEndExtend_Value)
                _Value = value
            End Set
        End Property
    End Class

    Partial Public Class [EndOffset]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [EndValue]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [Extender]
        Inherits Global.NXOpen.TaggedObject
        Private _EndValue As Global.NXOpen.Features.EndValue
        Public Property [EndValue] As Global.NXOpen.Features.EndValue
            Get
                If _EndValue Is Nothing Then _EndValue = New Global.NXOpen.Features.EndValue()
                Return _EndValue
            End Get
            Set(value As Global.NXOpen.Features.EndValue)
                _EndValue = value
            End Set
        End Property
        Private _StartValue As Global.NXOpen.Features.StartValue
        Public Property [StartValue] As Global.NXOpen.Features.StartValue
            Get
                If _StartValue Is Nothing Then _StartValue = New Global.NXOpen.Features.StartValue()
                Return _StartValue
            End Get
            Set(value As Global.NXOpen.Features.StartValue)
                _StartValue = value
            End Set
        End Property
    End Class

    Partial Public Class [ExtrudeRevolveTool]
        Inherits Global.NXOpen.TaggedObject
        Private _ToolSection As Global.NXOpen.Features.ToolSection
        Public Property [ToolSection] As Global.NXOpen.Features.ToolSection
            Get
                If _ToolSection Is Nothing Then _ToolSection = New Global.NXOpen.Features.ToolSection()
                Return _ToolSection
            End Get
            Set(value As Global.NXOpen.Features.ToolSection)
                _ToolSection = value
            End Set
        End Property
    End Class

    Partial Public Class [FacePlaneTool]
        Inherits Global.NXOpen.TaggedObject
        Private _ToolFaces As Global.NXOpen.Features.ToolFaces
        Public Property [ToolFaces] As Global.NXOpen.Features.ToolFaces
            Get
                If _ToolFaces Is Nothing Then _ToolFaces = New Global.NXOpen.Features.ToolFaces()
                Return _ToolFaces
            End Get
            Set(value As Global.NXOpen.Features.ToolFaces)
                _ToolFaces = value
            End Set
        End Property
    End Class

    Partial Public Class [FaceSetAngleExpressionList]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [Clear](Optional ByVal a0 As Global.NXOpen.ObjectList.DeleteOption = Nothing)
        End Sub
    End Class

    Partial Public Class [FeatureOptions]
        Inherits Global.NXOpen.TaggedObject
        Public Property [BodyType] As Global.NXOpen.GeometricUtilities.FeatureOptions.BodyStyle
    End Class

    Partial Public Class [FirstOffset]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [FrontDraftAngle]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [GeometricConstraintData]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Point] As Global.NXOpen.Point
    End Class

    Partial Public Class [GetFeature]
        Inherits Global.NXOpen.TaggedObject
        ''' <summary>Stand-in: the objects the committed feature made.</summary>
        Friend Entities As Global.NXOpen.NXObject() = New Global.NXOpen.NXObject() {}
        Public Function [GetEntities]() As Global.NXOpen.NXObject()
            Return Entities.Where(Function(o) Not o.IsDeleted).ToArray()
        End Function
    End Class

    Partial Public Class [GuideList]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [Append](Optional ByRef a0 As Global.NXOpen.Section = Nothing)
        End Sub
    End Class

    Partial Public Class [Height]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [InputCurvesOption]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Associative] As Boolean
        Public Property [InputCurveOption] As Global.NXOpen.GeometricUtilities.CurveOptions.InputCurve
    End Class

    Partial Public Class [InputCurvesOptions]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Associative] As Boolean
        Public Property [InputCurveOption] As Global.NXOpen.GeometricUtilities.CurveOptions.InputCurve
    End Class

    Partial Public Class [JoinCurvesBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Public Property [AngleTolerance] As Double
        Private _CurveOptions As Global.NXOpen.GeometricUtilities.CurveOptions
        Public Property [CurveOptions] As Global.NXOpen.GeometricUtilities.CurveOptions
            Get
                If _CurveOptions Is Nothing Then _CurveOptions = New Global.NXOpen.GeometricUtilities.CurveOptions()
                Return _CurveOptions
            End Get
            Set(value As Global.NXOpen.GeometricUtilities.CurveOptions)
                _CurveOptions = value
            End Set
        End Property
        Public Property [DistanceTolerance] As Double
        Public Function [GetFeature]() As Global.NXOpen.Features.GetFeature
            Return New Global.NXOpen.Features.GetFeature With {.Entities = CommittedList.ToArray()}
        End Function
        Public Property [OutputCurveType] As Global.NXOpen.Features.JoinCurvesBuilder.OutputCurve
        Private _Section As Global.NXOpen.Section
        Public Property [Section] As Global.NXOpen.Section
            Get
                If _Section Is Nothing Then _Section = New Global.NXOpen.Section()
                Return _Section
            End Get
            Set(value As Global.NXOpen.Section)
                _Section = value
            End Set
        End Property
        Public Enum [OutputCurve]
            [BCurve] = 0
            [Cubic] = 1
            [Line] = 2
            [Single_spline] = 3
        End Enum
    End Class

    Partial Public Class [LawControl]
        Inherits Global.NXOpen.TaggedObject
        Private _AlongSpineData As Global.NXOpen.Features.AlongSpineData
        Public Property [AlongSpineData] As Global.NXOpen.Features.AlongSpineData
            Get
                If _AlongSpineData Is Nothing Then _AlongSpineData = New Global.NXOpen.Features.AlongSpineData()
                Return _AlongSpineData
            End Get
            Set(value As Global.NXOpen.Features.AlongSpineData)
                _AlongSpineData = value
            End Set
        End Property
        Private _LawCurve As Global.NXOpen.Features.LawCurve
        Public Property [LawCurve] As Global.NXOpen.Features.LawCurve
            Get
                If _LawCurve Is Nothing Then _LawCurve = New Global.NXOpen.Features.LawCurve()
                Return _LawCurve
            End Get
            Set(value As Global.NXOpen.Features.LawCurve)
                _LawCurve = value
            End Set
        End Property
    End Class

    Partial Public Class [LawCurve]
        Inherits Global.NXOpen.TaggedObject
        Public Property [AngleTolerance] As Double
        Public Property [ChainingTolerance] As Double
        Public Property [DistanceTolerance] As Double
    End Class

    Partial Public Class [Limits]
        Inherits Global.NXOpen.TaggedObject
        Private _EndExtend As Global.NXOpen.Features.EndExtend
        Public Property [EndExtend] As Global.NXOpen.Features.EndExtend
            Get
                If _EndExtend Is Nothing Then _EndExtend = New Global.NXOpen.Features.EndExtend()
                Return _EndExtend
            End Get
            Set(value As Global.NXOpen.Features.EndExtend)
                _EndExtend = value
            End Set
        End Property
        Private _StartExtend As Global.NXOpen.Features.StartExtend
        Public Property [StartExtend] As Global.NXOpen.Features.StartExtend
            Get
                If _StartExtend Is Nothing Then _StartExtend = New Global.NXOpen.Features.StartExtend()
                Return _StartExtend
            End Get
            Set(value As Global.NXOpen.Features.StartExtend)
                _StartExtend = value
            End Set
        End Property
    End Class

    Partial Public Class [MoveObjectBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Public Property [Associative] As Boolean
        Public Property [MoveObjectResult] As Global.NXOpen.Features.MoveObjectBuilder.MoveObjectResultOptions
        Public Property [NumberOfCopies] As Integer
        Private _ObjectToMoveObject As Global.NXOpen.Features.ObjectToMoveObject
        Public Property [ObjectToMoveObject] As Global.NXOpen.Features.ObjectToMoveObject
            Get
                If _ObjectToMoveObject Is Nothing Then _ObjectToMoveObject = New Global.NXOpen.Features.ObjectToMoveObject()
                Return _ObjectToMoveObject
            End Get
            Set(value As Global.NXOpen.Features.ObjectToMoveObject)
                _ObjectToMoveObject = value
            End Set
        End Property
        Private _TransformMotion As Global.NXOpen.Features.TransformMotion
        Public Property [TransformMotion] As Global.NXOpen.Features.TransformMotion
            Get
                If _TransformMotion Is Nothing Then _TransformMotion = New Global.NXOpen.Features.TransformMotion()
                Return _TransformMotion
            End Get
            Set(value As Global.NXOpen.Features.TransformMotion)
                _TransformMotion = value
            End Set
        End Property
        Public Enum [MoveObjectResultOptions]
            [CopyOriginal] = 0
            [MoveOriginal] = 1
        End Enum
    End Class

    Partial Public Class [NSidedSurfaceBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _CenterControlTrimFlat As Global.NXOpen.Features.CenterControlTrimFlat
        Public Property [CenterControlTrimFlat] As Global.NXOpen.Features.CenterControlTrimFlat
            Get
                If _CenterControlTrimFlat Is Nothing Then _CenterControlTrimFlat = New Global.NXOpen.Features.CenterControlTrimFlat()
                Return _CenterControlTrimFlat
            End Get
            Set(value As Global.NXOpen.Features.CenterControlTrimFlat)
                _CenterControlTrimFlat = value
            End Set
        End Property
        Public Property [CurvatureTolerance] As Double
        Private _OuterLoop As Global.NXOpen.Features.OuterLoop
        Public Property [OuterLoop] As Global.NXOpen.Features.OuterLoop
            Get
                If _OuterLoop Is Nothing Then _OuterLoop = New Global.NXOpen.Features.OuterLoop()
                Return _OuterLoop
            End Get
            Set(value As Global.NXOpen.Features.OuterLoop)
                _OuterLoop = value
            End Set
        End Property
        Public Property [PositionTolerance] As Double
        Private _SpineCurve As Global.NXOpen.Features.SpineCurve
        Public Property [SpineCurve] As Global.NXOpen.Features.SpineCurve
            Get
                If _SpineCurve Is Nothing Then _SpineCurve = New Global.NXOpen.Features.SpineCurve()
                Return _SpineCurve
            End Get
            Set(value As Global.NXOpen.Features.SpineCurve)
                _SpineCurve = value
            End Set
        End Property
        Public Property [TangentTolerance] As Double
        Public Property [TrimToBoundary] As Boolean
        Public Property [UVOrientation] As Global.NXOpen.Features.NSidedSurfaceBuilder.UVOrientationType
        Public Enum [UVOrientationType]
            [Area] = 0
        End Enum
    End Class

    Partial Public Class [Offset]
        Inherits Global.NXOpen.TaggedObject
        Private _EndOffset As Global.NXOpen.Features.EndOffset
        Public Property [EndOffset] As Global.NXOpen.Features.EndOffset
            Get
                If _EndOffset Is Nothing Then _EndOffset = New Global.NXOpen.Features.EndOffset()
                Return _EndOffset
            End Get
            Set(value As Global.NXOpen.Features.EndOffset)
                _EndOffset = value
            End Set
        End Property
        Public Property [Option] As Global.NXOpen.GeometricUtilities.Type
        Public Property [RightHandSide] As String
        Private _StartOffset As Global.NXOpen.Features.StartOffset
        Public Property [StartOffset] As Global.NXOpen.Features.StartOffset
            Get
                If _StartOffset Is Nothing Then _StartOffset = New Global.NXOpen.Features.StartOffset()
                Return _StartOffset
            End Get
            Set(value As Global.NXOpen.Features.StartOffset)
                _StartOffset = value
            End Set
        End Property
    End Class

    Partial Public Class [OffsetCurveBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _CurveFitData As Global.NXOpen.GeometricUtilities.CurveFitData
        Public Property [CurveFitData] As Global.NXOpen.GeometricUtilities.CurveFitData
            Get
                If _CurveFitData Is Nothing Then _CurveFitData = New Global.NXOpen.GeometricUtilities.CurveFitData()
                Return _CurveFitData
            End Get
            Set(value As Global.NXOpen.GeometricUtilities.CurveFitData)
                _CurveFitData = value
            End Set
        End Property
        Private _CurveFitMethod As Global.NXOpen.Features.CurveFitMethod
        Public Property [CurveFitMethod] As Global.NXOpen.Features.CurveFitMethod
            Get
                If _CurveFitMethod Is Nothing Then _CurveFitMethod = New Global.NXOpen.Features.CurveFitMethod()
                Return _CurveFitMethod
            End Get
            Set(value As Global.NXOpen.Features.CurveFitMethod)
                _CurveFitMethod = value
            End Set
        End Property
        Private _CurvesToOffset As Global.NXOpen.Features.CurvesToOffset
        Public Property [CurvesToOffset] As Global.NXOpen.Features.CurvesToOffset
            Get
                If _CurvesToOffset Is Nothing Then _CurvesToOffset = New Global.NXOpen.Features.CurvesToOffset()
                Return _CurvesToOffset
            End Get
            Set(value As Global.NXOpen.Features.CurvesToOffset)
                _CurvesToOffset = value
            End Set
        End Property
        Private _InputCurvesOptions As Global.NXOpen.Features.InputCurvesOptions
        Public Property [InputCurvesOptions] As Global.NXOpen.Features.InputCurvesOptions
            Get
                If _InputCurvesOptions Is Nothing Then _InputCurvesOptions = New Global.NXOpen.Features.InputCurvesOptions()
                Return _InputCurvesOptions
            End Get
            Set(value As Global.NXOpen.Features.InputCurvesOptions)
                _InputCurvesOptions = value
            End Set
        End Property
        Private _LawControl As Global.NXOpen.Features.LawControl
        Public Property [LawControl] As Global.NXOpen.Features.LawControl
            Get
                If _LawControl Is Nothing Then _LawControl = New Global.NXOpen.Features.LawControl()
                Return _LawControl
            End Get
            Set(value As Global.NXOpen.Features.LawControl)
                _LawControl = value
            End Set
        End Property
        Public Property [NumberOfCopies] As Integer
        Private _OffsetDistance As Global.NXOpen.Features.OffsetDistance
        Public Property [OffsetDistance] As Global.NXOpen.Features.OffsetDistance
            Get
                If _OffsetDistance Is Nothing Then _OffsetDistance = New Global.NXOpen.Features.OffsetDistance()
                Return _OffsetDistance
            End Get
            Set(value As Global.NXOpen.Features.OffsetDistance)
                _OffsetDistance = value
            End Set
        End Property
        Public Property [PointOnOffsetPlane] As Global.NXOpen.Point
        Public Property [RoughOffset] As Boolean
        Public Property [Tolerance] As Double
        Public Property [TrimMethod] As Global.NXOpen.Features.OffsetCurveBuilder.TrimOption
        Public Property [Type] As Global.NXOpen.Features.OffsetCurveBuilder.Types
        Public Enum [TrimOption]
            [ByLimits] = 0
            [CurveExtension] = 1
            [ExtendTangents] = 2
        End Enum
        Public Enum [Types]
            [Distance] = 0
        End Enum
    End Class

    Partial Public Class [OffsetDistance]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
        Public Property [Value] As Double
    End Class

    Partial Public Class [OffsetFaceBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _Distance As Global.NXOpen.Features.Distance
        Public Property [Distance] As Global.NXOpen.Features.Distance
            Get
                If _Distance Is Nothing Then _Distance = New Global.NXOpen.Features.Distance()
                Return _Distance
            End Get
            Set(value As Global.NXOpen.Features.Distance)
                _Distance = value
            End Set
        End Property
        Private _FaceCollector As Global.NXOpen.Features.FaceCollector
        Public Property [FaceCollector] As Global.NXOpen.Features.FaceCollector
            Get
                If _FaceCollector Is Nothing Then _FaceCollector = New Global.NXOpen.Features.FaceCollector()
                Return _FaceCollector
            End Get
            Set(value As Global.NXOpen.Features.FaceCollector)
                _FaceCollector = value
            End Set
        End Property
    End Class

    Partial Public Class [OffsetSurfaceBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Public Property [ApproxOption] As Boolean
        Private _FaceSets As Global.NXOpen.Features.FaceSets
        Public Property [FaceSets] As Global.NXOpen.Features.FaceSets
            Get
                If _FaceSets Is Nothing Then _FaceSets = New Global.NXOpen.Features.FaceSets()
                Return _FaceSets
            End Get
            Set(value As Global.NXOpen.Features.FaceSets)
                _FaceSets = value
            End Set
        End Property
        Public Property [MaximumExcludedObjects] As Integer
        Public Property [OutputOption] As Global.NXOpen.Features.OffsetSurfaceBuilder.OutputOptionType
        Public Property [PartialOption] As Boolean
        Private _Radius As Global.NXOpen.Features.Radius
        Public Property [Radius] As Global.NXOpen.Features.Radius
            Get
                If _Radius Is Nothing Then _Radius = New Global.NXOpen.Features.Radius()
                Return _Radius
            End Get
            Set(value As Global.NXOpen.Features.Radius)
                _Radius = value
            End Set
        End Property
        Public Property [RemoveProblemVerticesOption] As Boolean
        Public Sub [SetOrientationMethod](Optional ByVal a0 As Global.NXOpen.Features.OffsetSurfaceBuilder.OrientationMethodType = Nothing)
        End Sub
        Public Property [StepOption] As Boolean
        Public Property [Tolerance] As Double
        Public Enum [OrientationMethodType]
            [Constructed] = 0
            [Extrinsic] = 1
        End Enum
        Public Enum [OutputOptionType]
            [Body] = 0
            [CopyDefining] = 1
        End Enum
    End Class

    Partial Public Class [OnCurvePlacementProfile]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [SetAllowedEntityTypes](Optional ByVal a0 As Global.NXOpen.Section.AllowTypes = Nothing)
        End Sub
    End Class

    Partial Public Class [OrientExpress]
        Inherits Global.NXOpen.TaggedObject
        Public Property [AxisOption] As Global.NXOpen.GeometricUtilities.OrientXpressBuilder.Axis
        Public Property [PlaneOption] As Global.NXOpen.GeometricUtilities.OrientXpressBuilder.Plane
        Public Property [ReferenceOption] As Global.NXOpen.GeometricUtilities.OrientXpressBuilder.Reference
    End Class

    Partial Public Class [OrientXpress]
        Inherits Global.NXOpen.TaggedObject
        Public Property [AxisOption] As Global.NXOpen.GeometricUtilities.OrientXpressBuilder.Axis
        Public Property [PlaneOption] As Global.NXOpen.GeometricUtilities.OrientXpressBuilder.Plane
    End Class

    Partial Public Class [OrientationMethod]
        Inherits Global.NXOpen.TaggedObject
        Private _AngularLaw As Global.NXOpen.Features.AngularLaw
        Public Property [AngularLaw] As Global.NXOpen.Features.AngularLaw
            Get
                If _AngularLaw Is Nothing Then _AngularLaw = New Global.NXOpen.Features.AngularLaw()
                Return _AngularLaw
            End Get
            Set(value As Global.NXOpen.Features.AngularLaw)
                _AngularLaw = value
            End Set
        End Property
        Private _OrientationCurve As Global.NXOpen.Features.OrientationCurve
        Public Property [OrientationCurve] As Global.NXOpen.Features.OrientationCurve
            Get
                If _OrientationCurve Is Nothing Then _OrientationCurve = New Global.NXOpen.Features.OrientationCurve()
                Return _OrientationCurve
            End Get
            Set(value As Global.NXOpen.Features.OrientationCurve)
                _OrientationCurve = value
            End Set
        End Property
        Public Property [OrientationOption] As Global.NXOpen.GeometricUtilities.OrientationMethodBuilder.OrientationOptions
    End Class

    Partial Public Class [PerimeterLaw]
        Inherits Global.NXOpen.TaggedObject
        Private _AlongSpineData As Global.NXOpen.Features.AlongSpineData
        Public Property [AlongSpineData] As Global.NXOpen.Features.AlongSpineData
            Get
                If _AlongSpineData Is Nothing Then _AlongSpineData = New Global.NXOpen.Features.AlongSpineData()
                Return _AlongSpineData
            End Get
            Set(value As Global.NXOpen.Features.AlongSpineData)
                _AlongSpineData = value
            End Set
        End Property
        Private _EndValue As Global.NXOpen.Features.EndValue
        Public Property [EndValue] As Global.NXOpen.Features.EndValue
            Get
                If _EndValue Is Nothing Then _EndValue = New Global.NXOpen.Features.EndValue()
                Return _EndValue
            End Get
            Set(value As Global.NXOpen.Features.EndValue)
                _EndValue = value
            End Set
        End Property
        Private _LawCurve As Global.NXOpen.Features.LawCurve
        Public Property [LawCurve] As Global.NXOpen.Features.LawCurve
            Get
                If _LawCurve Is Nothing Then _LawCurve = New Global.NXOpen.Features.LawCurve()
                Return _LawCurve
            End Get
            Set(value As Global.NXOpen.Features.LawCurve)
                _LawCurve = value
            End Set
        End Property
        Private _StartValue As Global.NXOpen.Features.StartValue
        Public Property [StartValue] As Global.NXOpen.Features.StartValue
            Get
                If _StartValue Is Nothing Then _StartValue = New Global.NXOpen.Features.StartValue()
                Return _StartValue
            End Get
            Set(value As Global.NXOpen.Features.StartValue)
                _StartValue = value
            End Set
        End Property
        Private _Value As Global.NXOpen.Features.QPerimeterLaw_Value
        Public Property [Value] As Global.NXOpen.Features.QPerimeterLaw_Value
            Get
                If _Value Is Nothing Then _Value = New Global.NXOpen.Features.QPerimeterLaw_Value()
                Return _Value
            End Get
            Set(value As Global.NXOpen.Features.QPerimeterLaw_Value)
                _Value = value
            End Set
        End Property
    End Class

    Partial Public Class [PlanarFrame]
        Inherits Global.NXOpen.TaggedObject
        Public Property [AnchorLocation] As Global.NXOpen.GeometricUtilities.RectangularFrameBuilder.AnchorLocationType
        Public Property [CoordinateSystem] As Global.NXOpen.CartesianCoordinateSystem
        Private _Height As Global.NXOpen.Features.Height
        Public Property [Height] As Global.NXOpen.Features.Height
            Get
                If _Height Is Nothing Then _Height = New Global.NXOpen.Features.Height()
                Return _Height
            End Get
            Set(value As Global.NXOpen.Features.Height)
                _Height = value
            End Set
        End Property
        Private _Length As Global.NXOpen.Features.QPlanarFrame_Length
        Public Property [Length] As Global.NXOpen.Features.QPlanarFrame_Length
            Get
                If _Length Is Nothing Then _Length = New Global.NXOpen.Features.QPlanarFrame_Length()
                Return _Length
            End Get
            Set(value As Global.NXOpen.Features.QPlanarFrame_Length)
                _Length = value
            End Set
        End Property
        Public Sub [UpdateOnCoordinateSystem]()
        End Sub
        Public Property [WScale] As Double
    End Class

    Partial Public Class [ProjectCurveBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _AngleToProjectionVector As Global.NXOpen.Features.AngleToProjectionVector
        Public Property [AngleToProjectionVector] As Global.NXOpen.Features.AngleToProjectionVector
            Get
                If _AngleToProjectionVector Is Nothing Then _AngleToProjectionVector = New Global.NXOpen.Features.AngleToProjectionVector()
                Return _AngleToProjectionVector
            End Get
            Set(value As Global.NXOpen.Features.AngleToProjectionVector)
                _AngleToProjectionVector = value
            End Set
        End Property
        Private _CurveFitData As Global.NXOpen.GeometricUtilities.CurveFitData
        Public Property [CurveFitData] As Global.NXOpen.GeometricUtilities.CurveFitData
            Get
                If _CurveFitData Is Nothing Then _CurveFitData = New Global.NXOpen.GeometricUtilities.CurveFitData()
                Return _CurveFitData
            End Get
            Set(value As Global.NXOpen.GeometricUtilities.CurveFitData)
                _CurveFitData = value
            End Set
        End Property
        Private _FaceToProjectTo As Global.NXOpen.Features.FaceToProjectTo
        Public Property [FaceToProjectTo] As Global.NXOpen.Features.FaceToProjectTo
            Get
                If _FaceToProjectTo Is Nothing Then _FaceToProjectTo = New Global.NXOpen.Features.FaceToProjectTo()
                Return _FaceToProjectTo
            End Get
            Set(value As Global.NXOpen.Features.FaceToProjectTo)
                _FaceToProjectTo = value
            End Set
        End Property
        Public Property [GapOption] As Boolean
        Private _InputCurvesOption As Global.NXOpen.Features.InputCurvesOption
        Public Property [InputCurvesOption] As Global.NXOpen.Features.InputCurvesOption
            Get
                If _InputCurvesOption Is Nothing Then _InputCurvesOption = New Global.NXOpen.Features.InputCurvesOption()
                Return _InputCurvesOption
            End Get
            Set(value As Global.NXOpen.Features.InputCurvesOption)
                _InputCurvesOption = value
            End Set
        End Property
        Public Property [NearestPointOption] As Boolean
        Public Property [ParentFeatureInternal] As Boolean
        Public Property [PatchSolutionFlag] As Boolean
        Public Property [PlaneToProjectTo] As Object
        Public Property [ProjectionDirectionMethod] As Global.NXOpen.Features.ProjectCurveBuilder.DirectionType
        Public Property [ProjectionOption] As Global.NXOpen.Features.ProjectCurveBuilder.ProjectionOptionType
        Public Property [ProjectionVector] As Global.NXOpen.Direction
        Private _SectionToProject As Global.NXOpen.Features.SectionToProject
        Public Property [SectionToProject] As Global.NXOpen.Features.SectionToProject
            Get
                If _SectionToProject Is Nothing Then _SectionToProject = New Global.NXOpen.Features.SectionToProject()
                Return _SectionToProject
            End Get
            Set(value As Global.NXOpen.Features.SectionToProject)
                _SectionToProject = value
            End Set
        End Property
        Public Property [Tolerance] As Double
        Public Enum [DirectionType]
            [AlongFaceNormal] = 0
            [AlongVector] = 1
            [ToVector] = 2
        End Enum
        Public Enum [ProjectionOptionType]
            [AlongVector] = 0
            [ProjectBothSides] = 1
        End Enum
    End Class

    Partial Public Class [QAngularLaw_Value]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [QAreaLaw_Value]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [QEndExtend_Value]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [QPerimeterLaw_Value]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [QPlanarFrame_Length]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [QStartExtend_Value]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [Radius]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [RemoveParametersBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _Objects As Global.NXOpen.Features.Objects
        Public Property [Objects] As Global.NXOpen.Features.Objects
            Get
                If _Objects Is Nothing Then _Objects = New Global.NXOpen.Features.Objects()
                Return _Objects
            End Get
            Set(value As Global.NXOpen.Features.Objects)
                _Objects = value
            End Set
        End Property
    End Class

    Partial Public Class [ScalingMethod]
        Inherits Global.NXOpen.TaggedObject
        Private _AreaLaw As Global.NXOpen.Features.AreaLaw
        Public Property [AreaLaw] As Global.NXOpen.Features.AreaLaw
            Get
                If _AreaLaw Is Nothing Then _AreaLaw = New Global.NXOpen.Features.AreaLaw()
                Return _AreaLaw
            End Get
            Set(value As Global.NXOpen.Features.AreaLaw)
                _AreaLaw = value
            End Set
        End Property
        Private _PerimeterLaw As Global.NXOpen.Features.PerimeterLaw
        Public Property [PerimeterLaw] As Global.NXOpen.Features.PerimeterLaw
            Get
                If _PerimeterLaw Is Nothing Then _PerimeterLaw = New Global.NXOpen.Features.PerimeterLaw()
                Return _PerimeterLaw
            End Get
            Set(value As Global.NXOpen.Features.PerimeterLaw)
                _PerimeterLaw = value
            End Set
        End Property
        Public Property [ScaleFactor] As Double
        Private _ScalingCurve As Global.NXOpen.Features.ScalingCurve
        Public Property [ScalingCurve] As Global.NXOpen.Features.ScalingCurve
            Get
                If _ScalingCurve Is Nothing Then _ScalingCurve = New Global.NXOpen.Features.ScalingCurve()
                Return _ScalingCurve
            End Get
            Set(value As Global.NXOpen.Features.ScalingCurve)
                _ScalingCurve = value
            End Set
        End Property
        Public Property [ScalingOption] As Global.NXOpen.GeometricUtilities.ScalingMethodBuilder.ScalingOptions
    End Class

    Partial Public Class [SecondOffset]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [SectionList]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [Append](Optional ByRef a0 As Global.NXOpen.Section() = Nothing)
        End Sub
    End Class

    Partial Public Class [StartExtend]
        Inherits Global.NXOpen.TaggedObject
        Private _Value As Global.NXOpen.Features.QStartExtend_Value
        Public Property [Value] As Global.NXOpen.Features.QStartExtend_Value
            Get
                If _Value Is Nothing Then _Value = New Global.NXOpen.Features.QStartExtend_Value()
                Return _Value
            End Get
            Set(value As Global.NXOpen.Features.QStartExtend_Value)
                _Value = value
            End Set
        End Property
    End Class

    Partial Public Class [StartOffset]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [StartValue]
        Inherits Global.NXOpen.TaggedObject
        Public Property [RightHandSide] As String
    End Class

    Partial Public Class [StudioSplineBuilderEx]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _ConstraintManager As Global.NXOpen.Features.ConstraintManager
        Public Property [ConstraintManager] As Global.NXOpen.Features.ConstraintManager
            Get
                If _ConstraintManager Is Nothing Then _ConstraintManager = New Global.NXOpen.Features.ConstraintManager()
                Return _ConstraintManager
            End Get
            Set(value As Global.NXOpen.Features.ConstraintManager)
                _ConstraintManager = value
            End Set
        End Property
        Public Property [Degree] As Integer
        Public Property [DrawingPlane] As Global.NXOpen.Plane
        Public Property [DrawingPlaneOption] As Global.NXOpen.Features.StudioSplineBuilderEx.DrawingPlaneOptions
        Private _Extender As Global.NXOpen.Features.Extender
        Public Property [Extender] As Global.NXOpen.Features.Extender
            Get
                If _Extender Is Nothing Then _Extender = New Global.NXOpen.Features.Extender()
                Return _Extender
            End Get
            Set(value As Global.NXOpen.Features.Extender)
                _Extender = value
            End Set
        End Property
        Public Property [InputCurveOption] As Global.NXOpen.Features.StudioSplineBuilderEx.InputCurveOptions
        Public Property [IsAssociative] As Boolean
        Public Property [IsPeriodic] As Boolean
        Public Property [MatchKnotsType] As Global.NXOpen.Features.StudioSplineBuilderEx.MatchKnotsTypes
        Public Property [MovementMethod] As Global.NXOpen.Features.StudioSplineBuilderEx.MovementMethodType
        Private _OrientExpress As Global.NXOpen.Features.OrientExpress
        Public Property [OrientExpress] As Global.NXOpen.Features.OrientExpress
            Get
                If _OrientExpress Is Nothing Then _OrientExpress = New Global.NXOpen.Features.OrientExpress()
                Return _OrientExpress
            End Get
            Set(value As Global.NXOpen.Features.OrientExpress)
                _OrientExpress = value
            End Set
        End Property
        Public Property [Type] As Global.NXOpen.Features.StudioSplineBuilderEx.Types
        Public Property [WCSOption] As Global.NXOpen.Features.StudioSplineBuilderEx.WCSOptionType
        Public Enum [DrawingPlaneOptions]
            [WorkView] = 0
        End Enum
        Public Enum [InputCurveOptions]
            [Hide] = 0
        End Enum
        Public Enum [MatchKnotsTypes]
            [None] = 0
        End Enum
        Public Enum [MovementMethodType]
            [EditPoles] = 0
        End Enum
        Public Enum [Types]
            [ThroughPoints] = 0
            [ByPoles] = 1
        End Enum
        Public Enum [WCSOptionType]
            [Z] = 0
            [ZX] = 1
        End Enum
    End Class

    Partial Public Class [SweepAlongGuideBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _BooleanOperation As Global.NXOpen.Features.BooleanOperation
        Public Property [BooleanOperation] As Global.NXOpen.Features.BooleanOperation
            Get
                If _BooleanOperation Is Nothing Then _BooleanOperation = New Global.NXOpen.Features.BooleanOperation()
                Return _BooleanOperation
            End Get
            Set(value As Global.NXOpen.Features.BooleanOperation)
                _BooleanOperation = value
            End Set
        End Property
        Public Property [ChainingTolerance] As Double
        Public Property [DistanceTolerance] As Double
        Private _FirstOffset As Global.NXOpen.Features.FirstOffset
        Public Property [FirstOffset] As Global.NXOpen.Features.FirstOffset
            Get
                If _FirstOffset Is Nothing Then _FirstOffset = New Global.NXOpen.Features.FirstOffset()
                Return _FirstOffset
            End Get
            Set(value As Global.NXOpen.Features.FirstOffset)
                _FirstOffset = value
            End Set
        End Property
        Private _Guide As Global.NXOpen.Features.Guide
        Public Property [Guide] As Global.NXOpen.Features.Guide
            Get
                If _Guide Is Nothing Then _Guide = New Global.NXOpen.Features.Guide()
                Return _Guide
            End Get
            Set(value As Global.NXOpen.Features.Guide)
                _Guide = value
            End Set
        End Property
        Private _SecondOffset As Global.NXOpen.Features.SecondOffset
        Public Property [SecondOffset] As Global.NXOpen.Features.SecondOffset
            Get
                If _SecondOffset Is Nothing Then _SecondOffset = New Global.NXOpen.Features.SecondOffset()
                Return _SecondOffset
            End Get
            Set(value As Global.NXOpen.Features.SecondOffset)
                _SecondOffset = value
            End Set
        End Property
        Private _Section As Global.NXOpen.Section
        Public Property [Section] As Global.NXOpen.Section
            Get
                If _Section Is Nothing Then _Section = New Global.NXOpen.Section()
                Return _Section
            End Get
            Set(value As Global.NXOpen.Section)
                _Section = value
            End Set
        End Property
    End Class

    Partial Public Class [SweptBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _AlignmentMethod As Global.NXOpen.Features.AlignmentMethod
        Public Property [AlignmentMethod] As Global.NXOpen.Features.AlignmentMethod
            Get
                If _AlignmentMethod Is Nothing Then _AlignmentMethod = New Global.NXOpen.Features.AlignmentMethod()
                Return _AlignmentMethod
            End Get
            Set(value As Global.NXOpen.Features.AlignmentMethod)
                _AlignmentMethod = value
            End Set
        End Property
        Private _BodyPreference As Global.NXOpen.Features.BodyPreference
        Public Property [BodyPreference] As Global.NXOpen.Features.BodyPreference
            Get
                If _BodyPreference Is Nothing Then _BodyPreference = New Global.NXOpen.Features.BodyPreference()
                Return _BodyPreference
            End Get
            Set(value As Global.NXOpen.Features.BodyPreference)
                _BodyPreference = value
            End Set
        End Property
        Public Property [G0Tolerance] As Double
        Public Property [G1Tolerance] As Double
        Private _GuideList As Global.NXOpen.Features.GuideList
        Public Property [GuideList] As Global.NXOpen.Features.GuideList
            Get
                If _GuideList Is Nothing Then _GuideList = New Global.NXOpen.Features.GuideList()
                Return _GuideList
            End Get
            Set(value As Global.NXOpen.Features.GuideList)
                _GuideList = value
            End Set
        End Property
        Private _OrientationMethod As Global.NXOpen.Features.OrientationMethod
        Public Property [OrientationMethod] As Global.NXOpen.Features.OrientationMethod
            Get
                If _OrientationMethod Is Nothing Then _OrientationMethod = New Global.NXOpen.Features.OrientationMethod()
                Return _OrientationMethod
            End Get
            Set(value As Global.NXOpen.Features.OrientationMethod)
                _OrientationMethod = value
            End Set
        End Property
        Public Property [PreserveShapeOption] As Boolean
        Private _ScalingMethod As Global.NXOpen.Features.ScalingMethod
        Public Property [ScalingMethod] As Global.NXOpen.Features.ScalingMethod
            Get
                If _ScalingMethod Is Nothing Then _ScalingMethod = New Global.NXOpen.Features.ScalingMethod()
                Return _ScalingMethod
            End Get
            Set(value As Global.NXOpen.Features.ScalingMethod)
                _ScalingMethod = value
            End Set
        End Property
        Private _SectionList As Global.NXOpen.Features.SectionList
        Public Property [SectionList] As Global.NXOpen.Features.SectionList
            Get
                If _SectionList Is Nothing Then _SectionList = New Global.NXOpen.Features.SectionList()
                Return _SectionList
            End Get
            Set(value As Global.NXOpen.Features.SectionList)
                _SectionList = value
            End Set
        End Property
        Private _Spine As Global.NXOpen.Features.Spine
        Public Property [Spine] As Global.NXOpen.Features.Spine
            Get
                If _Spine Is Nothing Then _Spine = New Global.NXOpen.Features.Spine()
                Return _Spine
            End Get
            Set(value As Global.NXOpen.Features.Spine)
                _Spine = value
            End Set
        End Property
    End Class

    Partial Public Class [TextBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Public Property [CanJoinCurves] As Boolean
        Public Property [CanUseKerningSpaces] As Boolean
        Public Property [FontStyle] As Global.NXOpen.Features.TextBuilder.FontStyleOptions
        Public Property [IsAssociative] As Boolean
        Private _OnCurvePlacementProfile As Global.NXOpen.Features.OnCurvePlacementProfile
        Public Property [OnCurvePlacementProfile] As Global.NXOpen.Features.OnCurvePlacementProfile
            Get
                If _OnCurvePlacementProfile Is Nothing Then _OnCurvePlacementProfile = New Global.NXOpen.Features.OnCurvePlacementProfile()
                Return _OnCurvePlacementProfile
            End Get
            Set(value As Global.NXOpen.Features.OnCurvePlacementProfile)
                _OnCurvePlacementProfile = value
            End Set
        End Property
        Private _PlanarFrame As Global.NXOpen.Features.PlanarFrame
        Public Property [PlanarFrame] As Global.NXOpen.Features.PlanarFrame
            Get
                If _PlanarFrame Is Nothing Then _PlanarFrame = New Global.NXOpen.Features.PlanarFrame()
                Return _PlanarFrame
            End Get
            Set(value As Global.NXOpen.Features.PlanarFrame)
                _PlanarFrame = value
            End Set
        End Property
        Public Property [Script] As Global.NXOpen.Features.TextBuilder.ScriptOptions
        Public Property [SectionPlane] As Global.NXOpen.Plane
        Public Property [TextString] As String
        Public Property [Type] As Global.NXOpen.Features.TextBuilder.Types
        Public Enum [FontStyleOptions]
            [Bold] = 0
            [Italic] = 1
            [Regular] = 2
        End Enum
        Public Enum [ScriptOptions]
            [Chinese_simplified] = 0
            [Western] = 1
        End Enum
        Public Enum [Types]
            [Planar] = 0
        End Enum
    End Class

    Partial Public Class [ThickenBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _BooleanOperation As Global.NXOpen.Features.BooleanOperation
        Public Property [BooleanOperation] As Global.NXOpen.Features.BooleanOperation
            Get
                If _BooleanOperation Is Nothing Then _BooleanOperation = New Global.NXOpen.Features.BooleanOperation()
                Return _BooleanOperation
            End Get
            Set(value As Global.NXOpen.Features.BooleanOperation)
                _BooleanOperation = value
            End Set
        End Property
        Private _FaceCollector As Global.NXOpen.Features.FaceCollector
        Public Property [FaceCollector] As Global.NXOpen.Features.FaceCollector
            Get
                If _FaceCollector Is Nothing Then _FaceCollector = New Global.NXOpen.Features.FaceCollector()
                Return _FaceCollector
            End Get
            Set(value As Global.NXOpen.Features.FaceCollector)
                _FaceCollector = value
            End Set
        End Property
        Private _FirstOffset As Global.NXOpen.Features.FirstOffset
        Public Property [FirstOffset] As Global.NXOpen.Features.FirstOffset
            Get
                If _FirstOffset Is Nothing Then _FirstOffset = New Global.NXOpen.Features.FirstOffset()
                Return _FirstOffset
            End Get
            Set(value As Global.NXOpen.Features.FirstOffset)
                _FirstOffset = value
            End Set
        End Property
        Public Property [RemoveGashes] As Boolean
        Private _SecondOffset As Global.NXOpen.Features.SecondOffset
        Public Property [SecondOffset] As Global.NXOpen.Features.SecondOffset
            Get
                If _SecondOffset Is Nothing Then _SecondOffset = New Global.NXOpen.Features.SecondOffset()
                Return _SecondOffset
            End Get
            Set(value As Global.NXOpen.Features.SecondOffset)
                _SecondOffset = value
            End Set
        End Property
        Public Property [Tolerance] As Double
    End Class

    Partial Public Class [ToolFaces]
        Inherits Global.NXOpen.TaggedObject
        Private _FaceCollector As Global.NXOpen.Features.FaceCollector
        Public Property [FaceCollector] As Global.NXOpen.Features.FaceCollector
            Get
                If _FaceCollector Is Nothing Then _FaceCollector = New Global.NXOpen.Features.FaceCollector()
                Return _FaceCollector
            End Get
            Set(value As Global.NXOpen.Features.FaceCollector)
                _FaceCollector = value
            End Set
        End Property
    End Class

    Partial Public Class [TransformMotion]
        Inherits Global.NXOpen.TaggedObject
        Private _Angle As Global.NXOpen.Features.Angle
        Public Property [Angle] As Global.NXOpen.Features.Angle
            Get
                If _Angle Is Nothing Then _Angle = New Global.NXOpen.Features.Angle()
                Return _Angle
            End Get
            Set(value As Global.NXOpen.Features.Angle)
                _Angle = value
            End Set
        End Property
        Public Property [AngularAxis] As Global.NXOpen.Axis
        Private _DistanceAngle As Global.NXOpen.Features.DistanceAngle
        Public Property [DistanceAngle] As Global.NXOpen.Features.DistanceAngle
            Get
                If _DistanceAngle Is Nothing Then _DistanceAngle = New Global.NXOpen.Features.DistanceAngle()
                Return _DistanceAngle
            End Get
            Set(value As Global.NXOpen.Features.DistanceAngle)
                _DistanceAngle = value
            End Set
        End Property
        Public Property [FromCsys] As Global.NXOpen.CartesianCoordinateSystem
        Public Property [Option] As Global.NXOpen.GeometricUtilities.ModlMotion.Options
        Public Property [ToCsys] As Global.NXOpen.CartesianCoordinateSystem
    End Class

    Partial Public Class [TrimBody2Builder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Private _BooleanTool As Global.NXOpen.Features.BooleanTool
        Public Property [BooleanTool] As Global.NXOpen.Features.BooleanTool
            Get
                If _BooleanTool Is Nothing Then _BooleanTool = New Global.NXOpen.Features.BooleanTool()
                Return _BooleanTool
            End Get
            Set(value As Global.NXOpen.Features.BooleanTool)
                _BooleanTool = value
            End Set
        End Property
        Public Property [TargetBodyCollector] As Global.NXOpen.ScCollector
        Public Property [Tolerance] As Double
    End Class

    Partial Public Class [TrimCurveBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Public Property [CurveExtensionType] As Global.NXOpen.Features.TrimCurveBuilder.CurveExtensionTypes
        Private _CurveList As Global.NXOpen.Features.CurveList
        Public Property [CurveList] As Global.NXOpen.Features.CurveList
            Get
                If _CurveList Is Nothing Then _CurveList = New Global.NXOpen.Features.CurveList()
                Return _CurveList
            End Get
            Set(value As Global.NXOpen.Features.CurveList)
                _CurveList = value
            End Set
        End Property
        Private _CurveOptions As Global.NXOpen.GeometricUtilities.CurveOptions
        Public Property [CurveOptions] As Global.NXOpen.GeometricUtilities.CurveOptions
            Get
                If _CurveOptions Is Nothing Then _CurveOptions = New Global.NXOpen.GeometricUtilities.CurveOptions()
                Return _CurveOptions
            End Get
            Set(value As Global.NXOpen.GeometricUtilities.CurveOptions)
                _CurveOptions = value
            End Set
        End Property
        Private _CurvesToTrim As Global.NXOpen.Features.CurvesToTrim
        Public Property [CurvesToTrim] As Global.NXOpen.Features.CurvesToTrim
            Get
                If _CurvesToTrim Is Nothing Then _CurvesToTrim = New Global.NXOpen.Features.CurvesToTrim()
                Return _CurvesToTrim
            End Get
            Set(value As Global.NXOpen.Features.CurvesToTrim)
                _CurvesToTrim = value
            End Set
        End Property
        Private _FirstBoundingObject As Global.NXOpen.Features.FirstBoundingObject
        Public Property [FirstBoundingObject] As Global.NXOpen.Features.FirstBoundingObject
            Get
                If _FirstBoundingObject Is Nothing Then _FirstBoundingObject = New Global.NXOpen.Features.FirstBoundingObject()
                Return _FirstBoundingObject
            End Get
            Set(value As Global.NXOpen.Features.FirstBoundingObject)
                _FirstBoundingObject = value
            End Set
        End Property
        Public Property [FirstBoundingObjectPickPoint] As Global.NXOpen.Point3d
        Public Property [InteresectionDirectionOption] As Global.NXOpen.Features.TrimCurveBuilder.InteresectionDirectionOptions
        Private _SecondBoundingObject As Global.NXOpen.Features.SecondBoundingObject
        Public Property [SecondBoundingObject] As Global.NXOpen.Features.SecondBoundingObject
            Get
                If _SecondBoundingObject Is Nothing Then _SecondBoundingObject = New Global.NXOpen.Features.SecondBoundingObject()
                Return _SecondBoundingObject
            End Get
            Set(value As Global.NXOpen.Features.SecondBoundingObject)
                _SecondBoundingObject = value
            End Set
        End Property
        Public Property [TrimBoundingObjects] As Boolean
        Public Enum [CurveExtensionTypes]
            [Linear] = 0
        End Enum
        Public Enum [InteresectionDirectionOptions]
            [Shortest3dDistance] = 0
        End Enum
    End Class

    Partial Public Class [TwoDimensionFaceSetsData]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [Append](Optional ByRef a0 As Global.NXOpen.GeometricUtilities.TwoExpressionsCollectorSet = Nothing)
        End Sub
        Public Sub [Clear](Optional ByVal a0 As Global.NXOpen.ObjectList.DeleteOption = Nothing)
        End Sub
    End Class

    Partial Public Class [WrapBuilder]
        Inherits Global.NXOpen.Features.FeatureBuilder
        Public Property [AngleTolerance] As Double
        Public Property [Associative] As Boolean
        Private _Curves As Global.NXOpen.Section
        Public Property [Curves] As Global.NXOpen.Section
            Get
                If _Curves Is Nothing Then _Curves = New Global.NXOpen.Section()
                Return _Curves
            End Get
            Set(value As Global.NXOpen.Section)
                _Curves = value
            End Set
        End Property
        Private _CutLineAngle As Global.NXOpen.Features.CutLineAngle
        Public Property [CutLineAngle] As Global.NXOpen.Features.CutLineAngle
            Get
                If _CutLineAngle Is Nothing Then _CutLineAngle = New Global.NXOpen.Features.CutLineAngle()
                Return _CutLineAngle
            End Get
            Set(value As Global.NXOpen.Features.CutLineAngle)
                _CutLineAngle = value
            End Set
        End Property
        Public Property [DistanceTolerance] As Double
        Private _Faces As Global.NXOpen.Features.Faces
        Public Property [Faces] As Global.NXOpen.Features.Faces
            Get
                If _Faces Is Nothing Then _Faces = New Global.NXOpen.Features.Faces()
                Return _Faces
            End Get
            Set(value As Global.NXOpen.Features.Faces)
                _Faces = value
            End Set
        End Property
        Private _Plane As Global.NXOpen.Plane
        Public Property [Plane] As Global.NXOpen.Plane
            Get
                If _Plane Is Nothing Then _Plane = New Global.NXOpen.Plane()
                Return _Plane
            End Get
            Set(value As Global.NXOpen.Plane)
                _Plane = value
            End Set
        End Property
        Public Property [Type] As Global.NXOpen.Features.WrapBuilder.Types
        Public Enum [Types]
            [Unwrap] = 0
        End Enum
    End Class

End Namespace
