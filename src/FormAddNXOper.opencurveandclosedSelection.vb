' Lets the user pick boundary curves for the current operation in the NX session, either as
' chained strings built around single picked curves or as a multi or box selection. Each handler
' hides and disables the form while the NX selection dialog runs, then restores it in its Finally
' block. The handlers share form state: tag arrays tracked by last-index counters, where -1 means
' empty, plus highlight, message and flag fields. Each handler ends by joining the chosen curves
' with the text-link curves into one array and passing it to
' Set_Close_Opened_BoundaryByGivenCurveTag or SetCloseBoubdary_All. NXCAMSetup.CurveNC_manu is
' cleared at the start and set back to True only on a completed run.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both string-add buttons run this same code. The user picks single curves until the selection
    ''' ends. Each pick is grown into a chain of nearby curves on the picked curve's layer, and
    ''' every chain is gathered in TheSameLayerTag. The collected curves are merged without
    ''' duplicates into TheMixedBoundaryClosedAndOpenedCurveTag, and the boundary is rebuilt from
    ''' that list plus the text-link curves.
    ''' </summary>
    Private Sub BtnAddStringOpenCurve_Click(sender As Object, e As EventArgs) Handles BtnAddStringOpenCurve.Click, BtnAddStringCloseCurve.Click
        Dim Message As String
        Dim Title As String
        Dim IncludeFeatures As Boolean = True
        Dim FilterTriple(5) As Selection.MaskTriple
        Dim thisTaggedObject As TaggedObject
        Dim selectResponse As Selection.Response
        Dim curveTag As Tag
        Dim p1 As Double() = New Double(2) {}
        Dim p2(2) As Double
        Dim obj_type, obj_subtype As Integer
        '--------------------------------------------------
        Dim simpleObjectArray() As NXObject = Nothing
        Dim CandidateCurveTag() As NXOpen.Tag
        Dim searchcurve As Integer
        '--------------------------------------------------------------
        Dim TheSameLayerTag() As NXOpen.Tag = Nothing
        ' TheSameLayerNum and addedCurveNum are last indexes, so -1 means the array holds nothing
        ' yet.
        Dim TheSameLayerNum As Integer = -1
        Dim addedCurveTag() As NXOpen.Tag = Nothing
        Dim addedCurveNum As Integer = -1
        Dim thisShortLength As Double
        ' Chaining tolerance: 0.0254 by default, replaced by the custom line tolerance or the
        ' modeling distance tolerance, and later lowered below the length of short candidate
        ' curves.
        Dim strokeCurveTolearnce As Double = 0.0254
        If UseCustomTolearnce = True Then
            strokeCurveTolearnce = TheLineTolearnce
        Else
            ufSess.Modl.AskDistanceTolerance(strokeCurveTolearnce)
        End If
        '-------------------------------------------------------------
        Dim curveData As New UFObj.DispProps
        Dim PickedCurveLayer As Integer = 1
        '-------------------------------------------------------------
        Try
            thisTaggedObject = Nothing
            ' Stays False unless the run gets through to the final boundary call, so an early exit
            ' or an error leaves it cleared.
            NXCAMSetup.CurveNC_manu = False
            ' The form is hidden and disabled so the NX selection dialog can be used; the Finally
            ' block shows and enables it again on every exit path, including Exit Sub.
            Me.Enabled = False : Me.Visible = False
            ' Six selection masks: lines, circles with subtype 2, splines, and conics with
            ' subtypes 2, 4 and 3. The same filter is used for every pick in the loop.
            FilterTriple(0).Type = NXOpen.UF.UFConstants.UF_line_type : FilterTriple(0).Subtype = 0 : FilterTriple(0).SolidBodySubtype = 0
            FilterTriple(1).Type = NXOpen.UF.UFConstants.UF_circle_type : FilterTriple(1).Subtype = 2 : FilterTriple(1).SolidBodySubtype = 0
            FilterTriple(2).Type = NXOpen.UF.UFConstants.UF_spline_type : FilterTriple(2).Subtype = 0 : FilterTriple(2).SolidBodySubtype = 0
            FilterTriple(3).Type = NXOpen.UF.UFConstants.UF_conic_type : FilterTriple(3).Subtype = 2 : FilterTriple(3).SolidBodySubtype = 0
            FilterTriple(4).Type = NXOpen.UF.UFConstants.UF_conic_type : FilterTriple(4).Subtype = 4 : FilterTriple(4).SolidBodySubtype = 0
            FilterTriple(5).Type = NXOpen.UF.UFConstants.UF_conic_type : FilterTriple(5).Subtype = 3 : FilterTriple(5).SolidBodySubtype = 0
            Message = "选择曲线对话框"
            Title = "串选添加开放边界"
            HighLightOpenedBoundary()
            CloseShowMessageDialog = False
            If ShowTempMessageBoolean = True And ThreadShowHasBeenStartID = False And GiveTheReCreateOperWarning = True Then
                ShowTempMessage("添加开放边界 - 单选")
                Me.Focus()
            End If
            ' Highlight the current boundary and text-link curves with flag 1 so the user can see
            ' them while picking; flag 0 removes the highlight on each exit path.
            If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then SetHighLightDefinedCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex, 1)
            If TheTextLinkCurveIndex >= 0 Then SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 1)
            NXCAMSetup.UpdateLinkToCurve = False
            TheCurrentSelectedBoundaryOpenState = True
            selectResponse = SelectSingleObj(Message, Title, IncludeFeatures, FilterTriple, thisTaggedObject)
            ' Cancelling or going back at the first pick only removes the highlights; the stored
            ' boundary is left as it was.
            If selectResponse = Selection.Response.Back Or selectResponse = Selection.Response.Cancel Then
                If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then SetHighLightDefinedCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex, 0)
                If TheTextLinkCurveIndex >= 0 Then SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
                Exit Sub
            End If
            ' Each pass handles one picked curve and then asks for the next pick, so the loop runs
            ' until the user ends the selection.
            Do While selectResponse = Selection.Response.ObjectSelected
                curveTag = thisTaggedObject.Tag
                '-------------------------------------------------------
                AskCurvePt(curveTag, 0.5, p1)
                ufSess.Obj.AskDisplayProperties(curveTag, curveData)
                PickedCurveLayer = curveData.layer
                simpleObjectArray = TheWorkPart.Layers.GetAllObjectsOnLayer(PickedCurveLayer)
                searchcurve = simpleObjectArray.Length - 1
                ' Sized for every object on the layer, then trimmed to the curves that pass the
                ' filter.
                ReDim CandidateCurveTag(searchcurve)
                Dim theAddedCurveNum As Integer = -1
                '第一步：查找相同图层的曲线
                For Ti As Integer = 0 To searchcurve
                    ufSess.Obj.AskTypeAndSubtype(simpleObjectArray(Ti).Tag, obj_type, obj_subtype)
                    If obj_type = UFConstants.UF_line_type Or _
                        obj_type = UFConstants.UF_circle_type Or _
                        obj_type = UFConstants.UF_conic_type Or obj_type = UFConstants.UF_spline_type Then
                        '-----------------------计算曲线的长度--------------------------------
                        ufSess.Curve.AskArcLength(simpleObjectArray(Ti).Tag, 0, 1, 0, thisShortLength)
                        AskCurvePt(simpleObjectArray(Ti).Tag, 0.5, p2)
                        ' A candidate must be at least the system minimum length, and its
                        ' parameter-0.5 point must lie within TheCurveStringRangeRadius of the
                        ' picked curve's point.
                        If thisShortLength >= gate.THE_USED_NX_SYSTEM_MIN_TOLEARNCE And DistOfTwoPt(p1, p2) <= TheCurveStringRangeRadius Then
                            theAddedCurveNum += 1
                            CandidateCurveTag(theAddedCurveNum) = simpleObjectArray(Ti).Tag
                            ' The tolerance is kept below each accepted curve's length, e.g. a
                            ' 0.02-long curve lowers 0.0254 to 0.019, so a gap check can never
                            ' exceed a whole curve.
                            If strokeCurveTolearnce > 0.95 * thisShortLength Then strokeCurveTolearnce = 0.95 * thisShortLength
                        End If
                    End If
                Next
                ' With no candidate curve the handler exits at once. Curves collected from earlier
                ' picks are not merged, and the Finally block still restores the form.
                If theAddedCurveNum >= 0 Then
                    ReDim Preserve CandidateCurveTag(theAddedCurveNum)
                Else
                    Exit Sub
                End If
                addedCurveNum = -1
                ' GetStringsCurve chains candidates starting from curveTag within the tolerance.
                ' It reports the chain in addedCurveTag with its last index in addedCurveNum, and
                ' it also receives the curves collected so far.
                Call GetStringsCurve(CandidateCurveTag, theAddedCurveNum, strokeCurveTolearnce, curveTag, False, TheSameLayerTag, TheSameLayerNum, addedCurveTag, addedCurveNum)
                ' A result of -2 ends picking early, but unlike Back or Cancel it still goes on to
                ' merge the curves collected so far.
                If addedCurveNum = -2 Then
                    ufSess.Disp.SetHighlight(curveTag, UFConstants.UF_DISP_UNHIGHLIGHT)
                    Exit Do
                ElseIf addedCurveNum >= 0 Then
                    ' Each successful pick gets the next sequence number, written below as a user
                    ' attribute on every curve of that chain.
                    LocalManuIndexNum += 1
                    Call SetHighLightDefinedCurve(addedCurveTag, addedCurveNum, 1)
                    If TheSameLayerNum >= 0 Then
                        ' Grows the array to hold both lists, e.g. TheSameLayerNum 4 (five curves)
                        ' plus addedCurveNum 2 (three curves) gives upper bound 7, room for eight.
                        ReDim Preserve TheSameLayerTag(TheSameLayerNum + addedCurveNum + 1)
                    Else
                        ReDim TheSameLayerTag(addedCurveNum)
                    End If
                    TheAttribInfo.Title = "TheManuSelectIndexNum_SELBELIX"
                    For i = 0 To addedCurveNum
                        TheSameLayerNum += 1
                        TheSameLayerTag(TheSameLayerNum) = addedCurveTag(i)
                        TheAttribInfo.StringValue = LocalManuIndexNum.ToString
                        NXObjectManager.Get(addedCurveTag(i)).SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
                    Next
                End If
                '------------------------------------------------------------------
                selectResponse = SelectSingleObj(Message, Title, IncludeFeatures, FilterTriple, thisTaggedObject)
                '-------------------------------------------------------------------------------
            Loop
            ' Back or Cancel after some picks discards this session's chains. Their highlight and
            ' the boundary highlight are removed and the stored boundary is not changed.
            If selectResponse = Selection.Response.Back Or selectResponse = Selection.Response.Cancel Then
                If TheTextLinkCurveIndex >= 0 Then SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
                SetHighLightDefinedCurve(TheSameLayerTag, TheSameLayerNum, 0)
                If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then SetHighLightDefinedCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex, 0)
                Exit Sub
            End If
            '----------------------------------------------------------------------------
            If TheSameLayerNum >= 0 Then
                ReDim Preserve TheSameLayerTag(TheSameLayerNum)
                If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then
                    ReDim Preserve TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + TheSameLayerNum + 1)
                Else
                    TheMixedBoundaryClosedAndOpenedCurveIndex = -1
                    ReDim TheMixedBoundaryClosedAndOpenedCurveTag(TheSameLayerNum)
                End If
                Dim TheTheSameLayerCurveNum As Integer = -1
                For ti = 0 To TheSameLayerNum
                    ' Curves already in the boundary list are skipped, so picking the same string
                    ' twice does not duplicate tags.
                    If FoundCurveInMyselfTag(TheSameLayerTag(ti), TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex) = False Then
                        TheTheSameLayerCurveNum += 1
                        TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + TheTheSameLayerCurveNum + 1) = TheSameLayerTag(ti)
                    End If
                Next
                If TheTextLinkCurveIndex >= 0 Then SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
                If TheMixedBoundaryClosedAndOpenedCurveIndex >= 0 Then SetHighLightDefinedCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex, 0)
                ' Trim to the real size and move the last index past the newly appended curves.
                ReDim Preserve TheMixedBoundaryClosedAndOpenedCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + TheTheSameLayerCurveNum + 1)
                TheMixedBoundaryClosedAndOpenedCurveIndex = TheMixedBoundaryClosedAndOpenedCurveIndex + TheTheSameLayerCurveNum + 1
            End If
            '-------------------------------------------------------------------------------
            SetHighLightDefinedCurve(TheMixedBoundaryClosedAndOpenedCurveTag, TheMixedBoundaryClosedAndOpenedCurveIndex, 0)
            If TheTextLinkCurveIndex >= 0 Then SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
            '---------------------------------------------------------------------
            '重新排列曲线集
            '---------------------------------------------------------------------
            Dim thisCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + TheTextLinkCurveIndex + 1) As NXOpen.Tag
            ' Boundary curves go first and text-link curves follow them, in that order.
            Dim ThisManuCrvNum As Integer = -1
            For Ti = 0 To TheMixedBoundaryClosedAndOpenedCurveIndex
                ThisManuCrvNum += 1
                thisCurveTag(ThisManuCrvNum) = TheMixedBoundaryClosedAndOpenedCurveTag(Ti)
            Next
            For Ti = 0 To TheTextLinkCurveIndex
                ThisManuCrvNum += 1
                thisCurveTag(ThisManuCrvNum) = TheTextLinkCurveTag(Ti)
            Next
            ' Rebuild the boundary from the combined list, using ThisManuCrvNum as its last index.
            Call Set_Close_Opened_BoundaryByGivenCurveTag(thisCurveTag, ThisManuCrvNum, True)
            NXCAMSetup.CurveNC_manu = True
        Catch ex As Exception
            ' Any error is shown as text; CurveNC_manu stays False and the Finally block restores
            ' the form.
            MsgBox(ex.ToString)
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True : Me.Focus() : Me.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the boundary with a fresh multi-selection instead of appending to it. When nothing
    ''' is selected, only the text-link curves are passed on to the boundary.
    ''' </summary>
    Private Sub BtnSelectOpenCurve_Click(sender As Object, e As EventArgs) Handles BtnSelectOpenCurve.Click
        Dim includeFeatures As Boolean = False
        Dim FilterTriple() As Selection.MaskTriple
        Dim freshNCNum As Integer
        Dim message As String
        NXCAMSetup.CurveNC_manu = False
        Me.Enabled = False : Me.Visible = False
        '------------------------------------------------------------------------------
        If RdbDrillOper.Checked Then
            ReDim FilterTriple(1)
            FilterTriple(0).Type = 2 : FilterTriple(0).Subtype = 0 : FilterTriple(0).SolidBodySubtype = 0
            FilterTriple(1).Type = NXOpen.UF.UFConstants.UF_circle_type : FilterTriple(1).Subtype = 2 : FilterTriple(1).SolidBodySubtype = 0
            message = "选择钻孔点或者圆弧"
        Else
            ReDim FilterTriple(5)
            FilterTriple(0).Type = NXOpen.UF.UFConstants.UF_line_type : FilterTriple(0).Subtype = 0 : FilterTriple(0).SolidBodySubtype = 0
            FilterTriple(1).Type = NXOpen.UF.UFConstants.UF_circle_type : FilterTriple(1).Subtype = 2 : FilterTriple(1).SolidBodySubtype = 0
            FilterTriple(2).Type = NXOpen.UF.UFConstants.UF_spline_type : FilterTriple(2).Subtype = 0 : FilterTriple(2).SolidBodySubtype = 0
            FilterTriple(3).Type = NXOpen.UF.UFConstants.UF_conic_type : FilterTriple(3).Subtype = 2 : FilterTriple(3).SolidBodySubtype = 0
            FilterTriple(4).Type = NXOpen.UF.UFConstants.UF_conic_type : FilterTriple(4).Subtype = 4 : FilterTriple(4).SolidBodySubtype = 0
            FilterTriple(5).Type = NXOpen.UF.UFConstants.UF_conic_type : FilterTriple(5).Subtype = 3 : FilterTriple(5).SolidBodySubtype = 0
            message = "选择驱动曲线"
        End If
        Try
            ' Clears all earlier highlights and curve counters before selecting, so nothing from
            ' the previous boundary carries over.
            UnHighLightLastCurve()
            UnHighLightClosedBoundary()
            UnHighLightOpenedBoundary()
            ugCurveNum = -1
            TheSingleOpenCurveIndex = -1
            TheMixedBoundaryClosedAndOpenedCurveIndex = -1
            ' Empties the ten text boxes on the main form before the new selection.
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
            CloseShowMessageDialog = False
            NXCAMSetup.UpdateLinkToCurve = False
            If ShowTempMessageBoolean = True And ThreadShowHasBeenStartID = False And GiveTheReCreateOperWarning = True Then
                ShowTempMessage("选择开放边界 - 多选")
                Me.Focus()
            End If
            TheCurrentSelectedBoundaryOpenState = True
            Call UnHighLightOpenedBoundary()
            If TheTextLinkCurveIndex >= 0 Then SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 1)
            ' On a successful selection the boundary list is rebuilt from the chosen objects in
            ' selection order. Otherwise its index stays at the -1 set above.
            If SelectNXObjects(message, includeFeatures, FilterTriple, ThisLocalNcObject) Then
                ThisLocalNcObjNum = ThisLocalNcObject.Length - 1
                TheMixedBoundaryClosedAndOpenedCurveIndex = ThisLocalNcObjNum
                ReDim TheMixedBoundaryClosedAndOpenedCurveTag(ThisLocalNcObjNum)
                For i = 0 To ThisLocalNcObjNum
                    TheMixedBoundaryClosedAndOpenedCurveTag(i) = ThisLocalNcObject(i).Tag
                Next
            End If
            If TheTextLinkCurveIndex >= 0 Then SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
            '---------------------------------------------------------------------
            '重新排列曲线集
            '---------------------------------------------------------------------
            Dim thisCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + TheTextLinkCurveIndex + 1) As NXOpen.Tag
            freshNCNum = -1
            For i = 0 To TheMixedBoundaryClosedAndOpenedCurveIndex
                freshNCNum += 1
                thisCurveTag(freshNCNum) = TheMixedBoundaryClosedAndOpenedCurveTag(i)
            Next
            For i = 0 To TheTextLinkCurveIndex
                freshNCNum += 1
                thisCurveTag(freshNCNum) = TheTextLinkCurveTag(i)
            Next
            ' Rebuild the boundary from the combined list, using freshNCNum as its last index.
            Call Set_Close_Opened_BoundaryByGivenCurveTag(thisCurveTag, freshNCNum, True)
            NXCAMSetup.CurveNC_manu = True
            CloseShowMessageDialog = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True : Me.Focus() : Me.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new closed boundary from a box selection of curves. Curves shorter than the system
    ''' minimum are dropped, and the rest are passed with the text-link curves to
    ''' SetCloseBoubdary_All.
    ''' </summary>
    Private Sub BtnSelectAllClosedBoundary_Click(sender As Object, e As EventArgs) Handles BtnSelectAllClosedBoundary.Click
        Dim includeFeatures As Boolean = False
        Dim FilterTriple(5) As Selection.MaskTriple
        '--------------------------------------------------------
        Dim SelectedCurveTag As NXOpen.Tag
        Dim thisShortLength As Double
        Dim arraynum As Integer = -1
        ' Default distance tolerance; it is replaced below by the custom or modeling tolerance and
        ' then kept under the shortest kept curve.
        Dim strokeCurveTolearnce As Double = 0.0254
        Dim strokeCurveAngle As Double = 0.5
        '--------------------------------------------------------
        Try
            NXCAMSetup.CurveNC_manu = False
            Me.Enabled = False : Me.Visible = False
            FilterTriple(0).Type = NXOpen.UF.UFConstants.UF_line_type : FilterTriple(0).Subtype = 0 : FilterTriple(0).SolidBodySubtype = 0
            FilterTriple(1).Type = NXOpen.UF.UFConstants.UF_circle_type : FilterTriple(1).Subtype = 2 : FilterTriple(1).SolidBodySubtype = 0
            FilterTriple(2).Type = NXOpen.UF.UFConstants.UF_spline_type : FilterTriple(2).Subtype = 0 : FilterTriple(2).SolidBodySubtype = 0
            FilterTriple(3).Type = NXOpen.UF.UFConstants.UF_conic_type : FilterTriple(3).Subtype = 2 : FilterTriple(3).SolidBodySubtype = 0
            FilterTriple(4).Type = NXOpen.UF.UFConstants.UF_conic_type : FilterTriple(4).Subtype = 4 : FilterTriple(4).SolidBodySubtype = 0
            FilterTriple(5).Type = NXOpen.UF.UFConstants.UF_conic_type : FilterTriple(5).Subtype = 3 : FilterTriple(5).SolidBodySubtype = 0
            '-------------------------------------------------------------------------------------------------------
            UnHighLightLastCurve()
            UnHighLightClosedBoundary()
            UnHighLightOpenedBoundary()
            ugCurveNum = -1
            TheSingleOpenCurveIndex = -1
            TheMixedBoundaryClosedAndOpenedCurveIndex = -1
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
            NXCAMSetup.UpdateLinkToCurve = False
            '------------------------------------
            CloseShowMessageDialog = False
            ' False marks the current selection as a closed boundary, while the string and
            ' open-curve handlers set True.
            TheCurrentSelectedBoundaryOpenState = False
            '-----------------------------------
            ThisLocalNcObjNum = -1
            OutDriveCurve = Nothing
            InDriveCurve = Nothing
            '-----------------------------------
            CloseShowMessageDialog = False
            If ShowTempMessageBoolean = True And ThreadShowHasBeenStartID = False And GiveTheReCreateOperWarning = True Then
                ShowTempMessage("框选封闭边界 - 全新选择")
                Me.Focus()
            End If
            ' The custom line and angle tolerances take over when enabled; otherwise both are read
            ' from the modeling tolerances.
            If UseCustomTolearnce = True Then
                strokeCurveTolearnce = TheLineTolearnce
                strokeCurveAngle = TheAngleTolearnce
            Else
                ufSess.Modl.AskDistanceTolerance(strokeCurveTolearnce)
                ufSess.Modl.AskAngleTolerance(strokeCurveAngle)
            End If
            If TheTextLinkCurveIndex >= 0 Then SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 1)
            TheMixedBoundaryClosedAndOpenedCurveIndex = -1
            ' The selection array starts at the largest possible size and is filled only with
            ' curves long enough to keep.
            If SelectNXObjects("框选封闭轮廓曲线 - 全新选择", includeFeatures, FilterTriple, ThisLocalNcObject) = True Then
                Dim selectedObjNum As Integer = ThisLocalNcObject.Length - 1
                ReDim TheMixedBoundaryClosedAndOpenedCurveTag(selectedObjNum)
                arraynum = -1
                For i As Integer = 0 To selectedObjNum
                    SelectedCurveTag = ThisLocalNcObject(i).Tag
                    ufSess.Curve.AskArcLength(SelectedCurveTag, 0, 1, 0, thisShortLength)
                    ' Curves below the system minimum length are skipped. Each kept curve lowers
                    ' the tolerance to 95% of its length when needed, e.g. length 0.01 gives
                    ' 0.0095.
                    If thisShortLength >= gate.THE_USED_NX_SYSTEM_MIN_TOLEARNCE Then
                        If strokeCurveTolearnce > 0.95 * thisShortLength Then strokeCurveTolearnce = 0.95 * thisShortLength
                        arraynum += 1
                        TheMixedBoundaryClosedAndOpenedCurveTag(arraynum) = SelectedCurveTag
                    End If
                Next
                ' Trims to the kept curves. If none were kept, arraynum is -1, the list becomes
                ' empty and only text-link curves go on.
                ReDim Preserve TheMixedBoundaryClosedAndOpenedCurveTag(arraynum)
                TheMixedBoundaryClosedAndOpenedCurveIndex = arraynum
                If TheTextLinkCurveIndex >= 0 Then SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
                ' Combined array: kept boundary curves first, then text-link curves.
                Dim thisCurveTag(TheMixedBoundaryClosedAndOpenedCurveIndex + TheTextLinkCurveIndex + 1) As NXOpen.Tag
                arraynum = -1
                For i = 0 To TheMixedBoundaryClosedAndOpenedCurveIndex
                    arraynum += 1
                    thisCurveTag(arraynum) = TheMixedBoundaryClosedAndOpenedCurveTag(i)
                Next
                For i = 0 To TheTextLinkCurveIndex
                    arraynum += 1
                    thisCurveTag(arraynum) = TheTextLinkCurveTag(i)
                Next
                ' Builds the closed boundary from the combined list, with the adjusted tolerance,
                ' MaxSplineDivAngleOfCurve and the operation name typed in TextBox_Oper.
                Call SetCloseBoubdary_All(thisCurveTag, arraynum, strokeCurveTolearnce, MaxSplineDivAngleOfCurve, TextBox_Oper.Text)
            ElseIf TheTextLinkCurveIndex >= 0 Then
                SetHighLightDefinedCurve(TheTextLinkCurveTag, TheTextLinkCurveIndex, 0)
                Dim thisCurveTag(TheTextLinkCurveIndex) As NXOpen.Tag
                arraynum = -1
                For ti = 0 To TheTextLinkCurveIndex
                    arraynum += 1
                    thisCurveTag(arraynum) = TheTextLinkCurveTag(ti)
                Next
                Call SetCloseBoubdary_All(thisCurveTag, arraynum, strokeCurveTolearnce, MaxSplineDivAngleOfCurve, TextBox_Oper.Text)
            End If
            ' Reached only when the selection and boundary steps finish without an exception.
            NXCAMSetup.CurveNC_manu = True
            CloseShowMessageDialog = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True : Me.Focus() : Me.Enabled = True
        End Try
    End Sub
End Class
