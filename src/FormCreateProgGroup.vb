' A dialog that adds a new program group to the CAM program order tree next to, or inside, the one
' node selected in the operation navigator. Load hides and disables the owner window and restores
' this form's saved position, and Closed saves the position and shows the owner again. Each of the
' three buttons calls CreateProgNcGroup with a mode code (0 after, 1 before, 2 inside). That
' method checks the name and the selection, finds the target's parent and, through
' GetCamObjExitSibling, the anchor sibling, then creates the group and places it.
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Public Class FormCreateProgGroup

    Public LocalParentProgNcGroupName As String = "Prog" '用于记录起那些父程序组创建


#Region "窗体的开关和按钮的公用函数"

    ''' <summary>
    ''' Saving Top and Left here lets the next Load reopen the form where the user left it; the
    ''' owner is re-enabled because Load disabled and hid it.
    ''' </summary>
    Private Sub FormCreateProgGroup_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        gate.TheWindowLocation.CreateProgNcGroup_Top = Me.Top
        gate.TheWindowLocation.CreateProgNcGroup_Left = Me.Left
        Me.Owner.Visible = True
        Me.Owner.Enabled = True
        Me.Owner.BringToFront()
    End Sub

    Private Sub FormCreateProgGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner.Enabled = False
        Me.Owner.Visible = False

        Me.Top = gate.TheWindowLocation.CreateProgNcGroup_Top
        Me.Left = gate.TheWindowLocation.CreateProgNcGroup_Left

        ' Program order view is shown so that the node the user selects belongs to the program
        ' tree that CreateProgNcGroup works on.
        gate.ufSess.UiOnt.SwitchView(UFUiOnt.TreeMode.ProgramOrder)
        gate.ufSess.UiOnt.Refresh()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

