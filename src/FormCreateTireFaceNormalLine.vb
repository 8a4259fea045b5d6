' Turns points or circles picked on a tire sidewall into vent-hole geometry. For each hole the
' code finds a centre, asks GetWcsFaceNormalByPoint for the sidewall normal and face point, can
' tilt that normal by a back angle, and builds a marker point and a cylinder along it. Holes with
' the same distance from the WCS Z axis share a ring name, and each ring gets one phantom ZXLINE
' line whose user attributes let a later pick reload the parameters. Output of each build goes
' into the shared TheDeleteObj list, which the next build deletes against the undo mark set on
' load.
Option Compare Text
Imports System.Math
Imports NXOpen.UF
Imports NXOpen
Public Class FormCreateTireFaceNormalLine
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Tags of the selected hole points and circles; only slots 0 to LocalArcPointIndex are live,
    ''' and the pick routines preallocate the array and then trim it back to that index.
    ''' </summary>
    Public LocalArcPointTag As NXOpen.Tag()
    ''' <summary>
    ''' -1 means no hole is selected; Remove, the single-ring build and Label6 test this before
    ''' reading LocalArcPointTag.
    ''' </summary>
    Public LocalArcPointIndex As Integer
    ''' <summary>
    ''' Set invisibly in Load; every delete of earlier build output calls DoUpdate against this
    ''' mark.
    ''' </summary>
    Public LocalUndoMarkId_VentSolid As Session.UndoMarkId
    Dim LocalUpdateAll As Boolean = True

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

#End Region
    ''' <summary>
    ''' Runs each time the dialog regains focus and closes it when no part is displayed, when no
    ''' parts are loaded, or when the displayed part is not TheStartPartTag, because the dialog
    ''' works only in the part it was started from; any exception here is ignored.
    ''' </summary>
    Private Sub FormCreateTireFaceNormalLine_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If TheSess.Parts.Display Is Nothing Then '零件关闭
                TheFlagForm.Close()
                Call Me.Close()
                Exit Sub
            End If

            ' In this case TheFlagForm is disposed rather than closed.
            If ufSess.Part.AskNumParts <= 0 Then
                TheFlagForm.Dispose()
                Call Me.Close()
                Exit Sub
            End If

            ' The message names TheDisplayPartName as the file the tool was started from and tells
            ' the user to start it again from the current file.
            If ufSess.Part.AskDisplayPart <> TheStartPartTag Then
                TheNXOpen_UI.NXMessageBox.Show("报警信息", NXOpen.NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                TheFlagForm.Close()
                Call Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub

    Private Sub BtnCreateToolAxis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCreateToolAxis.Click
        '创建法向刀轴
        Dim LineLen As Double

        ' Val returns 0 for empty or non-numeric text, so an empty box and "0.5" both end up as
        ' the minimum length 2.
        LineLen = Val(TextBoxToolAxisLen.Text)
        If LineLen < 2 Then
            LineLen = 2
        End If

        ' The dialog is disabled and hidden while CreatNormalVectForToolAxis runs, then shown
        ' again and brought to the front.
        Me.Enabled = False
        Me.Visible = False
        Call CreatNormalVectForToolAxis(LineLen)
        Me.Enabled = True
        Me.Visible = True
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Hides the main form for as long as this dialog is open (FormClosed shows it again) and
    ''' resets the selection and delete-list state, so a first build has nothing earlier to delete.
    ''' </summary>
    Private Sub FormCreateTireFaceNormalLine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TheMainForm.Enabled = False
        TheMainForm.Visible = False
        Me.BringToFront()

        ' The builds, the Clear action and the delete steps all pass this mark to DoUpdate when
        ' they remove the previous build's points and bodies.
        LocalUndoMarkId_VentSolid = TheSess.SetUndoMark(Session.MarkVisibility.Invisible, "DeleteLastVentSolid")
        LocalArcPointIndex = -1
        TheDeleteIndex = -1
        TheDeleteObj = Nothing
        ' The single-ring button starts disabled; only LabelPickLastHole_SingleLine enables it.
        BtnCreateSingleVentSolid.Enabled = False
        BtnCreateVentSolid.Enabled = True

        '设置绘图所在的图层，2021-1-23
        Select Case DrawToLayerType
            ' 0 selects the work layer, 1 CustomLayerToDraw and 2 ObjOwnerLayer; any other value
            ' leaves ObjLayer as it was.
            Case 0
                ObjLayer = NX_OBJ_Work_Layer
            Case 1
                ObjLayer = CustomLayerToDraw
            Case 2
                ObjLayer = ObjOwnerLayer
        End Select
    End Sub

    ''' <summary>
    ''' Restores the main form that Load hid, however the dialog was closed.
    ''' </summary>
    Private Sub FormCreateTireFaceNormalLine_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        TheMainForm.Enabled = True
        TheMainForm.Visible = True
        TheMainForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Draws one temporary point per entry 0 to ThisIndex in the work view. A point tag contributes
    ''' its own coordinates; a circle contributes the centre computed from three points taken along
    ''' it. An index of -1 draws nothing.
    ''' </summary>
    Private Sub ShowTempVentPoint(ByVal ThisArcPtTag() As NXOpen.Tag, ByVal ThisIndex As Integer)
        '显示表示气孔的代表点，圆弧中心，或者圆心
        Dim i As Integer
        Dim SubObjType As Integer, ObjType As Integer
        Dim ArcCenterABS(2) As Double
        Dim ArcPoint1(2) As Double
        Dim ArcPoint2(2) As Double
        Dim ArcPoint3(2) As Double
        Dim DispObjData As UFObj.DispProps
        Dim TempObjDispTag As Tag = NXOpen.Tag.Null


        '显示临时的排气孔位置
        Call ufSess.View.AskWorkView(TempObjDispTag)
        ' Refreshing first erases the temporary points of an earlier call, so only the current
        ' selection is shown.
        Call ufSess.Disp.Refresh()
        For i = 0 To ThisIndex
            Call ufSess.Obj.AskTypeAndSubtype(ThisArcPtTag(i), ObjType, SubObjType)
            If ObjType = UFConstants.UF_point_type Then Call ufSess.Curve.AskPointData(LocalArcPointTag(i), ArcCenterABS)
            If ObjType = UFConstants.UF_circle_type Then
                ' The samples at 0.15, 0.5 and 0.85 of the curve give three distinct points, from
                ' which ComputCircLeCenPointByThreePoint returns the centre used as the hole's
                ' position.
                Call AskCurvePt(LocalArcPointTag(i), 0.15, ArcPoint1)
                Call AskCurvePt(LocalArcPointTag(i), 0.5, ArcPoint2)
                Call AskCurvePt(LocalArcPointTag(i), 0.85, ArcPoint3)
                Call ComputCircLeCenPointByThreePoint(ArcPoint1, ArcPoint2, ArcPoint3, ArcCenterABS)
            End If
            ' DispObjData is passed without being filled in.
            Call ufSess.Disp.DisplayTemporaryPoint(TempObjDispTag, UFDisp.ViewType.UseWorkView, ArcCenterABS, DispObjData, 96)
        Next i
    End Sub

    ''' <summary>
    ''' For each selected object 0 to ObjIndex, clears its name and then strips the same name from
    ''' every circle in the work part that still carries it. For example, two selected circles and
    ''' one unselected circle all named HOLE50_0I0J0K10000 lose that name in the first pass; the
    ''' second selected object then has an empty name and is skipped. The builds then give each
    ''' selected object its HOLE name.
    ''' </summary>
    Private Sub DeleteObjectSameName(ByVal ThisNXObject() As NXOpen.NXObject, ByVal ObjIndex As Integer)
        '将名称重复的物体清除，集中只保留一个
        Dim i As Integer
        Dim TempName As String

        Dim WorkPartTag As Tag = TheWorkPart.Tag
        Dim FoundedObjTag As Tag = NXOpen.Tag.Null

        For i = 0 To ObjIndex
            ' The name is read before it is cleared; ToUpper keeps the search string upper case.
            TempName = ThisNXObject(i).Name.ToUpper
            ThisNXObject(i).SetName("")
            If TempName <> "" Then
                ' Only circles are searched, so points with the same name keep it.
                ufSess.Obj.CycleByNameAndType(WorkPartTag, TempName, UFConstants.UF_circle_type, False, FoundedObjTag)
                ' Each search resumes after FoundedObjTag, and the renamed object no longer
                ' matches; the loop ends when the search returns Null.
                Do While FoundedObjTag <> NXOpen.Tag.Null
                    ufSess.Obj.DeleteName(FoundedObjTag)
                    ufSess.Obj.CycleByNameAndType(WorkPartTag, TempName, UFConstants.UF_circle_type, False, FoundedObjTag)
                    If FoundedObjTag = NXOpen.Tag.Null Then Exit Do
                Loop
            End If
        Next i
    End Sub

