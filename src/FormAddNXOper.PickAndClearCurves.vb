' Lets the user add picked curves to the outer and inner boundary lists and remove box-selected
' curves from the mixed open/closed boundary list, recoloring and renaming each curve in the part
' as it changes state. Both add handlers hide the form and call SelectSingleObj repeatedly until
' Cancel, Back or Ok. They append new picks to OutDriveCurve or InDriveCurve and pull the same tag
' out of the opposite list, so no tag sits in both. A curve's color at its first pick is saved as
' a string user attribute titled THIS_ATTRIB_TITLE; later picks and removals read it back to
' recover that color. The clear handlers rebuild a combined tag array and pass it to
' Set_Close_Opened_BoundaryByGivenCurveTag, and CancelShortCurve filters OpenDriveCurve by arc
' length into CamDriveCurveTag.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Selection

Partial Public Class FormAddNXOper
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Linear search for a tag in a drive-curve array, stopping at the first match; a Nothing array
    ''' yields False. The add handlers use it to ignore a curve already in the list being built.
    ''' </summary>
    Private Function FoundCurveInMyself(ByRef ThisCurveTag As Tag, ByRef ThisCurveTagGroup() As DriveCurve_Structure) As Boolean
        FoundCurveInMyself = False
        If ThisCurveTagGroup IsNot Nothing Then
            For I1 As Integer = 0 To ThisCurveTagGroup.Length - 1
                If ThisCurveTag = ThisCurveTagGroup(I1).CurveTag Then
                    FoundCurveInMyself = True
                    Exit For
                End If
            Next
        End If
    End Function
    ''' <summary>
    ''' Removes the first entry whose tag matches, treating ThisIndex as the last valid index rather
    ''' than the array length. The array is not resized here: the caller must ReDim Preserve to the
    ''' returned ThisIndex afterwards. The curve's color and name are left as they are, because the
    ''' caller has just recolored it for the other list.
    ''' </summary>
    Private Sub DeleteFoundCurveInOther(ByRef ThisCurveTag As Tag, ByRef ThisCurveTagGroup() As DriveCurve_Structure, ByRef ThisIndex As Integer)
        If ThisIndex >= 0 Then
            For I1 As Integer = 0 To ThisIndex
                If ThisCurveTag = ThisCurveTagGroup(I1).CurveTag Then
                    ' A single-entry list becomes Nothing with index -1; the caller's ReDim
                    ' Preserve to -1 then leaves an empty, non-Nothing array.
                    If ThisIndex = 0 Then
                        ThisCurveTagGroup = Nothing
                        ThisCurveTagGroup = Nothing
                        ThisIndex = -1
                    Else
                        ' Order is not kept: the last entry and the matched slot go to
                        ' CopyToDriveCurveStruct, and dropping the index by one discards the old
                        ' last slot. Example: tags A,B,C with index 2 and B matched gives A,C with
                        ' index 1.
                        CopyToDriveCurveStruct(ThisCurveTagGroup(ThisIndex), ThisCurveTagGroup(I1))
                        ThisIndex = ThisIndex - 1
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Takes a drive curve out of a drive-curve list and gives the curve back the color and font
    ''' stored in its entry's DisplayProps. Unlike DeleteFoundCurveInOther, it shrinks the array
    ''' itself.
    ''' </summary>
    Private Sub RemoveFoundCurveInGroup(ByRef ThisCurveTag As Tag, ByRef ThisCurveTagGroup() As DriveCurve_Structure)
        If ThisCurveTagGroup IsNot Nothing Then
            Dim Findex As Integer = ThisCurveTagGroup.Length - 1
            For I1 As Integer = 0 To Findex
                If ThisCurveTag = ThisCurveTagGroup(I1).CurveTag Then
                    ufSess.Obj.SetColor(ThisCurveTag, ThisCurveTagGroup(I1).DisplayProps.color)
                    ufSess.Obj.SetFont(ThisCurveTag, ThisCurveTagGroup(I1).DisplayProps.font)
                    ' Same swap-with-last removal as DeleteFoundCurveInOther, except here the
                    ' ReDim Preserve happens inside the method. A single-entry list becomes
                    ' Nothing rather than empty.
                    If Findex = 0 Then
                        ThisCurveTagGroup = Nothing
                        ThisCurveTagGroup = Nothing
                    Else
                        CopyToDriveCurveStruct(ThisCurveTagGroup(Findex), ThisCurveTagGroup(I1))
                        ReDim Preserve ThisCurveTagGroup(Findex - 1)
                        Findex = Findex - 1
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Overload for plain tag arrays, used by both clear handlers. It removes the first live
    ''' matching tag and restores its color from the saved attribute instead of from a stored
    ''' structure.
    ''' </summary>
    Private Sub RemoveFoundCurveInGroup(ByRef ThisCurveTag As Tag, ByRef ThisExistCurveTag() As Tag)
        Dim Findex As Integer
        Dim I1 As Integer
        Dim TheCurrentLayer As Integer = 1
        If ThisExistCurveTag IsNot Nothing Then
            Findex = ThisExistCurveTag.Length - 1
            Dim TheCurvePoint As NXObject
            For I1 = 0 To Findex
                ' Tags whose objects are no longer alive are skipped. They are never matched, so
                ' they stay in the array.
                If ufSess.Obj.AskStatus(ThisExistCurveTag(I1)) = UFConstants.UF_OBJ_ALIVE Then
                    If ThisCurveTag = ThisExistCurveTag(I1) Then
                        TheCurvePoint = NXObjectManager.Get(ThisExistCurveTag(I1))
                        If TheCurvePoint.HasUserAttribute(THIS_ATTRIB_TITLE, NXObject.AttributeType.String, -1) Then
                            ' The attribute string is implicitly converted to Integer here, so a
                            ' non-numeric value throws and aborts the removal. The variable then
                            ' holds the color to apply.
                            TheCurrentLayer = TheCurvePoint.GetUserAttribute(THIS_ATTRIB_TITLE, NXObject.AttributeType.String, -1).StringValue
                            ' Clamping keeps the value inside 1..216 before it is used as a color.
                            ' For example, "0" becomes 1 and "300" becomes 216. A curve without
                            ' the attribute keeps its current color.
                            If TheCurrentLayer < 1 Then TheCurrentLayer = 1
                            If TheCurrentLayer > 216 Then TheCurrentLayer = 216
                            ufSess.Obj.SetColor(ThisCurveTag, TheCurrentLayer)
                        End If
                        If Findex = 0 Then
                            ThisExistCurveTag = Nothing
                            ThisExistCurveTag = Nothing
                        Else
                            ' Order is not kept: the last tag overwrites the matched slot and the
                            ' array shrinks by one.
                            ThisExistCurveTag(I1) = ThisExistCurveTag(Findex)
                            Findex = Findex - 1
                            ReDim Preserve ThisExistCurveTag(Findex)
                        End If
                        Exit For
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Interactive single-pick loop that builds the outer boundary list OutDriveCurve. The form
    ''' stays hidden and disabled until the user ends selection with Cancel, Back or Ok.
    ''' </summary>
    Private Sub BtnSelectOutCurve_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelectOutCurve.Click
        Dim KeepSelectionSticky As Boolean = False
        ' Six filters: lines, circles, splines, and three conic subtypes. Points are not included.
        Dim CurveMask(5) As MaskTriple

        Dim DirectSelectObj As TaggedObject
        Dim TheAttributeObj As NXObject = Nothing

        Try
            DirectSelectObj = Nothing
            ' CurveNC_manu stays False while picking. It is set back to True only when the loop
            ' ends normally, so an exception leaves it False.
            NXCAMSetup.CurveNC_manu = False
            Me.Enabled = False
            Me.Visible = False
            CurveMask(0).Type = UFConstants.UF_line_type
            CurveMask(0).Subtype = 0
            CurveMask(0).SolidBodySubtype = 0
            CurveMask(1).Type = UFConstants.UF_circle_type
            CurveMask(1).Subtype = 2
            CurveMask(1).SolidBodySubtype = 0
            CurveMask(2).Type = UFConstants.UF_spline_type
            CurveMask(2).Subtype = 0
            CurveMask(2).SolidBodySubtype = 0
            CurveMask(3).Type = UFConstants.UF_conic_type
            CurveMask(3).Subtype = 2
            CurveMask(3).SolidBodySubtype = 0
            CurveMask(4).Type = UFConstants.UF_conic_type
            CurveMask(4).Subtype = 4
            CurveMask(4).SolidBodySubtype = 0
            CurveMask(5).Type = UFConstants.UF_conic_type
            CurveMask(5).Subtype = 3
            CurveMask(5).SolidBodySubtype = 0
            NXCAMSetup.UpdateLinkToCurve = False
            Call HighLightClosedBoundary()
            CloseShowMessageDialog = False
            If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False And GiveTheReCreateOperWarning = True Then
                ShowTempMessage("添加外边界 - 单选")
                Me.Focus()
            End If
            TheCurrentSelectedBoundaryOpenState = False

            ' The response and DirectSelectObj both come from SelectSingleObj; every path through
            ' the loop calls it again before the condition is rechecked.
            Dim SelectAction As Response = SelectSingleObj("选择曲线对话框", "添加外边界", KeepSelectionSticky, CurveMask, DirectSelectObj)
            Dim findex As Integer
            If OutDriveCurve Is Nothing Then
                findex = -1
            Else
                findex = OutDriveCurve.Length - 1
            End If
            TheAttribInfo.Title = THIS_ATTRIB_TITLE

            ' Only ObjectSelected adds a curve. Any other response that is not Cancel, Back or Ok
            ' simply re-prompts.
            Do While SelectAction <> Selection.Response.Cancel AndAlso SelectAction <> Selection.Response.Back AndAlso SelectAction <> Selection.Response.Ok
                If SelectAction = Selection.Response.ObjectSelected Then
                    ' While findex is -1 the list is empty, so the duplicate check is not needed.
                    ' Re-picking a curve already in OutDriveCurve just prompts again.
                    If findex >= 0 Then
                        If FoundCurveInMyself(DirectSelectObj.Tag, OutDriveCurve) Then
                            SelectAction = SelectSingleObj("选择曲线对话框", "添加外边界", KeepSelectionSticky, CurveMask, DirectSelectObj)
                            Continue Do
                        End If
                    End If
                    Dim CurrentLayer As Integer
                    TheAttributeObj = DirectSelectObj

                    ' findex is recomputed from the current array and not trusted from earlier
                    ' iterations. It becomes the new slot index after the increment.
                    If OutDriveCurve Is Nothing Then
                        findex = -1
                    Else
                        findex = OutDriveCurve.Length - 1
                    End If
                    findex = findex + 1

                    ReDim Preserve OutDriveCurve(findex)
                    OutDriveCurve(findex).CurveTag = DirectSelectObj.Tag
                    ' Records the curve's current display properties before it is recolored below,
                    ' so its color and font can be restored later.
                    ufSess.Obj.AskDisplayProperties(OutDriveCurve(findex).CurveTag, OutDriveCurve(findex).DisplayProps)
                    ' If the curve carries the attribute, it was recolored by an earlier pick, and
                    ' its current color is the boundary color. The stored color is replaced with
                    ' the saved, clamped original. Otherwise the current color is written to the
                    ' attribute as that original, with the update deferred.
                    If TheAttributeObj.HasUserAttribute(THIS_ATTRIB_TITLE, NXObject.AttributeType.String, -1) Then
                        CurrentLayer = TheAttributeObj.GetUserAttribute(THIS_ATTRIB_TITLE, NXObject.AttributeType.String, -1).StringValue
                        If CurrentLayer < 1 Then CurrentLayer = 1
                        If CurrentLayer > 216 Then CurrentLayer = 216
                        OutDriveCurve(findex).DisplayProps.color = CurrentLayer
                    Else
                        TheAttribInfo.StringValue = OutDriveCurve(findex).DisplayProps.color.ToString
                        TheAttributeObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                    End If
                    ' ProjPtNum is 1 for outer boundary entries and 2 for inner ones.
                    OutDriveCurve(findex).ProjPtNum = 1
                    OutDriveCurve(findex).SelectedColor = TheOutSideColor
                    ufSess.Obj.SetColor(OutDriveCurve(findex).CurveTag, TheOutSideColor)
                    ' A name ending in "____" keeps that suffix after renaming. CancelShortCurve
                    ' later recognizes "____" in names.
                    If CType(DirectSelectObj, NXObject).Name.EndsWith("____") Then
                        ufSess.Obj.SetName(OutDriveCurve(findex).CurveTag, TheNameOutString & "____")
                        OutDriveCurve(findex).Name = TheNameOutString & "____"
                    Else
                        ufSess.Obj.SetName(OutDriveCurve(findex).CurveTag, TheNameOutString)
                        OutDriveCurve(findex).Name = TheNameOutString
                    End If

                    ' Moving a curve to the outer list drops it from InDriveCurve. The ReDim
                    ' Preserve is needed because DeleteFoundCurveInOther only lowers Findex3 and
                    ' does not resize the array.
                    If InDriveCurve IsNot Nothing Then
                        Dim Findex3 As Integer = InDriveCurve.Length - 1
                        DeleteFoundCurveInOther(OutDriveCurve(findex).CurveTag, InDriveCurve, Findex3)
                        ReDim Preserve InDriveCurve(Findex3)
                    End If
                End If
                SelectAction = SelectSingleObj("选择曲线对话框", "添加外边界", KeepSelectionSticky, CurveMask, DirectSelectObj)
            Loop
            NXCAMSetup.CurveNC_manu = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the outer-boundary handler for InDriveCurve. It tags entries with ProjPtNum 2,
    ''' TheInSideColor and TheNameInsideString, and removes each new pick from OutDriveCurve
    ''' instead.
    ''' </summary>
    Private Sub BtnSelectInCurve_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelectInCurve.Click
        Dim KeepSelectionSticky As Boolean = False
        Dim CurveMask(5) As MaskTriple
        Dim DirectSelectObj As TaggedObject
        Dim TheAttributeObj As NXObject = Nothing

        Try
            DirectSelectObj = Nothing
            NXCAMSetup.CurveNC_manu = False
            Me.Enabled = False
            Me.Visible = False
            CurveMask(0).Type = UFConstants.UF_line_type
            CurveMask(0).Subtype = 0
            CurveMask(0).SolidBodySubtype = 0
            CurveMask(1).Type = UFConstants.UF_circle_type
            CurveMask(1).Subtype = 2
            CurveMask(1).SolidBodySubtype = 0
            CurveMask(2).Type = UFConstants.UF_spline_type
            CurveMask(2).Subtype = 0
            CurveMask(2).SolidBodySubtype = 0
            CurveMask(3).Type = UFConstants.UF_conic_type
            CurveMask(3).Subtype = 2
            CurveMask(3).SolidBodySubtype = 0
            CurveMask(4).Type = UFConstants.UF_conic_type
            CurveMask(4).Subtype = 4
            CurveMask(4).SolidBodySubtype = 0
            CurveMask(5).Type = UFConstants.UF_conic_type
            CurveMask(5).Subtype = 3
            CurveMask(5).SolidBodySubtype = 0

            Call HighLightClosedBoundary()
            NXCAMSetup.UpdateLinkToCurve = False
            CloseShowMessageDialog = False
            If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False And GiveTheReCreateOperWarning = True Then
                ShowTempMessage("添加内边界 - 单选")
                Me.Focus()
            End If
            TheCurrentSelectedBoundaryOpenState = False

            Dim SelectAction As Response = SelectSingleObj("选择曲线对话框", "添加内边界", KeepSelectionSticky, CurveMask, DirectSelectObj)
            Dim findex As Integer
            If InDriveCurve Is Nothing Then
                findex = -1
            Else
                findex = InDriveCurve.Length - 1
            End If
            TheAttribInfo.Title = THIS_ATTRIB_TITLE

            Do While SelectAction <> Selection.Response.Cancel AndAlso SelectAction <> Selection.Response.Back AndAlso SelectAction <> Selection.Response.Ok
                If SelectAction = Selection.Response.ObjectSelected Then
                    If findex >= 0 Then
                        ' Re-picking a curve already in InDriveCurve only prompts again; nothing
                        ' in the list changes.
                        If FoundCurveInMyself(DirectSelectObj.Tag, InDriveCurve) Then
                            SelectAction = SelectSingleObj("选择曲线对话框", "添加内边界", KeepSelectionSticky, CurveMask, DirectSelectObj)
                            Continue Do
                        End If
                    End If

                    Dim CurrentLayer As Integer
                    TheAttributeObj = DirectSelectObj

                    If InDriveCurve Is Nothing Then
                        findex = -1
                    Else
                        findex = InDriveCurve.Length - 1
                    End If
                    findex = findex + 1
                    ReDim Preserve InDriveCurve(findex)
                    InDriveCurve(findex).CurveTag = DirectSelectObj.Tag
                    ' Captures the curve's properties before the inner color is applied. A saved
                    ' attribute, if present, then supplies the original color instead.
                    ufSess.Obj.AskDisplayProperties(InDriveCurve(findex).CurveTag, InDriveCurve(findex).DisplayProps)
                    If TheAttributeObj.HasUserAttribute(THIS_ATTRIB_TITLE, NXObject.AttributeType.String, -1) Then
                        CurrentLayer = TheAttributeObj.GetUserAttribute(THIS_ATTRIB_TITLE, NXObject.AttributeType.String, -1).StringValue
                        If CurrentLayer < 1 Then CurrentLayer = 1
                        If CurrentLayer > 216 Then CurrentLayer = 216
                        InDriveCurve(findex).DisplayProps.color = CurrentLayer
                    Else
                        TheAttribInfo.StringValue = InDriveCurve(findex).DisplayProps.color.ToString
                        TheAttributeObj.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Later)
                    End If
                    InDriveCurve(findex).ProjPtNum = 2
                    InDriveCurve(findex).SelectedColor = TheInSideColor
                    ufSess.Obj.SetColor(InDriveCurve(findex).CurveTag, TheInSideColor)
                    If CType(DirectSelectObj, NXObject).Name.EndsWith("____") Then
                        ufSess.Obj.SetName(InDriveCurve(findex).CurveTag, TheNameInsideString & "____")
                        InDriveCurve(findex).Name = TheNameInsideString & "____"
                    Else
                        ufSess.Obj.SetName(InDriveCurve(findex).CurveTag, TheNameInsideString)
                        InDriveCurve(findex).Name = TheNameInsideString
                    End If

                    ' Keeps the lists exclusive. A curve that was outer becomes inner only, and
                    ' OutDriveCurve is resized to the index returned by DeleteFoundCurveInOther.
                    If OutDriveCurve IsNot Nothing Then
                        Dim Findex2 As Integer = OutDriveCurve.Length - 1
                        DeleteFoundCurveInOther(InDriveCurve(findex).CurveTag, OutDriveCurve, Findex2)
                        ReDim Preserve OutDriveCurve(Findex2)
                    End If
                End If
                SelectAction = SelectSingleObj("选择曲线对话框", "添加内边界", KeepSelectionSticky, CurveMask, DirectSelectObj)
            Loop
            NXCAMSetup.CurveNC_manu = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Box-selects curves and points and removes them from TheMixedBoundaryClosedAndOpenedCurveTag.
    ''' Each removed curve gets its saved color back, then the remaining tags and the text-link tags
    ''' are passed to Set_Close_Opened_BoundaryByGivenCurveTag.
    ''' </summary>
    Private Sub BtnClearSelectOpenCurve_Click(sender As System.Object, e As System.EventArgs) Handles BtnClearSelectOpenCurve.Click
        Dim KeepSelectionSticky As Boolean = False
        ' Seven filters: the six curve filters used elsewhere plus points, which only this handler
        ' accepts.
        Dim CurveMask(6) As MaskTriple

        Try
            Dim selectobj() As NXObject = Nothing
            NXCAMSetup.CurveNC_manu = False
            Me.Enabled = False
            Me.Visible = False
            CurveMask(0).Type = UFConstants.UF_line_type
            CurveMask(0).Subtype = 0
            CurveMask(0).SolidBodySubtype = 0
            CurveMask(1).Type = UFConstants.UF_circle_type
            CurveMask(1).Subtype = 2
            CurveMask(1).SolidBodySubtype = 0
            CurveMask(2).Type = UFConstants.UF_spline_type
            CurveMask(2).Subtype = 0
            CurveMask(2).SolidBodySubtype = 0
            CurveMask(3).Type = UFConstants.UF_conic_type
            CurveMask(3).Subtype = 2
            CurveMask(3).SolidBodySubtype = 0
            CurveMask(4).Type = UFConstants.UF_conic_type
            CurveMask(4).Subtype = 4
            CurveMask(4).SolidBodySubtype = 0
            CurveMask(5).Type = UFConstants.UF_conic_type
            CurveMask(5).Subtype = 3
            CurveMask(5).SolidBodySubtype = 0

            CurveMask(6).Type = UFConstants.UF_point_type
            CurveMask(6).Subtype = 0
            CurveMask(6).SolidBodySubtype = 0

            CloseShowMessageDialog = False
            If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False And GiveTheReCreateOperWarning = True Then
                ShowTempMessage("移除开放边界 - 框选")
                Me.Focus()
            End If

            ' In this handler CurveNC_manu is set back to True before selection, not after it as
            ' in the other three handlers.
            NXCAMSetup.CurveNC_manu = True
            NXCAMSetup.UpdateLinkToCurve = False
            ' TheCurrentSelectedBoundaryOpenState is True only in this handler; the other three
            ' set it to False.
            TheCurrentSelectedBoundaryOpenState = True

            ' Nothing is changed if SelectNXObjects returns False.
            If SelectNXObjects("选择要移除的开放边界", KeepSelectionSticky, CurveMask, selectobj) Then
                ' Each selected tag is looked up separately. Selected objects that are not in the
                ' list, or whose objects are no longer alive, are left alone.
                For IIII = 0 To selectobj.Length - 1
                    Call RemoveFoundCurveInGroup(selectobj(IIII).Tag, TheMixedBoundaryClosedAndOpenedCurveTag)
                Next

                ' Recomputes the last-index field from the array after removals; -1 means the list
                ' is empty or Nothing.
                Try
                    If TheMixedBoundaryClosedAndOpenedCurveTag Is Nothing Then
                        TheMixedBoundaryClosedAndOpenedCurveIndex = -1
                    Else
                        TheMixedBoundaryClosedAndOpenedCurveIndex = TheMixedBoundaryClosedAndOpenedCurveTag.Length - 1
                    End If
                Catch ex As Exception
                    TheMixedBoundaryClosedAndOpenedCurveIndex = -1
                End Try

                ' The upper bound is the sum of both last indices plus one, so the array holds
                ' exactly both lists. Example: 3 mixed tags (index 2) and 2 text-link tags (index
                ' 1) give bound 4, which is five slots. If both lists are empty the bound is -1,
                ' giving an empty array.
                Dim TheMixedBoundaryClosedAndOpenedCurveTag2(TheMixedBoundaryClosedAndOpenedCurveIndex + TheTextLinkCurveIndex + 1) As Tag
                Dim TheMixedBoundaryClosedAndOpenedCurveIndex2 As Integer = -1
                For IIII = 0 To TheMixedBoundaryClosedAndOpenedCurveIndex
                    TheMixedBoundaryClosedAndOpenedCurveIndex2 = TheMixedBoundaryClosedAndOpenedCurveIndex2 + 1
                    TheMixedBoundaryClosedAndOpenedCurveTag2(TheMixedBoundaryClosedAndOpenedCurveIndex2) = TheMixedBoundaryClosedAndOpenedCurveTag(IIII)
                Next

                ' Text-link tags are appended after the remaining mixed tags. The loop relies on
                ' TheTextLinkCurveIndex being a valid last index of TheTextLinkCurveTag.
                For IIII = 0 To TheTextLinkCurveIndex
                    TheMixedBoundaryClosedAndOpenedCurveIndex2 = TheMixedBoundaryClosedAndOpenedCurveIndex2 + 1
                    TheMixedBoundaryClosedAndOpenedCurveTag2(TheMixedBoundaryClosedAndOpenedCurveIndex2) = TheTextLinkCurveTag(IIII)
                Next

                ' Passes the last filled index, not the count, along with True.
                Call Set_Close_Opened_BoundaryByGivenCurveTag(TheMixedBoundaryClosedAndOpenedCurveTag2, TheMixedBoundaryClosedAndOpenedCurveIndex2, True)

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the open-boundary clear handler, but with the six curve filters only, no
    ''' points, and an open state of False.
    ''' </summary>
    Private Sub BtnClearClosedCurve_Click(sender As System.Object, e As System.EventArgs) Handles BtnClearClosedCurve.Click
        Dim KeepSelectionSticky As Boolean = False
        Dim CurveMask(5) As MaskTriple

        Try
            Dim selectobj() As NXObject = Nothing
            NXCAMSetup.CurveNC_manu = False
            Me.Enabled = False
            Me.Visible = False
            CurveMask(0).Type = UFConstants.UF_line_type
            CurveMask(0).Subtype = 0
            CurveMask(0).SolidBodySubtype = 0
            CurveMask(1).Type = UFConstants.UF_circle_type
            CurveMask(1).Subtype = 2
            CurveMask(1).SolidBodySubtype = 0
            CurveMask(2).Type = UFConstants.UF_spline_type
            CurveMask(2).Subtype = 0
            CurveMask(2).SolidBodySubtype = 0
            CurveMask(3).Type = UFConstants.UF_conic_type
            CurveMask(3).Subtype = 2
            CurveMask(3).SolidBodySubtype = 0
            CurveMask(4).Type = UFConstants.UF_conic_type
            CurveMask(4).Subtype = 4
            CurveMask(4).SolidBodySubtype = 0
            CurveMask(5).Type = UFConstants.UF_conic_type
            CurveMask(5).Subtype = 3
            CurveMask(5).SolidBodySubtype = 0

            CloseShowMessageDialog = False
            If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False And GiveTheReCreateOperWarning = True Then
                ShowTempMessage("移除封闭边界 - 框选")
                Me.Focus()
            End If
            NXCAMSetup.UpdateLinkToCurve = False
            TheCurrentSelectedBoundaryOpenState = False

            ' Each box-selected curve found in the mixed list is removed and gets its saved
            ' attribute color back before the combined array is rebuilt.
            If SelectNXObjects("选择要移除的封闭边界", KeepSelectionSticky, CurveMask, selectobj) Then
                For IIII = 0 To selectobj.Length - 1
                    Call RemoveFoundCurveInGroup(selectobj(IIII).Tag, TheMixedBoundaryClosedAndOpenedCurveTag)
                Next

                Try
                    If TheMixedBoundaryClosedAndOpenedCurveTag Is Nothing Then
                        TheMixedBoundaryClosedAndOpenedCurveIndex = -1
                    Else
                        TheMixedBoundaryClosedAndOpenedCurveIndex = TheMixedBoundaryClosedAndOpenedCurveTag.Length - 1
                    End If
                Catch ex As Exception
                    TheMixedBoundaryClosedAndOpenedCurveIndex = -1
                End Try

                Dim TheMixedBoundaryClosedAndOpenedCurveTag2(TheMixedBoundaryClosedAndOpenedCurveIndex + TheTextLinkCurveIndex + 1) As Tag
                Dim TheMixedBoundaryClosedAndOpenedCurveIndex2 As Integer = -1
                For IIII = 0 To TheMixedBoundaryClosedAndOpenedCurveIndex
                    TheMixedBoundaryClosedAndOpenedCurveIndex2 = TheMixedBoundaryClosedAndOpenedCurveIndex2 + 1
                    TheMixedBoundaryClosedAndOpenedCurveTag2(TheMixedBoundaryClosedAndOpenedCurveIndex2) = TheMixedBoundaryClosedAndOpenedCurveTag(IIII)
                Next

                For IIII = 0 To TheTextLinkCurveIndex
                    TheMixedBoundaryClosedAndOpenedCurveIndex2 = TheMixedBoundaryClosedAndOpenedCurveIndex2 + 1
                    TheMixedBoundaryClosedAndOpenedCurveTag2(TheMixedBoundaryClosedAndOpenedCurveIndex2) = TheTextLinkCurveTag(IIII)
                Next

                Call Set_Close_Opened_BoundaryByGivenCurveTag(TheMixedBoundaryClosedAndOpenedCurveTag2, TheMixedBoundaryClosedAndOpenedCurveIndex2, True)

            End If
            ' Reached only after a normal run, whether or not anything was selected; an exception
            ' leaves CurveNC_manu False.
            NXCAMSetup.CurveNC_manu = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CloseShowMessageDialog = True
            Me.Visible = True
            Me.Focus()
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Optionally drops open drive curves at or below a minimum arc length. It then rebuilds
    ''' CamDriveCurveTag from what is left and renames each curve by category.
    ''' </summary>
    Private Sub CancelShortCurve()
        Dim I1, I2 As Integer
        ' OpenDriveCurve must not be Nothing; its Length is read before the Try block.
        Dim Findex As Integer = OpenDriveCurve.Length - 1
        Dim Length As Double = 0
        ' Val reads the leading number of the text, so an empty or non-numeric entry gives 0. With
        ' a minimum of 0, only curves of length 0 or less are dropped.
        Dim MinimumLength As Double = Val(TextBoxShortCurve.Text)
        Dim CancelShortCurveChecked As Boolean = CheckBoxShortCurve.Checked

        Try
            If CancelShortCurveChecked = True Then
                ' A snapshot of the list, needed because the loop below compacts OpenDriveCurve in
                ' place while reading from it.
                Dim ArrayOpenCurve(Findex) As DriveCurve_Structure
                I2 = -1
                For I1 = 0 To Findex
                    ArrayOpenCurve(I1).CurveTag = OpenDriveCurve(I1).CurveTag
                    ArrayOpenCurve(I1).DisplayProps = OpenDriveCurve(I1).DisplayProps
                    ArrayOpenCurve(I1).Name = OpenDriveCurve(I1).Name
                    ArrayOpenCurve(I1).SelectedColor = OpenDriveCurve(I1).SelectedColor
                    ArrayOpenCurve(I1).SelectedName = OpenDriveCurve(I1).SelectedName
                    ArrayOpenCurve(I1).CurveHasBeenGet = OpenDriveCurve(I1).CurveHasBeenGet
                    ArrayOpenCurve(I1).MaxRad = OpenDriveCurve(I1).MaxRad
                    ArrayOpenCurve(I1).MinRad = OpenDriveCurve(I1).MinRad
                Next

                For I1 = 0 To Findex
                    ' Measures each curve over its full parameter range from 0 to 1, in part
                    ' units.
                    ufSess.Curve.AskArcLength(ArrayOpenCurve(I1).CurveTag, 0, 1, ModlUnits.ModlUnitsPart, Length)
                    ' A curve is kept only if it is strictly longer than the minimum, so a curve
                    ' exactly at the minimum is dropped.
                    If Length > MinimumLength Then
                        I2 = I2 + 1
                        ' Only the fields copied here move into slot I2. Any other field of the
                        ' structure in that slot keeps its earlier value.
                        OpenDriveCurve(I2).CurveTag = ArrayOpenCurve(I1).CurveTag
                        OpenDriveCurve(I2).DisplayProps = ArrayOpenCurve(I1).DisplayProps
                        OpenDriveCurve(I2).Name = ArrayOpenCurve(I1).Name
                        OpenDriveCurve(I2).SelectedColor = ArrayOpenCurve(I1).SelectedColor
                        OpenDriveCurve(I2).SelectedName = ArrayOpenCurve(I1).SelectedName
                        OpenDriveCurve(I2).CurveHasBeenGet = ArrayOpenCurve(I1).CurveHasBeenGet
                        OpenDriveCurve(I2).MaxRad = ArrayOpenCurve(I1).MaxRad
                        OpenDriveCurve(I2).MinRad = ArrayOpenCurve(I1).MinRad
                    End If
                Next
                ' I2 is the last kept index. Example: lengths 5, 0.5 and 8 with a minimum of 1
                ' give I2 = 1, so slots 0 and 1 hold the first and third curves. If no curve is
                ' kept, the array becomes empty with Findex -1.
                Findex = I2
                ReDim Preserve OpenDriveCurve(Findex)
            End If

            ' ugCurveNum receives the last index, not the count. It is set even when the filter is
            ' off.
            ugCurveNum = Findex
            If Findex >= 0 Then
                ' CamDriveCurveTag is recreated without Preserve. When no curves remain it is left
                ' unchanged from before.
                ReDim CamDriveCurveTag(Findex)
                Dim TheCurveName As String = ""
                For I1 = 0 To Findex
                    CamDriveCurveTag(I1) = OpenDriveCurve(I1).CurveTag
                    TheCurveName = OpenDriveCurve(I1).Name
                    ' The checks run in priority order on substrings. A name containing both
                    ' "_ARC" and "____" is renamed "_ARC"; names matching none of the three get
                    ' TheNameOpenString.
                    If TheCurveName.Contains("_ARC") Then
                        ufSess.Obj.SetName(CamDriveCurveTag(I1), "_ARC")
                    ElseIf TheCurveName.Contains("_LINE") Then
                        ufSess.Obj.SetName(CamDriveCurveTag(I1), "_LINE")
                    ElseIf TheCurveName.Contains("____") Then
                        ufSess.Obj.SetName(CamDriveCurveTag(I1), "____")
                    Else
                        ufSess.Obj.SetName(CamDriveCurveTag(I1), TheNameOpenString)
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Forces the count to at least 1. Empty or non-numeric text gives Val 0 and is replaced with
    ''' "1"; that change raises TextChanged again, which then leaves "1" alone.
    ''' </summary>
    Private Sub TextBoxCharNum_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxCharNum.TextChanged
        If Val(TextBoxCharNum.Text) < 1 Then
            TextBoxCharNum.Text = "1"
        End If
    End Sub
End Class
