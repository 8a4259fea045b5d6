' Switches the form's controls between the line, arc and Rdb_Ini layout modes, and loads a font
' library file into the character array of the current box. The three radio-button handlers all
' call ControlsEnable. It first re-enables everything and then applies, in order, the arc flag,
' CurrentBox, the line flag, the Rdb_Ini flag and finally TotalRadiusOn, so each later step
' overrides the earlier ones. ReadFontLib1 first resolves a usable path, searching
' FontPathForSearch and then a local folder beside the displayed part, and reports progress in the
' NX listing window. It then clears the array for CurrentBox and hands it to PrepareToReadLibFile,
' which may copy the file locally before ReadOutFontLibrary fills the array.
Option Compare Text
Imports ArcText.Comput
Imports NXOpen.UF
Partial Class FormMain
    Inherits System.Windows.Forms.Form

#Region "根据所选类型使控件可用或不可用"

    '根据textarray True or False 控件可用或不可用


    Private Sub ControlsEnable(ThisTrue_Or_False As Boolean, LineArray As Boolean, IniTextArray As Boolean)

        '所有控件先变为可用
        GroupBoxLineToLine.Enabled = True
        ' Every control in this list is first re-enabled so the later blocks start from a known
        ' state. The Rdb_Ini block below disables exactly the same set again, so the two lists
        ' must be kept in step when a control is added.
        GroupBox_TextAngle.Enabled = True
        GroupBoxArc.Enabled = True
        GroupBoxAlign.Enabled = True
        GroupBoxFillType.Enabled = True
        GroupBox_Local_HZK.Enabled = True
        GroupBoxOther.Enabled = True
        Label56.Enabled = True
        Label55.Enabled = True
        Label54.Enabled = True
        Label53.Enabled = True
        Label48.Enabled = True
        Label40.Enabled = True
        LabelRadArc.Enabled = True
        TextBox_AllRadius.Enabled = True
        Label39.Enabled = True
        LabelDelatRad.Enabled = True
        LabelSelectArc.Enabled = True
        TextBoxRadius.Enabled = True
        TextBox_DelatRad.Enabled = True
        Label2.Enabled = True

        ' All three handlers pass RdB_Arc.Checked as the first argument, so the arc and alignment
        ' groups are usable only in arc mode. The Rdb_Ini block can still switch them off
        ' afterwards.
        GroupBoxArc.Enabled = ThisTrue_Or_False
        GroupBoxAlign.Enabled = ThisTrue_Or_False


        ' The radio-button states are copied into the three mode flags on every change, so other
        ' code can read the current mode without touching the controls.
        DrawTextToArc = RdB_Arc.Checked
        DrawTextToLine = RdB_Line.Checked
        DrawTextToIni = Rdb_Ini.Checked

        ' For box 1 the radial-location labels are always disabled, whatever the mode. For boxes 2
        ' and up they follow the arc flag.
        If CurrentBox = 1 Then
            Label39.Enabled = False
            LabelThisRadLocation.Enabled = False
            Label44.Enabled = False
            LabelRadialRefRtBoxIndex.Enabled = False
            LabelRadLocation.Enabled = False
            Label46.Enabled = False
        Else
            Label39.Enabled = ThisTrue_Or_False
            LabelThisRadLocation.Enabled = ThisTrue_Or_False
            Label44.Enabled = ThisTrue_Or_False
            LabelRadialRefRtBoxIndex.Enabled = ThisTrue_Or_False
            LabelRadLocation.Enabled = ThisTrue_Or_False
            Label46.Enabled = ThisTrue_Or_False
        End If


        LabelEditFontDist.Enabled = ThisTrue_Or_False

        ' The cylinder option is usable only while line mode is checked, independent of the arc
        ' flag.
        CheckBoxCylinder.Enabled = RdB_Line.Checked


        ' All three buttons are reset to default colours before one is highlighted; otherwise a
        ' button selected earlier would keep its dark-blue highlight.
        RdB_Line.ForeColor = DefaultForeColor
        RdB_Line.BackColor = DefaultBackColor
        RdB_Arc.ForeColor = DefaultForeColor
        RdB_Arc.BackColor = DefaultBackColor
        Rdb_Ini.ForeColor = DefaultForeColor
        Rdb_Ini.BackColor = DefaultBackColor

        ' Select Case True highlights the first checked button in the order line, arc, Rdb_Ini, in
        ' white on dark blue. If none is checked, none is highlighted.
        Select Case True
            Case RdB_Line.Checked
                RdB_Line.BackColor = Color.DarkBlue
                RdB_Line.ForeColor = Color.White
            Case RdB_Arc.Checked
                RdB_Arc.BackColor = Color.DarkBlue
                RdB_Arc.ForeColor = Color.White
            Case Rdb_Ini.Checked
                Rdb_Ini.BackColor = Color.DarkBlue
                Rdb_Ini.ForeColor = Color.White
        End Select

        ' Only the RdB_Line handler passes True for LineArray, and CheckedChanged fires both when
        ' that button becomes checked and when it becomes unchecked. For box 2 and above, the
        ' per-box radius box is swapped for the relative-radius box. The relative flag is written
        ' at index CurrentBox - 1 because TheTextFormatParam is zero-based: box 3 writes element
        ' 2.
        If LineArray And CurrentBox > 1 Then
            LabelDelatRad.Text = "相对半径" & CurrentBox.ToString
            TheTextFormatParam(CurrentBox - 1).UseRelativeRadius = True
            LabelDelatRad.ForeColor = Color.Blue
            TextBox_DelatRad.Visible = True
            TextBoxRadius.Visible = False

            Call LabelRadLocationEnable(True)
        End If

        ' In Rdb_Ini mode the same controls enabled at the top are disabled, overriding the arc
        ' and box settings above. The TotalRadiusOn block that follows still re-enables some of
        ' them; for example, in the Else branch TextBoxRadius and LabelSelectArc come back on.
        If IniTextArray = True Then
            GroupBoxLineToLine.Enabled = False
            GroupBox_TextAngle.Enabled = False
            GroupBoxArc.Enabled = False
            GroupBoxAlign.Enabled = False
            GroupBoxFillType.Enabled = False
            GroupBox_Local_HZK.Enabled = False
            GroupBoxOther.Enabled = False
            Label56.Enabled = False
            Label55.Enabled = False
            Label54.Enabled = False
            Label53.Enabled = False
            Label48.Enabled = False
            Label40.Enabled = False
            LabelRadArc.Enabled = False
            TextBox_AllRadius.Enabled = False
            Label39.Enabled = False
            LabelDelatRad.Enabled = False
            LabelSelectArc.Enabled = False
            TextBoxRadius.Enabled = False
            TextBox_DelatRad.Enabled = False
            Label2.Enabled = False
        End If

        ' The overall-radius switch is applied last, so it wins over every earlier step. When it
        ' is on, the overall radius box and Label54/Label55 become editable and the per-box radius
        ' is locked. When it is off, the reverse happens.
        If TotalRadiusOn = True Then
            Label56.Text = "整体半径"
            TotalRadiusOn = True
            TextBox_AllRadius.Enabled = True
            TextBox_AllRadius.ReadOnly = False
            TextBoxRadius.ReadOnly = True
            Label54.Enabled = True
            Label55.Enabled = True
            LabelSelectArc.Enabled = False
            LabelRadArc.Enabled = False
            Label40.Enabled = False
            Label48.Enabled = False
            Label2.Enabled = False
            TextBoxRadius.Enabled = False
            TextBoxRadius.ReadOnly = True
            ' For boxes 2 and up this shows the relative-radius box, as line mode does, but it
            ' does not set UseRelativeRadius in TheTextFormatParam.
            If CurrentBox > 1 Then
                LabelDelatRad.Text = "相对半径" & CurrentBox.ToString
                LabelDelatRad.ForeColor = Color.Blue
                TextBox_DelatRad.Visible = True
                TextBoxRadius.Visible = False

                Call LabelRadLocationEnable(True)
            End If
        Else
            ' The label caption records which radius is in force. TotalRadiusOn is rewritten with
            ' the value it already holds in each branch.
            Label56.Text = "排布半径"
            TotalRadiusOn = False
            TextBox_AllRadius.Enabled = False
            TextBox_AllRadius.ReadOnly = True
            TextBoxRadius.ReadOnly = False
            Label54.Enabled = False
            Label55.Enabled = False
            LabelSelectArc.Enabled = True
            LabelRadArc.Enabled = True
            Label40.Enabled = True
            Label48.Enabled = True
            Label2.Enabled = True
            TextBoxRadius.Enabled = True
            TextBoxRadius.ReadOnly = False
        End If

    End Sub

    ''' <summary>
    ''' The arc handler passes False for LineArray, so switching to arc never triggers the
    ''' relative-radius display from the line branch.
    ''' </summary>
    Private Sub RdB_Arc_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Arc.CheckedChanged
        Call ControlsEnable(RdB_Arc.Checked, False, Rdb_Ini.Checked)
    End Sub

    Private Sub RdB_Line_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Line.CheckedChanged
        ' The first argument is still RdB_Arc.Checked, so selecting line leaves the arc and
        ' alignment groups disabled while the line-only relative-radius step runs.
        Call ControlsEnable(RdB_Arc.Checked, True, Rdb_Ini.Checked)

    End Sub

    ''' <summary>
    ''' Rdb_Ini.Checked is passed as the third argument, so checking this button disables the shared
    ''' control set and unchecking it leaves that set enabled.
    ''' </summary>
    Private Sub Rdb_Ini_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Ini.CheckedChanged
        Call ControlsEnable(RdB_Arc.Checked, False, Rdb_Ini.Checked)
    End Sub

