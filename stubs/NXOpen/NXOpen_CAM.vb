' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.CAM

    Partial Public Class [AdjustRegister]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Integer
    End Class

    Partial Public Class [ApproachClearanceBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [ClearanceType] As Global.NXOpen.CAM.NcmClearanceBuilder.ClearanceTypes
    End Class

    Partial Public Class [ApproachHeightBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [ArcOutputTypeCiBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [OutputTypes]
            [Holdtolerance] = 0
            [LinearOnly] = 1
        End Enum
    End Class

    Partial Public Class [BlankDistance]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [BndStepover]
        Inherits Global.NXOpen.TaggedObject
        Private _DistanceBuilder As Global.NXOpen.CAM.DistanceBuilder
        Public Property [DistanceBuilder] As Global.NXOpen.CAM.DistanceBuilder
            Get
                If _DistanceBuilder Is Nothing Then _DistanceBuilder = New Global.NXOpen.CAM.DistanceBuilder()
                Return _DistanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DistanceBuilder)
                _DistanceBuilder = value
            End Set
        End Property
        Private _PercentToolFlatBuilder As Global.NXOpen.CAM.PercentToolFlatBuilder
        Public Property [PercentToolFlatBuilder] As Global.NXOpen.CAM.PercentToolFlatBuilder
            Get
                If _PercentToolFlatBuilder Is Nothing Then _PercentToolFlatBuilder = New Global.NXOpen.CAM.PercentToolFlatBuilder()
                Return _PercentToolFlatBuilder
            End Get
            Set(value As Global.NXOpen.CAM.PercentToolFlatBuilder)
                _PercentToolFlatBuilder = value
            End Set
        End Property
        Private _ScallopBuilder As Global.NXOpen.CAM.ScallopBuilder
        Public Property [ScallopBuilder] As Global.NXOpen.CAM.ScallopBuilder
            Get
                If _ScallopBuilder Is Nothing Then _ScallopBuilder = New Global.NXOpen.CAM.ScallopBuilder()
                Return _ScallopBuilder
            End Get
            Set(value As Global.NXOpen.CAM.ScallopBuilder)
                _ScallopBuilder = value
            End Set
        End Property
        Public Property [StepoverType] As Global.NXOpen.CAM.StepoverBuilder.StepoverTypes
    End Class

    Partial Public Class [BoundarySet]
        Inherits Global.NXOpen.TaggedObject
        Public Enum [BoundaryTypes]
            [Boundary] = 0
            [Containment] = 1
        End Enum
        Public Enum [PlaneTypes]
            [Passed_thru] = 0
            [UserDefined] = 1
        End Enum
        Public Enum [ToolSideTypes]
            [Inside] = 0
            [InsideOrLeft] = 1
            [Outside] = 2
            [OutsideOrRight] = 3
        End Enum
    End Class

    Partial Public Class [CAMSession]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateCamPreferences]() As Global.NXOpen.CAM.Preferences
            Return New Global.NXOpen.CAM.Preferences()
        End Function
        Private _PathDisplay As Global.NXOpen.CAM.PathDisplay
        Public Property [PathDisplay] As Global.NXOpen.CAM.PathDisplay
            Get
                If _PathDisplay Is Nothing Then _PathDisplay = New Global.NXOpen.CAM.PathDisplay()
                Return _PathDisplay
            End Get
            Set(value As Global.NXOpen.CAM.PathDisplay)
                _PathDisplay = value
            End Set
        End Property
    End Class

    Partial Public Class [ChamferLengthBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [CheckBoundary]
        Inherits Global.NXOpen.TaggedObject
        Private _BoundaryList As Global.NXOpen.CAM.BoundaryList
        Public Property [BoundaryList] As Global.NXOpen.CAM.BoundaryList
            Get
                If _BoundaryList Is Nothing Then _BoundaryList = New Global.NXOpen.CAM.BoundaryList()
                Return _BoundaryList
            End Get
            Set(value As Global.NXOpen.CAM.BoundaryList)
                _BoundaryList = value
            End Set
        End Property
    End Class

    Partial Public Class [ClearanceBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [ClearanceType] As Global.NXOpen.CAM.NcmClearanceBuilder.ClearanceTypes
        Private _PlaneXform As Global.NXOpen.Plane
        Public Property [PlaneXform] As Global.NXOpen.Plane
            Get
                Return _PlaneXform
            End Get
            Set(value As Global.NXOpen.Plane)
                _PlaneXform = CamPlanes.Keep(value)
            End Set
        End Property
        Public Property [SafeDistance] As Integer
    End Class

    Partial Public Class [CommonDepth]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [CornerControl]
        Inherits Global.NXOpen.TaggedObject
        Public Property [AdjustFeedRateOption] As Global.NXOpen.CAM.CornerControlBuilder.AdjustFeedRateOptions
        Public Property [CornerControlMethod] As Global.NXOpen.CAM.CornerControlBuilder.CornerControlMethods
        Private _MaxCompensationFactor As Global.NXOpen.CAM.MaxCompensationFactor
        Public Property [MaxCompensationFactor] As Global.NXOpen.CAM.MaxCompensationFactor
            Get
                If _MaxCompensationFactor Is Nothing Then _MaxCompensationFactor = New Global.NXOpen.CAM.MaxCompensationFactor()
                Return _MaxCompensationFactor
            End Get
            Set(value As Global.NXOpen.CAM.MaxCompensationFactor)
                _MaxCompensationFactor = value
            End Set
        End Property
        Private _MaximumCornerAngle As Global.NXOpen.CAM.MaximumCornerAngle
        Public Property [MaximumCornerAngle] As Global.NXOpen.CAM.MaximumCornerAngle
            Get
                If _MaximumCornerAngle Is Nothing Then _MaximumCornerAngle = New Global.NXOpen.CAM.MaximumCornerAngle()
                Return _MaximumCornerAngle
            End Get
            Set(value As Global.NXOpen.CAM.MaximumCornerAngle)
                _MaximumCornerAngle = value
            End Set
        End Property
        Private _MinCompensationFactor As Global.NXOpen.CAM.MinCompensationFactor
        Public Property [MinCompensationFactor] As Global.NXOpen.CAM.MinCompensationFactor
            Get
                If _MinCompensationFactor Is Nothing Then _MinCompensationFactor = New Global.NXOpen.CAM.MinCompensationFactor()
                Return _MinCompensationFactor
            End Get
            Set(value As Global.NXOpen.CAM.MinCompensationFactor)
                _MinCompensationFactor = value
            End Set
        End Property
        Private _MinimumCornerAngle As Global.NXOpen.CAM.MinimumCornerAngle
        Public Property [MinimumCornerAngle] As Global.NXOpen.CAM.MinimumCornerAngle
            Get
                If _MinimumCornerAngle Is Nothing Then _MinimumCornerAngle = New Global.NXOpen.CAM.MinimumCornerAngle()
                Return _MinimumCornerAngle
            End Get
            Set(value As Global.NXOpen.CAM.MinimumCornerAngle)
                _MinimumCornerAngle = value
            End Set
        End Property
        Public Property [NumberOfSteps] As Integer
        Public Property [SlowdownDistanceOption] As Global.NXOpen.CAM.CornerControlBuilder.SlowdownDistanceOptions
        Private _SlowdownPercent As Global.NXOpen.CAM.SlowdownPercent
        Public Property [SlowdownPercent] As Global.NXOpen.CAM.SlowdownPercent
            Get
                If _SlowdownPercent Is Nothing Then _SlowdownPercent = New Global.NXOpen.CAM.SlowdownPercent()
                Return _SlowdownPercent
            End Get
            Set(value As Global.NXOpen.CAM.SlowdownPercent)
                _SlowdownPercent = value
            End Set
        End Property
        Private _ToolDiameterPercent As Global.NXOpen.CAM.ToolDiameterPercent
        Public Property [ToolDiameterPercent] As Global.NXOpen.CAM.ToolDiameterPercent
            Get
                If _ToolDiameterPercent Is Nothing Then _ToolDiameterPercent = New Global.NXOpen.CAM.ToolDiameterPercent()
                Return _ToolDiameterPercent
            End Get
            Set(value As Global.NXOpen.CAM.ToolDiameterPercent)
                _ToolDiameterPercent = value
            End Set
        End Property
    End Class

    Partial Public Class [CornerControlBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [AdjustFeedRateOptions]
            [FeedRateBasedOnMultiplierAngleEngageRetract] = 0
            [Never] = 1
        End Enum
        Public Enum [CornerControlMethods]
            [Plain] = 0
        End Enum
        Public Enum [SlowdownDistanceOptions]
            [CornerDistance] = 0
            [TravelDistance] = 1
        End Enum
    End Class

    Partial Public Class [CurveOffset]
        Inherits Global.NXOpen.TaggedObject
        Public Property [InheritanceStatus] As Boolean
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [CutAngle]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Type] As Integer
        Public Property [Value] As Double
        Public Property [Vector] As Global.NXOpen.Direction
        Public Enum [Types]
            [Ninety] = 0
            [Vector] = 1
            [Zero] = 2
        End Enum
    End Class

    Partial Public Class [CutAreaGeometry]
        Inherits Global.NXOpen.TaggedObject
        Private _GeometryList As Global.NXOpen.CAM.GeometrySetList
        Public Property [GeometryList] As Global.NXOpen.CAM.GeometrySetList
            Get
                If _GeometryList Is Nothing Then _GeometryList = New Global.NXOpen.CAM.GeometrySetList()
                Return _GeometryList
            End Get
            Set(value As Global.NXOpen.CAM.GeometrySetList)
                _GeometryList = value
            End Set
        End Property
        ''' <summary>Starts the geometry list with its first, empty set, where the code finds it by FindItem(0).</summary>
        Public Sub [InitializeData](Optional ByVal a0 As Boolean = Nothing)
            If GeometryList.Length = 0 Then GeometryList.Append(New Global.NXOpen.CAM.GeometrySet())
        End Sub
    End Class

    Partial Public Class [CutDirection]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Type] As Global.NXOpen.CAM.CutDirection.Types
        Public Enum [Types]
            [Climb] = 0
            [Conventional] = 1
        End Enum
    End Class

    Partial Public Class [CutLevel]
        Inherits Global.NXOpen.TaggedObject
        Private _CommonDepth As Global.NXOpen.CAM.CommonDepth
        Public Property [CommonDepth] As Global.NXOpen.CAM.CommonDepth
            Get
                If _CommonDepth Is Nothing Then _CommonDepth = New Global.NXOpen.CAM.CommonDepth()
                Return _CommonDepth
            End Get
            Set(value As Global.NXOpen.CAM.CommonDepth)
                _CommonDepth = value
            End Set
        End Property
        Public Property [CutLevelType] As Global.NXOpen.CAM.CutLevelPlanar.Types
        Public Property [TopOffCriticalDepths] As Boolean
    End Class

    Partial Public Class [CutLevelPlanar]
        Inherits Global.NXOpen.TaggedObject
        Public Enum [Types]
            [Between] = 0
            [SinglePlane] = 1
        End Enum
    End Class

    Partial Public Class [CutParameters]
        Inherits Global.NXOpen.TaggedObject
        Public Property [AllowUndercutting] As Boolean
        Private _BlankDistance As Global.NXOpen.CAM.BlankDistance
        Public Property [BlankDistance] As Global.NXOpen.CAM.BlankDistance
            Get
                If _BlankDistance Is Nothing Then _BlankDistance = New Global.NXOpen.CAM.BlankDistance()
                Return _BlankDistance
            End Get
            Set(value As Global.NXOpen.CAM.BlankDistance)
                _BlankDistance = value
            End Set
        End Property
        Public Property [BoundaryApproximation] As Boolean
        Private _CornerControl As Global.NXOpen.CAM.CornerControl
        Public Property [CornerControl] As Global.NXOpen.CAM.CornerControl
            Get
                If _CornerControl Is Nothing Then _CornerControl = New Global.NXOpen.CAM.CornerControl()
                Return _CornerControl
            End Get
            Set(value As Global.NXOpen.CAM.CornerControl)
                _CornerControl = value
            End Set
        End Property
        Private _CutDirection As Global.NXOpen.CAM.CutDirection
        Public Property [CutDirection] As Global.NXOpen.CAM.CutDirection
            Get
                If _CutDirection Is Nothing Then _CutDirection = New Global.NXOpen.CAM.CutDirection()
                Return _CutDirection
            End Get
            Set(value As Global.NXOpen.CAM.CutDirection)
                _CutDirection = value
            End Set
        End Property
        Public Property [CutOrder] As Global.NXOpen.CAM.CutParametersCutOrderTypes
        Public Property [CutWallsOnly] As Boolean
        Private _FinishPasses As Global.NXOpen.CAM.FinishPasses
        Public Property [FinishPasses] As Global.NXOpen.CAM.FinishPasses
            Get
                If _FinishPasses Is Nothing Then _FinishPasses = New Global.NXOpen.CAM.FinishPasses()
                Return _FinishPasses
            End Get
            Set(value As Global.NXOpen.CAM.FinishPasses)
                _FinishPasses = value
            End Set
        End Property
        Private _FloorStock As Global.NXOpen.CAM.FloorStock
        Public Property [FloorStock] As Global.NXOpen.CAM.FloorStock
            Get
                If _FloorStock Is Nothing Then _FloorStock = New Global.NXOpen.CAM.FloorStock()
                Return _FloorStock
            End Get
            Set(value As Global.NXOpen.CAM.FloorStock)
                _FloorStock = value
            End Set
        End Property
        Public Property [FollowCheck] As Boolean
        Public Property [IpwType] As Global.NXOpen.CAM.CutParametersIpwTypes
        Private _MaxCutStep As Global.NXOpen.CAM.MaxCutStep
        Public Property [MaxCutStep] As Global.NXOpen.CAM.MaxCutStep
            Get
                If _MaxCutStep Is Nothing Then _MaxCutStep = New Global.NXOpen.CAM.MaxCutStep()
                Return _MaxCutStep
            End Get
            Set(value As Global.NXOpen.CAM.MaxCutStep)
                _MaxCutStep = value
            End Set
        End Property
        Private _MaxCutTraverse As Global.NXOpen.CAM.MaxCutTraverse
        Public Property [MaxCutTraverse] As Global.NXOpen.CAM.MaxCutTraverse
            Get
                If _MaxCutTraverse Is Nothing Then _MaxCutTraverse = New Global.NXOpen.CAM.MaxCutTraverse()
                Return _MaxCutTraverse
            End Get
            Set(value As Global.NXOpen.CAM.MaxCutTraverse)
                _MaxCutTraverse = value
            End Set
        End Property
        Private _MergeDistance As Global.NXOpen.CAM.MergeDistance
        Public Property [MergeDistance] As Global.NXOpen.CAM.MergeDistance
            Get
                If _MergeDistance Is Nothing Then _MergeDistance = New Global.NXOpen.CAM.MergeDistance()
                Return _MergeDistance
            End Get
            Set(value As Global.NXOpen.CAM.MergeDistance)
                _MergeDistance = value
            End Set
        End Property
        Private _MultiDepthCut As Global.NXOpen.CAM.MultiDepthCut
        Public Property [MultiDepthCut] As Global.NXOpen.CAM.MultiDepthCut
            Get
                If _MultiDepthCut Is Nothing Then _MultiDepthCut = New Global.NXOpen.CAM.MultiDepthCut()
                Return _MultiDepthCut
            End Get
            Set(value As Global.NXOpen.CAM.MultiDepthCut)
                _MultiDepthCut = value
            End Set
        End Property
        Private _OutputUncutRegions As Global.NXOpen.CAM.OutputUncutRegions
        Public Property [OutputUncutRegions] As Global.NXOpen.CAM.OutputUncutRegions
            Get
                If _OutputUncutRegions Is Nothing Then _OutputUncutRegions = New Global.NXOpen.CAM.OutputUncutRegions()
                Return _OutputUncutRegions
            End Get
            Set(value As Global.NXOpen.CAM.OutputUncutRegions)
                _OutputUncutRegions = value
            End Set
        End Property
        Private _PartStock As Global.NXOpen.CAM.PartStock
        Public Property [PartStock] As Global.NXOpen.CAM.PartStock
            Get
                If _PartStock Is Nothing Then _PartStock = New Global.NXOpen.CAM.PartStock()
                Return _PartStock
            End Get
            Set(value As Global.NXOpen.CAM.PartStock)
                _PartStock = value
            End Set
        End Property
        Public Property [RegionConnection] As Boolean
        Public Property [RegionSequencing] As Global.NXOpen.CAM.CutParametersRegionSequencingTypes
        Private _TextDepth As Global.NXOpen.CAM.TextDepth
        Public Property [TextDepth] As Global.NXOpen.CAM.TextDepth
            Get
                If _TextDepth Is Nothing Then _TextDepth = New Global.NXOpen.CAM.TextDepth()
                Return _TextDepth
            End Get
            Set(value As Global.NXOpen.CAM.TextDepth)
                _TextDepth = value
            End Set
        End Property
        Private _Tolerances As Global.NXOpen.CAM.Inheritable2dLength
        Public Property [Tolerances] As Global.NXOpen.CAM.Inheritable2dLength
            Get
                If _Tolerances Is Nothing Then _Tolerances = New Global.NXOpen.CAM.Inheritable2dLength()
                Return _Tolerances
            End Get
            Set(value As Global.NXOpen.CAM.Inheritable2dLength)
                _Tolerances = value
            End Set
        End Property
        Public Property [TraverseOpenPasses] As Global.NXOpen.CAM.CutParametersTraverseOpenPassesTypes
    End Class

    Public Enum [CutParametersCutOrderTypes]
        [DepthFirst] = 0
        [LevelFirst] = 1
    End Enum

    Public Enum [CutParametersIpwTypes]
        [Comprehensive] = 0
        [Conservative] = 1
    End Enum

    Public Enum [CutParametersRegionSequencingTypes]
        [Optimize] = 0
        [Optimized] = 1
        [Standard] = 2
    End Enum

    Public Enum [CutParametersTraverseOpenPassesTypes]
        [Never] = 0
    End Enum

    Partial Public Class [CutPattern]
        Inherits Global.NXOpen.TaggedObject
        Public Property [CutPattern] As Global.NXOpen.CAM.CutPatternBuilder.Types
    End Class

    Partial Public Class [CutPatternBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [CutPattern] As Global.NXOpen.CAM.CutPatternBuilder.Types
        Public Enum [Types]
            [CircShape] = 0
            [CrosswiseOneway] = 1
            [CrosswiseZigzagProfile] = 2
            [DynamicOneWay1] = 3
            [DynamicZigzagStock] = 4
            [FollowBoundary] = 5
            [Followperiphery] = 6
            [Followprof] = 7
            [None] = 8
            [NonfollowingOneway] = 9
            [Radial] = 10
            [RadialSpoke] = 11
            [SectionZigzag] = 12
            [SerialOneway1] = 13
            [SerialSpiral] = 14
            [SerialZigzag1] = 15
            [SmartStock] = 16
            [Spiral] = 17
            [Zigzag] = 18
        End Enum
    End Class

    Partial Public Class [CutStepBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [CutStepType] As Global.NXOpen.CAM.DPMItpBuilder.StepMethodOption
        Private _StepIntol As Global.NXOpen.CAM.StepIntol
        Public Property [StepIntol] As Global.NXOpen.CAM.StepIntol
            Get
                If _StepIntol Is Nothing Then _StepIntol = New Global.NXOpen.CAM.StepIntol()
                Return _StepIntol
            End Get
            Set(value As Global.NXOpen.CAM.StepIntol)
                _StepIntol = value
            End Set
        End Property
        Private _StepOutol As Global.NXOpen.CAM.StepOutol
        Public Property [StepOutol] As Global.NXOpen.CAM.StepOutol
            Get
                If _StepOutol Is Nothing Then _StepOutol = New Global.NXOpen.CAM.StepOutol()
                Return _StepOutol
            End Get
            Set(value As Global.NXOpen.CAM.StepOutol)
                _StepOutol = value
            End Set
        End Property
    End Class

    Partial Public Class [CutcomMinimumMoveBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [CutcomRegister]
        Inherits Global.NXOpen.TaggedObject
        Public Property [InheritanceStatus] As Boolean
        Public Property [Value] As Integer
    End Class

    Partial Public Class [DPMItpBuilder]
        Inherits Global.NXOpen.Builder
        Private _CutPatternBuilder As Global.NXOpen.CAM.CutPatternBuilder
        Public Property [CutPatternBuilder] As Global.NXOpen.CAM.CutPatternBuilder
            Get
                If _CutPatternBuilder Is Nothing Then _CutPatternBuilder = New Global.NXOpen.CAM.CutPatternBuilder()
                Return _CutPatternBuilder
            End Get
            Set(value As Global.NXOpen.CAM.CutPatternBuilder)
                _CutPatternBuilder = value
            End Set
        End Property
        Private _CutStepBuilder As Global.NXOpen.CAM.CutStepBuilder
        Public Property [CutStepBuilder] As Global.NXOpen.CAM.CutStepBuilder
            Get
                If _CutStepBuilder Is Nothing Then _CutStepBuilder = New Global.NXOpen.CAM.CutStepBuilder()
                Return _CutStepBuilder
            End Get
            Set(value As Global.NXOpen.CAM.CutStepBuilder)
                _CutStepBuilder = value
            End Set
        End Property
        Private _FlowCurveList As Global.NXOpen.CAM.FlowCurveList
        Public Property [FlowCurveList] As Global.NXOpen.CAM.FlowCurveList
            Get
                If _FlowCurveList Is Nothing Then _FlowCurveList = New Global.NXOpen.CAM.FlowCurveList()
                Return _FlowCurveList
            End Get
            Set(value As Global.NXOpen.CAM.FlowCurveList)
                _FlowCurveList = value
            End Set
        End Property
        Public Property [PreviewEnabled] As Boolean
        Public Property [SelectionMethod] As Global.NXOpen.CAM.DPMItpBuilder.SelectionMethodOption
        Private _StepoverBuilder As Global.NXOpen.CAM.StepoverBuilder
        Public Property [StepoverBuilder] As Global.NXOpen.CAM.StepoverBuilder
            Get
                If _StepoverBuilder Is Nothing Then _StepoverBuilder = New Global.NXOpen.CAM.StepoverBuilder()
                Return _StepoverBuilder
            End Get
            Set(value As Global.NXOpen.CAM.StepoverBuilder)
                _StepoverBuilder = value
            End Set
        End Property
        Private _TrimExtendBuilder As Global.NXOpen.CAM.TrimExtendBuilder
        Public Property [TrimExtendBuilder] As Global.NXOpen.CAM.TrimExtendBuilder
            Get
                If _TrimExtendBuilder Is Nothing Then _TrimExtendBuilder = New Global.NXOpen.CAM.TrimExtendBuilder()
                Return _TrimExtendBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TrimExtendBuilder)
                _TrimExtendBuilder = value
            End Set
        End Property
        Public Property [UsePartNormal] As Boolean
        Public Enum [SelectionMethodOption]
            [DirectionSelectionUsed] = 0
            [StockList] = 1
        End Enum
        Public Enum [StepMethodOption]
            [InToOut] = 0
            [ScallopHeight] = 1
        End Enum
    End Class

    Partial Public Class [DepartureClearanceBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [ClearanceType] As Global.NXOpen.CAM.NcmClearanceBuilder.ClearanceTypes
    End Class

    Partial Public Class [DepartureHeightBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [DistanceBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [DmBndBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [BndCustomStartTypes]
            [Trim] = 0
        End Enum
        Public Enum [BndPatternCenterTypes]
            [Arc] = 0
            [Point] = 1
        End Enum
        Public Enum [BndPocketDirTypes]
            [Inside] = 0
            [Outside] = 1
        End Enum
        Public Enum [UsePartTypes]
            [Faces] = 0
            [PartOnly] = 1
            [UseNone] = 2
        End Enum
    End Class

    Partial Public Class [DmCmBuilder]
        Inherits Global.NXOpen.Builder
        Private _DmCmMultiplePassesBuilder As Global.NXOpen.CAM.DmCmMultiplePassesBuilder
        Public Property [DmCmMultiplePassesBuilder] As Global.NXOpen.CAM.DmCmMultiplePassesBuilder
            Get
                If _DmCmMultiplePassesBuilder Is Nothing Then _DmCmMultiplePassesBuilder = New Global.NXOpen.CAM.DmCmMultiplePassesBuilder()
                Return _DmCmMultiplePassesBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DmCmMultiplePassesBuilder)
                _DmCmMultiplePassesBuilder = value
            End Set
        End Property
    End Class

    Partial Public Class [DmCmMultiplePassesBuilder]
        Inherits Global.NXOpen.Builder
        Private _FloorIncrementBuilder As Global.NXOpen.CAM.FloorIncrementBuilder
        Public Property [FloorIncrementBuilder] As Global.NXOpen.CAM.FloorIncrementBuilder
            Get
                If _FloorIncrementBuilder Is Nothing Then _FloorIncrementBuilder = New Global.NXOpen.CAM.FloorIncrementBuilder()
                Return _FloorIncrementBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FloorIncrementBuilder)
                _FloorIncrementBuilder = value
            End Set
        End Property
        Private _FloorNumberPassesBuilder As Global.NXOpen.CAM.FloorNumberPassesBuilder
        Public Property [FloorNumberPassesBuilder] As Global.NXOpen.CAM.FloorNumberPassesBuilder
            Get
                If _FloorNumberPassesBuilder Is Nothing Then _FloorNumberPassesBuilder = New Global.NXOpen.CAM.FloorNumberPassesBuilder()
                Return _FloorNumberPassesBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FloorNumberPassesBuilder)
                _FloorNumberPassesBuilder = value
            End Set
        End Property
        Private _FloorStockOffsetBuilder As Global.NXOpen.CAM.FloorStockOffsetBuilder
        Public Property [FloorStockOffsetBuilder] As Global.NXOpen.CAM.FloorStockOffsetBuilder
            Get
                If _FloorStockOffsetBuilder Is Nothing Then _FloorStockOffsetBuilder = New Global.NXOpen.CAM.FloorStockOffsetBuilder()
                Return _FloorStockOffsetBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FloorStockOffsetBuilder)
                _FloorStockOffsetBuilder = value
            End Set
        End Property
    End Class

    Partial Public Class [DmTpBuilder]
        Inherits Global.NXOpen.Builder
        ''' <summary>
        ''' Empty body: the CLSF name passed in is neither read nor kept. In NX this call sets the
        ''' drive from that file, but here the builder's state stays exactly as it was.
        ''' </summary>
        Public Sub [SpecifyClsf](Optional ByRef a0 As String = Nothing)
        End Sub
        ''' <summary>
        ''' Empty body: the tool path name is ignored and nothing is recorded. In NX it selects the
        ''' tool path that drives the operation, but here a later read of the builder shows no trace
        ''' of the call.
        ''' </summary>
        Public Sub [SpecifyToolPath](Optional ByVal a0 As String = Nothing)
        End Sub
    End Class

    Partial Public Class [DmboundaryBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [BndAddPasses] As Integer
        Public Property [BndCustomStart] As Global.NXOpen.CAM.DmBndBuilder.BndCustomStartTypes
        Public Property [BndPocketDir] As Global.NXOpen.CAM.DmBndBuilder.BndPocketDirTypes
        Public Property [BndProfilePass] As Boolean
        Public Property [BndProfilePassStock] As Double
        Private _CutAngle As Global.NXOpen.CAM.CutAngle
        Public Property [CutAngle] As Global.NXOpen.CAM.CutAngle
            Get
                If _CutAngle Is Nothing Then _CutAngle = New Global.NXOpen.CAM.CutAngle()
                Return _CutAngle
            End Get
            Set(value As Global.NXOpen.CAM.CutAngle)
                _CutAngle = value
            End Set
        End Property
        Private _CutPatternBuilder As Global.NXOpen.CAM.CutPatternBuilder
        Public Property [CutPatternBuilder] As Global.NXOpen.CAM.CutPatternBuilder
            Get
                If _CutPatternBuilder Is Nothing Then _CutPatternBuilder = New Global.NXOpen.CAM.CutPatternBuilder()
                Return _CutPatternBuilder
            End Get
            Set(value As Global.NXOpen.CAM.CutPatternBuilder)
                _CutPatternBuilder = value
            End Set
        End Property
        Public Property [CutPatternCenter] As Integer
        Public Property [DmBndStock] As Double
        Public Property [PatternCenterPoint] As Global.NXOpen.Point
        Public Property [RegionConnection] As Boolean
        ''' <summary>
        ''' Empty body: the tolerance array passed by reference is neither stored nor changed. In NX
        ''' it sets the boundary drive's inside and outside tolerances, but here no later member
        ''' reflects them.
        ''' </summary>
        Public Sub [SetDmBndIntolOuttol](Optional ByRef a0 As Double() = Nothing)
        End Sub
        Private _StepoverBuilder As Global.NXOpen.CAM.StepoverBuilder
        Public Property [StepoverBuilder] As Global.NXOpen.CAM.StepoverBuilder
            Get
                If _StepoverBuilder Is Nothing Then _StepoverBuilder = New Global.NXOpen.CAM.StepoverBuilder()
                Return _StepoverBuilder
            End Get
            Set(value As Global.NXOpen.CAM.StepoverBuilder)
                _StepoverBuilder = value
            End Set
        End Property
        Public Property [UsePart] As Global.NXOpen.CAM.DmBndBuilder.UsePartTypes
    End Class

    Partial Public Class [DmcurveBuilder]
        Inherits Global.NXOpen.Builder
        Public Function [CreateDpmcvDriveCurve](Optional ByRef a0 As Global.NXOpen.Section = Nothing) As Global.NXOpen.CAM.DriveChainItemBuilder
            Return New Global.NXOpen.CAM.DriveChainItemBuilder With {.Section = a0}
        End Function
        Private _DpmcvDriveCurves As Global.NXOpen.CAM.DpmcvDriveCurves
        Public Property [DpmcvDriveCurves] As Global.NXOpen.CAM.DpmcvDriveCurves
            Get
                If _DpmcvDriveCurves Is Nothing Then _DpmcvDriveCurves = New Global.NXOpen.CAM.DpmcvDriveCurves()
                Return _DpmcvDriveCurves
            End Get
            Set(value As Global.NXOpen.CAM.DpmcvDriveCurves)
                _DpmcvDriveCurves = value
            End Set
        End Property
        Private _DpmcvNumSegsBuilder As Global.NXOpen.CAM.DpmcvNumSegsBuilder
        Public Property [DpmcvNumSegsBuilder] As Global.NXOpen.CAM.DpmcvNumSegsBuilder
            Get
                If _DpmcvNumSegsBuilder Is Nothing Then _DpmcvNumSegsBuilder = New Global.NXOpen.CAM.DpmcvNumSegsBuilder()
                Return _DpmcvNumSegsBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DpmcvNumSegsBuilder)
                _DpmcvNumSegsBuilder = value
            End Set
        End Property
        Private _DpmcvStepTolBuilder As Global.NXOpen.CAM.DpmcvStepTolBuilder
        Public Property [DpmcvStepTolBuilder] As Global.NXOpen.CAM.DpmcvStepTolBuilder
            Get
                If _DpmcvStepTolBuilder Is Nothing Then _DpmcvStepTolBuilder = New Global.NXOpen.CAM.DpmcvStepTolBuilder()
                Return _DpmcvStepTolBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DpmcvStepTolBuilder)
                _DpmcvStepTolBuilder = value
            End Set
        End Property
        Public Property [DpmcvStepType] As Global.NXOpen.CAM.DmcurveBuilder.DpmcvStepTypes
        Public Enum [DpmcvStepTypes]
            [Number] = 0
            [NumberOfSegments] = 1
            [Tolerance] = 2
        End Enum
    End Class

    Partial Public Class [DpmcvNumSegsBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Integer
    End Class

    Partial Public Class [DpmcvStepTolBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [DrillStdToolBuilder]
        Inherits Global.NXOpen.CAM.DrillToolBuilder
        Public Property [Description] As String
        ''' <summary>
        ''' Empty body: the material name is dropped. In NX it assigns the tool material from the
        ''' library, but here the tool keeps no material at all.
        ''' </summary>
        Public Sub [SetMaterial](Optional ByVal a0 As String = Nothing)
        End Sub
        Private _TlAdjRegBuilder As Global.NXOpen.CAM.TlAdjRegBuilder
        Public Property [TlAdjRegBuilder] As Global.NXOpen.CAM.TlAdjRegBuilder
            Get
                If _TlAdjRegBuilder Is Nothing Then _TlAdjRegBuilder = New Global.NXOpen.CAM.TlAdjRegBuilder()
                Return _TlAdjRegBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlAdjRegBuilder)
                _TlAdjRegBuilder = value
            End Set
        End Property
        Private _TlCor1RadBuilder As Global.NXOpen.CAM.TlCor1RadBuilder
        Public Property [TlCor1RadBuilder] As Global.NXOpen.CAM.TlCor1RadBuilder
            Get
                If _TlCor1RadBuilder Is Nothing Then _TlCor1RadBuilder = New Global.NXOpen.CAM.TlCor1RadBuilder()
                Return _TlCor1RadBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlCor1RadBuilder)
                _TlCor1RadBuilder = value
            End Set
        End Property
        Private _TlDiameterBuilder As Global.NXOpen.CAM.TlDiameterBuilder
        Public Property [TlDiameterBuilder] As Global.NXOpen.CAM.TlDiameterBuilder
            Get
                If _TlDiameterBuilder Is Nothing Then _TlDiameterBuilder = New Global.NXOpen.CAM.TlDiameterBuilder()
                Return _TlDiameterBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlDiameterBuilder)
                _TlDiameterBuilder = value
            End Set
        End Property
        Private _TlFluteLnBuilder As Global.NXOpen.CAM.TlFluteLnBuilder
        Public Property [TlFluteLnBuilder] As Global.NXOpen.CAM.TlFluteLnBuilder
            Get
                If _TlFluteLnBuilder Is Nothing Then _TlFluteLnBuilder = New Global.NXOpen.CAM.TlFluteLnBuilder()
                Return _TlFluteLnBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlFluteLnBuilder)
                _TlFluteLnBuilder = value
            End Set
        End Property
        Private _TlHeightBuilder As Global.NXOpen.CAM.TlHeightBuilder
        Public Property [TlHeightBuilder] As Global.NXOpen.CAM.TlHeightBuilder
            Get
                If _TlHeightBuilder Is Nothing Then _TlHeightBuilder = New Global.NXOpen.CAM.TlHeightBuilder()
                Return _TlHeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlHeightBuilder)
                _TlHeightBuilder = value
            End Set
        End Property
        Private _TlNumFlutesBuilder As Global.NXOpen.CAM.TlNumFlutesBuilder
        Public Property [TlNumFlutesBuilder] As Global.NXOpen.CAM.TlNumFlutesBuilder
            Get
                If _TlNumFlutesBuilder Is Nothing Then _TlNumFlutesBuilder = New Global.NXOpen.CAM.TlNumFlutesBuilder()
                Return _TlNumFlutesBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlNumFlutesBuilder)
                _TlNumFlutesBuilder = value
            End Set
        End Property
        Private _TlNumberBuilder As Global.NXOpen.CAM.TlNumberBuilder
        Public Property [TlNumberBuilder] As Global.NXOpen.CAM.TlNumberBuilder
            Get
                If _TlNumberBuilder Is Nothing Then _TlNumberBuilder = New Global.NXOpen.CAM.TlNumberBuilder()
                Return _TlNumberBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlNumberBuilder)
                _TlNumberBuilder = value
            End Set
        End Property
        Private _TlPointAngBuilder As Global.NXOpen.CAM.TlPointAngBuilder
        Public Property [TlPointAngBuilder] As Global.NXOpen.CAM.TlPointAngBuilder
            Get
                If _TlPointAngBuilder Is Nothing Then _TlPointAngBuilder = New Global.NXOpen.CAM.TlPointAngBuilder()
                Return _TlPointAngBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlPointAngBuilder)
                _TlPointAngBuilder = value
            End Set
        End Property
        Private _TlPointLengthBuilder As Global.NXOpen.CAM.TlPointLengthBuilder
        Public Property [TlPointLengthBuilder] As Global.NXOpen.CAM.TlPointLengthBuilder
            Get
                If _TlPointLengthBuilder Is Nothing Then _TlPointLengthBuilder = New Global.NXOpen.CAM.TlPointLengthBuilder()
                Return _TlPointLengthBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlPointLengthBuilder)
                _TlPointLengthBuilder = value
            End Set
        End Property
        Private _TlXOffsetBuilder As Global.NXOpen.CAM.TlXOffsetBuilder
        Public Property [TlXOffsetBuilder] As Global.NXOpen.CAM.TlXOffsetBuilder
            Get
                If _TlXOffsetBuilder Is Nothing Then _TlXOffsetBuilder = New Global.NXOpen.CAM.TlXOffsetBuilder()
                Return _TlXOffsetBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlXOffsetBuilder)
                _TlXOffsetBuilder = value
            End Set
        End Property
        Private _TlYzOffsetBuilder As Global.NXOpen.CAM.TlYzOffsetBuilder
        Public Property [TlYzOffsetBuilder] As Global.NXOpen.CAM.TlYzOffsetBuilder
            Get
                If _TlYzOffsetBuilder Is Nothing Then _TlYzOffsetBuilder = New Global.NXOpen.CAM.TlYzOffsetBuilder()
                Return _TlYzOffsetBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlYzOffsetBuilder)
                _TlYzOffsetBuilder = value
            End Set
        End Property
    End Class

    Partial Public Class [DrillToolBuilder]
        Inherits Global.NXOpen.Builder
        Private _TlDiameterBuilder As Global.NXOpen.CAM.TlDiameterBuilder
        Public Property [TlDiameterBuilder] As Global.NXOpen.CAM.TlDiameterBuilder
            Get
                If _TlDiameterBuilder Is Nothing Then _TlDiameterBuilder = New Global.NXOpen.CAM.TlDiameterBuilder()
                Return _TlDiameterBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlDiameterBuilder)
                _TlDiameterBuilder = value
            End Set
        End Property
        Private _TlPointAngBuilder As Global.NXOpen.CAM.TlPointAngBuilder
        Public Property [TlPointAngBuilder] As Global.NXOpen.CAM.TlPointAngBuilder
            Get
                If _TlPointAngBuilder Is Nothing Then _TlPointAngBuilder = New Global.NXOpen.CAM.TlPointAngBuilder()
                Return _TlPointAngBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlPointAngBuilder)
                _TlPointAngBuilder = value
            End Set
        End Property
    End Class

    Partial Public Class [EndOfPath]
        Inherits Global.NXOpen.TaggedObject
        Public Property [PostEvent] As Boolean
    End Class

    Partial Public Class [EngageClosedAreaBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [ArcAngle] As Double
        Public Property [EngRetType] As Global.NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes
        Private _HeightBuilder As Global.NXOpen.CAM.HeightBuilder
        Public Property [HeightBuilder] As Global.NXOpen.CAM.HeightBuilder
            Get
                If _HeightBuilder Is Nothing Then _HeightBuilder = New Global.NXOpen.CAM.HeightBuilder()
                Return _HeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.HeightBuilder)
                _HeightBuilder = value
            End Set
        End Property
        Public Property [HeightFrom] As Global.NXOpen.CAM.NcmPlanarEngRetBuilder.MeasureHeightFrom
        Private _HelicalRampAngleBuilder As Global.NXOpen.CAM.HelicalRampAngleBuilder
        Public Property [HelicalRampAngleBuilder] As Global.NXOpen.CAM.HelicalRampAngleBuilder
            Get
                If _HelicalRampAngleBuilder Is Nothing Then _HelicalRampAngleBuilder = New Global.NXOpen.CAM.HelicalRampAngleBuilder()
                Return _HelicalRampAngleBuilder
            End Get
            Set(value As Global.NXOpen.CAM.HelicalRampAngleBuilder)
                _HelicalRampAngleBuilder = value
            End Set
        End Property
        Private _MinClearanceBuilder As Global.NXOpen.CAM.MinClearanceBuilder
        Public Property [MinClearanceBuilder] As Global.NXOpen.CAM.MinClearanceBuilder
            Get
                If _MinClearanceBuilder Is Nothing Then _MinClearanceBuilder = New Global.NXOpen.CAM.MinClearanceBuilder()
                Return _MinClearanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.MinClearanceBuilder)
                _MinClearanceBuilder = value
            End Set
        End Property
    End Class

    Partial Public Class [EngageInitialClosedBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [EngRetType] As Global.NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes
    End Class

    Partial Public Class [EngageInitialOpenBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [ArcAngle] As Double
        Public Property [EngRetType] As Global.NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes
        Private _HeightBuilder As Global.NXOpen.CAM.HeightBuilder
        Public Property [HeightBuilder] As Global.NXOpen.CAM.HeightBuilder
            Get
                If _HeightBuilder Is Nothing Then _HeightBuilder = New Global.NXOpen.CAM.HeightBuilder()
                Return _HeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.HeightBuilder)
                _HeightBuilder = value
            End Set
        End Property
        Public Property [MinimumClearance] As Global.NXOpen.CAM.NcmPlanarEngRetBuilder.MinClearanceTypes
        Private _RadiusBuilder As Global.NXOpen.CAM.RadiusBuilder
        Public Property [RadiusBuilder] As Global.NXOpen.CAM.RadiusBuilder
            Get
                If _RadiusBuilder Is Nothing Then _RadiusBuilder = New Global.NXOpen.CAM.RadiusBuilder()
                Return _RadiusBuilder
            End Get
            Set(value As Global.NXOpen.CAM.RadiusBuilder)
                _RadiusBuilder = value
            End Set
        End Property
    End Class

    Partial Public Class [EngageOpenAreaBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [ArcAngle] As Double
        Public Property [EngRetType] As Global.NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes
        Private _ExtendAfterArc As Global.NXOpen.CAM.ExtendAfterArc
        Public Property [ExtendAfterArc] As Global.NXOpen.CAM.ExtendAfterArc
            Get
                If _ExtendAfterArc Is Nothing Then _ExtendAfterArc = New Global.NXOpen.CAM.ExtendAfterArc()
                Return _ExtendAfterArc
            End Get
            Set(value As Global.NXOpen.CAM.ExtendAfterArc)
                _ExtendAfterArc = value
            End Set
        End Property
        Private _ExtendBeforeArc As Global.NXOpen.CAM.ExtendBeforeArc
        Public Property [ExtendBeforeArc] As Global.NXOpen.CAM.ExtendBeforeArc
            Get
                If _ExtendBeforeArc Is Nothing Then _ExtendBeforeArc = New Global.NXOpen.CAM.ExtendBeforeArc()
                Return _ExtendBeforeArc
            End Get
            Set(value As Global.NXOpen.CAM.ExtendBeforeArc)
                _ExtendBeforeArc = value
            End Set
        End Property
        Private _HeightBuilder As Global.NXOpen.CAM.HeightBuilder
        Public Property [HeightBuilder] As Global.NXOpen.CAM.HeightBuilder
            Get
                If _HeightBuilder Is Nothing Then _HeightBuilder = New Global.NXOpen.CAM.HeightBuilder()
                Return _HeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.HeightBuilder)
                _HeightBuilder = value
            End Set
        End Property
        Public Property [MeasureFrom] As Global.NXOpen.CAM.NcmScEngRetBuilder.MeasureFromTypes
        Private _MinClearanceBuilder As Global.NXOpen.CAM.MinClearanceBuilder
        Public Property [MinClearanceBuilder] As Global.NXOpen.CAM.MinClearanceBuilder
            Get
                If _MinClearanceBuilder Is Nothing Then _MinClearanceBuilder = New Global.NXOpen.CAM.MinClearanceBuilder()
                Return _MinClearanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.MinClearanceBuilder)
                _MinClearanceBuilder = value
            End Set
        End Property
        Public Property [MinimumClearance] As Global.NXOpen.CAM.NcmPlanarEngRetBuilder.MinClearanceTypes
        Private _Plane As Global.NXOpen.Plane
        Public Property [Plane] As Global.NXOpen.Plane
            Get
                Return _Plane
            End Get
            Set(value As Global.NXOpen.Plane)
                _Plane = CamPlanes.Keep(value)
            End Set
        End Property
        Private _RadiusBuilder As Global.NXOpen.CAM.RadiusBuilder
        Public Property [RadiusBuilder] As Global.NXOpen.CAM.RadiusBuilder
            Get
                If _RadiusBuilder Is Nothing Then _RadiusBuilder = New Global.NXOpen.CAM.RadiusBuilder()
                Return _RadiusBuilder
            End Get
            Set(value As Global.NXOpen.CAM.RadiusBuilder)
                _RadiusBuilder = value
            End Set
        End Property
        Public Property [RampAngle] As Double
    End Class

    Partial Public Class [ExtendAfterArc]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [ExtendBeforeArc]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [FeedApproachBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [InheritanceStatus] As Boolean
        Public Property [Unit] As Global.NXOpen.CAM.FeedRateUnit
        Public Property [Value] As Double
    End Class

    Partial Public Class [FeedCutBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [InheritanceStatus] As Boolean
        Public Property [Unit] As Global.NXOpen.CAM.FeedRateUnit
        Public Property [Value] As Double
    End Class

    Partial Public Class [FeedDepartureBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [InheritanceStatus] As Boolean
        Public Property [Unit] As Global.NXOpen.CAM.FeedRateUnit
        Public Property [Value] As Double
    End Class

    Partial Public Class [FeedEngageBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [InheritanceStatus] As Boolean
        Public Property [Unit] As Global.NXOpen.CAM.FeedRateUnit
        Public Property [Value] As Double
    End Class

    Partial Public Class [FeedFirstCutBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [InheritanceStatus] As Boolean
        Public Property [Unit] As Global.NXOpen.CAM.FeedRateUnit
        Public Property [Value] As Double
    End Class

    Partial Public Class [FeedRapidOutput]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Global.NXOpen.CAM.FeedRapidOutputMode
    End Class

    Public Enum [FeedRapidOutputMode]
        [MachineRapid] = 0
    End Enum

    Public Enum [FeedRateUnit]
        [FastPerMinute] = 0
        [PerMinute] = 1
        [Rapid] = 2
    End Enum

    Partial Public Class [FeedRetractBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [InheritanceStatus] As Boolean
        Public Property [Unit] As Global.NXOpen.CAM.FeedRateUnit
        Public Property [Value] As Double
    End Class

    Partial Public Class [FeedStepoverBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [InheritanceStatus] As Boolean
        Public Property [Unit] As Global.NXOpen.CAM.FeedRateUnit
        Public Property [Value] As Double
    End Class

    Partial Public Class [FeedTraversalBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [InheritanceStatus] As Boolean
        Public Property [Unit] As Global.NXOpen.CAM.FeedRateUnit
        Public Property [Value] As Double
    End Class

    Partial Public Class [FeedsBuilder]
        Inherits Global.NXOpen.Builder
        Private _FeedApproachBuilder As Global.NXOpen.CAM.FeedApproachBuilder
        Public Property [FeedApproachBuilder] As Global.NXOpen.CAM.FeedApproachBuilder
            Get
                If _FeedApproachBuilder Is Nothing Then _FeedApproachBuilder = New Global.NXOpen.CAM.FeedApproachBuilder()
                Return _FeedApproachBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FeedApproachBuilder)
                _FeedApproachBuilder = value
            End Set
        End Property
        Private _FeedCutBuilder As Global.NXOpen.CAM.FeedCutBuilder
        Public Property [FeedCutBuilder] As Global.NXOpen.CAM.FeedCutBuilder
            Get
                If _FeedCutBuilder Is Nothing Then _FeedCutBuilder = New Global.NXOpen.CAM.FeedCutBuilder()
                Return _FeedCutBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FeedCutBuilder)
                _FeedCutBuilder = value
            End Set
        End Property
        Private _FeedDepartureBuilder As Global.NXOpen.CAM.FeedDepartureBuilder
        Public Property [FeedDepartureBuilder] As Global.NXOpen.CAM.FeedDepartureBuilder
            Get
                If _FeedDepartureBuilder Is Nothing Then _FeedDepartureBuilder = New Global.NXOpen.CAM.FeedDepartureBuilder()
                Return _FeedDepartureBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FeedDepartureBuilder)
                _FeedDepartureBuilder = value
            End Set
        End Property
        Private _FeedEngageBuilder As Global.NXOpen.CAM.FeedEngageBuilder
        Public Property [FeedEngageBuilder] As Global.NXOpen.CAM.FeedEngageBuilder
            Get
                If _FeedEngageBuilder Is Nothing Then _FeedEngageBuilder = New Global.NXOpen.CAM.FeedEngageBuilder()
                Return _FeedEngageBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FeedEngageBuilder)
                _FeedEngageBuilder = value
            End Set
        End Property
        Private _FeedFirstCutBuilder As Global.NXOpen.CAM.FeedFirstCutBuilder
        Public Property [FeedFirstCutBuilder] As Global.NXOpen.CAM.FeedFirstCutBuilder
            Get
                If _FeedFirstCutBuilder Is Nothing Then _FeedFirstCutBuilder = New Global.NXOpen.CAM.FeedFirstCutBuilder()
                Return _FeedFirstCutBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FeedFirstCutBuilder)
                _FeedFirstCutBuilder = value
            End Set
        End Property
        Private _FeedRapidOutput As Global.NXOpen.CAM.FeedRapidOutput
        Public Property [FeedRapidOutput] As Global.NXOpen.CAM.FeedRapidOutput
            Get
                If _FeedRapidOutput Is Nothing Then _FeedRapidOutput = New Global.NXOpen.CAM.FeedRapidOutput()
                Return _FeedRapidOutput
            End Get
            Set(value As Global.NXOpen.CAM.FeedRapidOutput)
                _FeedRapidOutput = value
            End Set
        End Property
        Private _FeedRetractBuilder As Global.NXOpen.CAM.FeedRetractBuilder
        Public Property [FeedRetractBuilder] As Global.NXOpen.CAM.FeedRetractBuilder
            Get
                If _FeedRetractBuilder Is Nothing Then _FeedRetractBuilder = New Global.NXOpen.CAM.FeedRetractBuilder()
                Return _FeedRetractBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FeedRetractBuilder)
                _FeedRetractBuilder = value
            End Set
        End Property
        Private _FeedStepoverBuilder As Global.NXOpen.CAM.FeedStepoverBuilder
        Public Property [FeedStepoverBuilder] As Global.NXOpen.CAM.FeedStepoverBuilder
            Get
                If _FeedStepoverBuilder Is Nothing Then _FeedStepoverBuilder = New Global.NXOpen.CAM.FeedStepoverBuilder()
                Return _FeedStepoverBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FeedStepoverBuilder)
                _FeedStepoverBuilder = value
            End Set
        End Property
        Private _FeedTraversalBuilder As Global.NXOpen.CAM.FeedTraversalBuilder
        Public Property [FeedTraversalBuilder] As Global.NXOpen.CAM.FeedTraversalBuilder
            Get
                If _FeedTraversalBuilder Is Nothing Then _FeedTraversalBuilder = New Global.NXOpen.CAM.FeedTraversalBuilder()
                Return _FeedTraversalBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FeedTraversalBuilder)
                _FeedTraversalBuilder = value
            End Set
        End Property
        ''' <summary>
        ''' Empty body: nothing is recomputed whatever basis is passed. In NX this recalculates
        ''' feeds and spindle speed from the chosen basis. Here every feed builder and the spindle
        ''' value keep exactly what the caller last set.
        ''' </summary>
        Public Sub [RecalculateData](Optional ByVal a0 As Global.NXOpen.CAM.FeedsBuilder.RecalcuateBasedOn = Nothing)
        End Sub
        ''' <summary>
        ''' Empty body: no feeds or speeds are filled in. In NX this applies machining data to the
        ''' feeds, but here the values stay at whatever the caller assigned, or zero if none was
        ''' assigned.
        ''' </summary>
        Public Sub [SetMachiningData]()
        End Sub
        Private _SpindleRpmBuilder As Global.NXOpen.CAM.SpindleRpmBuilder
        Public Property [SpindleRpmBuilder] As Global.NXOpen.CAM.SpindleRpmBuilder
            Get
                If _SpindleRpmBuilder Is Nothing Then _SpindleRpmBuilder = New Global.NXOpen.CAM.SpindleRpmBuilder()
                Return _SpindleRpmBuilder
            End Get
            Set(value As Global.NXOpen.CAM.SpindleRpmBuilder)
                _SpindleRpmBuilder = value
            End Set
        End Property
        Public Property [SpindleRpmToggle] As Integer
        Public Enum [RecalcuateBasedOn]
            [CutFeedRate] = 0
            [MachineTool] = 1
            [Rpm] = 2
            [SpindleSpeed] = 3
        End Enum
    End Class

    Partial Public Class [FinishPasses]
        Inherits Global.NXOpen.TaggedObject
        Public Property [NumberOfFinishPasses] As Integer
    End Class

    Partial Public Class [FloorIncrementBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [FloorNumberPassesBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [FloorStock]
        Inherits Global.NXOpen.TaggedObject
        Public Property [InheritanceStatus] As Boolean
        Public Property [Value] As Double
    End Class

    Partial Public Class [FloorStockOffsetBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [Geometry]
        Inherits Global.NXOpen.TaggedObject
        Private _FloorPlane As Global.NXOpen.Plane
        Public Property [FloorPlane] As Global.NXOpen.Plane
            Get
                Return _FloorPlane
            End Get
            Set(value As Global.NXOpen.Plane)
                _FloorPlane = CamPlanes.Keep(value)
            End Set
        End Property
    End Class

    Partial Public Class [GeometrySet]
        Inherits Global.NXOpen.TaggedObject
        ''' <summary>Stand-in: the objects the set's collector selects.</summary>
        Public Shadows ReadOnly Property [GetItems] As Global.NXOpen.TaggedObject()
            Get
                If _ScCollector Is Nothing Then Return New Global.NXOpen.TaggedObject() {}
                Return _ScCollector.GetObjects()
            End Get
        End Property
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
        Private _Selection As Global.NXOpen.SelectObjectList
        Public Property [Selection] As Global.NXOpen.SelectObjectList
            Get
                If _Selection Is Nothing Then _Selection = New Global.NXOpen.SelectObjectList()
                Return _Selection
            End Get
            Set(value As Global.NXOpen.SelectObjectList)
                _Selection = value
            End Set
        End Property
    End Class

    Partial Public Class [GetContents]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Length] As Integer
    End Class

    Partial Public Class [HeightBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [HelicalRampAngleBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [Inheritable2dLength]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value0] As Double
        Public Property [Value1] As Double
    End Class

    Partial Public Class [InterpolateVector]
        Inherits Global.NXOpen.TaggedObject
        Public Property [ApplyLeadTilt] As Boolean
        ''' <summary>
        ''' Returns Nothing for every index, even right after Insert or Modify. In NX it gives the
        ''' point stored at that position, so callers that dereference the result fail here and not
        ''' in NX.
        ''' </summary>
        Public Function [GetPoint](Optional ByVal a0 As Integer = Nothing) As Global.NXOpen.Point
            Return Nothing ' the stand-in keeps no interpolation points
        End Function
        ''' <summary>
        ''' Empty body: the index, point, view and direction are all ignored and nothing is added.
        ''' In NX this inserts a tool axis data point, so a later GetPoint here still returns
        ''' Nothing.
        ''' </summary>
        Public Sub [Insert](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Point = Nothing, Optional ByRef a2 As Global.NXOpen.ModelingView = Nothing, Optional ByRef a3 As Global.NXOpen.Direction = Nothing)
        End Sub
        Public Property [InterpolationMethod] As Global.NXOpen.CAM.ToolAxisInterpolate.InterpolationMethodTypes
        ''' <summary>
        ''' Empty body: the point, direction and flag at the given index are not changed, because
        ''' this stub stores no points. In NX this edits an existing data point.
        ''' </summary>
        Public Sub [Modify](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Point = Nothing, Optional ByRef a2 As Global.NXOpen.Direction = Nothing, Optional ByVal a3 As Boolean = Nothing)
        End Sub
        ''' <summary>
        ''' Empty body: no interpolation data is cleared or reset. In NX this restores the default
        ''' data points, but the stub has none to restore.
        ''' </summary>
        Public Sub [ResetToDefault]()
        End Sub
        Public Property [TurnInterpolationMethod] As Global.NXOpen.CAM.ToolAxisInterpolate.TurnInterpolationMethodTypes
    End Class

    Partial Public Class [LengthBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [MaxCompensationFactor]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [MaxCutStep]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [MaxCutTraverse]
        Inherits Global.NXOpen.TaggedObject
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
        Public Property [FeedOnShortMoves] As Boolean
        Public Property [Type] As Global.NXOpen.CAM.MaxCutTraverse.Types
        Public Enum [Types]
            [AverageScallop] = 0
        End Enum
    End Class

    Partial Public Class [MaximumCornerAngle]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [MergeDistance]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [MillGeomBuilder]
        Inherits Global.NXOpen.Builder
        Private _PartGeometry As Global.NXOpen.CAM.PartGeometry
        Public Property [PartGeometry] As Global.NXOpen.CAM.PartGeometry
            Get
                If _PartGeometry Is Nothing Then _PartGeometry = New Global.NXOpen.CAM.PartGeometry()
                Return _PartGeometry
            End Get
            Set(value As Global.NXOpen.CAM.PartGeometry)
                _PartGeometry = value
            End Set
        End Property
    End Class

    Partial Public Class [MillMethodBuilder]
        Inherits Global.NXOpen.Builder
    End Class

    Partial Public Class [MillOperationBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [WallCleanupTypes]
            [Automatic] = 0
            [Off] = 1
            [TangentExtension] = 2
        End Enum
    End Class

    Partial Public Class [MillOrientGeomBuilder]
        Inherits Global.NXOpen.Builder
        Private _Mcs As Global.NXOpen.CartesianCoordinateSystem
        ''' <summary>The machine coordinate system; at first the absolute one, as NX's new MCS has.</summary>
        Public Property [Mcs] As Global.NXOpen.CartesianCoordinateSystem
            Get
                If _Mcs Is Nothing Then
                    _Mcs = New Global.NXOpen.CartesianCoordinateSystem()
                    BuilderPart().AddObject(_Mcs)
                End If
                Return _Mcs
            End Get
            Set(value As Global.NXOpen.CartesianCoordinateSystem)
                _Mcs = value
            End Set
        End Property
    End Class

    Partial Public Class [MillToolBuilder]
        Inherits Global.NXOpen.Builder
        Private _ChamferLengthBuilder As Global.NXOpen.CAM.ChamferLengthBuilder
        Public Property [ChamferLengthBuilder] As Global.NXOpen.CAM.ChamferLengthBuilder
            Get
                If _ChamferLengthBuilder Is Nothing Then _ChamferLengthBuilder = New Global.NXOpen.CAM.ChamferLengthBuilder()
                Return _ChamferLengthBuilder
            End Get
            Set(value As Global.NXOpen.CAM.ChamferLengthBuilder)
                _ChamferLengthBuilder = value
            End Set
        End Property
        Public Property [Description] As String
        Public Sub [SetMaterial](Optional ByVal a0 As String = Nothing)
        End Sub
        Private _TlAdjRegBuilder As Global.NXOpen.CAM.TlAdjRegBuilder
        Public Property [TlAdjRegBuilder] As Global.NXOpen.CAM.TlAdjRegBuilder
            Get
                If _TlAdjRegBuilder Is Nothing Then _TlAdjRegBuilder = New Global.NXOpen.CAM.TlAdjRegBuilder()
                Return _TlAdjRegBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlAdjRegBuilder)
                _TlAdjRegBuilder = value
            End Set
        End Property
        Private _TlCor1RadBuilder As Global.NXOpen.CAM.TlCor1RadBuilder
        Public Property [TlCor1RadBuilder] As Global.NXOpen.CAM.TlCor1RadBuilder
            Get
                If _TlCor1RadBuilder Is Nothing Then _TlCor1RadBuilder = New Global.NXOpen.CAM.TlCor1RadBuilder()
                Return _TlCor1RadBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlCor1RadBuilder)
                _TlCor1RadBuilder = value
            End Set
        End Property
        Private _TlCutcomRegBuilder As Global.NXOpen.CAM.TlCutcomRegBuilder
        Public Property [TlCutcomRegBuilder] As Global.NXOpen.CAM.TlCutcomRegBuilder
            Get
                If _TlCutcomRegBuilder Is Nothing Then _TlCutcomRegBuilder = New Global.NXOpen.CAM.TlCutcomRegBuilder()
                Return _TlCutcomRegBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlCutcomRegBuilder)
                _TlCutcomRegBuilder = value
            End Set
        End Property
        Private _TlDiameterBuilder As Global.NXOpen.CAM.TlDiameterBuilder
        Public Property [TlDiameterBuilder] As Global.NXOpen.CAM.TlDiameterBuilder
            Get
                If _TlDiameterBuilder Is Nothing Then _TlDiameterBuilder = New Global.NXOpen.CAM.TlDiameterBuilder()
                Return _TlDiameterBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlDiameterBuilder)
                _TlDiameterBuilder = value
            End Set
        End Property
        Private _TlFluteLnBuilder As Global.NXOpen.CAM.TlFluteLnBuilder
        Public Property [TlFluteLnBuilder] As Global.NXOpen.CAM.TlFluteLnBuilder
            Get
                If _TlFluteLnBuilder Is Nothing Then _TlFluteLnBuilder = New Global.NXOpen.CAM.TlFluteLnBuilder()
                Return _TlFluteLnBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlFluteLnBuilder)
                _TlFluteLnBuilder = value
            End Set
        End Property
        Private _TlHeightBuilder As Global.NXOpen.CAM.TlHeightBuilder
        Public Property [TlHeightBuilder] As Global.NXOpen.CAM.TlHeightBuilder
            Get
                If _TlHeightBuilder Is Nothing Then _TlHeightBuilder = New Global.NXOpen.CAM.TlHeightBuilder()
                Return _TlHeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlHeightBuilder)
                _TlHeightBuilder = value
            End Set
        End Property
        Private _TlNumFlutesBuilder As Global.NXOpen.CAM.TlNumFlutesBuilder
        Public Property [TlNumFlutesBuilder] As Global.NXOpen.CAM.TlNumFlutesBuilder
            Get
                If _TlNumFlutesBuilder Is Nothing Then _TlNumFlutesBuilder = New Global.NXOpen.CAM.TlNumFlutesBuilder()
                Return _TlNumFlutesBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlNumFlutesBuilder)
                _TlNumFlutesBuilder = value
            End Set
        End Property
        Private _TlNumberBuilder As Global.NXOpen.CAM.TlNumberBuilder
        Public Property [TlNumberBuilder] As Global.NXOpen.CAM.TlNumberBuilder
            Get
                If _TlNumberBuilder Is Nothing Then _TlNumberBuilder = New Global.NXOpen.CAM.TlNumberBuilder()
                Return _TlNumberBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlNumberBuilder)
                _TlNumberBuilder = value
            End Set
        End Property
        Private _TlTaperAngBuilder As Global.NXOpen.CAM.TlTaperAngBuilder
        Public Property [TlTaperAngBuilder] As Global.NXOpen.CAM.TlTaperAngBuilder
            Get
                If _TlTaperAngBuilder Is Nothing Then _TlTaperAngBuilder = New Global.NXOpen.CAM.TlTaperAngBuilder()
                Return _TlTaperAngBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlTaperAngBuilder)
                _TlTaperAngBuilder = value
            End Set
        End Property
        Private _TlTipAngBuilder As Global.NXOpen.CAM.TlTipAngBuilder
        Public Property [TlTipAngBuilder] As Global.NXOpen.CAM.TlTipAngBuilder
            Get
                If _TlTipAngBuilder Is Nothing Then _TlTipAngBuilder = New Global.NXOpen.CAM.TlTipAngBuilder()
                Return _TlTipAngBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlTipAngBuilder)
                _TlTipAngBuilder = value
            End Set
        End Property
        Private _TlZOffsetBuilder As Global.NXOpen.CAM.TlZOffsetBuilder
        Public Property [TlZOffsetBuilder] As Global.NXOpen.CAM.TlZOffsetBuilder
            Get
                If _TlZOffsetBuilder Is Nothing Then _TlZOffsetBuilder = New Global.NXOpen.CAM.TlZOffsetBuilder()
                Return _TlZOffsetBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TlZOffsetBuilder)
                _TlZOffsetBuilder = value
            End Set
        End Property
    End Class

    Partial Public Class [MinClearanceBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [MinCompensationFactor]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [MinimumCornerAngle]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [MotionOutput]
        Inherits Global.NXOpen.TaggedObject
        Public Property [OutputType] As Global.NXOpen.CAM.ArcOutputTypeCiBuilder.OutputTypes
    End Class

    Partial Public Class [MultiDepthCut]
        Inherits Global.NXOpen.TaggedObject
        Public Property [StepMethod] As Global.NXOpen.CAM.MultiDepthCut.Types
        Public Property [Toggle] As Boolean
        Public Enum [Types]
            [ConstantDepth] = 0
            [Increment] = 1
            [StepByDepth] = 2
        End Enum
    End Class

    Partial Public Class [NcmClearanceBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [ClearanceTypes]
            [AutoFromStock] = 0
            [ByTransfer] = 1
            [CurrentObject] = 2
            [FromStockTop] = 3
            [None] = 4
            [Plane] = 5
        End Enum
    End Class

    Partial Public Class [NcmPlanarBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [CutcomTypes]
            [Left] = 0
            [Off] = 1
            [Right] = 2
        End Enum
        Public Enum [FinalTypes]
            [TeachFinal] = 0
        End Enum
        Public Enum [InitialTypes]
            [TeachInitial] = 0
        End Enum
        Public Enum [TransferWithinLevelsTypes]
            [AcrossRegions] = 0
            [FinishAreaFirst] = 1
            [LevelPattern] = 2
        End Enum
    End Class

    Partial Public Class [NcmPlanarEngRetBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [EngRetTypes]
            [ArcTangentCombination] = 0
            [AutoBlock] = 1
            [LineTangent] = 2
            [OnShape] = 3
            [ReturnInitial] = 4
            [SmoothArc] = 5
            [UsePlane] = 6
        End Enum
        Public Enum [MeasureHeightFrom]
            [CurrentLevel] = 0
            [ToolEnd] = 1
        End Enum
        Public Enum [MinClearanceTypes]
            [SomeValue] = 0
            [ZDepth] = 1
        End Enum
    End Class

    Partial Public Class [NcmScEngRetBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [EngRetTypes]
            [Line] = 0
            [LinearAlongVector] = 1
            [None] = 2
            [Tangent] = 3
            [TangentThenNormal] = 4
        End Enum
        Public Enum [MeasureFromTypes]
            [ClearancePlane] = 0
            [StartPoint] = 1
            [ToolAngle] = 2
        End Enum
    End Class

    Partial Public Class [NcmSubopBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [DefaultRegionStartTypes]
            [None] = 0
        End Enum
    End Class

    Partial Public Class [NcmTransfer]
        Inherits Global.NXOpen.TaggedObject
        Public Enum [TransferTypes]
            [InChip] = 0
        End Enum
    End Class

    Partial Public Class [NcmTransferBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [AppDepMethodTypes]
            [Arc] = 0
            [Clearance] = 1
            [InCutRegion] = 2
            [LevelAbsoluteDepth] = 3
            [NoMotion] = 4
        End Enum
        Public Enum [TraverseTypes]
            [AtZLevel] = 0
            [Clearance] = 1
            [Direct] = 2
            [DontSink] = 3
            [One] = 4
            [Shortest] = 5
        End Enum
    End Class

    Partial Public Class [NonCuttingBuilder]
        Inherits Global.NXOpen.Builder
        Private _ClearanceBuilder As Global.NXOpen.CAM.ClearanceBuilder
        Public Property [ClearanceBuilder] As Global.NXOpen.CAM.ClearanceBuilder
            Get
                If _ClearanceBuilder Is Nothing Then _ClearanceBuilder = New Global.NXOpen.CAM.ClearanceBuilder()
                Return _ClearanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.ClearanceBuilder)
                _ClearanceBuilder = value
            End Set
        End Property
        Public Property [CutcomMinimumAngle] As Double
        Private _CutcomMinimumMoveBuilder As Global.NXOpen.CAM.CutcomMinimumMoveBuilder
        Public Property [CutcomMinimumMoveBuilder] As Global.NXOpen.CAM.CutcomMinimumMoveBuilder
            Get
                If _CutcomMinimumMoveBuilder Is Nothing Then _CutcomMinimumMoveBuilder = New Global.NXOpen.CAM.CutcomMinimumMoveBuilder()
                Return _CutcomMinimumMoveBuilder
            End Get
            Set(value As Global.NXOpen.CAM.CutcomMinimumMoveBuilder)
                _CutcomMinimumMoveBuilder = value
            End Set
        End Property
        Public Property [CutcomOutputContactPoint] As Boolean
        Public Property [CutcomOutputPlane] As Boolean
        Public Property [CutcomType] As Global.NXOpen.CAM.NcmPlanarBuilder.CutcomTypes
        Public Property [DefaultRegionStartType] As Global.NXOpen.CAM.NcmSubopBuilder.DefaultRegionStartTypes
        Private _EngageClosedAreaBuilder As Global.NXOpen.CAM.EngageClosedAreaBuilder
        Public Property [EngageClosedAreaBuilder] As Global.NXOpen.CAM.EngageClosedAreaBuilder
            Get
                If _EngageClosedAreaBuilder Is Nothing Then _EngageClosedAreaBuilder = New Global.NXOpen.CAM.EngageClosedAreaBuilder()
                Return _EngageClosedAreaBuilder
            End Get
            Set(value As Global.NXOpen.CAM.EngageClosedAreaBuilder)
                _EngageClosedAreaBuilder = value
            End Set
        End Property
        Private _EngageInitialClosedBuilder As Global.NXOpen.CAM.EngageInitialClosedBuilder
        Public Property [EngageInitialClosedBuilder] As Global.NXOpen.CAM.EngageInitialClosedBuilder
            Get
                If _EngageInitialClosedBuilder Is Nothing Then _EngageInitialClosedBuilder = New Global.NXOpen.CAM.EngageInitialClosedBuilder()
                Return _EngageInitialClosedBuilder
            End Get
            Set(value As Global.NXOpen.CAM.EngageInitialClosedBuilder)
                _EngageInitialClosedBuilder = value
            End Set
        End Property
        Private _EngageInitialOpenBuilder As Global.NXOpen.CAM.EngageInitialOpenBuilder
        Public Property [EngageInitialOpenBuilder] As Global.NXOpen.CAM.EngageInitialOpenBuilder
            Get
                If _EngageInitialOpenBuilder Is Nothing Then _EngageInitialOpenBuilder = New Global.NXOpen.CAM.EngageInitialOpenBuilder()
                Return _EngageInitialOpenBuilder
            End Get
            Set(value As Global.NXOpen.CAM.EngageInitialOpenBuilder)
                _EngageInitialOpenBuilder = value
            End Set
        End Property
        Private _EngageOpenAreaBuilder As Global.NXOpen.CAM.EngageOpenAreaBuilder
        Public Property [EngageOpenAreaBuilder] As Global.NXOpen.CAM.EngageOpenAreaBuilder
            Get
                If _EngageOpenAreaBuilder Is Nothing Then _EngageOpenAreaBuilder = New Global.NXOpen.CAM.EngageOpenAreaBuilder()
                Return _EngageOpenAreaBuilder
            End Get
            Set(value As Global.NXOpen.CAM.EngageOpenAreaBuilder)
                _EngageOpenAreaBuilder = value
            End Set
        End Property
        Public Property [FinalType] As Global.NXOpen.CAM.NcmPlanarBuilder.FinalTypes
        Public Property [InitialType] As Global.NXOpen.CAM.NcmPlanarBuilder.InitialTypes
        Private _OverlapDistanceBuilder As Global.NXOpen.CAM.OverlapDistanceBuilder
        Public Property [OverlapDistanceBuilder] As Global.NXOpen.CAM.OverlapDistanceBuilder
            Get
                If _OverlapDistanceBuilder Is Nothing Then _OverlapDistanceBuilder = New Global.NXOpen.CAM.OverlapDistanceBuilder()
                Return _OverlapDistanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.OverlapDistanceBuilder)
                _OverlapDistanceBuilder = value
            End Set
        End Property
        Private _RetractAgainstCheckBuilder As Global.NXOpen.CAM.RetractAgainstCheckBuilder
        Public Property [RetractAgainstCheckBuilder] As Global.NXOpen.CAM.RetractAgainstCheckBuilder
            Get
                If _RetractAgainstCheckBuilder Is Nothing Then _RetractAgainstCheckBuilder = New Global.NXOpen.CAM.RetractAgainstCheckBuilder()
                Return _RetractAgainstCheckBuilder
            End Get
            Set(value As Global.NXOpen.CAM.RetractAgainstCheckBuilder)
                _RetractAgainstCheckBuilder = value
            End Set
        End Property
        Private _RetractAreaBuilder As Global.NXOpen.CAM.RetractAreaBuilder
        Public Property [RetractAreaBuilder] As Global.NXOpen.CAM.RetractAreaBuilder
            Get
                If _RetractAreaBuilder Is Nothing Then _RetractAreaBuilder = New Global.NXOpen.CAM.RetractAreaBuilder()
                Return _RetractAreaBuilder
            End Get
            Set(value As Global.NXOpen.CAM.RetractAreaBuilder)
                _RetractAreaBuilder = value
            End Set
        End Property
        Private _RetractFinalBuilder As Global.NXOpen.CAM.RetractFinalBuilder
        Public Property [RetractFinalBuilder] As Global.NXOpen.CAM.RetractFinalBuilder
            Get
                If _RetractFinalBuilder Is Nothing Then _RetractFinalBuilder = New Global.NXOpen.CAM.RetractFinalBuilder()
                Return _RetractFinalBuilder
            End Get
            Set(value As Global.NXOpen.CAM.RetractFinalBuilder)
                _RetractFinalBuilder = value
            End Set
        End Property
        Private _RetractOpenAreaBuilder As Global.NXOpen.CAM.RetractOpenAreaBuilder
        Public Property [RetractOpenAreaBuilder] As Global.NXOpen.CAM.RetractOpenAreaBuilder
            Get
                If _RetractOpenAreaBuilder Is Nothing Then _RetractOpenAreaBuilder = New Global.NXOpen.CAM.RetractOpenAreaBuilder()
                Return _RetractOpenAreaBuilder
            End Get
            Set(value As Global.NXOpen.CAM.RetractOpenAreaBuilder)
                _RetractOpenAreaBuilder = value
            End Set
        End Property
        ''' <summary>
        ''' Empty body: the predrill points are neither stored nor changed. In NX they become the
        ''' operation's predrill engage points, so no setting here reaches any other member.
        ''' </summary>
        Public Sub [SetPredrillPoints](Optional ByRef a0 As Global.NXOpen.Point() = Nothing)
        End Sub
        ''' <summary>
        ''' Empty body: the region start points are dropped. In NX they set where cutting regions
        ''' begin, but this stub keeps no record of them.
        ''' </summary>
        Public Sub [SetRegionStartPoints](Optional ByRef a0 As Global.NXOpen.Point() = Nothing)
        End Sub
        Public Property [SuppressCutcom] As Boolean
        Private _TransferBetweenRegionsBuilder As Global.NXOpen.CAM.TransferBetweenRegionsBuilder
        Public Property [TransferBetweenRegionsBuilder] As Global.NXOpen.CAM.TransferBetweenRegionsBuilder
            Get
                If _TransferBetweenRegionsBuilder Is Nothing Then _TransferBetweenRegionsBuilder = New Global.NXOpen.CAM.TransferBetweenRegionsBuilder()
                Return _TransferBetweenRegionsBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TransferBetweenRegionsBuilder)
                _TransferBetweenRegionsBuilder = value
            End Set
        End Property
        Private _TransferCommonClearanceBuilder As Global.NXOpen.CAM.TransferCommonClearanceBuilder
        Public Property [TransferCommonClearanceBuilder] As Global.NXOpen.CAM.TransferCommonClearanceBuilder
            Get
                If _TransferCommonClearanceBuilder Is Nothing Then _TransferCommonClearanceBuilder = New Global.NXOpen.CAM.TransferCommonClearanceBuilder()
                Return _TransferCommonClearanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TransferCommonClearanceBuilder)
                _TransferCommonClearanceBuilder = value
            End Set
        End Property
        Private _TransferInitialFinalBuilder As Global.NXOpen.CAM.TransferInitialFinalBuilder
        Public Property [TransferInitialFinalBuilder] As Global.NXOpen.CAM.TransferInitialFinalBuilder
            Get
                If _TransferInitialFinalBuilder Is Nothing Then _TransferInitialFinalBuilder = New Global.NXOpen.CAM.TransferInitialFinalBuilder()
                Return _TransferInitialFinalBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TransferInitialFinalBuilder)
                _TransferInitialFinalBuilder = value
            End Set
        End Property
        Private _TransferRegionDistanceBuilder As Global.NXOpen.CAM.TransferRegionDistanceBuilder
        Public Property [TransferRegionDistanceBuilder] As Global.NXOpen.CAM.TransferRegionDistanceBuilder
            Get
                If _TransferRegionDistanceBuilder Is Nothing Then _TransferRegionDistanceBuilder = New Global.NXOpen.CAM.TransferRegionDistanceBuilder()
                Return _TransferRegionDistanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TransferRegionDistanceBuilder)
                _TransferRegionDistanceBuilder = value
            End Set
        End Property
        Public Property [TransferWithinLevelsType] As Global.NXOpen.CAM.NcmPlanarBuilder.TransferWithinLevelsTypes
        Private _TransferWithinRegionsBuilder As Global.NXOpen.CAM.TransferWithinRegionsBuilder
        Public Property [TransferWithinRegionsBuilder] As Global.NXOpen.CAM.TransferWithinRegionsBuilder
            Get
                If _TransferWithinRegionsBuilder Is Nothing Then _TransferWithinRegionsBuilder = New Global.NXOpen.CAM.TransferWithinRegionsBuilder()
                Return _TransferWithinRegionsBuilder
            End Get
            Set(value As Global.NXOpen.CAM.TransferWithinRegionsBuilder)
                _TransferWithinRegionsBuilder = value
            End Set
        End Property
    End Class

    Partial Public Class [Notes]
        Inherits Global.NXOpen.TaggedObject
        ''' <summary>
        ''' Empty body: the text lines are not kept, so nothing can read them back. In NX this sets
        ''' the lines of the note.
        ''' </summary>
        Public Sub [SetText](Optional ByRef a0 As String() = Nothing)
        End Sub
    End Class

    Partial Public Class [ObjectNotes]
        Inherits Global.NXOpen.TaggedObject
        ''' <summary>
        ''' Empty body: nothing is committed. In NX this applies the notes to the object, but here
        ''' no object gains notes from this call.
        ''' </summary>
        Public Sub [Commit]()
        End Sub
        ''' <summary>
        ''' Empty body: nothing is released. The builder stays usable after this call here, whereas
        ''' in NX it must not be used once destroyed.
        ''' </summary>
        Public Sub [Destroy]()
        End Sub
        Private _Notes As Global.NXOpen.CAM.Notes
        Public Property [Notes] As Global.NXOpen.CAM.Notes
            Get
                If _Notes Is Nothing Then _Notes = New Global.NXOpen.CAM.Notes()
                Return _Notes
            End Get
            Set(value As Global.NXOpen.CAM.Notes)
                _Notes = value
            End Set
        End Property
    End Class

    Partial Public Class [OperationBuilder]
        Inherits Global.NXOpen.Builder
        Public Enum [OptimizationDistanceTypes]
            [Global] = 0
        End Enum
    End Class

    Partial Public Class [OperationTransformBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [AngleMethod] As Global.NXOpen.CAM.OperationTransformBuilder.Angle
        Public Property [AnglePivotPoint] As Global.NXOpen.Point
        Public Property [AngleValue] As Double
        Public Property [DeltaXc] As Double
        Public Property [DeltaYc] As Double
        Public Property [DeltaZc] As Double
        Public Property [MotionType] As Global.NXOpen.CAM.OperationTransformBuilder.Motion
        Public Property [MoveCopyInstance] As Global.NXOpen.CAM.OperationTransformBuilder.Result
        Public Property [RepositionFromCsys] As Global.NXOpen.CartesianCoordinateSystem
        Public Property [RepositionToCsys] As Global.NXOpen.CartesianCoordinateSystem
        Public Property [TransformType] As Global.NXOpen.CAM.OperationTransformBuilder.Transform
        Public Enum [Angle]
            [FromVector] = 0
        End Enum
        Public Enum [Motion]
            [Translate] = 0
        End Enum
        Public Enum [Result]
            [Move] = 0
            [MoveToInstance] = 1
        End Enum
        Public Enum [Transform]
            [DepthOffset] = 0
            [Rotate] = 1
            [TwoCoordinateSystem] = 2
        End Enum
    End Class

    Partial Public Class [OutputUncutRegions]
        Inherits Global.NXOpen.TaggedObject
        Public Property [OverlapDistance] As Double
    End Class

    Partial Public Class [OverlapDistanceBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Public Enum [ParamValueIntent]
        [IntentBased] = 0
        [Override] = 1
        [PartUnits] = 2
        [ToolDep] = 3
    End Enum

    Partial Public Class [PartGeometry]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateGeometrySet]() As Global.NXOpen.CAM.GeometrySet
            Return New Global.NXOpen.CAM.GeometrySet()
        End Function
        Private _GeometryList As Global.NXOpen.CAM.GeometrySetList
        Public Property [GeometryList] As Global.NXOpen.CAM.GeometrySetList
            Get
                If _GeometryList Is Nothing Then _GeometryList = New Global.NXOpen.CAM.GeometrySetList()
                Return _GeometryList
            End Get
            Set(value As Global.NXOpen.CAM.GeometrySetList)
                _GeometryList = value
            End Set
        End Property
        ''' <summary>Starts the geometry list with its first, empty set, where the code finds it by FindItem(0).</summary>
        Public Sub [InitializeData](Optional ByVal a0 As Boolean = Nothing)
            If GeometryList.Length = 0 Then GeometryList.Append(New Global.NXOpen.CAM.GeometrySet())
        End Sub
    End Class

    Partial Public Class [PartStock]
        Inherits Global.NXOpen.TaggedObject
        Public Property [InheritanceStatus] As Boolean
        Public Property [Value] As Double
    End Class

    Partial Public Class [PathDisplay]
        Inherits Global.NXOpen.TaggedObject
        ''' <summary>
        ''' Empty body: no display changes. In NX this hides the displayed tool path of the given
        ''' operation.
        ''' </summary>
        Public Sub [HideToolPath](Optional ByRef a0 As Global.NXOpen.CAM.Operation = Nothing)
        End Sub
    End Class

    Partial Public Class [PercentToolFlatBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [PlanarMillingBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [AdditionalPasses] As Integer
        Private _BndStepover As Global.NXOpen.CAM.BndStepover
        Public Property [BndStepover] As Global.NXOpen.CAM.BndStepover
            Get
                If _BndStepover Is Nothing Then _BndStepover = New Global.NXOpen.CAM.BndStepover()
                Return _BndStepover
            End Get
            Set(value As Global.NXOpen.CAM.BndStepover)
                _BndStepover = value
            End Set
        End Property
        Private _CheckBoundary As Global.NXOpen.CAM.CheckBoundary
        Public Property [CheckBoundary] As Global.NXOpen.CAM.CheckBoundary
            Get
                If _CheckBoundary Is Nothing Then _CheckBoundary = New Global.NXOpen.CAM.CheckBoundary()
                Return _CheckBoundary
            End Get
            Set(value As Global.NXOpen.CAM.CheckBoundary)
                _CheckBoundary = value
            End Set
        End Property
        Private _CutLevel As Global.NXOpen.CAM.CutLevel
        Public Property [CutLevel] As Global.NXOpen.CAM.CutLevel
            Get
                If _CutLevel Is Nothing Then _CutLevel = New Global.NXOpen.CAM.CutLevel()
                Return _CutLevel
            End Get
            Set(value As Global.NXOpen.CAM.CutLevel)
                _CutLevel = value
            End Set
        End Property
        Private _CutParameters As Global.NXOpen.CAM.CutParameters
        Public Property [CutParameters] As Global.NXOpen.CAM.CutParameters
            Get
                If _CutParameters Is Nothing Then _CutParameters = New Global.NXOpen.CAM.CutParameters()
                Return _CutParameters
            End Get
            Set(value As Global.NXOpen.CAM.CutParameters)
                _CutParameters = value
            End Set
        End Property
        Private _CutPattern As Global.NXOpen.CAM.CutPattern
        Public Property [CutPattern] As Global.NXOpen.CAM.CutPattern
            Get
                If _CutPattern Is Nothing Then _CutPattern = New Global.NXOpen.CAM.CutPattern()
                Return _CutPattern
            End Get
            Set(value As Global.NXOpen.CAM.CutPattern)
                _CutPattern = value
            End Set
        End Property
        Private _FeedsBuilder As Global.NXOpen.CAM.FeedsBuilder
        Public Property [FeedsBuilder] As Global.NXOpen.CAM.FeedsBuilder
            Get
                If _FeedsBuilder Is Nothing Then _FeedsBuilder = New Global.NXOpen.CAM.FeedsBuilder()
                Return _FeedsBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FeedsBuilder)
                _FeedsBuilder = value
            End Set
        End Property
        Private _Geometry As Global.NXOpen.CAM.Geometry
        Public Property [Geometry] As Global.NXOpen.CAM.Geometry
            Get
                If _Geometry Is Nothing Then _Geometry = New Global.NXOpen.CAM.Geometry()
                Return _Geometry
            End Get
            Set(value As Global.NXOpen.CAM.Geometry)
                _Geometry = value
            End Set
        End Property
        Public Property [IslandCleanup] As Boolean
        Private _MotionOutput As Global.NXOpen.CAM.MotionOutput
        Public Property [MotionOutput] As Global.NXOpen.CAM.MotionOutput
            Get
                If _MotionOutput Is Nothing Then _MotionOutput = New Global.NXOpen.CAM.MotionOutput()
                Return _MotionOutput
            End Get
            Set(value As Global.NXOpen.CAM.MotionOutput)
                _MotionOutput = value
            End Set
        End Property
        Private _NonCuttingBuilder As Global.NXOpen.CAM.NonCuttingBuilder
        Public Property [NonCuttingBuilder] As Global.NXOpen.CAM.NonCuttingBuilder
            Get
                If _NonCuttingBuilder Is Nothing Then _NonCuttingBuilder = New Global.NXOpen.CAM.NonCuttingBuilder()
                Return _NonCuttingBuilder
            End Get
            Set(value As Global.NXOpen.CAM.NonCuttingBuilder)
                _NonCuttingBuilder = value
            End Set
        End Property
        Private _PartBoundary As Global.NXOpen.CAM.BoundaryPlanarMill
        Public Property [PartBoundary] As Global.NXOpen.CAM.BoundaryPlanarMill
            Get
                If _PartBoundary Is Nothing Then _PartBoundary = New Global.NXOpen.CAM.BoundaryPlanarMill()
                Return _PartBoundary
            End Get
            Set(value As Global.NXOpen.CAM.BoundaryPlanarMill)
                _PartBoundary = value
            End Set
        End Property
        Public Property [ReferenceTool] As Global.NXOpen.CAM.Tool
        Private _ToolAxisFix As Global.NXOpen.CAM.ToolAxisFix
        Public Property [ToolAxisFix] As Global.NXOpen.CAM.ToolAxisFix
            Get
                If _ToolAxisFix Is Nothing Then _ToolAxisFix = New Global.NXOpen.CAM.ToolAxisFix()
                Return _ToolAxisFix
            End Get
            Set(value As Global.NXOpen.CAM.ToolAxisFix)
                _ToolAxisFix = value
            End Set
        End Property
        Private _ToolChangeSetting As Global.NXOpen.CAM.ToolChangeSetting
        Public Property [ToolChangeSetting] As Global.NXOpen.CAM.ToolChangeSetting
            Get
                If _ToolChangeSetting Is Nothing Then _ToolChangeSetting = New Global.NXOpen.CAM.ToolChangeSetting()
                Return _ToolChangeSetting
            End Get
            Set(value As Global.NXOpen.CAM.ToolChangeSetting)
                _ToolChangeSetting = value
            End Set
        End Property
    End Class

    Partial Public Class [Preferences]
        Inherits Global.NXOpen.TaggedObject
        ''' <summary>
        ''' Empty body: nothing is applied. In NX this commits the three generation and replay
        ''' settings below to the session. Here those settings live only on this object and affect
        ''' nothing else.
        ''' </summary>
        Public Sub [Commit]()
        End Sub
        ''' <summary>
        ''' Empty body: the object stays usable after this call here. In NX the builder is freed and
        ''' must not be touched again.
        ''' </summary>
        Public Sub [Destroy]()
        End Sub
        Public Property [GenerationPauseAfterEachPath] As Boolean
        Public Property [GenerationRefreshBeforeEachPath] As Boolean
        Public Property [ReplayRefreshBeforeEachPath] As Boolean
    End Class

    Partial Public Class [ProjVecCiBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Point] As Global.NXOpen.Point
        ''' <summary>
        ''' Empty body: the projection type is ignored and not stored, so no member can report it.
        ''' In NX this sets how the drive points are projected.
        ''' </summary>
        Public Sub [SetDpmProjType](Optional ByVal a0 As Global.NXOpen.CAM.ProjVecCiBuilder.DpmProjTypes = Nothing)
        End Sub
        Public Property [Vector] As Global.NXOpen.Direction
        Public Enum [DpmProjTypes]
            [AwayFromLine] = 0
            [AwayFromPoint] = 1
            [ToolAxis] = 2
            [TowardLine] = 3
            [TowardPoint] = 4
            [Vector] = 5
            [ZAxis] = 6
            [ZMINUS] = 7
        End Enum
    End Class

    Partial Public Class [RadiusBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [RetractAgainstCheckBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [EngRetType] As Global.NXOpen.CAM.NcmScEngRetBuilder.EngRetTypes
    End Class

    Partial Public Class [RetractAreaBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [ArcAngle] As Double
        Public Property [EngRetType] As Global.NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes
        Private _HeightBuilder As Global.NXOpen.CAM.HeightBuilder
        Public Property [HeightBuilder] As Global.NXOpen.CAM.HeightBuilder
            Get
                If _HeightBuilder Is Nothing Then _HeightBuilder = New Global.NXOpen.CAM.HeightBuilder()
                Return _HeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.HeightBuilder)
                _HeightBuilder = value
            End Set
        End Property
        Private _MinClearanceBuilder As Global.NXOpen.CAM.MinClearanceBuilder
        Public Property [MinClearanceBuilder] As Global.NXOpen.CAM.MinClearanceBuilder
            Get
                If _MinClearanceBuilder Is Nothing Then _MinClearanceBuilder = New Global.NXOpen.CAM.MinClearanceBuilder()
                Return _MinClearanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.MinClearanceBuilder)
                _MinClearanceBuilder = value
            End Set
        End Property
        Public Property [MinimumClearance] As Global.NXOpen.CAM.NcmPlanarEngRetBuilder.MinClearanceTypes
        Private _RadiusBuilder As Global.NXOpen.CAM.RadiusBuilder
        Public Property [RadiusBuilder] As Global.NXOpen.CAM.RadiusBuilder
            Get
                If _RadiusBuilder Is Nothing Then _RadiusBuilder = New Global.NXOpen.CAM.RadiusBuilder()
                Return _RadiusBuilder
            End Get
            Set(value As Global.NXOpen.CAM.RadiusBuilder)
                _RadiusBuilder = value
            End Set
        End Property
    End Class

    Partial Public Class [RetractFinalBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [EngRetType] As Global.NXOpen.CAM.NcmPlanarEngRetBuilder.EngRetTypes
    End Class

    Partial Public Class [RetractOpenAreaBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [EngRetType] As Global.NXOpen.CAM.NcmScEngRetBuilder.EngRetTypes
        Private _HeightBuilder As Global.NXOpen.CAM.HeightBuilder
        Public Property [HeightBuilder] As Global.NXOpen.CAM.HeightBuilder
            Get
                If _HeightBuilder Is Nothing Then _HeightBuilder = New Global.NXOpen.CAM.HeightBuilder()
                Return _HeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.HeightBuilder)
                _HeightBuilder = value
            End Set
        End Property
        Private _LengthBuilder As Global.NXOpen.CAM.LengthBuilder
        Public Property [LengthBuilder] As Global.NXOpen.CAM.LengthBuilder
            Get
                If _LengthBuilder Is Nothing Then _LengthBuilder = New Global.NXOpen.CAM.LengthBuilder()
                Return _LengthBuilder
            End Get
            Set(value As Global.NXOpen.CAM.LengthBuilder)
                _LengthBuilder = value
            End Set
        End Property
        Public Property [MeasureFrom] As Global.NXOpen.CAM.NcmScEngRetBuilder.MeasureFromTypes
        Public Property [RampAngle] As Double
        Public Property [SwingAngle] As Integer
    End Class

    Partial Public Class [ScallopBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [SlowdownPercent]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [SpindleRpmBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [StartOfPath]
        Inherits Global.NXOpen.TaggedObject
        Public Property [PostEvent] As Boolean
    End Class

    Partial Public Class [StepIntol]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [StepOutol]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [StepoverBuilder]
        Inherits Global.NXOpen.Builder
        Private _DistanceBuilder As Global.NXOpen.CAM.DistanceBuilder
        Public Property [DistanceBuilder] As Global.NXOpen.CAM.DistanceBuilder
            Get
                If _DistanceBuilder Is Nothing Then _DistanceBuilder = New Global.NXOpen.CAM.DistanceBuilder()
                Return _DistanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DistanceBuilder)
                _DistanceBuilder = value
            End Set
        End Property
        Public Property [NumberOfStepovers] As Integer
        Private _PercentToolFlatBuilder As Global.NXOpen.CAM.PercentToolFlatBuilder
        Public Property [PercentToolFlatBuilder] As Global.NXOpen.CAM.PercentToolFlatBuilder
            Get
                If _PercentToolFlatBuilder Is Nothing Then _PercentToolFlatBuilder = New Global.NXOpen.CAM.PercentToolFlatBuilder()
                Return _PercentToolFlatBuilder
            End Get
            Set(value As Global.NXOpen.CAM.PercentToolFlatBuilder)
                _PercentToolFlatBuilder = value
            End Set
        End Property
        Private _ScallopBuilder As Global.NXOpen.CAM.ScallopBuilder
        Public Property [ScallopBuilder] As Global.NXOpen.CAM.ScallopBuilder
            Get
                If _ScallopBuilder Is Nothing Then _ScallopBuilder = New Global.NXOpen.CAM.ScallopBuilder()
                Return _ScallopBuilder
            End Get
            Set(value As Global.NXOpen.CAM.ScallopBuilder)
                _ScallopBuilder = value
            End Set
        End Property
        Public Property [StepoverType] As Global.NXOpen.CAM.StepoverBuilder.StepoverTypes
        Public Enum [StepoverTypes]
            [Constant] = 0
            [ConstantCuspHeight] = 1
            [EliminateIntermediatePaths] = 2
            [PercentToolFlat] = 3
            [Scallop] = 4
        End Enum
    End Class

    Partial Public Class [SurfaceContourBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [CleanupType] As Global.NXOpen.CAM.SurfaceContourBuilder.CleanupTypes
        Private _CurveOffset As Global.NXOpen.CAM.CurveOffset
        Public Property [CurveOffset] As Global.NXOpen.CAM.CurveOffset
            Get
                If _CurveOffset Is Nothing Then _CurveOffset = New Global.NXOpen.CAM.CurveOffset()
                Return _CurveOffset
            End Get
            Set(value As Global.NXOpen.CAM.CurveOffset)
                _CurveOffset = value
            End Set
        End Property
        Private _CutAreaGeometry As Global.NXOpen.CAM.CutAreaGeometry
        Public Property [CutAreaGeometry] As Global.NXOpen.CAM.CutAreaGeometry
            Get
                If _CutAreaGeometry Is Nothing Then _CutAreaGeometry = New Global.NXOpen.CAM.CutAreaGeometry()
                Return _CutAreaGeometry
            End Get
            Set(value As Global.NXOpen.CAM.CutAreaGeometry)
                _CutAreaGeometry = value
            End Set
        End Property
        Public Property [CutDirection] As Global.NXOpen.CAM.SurfaceContourBuilder.CutDirectionTypes
        Private _CutParameters As Global.NXOpen.CAM.CutParameters
        Public Property [CutParameters] As Global.NXOpen.CAM.CutParameters
            Get
                If _CutParameters Is Nothing Then _CutParameters = New Global.NXOpen.CAM.CutParameters()
                Return _CutParameters
            End Get
            Set(value As Global.NXOpen.CAM.CutParameters)
                _CutParameters = value
            End Set
        End Property
        Private _DmCmBuilder As Global.NXOpen.CAM.DmCmBuilder
        Public Property [DmCmBuilder] As Global.NXOpen.CAM.DmCmBuilder
            Get
                If _DmCmBuilder Is Nothing Then _DmCmBuilder = New Global.NXOpen.CAM.DmCmBuilder()
                Return _DmCmBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DmCmBuilder)
                _DmCmBuilder = value
            End Set
        End Property
        Private _DmboundaryBuilder As Global.NXOpen.CAM.DmboundaryBuilder
        Public Property [DmboundaryBuilder] As Global.NXOpen.CAM.DmboundaryBuilder
            Get
                If _DmboundaryBuilder Is Nothing Then _DmboundaryBuilder = New Global.NXOpen.CAM.DmboundaryBuilder()
                Return _DmboundaryBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DmboundaryBuilder)
                _DmboundaryBuilder = value
            End Set
        End Property
        Private _DmcurveBuilder As Global.NXOpen.CAM.DmcurveBuilder
        Public Property [DmcurveBuilder] As Global.NXOpen.CAM.DmcurveBuilder
            Get
                If _DmcurveBuilder Is Nothing Then _DmcurveBuilder = New Global.NXOpen.CAM.DmcurveBuilder()
                Return _DmcurveBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DmcurveBuilder)
                _DmcurveBuilder = value
            End Set
        End Property
        Private _DmtpBuilder As Global.NXOpen.CAM.DmTpBuilder
        Public Property [DmtpBuilder] As Global.NXOpen.CAM.DmTpBuilder
            Get
                If _DmtpBuilder Is Nothing Then _DmtpBuilder = New Global.NXOpen.CAM.DmTpBuilder()
                Return _DmtpBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DmTpBuilder)
                _DmtpBuilder = value
            End Set
        End Property
        Private _EndOfPath As Global.NXOpen.CAM.EndOfPath
        Public Property [EndOfPath] As Global.NXOpen.CAM.EndOfPath
            Get
                If _EndOfPath Is Nothing Then _EndOfPath = New Global.NXOpen.CAM.EndOfPath()
                Return _EndOfPath
            End Get
            Set(value As Global.NXOpen.CAM.EndOfPath)
                _EndOfPath = value
            End Set
        End Property
        Private _FeedsBuilder As Global.NXOpen.CAM.FeedsBuilder
        Public Property [FeedsBuilder] As Global.NXOpen.CAM.FeedsBuilder
            Get
                If _FeedsBuilder Is Nothing Then _FeedsBuilder = New Global.NXOpen.CAM.FeedsBuilder()
                Return _FeedsBuilder
            End Get
            Set(value As Global.NXOpen.CAM.FeedsBuilder)
                _FeedsBuilder = value
            End Set
        End Property
        Private _MotionOutput As Global.NXOpen.CAM.MotionOutput
        Public Property [MotionOutput] As Global.NXOpen.CAM.MotionOutput
            Get
                If _MotionOutput Is Nothing Then _MotionOutput = New Global.NXOpen.CAM.MotionOutput()
                Return _MotionOutput
            End Get
            Set(value As Global.NXOpen.CAM.MotionOutput)
                _MotionOutput = value
            End Set
        End Property
        Private _NonCuttingBuilder As Global.NXOpen.CAM.NonCuttingBuilder
        Public Property [NonCuttingBuilder] As Global.NXOpen.CAM.NonCuttingBuilder
            Get
                If _NonCuttingBuilder Is Nothing Then _NonCuttingBuilder = New Global.NXOpen.CAM.NonCuttingBuilder()
                Return _NonCuttingBuilder
            End Get
            Set(value As Global.NXOpen.CAM.NonCuttingBuilder)
                _NonCuttingBuilder = value
            End Set
        End Property
        Public Property [OptimizationDistanceMethod] As Global.NXOpen.CAM.OperationBuilder.OptimizationDistanceTypes
        Private _PartGeometry As Global.NXOpen.CAM.PartGeometry
        Public Property [PartGeometry] As Global.NXOpen.CAM.PartGeometry
            Get
                If _PartGeometry Is Nothing Then _PartGeometry = New Global.NXOpen.CAM.PartGeometry()
                Return _PartGeometry
            End Get
            Set(value As Global.NXOpen.CAM.PartGeometry)
                _PartGeometry = value
            End Set
        End Property
        Private _ProjectionVector As Global.NXOpen.CAM.ProjVecCiBuilder
        Public Property [ProjectionVector] As Global.NXOpen.CAM.ProjVecCiBuilder
            Get
                If _ProjectionVector Is Nothing Then _ProjectionVector = New Global.NXOpen.CAM.ProjVecCiBuilder()
                Return _ProjectionVector
            End Get
            Set(value As Global.NXOpen.CAM.ProjVecCiBuilder)
                _ProjectionVector = value
            End Set
        End Property
        Private _DriveMethod As Global.NXOpen.CAM.SurfaceContourBuilder.DriveMethodTypes
        Public Sub [SetDriveMethod](ByVal a0 As Global.NXOpen.CAM.SurfaceContourBuilder.DriveMethodTypes)
            _DriveMethod = a0
        End Sub
        ''' <summary>Stand-in only: the drive method last set.</summary>
        Public ReadOnly Property DriveMethod As Global.NXOpen.CAM.SurfaceContourBuilder.DriveMethodTypes
            Get
                Return _DriveMethod
            End Get
        End Property
        Private _StartOfPath As Global.NXOpen.CAM.StartOfPath
        Public Property [StartOfPath] As Global.NXOpen.CAM.StartOfPath
            Get
                If _StartOfPath Is Nothing Then _StartOfPath = New Global.NXOpen.CAM.StartOfPath()
                Return _StartOfPath
            End Get
            Set(value As Global.NXOpen.CAM.StartOfPath)
                _StartOfPath = value
            End Set
        End Property
        Private _StartUdeSet As Global.NXOpen.CAM.UdeSet
        Public Property [StartUdeSet] As Global.NXOpen.CAM.UdeSet
            Get
                If _StartUdeSet Is Nothing Then _StartUdeSet = New Global.NXOpen.CAM.UdeSet()
                Return _StartUdeSet
            End Get
            Set(value As Global.NXOpen.CAM.UdeSet)
                _StartUdeSet = value
            End Set
        End Property
        Private _ToolAxisFixed As Global.NXOpen.CAM.ToolAxisFixed
        Public Property [ToolAxisFixed] As Global.NXOpen.CAM.ToolAxisFixed
            Get
                If _ToolAxisFixed Is Nothing Then _ToolAxisFixed = New Global.NXOpen.CAM.ToolAxisFixed()
                Return _ToolAxisFixed
            End Get
            Set(value As Global.NXOpen.CAM.ToolAxisFixed)
                _ToolAxisFixed = value
            End Set
        End Property
        Private _ToolAxisVariable As Global.NXOpen.CAM.ToolAxisVariable
        Public Property [ToolAxisVariable] As Global.NXOpen.CAM.ToolAxisVariable
            Get
                If _ToolAxisVariable Is Nothing Then _ToolAxisVariable = New Global.NXOpen.CAM.ToolAxisVariable()
                Return _ToolAxisVariable
            End Get
            Set(value As Global.NXOpen.CAM.ToolAxisVariable)
                _ToolAxisVariable = value
            End Set
        End Property
        Private _ToolContactShift As Global.NXOpen.CAM.ToolContactShift
        Public Property [ToolContactShift] As Global.NXOpen.CAM.ToolContactShift
            Get
                If _ToolContactShift Is Nothing Then _ToolContactShift = New Global.NXOpen.CAM.ToolContactShift()
                Return _ToolContactShift
            End Get
            Set(value As Global.NXOpen.CAM.ToolContactShift)
                _ToolContactShift = value
            End Set
        End Property
        Public Property [WallCleanupType] As Integer
        Public Enum [CleanupTypes]
            [None] = 0
        End Enum
        Public Enum [CutDirectionTypes]
            [Climb] = 0
            [Conventional] = 1
        End Enum
        Public Enum [DriveMethodTypes]
            [BoundaryDrive] = 0
            [Curve] = 1
            [CurveOrPoint] = 2
            [DPMItp] = 3
            [FlowCut] = 4
        End Enum
    End Class

    Partial Public Class [TextDepth]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlAdjRegBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Integer
    End Class

    Partial Public Class [TlCor1RadBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlCutcomRegBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Integer
    End Class

    Partial Public Class [TlDiameterBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlFluteLnBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlHeightBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlNumFlutesBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Integer
    End Class

    Partial Public Class [TlNumberBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Integer
    End Class

    Partial Public Class [TlPointAngBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlPointLengthBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlTaperAngBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlTipAngBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlXOffsetBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlYzOffsetBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [TlZOffsetBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Value] As Double
    End Class

    Partial Public Class [ToolAxisFix]
        Inherits Global.NXOpen.TaggedObject
        Public Property [ToolAxisType] As Global.NXOpen.CAM.ToolAxisFixed.Types
        Public Property [Vector] As Global.NXOpen.Direction
    End Class

    Partial Public Class [ToolAxisFixed]
        Inherits Global.NXOpen.TaggedObject
        Public Property [ToolAxisType] As Global.NXOpen.CAM.ToolAxisFixed.Types
        Public Property [Vector] As Global.NXOpen.Direction
        Public Enum [Types]
            [Dynamic] = 0
            [FixedInMCS] = 1
            [Normal] = 2
            [SpecifiedAxisOnly] = 3
            [ToolPath] = 4
            [Vector] = 5
            [View] = 6
            [Zm] = 7
        End Enum
    End Class

    Partial Public Class [ToolAxisInterpolate]
        Inherits Global.NXOpen.TaggedObject
        Public Enum [InterpolationMethodTypes]
            [Linear] = 0
            [Polar] = 1
        End Enum
        Public Enum [TurnInterpolationMethodTypes]
            [AlongPath] = 0
            [Translational] = 1
        End Enum
    End Class

    Partial Public Class [ToolAxisVariable]
        Inherits Global.NXOpen.TaggedObject
        Private _InterpolateVector As Global.NXOpen.CAM.InterpolateVector
        Public Property [InterpolateVector] As Global.NXOpen.CAM.InterpolateVector
            Get
                If _InterpolateVector Is Nothing Then _InterpolateVector = New Global.NXOpen.CAM.InterpolateVector()
                Return _InterpolateVector
            End Get
            Set(value As Global.NXOpen.CAM.InterpolateVector)
                _InterpolateVector = value
            End Set
        End Property
        Public Property [LeadAngle] As Integer
        Public Property [Point] As Global.NXOpen.Point
        Public Property [TiltAngle] As Double
        Public Property [ToolAxisType] As Global.NXOpen.CAM.ToolAxisVariable.Types
        Public Property [Vector] As Global.NXOpen.Direction
        Public Enum [Types]
            [AwayFromLine] = 0
            [AwayFromPoint] = 1
            [DualFourAxisOnPart] = 2
            [FixedInSpace] = 3
            [FourAxisNormalToPart] = 4
            [InterpolateAngleToPart] = 5
            [InterpolateFromPoints] = 6
            [InterpolateVector] = 7
            [NormalToPart] = 8
            [RelativeToPart] = 9
            [RelativeToVector] = 10
            [TowardLine] = 11
            [TowardPoint] = 12
        End Enum
    End Class

    Partial Public Class [ToolChangeSetting]
        Inherits Global.NXOpen.TaggedObject
        Private _AdjustRegister As Global.NXOpen.CAM.AdjustRegister
        Public Property [AdjustRegister] As Global.NXOpen.CAM.AdjustRegister
            Get
                If _AdjustRegister Is Nothing Then _AdjustRegister = New Global.NXOpen.CAM.AdjustRegister()
                Return _AdjustRegister
            End Get
            Set(value As Global.NXOpen.CAM.AdjustRegister)
                _AdjustRegister = value
            End Set
        End Property
        Private _CutcomRegister As Global.NXOpen.CAM.CutcomRegister
        Public Property [CutcomRegister] As Global.NXOpen.CAM.CutcomRegister
            Get
                If _CutcomRegister Is Nothing Then _CutcomRegister = New Global.NXOpen.CAM.CutcomRegister()
                Return _CutcomRegister
            End Get
            Set(value As Global.NXOpen.CAM.CutcomRegister)
                _CutcomRegister = value
            End Set
        End Property
        Public Property [CutcomRegisterToggle] As Boolean
    End Class

    Partial Public Class [ToolContactShift]
        Inherits Global.NXOpen.TaggedObject
        Public Property [InheritanceStatus] As Boolean
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [ToolDiameterPercent]
        Inherits Global.NXOpen.TaggedObject
        Public Property [Value] As Double
    End Class

    Partial Public Class [ToolPathDivideBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [ClearancePlane] As Object
        Public Property [DistanceLimit] As Double
        Public Property [DivideType] As Global.NXOpen.CAM.ToolPathDivideBuilder.PathDivideType
        Public Property [TolerancePercent] As Double
        Public Enum [PathDivideType]
            [DistanceLimit] = 0
        End Enum
    End Class

    Partial Public Class [ToolPathEditorBuilder]
        Inherits Global.NXOpen.Builder
        ''' <summary>
        ''' Empty body: the tool path is not reversed and nothing changes. In NX this reverses the
        ''' direction of the edited tool path.
        ''' </summary>
        Public Sub [Reverse]()
        End Sub
    End Class

    Partial Public Class [TransferBetweenRegionsBuilder]
        Inherits Global.NXOpen.Builder
        Private _ApproachClearanceBuilder As Global.NXOpen.CAM.ApproachClearanceBuilder
        Public Property [ApproachClearanceBuilder] As Global.NXOpen.CAM.ApproachClearanceBuilder
            Get
                If _ApproachClearanceBuilder Is Nothing Then _ApproachClearanceBuilder = New Global.NXOpen.CAM.ApproachClearanceBuilder()
                Return _ApproachClearanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.ApproachClearanceBuilder)
                _ApproachClearanceBuilder = value
            End Set
        End Property
        Private _ApproachHeightBuilder As Global.NXOpen.CAM.ApproachHeightBuilder
        Public Property [ApproachHeightBuilder] As Global.NXOpen.CAM.ApproachHeightBuilder
            Get
                If _ApproachHeightBuilder Is Nothing Then _ApproachHeightBuilder = New Global.NXOpen.CAM.ApproachHeightBuilder()
                Return _ApproachHeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.ApproachHeightBuilder)
                _ApproachHeightBuilder = value
            End Set
        End Property
        Public Property [ApproachMethod] As Global.NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes
        Private _DepartureClearanceBuilder As Global.NXOpen.CAM.DepartureClearanceBuilder
        Public Property [DepartureClearanceBuilder] As Global.NXOpen.CAM.DepartureClearanceBuilder
            Get
                If _DepartureClearanceBuilder Is Nothing Then _DepartureClearanceBuilder = New Global.NXOpen.CAM.DepartureClearanceBuilder()
                Return _DepartureClearanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DepartureClearanceBuilder)
                _DepartureClearanceBuilder = value
            End Set
        End Property
        Private _DepartureHeightBuilder As Global.NXOpen.CAM.DepartureHeightBuilder
        Public Property [DepartureHeightBuilder] As Global.NXOpen.CAM.DepartureHeightBuilder
            Get
                If _DepartureHeightBuilder Is Nothing Then _DepartureHeightBuilder = New Global.NXOpen.CAM.DepartureHeightBuilder()
                Return _DepartureHeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DepartureHeightBuilder)
                _DepartureHeightBuilder = value
            End Set
        End Property
        Public Property [DepartureMethod] As Global.NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes
        Public Property [TraverseType] As Global.NXOpen.CAM.NcmTransferBuilder.TraverseTypes
        Public Property [Type] As Global.NXOpen.CAM.NcmTransfer.TransferTypes
    End Class

    Partial Public Class [TransferCommonClearanceBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [ClearanceType] As Global.NXOpen.CAM.NcmClearanceBuilder.ClearanceTypes
        Private _PlaneXform As Global.NXOpen.Plane
        Public Property [PlaneXform] As Global.NXOpen.Plane
            Get
                Return _PlaneXform
            End Get
            Set(value As Global.NXOpen.Plane)
                _PlaneXform = CamPlanes.Keep(value)
            End Set
        End Property
    End Class

    Partial Public Class [TransferInitialFinalBuilder]
        Inherits Global.NXOpen.Builder
        Private _ApproachHeightBuilder As Global.NXOpen.CAM.ApproachHeightBuilder
        Public Property [ApproachHeightBuilder] As Global.NXOpen.CAM.ApproachHeightBuilder
            Get
                If _ApproachHeightBuilder Is Nothing Then _ApproachHeightBuilder = New Global.NXOpen.CAM.ApproachHeightBuilder()
                Return _ApproachHeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.ApproachHeightBuilder)
                _ApproachHeightBuilder = value
            End Set
        End Property
        Public Property [ApproachMethod] As Global.NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes
        Private _DepartureHeightBuilder As Global.NXOpen.CAM.DepartureHeightBuilder
        Public Property [DepartureHeightBuilder] As Global.NXOpen.CAM.DepartureHeightBuilder
            Get
                If _DepartureHeightBuilder Is Nothing Then _DepartureHeightBuilder = New Global.NXOpen.CAM.DepartureHeightBuilder()
                Return _DepartureHeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DepartureHeightBuilder)
                _DepartureHeightBuilder = value
            End Set
        End Property
        Public Property [DepartureMethod] As Global.NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes
        Public Property [TraverseType] As Global.NXOpen.CAM.NcmTransferBuilder.TraverseTypes
    End Class

    Partial Public Class [TransferRegionDistanceBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [Intent] As Global.NXOpen.CAM.ParamValueIntent
        Public Property [Value] As Double
    End Class

    Partial Public Class [TransferWithinRegionsBuilder]
        Inherits Global.NXOpen.Builder
        Private _ApproachClearanceBuilder As Global.NXOpen.CAM.ApproachClearanceBuilder
        Public Property [ApproachClearanceBuilder] As Global.NXOpen.CAM.ApproachClearanceBuilder
            Get
                If _ApproachClearanceBuilder Is Nothing Then _ApproachClearanceBuilder = New Global.NXOpen.CAM.ApproachClearanceBuilder()
                Return _ApproachClearanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.ApproachClearanceBuilder)
                _ApproachClearanceBuilder = value
            End Set
        End Property
        Private _ApproachHeightBuilder As Global.NXOpen.CAM.ApproachHeightBuilder
        Public Property [ApproachHeightBuilder] As Global.NXOpen.CAM.ApproachHeightBuilder
            Get
                If _ApproachHeightBuilder Is Nothing Then _ApproachHeightBuilder = New Global.NXOpen.CAM.ApproachHeightBuilder()
                Return _ApproachHeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.ApproachHeightBuilder)
                _ApproachHeightBuilder = value
            End Set
        End Property
        Public Property [ApproachMethod] As Global.NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes
        Private _DepartureClearanceBuilder As Global.NXOpen.CAM.DepartureClearanceBuilder
        Public Property [DepartureClearanceBuilder] As Global.NXOpen.CAM.DepartureClearanceBuilder
            Get
                If _DepartureClearanceBuilder Is Nothing Then _DepartureClearanceBuilder = New Global.NXOpen.CAM.DepartureClearanceBuilder()
                Return _DepartureClearanceBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DepartureClearanceBuilder)
                _DepartureClearanceBuilder = value
            End Set
        End Property
        Private _DepartureHeightBuilder As Global.NXOpen.CAM.DepartureHeightBuilder
        Public Property [DepartureHeightBuilder] As Global.NXOpen.CAM.DepartureHeightBuilder
            Get
                If _DepartureHeightBuilder Is Nothing Then _DepartureHeightBuilder = New Global.NXOpen.CAM.DepartureHeightBuilder()
                Return _DepartureHeightBuilder
            End Get
            Set(value As Global.NXOpen.CAM.DepartureHeightBuilder)
                _DepartureHeightBuilder = value
            End Set
        End Property
        Public Property [DepartureMethod] As Global.NXOpen.CAM.NcmTransferBuilder.AppDepMethodTypes
        Public Property [TraverseType] As Global.NXOpen.CAM.NcmTransferBuilder.TraverseTypes
    End Class

    Partial Public Class [TrimExtendBuilder]
        Inherits Global.NXOpen.Builder
        Public Property [EndCut] As Integer
        Public Property [EndStep] As Double
        Public Property [StartCut] As Integer
        Public Property [StartStep] As Double
    End Class

    Partial Public Class [Ude]
        Inherits Global.NXOpen.TaggedObject
        Friend ReadOnly Parameters As New Dictionary(Of String, Global.NXOpen.CAM.UdeParameter)
        Public Property Name As String = ""
        Public Function [GetParameter](Optional ByVal a0 As String = Nothing) As Global.NXOpen.CAM.UdeParameter
            Dim p As Global.NXOpen.CAM.UdeParameter = Nothing
            If Not Parameters.TryGetValue(If(a0, ""), p) Then p = New Global.NXOpen.CAM.UdeParameter() : Parameters(If(a0, "")) = p
            Return p
        End Function
    End Class

    Partial Public Class [UdeParameter]
        Inherits Global.NXOpen.TaggedObject
        Public Property [ParameterActive] As Boolean
        Public Property [StringText] As String
    End Class

    Partial Public Class [UdeSet]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateUdeByName](Optional ByVal a0 As String = Nothing) As Global.NXOpen.CAM.Ude
            Return New Global.NXOpen.CAM.Ude With {.Name = a0}
        End Function
        Private _UdeList As Global.NXOpen.CAM.UdeList
        Public Property [UdeList] As Global.NXOpen.CAM.UdeList
            Get
                If _UdeList Is Nothing Then _UdeList = New Global.NXOpen.CAM.UdeList()
                Return _UdeList
            End Get
            Set(value As Global.NXOpen.CAM.UdeList)
                _UdeList = value
            End Set
        End Property
    End Class

End Namespace
