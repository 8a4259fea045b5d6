' Holds the shared state and helpers that the project's CAM operation-building code works from.
' CAM_Ini fills the public NXCAMSetup structure with default machining, tool, feed and naming
' settings; other code then reads and changes those fields, so CAM_Ini has to run before any value
' there is relied on. CheckNameValid turns free text into a usable object name. CreateSubGroup and
' CreateMcsGroup look up a group by name through the NX UF session before creating one, so
' repeated calls reuse or replace a group instead of adding duplicates. DeleteCamOperation removes
' an object and then cycles the operation navigator views so the tree redraws.
Option Compare Text
Imports System.Math
Imports System.IO
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports System.Diagnostics.Process

Partial Module Module_NX_CAM
    Public CreatNewOperByNowSetup As Boolean
    Public TheCurrentModeView As UFUiOnt.TreeMode
    Public TheLeftClsNum As Integer
    Public OutTextLineIndex As Integer

    ''' <summary>
    ''' If UGII_BASE_DIR is not set, the variable is Nothing and the path starts at "\ValroNo\...",
    ''' relative to the current drive root.
    ''' </summary>
    Public TheVBtoGripPathFile As String = Environment.GetEnvironmentVariable("UGII_BASE_DIR") & "\ValroNo\ArcText\Temp\ArcTextForNXCAM.txt"
    ''' <summary>
    ''' Field initializers run in textual order, so this line must stay above the fields that copy
    ''' it; all five copies below get the same directory string once, at module start.
    ''' </summary>
    Public TheVBtoGripPathName As String = Environment.GetEnvironmentVariable("UGII_BASE_DIR") & "\ValroNo\ArcText\Temp"
    Public TheSystemTempFilePath As String = TheVBtoGripPathName
    ' For ugst curve offset by curve 
    Public TheSystemTempPath As String = TheVBtoGripPathName
    Public IniFilePath As String = TheVBtoGripPathName
    Public ArcText_Temp_Dir As String = TheVBtoGripPathName

    ''' <summary>
    ''' Public, non-constant fields, so any code in the project can reassign these key strings at
    ''' run time, and every reader then sees the new value.
    ''' </summary>
    Public ProgGroupNameAttrib As String = "ProgGroupName"
    Public GeomGroupNameAttrib As String = "GeomGroupName"
    Public ToolGroupNameAttrib As String = "ToolGroupName"
    Public MethGroupNameAttrib As String = "MethGroupName"

    Public xToolAxisToPointAttrib As String = "xToolAxisToPoint"
    Public yToolAxisToPointAttrib As String = "yToolAxisToPoint"
    Public zToolAxisToPointAttrib As String = "zToolAxisToPoint"
    Public xToolAxisFromPointAttrib As String = "xToolAxisFromPoint"
    Public yToolAxisFromPointAttrib As String = "yToolAxisFromPoint"
    Public zToolAxisFromPointAttrib As String = "zToolAxisFromPoint"

    Public ProgGroupNameAttribPlanMill As String = "PlanMillProgGroupName"
    Public GeomGroupNameAttribPlanMill As String = "PlanMillGeomGroupName"
    Public ToolGroupNameAttribPlanMill As String = "PlanMillToolGroupName"
    Public MethGroupNameAttribPlanMill As String = "PlanMillMethGroupName"

    Public SubGroupNameAttrib As String = "SubGroupName"
    Public SubGroupIndexAttrib As String = "SubGroupIndex"
    Public DriveCurveConnectAttrib As String = "DriveCurveConnectAttrib"

    ''' <summary>
    ''' Starts at -1 while CamSelectedPartObj is still an unallocated array.
    ''' </summary>
    Public CamSelectedPartNum As Integer = -1
    Public CamSelectedPartObj() As NXOpen.NXObject

    Public CamDriveCurveObjStruct() As CurveObject_Structure

    '--------------------------------
    Public NXCAMSetup As NX_CAM_Setup

    Public OutDriveCurve() As DriveCurve_Structure
    Public InDriveCurve() As DriveCurve_Structure
    Public OpenDriveCurve() As DriveCurve_Structure
    Public TheSingleOpenCurve() As DriveCurve_Structure

    Public TheMixedBoundaryClosedAndOpenedCurveTag() As Tag
    Public TheTextLinkCurveTag() As Tag
    ''' <summary>
    ''' A compile-time constant, unlike the other boundary fields here, so no code can change it at
    ''' run time.
    ''' </summary>
    Public Const TheTextLinkCurveBoundaryConstIndex As Integer = 72000

    '-------------- Oper Par -----------------
    Public TheAttribCamOperation As CAM.Operation
    Public TheTotalCamOperation() As CAM.Operation

    Public TheClassCurveUsedPt() As CurveClassPointStruct
    Public BreakDriveArray() As BreakDriveStruct
    Public TheDrillOperParam As DrillPointOperationStruct

    Public TheSingleBoundaryExactData() As ExactlyCurveIndexPointStruct
    Public TheSingleBoundaryExactBaseRadius As Double
    Public TheSingleBoundaryExactIndex As Integer
    Public TheSingleBoundaryExactBaseIndex As Integer
    Public TheCreateSingleBoundary_ID As Boolean

    Public iVectMultiCut As Double
    Public jVectMultiCut As Double
    Public kVectMultiCut As Double
    '------------------------------------------

    Public TheDeleteObj() As NXObject
    Public TheDeleteTag() As Tag

    Public TheCamFinallyCharDrive() As CamFinallyCharDriveStruct

    Public TheNCGroupSiblingTag As Tag
    Public TheNcGroupPosition As NXOpen.UF.UFNcgroup.Position
    Public TheOperationReLocatePosition As Boolean
    Public TheOperationCancelID As Boolean

    Public TheOperationInformation() As OperationInformationStruct
    ''' <summary>
    ''' TheOperationInformationIndex starts at -1 while TheOperationInformation has no elements.
    ''' </summary>
    Public TheOperationInformationBoundary As Integer = 5000
    Public TheOperationInformationIndex As Integer = -1


    Public TheGenernalMotionStruct() As GeneralMotionStruct
    Public TheGenernalMotionIndex As Integer

    Public TheMessageOfShowSpecifyToolAxis_ID As Boolean

    Public TheNameOutString As String = "OutSideCloseDriverZcwZcyZcp"
    Public TheNameInsideString As String = "InSideCloseDriverZcwZcyZcp"
    Public TheNameOpenString As String = "OpenDriverZcwZcyZcp"

    ''' <summary>
    ''' Zero is the same value as NULL_TAG, so these start as "no group" until code assigns a real
    ''' tag.
    ''' </summary>
    Public CurrentGroupTag As Tag = 0
    Public Group_ProgTag As Tag = 0

    Public TheClsDecimal As Integer = 6
    Public TheClsFilePath As String = ""
    Public TheCurrentClsName As String = ""
    Public Valid_Oper_Name_index As Integer = 0
    Public TheOutPutName As String = ""

    ''' <summary>
    ''' Rewrites StrToProcess in place into a name made only of letters, digits, '-' and '_' that
    ''' starts with a letter, and returns False only when nothing is left. Worked example: "12 ab"
    ''' loses its leading '1' to give "2 ab", the spaces go to give "2ab", and the leading digit
    ''' gets a "P_" prefix, so the result is "P_2ab" and True.
    ''' </summary>
    Public Function CheckNameValid(ByRef StrToProcess As String) As Boolean
        Dim CharPtr As Integer
        Dim StripChars(1) As Char
        StripChars(0) = "_"c
        StripChars(1) = " "c
        ' An empty input would make StrToProcess(0) throw, so it is given a placeholder first.
        If (StrToProcess = "") Then StrToProcess = "P"
        ' Any first character that is not an ASCII letter is dropped, digits included; a digit
        ' exposed by this is handled again by the prefix checks below.
        If ((StrToProcess(0) >= "A"c And StrToProcess(0) <= "Z"c) Or (StrToProcess(0) >= "a"c And StrToProcess(0) <= "z"c)) = False Then
            StrToProcess = StrToProcess.Substring(1)
        End If
        StrToProcess = StrToProcess.Replace(" ", "")
        ' Dropping the first character or the spaces can leave nothing, and the index checks below
        ' need at least one character.
        If (StrToProcess = "") Then StrToProcess = "P_"
        If (StrToProcess(0) = "-"c) Then StrToProcess = "P_" & StrToProcess
        If (StrToProcess(0) = "."c) Then StrToProcess = "P_" & StrToProcess
        If (StrToProcess(0) >= "0"c And StrToProcess(0) <= "9"c) Then StrToProcess = "P_" & StrToProcess

        Dim Valid As Boolean = True
        ' Replace swaps one character for one character, so the length fixed by the loop bound
        ' stays valid. Each disallowed character becomes '.', so the Replace below removes it
        ' along with any real dots.
        For CharPtr = 0 To StrToProcess.Length - 1
            Select Case StrToProcess(CharPtr)
                Case "-"c, "."c
                Case "0"c To "9"c
                Case "A"c To "Z"c
                Case "_"c
                Case "a"c To "z"c
                Case Else
                    ' Replace changes every occurrence of that character at once, so later
                    ' positions holding the same character are already '.' when the loop reaches
                    ' them.
                    StrToProcess = StrToProcess.Replace(StrToProcess(CharPtr), ".")
            End Select
        Next
        ' Replace does not shorten the string, so this only guards the index below.
        If (StrToProcess = "") Then StrToProcess = "P_"
        ' A leading '_' that was left in place gets a "P" prefix so the name starts with a letter.
        If (StrToProcess(0) = "_"c) Then StrToProcess = "P" & StrToProcess
        ' Removing the dots can empty the string. Example: "1#" loses '1', then '#' becomes '.',
        ' and the '.' is then removed, so Valid ends False.
        StrToProcess = StrToProcess.Replace(".", "")
        ' Each non-overlapping pair is collapsed, so "a__b" becomes "a_b".
        StrToProcess = StrToProcess.Replace("__", "_")
        ' Trailing underscores and spaces are stripped last, so a "P_" placeholder ends as "P".
        StrToProcess = StrToProcess.TrimEnd(StripChars)
        If (StrToProcess = "") Then
            Valid = False
        End If
        Return Valid
    End Function

    ''' <summary>
    ''' Resets every listed NXCAMSetup field to its built-in default, overwriting any values loaded
    ''' or set before.
    ''' </summary>
    Public Sub CAM_Ini()
        NXCAMSetup.CreatAtonce = False 'False: create operation manual; True: create operation automatic. Always set this to False.
        NXCAMSetup.ProgramNameBase = "P001"

        ' Copied after ProgramNameBase is set, so both start as "P001".
        NXCAMSetup.ProgramIniNameBase = NXCAMSetup.ProgramNameBase

        NXCAMSetup.SubProgramNameNum = 6
        NXCAMSetup.SubNameWordNum = 1
        NXCAMSetup.SubGroupName = "ShangHai"
        NXCAMSetup.SubGroupIndex = 1
        NXCAMSetup.CreateSubGroup = False
        NXCAMSetup.OperGroupOneByOne = False
        NXCAMSetup.OperationType = 0 ' 0: boundary; 1: planMill
        NXCAMSetup.CreatOperManul = False
        NXCAMSetup.TemplateOperationName = "NoneName"
        NXCAMSetup.OperNameBreakAtSpaceChar = True
        NXCAMSetup.BoundaryOn = False
        NXCAMSetup.AddNormalDepth = False
        NXCAMSetup.ShowNormalDepthWhenCreated = True
        NXCAMSetup.OperationRotateID = False

        NXCAMSetup.BoundaryCutMode = 0 ' 1:Zig; 2: Zig-Zag; 3: Opposite step over ; 4: Cycle ; 0: PlanMill first
        NXCAMSetup.PlanMillCutMode = 0
        NXCAMSetup.DrillOperType = 0
        NXCAMSetup.DrillToolAxisVectType = 2
        NXCAMSetup.DrillToolAxis_i = 0
        NXCAMSetup.DrillToolAxis_j = 0
        NXCAMSetup.DrillToolAxis_k = 1
        NXCAMSetup.DrillToolAxis_X = 0
        NXCAMSetup.DrillToolAxis_Y = 0
        NXCAMSetup.DrillToolAxis_Z = 0
        NXCAMSetup.DrillDelayTime = 0
        NXCAMSetup.DrillRetractDist = 0.5
        NXCAMSetup.DrillStepDist = 1
        NXCAMSetup.DrillTipDepth = 3
        NXCAMSetup.DriveTypeFlag = 0


        NXCAMSetup.DivByFontColor = False
        NXCAMSetup.ToolName = "EM1"
        NXCAMSetup.ToolDiameter = 1
        NXCAMSetup.ToolRadius = 0
        NXCAMSetup.ToolLength = 60
        NXCAMSetup.FlutLength = 10
        NXCAMSetup.ToolTaperAngle = 0
        NXCAMSetup.MillToolTipAngle = 0

        NXCAMSetup.TextPartStock = 0

        NXCAMSetup.TextDepth = 0
        NXCAMSetup.TextLayerDepth = 0.2
        NXCAMSetup.OperationDepthOffset = 0
        NXCAMSetup.OperationDepthNormalOffset = 0
        NXCAMSetup.OperationRotateAngle = 0

        NXCAMSetup.NormalHzkRetractClampAngle = 5

        ' FaceProfileTolearnce and FaceProfileToolPathTolearnce are also assigned further down
        ' with the same values, and the later lines are the ones that stand.
        NXCAMSetup.FaceProfileTolearnce = 0.01
        NXCAMSetup.FaceProfileToolPathTolearnce = 0.15

        NXCAMSetup.ProgramDiv = True
        NXCAMSetup.DivByChar = False
        NXCAMSetup.DivByCharNum = 10

        NXCAMSetup.DivToolPathID = False
        NXCAMSetup.DivToolPathUseTool = True
        NXCAMSetup.DivToolPtahLen = 1700
        NXCAMSetup.DivToolPathTolPer = 5

        NXCAMSetup.NormalDirection = False
        NXCAMSetup.ProjVectType = 0
        NXCAMSetup.xProjPt = 0
        NXCAMSetup.yProjPt = 0
        NXCAMSetup.zProjPt = 0
        NXCAMSetup.iProjVect = 0
        NXCAMSetup.jProjVect = 0
        ' The default projection vector (0,0,-1) points along negative Z.
        NXCAMSetup.kProjVect = -1




        NXCAMSetup.AddToolAxis = False
        NXCAMSetup.xToolAxis = 0
        NXCAMSetup.yToolAxis = 0
        NXCAMSetup.zToolAxis = 1

        NXCAMSetup.xToolAxisPt = 0
        NXCAMSetup.yToolAxisPt = 0
        NXCAMSetup.zToolAxisPt = 0
        NXCAMSetup.McsByWcs = False
        NXCAMSetup.RightTopStart = False
        NXCAMSetup.PostLastIndex = 0
        NXCAMSetup.PostLastNcExten = "ptp"
        NXCAMSetup.ClsLastIndex = 0
        NXCAMSetup.PostLastMacIndex = 0
        NXCAMSetup.CheckMcs = True
        NXCAMSetup.LastMcs = "MCS"

        ' The default to-point (0,0,500) and from-point (0,0,-500) both lie on the Z axis, which
        ' matches the default tool axis (0,0,1) set above.
        NXCAMSetup.xToolAxisToPoint = 0
        NXCAMSetup.yToolAxisToPoint = 0
        NXCAMSetup.zToolAxisToPoint = 500

        NXCAMSetup.xToolAxisFromPoint = 0
        NXCAMSetup.yToolAxisFromPoint = 0
        NXCAMSetup.zToolAxisFromPoint = -500

        NXCAMSetup.ReserveAfterCreateID = False
        NXCAMSetup.CamParmSwitchOpen = True
        'Parameter

        NXCAMSetup.ToolPathCutDirection = 1
        NXCAMSetup.ToolPathCenType = 0
        NXCAMSetup.ToolPathStepType = 2

        NXCAMSetup.DistRapid = 0
        NXCAMSetup.DistRegionDist = 100
        NXCAMSetup.DistFirstLastRapid = 50
        NXCAMSetup.DistBetwennRapid = 15
        NXCAMSetup.DistEnageRetract = 5

        NXCAMSetup.FedratCut = 300
        NXCAMSetup.FedratFirstCut = 150
        NXCAMSetup.FedratStepCut = 300
        NXCAMSetup.FedratEnage = 300
        NXCAMSetup.FedratRetract = 600
        NXCAMSetup.SpindleSpeed = 20000

        NXCAMSetup.ApproachFedratRapid = 0
        NXCAMSetup.TraversalFedratRapid = 0
        NXCAMSetup.DepartureFedratRapid = 0

        NXCAMSetup.CutStepNum = 1000
        NXCAMSetup.CutOutStepNum = 0

        NXCAMSetup.ToolPathCenPtX = 0
        NXCAMSetup.ToolPathCenPtY = 0
        NXCAMSetup.ToolPathCenPtZ = 0
        NXCAMSetup.ToolPathVectPtX = 0
        NXCAMSetup.ToolPathVectPtY = 0
        NXCAMSetup.ToolPathVectPtZ = 0
        NXCAMSetup.ToolPathVectX = 1
        NXCAMSetup.ToolPathVectY = 0
        NXCAMSetup.ToolPathVectZ = 0


        NXCAMSetup.CutAngleToXC = 0
        NXCAMSetup.RegionConnectionID = True
        NXCAMSetup.EndLastProfileID = True
        NXCAMSetup.UseOneCutSpeedID = False
        NXCAMSetup.EndLastProfileStock = 0
        NXCAMSetup.ClearIslandConerID = True
        NXCAMSetup.ClearProfile_OppSide = False
        NXCAMSetup.ClearProfile_Opp2Side = False

        NXCAMSetup.CutAngleType = 0 '0:use geometry first; 1:input Custom cut angle
        NXCAMSetup.SideClearType = 0 '0:tangent; 1:offset
        NXCAMSetup.CutStepValue_DiaPercent = 30
        NXCAMSetup.CutStepValue_Scallop = 0.06
        NXCAMSetup.CutStepValue_mm_Const = 0.5
        NXCAMSetup.CutStepValue_Percen_Const = 30
        NXCAMSetup.CutStepValue_Const_Type = 0 '0:Percent of Diameter; 1: mm; 2:Scallop height

        NXCAMSetup.ToleranceBoundary = 0.01

        NXCAMSetup.FaceProfileTolearnce = 0.01
        NXCAMSetup.FaceProfileToolPathTolearnce = 0.15

        NXCAMSetup.CurveDriveTolearnceType = 0 '0: fitted(high speed); 1: user define;  2: fitted by region; 
        NXCAMSetup.CurveDriveTolearnceValue = 0.003
        NXCAMSetup.CurveDriveSegmentNum = 3

        NXCAMSetup.CutStepPercentDiaValue = 30
        NXCAMSetup.CutStepRealLengthValue = 0.7
        NXCAMSetup.CutStepLengthType = 0 '0:Percent  1:Real lenth

        NXCAMSetup.CurveNC_manu = False '0:NC 1:Manu 
        NXCAMSetup.Circle_First = 0  '0:Circle first 1:Line first
        NXCAMSetup.Manu_Reserve = False
        NXCAMSetup.Circle_CW = True
        NXCAMSetup.ConvenMill = False
        NXCAMSetup.UpToLow = False

        'Shortest path
        NXCAMSetup.ClosedShortPath = False

        NXCAMSetup.ReadCutterLibFileID = False

        '--------------------------------------
        NXCAMSetup.WholeCurveFirst = True
        NXCAMSetup.WholeCurveSegmentMinLen = 0.5
        NXCAMSetup.DivCurveToLineID = False
        NXCAMSetup.DivCurveLineStep = 0.5
        NXCAMSetup.DivDriveCurveToSingleCharID = False
        NXCAMSetup.DivDriveCurveFrameSlantAngle = 0
        NXCAMSetup.DivFromOutToIn = False
        NXCAMSetup.xCenterPoint = 0
        NXCAMSetup.yCenterPoint = 0
        NXCAMSetup.zCenterPoint = 0

        NXCAMSetup.UseRefernceToolID = False
        NXCAMSetup.RefernceToolName = "EM2"

        NXCAMSetup.OverlapDistance = 1
        NXCAMSetup.ProgramStartAngle = 180
        NXCAMSetup.ProgramAutoStartAngle = True
        NXCAMSetup.OpenToolPathStartEvent = False
        NXCAMSetup.OpenToolPathEndEvent = False
        NXCAMSetup.UsePartBoundary = 0
        '-----------------insert cammat ------
        NXCAMSetup.InsertToolAxisAngle = 0
        NXCAMSetup.InsertToolAxis_Auto = True
        NXCAMSetup.InsertToolAxisStepLen = -1
        NXCAMSetup.InsertToolAxisMethod = 0
    End Sub

    ''' <summary>
    ''' Calls AskCurveProps at curve parameter nPram and passes back only the point and tangent;
    ''' direction, the other point, the radius and the radius error go into locals and are
    ''' discarded. Callers pass three-element arrays, like the local CcDir.
    ''' </summary>
    Private Sub AskCurvePtAndTan(ThisCurveTag As Tag, nPram As Double, ByRef ThisPt() As Double, ByRef ThisTan() As Double)
        Dim CcDir(2) As Double
        Dim CcPrpt(2) As Double
        Dim CcTorad, CcRadError As Double
        ufSess.Modl.AskCurveProps(ThisCurveTag, nPram, ThisPt, ThisTan, CcDir, CcPrpt, CcTorad, CcRadError)
    End Sub

    ''' <summary>
    ''' Built from The_UGII_BASE_DIR_Path rather than by reading the environment variable, unlike
    ''' the temp paths above.
    ''' </summary>
    Public TheCAM_SetupFileFullName As String = The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\CAM_Ini\DefaultCamParam.opb"

    ''' <summary>
    ''' Returns the tag of a program group named BaseName, or BaseName followed by Index when
    ''' UseIndex is set. If an object with that name already exists, it is reused, or, when
    ''' OperGroupOneByOne is on, deleted and created again. Index is only read here. Any exception
    ''' shows a message box and returns NULL_TAG.
    ''' </summary>
    Private Function CreateSubGroup(ParentGroup As Tag, BaseName As String, ByRef Index As Integer, UseIndex As Boolean) As Tag
        Dim WorkPart As Part = TheSess.Parts.Work
        Dim ParentGroupNCG As CAM.NCGroup = NXObjectManager.Get(ParentGroup)
        Dim GroupTypes() As String = Nothing
        Dim SubtypeNames() As String = Nothing

        Dim GroupIndex As Integer
        Dim NewName As String = "P1"
        Dim ExistingGroupCheck As Tag = 0
        Try
            Dim NewGroup As Tag = 0
            ufSess.Cam.OptAskTypes(GroupIndex, GroupTypes)
            ' Only the first type and the first subtype that the session returns are used when the
            ' group is created.
            ufSess.Cam.OptAskSubtypes(GroupTypes(0), CType(2, UFCam.OptStypeCls), GroupIndex, SubtypeNames)

            If UseIndex Then
                NewName = BaseName & Index.ToString()
            Else
                NewName = BaseName
            End If

            ' Looks up any object with this exact name. Without this check, a second call with the
            ' same name would create a second group.
            ufSess.Obj.CycleByName(NewName, ExistingGroupCheck)
            If ExistingGroupCheck <> NULL_TAG Then
                If NXCAMSetup.OperGroupOneByOne Then
                    ' The old group is deleted and the navigator refreshed before the new group of
                    ' the same name is created below.
                    ufSess.Obj.DeleteObject(ExistingGroupCheck)
                    Refresh_CAM_UiOnt()
                Else
                    NewGroup = ExistingGroupCheck
                    Return NewGroup
                End If
            End If
            NewGroup = WorkPart.CAMSetup.CAMGroupCollection.CreateProgram(ParentGroupNCG, GroupTypes(0), SubtypeNames(0), CAM.NCGroupCollection.UseDefaultName.False, NewName).Tag
            Return NewGroup
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return NULL_TAG
        End Try
    End Function

    ''' <summary>
    ''' Works like CreateSubGroup for a geometry group under ParentGroup, using option class 5. An
    ''' existing object with ThisMcsName is always returned as it is and never replaced, and any
    ''' exception shows a message box and returns Nothing.
    ''' </summary>
    Public Function CreateMcsGroup(ParentGroup As CAM.NCGroup, ThisMcsName As String) As CAM.NCGroup
        Dim WorkPart As Part = TheSess.Parts.Work
        Dim GeometrySubtypes() As String = Nothing
        Dim SubtypeNames() As String = Nothing

        Dim GroupIndex As Integer
        Dim ExistingGroupCheck As Tag = NULL_TAG
        Try
            Dim NewGroup As NXOpen.CAM.NCGroup = Nothing

            ufSess.Cam.OptAskTypes(GroupIndex, GeometrySubtypes)
            ufSess.Cam.OptAskSubtypes(GeometrySubtypes(0), CType(5, UFCam.OptStypeCls), GroupIndex, SubtypeNames)

            ufSess.Obj.CycleByName(ThisMcsName, ExistingGroupCheck)
            If ExistingGroupCheck <> NULL_TAG Then
                ' NXObjectManager.Get returns whatever object has that name, and assigning it to
                ' an NCGroup variable needs that object to be an NCGroup.
                NewGroup = NXObjectManager.Get(ExistingGroupCheck)
                Return NewGroup
            End If
            NewGroup = WorkPart.CAMSetup.CAMGroupCollection.CreateGeometry(ParentGroup, GeometrySubtypes(0), SubtypeNames(0), CAM.NCGroupCollection.UseDefaultName.False, ThisMcsName)
            Return NewGroup
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Orders the two points so that ThisPt1 is the one nearer the center point held in NXCAMSetup,
    ''' and returns True only when they were swapped. Equal distances keep the order and return
    ''' False. Example: with distances of 5 for ThisPt1 and 3 for ThisPt2, the points are exchanged
    ''' and the result is True.
    ''' </summary>
    Private Function ChangeTwoPtByDistToCenter(ByRef ThisPt1() As Double, ByRef ThisPt2() As Double) As Boolean
        Dim ThisPt1Dist As Double
        Dim ThisPt2Dist As Double
        Dim ThatPt1(2) As Double
        Dim ThatPt2(2) As Double
        Dim BasePt(2) As Double
        Dim ExchPt(2) As Double

        BasePt(0) = NXCAMSetup.xCenterPoint
        BasePt(1) = NXCAMSetup.yCenterPoint
        BasePt(2) = NXCAMSetup.zCenterPoint

        ' The points are copied first, so passing the copies through Comput.MapACS_to_WCS leaves
        ' the caller's coordinates untouched. Only the order of those coordinates can change.
        ThatPt1(0) = ThisPt1(0)
        ThatPt1(1) = ThisPt1(1)
        ThatPt1(2) = ThisPt1(2)

        ThatPt2(0) = ThisPt2(0)
        ThatPt2(1) = ThisPt2(1)
        ThatPt2(2) = ThisPt2(2)

        Comput.MapACS_to_WCS(ThatPt1)
        Comput.MapACS_to_WCS(ThatPt2)

        ' The distances come from Comput.Dist_2D_OfTwoPt between each mapped point and BasePt.
        ThisPt1Dist = Comput.Dist_2D_OfTwoPt(ThatPt1, BasePt)
        ThisPt2Dist = Comput.Dist_2D_OfTwoPt(ThatPt2, BasePt)
        If (ThisPt1Dist > ThisPt2Dist) Then
            ExchPt(0) = ThisPt1(0)
            ExchPt(1) = ThisPt1(1)
            ExchPt(2) = ThisPt1(2)

            ThisPt1(0) = ThisPt2(0)
            ThisPt1(1) = ThisPt2(1)
            ThisPt1(2) = ThisPt2(2)

            ThisPt2(0) = ExchPt(0)
            ThisPt2(1) = ExchPt(1)
            ThisPt2(2) = ExchPt(2)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Deletes the object and then switches through the other three navigator tree modes,
    ''' refreshing after each, before returning to the mode that was showing. Example: from mode 2
    ''' it visits 1, 3 and 0, then 2 again. A mode outside 0 to 3 matches no Case, so the object is
    ''' still deleted but nothing is refreshed.
    ''' </summary>
    Public Sub DeleteCamOperation(ThisOperationTag As Tag)
        ufSess.Obj.DeleteObject(ThisOperationTag)
        Dim CurrentView As UFUiOnt.TreeMode
        ufSess.UiOnt.AskView(CurrentView)
        Select Case CurrentView
            Case CType(0, UFUiOnt.TreeMode)
                ufSess.UiOnt.SwitchView(CType(2, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(1, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(3, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(0, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
            Case CType(2, UFUiOnt.TreeMode)
                ufSess.UiOnt.SwitchView(CType(1, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(3, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(0, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(2, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
            Case CType(1, UFUiOnt.TreeMode)
                ufSess.UiOnt.SwitchView(CType(2, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(3, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(0, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(1, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
            Case CType(3, UFUiOnt.TreeMode)
                ufSess.UiOnt.SwitchView(CType(2, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(1, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(0, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
                ufSess.UiOnt.SwitchView(CType(3, UFUiOnt.TreeMode))
                ufSess.UiOnt.Refresh()
        End Select
    End Sub

#Region "CAM Curve Drive"
    ''' <summary>
    ''' Like the other Index fields in this module, it starts at -1.
    ''' </summary>
    Public TheDeleteIndex As Integer = -1

    Public i_IniToolAxis As Double = 0
    Public j_IniToolAxis As Double = 0
    Public k_IniToolAxis As Double = 1
    ''' <summary>
    ''' The default initial tool axis (0,0,1) points along positive Z.
    ''' </summary>
    Public r_IniToolAxis As Double = 1

    Public OneCharOneOperation As Boolean = False
    Public OneCharOneOperDelay As Double = 0.75
    Public DivStringByDistanceID As Boolean = False

    Public TheMotionNum As Integer = -1
    Public TheDisplayWorkViewTag As Tag = 0
    Public TheDisplayLastPt(2) As Double

    Public TheReadCutterLibIndex As Integer = -1
    Public TheReadCutterLibXlsFile As String = The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\CAM_Ini\Tool.xls"
    Public TheReadCutterLibTxtFile As String = The_UGII_BASE_DIR_Path & "\ValroNo\ArcText\CAM_Ini\ToolLib.txt"
    Public TheReadCutterLibXlsExt As String = ".xls"
    ''' <summary>
    ''' Created once when the module initialises, so it is never Nothing unless code assigns it.
    ''' </summary>
    Public TheReadCutterLibCollection As Collection = New Collection

    Public LastOutIsLB As Boolean = True
    Public UpDateTimtes As Integer = 0

    Public FilterShortLengthCurve As Boolean = True

    Public OutPutSingleCurveDrive As Boolean = False
#End Region

    Public TheCreateCamOperation_Form As FormAddNXOper = Nothing

    Public TOOL_MAXNUMBER As Integer = 500
    ''' <summary>
    ''' The array is sized once at module start with TOOL_MAXNUMBER + 1 elements (0 to 500).
    ''' Changing TOOL_MAXNUMBER later does not resize it.
    ''' </summary>
    Public ToolPathLenDataStruct(TOOL_MAXNUMBER) As ToolDataStructType
    Public ToolPathSegLen As Double = 1800
    Public ToolPathDivPtNum As Integer = 100
    Public ToolPathLenDataIndex As Integer

    Public CamDriveCurveTag() As Tag = Nothing
    Public CamDriveCurveRadHeigth As Double = 1
    Public OutDriveCurveColor As Integer = 9
    Public InDriveCurveColor As Integer = 15
    Public OpenDriveCurveColor As Integer = 9

    Public OperationHasBeenCreated As Boolean = False
    Public TheCurrentSelectedBoundaryOpenState As Boolean = False

    ''' <summary>
    ''' Holds 1001 elements (0 to 1000), while TheTextLinkCurveGroupIndex starts at -1.
    ''' </summary>
    Public TheTextLinkCurveGroupNameStruct(1000) As UG_Curve.TextLinkCurveStructure
    Public TheTextLinkCurveGroupIndex As Integer = -1
    Public TheTextLinkCurveIndex As Integer = -1

    Public TheSingleOpenCurveIndex As Integer = -1

    Public TheMixedDriveMarker As Integer = 0
    Public TheMixedBoundaryClosedAndOpenedCurveIndex As Integer = -1

    Public TheDriveIsClsF_ID As Boolean = False
    Public TheDrive_3_1_Or_SingleChar_ID As Boolean = False

    Public GiveTheReCreateOperWarning As Boolean = True

    Public TheGroupToolParent As CAM.NCGroup = Nothing

    Public TheNewBaseHzkMcs As CAM.NCGroup = Nothing
    Public TheDeleteCurveCount As Integer = 9000

    Public TheCreateToolType As Integer '0:Create all tools; 1:Create just selected tools

    ''' <summary>
    ''' Created at module start, so code can fill its members without allocating it first.
    ''' </summary>
    Public TheIntersectInfo As New UFCurve.IntersectInfo

    ''' <summary>
    ''' Holds five strings, indexes 0 to 4.
    ''' </summary>
    Public TheLetterDepthStr(4) As String

    ''' <summary>
    ''' Copies the scalar fields, the start and end points and the first CurveIndex + 1 curve tags
    ''' from fromStructure into toStructure. toStructure.StartPoint and EndPoint must already hold
    ''' at least three elements, because they are written by index without a ReDim.
    ''' fromStructure.CurvTag must hold at least CurveIndex + 1 entries.
    ''' </summary>
    Public Sub MoveTwoCurveObject_StructureData(ByVal fromStructure As CurveObject_Structure, ByRef toStructure As CurveObject_Structure)
        toStructure.Angle = fromStructure.Angle
        toStructure.Complex_String = fromStructure.Complex_String
        toStructure.CurveIndex = fromStructure.CurveIndex


        toStructure.FinalTolearnceForCurveDrive = fromStructure.FinalTolearnceForCurveDrive
        toStructure.InSideBoundary = fromStructure.InSideBoundary
        toStructure.ProjPtNum = fromStructure.ProjPtNum

        toStructure.xPoint = fromStructure.xPoint
        toStructure.yPoint = fromStructure.yPoint
        toStructure.zPoint = fromStructure.zPoint

        For i = 0 To 2
            toStructure.StartPoint(i) = fromStructure.StartPoint(i)
            toStructure.EndPoint(i) = fromStructure.EndPoint(i)
        Next

        ' ReDim without Preserve gives a fresh array of CurveIndex + 1 elements, discarding any
        ' earlier tags in toStructure. A CurveIndex of -1 gives an empty array, and the loop below
        ' then does not run.
        ReDim toStructure.CurvTag(fromStructure.CurveIndex)

        For i = 0 To fromStructure.CurveIndex
            toStructure.CurvTag(i) = fromStructure.CurvTag(i)
        Next
    End Sub
End Module