#End Region


    Private Sub CreateProgNcGroup(ByVal ThisCreateType As Integer)
        '根据需要创建程序组:0-创建在目标后面，1-创建在目标前面，2-创建在目标中

        gate.ufSess.UiOnt.SwitchView(UFUiOnt.TreeMode.ProgramOrder)
        gate.ufSess.UiOnt.Refresh()

        Dim NewGroupName As String = TextBoxNewProgNcGroupName.Text
        Dim RootNcGroup As CAM.NCGroup = Nothing
        ' The new group is created under this program-order root and is then placed with
        ' InsertMember or AcceptMember.
        RootNcGroup = gate.TheWorkPart.CAMSetup.GetRoot(CAM.CAMSetup.View.ProgramOrder)

        '检查是否已有同名对象
        Try
            ' Any exception from the lookup is caught and ignored, so creation then goes on as if
            ' no object with that name existed.
            If gate.TheWorkPart.CAMSetup.CAMGroupCollection.FindObject(NewGroupName) IsNot Nothing Then
                MsgBox("同名程序组或程序已经存在！", MsgBoxStyle.Exclamation, "名称重复")
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        '获取TYPE和SUBTYPE
        Dim MachineToolTypeNames() As String = Nothing
        Dim TypeNumber As Integer
        Dim MachineToolSubTypeNames() As String = Nothing
        ' Only the first returned type name, and the first subtype listed for it, are used for the
        ' new group.
        gate.ufSess.Cam.OptAskTypes(TypeNumber, MachineToolTypeNames)
        gate.ufSess.Cam.OptAskSubtypes(MachineToolTypeNames(0), CType(2, UFCam.OptStypeCls), TypeNumber, MachineToolSubTypeNames)

        '获取选择的节点
        Dim retval As Integer
        Dim TargetNodes() As Tag = Nothing
        Dim FlagGroup As Boolean = False
        Try

            gate.ufSess.UiOnt.AskSelectedNodes(retval, TargetNodes) '获取节点的起始对象和程序顺序号
            ' retval holds the number of selected nodes, and exactly one is accepted as the
            ' placement reference.
            If retval <= 0 Then
                MsgBox("没有选中任何程序组或者程序！请选择一个程序组或程序，用于定位！", MsgBoxStyle.Exclamation, "请选参考目标")
                Exit Sub
            ElseIf retval >= 2 Then
                MsgBox("用于定位的参考目标，只能选择一个！", MsgBoxStyle.Exclamation, "只能选一个参考目标")
                Exit Sub
            End If

            '判断选择的节点是程序组（默认）还是程序
            FlagGroup = False
            gate.ufSess.Ncgroup.IsGroup(TargetNodes(0), FlagGroup)

            ' Mode 2 puts the new group inside the target, so the target must itself be a group;
            ' modes 0 and 1 accept an operation too.
            If ThisCreateType = 2 AndAlso FlagGroup = False Then
                MsgBox("选定的参考目标不是程序组！", MsgBoxStyle.Exclamation, "参考目标不是程序组")
                Exit Sub
            End If


            Dim TargetNcGroup As CAM.NCGroup = Nothing
            Dim FatherNcGroup As CAM.NCGroup = Nothing
            ' A group's parent comes from GetParent(), while an operation's parent is asked for
            ' explicitly in the program order view.
            If FlagGroup = True Then
                TargetNcGroup = CType(NXObjectManager.Get(TargetNodes(0)), CAM.NCGroup)
                FatherNcGroup = TargetNcGroup.GetParent()
            Else
                FatherNcGroup = CType(NXObjectManager.Get(TargetNodes(0)), CAM.Operation).GetParent(CAM.CAMSetup.View.ProgramOrder)
            End If

            '获取创建位置起始的对象的TAG和顺序号
            Dim SiblingTag As Tag = Nothing
            Dim SiblingIndex As Integer = 0
            ' The anchor sibling is needed only for modes 0 and 1; in mode 2 SiblingTag stays
            ' Nothing.
            If ThisCreateType <> 2 Then GetCamObjExitSibling(TargetNodes(0), SiblingTag, SiblingIndex)

            '创建程序组
            Dim NewProgGroup As CAM.NCGroup = gate.TheWorkPart.CAMSetup.CAMGroupCollection.CreateProgram(RootNcGroup, MachineToolTypeNames(0), MachineToolSubTypeNames(0), NXOpen.CAM.NCGroupCollection.UseDefaultName.False, NewGroupName)

            If (ThisCreateType = 0 OrElse ThisCreateType = 1) Then
                Dim ProgPosition As UFNcgroup.Position
                If ThisCreateType = 0 Then
                    ProgPosition = NXOpen.UF.UFNcgroup.Position.After
                ElseIf ThisCreateType = 1 Then
                    ProgPosition = NXOpen.UF.UFNcgroup.Position.Before
                End If

                ' Example: selecting an operation that is member 3 of its parent gives that
                ' operation's tag as SiblingTag, so mode 0 inserts the new group after it and mode
                ' 1 before it, within the same parent.
                gate.ufSess.Ncgroup.InsertMember(FatherNcGroup.Tag, NewProgGroup.Tag, SiblingTag, ProgPosition)
            End If

            If ThisCreateType = 2 Then
                gate.ufSess.Ncgroup.AcceptMember(TargetNcGroup.Tag, NewProgGroup.Tag)
            End If


        Catch ex As Exception
            ' Any failure from the NX calls is shown to the user as its message text.
            MsgBox(ex.Message)
        Finally
            ' This refresh runs on every exit from the Try, including the early Exit Sub lines, so
            ' the navigator always redraws.
            gate.ufSess.UiOnt.Refresh()
        End Try
    End Sub


    '---返回目标的父节点下的成员列表，并且得到指定对象在父节点中的成员信息---
    Private Sub GetCamObjExitSibling(ByVal ThisCamObjTag As Tag, ByRef ThisSibingTag As Tag, ByRef ThisMemberIndex As Integer)
        '获取创建位置起始的节点的TAG
        Dim FatherNcgroup As CAM.NCGroup
        Dim SiblingFlagGroup As Boolean
        Dim MemberCount As Integer
        Dim MemberList() As Tag = Nothing

        SiblingFlagGroup = False
        gate.ufSess.Ncgroup.IsGroup(ThisCamObjTag, SiblingFlagGroup)
        ' The tag starts at 0 and stays 0 if IsAMember reports that the object is not in the
        ' parent.
        ThisSibingTag = 0
        If SiblingFlagGroup = True Then
            FatherNcgroup = CType(NXObjectManager.Get(ThisCamObjTag), CAM.NCGroup).GetParent()
        Else
            FatherNcgroup = CType(NXObjectManager.Get(ThisCamObjTag), CAM.Operation).GetParent(CAM.CAMSetup.View.ProgramOrder)
        End If

        '获取节点的父节点下的成员列表
        gate.ufSess.Ncgroup.AskMemberList(FatherNcgroup.Tag, MemberCount, MemberList)
        '获取目标节点在父程序组中的成员下标
        Dim ThisCamObjExitInFatherNcgroup As Boolean = False

        ' IsAMember returns the object's index in its parent, and AskMemberInList at that index
        ' returns the tag at that position, which is the object itself and serves as the insertion
        ' anchor.
        gate.ufSess.Ncgroup.IsAMember(FatherNcgroup.Tag, ThisCamObjTag, ThisCamObjExitInFatherNcgroup, ThisMemberIndex)
        If ThisCamObjExitInFatherNcgroup = True Then
            gate.ufSess.Ncgroup.AskMemberInList(FatherNcgroup.Tag, ThisMemberIndex, ThisSibingTag)
        End If
    End Sub


    '创建程序组在目标后面
    Private Sub BtnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCreateAfter.Click
        CreateProgNcGroup(0)
    End Sub
    '创建程序组在目标前面
    Private Sub BtnCreateBefore_Click(sender As Object, e As EventArgs) Handles BtnCreateBefore.Click
        CreateProgNcGroup(1)
    End Sub
    '创建程序组到目标中
    Private Sub BtnCreateInside_Click(sender As Object, e As EventArgs) Handles BtnCreateInside.Click
        CreateProgNcGroup(2)
    End Sub


End Class
