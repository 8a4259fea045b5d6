' Lets the user box-select curves in NX and turns them into closed inside and outside drive
' boundaries. The add handler keeps the selected curves longer than the system minimum and appends
' their tags to the shared mixed-boundary list in Module_NX_CAM. It then joins that list with the
' text-link curve list and passes the result to SetCloseBoubdary_All. That function asks
' Module_NX_CAM.SpecifyOutSideAndInside_ClosedBoundary to group the curves and fills InDriveCurve
' and OutDriveCurve, recolouring and renaming each curve and storing its original colour in a user
' attribute. CurveNC_manu is cleared at the start of the add handler and set again only when both
' selection and boundary building succeed. Option Compare Text makes the "=" and "<>" string tests
' here case-insensitive.
Option Compare Text

Imports NXOpen.CAM
Imports NXOpen
Imports NXOpen.Utilities
Imports System.Math
Imports NXOpen.UF
Imports NXOpen.Annotations
Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds to the closed boundary rather than replacing it: earlier mixed-boundary and text-link
    ''' curves stay in the shared arrays, and the whole set is classified again on every click.
    ''' </summary>
    Private Sub BtnAddCloseBoundary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddCloseBoundary.Click
        Dim ObjectSelectCancel As Boolean = False
        ' Six filter entries: lines, circles with subtype 2, splines, and conics with subtypes 2,
        ' 4 and 3. Curves of other types cannot be picked.
        Dim CurveMask(0 To 5) As NXOpen.Selection.MaskTriple
        Dim i As Integer, j As Integer
        Dim LineTag As NXOpen.Tag, TempDouble As Double
        Dim k As Integer

        Dim ThisDirveCurveNum As Integer
        Dim CurvesSelected As Boolean
        ' These defaults are always overwritten below, either by the custom tolerances or by the
        ' part's modeling tolerances.
        Dim LineTolearnce As Double = 0.0254
        Dim AngleTolearnce As Double = 0.5

        Try

            ' Cleared before anything else, so a cancelled selection, a refused boundary or an
            ' exception all leave it False.
            Module_NX_CAM.NXCAMSetup.CurveNC_manu = False

            ' The form is hidden and disabled so the user can pick in the NX window. The Finally
            ' block restores it on every exit path, including the Exit Sub in Catch.
            Me.Enabled = False
            Me.Visible = False
            CurveMask(0).Type = NXOpen.UF.UFConstants.UF_line_type
            CurveMask(0).Subtype = 0
            CurveMask(0).SolidBodySubtype = 0

            CurveMask(1).Type = NXOpen.UF.UFConstants.UF_circle_type
            CurveMask(1).Subtype = 2
            CurveMask(1).SolidBodySubtype = 0

            CurveMask(2).Type = NXOpen.UF.UFConstants.UF_spline_type
            CurveMask(2).Subtype = 0
            CurveMask(2).SolidBodySubtype = 0

            CurveMask(3).Type = NXOpen.UF.UFConstants.UF_conic_type
            CurveMask(3).Subtype = 2
            CurveMask(3).SolidBodySubtype = 0

            CurveMask(4).Type = NXOpen.UF.UFConstants.UF_conic_type
            CurveMask(4).Subtype = 4
            CurveMask(4).SolidBodySubtype = 0

            CurveMask(5).Type = NXOpen.UF.UFConstants.UF_conic_type
            CurveMask(5).Subtype = 3
            CurveMask(5).SolidBodySubtype = 0

            ' Removes highlights left by earlier selections before the accumulated curves are
            ' highlighted again below.
            UnHighLightLastCurve()
            Module_NX_CAM.UnHighLightClosedBoundary()
            Module_NX_CAM.UnHighLightOpenedBoundary()

            UG_Curve.ugCurveNum = -1
            TheMainForm.RtBox1.Text = ""
            TheMainForm.RtBox2.Text = ""
            TheMainForm.RtBox3.Text = ""
            TheMainForm.RtBox4.Text = ""
            TheMainForm.RtBox5.Text = ""
            TheMainForm.RtBox6.Text = ""
            TheMainForm.RtBox7.Text = ""
            TheMainForm.RtBox8.Text = ""
            TheMainForm.RtBox9.Text = ""
            TheMainForm.RtBox10.Text = ""

            Module_NX_CAM.NXCAMSetup.UpdateLinkToCurve = False
            CloseShowMessageDialog = False

            Module_NX_CAM.TheCurrentSelectedBoundaryOpenState = False

            ' Resets the local selected-object count.
            ThisLocalNcObjNum = -1
            CloseShowMessageDialog = False

            ' The temporary hint appears only when hints are on, the hint thread has not started,
            ' and the recreate warning is enabled.
            If ShowTempMessageBoolean And (Not ThreadShowHasBeenStartID) And Module_NX_CAM.GiveTheReCreateOperWarning Then
                ShowTempMessage("框选封闭边界 - 添加")
                Me.Focus()
            End If

            '公差
            If UseCustomTolearnce Then
                ' A user-set tolerance replaces the part tolerance. Either value can still be
                ' lowered by the curve-length cap in the selection loop.
                LineTolearnce = TheLineTolearnce
                AngleTolearnce = TheAngleTolearnce
            Else
                ' Reads the current part's distance and angle tolerances through the modeling UF
                ' session.
                ufSess.Modl.AskDistanceTolerance(LineTolearnce)
                ufSess.Modl.AskAngleTolerance(AngleTolearnce)
            End If

            ' Highlights the curves already in both lists with level 1, so the user can see them
            ' while choosing more. The matching calls after selection switch them back with level
            ' 0.
            If Module_NX_CAM.TheTextLinkCurveIndex >= 0 Then
                SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 1)
            End If
            If Module_NX_CAM.TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then
                SetHighLightDefinedCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex, 1)
            End If

            ' On success ThisLocalNcObject holds the picked objects. Cancelling or picking nothing
            ' skips the append step, but the boundary is still rebuilt from the curves already
            ' stored.
            CurvesSelected = SelectNXObjects("框选封闭轮廓曲线 - 添加", ObjectSelectCancel, CurveMask, ThisLocalNcObject)
            If CurvesSelected Then
                ' Upper index, not count: 4 picked curves give 3.
                ThisDirveCurveNum = ThisLocalNcObject.Length - 1
                If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then
                    ' Grows the existing list so every new curve can fit. Example: existing index
                    ' 2 (three tags) and 4 picked (ThisDirveCurveNum 3) give bounds 0 to 6, seven
                    ' slots.
                    ReDim Preserve TheMixedBoundaryClosedAndOpenedCurveTag(0 To TheMixedBoundaryClosedAndOpenedCurveIndex + ThisDirveCurveNum + 1) '+1为下面+1而准备的
                Else
                    ' Normalises any negative index to -1, so the slot expression Index + k + 1
                    ' starts writing at 0.
                    TheMixedBoundaryClosedAndOpenedCurveIndex = -1
                    ' With no earlier list, a fresh array holds only this selection.
                    ReDim TheMixedBoundaryClosedAndOpenedCurveTag(0 To ThisDirveCurveNum)
                End If
                ' k is the index of the last accepted curve within this pick. It stays -1 if every
                ' curve is too short.
                k = -1
                For j = 0 To ThisDirveCurveNum
                    LineTag = ThisLocalNcObject(j).Tag
                    ' Full arc length over the normalised parameter range 0 to 1, in part units.
                    ufSess.Curve.AskArcLength(LineTag, 0.0, 1.0, NXOpen.UF.ModlUnits.ModlUnitsPart, TempDouble)
                    ' Curves no longer than the system minimum are dropped silently and never
                    ' reach the boundary builder.
                    If TempDouble > gate.THE_USED_NX_SYSTEM_MIN_TOLEARNCE Then
                        ' Caps the joining tolerance at 95% of the shortest accepted curve, so the
                        ' tolerance can never exceed a curve. Example: tolerance 0.0254 and a 0.02
                        ' long curve give 0.019.
                        If LineTolearnce > 0.95 * TempDouble Then
                            LineTolearnce = 0.95 * TempDouble
                        End If
                        k = k + 1
                        ' Accepted tags are packed with no gaps directly after the existing ones,
                        ' even when short curves are skipped between them.
                        TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + k + 1) = LineTag
                    End If
                Next
                ' Trims the unused slots. If nothing was accepted (k = -1), the array shrinks back
                ' to its previous upper index. From an empty start this gives an empty array.
                ReDim Preserve TheMixedBoundaryClosedAndOpenedCurveTag(0 To TheMixedBoundaryClosedAndOpenedCurveIndex + k + 1)
                ' Example: existing index 2 and three accepted curves (k = 2) give a new index of
                ' 5, six tags in all.
                TheMixedBoundaryClosedAndOpenedCurveIndex = TheMixedBoundaryClosedAndOpenedCurveIndex + k + 1
            End If

            ' Clears the level-1 highlight set before selection. This runs whether or not curves
            ' were picked.
            If Module_NX_CAM.TheTextLinkCurveIndex >= 0 Then
                SetHighLightDefinedCurve(Module_NX_CAM.TheTextLinkCurveTag, Module_NX_CAM.TheTextLinkCurveIndex, 0)
            End If
            If Module_NX_CAM.TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then
                SetHighLightDefinedCurve(Module_NX_CAM.TheMixedBoundaryClosedAndOpenedCurveTag, Module_NX_CAM.TheMixedBoundaryClosedAndOpenedCurveIndex, 0)
            End If

            Dim TheTemplateCurveTag() As Tag
            Dim CurveNum As Integer
            ' With mixed index m and text index t, the bound m+t+1 gives exactly m+t+2 slots, one
            ' for each stored tag. When both are -1, the array is empty.
            ReDim TheTemplateCurveTag(Module_NX_CAM.TheMixedBoundaryClosedAndOpenedCurveIndex + Module_NX_CAM.TheTextLinkCurveIndex + 1)
            ' After both loops CurveNum is the last filled index, which is the upper index
            ' SetCloseBoubdary_All expects. When both lists are empty it stays -1, and that call
            ' returns True without doing anything.
            CurveNum = -1
            For i = 0 To Module_NX_CAM.TheMixedBoundaryClosedAndOpenedCurveIndex
                CurveNum = CurveNum + 1
                TheTemplateCurveTag(CurveNum) = Module_NX_CAM.TheMixedBoundaryClosedAndOpenedCurveTag(i)
            Next
            For i = 0 To Module_NX_CAM.TheTextLinkCurveIndex
                CurveNum = CurveNum + 1
                TheTemplateCurveTag(CurveNum) = Module_NX_CAM.TheTextLinkCurveTag(i)
            Next

            ' Mixed-boundary tags come first, then text-link tags. The joining tolerance may be
            ' capped by the selection loop, and the angle argument is
            ' Comput.MaxSplineDivAngleOfCurve.
            Dim BoundaryAccepted As Boolean = SetCloseBoubdary_All(TheTemplateCurveTag, CurveNum, LineTolearnce, Comput.MaxSplineDivAngleOfCurve, TextBox_Oper.Text)

            ' Both conditions are needed: rebuilding from stored curves after a cancelled pick
            ' does not mark the curves as set manually.
            If CurvesSelected AndAlso BoundaryAccepted Then
                Module_NX_CAM.NXCAMSetup.CurveNC_manu = True
            End If

            CloseShowMessageDialog = True

        Catch ex As Exception
            ' Any exception, including a CInt failure on a stored colour attribute inside
            ' SetCloseBoubdary_All, is shown here as its full text.
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Splits the curves into inside and outside groups and fills InDriveCurve and OutDriveCurve.
    ''' It recolours and renames every curve. TheOuterString decides the outcome. Empty means
    ''' success. "OpenedCurve" aborts before the drive arrays are touched. "NoTrim" keeps the
    ''' results but warns. Any other text discards both arrays and shows that text. Returns False
    ''' for "OpenedCurve" and for that other text, when the curves are refused.
    ''' </summary>
    Private Function SetCloseBoubdary_All(ByVal ThisDirveCurveTag() As NXOpen.Tag, ByVal ThisIndex As Integer, ByVal ThisLineTolearnce As Double, ByVal ThisAngleTolearnce As Double, ByVal ThisOperationName As String) As Boolean
        Dim TheOuterString As String
        ' The default result covers an empty input (ThisIndex below 0) and the successful and
        ' "NoTrim" outcomes.
        SetCloseBoubdary_All = True
        If ThisIndex >= 0 Then

            Dim TheAllCurveString() As CurveObject_Structure = Nothing
            Dim TotalGroupIndex As Integer

            Dim inu As Integer

            ' The shared attribute title must be set before the loop, because the loop only fills
            ' StringValue before writing the attribute.
            TheAttribInfo.Title = THIS_ATTRIB_TITLE

            TheOuterString = ""
            ' Fills TheAllCurveString with TotalGroupIndex + 1 groups. Each group carries its own
            ' curve tags, an inside/outside flag and a ProjPtNum. The status is returned in
            ' TheOuterString.
            Call Module_NX_CAM.SpecifyOutSideAndInside_ClosedBoundary(TheAllCurveString, TotalGroupIndex, ThisDirveCurveTag, ThisIndex, ThisLineTolearnce, ThisAngleTolearnce, TheOuterString)
            If TheOuterString = "OpenedCurve" Then
                Dim OpenedMessageLines(3) As String
                OpenedMessageLines(0) = "在程序" & ThisOperationName & "中：" & Chr(13) & Chr(10)
                OpenedMessageLines(1) = "发现了不封闭轮廓，请重新选择封闭轮廓曲线！"
                OpenedMessageLines(2) = "可适当增加断点公差，尝试解决这个问题。比如将公差设置为0.0254或更大的值"
                OpenedMessageLines(3) = "(目前的公差为：" & ThisLineTolearnce.ToString & ")"
                ShowMultiNXMessage("出现严重错误", OpenedMessageLines, NXOpen.UF.UiMessageDialogType.UiMessageWarning, "确定", "返回", "取消", True, False, False)
                Return False
            End If

            Dim NumOut_As_Drive As Integer = -1
            Dim NumIn_As_Drive As Integer = -1

            ' Each array gets room for every input curve. They are filled contiguously below and
            ' trimmed to their real counts afterwards.
            ReDim OutDriveCurve(0 To ThisIndex)
            ReDim InDriveCurve(0 To ThisIndex)

            Dim DirveCurve As NXOpen.NXObject
            Dim ThisColorNum As Integer

            DirveCurve = Nothing
            For inu = 0 To TotalGroupIndex
                For iv = 0 To TheAllCurveString(inu).CurveIndex
                    ' The NXObject wrapper gives access to user attributes and the current name.
                    ' Colour and name are changed through the UF session.
                    DirveCurve = NXObjectManager.Get(TheAllCurveString(inu).CurvTag(iv))
                    If TheAllCurveString(inu).InSideBoundary Then
                        NumIn_As_Drive = NumIn_As_Drive + 1
                        InDriveCurve(NumIn_As_Drive).CurveTag = TheAllCurveString(inu).CurvTag(iv)
                        ' ProjPtNum belongs to the group, so every curve from one contour shares
                        ' the same value.
                        InDriveCurve(NumIn_As_Drive).ProjPtNum = TheAllCurveString(inu).ProjPtNum
                        ' Display properties are read before SetColor below, so they hold the
                        ' curve's colour before this run recolours it.
                        ufSess.Obj.AskDisplayProperties(InDriveCurve(NumIn_As_Drive).CurveTag, InDriveCurve(NumIn_As_Drive).DisplayProps)

                        ' If a colour was stored on an earlier run, it replaces the read colour,
                        ' which may already be the inside or outside marker colour. Values are
                        ' clamped to 1..216: "300" becomes 216 and "0" becomes 1. A non-numeric
                        ' value makes CInt throw.
                        If DirveCurve.HasUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1) Then
                            ThisColorNum = CInt(DirveCurve.GetUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1).StringValue)
                            If ThisColorNum < 1 Then ThisColorNum = 1
                            If ThisColorNum > 216 Then ThisColorNum = 216
                            InDriveCurve(NumIn_As_Drive).DisplayProps.color = ThisColorNum
                        Else
                            ' On first use the curve's current colour is saved in the attribute,
                            ' so later runs can still recover it after recolouring. The update is
                            ' deferred.
                            TheAttribInfo.StringValue = InDriveCurve(NumIn_As_Drive).DisplayProps.color.ToString
                            DirveCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                        End If

                        ' A trailing "____" on the current name is kept in the stored Name.
                        ' SetName below writes the plain inside name to the curve.
                        If DirveCurve.Name.EndsWith("____") Then
                            InDriveCurve(NumIn_As_Drive).Name = TheNameInsideString & "____"
                        Else
                            InDriveCurve(NumIn_As_Drive).Name = TheNameInsideString
                        End If
                        InDriveCurve(NumIn_As_Drive).SelectedColor = TheInSideColor
                        ufSess.Obj.SetColor(InDriveCurve(NumIn_As_Drive).CurveTag, TheInSideColor)
                        ufSess.Obj.SetName(InDriveCurve(NumIn_As_Drive).CurveTag, TheNameInsideString)


                    Else
                        ' The outside branch follows the same colour-attribute, clamping and
                        ' "____" rules as the inside branch, using the outside colour and name.
                        NumOut_As_Drive = NumOut_As_Drive + 1
                        OutDriveCurve(NumOut_As_Drive).CurveTag = TheAllCurveString(inu).CurvTag(iv)
                        OutDriveCurve(NumOut_As_Drive).ProjPtNum = TheAllCurveString(inu).ProjPtNum
                        ufSess.Obj.AskDisplayProperties(OutDriveCurve(NumOut_As_Drive).CurveTag, OutDriveCurve(NumOut_As_Drive).DisplayProps)

                        If DirveCurve.HasUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1) Then
                            ThisColorNum = CInt(DirveCurve.GetUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1).StringValue)
                            If ThisColorNum < 1 Then ThisColorNum = 1
                            If ThisColorNum > 216 Then ThisColorNum = 216
                            OutDriveCurve(NumOut_As_Drive).DisplayProps.color = ThisColorNum
                        Else
                            TheAttribInfo.StringValue = OutDriveCurve(NumOut_As_Drive).DisplayProps.color.ToString
                            DirveCurve.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                        End If

                        If DirveCurve.Name.EndsWith("____") Then
                            OutDriveCurve(NumOut_As_Drive).Name = TheNameOutString & "____"
                        Else
                            OutDriveCurve(NumOut_As_Drive).Name = TheNameOutString
                        End If

                        OutDriveCurve(NumOut_As_Drive).SelectedColor = TheOutSideColor

                        ufSess.Obj.SetColor(OutDriveCurve(NumOut_As_Drive).CurveTag, TheOutSideColor)
                        ufSess.Obj.SetName(OutDriveCurve(NumOut_As_Drive).CurveTag, TheNameOutString)
                    End If
                Next
            Next

            ' Trims both arrays to their filled counts. A side with no curves ends as a
            ' zero-length array (bounds 0 to -1), not Nothing.
            ReDim Preserve OutDriveCurve(0 To NumOut_As_Drive)
            ReDim Preserve InDriveCurve(0 To NumIn_As_Drive)

            ' An empty status means success and skips the warnings and the cleanup call.
            If TheOuterString <> "" Then
                If TheOuterString = "NoTrim" Then '自相交
                    '文字轮廓最有可能在尖角的位置发生自相交
                    Dim NoTrimMessageLines(5) As String
                    NoTrimMessageLines(0) = "在程序" & ThisOperationName & "中：" & Chr(13) & Chr(10)
                    NoTrimMessageLines(1) = "可能会出现内外轮廓判断错误！原因如下："
                    NoTrimMessageLines(2) = "文字轮廓有交叉现象，最可能在尖角处出现。"
                    NoTrimMessageLines(3) = "请仔细观察生成的刀路有无错误。" & Chr(13) & Chr(10)
                    NoTrimMessageLines(4) = "可适当增加断点公差，尝试解决这个问题。比如将公差设置为0.0254或更大的值"
                    NoTrimMessageLines(5) = "(目前的公差为：" & ThisLineTolearnce.ToString & ")"
                    ShowMultiNXMessage("有可能出现严重错误", NoTrimMessageLines, NXOpen.UF.UiMessageDialogType.UiMessageWarning, "确定", "返回", "取消", True, False, False)
                Else
                    ' Clears highlights and selection counters so no partial state from the
                    ' refused boundary stays visible.
                    UnHighLightLastCurve()
                    Module_NX_CAM.UnHighLightClosedBoundary()
                    Module_NX_CAM.UnHighLightOpenedBoundary()

                    UG_Curve.ugCurveNum = -1
                    Module_NX_CAM.UnHighLightClosedBoundary()
                    ThisLocalNcObjNum = -1

                    ' Both drive arrays are discarded together, so later code never sees only one
                    ' side filled.
                    OutDriveCurve = Nothing
                    InDriveCurve = Nothing
                    SetCloseBoubdary_All = False

                    Dim ErrorMessageLines(6) As String
                    ErrorMessageLines(0) = "在程序" & ThisOperationName & "中：" & Chr(13) & Chr(10)
                    ErrorMessageLines(1) = "出现了严重错误！请首先从以下几方面查找错误原因。"
                    ErrorMessageLines(2) = "1. 选择了无法组成封闭轮廓的单独曲线。例如单独直线段"
                    ErrorMessageLines(3) = "2. 选择了长度小于NX所能识别的最小公差0.00001的曲线(考虑到可靠性，本软件设定为0.00003)"
                    ErrorMessageLines(4) = "3. 选择了重合曲线"
                    ErrorMessageLines(5) = "4. 选择了轮廓相互交叉的封闭曲线" & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                    ErrorMessageLines(6) = "详细错误信息：" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & TheOuterString
                    ShowMultiNXMessage("出现严重错误", ErrorMessageLines, NXOpen.UF.UiMessageDialogType.UiMessageWarning, "确定", "返回", "取消", True, False, False)
                End If

                ' Runs after both the "NoTrim" warning and the error path, but not after a clean
                ' result.
                NX_PartCleanupFeature()
            End If

        End If
    End Function

    ''' <summary>
    ''' Wired to LabelSelectRem. It only shows a static tips box about which curve selections fail
    ''' and how to adjust engraving order and direction.
    ''' </summary>
    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSelectRem.Click
        MsgBox("同时框选内外封闭边界时，注意避免以下几项错误：" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "1. 框选了无法组成封闭轮廓的单独曲线。例如单独直线段" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "2. 框选了长度小于NX所能识别的最小公差0.00001的曲线(考虑到可靠性，本软件设定为0.00003)" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "3. 框选了重合曲线" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "4. 框选了轮廓相互交叉的封闭曲线" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "位于同一图层内的曲线，才能进行串选。因此串选之前，请将曲线放置到同一图层内！" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "另外，请注意：" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "1.调整刻字顺序以及方向时， 如果已有的功能达不到目的， 可通过改变排布中心坐标来、拆分程序段或者修改参考点位置系数的办法来实现" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "2.将MCS反向放置，然后将投影矢量设置为默认的-ZM方向，可以创建反字程序" & Chr(13) & Chr(10) & Chr(13) & Chr(10), vbInformation + MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so nothing here connects it to an event. Unlike the add
    ''' handler, it resets both shared lists, fills only OutDriveCurve, applies no length filter and
    ''' no grouping, and sets every ProjPtNum to 1.
    ''' </summary>
    Private Sub BtnSelectExternalCloseCurve_Click_Bak(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ObjectSelectCancel As Boolean = False
        Dim CurveMask(0 To 5) As NXOpen.Selection.MaskTriple
        Dim i As Integer
        Dim AttribType As NXOpen.NXObject.AttributeInformation

        ' AttributeInformation is a structure, so assigning Nothing gives default field values,
        ' which are then set below.
        AttribType = Nothing

        Try

            Module_NX_CAM.NXCAMSetup.CurveNC_manu = False

            Me.Enabled = False
            Me.Visible = False
            CurveMask(0).Type = NXOpen.UF.UFConstants.UF_line_type
            CurveMask(0).Subtype = 0
            CurveMask(0).SolidBodySubtype = 0

            CurveMask(1).Type = NXOpen.UF.UFConstants.UF_circle_type
            CurveMask(1).Subtype = 2
            CurveMask(1).SolidBodySubtype = 0

            CurveMask(2).Type = NXOpen.UF.UFConstants.UF_spline_type
            CurveMask(2).Subtype = 0
            CurveMask(2).SolidBodySubtype = 0

            CurveMask(3).Type = NXOpen.UF.UFConstants.UF_conic_type
            CurveMask(3).Subtype = 2
            CurveMask(3).SolidBodySubtype = 0

            CurveMask(4).Type = NXOpen.UF.UFConstants.UF_conic_type
            CurveMask(4).Subtype = 4
            CurveMask(4).SolidBodySubtype = 0

            CurveMask(5).Type = NXOpen.UF.UFConstants.UF_conic_type
            CurveMask(5).Subtype = 3
            CurveMask(5).SolidBodySubtype = 0

            UnHighLightLastCurve()
            Module_NX_CAM.UnHighLightClosedBoundary()
            Module_NX_CAM.UnHighLightOpenedBoundary()

            ' Starts a fresh selection: earlier mixed-boundary and text-link curves are dropped
            ' instead of being added to.
            Module_NX_CAM.TheMixedBoundaryClosedAndOpenedCurveIndex = -1
            Module_NX_CAM.TheTextLinkCurveGroupIndex = -1
            Module_NX_CAM.TheTextLinkCurveIndex = -1
            UG_Curve.ugCurveNum = -1
            TheMainForm.RtBox1.Text = ""
            TheMainForm.RtBox2.Text = ""
            TheMainForm.RtBox3.Text = ""
            TheMainForm.RtBox4.Text = ""
            TheMainForm.RtBox5.Text = ""
            TheMainForm.RtBox6.Text = ""
            TheMainForm.RtBox7.Text = ""
            TheMainForm.RtBox8.Text = ""
            TheMainForm.RtBox9.Text = ""
            TheMainForm.RtBox10.Text = ""

            ' A string, non-array attribute under THIS_ATTRIB_TITLE. The same title is read back
            ' by HasUserAttribute and GetUserAttribute in both methods.
            AttribType.Array = False
            AttribType.Type = NXOpen.NXObject.AttributeType.String
            AttribType.Title = THIS_ATTRIB_TITLE

            Module_NX_CAM.NXCAMSetup.UpdateLinkToCurve = False
            CloseShowMessageDialog = False

            Module_NX_CAM.TheCurrentSelectedBoundaryOpenState = False

            Module_NX_CAM.UnHighLightClosedBoundary()
            ThisLocalNcObjNum = -1

            ' Both sides are cleared before selection, so cancelling leaves both drive arrays as
            ' Nothing.
            OutDriveCurve = Nothing
            InDriveCurve = Nothing

            CloseShowMessageDialog = False

            If ShowTempMessageBoolean And (Not ThreadShowHasBeenStartID) And Module_NX_CAM.GiveTheReCreateOperWarning Then
                ShowTempMessage("选择外边界 - 多选")
                Me.Focus()
            End If


            If SelectNXObjects("选择外轮廓曲线", ObjectSelectCancel, CurveMask, ThisLocalNcObject) Then
                Dim MaxNum As Integer, ThisColorNum As Integer
                MaxNum = ThisLocalNcObject.Length - 1
                ReDim OutDriveCurve(0 To MaxNum)
                For i = 0 To MaxNum
                    OutDriveCurve(i).CurveTag = ThisLocalNcObject(i).Tag
                    ufSess.Obj.AskDisplayProperties(OutDriveCurve(i).CurveTag, OutDriveCurve(i).DisplayProps)

                    ' Same stored-colour rule as in SetCloseBoubdary_All: an existing attribute
                    ' wins and is clamped to 1..216, otherwise the current colour is saved.
                    If ThisLocalNcObject(i).HasUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1) Then
                        ThisColorNum = CInt(ThisLocalNcObject(i).GetUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1).StringValue)
                        If ThisColorNum < 1 Then ThisColorNum = 1
                        If ThisColorNum > 216 Then ThisColorNum = 216
                        OutDriveCurve(i).DisplayProps.color = ThisColorNum
                    Else
                        AttribType.StringValue = OutDriveCurve(i).DisplayProps.color.ToString
                        ThisLocalNcObject(i).SetUserAttribute(AttribType, NXOpen.Update.Option.Later)
                    End If

                    If ThisLocalNcObject(i).Name.EndsWith("____") Then
                        OutDriveCurve(i).Name = TheNameOutString & "____"
                    Else
                        OutDriveCurve(i).Name = TheNameOutString
                    End If
                    ' Every curve gets ProjPtNum 1, because no grouping step supplies a value.
                    OutDriveCurve(i).ProjPtNum = 1

                    OutDriveCurve(i).SelectedColor = TheOutSideColor

                    ufSess.Obj.SetColor(OutDriveCurve(i).CurveTag, TheOutSideColor)
                    ufSess.Obj.SetName(OutDriveCurve(i).CurveTag, TheNameOutString)
                Next
            Else
                ' On cancel the form is restored and the method leaves with CurveNC_manu still
                ' False.
                CloseShowMessageDialog = True
                Me.Visible = True
                Me.Focus()
                Me.Enabled = True
                Exit Sub
            End If

            ' Reached only after a successful selection has filled OutDriveCurve.
            Module_NX_CAM.NXCAMSetup.CurveNC_manu = True

            CloseShowMessageDialog = True

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

End Class
