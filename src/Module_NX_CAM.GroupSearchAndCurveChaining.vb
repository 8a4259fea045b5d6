' Looks up CAM operations and NC groups by name by walking the group tree recursively, reads tool
' diameters and angles through temporary tool builders, stores and restores lists of curve
' references as string attributes on a CAM object, and chains loose curves into end-to-end strings
' for curve-driven machining. The name searches and tool queries share the UF session ufSess and
' the work part TheWorkPart, and the attribute writer reuses the module-level record
' TheAttribInfo. ClassifyCurveObject drives the two private helpers, which record and test joint
' points in the shared array TheClassCurveUsedPt. That array must be sized by ClassifyCurveObject
' before either helper runs.
Imports NXOpen
Imports NXOpen.CAM
Imports NXOpen.UF
Imports NXOpen.Utilities

Imports System.Math

Partial Module Module_NX_CAM
    '-------------------------------------------------------------------------------
    '以名称来搜索CAM Operation
    '-------------------------------------------------------------------------------
    Public Sub SearchCamOperationByName(ByRef workPart As Part, ThisOperName As String, ThisNcGroup As NCGroup, ByRef ThisOperation As NXOpen.CAM.Operation)
        ' Walks the members of ThisNcGroup depth first: a member that is itself a group is
        ' searched recursively before its later siblings, and a non-group member whose name
        ' matches ThisOperName, ignoring case, is returned through ThisOperation. When nothing
        ' matches, ThisOperation keeps whatever value the caller passed in, so the caller should
        ' set it to Nothing first.
        Dim TheMembers() As CAMObject = Nothing
        Dim I As Integer
        Dim IsGroup As Boolean
        Dim ThisNCGroupSingle As NCGroup = Nothing

        Try
            TheMembers = ThisNcGroup.GetMembers()
            For I = 0 To TheMembers.Length - 1
                IsGroup = False
                ' IsGroup is reset before each query so the answer for the previous member cannot
                ' carry over to this one.
                ufSess.Ncgroup.IsGroup(TheMembers(I).Tag, IsGroup)
                If IsGroup = True Then
                    ThisNCGroupSingle = TheMembers(I)
                    Call SearchCamOperationByName(workPart, ThisOperName, ThisNCGroupSingle, ThisOperation)
                Else
                    ' Exit Sub ends only this level of the recursion; after a nested call returns,
                    ' the parent loop keeps scanning, so a later matching member at an outer level
                    ' replaces one found deeper.
                    If StrComp(TheMembers(I).Name, ThisOperName, vbTextCompare) = 0 Then
                        ThisOperation = TheMembers(I)
                        Exit Sub
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any exception raised at this level clears the result, including a match already set
            ' by an earlier nested call.
            ThisOperation = Nothing
        End Try
    End Sub
    '-------------------------------------------------------------------------------
    '以名称来搜索CAM NCGroup
    '-------------------------------------------------------------------------------
    Public Sub SearchCamGroupByName(ThisGroupName As String, ThisNcGroup As NCGroup, ByRef ThisNcGroupOut As NCGroup)
        ' Same depth-first walk as the operation search, but only group members are considered: a
        ' group whose name equals ThisGroupName is returned, otherwise its own members are
        ' searched. Both names are lower-cased and also compared in text mode, so case never
        ' matters. ThisNcGroupOut is left untouched when no group matches, which
        ' AskCutterToolDiaByToolName relies on by passing in Nothing.
        Dim TheMembers() As CAMObject = Nothing
        Dim I As Integer
        Dim IsGroup As Boolean
        Dim ThisNCGroupSingle As NCGroup = Nothing

        Try
            TheMembers = ThisNcGroup.GetMembers()
            For I = 0 To TheMembers.Length - 1
                IsGroup = False
                ufSess.Ncgroup.IsGroup(TheMembers(I).Tag, IsGroup)
                If IsGroup = True Then
                    ThisNCGroupSingle = TheMembers(I)
                    If StrComp(TheMembers(I).Name.ToLower, ThisGroupName.ToLower, vbTextCompare) = 0 Then
                        ThisNcGroupOut = ThisNCGroupSingle
                        ' Exit For stops only this level; a calling level continues its own loop,
                        ' and a later match there overwrites this one.
                        Exit For
                    Else
                        Call SearchCamGroupByName(ThisGroupName, ThisNCGroupSingle, ThisNcGroupOut)
                    End If
                End If
            Next
        Catch ex As Exception
            ' A failure is shown to the user and the output cleared; a calling level can still set
            ' it again if it finds a later match.
            MsgBox(ex.ToString)
            ThisNcGroupOut = Nothing
        End Try
    End Sub
    '-------------------------------------------------------------------------------
    '以名称来搜索CAM NCGroup
    '注意避免错误却有刀具的情况
    '-------------------------------------------------------------------------------
    Public Sub SearchCamGroup_NewByName(ThisGroupName As String, ThisNcGroup As NCGroup, ByRef ThisNcGroupOut As NCGroup, ByRef NcGroupFound As Boolean)
        ' Same search as SearchCamGroupByName with an extra flag: NcGroupFound is set to True on a
        ' match but is never set to False here, so the caller must start it at False before the
        ' first call.
        Dim TheMembers() As CAMObject = Nothing
        Dim I As Integer
        Dim IsGroup As Boolean
        Dim ThisNCGroupSingle As NCGroup = Nothing

        Try
            TheMembers = ThisNcGroup.GetMembers()
            For I = 0 To TheMembers.Length - 1
                IsGroup = False
                ufSess.Ncgroup.IsGroup(TheMembers(I).Tag, IsGroup)
                If IsGroup = True Then
                    ThisNCGroupSingle = TheMembers(I)
                    If StrComp(TheMembers(I).Name.ToLower, ThisGroupName.ToLower, vbTextCompare) = 0 Then
                        ThisNcGroupOut = ThisNCGroupSingle
                        NcGroupFound = True
                        Exit For
                    Else
                        Call SearchCamGroup_NewByName(ThisGroupName, ThisNCGroupSingle, ThisNcGroupOut, NcGroupFound)
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' An exception clears the output group; NcGroupFound is not changed here.
            ThisNcGroupOut = Nothing
        End Try
    End Sub
    '-------------------------------------------------------------------------------
    '设置Boundary的Handle到Operatign中
    '-------------------------------------------------------------------------------
    Public Sub SetBoundaryHandleToOperation(ByRef ThisCamObject As CAMObject, ThisCurveTag() As NXOpen.Tag, ThisIndex As Integer, ThisTitle As String)
        ' Stores a list of curve references on a CAM object as string user attributes:
        ' '<title>_Index' holds the last used index, and '<title>_0' through '<title>_<index>'
        ' hold one persistent handle each. For ThisIndex = 2 and title B, four attributes are
        ' written: B_Index = 2, then B_0, B_1 and B_2. A negative index writes nothing, and
        ' ThisCurveTag must hold at least ThisIndex + 1 tags. GetBoundaryTagByHandleAttrib reads
        ' the same layout back.
        Dim TheHandle As String = ""

        If ThisIndex >= 0 Then
            ' TheAttribInfo is a module-level record reused for every write, so its Title and
            ' StringValue are reset before each SetUserAttribute call; Update.Option.Now applies
            ' each write immediately.
            TheAttribInfo.Title = ThisTitle & "_Index"
            TheAttribInfo.StringValue = ThisIndex.ToString
            ThisCamObject.SetUserAttribute(TheAttribInfo, Update.Option.Now)
            Dim I As Integer
            For I = 0 To ThisIndex Step 1
                TheAttribInfo.Title = ThisTitle & "_" & I.ToString
                ufSess.Tag.AskHandleFromTag(ThisCurveTag(I), TheHandle)
                ' The display part's name inside the handle is replaced with a fixed file name, so
                ' the stored text does not name the part it came from; the reader keeps only the
                ' text after the last space anyway.
                TheHandle = TheHandle.Replace(TheDisplayPartName, "VelmeVikTemp.prt")
                TheAttribInfo.StringValue = TheHandle
                ThisCamObject.SetUserAttribute(TheAttribInfo, Update.Option.Now)
            Next
        End If
    End Sub
    '-------------------------------------------------------------------------------
    '根据handle值获取模型中的对象
    '-------------------------------------------------------------------------------
    Public Sub GetBoundaryTagByHandleAttrib(ByRef ThisCamObject As CAMObject, ThisTypeTitle As String, ByRef ThisCurveTag() As Tag, ByRef ThisCurveLastIndex As Integer, ByRef ThisCurveNowIndex As Integer)
        ' Reads back what SetBoundaryHandleToOperation wrote: first '<title>_Index', then each
        ' '<title>_<i>' handle, returning the tags of curves that are still alive.
        ' ThisCurveLastIndex receives the stored last index and ThisCurveNowIndex the last index
        ' of live tags; both are -1 when the index attribute is missing. For example, three stored
        ' handles whose second object is no longer alive give LastIndex 2, NowIndex 1 and a
        ' two-element array.
        Dim TheTitle As String = ThisTypeTitle & "_Index"
        Dim ThisArrayIndex As Integer = -1
        Dim I As Integer
        Dim CurvHandleStr As String
        ' Only the file name of ThePartFilePath, without its folder, is used to rebuild the
        ' handles.
        Dim FilePathName As String = System.IO.Path.GetFileName(ThePartFilePath)
        Dim ThisString As String
        Dim LastIndex As Integer
        Dim CurvTag As Tag = Nothing

        ThisCurveLastIndex = -1
        ThisCurveNowIndex = -1

        If ThisCamObject.HasUserAttribute(TheTitle, NXObject.AttributeType.String, ThisArrayIndex) = True Then
            ThisCurveLastIndex = CInt(ThisCamObject.GetUserAttribute(TheTitle, NXObject.AttributeType.String, ThisArrayIndex).StringValue)
            If ThisCurveLastIndex >= 0 Then
                ' Sized first for every stored handle; live tags are then packed from index 0, so
                ' curves that are not alive leave no gaps.
                ReDim ThisCurveTag(ThisCurveLastIndex)
                Try
                    For I = 0 To ThisCurveLastIndex Step 1
                        CurvTag = Nothing
                        CurvHandleStr = ThisCamObject.GetUserAttribute(ThisTypeTitle & "_" & I.ToString, NXObject.AttributeType.String, ThisArrayIndex).StringValue
                        ' Only the text after the last space is kept from the stored handle; it is
                        ' prefixed with "RM", the current part's file name and a space, so the
                        ' handle is resolved against the part now open rather than the one it was
                        ' saved from.
                        LastIndex = CurvHandleStr.LastIndexOf(" "c)
                        ThisString = CurvHandleStr.Substring(LastIndex + 1)
                        CurvHandleStr = "RM" & FilePathName & " " & ThisString
                        CurvTag = ufSess.Tag.AskTagOfHandle(CurvHandleStr)
                        ' Objects that are not alive are skipped and do not advance
                        ' ThisCurveNowIndex.
                        If ufSess.Obj.AskStatus(CurvTag) = UFConstants.UF_OBJ_ALIVE Then
                            ThisCurveNowIndex = ThisCurveNowIndex + 1
                            ThisCurveTag(ThisCurveNowIndex) = CurvTag
                        End If
                    Next

                    ' Trims the array to the live tags; when none are alive the array keeps its
                    ' full size and ThisCurveNowIndex stays -1, so callers must go by that index
                    ' rather than the array length.
                    If ThisCurveNowIndex >= 0 Then
                        ReDim Preserve ThisCurveTag(ThisCurveNowIndex)
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                    ' On failure the result is reported as empty through ThisCurveNowIndex, while
                    ' ThisCurveLastIndex keeps the stored value.
                    ThisCurveNowIndex = -1
                End Try
            End If
        End If
    End Sub
    '-------------------------------------------------------------------------------
    '搜索刀具组里面的控制器 根据刀具名称
    '-------------------------------------------------------------------------------
    Public Sub AskCutterToolDiaByToolName(ThisToolName As String, ByRef ThisDia As Double)
        ' Reads the diameter of the tool group named ThisToolName into ThisDia; only mill and
        ' drill tools are read. The starting type and subtype values are overwritten by
        ' GetTypeAndSubtype below.
        Dim MilToolType1 As Tool.Types = Tool.Types.Mill
        Dim MilToolSubType As Tool.Subtypes = Tool.Subtypes.Mill5 '铣刀
        ' Must start as Nothing: the group search leaves its output unchanged when no name
        ' matches, and the test below relies on that.
        Dim TheToolGroupSearch As NCGroup = Nothing
        Dim theNcGroupRoot As NCGroup = Nothing

        ' A name that matches no group in the machine-tool view gives -1, as an unsupported tool
        ' type does.
        theNcGroupRoot = TheWorkPart.CAMSetup.GetRoot(CAMSetup.View.MachineTool) '得到刀具根节点
        Call SearchCamGroupByName(ThisToolName, theNcGroupRoot, TheToolGroupSearch)
        If TheToolGroupSearch Is Nothing Then
            ThisDia = -1
            Exit Sub
        End If
        ' The matched group must be a tool for this conversion to succeed; a program or method
        ' group with the same name does not qualify.
        Dim theTool_Mill As Tool = TheToolGroupSearch
        theTool_Mill.GetTypeAndSubtype(MilToolType1, MilToolSubType)
        Select Case MilToolType1
            Case Tool.Types.Mill '铣刀
                ' The diameter is read through a builder opened on the existing tool; the builder
                ' is committed and then destroyed so it does not outlive the call.
                Dim myMillToolBuilder As MillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillToolBuilder(theTool_Mill)
                ThisDia = myMillToolBuilder.TlDiameterBuilder.Value
                myMillToolBuilder.Commit()
                myMillToolBuilder.Destroy()
            Case Tool.Types.Drill
                Dim myDrillStdToolBuilder As DrillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateDrillStdToolBuilder(theTool_Mill)
                ThisDia = myDrillStdToolBuilder.TlDiameterBuilder.Value
                myDrillStdToolBuilder.Commit()
                myDrillStdToolBuilder.Destroy()
            Case Else
                MsgBox("暂时不支持所选的刀具类型！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "请确认刀具类型")
                ThisDia = -1
        End Select
    End Sub
    '-------------------------------------------------------------------------------
    '搜索刀具组里面的控制器
    '-------------------------------------------------------------------------------
    Public Sub AskCutterToolDia(ThisToolGroup As NCGroup, ByRef ThisDia As Double)
        ' Reads the diameter of a tool group the caller already holds, using the same mill and
        ' drill branches as the by-name version; ThisToolGroup must be a tool, and any other tool
        ' type shows a message and sets ThisDia to -1.
        Dim MilToolType1 As Tool.Types = Tool.Types.Mill
        Dim MilToolSubType As Tool.Subtypes = Tool.Subtypes.Mill5 '铣刀

        Dim theTool_Mill As Tool = ThisToolGroup
        theTool_Mill.GetTypeAndSubtype(MilToolType1, MilToolSubType)
        Select Case MilToolType1
            Case Tool.Types.Mill '铣刀
                Dim myMillToolBuilder As MillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillToolBuilder(theTool_Mill)
                ThisDia = myMillToolBuilder.TlDiameterBuilder.Value
                myMillToolBuilder.Commit()
                myMillToolBuilder.Destroy()
            Case Tool.Types.Drill
                Dim myDrillStdToolBuilder As DrillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateDrillStdToolBuilder(theTool_Mill)
                ThisDia = myDrillStdToolBuilder.TlDiameterBuilder.Value
                myDrillStdToolBuilder.Commit()
                myDrillStdToolBuilder.Destroy()
            Case Else
                MsgBox("暂时不支持所选的刀具类型！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "请确认刀具类型")
                ThisDia = -1
        End Select
    End Sub
    '-------------------------------------------------------------------------------
    '搜索刀具组里面的控制器
    '-------------------------------------------------------------------------------
    Public Sub AskCutterToolDia(ThisToolGroup As NCGroup, ByRef ThisDia As Double, ByRef HalfTaperAngle As Double)
        ' Overload that also returns a half angle: for a mill it is the builder's taper angle, for
        ' a drill it is half the point angle, so a point angle of 118 gives 59. For any other tool
        ' type ThisDia is -1 and HalfTaperAngle keeps the value the caller passed.
        Dim MilToolType1 As Tool.Types = Tool.Types.Mill
        Dim MilToolSubType As Tool.Subtypes = Tool.Subtypes.Mill5 '铣刀

        Dim theTool_Mill As Tool = ThisToolGroup
        theTool_Mill.GetTypeAndSubtype(MilToolType1, MilToolSubType)
        Select Case MilToolType1
            Case Tool.Types.Mill '铣刀
                Dim myMillToolBuilder As MillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillToolBuilder(theTool_Mill)
                ThisDia = myMillToolBuilder.TlDiameterBuilder.Value
                ' The mill taper angle is taken as it is, without halving, unlike the drill point
                ' angle below.
                HalfTaperAngle = myMillToolBuilder.TlTaperAngBuilder.Value
                myMillToolBuilder.Commit()
                myMillToolBuilder.Destroy()
            Case Tool.Types.Drill
                Dim myDrillStdToolBuilder As DrillToolBuilder = TheWorkPart.CAMSetup.CAMGroupCollection.CreateDrillStdToolBuilder(theTool_Mill)
                ThisDia = myDrillStdToolBuilder.TlDiameterBuilder.Value
                HalfTaperAngle = 0.5 * myDrillStdToolBuilder.TlPointAngBuilder.Value
                myDrillStdToolBuilder.Commit()
                myDrillStdToolBuilder.Destroy()
            Case Else
                MsgBox("刀具类型不合适！", vbCritical + vbQuestion + vbMsgBoxSetForeground, "请确认刀具类型")
                ThisDia = -1
        End Select
    End Sub
    '-------------------------------------------------------------------------------
    '保存下已经用到的串线特征点
    '-------------------------------------------------------------------------------
    Private Sub SaveClassCurveUsedPt(ByVal UsedPt() As Double, ThisIndex As Integer)
        ' Records a joint point of the chain being built in slot ThisIndex of the shared array
        ' TheClassCurveUsedPt; ClassifyCurveObject sizes that array and resets the slot counter
        ' for each new chain, so only joints of the current chain are stored and compared.
        TheClassCurveUsedPt(ThisIndex).xValue = UsedPt(0)
        TheClassCurveUsedPt(ThisIndex).yValue = UsedPt(1)
        TheClassCurveUsedPt(ThisIndex).zValue = UsedPt(2)
    End Sub
    '-------------------------------------------------------------------------------
    '在串曲点群里面找同一特征点
    '-------------------------------------------------------------------------------
    Private Function FindSameClassCurvePoint(ThisPt1() As Double, ThisPt2() As Double, PtIndex As Integer, DistTolearnce As Double) As Boolean
        Dim I As Integer

        FindSameClassCurvePoint = False

        For I = 0 To PtIndex Step 1
            If Sqrt((TheClassCurveUsedPt(I).xValue - ThisPt1(0)) * (TheClassCurveUsedPt(I).xValue - ThisPt1(0)) + (TheClassCurveUsedPt(I).yValue - ThisPt1(1)) * (TheClassCurveUsedPt(I).yValue - ThisPt1(1)) + (TheClassCurveUsedPt(I).zValue - ThisPt1(2)) * (TheClassCurveUsedPt(I).zValue - ThisPt1(2))) <= DistTolearnce Then
                FindSameClassCurvePoint = True
                Exit For
            End If
            If Sqrt((TheClassCurveUsedPt(I).xValue - ThisPt2(0)) * (TheClassCurveUsedPt(I).xValue - ThisPt2(0)) + (TheClassCurveUsedPt(I).yValue - ThisPt2(1)) * (TheClassCurveUsedPt(I).yValue - ThisPt2(1)) + (TheClassCurveUsedPt(I).zValue - ThisPt2(2)) * (TheClassCurveUsedPt(I).zValue - ThisPt2(2))) <= DistTolearnce Then
                FindSameClassCurvePoint = True
                Exit For
            End If
        Next
    End Function
    '-------------------------------------------------------------------------------
    '对曲线进行串线处理
    '-------------------------------------------------------------------------------
    Public Sub ClassifyCurveObject(ByRef CamCurveDriveStruct() As CurveObject_Structure, ByRef DriveStructIndex As Integer, DriveCurveTag() As Tag, DriveIndex As Integer, DistTolerance As Double, AngleTolearnce As Double)
        ' Groups the curves DriveCurveTag(0..DriveIndex) into chains whose ends meet within a link
        ' limit, writing one CurveObject_Structure per chain into CamCurveDriveStruct, with
        ' DriveStructIndex as the last filled index. Each chain grows from a seed curve in slot 0
        ' of a working copy. Candidates are tested against its free left and right ends, and each
        ' linked curve leaves the pool. When no candidate fits, the chain is stored and a new seed
        ' is taken.
        Dim TheDriveCurveNum As Integer = DriveIndex
        Dim CurveStartPt(2) As Double
        Dim CurveEndPt(2) As Double
        ' The default link limit is 95 percent of the tolerance, so ends must be slightly closer
        ' than DistTolerance to count as joined; a tolerance of 0.1 gives a limit of 0.095.
        Dim LinkPointTolearnce As Double = 0.95 * DistTolerance
        Dim NextCurveStartPt(2) As Double
        Dim NextCurveEndPt(2) As Double
        Dim SearchSt_EndDist As Double
        Dim dum_vector(2), dum_point(2), dum_normal(2) As Double
        Dim ArcRadius As Double
        Dim I As Integer
        Dim J As Integer
        Dim ThisCurve() As Tag
        Dim FindLinkCurveNum As Integer = -1
        Dim FindLink As Boolean = False
        Dim ArraySignLeft() As Integer
        Dim LeftStartIndex As Integer
        Dim ArraySignRight() As Integer
        Dim RightStartIndex As Integer
        Dim SaveCurveTag() As Tag
        Dim SegmentCurveNum As Integer
        Dim SearchStartPt() As Double
        Dim SearchEndPt() As Double
        Dim ThisLinkPointTolearnce As Double
        Dim ThisLinkPointLimit As Double

        ' Working pool of unused curves: slot 0 holds the current seed and slots 1 to
        ' TheDriveCurveNum hold candidates, so DriveCurveTag itself is never reordered.
        ReDim SaveCurveTag(TheDriveCurveNum)
        '曲线个数
        For I = 0 To TheDriveCurveNum
            SaveCurveTag(I) = DriveCurveTag(I)
        Next
        ' Sized for the worst case of one chain per curve and trimmed to the chains actually
        ' stored at the end.
        ReDim CamCurveDriveStruct(DriveIndex) '存放曲线信息的结构
        DriveStructIndex = -1

        ' With single-boundary creation on and Circle_First equal to 2, no chaining is done: every
        ' curve becomes its own one-curve entry, with its start and end taken at normalized curve
        ' parameters 0 and 1 and DistTolerance as its tolerance.
        If TheCreateSingleBoundary_ID = True And NXCAMSetup.Circle_First = 2 Then
            DriveStructIndex = DriveIndex
            For I = 0 To DriveIndex
                ReDim CamCurveDriveStruct(I).CurvTag(0)
                ReDim CamCurveDriveStruct(I).StartPoint(2)
                ReDim CamCurveDriveStruct(I).EndPoint(2)
                CamCurveDriveStruct(I).CurvTag(0) = SaveCurveTag(I)
                CamCurveDriveStruct(I).CurveIndex = 0
                CamCurveDriveStruct(I).FinalTolearnceForCurveDrive = DistTolerance
                ufSess.Modl.AskCurveProps(SaveCurveTag(I), 0, CamCurveDriveStruct(I).StartPoint, dum_vector, dum_point, dum_normal, SearchSt_EndDist, ArcRadius)
                ufSess.Modl.AskCurveProps(SaveCurveTag(I), 1, CamCurveDriveStruct(I).EndPoint, dum_vector, dum_point, dum_normal, SearchSt_EndDist, ArcRadius)
            Next
            Exit Sub
        End If

        ' Holds joint points of the current chain; at most one joint is stored per linked curve,
        ' and the size 2 × DriveIndex + 3 leaves room beyond that.
        ReDim TheClassCurveUsedPt(DriveIndex + DriveIndex + 1 + 1)
        '曲线个数
        ReDim ArraySignLeft(DriveIndex)
        ReDim ArraySignRight(DriveIndex)
        ReDim ThisCurve(DriveIndex)
        ReDim SearchStartPt(2)
        ReDim SearchEndPt(2)
        ' -1 means empty for all three counters: no left attachments, no right attachments and no
        ' recorded joints.
        LeftStartIndex = -1
        RightStartIndex = -1
        SegmentCurveNum = -1
        '先搜索第一条曲线
        ufSess.Modl.AskCurveProps(SaveCurveTag(0), 0, CurveStartPt, dum_vector, dum_point, dum_normal, SearchSt_EndDist, ArcRadius)
        Call MoveTwoPt(CurveStartPt, SearchStartPt)
        ufSess.Modl.AskCurveProps(SaveCurveTag(0), 1, CurveEndPt, dum_vector, dum_point, dum_normal, SearchSt_EndDist, ArcRadius)
        Call MoveTwoPt(CurveEndPt, SearchEndPt)
        '在抽取出第一条曲线来时，对曲线的公差进行判断
        Dim TheLinkCurve As NXOpen.Curve = NXObjectManager.Get(SaveCurveTag(0))
        ThisLinkPointTolearnce = DistTolerance
        ThisLinkPointLimit = LinkPointTolearnce
        ' A curve attribute StringCurveLinkTolearnce overrides DistTolerance for the chain grown
        ' from this seed; Val turns text that is not numeric into 0.
        If TheLinkCurve.HasUserAttribute("StringCurveLinkTolearnce", NXObject.AttributeType.String, -1) = True Then
            ThisLinkPointTolearnce = Val(TheLinkCurve.GetUserAttribute("StringCurveLinkTolearnce", NXObject.AttributeType.String, -1).StringValue)
            ThisLinkPointLimit = 0.95 * ThisLinkPointTolearnce
        End If

        ' Progress counters in Module_TransScaleCurve advance once per pass of the loop below,
        ' measured against the starting curve count.
        Module_TransScaleCurve.ProgressWrapTotalIndex = -1
        Module_TransScaleCurve.ProgressWrapTotalNum = TheDriveCurveNum
        FindLinkCurveNum = -1
        ' Runs while at least one candidate remains besides the seed in slot 0; each pass either
        ' links one curve to the chain or stores the chain and takes a new seed.
        Do While TheDriveCurveNum >= 1
            Module_TransScaleCurve.ProgressWrapTotalIndex = Module_TransScaleCurve.ProgressWrapTotalIndex + 1
            FindLink = False
            ' The scan restarts from slot 1 after every link, since the chain ends have moved and
            ' earlier candidates may now fit.
            For I = 1 To TheDriveCurveNum
                FindLink = False
                ufSess.Modl.AskCurveProps(SaveCurveTag(I), 0, NextCurveStartPt, dum_vector, dum_point, dum_normal, SearchSt_EndDist, ArcRadius)
                ufSess.Modl.AskCurveProps(SaveCurveTag(I), 1, NextCurveEndPt, dum_vector, dum_point, dum_normal, SearchSt_EndDist, ArcRadius)
                '--判断本曲线的始终端点是否已经有同一点用过了，如果用过后则不要通连接点法连接
                If FindSameClassCurvePoint(NextCurveStartPt, NextCurveEndPt, SegmentCurveNum, ThisLinkPointLimit) = False And DistOfTwoPt(SearchStartPt, SearchEndPt) > ThisLinkPointLimit And DistOfTwoPt(NextCurveStartPt, NextCurveEndPt) > ThisLinkPointLimit Then
                    ' The four branches cover each pairing of the candidate's start or end with
                    ' the chain's left or right end, tried in this order; the matched end is
                    ' recorded as a joint and the candidate's other end becomes the new free end
                    ' on that side. For example, a candidate whose end lies at the chain's left
                    ' end extends the chain leftward to the candidate's start.
                    If DistOfTwoPt(NextCurveStartPt, CurveStartPt) <= ThisLinkPointLimit Then
                        FindLinkCurveNum = FindLinkCurveNum + 1 '保存首点附件曲线
                        ThisCurve(FindLinkCurveNum) = SaveCurveTag(I)
                        SegmentCurveNum = SegmentCurveNum + 1
                        Call SaveClassCurveUsedPt(NextCurveStartPt, SegmentCurveNum)
                        Call MoveTwoPt(NextCurveEndPt, CurveStartPt)
                        LeftStartIndex = LeftStartIndex + 1
                        ArraySignLeft(LeftStartIndex) = FindLinkCurveNum
                        Call MoveTwoPt(CurveStartPt, SearchStartPt)
                        FindLink = True
                        ' Removes the linked curve from the pool by moving the last candidate into
                        ' its slot, so pool order is not kept.
                        SaveCurveTag(I) = SaveCurveTag(TheDriveCurveNum)
                        TheDriveCurveNum = TheDriveCurveNum - 1
                        Exit For
                    ElseIf DistOfTwoPt(NextCurveStartPt, CurveEndPt) <= ThisLinkPointLimit Then
                        FindLinkCurveNum = FindLinkCurveNum + 1 '保存首点附件曲线
                        ThisCurve(FindLinkCurveNum) = SaveCurveTag(I)
                        SegmentCurveNum = SegmentCurveNum + 1
                        Call SaveClassCurveUsedPt(NextCurveStartPt, SegmentCurveNum)
                        Call MoveTwoPt(NextCurveEndPt, CurveEndPt)
                        RightStartIndex = RightStartIndex + 1
                        ArraySignRight(RightStartIndex) = FindLinkCurveNum
                        Call MoveTwoPt(CurveEndPt, SearchEndPt)
                        FindLink = True
                        SaveCurveTag(I) = SaveCurveTag(TheDriveCurveNum)
                        TheDriveCurveNum = TheDriveCurveNum - 1
                        Exit For
                    ElseIf DistOfTwoPt(NextCurveEndPt, CurveStartPt) <= ThisLinkPointLimit Then
                        FindLinkCurveNum = FindLinkCurveNum + 1 '保存首点附件曲线
                        ThisCurve(FindLinkCurveNum) = SaveCurveTag(I)
                        SegmentCurveNum = SegmentCurveNum + 1
                        Call SaveClassCurveUsedPt(NextCurveEndPt, SegmentCurveNum)
                        Call MoveTwoPt(NextCurveStartPt, CurveStartPt)
                        LeftStartIndex = LeftStartIndex + 1
                        ArraySignLeft(LeftStartIndex) = FindLinkCurveNum
                        Call MoveTwoPt(CurveStartPt, SearchStartPt)
                        FindLink = True
                        SaveCurveTag(I) = SaveCurveTag(TheDriveCurveNum)
                        TheDriveCurveNum = TheDriveCurveNum - 1
                        Exit For
                    ElseIf DistOfTwoPt(NextCurveEndPt, CurveEndPt) <= ThisLinkPointLimit Then
                        FindLinkCurveNum = FindLinkCurveNum + 1 '保存首点附件曲线
                        ThisCurve(FindLinkCurveNum) = SaveCurveTag(I)
                        SegmentCurveNum = SegmentCurveNum + 1
                        Call SaveClassCurveUsedPt(NextCurveEndPt, SegmentCurveNum)
                        Call MoveTwoPt(NextCurveStartPt, CurveEndPt)
                        RightStartIndex = RightStartIndex + 1
                        ArraySignRight(RightStartIndex) = FindLinkCurveNum
                        Call MoveTwoPt(CurveEndPt, SearchEndPt)
                        FindLink = True
                        SaveCurveTag(I) = SaveCurveTag(TheDriveCurveNum)
                        TheDriveCurveNum = TheDriveCurveNum - 1
                        Exit For
                    End If
                End If
            Next
            ' No candidate fits either end, so the current chain is complete and is written out.
            If FindLink = False Then
                If FindLinkCurveNum >= 0 Then
                    DriveStructIndex = DriveStructIndex + 1
                    ReDim CamCurveDriveStruct(DriveStructIndex).StartPoint(2)
                    ReDim CamCurveDriveStruct(DriveStructIndex).EndPoint(2)
                    CamCurveDriveStruct(DriveStructIndex).FinalTolearnceForCurveDrive = ThisLinkPointTolearnce
                    Call MoveTwoPt(SearchStartPt, CamCurveDriveStruct(DriveStructIndex).StartPoint)
                    Call MoveTwoPt(SearchEndPt, CamCurveDriveStruct(DriveStructIndex).EndPoint)
                    J = -1
                    ' Tags run from the left end to the right end: left attachments outermost
                    ' first, then the seed, then right attachments in the order added. For
                    ' example, seed C0 with C1 added right, C2 added left and C3 added right gives
                    ' C2, C0, C1, C3 and CurveIndex 3.
                    ReDim CamCurveDriveStruct(DriveStructIndex).CurvTag(FindLinkCurveNum + 1)
                    For I = LeftStartIndex To 0 Step -1
                        J = J + 1
                        CamCurveDriveStruct(DriveStructIndex).CurvTag(J) = ThisCurve(ArraySignLeft(I))
                    Next
                    J = J + 1
                    CamCurveDriveStruct(DriveStructIndex).CurvTag(J) = SaveCurveTag(0)
                    For I = 0 To RightStartIndex Step 1
                        J = J + 1
                        CamCurveDriveStruct(DriveStructIndex).CurvTag(J) = ThisCurve(ArraySignRight(I))
                    Next
                    CamCurveDriveStruct(DriveStructIndex).CurveIndex = J
                    ' Unless DriveTypeFlag is 1, SpecifyCurveStringDirection is given the finished
                    ' chain with the link limit and the angle tolerance.
                    If NXCAMSetup.DriveTypeFlag <> 1 Then
                        Call SpecifyCurveStringDirection(CamCurveDriveStruct(DriveStructIndex), ThisLinkPointLimit, AngleTolearnce)
                    End If
                    ' When ChangeTwoPtByDistToCenter returns True, the chain's tag order is
                    ' reversed.
                    If ChangeTwoPtByDistToCenter(CamCurveDriveStruct(DriveStructIndex).StartPoint, CamCurveDriveStruct(DriveStructIndex).EndPoint) = True Then
                        Array.Reverse(CamCurveDriveStruct(DriveStructIndex).CurvTag)
                    End If
                    '为了避免两个串曲线没有连接在一起
                    LeftStartIndex = -1
                    RightStartIndex = -1
                    ' The last candidate becomes the next seed and leaves the pool; its tolerance
                    ' attribute, if present, sets the limit for the new chain, otherwise the
                    ' previous chain's tolerance stays in force.
                    SaveCurveTag(0) = SaveCurveTag(TheDriveCurveNum)
                    ufSess.Modl.AskCurveProps(SaveCurveTag(0), 0, CurveStartPt, dum_vector, dum_point, dum_normal, SearchSt_EndDist, ArcRadius)
                    Call MoveTwoPt(CurveStartPt, SearchStartPt)
                    ufSess.Modl.AskCurveProps(SaveCurveTag(0), 1, CurveEndPt, dum_vector, dum_point, dum_normal, SearchSt_EndDist, ArcRadius)
                    Call MoveTwoPt(CurveEndPt, SearchEndPt)
                    '在抽取出第一条曲线来时，对曲线的公差进行判断
                    TheDriveCurveNum = TheDriveCurveNum - 1
                    FindLinkCurveNum = -1
                    SegmentCurveNum = -1
                    TheLinkCurve = NXObjectManager.Get(SaveCurveTag(0))
                    If TheLinkCurve.HasUserAttribute("StringCurveLinkTolearnce", NXObject.AttributeType.String, -1) = True Then
                        ThisLinkPointTolearnce = Val(TheLinkCurve.GetUserAttribute("StringCurveLinkTolearnce", NXObject.AttributeType.String, -1).StringValue)
                        ThisLinkPointLimit = 0.95 * ThisLinkPointTolearnce
                    End If
                Else
                    ' The seed found no neighbour at all, so it is stored as a one-curve chain
                    ' with its own endpoints, and the next seed is taken in the same way.
                    DriveStructIndex = DriveStructIndex + 1
                    ReDim CamCurveDriveStruct(DriveStructIndex).StartPoint(2)
                    ReDim CamCurveDriveStruct(DriveStructIndex).EndPoint(2)
                    CamCurveDriveStruct(DriveStructIndex).FinalTolearnceForCurveDrive = ThisLinkPointTolearnce
                    Call MoveTwoPt(SearchStartPt, CamCurveDriveStruct(DriveStructIndex).StartPoint)
                    Call MoveTwoPt(SearchEndPt, CamCurveDriveStruct(DriveStructIndex).EndPoint)
                    ReDim CamCurveDriveStruct(DriveStructIndex).CurvTag(0)
                    CamCurveDriveStruct(DriveStructIndex).CurvTag(0) = SaveCurveTag(0)
                    CamCurveDriveStruct(DriveStructIndex).CurveIndex = 0
                    SaveCurveTag(0) = SaveCurveTag(TheDriveCurveNum)
                    ufSess.Modl.AskCurveProps(SaveCurveTag(0), 0, CurveStartPt, dum_vector, dum_point, dum_normal, SearchSt_EndDist, ArcRadius)
                    Call MoveTwoPt(CurveStartPt, SearchStartPt)
                    ufSess.Modl.AskCurveProps(SaveCurveTag(0), 1, CurveEndPt, dum_vector, dum_point, dum_normal, SearchSt_EndDist, ArcRadius)
                    Call MoveTwoPt(CurveEndPt, SearchEndPt)
                    '在抽取出第一条曲线来时，对曲线的公差进行判断
                    TheDriveCurveNum = TheDriveCurveNum - 1
                    TheLinkCurve = NXObjectManager.Get(SaveCurveTag(0))
                    If TheLinkCurve.HasUserAttribute("StringCurveLinkTolearnce", NXObject.AttributeType.String, -1) = True Then
                        ThisLinkPointTolearnce = Val(TheLinkCurve.GetUserAttribute("StringCurveLinkTolearnce", NXObject.AttributeType.String, -1).StringValue)
                        ThisLinkPointLimit = 0.95 * ThisLinkPointTolearnce
                    End If
                    LeftStartIndex = -1
                    RightStartIndex = -1
                    FindLinkCurveNum = -1
                    SegmentCurveNum = -1
                End If
            End If
        Loop
        ' After the loop, slot 0 still holds the last seed, which has not been stored yet: it is
        ' written out as a linked chain or as a single curve. With DriveIndex 0 the loop never
        ' runs, and this yields one single-curve entry.
        If FindLinkCurveNum >= 0 Then
            DriveStructIndex = DriveStructIndex + 1
            ReDim CamCurveDriveStruct(DriveStructIndex).StartPoint(2)
            ReDim CamCurveDriveStruct(DriveStructIndex).EndPoint(2)
            CamCurveDriveStruct(DriveStructIndex).FinalTolearnceForCurveDrive = ThisLinkPointTolearnce
            Call MoveTwoPt(SearchStartPt, CamCurveDriveStruct(DriveStructIndex).StartPoint)
            Call MoveTwoPt(SearchEndPt, CamCurveDriveStruct(DriveStructIndex).EndPoint)
            J = -1
            ReDim CamCurveDriveStruct(DriveStructIndex).CurvTag(FindLinkCurveNum + 1)
            For I = LeftStartIndex To 0 Step -1
                J = J + 1
                CamCurveDriveStruct(DriveStructIndex).CurvTag(J) = ThisCurve(ArraySignLeft(I))
            Next
            J = J + 1
            CamCurveDriveStruct(DriveStructIndex).CurvTag(J) = SaveCurveTag(0)
            For I = 0 To RightStartIndex Step 1
                J = J + 1
                CamCurveDriveStruct(DriveStructIndex).CurvTag(J) = ThisCurve(ArraySignRight(I))
            Next
            CamCurveDriveStruct(DriveStructIndex).CurveIndex = J
            If NXCAMSetup.DriveTypeFlag <> 1 Then
                Call SpecifyCurveStringDirection(CamCurveDriveStruct(DriveStructIndex), ThisLinkPointLimit, AngleTolearnce)
            End If
            If ChangeTwoPtByDistToCenter(CamCurveDriveStruct(DriveStructIndex).StartPoint, CamCurveDriveStruct(DriveStructIndex).EndPoint) = True Then
                Array.Reverse(CamCurveDriveStruct(DriveStructIndex).CurvTag)
            End If
        Else
            DriveStructIndex = DriveStructIndex + 1
            ReDim CamCurveDriveStruct(DriveStructIndex).StartPoint(2)
            ReDim CamCurveDriveStruct(DriveStructIndex).EndPoint(2)
            CamCurveDriveStruct(DriveStructIndex).FinalTolearnceForCurveDrive = ThisLinkPointTolearnce
            Call MoveTwoPt(SearchStartPt, CamCurveDriveStruct(DriveStructIndex).StartPoint)
            Call MoveTwoPt(SearchEndPt, CamCurveDriveStruct(DriveStructIndex).EndPoint)
            ReDim CamCurveDriveStruct(DriveStructIndex).CurvTag(0)
            CamCurveDriveStruct(DriveStructIndex).CurvTag(0) = SaveCurveTag(0)
            CamCurveDriveStruct(DriveStructIndex).CurveIndex = 0
        End If
        ' Trims the result to the chains actually stored, which is DriveStructIndex + 1 entries.
        ReDim Preserve CamCurveDriveStruct(DriveStructIndex)
    End Sub
End Module
