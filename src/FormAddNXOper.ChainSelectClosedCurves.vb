' Lets the user pick closed outer and inner boundary curves for an NX CAM operation, and clears
' the previous picks on request. In the chain-select handlers the user picks one seed curve. The
' code gathers nearby lines, arcs, splines and conics on the seed's layer and passes them to
' GetStringsCurve, which returns a chained group. Groups build up over repeated picks until the
' user stops. Each chained curve is then appended to OutDriveCurve or InDriveCurve, its color is
' kept in a user attribute, and it is recolored and renamed. The form stays hidden and disabled
' during selection, and every exit path restores it in Finally.
Imports System.Math

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chain-selects the outer closed boundary. Each pick adds one chained group to
    ''' CurveGroupTagID. When the loop ends without Cancel or Back, every collected curve is
    ''' appended to OutDriveCurve and colored TheOutSideColor. Cancel or Back discards everything
    ''' gathered in this session.
    ''' </summary>
    Private Sub BtnSelectExternalCloseCurve_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelectExternalCloseCurve.Click
        Dim Closed As Boolean = True
        Dim mask_array_curve(5) As NXOpen.Selection.MaskTriple
        Dim i_cou As Integer
        Dim newAttrib As NXOpen.NXObject.AttributeInformation
        Dim ThisIntValue As Integer
        Dim ThisObject As NXOpen.TaggedObject = Nothing
        Dim ThisCurveTag As NXOpen.Tag
        ' The link tolerance starts at 0.0254 and only ever shrinks, to 95% of the shortest
        ' candidate curve seen. It is not reset between picks. Example: a 0.02 long candidate
        ' lowers it to 0.019, and later picks keep 0.019 or less.
        Dim LinkTolerance As Double = 0.0254
        Dim LinkToleranceText As String = "0.0254"
        Dim dialogTitle As String = "选择曲线对话框"
        Dim promString As String = "串选外轮廓曲线"
        Dim ThisCurveMidPt(2), CurveMidPt(2) As Double
        Dim ObjType, ObjSubtype As Integer
        Dim PartObjectArray() As NXOpen.NXObject = Nothing
        Dim StringGroupTag() As NXOpen.Tag
        Dim StringGroupNum As Integer
        Dim TheCurveGroupTag() As NXOpen.Tag = Nothing
        Dim TheCurveGroupNum As Integer = -1
        Dim CurveGroupTagID() As NXOpen.Tag = Nothing
        Dim TheCurveGroupTagIDNum As Integer = -1
        Dim ThisCurveLenght As Double
        Dim Response As NXOpen.Selection.Response
        Dim DisplayProps As NXOpen.UF.UFObj.DispProps
        Dim ThisCurveLayerNo As Integer = 1
        Dim FoundRowNum As Integer = -1
        Try
            ''******【1】 设置驱动曲线，非NC曲线 ******************
            NXCAMSetup.CurveNC_manu = False
            ' The form is disabled and hidden so the user can pick in the graphics window. The
            ' Finally block shows and enables it again on every exit, including the early Returns.
            Me.Enabled = False
            Me.Visible = False

            '选择对象掩模1
            mask_array_curve(0).Type = NXOpen.UF.UFConstants.UF_line_type
            mask_array_curve(0).Subtype = 0
            mask_array_curve(0).SolidBodySubtype = 0
            '选择对象掩模2
            mask_array_curve(1).Type = NXOpen.UF.UFConstants.UF_circle_type
            mask_array_curve(1).Subtype = 2
            mask_array_curve(1).SolidBodySubtype = 0
            '选择对象掩模4
            mask_array_curve(2).Type = NXOpen.UF.UFConstants.UF_spline_type
            mask_array_curve(2).Subtype = 0
            mask_array_curve(2).SolidBodySubtype = 0

            '选择对象掩模5
            mask_array_curve(3).Type = NXOpen.UF.UFConstants.UF_conic_type
            mask_array_curve(3).Subtype = 2
            mask_array_curve(3).SolidBodySubtype = 0
            '选择对象掩模6
            mask_array_curve(4).Type = NXOpen.UF.UFConstants.UF_conic_type
            mask_array_curve(4).Subtype = 4
            mask_array_curve(4).SolidBodySubtype = 0
            '选择对象掩模6
            mask_array_curve(5).Type = NXOpen.UF.UFConstants.UF_conic_type
            mask_array_curve(5).Subtype = 3
            mask_array_curve(5).SolidBodySubtype = 0

            ' Clears highlights left from earlier selections before new highlighting begins.
            UnHighLightLastCurve()
            UnHighLightClosedBoundary()
            UnHighLightOpenedBoundary()

            ' Resets the shared selection indices so that highlighting and chaining start from no
            ' prior state.
            TheMixedBoundaryClosedAndOpenedCurveIndex = -1
            TheTextLinkCurveGroupIndex = -1
            TheTextLinkCurveIndex = -1
            ugCurveNum = -1
            FoundRowNum = -1

            '设置属性 *****************
            newAttrib.Array = False
            newAttrib.Type = NXOpen.NXObject.AttributeType.String
            newAttrib.Title = THIS_ATTRIB_TITLE

            NXCAMSetup.UpdateLinkToCurve = False
            CloseShowMessageDialog = False

            TheCurrentSelectedBoundaryOpenState = False
            UnHighLightClosedBoundary()

            '*************************************
            ThisLocalNcObjNum = -1

            OutDriveCurve = Nothing
            InDriveCurve = Nothing
            CloseShowMessageDialog = False

            ' The temporary hint appears only when ShowTempMessageBoolean is true, no show thread
            ' has started, and GiveTheReCreateOperWarning is true. The non-short-circuit And
            ' evaluates all three operands.
            If (Not ShowTempMessageBoolean = False) And (ThreadShowHasBeenStartID = False) And (Not GiveTheReCreateOperWarning = False) Then
                ShowTempMessage("选择外边界 - 串选")
                Focus()
            End If

            If TheTextLinkCurveIndex >= 0 Then
                SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 1)
            End If

            If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then
                SetHighLightDefinedCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex, 1)
            End If

            ' First pick. Cancel or Back here returns before anything is changed or recorded, and
            ' Finally restores the form.
            Response = SelectSingleObj(dialogTitle, promString, Closed, mask_array_curve, ThisObject)

            If Response = NXOpen.Selection.Response.Cancel Or Response = NXOpen.Selection.Response.Back Then
                Return
            End If

            ' Each pass handles one seed curve. The loop stops on any response other than
            ' ObjectSelected, or when GetStringsCurve reports -2.
            Do While (Response = NXOpen.Selection.Response.ObjectSelected)

                ThisCurveTag = ThisObject.Tag
                ' Midpoint of the seed at parameter 0.5. Candidate curves are kept or dropped by
                ' their distance from this point.
                AskCurvePt(ThisCurveTag, 0.5, ThisCurveMidPt)

                ' Only objects on the seed's layer are scanned, so curves on other layers are
                ' never chained.
                ufSess.Obj.AskDisplayProperties(ThisCurveTag, DisplayProps) ' '得到图层号
                ThisCurveLayerNo = DisplayProps.layer
                PartObjectArray = TheWorkPart.Layers.GetAllObjectsOnLayer(ThisCurveLayerNo)
                Dim PartObjectNum As Integer = PartObjectArray.Length - 1
                ' Sized for every object on the layer and trimmed to the kept count after the
                ' scan. StringGroupNum holds the last used index, so -1 means no candidate.
                ReDim StringGroupTag(PartObjectNum)
                StringGroupNum = -1
                For i_cou = 0 To PartObjectNum
                    ufSess.Obj.AskTypeAndSubtype(PartObjectArray(i_cou).Tag, ObjType, ObjSubtype)

                    If ObjType = NXOpen.UF.UFConstants.UF_line_type Or ObjType = NXOpen.UF.UFConstants.UF_circle_type Or ObjType = NXOpen.UF.UFConstants.UF_spline_type Or ObjType = NXOpen.UF.UFConstants.UF_conic_type Then
                        ' Parameters 0 to 1 give the full arc length. It is used both for the
                        ' minimum-length test and for the tolerance cap.
                        Call ufSess.Curve.AskArcLength(PartObjectArray(i_cou).Tag, 0, 1, 0, ThisCurveLenght)
                        Call AskCurvePt(PartObjectArray(i_cou).Tag, 0.5, CurveMidPt)

                        ' Keeps a candidate only if it is at least the system minimum tolerance
                        ' long and DistOfTwoPt between its midpoint and the seed's midpoint is
                        ' within TheCurveStringRangeRadius. The seed itself meets the distance
                        ' test.
                        If ThisCurveLenght >= gate.THE_USED_NX_SYSTEM_MIN_TOLEARNCE And DistOfTwoPt(ThisCurveMidPt, CurveMidPt) <= TheCurveStringRangeRadius Then
                            StringGroupNum += 1
                            StringGroupTag(StringGroupNum) = PartObjectArray(i_cou).Tag
                            ' Capping the tolerance below every candidate's length keeps the
                            ' linking gap shorter than any curve being chained. Example: lengths
                            ' 3.0 and 0.02 give min(0.0254, 2.85, 0.019) = 0.019.
                            If LinkTolerance > 0.95 * ThisCurveLenght Then
                                LinkTolerance = 0.95 * ThisCurveLenght
                            End If
                        End If
                    End If
                Next
                If StringGroupNum >= 0 Then
                    ReDim Preserve StringGroupTag(StringGroupNum)
                Else 'No line have been finded
                    ' No candidate on the layer ends the handler. Groups from earlier picks in
                    ' this session are not recorded, and Finally restores the form.
                    Return
                End If

                TheCurveGroupNum = -1
                ' Text form of the current tolerance, written later onto each chained curve as an
                ' attribute.
                LinkToleranceText = LinkTolerance.ToString()
                ' Receives the candidates and their last index, the tolerance, the seed and the
                ' accumulated group so far. TheCurveGroupNum comes back as the last index of the
                ' new group, -1 when nothing is chained, or -2 to stop.
                GetStringsCurve(StringGroupTag, StringGroupNum, LinkTolerance, ThisCurveTag, True, CurveGroupTagID, TheCurveGroupTagIDNum, TheCurveGroupTag, TheCurveGroupNum)
                ' On -2 the seed is unhighlighted and the loop exits with Response still
                ' ObjectSelected. The Cancel check below is therefore skipped, and groups already
                ' gathered are recorded.
                If TheCurveGroupNum = -2 Then '驱动几何体的选区角度小于指定值
                    ufSess.Disp.SetHighlight(ThisCurveTag, UFConstants.UF_DISP_UNHIGHLIGHT)
                    Exit Do
                ElseIf TheCurveGroupNum >= 0 Then
                    ' Highlights the new group so the user can see what was chained before the
                    ' next pick.
                    SetHighLightDefinedCurve(TheCurveGroupTag, TheCurveGroupNum, 1) 'highlight them
                    '***计算本次与前面的已选曲线数的多少***
                    If TheCurveGroupTagIDNum >= 0 Then '已选组曲线已经存在
                        ' Grows the accumulated array to hold the new group. Example: last index 3
                        ' (four tags) plus a group with last index 2 (three tags) gives ReDim to
                        ' 6, seven slots.
                        ReDim Preserve CurveGroupTagID(TheCurveGroupTagIDNum + TheCurveGroupNum + 1)
                    Else '第一次直接选定，还不曾有已存在的组曲线
                        ReDim CurveGroupTagID(TheCurveGroupNum)
                    End If

                    For i_cou = 0 To TheCurveGroupNum
                        TheCurveGroupTagIDNum += 1
                        CurveGroupTagID(TheCurveGroupTagIDNum) = TheCurveGroupTag(i_cou)
                        ' Stores the tolerance used for this chain on each curve as the string
                        ' attribute StringCurveLinkTolearnce.
                        ufSess.Attr.SetStringUserAttribute(TheCurveGroupTag(i_cou), "StringCurveLinkTolearnce", 0, LinkToleranceText, False)
                    Next
                End If
                '******************************
                Response = SelectSingleObj(dialogTitle, promString, Closed, mask_array_curve, ThisObject)
            Loop

            ' Ending the picks with Cancel or Back removes highlights from everything gathered and
            ' records nothing.
            If Response = NXOpen.Selection.Response.Cancel Or Response = NXOpen.Selection.Response.Back Then
                If TheTextLinkCurveIndex >= 0 Then
                    SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
                End If
                SetHighLightDefinedCurve(CurveGroupTagID, TheCurveGroupTagIDNum, 0)
                Return
            End If

            If TheCurveGroupTagIDNum >= 0 Then
                ReDim Preserve CurveGroupTagID(TheCurveGroupTagIDNum)
                ' ThisLocalNcObject runs parallel to CurveGroupTagID, holding the NXObject for
                ' each tag so that attribute and name calls can be made.
                ReDim ThisLocalNcObject(TheCurveGroupTagIDNum)

                ' New records are written from offset FoundRowNum + 1. Example: an existing array
                ' of length 5 gives FoundRowNum 4. Three new curves (last index 2) need ReDim to
                ' 7, and they fill slots 5, 6 and 7.
                If OutDriveCurve Is Nothing Then
                    ReDim OutDriveCurve(TheCurveGroupTagIDNum)
                    FoundRowNum = -1
                Else
                    FoundRowNum = OutDriveCurve.Length - 1
                    ReDim Preserve OutDriveCurve(TheCurveGroupTagIDNum + FoundRowNum + 1)
                End If

                For i_cou = 0 To TheCurveGroupTagIDNum
                    ThisLocalNcObject(i_cou) = NXOpen.Utilities.NXObjectManager.Get(CurveGroupTagID(i_cou))

                    OutDriveCurve(i_cou + FoundRowNum + 1).CurveTag = CurveGroupTagID(i_cou)
                    ' Reads the curve's current display properties, including its present color,
                    ' into the record.
                    ufSess.Obj.AskDisplayProperties(OutDriveCurve(i_cou + FoundRowNum + 1).CurveTag, OutDriveCurve(i_cou + FoundRowNum + 1).DisplayProps)
                    ' An existing attribute means the color was saved at an earlier pick. That
                    ' value is clamped to 1–216 and replaces the record's color, so the record
                    ' keeps the saved color and not the recolor applied below. Example: stored "0"
                    ' becomes 1, and "250" becomes 216. A non-numeric value makes CInt throw,
                    ' which the Catch reports.
                    If ThisLocalNcObject(i_cou).HasUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1) Then
                        ThisIntValue = CInt(ThisLocalNcObject(i_cou).GetUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1).StringValue)
                        If ThisIntValue < 1 Then
                            ThisIntValue = 1 '白色，清楚看到
                        End If
                        If ThisIntValue > 216 Then
                            ThisIntValue = 216
                        End If
                        OutDriveCurve(i_cou + FoundRowNum + 1).DisplayProps.color = ThisIntValue
                    Else
                        ' First time this curve is seen: its current color is saved as the
                        ' attribute before SetColor overwrites it.
                        newAttrib.StringValue = OutDriveCurve(i_cou + FoundRowNum + 1).DisplayProps.color.ToString
                        ThisLocalNcObject(i_cou).SetUserAttribute(newAttrib, NXOpen.Update.Option.Later)
                    End If
                    ' The record keeps a "____" suffix when the curve's name ends with one.
                    ' SetName below always writes TheNameOutString without the suffix.
                    If ThisLocalNcObject(i_cou).Name.EndsWith("____") Then
                        OutDriveCurve(i_cou + FoundRowNum + 1).Name = TheNameOutString + "____"
                    Else
                        OutDriveCurve(i_cou + FoundRowNum + 1).Name = TheNameOutString
                    End If
                    OutDriveCurve(i_cou + FoundRowNum + 1).ProjPtNum = 1
                    OutDriveCurve(i_cou + FoundRowNum + 1).SelectedColor = TheOutSideColor
                    ' Marks the curve in the part with the outer color and name. The inner
                    ' handlers rely on TheOutSideColor to spot curves already taken as outer.
                    ufSess.Obj.SetColor(OutDriveCurve(i_cou + FoundRowNum + 1).CurveTag, TheOutSideColor)
                    ufSess.Obj.SetName(OutDriveCurve(i_cou + FoundRowNum + 1).CurveTag, TheNameOutString)
                Next
                If TheTextLinkCurveIndex >= 0 Then
                    SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
                End If
                ' Highlighting is removed once recording is done; the new color now shows the
                ' selection.
                SetHighLightDefinedCurve(CurveGroupTagID, TheCurveGroupTagIDNum, 0)
            Else
                ' No curves were gathered, so the form is restored at once and CurveNC_manu stays
                ' False.
                CloseShowMessageDialog = True
                Me.Visible = True
                Me.Focus()
                Me.Enabled = True
                Return
            End If

            '****************************
            NXCAMSetup.CurveNC_manu = True
            CloseShowMessageDialog = True
        Catch exc As Exception
            ' Any exception is shown in full in a message box; Finally then restores the form.
            MsgBox(exc.ToString)
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Multi-select variant for inner boundaries, with no Handles clause. It clears ten text boxes
    ''' on TheMainForm and, only while RdbClose is checked, replaces InDriveCurve with the picked
    ''' curves. It does not append to it.
    ''' </summary>
    Private Sub BtnSelectInternalCloseCurve_ClickBak(ByVal sender As Object, ByVal e As EventArgs)
        Dim Closed As Boolean = False
        Dim mask_array_curve(5) As NXOpen.Selection.MaskTriple
        Dim i_cou As Integer
        Dim newAttrib As NXOpen.NXObject.AttributeInformation

        Try
            ''******【1】 设置驱动曲线，非NC曲线 ******************
            NXCAMSetup.CurveNC_manu = False
            Me.Enabled = False
            Me.Visible = False

            '选择对象掩模1
            mask_array_curve(0).Type = NXOpen.UF.UFConstants.UF_line_type
            mask_array_curve(0).Subtype = 0
            mask_array_curve(0).SolidBodySubtype = 0
            '选择对象掩模2
            mask_array_curve(1).Type = NXOpen.UF.UFConstants.UF_circle_type
            mask_array_curve(1).Subtype = 2
            mask_array_curve(1).SolidBodySubtype = 0
            '选择对象掩模4
            mask_array_curve(2).Type = NXOpen.UF.UFConstants.UF_spline_type
            mask_array_curve(2).Subtype = 0
            mask_array_curve(2).SolidBodySubtype = 0

            '选择对象掩模5
            mask_array_curve(3).Type = NXOpen.UF.UFConstants.UF_conic_type
            mask_array_curve(3).Subtype = 2
            mask_array_curve(3).SolidBodySubtype = 0
            '选择对象掩模6
            mask_array_curve(4).Type = NXOpen.UF.UFConstants.UF_conic_type
            mask_array_curve(4).Subtype = 4
            mask_array_curve(4).SolidBodySubtype = 0
            '选择对象掩模6
            mask_array_curve(5).Type = NXOpen.UF.UFConstants.UF_conic_type
            mask_array_curve(5).Subtype = 3
            mask_array_curve(5).SolidBodySubtype = 0

            ' Empties the ten rich text boxes on the main form before selection starts.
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

            '设置属性 *****************
            newAttrib.Array = False
            newAttrib.Type = NXOpen.NXObject.AttributeType.String
            newAttrib.Title = THIS_ATTRIB_TITLE

            NXCAMSetup.UpdateLinkToCurve = False
            CloseShowMessageDialog = False

            If RdbClose.Checked = True Then
                TheCurrentSelectedBoundaryOpenState = False
                UnHighLightInternalClosedBoundary()
                '*************************************
                ThisLocalNcObjNum = -1

                ' Earlier inner picks are dropped, so the new picks replace InDriveCurve
                ' completely.
                InDriveCurve = Nothing

                If (Not ShowTempMessageBoolean = False) And (ThreadShowHasBeenStartID = False) And (Not GiveTheReCreateOperWarning = False) Then
                    ShowTempMessage("选择内边界 - 多选")
                    Focus()
                End If

                ThisLocalNcObject = Nothing
                ' SelectNXObjects fills ThisLocalNcObject with the picked objects, and the block
                ' runs only when it returns True. Closed is False in this variant.
                If SelectNXObjects("选择内轮廓曲线", Closed, mask_array_curve, ThisLocalNcObject) Then
                    Dim ThisIntValue, SelectedCurveNum As Integer

                    SelectedCurveNum = ThisLocalNcObject.Length - 1
                    ReDim InDriveCurve(SelectedCurveNum)

                    For i_cou = 0 To SelectedCurveNum
                        InDriveCurve(i_cou).CurveTag = ThisLocalNcObject(i_cou).Tag
                        ufSess.Obj.AskDisplayProperties(InDriveCurve(i_cou).CurveTag, InDriveCurve(i_cou).DisplayProps)

                        ' A curve whose current color equals TheOutSideColor was picked earlier as
                        ' outer, so it is first removed from OutDriveCurve. This test must run
                        ' before the record's color is replaced by the saved attribute value
                        ' below.
                        If InDriveCurve(i_cou).DisplayProps.color = TheOutSideColor AndAlso Not OutDriveCurve Is Nothing Then '说明本次前面已经被选为外部边界,则删除
                            ThisIntValue = OutDriveCurve.Length - 1
                            ' ThisIntValue goes in as OutDriveCurve's last index. Its value after
                            ' the call then sets the trimmed size.
                            Call DeleteFoundCurveInOther(InDriveCurve(i_cou).CurveTag, OutDriveCurve, ThisIntValue) '删除其中所有的一样的曲线
                            ReDim Preserve OutDriveCurve(ThisIntValue)
                        End If

                        ' ThisIntValue is reused here for the saved color, after the OutDriveCurve
                        ' trim is finished.
                        If ThisLocalNcObject(i_cou).HasUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1) Then
                            ThisIntValue = CInt(ThisLocalNcObject(i_cou).GetUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1).StringValue)
                            If ThisIntValue < 1 Then
                                ThisIntValue = 1 '白色，清楚看到
                            End If
                            If ThisIntValue > 216 Then
                                ThisIntValue = 216
                            End If
                            InDriveCurve(i_cou).DisplayProps.color = ThisIntValue
                        Else
                            newAttrib.StringValue = InDriveCurve(i_cou).DisplayProps.color.ToString
                            ThisLocalNcObject(i_cou).SetUserAttribute(newAttrib, NXOpen.Update.Option.Later)
                        End If
                        If ThisLocalNcObject(i_cou).Name.EndsWith("____") Then
                            InDriveCurve(i_cou).Name = TheNameInsideString + "____"
                        Else
                            InDriveCurve(i_cou).Name = TheNameInsideString
                        End If
                        ' Inner records use ProjPtNum 2, outer records use 1.
                        InDriveCurve(i_cou).ProjPtNum = 2
                        InDriveCurve(i_cou).SelectedColor = TheInSideColor
                        ufSess.Obj.SetColor(InDriveCurve(i_cou).CurveTag, TheInSideColor)
                        ufSess.Obj.SetName(InDriveCurve(i_cou).CurveTag, TheNameInsideString)
                    Next
                End If
            End If

            '****************************
            NXCAMSetup.CurveNC_manu = True
            CloseShowMessageDialog = True
        Catch exc As Exception
            MsgBox(exc.ToString)
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Chain-selects inner closed boundaries with the same seed, layer-scan and GetStringsCurve
    ''' loop as the outer handler. Results are appended to InDriveCurve and colored TheInSideColor.
    ''' Curves already held as outer are removed from OutDriveCurve, and only internal closed
    ''' boundary highlighting is cleared beforehand.
    ''' </summary>
    Private Sub BtnSelectInternalCloseCurve_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelectInternalCloseCurve.Click
        Dim Closed As Boolean = True
        Dim mask_array_curve(5) As NXOpen.Selection.MaskTriple
        Dim i_cou As Integer
        Dim newAttrib As NXOpen.NXObject.AttributeInformation
        Dim ThisIntValue As Integer
        Dim ThisObject As NXOpen.TaggedObject = Nothing
        Dim ThisCurveTag As NXOpen.Tag
        Dim LinkTolerance As Double = 0.0254
        Dim LinkToleranceText As String = "0.0254"
        Dim dialogTitle As String = "选择曲线对话框"
        Dim promString As String = "串选内轮廓曲线"
        Dim ThisCurveMidPt(2), CurveMidPt(2) As Double
        Dim ObjType, ObjSubtype As Integer
        Dim PartObjectArray() As NXOpen.NXObject = Nothing
        Dim StringGroupTag() As NXOpen.Tag
        Dim StringGroupNum As Integer
        Dim TheCurveGroupTag() As NXOpen.Tag = Nothing
        Dim TheCurveGroupNum As Integer = -1
        Dim CurveGroupTagID() As NXOpen.Tag = Nothing
        Dim TheCurveGroupTagIDNum As Integer = -1
        Dim ThisCurveLenght As Double
        Dim Response As NXOpen.Selection.Response
        Dim DisplayProps As NXOpen.UF.UFObj.DispProps
        Dim ThisCurveLayerNo As Integer = 1
        Dim FoundRowNum As Integer
        Try
            ''******【1】 设置驱动曲线，非NC曲线 ******************
            NXCAMSetup.CurveNC_manu = False
            Me.Enabled = False
            Me.Visible = False

            '选择对象掩模1
            mask_array_curve(0).Type = NXOpen.UF.UFConstants.UF_line_type
            mask_array_curve(0).Subtype = 0
            mask_array_curve(0).SolidBodySubtype = 0
            '选择对象掩模2
            mask_array_curve(1).Type = NXOpen.UF.UFConstants.UF_circle_type
            mask_array_curve(1).Subtype = 2
            mask_array_curve(1).SolidBodySubtype = 0
            '选择对象掩模4
            mask_array_curve(2).Type = NXOpen.UF.UFConstants.UF_spline_type
            mask_array_curve(2).Subtype = 0
            mask_array_curve(2).SolidBodySubtype = 0

            '选择对象掩模5
            mask_array_curve(3).Type = NXOpen.UF.UFConstants.UF_conic_type
            mask_array_curve(3).Subtype = 2
            mask_array_curve(3).SolidBodySubtype = 0
            '选择对象掩模6
            mask_array_curve(4).Type = NXOpen.UF.UFConstants.UF_conic_type
            mask_array_curve(4).Subtype = 4
            mask_array_curve(4).SolidBodySubtype = 0
            '选择对象掩模6
            mask_array_curve(5).Type = NXOpen.UF.UFConstants.UF_conic_type
            mask_array_curve(5).Subtype = 3
            mask_array_curve(5).SolidBodySubtype = 0

            '设置属性 *****************
            newAttrib.Array = False
            newAttrib.Type = NXOpen.NXObject.AttributeType.String
            newAttrib.Title = THIS_ATTRIB_TITLE

            NXCAMSetup.UpdateLinkToCurve = False
            CloseShowMessageDialog = False

            TheCurrentSelectedBoundaryOpenState = False
            UnHighLightInternalClosedBoundary()

            '*************************************
            ThisLocalNcObjNum = -1

            ' InDriveCurve is cleared before selection, so the append below starts from an empty
            ' array and FoundRowNum stays -1.
            InDriveCurve = Nothing
            '**************************************
            If (Not ShowTempMessageBoolean = False) And (ThreadShowHasBeenStartID = False) And (Not GiveTheReCreateOperWarning = False) Then
                ShowTempMessage("选择内边界 - 串选")
                Focus()
            End If
            '************************************
            Response = SelectSingleObj(dialogTitle, promString, Closed, mask_array_curve, ThisObject)

            If Response = NXOpen.Selection.Response.Cancel Or Response = NXOpen.Selection.Response.Back Then
                Return
            End If

            ' Same per-pick chaining as the outer handler. The tolerance keeps shrinking across
            ' picks, and a pick with no candidates on its layer ends the handler.
            Do While (Response = NXOpen.Selection.Response.ObjectSelected)
                ThisCurveTag = ThisObject.Tag
                AskCurvePt(ThisCurveTag, 0.5, ThisCurveMidPt)

                ufSess.Obj.AskDisplayProperties(ThisCurveTag, DisplayProps) ' '得到图层号
                ThisCurveLayerNo = DisplayProps.layer
                PartObjectArray = TheWorkPart.Layers.GetAllObjectsOnLayer(ThisCurveLayerNo)
                Dim PartObjectNum As Integer = PartObjectArray.Length - 1
                ReDim StringGroupTag(PartObjectNum)
                StringGroupNum = -1
                For i_cou = 0 To PartObjectNum
                    ufSess.Obj.AskTypeAndSubtype(PartObjectArray(i_cou).Tag, ObjType, ObjSubtype)

                    If ObjType = NXOpen.UF.UFConstants.UF_line_type Or ObjType = NXOpen.UF.UFConstants.UF_circle_type Or ObjType = NXOpen.UF.UFConstants.UF_spline_type Or ObjType = NXOpen.UF.UFConstants.UF_conic_type Then
                        Call ufSess.Curve.AskArcLength(PartObjectArray(i_cou).Tag, 0, 1, 0, ThisCurveLenght)
                        Call AskCurvePt(PartObjectArray(i_cou).Tag, 0.5, CurveMidPt)

                        ' Candidate test: the curve must be long enough, and its midpoint must lie
                        ' within TheCurveStringRangeRadius of the seed's midpoint.
                        If ThisCurveLenght >= gate.THE_USED_NX_SYSTEM_MIN_TOLEARNCE And DistOfTwoPt(ThisCurveMidPt, CurveMidPt) <= TheCurveStringRangeRadius Then
                            StringGroupNum += 1
                            StringGroupTag(StringGroupNum) = PartObjectArray(i_cou).Tag
                            If LinkTolerance > 0.95 * ThisCurveLenght Then
                                LinkTolerance = 0.95 * ThisCurveLenght
                            End If
                        End If
                    End If
                Next
                If StringGroupNum >= 0 Then
                    ReDim Preserve StringGroupTag(StringGroupNum)
                Else 'No line have been finded
                    ' No candidate on the layer ends the handler. Groups from earlier picks are
                    ' not recorded, and Finally restores the form.
                    Return
                End If

                TheCurveGroupNum = -1
                LinkToleranceText = LinkTolerance.ToString()
                GetStringsCurve(StringGroupTag, StringGroupNum, LinkTolerance, ThisCurveTag, True, CurveGroupTagID, TheCurveGroupTagIDNum, TheCurveGroupTag, TheCurveGroupNum)
                ' On -2 the loop ends with Response still ObjectSelected, so gathered groups are
                ' recorded and not discarded.
                If TheCurveGroupNum = -2 Then '驱动几何体的选区角度小于指定值
                    ufSess.Disp.SetHighlight(ThisCurveTag, UFConstants.UF_DISP_UNHIGHLIGHT)
                    Exit Do
                ElseIf TheCurveGroupNum >= 0 Then
                    SetHighLightDefinedCurve(TheCurveGroupTag, TheCurveGroupNum, 1) 'highlight them

                    '***计算本次与前面的已选曲线数的多少***
                    If TheCurveGroupTagIDNum >= 0 Then '已选组曲线已经存在
                        ' Same growth as in the outer handler: existing last index plus new group
                        ' size.
                        ReDim Preserve CurveGroupTagID(TheCurveGroupTagIDNum + TheCurveGroupNum + 1)
                    Else '第一次直接选定，还不曾有已存在的组曲线
                        ReDim CurveGroupTagID(TheCurveGroupNum)
                    End If

                    For i_cou = 0 To TheCurveGroupNum
                        TheCurveGroupTagIDNum += 1
                        CurveGroupTagID(TheCurveGroupTagIDNum) = TheCurveGroupTag(i_cou)
                        ufSess.Attr.SetStringUserAttribute(TheCurveGroupTag(i_cou), "StringCurveLinkTolearnce", 0, LinkToleranceText, False)
                    Next
                End If
                '******************************
                Response = SelectSingleObj(dialogTitle, promString, Closed, mask_array_curve, ThisObject)
            Loop

            ' Cancel or Back after picking discards the inner selection and unhighlights it.
            If Response = NXOpen.Selection.Response.Cancel Or Response = NXOpen.Selection.Response.Back Then
                If TheTextLinkCurveIndex >= 0 Then
                    SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
                End If
                SetHighLightDefinedCurve(CurveGroupTagID, TheCurveGroupTagIDNum, 0)
                Return
            End If

            If TheCurveGroupTagIDNum >= 0 Then
                ReDim Preserve CurveGroupTagID(TheCurveGroupTagIDNum)
                ReDim ThisLocalNcObject(TheCurveGroupTagIDNum)

                ' Same append scheme as the outer handler, with new entries starting at index
                ' FoundRowNum + 1.
                If InDriveCurve Is Nothing Then
                    ReDim InDriveCurve(TheCurveGroupTagIDNum)
                    FoundRowNum = -1
                Else
                    FoundRowNum = InDriveCurve.Length - 1
                    ReDim Preserve InDriveCurve(TheCurveGroupTagIDNum + FoundRowNum + 1)
                End If

                For i_cou = 0 To TheCurveGroupTagIDNum
                    ThisLocalNcObject(i_cou) = NXOpen.Utilities.NXObjectManager.Get(CurveGroupTagID(i_cou))

                    InDriveCurve(i_cou + FoundRowNum + 1).CurveTag = CurveGroupTagID(i_cou)
                    ufSess.Obj.AskDisplayProperties(InDriveCurve(i_cou + FoundRowNum + 1).CurveTag, InDriveCurve(i_cou + FoundRowNum + 1).DisplayProps)
                    ' The check uses the color just read from the curve, before the saved
                    ' attribute color replaces it in the record. A curve already marked with the
                    ' outer color is removed from OutDriveCurve, so it is never held as both outer
                    ' and inner.
                    If InDriveCurve(i_cou + FoundRowNum + 1).DisplayProps.color = TheOutSideColor AndAlso Not OutDriveCurve Is Nothing Then
                        ThisIntValue = OutDriveCurve.Length - 1
                        ' ThisIntValue goes in as OutDriveCurve's last index. Its value after the
                        ' call sets the trimmed size.
                        Call DeleteFoundCurveInOther(InDriveCurve(i_cou + FoundRowNum + 1).CurveTag, OutDriveCurve, ThisIntValue) '删除其中所有的一样的曲线
                        ReDim Preserve OutDriveCurve(ThisIntValue)
                    End If
                    ' Restores the saved color clamped to 1–216 into the record, or on first sight
                    ' saves the current color as the attribute.
                    If ThisLocalNcObject(i_cou).HasUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1) Then
                        ThisIntValue = CInt(ThisLocalNcObject(i_cou).GetUserAttribute(THIS_ATTRIB_TITLE, NXOpen.NXObject.AttributeType.String, -1).StringValue)
                        If ThisIntValue < 1 Then
                            ThisIntValue = 1 '白色，清楚看到
                        End If
                        If ThisIntValue > 216 Then
                            ThisIntValue = 216
                        End If
                        InDriveCurve(i_cou + FoundRowNum + 1).DisplayProps.color = ThisIntValue
                    Else
                        newAttrib.StringValue = InDriveCurve(i_cou + FoundRowNum + 1).DisplayProps.color.ToString
                        ThisLocalNcObject(i_cou).SetUserAttribute(newAttrib, NXOpen.Update.Option.Later)
                    End If
                    If ThisLocalNcObject(i_cou).Name.EndsWith("____") Then
                        InDriveCurve(i_cou + FoundRowNum + 1).Name = TheNameInsideString + "____"
                    Else
                        InDriveCurve(i_cou + FoundRowNum + 1).Name = TheNameInsideString
                    End If
                    InDriveCurve(i_cou + FoundRowNum + 1).ProjPtNum = 2
                    InDriveCurve(i_cou + FoundRowNum + 1).SelectedColor = TheInSideColor
                    ' Recolors and renames the curve as inner. A later outer pick will not see
                    ' TheOutSideColor on it.
                    ufSess.Obj.SetColor(InDriveCurve(i_cou + FoundRowNum + 1).CurveTag, TheInSideColor)
                    ufSess.Obj.SetName(InDriveCurve(i_cou + FoundRowNum + 1).CurveTag, TheNameInsideString)
                Next
                If TheTextLinkCurveIndex >= 0 Then
                    SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
                End If
                ' Removes the selection highlights once the inner curves are recorded.
                SetHighLightDefinedCurve(CurveGroupTagID, TheCurveGroupTagIDNum, 0)
            End If

            '****************************
            NXCAMSetup.CurveNC_manu = True
            CloseShowMessageDialog = True
        Catch exc As Exception
            MsgBox(exc.ToString)
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, drops all stored drive-curve selections and runs a part cleanup.
    ''' </summary>
    Private Sub BtnClearLastCurve_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnClearLastCurve.Click
        Dim theCleanup As NXOpen.PartCleanup

        ' Style 32+4+256+65536 is Question icon, Yes/No buttons, No as the default, and
        ' set-foreground. Only Yes continues.
        If MsgBox("确实要清除上次所选的驱动几何体吗？", 32 + 4 + 256 + 65536, "请确认") = MsgBoxResult.Yes Then
            ClearLastSelectDriveCurve()

            ' The cleanup turns off highlighting and deletes groups using GroupsToDelete set from
            ' the raw value 2. The cleanup object is disposed once it has run.
            theCleanup = TheSess.NewPartCleanup()
            theCleanup.TurnOffHighlighting = True
            theCleanup.GroupsToDelete = CType(2, NXOpen.PartCleanup.DeleteGroups)
            theCleanup.DoCleanup()
            theCleanup.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Resets every shared selection index to -1 or 0, and every drive-curve array and tag holder
    ''' to Nothing, after clearing the closed, opened and last-curve highlights. The next selection
    ''' handler then starts from empty state.
    ''' </summary>
    Private Sub ClearLastSelectDriveCurve()
        TheTextLinkCurveIndex = -1
        TheTextLinkCurveGroupIndex = -1
        TheMixedBoundaryClosedAndOpenedCurveIndex = -1
        NXCAMSetup.UpdateLinkToCurve = False
        UnHighLightLastCurve()
        UnHighLightClosedBoundary()
        UnHighLightOpenedBoundary()

        ugCurveNum = -1
        TheSingleOpenCurveIndex = -1
        TheSingleOpenCurve = Nothing
        OutDriveCurve = Nothing
        InDriveCurve = Nothing
        OpenDriveCurve = Nothing
        CamDriveCurveTag = Nothing
        LocalManuIndexNum = 0
    End Sub

End Class
