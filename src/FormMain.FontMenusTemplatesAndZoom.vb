' Handles the main form's editing commands for the ten rich-text input areas. These cover marking
' characters as font class one or two, choosing each class's font source, zooming the active box,
' saving and resetting templates, and opening the help, about, registration and remark dialogs.
' Most handlers act on TheCurrentRichBox and index the per-box settings array with CurrentBox
' minus one, so CurrentBox must be 1 to 10 whenever they run. Toolbar buttons and context-menu
' items forward to the matching menu handlers rather than repeating their bodies. Template saves
' hold ChangeDesigner False while they run and re-focus the previously active box afterwards.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Convert
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities
Imports NXOpenUI

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "第一个输入更新"

#Region "相等求解"

    ''' <summary>
    ''' Mirrors the check state into the active box's FixedWidth1 setting and paints the check box
    ''' dark blue with white text while checked. Box numbers 1 to 10 map to array slots 0 to 9; for
    ''' any other Comput.CurrentBox value only the colours change.
    ''' </summary>
    Private Sub ChkEq1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkEq1.CheckedChanged
        Dim Decide As Boolean = ChkEq1.Checked
        If Decide = True Then
            ChkEq1.BackColor = Color.DarkBlue
            ChkEq1.ForeColor = Color.White
        Else
            ChkEq1.BackColor = Control.DefaultBackColor
            ChkEq1.ForeColor = Control.DefaultForeColor
        End If
        Select Case Comput.CurrentBox
            Case 1
                Comput.TheTextFormatParam(0).FixedWidth1 = Decide
            Case 2
                Comput.TheTextFormatParam(1).FixedWidth1 = Decide
            Case 3
                Comput.TheTextFormatParam(2).FixedWidth1 = Decide
            Case 4
                Comput.TheTextFormatParam(3).FixedWidth1 = Decide
            Case 5
                Comput.TheTextFormatParam(4).FixedWidth1 = Decide
            Case 6
                Comput.TheTextFormatParam(5).FixedWidth1 = Decide
            Case 7
                Comput.TheTextFormatParam(6).FixedWidth1 = Decide
            Case 8
                Comput.TheTextFormatParam(7).FixedWidth1 = Decide
            Case 9
                Comput.TheTextFormatParam(8).FixedWidth1 = Decide
            Case 10
                Comput.TheTextFormatParam(9).FixedWidth1 = Decide
        End Select
    End Sub

    ''' <summary>
    ''' Same as the first equal-width check box, but drives FixedWidth2, the setting for the second
    ''' font class.
    ''' </summary>
    Private Sub ChkEq2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkEq2.CheckedChanged
        Dim Decide As Boolean = ChkEq2.Checked
        If Decide = True Then
            ChkEq2.BackColor = Color.DarkBlue
            ChkEq2.ForeColor = Color.White
        Else
            ChkEq2.BackColor = Control.DefaultBackColor
            ChkEq2.ForeColor = Control.DefaultForeColor
        End If
        Select Case Comput.CurrentBox
            Case 1
                Comput.TheTextFormatParam(0).FixedWidth2 = Decide
            Case 2
                Comput.TheTextFormatParam(1).FixedWidth2 = Decide
            Case 3
                Comput.TheTextFormatParam(2).FixedWidth2 = Decide
            Case 4
                Comput.TheTextFormatParam(3).FixedWidth2 = Decide
            Case 5
                Comput.TheTextFormatParam(4).FixedWidth2 = Decide
            Case 6
                Comput.TheTextFormatParam(5).FixedWidth2 = Decide
            Case 7
                Comput.TheTextFormatParam(6).FixedWidth2 = Decide
            Case 8
                Comput.TheTextFormatParam(7).FixedWidth2 = Decide
            Case 9
                Comput.TheTextFormatParam(8).FixedWidth2 = Decide
            Case 10
                Comput.TheTextFormatParam(9).FixedWidth2 = Decide
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Context-menu entry that forwards to the menu handler, so both run the same code.
    ''' </summary>
    Private Sub C_TwoFontSweptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_TwoFontSweptToolStripMenuItem.Click
        TwoFontSweptToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Recolours each selected character in turn, alternating between font class one and two and
    ''' starting with the class the user picks. For example, with three characters selected, Yes
    ''' gives class one, two, one and No gives two, one, two.
    ''' </summary>
    Private Sub TwoFontSweptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwoFontSweptToolStripMenuItem.Click
        Dim NextIsFont1 As Boolean
        Dim i As Integer
        Dim A As MsgBoxResult
        Dim k As Integer

        NextIsFont1 = True

        ' With nothing selected there is nothing to alternate, so the user is told and the method
        ' returns.
        If TheCurrentRichBox.SelectionLength = 0 Then
            MsgBox("还没有选取任何字符！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
            Exit Sub
        Else
            ' The button values OkCancel (1) and AbortRetryIgnore (2) add up to 3, the
            ' Yes/No/Cancel set, so A comes back as Yes, No or Cancel.
            A = MsgBox("是否将第一个字符设为一类字？请确认：" & vbCrLf & vbCrLf & _
                             "1. 是 -第一个字符设为一类字" & vbCrLf & vbCrLf & _
                             "2. 否 -第一个字符设为二类字" & vbCrLf & vbCrLf & _
                             "3. 取消 -不做任何改动" & vbCrLf & vbCrLf, _
                 MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.MsgBoxSetForeground, "请确认")
            If A = MsgBoxResult.Yes Then
                NextIsFont1 = True
            End If
            If A = MsgBoxResult.No Then
                NextIsFont1 = False
            End If
            ' Closing the message box also returns Cancel, so text changes only when Yes or No was
            ' chosen.
            If A <> MsgBoxResult.Cancel Then
                k = TheCurrentRichBox.SelectionStart
                ' The end index is fixed before the loop because the loop overwrites
                ' SelectionStart and SelectionLength; afterwards only the last character remains
                ' selected.
                Dim iEnd As Integer = k + TheCurrentRichBox.SelectionLength - 1

                For i = k To iEnd
                    TheCurrentRichBox.SelectionStart = i
                    TheCurrentRichBox.SelectionLength = 1
                    If NextIsFont1 = True Then
                        TheCurrentRichBox.SelectionColor = RTBoxMainColor1
                        TheCurrentRichBox.SelectionFont = RTBBoxMainFont1
                        NextIsFont1 = False
                    Else
                        TheCurrentRichBox.SelectionColor = RTBoxMainColor2
                        TheCurrentRichBox.SelectionFont = RTBBoxMainFont2
                        NextIsFont1 = True
                    End If
                    ChangeHideCharColor(TheCurrentRichBox)
                Next i
            End If
        End If
    End Sub


    ''' <summary>
    ''' Applies font class one to the current selection: the colour always, the font only when one
    ''' has been set. Focus then returns to the editor, and the input-area menu item takes the
    ''' selection colour so it shows which class is active.
    ''' </summary>
    Public Sub RdBFont1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBFont1.Click
        TheCurrentRichBox.SelectionColor = RTBoxMainColor1
        If RTBBoxMainFont1 IsNot Nothing Then
            TheCurrentRichBox.SelectionFont = RTBBoxMainFont1
        End If
        TheCurrentRichBox.Focus()
        PartToolStripMenuItem.ForeColor = TheCurrentRichBox.SelectionColor
    End Sub

    ''' <summary>
    ''' Font class two counterpart of RdBFont1_Click, using RTBoxMainColor2 and RTBBoxMainFont2.
    ''' </summary>
    Private Sub RdBFont2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBFont2.Click
        TheCurrentRichBox.SelectionColor = RTBoxMainColor2
        If RTBBoxMainFont2 IsNot Nothing Then
            TheCurrentRichBox.SelectionFont = RTBBoxMainFont2
        End If
        TheCurrentRichBox.Focus()
        PartToolStripMenuItem.ForeColor = TheCurrentRichBox.SelectionColor
    End Sub

    Private Sub HideCharToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideCharToolStripMenuItem.Click
        ChangeHideCharColor(TheCurrentRichBox)
    End Sub

    Private Sub DistAdvToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistAdvToolStripMenuItem.Click
        SetupCharDistAndHideChar()    ' 设置字间距
    End Sub

    Private Sub LabelAdvancedCharDistSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAdvancedCharDistSetup.Click
        SetupCharDistAndHideChar()    ' 设置字间距
    End Sub

    ''' <summary>
    ''' Switches font class one of the active box to the Windows font source. The flag is set just
    ''' before it is tested, so this handler always clears the yellow highlight. SetUpFontIndex is
    ''' then called with slot 0 and the new flag.
    ''' </summary>
    Private Sub AFontToolBarStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AFontToolBarStripMenuItem.Click
        TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1 = False
        If TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1 = True Then
            RdbWinFont1.BackColor = Color.Yellow
        Else
            RdbWinFont1.BackColor = SystemColors.Control
        End If
        SetUpFontIndex(0, False)    '设置显示这些字符的字体
    End Sub

    ''' <summary>
    ''' Selects the NX system font for class one; because the flag is set to True first, the label
    ''' always turns yellow.
    ''' </summary>
    Private Sub A_NX_FontToolBarStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A_NX_FontToolBarStripMenuItem.Click
        TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1 = True
        If TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1 = True Then
            RdbWinFont1.BackColor = Color.Yellow
        Else
            RdbWinFont1.BackColor = SystemColors.Control
        End If
        SetUpFontIndex(0, True)    '设置显示这些字符的字体
    End Sub

    ''' <summary>
    ''' Class two counterparts of the two handlers above, using slot 1 and RdbWinFont2.
    ''' </summary>
    Private Sub BFontToolBarStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BFontToolBarStripMenuItem.Click
        TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2 = False
        If TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2 = True Then
            RdbWinFont2.BackColor = Color.Yellow
        Else
            RdbWinFont2.BackColor = SystemColors.Control
        End If
        SetUpFontIndex(1, False)    '设置显示这些字符的字体
    End Sub

    Private Sub B_NX_FontToolBarStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_NX_FontToolBarStripMenuItem.Click
        TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2 = True
        If TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2 = True Then
            RdbWinFont2.BackColor = Color.Yellow
        Else
            RdbWinFont2.BackColor = SystemColors.Control
        End If
        SetUpFontIndex(1, True)    '设置显示这些字符的字体
    End Sub

    Private Sub SetupHideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupHideToolStripMenuItem.Click
        SetHideFontChar()
    End Sub

    Private Sub ChkLibToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkLibToolStripMenuItem.Click
        Dim FrmShowFontsTest As New CheckFontLibForm
        FrmShowFontsTest.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Shows the about form modelessly after reparenting it through FormUtilities. Any exception
    ''' raised while creating or showing it is caught, and the click then has no further effect.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Try
            Dim AboutForm As New FormAbout
            FormUtilities.ReparentForm(AboutForm)
            AboutForm.Show(Me)
            AboutForm.BringToFront()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the help dialog with help.rtf from the inifile folder under IniFilePath. If the file
    ''' is absent the user is told, and the dialog still opens with an empty text box.
    ''' </summary>
    Private Sub SubHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubHelpToolStripMenuItem.Click
        Dim FrmHelp As New HelpForm

        FrmHelp.RichTextBox.Left = 0
        FrmHelp.RichTextBox.Top = 0

        Dim HelpFileName As String = IniFilePath & "\inifile\help.rtf"
        If File.Exists(HelpFileName) Then
            FrmHelp.RichTextBox.LoadFile(HelpFileName, RichTextBoxStreamType.RichText)
        Else
            MsgBox("没有发现帮助文件！")
        End If
        FrmHelp.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Saves every box's RTF plus the settings text as the start template, then puts focus back on
    ''' the box that was active.
    ''' </summary>
    Private Sub SetTempleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAllTempleteToolStripMenuItem.Click
        Dim temp As Integer
        ' CurrentBox is copied first so that the re-focus below targets the box that was active
        ' when the menu was clicked.
        temp = CurrentBox
        ' ChangeDesigner is held False through the whole save and re-focus, and is set back to
        ' True only at the end.
        ChangeDesigner = False
        SaveTemplateFile(IniFilePath & "\inifile\start")
        Select Case temp
            Case 1
                RtBox1.Focus()
                ' The GotFocus handler is called directly after Focus, so the box's focus setup
                ' runs even when the box already had focus. The caret is then moved to the start
                ' with nothing selected.
                RtBox1_GotFocus(sender, e)
                RtBox1.SelectionStart = 0
                RtBox1.SelectionLength = 0
            Case 2
                RtBox2.Focus()
                RtBox2_GotFocus(sender, e)
                RtBox2.SelectionStart = 0
                RtBox2.SelectionLength = 0
            Case 3
                RtBox3.Focus()
                RtBox3_GotFocus(sender, e)
                RtBox3.SelectionStart = 0
                RtBox3.SelectionLength = 0
            Case 4
                RtBox4.Focus()
                RtBox4_GotFocus(sender, e)
                RtBox4.SelectionStart = 0
                RtBox4.SelectionLength = 0
            Case 5
                RtBox5.Focus()
                RtBox5_GotFocus(sender, e)
                RtBox5.SelectionStart = 0
                RtBox5.SelectionLength = 0
            Case 6
                RtBox6.Focus()
                RtBox6_GotFocus(sender, e)
                RtBox6.SelectionStart = 0
                RtBox6.SelectionLength = 0
            Case 7
                RtBox7.Focus()
                RtBox7_GotFocus(sender, e)
                RtBox7.SelectionStart = 0
                RtBox7.SelectionLength = 0
            Case 8
                RtBox8.Focus()
                RtBox8_GotFocus(sender, e)
                RtBox8.SelectionStart = 0
                RtBox8.SelectionLength = 0
            Case 9
                RtBox9.Focus()
                RtBox9_GotFocus(sender, e)
                RtBox9.SelectionStart = 0
                RtBox9.SelectionLength = 0
            Case 10
                RtBox10.Focus()
                RtBox10_GotFocus(sender, e)
                RtBox10.SelectionStart = 0
                RtBox10.SelectionLength = 0
        End Select
        ChangeDesigner = True
    End Sub

    ''' <summary>
    ''' Like the full template save, but writes only the settings text file; the ten RTF files keep
    ''' their previous contents.
    ''' </summary>
    Private Sub SaveTempleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveTempleteToolStripMenuItem.Click
        Dim temp As Integer
        temp = CurrentBox
        ChangeDesigner = False
        SaveOnlySetupTemplateFile(IniFilePath & "\inifile\start")

        Select Case temp
            Case 1
                RtBox1.Focus()
                RtBox1_GotFocus(sender, e)
                RtBox1.SelectionStart = 0
                RtBox1.SelectionLength = 0
            Case 2
                RtBox2.Focus()
                RtBox2_GotFocus(sender, e)
                RtBox2.SelectionStart = 0
                RtBox2.SelectionLength = 0
            Case 3
                RtBox3.Focus()
                RtBox3_GotFocus(sender, e)
                RtBox3.SelectionStart = 0
                RtBox3.SelectionLength = 0
            Case 4
                RtBox4.Focus()
                RtBox4_GotFocus(sender, e)
                RtBox4.SelectionStart = 0
                RtBox4.SelectionLength = 0
            Case 5
                RtBox5.Focus()
                RtBox5_GotFocus(sender, e)
                RtBox5.SelectionStart = 0
                RtBox5.SelectionLength = 0
            Case 6
                RtBox6.Focus()
                RtBox6_GotFocus(sender, e)
                RtBox6.SelectionStart = 0
                RtBox6.SelectionLength = 0
            Case 7
                RtBox7.Focus()
                RtBox7_GotFocus(sender, e)
                RtBox7.SelectionStart = 0
                RtBox7.SelectionLength = 0
            Case 8
                RtBox8.Focus()
                RtBox8_GotFocus(sender, e)
                RtBox8.SelectionStart = 0
                RtBox8.SelectionLength = 0
            Case 9
                RtBox9.Focus()
                RtBox9_GotFocus(sender, e)
                RtBox9.SelectionStart = 0
                RtBox9.SelectionLength = 0
            Case 10
                RtBox10.Focus()
                RtBox10_GotFocus(sender, e)
                RtBox10.SelectionStart = 0
                RtBox10.SelectionLength = 0
        End Select
        ChangeDesigner = True
    End Sub

    ''' <summary>
    ''' Writes the ten boxes to TextFileName plus .rtf, .rtf2 and so on up to .rtf10, then writes
    ''' the settings text. With the start base name this produces start.rtf, start.rtf2 through
    ''' start.rtf10, and start.txt.
    ''' </summary>
    Private Sub SaveTemplateFile(ByVal TextFileName As String)

        Dim strSet As String = ""

        SaveRtf(RtBox1, TextFileName & ".rtf")

        SaveRtf(RtBox2, TextFileName & ".rtf2")

        SaveRtf(RtBox3, TextFileName & ".rtf3")

        SaveRtf(RtBox4, TextFileName & ".rtf4")

        SaveRtf(RtBox5, TextFileName & ".rtf5")

        SaveRtf(RtBox6, TextFileName & ".rtf6")

        SaveRtf(RtBox7, TextFileName & ".rtf7")

        SaveRtf(RtBox8, TextFileName & ".rtf8")

        SaveRtf(RtBox9, TextFileName & ".rtf9")

        SaveRtf(RtBox10, TextFileName & ".rtf10")

        ' The text is a header line with the main file path, a dashed separator line, and the
        ' output of PrepareToSave, joined with CR LF; it is also shown in TextBoxDetail.
        strSet = "*主文件：" & TxtOriPath & Chr(13) & Chr(10) + "-------------------------" & Chr(13) & Chr(10) & PrepareToSave()

        TextBoxDetail.Text = strSet

        ' The text file is overwritten, not appended, and uses the system default ANSI code page.
        Dim SW As New StreamWriter(TextFileName & ".txt", False, System.Text.Encoding.Default)
        SW.WriteLine(strSet)
        SW.Close()
    End Sub

    ''' <summary>
    ''' Builds and writes the same settings text as SaveTemplateFile, without saving any RTF files.
    ''' </summary>
    Public Sub SaveOnlySetupTemplateFile(ByVal TextFileName As String)

        Dim strSet As String = ""

        strSet = "*主文件：" & TxtOriPath & Chr(13) & Chr(10) + "-------------------------" & Chr(13) & Chr(10) & PrepareToSave()

        TextBoxDetail.Text = strSet

        Dim SW As New StreamWriter(TextFileName & ".txt", False, System.Text.Encoding.Default)
        SW.WriteLine(strSet)
        SW.Close()
    End Sub

    Private Sub FindContextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindContextToolStripMenuItem.Click
        '查找
        FindToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Starts a new document. When ShowExitTip is set the user is asked to save first: Yes saves
    ''' and then resets, No resets without saving, and Cancel leaves everything as it is. Any
    ''' exception is shown in full in a message box.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Try
            If ShowExitTip Then
                Dim A As MsgBoxResult
                A = MsgBox("当前源文件内容，或字体、颜色等属性已经更改，是否保存？", _
                    MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.MsgBoxSetForeground, "请先保存源文件")
                If A = MsgBoxResult.Yes Then
                    '保存源文件
                    SaveSourceFile()
                End If
                If A = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If

            ResetMainForm()

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the start template, renames the document to a fixed new-file name in the folder of
    ''' the current source path, and clears curve highlighting and selection. It then restores the
    ''' join option, the saved work coordinate system and the part display mode.
    ''' </summary>
    Public Sub ResetMainForm()

        ' This loads the start template that the template menu writes as "start.rtf".
        ReadSourceFile(IniFilePath & "\inifile\start.rtf")
        ' The folder comes from SourceFilePathName as it stands after the template is read, and
        ' the three path fields are then all set to the same new name.
        Dim tempStrn As String = Path.GetDirectoryName(SourceFilePathName) & "\新建源文件.rtf"
        TheMainSourcePath = tempStrn
        TxtOriPath = tempStrn
        SourceFilePathName = tempStrn
        ' 修改颜色
        UnHighLightLastCurve()
        ' 取消选中
        UG_Curve.ugCurveNum = -1
        ChkJoin.Checked = JoinCurve

        ' Restores TheCurrentWcs as the NX work coordinate system through the UF session.
        ufSess.Csys.SetWcs(TheCurrentWcs)

        SetShowPartMothed()

    End Sub

    ''' <summary>
    ''' Reopens the font choice for class one with the active box's current font-source flag, so the
    ''' source itself stays unchanged.
    ''' </summary>
    Private Sub LabelColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelColor1.Click
        SetUpFontIndex(0, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1)
    End Sub

    Private Sub LabelColor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelColor2.Click
        SetUpFontIndex(1, TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2)
    End Sub

    Private Sub LabelColorHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelColorHide.Click
        SetHideFontChar()
    End Sub

#End Region


#Region "算法 参数V"

    ''' <summary>
    ''' DrawBoundary follows the check box, and the extension text box is editable only while
    ''' boundary drawing is on.
    ''' </summary>
    Private Sub ChkPartOneBoundary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPartOneBoundary.CheckedChanged
        DrawBoundary = ChkPartOneBoundary.Checked
        TextBox_CenExten.Enabled = DrawBoundary
    End Sub

#End Region


    ''' <summary>
    ''' Shows the registration status. Each of the two checks runs only while SerialNumberBeenPassed
    ''' is still False, so the second is skipped once the first succeeds. A serial-number message
    ''' appears when registered without Sense5, a lock message when both flags are set, and
    ''' otherwise the registration form opens modelessly.
    ''' </summary>
    Private Sub RegToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegToolStripMenuItem.Click
        ' 显示指纹

        If Not SerialNumberBeenPassed Then
            Get_CPU_Num()
        End If

        If Not SerialNumberBeenPassed Then
            Sense_5_SetVerifyNumByEnv()
        End If

        If SerialNumberBeenPassed And (Not Sense5_SerialNumberBeenPassed) Then
            MsgBox("软件已经通过注册码成功注册！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
        ElseIf SerialNumberBeenPassed And Sense5_SerialNumberBeenPassed Then
            MsgBox("软件已经通过加密锁成功注册！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
        Else
            Dim strform As New FormReg
            strform.Show(Me)
            FormUtilities.ReparentForm(strform)
        End If
    End Sub

    ''' <summary>
    ''' Opens the remarks editor modally in whole-document mode, with a title for editing the
    ''' overall remarks.
    ''' </summary>
    Private Sub LabelOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelOther.Click      ' 打开对话框
        ' 打开对话框进行更改
        Dim rtnStr As String = ""
        Dim Frm As FormOtherModify = New FormOtherModify
        rtnStr = "编辑整体注释"
        Frm.IsTotalRemmasksType = True
        Frm.Text = rtnStr

        Frm.ShowDialog(Me)

    End Sub

    Private Sub LabelPartRem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPartRem.Click
        ' 打开对话框进行更改
        Dim rtnStr As String = ""
        Dim Frm As FormOtherModify = New FormOtherModify
        ' The dialog title names the active area, first to tenth; for a CurrentBox outside 1 to 10
        ' the title stays empty.
        Select Case CurrentBox
            Case 1
                rtnStr = "编辑第一区注释"
            Case 2
                rtnStr = "编辑第二区注释"
            Case 3
                rtnStr = "编辑第三区注释"
            Case 4
                rtnStr = "编辑第四区注释"
            Case 5
                rtnStr = "编辑第五区注释"
            Case 6
                rtnStr = "编辑第六区注释"
            Case 7
                rtnStr = "编辑第七区注释"
            Case 8
                rtnStr = "编辑第八区注释"
            Case 9
                rtnStr = "编辑第九区注释"
            Case 10
                rtnStr = "编辑第十区注释"
        End Select

        ' False puts the editor in per-area mode instead of whole-document mode.
        Frm.IsTotalRemmasksType = False
        Frm.Text = rtnStr

        Frm.ShowDialog(Me)
    End Sub


#Region "选项字体缩放"

    Private Sub LargeToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargeToolStripButton.Click
        LargeToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Zooms in by 25 percent, capped at 63.9 because RichTextBox accepts only factors below 64.
    ''' From 100 percent one click gives 125 percent and a second gives 156 percent, shown for box 3
    ''' as 当前输入区：03 (156%).
    ''' </summary>
    Private Sub LargeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargeToolStripMenuItem.Click      ' 放大
        ' The factor is read from the box rather than the stored RtboxZoom, so the step starts
        ' from the zoom the box actually has.
        RtboxZoom = TheCurrentRichBox.ZoomFactor

        RtboxZoom = 1.25 * RtboxZoom          ' 放大0.25倍
        If RtboxZoom >= 63.9 Then
            RtboxZoom = 63.9
            TheCurrentRichBox.ZoomFactor = RtboxZoom
            MsgBox("已到达最大缩放级别！")
        Else
            TheCurrentRichBox.ZoomFactor = RtboxZoom
        End If

        ' Format pads the box number to two digits and rounds the percentage to a whole number.
        PartToolStripMenuItem.Text = "当前输入区：" & Format(CurrentBox, "00") & _
                                    " (" & Format(TheCurrentRichBox.ZoomFactor * 100, "0") & "%)"
    End Sub

    ''' <summary>
    ''' Resets the active box to 100 percent zoom and refreshes the menu caption to match.
    ''' </summary>
    Private Sub RealToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RealToolStripMenuItem.Click      ' 还原
        RtboxZoom = 1
        TheCurrentRichBox.ZoomFactor = 1

        PartToolStripMenuItem.Text = "当前输入区：" & Format(CurrentBox, "00") & _
                                    " (" & Format(TheCurrentRichBox.ZoomFactor * 100, "0") & "%)"
    End Sub

    Private Sub CancelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripButton.Click
        RealToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Zooms out to 80 percent of the current factor, the inverse of the 1.25 step, so one zoom-out
    ''' undoes one zoom-in apart from rounding. From 100 percent it goes to 80, then 64, then 51
    ''' percent.
    ''' </summary>
    Private Sub SmallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallToolStripMenuItem.Click      ' 缩小
        RtboxZoom = TheCurrentRichBox.ZoomFactor

        RtboxZoom = 0.8 * RtboxZoom
        ' The floor of 0.1 keeps the factor above the RichTextBox lower limit of 1/64; landing
        ' exactly on 0.1 also shows the minimum-level message.
        If RtboxZoom <= 0.1 Then
            RtboxZoom = 0.1
            MsgBox("已到达最小缩放级别！")
        End If

        TheCurrentRichBox.ZoomFactor = RtboxZoom

        PartToolStripMenuItem.Text = "当前输入区：" & Format(CurrentBox, "00") & _
                                    " (" & Format(TheCurrentRichBox.ZoomFactor * 100, "0") & "%)"
    End Sub

    Private Sub SmallToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallToolStripButton.Click
        SmallToolStripMenuItem_Click(sender, e)
    End Sub

#End Region

#Region "插入隐藏字符"

    ''' <summary>
    ''' Context-menu entry for inserting a hidden character; it forwards to the main menu handler.
    ''' </summary>
    Private Sub CInsertHideCharToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CInsertHideCharToolStripMenuItem.Click
        InsertHideCharToolStripMenuItem_Click(sender, e)
    End Sub

#End Region

End Class
