Option Compare Text
Option Strict Off
Imports System.IO
Imports System.Threading
Imports NXOpen
Imports NXOpen.UF


Partial Module Module_NX_CAM

#Region "九 创建可变轴曲线操作"

    ''' <summary>
    ''' Sorts the selected drive curves into strings and names them. It then creates or replaces
    ''' contour milling operations in the named program, geometry, tool and method groups, either
    ''' directly or through GRIP programs, and generates the paths. Any group that cannot be found
    ''' shows a warning and ends the run before anything is changed.
    ''' </summary>
    Public Sub NX_CamCreate_Sub(ByVal ProgGroupName As String, ByVal McsGroupName As String, ByVal ToolGroupName As String, ByVal MthGroupName As String, ByVal ThisCreateType As Integer, ByVal RapidTypeFlag As Integer)
        ' MaxAngle and MinAngle track the largest and smallest sort angle, in radians, over all
        ' strings. The start-point loop seeds both from string 0, so they only hold meaningful
        ' values once that loop has run at least once.
        Dim MaxAngle As Double
        Dim MinAngle As Double
        ' Set only when the old operation's slot is recorded during replacement. It is 0 when the
        ' anchor member comes after the old spot and 1 when it comes before it. InsertMember reads
        ' it together with ThePredMemberTag.
        Dim TheNcgroupPosition As NXOpen.UF.UFNcgroup.Position
        ' Last index of CamDriveCurveObjStruct, which counts joined strings rather than single
        ' curves. It is -1 until ClassifyCurveObject sets it, and it drops by one when the mother
        ' string is taken out of the list.
        Dim WholeTempCurveNum As Integer
        ' Longest chord within the string being measured. MinSegmentLen keeps the smallest of
        ' these maxima over all strings, and that smallest value sets the ring step for mother
        ' sorting.
        Dim MaxSegmentLen As Double
        Dim MinSegmentLen As Double
        ' i, j and k serve as counters for many separate loops, so no loop may rely on the value
        ' another loop left behind.
        Dim i, j, k As Integer

        ' TempName receives each curve's current name from AskName, and TempOperName holds the new
        ' name built for it.
        Dim TempName, TempOperName As String
        TempName = ""
        TempOperName = ""

        ' In automatic mode this stays -1 until some curve name holds "LN" or "LB". If it is still
        ' -1 after the scan, the method jumps to its end without creating anything.
        Dim ManuTypeWriteToAttaxisTitle As Integer
        Dim CurveType, CurveSubType As Integer
        ' Fixed-width masks make plain string comparison sort the numbers in numeric order.
        Dim JingMingDuStr As String = "0000000.0000"
        ' Radius mask with seven integer digits and two decimals. For example, 35.5 formats as
        ' "0000035.50" and 35.456 rounds to "0000035.46".
        Dim JingMingDuStr2 As String = "0000000.00"
        ' Manual index mask with nine digits and no point. For example, 12 formats as "000000012".
        Dim JingMingDuStr3 As String = "000000000"
        ' Ceiling for reversing manual selection numbers. It keeps reversed indexes positive
        ' within the nine-digit key mask.
        Dim ManuTotalNum As Integer = 99999999
        ' One reader serves in turn for the temporary CLS text and for the operation name list
        ' written by the automatic GRIP program. Each use opens a new reader on its own file.
        Dim ClsReadID As System.IO.StreamReader = Nothing
        ' One writer serves in turn for the path file, the part name list, the boundary name list,
        ' the setup file and the merged CLS file. Each is closed before the next one is opened,
        ' and several early exits close it first.
        Dim FileForOperNameID As System.IO.StreamWriter

        ' Stays 0 unless the curve branch computes the angle range, in which case the setup file
        ' receives 0 degrees.
        Dim NowCurveRange As Double = 0
        ' XY distance from the center to the start of each string's first curve. In some order
        ' modes it is flipped to 100000 minus that distance before it becomes the sort key.
        Dim CutR As Double

        ' Direction object built from a point and a vector for the tool axis. It is stored in
        ' NXCAMSetup.ToolAxisDirection both for the manual curve drive and for each CLS piece on
        ' the reference-tool route.
        Dim retTempFor As NXOpen.Direction
        Dim TempCurveArr(2) As Double
        Dim TempDirectionArr(2) As Double
        Dim TempOrientPoint As NXOpen.Point3d
        Dim TempDirectionToolAxis As NXOpen.Vector3d
        ' Distance and angle tolerances handed to ClassifyCurveObject when the selected curves are
        ' grouped into strings. Nothing else below reads them.
        Dim DistTemperance, AngleTemperance As Double

        ' Used to cycle over every object already named NcObj_i, so the name can be taken off them
        ' before the selected part receives it.
        Dim ThePartNameFinder As NXOpen.Tag = Nothing
        ' Becomes True once manual mode has an operation to work on, whether reused or newly
        ' created. It stops the later create step from making a second operation.
        Dim IsNumCurve As Boolean
        Dim TheOldParentGroup As NXOpen.CAM.NCGroup = Nothing    '原先操作所在的程序组
        Dim OpenSideAttachID As Boolean                          '是否已经位于相同组
        ' Member of the old program group beside which the replacement is inserted. It stays
        ' Nothing unless the old slot was recorded.
        Dim ThePredMemberTag As NXOpen.Tag = Nothing

        '获取当前的操作路径
        Dim TempOperPath As String
        ' TheVBtoGripPathName is the working folder shared with the GRIP programs. Every temporary
        ' file name below is appended to it with its own backslash.
        TempOperPath = TheVBtoGripPathName
        ' The trailing backslash is dropped so that appending "\name" gives a single separator.
        ' For example, "a\b\" becomes "a\b". The path file later writes the folder back with
        ' exactly one trailing backslash.
        If TempOperPath.EndsWith("\") = True Then
            TempOperPath = TempOperPath.Remove(TempOperPath.LastIndexOf("\"))
        End If

        ' The flag is cleared here so callers see True only when this run actually created
        ' operations.
        OperationHasBeenCreated = False

        ' When CreatAtonce is off, the method only clears the created flag and ends, leaving
        ' curves and operations untouched.
        If NXCAMSetup.CreatAtonce = True Then
            '如果使用自定义的参数，先给DistTemperance和AngleTemperance赋值
            If Comput.UseCustomTolearnce = True Then
                ' Custom tolerances replace the modeling ones only for grouping curves into
                ' strings.
                DistTemperance = Comput.TheLineTolearnce
                AngleTemperance = Comput.TheAngleTolearnce
            Else
                ' Otherwise the session's modeling distance and angle tolerances are used for
                ' grouping.
                gate.ufSess.Modl.AskDistanceTolerance(DistTemperance) '距离公差
                gate.ufSess.Modl.AskAngleTolerance(AngleTemperance)
            End If

            Dim NewProgGroup As NXOpen.CAM.NCGroup = Nothing   '程序组
            Dim TheSubCAMGroup As NXOpen.CAM.NCGroup = Nothing   '子加工组
            Dim MthGroup As NXOpen.CAM.NCGroup = Nothing    '加工方法组
            Dim ToolGroup As NXOpen.CAM.NCGroup = Nothing      '刀具组
            Dim McsGroup As NXOpen.CAM.NCGroup = Nothing  '几何体组
            ' One slot per curve index. Only the single-curve branch fills it; other slots stay
            ' Nothing.
            Dim NewOperTest(UG_Curve.ugCurveNum) As NXOpen.CAM.Operation  '新建的操作
            ' The generate and CLS output calls take arrays, so the single operation is wrapped in
            ' a one-element array.
            Dim TheOperationOnlyTest(0) As NXOpen.CAM.Operation   '创建曲线驱动的操作
            Dim GroupOperRoot As NXOpen.CAM.NCGroup = Nothing   '代表“加工操作”的根部
            Dim GroupGeomRoot As NXOpen.CAM.NCGroup = Nothing  '代表“加工几何体”的根部
            Dim GroupToolRoot As NXOpen.CAM.NCGroup = Nothing      '代表“机床刀具”的根部
            Dim GroupMethodRoot As NXOpen.CAM.NCGroup = Nothing    '代表“加工方法”的根部
            Dim ThePosibleReferWarningID As Boolean = False

            ' The program group is searched only below the program-order root. Unlike the geometry
            ' and method views, the root itself is never accepted by name.
            GroupOperRoot = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.ProgramOrder)

            '将操作插入到相应的“加工操作”组里
            Call SearchCamGroupByName(ProgGroupName, GroupOperRoot, NewProgGroup)
            ' All four group lookups and the two drive checks run before the undo mark is set and
            ' before anything is renamed, so these exits leave the part as it was.
            If (NewProgGroup Is Nothing) Then
                Call gate.ShowSingleWarningNXMessage("提示", ProgGroupName + "：程序组不存在！请重新指定")
                Exit Sub
            End If

            GroupGeomRoot = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.Geometry)
            ' The geometry root itself may be chosen; the name match is case-insensitive.
            If McsGroupName.ToLower = GroupGeomRoot.Name.ToLower Then
                ' Option Compare Text already makes = compare strings without regard to case, so
                ' the ToLower calls do not change the outcome.
                McsGroup = GroupGeomRoot
            Else
                Call SearchCamGroupByName(McsGroupName, GroupGeomRoot, McsGroup)
            End If
            If (McsGroup Is Nothing) Then
                Call gate.ShowSingleWarningNXMessage("提示", McsGroupName + "：加工几何体不存在，请重新指定！")
                Exit Sub
            End If

            ' The tool root is never accepted by name here; the tool must be found below it.
            GroupToolRoot = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.MachineTool)
            Call SearchCamGroupByName(ToolGroupName, GroupToolRoot, ToolGroup)
            If (ToolGroup Is Nothing) Then
                Call gate.ShowSingleWarningNXMessage("提示", ToolGroupName + "：刀具不存在，请重新指定！")
                Exit Sub
            End If

            ' The diameter read here is later written to the setup file for the GRIP programs.
            AskCutterToolDia(ToolGroup, NXCAMSetup.ToolDiameter)

            GroupMethodRoot = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.MachineMethod)
            ' As with geometry, the method root itself may be chosen by name.
            If MthGroupName.ToLower = GroupMethodRoot.Name.ToLower Then
                MthGroup = GroupMethodRoot
            Else
                Call SearchCamGroupByName(MthGroupName, GroupMethodRoot, MthGroup)
            End If
            If (MthGroup Is Nothing) Then
                Call gate.ShowSingleWarningNXMessage("提示", MthGroupName + "：加工方法不存在，请重新指定！")
                Exit Sub
            End If

            ' A closed boundary (drive flag 1) cannot be output as one operation per curve, so the
            ' run stops before making any change.
            If NXCAMSetup.DriveTypeFlag = 1 And OutPutSingleCurveDrive = True Then
                Call gate.ShowSingleWarningNXMessage("提示", "封闭边界不能创建单线程序！")
                Exit Sub
            End If

            ' This is only a warning; creation continues.
            If NXCAMSetup.BoundaryCutMode = 2 And NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID = False Then
                Call gate.ShowSingleWarningNXMessage("提示", "封闭边界，切削模式选择的是标准驱动。" + vbCrLf + vbCrLf + _
                "请注意！这种情况下，可能会出现过切刀路！" + vbCrLf + vbCrLf + _
                "建议更改成其他的切削模式，比如：Profile(轮廓)。")
            End If

            '创建撤回标记
            Dim MarkDriveManu As NXOpen.Session.UndoMarkId
            ' Most later exits leave this mark on the undo list. Only the automatic grouping block
            ' at the very end rolls back to it or deletes it.
            MarkDriveManu = gate.TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Visible, "UndoMarkThis")

            ' The WCS is reset before any ACS/WCS mapping below, so every mapped point uses the
            ' ArcText frame.
            If CreatNewOperByNowSetup = True Then
                Call gate.SetArcTextWcs()  '选择当前工作坐标系为ArcText坐标系
                Call gate.TheMainForm.StartTypeUpdateArcText()     '将所有的ArcText参数更新
                gate.ufSess.Csys.SetWcs(gate.TheCurrentWcs)
            End If

            ' Only this branch groups the selected curves, orders them, tags them with join
            ' attributes and renames them. Otherwise UG_Curve is used as it already stands.
            If NXCAMSetup.CurveNC_manu = True Then
                Dim TipPtToolAxisArr(2) As Double
                Dim Temp4Title As String = ""
                Dim TheAttributeTitle2 As NXOpen.NXObject = Nothing
                Dim DateStr As String
                Dim NowIndex2 As Integer
                Dim LineKindMarker As String
                Dim attrexist As Integer

                ' DateStr is the common prefix of every curve name built in the rename loop below.
                DateStr = gate.SetNowTimeString()

                '获取所有曲线信息创建程序组
                NowIndex2 = CamDriveCurveTag.Length - 1
                ' ugCurveNum becomes the last index of the selected curve tags. An empty selection
                ' gives -1 and stops the run before anything is grouped.
                UG_Curve.ugCurveNum = NowIndex2
                If UG_Curve.ugCurveNum < 0 Then
                    Call gate.ShowSingleWarningNXMessage("提示", "还没有选中任何曲线！")
                    Exit Sub
                End If

                '重新计算程序起始角度！
                If NXCAMSetup.ProgramAutoStartAngle = True Then
                    ' The points at parameter 0.5 of every selected curve are summed, and their
                    ' mean then sets the program start angle.
                    Dim TempPtCurveStart(2), AllPt(2) As Double
                    For i = 0 To NowIndex2
                        Call Comput.AskCurvePt(CamDriveCurveTag(i), 0.5, TempPtCurveStart)
                        If i = 0 Then
                            AllPt(0) = TempPtCurveStart(0)
                            AllPt(1) = TempPtCurveStart(1)
                            AllPt(2) = TempPtCurveStart(2)
                        Else
                            AllPt(0) = AllPt(0) + TempPtCurveStart(0)
                            AllPt(1) = AllPt(1) + TempPtCurveStart(1)
                            AllPt(2) = AllPt(2) + TempPtCurveStart(2)
                        End If
                    Next i
                    ' The mean of all curve midpoints, taken relative to the center. Atan2 plus
                    ' 180 gives an angle in (0, 360]. For example, a mean at (0, 10) gives 270.
                    TempPtCurveStart(0) = AllPt(0) / (NowIndex2 + 1)
                    TempPtCurveStart(1) = AllPt(1) / (NowIndex2 + 1)
                    TempPtCurveStart(2) = AllPt(2) / (NowIndex2 + 1)
                    ' The mean is mapped from ACS to WCS before the center is subtracted, so the
                    ' center setting is treated as a WCS point here.
                    Call Comput.MapACS_to_WCS(TempPtCurveStart)
                    TempPtCurveStart(0) = TempPtCurveStart(0) - NXCAMSetup.xCenterPoint
                    TempPtCurveStart(1) = TempPtCurveStart(1) - NXCAMSetup.yCenterPoint
                    TempPtCurveStart(2) = TempPtCurveStart(2) - NXCAMSetup.zCenterPoint
                    NXCAMSetup.ProgramStartAngle = (RadianToDegree * System.Math.Atan2(TempPtCurveStart(1), TempPtCurveStart(0))) + 180
                End If

                ' The attribute title is set once here. Every Joined/NoJoined value written in the
                ' flat-list loop goes under it, and the title is switched to "OperationName"
                ' before the boundary loop.
                ModuleCreateInsideLib.TheAttribInfo.Title = DriveCurveConnectAttrib

                WholeTempCurveNum = -1
                ' ClassifyCurveObject groups curves 0 to NowIndex2 into strings in
                ' CamDriveCurveObjStruct within the two tolerances. It returns the last string
                ' index in WholeTempCurveNum, which every later loop uses as its bound.
                Call ClassifyCurveObject(CamDriveCurveObjStruct, WholeTempCurveNum, CamDriveCurveTag, NowIndex2, DistTemperance, AngleTemperance)

                '增加限制单个边界创建的操作的数量！
                If NXCAMSetup.DriveTypeFlag = 0 Then
                    ' The limit counts joined strings in a single boundary, not raw curves.
                    If WholeTempCurveNum >= 1370 Then
                        Call gate.ShowSingleWarningNXMessage("提示", "单个边界所包含曲线的数量超过1370条！无法创建操作，建议通过合并来减少曲线数量。")
                        Exit Sub
                    End If
                End If

                Dim TempMinArr(2) As Double
                ' Only the Z of this point is used, as the height of the sort center.
                Call Comput.AskCurvePt(CamDriveCurveObjStruct(0).CurvTag(0), 0.5, TempMinArr)
                ' The midpoint of string 0's first curve, mapped to WCS, supplies only the height
                ' of the sort center.
                Call Comput.MapACS_to_WCS(TempMinArr)
                ' Any exception in mother sorting is shown in a message box. The run then goes on
                ' with whatever start points had already been rebuilt.
                Try
                    ' Mother sorting runs only when WholeCurveFirst is set and the order is not
                    ' manual (Circle_First 2). The manual key uses only the selection number,
                    ' never the start points.
                    If NXCAMSetup.WholeCurveFirst = True And NXCAMSetup.Circle_First <> 2 Then

                        '以下为本子程序修补部分：用于提取所有的最长线串！
                        Module_TransScaleCurve.ProgressWrapMessage = "正在统计最长的线串..."
                        ' These shared fields are read by the progress thread. The index starts at
                        ' -1 because each loop pass adds one before it does its work.
                        Module_TransScaleCurve.ProgressWrapTotalIndex = -1
                        Module_TransScaleCurve.ProgressWrapTotalNum = WholeTempCurveNum
                        Module_TransScaleCurve.ProgressBaseNumber = 0
                        Module_TransScaleCurve.ProgressBaseIndex = 0
                        Module_TransScaleCurve.ProgressWrapAutoExit = False
                        ' The flag ensures only one progress thread is started.
                        If Module_TransScaleCurve.ThreadShowHasBeenStartID = False Then
                            Module_TransScaleCurve.ThreadShowHasBeenStartID = True
                            Module_TransScaleCurve.ProgressWrapAutoExit = False
                            ' This thread is kept in ShowWholeMotherLineIndexProcessThread. The
                            ' Finally block further down stops only ShowWrapProcessThread.
                            Module_TransScaleCurve.ShowWholeMotherLineIndexProcessThread = New Thread(AddressOf Module_TransScaleCurve.ShowWrapProcessSub)
                            ' The apartment state must be set before Start, because .NET does not
                            ' allow it to be changed once the thread is running.
                            Module_TransScaleCurve.ShowWholeMotherLineIndexProcessThread.SetApartmentState(ApartmentState.STA)
                            Module_TransScaleCurve.ShowWholeMotherLineIndexProcessThread.Priority = ThreadPriority.Normal
                            Module_TransScaleCurve.ShowWholeMotherLineIndexProcessThread.Start()
                        End If
                        ' -1 means nothing has been collected yet. The list is trimmed to this
                        ' count after sorting and then handed to the update manager.
                        TheDeleteIndex = -1
                        ' Objects collected here are deleted together through the update manager
                        ' at the end of this block.
                        ReDim TheDeleteObj(TheDeleteCurveCount)

                        Dim theMarkOfPath As NXOpen.Session.UndoMarkId
                        ' This invisible mark is what the final DoUpdate uses when it deletes the
                        ' objects gathered in TheDeleteObj.
                        theMarkOfPath = gate.TheSess.SetUndoMark(NXOpen.Session.MarkVisibility.Invisible, "残留的点")

                        Dim tempPoint1(2) As Double
                        Dim tempPoint2(2) As Double
                        Dim tempDist, LenMaxCurve, TheWholeMaxLen, TempAllLen As Double
                        Dim TempMaxMotherCurveIndex As Integer
                        TheWholeMaxLen = 0
                        LenMaxCurve = 0
                        TempAllLen = 0
                        tempDist = 0
                        TempMaxMotherCurveIndex = 0
                        Dim TheCenterPointBase(2) As Double
                        TheCenterPointBase(0) = NXCAMSetup.xCenterPoint
                        TheCenterPointBase(1) = NXCAMSetup.yCenterPoint
                        ' The sort center combines the setup center's X and Y with that height, so
                        ' every ring lies in one WCS plane.
                        TheCenterPointBase(2) = TempMinArr(2)

                        For i = 0 To WholeTempCurveNum
                            Module_TransScaleCurve.ProgressWrapTotalIndex = Module_TransScaleCurve.ProgressWrapTotalIndex + 1    '进展状态条

                            ' The original start point is saved before it is overwritten with a
                            ' sort reference point. The start-point loop further down restores it,
                            ' so only the sort keys see the moved point.
                            CamDriveCurveObjStruct(i).StartPtForRad_X = CamDriveCurveObjStruct(i).StartPoint(0)    '保存原先的起始点，作为计算半径的参考点
                            CamDriveCurveObjStruct(i).StartPtForRad_Y = CamDriveCurveObjStruct(i).StartPoint(1)
                            CamDriveCurveObjStruct(i).StartPtForRad_Z = CamDriveCurveObjStruct(i).StartPoint(2)
                            ' CurveIndex is the last curve index of the string, so a string of
                            ' three curves runs j from 0 to 2.
                            For j = 0 To CamDriveCurveObjStruct(i).CurveIndex
                                Call Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(j), 0, tempPoint1)
                                Call Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(j), 1, tempPoint2)
                                Call Comput.MapACS_to_WCS(tempPoint1)
                                Call Comput.MapACS_to_WCS(tempPoint2)
                                ' Segment length here is the 2D chord from start to end in WCS,
                                ' not the arc length. A closed curve therefore measures close to
                                ' zero.
                                tempDist = Comput.Dist_2D_OfTwoPt(tempPoint1, tempPoint2)
                                ' The very first curve seeds the global maximum, so string totals
                                ' are compared against a real length rather than 0.
                                If i = 0 And j = 0 Then
                                    TheWholeMaxLen = tempDist    '赋初值
                                    LenMaxCurve = tempDist
                                    TempMaxMotherCurveIndex = 0
                                End If
                                ' Each string restarts its chord total and its longest segment.
                                ' With chords 3, 5 and 5, the total is 13, MaxSegmentLen is 5 and
                                ' CurveMaxLenIndex is 1, because the strict comparison keeps the
                                ' earlier of two equal lengths.
                                If j = 0 Then
                                    TempAllLen = tempDist
                                    MaxSegmentLen = tempDist
                                    CamDriveCurveObjStruct(i).CurveMaxLenIndex = 0
                                Else
                                    TempAllLen = TempAllLen + tempDist
                                    If MaxSegmentLen < tempDist Then
                                        MaxSegmentLen = tempDist
                                        CamDriveCurveObjStruct(i).CurveMaxLenIndex = j
                                    End If
                                End If
                            Next j
                            ' The longest string by total chord length becomes the mother string
                            ' for the discrete rings.
                            If TheWholeMaxLen < TempAllLen Then
                                ' The comparison is strict, so equal totals keep the earlier
                                ' string. For example, totals of 13, 20 and 20 choose string 1 as
                                ' the mother.
                                TheWholeMaxLen = TempAllLen
                                TempMaxMotherCurveIndex = i
                            End If
                            ' String 0 seeds the minimum of the per-string maxima.
                            If i = 0 Then
                                MinSegmentLen = MaxSegmentLen
                            Else
                                ' The smallest "longest segment" over all strings sets the sort
                                ' step below.
                                If MinSegmentLen > MaxSegmentLen Then      '统计最短的曲线，作为完全切分的首选单段参考轮廓
                                    MinSegmentLen = MaxSegmentLen
                                End If
                            End If
                            If LenMaxCurve > tempDist Then          '统计最短的单段曲线长度
                                LenMaxCurve = tempDist
                            End If

                        Next i
                        '以下为设置基准长度
                        LenMaxCurve = 0.95 * MinSegmentLen

                        ' The ring step is 95% of the smallest longest-segment, but never below
                        ' WholeCurveSegmentMinLen. For example, a minimum of 4 gives 3.8; with a
                        ' floor of 5 the step becomes 5.
                        If LenMaxCurve < NXCAMSetup.WholeCurveSegmentMinLen Then
                            LenMaxCurve = NXCAMSetup.WholeCurveSegmentMinLen
                        End If

                        '以下进行全新切分
                        Module_TransScaleCurve.ProgressWrapMessage = "正在根据最短曲线长度，创建系列离散圆弧..."
                        ' The progress index is reset to -1 for the ring-building stage that
                        ' follows.
                        Module_TransScaleCurve.ProgressWrapTotalIndex = -1
                        ' The loop below reads the TheSingleBoundaryExact* values and relies on
                        ' them matching this mother string and step.
                        GetSingleBoundaryIndexDataByBaseCurve(CamDriveCurveObjStruct(TempMaxMotherCurveIndex).CurvTag, CamDriveCurveObjStruct(TempMaxMotherCurveIndex).CurveIndex, CamDriveCurveObjStruct(TempMaxMotherCurveIndex).StartPoint, CamDriveCurveObjStruct(TempMaxMotherCurveIndex).EndPoint, LenMaxCurve, TheCenterPointBase)

                        Dim BasePointForSort(2) As Double
                        ' Set by the intersection call to tell whether the string's longest
                        ' segment met its ring.
                        Dim TempTheGetGlobalPoint As Boolean = False
                        Dim TheGetCenterRefPoint(2) As Double
                        Dim TheAngleToTheCenterRef As Double
                        Dim TheNowCurveGlobalPoint(2) As Double
                        Dim TheNowBaseNum As Integer
                        Dim TheMotherCurveID As Integer = -1  '是否有参考排序的曲线
                        Module_TransScaleCurve.ProgressWrapMessage = "正在为每条线串创建排序参考点..."
                        Module_TransScaleCurve.ProgressWrapTotalIndex = -1
                        Module_TransScaleCurve.ProgressWrapTotalNum = WholeTempCurveNum
                        ' Each string gets a sort reference on the base circle. It is derived from
                        ' where the string's longest segment crosses the ring at its distance from
                        ' the center.
                        For i = 0 To WholeTempCurveNum
                            Module_TransScaleCurve.ProgressWrapTotalIndex = Module_TransScaleCurve.ProgressWrapTotalIndex + 1             '进度条

                            ' Only the first string whose longest segment carries
                            ' TheReferBaseParentCurve becomes the reference. Later tagged strings
                            ' stay in the list as ordinary strings.
                            If TheMotherCurveID < 0 Then
                                If CType(NXOpen.Utilities.NXObjectManager.Get(CamDriveCurveObjStruct(i).CurvTag(CamDriveCurveObjStruct(i).CurveMaxLenIndex)), NXOpen.NXObject).HasUserAttribute("TheReferBaseParentCurve", NXOpen.NXObject.AttributeType.String, -1) Then
                                    TheMotherCurveID = i
                                End If
                            End If

                            ' The midpoint of the longest segment stays in ACS for the
                            ' intersection call, whose result is mapped afterward. The WCS copy
                            ' below is used only to pick the ring.
                            Call Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(CamDriveCurveObjStruct(i).CurveMaxLenIndex), 0.5, BasePointForSort)
                            TheNowCurveGlobalPoint(0) = BasePointForSort(0)
                            TheNowCurveGlobalPoint(1) = BasePointForSort(1)
                            TheNowCurveGlobalPoint(2) = BasePointForSort(2)
                            Call Comput.MapACS_to_WCS(TheNowCurveGlobalPoint)
                            ' The ring index is the rounded distance divided by the step, minus
                            ' the first stored ring. For example, distance 38 and step 3.8 give
                            ' 10; with a base index of 4 this is ring 6. CInt rounds halves to
                            ' even. Strings falling outside the stored rings keep their original
                            ' start point as sort reference.
                            TheNowBaseNum = CInt(Comput.Dist_2D_OfTwoPt(TheNowCurveGlobalPoint, TheCenterPointBase) / LenMaxCurve) - TheSingleBoundaryExactBaseIndex
                            If TheNowBaseNum < 0 Or TheNowBaseNum > TheSingleBoundaryExactIndex Then
                                Continue For
                            End If
                            ' Strings whose longest segment does not meet that ring keep their
                            ' original start point as sort reference.
                            Call GetIntersectionOfTwoCurves(CamDriveCurveObjStruct(i).CurvTag(CamDriveCurveObjStruct(i).CurveMaxLenIndex), TheSingleBoundaryExactData(TheNowBaseNum).CircleTag, BasePointForSort, BasePointForSort, TheGetCenterRefPoint, TempTheGetGlobalPoint)
                            If TempTheGetGlobalPoint = False Then
                                Continue For
                            End If
                            ' The crossing point is mapped to WCS so its angle is measured about
                            ' the WCS sort center.
                            Call Comput.MapACS_to_WCS(TheGetCenterRefPoint)
                            ' The intersection's angle about the center, plus that ring's stored
                            ' offset, places the string on the single base-radius circle. All
                            ' strings are then compared on one circle, in their angular position
                            ' along the mother string.
                            TheAngleToTheCenterRef = Math.Atan2(TheGetCenterRefPoint(1) - TheCenterPointBase(1), TheGetCenterRefPoint(0) - TheCenterPointBase(0)) + TheSingleBoundaryExactData(TheNowBaseNum).BasePtAngleToNowPt
                            CamDriveCurveObjStruct(i).StartPoint(0) = TheSingleBoundaryExactBaseRadius * Math.Cos(TheAngleToTheCenterRef) + TheCenterPointBase(0)
                            CamDriveCurveObjStruct(i).StartPoint(1) = TheSingleBoundaryExactBaseRadius * Math.Sin(TheAngleToTheCenterRef) + TheCenterPointBase(1)
                            CamDriveCurveObjStruct(i).StartPoint(2) = TheCenterPointBase(2)
                            ' Start points are held in ACS everywhere else in this method, so the
                            ' rebuilt point is mapped back before it replaces the old one.
                            Call Comput.MapWCS_to_ACS(CamDriveCurveObjStruct(i).StartPoint)     '转换为ACS系统，并替换原先的起点坐标值！
                        Next i

                        '删除参考主线串，只保留剩下的线串
                        If TheMotherCurveID >= 0 Then
                            ' The curve count shrinks by that string's curve total (CurveIndex +
                            ' 1), so UG_Curve no longer covers it.
                            NowIndex2 = NowIndex2 - CamDriveCurveObjStruct(TheMotherCurveID).CurveIndex - 1
                            UG_Curve.ugCurveNum = NowIndex2
                            ' The last string is moved into the mother's slot, and the array then
                            ' loses its last entry, so the reference string is never machined. For
                            ' example, with strings 0 to 4 and the mother at 1, string 4 takes
                            ' slot 1. The sort below rebuilds the order this disturbs.
                            Call MoveTwoCurveObject_StructureData(CamDriveCurveObjStruct(WholeTempCurveNum), CamDriveCurveObjStruct(TheMotherCurveID))
                            WholeTempCurveNum = WholeTempCurveNum - 1
                            ReDim Preserve CamDriveCurveObjStruct(WholeTempCurveNum)
                        End If

                        ' Only the circles collected are handed on, as everywhere else the list is deleted.
                        ReDim Preserve TheDeleteObj(TheDeleteIndex)
                        ' The collected helper objects are queued together and removed in one
                        ' update run against the invisible mark.
                        gate.TheSess.UpdateManager.AddObjectsToDeleteList(TheDeleteObj)
                        gate.TheSess.UpdateManager.DoUpdate(theMarkOfPath)
                    End If
                Catch ex As Exception
                    ' The full exception text is shown, and the method then carries on with the
                    ' start-point loop.
                    MsgBox(ex.ToString)
                End Try

                '重新设置曲线的起始点，计算排序用的角度和半径
                For i = 0 To WholeTempCurveNum
                    Call Comput.MoveTwoPt(CamDriveCurveObjStruct(i).StartPoint, TipPtToolAxisArr)
                    ' The sort point is the start point in WCS. After mother sorting, this is the
                    ' rebuilt point on the base circle.
                    Call Comput.MapACS_to_WCS(TipPtToolAxisArr)
                    If NXCAMSetup.DivDriveCurveToSingleCharID = False And OneCharOneOperation = False Then
                        ' Rotating by π minus the start angle moves a point that lies at the start
                        ' angle onto Atan2's ±180° seam. The sorted order therefore begins just
                        ' past the start angle. Per-character modes skip this and get their order
                        ' from the prefix added further down.
                        Call Comput.Rot_z(TipPtToolAxisArr, Math.PI - (NXCAMSetup.ProgramStartAngle * PiDivBy180))
                    End If
                    If NXCAMSetup.WholeCurveFirst = True And NXCAMSetup.Circle_First <> 2 Then
                        CamDriveCurveObjStruct(i).StartPoint(0) = CamDriveCurveObjStruct(i).StartPtForRad_X
                        CamDriveCurveObjStruct(i).StartPoint(1) = CamDriveCurveObjStruct(i).StartPtForRad_Y
                        CamDriveCurveObjStruct(i).StartPoint(2) = CamDriveCurveObjStruct(i).StartPtForRad_Z
                    End If
                    ' The key coordinates are relative to the center and zPoint is 0, so only the
                    ' direction in the XY plane affects the angle.
                    CamDriveCurveObjStruct(i).xPoint = TipPtToolAxisArr(0) - NXCAMSetup.xCenterPoint
                    CamDriveCurveObjStruct(i).yPoint = TipPtToolAxisArr(1) - NXCAMSetup.yCenterPoint
                    CamDriveCurveObjStruct(i).zPoint = 0

                    ' Radius comes from the first curve's start point, measured in WCS XY from the
                    ' center.
                    Call Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(0), 0, TipPtToolAxisArr)
                    Call Comput.MapACS_to_WCS(TipPtToolAxisArr)
                    TipPtToolAxisArr(0) = TipPtToolAxisArr(0) - NXCAMSetup.xCenterPoint
                    TipPtToolAxisArr(1) = TipPtToolAxisArr(1) - NXCAMSetup.yCenterPoint
                    TipPtToolAxisArr(2) = 0
                    ' For example, a start point 3 away from the center in X and 4 away in Y gives
                    ' a radius of 5.
                    CutR = Math.Sqrt((TipPtToolAxisArr(0) * TipPtToolAxisArr(0)) + (TipPtToolAxisArr(1) * TipPtToolAxisArr(1)))

                    ' 100000 minus R turns an ascending sort into outer-to-inner. This only holds
                    ' while every radius stays below 100000; larger radii give negative keys and a
                    ' different width.
                    If NXCAMSetup.Circle_First = 0 AndAlso NXCAMSetup.RightTopStart = True Then
                        CutR = 100000 - CutR          '最大半径减去
                    End If
                    If NXCAMSetup.Circle_First = 1 AndAlso NXCAMSetup.UpToLow = True Then
                        CutR = 100000 - CutR          '最大半径减去
                    End If

                    ' The radius is stored after any flip, so in those modes it is a sort key and
                    ' not a true radius.
                    CamDriveCurveObjStruct(i).Radius = CutR

                    ' The angle, in radians within (-π, π], is taken from the rotated sort point.
                    ' When the rotation ran, it therefore already counts from the start angle.
                    CamDriveCurveObjStruct(i).Angle = Math.Atan2(CamDriveCurveObjStruct(i).yPoint, CamDriveCurveObjStruct(i).xPoint)

                    ' String 0 seeds both extremes.
                    If i = 0 Then
                        MaxAngle = CamDriveCurveObjStruct(i).Angle
                        MinAngle = MaxAngle
                    End If

                    If MaxAngle < CamDriveCurveObjStruct(i).Angle Then
                        MaxAngle = CamDriveCurveObjStruct(i).Angle
                    End If

                    If MinAngle > CamDriveCurveObjStruct(i).Angle Then
                        MinAngle = CamDriveCurveObjStruct(i).Angle
                    End If
                Next i
                ' This half-range is in radians; it is written to the setup file in degrees.
                NowCurveRange = 0.5 * (MaxAngle + MinAngle)    '起点中心偏转角度

                ' Circle_First 2 orders by the manual selection number. Circle_First 0 sorts by
                ' angle and then radius, and Circle_First 1 by radius and then angle.
                If NXCAMSetup.Circle_First = 2 Then
                    For i = 0 To WholeTempCurveNum
                        ' Reset for each string, so a string whose first curve lacks the attribute
                        ' gets the key "A000000000".
                        attrexist = 0
                        ' Only the first curve of a string is checked for the manual number.
                        TheAttributeTitle2 = NXOpen.Utilities.NXObjectManager.Get(CamDriveCurveObjStruct(i).CurvTag(0))

                        If TheAttributeTitle2.HasUserAttribute("TheManuSelectIndexNum_MELBETO1968", NXOpen.NXObject.AttributeType.String, -1) = True Then
                            ' The attribute must hold an integer string. Curves without it get 0
                            ' and sort before all manually numbered ones, even in reversed mode.
                            attrexist = CInt(TheAttributeTitle2.GetUserAttribute("TheManuSelectIndexNum_MELBETO1968", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                            If NXCAMSetup.Manu_Reserve = True Then
                                ' Reversal subtracts from 99999999. For example, index 12 becomes
                                ' 99999987, which still fits the nine-digit key "A099999987".
                                attrexist = ManuTotalNum - attrexist
                            End If
                        End If
                        CamDriveCurveObjStruct(i).Complex_String = "A" + Format(attrexist, JingMingDuStr3)
                    Next i
                Else
                    For i = 0 To WholeTempCurveNum

                        '全部改为360°
                        CamDriveCurveObjStruct(i).Angle = RadianToDegree * (CamDriveCurveObjStruct(i).Angle + PI_2)
                        If NXCAMSetup.Circle_CW = False Then
                            ' For counter-clockwise order the key is mirrored as 3600 minus the
                            ' angle. That reverses the ascending sort and stays positive, since
                            ' the result lies in [3060, 3420).
                            CamDriveCurveObjStruct(i).Angle = 3600 - CamDriveCurveObjStruct(i).Angle
                        End If
                        If NXCAMSetup.Circle_First = 0 Then
                            ' Angle-first key. For example, angle 270.25 and radius 35.5 give
                            ' "A0000270.2500R0000035.50" before the points are replaced.
                            CamDriveCurveObjStruct(i).Complex_String = "A" + Format(CamDriveCurveObjStruct(i).Angle, JingMingDuStr) + "R" + Format(CamDriveCurveObjStruct(i).Radius, JingMingDuStr2)
                        End If

                        If NXCAMSetup.Circle_First = 1 Then
                            ' Radius-first key: strings whose radius text matches fall back to the
                            ' angle. For example, radius 35.5 and angle 270.25 give
                            ' "R0000035.50A0000270.2500" before the point is replaced.
                            CamDriveCurveObjStruct(i).Complex_String = "R" + Format(CamDriveCurveObjStruct(i).Radius, JingMingDuStr2) + "A" + Format(CamDriveCurveObjStruct(i).Angle, JingMingDuStr)
                        End If
                        ' Per-character modes add a prefix only when the first curve carries the
                        ' center-angle attribute. Strings without it keep the plain key and sort
                        ' among the prefixed ones by plain text.
                        If NXCAMSetup.DivDriveCurveToSingleCharID = True Or OneCharOneOperation = True Then
                            TheAttributeTitle2 = NXOpen.Utilities.NXObjectManager.Get(CamDriveCurveObjStruct(i).CurvTag(0))
                            If TheAttributeTitle2.HasUserAttribute("TheSeparateDriveCenterAngle", NXOpen.NXObject.AttributeType.String, -1) = True Then
                                Temp4Title = TheAttributeTitle2.GetUserAttribute("TheSeparateDriveCenterAngle", NXOpen.NXObject.AttributeType.String, -1).StringValue
                                ' In per-character modes the center-angle attribute is put in
                                ' front, so strings group by that text first and by angle and
                                ' radius within each group.
                                CamDriveCurveObjStruct(i).Complex_String = Temp4Title + "_" + CamDriveCurveObjStruct(i).Complex_String
                            End If
                        End If
                        ' Every key pads the part before the point to the same width, so the point
                        ' always sits at the same position and swapping it for "0" keeps the
                        ' string order. For example, "0000270.2500" becomes "000027002500".
                        CamDriveCurveObjStruct(i).Complex_String = CamDriveCurveObjStruct(i).Complex_String.Replace(".", "0")
                    Next i
                End If

                '重新排序
                Call IndexObjByComplexStr(CamDriveCurveObjStruct)

                ' Count of curves copied into the flat list. It starts at -1 so the first copy
                ' lands in slot 0.
                Dim TempTotalClsIndex As Integer = -1
                Dim TempCurveLastIndex As Integer
                Dim TempNxObj As NXOpen.NXObject
                For j = 0 To WholeTempCurveNum
                    ' Last curve index of the sorted string, used to mark the curve that closes
                    ' it.
                    TempCurveLastIndex = CamDriveCurveObjStruct(j).CurveIndex
                    For k = 0 To TempCurveLastIndex
                        ' Only curves with status 3 are copied into the flat list, in sorted
                        ' string order.
                        If gate.ufSess.Obj.AskStatus(CamDriveCurveObjStruct(j).CurvTag(k)) = UFConstants.UF_OBJ_ALIVE Then
                            ' Only live curves take a slot, so the flat list can hold fewer curves
                            ' than the selection if some were deleted meanwhile.
                            TempTotalClsIndex = TempTotalClsIndex + 1
                            UG_Curve.ugCurve(TempTotalClsIndex) = CamDriveCurveObjStruct(j).CurvTag(k)
                            ' The last curve of each string is marked "NoJoined" and all others
                            ' "Joined". Readers of the flat UG_Curve list recover string
                            ' boundaries from this attribute.
                            If k = TempCurveLastIndex Then
                                ModuleCreateInsideLib.TheAttribInfo.StringValue = "NoJoined"
                            Else
                                ModuleCreateInsideLib.TheAttribInfo.StringValue = "Joined"
                            End If
                            TempNxObj = NXOpen.Utilities.NXObjectManager.Get(UG_Curve.ugCurve(TempTotalClsIndex))
                            ' Update.Option.Later defers the model update for each attribute
                            ' write.
                            TempNxObj.SetUserAttribute(ModuleCreateInsideLib.TheAttribInfo, NXOpen.Update.Option.Later)
                            ' This records that a reference curve takes part while mother sorting
                            ' is off, so a warning can be shown at the end.
                            If NXCAMSetup.WholeCurveFirst = False And (NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 2) AndAlso TempNxObj.HasUserAttribute("TheReferBaseParentCurve", NXOpen.NXObject.AttributeType.String, -1) Then
                                ThePosibleReferWarningID = True
                            End If
                        End If
                    Next k
                Next j

                ' Each live curve in the flat list is renamed to an operation name built from its
                ' kind marker, its list index and the cut direction.
                For i = 0 To UG_Curve.ugCurveNum
                    If gate.ufSess.Obj.AskStatus(UG_Curve.ugCurve(i)) = UFConstants.UF_OBJ_ALIVE Then
                        gate.ufSess.Obj.AskName(UG_Curve.ugCurve(i), TempName)
                        LineKindMarker = ""      '清零
                        ' TempOperName is cleared so a name built for one curve never carries over
                        ' to the next.
                        TempOperName = ""
                        ' The tests run in order, so a name matching several markers ends as "LN"
                        ' over "ILN" over "OLN". All three contain "LN", which is what the
                        ' String.Contains checks further down look for.
                        If TempName.ToUpper.Contains(TheNameOutString.ToUpper) Then
                            LineKindMarker = "OLN"
                        End If
                        If TempName.ToUpper.Contains(TheNameInsideString.ToUpper) Then
                            LineKindMarker = "ILN"
                        End If
                        If TempName.ToUpper.Contains(TheNameOpenString.ToUpper) Then
                            LineKindMarker = "LN"
                        End If

                        ' For a closed boundary that clears both opposite sides in cut mode 1,
                        ' outer and inner labels are swapped.
                        If NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.ClearProfile_OppSide = True And NXCAMSetup.BoundaryCutMode = 1 And NXCAMSetup.ClearProfile_Opp2Side = True Then
                            ' In that mode the outer and inner tests run again and override the
                            ' earlier markers, so an outer curve ends as "ILN" and an inner one as
                            ' "OLN". An open-curve name keeps "LN" only if it matches neither
                            ' test.
                            If TempName.ToUpper.Contains(TheNameOutString.ToUpper) Then
                                LineKindMarker = "ILN"
                            End If
                            If TempName.ToUpper.Contains(TheNameInsideString.ToUpper) Then
                                LineKindMarker = "OLN"
                            End If
                        End If
                        ' i is the curve's position in the sorted flat list, so the names also
                        ' record the cutting order.
                        If LineKindMarker <> "" Then
                            If NXCAMSetup.Circle_CW = True Then
                                ' The name is date string + label + curve index + direction. For
                                ' example, index 3, outer, clockwise gives "<date>OLN3_CW".
                                TempOperName = DateStr + LineKindMarker + i.ToString + "_CW"
                            End If
                            If NXCAMSetup.Circle_CW = False Then
                                TempOperName = DateStr + LineKindMarker + i.ToString + "_CCW"
                            End If
                        Else
                            ' These names are compared whole and case-insensitively. The resulting
                            ' "N..._ARC" and "N..._LINE" names contain no "LN", so the operation
                            ' loop does not pick them up.
                            If StrComp(TempName, "_ARC", CompareMethod.Text) = 0 Then
                                TempOperName = DateStr + "N" + i.ToString + "_ARC"
                            End If
                            If StrComp(TempName, "_LINE", CompareMethod.Text) = 0 Then
                                TempOperName = DateStr + "N" + i.ToString + "_LINE"
                            End If
                            If StrComp(TempName, "____", CompareMethod.Text) = 0 Then
                                TempOperName = DateStr + "LN" + i.ToString + "____"
                            End If
                        End If
                        ' The new name replaces the old one, and the operation loops further down
                        ' read only these new names.
                        gate.ufSess.Obj.SetName(UG_Curve.ugCurve(i), TempOperName)
                    End If
                Next i
            End If

            '创建操作是如果操作存在的是否进行替换程序
            If NXCAMSetup.CreatOperManul = False Then
                ' Automatic mode first checks that at least one renamed curve marks an operation
                ' boundary.
                ManuTypeWriteToAttaxisTitle = -1
                ' An AskName failure on one curve is swallowed, and the scan moves on to the next
                ' curve.
                For i = 0 To UG_Curve.ugCurveNum
                    Try
                        gate.ufSess.Obj.AskName(UG_Curve.ugCurve(i), TempName)
                        ' String.Contains is ordinal and case-sensitive whatever Option Compare
                        ' Text says. In automatic mode, if no curve name holds "LN" or "LB",
                        ' nothing is created and the method jumps to its end.
                        If TempName.Contains("LN") Or TempName.Contains("LB") Then
                            ManuTypeWriteToAttaxisTitle = 1
                            Exit For
                        End If
                    Catch ex As Exception
                    End Try
                Next i
                If ManuTypeWriteToAttaxisTitle < 0 Then
                    GoTo EndWithoutCreateOper
                End If
            End If
            ' The navigator is refreshed before the names are searched.
            gate.ufSess.UiOnt.Refresh()
            Dim TheExistOperNameID As Boolean = False
            Dim ugCreateOper As NXOpen.Tag = Nothing
            ' CycleByName continues from the tag it is given. The loop keeps the first object with
            ' this name whose type is 100, or ends with 0 when none is left.
            Do
                ' The search uses ProgramNameBase, the name the manual operation will carry.
                gate.ufSess.Obj.CycleByName(NXCAMSetup.ProgramNameBase, ugCreateOper)
                If ugCreateOper = 0 Then
                    Exit Do
                End If
                gate.ufSess.Obj.AskTypeAndSubtype(ugCreateOper, CurveType, CurveSubType)
                If CurveType = 100 Then
                    Exit Do
                End If
            Loop
            ' These are reset before the manual-mode decision: no operation yet, none chosen and
            ' no old slot recorded.
            IsNumCurve = False
            TheOperationOnlyTest(0) = Nothing
            OpenSideAttachID = False

            ' Only manual runs that are not single-curve, and where an object with this name
            ' exists, reach the replace choice.
            If NXCAMSetup.CreatOperManul = True And ugCreateOper <> 0 And OutPutSingleCurveDrive = False Then
                ' Without the warning setting, an existing object of that name is reused as the
                ' operation without asking (the Else branch).
                If GiveTheReCreateOperWarning = True Then
                    Dim ReplaceDriveType As Integer = 1
                    Call gate.ufSess.Obj.AskTypeAndSubtype(ugCreateOper, CurveType, CurveSubType)
                    ' Subtypes 210 (fixed axis) and 211 (variable axis) offer the
                    ' create/modify/cancel choice. Any other subtype always gets a new operation.
                    If CurveSubType = 210 Or CurveSubType = 211 Then  '固定轴是210
                        Dim ButtonSize As Integer = 3       '增加一个取消按钮
                        Dim TempDeal(0) As String
                        TempDeal(0) = "程序" + NXCAMSetup.ProgramNameBase + "已存在，请做出如下选择："
                        ' Any return other than 1, 2 or 3 leaves ReplaceDriveType at 1, so the
                        ' existing operation is modified.
                        ButtonSize = gate.ShowMultiNXMessage("请选择", TempDeal, 1, "创建全新程序", "修改现有程序", "取消，不做任何改动", True, True, True)
                        Select Case ButtonSize
                            Case 1 '创建全新程序
                                ReplaceDriveType = 2
                            Case 2 '修改现有程序
                                ReplaceDriveType = 1
                            Case 3 '取消，不做任何改动
                                ReplaceDriveType = 0
                                ' TheOperationCancelID records the cancel for code outside this
                                ' method.
                                TheOperationCancelID = True
                        End Select
                    Else
                        ReplaceDriveType = 2
                    End If

                    If ReplaceDriveType = 1 Then
                        ' When an operation is modified in place, its axis kind must match the
                        ' chosen operation type; the operation is not converted.
                        If CurveSubType = 210 And NXCAMSetup.OperationType <> 0 Then  '固定轴是210
                            TheAttribCamOperation = Nothing
                            Call gate.ShowSingleWarningNXMessage("操作类型提示", "现有程序" + NXCAMSetup.ProgramNameBase + "是固定轴程序，在修改状态无法转换为可变轴。请将本软件界面上的操作类型设置为固定轴，或者创建全新操作")
                            Exit Sub
                        End If
                        If CurveSubType = 211 And NXCAMSetup.OperationType = 0 Then '可变轴是211
                            TheAttribCamOperation = Nothing
                            Call gate.ShowSingleWarningNXMessage("操作类型提示", "现有程序" + NXCAMSetup.ProgramNameBase + "是可变轴程序，在修改状态无法转换为固定轴，请将本软件界面上的操作类型设置为可变轴，或者创建全新操作")
                            Exit Sub
                        End If
                        ' The existing operation is kept as it is and gets
                        ' SetFixed3_1ToolAxisParam applied before it is re-attached to the groups.
                        TheOperationOnlyTest(0) = NXOpen.Utilities.NXObjectManager.Get(ugCreateOper)
                        Call SetFixed3_1ToolAxisParam(TheOperationOnlyTest(0))
                        Try
                            ' When an operation is modified in place, it is re-attached to the
                            ' chosen geometry, tool and method groups. Its program group is left
                            ' unchanged.
                            gate.ufSess.Ncgroup.AcceptMember(McsGroup.Tag, ugCreateOper)  '几何体组
                            gate.ufSess.Ncgroup.AcceptMember(ToolGroup.Tag, ugCreateOper)  '刀具组
                            gate.ufSess.Ncgroup.AcceptMember(MthGroup.Tag, ugCreateOper)  '方法组
                        Catch ex As Exception
                            MsgBox("程序的四个视图有错误，请改正后重新创建" + vbCrLf + ex.Message)
                        End Try
                        ' IsNumCurve set here means an operation already exists, so the create
                        ' step further down is skipped.
                        IsNumCurve = True
                    End If
                    If ReplaceDriveType = 2 Then
                        TheExistOperNameID = False
                        ' An existing program group with this name cannot be replaced by an
                        ' operation, so the run stops.
                        gate.ufSess.Ncgroup.IsGroup(ugCreateOper, TheExistOperNameID)
                        If TheExistOperNameID = True Then
                            Call gate.ShowSingleWarningNXMessage("提示", "程序名和已有的程序组名称相同，无法覆盖，请修改程序名！")
                            Exit Sub
                        End If
                        Try
                            Dim ThePositionArrayTemp() As NXOpen.Tag = Nothing    '原先的组员
                            Dim NowPositionNum As Integer = 0
                            Dim OldIDNum As Integer
                            Dim OldIDExistin As Boolean                 '是否有已存在的操作
                            ThePredMemberTag = Nothing   '初始化

                            ' The old operation's program-order parent is kept so the new
                            ' operation can later go back to the same slot.
                            TheOldParentGroup = CType(NXOpen.Utilities.NXObjectManager.Get(ugCreateOper), NXOpen.CAM.Operation).GetParent(NXOpen.CAM.CAMSetup.View.ProgramOrder)
                            OpenSideAttachID = False    '是否已经位于相同组

                            '获取老操作的组的组员
                            gate.ufSess.Ncgroup.AskMemberList(TheOldParentGroup.Tag, NowPositionNum, ThePositionArrayTemp)

                            ' The old position is recorded before the delete so the new operation
                            ' can take its place. If the old operation was first, the member at
                            ' index 1 is the anchor with position 0. Otherwise the member just
                            ' before it is the anchor with position 1. Groups with fewer than two
                            ' members are not restored.
                            If NowPositionNum >= 2 Then
                                OldIDExistin = False
                                ' IsAMember reports whether the old operation is a direct member
                                ' and, if so, its index. In A, X, B the old operation X sits at
                                ' index 1, so A is the anchor with position 1. In X, A, B it sits
                                ' at index 0, so A is the anchor with position 0.
                                gate.ufSess.Ncgroup.IsAMember(TheOldParentGroup.Tag, ugCreateOper, OldIDExistin, OldIDNum)

                                If OldIDExistin = True Then
                                    OpenSideAttachID = True
                                    If OldIDNum = 0 Then
                                        TheNcgroupPosition = 0
                                        Call gate.ufSess.Ncgroup.AskMemberInList(TheOldParentGroup.Tag, 1, ThePredMemberTag)
                                    Else
                                        TheNcgroupPosition = 1
                                        Call gate.ufSess.Ncgroup.AskMemberInList(TheOldParentGroup.Tag, OldIDNum - 1, ThePredMemberTag)
                                    End If
                                Else
                                    OpenSideAttachID = False
                                End If
                            Else
                                OpenSideAttachID = False
                            End If

                            '删除老操作
                            DeleteCamOperation(ugCreateOper)

                            ' The tag is cleared because its object has just been deleted.
                            ugCreateOper = Nothing
                            TheOperationOnlyTest(0) = Nothing
                            ' The replacement is always created in the chosen program group. It
                            ' goes back to the old slot only if that is the group the old
                            ' operation came from.
                            TheOperationOnlyTest(0) = CreateCamOperation(ThisCreateType, NewProgGroup, McsGroup, ToolGroup, MthGroup)
                            IsNumCurve = True
                        Catch ex As Exception
                            ' On failure no slot is restored, and the message shows the full
                            ' exception.
                            OpenSideAttachID = False
                            MsgBox("一级删除报警： " + ex.ToString)
                        End Try
                    End If
                    ' Cancelling leaves renamed curves and attributes as they are. The undo mark
                    ' set above is not rolled back here.
                    If ReplaceDriveType = 0 Then
                        Exit Sub
                    End If
                Else
                    ' Reuse without asking leaves the operation in its current groups; unlike
                    ' modify, no group is reassigned.
                    TheOperationOnlyTest(0) = NXOpen.Utilities.NXObjectManager.Get(ugCreateOper)
                    ' Here only axis type 6 applies SetFixed3_1ToolAxisParam, whereas the modify
                    ' branch above applies it in every case.
                    If NXCAMSetup.VarTaxisType = 6 Then
                        Call SetFixed3_1ToolAxisParam(TheOperationOnlyTest(0))
                    End If
                    IsNumCurve = True
                End If
            End If
            ' The path file is overwritten (append False) in the system ANSI code page. It holds
            ' only the working folder with one trailing backslash.
            FileForOperNameID = New System.IO.StreamWriter(TheVBtoGripPathFile, False, System.Text.Encoding.Default)
            FileForOperNameID.WriteLine(TempOperPath + "\")
            FileForOperNameID.Close()

            ' Each selected part is named NcObj_i after the name is removed from any other object,
            ' so the GRIP program finds exactly one object per name.
            FileForOperNameID = New System.IO.StreamWriter(TempOperPath + "\CAMPartName.txt", False, System.Text.Encoding.Default)

            ' CamSelectedPartNum is the last index, so parts 0 to CamSelectedPartNum are named,
            ' and each name goes into the file in that same order.
            For i = 0 To CamSelectedPartNum
                ThePartNameFinder = Nothing
                Do
                    ' Each cycle continues from the object found last time. The inner loop ends
                    ' once the cycle returns Nothing, after the name has been removed from every
                    ' earlier holder.
                    gate.ufSess.Obj.CycleByName("NcObj_" + i.ToString, ThePartNameFinder)
                    If ThePartNameFinder <> Nothing Then
                        gate.ufSess.Obj.DeleteName(ThePartNameFinder)
                    End If
                Loop Until ThePartNameFinder = Nothing
                ' The selected part takes the name only after all old holders have been cleared.
                gate.ufSess.Obj.SetName(CamSelectedPartObj(i).Tag, "NcObj_" + i.ToString)
                FileForOperNameID.WriteLine("NcObj_" + i.ToString)
            Next i
            ' END_OF_NAME ends both name lists.
            FileForOperNameID.WriteLine("END_OF_NAME")
            FileForOperNameID.Close()

            ' The boundary file lists each boundary curve name in list order. In single-curve mode
            ' each name is followed by four more lines, and END_OF_NAME closes the list.
            FileForOperNameID = New System.IO.StreamWriter(TempOperPath + "\BoundaryName.txt", False, System.Text.Encoding.Default)

            ' OpIDnum counts the curves written to the boundary list and CurveArr, and it is the
            ' setup file's first field. OpLBIDnum numbers the "LB" curves on their own.
            Dim OpIDnum As Integer = 0
            Dim OpLBIDnum As Integer = 0
            ' Starts as True so the first curve in automatic mode resolves an operation name.
            Dim ChangeJustCurveName As Boolean = True
            Dim ManuTypeWriteToAttaxisTitleZ As NXOpen.NXObject = Nothing
            Dim ManuTypeWriteToAttaxisTitleZ2 As String
            Dim TheExistOperTag As NXOpen.Tag = Nothing
            ' CanBeIDNum is the shared suffix counter for duplicate names. TheExistOperNameStr
            ' holds the names seen so far, each preceded by vbLf.
            Dim CanBeIDNum As Integer = 0
            Dim TheExistOperNameStr As String = ""
            Dim OnlyCurveRefPoint(2) As Double
            Dim ToolAxisJustCurveDirection(2) As Double
            Dim TheToolAxisArr(2) As Double
            Dim TheCurveStartTanArr(2) As Double
            Dim OnlyTipRefPoint(2) As Double
            Dim TheEndPointOfOnlyCurve(2) As Double
            Dim TheAngleToReSet As Double
            Dim FirstCurveAng As Double
            Dim ThePeriostiumPt(2) As Double
            Dim ThePeriostiumPtID As Boolean = False
            ' Holds up to 99999 curves (indexes 0 to 99998) for the automatic GRIP program.
            Dim CurveArr(99998) As NXOpen.Curve

            ' In single-curve mode, a base tool-axis tilt is worked out once here and later turned
            ' for each curve.
            If OutPutSingleCurveDrive = True Then
                OnlyCurveRefPoint(0) = 0
                OnlyCurveRefPoint(1) = 0
                OnlyCurveRefPoint(2) = 0
                ' The ACS origin is mapped as the reference point for turning the axis setting
                ' into a WCS direction.
                Call Comput.MapACS_to_WCS(OnlyCurveRefPoint)

                TheEndPointOfOnlyCurve(0) = NXCAMSetup.xToolAxis
                TheEndPointOfOnlyCurve(1) = NXCAMSetup.yToolAxis
                TheEndPointOfOnlyCurve(2) = NXCAMSetup.zToolAxis
                Call Comput.MapACS_to_WCS(TheEndPointOfOnlyCurve)

                ' The direction is taken as the difference of two mapped points, so the frame
                ' translation cancels and only rotation is applied.
                ToolAxisJustCurveDirection(0) = TheEndPointOfOnlyCurve(0) - OnlyCurveRefPoint(0)
                ToolAxisJustCurveDirection(1) = TheEndPointOfOnlyCurve(1) - OnlyCurveRefPoint(1)
                ToolAxisJustCurveDirection(2) = TheEndPointOfOnlyCurve(2) - OnlyCurveRefPoint(2)
                Call Comput.UnitVect(ToolAxisJustCurveDirection)     '单位化

                OnlyTipRefPoint(0) = NXCAMSetup.xToolAxisPt
                OnlyTipRefPoint(1) = NXCAMSetup.yToolAxisPt
                OnlyTipRefPoint(2) = NXCAMSetup.zToolAxisPt
                Call Comput.MapACS_to_WCS(OnlyTipRefPoint)
                ' Only the XY direction of the tool-axis point is kept, so Z is zeroed before the
                ' point is made a unit vector.
                OnlyTipRefPoint(2) = 0

                Call Comput.UnitVect(OnlyTipRefPoint)

                ' The tool-axis tilt from Z is turned into a vector in the XZ plane with the same
                ' tilt. For example, 30° gives (0.5, 0, 0.866).
                FirstCurveAng = Comput.VectAngle(0, 0, 1, ToolAxisJustCurveDirection(0), ToolAxisJustCurveDirection(1), ToolAxisJustCurveDirection(2))
                TheCurveStartTanArr(0) = System.Math.Sin(FirstCurveAng)
                TheCurveStartTanArr(1) = 0
                TheCurveStartTanArr(2) = System.Math.Cos(FirstCurveAng)

                ' This is the angle between the tool axis and the point's XY direction. Above 90
                ' degrees, the two point away from each other.
                TheAngleToReSet = Comput.VectAngle(ToolAxisJustCurveDirection, OnlyTipRefPoint)
                ' If the axis leans away from the tool-axis point's XY direction, the X lean is
                ' mirrored.
                If TheAngleToReSet > (Math.PI / 2) Then
                    TheCurveStartTanArr(0) = -TheCurveStartTanArr(0)
                End If
            End If

            ' Errors in the sub group name check are swallowed, and creation goes on.
            Try
                ' This rejects an existing sub group name before anything is created. Errors in
                ' the check are ignored.
                If NXCAMSetup.CreateSubGroup = True And GiveTheReCreateOperWarning = True Then
                    ' FindCAMProgGroup is treated as a Boolean here; any value other than False
                    ' means the name is already taken.
                    If FindCAMProgGroup(NXCAMSetup.SubGroupName) <> False Then
                        Call gate.ShowSingleWarningNXMessage("提示", "子程序组" + NXCAMSetup.SubGroupName + "已经存在！请修改名称")
                        FileForOperNameID.Close()
                        Exit Sub
                    End If
                End If
            Catch ex As Exception

            End Try
            ' From here on the attribute title is "OperationName", the same title read for each
            ' curve in the loop below.
            ModuleCreateInsideLib.TheAttribInfo.Title = "OperationName"
            ' Every curve of the flat list is visited. Boundary names go to the file, and in
            ' single-curve mode each boundary curve gets its own operation.
            For i = 0 To UG_Curve.ugCurveNum
                Try
                    ' In one-by-one mode the sub group name with the current index is checked
                    ' again for each curve, because the index moves on as groups are made.
                    If NXCAMSetup.CreateSubGroup = True And GiveTheReCreateOperWarning = True Then
                        If NXCAMSetup.OperGroupOneByOne = True Then
                            If FindCAMProgGroup(NXCAMSetup.SubGroupName & NXCAMSetup.SubGroupIndex) <> False Then
                                Call gate.ShowSingleWarningNXMessage("提示", "子程序组" & NXCAMSetup.SubGroupName & NXCAMSetup.SubGroupIndex & "已经存在！请修改名称")
                                FileForOperNameID.Close()
                                Exit Sub
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try
                If gate.ufSess.Obj.AskStatus(UG_Curve.ugCurve(i)) = UFConstants.UF_OBJ_ALIVE Then
                    Try
                        gate.ufSess.Obj.AskTypeAndSubtype(UG_Curve.ugCurve(i), CurveType, CurveSubType)
                        ' Group objects in the list are skipped entirely.
                        If CurveType <> UFConstants.UF_group_type Then
                            gate.ufSess.Obj.AskName(UG_Curve.ugCurve(i), TempName)

                            ' Only the first live non-group curve sets ThePeriostiumPt. The
                            ' projection branch of the setup file can later overwrite it with the
                            ' projection point.
                            If ThePeriostiumPtID = False Then
                                Call Comput.AskCurvePt(UG_Curve.ugCurve(i), 0.5, ThePeriostiumPt)
                                ThePeriostiumPtID = True
                            End If

                            ' In automatic mode the operation name is resolved only for the first
                            ' curve of each block. ChangeJustCurveName turns off after an "LN"
                            ' curve and on again after an "LB" curve.
                            If NXCAMSetup.CreatOperManul = False And ChangeJustCurveName = True Then
                                ' In automatic mode the operation name comes from the curve's
                                ' "OperationName" attribute.
                                ManuTypeWriteToAttaxisTitleZ = NXOpen.Utilities.NXObjectManager.Get(UG_Curve.ugCurve(i))
                                ManuTypeWriteToAttaxisTitleZ2 = "NoneName"

                                Try
                                    ' A missing attribute throws and is caught, so the name
                                    ' becomes "NoneName".
                                    ManuTypeWriteToAttaxisTitleZ2 = ManuTypeWriteToAttaxisTitleZ.GetUserAttribute("OperationName", NXOpen.NXObject.AttributeType.String, -1).StringValue
                                Catch ex As Exception
                                    ManuTypeWriteToAttaxisTitleZ2 = "NoneName"
                                End Try

                                ' Duplicate detection looks for the whole name in the line-joined
                                ' list of names seen so far. The suffix counter is shared by all names.
                                ' For example, names A, A, B, B become A, A_1, B, B_2.
                                If (TheExistOperNameStr + vbLf).Contains(vbLf + ManuTypeWriteToAttaxisTitleZ2 + vbLf) Then   '若曾经已经有了操作名称，则重新命名！
                                    CanBeIDNum = CanBeIDNum + 1
                                    ManuTypeWriteToAttaxisTitleZ2 = ManuTypeWriteToAttaxisTitleZ2 + "_" + CanBeIDNum.ToString
                                    ModuleCreateInsideLib.TheAttribInfo.StringValue = ManuTypeWriteToAttaxisTitleZ2
                                    ManuTypeWriteToAttaxisTitleZ.SetUserAttribute(ModuleCreateInsideLib.TheAttribInfo, NXOpen.Update.Option.Later)
                                End If
                                ' The name, suffixed or not, is added to the seen list so that
                                ' later repeats are caught.
                                TheExistOperNameStr = TheExistOperNameStr + vbLf + ManuTypeWriteToAttaxisTitleZ2

                                ' With a base name set, the name looked up becomes base + "_" +
                                ' name. An empty base leaves the name as it is.
                                If NXCAMSetup.ProgramNameBase <> "" Then
                                    ManuTypeWriteToAttaxisTitleZ2 = NXCAMSetup.ProgramNameBase + "_" + ManuTypeWriteToAttaxisTitleZ2
                                End If
                                TheExistOperTag = Nothing
                                ' The loop stops at the first object with this name that is either
                                ' a group, which aborts the run, or of type 100, which is deleted
                                ' only after the user confirms. Objects of other types are
                                ' skipped.
                                Do
                                    gate.ufSess.Obj.CycleByName(ManuTypeWriteToAttaxisTitleZ2, TheExistOperTag)
                                    If TheExistOperTag = 0 Then
                                        Exit Do
                                    End If
                                    TheExistOperNameID = False
                                    gate.ufSess.Ncgroup.IsGroup(TheExistOperTag, TheExistOperNameID)
                                    If TheExistOperNameID = True Then
                                        Call gate.ShowSingleWarningNXMessage("提示", "已经存在名称为" + ManuTypeWriteToAttaxisTitleZ2 + "的程序组，无法覆盖，请修改命名规则(建议增加名称字符数或修改基本名称)！")
                                        FileForOperNameID.Close()
                                        Exit Sub
                                    End If
                                    gate.ufSess.Obj.AskTypeAndSubtype(TheExistOperTag, CurveType, CurveSubType)
                                    If CurveType = 100 Then
                                        ' Only a return of 1 deletes the old operation. Any other
                                        ' answer closes the boundary file and ends the run.
                                        If gate.ShowSingleYesNoNXMessage("请确认", "已经存在名称为" + ManuTypeWriteToAttaxisTitleZ2 + "的程序，要覆盖吗？") = 1 Then
                                            Try
                                                '若名称相同则用新建立的操作替代老操作
                                                gate.ufSess.Obj.DeleteObject(TheExistOperTag)
                                                Refresh_CAM_UiOnt()
                                            Catch ex As Exception
                                                MsgBox("自动命名删除报警： " + ex.ToString)
                                            End Try
                                        Else
                                            FileForOperNameID.Close()
                                            Exit Sub
                                        End If
                                    End If
                                Loop Until (CurveType = 100 Or TheExistOperNameID = True)
                            End If

                            If OutPutSingleCurveDrive = True Then
                                If NXCAMSetup.AddToolAxis = True Then
                                    ' The curve's midpoint comes back together with a tangent;
                                    ' only the midpoint is used here.
                                    Call AskCurvePtAndTan(UG_Curve.ugCurve(i), 0.5, TheEndPointOfOnlyCurve, ToolAxisJustCurveDirection)
                                    Call Comput.MapACS_to_WCS(TheEndPointOfOnlyCurve)
                                    ' The polar angle is measured about the WCS origin, not about
                                    ' the center setting.
                                    TheAngleToReSet = Math.Atan2(TheEndPointOfOnlyCurve(1), TheEndPointOfOnlyCurve(0))
                                    TheToolAxisArr(0) = TheCurveStartTanArr(0)
                                    TheToolAxisArr(1) = TheCurveStartTanArr(1)
                                    TheToolAxisArr(2) = TheCurveStartTanArr(2)
                                    ' Each curve's axis is the base tilt turned about Z to the
                                    ' polar angle of the curve midpoint, so the lean follows the
                                    ' curve's radial direction.
                                    Call Comput.Rot_z(TheToolAxisArr, TheAngleToReSet)
                                Else
                                    ' Without AddToolAxis, every single-curve operation gets the
                                    ' +Z axis.
                                    TheToolAxisArr(0) = 0
                                    TheToolAxisArr(1) = 0
                                    TheToolAxisArr(2) = 1
                                End If
                            End If

                            ' String.Contains is case-sensitive, so only names holding "LN" in
                            ' capitals count. This covers the "LN", "OLN" and "ILN" names built
                            ' above.
                            If TempName.Contains("LN") Then
                                FileForOperNameID.WriteLine(TempName)
                                CurveArr(OpIDnum) = NXOpen.Utilities.NXObjectManager.Get(UG_Curve.ugCurve(i))
                                OpIDnum = OpIDnum + 1
                                ' After an "LN" curve, later curves reuse the resolved name until
                                ' an "LB" curve turns name resolving back on.
                                ChangeJustCurveName = False
                                If OutPutSingleCurveDrive = True Then
                                    ' Single-curve operations are named ProgramNameBase_i, where i
                                    ' is the curve's index in UG_Curve. The same name is looked up
                                    ' and deleted first so a rerun replaces it.
                                    FileForOperNameID.WriteLine(NXCAMSetup.ProgramNameBase + "_" + i.ToString)
                                    Try
                                        If GiveTheReCreateOperWarning = True Then
                                            Dim TempNcGroupForFind As NXOpen.CAM.NCGroup = Nothing
                                            ' The sub group is looked up by the base name under
                                            ' the program-order root.
                                            Call SearchCamGroupByName(NXCAMSetup.ProgramNameBase, GroupOperRoot, TempNcGroupForFind)
                                            ' The single-curve sub group is named after
                                            ' ProgramNameBase and reused if it already exists.
                                            If TempNcGroupForFind Is Nothing Then
                                                TheSubCAMGroup = NXOpen.Utilities.NXObjectManager.Get(CreateSubGroup(NewProgGroup.Tag, NXCAMSetup.ProgramNameBase, NXCAMSetup.SubGroupIndex, NXCAMSetup.OperGroupOneByOne))
                                            Else
                                                TheSubCAMGroup = TempNcGroupForFind
                                            End If
                                        Else
                                            ' Without sub groups, each single-curve operation goes
                                            ' straight into the chosen program group.
                                            TheSubCAMGroup = NewProgGroup
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    Try
                                        Dim TheNowCheckOperTest As NXOpen.CAM.Operation
                                        TheNowCheckOperTest = Nothing
                                        ' A failed lookup is swallowed, so a name that is not
                                        ' present simply skips the delete.
                                        TheNowCheckOperTest = gate.TheWorkPart.CAMSetup.CAMOperationCollection.FindObject(NXCAMSetup.ProgramNameBase + "_" + i.ToString)
                                        If TheNowCheckOperTest IsNot Nothing Then
                                            Call DeleteCAMObject(TheNowCheckOperTest)
                                            Refresh_CAM_UiOnt()
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    Try
                                        ' Each single-curve operation is created from template set
                                        ' "BoundaryOpen" and type "FIXED-CONTOUR", with its
                                        ' explicit name rather than a default one.
                                        NewOperTest(i) = gate.TheWorkPart.CAMSetup.CAMOperationCollection.Create(TheSubCAMGroup, MthGroup, ToolGroup, McsGroup, "BoundaryOpen", "FIXED-CONTOUR", NXOpen.CAM.OperationCollection.UseDefaultName.False, NXCAMSetup.ProgramNameBase + "_" + i.ToString)
                                        Call SetAllCamOperation(NewOperTest(i), True)
                                        ' The first operation gets cut-parameter set 1, the last
                                        ' gets 3 and the ones between get 2. With a single curve,
                                        ' only set 1 is applied.
                                        If i = 0 Then
                                            If NXCAMSetup.CamParmSwitchOpen = True Then
                                                Call SetSurfaceContourMillingOperationCutParam(gate.TheWorkPart, NewOperTest(i), 1)
                                            End If
                                        Else
                                            If i = UG_Curve.ugCurveNum Then
                                                If NXCAMSetup.CamParmSwitchOpen = True Then
                                                    Call SetSurfaceContourMillingOperationCutParam(gate.TheWorkPart, NewOperTest(i), 3)
                                                End If
                                            Else
                                                If NXCAMSetup.CamParmSwitchOpen = True Then
                                                    Call SetSurfaceContourMillingOperationCutParam(gate.TheWorkPart, NewOperTest(i), 2)
                                                End If
                                            End If
                                        End If
                                    Catch ex As Exception
                                        ' On failure the boundary file is closed and the run ends;
                                        ' operations already created stay in the part.
                                        MsgBox(ex.Message + " --操作" + NXCAMSetup.ProgramNameBase + "_" + i.ToString + " 可能已经存在，请先删除", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "创建单线操作出错提示")
                                        FileForOperNameID.Close()
                                        Exit Sub
                                    End Try
                                    ' In single-curve mode each boundary name is followed by the
                                    ' operation name and the three tool-axis components, one per
                                    ' line.
                                    FileForOperNameID.WriteLine(TheToolAxisArr(0).ToString)
                                    FileForOperNameID.WriteLine(TheToolAxisArr(1).ToString)
                                    FileForOperNameID.WriteLine(TheToolAxisArr(2).ToString)
                                End If
                            End If
                            ' An "LB" curve ends an automatic block and turns name resolving back
                            ' on for the next curve.
                            If TempName.Contains("LB") Then
                                ChangeJustCurveName = True
                                Dim ManuTypeWriteToAttaxisTitleZ3 As NXOpen.Tag = Nothing
                                ' The counter moves on before the lookup, so the first "LB" name
                                ' ends in "_1".
                                OpLBIDnum = OpLBIDnum + 1
                                Do
                                    ' "LB" operations are numbered by their own counter starting
                                    ' at 1. An existing operation with that name is deleted
                                    ' without asking; a group with that name aborts the run.
                                    gate.ufSess.Obj.CycleByName(NXCAMSetup.ProgramNameBase + "_" + OpLBIDnum.ToString, ManuTypeWriteToAttaxisTitleZ3)
                                    If ManuTypeWriteToAttaxisTitleZ3 = 0 Then
                                        Exit Do
                                    End If
                                    TheExistOperNameID = False
                                    gate.ufSess.Ncgroup.IsGroup(ManuTypeWriteToAttaxisTitleZ3, TheExistOperNameID)
                                    If TheExistOperNameID = True Then
                                        Call gate.ShowSingleWarningNXMessage("提示", NXCAMSetup.ProgramNameBase + "_" + OpLBIDnum.ToString + "程序名和已有的程序组名称相同，无法覆盖，请修改程序名！")
                                        FileForOperNameID.Close()
                                        Exit Sub
                                    End If
                                    gate.ufSess.Obj.AskTypeAndSubtype(ManuTypeWriteToAttaxisTitleZ3, CurveType, CurveSubType)
                                    If CurveType = 100 Then
                                        Try
                                            ' Unlike in the "LN" case, the old operation is
                                            ' deleted here without asking.
                                            gate.ufSess.Obj.DeleteObject(ManuTypeWriteToAttaxisTitleZ3)
                                            Refresh_CAM_UiOnt()
                                        Catch ex As Exception
                                            MsgBox("二级删除报警： " + ex.ToString)
                                        End Try
                                    End If
                                Loop Until TheExistOperNameID = True Or CurveType = 100
                                FileForOperNameID.WriteLine(TempName)
                                CurveArr(OpIDnum) = NXOpen.Utilities.NXObjectManager.Get(UG_Curve.ugCurve(i))
                                OpIDnum = OpIDnum + 1
                                If OutPutSingleCurveDrive = True Then
                                    FileForOperNameID.WriteLine(NXCAMSetup.ProgramNameBase + "_" + i.ToString)
                                    Try
                                        '同样为单个操作新建立一个子程序组
                                        If NXCAMSetup.CreateSubGroup = True And GiveTheReCreateOperWarning = True Then
                                            ' Unlike in the "LN" branch, the sub group here is
                                            ' named from SubGroupName and is always created anew.
                                            TheSubCAMGroup = NXOpen.Utilities.NXObjectManager.Get(CreateSubGroup(NewProgGroup.Tag, NXCAMSetup.SubGroupName, NXCAMSetup.SubGroupIndex, NXCAMSetup.OperGroupOneByOne))
                                            ' In one-by-one mode each single-curve operation gets
                                            ' its own sub group, and the index moves on.
                                            If NXCAMSetup.OperGroupOneByOne = True Then
                                                NXCAMSetup.SubGroupIndex = NXCAMSetup.SubGroupIndex + 1
                                            End If
                                        Else
                                            TheSubCAMGroup = NewProgGroup
                                        End If

                                    Catch ex As Exception
                                    End Try
                                    Try
                                        Dim TheNowCheckOperTest As NXOpen.CAM.Operation = Nothing
                                        TheNowCheckOperTest = gate.TheWorkPart.CAMSetup.CAMOperationCollection.FindObject(NXCAMSetup.ProgramNameBase + "_" + i.ToString)
                                        If TheNowCheckOperTest IsNot Nothing Then
                                            Call DeleteCAMObject(TheNowCheckOperTest)
                                            Refresh_CAM_UiOnt()
                                        End If
                                    Catch ex As Exception
                                    End Try

                                    Try
                                        NewOperTest(i) = gate.TheWorkPart.CAMSetup.CAMOperationCollection.Create(TheSubCAMGroup, MthGroup, ToolGroup, McsGroup, "BoundaryOpen", "FIXED-CONTOUR", NXOpen.CAM.OperationCollection.UseDefaultName.False, NXCAMSetup.ProgramNameBase + "_" + i.ToString)
                                        Call SetAllCamOperation(NewOperTest(i), True)
                                        If i = 0 Then
                                            If NXCAMSetup.CamParmSwitchOpen = True Then
                                                Call SetSurfaceContourMillingOperationCutParam(gate.TheWorkPart, NewOperTest(i), 1)
                                            End If
                                        Else
                                            If i = UG_Curve.ugCurveNum Then
                                                If NXCAMSetup.CamParmSwitchOpen = True Then
                                                    Call SetSurfaceContourMillingOperationCutParam(gate.TheWorkPart, NewOperTest(i), 3)
                                                End If
                                            Else
                                                If NXCAMSetup.CamParmSwitchOpen = True Then
                                                    Call SetSurfaceContourMillingOperationCutParam(gate.TheWorkPart, NewOperTest(i), 2)
                                                End If
                                            End If
                                        End If
                                    Catch ex As Exception
                                        MsgBox(ex.Message + " --操作" + NXCAMSetup.ProgramNameBase + "_" + i.ToString + " 可能已经存在，请先删除", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "创建单线操作出错提示")
                                        FileForOperNameID.Close()
                                        Exit Sub
                                    End Try
                                    FileForOperNameID.WriteLine(TheToolAxisArr(0).ToString)
                                    FileForOperNameID.WriteLine(TheToolAxisArr(1).ToString)
                                    FileForOperNameID.WriteLine(TheToolAxisArr(2).ToString)
                                End If

                            End If
                        End If


                    Catch ex As Exception
                        ' A failure on one curve is shown and the loop continues with the next
                        ' curve.
                        MsgBox(ex.ToString)
                        ' The shared tags are cleared after a failure so the next curve starts
                        ' from a clean state.
                        TheExistOperTag = Nothing
                        ugCreateOper = Nothing
                    End Try
                End If
            Next i
            ' END_OF_NAME ends the boundary list in every mode.
            FileForOperNameID.WriteLine("END_OF_NAME")
            FileForOperNameID.Close()

            If OutPutSingleCurveDrive = True Then
                Try
                    ' Only the index one past the current count is checked. An operation left
                    ' there means an earlier run made more single-curve operations than this one
                    ' replaced.
                    If gate.TheWorkPart.CAMSetup.CAMOperationCollection.FindObject(NXCAMSetup.ProgramNameBase + "_" + (UG_Curve.ugCurveNum + 1).ToString) IsNot Nothing Then
                        Call gate.ShowSingleErrorNXMessage("出现严重错误", "上次创建的单线程序没有被全部替换，有可能出现多余的操作，这是严重错误！请立即手动删除全部单线操作，然后重新创建！")
                    End If
                Catch ex As Exception
                End Try
            End If

            ' Manual creation outside single-curve mode makes the operation here if no existing
            ' one was reused or replaced.
            If NXCAMSetup.CreatOperManul = True And OutPutSingleCurveDrive = False Then
                If IsNumCurve = False Then
                    TheOperationOnlyTest(0) = CreateCamOperation(ThisCreateType, NewProgGroup, McsGroup, ToolGroup, MthGroup)
                    ' CreateCamOperation gives Nothing on failure; the checks below look for a
                    ' name clash.
                    If TheOperationOnlyTest(0) Is Nothing Then
                        Dim TheSameNameTag As NXOpen.Tag = Nothing
                        ' Only the first object carrying the base name is examined.
                        gate.ufSess.Obj.CycleByName(NXCAMSetup.ProgramNameBase, TheSameNameTag)  '获取存在的程序名称，然后删除它！
                        TheExistOperNameID = False
                        If TheSameNameTag <> Nothing Then
                            gate.ufSess.Ncgroup.IsGroup(TheSameNameTag, TheExistOperNameID)
                        End If
                        ' The failed create is retried only when the blocking object is a group
                        ' carrying TextBox_Oper. The group is deleted first. Any other name clash
                        ' ends the run.
                        If TheExistOperNameID = True AndAlso CType(NXOpen.Utilities.NXObjectManager.Get(TheSameNameTag), NXOpen.CAM.NCGroup).HasUserAttribute("TextBox_Oper", NXOpen.NXObject.AttributeType.String, -1) = True Then
                            Try
                                gate.ufSess.Obj.DeleteObject(TheSameNameTag)
                                Refresh_CAM_UiOnt()
                            Catch ex As Exception
                                MsgBox("二级删除报警： " + ex.ToString)
                            End Try
                            ' The create is retried once after the group is deleted; a second
                            ' failure ends the run.
                            TheOperationOnlyTest(0) = CreateCamOperation(ThisCreateType, NewProgGroup, McsGroup, ToolGroup, MthGroup)
                            If (TheOperationOnlyTest(0) Is Nothing) Then
                                Call gate.ShowSingleWarningNXMessage("程序无法创建", "创建操作失败！注意是否已有重名操作或者同名程序组，如果问题无法解决，请重关闭并新启动UGNX")
                                Exit Sub
                            End If
                        Else
                            Call gate.ShowSingleWarningNXMessage("程序无法创建", "创建操作失败！注意是否已有重名操作或者同名程序组，如果问题无法解决，请重关闭并新启动UGNX")
                            Exit Sub
                        End If
                    End If
                End If
                ' The recorded slot is reused only when the new operation went into the same
                ' program group the old one came from.
                If OpenSideAttachID = True AndAlso TheOldParentGroup.Tag <> 0 AndAlso NewProgGroup.Tag <> 0 AndAlso TheOldParentGroup.Tag = NewProgGroup.Tag Then
                    '插入进原来的操作组的原先位置
                    Call gate.ufSess.Ncgroup.InsertMember(TheOldParentGroup.Tag, TheOperationOnlyTest(0).Tag, ThePredMemberTag, TheNcgroupPosition)
                End If
            End If

            ' The warning comes after creation, so the operation exists whichever way the user
            ' reads it.
            If NXCAMSetup.WholeCurveFirst = False And (NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 2) And ThePosibleReferWarningID = True Then
                Call gate.ShowSingleWarningNXMessage("提示", "按母线排序已关闭，但是发现有手动设置的参考曲线参与了走刀，请确认生成的刀路是否正确。")
            End If

            ' Manual curve drive (drive flag 2) is configured entirely in this process; no setup
            ' file or GRIP program is used.
            If NXCAMSetup.CreatOperManul = True And NXCAMSetup.DriveTypeFlag = 2 Then
                ' RapidTypeFlag is passed on to the curve-drive setup.
                Call SetSurfaceContourMillingOperationCurveDrive(gate.TheWorkPart, TheOperationOnlyTest(0), RapidTypeFlag)
                If NXCAMSetup.AddToolAxis = True Then
                    TempCurveArr(0) = NXCAMSetup.xToolAxisPt
                    TempCurveArr(1) = NXCAMSetup.yToolAxisPt
                    TempCurveArr(2) = NXCAMSetup.zToolAxisPt

                    TempDirectionArr(0) = NXCAMSetup.xToolAxis
                    TempDirectionArr(1) = NXCAMSetup.yToolAxis
                    TempDirectionArr(2) = NXCAMSetup.zToolAxis

                    TempOrientPoint = New NXOpen.Point3d(TempCurveArr(0), TempCurveArr(1), TempCurveArr(2))
                    TempDirectionToolAxis = New NXOpen.Vector3d(TempDirectionArr(0), TempDirectionArr(1), TempDirectionArr(2))
                    ' Unlike the setup file, the point and vector are used here without ACS/WCS
                    ' mapping.
                    retTempFor = gate.TheWorkPart.Directions.CreateDirection(TempOrientPoint, TempDirectionToolAxis, NXOpen.SmartObject.UpdateOption.AfterModeling)

                    ' The new direction replaces the one held in the shared setup.
                    NXCAMSetup.ToolAxisDirection = retTempFor
                ElseIf NXCAMSetup.OperationType = 1 Then
                    Dim NowTempCurPoi(2) As Double
                    Select Case NXCAMSetup.VarTaxisType
                        Case 2 '是朝向点，需要中间计算
                            NowTempCurPoi(0) = NXCAMSetup.xToolAxisToPoint
                            NowTempCurPoi(1) = NXCAMSetup.yToolAxisToPoint
                            NowTempCurPoi(2) = NXCAMSetup.zToolAxisToPoint
                            ' To-point and from-point axes are stored in ACS.
                            Call Comput.MapWCS_to_ACS(NowTempCurPoi)
                            NXCAMSetup.ToolToPoint3D = New NXOpen.Point3d(NowTempCurPoi(0), NowTempCurPoi(1), NowTempCurPoi(2))

                        Case 3 '是背离点，需要中间计算
                            NowTempCurPoi(0) = NXCAMSetup.xToolAxisFromPoint
                            NowTempCurPoi(1) = NXCAMSetup.yToolAxisFromPoint
                            NowTempCurPoi(2) = NXCAMSetup.zToolAxisFromPoint
                            Call Comput.MapWCS_to_ACS(NowTempCurPoi)
                            NXCAMSetup.ToolFromPoint3D = New NXOpen.Point3d(NowTempCurPoi(0), NowTempCurPoi(1), NowTempCurPoi(2))

                        Case 6 '是Manual手工点
                            ' Manual axes are inserted directly into the operation, using the
                            ' geometry group name.
                            Call InsertToolAxisToCurveDriveOPeration(TheOperationOnlyTest(0), McsGroupName)

                    End Select
                End If

                ' Applied after every axis setting above, so it works with the final values.
                Call SetAllCamOperation(TheOperationOnlyTest(0), True)

                ' Only RapidTypeFlag 0 generates the path here; other values leave the path
                ' ungenerated.
                If RapidTypeFlag = 0 Then
                    gate.TheWorkPart.CAMSetup.GenerateToolPath(TheOperationOnlyTest)
                    If NXCAMSetup.ReserveAfterCreateID And NXCAMSetup.DriveTypeFlag = 1 And Not NXCAMSetup.UseRefernceToolID Then
                        ' Reversal applies only to closed boundaries without a reference tool.
                        ' Replaying afterwards redisplays the reversed path.
                        Call ReserveOperationToolPath(TheOperationOnlyTest)
                        gate.TheWorkPart.CAMSetup.ReplayToolPath(TheOperationOnlyTest)
                    End If
                End If
                If NXCAMSetup.AddNormalDepth = True Then
                    Call SurfaceContourTransPrepare(TheOperationOnlyTest(0))
                End If
                ' The created flag is set even when no path was generated.
                OperationHasBeenCreated = True
                TheAttribCamOperation = TheOperationOnlyTest(0)
                ' The split length is ToolPathSegLen by default. It is the fixed setting when the
                ' tool option is off, and the tool group's attribute when the option is on and the
                ' attribute exists.
                If NXCAMSetup.DivToolPathID = True Then

                    Dim SpliceLength As Double = ToolPathSegLen     '默认拆分长度
                    If NXCAMSetup.DivToolPathUseTool = False Then
                        SpliceLength = NXCAMSetup.DivToolPtahLen
                    Else
                        Dim TheNowUseThreadNCgroup As NXOpen.CAM.NCGroup
                        ' The operation's parent in the machine tool view is its tool group.
                        TheNowUseThreadNCgroup = TheAttribCamOperation.GetParent(NXOpen.CAM.CAMSetup.View.MachineTool)
                        If TheNowUseThreadNCgroup.HasUserAttribute("ToolPathSegmentLength", NXOpen.NXObject.AttributeType.String, -1) = True Then
                            ' Val reads the leading number and ignores the rest. For example,
                            ' "12.5mm" gives 12.5 and "abc" gives 0.
                            SpliceLength = Val(TheNowUseThreadNCgroup.GetUserAttribute("ToolPathSegmentLength", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                        End If
                    End If

                    ' DivToolPathByPathLen also receives the tolerance percentage setting.
                    Call DivToolPathByPathLen(TheAttribCamOperation, SpliceLength, NXCAMSetup.DivToolPathTolPer)
                End If
            Else
                ' The file has no keys; each field is known only by its line position. Adding,
                ' removing or reordering a WriteLine shifts every later field for the GRIP
                ' program.
                FileForOperNameID = New System.IO.StreamWriter(TempOperPath + "\NXCAMSetup.txt", False, System.Text.Encoding.Default)

                ' The count of boundary curves written to the boundary list comes first.
                FileForOperNameID.WriteLine(OpIDnum)
                FileForOperNameID.WriteLine(NXCAMSetup.ProgramNameBase)

                ' The third and fourth fields are always 0.
                FileForOperNameID.WriteLine(0)

                FileForOperNameID.WriteLine(0)

                ' 1 marks a closed boundary (drive flag 1); drive flags 0 and 2 both write 0.
                If NXCAMSetup.DriveTypeFlag = 1 Then
                    FileForOperNameID.WriteLine("1")
                Else
                    FileForOperNameID.WriteLine("0")
                End If
                If NXCAMSetup.BoundaryOn = True Then
                    FileForOperNameID.WriteLine("1")
                Else
                    FileForOperNameID.WriteLine("0")
                End If

                ' The tool name and sizes follow; the diameter is the one read from the tool group
                ' earlier.
                FileForOperNameID.WriteLine(NXCAMSetup.ToolName)
                FileForOperNameID.WriteLine(NXCAMSetup.ToolDiameter)
                FileForOperNameID.WriteLine(NXCAMSetup.ToolRadius)
                FileForOperNameID.WriteLine(NXCAMSetup.ToolLength)
                FileForOperNameID.WriteLine(NXCAMSetup.FlutLength)

                ' The NX base folder, which is also used below to find the GRIP programs.
                FileForOperNameID.WriteLine(gate.The_UGII_BASE_DIR_Path)

                FileForOperNameID.WriteLine(NXCAMSetup.OperationType)

                ' The axis type, the normal direction and the AddToolAxis flag are written with
                ' ToString, so the flag appears as "True" or "False".
                FileForOperNameID.WriteLine(NXCAMSetup.VarTaxisType.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.NormalDirection.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.AddToolAxis.ToString)
                ' With AddToolAxis, the tool axis is mapped to a WCS unit vector the same way as
                ' in single-curve mode. Otherwise +Z is written.
                If NXCAMSetup.AddToolAxis = True Then
                    OnlyCurveRefPoint(0) = 0
                    OnlyCurveRefPoint(1) = 0
                    OnlyCurveRefPoint(2) = 0
                    Call Comput.MapACS_to_WCS(OnlyCurveRefPoint)

                    TheEndPointOfOnlyCurve(0) = NXCAMSetup.xToolAxis
                    TheEndPointOfOnlyCurve(1) = NXCAMSetup.yToolAxis
                    TheEndPointOfOnlyCurve(2) = NXCAMSetup.zToolAxis
                    Call Comput.MapACS_to_WCS(TheEndPointOfOnlyCurve)
                    ToolAxisJustCurveDirection(0) = TheEndPointOfOnlyCurve(0) - OnlyCurveRefPoint(0)
                    ToolAxisJustCurveDirection(1) = TheEndPointOfOnlyCurve(1) - OnlyCurveRefPoint(1)
                    ToolAxisJustCurveDirection(2) = TheEndPointOfOnlyCurve(2) - OnlyCurveRefPoint(2)
                    Call Comput.UnitVect(ToolAxisJustCurveDirection)          '将刀轴向量单位化
                Else
                    ToolAxisJustCurveDirection(0) = 0
                    ToolAxisJustCurveDirection(1) = 0
                    ToolAxisJustCurveDirection(2) = 1
                End If

                FileForOperNameID.WriteLine(ToolAxisJustCurveDirection(0))
                FileForOperNameID.WriteLine(ToolAxisJustCurveDirection(1))
                FileForOperNameID.WriteLine(ToolAxisJustCurveDirection(2))

                If NXCAMSetup.RightTopStart = True Then
                    FileForOperNameID.WriteLine("1")
                Else
                    FileForOperNameID.WriteLine("0")
                End If

                ' The center is written as set, without mapping.
                FileForOperNameID.WriteLine(NXCAMSetup.xCenterPoint.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.yCenterPoint.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.zCenterPoint.ToString)

                ' The middle of the smallest and largest start-point angle, in degrees. For
                ' example, -1.0 and 2.0 rad give 0.5 rad, about 28.65°.
                FileForOperNameID.WriteLine(NowCurveRange * RadianToDegree)
                ' The tool taper and tip angles follow unchanged.
                FileForOperNameID.WriteLine(NXCAMSetup.ToolTaperAngle)
                FileForOperNameID.WriteLine(NXCAMSetup.MillToolTipAngle)

                ' 1 for manual creation and 0 for automatic; the field after it is always 0.
                If NXCAMSetup.CreatOperManul = False Then
                    FileForOperNameID.WriteLine("0")
                Else
                    FileForOperNameID.WriteLine("1")
                End If

                FileForOperNameID.WriteLine("0")

                If NXCAMSetup.CamParmSwitchOpen = True Then
                    FileForOperNameID.WriteLine("1")
                Else
                    FileForOperNameID.WriteLine("0")
                End If

                ' Distances and feed rates follow in a fixed order that the GRIP program reads by
                ' position.
                FileForOperNameID.WriteLine(NXCAMSetup.DistRegionDist.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.DistFirstLastRapid.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.DistRapid.ToString)

                FileForOperNameID.WriteLine(NXCAMSetup.DistEnageRetract.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.ApproachFedratRapid.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.FedratEnage.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.FedratRetract.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.FedratCut.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.CutStepValue_DiaPercent.ToString)

                ' The outer step count, and the -1 side flag written further down, apply only to
                ' one-sided opposite clearing in cut mode 1.
                If NXCAMSetup.BoundaryCutMode = 1 And NXCAMSetup.ClearProfile_OppSide = True And NXCAMSetup.ClearProfile_Opp2Side = False Then
                    FileForOperNameID.WriteLine(NXCAMSetup.CutOutStepNum.ToString)
                Else
                    FileForOperNameID.WriteLine(NXCAMSetup.CutStepNum.ToString)
                End If

                ' The boundary tolerance is followed by the template-boundary flag as 1 or 0.
                FileForOperNameID.WriteLine(NXCAMSetup.ToleranceBoundary.ToString)
                If NXCAMSetup.KeepTeplateOperationBoundary = True Then
                    FileForOperNameID.WriteLine("1")
                Else
                    FileForOperNameID.WriteLine("0")
                End If
                ' The create type the caller passed in, so the GRIP program can make the same kind
                ' of operation.
                FileForOperNameID.WriteLine(ThisCreateType.ToString)
                ' The to-point and from-point are written as set, without mapping, unlike the
                ' projection vector further down.
                FileForOperNameID.WriteLine(NXCAMSetup.xToolAxisToPoint.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.yToolAxisToPoint.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.zToolAxisToPoint.ToString)

                FileForOperNameID.WriteLine(NXCAMSetup.xToolAxisFromPoint.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.yToolAxisFromPoint.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.zToolAxisFromPoint.ToString)

                If NXCAMSetup.ConvenMill = False Then
                    FileForOperNameID.WriteLine("0")
                Else
                    FileForOperNameID.WriteLine("1")
                End If

                FileForOperNameID.WriteLine(NXCAMSetup.TraversalFedratRapid.ToString)
                FileForOperNameID.WriteLine(NXCAMSetup.DepartureFedratRapid.ToString)

                ' The projection vector type comes first, then the vector mapped from ACS to WCS
                ' and made unit length.
                FileForOperNameID.WriteLine(NXCAMSetup.ProjVectType.ToString)
                Dim ProjVectArr(2) As Double
                ProjVectArr(0) = NXCAMSetup.iProjVect
                ProjVectArr(1) = NXCAMSetup.jProjVect
                ProjVectArr(2) = NXCAMSetup.kProjVect
                Call Comput.MapVectACS_to_WCS(ProjVectArr)       '投影向量由ACS 坐标系转换为WCS！
                Call Comput.UnitVect(ProjVectArr)
                FileForOperNameID.WriteLine(ProjVectArr(0).ToString)
                FileForOperNameID.WriteLine(ProjVectArr(1).ToString)
                FileForOperNameID.WriteLine(ProjVectArr(2).ToString)

                If NXCAMSetup.ClearIslandConerID = True Then
                    FileForOperNameID.WriteLine("1")
                Else
                    FileForOperNameID.WriteLine("0")
                End If
                ' One field covers three cases: 0 with a custom or fitted projection (which also
                ' moves the WCS), 1 when Use_3_1_ID is set, and 0 otherwise.
                If NXCAMSetup.ProjVectType = 1 Or NXCAMSetup.ProjVectType = 2 Then   '若是自定义投影向量或者自动拟合向量，才重新定义坐标系
                    FileForOperNameID.WriteLine("0")

                    ' The projection point overwrites ThePeriostiumPt before the WCS is moved.
                    ThePeriostiumPt(0) = NXCAMSetup.xProjPt
                    ThePeriostiumPt(1) = NXCAMSetup.yProjPt
                    ThePeriostiumPt(2) = NXCAMSetup.zProjPt

                    Dim TheAcsCenterTemp(2) As Double
                    TheAcsCenterTemp(0) = NXCAMSetup.xAcsCenterPoint
                    TheAcsCenterTemp(1) = NXCAMSetup.yAcsCenterPoint
                    TheAcsCenterTemp(2) = NXCAMSetup.zAcsCenterPoint
                    ' For custom or fitted projection the WCS is moved here, with its Z set to the
                    ' negated projection vector. This is a side effect that the GRIP run below
                    ' sees.
                    Call gate.SetWcsByZVect(-NXCAMSetup.iProjVect, -NXCAMSetup.jProjVect, -NXCAMSetup.kProjVect, ThePeriostiumPt, TheAcsCenterTemp)
                ElseIf NXCAMSetup.Use_3_1_ID = True Then
                    FileForOperNameID.WriteLine("1")
                Else
                    FileForOperNameID.WriteLine("0")
                End If

                ' -1 marks one-sided opposite clearing in cut mode 1; every other case writes 1.
                If NXCAMSetup.BoundaryCutMode = 1 And NXCAMSetup.ClearProfile_OppSide = True And NXCAMSetup.ClearProfile_Opp2Side = False Then
                    FileForOperNameID.WriteLine("-1")
                Else
                    FileForOperNameID.WriteLine("1")
                End If

                ' The first-cut and stepover feeds follow, and the last field is always 0.
                FileForOperNameID.WriteLine(NXCAMSetup.FedratFirstCut)
                FileForOperNameID.WriteLine(NXCAMSetup.FedratStepCut)

                FileForOperNameID.WriteLine("0")

                ' The setup file is closed before any GRIP program is started.
                FileForOperNameID.Close()

                '运行grx程序
                Try
                    ' The single-curve and manual GRIP programs receive one argument, a zero
                    ' 3-vector.
                    Dim OtherArrStr(0) As Object
                    Dim singleDouble(2) As Double
                    singleDouble(0) = 0
                    singleDouble(1) = 0
                    singleDouble(2) = 0

                    OtherArrStr(0) = singleDouble

                    If OutPutSingleCurveDrive = True Then
                        ' Single-curve mode runs its own GRIP program with the zero-vector
                        ' argument.
                        gate.TheSess.ExecuteGrip(gate.The_UGII_BASE_DIR_Path + "\GALROTEC_Soft\ArcText\ArcText_NC_S.grx", OtherArrStr)
                        OperationHasBeenCreated = True
                    ElseIf NXCAMSetup.CreatOperManul = True Then
                        ' Manual mode runs the manual GRIP program, and TheOperationOnlyTest(0) is
                        ' worked on further below.
                        gate.TheSess.ExecuteGrip(gate.The_UGII_BASE_DIR_Path + "\GALROTEC_Soft\ArcText\arctext_manu.grx", OtherArrStr)
                        OperationHasBeenCreated = True
                    Else
                        ' The automatic GRIP program gets the curve array plus the count as a
                        ' Double. Slots past the count are padded with the first curve.
                        Dim TempObj(1) As Object
                        ' The curve array goes first and the count, as a Double, second.
                        TempObj(0) = CurveArr
                        TempObj(1) = CDbl(OpIDnum)
                        Dim xCount As Integer
                        ' CurveArr has 99999 slots, so more than that many boundary curves do not
                        ' fit.
                        For xCount = OpIDnum To 99998
                            ' For example, with 3 curves, slots 3 to 99998 all repeat curve 0.
                            CurveArr(xCount) = CurveArr(0)
                        Next xCount
                        gate.TheSess.ExecuteGrip(gate.The_UGII_BASE_DIR_Path + "\GALROTEC_Soft\ArcText\ArcText_NC.grx", TempObj)
                        OperationHasBeenCreated = True
                    End If
                Catch ex As Exception
                    ' A GRIP failure is shown and the created flag is not set by that call, but
                    ' the steps below still run.
                    MsgBox(ex.ToString)
                End Try
                If OutPutSingleCurveDrive = True Then

                    '创建全部单线操作的刀路
                    gate.TheWorkPart.CAMSetup.GenerateToolPath(NewOperTest)
                    ' Reversing single-curve paths follows the same closed-boundary rule as
                    ' everywhere else.
                    If NXCAMSetup.ReserveAfterCreateID And NXCAMSetup.DriveTypeFlag = 1 And Not NXCAMSetup.UseRefernceToolID Then
                        Call ReserveOperationToolPath(NewOperTest)
                        gate.TheWorkPart.CAMSetup.ReplayToolPath(NewOperTest)
                    End If
                    OperationHasBeenCreated = True
                    ' The first single-curve operation becomes the shared current operation;
                    ' normal depth and splitting act on it only.
                    TheAttribCamOperation = NewOperTest(0)
                    If NXCAMSetup.AddNormalDepth = True Then
                        Call SurfaceContourTransPrepare(NewOperTest(0))
                    End If
                    If NXCAMSetup.DivToolPathID = True Then
                        Dim SpliceLength As Double = ToolPathSegLen     '默认拆分长度
                        If NXCAMSetup.DivToolPathUseTool = False Then
                            SpliceLength = NXCAMSetup.DivToolPtahLen
                        Else
                            Dim TheNowUseThreadNCgroup As NXOpen.CAM.NCGroup
                            TheNowUseThreadNCgroup = TheAttribCamOperation.GetParent(NXOpen.CAM.CAMSetup.View.MachineTool)
                            If TheNowUseThreadNCgroup.HasUserAttribute("ToolPathSegmentLength", NXOpen.NXObject.AttributeType.String, -1) = True Then
                                SpliceLength = Val(TheNowUseThreadNCgroup.GetUserAttribute("ToolPathSegmentLength", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                            End If
                        End If
                        Call DivToolPathByPathLen(TheAttribCamOperation, SpliceLength, NXCAMSetup.DivToolPathTolPer)

                    End If
                    ' Pending window messages are handled before the method returns.
                    System.Windows.Forms.Application.DoEvents()
                    Exit Sub
                End If
                ' Manual mode finishes TheOperationOnlyTest(0) here: cut parameters, tool axis and
                ' path.
                If NXCAMSetup.CreatOperManul = True Then
                    ' The name is kept because the operation is renamed with a "P_" prefix during
                    ' CLS export and must be given back afterward.
                    Dim TempOperFinalName As String = TheOperationOnlyTest(0).Name

                    If NXCAMSetup.CamParmSwitchOpen = True Then
                        ' RapidTypeFlag doubles as the cut-parameter set number here.
                        Call SetSurfaceContourMillingOperationCutParam(gate.TheWorkPart, TheOperationOnlyTest(0), RapidTypeFlag)
                    End If

                    Call SetAllCamOperation(TheOperationOnlyTest(0), True)
                    ' VB evaluates And before Or, so this reads as (drive 0 or 1, manual axis type
                    ' 6, no fixed axis, variable axis) Or (closed boundary with reference tool).
                    ' The And/Or operators do not short-circuit, so every term is evaluated.
                    If (NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 1) And NXCAMSetup.VarTaxisType = 6 And NXCAMSetup.AddToolAxis = False And NXCAMSetup.OperationType = 1 Or NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID = True Then
                        Try
                            ' The progress fields are set before the thread may start, so it shows
                            ' this message first.
                            Module_TransScaleCurve.ProgressWrapAutoExit = False
                            Module_TransScaleCurve.ProgressWrapMessage = "正在为创建临时刀路做准备..."
                            Module_TransScaleCurve.ProgressWrapTotalIndex = 1
                            Module_TransScaleCurve.ProgressWrapTotalNum = 1
                            ' When ThisMulitiCharID is set, the base values and the thread are
                            ' left as they are.
                            If NXCAMSetup.ThisMulitiCharID = False Then
                                Module_TransScaleCurve.ProgressBaseNumber = 0
                                Module_TransScaleCurve.ProgressBaseIndex = 0
                                '开辟新线程，实时显示进度！
                                If Module_TransScaleCurve.ThreadShowHasBeenStartID = False Then
                                    Module_TransScaleCurve.ThreadShowHasBeenStartID = True
                                    Module_TransScaleCurve.ProgressWrapAutoExit = False
                                    Module_TransScaleCurve.ShowWrapProcessThread = New Thread(AddressOf Module_TransScaleCurve.ShowWrapProcessSub)
                                    Module_TransScaleCurve.ShowWrapProcessThread.SetApartmentState(ApartmentState.STA)
                                    Module_TransScaleCurve.ShowWrapProcessThread.Priority = ThreadPriority.Normal
                                    Module_TransScaleCurve.ShowWrapProcessThread.Start()
                                End If
                            End If
                            ' InsertToolAxisMethod chooses between regenerating from CLS points
                            ' (0) and splitting the CLS into separate operations (1).
                            Dim TheInsertMethod As Integer = NXCAMSetup.InsertToolAxisMethod
                            ' A closed boundary with a reference tool always uses the CLS split
                            ' method.
                            If NXCAMSetup.UseRefernceToolID And NXCAMSetup.DriveTypeFlag = 1 Then
                                TheInsertMethod = 1
                            End If
                            Select Case TheInsertMethod
                                ' Case 0 generates a temporary path, exports it, builds the drive
                                ' from its points and then generates again.
                                Case 0
                                    Module_TransScaleCurve.ProgressWrapMessage = "正在生成临时刀路..."
                                    gate.TheWorkPart.CAMSetup.GenerateToolPath(TheOperationOnlyTest)
                                    If NXCAMSetup.ReserveAfterCreateID And NXCAMSetup.DriveTypeFlag = 1 And Not NXCAMSetup.UseRefernceToolID Then
                                        Call ReserveOperationToolPath(TheOperationOnlyTest)
                                        gate.TheWorkPart.CAMSetup.ReplayToolPath(TheOperationOnlyTest)
                                    End If
                                    ' The pause scales with OneCharOneOperDelay. For example, 2
                                    ' gives 600 ms before the CLS file is written.
                                    Thread.Sleep(CInt(300 * OneCharOneOperDelay))
                                    Module_TransScaleCurve.ProgressWrapMessage = "正在输出临时刀路..."
                                    ' Any old temporary CLS file is removed first so a failed
                                    ' export cannot leave stale points for the next step.
                                    If My.Computer.FileSystem.FileExists(gate.TheSystemTempClsPath + "\tempArcText.cls") = True Then
                                        My.Computer.FileSystem.DeleteFile(gate.TheSystemTempClsPath + "\tempArcText.cls")
                                    End If
                                    gate.TheWorkPart.CAMSetup.OutputClsf(TheOperationOnlyTest, "CLSF_STANDARD", gate.TheSystemTempClsPath + "\tempArcText.cls", 1)
                                    Module_TransScaleCurve.ProgressWrapMessage = "正在提取刀路点..."
                                    ' The cut feed is passed as an Integer; CInt rounds halves to
                                    ' even, so 1200.5 becomes 1200.
                                    Call SetClsPointDriveToOperation(gate.TheSystemTempClsPath + "\tempArcText.cls", CInt(NXCAMSetup.FedratCut), McsGroupName, TheOperationOnlyTest(0))

                                    Module_TransScaleCurve.ProgressWrapMessage = "正在生成最终刀路..."
                                    Module_TransScaleCurve.ProgressWrapTotalIndex = 1
                                    Module_TransScaleCurve.ProgressWrapTotalNum = 1

                                    ' The second generate uses the drive built from the CLS
                                    ' points.
                                    gate.TheWorkPart.CAMSetup.GenerateToolPath(TheOperationOnlyTest)
                                ' Case 1 exports a drive path to CLS, splits it at the cut-feed
                                ' marker, and drives one operation copy per piece.
                                Case 1
                                    Dim TheClsPathArr() As String
                                    Dim TheClsNum As Integer
                                    Dim TheFeedCutValue As Integer
                                    Dim TheClsIndex As Integer
                                    Dim TheDivOperations() As NXOpen.CAM.Operation
                                    Dim TheSingleOperation(0) As NXOpen.CAM.Operation
                                    Dim TheSurfBuilder As NXOpen.CAM.SurfaceContourBuilder

                                    ' Without a reference tool, the drive path comes from this
                                    ' operation on a temporary face. With one, it comes from a
                                    ' corner-clearing planar path.
                                    If Not (NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID) Then
                                        Module_TransScaleCurve.ProgressWrapMessage = "正在创建临时锥面..."
                                        Module_TransScaleCurve.ProgressWrapTotalIndex = 1
                                        Module_TransScaleCurve.ProgressWrapTotalNum = 1
                                        Dim TheRevoFace As NXOpen.Face = Nothing
                                        ' CreateRevoFaceByFaceTangentLine returns the face through
                                        ' TheRevoFace.
                                        Call CreateRevoFaceByFaceTangentLine(McsGroupName, TheRevoFace)
                                        Dim TheGeomParent As NXOpen.CAM.NCGroup
                                        ' The temporary face is put on the nearest ancestor
                                        ' geometry group of subtype 30, climbing toward the root.
                                        ' Nothing changes if the root is reached first.
                                        TheGeomParent = TheOperationOnlyTest(0).GetParent(NXOpen.CAM.CAMSetup.View.Geometry)
                                        ' The climb starts only when the operation is not directly
                                        ' under the geometry root.
                                        If TheGeomParent IsNot GroupGeomRoot Then
                                            gate.ufSess.Obj.AskTypeAndSubtype(TheGeomParent.Tag, CurveType, CurveSubType)
                                            While CurveSubType <> 30
                                                TheGeomParent = TheGeomParent.GetParent()
                                                If TheGeomParent Is GroupGeomRoot Then
                                                    Exit While
                                                End If
                                                gate.ufSess.Obj.AskTypeAndSubtype(TheGeomParent.Tag, CurveType, CurveSubType)
                                                If CurveSubType = 30 Then
                                                    Exit While
                                                End If
                                            End While
                                            ' The subtype is asked again so the test below sees
                                            ' the group where the climb stopped, including the
                                            ' root.
                                            gate.ufSess.Obj.AskTypeAndSubtype(TheGeomParent.Tag, CurveType, CurveSubType)
                                            If CurveSubType = 30 Then
                                                Dim TheOrientGeometry As NXOpen.CAM.OrientGeometry = Nothing
                                                TheOrientGeometry = CType(TheGeomParent, NXOpen.CAM.OrientGeometry)
                                                Try
                                                    ' A failure to swap the face is shown, and the run
                                                    ' goes on with the geometry unchanged.
                                                    Call ChangeOperationPartGeomFace(TheOperationOnlyTest(0), TheOrientGeometry, TheRevoFace)
                                                Catch ex As Exception
                                                    MsgBox(ex.ToString)
                                                End Try
                                            End If
                                        End If
                                        TheOperationReLocatePosition = False
                                        Module_TransScaleCurve.ProgressWrapMessage = "创建驱动刀路..."
                                        ' CLSF output names its TOOL PATH after the operation. The
                                        ' temporary "P_" name makes the exported path match the
                                        ' name given to SpecifyToolPath and
                                        ' CreatePlanCornerClearMill. The original name is restored
                                        ' straight after export.
                                        TheOperationOnlyTest(0).SetName("P_" + TempOperFinalName)
                                        gate.TheWorkPart.CAMSetup.GenerateToolPath(TheOperationOnlyTest)
                                        If NXCAMSetup.ReserveAfterCreateID And NXCAMSetup.DriveTypeFlag = 1 And Not NXCAMSetup.UseRefernceToolID Then
                                            Call ReserveOperationToolPath(TheOperationOnlyTest)
                                            gate.TheWorkPart.CAMSetup.ReplayToolPath(TheOperationOnlyTest)
                                        End If
                                        Module_TransScaleCurve.ProgressWrapMessage = "输出驱动刀路(CLS)..."
                                        If My.Computer.FileSystem.FileExists(gate.TheSystemTempClsPath + "\tempArcText.cls") = True Then
                                            My.Computer.FileSystem.DeleteFile(gate.TheSystemTempClsPath + "\tempArcText.cls")
                                        End If
                                        gate.TheWorkPart.CAMSetup.OutputClsf(TheOperationOnlyTest, "CLSF_STANDARD", gate.TheSystemTempClsPath + "\tempArcText.cls", 1)
                                        TheOperationOnlyTest(0).SetName(TempOperFinalName)
                                        Thread.Sleep(CInt(300 * OneCharOneOperDelay))
                                        ' The temporary face is deleted once the CLS file exists
                                        ' and the name has been given back.
                                        gate.ufSess.Obj.DeleteObject(TheRevoFace.Tag)
                                    Else
                                        Module_TransScaleCurve.ProgressWrapMessage = "创建临时平面铣清根刀路，并输出临时CLS文件..."
                                        ' AutoGetFixedToolAxis works from the geometry group name
                                        ' before the corner-clearing path is built.
                                        Call AutoGetFixedToolAxis(McsGroupName)
                                        ' In multi-character runs that clear the opposite side,
                                        ' outer and inner strings get separate corner-clearing
                                        ' paths. Their CLS files are then merged into one.
                                        If NXCAMSetup.ThisMulitiCharID And NXCAMSetup.UseRefernceToolID And NXCAMSetup.ClearProfile_OppSide Then
                                            Dim TheSubCurveIndex As Integer
                                            Dim TheSubCurveNum As Integer
                                            Dim TheSubCurveStruct() As CurveObject_Structure
                                            Dim TheFirstClsText As String
                                            Dim TheSecondClsText As String

                                            '外侧轮廓
                                            TheSubCurveNum = -1
                                            ' The array is sized for every string, filled with
                                            ' those whose first curve's name holds "OLN", and then
                                            ' trimmed to that count.
                                            ReDim TheSubCurveStruct(WholeTempCurveNum)
                                            For TheSubCurveIndex = 0 To WholeTempCurveNum
                                                If CType(NXOpen.Utilities.NXObjectManager.Get(CamDriveCurveObjStruct(TheSubCurveIndex).CurvTag(0)), NXOpen.Curve).Name.Contains("OLN") Then
                                                    TheSubCurveNum = TheSubCurveNum + 1
                                                    TheSubCurveStruct(TheSubCurveNum) = CamDriveCurveObjStruct(TheSubCurveIndex)
                                                End If
                                            Next TheSubCurveIndex
                                            If TheSubCurveNum >= 0 Then
                                                ReDim Preserve TheSubCurveStruct(TheSubCurveNum)
                                                ' The corner-clearing path is named "P_" plus the
                                                ' final name, so the later SpecifyToolPath call
                                                ' matches it.
                                                Call CreatePlanCornerClearMill(ProgGroupName, McsGroupName, ToolGroupName, MthGroupName, TheSubCurveStruct, TheSubCurveNum, "P_" + TempOperFinalName)
                                            ElseIf System.IO.File.Exists(gate.TheSystemTempClsPath + "\tempArcText.cls") Then
                                                System.IO.File.Delete(gate.TheSystemTempClsPath + "\tempArcText.cls")
                                            End If

                                            '内侧轮廓
                                            ReDim TheSubCurveStruct(WholeTempCurveNum)
                                            TheSubCurveNum = -1
                                            For TheSubCurveIndex = 0 To WholeTempCurveNum
                                                If CType(NXOpen.Utilities.NXObjectManager.Get(CamDriveCurveObjStruct(TheSubCurveIndex).CurvTag(0)), NXOpen.Curve).Name.Contains("ILN") Then
                                                    TheSubCurveNum = TheSubCurveNum + 1
                                                    TheSubCurveStruct(TheSubCurveNum) = CamDriveCurveObjStruct(TheSubCurveIndex)
                                                End If
                                            Next TheSubCurveIndex
                                            If TheSubCurveNum >= 0 Then
                                                ' An empty text means no outer path was found, and
                                                ' the inner file is then used on its own.
                                                TheFirstClsText = ""
                                                If System.IO.File.Exists(gate.TheSystemTempClsPath + "\tempArcText.cls") Then
                                                    ClsReadID = New System.IO.StreamReader(gate.TheSystemTempClsPath + "\tempArcText.cls", System.Text.Encoding.Default)
                                                    TheFirstClsText = ClsReadID.ReadToEnd()
                                                    ClsReadID.Close()
                                                    ' The outer file is deleted after reading so the
                                                    ' inner run writes a fresh one under the same name.
                                                    System.IO.File.Delete(gate.TheSystemTempClsPath + "\tempArcText.cls")
                                                    ' The first file must contain END-OF-PATH. If it
                                                    ' does not, LastIndexOf returns -1 and Remove
                                                    ' throws.
                                                    TheFirstClsText = TheFirstClsText.Remove(TheFirstClsText.LastIndexOf("END-OF-PATH"))
                                                End If
                                                System.Windows.Forms.Application.DoEvents()
                                                ReDim Preserve TheSubCurveStruct(TheSubCurveNum)
                                                ' The inner path goes through the same
                                                ' corner-clearing call and the same temporary file.
                                                Call CreatePlanCornerClearMill(ProgGroupName, McsGroupName, ToolGroupName, MthGroupName, TheSubCurveStruct, TheSubCurveNum, "P_" + TempOperFinalName)
                                                If TheFirstClsText <> "" Then
                                                    '合并内外两侧的刀路文件
                                                    System.Windows.Forms.Application.DoEvents()
                                                    ClsReadID = New System.IO.StreamReader(gate.TheSystemTempClsPath + "\tempArcText.cls", System.Text.Encoding.Default)
                                                    TheSecondClsText = ClsReadID.ReadToEnd()
                                                    ClsReadID.Close()
                                                    System.IO.File.Delete(gate.TheSystemTempClsPath + "\tempArcText.cls")
                                                    ' The second file's TOOL PATH records are turned
                                                    ' into plain text. The first file lost its final
                                                    ' END-OF-PATH above. Together the merged file reads
                                                    ' as one continuous path for the split below.
                                                    TheSecondClsText = TheSecondClsText.Replace("TOOL PATH/", "Melbeto1968NoUsed_")
                                                    System.Windows.Forms.Application.DoEvents()
                                                    ' The merged text replaces the temporary file that
                                                    ' the split below reads.
                                                    FileForOperNameID = New System.IO.StreamWriter(gate.TheSystemTempClsPath + "\tempArcText.cls", False, System.Text.Encoding.Default)
                                                    FileForOperNameID.WriteLine(TheFirstClsText)
                                                    FileForOperNameID.WriteLine(TheSecondClsText)
                                                    FileForOperNameID.Close()
                                                End If
                                            End If
                                        Else
                                            ' Outside the two-sided case, all strings go into one
                                            ' corner-clearing path.
                                            Call CreatePlanCornerClearMill(ProgGroupName, McsGroupName, ToolGroupName, MthGroupName, CamDriveCurveObjStruct, WholeTempCurveNum, "P_" + TempOperFinalName)
                                        End If
                                    End If
                                    Module_TransScaleCurve.ProgressWrapMessage = "对驱动CLS文件补足刀轴、拆分..."
                                    TheClsPathArr = Nothing
                                    TheClsNum = -1
                                    ' The cut feed, rounded to an Integer, marks where the CLS
                                    ' file is cut.
                                    TheFeedCutValue = CInt(NXCAMSetup.FedratCut)
                                    ' The CLS file is split into one file per cut at the cut-feed
                                    ' value. TheClsNum is the last index, or negative when no cut
                                    ' was found; then the operation is deleted.
                                    Call DivClsByCutFedratMarkerValue(gate.TheSystemTempClsPath + "\tempArcText.cls", TheFeedCutValue, TheClsPathArr, TheClsNum)
                                    If TheClsNum < 0 Then
                                        ' With no cut piece there is nothing to drive, so the
                                        ' operation is removed and the run ends.
                                        Call DeleteCAMObject(TheOperationOnlyTest(0))
                                        Refresh_CAM_UiOnt()
                                        Exit Sub
                                    End If
                                    ' More than 351 pieces triggers a prompt. Answering yes leaves
                                    ' the operation as it is and ends the run.
                                    If TheClsNum > 350 Then
                                        ' A return of 1 ends the run with the undivided operation
                                        ' left in place. Any other answer carries on with all
                                        ' pieces.
                                        If gate.ShowSingleYesNoNXMessage("请确认", "刀路中的进退刀数量太多(目前有" + (TheClsNum + 1).ToString + "个)，建议退出，查明原因。确实要退出吗？") = 1 Then
                                            Exit Sub
                                        End If
                                    End If
                                    ' The geometry was swapped only on the temporary-face route,
                                    ' so only that route restores it.
                                    If Not (NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID) Then
                                        Module_TransScaleCurve.ProgressWrapMessage = "复原几何体..."
                                        Module_TransScaleCurve.ProgressWrapTotalIndex = 0
                                        Module_TransScaleCurve.ProgressWrapTotalNum = TheClsNum
                                        Call ClearMyOwnerWorkpieceChangeToNewGeomNcgroup(McsGroupName, TheOperationOnlyTest(0))
                                    End If
                                    ' TheDriveIsClsF_ID is set for code outside this method before
                                    ' the copies are driven from CLS files.
                                    TheDriveIsClsF_ID = True
                                    Module_TransScaleCurve.ProgressWrapMessage = "拆分刀路..."
                                    Module_TransScaleCurve.ProgressWrapTotalIndex = 0
                                    Module_TransScaleCurve.ProgressWrapTotalNum = TheClsNum
                                    ' Sized for TheClsNum + 1 copies, one for each CLS piece.
                                    ReDim TheDivOperations(TheClsNum)
                                    ' TheDivOperations gets TheClsNum + 1 copies, one for each CLS
                                    ' piece, each driven by its own file below.
                                    Call CopyAndPasteOperation(TheOperationOnlyTest(0), TheClsNum, TheDivOperations)
                                    Module_TransScaleCurve.ProgressWrapMessage = "生成最终刀路..."
                                    Module_TransScaleCurve.ProgressWrapTotalIndex = 0
                                    Module_TransScaleCurve.ProgressWrapTotalNum = TheClsNum
                                    TheSurfBuilder = Nothing
                                    For TheClsIndex = 0 To TheClsNum
                                        Module_TransScaleCurve.ProgressWrapTotalIndex = TheClsIndex
                                        ' A separate builder is made for each copy.
                                        TheSurfBuilder = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(TheDivOperations(TheClsIndex))
                                        Dim TheDmTpBuilder As NXOpen.CAM.DmTpBuilder = TheSurfBuilder.DmtpBuilder
                                        ' Each copy switches to drive method 7 with cleanup type 0
                                        ' and reads its own CLS piece.
                                        TheSurfBuilder.SetDriveMethod(7)
                                        TheSurfBuilder.CleanupType = 0
                                        TheDmTpBuilder.SpecifyClsf(TheClsPathArr(TheClsIndex))
                                        ' The same variable-axis test as in the outer condition
                                        ' decides whether the axis is set for each piece.
                                        If (NXCAMSetup.DriveTypeFlag = 0 Or NXCAMSetup.DriveTypeFlag = 1) And NXCAMSetup.VarTaxisType = 6 And Not NXCAMSetup.AddToolAxis And NXCAMSetup.OperationType = 1 Then
                                            If NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID Then
                                                ' With a reference tool on a closed boundary, each
                                                ' piece's axis point and vector are read from its
                                                ' own CLS file at InsertToolAxisAngle.
                                                Call GetClsF_ToolAxisPointAndVect_ByAngle(TheClsPathArr(TheClsIndex), NXCAMSetup.InsertToolAxisAngle, TempCurveArr, TempDirectionArr)
                                                TempOrientPoint = New NXOpen.Point3d(TempCurveArr(0), TempCurveArr(1), TempCurveArr(2))
                                                TempDirectionToolAxis = New NXOpen.Vector3d(TempDirectionArr(0), TempDirectionArr(1), TempDirectionArr(2))
                                                retTempFor = gate.TheWorkPart.Directions.CreateDirection(TempOrientPoint, TempDirectionToolAxis, NXOpen.SmartObject.UpdateOption.AfterModeling)
                                                NXCAMSetup.ToolAxisDirection = retTempFor
                                                Dim TheToolAxisVariable As NXOpen.CAM.ToolAxisVariable = TheSurfBuilder.ToolAxisVariable
                                                ' Axis type 4 is set with a near-zero tilt, zero
                                                ' lead and the newly created direction.
                                                TheToolAxisVariable.ToolAxisType = 4
                                                TheToolAxisVariable.TiltAngle = 0.00000001
                                                TheToolAxisVariable.LeadAngle = 0
                                                TheToolAxisVariable.Vector = NXCAMSetup.ToolAxisDirection
                                            Else
                                                ' Otherwise the copy uses axis type 20.
                                                TheSurfBuilder.ToolAxisVariable.ToolAxisType = 20
                                            End If
                                        End If
                                        ' The tool path name matches the "P_" name given during
                                        ' export.
                                        TheDmTpBuilder.SpecifyToolPath("P_" + TempOperFinalName)
                                        Dim TheCutTolerances As NXOpen.CAM.Inheritable2dLength = TheSurfBuilder.CutParameters.Tolerances
                                        ' Both tolerance values take FaceProfileTolearnce.
                                        TheCutTolerances.Value0 = NXCAMSetup.FaceProfileTolearnce
                                        TheCutTolerances.Value1 = NXCAMSetup.FaceProfileTolearnce
                                        ' A feed of zero or less does not set a value and switches
                                        ' the unit to 3. Only positive settings are written with
                                        ' unit 1.
                                        If NXCAMSetup.FedratCut <= 0 Then
                                            TheSurfBuilder.FeedsBuilder.FeedCutBuilder.Unit = 3
                                        Else
                                            TheSurfBuilder.FeedsBuilder.FeedCutBuilder.Unit = 1
                                            TheSurfBuilder.FeedsBuilder.FeedCutBuilder.Value = NXCAMSetup.FedratCut
                                        End If
                                        ' The first-cut, stepover, engage and retract feeds follow
                                        ' the same rule as the cut feed.
                                        If NXCAMSetup.FedratFirstCut <= 0 Then
                                            TheSurfBuilder.FeedsBuilder.FeedFirstCutBuilder.Unit = 3
                                        Else
                                            TheSurfBuilder.FeedsBuilder.FeedFirstCutBuilder.Unit = 1
                                            TheSurfBuilder.FeedsBuilder.FeedFirstCutBuilder.Value = NXCAMSetup.FedratFirstCut
                                        End If
                                        If NXCAMSetup.FedratStepCut <= 0 Then
                                            TheSurfBuilder.FeedsBuilder.FeedStepoverBuilder.Unit = 3
                                        Else
                                            TheSurfBuilder.FeedsBuilder.FeedStepoverBuilder.Unit = 1
                                            TheSurfBuilder.FeedsBuilder.FeedStepoverBuilder.Value = NXCAMSetup.FedratStepCut
                                        End If
                                        If NXCAMSetup.FedratEnage <= 0 Then
                                            TheSurfBuilder.FeedsBuilder.FeedEngageBuilder.Unit = 3
                                        Else
                                            TheSurfBuilder.FeedsBuilder.FeedEngageBuilder.Unit = 1
                                            TheSurfBuilder.FeedsBuilder.FeedEngageBuilder.Value = NXCAMSetup.FedratEnage
                                        End If
                                        If NXCAMSetup.FedratRetract <= 0 Then
                                            TheSurfBuilder.FeedsBuilder.FeedRetractBuilder.Unit = 3
                                        Else
                                            TheSurfBuilder.FeedsBuilder.FeedRetractBuilder.Unit = 1
                                            TheSurfBuilder.FeedsBuilder.FeedRetractBuilder.Value = NXCAMSetup.FedratRetract
                                        End If
                                        ' Commit writes the builder values into the copy before it
                                        ' is generated.
                                        TheSurfBuilder.Commit()
                                        TheSingleOperation(0) = TheDivOperations(TheClsIndex)
                                        ' Each copy is generated on its own right after commit,
                                        ' before its builder is destroyed.
                                        gate.TheWorkPart.CAMSetup.GenerateToolPath(TheSingleOperation)
                                        ' The pause scales with OneCharOneOperDelay; a factor of 1
                                        ' gives 20 ms per copy.
                                        Thread.Sleep(CInt(20 * OneCharOneOperDelay))
                                        TheSurfBuilder.Destroy()
                                    Next TheClsIndex
                                    ' And binds more tightly than Or, so the replay is skipped in
                                    ' two cases. One is a closed boundary in cut mode 1 with
                                    ' opposite-side clearing; the other is when
                                    ' TheDrive_3_1_Or_SingleChar_ID is set.
                                    If Not (NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.BoundaryCutMode = 1 And NXCAMSetup.ClearProfile_OppSide Or TheDrive_3_1_Or_SingleChar_ID) Then
                                        Dim TheRefreshID As Boolean = True
                                        ' RefreshToolPath is called with False before all copies
                                        ' are replayed, and with TheRefreshID afterward.
                                        Call RefreshToolPath(False, TheRefreshID)
                                        gate.TheWorkPart.CAMSetup.ReplayToolPath(TheDivOperations)
                                        Call RefreshToolPath(TheRefreshID, TheRefreshID)
                                    End If
                            End Select
                        Catch ex As Exception
                            ' Errors anywhere in the temporary path process are shown, and the
                            ' Finally block still runs.
                            MsgBox(ex.ToString)
                        Finally
                            Try
                                If Module_TransScaleCurve.ShowWrapProcessThread IsNot Nothing Then
                                    ' The progress thread is stopped here and its flag cleared so
                                    ' the next run can start it again.
                                    Module_TransScaleCurve.ShowWrapProcessThread.Abort()   '关闭进度线程
                                    Module_TransScaleCurve.ThreadShowHasBeenStartID = False
                                End If
                            Catch ex As Exception
                            End Try
                        End Try
                        ' The temporary corner-clearing operation exists only on the
                        ' reference-tool route.
                        If NXCAMSetup.DriveTypeFlag = 1 And NXCAMSetup.UseRefernceToolID = True Then
                            Dim BakeOperationTempCorner As NXOpen.CAM.Operation = Nothing
                            Try
                                ' A reference-tool run leaves a temporary corner-clearing
                                ' operation with this fixed name. It is deleted once the pieces
                                ' exist.
                                BakeOperationTempCorner = gate.TheWorkPart.CAMSetup.CAMOperationCollection.FindObject("MELBETO1968_TEMP_FOR_CORNER_CLEAR")
                                If BakeOperationTempCorner IsNot Nothing Then
                                    Call DeleteCAMObject(BakeOperationTempCorner)
                                    Refresh_CAM_UiOnt()
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    ElseIf NXCAMSetup.Use_3_1_ID = False And OneCharOneOperation = False And DivStringByDistanceID = False Then
                        gate.TheWorkPart.CAMSetup.GenerateToolPath(TheOperationOnlyTest)
                        If NXCAMSetup.ReserveAfterCreateID And NXCAMSetup.DriveTypeFlag = 1 And Not NXCAMSetup.UseRefernceToolID Then
                            Call ReserveOperationToolPath(TheOperationOnlyTest)
                            gate.TheWorkPart.CAMSetup.ReplayToolPath(TheOperationOnlyTest)
                        End If
                    End If
                    ' Manual mode marks the operation as created whether or not a path was
                    ' generated.
                    OperationHasBeenCreated = True
                    TheAttribCamOperation = TheOperationOnlyTest(0)
                    If NXCAMSetup.AddNormalDepth = True Then
                        Call SurfaceContourTransPrepare(TheOperationOnlyTest(0))
                    End If
                    If NXCAMSetup.DivToolPathID = True Then

                        Dim SpliceLength As Double = ToolPathSegLen     '默认拆分长度
                        If NXCAMSetup.DivToolPathUseTool = False Then
                            SpliceLength = NXCAMSetup.DivToolPtahLen
                        Else
                            Dim TheNowUseThreadNCgroup As NXOpen.CAM.NCGroup
                            TheNowUseThreadNCgroup = TheAttribCamOperation.GetParent(NXOpen.CAM.CAMSetup.View.MachineTool)
                            If TheNowUseThreadNCgroup.HasUserAttribute("ToolPathSegmentLength", NXOpen.NXObject.AttributeType.String, -1) = True Then
                                SpliceLength = Val(TheNowUseThreadNCgroup.GetUserAttribute("ToolPathSegmentLength", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                            End If
                        End If

                        Call DivToolPathByPathLen(TheAttribCamOperation, SpliceLength, NXCAMSetup.DivToolPathTolPer)
                    End If

                    ' Manual mode returns here; the grouping below runs only after the automatic
                    ' GRIP program.
                    System.Windows.Forms.Application.DoEvents()
                    Exit Sub
                End If

                ' The automatic GRIP program must write this list of created operation names.
                ' Without it nothing can be grouped or generated.
                If Not System.IO.File.Exists(TempOperPath + "\OperNameToVB.txt") Then
                    ' Without the name list nothing can be grouped, so the run ends, and any
                    ' operations the GRIP program made stay where it put them.
                    Call gate.ShowSingleErrorNXMessage("出现严重错误", "出现严重错误，请查看本机环境变量中的临时文件路径是否正确。 -- 错误原因：无法创建临时文件： " + TempOperPath + "\OperNameToVB.txt")
                    Exit Sub
                End If

                Try
                    Dim TheOperTag As NXOpen.Tag = Nothing
                    ' Starting capacity of the operation list; further names make it grow one slot
                    ' at a time.
                    Dim TheOperMaxNum As Integer = 5000
                    Dim TheOperIndex As Integer = -1
                    Dim TheOperNameLine As String = ""
                    Dim TheAllOperations(TheOperMaxNum) As NXOpen.CAM.Operation
                    ' Each line of the list names one operation created by the automatic GRIP
                    ' program.
                    ClsReadID = New System.IO.StreamReader(TempOperPath + "\OperNameToVB.txt", System.Text.Encoding.Default)
                    Dim TheSubGroupTag As NXOpen.Tag
                    Dim CanAcceptID As Boolean
                    Dim CanAcceptReason As String

                    Try
                        Group_ProgTag = Nothing
                        TheExistOperNameID = False
                        ' Objects sharing the program group's name are cycled until one is a
                        ' group. If none is found, the run ends.
                        While Not TheExistOperNameID
                            ' The program group is found again by name to get its tag for the UF
                            ' group calls.
                            gate.ufSess.Obj.CycleByName(ProgGroupName, Group_ProgTag)
                            If Group_ProgTag = 0 Then
                                Call gate.ShowSingleWarningNXMessage("错误提示", "程序组名称错误！")
                                Exit Sub
                            End If
                            gate.ufSess.Ncgroup.IsGroup(Group_ProgTag, TheExistOperNameID)
                        End While
                    Catch ex As Exception
                        MsgBox("程序顺序组出现如下错误：" + vbCrLf + ex.Message)
                    End Try
                    ' TheCurrentModeView is restored before the operations are moved.
                    gate.ufSess.UiOnt.SwitchView(TheCurrentModeView)
                    gate.ufSess.UiOnt.Refresh()

                    TheSubGroupTag = Nothing
                    ' Without one-by-one, all operations share one sub group made here. With
                    ' one-by-one, a new sub group is made per operation in the loop. Without sub
                    ' groups, operations go straight into the program group.
                    If NXCAMSetup.CreateSubGroup And GiveTheReCreateOperWarning Then
                        If NXCAMSetup.OperGroupOneByOne = False Then
                            ' One shared sub group is made and placed under the program group.
                            TheSubGroupTag = CreateSubGroup(Group_ProgTag, NXCAMSetup.SubGroupName, NXCAMSetup.SubGroupIndex, False)
                            If TheSubGroupTag <> 0 Then
                                gate.ufSess.Ncgroup.AcceptMember(Group_ProgTag, TheSubGroupTag)
                            End If
                        End If
                    Else
                        TheSubGroupTag = Group_ProgTag
                    End If
                    CanAcceptID = False
                    CanAcceptReason = ""
                    While Not ClsReadID.EndOfStream
                        Try
                            TheOperNameLine = ClsReadID.ReadLine()
                            If TheOperNameLine Is Nothing Then
                                Exit While
                            End If
                            TheOperTag = Nothing
                            ' The cycle stops at the first object with this name that is of type
                            ' 100, or at 0 when there is none.
                            Do
                                gate.ufSess.Obj.CycleByName(TheOperNameLine, TheOperTag)
                                If TheOperTag = 0 Then
                                    Exit Do
                                End If
                                gate.ufSess.Obj.AskTypeAndSubtype(TheOperTag, CurveType, CurveSubType)
                            Loop Until CurveType = 100
                            ' The index moves on for every name read.
                            TheOperIndex = TheOperIndex + 1
                            ' The array starts with 5001 slots and then grows one slot per extra
                            ' operation. It is trimmed to the real count after the loop.
                            If TheOperIndex > TheOperMaxNum Then
                                ReDim Preserve TheAllOperations(TheOperIndex)
                            End If
                            ' The operation object is looked up by name for the combined generate
                            ' below.
                            TheAllOperations(TheOperIndex) = gate.TheWorkPart.CAMSetup.CAMOperationCollection.FindObject(TheOperNameLine)
                            If TheOperTag <> 0 Then
                                Try
                                    ' In one-by-one mode, each operation gets its own new sub
                                    ' group, which is placed under the program group.
                                    If NXCAMSetup.CreateSubGroup And GiveTheReCreateOperWarning AndAlso NXCAMSetup.OperGroupOneByOne Then
                                        TheSubGroupTag = Nothing
                                        TheSubGroupTag = CreateSubGroup(Group_ProgTag, NXCAMSetup.SubGroupName, NXCAMSetup.SubGroupIndex, True)
                                        If TheSubGroupTag <> 0 Then
                                            CanAcceptID = False
                                            ' CanAcceptMember is asked first, so a move that the
                                            ' group refuses is skipped rather than attempted.
                                            gate.ufSess.Ncgroup.CanAcceptMember(Group_ProgTag, TheSubGroupTag, CanAcceptID, CanAcceptReason)
                                            If CanAcceptID Then
                                                gate.ufSess.Ncgroup.AcceptMember(Group_ProgTag, TheSubGroupTag)
                                            End If
                                            ' SubGroupIndex moves on for each sub group made and
                                            ' stays in the shared setup for the next run.
                                            NXCAMSetup.SubGroupIndex = NXCAMSetup.SubGroupIndex + 1
                                        End If
                                    End If
                                    CanAcceptID = False
                                    ' The operation goes into its sub group, or into the program
                                    ' group when there are no sub groups.
                                    gate.ufSess.Ncgroup.CanAcceptMember(TheSubGroupTag, TheOperTag, CanAcceptID, CanAcceptReason)
                                    If CanAcceptID Then
                                        gate.ufSess.Ncgroup.AcceptMember(TheSubGroupTag, TheOperTag)
                                    End If
                                Catch ex As Exception
                                    MsgBox("程序顺序组(源代码位置2)出现如下错误：" + vbCrLf + ex.Message)
                                End Try
                                Try
                                    CanAcceptID = False
                                    ' Geometry, tool and method each have their own Try, so a
                                    ' failure in one still lets the others be set.
                                    gate.ufSess.Ncgroup.CanAcceptMember(McsGroup.Tag, TheOperTag, CanAcceptID, CanAcceptReason)
                                    If CanAcceptID Then
                                        gate.ufSess.Ncgroup.AcceptMember(McsGroup.Tag, TheOperTag)
                                    End If
                                Catch ex As Exception
                                    MsgBox("几何体组出现如下错误：" + vbCrLf + ex.Message)
                                End Try
                                Try
                                    CanAcceptID = False
                                    gate.ufSess.Ncgroup.CanAcceptMember(ToolGroup.Tag, TheOperTag, CanAcceptID, CanAcceptReason)
                                    If CanAcceptID Then
                                        gate.ufSess.Ncgroup.AcceptMember(ToolGroup.Tag, TheOperTag)
                                    End If
                                Catch ex As Exception
                                    MsgBox("机床刀具组出现如下错误：" + vbCrLf + ex.Message)
                                End Try
                                Try
                                    CanAcceptID = False
                                    gate.ufSess.Ncgroup.CanAcceptMember(MthGroup.Tag, TheOperTag, CanAcceptID, CanAcceptReason)
                                    If CanAcceptID Then
                                        gate.ufSess.Ncgroup.AcceptMember(MthGroup.Tag, TheOperTag)
                                    End If
                                Catch ex As Exception
                                    MsgBox("加工方法组出现如下错误：" + vbCrLf + ex.Message)
                                End Try
                                gate.ufSess.UiOnt.SwitchView(TheCurrentModeView)
                            End If
                        Catch ex As Exception
                            MsgBox(ex.ToString)
                            TheOperTag = Nothing
                        End Try
                    End While
                    ' The list is trimmed to the real count; for example, three names give indexes
                    ' 0 to 2.
                    If TheOperIndex < TheOperMaxNum Then
                        ReDim Preserve TheAllOperations(TheOperIndex)
                    End If
                    ' Automatic operations all get cut-parameter set 0, unlike the first, middle
                    ' and last sets used for single-curve operations.
                    If NXCAMSetup.CamParmSwitchOpen = True Then
                        For i = 0 To TheOperIndex
                            ' In automatic mode every operation gets cut-parameter set 0 before
                            ' the combined generate.
                            Call SetSurfaceContourMillingOperationCutParam(gate.TheWorkPart, TheAllOperations(i), 0)
                        Next i
                    End If
                    For i = 0 To TheOperIndex
                        ' Automatic operations get SetAllCamOperation with False, whereas manual
                        ' and single-curve ones get True.
                        Call SetAllCamOperation(TheAllOperations(i), False)
                    Next i
                    ' All operations are generated in one call.
                    gate.TheWorkPart.CAMSetup.GenerateToolPath(TheAllOperations)
                    If NXCAMSetup.AddNormalDepth = True Then
                        ' Normal-depth preparation is applied only to the first operation of the
                        ' list.
                        Call SurfaceContourTransPrepare(TheAllOperations(0))
                    End If
                    ClsReadID.Close()
                    ' Shared tags are cleared so later runs do not pick up values from this one.
                    Group_ProgTag = Nothing
                    CurrentGroupTag = Nothing
                    TheSubGroupTag = Nothing
                    TheExistOperTag = Nothing
                    ugCreateOper = Nothing
                    TheOperTag = Nothing
                    gate.ufSess.UiOnt.SwitchView(TheCurrentModeView)
                    gate.ufSess.UiOnt.Refresh()
                Catch ex As Exception
                    ' Only the exception message is shown before the undo runs.
                    MsgBox(ex.Message)
                    ' Any failure while grouping or generating rolls back to the mark set at the
                    ' start, including curve renaming and attributes. The mark is deleted in every
                    ' case.
                    gate.TheSess.UndoToMark(MarkDriveManu, "UndoMarkThis")
                Finally
                    Call gate.TheSess.DeleteUndoMark(MarkDriveManu, "UndoMarkThis")
                End Try
            End If
        End If

' Automatic mode with no "LN" or "LB" curve jumps here, so OperationHasBeenCreated stays False.
EndWithoutCreateOper:
    End Sub

#End Region

End Module
