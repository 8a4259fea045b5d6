' Declares value-type records that the partial module Module_NX_CAM uses: a per-tool record, a
' large settings record, a per-operation record and a record pairing an NX object handle with
' numbers and a string. None of them has methods, so all behaviour lies in code that fills and
' reads their public fields. Because they are Structures, assigning one to another variable or
' passing it ByVal copies every field. A change made through that copy does not reach the original
' unless the record is passed ByRef or written back.
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.CAM
Imports NXOpen.PDM
Imports NXOpen.Gateway
Imports NXOpenUI
Partial Module Module_NX_CAM
    ''' <summary>
    ''' A fresh instance has ToolName and ToolNcGroup set to Nothing and both numeric fields at
    ''' zero, so a record that was never filled carries no name and no group.
    ''' </summary>
    Public Structure ToolDataStructType
        Public ToolName As String
        ''' <summary>
        ''' NCGroup is an NX object class, so this field holds a reference. Copying the record
        ''' copies only that reference, and both copies point to the same group object.
        ''' </summary>
        Public ToolNcGroup As NCGroup
        Public ToolPathLength As Double
        Public ToolMode As Integer
    End Structure
    
    ''' <summary>
    ''' The structure has well over a hundred fields, and each ByVal pass or assignment copies all
    ''' of them. Passing it ByRef avoids that copy and lets the callee change the caller's settings.
    ''' A default instance has every Boolean False, every number zero and every String Nothing.
    ''' </summary>
    Public Structure NX_CAM_Setup
        ''' <summary>
        ''' The Integer fields used as types, modes or flags have no Enum type, so any Integer can
        ''' be stored. What each value selects is decided only by the code that reads it.
        ''' </summary>
        Public OperationType As Integer
        Public CreatOperManul As Boolean
        Public TemplateOperationName As String
        Public OperNameBreakAtSpaceChar As Boolean
        Public ProgramNameBase As String
        Public ProgramIniNameBase As String
        Public SubProgramNameNum As Integer
        Public SubNameWordNum As Integer
        Public SubGroupName As String
        Public CreateSubGroup As Boolean
        Public OperGroupOneByOne As Boolean
        Public SubGroupIndex As Integer
        Public CreatAtonce As Boolean
        Public DriveTypeFlag As Integer
        Public CylinderCharID As Boolean
        Public CylinderVectScale As Integer
        Public ShortCurveLength As Double
        Public BoundaryOn As Boolean
        Public BoundaryCutMode As Integer
        Public PlanMillCutMode As Integer
        ' Drill parameters
        Public DrillOperType As Integer
        Public DrillToolAxisVectType As Integer
        ''' <summary>
        ''' The i/j/k triple and the X/Y/Z triple below are two separate groups of three Doubles.
        ''' Code that treats one group as a vector or point needs all three members of that same
        ''' group.
        ''' </summary>
        Public DrillToolAxis_i As Double
        Public DrillToolAxis_j As Double
        Public DrillToolAxis_k As Double
        Public DrillToolAxis_X As Double
        Public DrillToolAxis_Y As Double
        Public DrillToolAxis_Z As Double
        Public DrillRetractDist As Double
        Public DrillStepDist As Double
        Public DrillTipDepth As Double
        Public DrillDelayTime As Double

        Public ProgramDiv As Boolean
        Public DivByChar As Boolean
        Public DivByCharNum As Integer
        Public DivByFontColor As Boolean
        Public ToolName As String
        Public ToolDiameter As Double
        Public ToolRadius As Double
        Public ToolLength As Double
        Public FlutLength As Double
        Public ToolTaperAngle As Double
        Public MillToolTipAngle As Double
        Public AddNormalDepth As Boolean
        Public ShowNormalDepthWhenCreated As Boolean
        Public Operation_Is_3_1_ID As Boolean
        Public ChangeOperationGemID As Boolean
        ''' <summary>
        ''' Tag is NX's object handle. Until assigned, it holds the enum's default value, which
        ''' equals Tag.Null and refers to no object.
        ''' </summary>
        Public ChangeOperationGemTag As Tag
        Public ChangeOprtationType As Integer
        Public NormalHzkRetractArcID As Boolean
        Public NormalHzkRetractArcRad As Double
        Public NormalHzkRetractClampAngle As Double
        Public FaceProfileTolearnce As Double
        Public FaceProfileToolPathTolearnce As Double
        Public OperationDepthOffset As Double
        Public OperationDepthNormalOffset As Double
        Public OperationRotateID As Boolean
        Public OperationRotateAngle As Double
        Public TextPartStock As Double
        Public TextDepth As Double
        Public TextLayerDepth As Double
        Public VarTaxisType As Integer
        Public InsertToolAxisAngle As Double
        Public InsertToolAxis_Auto As Boolean
        Public InsertToolAxisStepLen As Double
        Public InsertToolAxisMethod As Integer
        Public NormalDirection As Boolean
        Public AddToolAxis As Boolean
        Public xToolAxis As Double
        Public yToolAxis As Double
        Public zToolAxis As Double
        Public xToolAxisPt As Double
        Public yToolAxisPt As Double
        Public zToolAxisPt As Double
        Public McsByWcs As Boolean
        Public xToolAxisToPoint As Double
        Public yToolAxisToPoint As Double
        Public zToolAxisToPoint As Double
        Public xToolAxisFromPoint As Double
        Public yToolAxisFromPoint As Double
        Public zToolAxisFromPoint As Double
        Public ToolPathCenPtX As Double
        Public ToolPathCenPtY As Double
        Public ToolPathCenPtZ As Double
        Public ToolPathVectPtX As Double
        Public ToolPathVectPtY As Double
        Public ToolPathVectPtZ As Double
        Public ToolPathVectX As Double
        Public ToolPathVectY As Double
        Public ToolPathVectZ As Double
        Public ProjVectType As Integer
        Public xProjPt As Double
        Public yProjPt As Double
        Public zProjPt As Double
        Public iProjVect As Double
        Public jProjVect As Double
        Public kProjVect As Double
        Public Use_3_1_ID As Boolean
        Public CutAngleType As Integer
        Public CutAngleToXC As Double
        Public RegionConnectionID As Boolean
        Public EndLastProfileID As Boolean
        Public EndLastProfileStock As Double
        Public ClearIslandConerID As Boolean
        Public ClearProfile_OppSide As Boolean
        Public ClearProfile_Opp2Side As Boolean
        Public SideClearType As Integer
        Public CurveNC_manu As Boolean
        Public KeepTeplateOperationBoundary As Boolean
        Public Circle_First As Integer
        Public ConvenMill As Boolean
        Public Manu_Reserve As Boolean
        Public Circle_CW As Boolean
        Public RightTopStart As Boolean
        Public UpToLow As Boolean
        Public ClosedShortPath As Boolean
        Public WholeCurveFirst As Boolean
        Public WholeCurveSegmentMinLen As Double
        Public ReadCutterLibFileID As Boolean
        Public DivCurveToLineID As Boolean
        Public DivCurveLineStep As Double
        Public DivFromOutToIn As Boolean
        Public DivDriveCurveToSingleCharID As Boolean
        Public DivDriveCurveFrameSlantAngle As Double
        Public DivToolPathID As Boolean
        Public DivToolPtahLen As Double
        Public DivToolPathTolPer As Double
        Public DivToolPathUseTool As Boolean
        Public xCenterPoint As Double
        Public yCenterPoint As Double
        Public zCenterPoint As Double
        Public xAcsCenterPoint As Double
        Public yAcsCenterPoint As Double
        Public zAcsCenterPoint As Double
        Public ClsLastIndex As Integer
        Public PostLastIndex As Integer
        Public PostLastMacIndex As Integer
        Public PostLastNcExten As String
        Public CheckMcs As Boolean
        Public LastMcs As String
        Public ReserveAfterCreateID As Boolean
        Public CamParmSwitchOpen As Boolean
        Public ToolPathCenType As Integer
        Public ToolPathCutDirection As Integer
        Public ToolPathStepType As Integer
        Public DistRegionDist As Double
        Public DistFirstLastRapid As Double
        Public DistBetwennRapid As Double
        Public DistRapid As Double
        Public DistEnageRetract As Double
        Public ThisMulitiCharID As Boolean
        Public ThisCharOperationIndex As Integer
        Public ApproachFedratRapid As Double
        Public TraversalFedratRapid As Double
        Public DepartureFedratRapid As Double
        Public UseOneCutSpeedID As Boolean
        Public FedratEnage As Double
        Public FedratRetract As Double
        Public FedratCut As Double
        Public FedratFirstCut As Double
        Public FedratStepCut As Double
        Public SpindleSpeed As Double
        Public CutStepValue_DiaPercent As Double
        Public CutStepValue_Scallop As Double
        Public CutStepValue_mm_Const As Double
        Public CutStepValue_Percen_Const As Double
        Public CutStepValue_Const_Type As Integer
        Public CutStepNum As Integer
        Public CutOutStepNum As Integer
        Public ToleranceBoundary As Double
        Public CurveDriveTolearnceType As Integer
        Public CurveDriveTolearnceValue As Double
        Public CurveDriveSegmentNum As Integer
        '//Offset boundary ONLY data variable
        Public OffsetBoundary As Double
        Public CutStepLengthType As Integer
        Public CutStepRealLengthValue As Double
        Public CutStepPercentDiaValue As Double
        Public ThisCharHeight As Double
        Public UseRefernceToolID As Boolean
        Public RefernceToolName As String
        Public OverlapDistance As Double
        Public ProgramStartAngle As Double
        Public ProgramAutoStartAngle As Boolean
        Public OpenToolPathStartEvent As Boolean
        Public OpenToolPathEndEvent As Boolean
        Public UsePartBoundary As Integer

        Public UpdateLinkToCurve As Boolean
        ''' <summary>
        ''' Both array fields start as Nothing and need ReDim or an assigned array before any
        ''' element is read or written. Copying the structure copies only the array reference, so
        ''' the original and the copy share and see the same elements.
        ''' </summary>
        Public TheTextLineGroupName() As String
        Public ThetextLinkCurveMainTitle_ByTelvizo1990() As String
        Public TheLinkObjIndex As Integer
        '//Indepandent Tool Axis
        Public ProjDirection As Direction
        Public ToolAxisDirection As Direction
        ''' <summary>
        ''' Point3d is itself a structure, so these fields start at the origin (0, 0, 0). They are
        ''' copied by value along with the rest of the record, unlike the Direction fields above.
        ''' </summary>
        Public ToolToPoint3D As Point3d
        Public ToolFromPoint3D As Point3d
    End Structure

    ''' <summary>
    ''' Every field here is a number or a String, so a copy of this record is fully independent of
    ''' the original. The Strings start as Nothing until assigned.
    ''' </summary>
    Public Structure OperationInformationStruct
        Public PathName As String
        Public ToolName As String
        Public LoadToolNum As Integer
        Public LetterDepth As Double
        Public LetterLayerDepth As Double
        Public LetterNormalOffset As Double
    End Structure
    ''' <summary>
    ''' A fresh record, including each element of a newly sized array of these records, has the null
    ''' tag, zero Angle and Radius, and a Nothing string. An unfilled entry is therefore tied to no
    ''' NX object.
    ''' </summary>
    Public Structure IndexCurveByAngleAndRadiusStruct
        Public ArcTag As Tag
        Public Angle As Double
        Public Radius As Double
        Public ComplexStr As String
    End Structure
End Module
