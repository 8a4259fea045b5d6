' Handles main-form menu, button and label events that regenerate and export text blocks, enter
' CAM to mill them, pick an inside font library from a character center line, and preview that
' library's character frames in the graphics window. Several handlers hide and disable the main
' form while NX selection or dialogs run, then show it again. The refresh handler also reattaches
' the form to NX and restores the last focused input box. Text blocks are NX groups; export
' recognizes them by the string attribute named by ArcTextGroupMarkerTitle. Option Strict Off lets
' NXObjectManager.Get and selected TaggedObject results be assigned to Group and Line through
' runtime conversions.
Option Strict Off
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpen.Drawings
Imports NXOpen.Annotations
Imports NXOpenUI

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the text refresh as one modal session. A shared flag is raised, the form is hidden, and
    ''' FormUpdateSelection picks the mode: 0 does nothing, 1 regenerates all text, 2 updates chosen
    ''' groups. The Finally block undoes all of this on every path, including the early Exit Try for
    ''' mode 0 and any exception.
    ''' </summary>
    Private Sub RefreshAllTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshAllTextToolStripMenuItem.Click
        Try
            ' Stays True only while this handler runs; the Finally block always resets it to
            ' False.
            UpdateAllText_ID = True
            RestoreViewToolStripButton_Click(sender, e)
            ' The view is restored and fitted here and again at the end of Finally, so both
            ' selection and the final state start from the fitted work view.
            gate.TheWorkPart.ModelingViews.WorkView.Fit()
            '隐藏主窗体
            CloseToolStripButton_Click(sender, e)
            ' The form is disabled and hidden before the modal dialog and the NX selection, so it
            ' cannot take input meanwhile; Finally shows and enables it again.
            Me.Enabled = False
            Me.Visible = False
            '获取用户输入的更新选项
            Dim TheFormUpdateSelection As New FormUpdateSelection
            TheFormUpdateSelection.StartPosition = FormStartPosition.CenterParent
            TheFormUpdateSelection.ShowDialog(Me)
            ' Modes are tested one after another with separate Ifs. Any value other than 0, 1 or 2
            ' falls through all of them and goes straight to Finally.
            If TheFormUpdateSelection.LocalUpdateOption = 0 Then
                Exit Try '不更新，则退出
            End If
            If TheFormUpdateSelection.LocalUpdateOption = 1 Then
                '重新生成所有文字，相对麻烦一点
                AutoUpdateAllText(0)
            End If
            If TheFormUpdateSelection.LocalUpdateOption = 2 Then
                '以选择的组，更新成员中的文字
                Dim IfFilter As Boolean = True
                ' A single-entry mask that limits picks to groups of subtype 15; IfFilter is
                ' passed with it to SelectSingleObj.
                Dim mask_triple(0) As Selection.MaskTriple
                Dim ThisObject As TaggedObject
                Dim selResponse As Selection.Response
                Dim ThisSelectArray() As Tag = Nothing            '接收选择结果
                ' Holds the last used index of ThisSelectArray, so -1 means nothing has been
                ' collected and the array is still Nothing.
                Dim ThisSelectObjCount As Integer = -1            '接收选择结果
                Dim TagInThisGroup As Tag = Nothing               '选择组中的某个Tag
                ThisObject = Nothing
                '选择类型设置
                mask_triple(0).Type = UFConstants.UF_group_type
                mask_triple(0).Subtype = 15
                mask_triple(0).SolidBodySubtype = 0
                CloseShowMessageDialog = False
                ' The hint appears only when temporary messages are enabled, no message thread has
                ' been started, and the warning setting is on.
                If ShowTempMessageBoolean And ThreadShowHasBeenStartID = False And GiveTheReCreateOperWarning = True Then
                    ShowTempMessage("请连续选择要更新的文字块")
                    Me.Focus()
                End If
                ' Each SelectSingleObj call picks one object. The loop keeps prompting until the
                ' user ends with Cancel, Back or Ok, so blocks are chosen one after another.
                selResponse = SelectSingleObj("选择文字块对话框", "选择文字块", IfFilter, mask_triple, ThisObject)
                '**************************************************
                While selResponse <> Selection.Response.Cancel AndAlso selResponse <> Selection.Response.Back AndAlso selResponse <> Selection.Response.Ok
                    ' Any response other than ObjectSelected just leads to another prompt without
                    ' adding anything.
                    If selResponse = Selection.Response.ObjectSelected Then
                        '是然会选出文字及组，先判断是不是组，如果是，直接加入，如果不是，获取其组，再加入
                        Dim TheObjType As Integer
                        Dim TheObjSubType As Integer
                        ' A pick may land on a group or on one of its members; either way the
                        ' owning group's tag is stored. For example, clicking a curve of group G
                        ' appends G, exactly as picking G itself would. Picking the same block
                        ' twice stores its tag twice.
                        ufSess.Obj.AskTypeAndSubtype(ThisObject.Tag, TheObjType, TheObjSubType)
                        If TheObjType = UFConstants.UF_group_type Then
                            ThisSelectObjCount = ThisSelectObjCount + 1
                            ' The array grows by one slot per accepted pick and keeps all earlier
                            ' tags.
                            ReDim Preserve ThisSelectArray(ThisSelectObjCount)
                            ThisSelectArray(ThisSelectObjCount) = ThisObject.Tag
                        Else
                            ' Reset before each lookup, so a member with no owning group leaves 0
                            ' and is skipped instead of reusing the previous group.
                            TagInThisGroup = 0
                            ufSess.Group.AskGroupOfTag(ThisObject.Tag, TagInThisGroup)
                            If TagInThisGroup <> 0 Then
                                ThisSelectObjCount = ThisSelectObjCount + 1
                                ReDim Preserve ThisSelectArray(ThisSelectObjCount)
                                ThisSelectArray(ThisSelectObjCount) = TagInThisGroup
                            End If
                        End If
                    End If
                    selResponse = SelectSingleObj("选择文字块对话框", "选择文字块", IfFilter, mask_triple, ThisObject)
                End While
                ' Updates run only if at least one group was collected and selection did not end
                ' with Cancel, so ending with Ok or Back still applies the update. The count
                ' passed is the last index, not the number of tags.
                If ThisSelectObjCount >= 0 And selResponse <> Selection.Response.Cancel Then
                    AutoUpdateGroupText_Sub(ThisSelectArray, ThisSelectObjCount, 0)
                End If
            End If
        Catch ex As Exception
            ' Any exception is reported in full text, and the cleanup in Finally still follows.
            MsgBox(ex.ToString())
        Finally
            UpdateAllText_ID = False
            Me.Visible = True                                                  '显示主窗体
            Me.Enabled = True
            '重新挂接窗口到NX
            FormUtilities.ReparentForm(Me)
            Me.BringToFront()
            Me.Focus()
            '退出前，重新调整窗体大小
            ExpandToolStripButton_Click(sender, e)
            '记忆输入框
            If TheLastFoucsBoxNum = 2 Then
                RtBox2.Focus()
                RtBox2_GotFocus(sender, e)
            ElseIf TheLastFoucsBoxNum = 3 Then
                RtBox3.Focus()
                RtBox3_GotFocus(sender, e)
            ElseIf TheLastFoucsBoxNum = 4 Then
                RtBox4.Focus()
                RtBox4_GotFocus(sender, e)
            ElseIf TheLastFoucsBoxNum = 5 Then
                RtBox5.Focus()
                RtBox5_GotFocus(sender, e)
            ElseIf TheLastFoucsBoxNum = 6 Then
                RtBox6.Focus()
                RtBox6_GotFocus(sender, e)
            ElseIf TheLastFoucsBoxNum = 7 Then
                RtBox7.Focus()
                RtBox7_GotFocus(sender, e)
            ElseIf TheLastFoucsBoxNum = 8 Then
                RtBox8.Focus()
                RtBox8_GotFocus(sender, e)
            ElseIf TheLastFoucsBoxNum = 9 Then
                RtBox9.Focus()
                RtBox9_GotFocus(sender, e)
            ElseIf TheLastFoucsBoxNum = 10 Then
                RtBox10.Focus()
                RtBox10_GotFocus(sender, e)
            Else
                RtBox1.Focus()
                RtBox1_GotFocus(sender, e)
            End If
            '恢复视图
            RestoreViewToolStripButton_Click(sender, e)
            gate.TheWorkPart.ModelingViews.WorkView.Fit()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps TheUpdateID in step with the text box on every edit. CInt rounds numeric text ("7.6"
    ''' gives 8). Any text it cannot convert, including an empty box, sets 0 instead of raising an
    ''' error.
    ''' </summary>
    Private Sub TextBoxUpdateNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxUpdateNum.TextChanged
        Try
            TheUpdateID = CInt(TextBoxUpdateNum.Text)
        Catch ex As Exception
            TheUpdateID = 0
        End Try
    End Sub

    ''' <summary>
    ''' Shows the fixed explanation of update numbers and changes no state.
    ''' </summary>
    Private Sub LabelUpdNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelUpdNum.Click
        MsgBox("注意" + vbCrLf + vbCrLf + "(1).更新编号，指的是当前文字块的编号。" + vbCrLf + vbCrLf + "(2).按编号更新，会批量更新编号相同的文字块。" + vbCrLf + vbCrLf + "(3).编号1到100的文字块(包含1和100)，更新时，排布内容也会被刷新！要特别注意！" + vbCrLf + vbCrLf + "(4).除编号1到100外，其他编号的文字块更新时，排布内容不变。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    ''' <summary>
    ''' Exports every marked text block in the work part as a source file. After confirmation and a
    ''' folder choice, it collects the block group tags, reopens each through
    ''' GetArcTextInformationAndOpenIt, saves it, then resets the main form. ShowReadFontLibWindow
    ''' is switched off for the whole batch and restored on every exit from the second Try.
    ''' </summary>
    Private Sub ExportSourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSourceToolStripMenuItem.Click
        Dim Thegroup As Group = Nothing
        Dim TheTag As Tag = Nothing
        Dim Tobjtype, Tobjsubtype As Integer
        Dim TheGroupTagArray() As Tag = Nothing
        Dim TheGroupCount As Integer = -1
        Dim SaveFileResult As Integer
        Dim CountAllText As Integer
        Dim SetLabelStatus As Boolean = ShowReadFontLibWindow
        '提示是否确定导出源文件
        If MsgBox("即将把所有的文字块导出为源文件，确实要导出吗？", MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "请确认") = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            '获取保存路径
            FolderBrowserDialog1.SelectedPath = SourceFileOnlyPath
            If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                SourceFileOnlyPath = FolderBrowserDialog1.SelectedPath
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' If the folder dialog throws, the message is shown and the export goes on with the
            ' current SourceFileOnlyPath.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
        SetLabelStatus = ShowReadFontLibWindow
        ' Saved and cleared here; the Finally block restores it, including on the early exit when
        ' no block is found.
        ShowReadFontLibWindow = False
        Try
        ' The array starts with TheIniPtIndexBoundary + 1 slots. It grows only past that bound and
        ' is trimmed to the exact count after the scan.
        ReDim TheGroupTagArray(UG_Curve.TheIniPtIndexBoundary)
        Do While True                              '选择文字到数组，确定文字总数
            ' CycleObjsInPart continues from the tag passed in and returns 0 after the last group.
            ' TheTag must therefore start at 0 and must not be changed inside the loop.
            ufSess.Obj.CycleObjsInPart(gate.TheWorkPart.Tag, UFConstants.UF_group_type, TheTag)
            If TheTag = 0 Then
                Exit Do
            End If
            ufSess.Obj.AskTypeAndSubtype(TheTag, Tobjtype, Tobjsubtype)     '后面的Tobjsubtype不用检测，已经确保是组了
            If Tobjtype = UFConstants.UF_group_type Then
                Thegroup = NXObjectManager.Get(TheTag)
                ' Only groups that carry the group marker string attribute that the drawing sets count as text
                ' blocks.
                If Thegroup.HasUserAttribute(ArcTextGroupMarkerTitle, NXObject.AttributeType.String, -1) Then     '检查组标志，如果不是相应的组，就退出
                    TheGroupCount = TheGroupCount + 1
                    ' For example, with a bound of 99, the 101st block (index 100) is the first to
                    ' enlarge the array, one slot at a time.
                    If TheGroupCount > UG_Curve.TheIniPtIndexBoundary Then
                        ReDim Preserve TheGroupTagArray(TheGroupCount)
                    End If
                    TheGroupTagArray(TheGroupCount) = TheTag
                End If
            End If
        Loop
        ' Trimming drops unused preallocated slots, so the loop below sees only real tags. With no
        ' marked groups, the flag is restored and nothing is written.
        If TheGroupCount >= 0 Then
            ReDim Preserve TheGroupTagArray(TheGroupCount)
        Else
            ShowReadFontLibWindow = SetLabelStatus
            Exit Sub
        End If
        Dim ThisState As Boolean = False
        For CountAllText = 0 To TheGroupCount
            SaveFileResult = 0
            Thegroup = NXObjectManager.Get(TheGroupTagArray(CountAllText))
            If Thegroup.HasUserAttribute(ArcTextGroupMarkerTitle, NXObject.AttributeType.String, -1) Then     '检查组标志，如果不是相应的组，就退出
                ' ThisState is reset for each block. If GetArcTextInformationAndOpenIt sets it
                ' True, that block is not saved. SaveFileResult is also reset per block and passed
                ' to the call, but it is not read here.
                ThisState = False
                GetArcTextInformationAndOpenIt(True, True, True, Thegroup, SaveFileResult, ThisState)    '重新读取源，并保存
                If ThisState = False Then
                    ' The file goes into the chosen folder under the name held in SourceFileName
                    ' at that moment.
                    SubSaveSourceFile(SourceFileOnlyPath + "\" + SourceFileName)
                End If
            End If
        Next
        ' Runs only after all blocks are processed. An exception in the loop skips it and
        ' propagates out of the handler once Finally has restored the flag.
        ResetMainForm()
        Finally
            ShowReadFontLibWindow = SetLabelStatus
        End Try
    End Sub

    ''' <summary>
    ''' Prepares CAM and opens the milling form for text blocks. When AskSetup returns a nonzero
    ''' setup tag, the application is switched immediately. When none exists, the user must already
    ''' be in the required module with a CAM session initialized; otherwise it warns and stops. In
    ''' both accepted paths the CAM session is then initialized and created before the form opens.
    ''' </summary>
    Private Sub MillHzkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MillHzkToolStripMenuItem.Click
        Try
            ' Called first, before any CAM check, so it runs even when the command then stops with
            ' a warning.
            ClearWorkShopSpace()
            '进入加工模块
            Dim IfVoidProgram As Tag = 0
            ufSess.Setup.AskSetup(IfVoidProgram)
            '检查当前的CAM是否已经初始化为加工模式
            If IfVoidProgram = 0 Then
                '警告，让用户手动进入加工模块
                Dim currentApp As Integer
                ufSess.UF.AskApplicationModule(currentApp)
                ' The current module code is compared with a fixed value; any other module stops
                ' the command with a warning.
                If currentApp <> 16 Then
                    '不是加工模式
                    MsgBox("请手动进入CAM模块，然后再执行本命令！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "请手动进入CAM模块")
                    Exit Sub
                End If
                If TheSess.IsCamSessionInitialized() = False Then
                    MsgBox("还未进入加工模块，请手动进入", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "请手动进入CAM模块")
                    Exit Sub
                End If
            Else          '否则，自动进入加工模式
                '用NX的自动进入加工模式
                TheSess.ApplicationSwitchImmediate("UG_APP_MANUFACTURING")    '进入加工模块

            End If
            ' Runs for both branches above, after the module check or the switch.
            ufSess.Cam.InitSession()                                      '初始化CAM
            TheSess.CreateCamSession()
            '以下开始弹出XY，创建操作的窗体，可以实现自动将字符拉伸。Z深度，以及刀轨(局部坐标系的原点，和文字块的尺寸有关)
            Dim TheFormCreateSolid_Hzk_And_Operation As New FormCreateSolid_Hzk_And_Operation
            ' Shown modeless with the main form as owner, then re-parented to NX, so this handler
            ' returns while the milling form stays open.
            TheFormCreateSolid_Hzk_And_Operation.Show(Me)
            TheFormCreateSolid_Hzk_And_Operation.BringToFront()
            FormUtilities.ReparentForm(TheFormCreateSolid_Hzk_And_Operation)
        Catch ex As Exception
            ' Any failure, including a failed application switch, makes the main form visible and
            ' enabled again before the warning.
            Me.Visible = True
            Me.Enabled = True
            MsgBox(ex.Message + vbCrLf + "--请确认已经进入加工模块。", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button shares the menu item's handler.
    ''' </summary>
    Private Sub MillHzkToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MillHzkToolStripButton.Click
        MillHzkToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shows fixed help text about the input areas and changes no state.
    ''' </summary>
    Private Sub LabelTextPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTextPart.Click
        MsgBox("输入区说明" + vbCrLf + vbCrLf + vbCrLf + "(1).共有十个文字输入区，第一区为主区，始终处于打开状态。" + vbCrLf + vbCrLf + "(2).每个输入区可单独设置各项参数。" + vbCrLf + vbCrLf + "(3).复杂的文字和图案，建议使用多个输入区组合得到。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    Private Sub LabelSetLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSetLabel.Click
        ' Opens the shared settings form modeless with GroupBox3 highlighted and re-parents it to
        ' NX; the main form stays usable.
        Dim FormSetupPublic As New FormSetup_Public
        FormSetupPublic.GroupBox3.BackColor = Color.Wheat
        FormSetupPublic.Show(Me)
        FormUtilities.ReparentForm(FormSetupPublic)
    End Sub

    ''' <summary>
    ''' Sets library combo box 1 from a character center line picked in NX. The line's FontLibName
    ''' string attribute is matched against the combo items by GetComBoxSelectIndexByItemName. The
    ''' main form is hidden during the pick and shown again whether or not a valid line was chosen.
    ''' </summary>
    Private Sub LabelPickInsideLib1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPickInsideLib1.Click
        Dim InsideLibName As String = ""
        Dim ThisCenterineObj As Line = Nothing
        '隐藏主窗体
        Me.Enabled = False
        Me.Visible = False
        '选择组
        If SelectLibByCharCenterLine(ThisCenterineObj) = Selection.Response.ObjectSelected Then
            '判断组的有效性
            If ThisCenterineObj.HasUserAttribute("FontLibName", NXObject.AttributeType.String, -1) Then
                '获取基点
                InsideLibName = ThisCenterineObj.GetUserAttribute("FontLibName", NXObject.AttributeType.String, -1).StringValue
                ' The returned index is assigned as is, so the lookup's result for an unknown name
                ' decides what the combo shows.
                ComboBox_Lib1.SelectedIndex = GetComBoxSelectIndexByItemName(ComboBox_Lib1, InsideLibName)
            Else
                ' Lines without the FontLibName attribute are rejected, and the combo selection is
                ' left unchanged.
                MsgBox("所选直线不是有效的字符中心线！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "警告")
            End If
        End If
        Me.Enabled = True
        Me.Visible = True
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Prompts for one line and returns the selection response; ThisCenterineObj is set only on
    ''' ObjectSelected and is Nothing otherwise. IfFilter is False here, unlike the group pick in
    ''' the refresh handler. Assigning the TaggedObject to Line relies on Option Strict Off. A
    ''' failed conversion or any other exception becomes Cancel, which callers treat as no pick.
    ''' </summary>
    Private Function SelectLibByCharCenterLine(ByRef ThisCenterineObj As Line) As Selection.Response
        Dim IfFilter As Boolean = False
        Dim mask_triple(0) As Selection.MaskTriple
        Dim ThisObject As TaggedObject = Nothing
        Dim selResponse As Selection.Response = Selection.Response.Cancel
        Try
            ' Cleared first, so a caller never sees a stale line after Cancel or an exception.
            ThisCenterineObj = Nothing
            '选择类型设置
            mask_triple(0).Type = UFConstants.UF_line_type
            mask_triple(0).Subtype = 0
            mask_triple(0).SolidBodySubtype = 0
            selResponse = SelectSingleObj("选择字符中心线，指定内部字库", "选择字符中心线", IfFilter, mask_triple, ThisObject)
            If selResponse = Selection.Response.ObjectSelected Then
                ThisCenterineObj = ThisObject
            End If
            Return selResponse
        Catch ex As Exception
            Return Selection.Response.Cancel
        End Try
    End Function
    ''' <summary>
    ''' Works like the library 1 picker but updates ComboBox_Lib2.
    ''' </summary>
    Private Sub LabelPickInsideLib2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPickInsideLib2.Click
        Dim InsideLibName As String = ""
        Dim ThisCenterineObj As Line = Nothing
        '隐藏主窗体
        Me.Enabled = False
        Me.Visible = False
        '选择组
        If SelectLibByCharCenterLine(ThisCenterineObj) = Selection.Response.ObjectSelected Then
            '判断组的有效性
            If ThisCenterineObj.HasUserAttribute("FontLibName", NXObject.AttributeType.String, -1) Then
                '获取基点
                InsideLibName = ThisCenterineObj.GetUserAttribute("FontLibName", NXObject.AttributeType.String, -1).StringValue
                ComboBox_Lib2.SelectedIndex = GetComBoxSelectIndexByItemName(ComboBox_Lib2, InsideLibName)
            Else
                MsgBox("所选直线不是有效的字符中心线！", MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "警告")
            End If
        End If
        Me.Enabled = True
        Me.Visible = True
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Previews the characters of library 1. It clears temporary graphics, then handles every
    ''' nonzero center line tag of the library selected in ComboBox_Lib1. For each one it reads the
    ''' character and optional slant angle from attributes and draws its frame from
    ''' TheInsideCharCurve1, with direction arrows on the first entry only.
    ''' </summary>
    Private Sub LabelShowInsideLib1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelShowInsideLib1.Click
        Dim CharCurveIndex As Integer
        Dim ThisChar As NXOpen.NXObject
        Dim ThisCharCode As Integer
        Dim IfShowDirection As Boolean
        Dim ThisSlantAngle As Double
        Dim ThisLibIndex As Integer = ComboBox_Lib1.SelectedIndex
        Try
            '错误检测
            If TheInsideFontLibOnLine Is Nothing Then
                Exit Try
            End If
            '刷新显示窗口
            ufSess.Disp.Refresh()
            ' CenterLineIndex is the last used index, so the range is inclusive; empty slots hold
            ' tag 0 and are skipped.
            For CharCurveIndex = 0 To TheInsideFontLibOnLine(ThisLibIndex).CenterLineIndex
                If TheInsideFontLibOnLine(ThisLibIndex).CenterLineTag(CharCurveIndex) = 0 Then
                    Continue For
                End If
                ThisChar = NXObjectManager.Get(TheInsideFontLibOnLine(ThisLibIndex).CenterLineTag(CharCurveIndex))                         '字符中心线
                ' The first character of the CharName attribute gives the code that indexes
                ' TheInsideCharCurve1; for "A" that is 65.
                ThisCharCode = AscW(ThisChar.GetUserAttribute("CharName", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                ' Only the entry at index 0 gets the X and Y arrows. If slot 0 is empty, it is
                ' skipped, so no arrows are drawn at all.
                If CharCurveIndex = 0 Then
                    IfShowDirection = True
                Else
                    IfShowDirection = False
                End If
                '获取斜体参数
                ThisSlantAngle = 0
                If ThisChar.HasUserAttribute("CharSlantAngle", NXObject.AttributeType.String, -1) Then
                    ' Val reads the leading number of the attribute text, in degrees, and gives 0
                    ' for non-numeric text. A missing attribute also leaves 0, which means an
                    ' upright frame.
                    ThisSlantAngle = Val(ThisChar.GetUserAttribute("CharSlantAngle", NXObject.AttributeType.String, -1).StringValue)
                End If
                ' The pitch height is fixed at 10 for the preview frame.
                ShowCharDirectionAndFrame(TheInsideCharCurve1(ThisCharCode), 10, IfShowDirection, ThisSlantAngle)
            Next

        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' The same preview as for library 1, using ComboBox_Lib2 and TheInsideCharCurve2; the center
    ''' line tags still come from TheInsideFontLibOnLine at the selected index.
    ''' </summary>
    Private Sub LabelShowInsideLib2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelShowInsideLib2.Click
        Dim CharCurveIndex As Integer
        Dim ThisChar As NXOpen.NXObject
        Dim ThisCharCode As Integer
        Dim IfShowDirection As Boolean
        Dim ThisSlantAngle As Double
        Dim ThisLibIndex As Integer = ComboBox_Lib2.SelectedIndex
        Try
            '错误检测
            If TheInsideFontLibOnLine Is Nothing Then
                Exit Try
            End If
            '刷新显示窗口
            ufSess.Disp.Refresh()
            For CharCurveIndex = 0 To TheInsideFontLibOnLine(ThisLibIndex).CenterLineIndex
                If TheInsideFontLibOnLine(ThisLibIndex).CenterLineTag(CharCurveIndex) = 0 Then
                    Continue For
                End If
                ThisChar = NXObjectManager.Get(TheInsideFontLibOnLine(ThisLibIndex).CenterLineTag(CharCurveIndex))                         '字符中心线
                ThisCharCode = AscW(ThisChar.GetUserAttribute("CharName", NXOpen.NXObject.AttributeType.String, -1).StringValue)
                If CharCurveIndex = 0 Then
                    IfShowDirection = True
                Else
                    IfShowDirection = False
                End If
                '获取斜体参数
                ThisSlantAngle = 0
                If ThisChar.HasUserAttribute("CharSlantAngle", NXObject.AttributeType.String, -1) Then
                    ThisSlantAngle = Val(ThisChar.GetUserAttribute("CharSlantAngle", NXObject.AttributeType.String, -1).StringValue)
                End If
                ShowCharDirectionAndFrame(TheInsideCharCurve2(ThisCharCode), 10, IfShowDirection, ThisSlantAngle)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Draws a temporary rectangle around one character. The rectangle is centered on the center
    ''' line's parameter-0.5 point and spans the measured line length along the struct's X direction
    ''' and ThisPitchHight along its Y direction, sheared by the slant angle. Zero or deleted center
    ''' lines draw nothing. The character's first letter is written at the center only when its code
    ''' is 127 or less.
    ''' </summary>
    Private Sub ShowCharDirectionAndFrame(ByVal ThisCharStruct As ModuleCreateInsideLib.InsideCharCurveStruct, ByVal ThisPitchHight As Double, ByVal ShowDirection As Boolean, ByVal ThisSlantAngle As Double)
        Dim LineStartPoint(2) As Double
        Dim LineDirection1(2) As Double
        Dim LineDirection2(2) As Double
        Dim Pt1(2) As Double
        Dim Pt2(2) As Double
        Dim Pt3(2) As Double
        Dim Pt4(2) As Double
        Dim DispProps As New UFObj.DispProps
        Dim WorkView As Tag = 0
        ' Converts degrees to radians, since the frame code needs the tangent of this angle.
        Dim SlantAngleRadian As Double = ThisSlantAngle * PiDivBy180
        '获取当前视图
        ufSess.View.AskWorkView(WorkView)
        Try
            If ThisCharStruct.CenterLineTag <> 0 Then
                ' A center line deleted since the library was built is skipped quietly instead of
                ' failing in the length query.
                If ufSess.Obj.AskStatus(ThisCharStruct.CenterLineTag) = UFConstants.UF_OBJ_DELETED Then
                    Exit Try
                End If
                ' Measures the full curve length, from parameter 0 to 1, into
                ' ThisCharStruct.CenterLineLen, which sets the frame width.
                ufSess.Curve.AskArcLength(ThisCharStruct.CenterLineTag, 0.0, 1.0, CType(0, ModlUnits), ThisCharStruct.CenterLineLen)
                '显示文字头
                DispProps.font = 3
                ' The point at parameter 0.5 serves as the frame center and as the anchor for the
                ' arrows and the label.
                Comput.AskCurvePt(ThisCharStruct.CenterLineTag, 0.5, LineStartPoint)
                LineDirection1(0) = ThisCharStruct.Xx         '处理X方向的符号，用X1代表
                LineDirection1(1) = ThisCharStruct.Xy
                LineDirection1(2) = ThisCharStruct.Xz
                LineDirection2(0) = ThisCharStruct.Yx         '处理Y方向的符号，用Y2代表
                LineDirection2(1) = ThisCharStruct.Yy
                LineDirection2(2) = ThisCharStruct.Yz
                If ShowDirection Then
                    ufSess.Disp.LabeledConehead(0, LineStartPoint, LineDirection1, 0, "X")
                End If
                If ShowDirection Then
                    ufSess.Disp.LabeledConehead(0, LineStartPoint, LineDirection2, 0, "Y")
                End If
                '以下，创建框线
                Pt1(0) = LineStartPoint(0) - 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(0) - 0.5 * ThisPitchHight * LineDirection2(0) - 0.5 * ThisPitchHight * Math.Tan(SlantAngleRadian)
                Pt1(1) = LineStartPoint(1) - 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(1) - 0.5 * ThisPitchHight * LineDirection2(1)
                Pt1(2) = LineStartPoint(2) - 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(2) - 0.5 * ThisPitchHight * LineDirection2(2)
                Pt2(0) = LineStartPoint(0) - 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(0) + 0.5 * ThisPitchHight * LineDirection2(0) + 0.5 * ThisPitchHight * Math.Tan(SlantAngleRadian)
                Pt2(1) = LineStartPoint(1) - 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(1) + 0.5 * ThisPitchHight * LineDirection2(1)
                Pt2(2) = LineStartPoint(2) - 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(2) + 0.5 * ThisPitchHight * LineDirection2(2)
                Pt3(0) = LineStartPoint(0) + 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(0) - 0.5 * ThisPitchHight * LineDirection2(0) - 0.5 * ThisPitchHight * Math.Tan(SlantAngleRadian)
                Pt3(1) = LineStartPoint(1) + 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(1) - 0.5 * ThisPitchHight * LineDirection2(1)
                Pt3(2) = LineStartPoint(2) + 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(2) - 0.5 * ThisPitchHight * LineDirection2(2)
                Pt4(0) = LineStartPoint(0) + 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(0) + 0.5 * ThisPitchHight * LineDirection2(0) + 0.5 * ThisPitchHight * Math.Tan(SlantAngleRadian)
                Pt4(1) = LineStartPoint(1) + 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(1) + 0.5 * ThisPitchHight * LineDirection2(1)
                Pt4(2) = LineStartPoint(2) + 0.5 * ThisCharStruct.CenterLineLen * LineDirection1(2) + 0.5 * ThisPitchHight * LineDirection2(2)
                ' The four edges join the corners as left, bottom, right and top sides to close
                ' the frame, using the same display properties as the label.
                ufSess.Disp.DisplayTemporaryLine(WorkView, CType(4, UFDisp.ViewType), Pt1, Pt2, DispProps)
                ufSess.Disp.DisplayTemporaryLine(WorkView, CType(4, UFDisp.ViewType), Pt1, Pt3, DispProps)
                ufSess.Disp.DisplayTemporaryLine(WorkView, CType(4, UFDisp.ViewType), Pt3, Pt4, DispProps)
                ufSess.Disp.DisplayTemporaryLine(WorkView, CType(4, UFDisp.ViewType), Pt2, Pt4, DispProps)
                '显示字符名称
                If AscW(ThisCharStruct.CharName(0)) <= 127 Then        '第一阶段，只支持Ascii码中的文字
                    ufSess.Disp.DisplayTemporaryText(WorkView, CType(4, UFDisp.ViewType), CStr(ThisCharStruct.CharName(0)), LineStartPoint, CType(5, UFDisp.TextRef), DispProps, 10.0, 1)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
End Class
