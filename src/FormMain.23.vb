Option Compare Text
Imports System.IO
Imports System.Text
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "窗体的打开、关闭和激活"

    ''' <summary>
    ''' Puts the last session's settings (lastSet.ini, read by gate.Main) into the window, gives the
    ''' zones their colours and fonts, then opens the last source file, or the start template when
    ''' there is none.
    ''' </summary>
    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The current zone is shown on white, the others on the control colour.
        RTBoxGrayColor = SystemColors.Control
        RTBox1BackColor = SystemColors.Window : RTBox2BackColor = SystemColors.Window : RTBox3BackColor = SystemColors.Window
        RtBox4BackColor = SystemColors.Window : RtBox5BackColor = SystemColors.Window : RtBox6BackColor = SystemColors.Window
        RtBox7BackColor = SystemColors.Window : RtBox8BackColor = SystemColors.Window : RtBox9BackColor = SystemColors.Window
        RtBox10BackColor = SystemColors.Window
        ' The class colours and fonts start as the panel's colour labels and the boxes' font show.
        If RTBHideCharColor.IsEmpty Then RTBHideCharColor = LabelColorHide.BackColor
        For N As Integer = 1 To 10
            If ZoneColor(N, 1).IsEmpty Then SetZoneColor(N, 1, LabelColor1.BackColor)
            If ZoneColor(N, 2).IsEmpty Then SetZoneColor(N, 2, LabelColor2.BackColor)
            If ZoneFont(N, 1) Is Nothing Then SetZoneFont(N, 1, ZoneBox(N).Font)
            If ZoneFont(N, 2) Is Nothing Then SetZoneFont(N, 2, ZoneBox(N).Font)
        Next
        For i As Integer = 0 To 10
            IniTextFormatParam(i, False)
        Next
        TheInsertHideCharForm = New FormInsertHideChar
        ThisCpt = New Double(2) {}
        SetSourceAttributeNames()
        ReportSystemFontError = True
        ReportFontLibError = True
        ChangeDesigner = True

        ' The folded window keeps the title, menu and tool bars.
        LocalScrollWith = SystemInformation.VerticalScrollBarWidth
        LocalFormTitleHeight = Height - ClientSize.Height
        LocalMainFormMinHeight = LocalFormTitleHeight + ToolStrip.Bottom
        If TheMainNameVersion <> "" Then Text = TheMainNameVersion

        ' The window as it was closed last time.
        StartPosition = FormStartPosition.Manual
        If MainFormWidth >= 360 Then Width = MainFormWidth
        If MainFormHeight >= 240 Then Height = MainFormHeight
        If Screen.FromPoint(New System.Drawing.Point(MainLeft, MainTop)).WorkingArea.Contains(MainLeft, MainTop) Then Location = New System.Drawing.Point(MainLeft, MainTop)
        SetTextPartSplitterWidth(TextPartSplitterWidth)
        SetUpdateToolBarImage(Update_ReplaceFirst)

        ' The last source file, or the start template.
        CurrentBox = 1
        If TxtOriPath <> "" AndAlso File.Exists(TxtOriPath) AndAlso Path.GetFileNameWithoutExtension(TxtOriPath) <> "start" Then
            SourceFilePathName = TxtOriPath
            SourceFileName = Path.GetFileName(TxtOriPath)
            SourceFileOnlyPath = Path.GetDirectoryName(TxtOriPath)
            OpenPrevFileSub()
        Else
            If SourceFileOnlyPath = "" OrElse Not Directory.Exists(SourceFileOnlyPath) Then SourceFileOnlyPath = ArcText_Temp_Dir
            SourceFilePathName = SourceFileOnlyPath & "\" & SourceFileName
            ResetMainForm()
            If DefaultModel = 4 Then
                CombinCharToolStripMenuItem_Click(Nothing, Nothing)
            ElseIf DefaultModel = 0 Then
                ArcTextToolStripMenuItem_Click(Nothing, Nothing)
            End If
        End If

        If MainWindowState = FormWindowState.Maximized.ToString Then WindowState = FormWindowState.Maximized
        FormMainSize()
        ' The splitters where they were left.
        Dim Splits() As SplitContainer = {Split_UP, SplitBottom, SplitTotal, SplitRT1234567890, SplitRT34567890, SplitRT3456, SplitRT7890}
        Dim Positions() As Integer = {SplitAllPos, SplitBottomPos, SplitTotalPos, Split1234567890Pos, Split34567890Pos, Split3456Pos, Split7890Pos}
        For k As Integer = 0 To Splits.Length - 1
            Try
                If Positions(k) > 0 Then Splits(k).SplitterDistance = Positions(k)
            Catch ex As Exception
                ' A position that no longer fits the window is left to the layout.
            End Try
        Next
        TotalBoxControl_ini_Set()
        Label56_Click(Nothing, Nothing)
        Chk_HZK_CheckedChanged(Nothing, Nothing)
        SetFillTypeControls()
        FocusZone(If(TheLastFoucsBoxNum >= 1 And TheLastFoucsBoxNum <= 10, TheLastFoucsBoxNum, 1))
        ShowExitTip = False
    End Sub

    ''' <summary>
    ''' Offers to save a changed source file, stores the zone being edited, then writes the session
    ''' settings (window, splitters, model, font paths and the source file) that the next start reads.
    ''' Closing the main window ends the program: the start marker window goes too.
    ''' </summary>
    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If ShowExitTip Then
            Dim Answer As MsgBoxResult = MsgBox("当前源文件内容，或字体、颜色等属性已经更改，是否保存？",
                MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "请先保存源文件")
            If Answer = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
            If Answer = MsgBoxResult.Yes Then SaveSourceFile()
        End If
        GetValueFromInterfaceControl(CurrentBox - 1)
        SaveSessionSettings()
        Try
            If TheFlagForm IsNot Nothing AndAlso Not TheFlagForm.IsDisposed Then TheFlagForm.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The settings the next start reads: lastSet.ini (window, splitters, model, zone), LetArray.ini
    ''' (font library paths, the source file and the library search folders), the colour table and
    ''' the clean-up patterns.
    ''' </summary>
    Private Sub SaveSessionSettings()
        MainWindowState = If(WindowState = FormWindowState.Maximized, FormWindowState.Maximized.ToString, FormWindowState.Normal.ToString)
        If WindowState = FormWindowState.Normal Then
            MainLeft = Left
            MainTop = Top
            MainFormWidth = Width
            If Not FormDefMinSizeState Then MainFormHeight = Height
        End If
        SplitAllPos = Split_UP.SplitterDistance
        SplitBottomPos = SplitBottom.SplitterDistance
        SplitTotalPos = SplitTotal.SplitterDistance
        Split1234567890Pos = SplitRT1234567890.SplitterDistance
        Split34567890Pos = SplitRT34567890.SplitterDistance
        Split3456Pos = SplitRT3456.SplitterDistance
        Split7890Pos = SplitRT7890.SplitterDistance
        TheLastFoucsBoxNum = CurrentBox
        TxtOriPath = SourceFilePathName
        LetOriPath = TextBoxLib1.Text
        LetOriPath2 = TextBoxLib2.Text
        Try
            SaveIniFile()
        Catch ex As Exception
        End Try
        Try
            SaveLetArrayFile()
        Catch ex As Exception
        End Try
        Try
            SaveIniColorFile(IniFilePath & "\iniFile\lastColorSet.ini")
        Catch ex As Exception
        End Try
        Try
            SaveDeleteFile()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' LetArray.ini in the layout Comput.StartSub reads: a key line, then its value on the next line
    ''' (the class-2 library after "/" on its own line, the search folders in eight lines).
    ''' </summary>
    Private Sub SaveLetArrayFile()
        Using sw As New StreamWriter(IniFilePath & "\inifile\LetArray.ini", False, Encoding.Default)
            sw.WriteLine("FontLibPath")
            sw.WriteLine(LetOriPath)
            sw.WriteLine("二类字库/" & LetOriPath2)
            sw.WriteLine("SourceFilePath")
            sw.WriteLine(TxtOriPath)
            sw.WriteLine("DefFilePath")
            sw.WriteLine(DefOriPath)
            sw.WriteLine("FontPathForSarch_Bak")
            For i As Integer = 0 To 4
                sw.WriteLine(FontPathForSearch(i))
            Next
            sw.WriteLine(BridgeFoldOfFontLib)
            sw.WriteLine(LocalFoldOfFontLib)
            sw.WriteLine(CopyFontLibToLocal.ToString)
            sw.WriteLine("TheParentUseID")
            sw.WriteLine(TheParentCurveUseID.ToString)
            sw.WriteLine(CurveClearnceDist.ToString)
            sw.WriteLine(CurveClearnceTrimDist.ToString)
            sw.WriteLine("HzkMainToolDia")
            sw.WriteLine(HzkMainToolDia.ToString)
            sw.WriteLine("HzkDalbezoFloorSideWidth")
            sw.WriteLine(HzkDalbezoFloorSideWidth.ToString)
            sw.WriteLine("HzkDalbezoFloorSlotWidth")
            sw.WriteLine(HzkDalbezoFloorSlotWidth.ToString)
        End Using
    End Sub

    ''' <summary>
    ''' The program works only in the part it was started from; in another part it closes, as its
    ''' dialogs do.
    ''' </summary>
    Private Sub FormMain_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Try
            If gate.TheSess.Parts.Display Is Nothing OrElse gate.ufSess.Part.AskNumParts() <= 0 Then
                Me.Close()
            ElseIf gate.ufSess.Part.AskDisplayPart <> gate.TheStartPartTag Then
                gate.TheNXOpen_UI.NXMessageBox.Show("报警信息", NXMessageBox.DialogType.Error, "圆弧文字程序是从名称为" & gate.TheDisplayPartName & "的文件中启动的，在当前的文件中无法使用，程序必须立即关闭！关闭后，可从当前文件中重新启动")
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "输入区 4-10"

    Private Sub RtBox4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox4.Click, RtBox5.Click, RtBox6.Click, RtBox7.Click, RtBox8.Click, RtBox9.Click, RtBox10.Click
        TheMainInsertLocation = CType(sender, RichTextBox).SelectionStart
    End Sub

    ''' <summary>
    ''' Double-clicking a hidden character opens its settings, as in zones 1 to 3.
    ''' </summary>
    Private Sub RtBox4_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox4.DoubleClick, RtBox5.DoubleClick, RtBox6.DoubleClick, RtBox7.DoubleClick, RtBox8.DoubleClick, RtBox9.DoubleClick, RtBox10.DoubleClick
        If TheMainInsertLocation < TheCurrentRichBox.Text.Length Then
            CurrentHideChar = TheCurrentRichBox.Text.Chars(TheMainInsertLocation)
            If CurrentHideChar <> "" AndAlso DistHideChar(AscW(CurrentHideChar)).HideCharID Then
                HideCharBound = AscW(CurrentHideChar)
                StartFormCharComb = True
                SetupCharDistAndHideChar()
                StartFormCharComb = True
            End If
        End If
    End Sub

    Private Sub RtBox4_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles RtBox4.MouseDown, RtBox5.MouseDown, RtBox6.MouseDown, RtBox7.MouseDown, RtBox8.MouseDown, RtBox9.MouseDown, RtBox10.MouseDown
        ' A right click makes the zone under the pointer current before its context menu opens.
        If e.Button = MouseButtons.Right Then CType(sender, RichTextBox).Focus()
    End Sub

    Private Sub RtBox4_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox4.MouseEnter, RtBox5.MouseEnter, RtBox6.MouseEnter, RtBox7.MouseEnter, RtBox8.MouseEnter, RtBox9.MouseEnter, RtBox10.MouseEnter
        If TheInsertHideCharForm IsNot Nothing AndAlso TheInsertHideCharForm.Created Then Me.Focus()
    End Sub

    Private Sub RtBox4_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox4.SelectionChanged, RtBox5.SelectionChanged, RtBox6.SelectionChanged, RtBox7.SelectionChanged, RtBox8.SelectionChanged, RtBox9.SelectionChanged, RtBox10.SelectionChanged
        PartToolStripMenuItem.ForeColor = CType(sender, RichTextBox).SelectionColor
    End Sub

    Private Sub RtBox4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox4.TextChanged, RtBox5.TextChanged, RtBox6.TextChanged, RtBox7.TextChanged, RtBox8.TextChanged, RtBox9.TextChanged, RtBox10.TextChanged
        Font2HasBeenSearch = False
        ShowExitTip = True
    End Sub