#Region "——"
    ''' <summary>
    ''' Replaces the whole selection with the picked points and circles, clears their old names,
    ''' rebuilds all vent geometry and shows the new temporary points. A sidewall face must have
    ''' been chosen in the main form (TheTireSideFaceIndex &gt;= 0).
    ''' </summary>
    Private Sub LabelSelectArcPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectArcPoint.Click
        Dim SelMaskTriA(1) As Selection.MaskTriple
        Dim IncludeFeatures As Boolean = False
        Dim Message As String
        Dim SelObjsDuplicates() As NXOpen.NXObject = Nothing

        If TheTireSideFaceIndex < 0 Then
            Call MsgBox("还没有选择胎侧曲面！请从主窗口选择。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If

        ' The mask allows points and circles of subtype 2; add and remove build the same two-entry
        ' mask.
        SelMaskTriA(0).Type = UFConstants.UF_point_type
        SelMaskTriA(0).Subtype = 0
        SelMaskTriA(0).SolidBodySubtype = 0

        SelMaskTriA(1).Type = UFConstants.UF_circle_type
        SelMaskTriA(1).Subtype = 2
        SelMaskTriA(1).SolidBodySubtype = 0

        Message = "选择代表排气孔的点或者圆弧"
        Me.Enabled = False
        Me.Visible = False

        ' The index is reset before the pick, so cancelling leaves no hole selected even though
        ' LocalArcPointTag still holds the old tags.
        LocalArcPointIndex = -1
        Try
            Dim ObjNumOfOnePageDel As Integer
            If SelectNXObjects(Message, IncludeFeatures, SelMaskTriA, SelObjsDuplicates) Then
                ' For example, 4 picked objects give index 3 and an array of slots 0 to 3.
                ObjNumOfOnePageDel = SelObjsDuplicates.Length - 1
                ReDim LocalArcPointTag(ObjNumOfOnePageDel)
                LocalArcPointIndex = ObjNumOfOnePageDel
                For ii = 0 To ObjNumOfOnePageDel
                    LocalArcPointTag(ii) = SelObjsDuplicates(ii).Tag
                Next

                ' Old names are cleared before the build gives each hole its HOLE name.
                Call DeleteObjectSameName(SelObjsDuplicates, ObjNumOfOnePageDel)
                ' Calling the click handler directly makes the licence check and the delete of
                ' earlier output run as for a button press.
                Call BtnCreateVentSolid_Click(sender, e)
                Call ShowTempVentPoint(LocalArcPointTag, LocalArcPointIndex)
                ' After a full build only the full-build button stays enabled.
                BtnCreateSingleVentSolid.Enabled = False
                BtnCreateVentSolid.Enabled = True
            Else
                ObjNumOfOnePageDel = -1
            End If
        Catch ex As Exception
        Finally
            ' Runs even after an exception, which is otherwise swallowed, so the dialog always
            ' comes back.
            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    ''' <summary>
    ''' Appends picks to the current selection and rebuilds all holes after each pick, until the
    ''' user cancels. The current holes stay highlighted meanwhile, and highlighting is turned off
    ''' at the end.
    ''' </summary>
    Private Sub LabelAddText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAddText.Click
        Dim IncludeFeatures As Boolean = True
        Dim SelMaskTriA(1) As Selection.MaskTriple
        Dim i As Integer, j As Integer, MM As Integer, NN As Integer
        Dim SelObjsDuplicates() As NXOpen.NXObject = Nothing
        Dim Message As String

        ' Continue1 is never set to False; the loop ends only on cancel or on an exception.
        Dim Continue1 As Boolean = True

        If TheTireSideFaceIndex < 0 Then
            Call MsgBox("还没有选择胎侧曲面！请从主窗口选择。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If

        Try
            Me.Enabled = False
            Me.SendToBack()
            Me.Visible = False

            '***清除可能有的删除轨迹
            Dim partCleanup1 As NXOpen.PartCleanup = TheSess.NewPartCleanup()

            ' Turning off highlighting and deleting all groups clears leftovers before the current
            ' holes are highlighted; the same cleanup runs again in Finally.
            partCleanup1.TurnOffHighlighting = True
            partCleanup1.GroupsToDelete = NXOpen.PartCleanup.DeleteGroups.All

            partCleanup1.DoCleanup()

            partCleanup1.Dispose()

            ' Flag 1 highlights the current selection; Finally calls it again with 0.
            Call HighLightObj(LocalArcPointTag, LocalArcPointIndex, 1)

            '显示新的排气孔位置
            Call ShowTempVentPoint(LocalArcPointTag, LocalArcPointIndex)

            SelMaskTriA(0).Type = UFConstants.UF_point_type
            SelMaskTriA(0).Subtype = 0
            SelMaskTriA(0).SolidBodySubtype = 0

            SelMaskTriA(1).Type = UFConstants.UF_circle_type
            SelMaskTriA(1).Subtype = 2
            SelMaskTriA(1).SolidBodySubtype = 0

            Message = "将选择要添加的点或圆弧"
            While Continue1
                If SelectNXObjects(Message, IncludeFeatures, SelMaskTriA, SelObjsDuplicates) = False Then
                    Exit While
                End If
                ' For example, with three holes (MM = 2) and two new picks (NN = 1), the array
                ' grows to slots 0 to 4, the new tags go into slots 3 and 4, and the index becomes
                ' 4. With no selection (MM = -1) the new tags fill slots 0 to NN.
                MM = LocalArcPointIndex
                NN = SelObjsDuplicates.Length - 1
                ReDim Preserve LocalArcPointTag(MM + NN + 1)
                For j = 0 To NN
                    LocalArcPointTag(j + MM + 1) = SelObjsDuplicates(j).Tag
                Next
                LocalArcPointIndex = MM + NN + 1

                ' Only the new picks have their names cleared; held holes keep their HOLE names
                ' until the rebuild resets them.
                Call DeleteObjectSameName(SelObjsDuplicates, NN)
                ' Each pass rebuilds every held hole, not just the new ones.
                Call BtnCreateVentSolid_Click(sender, e)

                '完成之后，显示临时的排气孔位置
                Call ShowTempVentPoint(LocalArcPointTag, LocalArcPointIndex)
                BtnCreateSingleVentSolid.Enabled = False
                BtnCreateVentSolid.Enabled = True
            End While
        Catch ex As Exception
        Finally
            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()
            ' Highlighting is turned off for the final selection, including holes added in this
            ' session.
            Call HighLightObj(LocalArcPointTag, LocalArcPointIndex, 0)

            '***清除可能有的删除轨迹
            Dim partCleanup1 As NXOpen.PartCleanup = TheSess.NewPartCleanup()

            partCleanup1.TurnOffHighlighting = True
            partCleanup1.GroupsToDelete = NXOpen.PartCleanup.DeleteGroups.All

            partCleanup1.DoCleanup()

            partCleanup1.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Repeatedly picks holes to drop. Each pick that matches a held tag has its ring's ZXLINE line
    ''' deleted and is removed from the selection, and the remaining holes are rebuilt. This needs a
    ''' current selection and a chosen sidewall face.
    ''' </summary>
    Private Sub LabelRemoveText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelRemoveText.Click
        Dim IncludeFeatures As Boolean = False
        Dim SelMaskTriA(1) As Selection.MaskTriple
        Dim i As Integer, j As Integer

        Dim ArcPointIst As Integer, ArcPointSnd As Integer
        Dim SelObjsDuplicates() As NXOpen.NXObject = Nothing
        Dim ArcCenterABS(2) As Double

        Dim ArcPoint1(2) As Double
        Dim ArcPoint2(2) As Double
        Dim ArcPoint3(2) As Double
        Dim Message As String, TempString As String
        Dim ObjTag As Tag

        Dim Continue1 As Boolean = True

        ' Checked before the sidewall face, so with neither set the user sees the no-hole message.
        If LocalArcPointIndex < 0 Then
            Call MsgBox("还没有选择排气孔！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "请先选择排气孔")
            Exit Sub
        End If

        If TheTireSideFaceIndex < 0 Then
            Call MsgBox("还没有选择胎侧曲面！请从主窗口选择。", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If


#Region "旋转坐标系，构建项目菜单的工作坐标系"
        ' The current WCS is saved here and restored in Finally.
        Dim RotateSCS_OriginalCsys As Tag = NXOpen.Tag.Null
        Call ufSess.Csys.AskWcs(RotateSCS_OriginalCsys)
        Dim XV1(2) As Double, YV1(2) As Double, ZV1(2) As Double
        XV1(0) = 1 : XV1(1) = 0 : XV1(2) = 0
        YV1(0) = 0 : YV1(1) = 1 : YV1(2) = 0
        ' ZV1 is mapped as a point and XV1 and YV1 as directions, so the new WCS keeps the current
        ' axis directions and moves its origin to the X, Y, Z typed in the main form, read in
        ' current WCS coordinates.
        ZV1(0) = CDbl(TheMainForm.TextBox_X.Text) : ZV1(1) = CDbl(TheMainForm.TextBox_Y.Text) : ZV1(2) = CDbl(TheMainForm.TextBox_Z.Text)
        Call MapVectWCS_to_ACS(XV1)
        Call MapVectWCS_to_ACS(YV1)
        Call MapWCS_to_ACS(ZV1)
        Call SetWcsByTwoVect(XV1, YV1, ZV1)
#End Region

        Try
            Me.Enabled = False
            Me.SendToBack()
            Me.Visible = False

            '显示临时的排气孔位置
            Call ShowTempVentPoint(LocalArcPointTag, LocalArcPointIndex)

            SelMaskTriA(0).Type = UFConstants.UF_point_type
            SelMaskTriA(0).Subtype = 0
            SelMaskTriA(0).SolidBodySubtype = 0

            SelMaskTriA(1).Type = UFConstants.UF_circle_type
            SelMaskTriA(1).Subtype = 2
            SelMaskTriA(1).SolidBodySubtype = 0

            Message = "将选择要移除的曲线文字"
            While Continue1
                If SelectNXObjects(Message, IncludeFeatures, SelMaskTriA, SelObjsDuplicates) = False Then
                    Exit While
                End If
                ' Each picked object is compared with every held tag; on the first match the hole
                ' is removed and the inner loop stops.
                For i = 0 To SelObjsDuplicates.Length - 1
                    For j = 0 To LocalArcPointIndex
                        If LocalArcPointTag(j) = SelObjsDuplicates(i).Tag Then
                            '得到的点可能是一系列圆弧中点，或者一系列圆弧的圆心点...
                            Call ufSess.Obj.AskTypeAndSubtype(LocalArcPointTag(j), ArcPointIst, ArcPointSnd)
                            ' A point gives its own coordinates; a circle gives the centre from
                            ' three sampled points, as in the builds.
                            If ArcPointIst = UFConstants.UF_point_type Then
                                Call ufSess.Curve.AskPointData(LocalArcPointTag(j), ArcCenterABS)
                            End If
                            If ArcPointIst = UFConstants.UF_circle_type Then
                                Call AskCurvePt(LocalArcPointTag(j), 0.15, ArcPoint1)
                                Call AskCurvePt(LocalArcPointTag(j), 0.5, ArcPoint2)
                                Call AskCurvePt(LocalArcPointTag(j), 0.85, ArcPoint3)
                                Call ComputCircLeCenPointByThreePoint(ArcPoint1, ArcPoint2, ArcPoint3, ArcCenterABS)
                            End If
                            ' The name is rebuilt the same way the builds make it, so the ring's
                            ' line is found. For example, a centre at WCS (30, 40) gives a radius
                            ' of 50, formatted "50.0", giving "50_0", and with the WCS Z along
                            ' absolute Z it becomes "50_0I0J0K10000".
                            Call MapACS_to_WCS(ArcCenterABS)
                            ' "0.0###" keeps at least one and at most four decimals, so 123.45678
                            ' becomes "123.4568".
                            TempString = Format(Math.Sqrt(ArcCenterABS(0) * ArcCenterABS(0) + ArcCenterABS(1) * ArcCenterABS(1)), "0.0###")
                            TempString = TempString.Replace(".", "_")
                            Dim ZVectABS() As Double = {0, 0, 1}
                            Call MapVectWCS_to_ACS(ZVectABS)
                            ' Each direction component is scaled by 10000 and rounded, so a WCS Z
                            ' of (0.7071, 0, 0.7071) gives "I7071J0K7071".
                            TempString = TempString & "I" & CInt(10000 * ZVectABS(0)).ToString & "J" & CInt(10000 * ZVectABS(1)).ToString & "K" & CInt(10000 * ZVectABS(2)).ToString


                            ObjTag = NXOpen.Tag.Null
                            ' Deleting the ring's line affects every hole of that ring; the
                            ' remaining holes of the ring get a new line from the rebuild below.
                            Call ufSess.Obj.CycleByName("ZXLINE" & TempString, ObjTag)
                            If ufSess.Obj.AskStatus(ObjTag) = UFConstants.UF_OBJ_ALIVE Then
                                Call ufSess.Obj.DeleteObject(ObjTag)
                                ObjTag = NXOpen.Tag.Null
                            End If
                            ' Swap removal: the last live tag moves into slot j and the index
                            ' drops by one, so the order of the selection is not kept.
                            LocalArcPointTag(j) = LocalArcPointTag(LocalArcPointIndex)
                            LocalArcPointIndex -= 1
                            Exit For
                        End If
                    Next j
                Next i

                ' With no holes left the array is not trimmed and no rebuild runs, so the points
                ' and cylinders of the last build stay until a later build; the loop asks again.
                If LocalArcPointIndex < 0 Then Continue While
                ' Trimmed to the live entries, because the rebuild reads slots 0 to
                ' LocalArcPointIndex.
                ReDim Preserve LocalArcPointTag(LocalArcPointIndex)
                Call BtnCreateVentSolid_Click(sender, e)

                '完成之后，显示临时的排气孔位置
                Call ShowTempVentPoint(LocalArcPointTag, LocalArcPointIndex)
                BtnCreateSingleVentSolid.Enabled = False
                BtnCreateVentSolid.Enabled = True
            End While
        Catch ex As Exception
        Finally
            '还原工作坐标系
            Call ufSess.Csys.SetWcs(RotateSCS_OriginalCsys)

            Me.Enabled = True
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds points and cylinders for the current selection. Unlike the full build, it only
    ''' edits each ring's existing ZXLINE line in place and writes the unprefixed parameter
    ''' attributes, so the ring list kept on the first line is not touched.
    ''' LabelPickLastHole_SingleLine is the only code that enables this button.
    ''' </summary>
    Private Sub BtnCreateSingleVentSolid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCreateSingleVentSolid.Click
        '创建排气孔实体，只创建一个圈，不是全部


        If SerialNumberBeenPassed = False Then
            ' When no serial number has passed, Sense_5_SetVerifyNumByEnv is tried first; if that
            ' still leaves it unpassed, LicenceDateControl must return True or the build is
            ' refused.
            Call LicenseModule.Sense_5_SetVerifyNumByEnv()
            If SerialNumberBeenPassed = False Then
                If LicenceDateControl() = False Then
                    Call MsgBox("试用期已到，请注册软件或者使用USB锁！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "请使用正式版")
                    Exit Sub
                End If
            End If
        End If

        If LocalArcPointIndex < 0 Then
            Call MsgBox("还没有选择排气孔，请选择代表排气孔的圆！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "请选择排气孔")
            Exit Sub
        End If

        Dim ArcPointIst As Integer, ArcPointSnd As Integer
        Dim ArcPoint1(2) As Double
        Dim ArcPoint2(2) As Double
        Dim ArcPoint3(2) As Double
        Dim ArcCenterABS(2) As Double
        Dim NormalVec(2) As Double, FaceCenter(2) As Double
        Dim TempLineData As New UFCurve.Line
        TempLineData.start_point = New Double(2) {}
        TempLineData.end_point = New Double(2) {}
        Dim TempPointObjTag As Tag = NXOpen.Tag.Null
        Dim TempLineObjTag As Tag
        Dim TempFaceCenter(2) As Double
        Dim TempNormalVect(2) As Double
        Dim LineLen As Double
        Dim BackAngle As Double, WorkTopAngle As Double
        Dim VentDia As String
        Dim VentLengthUp As Double
        Dim VentLengthDown As Double

        Dim TempName As String
        Dim TopAngle As Double, AngleToDeal As Double

        LineLen = Val(TextBoxToolAxisLen.Text)
        ' BackAngle is multiplied by PiDivBy180 below; 0 turns the tilt off.
        BackAngle = Val(TextBoxBackAngle.Text)

#Region "旋转坐标系，构建项目菜单的工作坐标系"
        Dim RotateSCS_OriginalCsys As Tag = NXOpen.Tag.Null
        Call ufSess.Csys.AskWcs(RotateSCS_OriginalCsys)
        Dim XV1(2) As Double, YV1(2) As Double, ZV1(2) As Double
        XV1(0) = 1 : XV1(1) = 0 : XV1(2) = 0
        YV1(0) = 0 : YV1(1) = 1 : YV1(2) = 0
        ZV1(0) = CDbl(TheMainForm.TextBox_X.Text) : ZV1(1) = CDbl(TheMainForm.TextBox_Y.Text) : ZV1(2) = CDbl(TheMainForm.TextBox_Z.Text)
        Call MapVectWCS_to_ACS(XV1)
        Call MapVectWCS_to_ACS(YV1)
        Call MapWCS_to_ACS(ZV1)
        Call SetWcsByTwoVect(XV1, YV1, ZV1)
#End Region
        ' ZVectWCS stays (0, 0, 1) in WCS coordinates for the angle test; tempVectWCS is the same
        ' direction in absolute coordinates and gives the I/J/K part of the names.
        Dim ZVectWCS(2) As Double
        ZVectWCS(0) = 0 : ZVectWCS(1) = 0 : ZVectWCS(2) = 1
        Dim tempVectWCS(2) As Double
        tempVectWCS(0) = 0 : tempVectWCS(1) = 0 : tempVectWCS(2) = 1
        Call MapVectWCS_to_ACS(tempVectWCS)


        Dim tempNormalVectTag As Tag = NXOpen.Tag.Null
        Dim tempFeatBodyTag As Tag = NXOpen.Tag.Null
        Dim tempBasePoint(2) As Double
        Dim SolidHeightValue As Double
        Dim SolidHeight As String

        VentLengthUp = Val(TextBoxTopLen.Text)
        VentLengthDown = Val(TextBoxBottomLen.Text)
        ' Height floor: Up 3 and Down 4 give "7", but Up 1 and Down 2 give 3, which is raised to
        ' "5". The base stays Down below the face, so in that case the cylinder reaches past the
        ' Up end.
        SolidHeightValue = VentLengthUp + VentLengthDown
        If SolidHeightValue < 5 Then
            SolidHeightValue = 5
        End If
        SolidHeight = SolidHeightValue.ToString
        ' Passed to CreateCylinder as text, so the box content is used as typed.
        VentDia = TextBoxVentDia.Text

        ' A one-element array because DeleteBodyParms takes an array of bodies.
        Dim FeatureBodyTag(0) As Tag
        Dim WorkPartTag As Tag = TheWorkPart.Tag

        Try
            Try
                '删除上次生成的上一个创建法向刀轴生成的东西
                If TheDeleteIndex >= 0 Then    '这样做是为了防止每一次判断需要删除的物体是否存在，如果生成这个实体之后，所有的轨迹都生成了
                    ReDim Preserve TheDeleteObj(TheDeleteIndex)
                    TheSess.UpdateManager.AddObjectsToDeleteList(TheDeleteObj)
                    TheSess.UpdateManager.DoUpdate(LocalUndoMarkId_VentSolid)

                    TheDeleteIndex = -1
                End If
            Catch ex As Exception
            End Try
            TheDeleteIndex = -1
            ' A fresh array with room for TheDeleteCurveCount + 1 entries receives this build's
            ' output through CollectDeleteObj.
            ReDim TheDeleteObj(TheDeleteCurveCount) '这主要是为了释放内存地址

            For M = 0 To LocalArcPointIndex
                Call ufSess.Obj.AskTypeAndSubtype(LocalArcPointTag(M), ArcPointIst, ArcPointSnd)
                If ArcPointIst = UFConstants.UF_point_type Then
                    Call ufSess.Curve.AskPointData(LocalArcPointTag(M), ArcCenterABS)
                End If
                If ArcPointIst = UFConstants.UF_circle_type Then
                    Call AskCurvePt(LocalArcPointTag(M), 0.15, ArcPoint1)
                    Call AskCurvePt(LocalArcPointTag(M), 0.5, ArcPoint2)
                    Call AskCurvePt(LocalArcPointTag(M), 0.85, ArcPoint3)
                    Call ComputCircLeCenPointByThreePoint(ArcPoint1, ArcPoint2, ArcPoint3, ArcCenterABS)
                End If
                ' The centre is moved to WCS coordinates, so the radius in the name is the
                ' distance from the WCS Z axis through the main-form origin.
                Call MapACS_to_WCS(ArcCenterABS)
                TempName = Format(Math.Sqrt(ArcCenterABS(0) * ArcCenterABS(0) + ArcCenterABS(1) * ArcCenterABS(1)), "0.0###").Replace(".", "_")
                TempName = TempName & "I" & CInt(10000 * tempVectWCS(0)).ToString & "J" & CInt(10000 * tempVectWCS(1)).ToString & "K" & CInt(10000 * tempVectWCS(2)).ToString

                ' Every hole gets "HOLE" plus its ring name; holes at equal radius share it, which
                ' lets the pick routines gather a whole ring by name.
                ufSess.Obj.SetName(LocalArcPointTag(M), "HOLE" & TempName)
                ' TopAngle is the hole's angular position about WCS Z; for example, a centre at
                ' (0, 50) gives π/2.
                TopAngle = Atan2(ArcCenterABS(1), ArcCenterABS(0)) '原点到字顶点与X轴的夹角
                ' When no normal is found the hole is skipped: no point, line edit or cylinder is
                ' made, but its HOLE name is already set.
                If GetWcsFaceNormalByPoint(ArcCenterABS, NormalVec, FaceCenter) = True Then          '根据排气孔的中心点，得到胎侧的法向和中心点
                    UnitVect(NormalVec)
                    ' Back-angle tilt: the tilt is limited to the angle between the normal and WCS
                    ' Z, then the normal is turned into the hole's radial plane, tilted about Y
                    ' and turned back.
                    If BackAngle <> 0 Then
                        AngleToDeal = PiDivBy180 * BackAngle
                        WorkTopAngle = VectAngle(NormalVec, ZVectWCS)
                        ' For example, a back angle that would give 10° on a normal only 6° from
                        ' WCS Z is cut to 6°.
                        If AngleToDeal > WorkTopAngle Then AngleToDeal = WorkTopAngle

                        ' Turning by -TopAngle puts the hole's radial plane on WCS XZ, and zeroing
                        ' Y drops the tangential part before normalising.
                        Call Rot_z(NormalVec, -TopAngle)
                        NormalVec(1) = 0
                        Call UnitVect(NormalVec)
                        ' The sign of the radial component, rounded to 7 places, sets the tilt
                        ' direction; a normal whose radial part rounds to 0 is not tilted.
                        If Round(NormalVec(0), 7) > 0 Then Call Rot_y(NormalVec, -AngleToDeal)
                        If Round(NormalVec(0), 7) < 0 Then Call Rot_y(NormalVec, AngleToDeal)
                        Call Rot_z(NormalVec, TopAngle)

                        Call UnitVect(NormalVec)
                    End If

                    TempLineObjTag = NXOpen.Tag.Null
                    Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "ZXLINE" & TempName, UFConstants.UF_line_type, False, TempLineObjTag)
                    ' The line is only edited when a live one exists; this routine never creates a
                    ' ring line.
                    If ufSess.Obj.AskStatus(TempLineObjTag) = UFConstants.UF_OBJ_ALIVE Then
                        TempFaceCenter(0) = FaceCenter(0) : TempFaceCenter(1) = FaceCenter(1) : TempFaceCenter(2) = FaceCenter(2)
                        TempNormalVect(0) = NormalVec(0) : TempNormalVect(1) = NormalVec(1) : TempNormalVect(2) = NormalVec(2)
                        ' Only the copies for the line are turned back by -TopAngle, so the ring's
                        ' line sits at angle zero about WCS Z whichever hole of the ring is
                        ' handled; NormalVec and FaceCenter stay at the hole for the point and the
                        ' cylinder.
                        Call Rot_z(TempNormalVect, -TopAngle)
                        Call Rot_z(TempFaceCenter, -TopAngle)
                        Call MapVectWCS_to_ACS(TempNormalVect)
                        Call MapWCS_to_ACS(TempFaceCenter)
                        Call UnitVect(TempNormalVect)

                        TempLineData.start_point(0) = TempFaceCenter(0) - VentLengthDown * TempNormalVect(0)
                        TempLineData.start_point(1) = TempFaceCenter(1) - VentLengthDown * TempNormalVect(1)
                        TempLineData.start_point(2) = TempFaceCenter(2) - VentLengthDown * TempNormalVect(2)
                        TempLineData.end_point(0) = TempFaceCenter(0) + VentLengthUp * TempNormalVect(0)
                        TempLineData.end_point(1) = TempFaceCenter(1) + VentLengthUp * TempNormalVect(1)
                        TempLineData.end_point(2) = TempFaceCenter(2) + VentLengthUp * TempNormalVect(2)

                        Call ufSess.Curve.EditLineData(TempLineObjTag, TempLineData)
                        Call ufSess.Obj.SetLineWidth(TempLineObjTag, 2)
                        Call ufSess.Obj.SetFont(TempLineObjTag, UFConstants.UF_OBJ_FONT_PHANTOM)
                        Call ufSess.Obj.SetColor(TempLineObjTag, TheVentHoleColor)
                        Call ufSess.Obj.SetName(TempLineObjTag, "ZXLINE" & TempName)

                        ' These unprefixed attributes are what LabelPickLastHole_SingleLine
                        ' prefers when it reloads the text boxes.
                        Dim VentAxisLine As NXOpen.Line = NXOpen.Utilities.NXObjectManager.Get(TempLineObjTag)
                        '''设置客户属性
                        TheAttribInfo.Title = "TextBoxTopLen"
                        TheAttribInfo.StringValue = TextBoxTopLen.Text
                        VentAxisLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "TextBoxBottomLen"
                        TheAttribInfo.StringValue = TextBoxBottomLen.Text
                        VentAxisLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "TextBoxVentDia"
                        TheAttribInfo.StringValue = TextBoxVentDia.Text
                        VentAxisLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "TextBoxBackAngle"
                        TheAttribInfo.StringValue = TextBoxBackAngle.Text
                        VentAxisLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    End If

                    ' The normal and face point go from WCS to absolute coordinates before the
                    ' point and cylinder are made.
                    Call MapVectWCS_to_ACS(NormalVec)
                    Call MapWCS_to_ACS(FaceCenter)
                    Call ufSess.Curve.CreatePoint(FaceCenter, TempPointObjTag)
                    ' The point and body are added to TheDeleteObj so the next build removes them;
                    ' the ZXLINE line is not collected.
                    Call CollectDeleteObj(TempPointObjTag)
                    Call ufSess.Obj.SetLineWidth(TempPointObjTag, 2)
                    Call ufSess.Obj.SetColor(TempPointObjTag, TheVentHoleColor)
                    Call ufSess.Obj.SetName(TempPointObjTag, "NORPT" & TempName)

                    ' The base sits Down below the face point along the normal, and the cylinder
                    ' runs SolidHeight along NormalVec from there.
                    tempBasePoint(0) = FaceCenter(0) - VentLengthDown * NormalVec(0)
                    tempBasePoint(1) = FaceCenter(1) - VentLengthDown * NormalVec(1)
                    tempBasePoint(2) = FaceCenter(2) - VentLengthDown * NormalVec(2)

                    Call ufSess.Modl.CreateCylinder(FeatureSigns.Nullsign,
                                               tempNormalVectTag, tempBasePoint,
                                               SolidHeight, VentDia, NormalVec,
                                               tempFeatBodyTag)
                    Call ufSess.Modl.AskFeatBody(tempFeatBodyTag, FeatureBodyTag(0))
                    ' Removing the feature parameters leaves a plain body.
                    Call ufSess.Modl.DeleteBodyParms(FeatureBodyTag)
                    Call ufSess.Obj.SetColor(FeatureBodyTag(0), TheVentHoleColor)
                    Call ufSess.Obj.SetName(FeatureBodyTag(0), "SOLID" & TempName)
                    Call CollectDeleteObj(FeatureBodyTag(0))
                End If
            Next M
        Catch ex As Exception
            ' The error is shown, and Finally restores the saved WCS.
            MsgBox(ex.ToString)
        Finally
            '还原工作坐标系
            Call ufSess.Csys.SetWcs(RotateSCS_OriginalCsys)
        End Try
    End Sub

    ''' <summary>
    ''' Full build behind the same licence gate as the single-ring build; select, add and remove
    ''' call this handler directly.
    ''' </summary>
    Private Sub BtnCreateVentSolid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCreateVentSolid.Click
        If SerialNumberBeenPassed = False Then
            Call LicenseModule.Sense_5_SetVerifyNumByEnv()
            If SerialNumberBeenPassed = False Then
                If LicenceDateControl() = False Then
                    Call MsgBox("试用期已到，请注册软件或者使用USB锁！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "请使用正式版")
                    Exit Sub
                End If
            End If
        End If
        CreateVentSolids()
    End Sub

    ''' <summary>
    ''' What the full update builds once its licence check has passed.
    ''' </summary>
    Private Sub CreateVentSolids()
        ' Builds every held hole: one fresh ZXLINE line per ring, a point and a cylinder per hole,
        ' and ring-list attributes on the first ring's line.
        Dim ArcPointIst As Integer, ArcPointSnd As Integer
        Dim ArcPoint1(2) As Double
        Dim ArcPoint2(2) As Double
        Dim ArcPoint3(2) As Double
        Dim ArcCenterABS(2) As Double
        Dim NormalVec(2) As Double, FaceCenter(2) As Double
        Dim TempLineData As New UFCurve.Line
        TempLineData.start_point = New Double(2) {}
        TempLineData.end_point = New Double(2) {}
        Dim TempPointObjTag As Tag = NXOpen.Tag.Null
        Dim TempLineObjTag As Tag
        Dim TempUGLineTag() As Tag
        Dim FirstNameCount As Integer
        ' Keyed by "ZXLINE" plus the ring name, so each ring's line is built once per call even
        ' when many holes share it.
        Dim HoleExistSign As New Collection
        Dim TempFaceCenter(2) As Double
        Dim TempNormalVect(2) As Double
        Dim LineLen As Double
        Dim BackAngle As Double, WorkTopAngle As Double
        Dim TempName As String, FirstName As String = "", TempLine As Line = Nothing, FirstLine As Line = Nothing
        Dim TopAngle As Double, AngleToDeal As Double

        LineLen = Val(TextBoxToolAxisLen.Text)
        BackAngle = Val(TextBoxBackAngle.Text)

#Region "旋转坐标系，构建项目菜单的工作坐标系"
        Dim RotateSCS_OriginalCsys As Tag = NXOpen.Tag.Null
        Call ufSess.Csys.AskWcs(RotateSCS_OriginalCsys)
        Dim XV1(2) As Double, YV1(2) As Double, ZV1(2) As Double
        XV1(0) = 1 : XV1(1) = 0 : XV1(2) = 0
        YV1(0) = 0 : YV1(1) = 1 : YV1(2) = 0
        ZV1(0) = CDbl(TheMainForm.TextBox_X.Text) : ZV1(1) = CDbl(TheMainForm.TextBox_Y.Text) : ZV1(2) = CDbl(TheMainForm.TextBox_Z.Text)
        Call MapVectWCS_to_ACS(XV1)
        Call MapVectWCS_to_ACS(YV1)
        Call MapWCS_to_ACS(ZV1)
        Call SetWcsByTwoVect(XV1, YV1, ZV1)
#End Region
        Dim ZVectWCS(2) As Double
        ZVectWCS(0) = 0 : ZVectWCS(1) = 0 : ZVectWCS(2) = 1

        Dim tempVectWCS(2) As Double
        tempVectWCS(0) = 0 : tempVectWCS(1) = 0 : tempVectWCS(2) = 1
        Call MapVectWCS_to_ACS(tempVectWCS)

        Dim VentLengthUp As Double
        Dim VentLengthDown As Double
        Dim VentDia As String

        Dim tempNormalVectTag As Tag = NXOpen.Tag.Null
        Dim tempFeatBodyTag As Tag = NXOpen.Tag.Null
        Dim tempBasePoint(2) As Double
        Dim SolidHeightValue As Double
        Dim SolidHeight As String

        VentLengthUp = Val(TextBoxTopLen.Text)
        VentLengthDown = Val(TextBoxBottomLen.Text)
        SolidHeightValue = VentLengthUp + VentLengthDown
        If SolidHeightValue < 5 Then
            SolidHeightValue = 5
        End If
        SolidHeight = SolidHeightValue.ToString
        VentDia = TextBoxVentDia.Text
        Dim FeatureBodyTag(0) As Tag
        Dim WorkPartTag As Tag = TheWorkPart.Tag

        Try
            Try
                If TheDeleteIndex >= 0 Then    '这样做是为了防止每一次判断需要删除的物体是否存在，如果生成这个实体之后，所有的轨迹都生成了
                    ReDim Preserve TheDeleteObj(TheDeleteIndex)
                    TheSess.UpdateManager.AddObjectsToDeleteList(TheDeleteObj)
                    TheSess.UpdateManager.DoUpdate(LocalUndoMarkId_VentSolid)
                    TheDeleteIndex = -1
                End If
            Catch ex As Exception
            End Try

            TheDeleteIndex = -1
            ReDim TheDeleteObj(TheDeleteCurveCount) '这主要是为了释放内存地址

            ' FirstNameCount -1 means no ring line yet; afterwards it is the 0-based index of the
            ' last ring made.
            HoleExistSign.Clear()
            FirstNameCount = -1
            ReDim TempUGLineTag(LocalArcPointIndex)
            For M = 0 To LocalArcPointIndex
                Call ufSess.Obj.AskTypeAndSubtype(LocalArcPointTag(M), ArcPointIst, ArcPointSnd)
                If ArcPointIst = UFConstants.UF_point_type Then
                    Call ufSess.Curve.AskPointData(LocalArcPointTag(M), ArcCenterABS)

                End If
                If ArcPointIst = UFConstants.UF_circle_type Then
                    Call AskCurvePt(LocalArcPointTag(M), 0.15, ArcPoint1)
                    Call AskCurvePt(LocalArcPointTag(M), 0.5, ArcPoint2)
                    Call AskCurvePt(LocalArcPointTag(M), 0.85, ArcPoint3)
                    Call ComputCircLeCenPointByThreePoint(ArcPoint1, ArcPoint2, ArcPoint3, ArcCenterABS)
                End If

                Call MapACS_to_WCS(ArcCenterABS)
                TempName = Format(Math.Sqrt(ArcCenterABS(0) * ArcCenterABS(0) + ArcCenterABS(1) * ArcCenterABS(1)), "0.0###").Replace(".", "_")
                TempName = TempName & "I" & CInt(10000 * tempVectWCS(0)).ToString & "J" & CInt(10000 * tempVectWCS(1)).ToString & "K" & CInt(10000 * tempVectWCS(2)).ToString

                ufSess.Obj.SetName(LocalArcPointTag(M), "HOLE" & TempName)
                TopAngle = Atan2(ArcCenterABS(1), ArcCenterABS(0)) '原点到字顶点与X轴的夹角
                If GetWcsFaceNormalByPoint(ArcCenterABS, NormalVec, FaceCenter) = True Then          '根据排气孔的中心点，得到胎侧的法向和中心点
                    UnitVect(NormalVec)
                    If BackAngle <> 0 Then
                        AngleToDeal = PiDivBy180 * BackAngle
                        WorkTopAngle = VectAngle(NormalVec, ZVectWCS)
                        If AngleToDeal > WorkTopAngle Then AngleToDeal = WorkTopAngle

                        Call Rot_z(NormalVec, -TopAngle)
                        NormalVec(1) = 0
                        Call UnitVect(NormalVec)
                        If Round(NormalVec(0), 7) > 0 Then Call Rot_y(NormalVec, -AngleToDeal)
                        If Round(NormalVec(0), 7) < 0 Then Call Rot_y(NormalVec, AngleToDeal)
                        Call Rot_z(NormalVec, TopAngle)

                        Call UnitVect(NormalVec)
                    End If
                    ' The first hole of each ring deletes any old line and creates a new one;
                    ' later holes of that ring skip to the point and the cylinder.
                    If HoleExistSign.Contains("ZXLINE" & TempName) = False Then

                        ' The search looks only in the work part and only at lines.
                        TempLineObjTag = NXOpen.Tag.Null
                        Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "ZXLINE" & TempName, UFConstants.UF_line_type, False, TempLineObjTag)
                        If ufSess.Obj.AskStatus(TempLineObjTag) = UFConstants.UF_OBJ_ALIVE Then
                            Call ufSess.Obj.DeleteObject(TempLineObjTag)
                            TempLineObjTag = NXOpen.Tag.Null
                        End If
                        ' As in the single-ring build, the line is placed at angle zero about WCS
                        ' Z using turned copies of the face point and normal.
                        TempFaceCenter(0) = FaceCenter(0) : TempFaceCenter(1) = FaceCenter(1) : TempFaceCenter(2) = FaceCenter(2)
                        TempNormalVect(0) = NormalVec(0) : TempNormalVect(1) = NormalVec(1) : TempNormalVect(2) = NormalVec(2)
                        Call Rot_z(TempNormalVect, -TopAngle)
                        Call Rot_z(TempFaceCenter, -TopAngle)
                        Call MapVectWCS_to_ACS(TempNormalVect)
                        Call MapWCS_to_ACS(TempFaceCenter)
                        Call UnitVect(TempNormalVect)

                        TempLineData.start_point(0) = TempFaceCenter(0) - VentLengthDown * TempNormalVect(0)
                        TempLineData.start_point(1) = TempFaceCenter(1) - VentLengthDown * TempNormalVect(1)
                        TempLineData.start_point(2) = TempFaceCenter(2) - VentLengthDown * TempNormalVect(2)
                        TempLineData.end_point(0) = TempFaceCenter(0) + VentLengthUp * TempNormalVect(0)
                        TempLineData.end_point(1) = TempFaceCenter(1) + VentLengthUp * TempNormalVect(1)
                        TempLineData.end_point(2) = TempFaceCenter(2) + VentLengthUp * TempNormalVect(2)

                        Call ufSess.Curve.CreateLine(TempLineData, TempLineObjTag)
                        Call ufSess.Obj.SetLineWidth(TempLineObjTag, 2)
                        Call ufSess.Obj.SetFont(TempLineObjTag, UFConstants.UF_OBJ_FONT_PHANTOM)
                        Call ufSess.Obj.SetColor(TempLineObjTag, TheVentHoleColor)
                        Call ufSess.Obj.SetName(TempLineObjTag, "ZXLINE" & TempName)
                        ' Ring 0's name and line become FirstName and FirstLine.
                        FirstNameCount += 1
                        TempLine = NXOpen.Utilities.NXObjectManager.Get(TempLineObjTag)
                        If FirstNameCount = 0 Then
                            FirstName = TempName
                            FirstLine = TempLine
                        End If
                        '''设置客户属性
                        TheAttribInfo.Title = "HoleFirstName"
                        ' Every ring line records the first ring's name, and the first line
                        ' records each ring's name under HoleName_k. For example, rings A, B and C
                        ' all carry HoleFirstName = A, and line A carries HoleName_0 = A,
                        ' HoleName_1 = B, HoleName_2 = C and, below, HoleNameIndex = 2.
                        TheAttribInfo.StringValue = FirstName
                        TempLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                        ' Written to FirstLine, not to the current ring's line.
                        TheAttribInfo.Title = "HoleName_" & FirstNameCount.ToString '方便以后更新
                        TheAttribInfo.StringValue = TempName
                        FirstLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)

                        TempUGLineTag(FirstNameCount) = TempLineObjTag
                        ' Collection.Add stores the ring index string as the value under the line
                        ' name as key, which the Contains test above uses.
                        Call HoleExistSign.Add(FirstNameCount.ToString, "ZXLINE" & TempName, Nothing, Nothing)

                        '新增加，方便更新
                        TheAttribInfo.Title = "ALL_TextBoxTopLen"
                        ' The ALL_ parameters go on every ring line; the all-rings pick requires
                        ' them on the picked line and reads them from the first line.
                        TheAttribInfo.StringValue = TextBoxTopLen.Text
                        TempLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "ALL_TextBoxBottomLen"
                        TheAttribInfo.StringValue = TextBoxBottomLen.Text
                        TempLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "ALL_TextBoxVentDia"
                        TheAttribInfo.StringValue = TextBoxVentDia.Text
                        TempLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                        TheAttribInfo.Title = "ALL_TextBoxBackAngle"
                        TheAttribInfo.StringValue = TextBoxBackAngle.Text
                        TempLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    End If

                    Call MapVectWCS_to_ACS(NormalVec)
                    Call MapWCS_to_ACS(FaceCenter)
                    Call ufSess.Curve.CreatePoint(FaceCenter, TempPointObjTag)
                    Call CollectDeleteObj(TempPointObjTag)
                    Call ufSess.Obj.SetLineWidth(TempPointObjTag, 2)
                    Call ufSess.Obj.SetColor(TempPointObjTag, TheVentHoleColor)
                    Call ufSess.Obj.SetName(TempPointObjTag, "NORPT" & TempName)

                    tempBasePoint(0) = FaceCenter(0) - VentLengthDown * NormalVec(0)
                    tempBasePoint(1) = FaceCenter(1) - VentLengthDown * NormalVec(1)
                    tempBasePoint(2) = FaceCenter(2) - VentLengthDown * NormalVec(2)

                    Call ufSess.Modl.CreateCylinder(FeatureSigns.Nullsign,
                                               tempNormalVectTag, tempBasePoint,
                                               SolidHeight, VentDia, NormalVec,
                                               tempFeatBodyTag)
                    Call ufSess.Modl.AskFeatBody(tempFeatBodyTag, FeatureBodyTag(0))
                    Call ufSess.Modl.DeleteBodyParms(FeatureBodyTag)
                    Call ufSess.Obj.SetColor(FeatureBodyTag(0), TheVentHoleColor)
                    Call ufSess.Obj.SetName(FeatureBodyTag(0), "SOLID" & TempName)
                    Call CollectDeleteObj(FeatureBodyTag(0))
                End If
            Next M
            ' Skipped when no line was made, for example when no hole gave a normal.
            If FirstNameCount >= 0 Then
                ' Shows the number of distinct rings, not the number of holes.
                TextBoxAllCircleNum.Text = HoleExistSign.Count.ToString
                '方便以后更新
                TheAttribInfo.Title = "HoleNameIndex"
                ' The all-rings pick walks HoleName_1 to HoleName_<this value>.
                TheAttribInfo.StringValue = FirstNameCount.ToString
                FirstLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                ' With exactly one ring the unprefixed attributes are written too, so the
                ' single-ring pick can read them.
                If FirstNameCount = 0 Then
                    TheAttribInfo.Title = "TextBoxTopLen"
                    TheAttribInfo.StringValue = TextBoxTopLen.Text
                    FirstLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    TheAttribInfo.Title = "TextBoxBottomLen"
                    TheAttribInfo.StringValue = TextBoxBottomLen.Text
                    FirstLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    TheAttribInfo.Title = "TextBoxVentDia"
                    TheAttribInfo.StringValue = TextBoxVentDia.Text
                    FirstLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    TheAttribInfo.Title = "TextBoxBackAngle"
                    TheAttribInfo.StringValue = TextBoxBackAngle.Text
                    FirstLine.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            '还原工作坐标系
            Call ufSess.Csys.SetWcs(RotateSCS_OriginalCsys)
        End Try
    End Sub
#End Region

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        '显示所有排气孔
        If LocalArcPointIndex >= 0 Then
            ' Redraws the temporary points of the current selection; does nothing when none is
            ' held. The pick routines call it directly.
            Call ShowTempVentPoint(LocalArcPointTag, LocalArcPointIndex)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the last build's points and bodies and each ring's ZXLINE line, then empties the
    ''' selection. Any answer but No goes ahead, and the default button is No.
    ''' </summary>
    Private Sub LabelClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelClear.Click
        Dim tempResult As MsgBoxResult
        tempResult = MsgBox("确实要清空所选择的排气孔吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.MsgBoxSetForeground, "请确认")
        If tempResult <> MsgBoxResult.No Then
            Dim ArcPointIst As Integer, ArcPointSnd As Integer
            Dim ArcCenterABS(2) As Double
            Dim TempName As String
            Dim TempLineObjTag As Tag
            Dim ZVectWCS(2) As Double
            ZVectWCS(0) = 0 : ZVectWCS(1) = 0 : ZVectWCS(2) = 1
            ' A direction does not depend on the origin, and the WCS axes are kept below, so this
            ' gives the same I/J/K as the builds.
            Call MapVectWCS_to_ACS(ZVectWCS)
            Dim WorkPartTag As Tag = TheWorkPart.Tag
            Dim ArcPoint1(2) As Double
            Dim ArcPoint2(2) As Double
            Dim ArcPoint3(2) As Double

#Region "旋转坐标系，构建项目菜单的工作坐标系"
            Dim RotateSCS_OriginalCsys As Tag = NXOpen.Tag.Null
            Call ufSess.Csys.AskWcs(RotateSCS_OriginalCsys)
            Dim XV1(2) As Double, YV1(2) As Double, ZV1(2) As Double
            XV1(0) = 1 : XV1(1) = 0 : XV1(2) = 0
            YV1(0) = 0 : YV1(1) = 1 : YV1(2) = 0
            ZV1(0) = CDbl(TheMainForm.TextBox_X.Text) : ZV1(1) = CDbl(TheMainForm.TextBox_Y.Text) : ZV1(2) = CDbl(TheMainForm.TextBox_Z.Text)
            Call MapVectWCS_to_ACS(XV1)
            Call MapVectWCS_to_ACS(YV1)
            Call MapWCS_to_ACS(ZV1)
            Call SetWcsByTwoVect(XV1, YV1, ZV1)
#End Region

            Try
                '删除上次生成的上一个创建法向刀轴生成的东西
                If TheDeleteIndex >= 0 Then    '这样做是为了防止每一次判断需要删除的物体是否存在，如果生成这个实体之后，所有的轨迹都生成了
                    ' Same delete of the last build's output as in the builds, with errors
                    ' swallowed.
                    ReDim Preserve TheDeleteObj(TheDeleteIndex)
                    TheSess.UpdateManager.AddObjectsToDeleteList(TheDeleteObj)
                    TheSess.UpdateManager.DoUpdate(LocalUndoMarkId_VentSolid)
                    TheDeleteIndex = -1
                End If
            Catch ex As Exception
            End Try
            Try
                ' The first hole of a ring deletes the line; later holes of that ring find no live
                ' line and do nothing.
                For M = 0 To LocalArcPointIndex
                    Call ufSess.Obj.AskTypeAndSubtype(LocalArcPointTag(M), ArcPointIst, ArcPointSnd)
                    If ArcPointIst = UFConstants.UF_point_type Then
                        Call ufSess.Curve.AskPointData(LocalArcPointTag(M), ArcCenterABS)
                    End If
                    If ArcPointIst = UFConstants.UF_circle_type Then
                        Call AskCurvePt(LocalArcPointTag(M), 0.15, ArcPoint1)
                        Call AskCurvePt(LocalArcPointTag(M), 0.5, ArcPoint2)
                        Call AskCurvePt(LocalArcPointTag(M), 0.85, ArcPoint3)
                        Call ComputCircLeCenPointByThreePoint(ArcPoint1, ArcPoint2, ArcPoint3, ArcCenterABS)
                    End If
                    Call MapACS_to_WCS(ArcCenterABS)
                    ' Same ring name as in the builds.
                    TempName = Format(Math.Sqrt(ArcCenterABS(0) * ArcCenterABS(0) + ArcCenterABS(1) * ArcCenterABS(1)), "0.0###")
                    TempName = TempName.Replace(".", "_")
                    TempName = TempName & "I" & CInt(10000 * ZVectWCS(0)).ToString & "J" & CInt(10000 * ZVectWCS(1)).ToString & "K" & CInt(10000 * ZVectWCS(2)).ToString

                    TempLineObjTag = NXOpen.Tag.Null
                    Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "ZXLINE" & TempName, UFConstants.UF_line_type, False, TempLineObjTag)
                    If ufSess.Obj.AskStatus(TempLineObjTag) = UFConstants.UF_OBJ_ALIVE Then
                        Call ufSess.Obj.DeleteObject(TempLineObjTag)
                        TempLineObjTag = NXOpen.Tag.Null
                    End If
                Next

                ' Only the index is reset; the tags and their HOLE names stay in the part.
                LocalArcPointIndex = -1
                ufSess.Disp.Refresh()

            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                '还原工作坐标系
                Call ufSess.Csys.SetWcs(RotateSCS_OriginalCsys)
            End Try
        End If
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click
        Call MsgBox("特为示例客户设计", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    ''' <summary>
    ''' Adds every circle, then every point, named "HOLE" and the ring's name to LocalArcPointTag.
    ''' Each search resumes from the last tag found and stops when it returns Null. The array
    ''' grows by one slot whenever the index passes its capacity.
    ''' </summary>
    Private Sub AddHoleCirclesAndPoints(ByVal WorkPartTag As Tag, ByVal HoleName As String)
        Dim FoundObjTag As Tag
        ' For each ring, circles are collected before points.
        For Each ObjType As Integer In {UFConstants.UF_circle_type, UFConstants.UF_point_type}
            FoundObjTag = NXOpen.Tag.Null
            Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "HOLE" & HoleName, ObjType, False, FoundObjTag)
            Do While FoundObjTag <> NXOpen.Tag.Null
                LocalArcPointIndex += 1
                ' Callers size the array to TheDeleteCurveCount first and trim it to
                ' LocalArcPointIndex afterwards.
                If LocalArcPointIndex > TheDeleteCurveCount Then
                    ReDim Preserve LocalArcPointTag(LocalArcPointIndex)
                End If
                LocalArcPointTag(LocalArcPointIndex) = FoundObjTag
                Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "HOLE" & HoleName, ObjType, False, FoundObjTag)
            Loop
        Next
    End Sub

    ''' <summary>
    ''' Reloads every ring of an earlier full build. The picked ring line leads to the first line;
    ''' its ALL_ parameters fill the text boxes, all rings' HOLE circles and points become the
    ''' selection, and their NORPT points and SOLID bodies, plus the first line, are queued for
    ''' deletion at the next build. Only the full-build button is left enabled.
    ''' </summary>
    Private Sub LabelPickLastHole_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPickLastHole_All.Click
        '选择曲线
        Dim IncludeFeatures As Boolean = False
        Dim SelMaskTriA(0) As Selection.MaskTriple
        Dim SelObjDuplicates As NXOpen.TaggedObject = Nothing
        Dim TempLine As NXOpen.Line = Nothing
        Dim TempName As String = ""
        Dim Message As String
        Dim TempDispTag As Tag = NXOpen.Tag.Null
        Dim FirstLine As NXOpen.Line = Nothing


        Try
            Me.Enabled = False
            Me.Visible = False

            SelMaskTriA(0).Type = UFConstants.UF_line_type
            SelMaskTriA(0).Subtype = 0
            SelMaskTriA(0).SolidBodySubtype = 0

            Message = "选择字符的定位线段"
            ' Anything but a selected object restores the dialog and exits.
            If SelectSingleObj(Message, "确定字的宽度", IncludeFeatures, SelMaskTriA, SelObjDuplicates) <> NXOpen.Selection.Response.ObjectSelected Then
                Me.Enabled = True
                Me.Visible = True
                Exit Sub
            End If

            ''得到单个选择的物体
            TempLine = SelObjDuplicates
            TempName = TempLine.Name.ToUpper
            ' The pick must be a line named with "ZXLINE" that carries HoleFirstName.
            If TempName = "" Or TempName.StartsWith("ZXLINE") = False Then
                Call MsgBox("需选择参数化的排气孔基准线！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "说明")
                Me.Enabled = True
                Me.Visible = True
                Exit Sub
            End If
            If TempLine.HasUserAttribute("HoleFirstName", NXObject.AttributeType.String, -1) = False Then
                Call MsgBox("选择的排气孔基准线中没有参数！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "说明")
                Me.Enabled = True
                Me.Visible = True
                Exit Sub
            End If

            ' The first ring's name, which the full build writes on every ring line.
            Dim FirstHoleName As String = TempLine.GetUserAttribute("HoleFirstName", NXObject.AttributeType.String, -1).StringValue
            Dim WorkPartTag As Tag = TheWorkPart.Tag
            Dim i As Integer
            TempDispTag = NXOpen.Tag.Null
            ' The first line is found by name in the work part; without it the ring list cannot be
            ' read.
            Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "ZXLINE" & FirstHoleName, UFConstants.UF_line_type, False, TempDispTag)
            If TempDispTag = NXOpen.Tag.Null Then
                Call MsgBox("没有找到第一条基准线！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "说明")
                Me.Enabled = True
                Me.Visible = True
                Exit Sub
            End If

            ' The ALL_ attributes are checked on the picked line but read from the first line
            ' below.
            If TempLine.HasUserAttribute("ALL_TextBoxTopLen", NXObject.AttributeType.String, -1) = False Then
                Call MsgBox("基准线中不包含多圈排气孔，请用单圈选择按钮进行选择！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "说明")
                Me.Enabled = True
                Me.Visible = True
                Exit Sub
            End If

            ' The delete list is started fresh, and the first ring line is its first entry.
            TheDeleteIndex = -1
            ReDim TheDeleteObj(TheDeleteCurveCount) '这主要是为了释放内存地址
            Call CollectDeleteObj(TempDispTag)

            '找到第一条基准线
            FirstLine = NXOpen.Utilities.NXObjectManager.Get(TempDispTag)
            ' These values fill the text boxes, so the next build reuses the saved parameters
            ' unless the user edits them.
            TextBoxTopLen.Text = FirstLine.GetUserAttribute("ALL_TextBoxTopLen", NXObject.AttributeType.String, -1).StringValue
            TextBoxBottomLen.Text = FirstLine.GetUserAttribute("ALL_TextBoxBottomLen", NXObject.AttributeType.String, -1).StringValue
            TextBoxVentDia.Text = FirstLine.GetUserAttribute("ALL_TextBoxVentDia", NXObject.AttributeType.String, -1).StringValue
            TextBoxBackAngle.Text = FirstLine.GetUserAttribute("ALL_TextBoxBackAngle", NXObject.AttributeType.String, -1).StringValue
            ' The selection is rebuilt from scratch in a preallocated array.
            LocalArcPointIndex = -1
            ReDim LocalArcPointTag(TheDeleteCurveCount)
            Dim FoundObjTag As Tag = NXOpen.Tag.Null
            ' Ring 0, whose HoleName_0 equals FirstHoleName.
            Call AddHoleCirclesAndPoints(WorkPartTag, FirstHoleName)
            Dim HoleName As String

            FoundObjTag = NXOpen.Tag.Null
            ' Every NORPT point of the ring is queued; a name search returns one object at a time
            ' until Null.
            Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "NORPT" & FirstHoleName, UFConstants.UF_point_type, False, FoundObjTag)
            Do While FoundObjTag <> NXOpen.Tag.Null
                Call CollectDeleteObj(FoundObjTag)
                Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "NORPT" & FirstHoleName, UFConstants.UF_point_type, False, FoundObjTag)
                If FoundObjTag = NXOpen.Tag.Null Then Exit Do
            Loop

            FoundObjTag = NXOpen.Tag.Null
            ' Bodies named "SOLID" plus the ring name are queued in the same way.
            Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "SOLID" & FirstHoleName, UFConstants.UF_solid_type, False, FoundObjTag)
            Do While FoundObjTag <> NXOpen.Tag.Null
                Call CollectDeleteObj(FoundObjTag)
                Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "SOLID" & FirstHoleName, UFConstants.UF_solid_type, False, FoundObjTag)
                If FoundObjTag = NXOpen.Tag.Null Then Exit Do
            Loop

            ' Ring 0 was handled above, so the loop starts at 1; a value of 0 runs no passes.
            Dim LastHoleNameIndex As Integer = CInt(FirstLine.GetUserAttribute("HoleNameIndex", NXObject.AttributeType.String, -1).StringValue)
            For i = 1 To LastHoleNameIndex
                HoleName = FirstLine.GetUserAttribute("HoleName_" & i.ToString, NXObject.AttributeType.String, -1).StringValue

                Call AddHoleCirclesAndPoints(WorkPartTag, HoleName)

                FoundObjTag = NXOpen.Tag.Null
                Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "NORPT" & HoleName, UFConstants.UF_point_type, False, FoundObjTag)
                Do While FoundObjTag <> NXOpen.Tag.Null
                    Call CollectDeleteObj(FoundObjTag)
                    Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "NORPT" & HoleName, UFConstants.UF_point_type, False, FoundObjTag)
                    If FoundObjTag = NXOpen.Tag.Null Then Exit Do
                Loop

                FoundObjTag = NXOpen.Tag.Null
                Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "SOLID" & HoleName, UFConstants.UF_solid_type, False, FoundObjTag)
                Do While FoundObjTag <> NXOpen.Tag.Null
                    Call CollectDeleteObj(FoundObjTag)
                    Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "SOLID" & HoleName, UFConstants.UF_solid_type, False, FoundObjTag)
                    If FoundObjTag = NXOpen.Tag.Null Then Exit Do
                Loop
            Next

            ' Both arrays are trimmed to their live entries, since the build reads the selection
            ' up to LocalArcPointIndex and deletes TheDeleteObj up to TheDeleteIndex.
            ReDim Preserve LocalArcPointTag(LocalArcPointIndex)
            ReDim Preserve TheDeleteObj(TheDeleteIndex)

            ' Shows the collected holes as temporary points.
            Call Label6_Click(sender, e)
            BtnCreateSingleVentSolid.Enabled = False
            BtnCreateVentSolid.Enabled = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Me.Enabled = True
            Me.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Reloads only the ring of the picked line: its name comes from the line's own name without
    ''' "ZXLINE". The unprefixed parameters are loaded if present, otherwise the ALL_ ones. The
    ''' ring's holes become the selection, and its points and bodies are queued. The line itself is
    ''' not queued, so BtnCreateSingleVentSolid can edit it in place.
    ''' </summary>
    Private Sub LabelPickLastHole_SingleLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPickLastHole_SingleLine.Click
        '选择曲线
        Dim IncludeFeatures As Boolean = False
        Dim SelMaskTriA(0) As Selection.MaskTriple
        Dim SelObjDuplicates As NXOpen.TaggedObject = Nothing
        Dim TempLine As NXOpen.Line = Nothing
        Dim TempName As String = ""
        Dim Message As String

        Try
            Me.Enabled = False
            Me.Visible = False

            SelMaskTriA(0).Type = UFConstants.UF_line_type
            SelMaskTriA(0).Subtype = 0
            SelMaskTriA(0).SolidBodySubtype = 0

            Message = "选择字符的定位线段"
            If SelectSingleObj(Message, "确定字的宽度", IncludeFeatures, SelMaskTriA, SelObjDuplicates) <> NXOpen.Selection.Response.ObjectSelected Then
                Me.Enabled = True
                Me.Visible = True
                Exit Sub
            End If

            ''得到单个选择的物体
            TempLine = SelObjDuplicates
            TempName = TempLine.Name.ToUpper
            ' Same name and attribute checks as the all-rings pick.
            If TempName = "" Or TempName.StartsWith("ZXLINE") = False Then
                Call MsgBox("需选择参数化的排气孔基准线！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "说明")
                Me.Enabled = True
                Me.Visible = True
                Exit Sub
            End If
            If TempLine.HasUserAttribute("HoleFirstName", NXObject.AttributeType.String, -1) = False Then
                Call MsgBox("选择的排气孔基准线中没有参数！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "说明")
                Me.Enabled = True
                Me.Visible = True
                Exit Sub
            End If

            '仅仅根据选择的排气孔的参数生成
            Dim FirstHoleName As String = TempName.Replace("ZXLINE", "")
            ' A picked line named "ZXLINE50_0I0J0K10000" gives the ring name "50_0I0J0K10000".
            Dim WorkPartTag As Tag = TheWorkPart.Tag
            TheDeleteIndex = -1
            ReDim TheDeleteObj(TheDeleteCurveCount) '这主要是为了释放内存地址

            ' The unprefixed set exists on a line edited by the single-ring build or on the only
            ' line of a one-ring full build; otherwise the ALL_ set is used.
            If TempLine.HasUserAttribute("TextBoxTopLen", NXObject.AttributeType.String, -1) Then
                TextBoxTopLen.Text = TempLine.GetUserAttribute("TextBoxTopLen", NXObject.AttributeType.String, -1).StringValue
                TextBoxBottomLen.Text = TempLine.GetUserAttribute("TextBoxBottomLen", NXObject.AttributeType.String, -1).StringValue
                TextBoxVentDia.Text = TempLine.GetUserAttribute("TextBoxVentDia", NXObject.AttributeType.String, -1).StringValue
                TextBoxBackAngle.Text = TempLine.GetUserAttribute("TextBoxBackAngle", NXObject.AttributeType.String, -1).StringValue
            Else
                TextBoxTopLen.Text = TempLine.GetUserAttribute("ALL_TextBoxTopLen", NXObject.AttributeType.String, -1).StringValue
                TextBoxBottomLen.Text = TempLine.GetUserAttribute("ALL_TextBoxBottomLen", NXObject.AttributeType.String, -1).StringValue
                TextBoxVentDia.Text = TempLine.GetUserAttribute("ALL_TextBoxVentDia", NXObject.AttributeType.String, -1).StringValue
                TextBoxBackAngle.Text = TempLine.GetUserAttribute("ALL_TextBoxBackAngle", NXObject.AttributeType.String, -1).StringValue
            End If

            ' The previous selection is dropped before this ring's holes are collected.
            LocalArcPointIndex = -1
            ReDim LocalArcPointTag(TheDeleteCurveCount)

            Dim FoundObjTag As Tag = NXOpen.Tag.Null
            Call AddHoleCirclesAndPoints(WorkPartTag, FirstHoleName)

            ' Only this ring's points and bodies are queued; other rings' output stays.
            FoundObjTag = NXOpen.Tag.Null
            Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "NORPT" & FirstHoleName, UFConstants.UF_point_type, False, FoundObjTag)
            Do While FoundObjTag <> NXOpen.Tag.Null
                Call CollectDeleteObj(FoundObjTag)
                Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "NORPT" & FirstHoleName, UFConstants.UF_point_type, False, FoundObjTag)
                If FoundObjTag = NXOpen.Tag.Null Then Exit Do
            Loop

            FoundObjTag = NXOpen.Tag.Null
            Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "SOLID" & FirstHoleName, UFConstants.UF_solid_type, False, FoundObjTag)
            Do While FoundObjTag <> NXOpen.Tag.Null
                Call CollectDeleteObj(FoundObjTag)
                Call ufSess.Obj.CycleByNameAndType(WorkPartTag, "SOLID" & FirstHoleName, UFConstants.UF_solid_type, False, FoundObjTag)
                If FoundObjTag = NXOpen.Tag.Null Then Exit Do
            Loop

            ' Trimmed to live entries before the single-ring build reads them.
            ReDim Preserve LocalArcPointTag(LocalArcPointIndex)
            ReDim Preserve TheDeleteObj(TheDeleteIndex)

            Call Label6_Click(sender, e)
            ' Only the single-ring build is offered, since it edits the ring's existing line.
            BtnCreateSingleVentSolid.Enabled = True
            BtnCreateVentSolid.Enabled = False
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Me.Enabled = True
            Me.Visible = True
        End Try
    End Sub

End Class
