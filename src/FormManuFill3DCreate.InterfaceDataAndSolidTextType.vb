Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormManuFill3DCreate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marker of the groups SaveDataToGroup makes, as LabelPickLastText checks it.
    ''' </summary>
    Private Const SolidTextGroupMarker As String = "TheTelvizo1990SolidTextGroup_ID"

    ''' <summary>
    ''' The dialog values a solid-text group keeps, so 拾取 can rebuild it with the same settings.
    ''' </summary>
    Private Function InterfaceDataControls() As Control()
        Return {TextBoxFillSolidHeight, TextBoxSolidFillWidth, TextBoxSolidFillTaper, TextBoxSolidFillDia,
                Rdb_Trapezoid_Shape, Rdb_U_Shape,
                TextBoxCloseSolidHeigth, TextBoxCloseSolidTaper, TextBoxToolRadius, CheckBoxUseToolRad,
                CheckBoxTextRadius, TextBoxTextRadius, TextBoxLineTextSlantAngle, TextBoxStepLen, CheckBoxDrawTextToolAxis,
                CheckBoxSolidSinkText, Rdb_SingleLineToGrove, Rdb_SingleLineToSolid, TextBoxExtendValue,
                RdbOnlySingleLine, RdbTextAndClosedProfile, Rdb_SingleNormal, Rdb_SingleZC, Rdb_MixedNormal, Rdb_MixedZC}
    End Function

    ''' <summary>
    ''' Writes each dialog value as a string attribute "SolidText_" + control name on the group:
    ''' the text of a box, True/False of a check box or radio button.
    ''' </summary>
    Private Sub SaveInterfaceDataToGroup(ByVal ThisGroup As Group)
        For Each ThisControl As Control In InterfaceDataControls()
            TheAttribInfo.Title = "SolidText_" & ThisControl.Name
            If TypeOf ThisControl Is TextBox Then
                TheAttribInfo.StringValue = ThisControl.Text
            Else
                TheAttribInfo.StringValue = CType(ThisControl, Object).Checked.ToString
            End If
            ThisGroup.SetUserAttribute(TheAttribInfo, NXOpen.Update.Option.Now)
        Next
    End Sub

    ''' <summary>
    ''' Puts the values SaveInterfaceDataToGroup kept back into the dialog; a value the group does
    ''' not hold leaves its control as it is.
    ''' </summary>
    Private Sub GetInterfaceDataToGroup(ByVal ThisGroup As Group)
        Dim ThisValue As String
        For Each ThisControl As Control In InterfaceDataControls()
            If ThisGroup.HasUserAttribute("SolidText_" & ThisControl.Name, NXObject.AttributeType.String, -1) Then
                ThisValue = ThisGroup.GetUserAttribute("SolidText_" & ThisControl.Name, NXObject.AttributeType.String, -1).StringValue
                If TypeOf ThisControl Is TextBox Then
                    ThisControl.Text = ThisValue
                ElseIf TypeOf ThisControl Is CheckBox Then
                    CType(ThisControl, CheckBox).Checked = ThisValue.ToLower.Contains("true")
                ElseIf ThisValue.ToLower.Contains("true") Then
                    ' Checking one radio button clears its siblings.
                    CType(ThisControl, RadioButton).Checked = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 0 单线法向, 1 混合法向, 2 单线ZC, 3 混合ZC: the (all chains as single lines, along ZC) pairs
    ''' UpdateSolidTextTypeSub passes on.
    ''' </summary>
    Private Sub GetSolidTextType()
        Select Case True
            Case Rdb_SingleNormal.Checked
                LocalSolidTextType = 0
            Case Rdb_MixedNormal.Checked
                LocalSolidTextType = 1
            Case Rdb_SingleZC.Checked
                LocalSolidTextType = 2
            Case Rdb_MixedZC.Checked
                LocalSolidTextType = 3
        End Select
    End Sub

    ''' <summary>
    ''' Enables what the chosen kind of solid text uses: the text options only for separable text,
    ''' the contour data and the treatment of single lines inside contours only for the mixed types.
    ''' </summary>
    Private Sub SetSolidTextTypeControls()
        Dim TextMode As Boolean = RdbTextAndClosedProfile.Checked
        Dim Mixed As Boolean = TextMode And (Rdb_MixedNormal.Checked Or Rdb_MixedZC.Checked)
        TableLayoutPanel1.Enabled = TextMode
        LabelPreViewSeparation.Enabled = TextMode
        TextBoxStepLen.Enabled = TextMode
        Label26.Enabled = TextMode
        TextBoxLineTextSlantAngle.Enabled = TextMode
        Label5.Enabled = TextMode
        CheckBoxTextRadius.Enabled = TextMode
        TextBoxTextRadius.Enabled = TextMode And CheckBoxTextRadius.Checked
        GroupBox4.Enabled = Mixed
        Label8.Enabled = Mixed
        Rdb_SingleLineToGrove.Enabled = Mixed
        Rdb_SingleLineToSolid.Enabled = Mixed
    End Sub

    Private Sub SolidTextType_CheckedChanged(sender As Object, e As EventArgs) Handles RdbOnlySingleLine.CheckedChanged,
            RdbTextAndClosedProfile.CheckedChanged, Rdb_SingleNormal.CheckedChanged, Rdb_SingleZC.CheckedChanged,
            Rdb_MixedNormal.CheckedChanged, Rdb_MixedZC.CheckedChanged
        SetSolidTextTypeControls()
    End Sub

    ''' <summary>
    ''' Picks the tyre side faces the solid text is built on; they take priority over the faces
    ''' chosen in the main window, and are kept with the group.
    ''' </summary>
    Private Sub LabelSelectTireFace_Click(sender As Object, e As EventArgs) Handles LabelSelectTireFace.Click
        Dim FaceMask(0) As Selection.MaskTriple
        FaceMask(0).Type = UFConstants.UF_solid_type
        FaceMask(0).Subtype = 0
        FaceMask(0).SolidBodySubtype = 20   ' UF_UI_SEL_FEATURE_ANY_FACE
        Dim SelectedFace() As NXObject = Nothing
        Me.Enabled = False
        Me.Visible = False
        Try
            If SelectNXObjects("选择胎侧曲面(必须是实体的表面)", True, FaceMask, SelectedFace) Then
                LocalNowTireFaceIndex = SelectedFace.Length - 1
                ReDim LocalNowTireFaceTag(LocalNowTireFaceIndex)
                For i As Integer = 0 To LocalNowTireFaceIndex
                    LocalNowTireFaceTag(i) = SelectedFace(i).Tag
                Next
                LabelSelectTireFace.ImageIndex = 10
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.BringToFront()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a picked solid text: the bodies and lines of its group, then the group. The text
    ''' curves it was made from are not members and stay.
    ''' </summary>
    Private Sub LabelDeleteSolidText_Click(sender As Object, e As EventArgs) Handles LabelDeleteSolidText.Click
        Dim GroupMask(0) As Selection.MaskTriple
        GroupMask(0).Type = UFConstants.UF_group_type
        GroupMask(0).Subtype = 15
        GroupMask(0).SolidBodySubtype = 0
        Dim SelObj As TaggedObject = Nothing
        Dim TheGroupTag As Tag = NXOpen.Tag.Null
        Me.Enabled = False
        Me.Visible = False
        Try
            If SelectSingleObj("选择实体文字对话框", "选择要删除的实体文字", True, GroupMask, SelObj) = Selection.Response.ObjectSelected Then
                Dim ObjType, ObjSubtype As Integer
                ufSess.Obj.AskTypeAndSubtype(SelObj.Tag, ObjType, ObjSubtype)
                If ObjType = UFConstants.UF_group_type Then
                    TheGroupTag = SelObj.Tag
                Else
                    ufSess.Group.AskGroupOfTag(SelObj.Tag, TheGroupTag)
                End If
                Dim TheGroup As Group = Nothing
                If TheGroupTag <> NXOpen.Tag.Null Then TheGroup = CType(NXObjectManager.Get(TheGroupTag), Group)
                If TheGroup Is Nothing OrElse TheGroup.HasUserAttribute(SolidTextGroupMarker, NXObject.AttributeType.String, -1) = False Then
                    MsgBox("选择的不是参数化的实体文字，请选择由本软件创建的参数化实体文字！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
                    Exit Sub
                End If
                Dim MemberTag() As Tag = Nothing, MemberNum As Integer = 0
                ufSess.Group.AskGroupData(TheGroupTag, MemberTag, MemberNum)
                Dim MemberObj(MemberNum - 1) As NXObject
                For i As Integer = 0 To MemberNum - 1
                    MemberObj(i) = CType(NXObjectManager.Get(MemberTag(i)), NXObject)
                Next
                Dim DeleteMark As Session.UndoMarkId = TheSess.SetUndoMark(Session.MarkVisibility.Visible, "删除实体文字")
                TheSess.UpdateManager.ClearErrorList()
                If MemberNum > 0 Then TheSess.UpdateManager.AddObjectsToDeleteList(MemberObj)
                TheSess.UpdateManager.AddToDeleteList(TheGroup)
                TheSess.UpdateManager.DoUpdate(DeleteMark)
                ' A group that was picked for editing is gone with it.
                TheDeleteIndex = -1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "提示")
        Finally
            Me.Visible = True
            Me.Enabled = True
            Me.BringToFront()
        End Try
    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click
        MsgBox("胎侧曲面：实体文字沿其法向排布，并与之相交或布尔运算的目标曲面，必须是实体的表面。" & vbCrLf & vbCrLf &
               "点击左侧按钮选择；没有在这里选择时，使用主窗口中选择的胎侧曲面。" & vbCrLf &
               "选择的曲面与实体文字一起保存，再次拾取实体文字时自动使用。",
               MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "胎侧曲面说明")
    End Sub

End Class
