' Event handlers for the vent-line dialog. Most of them hide and disable the form while the user
' picks geometry in the NX graphics window, then show it again. Picking a vent-line group loads
' its attributes and its member tags into TheAirVentLineTag and TheAirVentLineIndex, and those
' drive highlighting and deletion. A second list, LocalAddCurveTag with LocalAddCurveIndex, holds
' extra boundary curves that the add, remove, clear and display handlers maintain. The index is
' kept equal to the array length minus one, and it is -1 when the array is Nothing. The point-pick
' labels fill text boxes with distances or angles measured from the centre typed into TextBox_X,
' TextBox_Y and TextBox_Z.
Partial Public Class FormVentLine
    Inherits System.Windows.Forms.Form

    Private Sub BtnSelectLine_Click(sender As Object, e As EventArgs) Handles BtnSelectLine.Click

        Dim CutFlag2 As Boolean = True '分割为单个线段

        Dim mask_triple_2(0) As NXOpen.Selection.MaskTriple
        Dim theObj_2 As NXOpen.TaggedObject = Nothing
        Dim resp_2 As NXOpen.Selection.Response
        Dim nXObject_2 As NXOpen.NXObject = Nothing
        Dim tagStObj As NXOpen.Tag = 0

        ' The mask asks for groups, yet the picked object's type is still checked below, because
        ' the Else branch also handles a picked member curve by resolving it to the group that
        ' owns it.
        mask_triple_2(0).Type = UFConstants.UF_group_type
        mask_triple_2(0).Subtype = 15
        mask_triple_2(0).SolidBodySubtype = 0

        ' The form is hidden and disabled so the user can pick in the graphics window and cannot
        ' use the dialog again until the pick ends.
        Me.Enabled = False
        Me.Visible = False
        Try
            resp_2 = gate.SelectSingleObj("选择排气线对话框",
                                 "选择排气线",
                                  CutFlag2,
                                 mask_triple_2,
                                 theObj_2)
            If resp_2 = NXOpen.Selection.Response.ObjectSelected Then
                ' Clears the highlight of the previous selection before the new group's curves are
                ' highlighted at the end of this branch.
                CloseObjHilight()

                Dim tagStObjType As Integer
                Dim tagStObjSubtype As Integer
                gate.ufSess.Obj.AskTypeAndSubtype(theObj_2.Tag, tagStObjType, tagStObjSubtype)
                If tagStObjType = UFConstants.UF_group_type Then
                    nXObject_2 = theObj_2
                    ' Only groups that carry this string attribute are accepted. The early Exit
                    ' Sub skips the restore lines at the end of the method, so this path shows the
                    ' form itself and re-highlights the previously loaded curves.
                    If nXObject_2.HasUserAttribute("TheAirVentLineCurveGroup_ID", NXOpen.NXObject.AttributeType.String, -1) = False Then
                        MsgBox("选择的不是参数化排气线，请选择由本软件排布的参数化排气线！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
                        Me.Visible = True
                        Me.Enabled = True
                        Me.BringToFront()
                        SetObjectHighLight(TheAirVentLineTag, TheAirVentLineIndex, CurveKeepHighLight)
                        Exit Sub
                    End If
                    ' The curve base name is the group name with "_Group" removed, for example
                    ' "Vent1_Group" gives "Vent1".
                    TheVentLineCurveBaseName = nXObject_2.Name.Replace("_Group", "")
                    GetCurveAttribute_VentLine(nXObject_2)
                    ' These are reset before the query so that a failing AskGroupData, whose
                    ' exception is reported below, leaves no stale tags from the previously
                    ' loaded group.
                    TheAirVentLineIndex = -1
                    TheAirVentLineTag = Nothing
                    gate.ufSess.Group.AskGroupData(nXObject_2.Tag, TheAirVentLineTag, TheAirVentLineIndex)
                    ' AskGroupData returns a member count, and this turns it into a last index: 4
                    ' members give 3, and an empty group gives -1. The delete handler reads -1 as
                    ' nothing loaded.
                    TheAirVentLineIndex = TheAirVentLineIndex - 1
                Else
                    '逐个曲线分割为单个segment的解决方案
                    tagStObj = 0
                    ' A picked non-group object is resolved to its owning group. A result of 0
                    ' means it belongs to no group, so nothing is loaded, nXObject_2 stays Nothing
                    ' and the boundary lookup below is skipped.
                    gate.ufSess.Group.AskGroupOfTag(theObj_2.Tag, tagStObj)
                    If tagStObj = 0 Then
                        '只是排布之后的直线-无组件信息並与阵列分开
                    Else
                        '已经排布加组信息的阵列
                        nXObject_2 = CType(NXOpen.Utilities.NXObjectManager.Get(tagStObj), NXOpen.Group)
                        ' The same attribute check and early restore as in the group branch,
                        ' applied to the owning group.
                        If nXObject_2.HasUserAttribute("TheAirVentLineCurveGroup_ID", NXOpen.NXObject.AttributeType.String, -1) = False Then
                            MsgBox("选择的不是参数化排气线，请选择由本软件排布的参数化排气线！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "提示")
                            Me.Visible = True
                            Me.Enabled = True
                            Me.BringToFront()
                            SetObjectHighLight(TheAirVentLineTag, TheAirVentLineIndex, CurveKeepHighLight)
                            Exit Sub
                        End If
                        TheVentLineCurveBaseName = nXObject_2.Name.Replace("_Group", "")
                        GetCurveAttribute_VentLine(nXObject_2)
                        TheAirVentLineIndex = -1
                        TheAirVentLineTag = Nothing
                        gate.ufSess.Group.AskGroupData(nXObject_2.Tag, TheAirVentLineTag, TheAirVentLineIndex)
                        TheAirVentLineIndex = TheAirVentLineIndex - 1
                    End If

                End If
                ' Hands the manual boundary list and its index to GetAddCurveBoundaryByGroupObj
                ' together with the group and the title "TheManuVentBoundaryTitle". This runs only
                ' when a vent-line group was resolved.
                If nXObject_2 IsNot Nothing Then GetAddCurveBoundaryByGroupObj(nXObject_2, "TheManuVentBoundaryTitle", LocalAddCurveTag, LocalAddCurveIndex)
                ' This also runs when the picked curve had no group. In that case it re-highlights
                ' whatever tags were loaded before.
                SetObjectHighLight(TheAirVentLineTag, TheAirVentLineIndex, CurveKeepHighLight)
            End If

        Catch ex As Exception
            ' The full exception text is shown, and execution then falls through to the restore
            ' lines.
            MsgBox(ex.ToString)
        End Try
        ' This runs after a pick, a cancel or a reported exception, so the form is shown again on
        ' those paths.
        Me.Visible = True
        Me.Enabled = True
        Me.BringToFront()
    End Sub

    Private Sub BtnDeleteVentLine_Click(sender As Object, e As EventArgs) Handles BtnDeleteVentLine.Click
        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete anything.
        Dim Ans_Cal As Integer = MsgBox("确实要删除当前排气线吗？", MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "请确认")
        If Ans_Cal = MsgBoxResult.Yes Then
            ' Each guard skips a list whose index is -1. The vent-line curves and the vent-hole
            ' curves paired with the line are deleted separately.
            If TheAirVentLineIndex >= 0 Then DeleteDefinedUgCurve(TheAirVentLineTag, TheAirVentLineIndex)
            If TheAirVentHoleWithLineIndex >= 0 Then DeleteDefinedUgCurve(TheAirVentHoleWithLineTag, TheAirVentHoleWithLineIndex)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a point and writes its distance from the centre typed in TextBox_X,
    ''' TextBox_Y and TextBox_Z into the given text box.
    ''' </summary>
    Private Sub SetTextValueByPoint(ByVal ThisTextBox As System.Windows.Forms.TextBox)
        Dim basePt(2) As Double
        Dim TextChoosenPt(2) As Double

        Dim TextToBasePtOffset As Double = 0.0


        Try
            Me.Enabled = False
            Me.Visible = False
            ' The UI lock is paired with the unlock in Finally, which runs after a cancel, a
            ' normal exit or an exception.
            gate.ufSess.Ui.LockUgAccess(NXOpen.UF.UFConstants.UF_UI_FROM_CUSTOM)

            ' On cancel, Exit Try goes straight to Finally, so the target text box keeps its old
            ' value.
            If gate.SelectWcsPosition("请选择排布半径点", basePt) = False Then
                Exit Try
            End If

            ' CDbl throws on empty or non-numeric text. The empty Catch swallows that, and the
            ' text box is left unchanged without any message.
            TextChoosenPt(0) = CDbl(TextBox_X.Text)
            TextChoosenPt(1) = CDbl(TextBox_Y.Text)
            TextChoosenPt(2) = CDbl(TextBox_Z.Text)

            ' The picked point is measured against the typed centre by Comput.Dist_2D_OfTwoPt, and
            ' the result is written as text.
            TextToBasePtOffset = Comput.Dist_2D_OfTwoPt(TextChoosenPt, basePt)
            ThisTextBox.Text = TextToBasePtOffset.ToString
        Catch ex As Exception

        Finally
            gate.ufSess.Ui.UnlockUgAccess(NXOpen.UF.UFConstants.UF_UI_FROM_CUSTOM)
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Each numbered label fills the text box with the same number, using the distance from the
    ''' centre to a picked point.
    ''' </summary>
    Private Sub LabelPt_00_Click(sender As Object, e As EventArgs) Handles LabelPt_00.Click
        SetTextValueByPoint(TextBox_00)
    End Sub
    Private Sub LabelPt_01_Click(sender As Object, e As EventArgs) Handles LabelPt_01.Click
        SetTextValueByPoint(TextBox_01)
    End Sub
    Private Sub LabelPt_02_Click(sender As Object, e As EventArgs) Handles LabelPt_02.Click
        SetTextValueByPoint(TextBox_02)
    End Sub
    Private Sub LabelPt_03_Click(sender As Object, e As EventArgs) Handles LabelPt_03.Click
        SetTextValueByPoint(TextBox_03)
    End Sub
    Private Sub LabelPt_04_Click(sender As Object, e As EventArgs) Handles LabelPt_04.Click
        SetTextValueByPoint(TextBox_04)
    End Sub
    Private Sub LabelPt_05_Click(sender As Object, e As EventArgs) Handles LabelPt_05.Click
        SetTextValueByPoint(TextBox_05)
    End Sub
    Private Sub LabelPt_06_Click(sender As Object, e As EventArgs) Handles LabelPt_06.Click
        SetTextValueByPoint(TextBox_06)
    End Sub
    Private Sub LabelPt_07_Click(sender As Object, e As EventArgs) Handles LabelPt_07.Click
        SetTextValueByPoint(TextBox_07)
    End Sub
    Private Sub LabelPt_08_Click(sender As Object, e As EventArgs) Handles LabelPt_08.Click
        SetTextValueByPoint(TextBox_08)
    End Sub
    Private Sub LabelPt_09_Click(sender As Object, e As EventArgs) Handles LabelPt_09.Click
        SetTextValueByPoint(TextBox_09)
    End Sub
    Private Sub LabelPt_10_Click(sender As Object, e As EventArgs) Handles LabelPt_10.Click
        SetTextValueByPoint(TextBox_10)
    End Sub
    Private Sub LabelPt_11_Click(sender As Object, e As EventArgs) Handles LabelPt_11.Click
        SetTextValueByPoint(TextBox_11)
    End Sub
    Private Sub LabelPt_12_Click(sender As Object, e As EventArgs) Handles LabelPt_12.Click
        SetTextValueByPoint(TextBox_12)
    End Sub
    Private Sub LabelPt_13_Click(sender As Object, e As EventArgs) Handles LabelPt_13.Click
        SetTextValueByPoint(TextBox_13)
    End Sub
    Private Sub LabelPt_14_Click(sender As Object, e As EventArgs) Handles LabelPt_14.Click
        SetTextValueByPoint(TextBox_14)
    End Sub
    Private Sub LabelPt_15_Click(sender As Object, e As EventArgs) Handles LabelPt_15.Click
        SetTextValueByPoint(TextBox_15)
    End Sub

    ''' <summary>
    ''' Lets the user pick a point and stores its direction from the centre, in degrees, as the zero
    ''' angle for the vent holes.
    ''' </summary>
    Private Sub LabelHoleStAngle_Click(sender As Object, e As EventArgs) Handles LabelHoleStAngle.Click
        Dim tmpAngle As Double = 0.0
        Dim basePt(2) As Double
        Dim Offset As Double
        Dim Offset2 As Double
        Me.Enabled = False
        Me.Visible = False
        If gate.SelectWcsPosition("请选排气孔的角度零点", basePt) Then
            ' Val returns 0 for non-numeric text instead of throwing, so an empty centre box is
            ' measured as coordinate 0. For example, centre (10, 0) and pick (10, 5) give offsets
            ' 0 and 5, and Atan2 returns π/2 radians before scaling by RadianToDegree.
            Offset = basePt(0) - Val(TextBox_X.Text)
            Offset2 = basePt(1) - Val(TextBox_Y.Text)
            tmpAngle = RadianToDegree * Math.Atan2(Offset2, Offset)
            ' Both loops bring the angle into the range -180 to 180. Atan2 already returns values
            ' in that range, so the loops only guard the scaled value.
            While tmpAngle < -180.0
                tmpAngle = tmpAngle + 360.0
            End While
            While tmpAngle > 180.0
                tmpAngle = tmpAngle - 360.0
            End While
            ' The Double is turned into text by implicit conversion, so it appears in the current
            ' culture's number format.
            TextBoxZeroAngleDefine.Text = tmpAngle
        End If

        Me.Visible = True
        Me.Focus()
        Me.Enabled = True

    End Sub
    ''' <summary>
    ''' The same as the hole zero-angle pick, but the result goes into TextBoxZeroAngleLine.
    ''' </summary>
    Private Sub LabelLineStAngle_Click(sender As Object, e As EventArgs) Handles LabelLineStAngle.Click
        Dim tmpAngle As Double = 0.0
        Dim basePt(2) As Double
        Dim Offset As Double
        Dim Offset2 As Double
        Me.Enabled = False
        Me.Visible = False
        If gate.SelectWcsPosition("请选排气线的角度零点", basePt) Then
            Offset = basePt(0) - Val(TextBox_X.Text)
            Offset2 = basePt(1) - Val(TextBox_Y.Text)
            tmpAngle = RadianToDegree * Math.Atan2(Offset2, Offset)
            While tmpAngle < -180.0
                tmpAngle = tmpAngle + 360.0
            End While
            While tmpAngle > 180.0
                tmpAngle = tmpAngle - 360.0
            End While
            TextBoxZeroAngleLine.Text = tmpAngle
        End If

        Me.Visible = True
        Me.Focus()
        Me.Enabled = True
    End Sub
    Private Sub LabelZeroView_Click(sender As Object, e As EventArgs) Handles LabelZeroView.Click
        ' Passes an identity 3x3 orientation, so the work view axes line up with absolute X, Y and
        ' Z.
        gate.SetWorkView({1.0, 0.0, 0.0, 0.0, 1.0, 0.0, 0.0, 0.0, 1.0})
    End Sub

    ''' <summary>
    ''' The inner, outer, long and short length labels reuse the point-distance pick for their own
    ''' text boxes.
    ''' </summary>
    Private Sub Label_In_Long_Click(sender As Object, e As EventArgs) Handles Label_In_Long.Click
        SetTextValueByPoint(TextBox_In_Long)
    End Sub
    Private Sub Label_Out_Long_Click(sender As Object, e As EventArgs) Handles Label_Out_Long.Click
        SetTextValueByPoint(TextBox_Out_Long)
    End Sub
    Private Sub Label_In_Short_Click(sender As Object, e As EventArgs) Handles Label_In_Short.Click
        SetTextValueByPoint(TextBox_In_Short)
    End Sub

    Private Sub Label_Out_Short_Click(sender As Object, e As EventArgs) Handles Label_Out_Short.Click
        SetTextValueByPoint(TextBox_Out_Short)
    End Sub

    ''' <summary>
    ''' Appends one or more picked curves to the manual boundary list without removing existing
    ''' entries.
    ''' </summary>
    Private Sub BtnAddCurveBoundary_Click(sender As Object, e As EventArgs) Handles BtnAddCurveBoundary.Click
        Dim IsChainCurve_AddBoundary As Boolean = False '不残留单个边
        Dim mask_triple_AddBoundary(5) As NXOpen.Selection.MaskTriple
        Dim sel_obj_AddBoundary() As NXOpen.NXObject = Nothing
        Dim i As Integer
        Dim messagex As String
        Dim MoveBoundaryCurveCount As Integer = -1 '新建阵列曲线的数量

        Me.Enabled = False
        Me.Visible = False

        ' The six masks allow lines, circles, splines and three conic subtypes. The remove handler
        ' uses the same set.
        mask_triple_AddBoundary(0).Type = UFConstants.UF_line_type
        mask_triple_AddBoundary(0).Subtype = 0
        mask_triple_AddBoundary(0).SolidBodySubtype = 0

        mask_triple_AddBoundary(1).Type = UFConstants.UF_circle_type
        mask_triple_AddBoundary(1).Subtype = 2
        mask_triple_AddBoundary(1).SolidBodySubtype = 0

        mask_triple_AddBoundary(2).Type = UFConstants.UF_spline_type
        mask_triple_AddBoundary(2).Subtype = 0
        mask_triple_AddBoundary(2).SolidBodySubtype = 0

        mask_triple_AddBoundary(3).Type = UFConstants.UF_conic_type
        mask_triple_AddBoundary(3).Subtype = 2
        mask_triple_AddBoundary(3).SolidBodySubtype = 0

        mask_triple_AddBoundary(4).Type = UFConstants.UF_conic_type
        mask_triple_AddBoundary(4).Subtype = 4
        mask_triple_AddBoundary(4).SolidBodySubtype = 0

        mask_triple_AddBoundary(5).Type = UFConstants.UF_conic_type
        mask_triple_AddBoundary(5).Subtype = 3
        mask_triple_AddBoundary(5).SolidBodySubtype = 0

        messagex = "选择非参数化的封闭轮廓曲线"
        Dim UseTheAddedBoundaryCount As Integer = -1
        Try
            ' When the list is Nothing, Length throws, and the Catch sets the last index to -1 so
            ' the ReDim below starts from an empty list.
            UseTheAddedBoundaryCount = LocalAddCurveTag.Length - 1
        Catch ex As Exception
            UseTheAddedBoundaryCount = -1
        End Try

        Try

            If gate.SelectNXObjects(messagex, IsChainCurve_AddBoundary, mask_triple_AddBoundary, sel_obj_AddBoundary) = True Then
                MoveBoundaryCurveCount = sel_obj_AddBoundary.Length
                ' The array grows by the number picked. For example, with 3 existing tags (last
                ' index 2) and 2 picked, it grows to last index 4. This relies on
                ' LocalAddCurveIndex still equalling the old last index.
                ReDim Preserve LocalAddCurveTag(UseTheAddedBoundaryCount + MoveBoundaryCurveCount)
                MoveBoundaryCurveCount = MoveBoundaryCurveCount - 1
                ' The new tags go into the slots after the old ones. A curve that is already in
                ' the list is appended again, because no duplicate check is made.
                For i = 0 To MoveBoundaryCurveCount
                    LocalAddCurveIndex += 1
                    LocalAddCurveTag(LocalAddCurveIndex) = sel_obj_AddBoundary(i).Tag
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides the manual boundary. When checked, it highlights every curve and, if the
    ''' curves form a connected loop, marks the loop points with temporary asterisks.
    ''' </summary>
    Private Sub CheckBoxDisplayBoundary_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDisplayBoundary.CheckedChanged

        ' There is nothing to show or hide while the list is empty.
        If LocalAddCurveIndex < 0 Then Exit Sub

        Dim j As Integer
        Dim dist As Double = 0.01
        Dim CurveLoopPoint(,) As Double = Nothing
        Dim SortedNum As Integer
        Dim IsCheck As Boolean
        Dim selectCarray() As NXOpen.Tag

        IsCheck = CheckBoxDisplayBoundary.Checked
        ' Refreshing the display clears temporary markers left by an earlier call, so toggling off
        ' also removes them.
        gate.ufSess.Disp.Refresh()
        Try
            If IsCheck = True Then
                HighLightObj(LocalAddCurveTag, LocalAddCurveIndex, 1)

                ' The points array has 2*LocalAddCurveIndex + 3 rows of 3 coordinates. For
                ' example, 4 curves (index 3) give 9 rows, which is room for two end points per
                ' curve plus one.
                ReDim CurveLoopPoint(2 * LocalAddCurveIndex + 2, 2)
                ' The modelling distance tolerance replaces the 0.01 start value and is the gap
                ' CheckCurveLoop accepts as connected.
                gate.ufSess.Modl.AskDistanceTolerance(dist)
                ' CheckCurveLoop works on a newly allocated copy of the tags, not on the shared
                ' list.
                ReDim selectCarray(LocalAddCurveIndex)
                Dim Num_fc As Integer = LocalAddCurveIndex

                For j = 0 To LocalAddCurveIndex
                    selectCarray(j) = LocalAddCurveTag(j)
                Next

                SortedNum = -1 '如果返回-1，则不连续
                ' Num_fc is the last index, not the count. SortedNum comes back as the last index
                ' of the ordered points, or -1 when the curves are not continuous.
                CheckCurveLoop(selectCarray, Num_fc, dist, CurveLoopPoint, SortedNum)

                Dim dispPoint(2) As Double
                Dim drawType As NXOpen.UF.UFDisp.PolyMarker = NXOpen.UF.UFDisp.PolyMarker.Asterisk
                ' A broken loop leaves the curves highlighted but draws no markers.
                If SortedNum <= -1 Then Exit Sub
                Dim viewTag As NXOpen.Tag
                viewTag = 0
                gate.ufSess.View.AskWorkView(viewTag) 'workView
                Dim dispProps As NXOpen.UF.UFObj.DispProps
                ' One asterisk is drawn in the work view for each point from 0 to SortedNum.
                ' dispProps is passed with its default values.
                For j = 0 To SortedNum
                    dispPoint(0) = CurveLoopPoint(j, 0)
                    dispPoint(1) = CurveLoopPoint(j, 1)
                    dispPoint(2) = CurveLoopPoint(j, 2)
                    gate.ufSess.Disp.DisplayTemporaryPoint(viewTag, NXOpen.UF.UFDisp.ViewType.UseViewTag, dispPoint, dispProps, drawType)
                Next
            Else
                ' Unhighlighting covers the whole list, using the same index bound as the
                ' highlight call.
                HighLightObj(LocalAddCurveTag, LocalAddCurveIndex, 0)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, with No as the default, before emptying the manual boundary list.
    ''' </summary>
    Private Sub BtnClearBoundary_Click(sender As Object, e As EventArgs) Handles BtnClearBoundary.Click
        Dim Ans_Cal As Integer = MsgBox("即将清空指定的非参数化轮廓曲线！确实要清空吗？", MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "请确认")
        If Ans_Cal = MsgBoxResult.Yes Then
            ' The array and the index are reset together, which keeps the invariant of Nothing
            ' with -1 that the other handlers test for.
            LocalAddCurveTag = Nothing
            LocalAddCurveIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick boundary curves one at a time and removes each from the manual list, then
    ''' redraws the boundary display.
    ''' </summary>
    Private Sub BtnRemoveCurveBoundary_Click(sender As Object, e As EventArgs) Handles BtnRemoveCurveBoundary.Click
        Dim IsChainCurve_FindBoundary As Boolean = False '不残留单个边
        Dim mask_triple_FindBoundary(5) As NXOpen.Selection.MaskTriple
        Dim resp_FindBoundary As NXOpen.Selection.Response
        Dim nXObject_FindBoundary As NXOpen.TaggedObject = Nothing

        Try

            Me.Enabled = False
            Me.Visible = False

            mask_triple_FindBoundary(0).Type = UFConstants.UF_line_type
            mask_triple_FindBoundary(0).Subtype = 0
            mask_triple_FindBoundary(0).SolidBodySubtype = 0

            mask_triple_FindBoundary(1).Type = UFConstants.UF_circle_type
            mask_triple_FindBoundary(1).Subtype = 2
            mask_triple_FindBoundary(1).SolidBodySubtype = 0

            mask_triple_FindBoundary(2).Type = UFConstants.UF_spline_type
            mask_triple_FindBoundary(2).Subtype = 0
            mask_triple_FindBoundary(2).SolidBodySubtype = 0

            mask_triple_FindBoundary(3).Type = UFConstants.UF_conic_type
            mask_triple_FindBoundary(3).Subtype = 2
            mask_triple_FindBoundary(3).SolidBodySubtype = 0

            mask_triple_FindBoundary(4).Type = UFConstants.UF_conic_type
            mask_triple_FindBoundary(4).Subtype = 4
            mask_triple_FindBoundary(4).SolidBodySubtype = 0

            mask_triple_FindBoundary(5).Type = UFConstants.UF_conic_type
            mask_triple_FindBoundary(5).Subtype = 3
            mask_triple_FindBoundary(5).SolidBodySubtype = 0


            ' Clears existing highlights so that only the boundary state redrawn at the end is
            ' shown.
            CloseObjHilight()
            resp_FindBoundary = gate.SelectSingleObj("选择曲线对话框",
                                 "选择要移除的非参数化边界曲线",
                                 IsChainCurve_FindBoundary,
                                 mask_triple_FindBoundary,
                                 nXObject_FindBoundary)

            ' Picking repeats until the user cancels, goes back or presses OK. Any other response,
            ' such as a selected object, keeps the loop going.
            Do While resp_FindBoundary <> NXOpen.Selection.Response.Cancel AndAlso
                resp_FindBoundary <> NXOpen.Selection.Response.Back AndAlso
                resp_FindBoundary <> NXOpen.Selection.Response.Ok

                If resp_FindBoundary = NXOpen.Selection.Response.ObjectSelected Then
                    Dim MyTag As NXOpen.Tag = nXObject_FindBoundary.Tag
                    ' When the list is already Nothing, its Length call throws inside the helper,
                    ' and the outer Catch reports the exception.
                    RemoveFoundBoundaryTagInGroup(MyTag, LocalAddCurveTag)
                    gate.ufSess.Disp.SetHighlight(nXObject_FindBoundary.Tag, UFConstants.UF_DISP_UNHIGHLIGHT)
                End If
                resp_FindBoundary = gate.SelectSingleObj("选择曲线对话框",
                                 "选择要移除的非参数化边界曲线",
                                 IsChainCurve_FindBoundary,
                                 mask_triple_FindBoundary,
                                 nXObject_FindBoundary)

            Loop
            Try
                LocalAddCurveIndex = -1
                ' The index is recomputed from the shrunken array. An array set to Nothing throws
                ' here and gives -1.
                LocalAddCurveIndex = LocalAddCurveTag.Length - 1
            Catch ex As Exception
                LocalAddCurveIndex = -1
            End Try
            ' Calling the display handler directly re-applies the current checkbox state to the
            ' reduced list.
            CheckBoxDisplayBoundary_CheckedChanged(sender, e)

        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Removes the first occurrence of a tag from the array by moving the last element into its
    ''' slot and shrinking the array by one. A tag of 0 is ignored. ByRef is needed so that the
    ''' resize, or the reset to Nothing, reaches the caller's array.
    ''' </summary>
    Private Sub RemoveFoundBoundaryTagInGroup(ByRef ThisCurveTag As NXOpen.Tag,
                                               ByRef ThisCurveGroup() As NXOpen.Tag)
        If ThisCurveTag = 0 Then Exit Sub '未发现-log 0
        Dim UseTotalIndex As Integer = ThisCurveGroup.Length - 1
        Dim i As Integer
        For i = 0 To UseTotalIndex
            If ThisCurveTag = ThisCurveGroup(i) Then
                ' Removing the only element sets the array to Nothing instead of leaving it with
                ' zero length, which matches the invariant of Nothing with -1 used by the callers.
                If UseTotalIndex <= 0 Then
                    ThisCurveGroup = Nothing
                Else
                    ' Element order is not kept. For example, removing B from {A, B, C, D} gives
                    ' {A, D, C}.
                    ThisCurveGroup(i) = ThisCurveGroup(UseTotalIndex)
                    UseTotalIndex = UseTotalIndex - 1
                    ReDim Preserve ThisCurveGroup(UseTotalIndex)
                End If
                ' Leaving at once is required, because the For loop's bound was fixed before the
                ' array shrank, and a later index would fall outside it. It also means that only
                ' one copy of a duplicated tag is removed.
                Exit Sub
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Shows a help note that vent holes or vent lines must lie in the same plane as the text for
    ''' automatic avoidance to work.
    ''' </summary>
    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click
        MsgBox("排气孔或排气线，必须与文字位于同一平面内，才能实现自动避让！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "避让说明")
    End Sub
End Class