#End Region

#Region "面板的数值框"

    ''' <summary>
    ''' Enter in a value box of the panel: a value that does not evaluate gets the update's own
    ''' message and stays for correction; a good one is stored in the current zone and drawn.
    ''' </summary>
    Private Sub ValueBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxD1.KeyDown, TextBoxD2.KeyDown, TextBoxFill.KeyDown, TextBoxFillFac.KeyDown,
            TextBoxH1.KeyDown, TextBoxH1_Add.KeyDown, TextBoxH2.KeyDown, TextBoxH2_Add.KeyDown, TextBoxLD.KeyDown, TextBoxLineWidth1.KeyDown, TextBoxLineWidth2.KeyDown,
            TextBoxNormalAngle.KeyDown, TextBoxPhase.KeyDown, TextBoxRadius.KeyDown, TextBoxSPACE.KeyDown, TextBoxTitleAngle1.KeyDown, TextBoxTitleAngle2.KeyDown,
            TextBoxW1.KeyDown, TextBoxW2.KeyDown, TextBox_AllRadius.KeyDown, TextBox_BlockDefault.KeyDown, TextBox_DelatRad.KeyDown, TextBox_RotAngle.KeyDown,
            TextBox_TotalAngle.KeyDown, TextBox_X.KeyDown, TextBox_Y.KeyDown, TextBox_Z.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True
        Dim Box As TextBox = CType(sender, TextBox)
        If Not ValueBoxIsValid(Box) Then Exit Sub
        GetValueFromInterfaceControl(CurrentBox - 1)
        UpdateBegin()
    End Sub

    ''' <summary>
    ''' True when the box's text evaluates as an NX expression; otherwise the message the update gives
    ''' for a wrong expression is shown and the text is selected for correction.
    ''' </summary>
    Private Function ValueBoxIsValid(ByVal Box As TextBox) As Boolean
        ExpressionRightID = True
        GetValueFromExpression(Box.Text, 0.0)
        If ExpressionRightID Then Return True
        MsgBox("下面的表达式出现错误，以默认数据代替，请更正表达式并再次更新！" & vbNewLine & vbNewLine & TheExpressStringToShow, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "提示")
        ExpressionRightID = True
        Box.Focus()
        Box.SelectAll()
        Return False
    End Function

    ''' <summary>
    ''' The middle button opens the expression input for the value, as for the class-2 alignment box.
    ''' </summary>
    Private Sub ValueBox_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Arc2ToOneTextBox.MouseDown, Arc3ToOneTextBox.MouseDown, Arc4ToOneTextBox.MouseDown,
            Arc5ToOneTextBox.MouseDown, Arc6ToOneTextBox.MouseDown, Arc7ToOneTextBox.MouseDown, Arc8ToOneTextBox.MouseDown, Arc9ToOneTextBox.MouseDown, Arc10ToOneTextBox.MouseDown,
            TextBoxD1.MouseDown, TextBoxD2.MouseDown, TextBoxFill.MouseDown, TextBoxH1.MouseDown, TextBoxH2.MouseDown, TextBoxLD.MouseDown, TextBoxRadius.MouseDown,
            TextBoxSPACE.MouseDown, TextBoxW1.MouseDown, TextBoxW2.MouseDown, TextBox_AllRadius.MouseDown, TextBox_BlockDefault.MouseDown, TextBox_DelatRad.MouseDown,
            TextBox_RotAngle.MouseDown, TextBox_TotalAngle.MouseDown, TextBox_X.MouseDown, TextBox_Y.MouseDown, TextBox_Z.MouseDown
        If e.Button <> MouseButtons.Middle Then Exit Sub
        Dim Box As TextBox = CType(sender, TextBox)
        Dim Caption As String = ToolTip1.GetToolTip(Box)
        If Caption = "" Then Caption = Box.Name
        SetTextBoxExpress("第" & Format(CurrentBox, "00") & "区" & Caption, Box, Me)
        If InputExpressString <> "" Then Box.Text = InputExpressString
    End Sub

    Private Sub TextBoxSpaceCharWidthBy_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxSpaceCharWidthBy.TextChanged
        ' The default space takes the width of this character when the library has no space.
        If TextBoxSpaceCharWidthBy.Text <> "" Then SpaceCharDefaultWidthBy = TextBoxSpaceCharWidthBy.Text.Chars(0)
    End Sub

    Private Sub TextBoxCustomLayer_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxCustomLayer.TextChanged
        ' NX layers are 1 to 256; other text leaves the layer as it was.
        Dim Layer As Integer = CInt(Val(TextBoxCustomLayer.Text))
        If Layer >= 1 And Layer <= 256 Then CustomLayerToDraw = Layer
    End Sub

#End Region

End Class
