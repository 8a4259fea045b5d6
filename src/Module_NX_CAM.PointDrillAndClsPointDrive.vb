' Builds NX CAM operations from prepared data. One routine creates or reuses a DRILLING operation,
' finds the highest WCS Z of the geometry tied to the MCS group's name, passes that Z to
' CreatCamDrillPointInfoFileForGrip and runs the drill_Point GRIP program before generating the
' tool path. The other fills a surface-contour operation's curve-or-point drive with GOTO points
' read from a CLS file. The CLS reader groups those points into runs bounded by FEDRAT lines and
' cuts long runs into overlapping chunks; the drive routine turns each chunk into one section.
' Both routines depend on module-wide state such as gate, NXCAMSetup, the tolerance flags and the
' ProgressWrap counters. Option Compare Text makes string = and <> case-insensitive here, but
' String.StartsWith in the reader is unaffected and stays case-sensitive.
Option Compare Text
Imports System.IO
Imports System.Text
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.CAM
Partial Module Module_NX_CAM

    ''' <summary>
    ''' ProgGroup, MthGroup, ToolGroup and McsGroup become the parents of any operation created
    ''' here. McsGroup's name also picks the geometry whose top Z feeds the drill data, and
    ''' ThisArcTag and ThisArcIndex are passed on unchanged. Every early exit shows a message and
    ''' returns before any tool path is generated.
    ''' </summary>
    Public Sub CreatePointDrillOperation(OperName As String, ProgGroup As NXOpen.CAM.NCGroup, MthGroup As NXOpen.CAM.NCGroup, ToolGroup As NXOpen.CAM.NCGroup, McsGroup As NXOpen.CAM.NCGroup, ThisArcTag() As NXOpen.Tag, ThisArcIndex As Integer)
        Dim ThisNcOper As NXOpen.CAM.Operation = Nothing
        Dim ThisNcOpers(0) As NXOpen.CAM.Operation
        Dim ToolReuseGrp As NXOpen.CAM.NCGroup = Nothing
        Dim DrillToolGrp As NXOpen.CAM.NCGroup = Nothing
        Dim MthReuseGrp As NXOpen.CAM.NCGroup = Nothing
        Dim GeomGrp As NXOpen.CAM.NCGroup = Nothing
        Dim ProgReturnGrp As NXOpen.CAM.NCGroup = Nothing
        Dim NCGrp As NXOpen.CAM.NCGroup = Nothing
        Dim ThisOperProgGrp As NXOpen.CAM.NCGroup = Nothing
        Dim McsReuseGrp As NXOpen.CAM.NCGroup = Nothing
        Dim ThisProgramGrp As NXOpen.CAM.NCGroup = Nothing
        ThisProgramGrp = ProgGroup

        Dim [type] As Integer
        Dim subtype As Integer

        Dim VDiv As Integer
        Dim IDiv As Integer

        ' The UV diagonal of a face is sampled in VDiv steps further down, so 10 steps give 11
        ' sample points.
        VDiv = 10

        If OperName = "" Then
            MsgBox("操作名称不能为空，请修改！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        ' Each of the four CAM views is searched for a group whose name equals OperName. Finding
        ' one shows a message and exits, so the operation name must not match any program,
        ' geometry, machine tool or method group. The program-order root fetched here is reused
        ' below to look up the operation itself.
        ProgReturnGrp = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.ProgramOrder)
        Call SearchCamGroupByName(OperName, ProgReturnGrp, DrillToolGrp)
        If DrillToolGrp IsNot Nothing Then
            MsgBox(OperName & "：程序组不存在，请重新指定！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        NCGrp = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.Geometry)
        Call SearchCamGroupByName(OperName, NCGrp, MthReuseGrp)
        If MthReuseGrp IsNot Nothing Then
            MsgBox(OperName & "：加工几何组不存在，请重新指定！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        ThisOperProgGrp = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.MachineTool)
        Call SearchCamGroupByName(OperName, ThisOperProgGrp, ToolReuseGrp)
        If ToolReuseGrp IsNot Nothing Then
            MsgBox(OperName & "：刀具不存在，请重新指定！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        McsReuseGrp = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.MachineMethod)

        Call SearchCamGroupByName(OperName, McsReuseGrp, GeomGrp)
        If GeomGrp IsNot Nothing Then
            MsgBox(OperName & "：加工方法组不存在，请重新指定！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        ThisNcOper = Nothing
        ' When no operation has this name, ThisNcOper stays Nothing and a new one is created from
        ' the drill_dalbezo type and DRILLING subtype, under the four groups the caller passed in.
        Call SearchCamOperationByName(gate.TheWorkPart, OperName, ProgReturnGrp, ThisNcOper)
        Try
            If ThisNcOper Is Nothing Then
                ThisNcOper = gate.TheWorkPart.CAMSetup.CAMOperationCollection.Create(ThisProgramGrp, MthGroup, ToolGroup, McsGroup, "drill_dalbezo", "DRILLING", NXOpen.CAM.OperationCollection.UseDefaultName.False, OperName)
            Else
                ' An existing operation is kept only when its subtype is 450. With any other
                ' subtype it is deleted after a Yes answer (return value 1) and rebuilt; otherwise
                ' the run stops so the user can choose another name.
                gate.ufSess.Obj.AskTypeAndSubtype(ThisNcOper.Tag, [type], subtype)
                If subtype <> 450 Then

                    If gate.ShowSingleYesNoNXMessage("提示", "程序 " & OperName & " 已经存在，但不是孔加工类型，是否删除已存在的操作？") = 1 Then
                        Call DeleteCAMObject(ThisNcOper)
                        Call Refresh_CAM_UiOnt()
                        ThisNcOper = gate.TheWorkPart.CAMSetup.CAMOperationCollection.Create(ThisProgramGrp, MthGroup, ToolGroup, McsGroup, "drill_dalbezo", "DRILLING", NXOpen.CAM.OperationCollection.UseDefaultName.False, OperName)
                    Else
                        MsgBox("请修改本次操作的名称，然后重新创建！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
                        Exit Sub
                    End If
                Else
                    ' The default of 2 keeps the existing operation and only rewrites its data.
                    ' When GiveTheReCreateOperWarning is on, the dialog returns 1 for the first
                    ' button (new program), 2 for the second (modify current) and 3 for cancel.
                    Dim ReCreateOperation As Integer = 2
                    If GiveTheReCreateOperWarning = True Then
                        ReCreateOperation = gate.ShowMultiNXMessage("请选择", New String() {"程序 " & OperName & " 已经存在，请选择处理方法。" & Chr(13) & Chr(10)}, _
                                                                       NXOpen.UF.UiMessageDialogType.UiMessageWarning, "创建全新程序", "修改当前程序", "取消，不做任何改动", True, True, True)
                    Else
                        ReCreateOperation = 2
                    End If

                    If ReCreateOperation = 3 Then
                        Exit Sub
                    End If
                    If ReCreateOperation = 1 Then
                        Dim PosInGroup As Boolean = False
                        Dim TheInGroupTag As NXOpen.Tag = NXOpen.Tag.Null
                        Dim TheInGroupPosition As UFNcgroup.Position = 1
                        Dim TheInGroup As NXOpen.CAM.NCGroup = Nothing
                        ' The old operation's place in its parent group is read before deletion.
                        ' The new operation is put back at that place only when that parent is
                        ' ProgGroup; otherwise it stays where Create put it.
                        Call GetOldOperationLocationInfo(ThisNcOper, PosInGroup, TheInGroupTag, TheInGroupPosition, TheInGroup)
                        Call DeleteCAMObject(ThisNcOper)
                        Call Refresh_CAM_UiOnt()
                        ThisNcOper = gate.TheWorkPart.CAMSetup.CAMOperationCollection.Create(ThisProgramGrp, MthGroup, ToolGroup, McsGroup, "drill_dalbezo", "DRILLING", NXOpen.CAM.OperationCollection.UseDefaultName.False, OperName)
                        If PosInGroup = True Then
                            ' And evaluates all three tests, so this step relies on
                            ' GetOldOperationLocationInfo supplying TheInGroup whenever it sets
                            ' PosInGroup to True.
                            If TheInGroup.Tag <> 0 And _
                                ProgGroup.Tag <> 0 And _
                                TheInGroup.Tag = ProgGroup.Tag Then
                                Call gate.ufSess.Ncgroup.InsertMember(TheInGroup.Tag, ThisNcOper.Tag, TheInGroupTag, TheInGroupPosition)
                            End If
                        End If
                    End If

                End If

            End If
            '对象初始化
            TheAttribCamOperation = ThisNcOper

            ' Any exception from DeleteOperationTransForm is discarded, so a failure there never
            ' stops the operation from being built.
            Try
                Call DeleteOperationTransForm(ThisNcOper)
            Catch ex As Exception
            End Try

            Dim TempGeomArr(0) As NXOpen.NXObject
            TempGeomArr(0) = Nothing
            ' The code below reads TempGeomArr(0).Tag directly, so this lookup must return an
            ' object for the run to continue; otherwise the outer Catch reports the exception.
            Call GetFaceForGripToDrill(McsGroup.Name, TempGeomArr(0))

            '''''''''''''''''''''''' get drill back plane ''''''''''''''''''''
            Dim PlaneCenter(2) As Double

            ' The starting value of 10 is always replaced below, either by the plane's center Z or
            ' by the highest sampled face Z.
            Dim ZsMax As Double = 10

            gate.ufSess.Obj.AskTypeAndSubtype(TempGeomArr(0).Tag, [type], subtype)

            ' Type 46 is read with AskPlane. Every other object is treated as a face when its
            ' subtype is 2, and otherwise it is cast to Body and its first face is sampled.
            If [type] = 46 Then
                Dim DrillPlaneNormal(2) As Double
                Dim RuleBaseModePoint(2) As Double
                RuleBaseModePoint(0) = 0
                RuleBaseModePoint(1) = 0
                RuleBaseModePoint(2) = 1

                ' The point and normal are mapped into WCS before the checks, so both tests
                ' measure against the WCS Z axis.
                gate.ufSess.Modl.AskPlane(TempGeomArr(0).Tag, PlaneCenter, DrillPlaneNormal)
                Call MapVectACS_to_WCS(DrillPlaneNormal)
                Call MapACS_to_WCS(PlaneCenter)

                ' The warning fires when an X or Y component of the normal survives rounding to 5
                ' decimals. For example, 0.00001 triggers it, while 0.000004 rounds to 0 and
                ' passes.
                If Math.Round(DrillPlaneNormal(0), 5) <> 0 Or Math.Round(DrillPlaneNormal(1), 5) <> 0 Then
                    MsgBox("钻孔平面与侧模底面不平行！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "警告")
                End If

                ' The normal is compared with the WCS +Z direction held in RuleBaseModePoint. An
                ' angle above 90 degrees only warns, and ZsMax is still taken from the plane
                ' center.
                If RadianToDegree * VectAngle(RuleBaseModePoint, DrillPlaneNormal) > 90 Then
                    gate.TheNXOpen_UI.NXMessageBox.Show("警告", NXOpen.NXMessageBox.DialogType.Warning, "平面的方向可能有问题！请仔细审核刀轴方向。")
                End If
                ZsMax = PlaneCenter(2)

            Else
                ' Body type 5602 only produces a warning and never stops the run. Subtype 0 checks
                ' the object's own body type, while subtype 2 first looks up the body that owns
                ' the face.
                If subtype = 0 Then
                    Dim TheBodyType As Integer
                    gate.ufSess.Modl.AskBodyType(TempGeomArr(0).Tag, TheBodyType)
                    If TheBodyType = 5602 Then
                        gate.TheNXOpen_UI.NXMessageBox.Show("刀轴方向可能有误！", NXOpen.NXMessageBox.DialogType.Warning, "加工几何体是片体，刀轴方向有可能出现错误！请仔细审核！建议使用实体表面")
                    End If
                End If

                If subtype = 2 Then
                    Dim TheBodyType As Integer
                    Dim TypeBody As NXOpen.Tag
                    gate.ufSess.Modl.AskFaceBody(TempGeomArr(0).Tag, TypeBody)
                    gate.ufSess.Modl.AskBodyType(TypeBody, TheBodyType)
                    If TheBodyType = 5602 Then
                        gate.TheNXOpen_UI.NXMessageBox.Show("刀轴方向可能有误！", NXOpen.NXMessageBox.DialogType.Warning, "加工几何体是片体，刀轴方向有可能出现错误！请仔细审核！建议使用实体表面")
                    End If
                End If

                Dim TheFaceTag As NXOpen.Tag
                If subtype = 2 Then
                    TheFaceTag = TempGeomArr(0).Tag
                Else
                    ' For a body, only the first face returned by GetFaces is sampled.
                    TheFaceTag = CType(TempGeomArr(0), NXOpen.Body).GetFaces()(0).Tag
                End If

                Dim TempSurfaceUVBox(3) As Double
                Dim Us As Double
                Dim Vs As Double

                ' The face is sampled along the diagonal of its UV box, not over a grid. With u
                ' and v both spanning 0 to 1 and VDiv 10, points are taken at (0,0), (0.1,0.1) and
                ' so on through (1,1), and ZsMax keeps the highest WCS Z among those 11 points.
                gate.ufSess.Modl.AskFaceUvMinmax(TheFaceTag, TempSurfaceUVBox)
                Us = (TempSurfaceUVBox(1) - TempSurfaceUVBox(0)) / VDiv
                Vs = (TempSurfaceUVBox(3) - TempSurfaceUVBox(2)) / VDiv
                For IDiv = 0 To VDiv
                    AskFacePt(TheFaceTag, TempSurfaceUVBox(0) + IDiv * Us, TempSurfaceUVBox(2) + IDiv * Vs, PlaneCenter)

                    Call MapACS_to_WCS(PlaneCenter)
                    If IDiv = 0 Then
                        ZsMax = PlaneCenter(2)
                    Else

                        If ZsMax < PlaneCenter(2) Then ZsMax = PlaneCenter(2)

                    End If
                Next
            End If

            ' ZsMax reaches the GRIP data only through this call, together with the caller's arc
            ' tags and index.
            Call CreatCamDrillPointInfoFileForGrip(OperName, ThisArcTag, ThisArcIndex, ZsMax)



            ' GRIP errors are shown, and the tool path is then not generated.
            Try
                ' The whole TempGeomArr array is passed as the single GRIP argument, so the
                ' program receives the plane, face or body found above.
                Dim GripFuncargs(0) As Object
                GripFuncargs(0) = TempGeomArr
                gate.TheSess.ExecuteGrip(gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\drill_Point.grx", GripFuncargs)
            Catch ex As Exception
                MsgBox(ex.ToString)
                Exit Sub
            End Try

            ThisNcOpers(0) = ThisNcOper
            ' The operation is wrapped in a one-element array because GenerateToolPath takes an
            ' array of operations.
            gate.TheWorkPart.CAMSetup.GenerateToolPath(ThisNcOpers)

            Call gate.ufSess.Param.SetIntValue(ThisNcOper.Tag, 4013, 1)
            Call gate.ufSess.Param.SetDoubleValue(ThisNcOper.Tag, 4005, NXCAMSetup.SpindleSpeed)

            ' SurfaceContourTransPrepare runs only when NXCAMSetup.AddNormalDepth is set, and it
            ' is the last step applied to the generated operation.
            If NXCAMSetup.AddNormalDepth = True Then

                Call SurfaceContourTransPrepare(ThisNcOper)

            End If

            Exit Sub
        Catch ex As Exception
            ' Any exception above is shown as its full text and ends the sub. An operation already
            ' created or rebuilt stays in the part.
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' ThisOperation is opened in a SurfaceContourBuilder set to curve-or-point drive, and its
    ''' feeds are copied from NXCAMSetup. Each point run returned by GetDirvePointFromClsFile then
    ''' becomes one drive section. CutFedratMark picks the FEDRAT value that marks the wanted moves,
    ''' and McsGroupName is used only by the tool-axis step at the end.
    ''' </summary>
    Public Sub SetClsPointDriveToOperation(ClsFile As String, CutFedratMark As Integer, McsGroupName As String, ByRef ThisOperation As NXOpen.CAM.Operation)
        ' These are fallbacks only. They are overwritten by the custom values when
        ' UseCustomTolearnce is set, and otherwise by the modeling distance and angle tolerances.
        Dim ProcessTolearnce As Double = 0.0254
        Dim ProcessAngle As Double = 0.5

        If UseCustomTolearnce = True Then
            ProcessTolearnce = TheLineTolearnce
            ProcessAngle = TheAngleTolearnce
        Else
            gate.ufSess.Modl.AskDistanceTolerance(ProcessTolearnce)
            gate.ufSess.Modl.AskAngleTolerance(ProcessAngle)
        End If

        Dim SurfaceContourBuilder As NXOpen.CAM.SurfaceContourBuilder = Nothing
        SurfaceContourBuilder = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(ThisOperation)
        SurfaceContourBuilder.SetDriveMethod(NXOpen.CAM.SurfaceContourBuilder.DriveMethodTypes.CurveOrPoint)
        SurfaceContourBuilder.CleanupType = NXOpen.CAM.SurfaceContourBuilder.CleanupTypes.None

        ' Any other CurveDriveTolearnceType value leaves the builder's step type as it was.
        Select Case NXCAMSetup.CurveDriveTolearnceType
            Case 0
                SurfaceContourBuilder.DmcurveBuilder.DpmcvStepType = NXOpen.CAM.DmCurveBuilder.DpmcvStepTypes.Tolerance
                SurfaceContourBuilder.DmcurveBuilder.DpmcvStepTolBuilder.Value = NXCAMSetup.CurveDriveTolearnceValue
            Case 1
                SurfaceContourBuilder.DmcurveBuilder.DpmcvStepType = NXOpen.CAM.DmCurveBuilder.DpmcvStepTypes.Number
                SurfaceContourBuilder.DmcurveBuilder.DpmcvNumSegsBuilder.Value = NXCAMSetup.CurveDriveSegmentNum
        End Select

        ' All five feeds follow one rule. A value of zero or below selects Rapid and leaves the
        ' stored value untouched; a positive value is set in per-minute units, so FedratCut 800
        ' gives 800 per minute.
        If NXCAMSetup.FedratCut <= 0.00 Then
            SurfaceContourBuilder.FeedsBuilder.FeedCutBuilder.Unit = NXOpen.CAM.FeedRateUnit.Rapid
        Else
            SurfaceContourBuilder.FeedsBuilder.FeedCutBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            SurfaceContourBuilder.FeedsBuilder.FeedCutBuilder.Value = NXCAMSetup.FedratCut
        End If

        If NXCAMSetup.FedratFirstCut <= 0.00 Then
            SurfaceContourBuilder.FeedsBuilder.FeedFirstCutBuilder.Unit = NXOpen.CAM.FeedRateUnit.Rapid
        Else
            SurfaceContourBuilder.FeedsBuilder.FeedFirstCutBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            SurfaceContourBuilder.FeedsBuilder.FeedFirstCutBuilder.Value = NXCAMSetup.FedratFirstCut
        End If

        If NXCAMSetup.FedratStepCut <= 0.00 Then
            SurfaceContourBuilder.FeedsBuilder.FeedStepoverBuilder.Unit = NXOpen.CAM.FeedRateUnit.Rapid
        Else
            SurfaceContourBuilder.FeedsBuilder.FeedStepoverBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            SurfaceContourBuilder.FeedsBuilder.FeedStepoverBuilder.Value = NXCAMSetup.FedratStepCut
        End If

        If NXCAMSetup.FedratEnage <= 0.00 Then
            SurfaceContourBuilder.FeedsBuilder.FeedEngageBuilder.Unit = NXOpen.CAM.FeedRateUnit.Rapid
        Else
            SurfaceContourBuilder.FeedsBuilder.FeedEngageBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            SurfaceContourBuilder.FeedsBuilder.FeedEngageBuilder.Value = NXCAMSetup.FedratEnage
        End If

        If NXCAMSetup.FedratRetract <= 0.00 Then
            SurfaceContourBuilder.FeedsBuilder.FeedRetractBuilder.Unit = NXOpen.CAM.FeedRateUnit.Rapid
        Else
            SurfaceContourBuilder.FeedsBuilder.FeedRetractBuilder.Unit = NXOpen.CAM.FeedRateUnit.PerMinute
            SurfaceContourBuilder.FeedsBuilder.FeedRetractBuilder.Value = NXCAMSetup.FedratRetract
        End If


        Dim ToolPathStruct() As CAM_PointToolPathStruct = Nothing
        Dim ToolPathNum As Integer = -1
        ' ToolPathNum comes back as the last filled slot, not a count. A value of -1 means no run
        ' was found; the builder is then destroyed without Commit, so the operation keeps its old
        ' drive.
        Call GetDirvePointFromClsFile(ClsFile, CutFedratMark, ToolPathStruct, ToolPathNum)

        If ToolPathNum < 0 Then
            SurfaceContourBuilder.Destroy()
            Exit Sub
        End If

        Dim SectionNum As Integer
        Dim Is_ThreeDimension As Integer
        Dim Point3d As NXOpen.Point3d = New NXOpen.Point3d(0.0, 0.0, 0.0)
        Dim ctr(0) As NXOpen.Point

        Dim TheSections() As NXOpen.Section
        ' Both arrays hold ToolPathNum + 1 entries, one per point run.
        ReDim TheSections(ToolPathNum)
        Dim TheDriveCurveBuilders() As NXOpen.CAM.DriveChainItemBuilder
        ReDim TheDriveCurveBuilders(ToolPathNum)

        Dim mptNXObject1 As NXObject
        mptNXObject1 = Nothing
        Dim rules(0) As SelectionIntentRule
        Dim vector(2) As Double

        ' ProgressWrapTotalIndex is reset here and then counts every point added, across all
        ' sections.
        ProgressWrapMessage = "将刀路点加入到驱动中...   "
        ProgressWrapTotalIndex = 0


        ' Any exception inside these loops is swallowed. Sections built before it are still
        ' committed below, so the operation can end up with a partial drive.
        Try
            For SectionNum = 0 To ToolPathNum
                ' Section tolerances come from ProcessTolearnce. Chaining
                ' uses 95% of it, e.g. 0.01 gives 0.0095.
                TheSections(SectionNum) = gate.TheWorkPart.Sections.CreateSection(0.95 * ProcessTolearnce, ProcessTolearnce, ProcessAngle)
                ' Points are allowed as section members, a run that crosses itself is still
                ' accepted, and chaining stays inside the work part.
                TheSections(SectionNum).SetAllowedEntityTypes(NXOpen.Section.AllowTypes.CurvesAndPoints)
                TheSections(SectionNum).AllowSelfIntersection(True)
                TheSections(SectionNum).SetInterpart(False)
                TheDriveCurveBuilders(SectionNum) = SurfaceContourBuilder.DmcurveBuilder.CreateDpmcvDriveCurve(TheSections(SectionNum))
                SurfaceContourBuilder.DmcurveBuilder.DpmcvDriveCurves.Append(TheDriveCurveBuilders(SectionNum))

                ' DrivePointIndex is the last point index, so a run of 100 points loops from 0 to
                ' 99. Each CLS point is given in WCS and is mapped to absolute coordinates before
                ' the NX point is created.
                For Is_ThreeDimension = 0 To ToolPathStruct(SectionNum).DrivePointIndex
                    vector(0) = ToolPathStruct(SectionNum).DrivePointValue(Is_ThreeDimension, 0)
                    vector(1) = ToolPathStruct(SectionNum).DrivePointValue(Is_ThreeDimension, 1)
                    vector(2) = ToolPathStruct(SectionNum).DrivePointValue(Is_ThreeDimension, 2)
                    Call MapWCS_to_ACS(vector)

                    Point3d.X = vector(0)
                    Point3d.Y = vector(1)
                    Point3d.Z = vector(2)

                    ' Each point gets its own NX point and a dumb curve rule built from that
                    ' single point. The one-element ctr and rules arrays are reused for every
                    ' point, and Nothing is passed for both connector arguments.
                    ctr(0) = gate.TheWorkPart.Points.CreatePoint(Point3d)
                    rules(0) = gate.TheSess.Parts.BaseWork.ScRuleFactory.CreateRuleCurveDumbFromPoints(ctr)

                    TheSections(SectionNum).AddToSection(rules, ctr(0), mptNXObject1, mptNXObject1, Point3d, NXOpen.Section.Mode.Create, True)
                    ProgressWrapTotalIndex = ProgressWrapTotalIndex + 1
                Next
            Next
        Catch ex As Exception
        End Try


        ' Commit writes the drive sections into ThisOperation before the builder is freed. The
        ' tool-axis step then reuses the same parsed runs and count.
        SurfaceContourBuilder.Commit()
        SurfaceContourBuilder.Destroy()
        Call InsertToolAxisToBoundaryDriveOPeration(ThisOperation, McsGroupName, ToolPathStruct, ToolPathNum)
    End Sub
    ''' <summary>
    ''' The CLS file is read line by line, and the GOTO points of the wanted moves are returned as
    ''' runs. A GOTO is kept only while the current FEDRAT value equals CutFedratMark; the mark
    ''' starts at 0, so with CutFedratMark 0 points are kept from the first GOTO. Each FEDRAT line
    ''' closes the run collected so far.
    ''' </summary>
    Private Sub GetDirvePointFromClsFile(ClsFile As String, CutFedratMark As Integer, ByRef ThisCamPointToolPathStruct() As CAM_PointToolPathStruct, ByRef ThisCamPointToolPathIndex As Integer)
        Dim Instring As String
        Dim CurrentPtIndex As Integer
        Dim GridPointIndex As Integer
        Dim My_FieldStringsTemp(10) As String
        Dim FedRatMark As Integer
        Dim drillp As New Collection()
        Dim ThisPtIndex As Integer
        Dim readerfile As System.IO.StreamReader = Nothing

        ' The array starts with 10001 slots. Once the run index passes MaxNum, it grows by one
        ' slot for each new run.
        Dim MaxNum As Integer = 10000
        ReDim ThisCamPointToolPathStruct(MaxNum)
        Try
            ProgressWrapMessage = "正在提取刀路点..."
            ProgressWrapTotalIndex = 0
            ProgressWrapTotalNum = 0

            ' Encoding.Default reads the file in the system's ANSI code page.
            readerfile = New IO.StreamReader(ClsFile, System.Text.Encoding.Default)
            ThisPtIndex = -1
            FedRatMark = 0
            ThisCamPointToolPathIndex = -1
            drillp.Clear()
            Do While (Not readerfile.EndOfStream)

                Instring = readerfile.ReadLine()

                If Instring.StartsWith("FEDRAT/") = True Then
                    If Instring.Contains(",") = True Then
                        ' The FEDRAT value is the field after the first comma, or the text after
                        ' the slash when there is no comma. It is converted to Integer on
                        ' assignment; text that cannot be converted throws and ends the read
                        ' through the Catch.
                        FedRatMark = Instring.Split(","c)(1)
                    Else
                        FedRatMark = Instring.Split("/"c)(1)
                    End If

                    ' ThisPtIndex of 0 or more means at least one GOTO has been kept since the
                    ' last flush. Only a FEDRAT line triggers this flush, so points kept after the
                    ' last FEDRAT line in the file do not become a run.
                    If ThisPtIndex >= 0 Then
                        ThisPtIndex = drillp.Count
                        ' Long runs are split into chunks. With ToolPathDivPtNum 100 and 350
                        ' points, 350 exceeds 150, DivNum = 350/100 rounds to 4, and EveryNum =
                        ' 350/4 rounds to 88 but is raised to the minimum of 100.
                        If ThisPtIndex > CInt(1.5 * ToolPathDivPtNum) Then
                            Dim DivNum As Integer = ThisPtIndex / ToolPathDivPtNum
                            If DivNum < 2 Then DivNum = 2
                            Dim EveryNum As Integer = ThisPtIndex / DivNum
                            If EveryNum < ToolPathDivPtNum Then EveryNum = ToolPathDivPtNum
                            ThisPtIndex = ThisPtIndex - 1
                            ThisCamPointToolPathIndex = ThisCamPointToolPathIndex + 1
                            If ThisCamPointToolPathIndex > MaxNum Then
                                ReDim Preserve ThisCamPointToolPathStruct(ThisCamPointToolPathIndex)
                            End If
                            ' Each chunk array is sized EveryNum rows. After the loop,
                            ' DrivePointIndex is reset to the rows actually filled, for example 52
                            ' (53 points) for the last chunk of 350, so unused rows are never
                            ' read.
                            ReDim ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointValue(EveryNum - 1, 2)
                            ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointIndex = EveryNum - 1
                            GridPointIndex = -1
                            For CurrentPtIndex = 0 To ThisPtIndex

                                ' When a chunk is full, a new slot opens and CurrentPtIndex steps
                                ' back one. The last point of each chunk is therefore repeated as
                                ' the first point of the next, so 350 points give chunks 0-99,
                                ' 99-198, 198-297 and 297-349.
                                If GridPointIndex >= EveryNum - 1 Then
                                    ThisCamPointToolPathIndex = ThisCamPointToolPathIndex + 1
                                    If ThisCamPointToolPathIndex > MaxNum Then
                                        ReDim Preserve ThisCamPointToolPathStruct(ThisCamPointToolPathIndex)
                                    End If
                                    ReDim ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointValue(EveryNum - 1, 2)
                                    ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointIndex = EveryNum - 1
                                    GridPointIndex = -1
                                    CurrentPtIndex = CurrentPtIndex - 1
                                    ProgressWrapTotalNum = ProgressWrapTotalNum + 1
                                End If

                                GridPointIndex = GridPointIndex + 1
                                ' The keys are the point indexes as strings, matching the keys
                                ' used when the GOTO lines were added.
                                My_FieldStringsTemp = drillp.Item(CurrentPtIndex.ToString).ToString().Split(","c)

                                ' Val reads the leading number of each field and gives 0 for text
                                ' it cannot read. Only the first three comma fields are used, as
                                ' X, Y and Z.
                                ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointValue(GridPointIndex, 0) = Val(My_FieldStringsTemp(0))
                                ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointValue(GridPointIndex, 1) = Val(My_FieldStringsTemp(1))
                                ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointValue(GridPointIndex, 2) = Val(My_FieldStringsTemp(2))
                            Next
                            ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointIndex = GridPointIndex
                            ThisPtIndex = -1
                            ' A closing FEDRAT that states the cut feed again opens the next run at
                            ' once. Any other resets the mark, so collection resumes at a later
                            ' FEDRAT whose value matches, or at once when CutFedratMark is 0.
                            If FedRatMark <> CutFedratMark Then FedRatMark = 0
                            drillp.Clear()
                        Else
                            ' Runs of up to 1.5 times ToolPathDivPtNum go into a single slot
                            ' unchanged, and ThisPtIndex becomes the last point index, so 120
                            ' points give index 119.
                            ThisPtIndex = ThisPtIndex - 1
                            ThisCamPointToolPathIndex = ThisCamPointToolPathIndex + 1
                            If ThisCamPointToolPathIndex > MaxNum Then
                                ReDim Preserve ThisCamPointToolPathStruct(ThisCamPointToolPathIndex)
                            End If
                            ReDim ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointValue(ThisPtIndex, 2)
                            ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointIndex = ThisPtIndex
                            For CurrentPtIndex = 0 To ThisPtIndex
                                My_FieldStringsTemp = drillp.Item(CurrentPtIndex.ToString).ToString().Split(","c)

                                ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointValue(CurrentPtIndex, 0) = Val(My_FieldStringsTemp(0))
                                ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointValue(CurrentPtIndex, 1) = Val(My_FieldStringsTemp(1))
                                ThisCamPointToolPathStruct(ThisCamPointToolPathIndex).DrivePointValue(CurrentPtIndex, 2) = Val(My_FieldStringsTemp(2))
                            Next
                            ThisPtIndex = -1
                            If FedRatMark <> CutFedratMark Then FedRatMark = 0
                            drillp.Clear()
                        End If
                    End If
                End If
                ' This test runs after the FEDRAT handling on every line, so a FEDRAT line whose
                ' value matches enables collection for the GOTO lines that follow it. The text
                ' after the first slash is stored, keyed by the running index.
                If FedRatMark = CutFedratMark AndAlso Instring.StartsWith("GOTO/") = True Then
                    ThisPtIndex = ThisPtIndex + 1
                    drillp.Add(Instring.Substring(Instring.IndexOf("/"c) + 1), ThisPtIndex.ToString)
                    ProgressWrapTotalIndex = ProgressWrapTotalIndex + 1
                    ProgressWrapTotalNum = ProgressWrapTotalNum + 1
                End If

            Loop
        Catch ex As Exception
            ' A read error is shown, and any runs built before it stay in the array for the
            ' caller. The reader is closed in every case.
            MsgBox(ex.ToString)
        Finally
            If readerfile IsNot Nothing Then
                readerfile.Close()
            End If
        End Try

    End Sub

End Module
