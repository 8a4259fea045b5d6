' Builds NX CAM content from the form's settings: it finds program, geometry, tool and method
' groups by name, then gathers the selected arcs and points and orders them by angle and radius
' around a set center, and passes them on to create a point drill operation. Sorting works in a
' WCS rotated temporarily about that center, and the original WCS is restored afterwards. Two
' other routines group drive curves into per-character entries, using user attributes stored on
' each curve. Another routine returns a program group that is empty. State is shared through
' NXCAMSetup fields, the TheSingleOpenCurve selection and the form's text boxes.
Option Compare Text

Imports System

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each group is looked up in a fixed order: program, geometry, tool, method. The first one
    ''' that cannot be found shows a message and returns, so no operation is created from partial
    ''' input.
    ''' </summary>
    Private Sub CreateDrillPointOperation(ProgGroupName As String, McsGroupName As String, ToolGroupName As String, MthGroupName As String, ThisCreateType As Integer)
        Dim MachineToolCreateGroup As NXOpen.CAM.NCGroup = Nothing
        Dim MethodCreateGroup As NXOpen.CAM.NCGroup = Nothing
        Dim ToolCreateGroup As NXOpen.CAM.NCGroup = Nothing
        Dim GeomtryCreateGroup As NXOpen.CAM.NCGroup = Nothing
        Dim RootProgGroup As NXOpen.CAM.NCGroup = Nothing
        Dim RootMcsGroup As NXOpen.CAM.NCGroup = Nothing
        Dim RootToolGroup As NXOpen.CAM.NCGroup = Nothing
        Dim RootMethodGroup As NXOpen.CAM.NCGroup = Nothing
        '计算增加操作的工序、程序组、机床、方法、几何体等参数///////////////////////////////////////////
        RootProgGroup = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.ProgramOrder)
        ' MachineToolCreateGroup receives the program group found under the program-order root,
        ' and it becomes the operation's program parent.
        Call SearchCamGroupByName(ProgGroupName, RootProgGroup, MachineToolCreateGroup)
        If MachineToolCreateGroup Is Nothing Then
            MsgBox(ProgGroupName & "：程序组不存在！请重新指定", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        '详细处理几何体
        RootMcsGroup = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.Geometry)
        ' The geometry root is matched by its own name here, compared in lower case. Any other
        ' name is searched for below that root.
        If McsGroupName.ToLower = RootMcsGroup.Name.ToLower Then '如果是MCS_Mill，则顺利定位几何体到它
            GeomtryCreateGroup = RootMcsGroup
        Else
            Call SearchCamGroupByName(McsGroupName, RootMcsGroup, GeomtryCreateGroup)
        End If
        If GeomtryCreateGroup Is Nothing Then
            MsgBox(McsGroupName & "：加工几何体不存在，请重新指定！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If

        '详细处理刀具
        RootToolGroup = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.MachineTool)
        Call SearchCamGroupByName(ToolGroupName, RootToolGroup, ToolCreateGroup)
        If ToolCreateGroup Is Nothing Then
            MsgBox(ToolGroupName & "：刀具不存在，请重新指定！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        ' Runs only after the tool group has been resolved, so a missing tool never reaches this
        ' call.
        Call AskCutterToolDia(ToolCreateGroup, NXCAMSetup.ToolDiameter)


        '详细处理加工方法
        RootMethodGroup = gate.TheWorkPart.CAMSetup.GetRoot(NXOpen.CAM.CAMSetup.View.MachineMethod)
        ' Same root-first check as for geometry, applied to the method view.
        If MthGroupName.ToLower = RootMethodGroup.Name.ToLower Then '如果是MillMethod，则顺利定位操作到它
            MethodCreateGroup = RootMethodGroup
        Else
            Call SearchCamGroupByName(MthGroupName, RootMethodGroup, MethodCreateGroup)
        End If
        If MethodCreateGroup Is Nothing Then
            MsgBox(MthGroupName & "：加工方法不存在，请重新指定！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If


        Try
            Dim i As Integer
            ' Sized for every selected curve. Only circles and points are copied in, packed from
            ' slot 0, and NewArcToolSurISub holds the last filled slot (-1 means none).
            Dim IndexArcToolSurface(TheSingleOpenCurveIndex) As IndexCurveByAngleAndRadiusStruct
            Dim NewArcToolSurISub As Integer = -1
            Dim ArcDriveTagArray() As NXOpen.Tag
            For i = 0 To TheSingleOpenCurveIndex
                Dim obj_type As Integer
                Dim obj_subtype As Integer
                gate.ufSess.Obj.AskTypeAndSubtype(TheSingleOpenCurve(i).CurveTag, obj_type, obj_subtype)
                If obj_type = NXOpen.UF.UFConstants.UF_circle_type Or obj_type = NXOpen.UF.UFConstants.UF_point_type Then
                    NewArcToolSurISub += 1
                    IndexArcToolSurface(NewArcToolSurISub).ArcTag = TheSingleOpenCurve(i).CurveTag
                End If
            Next
            If NewArcToolSurISub < 0 Then
                MsgBox("没有选择圆弧，无法加入驱动几何体！，该操作将不会被更新：" & TextBox_Oper.Text & "， 请重新选择圆弧", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
                Exit Sub
            End If
            ' Trims the unfilled tail so that sorting and the tag copy see only real entries.
            ReDim Preserve IndexArcToolSurface(NewArcToolSurISub)

            ' Circle_First 2 keeps the selection order. Values 0 and 1 sort by the angle/radius
            ' string built in IndexCurveObjByAngleAndRadius.
            If NXCAMSetup.Circle_First <> 2 Then
                Call IndexCurveObjByAngleAndRadius(IndexArcToolSurface, NewArcToolSurISub)
            End If

            ReDim ArcDriveTagArray(NewArcToolSurISub)

            For i = 0 To NewArcToolSurISub
                ArcDriveTagArray(i) = IndexArcToolSurface(i).ArcTag
            Next

            ' NewArcToolSurISub is a last index, so 1000 points give 999 here and are rejected.
            ' 999 points give 998 and pass.
            If NewArcToolSurISub >= 999 Then
                MsgBox("点的数量超过了1000个！，该操作将不会被更新：" & TextBox_Oper.Text & "， 请减少点的数量", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
                Exit Sub
            End If

            ' The last argument is the last index of ArcDriveTagArray, not the count.
            Call CreatePointDrillOperation(TextBox_Oper.Text, MachineToolCreateGroup, MethodCreateGroup, ToolCreateGroup, GeomtryCreateGroup, ArcDriveTagArray, NewArcToolSurISub)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reorders ThisCamObj(0..ThisIndex) by ComplexStr. The strings are sorted together with an
    ''' array of their original positions, and each slot is then refilled from a snapshot. Example:
    ''' strings B, A, C give positions 1, 0, 2, so slot 0 receives the old entry 1.
    ''' </summary>
    Private Sub IndexDrillArcByComplexStr(ByRef ThisCamObj() As IndexCurveByAngleAndRadiusStruct, ThisIndex As Integer)
        Dim i As Integer = 0

        Dim NewString(ThisIndex) As String
        Dim NewInt(ThisIndex) As Integer
        Dim IndexCurveInfoStructTemp(ThisIndex) As IndexCurveByAngleAndRadiusStruct

        ' The snapshot is needed because ThisCamObj is overwritten while entries are read from
        ' permuted positions.
        ThisCamObj.CopyTo(IndexCurveInfoStructTemp, 0)
        For i = 0 To ThisIndex
            NewInt(i) = i
        Next

        Try
            For i = 0 To ThisIndex
                NewString(i) = ThisCamObj(i).ComplexStr
            Next

            ' Sorts the keys and moves NewInt in step with them. Array.Sort is not stable, so
            ' entries with identical strings may end up in any relative order.
            Array.Sort(NewString, NewInt, 0, ThisIndex + 1)

            For i = 0 To ThisIndex
                ThisCamObj(i).Angle = IndexCurveInfoStructTemp(NewInt(i)).Angle
                ThisCamObj(i).ArcTag = IndexCurveInfoStructTemp(NewInt(i)).ArcTag
                ThisCamObj(i).ComplexStr = IndexCurveInfoStructTemp(NewInt(i)).ComplexStr
                ThisCamObj(i).Radius = IndexCurveInfoStructTemp(NewInt(i)).Radius
            Next
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Rotates the WCS about the saved center and measures each arc center or point there. It
    ''' stores an angle in the range 0 to 360 and the distance from the center, builds a fixed-width
    ''' sort key, and then sorts the entries. The caller's WCS is restored in Finally.
    ''' </summary>
    Private Sub IndexCurveObjByAngleAndRadius(ByRef ThisCurveStruct() As IndexCurveByAngleAndRadiusStruct, ThisIndex As Integer)
        Dim ThisArc As NXOpen.Arc = Nothing
        Dim ThisPoint As NXOpen.Point = Nothing
        Dim ThisCenterPoint(2) As Double
        Dim MaxR, MaxA As Double
        ' The pattern pads to five integer digits and four decimals, so text order matches numeric
        ' order for non-negative values below 100000. Example: 3 gives "00003.0000", which sorts
        ' before "00012.5000".
        Dim displaystr As String = "00000.0000"
        Dim i As Integer

        Dim OldAcsWcsCenter(2) As Double
        ' The center is converted to absolute coordinates before the WCS changes. It is mapped
        ' back after the new WCS exists, so it is then expressed in the rotated frame.
        OldAcsWcsCenter(0) = NXCAMSetup.xCenterPoint
        OldAcsWcsCenter(1) = NXCAMSetup.yCenterPoint
        OldAcsWcsCenter(2) = NXCAMSetup.zCenterPoint
        Comput.MapWCS_to_ACS(OldAcsWcsCenter)

        Dim showType, subType As Integer
        Dim wcs_id As NXOpen.Tag
        ' Saves the current WCS so that Finally can put it back.
        gate.ufSess.Csys.AskWcs(wcs_id)

        Dim VectCX(2), VectCY(2), VectCZ(2) As Double

        ' The new X axis points at StartAngle - 180. Together with the +180 added later, this puts
        ' the 0/360 seam at StartAngle. Example: StartAngle 90 puts a point at 91 degrees at about
        ' 1, and a point at 90 at 360. In auto mode the seam falls on the original negative X
        ' direction.
        Dim XYRotAngle As Double = Val(TextBox_StartAngle.Text) - 180
        If CheckBox_AutoStartAngle.Checked Then
            XYRotAngle = 0
        End If

        VectCZ(0) = 0
        VectCZ(1) = 0
        VectCZ(2) = 1
        VectCX(0) = Math.Cos(Comput.PiDivBy180 * XYRotAngle)
        VectCX(1) = Math.Sin(Comput.PiDivBy180 * XYRotAngle)
        VectCX(2) = 0

        ' Derives VectCY from Z and the rotated X. Both vectors are then mapped to absolute before
        ' they are used to set the WCS at the center.
        Comput.Vect1XtoVect2(VectCZ, VectCX, VectCY)
        Comput.MapVectWCS_to_ACS(VectCX)
        Comput.MapVectWCS_to_ACS(VectCY)
        gate.SetWcsByTwoVect(VectCX, VectCY, OldAcsWcsCenter)
        Comput.MapACS_to_WCS(OldAcsWcsCenter)

        Try
            For i = 0 To ThisIndex
                ' Slots with no tag are skipped, and their Angle and Radius are left as they are.
                If ThisCurveStruct(i).ArcTag <> Nothing Then
                    gate.ufSess.Obj.AskTypeAndSubtype(ThisCurveStruct(i).ArcTag, showType, subType)
                    ' Anything that is not a circle is read as a point, because the caller
                    ' collects only circles and points.
                    If showType = NXOpen.UF.UFConstants.UF_circle_type Then
                        ThisArc = NXOpen.Utilities.NXObjectManager.Get(ThisCurveStruct(i).ArcTag)
                        ThisCenterPoint(0) = ThisArc.CenterPoint.X
                        ThisCenterPoint(1) = ThisArc.CenterPoint.Y
                        ThisCenterPoint(2) = ThisArc.CenterPoint.Z
                    Else
                        ThisPoint = NXOpen.Utilities.NXObjectManager.Get(ThisCurveStruct(i).ArcTag)
                        ThisCenterPoint(0) = ThisPoint.Coordinates.X
                        ThisCenterPoint(1) = ThisPoint.Coordinates.Y
                        ThisCenterPoint(2) = ThisPoint.Coordinates.Z
                    End If
                    ' Maps the position into the rotated WCS so that Atan2 measures in its XY
                    ' plane about the center.
                    Comput.MapACS_to_WCS(ThisCenterPoint)
                    ThisCurveStruct(i).Angle = Comput.RadianToDegree * Math.Atan2((ThisCenterPoint(1) - OldAcsWcsCenter(1)), (ThisCenterPoint(0) - OldAcsWcsCenter(0)))
                    ThisCurveStruct(i).Angle = ThisCurveStruct(i).Angle + 180
                    ThisCurveStruct(i).Radius = AskTwoPointDistance(OldAcsWcsCenter, ThisCenterPoint)
                    '测试整理轮廓需要数值 2017.07
                    If i = 0 Then
                        MaxR = ThisCurveStruct(i).Radius
                        MaxA = ThisCurveStruct(i).Angle
                    Else
                        If MaxR < ThisCurveStruct(i).Radius Then MaxR = ThisCurveStruct(i).Radius
                        If MaxA < ThisCurveStruct(i).Angle Then MaxA = ThisCurveStruct(i).Angle
                    End If
                End If
            Next
            For i = 0 To ThisIndex
                ' Mirroring as MaxA - Angle reverses the angular order and keeps the values
                ' non-negative. Example: 10, 200 and 350 become 340, 150 and 0.
                If NXCAMSetup.Circle_CW = False Then
                    ThisCurveStruct(i).Angle = MaxA - ThisCurveStruct(i).Angle
                End If

                '先定义为数值模式
                If NXCAMSetup.Circle_First = 0 Then
                    ThisCurveStruct(i).ComplexStr = Format(ThisCurveStruct(i).Angle, displaystr) & "_" & Format(ThisCurveStruct(i).Radius, displaystr)
                End If
                If NXCAMSetup.Circle_First = 1 Then
                    ThisCurveStruct(i).ComplexStr = Format(ThisCurveStruct(i).Radius, displaystr) & "_" & Format(ThisCurveStruct(i).Angle, displaystr)
                End If
                ThisCurveStruct(i).ComplexStr = ThisCurveStruct(i).ComplexStr.Replace(".", "_")
            Next
            If NXCAMSetup.Circle_First <> 2 Then
                Call IndexDrillArcByComplexStr(ThisCurveStruct, ThisIndex)
            End If
            '测试整理轮廓需要数值 2017.07
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs on success and on error alike, so the temporary WCS never outlives this call.
            gate.ufSess.Csys.SetWcs(wcs_id)
        End Try
    End Sub

    ''' <summary>
    ''' Groups curves whose character attribute has the same identifier and the same center rounded
    ''' to two decimals, giving one entry per group in first-seen order. Each group gets an angle
    ''' measured about Z from the direction of the curves' average midpoint, and the groups are then
    ''' handed to IndexObjByAngle.
    ''' </summary>
    Private Sub ClassifyCamDriveByCharVect(ThisCurveTag() As NXOpen.Tag, Type_3_1 As Integer, ByRef ThisFinallCamDriveStruct() As CamFinallyCharDriveStruct, ByRef ThisStructIndex As Integer)
        Dim AddCharAxisCla As New Collection
        Dim ThisCharIndex As Integer = -1
        Dim KeyName As String
        Dim ThisCharPoint(2), ThisCurveMidVect(2) As Double
        Dim AvePoint(2) As Double
        Dim Point0Angle As Double
        Dim MaxIndex As Integer = ThisCurveTag.Length - 1
        Dim SumIndex As Integer
        ' One slot per curve is the most groups possible. The array is trimmed to the groups
        ' actually used after the loop.
        ReDim ThisFinallCamDriveStruct(MaxIndex)
        For SumIndex = 0 To MaxIndex
            ThisFinallCamDriveStruct(SumIndex).CharIndex = -1
            ThisFinallCamDriveStruct(SumIndex).CurveIndex = -1
            ThisFinallCamDriveStruct(SumIndex).CurveTagCollection = New Collection
            ThisFinallCamDriveStruct(SumIndex).CurveTagCollection.Clear()
            ' Takes the midpoint at parameter 0.5. The sum of midpoints is divided by the curve
            ' count to give AvePoint.
            Comput.AskCurvePt(ThisCurveTag(SumIndex), 0.5, ThisCurveMidVect)
            If SumIndex = 0 Then
                AvePoint(0) = ThisCurveMidVect(0)
                AvePoint(1) = ThisCurveMidVect(1)
                AvePoint(2) = ThisCurveMidVect(2)
            Else
                AvePoint(0) = AvePoint(0) + ThisCurveMidVect(0)
                AvePoint(1) = AvePoint(1) + ThisCurveMidVect(1)
                AvePoint(2) = AvePoint(2) + ThisCurveMidVect(2)

            End If
        Next
        AvePoint(0) = AvePoint(0) / (MaxIndex + 1)
        AvePoint(1) = AvePoint(1) / (MaxIndex + 1)
        AvePoint(2) = AvePoint(2) / (MaxIndex + 1)
        Comput.MapACS_to_WCS(AvePoint)
        ' Direction of the average midpoint in the WCS XY plane, used later as the zero reference
        ' for each group's angle.
        Point0Angle = Math.Atan2(AvePoint(1), AvePoint(0))

        AddCharAxisCla.Clear()
        Dim CharStrV() As String = New String(8) {}
        Dim MaxCharIndex As Integer = 0
        For SumIndex = 0 To MaxIndex
            ' Type_3_1 chooses which attribute is read. Both are split on "_": field 0 goes into
            ' the key, fields 1-3 are the center and fields 4-6 are the projection vector.
            If Type_3_1 = 0 Then
                CharStrV = CType(NXOpen.Utilities.NXObjectManager.Get(ThisCurveTag(SumIndex)), NXOpen.Curve).GetUserAttribute("SelbelixChar_CenPt_AxisVect", NXOpen.NXObject.AttributeType.String, -1).StringValue.Split("_"c)
            Else
                CharStrV = CType(NXOpen.Utilities.NXObjectManager.Get(ThisCurveTag(SumIndex)), NXOpen.Curve).GetUserAttribute("SelbelixWrapChar_CenPt_AxisVect", NXOpen.NXObject.AttributeType.String, -1).StringValue.Split("_"c)
            End If

            ThisCharPoint(0) = Val(CharStrV(1))
            ThisCharPoint(1) = Val(CharStrV(2))
            ThisCharPoint(2) = Val(CharStrV(3))

            '加入方向相同的字符串，加上符号，手动输入相同方向的字符串。
            KeyName = "C" & CharStrV(0) & "_" & Math.Round(ThisCharPoint(0), 2).ToString & "_" & Math.Round(ThisCharPoint(1), 2).ToString & "_" & Math.Round(ThisCharPoint(2), 2).ToString
            KeyName = KeyName.Replace(".", "D")
            If AddCharAxisCla.Contains(KeyName) = False Then
                ' A new key takes the current Count as its index, so groups are numbered 0, 1, 2
                ' in the order they are first seen.
                ThisCharIndex = AddCharAxisCla.Count
                AddCharAxisCla.Add(ThisCharIndex.ToString, KeyName)
            Else
                ThisCharIndex = CInt(AddCharAxisCla(KeyName).ToString)
            End If
            Dim CharIndex As Integer = ThisCharIndex
            If MaxCharIndex < CharIndex Then MaxCharIndex = CharIndex
            ThisFinallCamDriveStruct(CharIndex).CharIndex = CharIndex
            ' CurveIndex starts at -1, so the curves within a group are keyed "0", "1" and so on.
            ThisFinallCamDriveStruct(CharIndex).CurveIndex += 1
            ThisFinallCamDriveStruct(CharIndex).CurveTagCollection.Add(ThisCurveTag(SumIndex), ThisFinallCamDriveStruct(CharIndex).CurveIndex.ToString)
            ' The center and projection are overwritten by each curve in the group, so the last
            ' curve's values remain.
            ThisFinallCamDriveStruct(CharIndex).xCharCen = ThisCharPoint(0)
            ThisFinallCamDriveStruct(CharIndex).yCharCen = ThisCharPoint(1)
            ThisFinallCamDriveStruct(CharIndex).zCharCen = ThisCharPoint(2)
            ThisFinallCamDriveStruct(CharIndex).i_Proj = Val(CharStrV(4))
            ThisFinallCamDriveStruct(CharIndex).j_Proj = Val(CharStrV(5))
            ThisFinallCamDriveStruct(CharIndex).k_Proj = Val(CharStrV(6))

            ' When CylinderCharID is set, each component of the projection vector is multiplied by
            ' CylinderVectScale.
            If NXCAMSetup.CylinderCharID = True Then
                ThisFinallCamDriveStruct(CharIndex).i_Proj = NXCAMSetup.CylinderVectScale * ThisFinallCamDriveStruct(CharIndex).i_Proj
                ThisFinallCamDriveStruct(CharIndex).j_Proj = NXCAMSetup.CylinderVectScale * ThisFinallCamDriveStruct(CharIndex).j_Proj
                ThisFinallCamDriveStruct(CharIndex).k_Proj = NXCAMSetup.CylinderVectScale * ThisFinallCamDriveStruct(CharIndex).k_Proj
            End If

        Next SumIndex
        ' MaxCharIndex is the highest group index, so the trim keeps exactly the groups that were
        ' created.
        ReDim Preserve ThisFinallCamDriveStruct(MaxCharIndex)
        ThisStructIndex = MaxCharIndex

        Try
            For SumIndex = 0 To ThisStructIndex
                ThisCharPoint(0) = ThisFinallCamDriveStruct(SumIndex).xCharCen
                ThisCharPoint(1) = ThisFinallCamDriveStruct(SumIndex).yCharCen
                ThisCharPoint(2) = ThisFinallCamDriveStruct(SumIndex).zCharCen
                Comput.MapACS_to_WCS(ThisCharPoint)
                ' Rotating by -Point0Angle places the average direction at zero. The negated
                ' result makes clockwise offsets positive. Example: a reference of 90 degrees and
                ' a center at 100 degrees give an Angle of -10.
                Comput.Rot_z(ThisCharPoint, -Point0Angle)
                ThisFinallCamDriveStruct(SumIndex).Angle = -Comput.RadianToDegree * Math.Atan2(ThisCharPoint(1), ThisCharPoint(0))
            Next
        Catch ex As Exception
        End Try


        IndexObjByAngle(ThisFinallCamDriveStruct)
    End Sub

    ''' <summary>
    ''' Each curve's integer attribute is used directly as its group slot, so every value must lie
    ''' between 0 and the curve count minus 1. Unused slots below the highest index keep CharIndex
    ''' -1 and an empty collection.
    ''' </summary>
    Private Sub ClassifyCamDriveByCharIndex(ByVal ThisCurveTag() As NXOpen.Tag, ByRef ThisFinallCamDriveStruct() As CamFinallyCharDriveStruct, ByRef ThisStructIndex As Integer)
        Dim MaxIndex = ThisCurveTag.Length - 1
        Dim SumIndex As Integer
        ReDim ThisFinallCamDriveStruct(MaxIndex)

        For SumIndex = 0 To MaxIndex
            ThisFinallCamDriveStruct(SumIndex).CharIndex = -1
            ThisFinallCamDriveStruct(SumIndex).CurveIndex = -1
            ThisFinallCamDriveStruct(SumIndex).CurveTagCollection = New Collection
            ThisFinallCamDriveStruct(SumIndex).CurveTagCollection.Clear()
        Next

        Dim MaxCharIndex As Integer = 0
        Dim ThisCharIndex As Integer
        For SumIndex = 0 To MaxIndex
            ThisCharIndex = CInt(CType(NXOpen.Utilities.NXObjectManager.Get(ThisCurveTag(SumIndex)), NXOpen.Curve).GetUserAttribute("Selbelix_CurrentLineCharIndex", NXOpen.NXObject.AttributeType.String, -1).StringValue)
            If MaxCharIndex < ThisCharIndex Then MaxCharIndex = ThisCharIndex
            ThisFinallCamDriveStruct(ThisCharIndex).CharIndex = ThisCharIndex
            ThisFinallCamDriveStruct(ThisCharIndex).CurveIndex += 1
            ThisFinallCamDriveStruct(ThisCharIndex).CurveTagCollection.Add(ThisCurveTag(SumIndex), ThisFinallCamDriveStruct(ThisCharIndex).CurveIndex.ToString)
        Next SumIndex
        ReDim Preserve ThisFinallCamDriveStruct(MaxCharIndex)
        ThisStructIndex = MaxCharIndex
        ' Reversal puts the highest character index first.
        If NXCAMSetup.DivDriveCurveToSingleCharID = True Then
            Array.Reverse(ThisFinallCamDriveStruct)
        End If
    End Sub

    ''' <summary>
    ''' Returns a program group named NcProgGroupName that has no members. If an operation already
    ''' has that name, it is deleted and a new program group takes its place among its siblings. An
    ''' existing group is emptied, and otherwise a new group is created under ParentGroup. Any error
    ''' returns Nothing.
    ''' </summary>
    Private Function CreateOrGetProgNcGroup(ParentGroup As NXOpen.CAM.NCGroup, NcProgGroupName As String) As NXOpen.CAM.NCGroup
        Dim workPart As NXOpen.Part = gate.TheSess.Parts.Work
        Dim groupTypeList As String() = Nothing
        Dim groupSubtypeList As String() = Nothing
        Dim AcceptableType As Integer
        Dim myProgram As NXOpen.CAM.NCGroup = Nothing
        Dim TempOperation As NXOpen.CAM.Operation = Nothing
        Dim camGroup1 As NXOpen.CAM.NCGroup
        Dim SiblingOperTag As NXOpen.Tag = Nothing
        Dim IsGroup As Boolean = False
        '删除已经存在的程序组
        gate.ufSess.Cam.OptAskTypes(AcceptableType, groupTypeList)
        gate.ufSess.Cam.OptAskSubtypes(groupTypeList(0), NXOpen.UF.UFCam.OptStypeCls.PersistentGroup, AcceptableType, groupSubtypeList)
        Dim OptPostion As NXOpen.UF.UFNcgroup.Position = Nothing

        Try
            ' A failed lookup leaves TempOperation as Nothing, which selects the group path below.
            TempOperation = gate.TheWorkPart.CAMSetup.CAMOperationCollection.FindObject(NcProgGroupName)
        Catch ex As Exception
        End Try
        Try
            If Not TempOperation Is Nothing Then
                ' The sibling, position and parent are read before deletion, because they cannot
                ' be asked for once the operation is gone.
                Call GetCamObjSibling(TempOperation.Tag, SiblingOperTag, IsGroup, OptPostion)
                camGroup1 = TempOperation.GetParent(NXOpen.CAM.CAMSetup.View.ProgramOrder)
                Call DeleteCAMObject(TempOperation)
                Call Refresh_CAM_UiOnt()
                myProgram = workPart.CAMSetup.CAMGroupCollection.CreateProgram(ParentGroup, groupTypeList(0), groupSubtypeList(0), NXOpen.CAM.NCGroupCollection.UseDefaultName.False, NcProgGroupName)
                ' The program is created under ParentGroup and then inserted into the deleted
                ' operation's parent, at the saved position next to the saved sibling.
                gate.ufSess.Ncgroup.InsertMember(camGroup1.Tag, myProgram.Tag, SiblingOperTag, OptPostion)
            Else
                Try
                    myProgram = gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(NcProgGroupName)
                Catch ex As Exception
                    myProgram = Nothing
                End Try
                If myProgram Is Nothing Then
                    myProgram = workPart.CAMSetup.CAMGroupCollection.CreateProgram(ParentGroup, groupTypeList(0), groupSubtypeList(0), NXOpen.CAM.NCGroupCollection.UseDefaultName.False, NcProgGroupName)
                Else
                    Dim OperIndex As Integer
                    Dim GroupObj() As NXOpen.CAM.CAMObject = Nothing
                    GroupObj = myProgram.GetMembers()
                    OperIndex = -1
                    ' If GetMembers returned no array, reading Length fails and OperIndex stays at
                    ' -1, so deletion runs only when at least one member exists.
                    Try
                        OperIndex = GroupObj.Length - 1
                    Catch ex As Exception
                        OperIndex = -1
                    End Try
                    If OperIndex >= 0 Then
                        Call DeleteCAMObject(GroupObj)
                        Call Refresh_CAM_UiOnt()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' Callers must check for Nothing, since every failure on this path ends up here.
            myProgram = Nothing
        End Try

        Return myProgram
    End Function

End Class
