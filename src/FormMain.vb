' Runs the CAM-link toggle, refills two font-library lists, switches the angle inputs, sizes the
' nested split panes and checks a license file for the main window. Resize and VisibleChanged call
' FormMainSize, which places SplitTotal under the toolbar and stretches the inner containers
' through the Fill helpers. Resizing a container raises its SizeChanged handler, which moves that
' splitter and fills it again. The form shares module-level state such as Update_ReplaceFirst, the
' library arrays and the saved MainFormHeight/MainFormWidth, and Option Compare Text makes string
' "=" comparisons case-insensitive.
Option Compare Text

Imports NXOpen
Imports NXOpen.BlockStyler
Imports System.Text
Imports System.DirectoryServices
Imports System.IO
Imports System.Management
Imports NXOpen.Features
Imports NXOpen.Positioning
Imports NXOpen.UF

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Toggles the CAM-link mode and refreshes its toolbar icon. A notice appears only when
    ''' temporary messages are enabled and no message thread is running, and its wording follows the
    ''' new state: on links text to machining operations, off unlinks them.
    ''' </summary>
    Private Sub UpdFirstToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdFirstToolStripMenuItem.Click
        Update_ReplaceFirst = Not Update_ReplaceFirst
        SetUpdateToolBarImage(Update_ReplaceFirst)

        CloseShowMessageDialog = False
        If ShowTempMessageBoolean = True And ThreadShowHasBeenStartID = False Then
            If Update_ReplaceFirst = True Then
                ShowTempMessage("创建CAM信息功能打开，文字与加工操作关联！")
            End If
            If Update_ReplaceFirst = False Then
                ShowTempMessage("创建CAM信息功能关闭，文字与加工操作断开关联！")
            End If
        End If
    End Sub

    Private Sub ReadInsideFontLib_InForm()
        ' Remembers both selections by item text before the lists are cleared, so they can be
        ' restored by position afterwards.
        Dim lib1selection As Integer = GetComBoxSelectIndexByItemName(ComboBox_Lib1, ComboBox_Lib1.GetItemText(ComboBox_Lib1.SelectedItem))
        Dim lib2selection As Integer = GetComBoxSelectIndexByItemName(ComboBox_Lib2, ComboBox_Lib2.GetItemText(ComboBox_Lib2.SelectedItem))
        Dim loopi As Integer

        Try
            TheInsideFontLibIndexOnLine = -1 '记录起始标记，便于后边在找到有效的无后续数据的库时，在库数据的index写-1 
            GetInsideFontLibrary(TheInsideFontLibIndexOnLine, TheInsideFontLibOnLine)

            ComboBox_Lib1.Items.Clear()
            ComboBox_Lib2.Items.Clear()

            ' The index is read as the last filled entry, so below zero means no library was
            ' found; a placeholder then keeps SelectedIndex 0 valid.
            If TheInsideFontLibIndexOnLine < 0 Then
                ComboBox_Lib1.Items.Add("NoneName")
                ComboBox_Lib2.Items.Add("NoneName")
            Else
                ' Inclusive bounds, so an index of 2 adds three names, entries 0 to 2.
                For loopi = 0 To TheInsideFontLibIndexOnLine
                    ComboBox_Lib1.Items.Add(TheInsideFontLibOnLine(loopi).LibName)
                    ComboBox_Lib2.Items.Add(TheInsideFontLibOnLine(loopi).LibName)
                Next
            End If

            ' A remembered position past the new last entry falls back to the first item; for
            ' example, selection 4 with index 2 gives 0.
            If lib1selection > TheInsideFontLibIndexOnLine Then
                ComboBox_Lib1.SelectedIndex = 0
            Else
                ComboBox_Lib1.SelectedIndex = lib1selection
            End If

            If lib2selection > TheInsideFontLibIndexOnLine Then
                ComboBox_Lib2.SelectedIndex = 0
            Else
                ComboBox_Lib2.SelectedIndex = lib2selection
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TotalBoxControl_ini_Set()
        ' Shows either the arrangement-angle input or the overall-angle input and labels,
        ' depending on TotalRotAngleOn.
        If TotalRotAngleOn = False Then
            Label42.Text = "排布角度"
            TextBox_RotAngle.Visible = True
            TextBox_TotalAngle.Visible = False
            Label_Totalangle1.Visible = False
            Label_Totalangle2.Visible = False
            Label31.Visible = True
            Label45.Visible = True
        End If
        If TotalRotAngleOn = True Then
            Label42.Text = "整体角度"
            TextBox_RotAngle.Visible = False
            TextBox_TotalAngle.Visible = True
            Label_Totalangle1.Visible = True
            Label_Totalangle2.Visible = True
            Label31.Visible = False
            Label45.Visible = False
        End If
    End Sub

    ' Also when the window is shown again: dialogs that hide it may resize its panes meanwhile, and Mono's
    ' split panels measure 0 while hidden.
    Private Sub FormMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize, Me.VisibleChanged ' 确定窗口大小属性
        FormMainSize()
        ' Maximizing reopens the bottom-right pane even if FormMainSize has just collapsed it for
        ' width.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            SplitBottom.Panel2Collapsed = False
        End If
    End Sub

    Private Sub FormMain_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        LocalLaseWindowsStatus = WindowState
        TextBoxDetail.Visible = False
    End Sub

    Private Sub FormMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' The height is clamped to the minimum and saved only when it is at least 2 pixels above
        ' it; with a minimum of 300, 301 is not stored but 302 is.
        If Me.Height < LocalMainFormMinHeight Then
            Me.Height = LocalMainFormMinHeight
        End If
        If Me.Height >= (LocalMainFormMinHeight + 2) Then
            MainFormHeight = Me.Height
        End If
        MainFormWidth = Me.Width
        TextBoxDetail.Visible = True
    End Sub


    Public Sub FormMainSize()
        SplitTotal.Top = ToolStrip.Bottom
        SplitTotal.Left = ToolStrip.Left
        SplitTotal_Fill()

        ' Collapses the bottom-right pane once TextBox_X plus two of its heights reaches the form
        ' width; Left 400, Width 120 and Height 20 give 560, so a 560-wide form collapses it.
        If (TextBox_X.Left + TextBox_X.Width + (2 * TextBox_X.Height)) >= Width Then
            SplitBottom.Panel2Collapsed = True
        Else
            SplitBottom.Panel2Collapsed = False
        End If

        ' The handler ignores its arguments, so it is called directly to place the splitter again
        ' after the panes were refilled.
        SplitTotal_SizeChanged(Nothing, Nothing)
    End Sub


    Private Sub SplitTotal_Fill()
        Split_UP.Height = SplitTotal.Panel1.Height
        Split_UP.Width = SplitTotal.Panel1.Width
        SplitBottom.Width = SplitTotal.Panel2.Width
        SplitBottom.Height = SplitTotal.Panel2.Height
        Split_UP_Fill()
        SplitBottom_Fill()

        ' Keeps the bottom pane tall enough to show Label20 plus 0.3 of a label height.
        SplitTotal.Panel2MinSize = Label20.Top + CInt(1.3 * Label9.Height)
    End Sub

    Private Sub Split_UP_Fill()
        Panel1.Width = Split_UP.Panel2.Width
        Panel1.Height = Split_UP.Panel2.Height
    End Sub

    Private Sub SplitBottom_Fill()
        Panel2.Width = SplitBottom.Panel1.Width
        Panel2.Height = SplitBottom.Panel1.Height
    End Sub


    Private Sub Split_UP_SizeChanged(sender As Object, e As EventArgs) Handles Split_UP.SizeChanged
        Dim NewDistance As Integer

        ' Leaves the right pane room for GroupBoxOut plus the scrollbar width; if less than 36
        ' pixels would remain on the left, the splitter stays where it is.
        NewDistance = Me.Width - GroupBoxOut.Width - LocalScrollWith
        If NewDistance < (3 * 12) Then
            NewDistance = 36
            Exit Sub
        End If

        Split_UP.SplitterDistance = NewDistance

        Split_UP_Fill()
    End Sub

    Private Sub SplitBottom_SizeChanged(sender As Object, e As EventArgs) Handles SplitBottom.SizeChanged
        SplitBottom.SplitterDistance = TextBox_X.Left + TextBox_X.Width + (Label33.Height)

        SplitBottom_Fill()
    End Sub

    Private Sub SplitTotal_SizeChanged(sender As Object, e As EventArgs) Handles SplitTotal.SizeChanged
        Dim NewDistance As Integer

        ' Reserves the space down to TextBox8's bottom plus 8 pixels. A height of 400 with
        ' TextBox8 at Top 300 and Height 22 gives 70, and the splitter goes at 70 plus
        ' SplitterWidth; below 30 it is left unchanged.
        NewDistance = SplitTotal.Height - TextBox8.Top - TextBox8.Height - 8
        If NewDistance < 30 Then
            NewDistance = 30
            Exit Sub
        End If

        SplitTotal.SplitterDistance = NewDistance + SplitTotal.SplitterWidth

        SplitTotal_Fill()
    End Sub

    Friend Function LicenseIsOk() As Boolean
        Dim tempstring As String = ""
        Dim rString As String

        ' Refuses until the processor serial has been read. It then compares the first line of
        ' iniFile\ArcText.lic with the value CreatLicenseNum derives from that serial,
        ' case-insensitively. A missing file returns False without a message box.
        If Win32_Processor_SerialNum_BeenGot = False Then
            MsgBox("正在提取计算机信息，请稍等再试", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "")
            LicenseIsOk = False
            Exit Function
        End If


        If File.Exists(IniFilePath + "\iniFile\ArcText.lic") = False Then
            LicenseIsOk = False
            Exit Function
        Else
            Dim sr As StreamReader = New StreamReader(IniFilePath + "\iniFile\ArcText.lic", System.Text.Encoding.Default)
            tempstring = sr.ReadLine
            sr.Close()
        End If

        rString = CreatLicenseNum(Win32_Processor_SerialNum.ToString)

        If tempstring = rString Then
            LicenseIsOk = True
            MsgBox("软件通过验证！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "")
        Else
            MsgBox("验证码错误，软件只能作为试用版使用", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "")
            LicenseIsOk = False
        End If
    End Function

End Class