#End Region


#Region "读点阵字库1 MSub"

    ''' <summary>
    ''' ThisFontFile is ByVal, so any corrected path is not returned to the caller; it is published
    ''' only through TextBoxLib1.Text. The file is read only if some candidate path exists.
    ''' Otherwise the method ends silently and the warning text built below stays in
    ''' TheNoFoundFontLibFile.
    ''' </summary>
    Sub ReadFontLib1(ByVal ThisFontFile As String)
        Dim JJ As Integer
        Dim IsOpen As Boolean = False


        ' Boxes 1 to 10 each get their own progress message, and a warning is appended to
        ' TheNoFoundFontLibFile. Any other CurrentBox value leaves both unchanged. The warning is
        ' cleared only when a path is found or a read finishes, so repeated failures accumulate
        ' lines.
        Select Case CurrentBox
            Case 1
                messageToShow = "正在读取自定义字库：一区一类字..."
                TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取一区一类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."
            Case 2
                messageToShow = "正在读取自定义字库：二区一类字..."
                TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取二区一类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."
            Case 3
                messageToShow = "正在读取自定义字库：三区一类字..."
                TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取三区一类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."
            Case 4
                messageToShow = "正在读取自定义字库：四区一类字..."
                TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取四区一类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."
            Case 5
                messageToShow = "正在读取自定义字库：五区一类字..."
                TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取五区一类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."
            Case 6
                messageToShow = "正在读取自定义字库：六区一类字..."
                TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取六区一类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."
            Case 7
                messageToShow = "正在读取自定义字库：七区一类字..."
                TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取七区一类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."
            Case 8
                messageToShow = "正在读取自定义字库：八区一类字..."
                TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取八区一类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."
            Case 9
                messageToShow = "正在读取自定义字库：九区一类字..."
                TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取九区一类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."
            Case 10
                messageToShow = "正在读取自定义字库：十区一类字..."
                TheNoFoundFontLibFile = TheNoFoundFontLibFile & vbNewLine & " 还没有正确读取十区一类字库！接下来将自动读取上次的自定义字库，出现错误时，请手动读取..."
        End Select

        Dim fileName As String
        Dim fileNameStr As String
        Dim filename1 As String
        Dim FileLength As Long

        Try
            ' The search runs only when the given path is missing. FontPathForSearch(5) is
            ' overwritten with the folder of the displayed part. If no part is displayed, the
            ' resulting exception is swallowed by the Catch and the search is skipped.
            If System.IO.File.Exists(ThisFontFile) = False Then
                filename1 = ThisFontFile
                fileName = System.IO.Path.GetFileName(ThisFontFile)

                ' 对于 [开发/字库] 目录,需要动态生成.所以就直接替换.
                FontPathForSearch(5) = System.IO.Path.GetDirectoryName(gate.TheSess.Parts.Display.FullPath)

                ' For each of the six search folders, up to three candidates are tried in order,
                ' stopping at the first that exists. The first is the folder plus the bare file
                ' name. The second and third are the folder plus the tail of the old path starting
                ' at BridgeFoldOfFontLib or at LocalFoldOfFontLib. For example, an old path
                ' containing that folder name keeps its name and every part after it, appended to
                ' each search folder.
                For JJ = 0 To 5

                    fileNameStr = FontPathForSearch(JJ) + "\" + fileName
                    If System.IO.File.Exists(fileNameStr) = True Then
                        ThisFontFile = fileNameStr '更新正确的路径
                        TextBoxLib1.Text = ThisFontFile
                        TheNoFoundFontLibFile = ""
                        Exit For
                    Else
                        '在字库所选目录不存在情况下，试图在上一级目录或下一级目录中查找
                        If ThisFontFile.IndexOf(BridgeFoldOfFontLib, StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                            filename1 = ThisFontFile.Substring(ThisFontFile.IndexOf(BridgeFoldOfFontLib, StringComparison.CurrentCultureIgnoreCase))
                            fileNameStr = FontPathForSearch(JJ) + "\" + filename1
                            If System.IO.File.Exists(fileNameStr) = True Then
                                ThisFontFile = fileNameStr '更新正确的路径
                                TextBoxLib1.Text = ThisFontFile
                                TheNoFoundFontLibFile = ""
                                Exit For
                            End If
                        End If
                    End If

                    If ThisFontFile.IndexOf(LocalFoldOfFontLib, StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                        filename1 = ThisFontFile.Substring(ThisFontFile.IndexOf(LocalFoldOfFontLib, StringComparison.CurrentCultureIgnoreCase))
                        fileNameStr = FontPathForSearch(JJ) + "\" + filename1
                        If System.IO.File.Exists(fileNameStr) = True Then
                            ThisFontFile = fileNameStr '更新正确的路径
                            TextBoxLib1.Text = ThisFontFile
                            TheNoFoundFontLibFile = ""
                            Exit For
                        End If
                    End If

                Next
            End If

        Catch ex As Exception

        End Try

        ' This is a last fallback: the bare file name is looked up inside LocalFoldOfFontLib under
        ' the displayed part's folder. Unlike the earlier search, this lookup is not wrapped in
        ' Try.
        If System.IO.File.Exists(ThisFontFile) = False Then
            Dim FileName2 As String = System.IO.Path.GetFileName(ThisFontFile)
            ThePartFilePath = IO.Path.GetDirectoryName(gate.TheSess.Parts.Display.FullPath)
            FileName2 = ThePartFilePath + "\" + LocalFoldOfFontLib + "\" + FileName2
            If System.IO.File.Exists(FileName2) = True Then
                ThisFontFile = FileName2
                TextBoxLib1.Text = ThisFontFile
                TheNoFoundFontLibFile = ""
            End If
        End If

        If System.IO.File.Exists(ThisFontFile) = True Then  '确保文件存在

            If System.IO.File.Exists(ThisFontFile) = True Then
                ' The byte length is divided by 1000 and assigned to a Long, so it is rounded
                ' rather than truncated. For example, 2,499,600 bytes gives 2499.6, which becomes
                ' 2500 and counts as a large library. The value is clamped to at least 1, so tiny
                ' files report 1KB.
                FileLength = My.Computer.FileSystem.GetFileInfo(ThisFontFile).Length / 1000

                If FileLength < 1 Then FileLength = 1

                ' An already open listing window receives the progress line when
                ' ShowReadFontLibWindow is set or the file is at least 2500KB. A closed window is
                ' opened only for files of 2500KB or more, and it receives an extra please-wait
                ' line first.
                If ShowReadFontLibWindow = True Or FileLength >= 2500 Then
                    ufSess.Ui.IsListingWindowOpen(IsOpen)
                    If IsOpen = True Then
                        ufSess.Ui.WriteListingWindow(messageToShow & "(大小为 " & FileLength & "KB)" & "：  " & ThisFontFile & vbNewLine)
                        ufSess.Ui.UpdateListingWindow()
                    End If


                    If IsOpen = False And FileLength >= 2500 Then
                        ufSess.Ui.OpenListingWindow()
                        ufSess.Ui.WriteListingWindow("请稍候，正在读入大型字库，需要的时间会稍长一些......" & vbNewLine)
                        ufSess.Ui.WriteListingWindow(messageToShow & "(大小为 " & FileLength & "KB)" & "：  " & ThisFontFile & vbNewLine)
                        ufSess.Ui.UpdateListingWindow()
                    End If

                End If

                ' Box 1 is reloaded only when TheTextFormatParam(0).UseSystemFont1 is 1; boxes 2
                ' to 10 are reloaded unconditionally. Each reload clears the ready flag and zeroes
                ' BeInput and the four counts for entries 0 to TheWindowsCharUpBoundary. The ready
                ' flag is passed ByRef so the reader can set it. Afterwards the box's NewLib and
                ' ReadAgain flags are cleared.
                If CurrentBox = 1 Then
                    If TheTextFormatParam(0).UseSystemFont1 = 1 Then  '系统“自定义字体1”选中
                        CharAlreadyRead1 = False
                        For JJ = 0 To TheWindowsCharUpBoundary
                            MyCharPart1_1(JJ).BeInput = False
                            MyCharPart1_1(JJ).NumPoint = 0
                            MyCharPart1_1(JJ).NumArc = 0
                            MyCharPart1_1(JJ).NumLine = 0
                            MyCharPart1_1(JJ).NumSpline = 0
                        Next
                        ' These two shared values are reset to the same starting numbers before
                        ' every box's read, whichever box is being loaded.
                        MaxSplineNumber = 120
                        MaxPointNumber = 1

                        PrepareToReadLibFile(MyCharPart1_1, ThisFontFile, CharAlreadyRead1)

                        NewLib1 = False
                        FontLib11ReadAgain = False
                    End If
                End If

                ' Unlike box 1, this box and the ones after it do not check UseSystemFont1, so an
                ' existing file always replaces the array contents.
                If CurrentBox = 2 Then
                    CharAlreadyRead2 = False
                    For JJ = 0 To TheWindowsCharUpBoundary
                        MyCharPart2_1(JJ).BeInput = False
                        MyCharPart2_1(JJ).NumPoint = 0
                        MyCharPart2_1(JJ).NumArc = 0
                        MyCharPart2_1(JJ).NumLine = 0
                        MyCharPart2_1(JJ).NumSpline = 0
                    Next
                    MaxSplineNumber = 120
                    MaxPointNumber = 1

                    PrepareToReadLibFile(MyCharPart2_1, ThisFontFile, CharAlreadyRead2)

                    NewLib2 = False
                    FontLib21ReadAgain = False
                End If
                If CurrentBox = 3 Then
                    CharAlreadyRead3 = False
                    For JJ = 0 To TheWindowsCharUpBoundary
                        MyCharPart3_1(JJ).BeInput = False
                        MyCharPart3_1(JJ).NumPoint = 0
                        MyCharPart3_1(JJ).NumArc = 0
                        MyCharPart3_1(JJ).NumLine = 0
                        MyCharPart3_1(JJ).NumSpline = 0
                    Next
                    MaxSplineNumber = 120
                    MaxPointNumber = 1

                    PrepareToReadLibFile(MyCharPart3_1, ThisFontFile, CharAlreadyRead3)

                    NewLib3 = False
                    FontLib31ReadAgain = False
                End If
                If CurrentBox = 4 Then
                    CharAlreadyRead4 = False
                    For JJ = 0 To TheWindowsCharUpBoundary
                        MyCharPart4_1(JJ).BeInput = False
                        MyCharPart4_1(JJ).NumPoint = 0
                        MyCharPart4_1(JJ).NumArc = 0
                        MyCharPart4_1(JJ).NumLine = 0
                        MyCharPart4_1(JJ).NumSpline = 0
                    Next
                    MaxSplineNumber = 120
                    MaxPointNumber = 1

                    PrepareToReadLibFile(MyCharPart4_1, ThisFontFile, CharAlreadyRead4)

                    NewLib4 = False
                    FontLib41ReadAgain = False
                End If
                If CurrentBox = 5 Then
                    CharAlreadyRead5 = False
                    For JJ = 0 To TheWindowsCharUpBoundary
                        MyCharPart5_1(JJ).BeInput = False
                        MyCharPart5_1(JJ).NumPoint = 0
                        MyCharPart5_1(JJ).NumArc = 0
                        MyCharPart5_1(JJ).NumLine = 0
                        MyCharPart5_1(JJ).NumSpline = 0
                    Next
                    MaxSplineNumber = 120
                    MaxPointNumber = 1

                    PrepareToReadLibFile(MyCharPart5_1, ThisFontFile, CharAlreadyRead5)

                    NewLib5 = False
                    FontLib51ReadAgain = False
                End If
                If CurrentBox = 6 Then
                    CharAlreadyRead6 = False
                    For JJ = 0 To TheWindowsCharUpBoundary
                        MyCharPart6_1(JJ).BeInput = False
                        MyCharPart6_1(JJ).NumPoint = 0
                        MyCharPart6_1(JJ).NumArc = 0
                        MyCharPart6_1(JJ).NumLine = 0
                        MyCharPart6_1(JJ).NumSpline = 0
                    Next
                    MaxSplineNumber = 120
                    MaxPointNumber = 1

                    PrepareToReadLibFile(MyCharPart6_1, ThisFontFile, CharAlreadyRead6)

                    NewLib6 = False
                    FontLib61ReadAgain = False
                End If
                If CurrentBox = 7 Then
                    CharAlreadyRead7 = False
                    For JJ = 0 To TheWindowsCharUpBoundary
                        MyCharPart7_1(JJ).BeInput = False
                        MyCharPart7_1(JJ).NumPoint = 0
                        MyCharPart7_1(JJ).NumArc = 0
                        MyCharPart7_1(JJ).NumLine = 0
                        MyCharPart7_1(JJ).NumSpline = 0
                    Next
                    MaxSplineNumber = 120
                    MaxPointNumber = 1

                    PrepareToReadLibFile(MyCharPart7_1, ThisFontFile, CharAlreadyRead7)

                    NewLib7 = False
                    FontLib71ReadAgain = False
                End If
                If CurrentBox = 8 Then
                    CharAlreadyRead8 = False
                    For JJ = 0 To TheWindowsCharUpBoundary
                        MyCharPart8_1(JJ).BeInput = False
                        MyCharPart8_1(JJ).NumPoint = 0
                        MyCharPart8_1(JJ).NumArc = 0
                        MyCharPart8_1(JJ).NumLine = 0
                        MyCharPart8_1(JJ).NumSpline = 0
                    Next
                    MaxSplineNumber = 120
                    MaxPointNumber = 1

                    PrepareToReadLibFile(MyCharPart8_1, ThisFontFile, CharAlreadyRead8)

                    NewLib8 = False
                    FontLib81ReadAgain = False
                End If
                If CurrentBox = 9 Then
                    CharAlreadyRead9 = False
                    For JJ = 0 To TheWindowsCharUpBoundary
                        MyCharPart9_1(JJ).BeInput = False
                        MyCharPart9_1(JJ).NumPoint = 0
                        MyCharPart9_1(JJ).NumArc = 0
                        MyCharPart9_1(JJ).NumLine = 0
                        MyCharPart9_1(JJ).NumSpline = 0
                    Next
                    MaxSplineNumber = 120
                    MaxPointNumber = 1

                    PrepareToReadLibFile(MyCharPart9_1, ThisFontFile, CharAlreadyRead9)

                    NewLib9 = False
                    FontLib91ReadAgain = False
                End If
                If CurrentBox = 10 Then
                    CharAlreadyRead10 = False
                    For JJ = 0 To TheWindowsCharUpBoundary
                        MyCharPart10_1(JJ).BeInput = False
                        MyCharPart10_1(JJ).NumPoint = 0
                        MyCharPart10_1(JJ).NumArc = 0
                        MyCharPart10_1(JJ).NumLine = 0
                        MyCharPart10_1(JJ).NumSpline = 0
                    Next
                    MaxSplineNumber = 120
                    MaxPointNumber = 1

                    PrepareToReadLibFile(MyCharPart10_1, ThisFontFile, CharAlreadyRead10)

                    NewLib10 = False
                    FontLib101ReadAgain = False
                End If

                ' The warning is cleared whenever the file exists, even when box 1 skipped reading
                ' because UseSystemFont1 was not 1.
                TheNoFoundFontLibFile = ""
            Else
                ' Label_FA_Click is called directly, with Nothing for sender and e, right after
                ' the message asking the user to open a library.
                Dim e As System.EventArgs = Nothing   '仿真Button_FA_Click()函数的e
                Dim sender As Object = Nothing
                MsgBox("请打开字库", MsgBoxStyle.OkOnly)
                Call Label_FA_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The source library is copied into LocalFoldOfFontLib beside the displayed part, and the
    ''' folder is created if needed. An existing copy is overwritten only when the two last-write
    ''' times differ and the two paths differ, compared without regard to case, so a source that
    ''' already is the local copy is never copied onto itself. All errors are swallowed. The caller
    ''' still reads from the source path, not from the copy.
    ''' </summary>
    Private Sub CreatLocalFontLibSub(ThisSourceFontLibFile As String) '如果有本地字库，确保本地字库内容是最新的
        Dim LocalLibFolder As String
        Dim LocalLibFile As String
        Dim FileNameOfSourceFile As String
        Dim LibTime1 As String
        Dim PartTime1 As String

        ThePartFilePath = gate.TheSess.Parts.Display.FullPath

        Try
            LocalLibFolder = IO.Path.GetDirectoryName(ThePartFilePath) + "\" + LocalFoldOfFontLib

            FileNameOfSourceFile = IO.Path.GetFileName(ThisSourceFontLibFile)

            If IO.Directory.Exists(LocalLibFolder) = False Then
                IO.Directory.CreateDirectory(LocalLibFolder)
            End If
            LocalLibFile = LocalLibFolder + "\" + FileNameOfSourceFile

            If IO.File.Exists(LocalLibFile) Then
                ' The timestamps are compared as formatted text, so any difference in either
                ' direction triggers a copy. A difference finer than the formatted value goes
                ' unnoticed.
                LibTime1 = IO.File.GetLastWriteTime(ThisSourceFontLibFile).ToString()
                PartTime1 = IO.File.GetLastWriteTime(LocalLibFile).ToString()


                If LibTime1 <> PartTime1 And StrComp(ThisSourceFontLibFile, LocalLibFile, CompareMethod.Text) <> 0 Then
                    My.Computer.FileSystem.CopyFile(ThisSourceFontLibFile, LocalLibFile, True)
                End If

            Else
                My.Computer.FileSystem.CopyFile(ThisSourceFontLibFile, LocalLibFile, True)
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The whole form is disabled while the library is read, to block input. Finally re-enables it
    ''' even when the read throws, and the exception text is shown in a message box. The array and
    ''' the ready flag are passed ByRef, so ReadOutFontLibrary fills the caller's per-box array
    ''' directly.
    ''' </summary>
    Private Sub PrepareToReadLibFile(ByRef ThisChar() As UnitFontFormat, ThisFile As String, ByRef ThisReady As Boolean)

        Try
            Me.Enabled = False
            ' The local copy is made before the read only when CopyFontLibToLocal is set. A failed
            ' copy does not stop the read, because CreatLocalFontLibSub swallows its own errors.
            If CopyFontLibToLocal = True Then Call CreatLocalFontLibSub(ThisFile)

            ReadOutFontLibrary(ThisChar, ThisFile, ThisReady)

            Me.Enabled = True

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Me.Enabled = True
        End Try

    End Sub


#End Region

End Class
