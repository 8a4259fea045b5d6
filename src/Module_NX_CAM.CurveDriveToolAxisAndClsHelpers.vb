' Sets the tool axis of a surface-contour operation to interpolated vectors, then supplies small
' CAM helpers used around it. The main routine finds a tilt angle, either from a face normal
' probed above the drive curves or from the setup value. It rotates that tilted axis about Z to
' each sampled drive-curve point and inserts the point and direction into the builder. A
' background progress thread reads the shared ProgressWrap* variables; it is started once at the
' beginning and aborted at the end. The other routines write face-name files for GRIP, parse feed
' and multi-value records, draw temporary arcs as line chains, create or read a milling tool, and
' find a neighbouring member in a program-order parent.
Imports System.IO
Imports System.Threading
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Preferences
Imports System.Text

Imports NXOpen.CAM
Partial Module Module_NX_CAM

    ''' <summary>
    ''' Reads CamDriveCurveObjStruct: for each entry i, CurvTag(0 To CurveIndex) holds its curves.
    ''' The tool path is hidden first, and every direction is built from one template axis that has
    ''' been tilted and then turned to the point's polar angle.
    ''' </summary>
    Sub InsertToolAxisToCurveDriveOPeration(ByRef VarOperation As Operation, ThisWorkPieceName As String)
        gate.TheSess.CAMSession.PathDisplay.HideToolPath(VarOperation)
        Dim SurfaceContourBuild As SurfaceContourBuilder = Nothing
        SurfaceContourBuild = gate.TheWorkPart.CAMSetup.CAMOperationCollection.CreateSurfaceContourBuilder(VarOperation)
        Dim ToolAxisVar As ToolAxisVariable
        ToolAxisVar = SurfaceContourBuild.ToolAxisVariable
        ToolAxisVar.ToolAxisType = ToolAxisVariable.Types.InterpolateFromPoints
        Dim PtIni As NXOpen.Point = Nothing
        Dim PtEnd As NXOpen.Point = Nothing
        Dim InterpolateVector As InterpolateVector = Nothing
        InterpolateVector = ToolAxisVar.InterpolateVector
        ' After the reset the code reads points 0 and 1 and keeps their positions; only their
        ' directions are replaced later through Modify.
        InterpolateVector.ResetToDefault()
        PtIni = InterpolateVector.GetPoint(0)
        PtEnd = InterpolateVector.GetPoint(1)
        InterpolateVector.ApplyLeadTilt = False
        InterpolateVector.TurnInterpolationMethod = ToolAxisInterpolate.TurnInterpolationMethodTypes.AlongPath
        InterpolateVector.InterpolationMethod = ToolAxisInterpolate.InterpolationMethodTypes.Polar

        Dim InsertToolAxisVectorCount As Integer = 0
        Dim i, ArcNumCutL, j As Integer
        ' jj is the last entry index; an empty drive-curve array gives -1, so both curve loops
        ' skip.
        Dim jj As Integer = CamDriveCurveObjStruct.Length - 1
        Dim PointNum, k As Integer
        Dim ThisPt() As Double = New Double(3 - 1) {}
        Dim Ini_U_Axi() As Double = New Double(3 - 1) {}
        Dim Ini_W_Axi() As Double = New Double(3 - 1) {}
        Dim Pt_Vec() As Double = New Double(3 - 1) {}
        Dim ThisPtAngle As Double
        Dim PtPoint As NXOpen.Point
        Dim Pt3d As New Point3d()
        Dim Vec3D As New Vector3d()
        Dim UniDir As Direction = Nothing
        Dim ArcLen As Double = 1
        Dim ArcNumCutP As Double = 0
        Dim StepTime As Integer = 0
        Dim divNum As Integer
        Dim mv As ModelingView = gate.TheWorkPart.ModelingViews.WorkView
        ' The progress fields are shared with ShowWrapProcessSub on another thread, so they are
        ' set before it starts.
        ProgressWrapAutoExit = False
        ProgressWrapMessage = "正在计刀轴插补角度..."
        ProgressWrapTotalIndex = 0
        ProgressWrapTotalNum = 1
        ProgressBaseNumber = 0 ''这是程序执行完前面已执行曲线数量
        ProgressBaseIndex = 0
        ' Only one progress thread runs at a time; the flag is cleared again where the thread is
        ' aborted at the end.
        If (ThreadShowHasBeenStartID = False) Then
            ThreadShowHasBeenStartID = True
            ProgressWrapAutoExit = False
            ShowInsertToolAxisProcessThread = New System.Threading.Thread(AddressOf ShowWrapProcessSub)
            ShowInsertToolAxisProcessThread.SetApartmentState(ApartmentState.STA)
            ShowInsertToolAxisProcessThread.Priority = ThreadPriority.Normal
            ShowInsertToolAxisProcessThread.Start()
        End If

        ' In auto mode each curve is sampled at parameters 0, 0.5 and 1. Every sample adds to a
        ' coordinate sum for the centroid and updates the min and max distance from the Z axis,
        ' measured after MapACS_to_WCS.
        If (NXCAMSetup.InsertToolAxis_Auto) Then
            Dim ThisDist, DistToOrgan As Double
            Dim maxDist, minDist As Double
            Dim OrgPt(2) As Double
            Dim IsFindFace As Boolean = False
            Dim FaceNormVec(2) As Double
            PointNum = -1
            Dim AngleX As Double
            Dim FaceIndex As Integer
            Dim CenPt() As Double
            For i = 0 To jj
                ArcNumCutL = CamDriveCurveObjStruct(i).CurveIndex
                For j = 0 To ArcNumCutL
                    Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(j), 0.0, ThisPt)
                    Comput.MapACS_to_WCS(ThisPt)
                    DistToOrgan = Math.Sqrt(ThisPt(0) * ThisPt(0) + ThisPt(1) * ThisPt(1))
                    PointNum += 1
                    ' The first sample seeds the sums and both extremes; PointNum counts samples
                    ' from 0, so PointNum + 1 is the total.
                    If (PointNum = 0) Then
                        OrgPt(0) = ThisPt(0)
                        OrgPt(1) = ThisPt(1)
                        OrgPt(2) = ThisPt(2)
                        maxDist = DistToOrgan
                        minDist = DistToOrgan
                    Else
                        OrgPt(0) = OrgPt(0) + ThisPt(0)
                        OrgPt(1) = OrgPt(1) + ThisPt(1)
                        OrgPt(2) = OrgPt(2) + ThisPt(2)
                        If (maxDist < DistToOrgan) Then
                            maxDist = DistToOrgan
                        End If
                        If (minDist > DistToOrgan) Then
                            minDist = DistToOrgan
                        End If
                    End If

                    Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(j), 0.5, ThisPt)
                    Comput.MapACS_to_WCS(ThisPt)
                    DistToOrgan = Math.Sqrt(ThisPt(0) * ThisPt(0) + ThisPt(1) * ThisPt(1))
                    PointNum += 1
                    OrgPt(0) = OrgPt(0) + ThisPt(0)
                    OrgPt(1) = OrgPt(1) + ThisPt(1)
                    OrgPt(2) = OrgPt(2) + ThisPt(2)
                    If (maxDist < DistToOrgan) Then
                        maxDist = DistToOrgan
                    End If
                    If (minDist > DistToOrgan) Then
                        minDist = DistToOrgan
                    End If

                    Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(j), 1.0, ThisPt)
                    Comput.MapACS_to_WCS(ThisPt)
                    DistToOrgan = Math.Sqrt(ThisPt(0) * ThisPt(0) + ThisPt(1) * ThisPt(1))
                    PointNum += 1
                    OrgPt(0) = OrgPt(0) + ThisPt(0)
                    OrgPt(1) = OrgPt(1) + ThisPt(1)
                    OrgPt(2) = OrgPt(2) + ThisPt(2)
                    If (maxDist < DistToOrgan) Then
                        maxDist = DistToOrgan
                    End If
                    If (minDist > DistToOrgan) Then
                        minDist = DistToOrgan
                    End If
                Next
            Next

            ' Probe radius is midway between the extremes, for example min 300 and max 340 give
            ' 320. With a centroid direction of (0.6, 0.8) the probe is (192, 256, 15000), high
            ' above the parts, and is passed with the workpiece name to find a face and its
            ' normal.
            ThisDist = 0.5 * (minDist + maxDist)
            OrgPt(0) = OrgPt(0) / (PointNum + 1)
            OrgPt(1) = OrgPt(1) / (PointNum + 1)
            OrgPt(2) = OrgPt(2) / (PointNum + 1)
            ' Z is dropped before normalising so that the centroid gives a purely horizontal
            ' direction.
            OrgPt(2) = 0.0
            Comput.UnitVect(OrgPt)
            ThisPt(0) = ThisDist * OrgPt(0)
            ThisPt(1) = ThisDist * OrgPt(1)
            ThisPt(2) = ThisDist * OrgPt(2) + 15000.0
            FaceIndex = -1
            CenPt = New Double(2) {}
            UG_Curve.GetFaceNormalPointByInputPointOnWCS(ThisPt, IsFindFace, CenPt, FaceNormVec, FaceIndex, ThisWorkPieceName)
            ' Both failure paths, no face index or no face found, warn, set the angle to 0 and
            ' jump to NextDo, so a previous angle is never reused.
            If (FaceIndex < 0) Then
                MsgBox("自动中心角提取失败！请确认在主界面已经选择了胎侧曲面。中心角按0度处理。", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "警告")
                NXCAMSetup.InsertToolAxisAngle = 0.0
                GoTo NextDo
            Else
                If (Not IsFindFace) Then
                    MsgBox("自动中心角提取失败！请确认在主界面已经选择了胎侧曲面。中心角按0度处理。", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "警告")
                    NXCAMSetup.InsertToolAxisAngle = 0.0
                    GoTo NextDo
                End If
            End If

            ' Rotating the normal by -AngleX brings it into the XZ plane. The tilt is atan2(x, z)
            ' in degrees, so a rotated normal of (0.5, 0, 0.866) gives 30.
            AngleX = Math.Atan2(ThisPt(1), ThisPt(0))
            Comput.UnitVect(FaceNormVec)
            Comput.Rot_z(FaceNormVec, -AngleX)
            NXCAMSetup.InsertToolAxisAngle = RadianToDegree * Math.Atan2(FaceNormVec(0), FaceNormVec(2))
        End If
NextDo:
        ' Template axis lies in the XZ plane, tilted from +Z by the angle: 0 degrees gives (0, 0,
        ' 1) and 30 degrees gives (0.5, 0, 0.866).
        Ini_W_Axi(0) = Math.Sin(NXCAMSetup.InsertToolAxisAngle * PiDivBy180)
        Ini_W_Axi(1) = 0.0
        Ini_W_Axi(2) = Math.Cos(NXCAMSetup.InsertToolAxisAngle * PiDivBy180)

        Try
            ' Pt3d keeps the raw coordinates, while the WCS copy is used only for the polar angle.
            ' The rotated vector is mapped back by MapVectWCS_to_ACS, so point and direction share
            ' one frame; a point at 90 degrees with a 30-degree tilt gives (0, 0.5, 0.866) before
            ' mapping back.
            Ini_U_Axi(0) = PtIni.Coordinates.X
            Ini_U_Axi(1) = PtIni.Coordinates.Y
            Ini_U_Axi(2) = PtIni.Coordinates.Z
            Pt3d.X = Ini_U_Axi(0)
            Pt3d.Y = Ini_U_Axi(1)
            Pt3d.Z = Ini_U_Axi(2)
            Comput.MapACS_to_WCS(Ini_U_Axi)
            ThisPtAngle = Math.Atan2(Ini_U_Axi(1), Ini_U_Axi(0))
            Pt_Vec(0) = Ini_W_Axi(0)
            Pt_Vec(1) = Ini_W_Axi(1)
            Pt_Vec(2) = Ini_W_Axi(2)
            Comput.Rot_z(Pt_Vec, ThisPtAngle)
            Comput.MapVectWCS_to_ACS(Pt_Vec)
            Comput.UnitVect(Pt_Vec)
            Vec3D.X = Pt_Vec(0)
            Vec3D.Y = Pt_Vec(1)
            Vec3D.Z = Pt_Vec(2)
            UniDir = gate.TheWorkPart.Directions.CreateDirection(Pt3d, Vec3D, NXOpen.SmartObject.UpdateOption.AfterModeling)
            ' Index 0 keeps PtIni and gets only the new direction; index 1 below does the same for
            ' PtEnd.
            InterpolateVector.Modify(0, PtIni, UniDir, False)

            Ini_U_Axi(0) = PtEnd.Coordinates.X
            Ini_U_Axi(1) = PtEnd.Coordinates.Y
            Ini_U_Axi(2) = PtEnd.Coordinates.Z
            Pt3d.X = Ini_U_Axi(0)
            Pt3d.Y = Ini_U_Axi(1)
            Pt3d.Z = Ini_U_Axi(2)
            Comput.MapACS_to_WCS(Ini_U_Axi)
            ThisPtAngle = Math.Atan2(Ini_U_Axi(1), Ini_U_Axi(0))
            Pt_Vec(0) = Ini_W_Axi(0)
            Pt_Vec(1) = Ini_W_Axi(1)
            Pt_Vec(2) = Ini_W_Axi(2)
            Comput.Rot_z(Pt_Vec, ThisPtAngle)
            Comput.MapVectWCS_to_ACS(Pt_Vec)
            Comput.UnitVect(Pt_Vec)
            Vec3D.X = Pt_Vec(0)
            Vec3D.Y = Pt_Vec(1)
            Vec3D.Z = Pt_Vec(2)
            UniDir = gate.TheWorkPart.Directions.CreateDirection(Pt3d, Vec3D, NXOpen.SmartObject.UpdateOption.AfterModeling)
            InterpolateVector.Modify(1, PtEnd, UniDir, False)
            ' The counter restarts, so the first insertion uses index 1 and each later one the
            ' next index, keeping the samples in curve order.
            InsertToolAxisVectorCount = 0

            ' CType rounds, for example -3.0 gives 3. DivNumber sets a floor: jj = 400 gives 1.61,
            ' which is raised to 2, and jj = 720 gives 2.5, which rounds to 2. divNum is never
            ' below that floor.
            divNum = CType(Math.Abs(NXCAMSetup.InsertToolAxisStepLen), Integer)
            ProgressWrapMessage = "正在插补刀轴..."
            ProgressWrapTotalNum = jj
            Dim DivNumber As Double = 0.5 + jj / 360.0
            If (DivNumber > 1.0 And DivNumber < 2.0) Then DivNumber = 2.0
            Dim DivNumber1 As Integer = CType(DivNumber, Integer)
            If divNum < DivNumber1 Then
                divNum = DivNumber1
            End If
            ''取样点保留
            For i = 0 To jj
                ProgressWrapTotalIndex = i
                ArcNumCutL = CamDriveCurveObjStruct(i).CurveIndex
                ' A step length of -1 or less takes one sample every divNum entries, at parameter
                ' 0.5 of the entry's middle curve. StepTime carries across entries, so with divNum
                ' 3 the samples come from entries 2, 5, 8 and so on.
                If (NXCAMSetup.InsertToolAxisStepLen <= -1.0) Then
                    StepTime += 1
                    If StepTime = divNum Then
                        ''以中点为取样点，只取一个点
                        Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(CType(0.5 * ArcNumCutL, Integer)), 0.5, ThisPt)
                        Ini_U_Axi(0) = ThisPt(0)
                        Ini_U_Axi(1) = ThisPt(1)
                        Ini_U_Axi(2) = ThisPt(2)
                        Comput.MapACS_to_WCS(Ini_U_Axi)
                        ThisPtAngle = Math.Atan2(Ini_U_Axi(1), Ini_U_Axi(0))
                        Pt_Vec(0) = Ini_W_Axi(0)
                        Pt_Vec(1) = Ini_W_Axi(1)
                        Pt_Vec(2) = Ini_W_Axi(2)
                        Comput.Rot_z(Pt_Vec, ThisPtAngle)
                        Comput.MapVectWCS_to_ACS(Pt_Vec)
                        Comput.UnitVect(Pt_Vec)
                        Pt3d.X = ThisPt(0)
                        Pt3d.Y = ThisPt(1)
                        Pt3d.Z = ThisPt(2)
                        PtPoint = gate.TheWorkPart.Points.CreatePoint(Pt3d)
                        Vec3D.X = Pt_Vec(0)
                        Vec3D.Y = Pt_Vec(1)
                        Vec3D.Z = Pt_Vec(2)
                        UniDir = gate.TheWorkPart.Directions.CreateDirection(Pt3d, Vec3D, NXOpen.SmartObject.UpdateOption.AfterModeling)
                        InsertToolAxisVectorCount += 1
                        InterpolateVector.Insert(InsertToolAxisVectorCount, PtPoint, mv, UniDir)
                        StepTime = 0
                    End If

                ElseIf (NXCAMSetup.InsertToolAxisStepLen > -1.0 And NXCAMSetup.InsertToolAxisStepLen <= 0.01) Then
                    For j = 0 To ArcNumCutL
                        ''以取样点中点为取样点，所有的取样点曲线都取一个点
                        Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(j), 0.5, ThisPt)
                        Ini_U_Axi(0) = ThisPt(0)
                        Ini_U_Axi(1) = ThisPt(1)
                        Ini_U_Axi(2) = ThisPt(2)
                        Comput.MapACS_to_WCS(Ini_U_Axi)
                        ThisPtAngle = Math.Atan2(Ini_U_Axi(1), Ini_U_Axi(0))
                        Pt_Vec(0) = Ini_W_Axi(0)
                        Pt_Vec(1) = Ini_W_Axi(1)
                        Pt_Vec(2) = Ini_W_Axi(2)
                        Comput.Rot_z(Pt_Vec, ThisPtAngle)
                        Comput.MapVectWCS_to_ACS(Pt_Vec)
                        Comput.UnitVect(Pt_Vec)
                        Pt3d.X = ThisPt(0)
                        Pt3d.Y = ThisPt(1)
                        Pt3d.Z = ThisPt(2)
                        PtPoint = gate.TheWorkPart.Points.CreatePoint(Pt3d)
                        Vec3D.X = Pt_Vec(0)
                        Vec3D.Y = Pt_Vec(1)
                        Vec3D.Z = Pt_Vec(2)
                        UniDir = gate.TheWorkPart.Directions.CreateDirection(Pt3d, Vec3D, NXOpen.SmartObject.UpdateOption.AfterModeling)
                        InsertToolAxisVectorCount += 1
                        InterpolateVector.Insert(InsertToolAxisVectorCount, PtPoint, mv, UniDir)
                    Next
                Else
                    ' Any larger step length is a distance in part units. PointNum is round(ArcLen
                    ' / step), capped at 360, and the samples run at k / PointNum for k from 0 to
                    ' PointNum, ends included. Length 10 with step 3 gives parameters 0, 1/3, 2/3
                    ' and 1.
                    For j = 0 To ArcNumCutL
                        gate.ufSess.Curve.AskArcLength(CamDriveCurveObjStruct(i).CurvTag(j), 0, 1, ModlUnits.ModlUnitsPart, ArcLen)

                        PointNum = CType(ArcLen / NXCAMSetup.InsertToolAxisStepLen, Integer)
                        If (PointNum > 360) Then PointNum = 360
                        '存放取样点数量
                        If (PointNum < 1) Then
                            ''如果刀轴插补距离步长大于一个取样点长度，那么取样点中心处一定有一个插补刀轴
                            PointNum = 0
                            ' A ratio that rounds to 0, such as length 1 with step 3, yields a
                            ' single sample at the curve midpoint.
                            ArcNumCutP = 0.5
                        Else
                            ArcNumCutP = 1.0 / PointNum
                        End If

                        For k = 0 To PointNum
                            If PointNum = 0 Then
                                Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(j), 0.5, ThisPt)
                            Else
                                Comput.AskCurvePt(CamDriveCurveObjStruct(i).CurvTag(j), k * ArcNumCutP, ThisPt)
                            End If

                            Ini_U_Axi(0) = ThisPt(0)
                            Ini_U_Axi(1) = ThisPt(1)
                            Ini_U_Axi(2) = ThisPt(2)
                            Comput.MapACS_to_WCS(Ini_U_Axi)
                            ThisPtAngle = Math.Atan2(Ini_U_Axi(1), Ini_U_Axi(0))

                            Pt_Vec(0) = Ini_W_Axi(0)
                            Pt_Vec(1) = Ini_W_Axi(1)
                            Pt_Vec(2) = Ini_W_Axi(2)
                            Comput.Rot_z(Pt_Vec, ThisPtAngle)

                            Comput.MapVectWCS_to_ACS(Pt_Vec)
                            Comput.UnitVect(Pt_Vec)
                            Pt3d.X = ThisPt(0)
                            Pt3d.Y = ThisPt(1)
                            Pt3d.Z = ThisPt(2)
                            PtPoint = gate.TheWorkPart.Points.CreatePoint(Pt3d)
                            Vec3D.X = Pt_Vec(0)
                            Vec3D.Y = Pt_Vec(1)
                            Vec3D.Z = Pt_Vec(2)
                            UniDir = gate.TheWorkPart.Directions.CreateDirection(Pt3d, Vec3D, NXOpen.SmartObject.UpdateOption.AfterModeling)
                            InsertToolAxisVectorCount += 1
                            InterpolateVector.Insert(InsertToolAxisVectorCount, PtPoint, mv, UniDir)
                        Next
                    Next

                End If
            Next
        Catch ex As Exception
            ' Any exception is shown and ends the insertion loop, but the builder is still
            ' committed below with the points inserted so far.
            MsgBox(ex.ToString)
        End Try
        ' Commit applies the axis changes to the operation and Destroy releases the builder; the
        ' sleep scales with OneCharOneOperDelay.
        SurfaceContourBuild.Commit()
        SurfaceContourBuild.Destroy()
        System.Threading.Thread.Sleep(CType(20 * OneCharOneOperDelay, Integer))

        ProgressWrapMessage = "正在生成刀路..."
        ProgressWrapTotalNum = 1
        ProgressWrapTotalIndex = 0
        ' The progress thread is aborted here rather than left to exit on its own
        ' (ProgressWrapAutoExit stays False), so a later call starts a fresh one.
        If Not (ShowInsertToolAxisProcessThread Is Nothing) Then
            ShowInsertToolAxisProcessThread.Abort()
            ThreadShowHasBeenStartID = False
        End If
    End Sub

    ''' <summary>
    ''' Writes HzkFaceName.txt in TheVBtoGripPathName: one tire-side face name per line for indices
    ''' 0 To TheTireSideFaceIndex, then an END_OF_NAME line, in the system default encoding. Any old
    ''' file is deleted first.
    ''' </summary>
    Sub SetTopFaceParamFileToGrip()
        Dim ThisFileName As String = TheVBtoGripPathName & "\" & "HzkFaceName.txt"
        If (System.IO.File.Exists(ThisFileName)) Then
            System.IO.File.Delete(ThisFileName)
        End If
        Dim CombinStreamWork As New System.IO.StreamWriter(ThisFileName, False, System.Text.Encoding.Default)
        For i As Integer = 0 To UG_Curve.TheTireSideFaceIndex
            CombinStreamWork.WriteLine(UG_Curve.TheTireSideFace(i).Name)
        Next
        CombinStreamWork.WriteLine("END_OF_NAME")
        CombinStreamWork.Close()
    End Sub
    ''' <summary>
    ''' Same file format as the top-face file, holding only the single bottom-face name.
    ''' </summary>
    Sub SetBotFaceParamFileToGrip()
        Dim ThisFileName As String = TheVBtoGripPathName & "\" & "HzkBotFaceName.txt"
        If (System.IO.File.Exists(ThisFileName)) Then
            System.IO.File.Delete(ThisFileName)
        End If
        Dim CombinStreamWork As New System.IO.StreamWriter(ThisFileName, False, System.Text.Encoding.Default)
        CombinStreamWork.WriteLine(ModuleDALBEZO_Mill.CM_BotFaceObj.Name)
        CombinStreamWork.WriteLine("END_OF_NAME")
        CombinStreamWork.Close()
    End Sub


    ''' <summary>
    ''' Returns the number after the first comma when the text has MMPM, or MMPR, otherwise the
    ''' number after the first slash. Val reads the leading numeric prefix, so FEDRAT/MMPM,250 gives
    ''' 250 and FEDRAT/300 gives 300.
    ''' </summary>
    Function Fedrat(ByVal ts As String) As Double

        If InStr(ts, "MMPM,", CompareMethod.Text) <> 0 Or InStr(ts, "MMPR", CompareMethod.Text) <> 0 Then
            Fedrat = Val(Mid(ts, InStr(ts, ",", CompareMethod.Text) + 1))
        Else
            Fedrat = Val(Mid(ts, InStr(ts, "/", CompareMethod.Text) + 1))
        End If
    End Function

    ''' <summary>
    ''' Splits a comma list into ps starting at Index, with Val reading the number at the start of
    ''' each remaining piece. The loop stops after the piece with no comma. The caller must size ps
    ''' to hold every field and indexes 5 to 7.
    ''' </summary>
    Sub ChangeMultiCut(ByRef ch As String, ByRef ps() As Double, ByRef Index As Integer, ByRef ThisCount As Integer)
        Dim it As Integer
        Dim ts As String
        Dim li As Integer
        it = Index
        ts = ch
        li = 1
        Do While li <> 0
            ps(it) = Val(ts)
            li = InStr(ts, ",", CompareMethod.Text)
            ts = Mid(ts, li + 1)
            it = it + 1
        Loop
        ' With n fields, ThisCount is Index + n - 3. Above 4 the values in ps(5..7) become the
        ' remembered axis, below 4 they are filled from it, and exactly 4 leaves them. For
        ' example, Index 2 with 1,2,3 gives ThisCount 2, so the axis is filled in.
        ThisCount = it - 3
        If ThisCount > 4 Then
            i_IniToolAxis = ps(5)
            j_IniToolAxis = ps(6)
            k_IniToolAxis = ps(7)
        End If
        If ThisCount < 4 Then
            ps(5) = i_IniToolAxis
            ps(6) = j_IniToolAxis
            ps(7) = k_IniToolAxis
        End If
    End Sub

    ''' <summary>
    ''' Draws an arc as temporary chords. The local X axis points from the centre to the start, Z is
    ''' the negated arc axis, and the third axis comes from Vect1XtoVect2. The sweep is the end
    ''' point's polar angle in this frame, mapped into [0, 2π).
    ''' </summary>
    Sub DisplayTempArc(ByVal sPt() As Double, ByVal ePt() As Double, ByVal cPt() As Double, ByVal ClsArcAxis() As Double, ByVal Radius As Double, ByVal ThisDispProp As NXOpen.UF.UFObj.DispProps, ByVal ThisChordHeight As Double)
        Dim Pt_z() As Double = New Double() {-ClsArcAxis(0), -ClsArcAxis(1), -ClsArcAxis(2)}
        Dim Pv2(2) As Double
        Pv2(0) = sPt(0) - cPt(0)
        Pv2(1) = sPt(1) - cPt(1)
        Pv2(2) = sPt(2) - cPt(2)

        Dim vecy(2) As Double
        Comput.Vect1XtoVect2(Pt_z, Pv2, vecy)

        Dim outPoint(2) As Double
        Comput.WcsGetNewFromOld(ePt, outPoint, Pv2, vecy, cPt)
        Dim TitaAng As Double = Math.Atan2(outPoint(1), outPoint(0))
        If (TitaAng < 0) Then
            TitaAng = PI_2 + TitaAng
        End If
        ' The chord angle keeps the sagitta at ThisChordHeight. R = 10 with h = 0.1 gives 0.283
        ' rad, so a sweep of 1.571 rad gives 5.55, which rounds to 6 segments of 0.262 rad each.
        Dim SegmentAngle As Double = 2.0 * Math.Acos((Radius - ThisChordHeight) / Radius)

        Dim ArcNum As Integer = CType(TitaAng / SegmentAngle, Integer)
        SegmentAngle = TitaAng / ArcNum
        Dim i As Integer

        Dim SubMidPt(2) As Double
        SubMidPt(0) = sPt(0)
        SubMidPt(1) = sPt(1)
        SubMidPt(2) = sPt(2)
        Dim MidPt(2) As Double
        Dim SubEndPt(2) As Double

        SubEndPt(2) = 0.0
        If (ArcNum <= 1) Then
            DisplayTempLine(SubMidPt, ePt, ThisDispProp)
        End If
        ArcNum = ArcNum - 1
        ' Intermediate points run from i = 1 To ArcNum - 1 in the local frame, and the last chord
        ' below ends exactly at ePt.
        For i = 1 To ArcNum
            SubEndPt(0) = Radius * Math.Cos(i * SegmentAngle)
            SubEndPt(1) = Radius * Math.Sin(i * SegmentAngle)
            Comput.WcsGetOldFromNew(MidPt, SubEndPt, Pv2, vecy, cPt)
            DisplayTempLine(SubMidPt, MidPt, ThisDispProp)
            SubMidPt(0) = MidPt(0)
            SubMidPt(1) = MidPt(1)
            SubMidPt(2) = MidPt(2)
        Next
        DisplayTempLine(SubMidPt, ePt, ThisDispProp)
    End Sub

    Sub DisplayTempLine(ByVal sPt() As Double, ByVal ePt() As Double, ByVal ThisDispProp As NXOpen.UF.UFObj.DispProps)
        ' Lines are temporary display on the work view tag, not model objects.
        gate.ufSess.Disp.DisplayTemporaryLine(TheDisplayWorkViewTag, UFDisp.ViewType.ViewOfLastCycle, sPt, ePt, ThisDispProp)
    End Sub


    ''' <summary>
    ''' Creates a tool named ToolName under TheGroupToolParent from the mill_contour / MILL
    ''' template. The builder sets diameter, corner radius, height, flute length, taper (HalfAngle),
    ''' number and tip angle, then commits.
    ''' </summary>
    Sub Create_5_Param_Tool(ByVal ToolName As String, ByVal ToolNum As Integer, ByVal ToolDia As Double, ByVal ToolCornerRad As Double, ByVal ToolLength As Double, ByVal FlLength As Double, ByVal HalfAngle As Double, ByVal TipAngle As Double)
        Dim NewTool As NXOpen.CAM.NCGroup = gate.TheWorkPart.CAMSetup.CAMGroupCollection.CreateTool(TheGroupToolParent, "mill_contour", "MILL", NXOpen.CAM.NCGroupCollection.UseDefaultName.False, ToolName)

        Dim millToolBuilder1 As NXOpen.CAM.MillToolBuilder = gate.TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillToolBuilder(NewTool)

        millToolBuilder1.TlDiameterBuilder.Value = ToolDia
        millToolBuilder1.TlCor1RadBuilder.Value = ToolCornerRad
        millToolBuilder1.TlHeightBuilder.Value = ToolLength
        millToolBuilder1.TlFluteLnBuilder.Value = FlLength
        millToolBuilder1.TlTaperAngBuilder.Value = HalfAngle
        millToolBuilder1.TlNumberBuilder.Value = ToolNum
        millToolBuilder1.TlTipAngBuilder.Value = TipAngle
        millToolBuilder1.Commit()
        millToolBuilder1.Destroy()
    End Sub

    ''' <summary>
    ''' Reads the tool from the operation's parent in the machine-tool view. The builder is opened
    ''' only to read TlNumberBuilder, then committed and destroyed.
    ''' </summary>
    Function GetToolNumberFromOperation(ByVal ThisOperation As Operation) As Integer
        Dim OperationTool As NXOpen.CAM.NCGroup = ThisOperation.GetParent(NXOpen.CAM.CAMSetup.View.MachineTool)
        Dim millToolBuilder1 As NXOpen.CAM.MillToolBuilder = gate.TheWorkPart.CAMSetup.CAMGroupCollection.CreateMillToolBuilder(OperationTool)
        GetToolNumberFromOperation = millToolBuilder1.TlNumberBuilder.Value
        millToolBuilder1.Commit()
        millToolBuilder1.Destroy()
    End Function

    ''' <summary>
    ''' The parent is the group's parent for a group, or the program-order parent for an operation.
    ''' ThisSibingTag starts as Null, and NcPoistion is written only when ReLocatePosition becomes
    ''' True.
    ''' </summary>
    Sub GetCamObjSibling(ByVal ThisCamObjTag As NXOpen.Tag, ByRef ThisSibingTag As NXOpen.Tag, ByRef ReLocatePosition As Boolean, ByRef NcPoistion As NXOpen.UF.UFNcgroup.Position)
        Dim ParentGroup As NXOpen.CAM.NCGroup
        Dim MemberTags() As NXOpen.Tag = Nothing
        Dim MemberCount As Integer = 0
        Dim isGroup As Boolean = False
        gate.ufSess.Ncgroup.IsGroup(ThisCamObjTag, isGroup)
        ThisSibingTag = NXOpen.Tag.Null
        If (isGroup) Then
            Dim ThisGroup As NXOpen.CAM.NCGroup = DirectCast(NXOpen.Utilities.NXObjectManager.Get(ThisCamObjTag), NXOpen.CAM.NCGroup)
            ParentGroup = ThisGroup.GetParent()
        Else
            Dim ThisOper As NXOpen.CAM.Operation = DirectCast(NXOpen.Utilities.NXObjectManager.Get(ThisCamObjTag), NXOpen.CAM.Operation)
            ParentGroup = ThisOper.GetParent(NXOpen.CAM.CAMSetup.View.ProgramOrder)
        End If


        ReLocatePosition = False
        gate.ufSess.Ncgroup.AskMemberList(ParentGroup.Tag, MemberCount, MemberTags)
        ' Needs at least two members and actual membership. Member 0 gets member 1 with After; any
        ' other member gets the previous member with Before.
        If MemberCount >= 2 Then
            Dim itIsMember As Integer
            Dim isMemberBol As Boolean = False
            gate.ufSess.Ncgroup.IsAMember(ParentGroup.Tag, ThisCamObjTag, isMemberBol, itIsMember)
            If isMemberBol Then
                ReLocatePosition = True
                If (itIsMember = 0) Then
                    NcPoistion = NXOpen.UF.UFNcgroup.Position.After
                    gate.ufSess.Ncgroup.AskMemberInList(ParentGroup.Tag, 1, ThisSibingTag)
                Else
                    NcPoistion = NXOpen.UF.UFNcgroup.Position.Before
                    gate.ufSess.Ncgroup.AskMemberInList(ParentGroup.Tag, itIsMember - 1, ThisSibingTag)
                End If
            Else
                ReLocatePosition = False
            End If
        Else
            ReLocatePosition = False
        End If
    End Sub

End Module
