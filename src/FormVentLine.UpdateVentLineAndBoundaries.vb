' Rebuilds a radial pattern of vent lines around a rotation centre typed into the form, clips them
' against boundary curves when a closed boundary exists, optionally adds holes at the line ends,
' and records the result as an NX group whose user attributes hold part-independent handle
' strings. The click handler works on shared form state: TheAirVentLineBaseData, the vent-line and
' hole tag arrays with their "last index" counters, the boundary curves in LocalAddCurveTag, and
' the reusable TheAttribInfo record. The three GetAddCurveBoundary readers rebuild tag arrays from
' the "<title>_AllIndex" and "<title>_k" attributes this handler writes, and
' GetCurveAttribute_VentLine refills the form's inputs from a group.
Option Compare Text

Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF

Partial Public Class FormVentLine
    Inherits System.Windows.Forms.Form

    ' 当前加工界面对应的 VentLine_Base 名称，主要是考虑分段时对应的组的名称不一样

    '*************************************************************************************************************************
    Public Sub BtnUpdVentLine_Click(sender As Object, e As EventArgs) Handles BtnUpdVentLine.Click
        ' Default display properties, used only when break points are drawn as temporary markers
        ' further down.
        Dim TestDispProp As New UFObj.DispProps
        Dim k, i As Integer
        Dim RotAng As Double

        ' Must run first, because every radius, angle and count used below is read from
        ' TheAirVentLineBaseData after this call.
        GetVentLineBaseData()

        ' Last array index of the pattern, so NumOfArray = 6 runs k from 0 to 5, and NumOfArray =
        ' 0 creates no lines.
        Dim ArrayNum As Integer = TheAirVentLineBaseData.NumOfArray - 1
        ' Number of short lines added after each long line; a value of 0 or less skips the inner
        ' loop entirely.
        Dim AngSign As Integer = TheAirVentLineBaseData.VentLineType
        Dim TmpPt1(2), TmpPt2(2) As Double

        ' Val yields 0 for empty or non-numeric text, so a blank box places the centre at 0 on
        ' that axis.
        LocalRotCenPt(0) = Val(TextBox_X.Text)
        LocalRotCenPt(1) = Val(TextBox_Y.Text)
        LocalRotCenPt(2) = Val(TextBox_Z.Text)
        '*************删除上一次成功的加工面的排气线*****************
        If TheAirVentLineIndex >= 0 Then
            ' The old curves are deleted while their tags are still known; the ReDim below
            ' discards those tags, and the old geometry would otherwise remain in the part with
            ' nothing pointing to it.
            DeleteDefinedUgCurve(TheAirVentLineTag, TheAirVentLineIndex)
        End If
        If TheAirVentHoleWithLineIndex >= 0 Then
            DeleteDefinedUgCurve(TheAirVentHoleWithLineTag, TheAirVentHoleWithLineIndex)
        End If

        ' Both arrays are resized to VentHoleNumBoundary, and their counters are reset to -1,
        ' meaning empty.
        ReDim TheAirVentLineTag(VentHoleNumBoundary)
        TheAirVentLineIndex = -1
        ReDim TheAirVentHoleWithLineTag(VentHoleNumBoundary)
        TheAirVentHoleWithLineIndex = -1
        '*******************************************************************
        For k = 0 To ArrayNum
            ' Angle of the k-th long line in radians, e.g. DefZeroAngle 10 and DelatTotalAngle 30
            ' give 70° = 1.2217 rad at k = 2.
            RotAng = (TheAirVentLineBaseData.DefZeroAngle + k * TheAirVentLineBaseData.DelatTotalAngle) * Math.PI / 180

            '************************进行直线过滤，防止第一个不存在的**********************
            TmpPt1(0) = LocalRotCenPt(0) + TheAirVentLineBaseData.Radius_In_Long * Math.Cos(RotAng)
            ' Endpoints lie on circles of Radius_In_Long and Radius_Out_Long; with radii 10 and 20
            ' at 60° they sit 10 apart, so the line is created.
            TmpPt1(1) = LocalRotCenPt(1) + TheAirVentLineBaseData.Radius_In_Long * Math.Sin(RotAng)
            TmpPt1(2) = LocalRotCenPt(2)
            TmpPt2(0) = LocalRotCenPt(0) + TheAirVentLineBaseData.Radius_Out_Long * Math.Cos(RotAng)
            TmpPt2(1) = LocalRotCenPt(1) + TheAirVentLineBaseData.Radius_Out_Long * Math.Sin(RotAng)
            TmpPt2(2) = LocalRotCenPt(2)
            ' Lines of 0.5 or less are skipped, for example when the inner and outer radii are
            ' equal; the short lines for this k are skipped as well, since they are nested inside
            ' this test.
            If Dist_2D_OfTwoPt(TmpPt1, TmpPt2) > 0.5 Then
                '***********************创建内外排气线***************************
                CreateVentLineByTrim(TmpPt1, TmpPt2, LocalRotCenPt)
                '**************************创建内外排气线******************************
                For i = 1 To AngSign
                    ' The i-th short line is rotated a further i*DelatAngle degrees from the long
                    ' line and spans Radius_In_Short to Radius_Out_Short.
                    TmpPt1(0) = LocalRotCenPt(0) + TheAirVentLineBaseData.Radius_In_Short * Math.Cos(RotAng + i * TheAirVentLineBaseData.DelatAngle * Math.PI / 180)
                    TmpPt1(1) = LocalRotCenPt(1) + TheAirVentLineBaseData.Radius_In_Short * Math.Sin(RotAng + i * TheAirVentLineBaseData.DelatAngle * Math.PI / 180)
                    TmpPt1(2) = LocalRotCenPt(2)
                    TmpPt2(0) = LocalRotCenPt(0) + TheAirVentLineBaseData.Radius_Out_Short * Math.Cos(RotAng + i * TheAirVentLineBaseData.DelatAngle * Math.PI / 180)
                    TmpPt2(1) = LocalRotCenPt(1) + TheAirVentLineBaseData.Radius_Out_Short * Math.Sin(RotAng + i * TheAirVentLineBaseData.DelatAngle * Math.PI / 180)
                    TmpPt2(2) = LocalRotCenPt(2)
                    ' The same 0.5 length filter applies to each short line.
                    If Dist_2D_OfTwoPt(TmpPt1, TmpPt2) > 0.5 Then
                        CreateVentLineByTrim(TmpPt1, TmpPt2, LocalRotCenPt)
                    End If
                Next
            End If
        Next

        '****************************************************************
        If LocalAddCurveIndex >= 0 Then
            ' The clipping step runs only when at least one boundary curve was collected;
            ' otherwise the unclipped lines are kept.
            ufSess.Disp.Refresh()
            Dim ToleranceValue As Double = 0.01
            Dim CurvePt(,) As Double = Nothing
            Dim BreakCurveNum As Integer
            ' Room for two endpoints per boundary curve, e.g. 3 curves (index 2) give 7 rows of x,
            ' y, z.
            ReDim CurvePt(2 * LocalAddCurveIndex + 2, 2)
            ' The 0.01 default is replaced by the modeling distance tolerance, which decides
            ' whether two curve ends meet.
            ufSess.Modl.AskDistanceTolerance(ToleranceValue)
            BreakCurveNum = -1
            ' CheckCurveLoop receives an array holding exactly the collected boundary tags, even
            ' if LocalAddCurveTag has more slots.
            Dim TestCurveTag(LocalAddCurveIndex) As Tag
            For k = 0 To LocalAddCurveIndex
                TestCurveTag(k) = LocalAddCurveTag(k)
            Next
            Call CheckCurveLoop(TestCurveTag, LocalAddCurveIndex, ToleranceValue, CurvePt, BreakCurveNum)
            Dim TmpPt(2) As Double

            Dim PointStyleIs As UFDisp.PolyMarker = UFDisp.PolyMarker.Asterisk
            ' A non-negative BreakCurveNum means the boundary is not a closed loop; rows
            ' 0..BreakCurveNum of CurvePt hold the gap points, which are shown as asterisks, and
            ' no clipping is done.
            If BreakCurveNum >= 0 Then
                Dim ThisView As Tag = Nothing
                ufSess.View.AskWorkView(ThisView)
                For k = 0 To BreakCurveNum
                    TmpPt(0) = CurvePt(k, 0)
                    TmpPt(1) = CurvePt(k, 1)
                    TmpPt(2) = CurvePt(k, 2)
                    ufSess.Disp.DisplayTemporaryPoint(ThisView, UFDisp.ViewType.UseActivePlus, TmpPt, TestDispProp, PointStyleIs)
                Next
                MsgBox("非参数化轮廓中出现了断点，排气线断开结果可能不正确！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Else
                Dim TmpArcTag As Tag = Nothing
                Dim TmpArc1Tag As Tag = Nothing
                Dim SheetFace As Face() = Nothing
                Dim RevolveObjTag As NXObject() = Nothing
                Try
                    Dim TheAddCurve As Curve() = Nothing
                    Dim AddCurveNum As Integer
                    Dim MaxDist As Double
                    ' Last index of TheAddCurve: the boundary curves followed by two helper
                    ' circles.
                    AddCurveNum = LocalAddCurveIndex + 2
                    ReDim TheAddCurve(AddCurveNum)
                    Dim Dist As Double
                    For k = 0 To LocalAddCurveIndex
                        TheAddCurve(k) = NXObjectManager.Get(LocalAddCurveTag(k))
                        ' Each boundary curve is sampled at parameter 0.5 and mapped to WCS;
                        ' MaxDist keeps the largest distance from the centre, e.g. midpoints at 30
                        ' and 45 give 45.
                        Call AskCurvePt(LocalAddCurveTag(k), 0.5, TmpPt)
                        Call MapACS_to_WCS(TmpPt)
                        Dist = AskTwoPointDistance(LocalRotCenPt, TmpPt)
                        If k = 0 Then
                            MaxDist = Dist
                        Else
                            If MaxDist < Dist Then
                                MaxDist = Dist
                            End If
                        End If
                    Next
                    ' A radius-5 circle at the centre and a circle of radius 2*MaxDist (90 in the
                    ' example above) are added to the boundary set before the sheet is built.
                    Call CreateArc_ug_Curve(LocalRotCenPt, 5, 0, 360, TmpArcTag)
                    TheAddCurve(LocalAddCurveIndex + 1) = NXObjectManager.Get(TmpArcTag)
                    Call CreateArc_ug_Curve(LocalRotCenPt, 2 * MaxDist, 0, 360, TmpArc1Tag)
                    TheAddCurve(LocalAddCurveIndex + 2) = NXObjectManager.Get(TmpArc1Tag)
                    If AddCurveNum >= 0 Then
                        Dim AdjustNewCurveIndex As Integer
                        Dim TheAdjustNewCurve() As Tag = Nothing
                        AdjustNewCurveIndex = -1   ' 轮廓线的条数
                        ' The sheet is built from all curves in TheAddCurve at the negated
                        ' OffsetDist and at the centre's Z; when this returns False, the lines
                        ' stay unclipped.
                        If CreateCurveSheetByExtrusionOnlyForVentHoleAndLine(TheAddCurve, AddCurveNum, SheetFace, RevolveObjTag, -TheAirVentLineBaseData.OffsetDist, LocalRotCenPt(2)) Then
                            '''根据排气线生成排气线长度不一致的线********************************************************************
                            Dim TmpCurveTag(TheAirVentLineIndex) As Tag
                            For k = 0 To TheAirVentLineIndex
                                TmpCurveTag(k) = TheAirVentLineTag(k)
                            Next
                            ' The current lines are projected onto the sheet face with HoleDia +
                            ' 0.5 as the last argument; new curves are returned only when the
                            ' adjusted lengths differ.
                            CreateVentProjectCurve(TmpCurveTag, SheetFace, TheAdjustNewCurve, AdjustNewCurveIndex, TheAirVentHoleBaseData.HoleDia + 0.5)
                            ' The sheet body and the two circles are construction-only geometry
                            ' and are deleted here on the success path.
                            DeleteSpecifyNXObject(RevolveObjTag)
                            ufSess.Obj.DeleteObject(TmpArcTag)
                            ufSess.Obj.DeleteObject(TmpArc1Tag)
                            If AdjustNewCurveIndex >= 0 Then  '表示排气线修正与不修正的长度不一致
                                ' The original lines are replaced by the adjusted ones, and each
                                ' new curve gets the vent-line colour, name and layer, plus a tag
                                ' attribute.
                                DeleteDefinedUgCurve(TmpCurveTag, TheAirVentLineIndex)
                                TheAirVentLineIndex = AdjustNewCurveIndex
                                ReDim TheAirVentLineTag(TheAirVentLineIndex)
                                For k = 0 To TheAirVentLineIndex
                                    TheAirVentLineTag(k) = TheAdjustNewCurve(k)
                                    ufSess.Obj.SetColor(TheAirVentLineTag(k), TheVentLineColor)
                                    ufSess.Obj.SetName(TheAirVentLineTag(k), "AirVentLine")
                                    ufSess.Obj.SetLayer(TheAirVentLineTag(k), ObjLayer)
                                    ' TheAttribInfo is a single shared record, so its Title and
                                    ' StringValue must be set right before every SetUserAttribute
                                    ' call.
                                    TheAttribInfo.Title = "MyCurveMainTitle_ByTelvizo1990"
                                    TheAttribInfo.StringValue = "TheManuVentLineTitle"
                                    Dim TheNeedDelObj As NXObject = NXObjectManager.Get(TheAirVentLineTag(k))
                                    TheNeedDelObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                                Next k
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                Finally
                    ' The Finally block deletes the circles only if they are still alive, which
                    ' covers sheet failure and thrown exceptions without deleting them a second
                    ' time.
                    If (ufSess.Obj.AskStatus(TmpArcTag) = UFConstants.UF_OBJ_ALIVE) Then
                        ufSess.Obj.DeleteObject(TmpArcTag)
                    End If
                    If (ufSess.Obj.AskStatus(TmpArc1Tag) = UFConstants.UF_OBJ_ALIVE) Then
                        ufSess.Obj.DeleteObject(TmpArc1Tag)
                    End If
                End Try
            End If
        End If
        '**************************************************************************************************
        SetObjectHighLight(TheAirVentLineTag, TheAirVentLineIndex, CurveKeepHighLight)
        ' Any positive VentLineWithHole mode makes a hole call from each line's start (parameter
        ' 0) and end (parameter 1), in WCS.
        If TheAirVentLineBaseData.VentLineWithHole > 0 Then
            For k = 0 To TheAirVentLineIndex
                Call AskCurvePt(TheAirVentLineTag(k), 0, TmpPt1)
                Call AskCurvePt(TheAirVentLineTag(k), 1, TmpPt2)
                Call MapACS_to_WCS(TmpPt1)
                Call MapACS_to_WCS(TmpPt2)
                Call CreateHoleWithVentLine(TmpPt1, TmpPt2)
            Next
        End If
        '********************************************************************************************
        SetObjectHighLight(TheAirVentHoleWithLineTag, TheAirVentHoleWithLineIndex, CurveKeepHighLight)
        '**************************************************************************************************
        Try
            ' The group name is built from a time string when no base name exists yet; an existing
            ' name is reused on later updates.
            If TheVentLineCurveBaseName = "" Then
                TheVentLineCurveBaseName = SetNowTimeString()
            End If
            Dim TmpGroupTag As Tag = Nothing
            ' The group is created from the vent lines only; the count passed is index + 1, e.g. 0
            ' for no lines.
            ufSess.Group.CreateGroup(TheAirVentLineTag, TheAirVentLineIndex + 1, TmpGroupTag)
            Dim GroupObj As Group = NXObjectManager.Get(TmpGroupTag)
            GroupObj.SetName(TheVentLineCurveBaseName + "_Group")
            TheAttribInfo.Title = "TheAirVentLineCurveGroup_ID"
            TheAttribInfo.StringValue = "This is AirVentLineGroup"
            GroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

            Dim TheCamObjectHandleStr As String = ""
            ' A handle string identifies the object within its part; the display part name inside
            ' it is swapped for a fixed file name so the string does not depend on the current
            ' part name.
            ufSess.Tag.AskHandleFromTag(TmpGroupTag, TheCamObjectHandleStr)
            TheCamObjectHandleStr = TheCamObjectHandleStr.Replace(TheDisplayPartName, "VelmeVikTemp.prt")   '从Tag提取下来的字符串中有对应的CAM文件

            Dim ThisCurveNXObjHandleStr As String = ""
            For k = 0 To TheAirVentLineIndex
                ' Every line points back to the group's handle, while the group stores each line's
                ' handle under "TheManuVentLineTitle_k", the key pattern GetAddCurveBoundaryBy*
                ' reads back.
                TheAttribInfo.Title = "LinkToCamObjectHandleStr"         '注意修改此处的名称，如果需要传递CAM文件的信息，则需要修改成其他的名称
                TheAttribInfo.StringValue = TheCamObjectHandleStr
                Dim TmpNXObj As NXObject = NXObjectManager.Get(TheAirVentLineTag(k))
                TmpNXObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                ufSess.Tag.AskHandleFromTag(TheAirVentLineTag(k), ThisCurveNXObjHandleStr)
                ThisCurveNXObjHandleStr = ThisCurveNXObjHandleStr.Replace(TheDisplayPartName, "VelmeVikTemp.prt") '将ThisCurveNXObjHandleStr中的部件名换掉
                TheAttribInfo.Title = "TheManuVentLineTitle_" + k.ToString
                TheAttribInfo.StringValue = ThisCurveNXObjHandleStr
                GroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                TheAttribInfo.Title = "TheAirVentLineCurveGroup_ID"
                TheAttribInfo.StringValue = "This is AirVentLineCurve"
                TmpNXObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            Next
            ' Holes are added to the same group and listed under "TheManuVentLineWithHoleTitle_k"
            ' in the same way.
            If TheAirVentHoleWithLineIndex >= 0 Then
                For k = 0 To TheAirVentHoleWithLineIndex
                    ufSess.Group.AddMemberToGroup(TheAirVentHoleWithLineTag(k), TmpGroupTag)
                    TheAttribInfo.Title = "LinkToCamObjectHandleStr"         '注意修改此处的名称，如果需要传递CAM文件的信息，则需要修改成其他的名称
                    TheAttribInfo.StringValue = TheCamObjectHandleStr
                    Dim TmpNXObj As NXObject = NXObjectManager.Get(TheAirVentHoleWithLineTag(k))
                    TmpNXObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                    ufSess.Tag.AskHandleFromTag(TheAirVentHoleWithLineTag(k), ThisCurveNXObjHandleStr)
                    ThisCurveNXObjHandleStr = ThisCurveNXObjHandleStr.Replace(TheDisplayPartName, "VelmeVikTemp.prt")
                    TheAttribInfo.Title = "TheManuVentLineWithHoleTitle_" + k.ToString
                    TheAttribInfo.StringValue = ThisCurveNXObjHandleStr
                    GroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

                    TheAttribInfo.Title = "TheAirVentLineCurveGroup_ID"
                    TheAttribInfo.StringValue = "This is AirVentLineCurve"
                    TmpNXObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                Next
            End If
            ' The "_AllIndex" attributes store the last index, not the count, so -1 means no
            ' entries, and the readers then leave the arrays alone.
            TheAttribInfo.Title = "TheManuVentLineTitle_AllIndex"
            TheAttribInfo.StringValue = TheAirVentLineIndex.ToString
            GroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            TheAttribInfo.Title = "TheManuVentLineWithHoleTitle_AllIndex"
            TheAttribInfo.StringValue = TheAirVentHoleWithLineIndex.ToString
            GroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

            '保存成组是便于后续零件的加工，不用再有花很多时间重新查找了
            TheAttribInfo.Title = "AirVentLineGroupByNornetecSyteRia"
            TheAttribInfo.StringValue = "This is group of ArcText"
            GroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            '****************************************************************************
            '**************************************另外存储外形的轮廓曲线的位置******************************
            For k = 0 To LocalAddCurveIndex
                ' Boundary curves are not group members; only their handles are stored, under
                ' "TheManuVentBoundaryTitle_k".
                ufSess.Tag.AskHandleFromTag(LocalAddCurveTag(k), ThisCurveNXObjHandleStr)
                ThisCurveNXObjHandleStr = ThisCurveNXObjHandleStr.Replace(TheDisplayPartName, "VelmeVikTemp.prt")
                TheAttribInfo.Title = "TheManuVentBoundaryTitle_" + k.ToString
                TheAttribInfo.StringValue = ThisCurveNXObjHandleStr
                GroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
            Next
            TheAttribInfo.Title = "TheManuVentBoundaryTitle_AllIndex"
            TheAttribInfo.StringValue = LocalAddCurveIndex.ToString
            GroupObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)

            ''‘存储曲线参数
            SetCurveAttribute_VentLine(GroupObj)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
        End Try

        ' Lets pending window messages, such as repaints and the message boxes above, be processed
        ' before the handler returns.
        Application.DoEvents()
    End Sub

    ''''***************************************************************************************************************************
    ''''**** 注意一下加工面的顺序，一定是从内至外排列的，这样的排序有助于后续求解
    Public Sub GetAddCurveBoundaryByGroupObj(ByVal ThisNXObject As NXObject, ByVal ThisMainTitle As String, ByRef ThisCurveTag() As Tag, ByRef ThisCurveIndex As Integer)
        ' Gets the stored tag list from a group object: "_AllIndex" gives the last index, and each
        ' "_k" entry is resolved to a tag.
        Dim TmpHandleStrInfo As Tag = Nothing
        Dim k, AllCurveNum As Integer
        AllCurveNum = -1
        TmpHandleStrInfo = Nothing
        ThisCurveIndex = -1
        ' With no "_AllIndex" attribute, ThisCurveTag is left as passed and ThisCurveIndex stays
        ' -1.
        If ThisNXObject.HasUserAttribute(ThisMainTitle + "_AllIndex", NXObject.AttributeType.String, -1) Then
            ' The stored string is converted implicitly to Integer, so it must hold a plain whole
            ' number.
            AllCurveNum = ThisNXObject.GetUserAttribute(ThisMainTitle + "_AllIndex", NXObject.AttributeType.String, -1).StringValue
            If AllCurveNum >= 0 Then
                ReDim ThisCurveTag(AllCurveNum)
                For k = 0 To AllCurveNum
                    Call ReadOneHandleStringInfo_From_NXObject(ThisNXObject, TmpHandleStrInfo, ThisMainTitle + "_" + k.ToString)
                    ' Entries that resolve to a null tag are dropped and the rest are packed; with
                    ' AllIndex "3" and entry 1 unresolved, the result holds entries 0, 2 and 3 at
                    ' indices 0..2.
                    If TmpHandleStrInfo <> 0 Then
                        ThisCurveIndex = ThisCurveIndex + 1
                        ThisCurveTag(ThisCurveIndex) = TmpHandleStrInfo
                    End If
                Next
                ' Trims the array to the packed count; when nothing resolved, ThisCurveIndex is -1
                ' and the array becomes empty.
                ReDim Preserve ThisCurveTag(ThisCurveIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same reading as GetAddCurveBoundaryByGroupObj, starting from a tag.
    ''' </summary>
    Public Sub GetAddCurveBoundaryByGroupTag(ByVal ThisNXObjectTag As Tag, ByVal ThisMainTitle As String, ByRef ThisCurveTag() As Tag, ByRef ThisCurveIndex As Integer)
        Dim ThisGroupObj As NXObject
        Dim TmpHandleStrInfo As Tag = Nothing
        Dim k, AllCurveNum As Integer
        AllCurveNum = -1
        TmpHandleStrInfo = Nothing
        ' CType throws InvalidCastException when the tag is not a Group.
        ThisGroupObj = CType(NXObjectManager.Get(ThisNXObjectTag), Group)
        ThisCurveIndex = -1
        If ThisGroupObj.HasUserAttribute(ThisMainTitle + "_AllIndex", NXObject.AttributeType.String, -1) Then
            AllCurveNum = ThisGroupObj.GetUserAttribute(ThisMainTitle + "_AllIndex", NXObject.AttributeType.String, -1).StringValue
            If AllCurveNum >= 0 Then
                ReDim ThisCurveTag(AllCurveNum)
                For k = 0 To AllCurveNum
                    Call ReadOneHandleStringInfo_From_NXObject(ThisGroupObj, TmpHandleStrInfo, ThisMainTitle + "_" + k.ToString)
                    If TmpHandleStrInfo <> 0 Then
                        ThisCurveIndex = ThisCurveIndex + 1
                        ThisCurveTag(ThisCurveIndex) = TmpHandleStrInfo
                    End If
                Next
                ReDim Preserve ThisCurveTag(ThisCurveIndex)
            End If
        End If
    End Sub
    ''''***************************************************************************************************************************
    ''''**** 注意一下加工面的顺序，一定是从内至外排列的，这样的排序有助于后续求解
    Public Sub GetAddCurveBoundaryByGroupMemberTag(ByVal ThisCurveMemberTag As Tag, ByVal ThisMainTitle As String, ByRef ThisCurveTag() As Tag, ByRef ThisCurveIndex As Integer)
        ' Same reading as the other two, but starting from one member of the group.
        Dim TmpNXObj As NXObject = Nothing
        Dim k, AllCurveNum As Integer
        AllCurveNum = -1
        Dim TmpHandleStrInfo As Tag = Nothing
        Dim ThisIntersectGroup As Tag = Nothing

        ufSess.Group.AskGroupOfTag(ThisCurveMemberTag, ThisIntersectGroup)
        ' When the member belongs to no group, neither ThisCurveTag nor ThisCurveIndex is
        ' assigned, so callers should initialise the index.
        If ThisIntersectGroup <> 0 Then
            TmpNXObj = NXObjectManager.Get(ThisIntersectGroup)
            ThisCurveIndex = -1
            If TmpNXObj.HasUserAttribute(ThisMainTitle + "_AllIndex", NXObject.AttributeType.String, -1) Then
                AllCurveNum = TmpNXObj.GetUserAttribute(ThisMainTitle + "_AllIndex", NXObject.AttributeType.String, -1).StringValue
                If AllCurveNum >= 0 Then
                    ReDim ThisCurveTag(AllCurveNum)
                    For k = 0 To AllCurveNum
                        Call ReadOneHandleStringInfo_From_NXObject(TmpNXObj, TmpHandleStrInfo, ThisMainTitle + "_" + k.ToString)
                        If TmpHandleStrInfo <> 0 Then
                            ThisCurveIndex = ThisCurveIndex + 1
                            ThisCurveTag(ThisCurveIndex) = TmpHandleStrInfo
                        End If
                    Next
                    ReDim Preserve ThisCurveTag(ThisCurveIndex)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refills the form's input boxes and the hole-mode radio buttons from string attributes stored
    ''' on a vent-line group.
    ''' </summary>
    Private Sub GetCurveAttribute_VentLine(ByVal ThisGroupObj As NXObject)
        '*************************************************************************************
        '' 获取轮廓曲线的属性
        Try
            ' If any attribute read throws, the Catch silently stops the reading there; boxes
            ' already filled keep their new text and the rest keep their old values.
            TextBox_OffsetDist.Text = ThisGroupObj.GetUserAttribute("TextBox_OffsetDist", NXObject.AttributeType.String, -1).StringValue
            TextBox_X.Text = ThisGroupObj.GetUserAttribute("TextBox_X", NXObject.AttributeType.String, -1).StringValue
            TextBox_Y.Text = ThisGroupObj.GetUserAttribute("TextBox_Y", NXObject.AttributeType.String, -1).StringValue
            TextBox_Z.Text = ThisGroupObj.GetUserAttribute("TextBox_Z", NXObject.AttributeType.String, -1).StringValue
            TextBoxShortLineNum.Text = ThisGroupObj.GetUserAttribute("TextBoxShortLineNum", NXObject.AttributeType.String, -1).StringValue
            TextBox_In_Long.Text = ThisGroupObj.GetUserAttribute("TextBox_In_Long", NXObject.AttributeType.String, -1).StringValue
            TextBox_Out_Long.Text = ThisGroupObj.GetUserAttribute("TextBox_Out_Long", NXObject.AttributeType.String, -1).StringValue
            TextBox_In_Short.Text = ThisGroupObj.GetUserAttribute("TextBox_In_Short", NXObject.AttributeType.String, -1).StringValue
            TextBox_Out_Short.Text = ThisGroupObj.GetUserAttribute("TextBox_Out_Short", NXObject.AttributeType.String, -1).StringValue
            TextBoxLineNum.Text = ThisGroupObj.GetUserAttribute("TextBoxLineNum", NXObject.AttributeType.String, -1).StringValue
            TextBoxZeroAngleLine.Text = ThisGroupObj.GetUserAttribute("TextBoxZeroAngleLine", NXObject.AttributeType.String, -1).StringValue
            TextBoxHoleDia.Text = ThisGroupObj.GetUserAttribute("TextBoxHoleDia", NXObject.AttributeType.String, -1).StringValue
            ' The stored string is converted implicitly to a number, and that number picks the
            ' radio button below.
            TheAirVentLineBaseData.VentLineWithHole = ThisGroupObj.GetUserAttribute("VentLineWithHole", NXObject.AttributeType.String, -1).StringValue
            '' 设置选择的空心刀生成的排气孔的排气线
            Select Case True
                ' Modes 1 to 4 map to Mid, In, Out and In_Out; any other value, including 0,
                ' selects NoHole.
                Case TheAirVentLineBaseData.VentLineWithHole = 1
                    Rdb_Mid.Checked = True
                Case TheAirVentLineBaseData.VentLineWithHole = 2
                    Rdb_In.Checked = True
                Case TheAirVentLineBaseData.VentLineWithHole = 3
                    Rdb_Out.Checked = True
                Case TheAirVentLineBaseData.VentLineWithHole = 4
                    Rdb_In_Out.Checked = True
                Case Else
                    Rdb_NoHole.Checked = True
            End Select
        Catch ex As Exception

        End Try
    End Sub

End Class
