' Splits a set of CAM drive curves into connected chains, checks that each chain is closed,
' orients the curve chains, and moves the WCS to the top machine coordinate system of a CAM
' geometry group. SpecifyOutSideAndInside_ClosedBoundary builds CurveObject_Structure records from
' raw curve tags and passes closed results on to CreateN_SideFace. SpecifyCurveStringDirection
' reorders one such record using the current WCS as its reference, and temporarily replaces and
' then restores the WCS. SetWcsToMcs and GetTopMcsName use the same upward walk from a named group
' to its ancestor directly under the geometry root. Option Compare Text makes every "=" string
' test here case-insensitive, including the curve-name test against TheOutPutName.
Option Compare Text
Option Strict Off
Imports System
Imports System.Math
Imports NXOpen
Imports System.Security.Cryptography
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports NXOpen.CAM
Imports System.Data.SqlClient
Imports NXOpen.Drawings
Imports NXOpen.Features
Imports NXOpen.BlendFeatures
Imports System.DirectoryServices
Imports Microsoft.Win32
Imports Microsoft.VisualBasic

Partial Module Module_NX_CAM



    ''' <summary>
    ''' Reorders one curve record in place. It flips the record if needed so that the loop's turning
    ''' sense matches a rule that depends on the first curve's name. For a closed record, it then
    ''' rotates the tag list so that a chosen curve comes first and rewrites StartPoint and EndPoint
    ''' to one vertex of that curve. CurveIndex is the last valid index into CurvTag, not a count.
    ''' </summary>
    Private Sub SpecifyCurveStringDirection(ByRef ThisCamCurveStruct As CurveObject_Structure, ByVal DistTolearnce As Double, ByVal AngleTolerance As Double)
        '对曲线的方向进行处理
        '先要求所有曲线体组，其所有曲线的最优绘制方向要一致，以曲线体组中点为基础,创建ACS坐标系。
        Dim TheCurveNum As Integer
        TheCurveNum = ThisCamCurveStruct.CurveIndex
        Dim CurveData(0 To 2) As Double, TempData(0 To 2) As Double
        Dim TempData1(0 To 2) As Double, TempData2(0 To 2) As Double
        Dim TempMidlePt(0 To 2) As Double, LoopVect(0 To 2) As Double
        Dim LoopVect1(0 To 2) As Double, Vect1XtoVect2Data(0 To 2) As Double
        Dim CurveName As String, VecAngle As Double
        ' A single curve (CurveIndex 0) has no order to fix, so the whole method does nothing for
        ' it.
        If TheCurveNum >= 1 Then
            ' CurveData sums the parameter-0.5 points of all curves, and TempMidlePt keeps the
            ' first curve's point. Dividing by CurveIndex+1 then gives their centroid; for
            ' example, three curves with midpoints x=0, 3 and 6 give x=3.
            For n = 0 To TheCurveNum
                If n = 0 Then
                    Call AskCurvePt(ThisCamCurveStruct.CurvTag(n), 0.5, CurveData)
                    TempMidlePt(0) = CurveData(0)
                    TempMidlePt(1) = CurveData(1)
                    TempMidlePt(2) = CurveData(2)
                Else
                    Call AskCurvePt(ThisCamCurveStruct.CurvTag(n), 0.5, TempData2)
                    CurveData(0) = CurveData(0) + TempData2(0)
                    CurveData(1) = CurveData(1) + TempData2(1)
                    CurveData(2) = CurveData(2) + TempData2(2)
                End If
            Next
            CurveData(0) = CurveData(0) / (TheCurveNum + 1)
            CurveData(1) = CurveData(1) / (TheCurveNum + 1)
            CurveData(2) = CurveData(2) / (TheCurveNum + 1)

            ' TempData keeps the centroid before it is mapped to the WCS, because the closed-loop
            ' branch below uses it as the origin of the temporary WCS.
            Call MoveTwoPt(CurveData, TempData)
            Call MoveTwoPt(ThisCamCurveStruct.StartPoint, TempData1)
            ' All three points are mapped into the WCS that is current at this call, so the
            ' turning sense below is measured about the current WCS Z axis.
            Call MapACS_to_WCS(CurveData)
            Call MapACS_to_WCS(TempData1)
            Call MapACS_to_WCS(TempMidlePt)
            LoopVect(0) = TempData1(0) - CurveData(0)
            LoopVect(1) = TempData1(1) - CurveData(1)
            LoopVect(2) = TempData1(2) - CurveData(2)
            LoopVect1(0) = TempMidlePt(0) - CurveData(0)
            LoopVect1(1) = TempMidlePt(1) - CurveData(1)
            LoopVect1(2) = TempMidlePt(2) - CurveData(2)
            Call UnitVect(LoopVect)
            Call UnitVect(LoopVect1)
            CurveName = ""
            ' The angle is between centroid→StartPoint and centroid→first-curve midpoint,
            ' converted to degrees with the RadianToDegree factor.
            VecAngle = RadianToDegree * VectAngle(LoopVect, LoopVect1)
            gate.ufSess.Obj.AskName(ThisCamCurveStruct.CurvTag(0), CurveName)
            ' Near-parallel vectors (within AngleTolerance of 0° or 180°) give an unreliable
            ' cross-product sign, so no flip is decided in that case. For example, with a
            ' tolerance of 5, only angles strictly between 5 and 175 are tested.
            If VecAngle > AngleTolerance And VecAngle < 180 - AngleTolerance Then
                ' The Z component of the normalised cross product gives the turning sense as seen
                ' from WCS +Z. It is rounded to 7 places, so tiny noise around zero counts as zero
                ' and causes no flip.
                Call Vect1XtoVect2(LoopVect, LoopVect1, Vect1XtoVect2Data)
                Call UnitVect(Vect1XtoVect2Data)
                ' Curves named TheOutPutName are flipped when Z is negative, and all others when Z
                ' is positive, so the two kinds end up with opposite turning senses.
                If CurveName = TheOutPutName Then
                    If Math.Round(Vect1XtoVect2Data(2), 7) < 0 Then
                        Call MoveTwoPt(ThisCamCurveStruct.StartPoint, TempData2)
                        Call MoveTwoPt(ThisCamCurveStruct.EndPoint, ThisCamCurveStruct.StartPoint)
                        Call MoveTwoPt(TempData2, ThisCamCurveStruct.EndPoint)
                        ' Reversing the tag array after swapping the end points keeps CurvTag(0)
                        ' at the StartPoint end of the chain.
                        Array.Reverse(ThisCamCurveStruct.CurvTag)
                    End If
                Else
                    If Math.Round(Vect1XtoVect2Data(2), 7) > 0 Then
                        Call MoveTwoPt(ThisCamCurveStruct.StartPoint, TempData2)
                        Call MoveTwoPt(ThisCamCurveStruct.EndPoint, ThisCamCurveStruct.StartPoint)
                        Call MoveTwoPt(TempData2, ThisCamCurveStruct.EndPoint)
                        Array.Reverse(ThisCamCurveStruct.CurvTag)
                    End If
                End If
            End If
            ' The rest only applies when the chain is closed within DistTolearnce. It rotates the
            ' loop so that it begins at a reproducible curve.
            If DistOfTwoPt(ThisCamCurveStruct.StartPoint, ThisCamCurveStruct.EndPoint) <= DistTolearnce Then
                Dim wcs_ori_matrix As Tag = 0
                Dim CurveData1(0 To 2) As Double, CurveData2(0 To 2) As Double, MaxRadDataA(0 To 2) As Double
                Dim MaxRadDataB(0 To 2) As Double, MaxRadDataC(0 To 2) As Double
                ' The current WCS tag is saved here and restored at the end, because
                ' SetWcsByTwoVect below changes the WCS.
                Call gate.ufSess.Csys.AskWcs(wcs_ori_matrix)
                MaxRadDataC(0) = 0
                MaxRadDataC(1) = 0
                MaxRadDataC(2) = 0
                ' Mapping the WCS origin (0,0,0) into absolute coordinates gives the base of the
                ' direction vector toward the centroid.
                Call MapWCS_to_ACS(MaxRadDataC)

                CurveData2(0) = TempData(0) - MaxRadDataC(0)
                CurveData2(1) = TempData(1) - MaxRadDataC(1)
                CurveData2(2) = TempData(2) - MaxRadDataC(2)
                Call UnitVect(CurveData2)

                MaxRadDataB(0) = 0.0#
                MaxRadDataB(1) = 0.0#
                MaxRadDataB(2) = 1.0#
                ' The WCS Z axis is mapped as a direction, not a point, so that crossing it with
                ' the origin→centroid direction gives a vector perpendicular to both.
                Call MapVectWCS_to_ACS(MaxRadDataB)
                Call Vect1XtoVect2(CurveData2, MaxRadDataB, CurveData1)
                ' The temporary WCS is built from these two vectors, with TempData (the
                ' absolute-space centroid) as its origin. Every later MapACS_to_WCS in this branch
                ' is therefore relative to it.
                Call SetWcsByTwoVect(CurveData1, CurveData2, TempData)
                '
                Dim TheMaxCurveNum As Integer = ThisCamCurveStruct.CurveIndex
                ' The tags are stored twice in a row (indices 0..n and n+1..2n+1), so the rotation
                ' below can read MaxRadiusNum1+ic without wrapping. For example, with 4 curves,
                ' slots 0-3 and 4-7 both hold tags A,B,C,D.
                Dim TheMaxCurTag(0 To TheMaxCurveNum + TheMaxCurveNum + 2) As Tag
                Dim MaxRadius As Double '有可能存在多个曲线，或有大于2个曲线，最好选择一个在X轴负方向的为起点，其他的依次排列
                Dim MaxRadius1 As Double
                Dim MaxRadiusNum1 As Integer
                For ic = 0 To TheMaxCurveNum
                    TheMaxCurTag(ic) = ThisCamCurveStruct.CurvTag(ic)
                    TheMaxCurTag(ic + TheMaxCurveNum + 1) = TheMaxCurTag(ic)
                    Call AskCurvePt(ThisCamCurveStruct.CurvTag(ic), 0.5, MaxRadDataA)
                    Call MapACS_to_WCS(MaxRadDataA)
                    ' Atan2 returns the polar angle of the curve midpoint in the temporary WCS, in
                    ' the range -π to π, where -π to 0 lies on the negative-Y side.
                    MaxRadius1 = ATan2(MaxRadDataA(1), MaxRadDataA(0))
                    If ic = 0 Then
                        MaxRadiusNum1 = 0
                        MaxRadius = MaxRadius1
                    Else
                        ' A strict comparison keeps the earlier index when two curves have equal
                        ' angles, so the smallest angle found first wins.
                        If MaxRadius > MaxRadius1 Then '角度最小
                            MaxRadius = MaxRadius1
                            MaxRadiusNum1 = ic
                        End If
                    End If
                Next
                ' The list is rotated to start at the chosen curve, keeping the cyclic order. For
                ' example, if D is chosen from A,B,C,D (index 3), the result is D,A,B,C.
                For ic = 0 To TheMaxCurveNum
                    ThisCamCurveStruct.CurvTag(ic) = TheMaxCurTag(MaxRadiusNum1 + ic)
                Next

                '然后再看起点、终点与曲线之间，是否可以调换头尾
                Dim ThisStartPt(2) As Double, ThisEndPt(2) As Double, OtherStartPt(2) As Double, OtherEndPt(2) As Double
                ' The end points of the new first and second curves decide which vertex of the
                ' first curve is the free one. The second curve always exists, because at least
                ' two curves are required.
                Call AskCurvePt(ThisCamCurveStruct.CurvTag(0), 0, ThisStartPt)
                Call AskCurvePt(ThisCamCurveStruct.CurvTag(0), 1, ThisEndPt)
                Call AskCurvePt(ThisCamCurveStruct.CurvTag(1), 0, OtherStartPt)
                Call AskCurvePt(ThisCamCurveStruct.CurvTag(1), 1, OtherEndPt)
                ' If the first curve's end touches the second curve, the chain starts at the first
                ' curve's start point.
                If DistOfTwoPt(ThisEndPt, OtherStartPt) <= DistTolearnce Or DistOfTwoPt(ThisEndPt, OtherEndPt) <= DistTolearnce Then
                    Call MoveTwoPt(ThisStartPt, ThisCamCurveStruct.StartPoint)
                End If
                ' If the first curve's start touches the second curve, the chain starts at its
                ' end. This test runs second, so it wins when both tests match.
                If DistOfTwoPt(ThisStartPt, OtherStartPt) <= DistTolearnce Or DistOfTwoPt(ThisStartPt, OtherEndPt) <= DistTolearnce Then
                    Call MoveTwoPt(ThisEndPt, ThisCamCurveStruct.StartPoint)
                End If
                ' For a closed loop, the end point is set equal to the chosen start point.
                Call MoveTwoPt(ThisCamCurveStruct.StartPoint, ThisCamCurveStruct.EndPoint)
                '完成后，复位wcs
                Call gate.ufSess.Csys.SetWcs(wcs_ori_matrix)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Finds the named geometry group and its ancestor directly under the CAM geometry root. It
    ''' then checks that this ancestor passes the type and subtype test, and makes its MCS (origin
    ''' and orientation) the WCS through a temporary coordinate system. On a missing group or a
    ''' failed check, it shows a message box and leaves the WCS as it was.
    ''' </summary>
    Public Sub SetWcsToMcs(ByVal McsGroupName As String)
        '先设置这个Mcs为WCS
        Dim WCSTagCsys As Tag = 0
        Dim MatrixTemp As NXMatrix
        Dim ParentTempGroup As NCGroup
        Dim TopLevelGroup As NCGroup = Nothing
        Dim MillOrientGeomBuilder1 As MillOrientGeomBuilder

        Dim McsDataOrigin(2) As Double
        Dim McsGroupMcsMainAuxViewNormal_Type As Integer, McsGroupMcsMainAuxViewNormal_SubType As Integer
        Dim portion1 As NXOpen.Part = gate.TheSess.Parts.Work
        Dim CamRootView As NCGroup = portion1.CAMSetup.GetRoot(CAMSetup.View.Geometry)
        ' The root itself is matched by name here, while all other groups are found by
        ' SearchCamGroupByName starting from the root.
        If McsGroupName.ToLower() = CamRootView.Name.ToLower() Then
            TopLevelGroup = CamRootView
        Else
            Call SearchCamGroupByName(McsGroupName, CamRootView, TopLevelGroup)
        End If
        If TopLevelGroup Is Nothing Then
            MsgBox(McsGroupName & "：加工几何体不存在，请重新指定！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        Else
            ' A group that is the root or directly under it is used as it is. Otherwise the loop
            ' climbs until the parent is the root. For example, root→MCS1→WORKPIECE→SUB resolves
            ' to MCS1.
            If TopLevelGroup Is CamRootView OrElse TopLevelGroup.GetParent() Is CamRootView Then
                ParentTempGroup = TopLevelGroup
            Else
                ParentTempGroup = TopLevelGroup.GetParent()
                Do While Not ParentTempGroup.GetParent() Is CamRootView
                    '检查几何体组的父亲的父亲，直到其父亲是几何体根目录
                    ParentTempGroup = ParentTempGroup.GetParent()
                Loop
            End If
        End If
        '判断今组的父亲的父亲的，系统告诉几何体的看法，看是否是mcs类型
        gate.ufSess.Obj.AskTypeAndSubtype(ParentTempGroup.Tag, McsGroupMcsMainAuxViewNormal_Type, McsGroupMcsMainAuxViewNormal_SubType)
        ' The ancestor must report type 105 and subtype 30; the message shown on failure names
        ' this as the MCS type. The "Or" means a mismatch in either value rejects it.
        If McsGroupMcsMainAuxViewNormal_Type <> 105 Or
            McsGroupMcsMainAuxViewNormal_SubType <> 30 Then
            MsgBox("加工几何体的最高级别父几何体，应该是MCS类型。请重新正确设置加工几何体！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End If
        Try
            ' A MillOrientGeomBuilder is opened only to read the group's MCS origin and
            ' orientation matrix; nothing is committed through it.
            MillOrientGeomBuilder1 = portion1.CAMSetup.CAMGroupCollection.CreateMillOrientGeomBuilder(ParentTempGroup)
            MatrixTemp = MillOrientGeomBuilder1.Mcs.Orientation
            McsDataOrigin(0) = MillOrientGeomBuilder1.Mcs.Origin.X
            McsDataOrigin(1) = MillOrientGeomBuilder1.Mcs.Origin.Y
            McsDataOrigin(2) = MillOrientGeomBuilder1.Mcs.Origin.Z
            '根据上面的MatrixTemp与McsDataOrigin创建局部坐标系
            gate.ufSess.Csys.CreateTempCsys(McsDataOrigin, MatrixTemp.Tag, WCSTagCsys)
            gate.ufSess.Csys.SetWcs(WCSTagCsys)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "错误警告")
        Finally
            ' The builder is destroyed in Finally, so it is released even when reading the MCS or
            ' creating the coordinate system throws.
            If MillOrientGeomBuilder1 IsNot Nothing Then MillOrientGeomBuilder1.Destroy()
        End Try

    End Sub
    ''' <summary>
    ''' Returns the name of the top ancestor of the named geometry group, found by the same climb
    ''' used in SetWcsToMcs. It returns an empty string when the group is not found.
    ''' </summary>
    Public Function GetTopMcsName(ByVal McsGroupName As String) As String
        Dim TopLevelGroup As NCGroup = Nothing
        Dim McsDataOrigin(2) As Double
        Dim portion1 As NXOpen.Part = gate.TheSess.Parts.Work
        Dim ParentTempGroup As NCGroup
        Dim McsGroupMcsMainAuxViewNormal_Type As Integer, McsGroupMcsMainAuxViewNormal_SubType As Integer
        Dim TopLevelName As String = ""
        Dim CamRootView As NCGroup = portion1.CAMSetup.GetRoot(CAMSetup.View.Geometry)
        If McsGroupName.ToLower() = CamRootView.Name.ToLower() Then
            TopLevelGroup = CamRootView
        Else
            Call SearchCamGroupByName(McsGroupName, CamRootView, TopLevelGroup)
        End If
        If TopLevelGroup Is Nothing Then
            MsgBox(McsGroupName & "：加工几何体不存在，请重新指定！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            ' The not-found path returns the initial empty string.
            GetTopMcsName = TopLevelName
            Exit Function
        Else
            If TopLevelGroup Is CamRootView OrElse TopLevelGroup.GetParent() Is CamRootView Then
                ParentTempGroup = TopLevelGroup
            Else
                ParentTempGroup = TopLevelGroup.GetParent()
                Do While Not ParentTempGroup.GetParent() Is CamRootView
                    '检查几何体组的父亲的父亲，直到其父亲是几何体根目录
                    ParentTempGroup = ParentTempGroup.GetParent()
                Loop
            End If
        End If
        TopLevelName = ParentTempGroup.Name
        gate.ufSess.Obj.AskTypeAndSubtype(ParentTempGroup.Tag, McsGroupMcsMainAuxViewNormal_Type, McsGroupMcsMainAuxViewNormal_SubType)
        If McsGroupMcsMainAuxViewNormal_Type <> 105 Or
            McsGroupMcsMainAuxViewNormal_SubType <> 30 Then
            MsgBox("加工几何体的最高级别父几何体，应该是MCS类型。请重新正确设置加工几何体！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            ' When the type check fails, a message is shown, but the ancestor's name is still
            ' returned. Callers cannot tell this case from success by the return value.
            GetTopMcsName = TopLevelName
            Exit Function
        End If
        GetTopMcsName = TopLevelName
    End Function
    ''' <summary>
    ''' Splits DriveCurveTag into chains of end-to-end connected curves and writes one
    ''' CurveObject_Structure per chain, with DriveStructIndex as the last used index. If any
    ''' chain's ends are farther apart than DistTolerance, ThisSuccfull_Str is set to "OpenedCurve"
    ''' and the method returns. Otherwise all chains are passed on to CreateN_SideFace. DriveIndex
    ''' is the last index of DriveCurveTag.
    ''' </summary>
    Public Sub SpecifyOutSideAndInside_ClosedBoundary(ByRef CamCurveDriveStruct() As CurveObject_Structure, ByRef DriveStructIndex As Integer,
                                                      ByVal DriveCurveTag() As Tag, ByVal DriveIndex As Integer, ByVal DistTolerance As Double,
                                                      ByVal AngleTolearnce As Double, ByRef ThisSuccfull_Str As String)
        Dim ThisStartPt1(0 To 2) As Double, ThisEndPt1(0 To 2) As Double, ThisStartPt2(0 To 2) As Double, ThisEndPt2(0 To 2) As Double
        Dim StartData As Double, VectorData1(0 To 2) As Double, VectorData2(0 To 2) As Double, VectorData3(0 To 2) As Double, EndData As Double
        Dim OrderIndex() As Tag
        Dim GoalNum As Integer = -1, SuccExitFor As Boolean = False
        Dim FinishOrderIndex() As Integer, OrderCurveNum As Integer, TempIndex() As Integer, TempCurveIndex As Integer, TempIndexStruct As Integer
        Dim TempCurveNum As Integer = DriveIndex
        Dim TempTag(0 To DriveIndex) As Tag
        Dim KeyRadius As Double = 0.0254
        Dim KeyCurveNum As Integer = -1
        Dim UsedPointIndex1 As Integer
        For i = 0 To DriveIndex
            ' Curves whose arc length times 0.95 is below DistTolerance are dropped. For example,
            ' with a tolerance of 0.01, a curve of length 0.0105 gives 0.009975 and is dropped,
            ' while one of length 0.011 gives 0.01045 and is kept. The kept tags are packed to the
            ' front of TempTag.
            gate.ufSess.Curve.AskArcLength(DriveCurveTag(i), 0, 1, 0, KeyRadius)
            If KeyRadius * 0.95 >= DistTolerance Then
                KeyCurveNum = KeyCurveNum + 1
                TempTag(KeyCurveNum) = DriveCurveTag(i)
            End If
        Next
        ' From here on, DriveIndex and TempCurveNum refer to the filtered curves only.
        ' CamCurveDriveStruct is cleared and resized to one slot per kept curve, since there can
        ' be no more chains than curves.
        TempCurveNum = KeyCurveNum
        DriveIndex = KeyCurveNum
        Erase CamCurveDriveStruct
        ReDim CamCurveDriveStruct(0 To DriveIndex)
        DriveStructIndex = -1
        '
        If TheCreateSingleBoundary_ID = True Then
            DriveStructIndex = DriveIndex
            For i = 0 To DriveIndex
                ReDim CamCurveDriveStruct(i).CurvTag(0 To 0)
                ReDim CamCurveDriveStruct(i).StartPoint(0 To 2)
                ReDim CamCurveDriveStruct(i).EndPoint(0 To 2)
                CamCurveDriveStruct(i).CurvTag(0) = TempTag(i)
                CamCurveDriveStruct(i).CurveIndex = 0
                gate.ufSess.Modl.AskCurveProps(TempTag(i), 0.0, CamCurveDriveStruct(i).StartPoint, VectorData1, VectorData2, VectorData3, StartData, EndData)
                gate.ufSess.Modl.AskCurveProps(TempTag(i), 1.0, CamCurveDriveStruct(i).EndPoint, VectorData1, VectorData2, VectorData3, StartData, EndData)
            Next
            Exit Sub
        End If
        ' TheClassCurveUsedPt is module-level storage filled by SaveClassCurveUsedPt with the
        ' joint points of the chain being built. It is resized here to 2n+3 slots for this call.
        ReDim TheClassCurveUsedPt(0 To DriveIndex + DriveIndex + 2)
        ReDim FinishOrderIndex(0 To DriveIndex)
        ReDim TempIndex(0 To DriveIndex)
        ReDim OrderIndex(0 To DriveIndex)
        Dim ThisStartPt0(0 To 2) As Double, ThisEndPt0(0 To 2) As Double
        OrderCurveNum = -1
        TempCurveIndex = -1
        UsedPointIndex1 = -1
        ' TempTag(0) is the seed of the current chain. ThisStartPt1 and ThisEndPt1 track the
        ' chain's two open ends as curves join, and the *0 copies are what the closed test and the
        ' output use.
        gate.ufSess.Modl.AskCurveProps(TempTag(0), 0, ThisStartPt1, VectorData1, VectorData2, VectorData3, StartData, EndData)
        Call MoveTwoPt(ThisStartPt1, ThisStartPt0)
        gate.ufSess.Modl.AskCurveProps(TempTag(0), 1, ThisEndPt1, VectorData1, VectorData2, VectorData3, StartData, EndData)
        Call MoveTwoPt(ThisEndPt1, ThisEndPt0)
        GoalNum = -1
        ' TempTag(1..TempCurveNum) is the pool of curves not yet placed. Each pass joins at most
        ' one of them to the current chain, or finishes the chain when none fits.
        Do While TempCurveNum >= 1
            SuccExitFor = False
            For i = 1 To TempCurveNum
                SuccExitFor = False
                ' A candidate is considered only if FindSameClassCurvePoint returns False for it,
                ' the chain is not already closed (its ends are more than DistTolerance apart),
                ' and the candidate is not itself closed. Once a chain closes, no curve can join
                ' it, which forces the finish branch below.
                gate.ufSess.Modl.AskCurveProps(TempTag(i), 0, ThisStartPt2, VectorData1, VectorData2, VectorData3, StartData, EndData)
                gate.ufSess.Modl.AskCurveProps(TempTag(i), 1, ThisEndPt2, VectorData1, VectorData2, VectorData3, StartData, EndData)
                '判断当前曲线段是否已在判断的过程中
                '判断当前的起点曲线是否在已录入的曲线点中是否有相同的点，有相同点Boo=True
                '如果曲线的起点和终点重合，boo=True
                If FindSameClassCurvePoint(ThisStartPt2, ThisEndPt2, UsedPointIndex1, DistTolerance) = False And
                    DistOfTwoPt(ThisStartPt0, ThisEndPt0) > DistTolerance And
                    DistOfTwoPt(ThisStartPt2, ThisEndPt2) > DistTolerance Then
                    ' Candidate start touches chain start: the candidate goes in front, and the
                    ' chain's new start is the candidate's far end (its end point). Front joins
                    ' are recorded in FinishOrderIndex.
                    If DistOfTwoPt(ThisStartPt2, ThisStartPt1) <= DistTolerance Then
                        GoalNum = GoalNum + 1
                        OrderIndex(GoalNum) = TempTag(i)
                        UsedPointIndex1 = UsedPointIndex1 + 1
                        Call SaveClassCurveUsedPt(ThisStartPt2, UsedPointIndex1)
                        Call MoveTwoPt(ThisEndPt2, ThisStartPt1)
                        OrderCurveNum = OrderCurveNum + 1
                        FinishOrderIndex(OrderCurveNum) = GoalNum
                        Call MoveTwoPt(ThisStartPt1, ThisStartPt0)
                        SuccExitFor = True '说明找到连在一起的曲线
                        ' The candidate is removed from the pool by moving the last pool entry
                        ' into its slot and shrinking the pool. This changes the pool order, which
                        ' is why the For is exited and restarted.
                        TempTag(i) = TempTag(TempCurveNum)
                        TempCurveNum = TempCurveNum - 1
                        Exit For
                    ElseIf DistOfTwoPt(ThisStartPt2, ThisEndPt1) <= DistTolerance Then
                        GoalNum = GoalNum + 1
                        OrderIndex(GoalNum) = TempTag(i)
                        UsedPointIndex1 = UsedPointIndex1 + 1
                        Call SaveClassCurveUsedPt(ThisStartPt2, UsedPointIndex1)
                        Call MoveTwoPt(ThisEndPt2, ThisEndPt1)
                        TempCurveIndex = TempCurveIndex + 1
                        TempIndex(TempCurveIndex) = GoalNum
                        Call MoveTwoPt(ThisEndPt1, ThisEndPt0)
                        SuccExitFor = True '说明找到连在一起的曲线
                        TempTag(i) = TempTag(TempCurveNum)
                        TempCurveNum = TempCurveNum - 1
                        Exit For
                    ElseIf DistOfTwoPt(ThisEndPt2, ThisStartPt1) <= DistTolerance Then
                        GoalNum = GoalNum + 1
                        OrderIndex(GoalNum) = TempTag(i)
                        UsedPointIndex1 = UsedPointIndex1 + 1
                        Call SaveClassCurveUsedPt(ThisEndPt2, UsedPointIndex1)
                        Call MoveTwoPt(ThisStartPt2, ThisStartPt1)
                        OrderCurveNum = OrderCurveNum + 1
                        FinishOrderIndex(OrderCurveNum) = GoalNum
                        Call MoveTwoPt(ThisStartPt1, ThisStartPt0)
                        SuccExitFor = True '说明找到连在一起的曲线
                        TempTag(i) = TempTag(TempCurveNum)
                        TempCurveNum = TempCurveNum - 1
                        Exit For
                    ElseIf DistOfTwoPt(ThisEndPt2, ThisEndPt1) <= DistTolerance Then
                        GoalNum = GoalNum + 1
                        OrderIndex(GoalNum) = TempTag(i)
                        UsedPointIndex1 = UsedPointIndex1 + 1
                        Call SaveClassCurveUsedPt(ThisEndPt2, UsedPointIndex1)
                        Call MoveTwoPt(ThisStartPt2, ThisEndPt1)
                        TempCurveIndex = TempCurveIndex + 1
                        TempIndex(TempCurveIndex) = GoalNum
                        Call MoveTwoPt(ThisEndPt1, ThisEndPt0)
                        SuccExitFor = True '说明找到连在一起的曲线
                        TempTag(i) = TempTag(TempCurveNum)
                        TempCurveNum = TempCurveNum - 1
                        Exit For
                    End If
                End If
            Next
            '如果没有连续曲线，但曲线尚未加工完，加工数组=finishordernum=-1，所以必然还有曲线尚未加工 说明这是开放性的曲线组，将起点和终点作为两个边界点
            If SuccExitFor = False Then '这里也不能修改

                ' GoalNum >= 0 means at least one curve joined the seed. CurvTag is sized
                ' GoalNum+2, which is the joined curves plus the seed.
                If GoalNum >= 0 Then
                    DriveStructIndex = DriveStructIndex + 1
                    ReDim CamCurveDriveStruct(DriveStructIndex).StartPoint(0 To 2)
                    ReDim CamCurveDriveStruct(DriveStructIndex).EndPoint(0 To 2)
                    Call MoveTwoPt(ThisStartPt0, CamCurveDriveStruct(DriveStructIndex).StartPoint)
                    Call MoveTwoPt(ThisEndPt0, CamCurveDriveStruct(DriveStructIndex).EndPoint)
                    TempIndexStruct = -1
                    ReDim CamCurveDriveStruct(DriveStructIndex).CurvTag(0 To GoalNum + 1)
                    ' The output order is the front list reversed, then the seed, then the back
                    ' list in order. For example, with seed A, where B is added at the front, C at
                    ' the back and then D at the front, FinishOrderIndex holds B,D and the result
                    ' is D,B,A,C.
                    For ia = OrderCurveNum To 0 Step -1
                        TempIndexStruct = TempIndexStruct + 1
                        CamCurveDriveStruct(DriveStructIndex).CurvTag(TempIndexStruct) = OrderIndex(FinishOrderIndex(ia))
                    Next
                    TempIndexStruct = TempIndexStruct + 1
                    CamCurveDriveStruct(DriveStructIndex).CurvTag(TempIndexStruct) = TempTag(0)
                    For ia = 0 To TempCurveIndex
                        TempIndexStruct = TempIndexStruct + 1
                        CamCurveDriveStruct(DriveStructIndex).CurvTag(TempIndexStruct) = OrderIndex(TempIndex(ia))
                    Next
                    CamCurveDriveStruct(DriveStructIndex).CurveIndex = TempIndexStruct
                    '
                    OrderCurveNum = -1
                    TempCurveIndex = -1
                    ' The last pool entry becomes the next seed and leaves the pool. All chain
                    ' counters and the used-point counter are reset for the new chain.
                    TempTag(0) = TempTag(TempCurveNum)
                    gate.ufSess.Modl.AskCurveProps(TempTag(0), 0, ThisStartPt1, VectorData1, VectorData2, VectorData3, StartData, EndData)
                    Call MoveTwoPt(ThisStartPt1, ThisStartPt0)
                    gate.ufSess.Modl.AskCurveProps(TempTag(0), 1, ThisEndPt1, VectorData1, VectorData2, VectorData3, StartData, EndData)
                    Call MoveTwoPt(ThisEndPt1, ThisEndPt0)
                    TempCurveNum = TempCurveNum - 1
                    GoalNum = -1
                    UsedPointIndex1 = -1
                Else
                    DriveStructIndex = DriveStructIndex + 1
                    ReDim CamCurveDriveStruct(DriveStructIndex).StartPoint(0 To 2)
                    ReDim CamCurveDriveStruct(DriveStructIndex).EndPoint(0 To 2)
                    Call MoveTwoPt(ThisStartPt0, CamCurveDriveStruct(DriveStructIndex).StartPoint)
                    Call MoveTwoPt(ThisEndPt0, CamCurveDriveStruct(DriveStructIndex).EndPoint)
                    ReDim CamCurveDriveStruct(DriveStructIndex).CurvTag(0 To 0)
                    CamCurveDriveStruct(DriveStructIndex).CurvTag(0) = TempTag(0)
                    CamCurveDriveStruct(DriveStructIndex).CurveIndex = 0
                    TempTag(0) = TempTag(TempCurveNum)
                    gate.ufSess.Modl.AskCurveProps(TempTag(0), 0, ThisStartPt1, VectorData1, VectorData2, VectorData3, StartData, EndData)
                    Call MoveTwoPt(ThisStartPt1, ThisStartPt0)
                    gate.ufSess.Modl.AskCurveProps(TempTag(0), 1, ThisEndPt1, VectorData1, VectorData2, VectorData3, StartData, EndData)
                    Call MoveTwoPt(ThisEndPt1, ThisEndPt0)
                    TempCurveNum = TempCurveNum - 1
                    OrderCurveNum = -1
                    TempCurveIndex = -1
                    GoalNum = -1
                    UsedPointIndex1 = -1
                End If
                ' Any chain whose ends are farther apart than DistTolerance stops the whole method
                ' with "OpenedCurve", so later chains are not built.
                If DistOfTwoPt(CamCurveDriveStruct(DriveStructIndex).StartPoint, CamCurveDriveStruct(DriveStructIndex).EndPoint) > DistTolerance Then
                    ThisSuccfull_Str = "OpenedCurve"
                    Exit Sub
                End If
            End If
        Loop
        ' The chain still open when the loop ends is written out in the same way. This also covers
        ' a single kept curve, where the loop never runs and GoalNum stays -1.
        If GoalNum >= 0 Then
            DriveStructIndex = DriveStructIndex + 1
            ReDim CamCurveDriveStruct(DriveStructIndex).StartPoint(0 To 2)
            ReDim CamCurveDriveStruct(DriveStructIndex).EndPoint(0 To 2)
            Call MoveTwoPt(ThisStartPt0, CamCurveDriveStruct(DriveStructIndex).StartPoint)
            Call MoveTwoPt(ThisEndPt0, CamCurveDriveStruct(DriveStructIndex).EndPoint)
            TempIndexStruct = -1
            ReDim CamCurveDriveStruct(DriveStructIndex).CurvTag(0 To GoalNum + 1)
            For ib = OrderCurveNum To 0 Step -1
                TempIndexStruct = TempIndexStruct + 1
                CamCurveDriveStruct(DriveStructIndex).CurvTag(TempIndexStruct) = OrderIndex(FinishOrderIndex(ib))
            Next
            TempIndexStruct = TempIndexStruct + 1
            CamCurveDriveStruct(DriveStructIndex).CurvTag(TempIndexStruct) = TempTag(0)
            For ib = 0 To TempCurveIndex
                TempIndexStruct = TempIndexStruct + 1
                CamCurveDriveStruct(DriveStructIndex).CurvTag(TempIndexStruct) = OrderIndex(TempIndex(ib))
            Next
            CamCurveDriveStruct(DriveStructIndex).CurveIndex = TempIndexStruct
        Else
            DriveStructIndex = DriveStructIndex + 1
            ReDim CamCurveDriveStruct(DriveStructIndex).StartPoint(0 To 2)
            ReDim CamCurveDriveStruct(DriveStructIndex).EndPoint(0 To 2)
            Call MoveTwoPt(ThisStartPt0, CamCurveDriveStruct(DriveStructIndex).StartPoint)
            Call MoveTwoPt(ThisEndPt0, CamCurveDriveStruct(DriveStructIndex).EndPoint)
            ReDim CamCurveDriveStruct(DriveStructIndex).CurvTag(0 To 0)
            CamCurveDriveStruct(DriveStructIndex).CurvTag(0) = TempTag(0)
            CamCurveDriveStruct(DriveStructIndex).CurveIndex = 0
        End If
        '判断是否是开放曲线
        ReDim Preserve CamCurveDriveStruct(0 To DriveStructIndex)
        ' Only the last chain needs this test, because every earlier chain already passed it
        ' inside the loop. When every chain is closed, all records go to CreateN_SideFace together
        ' with the tolerances and the status string.
        If DistOfTwoPt(CamCurveDriveStruct(DriveStructIndex).StartPoint, CamCurveDriveStruct(DriveStructIndex).EndPoint) > DistTolerance Then
            ThisSuccfull_Str = "OpenedCurve"
            Exit Sub
        Else
            '闭合曲线的时候，复制外轮廓
            Call CreateN_SideFace(CamCurveDriveStruct, DriveStructIndex, DistTolerance, AngleTolearnce, ThisSuccfull_Str)
        End If

    End Sub


End Module
