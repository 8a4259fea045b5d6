Option Compare Text
Imports System.IO
Imports System.Text
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "窗体的打开、关闭和激活"

    Public Sub New()
        ' The zone slots get their arrays and texts before the designer's zone check boxes, set on,
        ' focus their zones.
        For i As Integer = 0 To 10
            IniTextFormatParam(i, False)
        Next
        InitializeComponent()
        ' Those focuses checked the zone's font, arcing and vertical-alignment buttons before the designer put them in
        ' their rows, where checking one cleared no other: the rows are cleared, and the load checks the loaded zone's
        ' buttons again.
        For Each ZoneButton As RadioButton In {RdbWinFont1, RdbOutFont1, RdbInFont1, RdbWinFont2, RdbOutFont2, RdbInFont2,
                                               RdBNoARC, RdB_ARC_VER, RdBAllARC, RdB_ARC_HOR, RdBTop, RdBMid, RdBBottom}
            ZoneButton.Checked = False
        Next
    End Sub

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
        If RTBHideCharFont Is Nothing Then RTBHideCharFont = RtBox1.Font
        If RTBHideCharFont Is Nothing Then RTBHideCharFont = RtBox1.Font
        For N As Integer = 1 To 10
            If ZoneColor(N, 1).IsEmpty Then SetZoneColor(N, 1, LabelColor1.BackColor)
            If ZoneColor(N, 2).IsEmpty Then SetZoneColor(N, 2, LabelColor2.BackColor)
            If ZoneFont(N, 1) Is Nothing Then SetZoneFont(N, 1, ZoneBox(N).Font)
            If ZoneFont(N, 2) Is Nothing Then SetZoneFont(N, 2, ZoneBox(N).Font)
            ' Typed text is class 1: it takes the box's colour (before any text is loaded, which keeps its own).
            ZoneBox(N).ForeColor = ZoneColor(N, 1)
        Next
        For i As Integer = 0 To 10
            IniTextFormatParam(i, False)
        Next
        ' The internal libraries of the part fill the two lists; they start with the placeholder that
        ' stands for "none", so that each list always has a selection.
        For Each LibBox As ComboBox In {ComboBox_Lib1, ComboBox_Lib2}
            If LibBox.Items.Count = 0 Then LibBox.Items.Add("NoneName")
            If LibBox.SelectedIndex < 0 Then LibBox.SelectedIndex = 0
        Next
        ReadInsideFontLib_InForm()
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
            sw.WriteLine(CurveClearnceDist.ToString(System.Globalization.CultureInfo.InvariantCulture))
            sw.WriteLine(CurveClearnceTrimDist.ToString(System.Globalization.CultureInfo.InvariantCulture))
            sw.WriteLine("HzkMainToolDia")
            sw.WriteLine(HzkMainToolDia.ToString(System.Globalization.CultureInfo.InvariantCulture))
            sw.WriteLine("HzkDalbezoFloorSideWidth")
            sw.WriteLine(HzkDalbezoFloorSideWidth.ToString(System.Globalization.CultureInfo.InvariantCulture))
            sw.WriteLine("HzkDalbezoFloorSlotWidth")
            sw.WriteLine(HzkDalbezoFloorSlotWidth.ToString(System.Globalization.CultureInfo.InvariantCulture))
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
                StartFormCharComb = False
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

#Region "面板上作为按钮的标签"

    Private Sub Label_HZK_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_HZK_1.Click, Label_HZK_2.Click, Label_HZK_3.Click, Label_HZK_4.Click, Label_HZK_5.Click,
            Label_HZK_6.Click, Label_HZK_7.Click, Label_HZK_8.Click, Label_HZK_9.Click, Label_HZK_10.Click
        ' Label_HZK_N sets up the movable-type block of zone N.
        OpenHzkSetup(CInt(CType(sender, Label).Name.Substring("Label_HZK_".Length)))
    End Sub

    Private Sub BtnPickUpCurveText_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPickUpCurveText.Click
        PickTextCurveBlock(False)
    End Sub

    ' The text centre as the panel shows it (WCS).
    Private Function TextCentreWcs() As Double()
        Return New Double() {Val(TextBox_X.Text), Val(TextBox_Y.Text), Val(TextBox_Z.Text)}
    End Function

    ' The angle in degrees and the radius of a WCS point about the text centre.
    Private Function AngleAboutCentre(ByVal Pt() As Double) As Double
        Dim c() As Double = TextCentreWcs()
        Return Math.Atan2(Pt(1) - c(1), Pt(0) - c(0)) * 180.0 / Math.PI
    End Function

    Private Function RadiusAboutCentre(ByVal Pt() As Double) As Double
        Dim c() As Double = TextCentreWcs()
        Return Math.Sqrt((Pt(0) - c(0)) ^ 2 + (Pt(1) - c(1)) ^ 2)
    End Function

    ''' <summary>
    ''' Picks one point (two with ThisTwo: reference, then target) in WCS; False on cancel.
    ''' </summary>
    Private Function PickPoints(ByVal ThisTwo As Boolean, ByRef Pt1() As Double, ByRef Pt2() As Double) As Boolean
        Pt1 = New Double(2) {} : Pt2 = New Double(2) {}
        Try
            Me.Visible = False
            If Not gate.SelectWcsPosition(If(ThisTwo, "选择参考点", "选择目标点"), Pt1) Then Return False
            If ThisTwo AndAlso Not gate.SelectWcsPosition("选择目标点", Pt2) Then Return False
            Return True
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Function

    Private Shared Function AddToBoxValue(ByVal ThisBox As TextBox, ByVal ThisDelta As Double) As String
        Return Math.Round(Val(ThisBox.Text) + ThisDelta, 9).ToString
    End Function

    ' 排布角度 from one target point (zone 1's circumferential zero is the phase) or from a reference and a target point.
    Private Sub Label31_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label31.Click
        Dim p1(), p2() As Double
        If PickPoints(False, p1, p2) Then TextBox_RotAngle.Text = Math.Round(AngleAboutCentre(p1) - Val(TextBoxPhase.Text), 9).ToString
    End Sub

    Private Sub Label45_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label45.Click
        Dim p1(), p2() As Double
        If PickPoints(True, p1, p2) Then TextBox_RotAngle.Text = AddToBoxValue(TextBox_RotAngle, AngleAboutCentre(p2) - AngleAboutCentre(p1))
    End Sub

    ' 整体角度 the same way.
    Private Sub Label_Totalangle1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_Totalangle1.Click
        Dim p1(), p2() As Double
        If PickPoints(False, p1, p2) Then TextBox_TotalAngle.Text = Math.Round(AngleAboutCentre(p1) - Val(TextBoxPhase.Text), 9).ToString
    End Sub

    Private Sub Label_Totalangle2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_Totalangle2.Click
        Dim p1(), p2() As Double
        If PickPoints(True, p1, p2) Then TextBox_TotalAngle.Text = AddToBoxValue(TextBox_TotalAngle, AngleAboutCentre(p2) - AngleAboutCentre(p1))
    End Sub

    ' 排布中心点 at a point, or moved by the step between two points.
    Private Sub Label32_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label32.Click
        Dim p1(), p2() As Double
        If Not PickPoints(False, p1, p2) Then Exit Sub
        TextBox_X.Text = Math.Round(p1(0), 9).ToString : TextBox_Y.Text = Math.Round(p1(1), 9).ToString : TextBox_Z.Text = Math.Round(p1(2), 9).ToString
    End Sub

    Private Sub Label51_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label51.Click
        Dim p1(), p2() As Double
        If Not PickPoints(True, p1, p2) Then Exit Sub
        TextBox_X.Text = AddToBoxValue(TextBox_X, p2(0) - p1(0))
        TextBox_Y.Text = AddToBoxValue(TextBox_Y, p2(1) - p1(1))
        TextBox_Z.Text = AddToBoxValue(TextBox_Z, p2(2) - p1(2))
    End Sub

    ' 排布半径 of the zone through a point, or changed by the radial step between two points.
    Private Sub Label40_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label40.Click
        Dim p1(), p2() As Double
        If PickPoints(False, p1, p2) Then TextBoxRadius.Text = Math.Round(RadiusAboutCentre(p1), 9).ToString
    End Sub

    Private Sub Label48_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label48.Click
        Dim p1(), p2() As Double
        If Not PickPoints(True, p1, p2) Then Exit Sub
        Dim Box As TextBox = If(TextBox_DelatRad.Visible, TextBox_DelatRad, TextBoxRadius)
        Box.Text = AddToBoxValue(Box, RadiusAboutCentre(p2) - RadiusAboutCentre(p1))
    End Sub

    ' 整体半径 through a point, or changed by a radial step; with LabelTotalLocateByPt the total angle too.
    Private Sub Label55_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label55.Click
        Dim p1(), p2() As Double
        If PickPoints(False, p1, p2) Then TextBox_AllRadius.Text = Math.Round(RadiusAboutCentre(p1), 9).ToString
    End Sub

    Private Sub Label54_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label54.Click
        Dim p1(), p2() As Double
        If PickPoints(True, p1, p2) Then TextBox_AllRadius.Text = AddToBoxValue(TextBox_AllRadius, RadiusAboutCentre(p2) - RadiusAboutCentre(p1))
    End Sub

    Private Sub LabelTotalLocateByPt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelTotalLocateByPt.Click
        Dim p1(), p2() As Double
        If Not PickPoints(False, p1, p2) Then Exit Sub
        TextBox_AllRadius.Text = Math.Round(RadiusAboutCentre(p1), 9).ToString
        TextBox_TotalAngle.Text = Math.Round(AngleAboutCentre(p1) - Val(TextBoxPhase.Text), 9).ToString
    End Sub

    ' The radial offset of class-2 characters from class 1, from two points.
    Private Sub Label_DelatScondChar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_DelatScondChar.Click
        Dim p1(), p2() As Double
        If PickPoints(True, p1, p2) Then TextBoxVerDistChar2ToChar1.Text = Math.Round(RadiusAboutCentre(p2) - RadiusAboutCentre(p1), 9).ToString
    End Sub

    ' The circumferential block offset, the arc between two points on the zone's radius.
    Private Sub Lbl_Default_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Lbl_Default.Click
        Dim p1(), p2() As Double
        If Not PickPoints(True, p1, p2) Then Exit Sub
        Dim ZoneRadius As Double = GetValueFromExpression(TextBoxRadius.Text, 235)
        TextBox_BlockDefault.Text = Math.Round((AngleAboutCentre(p2) - AngleAboutCentre(p1)) * Math.PI / 180.0 * ZoneRadius, 9).ToString
    End Sub

    ''' <summary>
    ''' Lb_AngleN switches zone N's offset to zone 1 between an angle and an arc length.
    ''' </summary>
    Private Sub Lb_Angle2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Lb_Angle2.Click, Lb_Angle3.Click, Lb_Angle4.Click, Lb_Angle5.Click,
            Lb_Angle6.Click, Lb_Angle7.Click, Lb_Angle8.Click, Lb_Angle9.Click, Lb_Angle10.Click
        Dim N As Integer = CInt(CType(sender, Label).Name.Substring("Lb_Angle".Length))
        Dim f As Reflection.FieldInfo = GetType(Comput).GetField("Use" & N.ToString & "AngleToOne")
        f.SetValue(Nothing, Not CBool(f.GetValue(Nothing)))
        GroupBoxBlockOffset_ControlDisplay(CurrentBox)
    End Sub

    ''' <summary>
    ''' Lb_IdPtN: zone N's offset to zone 1 from a reference and a target point, as an angle or as the
    ''' arc on zone 1's radius.
    ''' </summary>
    Private Sub Lb_IdPt2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Lb_IdPt2.Click, Lb_IdPt3.Click, Lb_IdPt4.Click, Lb_IdPt5.Click,
            Lb_IdPt6.Click, Lb_IdPt7.Click, Lb_IdPt8.Click, Lb_IdPt9.Click, Lb_IdPt10.Click
        Dim N As Integer = CInt(CType(sender, Label).Name.Substring("Lb_IdPt".Length))
        Dim p1(), p2() As Double
        If Not PickPoints(True, p1, p2) Then Exit Sub
        Dim DeltaDeg As Double = AngleAboutCentre(p2) - AngleAboutCentre(p1)
        If UseAngleToOne(N) Then
            NamedControl("Ang" & N.ToString & "ToOneTextBox").Text = Math.Round(DeltaDeg, 9).ToString
        Else
            NamedControl("Arc" & N.ToString & "ToOneTextBox").Text = Math.Round(DeltaDeg * Math.PI / 180.0 * Radius_1, 9).ToString
        End If
    End Sub

    ' The block alignment labels step through left, middle and right; the direction label through clockwise and counter-clockwise.
    Private Sub LabelAlign_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelAlign.Click, LabelFromLocation.Click, LabelToLocation.Click, LabelArcLocation.Click
        Dim ThisLabel As Label = CType(sender, Label)
        Dim Names() As String = If(ThisLabel Is LabelArcLocation, New String() {"居左", "居中", "居右"}, New String() {"左侧", "中部", "右侧"})
        Dim NextCode As Integer = (BlockSideCode(ThisLabel.Text) + 1) Mod 3
        ThisLabel.Text = Names(NextCode)
        If CurrentBox < 1 Or CurrentBox > 10 Then Exit Sub
        With TheTextFormatParam(CurrentBox - 1)
            If ThisLabel Is LabelAlign Then .BlockAlignType = NextCode
            If ThisLabel Is LabelFromLocation Then .BlockAlignFromType = NextCode
            If ThisLabel Is LabelToLocation Then .BlockAlignToType = NextCode
            If ThisLabel Is LabelArcLocation Then .BlockAlignSelfType = NextCode
        End With
    End Sub

    Private Sub LabelAlignDir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelAlignDir.Click
        Dim Dir As Integer = If(LabelAlignDir.Text.Contains("逆时针"), 1, -1)
        LabelAlignDir.Text = If(Dir = 1, "再顺时针偏移", "再逆时针偏移")
        If CurrentBox >= 1 And CurrentBox <= 10 Then TheTextFormatParam(CurrentBox - 1).BlockAlignDir = Dir
    End Sub

    ' The radius reference of the relative radius: bottom, middle or top.
    Private Sub LabelRadLocation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelRadLocation.Click, LabelThisRadLocation.Click
        Dim ThisLabel As Label = CType(sender, Label)
        Dim NextCode As Integer = RadLocationCode(ThisLabel.Text) + 1
        If NextCode > 1 Then NextCode = -1
        ThisLabel.Text = If(NextCode < 0, "底径", If(NextCode = 0, "中径", "顶径"))
        If CurrentBox < 1 Or CurrentBox > 10 Then Exit Sub
        If ThisLabel Is LabelRadLocation Then TheTextFormatParam(CurrentBox - 1).DelatRadLocation = NextCode
        If ThisLabel Is LabelThisRadLocation Then TheTextFormatParam(CurrentBox - 1).DelatThisRadLocation = NextCode
    End Sub

    ' 弧长 / 弦长: how the character distance is measured.
    Private Sub LabelDistType_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelDistType.Click
        LabelDistType.Text = If(LabelDistType.Text = "弧长", "弦长", "弧长")
        If CurrentBox >= 1 And CurrentBox <= 10 Then TheTextFormatParam(CurrentBox - 1).CharDistType = If(LabelDistType.Text = "弧长", 0, 1)
    End Sub

    ' 默认空格 / 定义空格, shown as SetInterFaceControlParm shows a zone's space setting.
    Private Sub LabelSpace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSpace.Click
        Dim Defined As Boolean = (LabelSpace.Text = "默认空格")
        LabelSpace.Text = If(Defined, "定义空格", "默认空格")
        LabelSpace.ForeColor = If(Defined, Color.Blue, SystemColors.WindowText)
        TextBoxSPACE.BackColor = If(Defined, Color.SlateBlue, SystemColors.Window)
        TextBoxSPACE.ForeColor = If(Defined, Color.White, SystemColors.WindowText)
        TextBoxSPACE.Visible = Defined
        TextBoxSpaceCharWidthBy.Visible = Not Defined
        CharSpace = Defined
        IfSpace = Not Defined
        If CurrentBox >= 1 And CurrentBox <= 10 Then TheTextFormatParam(CurrentBox - 1).SpaceWidth = LabelSpace.Text & "/" & TextBoxSPACE.Text
    End Sub

    ' 排布半径 / 相对半径 of zones 2 to 10; zone 1 has only the absolute radius.
    Private Sub LabelDelatRad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelDelatRad.Click
        If CurrentBox < 2 Or CurrentBox > 10 Then Exit Sub
        TheTextFormatParam(CurrentBox - 1).UseRelativeRadius = Not TheTextFormatParam(CurrentBox - 1).UseRelativeRadius
        FocusZone(CurrentBox)
    End Sub

    ' 排布角度 / 整体角度.
    Private Sub Label42_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label42.Click
        TotalRotAngleOn = Not TotalRotAngleOn
        TotalBoxControl_ini_Set()
    End Sub

    ' The labels that open their context menu where they are clicked.
    Private Sub Label_012_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Label_012.MouseDown, LabelAngleRefRtBoxIndex.MouseDown,
            LabelRadialRefRtBoxIndex.MouseDown, LabelHilightTireFace.MouseDown, LabelClearTireFace.MouseDown
        Dim Menus As New Dictionary(Of Object, ContextMenuStrip) From {
            {Label_012, LineDistTypeContextMenuStrip}, {LabelAngleRefRtBoxIndex, AngleRefRtBoxIndexContextMenuStrip},
            {LabelRadialRefRtBoxIndex, RadialRefRtBoxIndexContextMenuStrip}, {LabelHilightTireFace, TireFaceHilightContextMenuStrip},
            {LabelClearTireFace, ClearTireFaceContextMenuStrip}}
        Menus(sender).Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' Picks arcs; the radius is their mean and the angle that of the first arc, taken at its middle,
    ''' start or end (ThisAngleType) and at its middle, inside or outside (ThisRadType), each plus its
    ''' offset.
    ''' </summary>
    Private Function PickArcsRadiusAngle(ByVal ThisAngleType As Integer, ByVal ThisAngleOffset As String, ByVal ThisRadType As Integer, ByVal ThisRadOffset As String,
                                         ByRef ThisRadius As Double, ByRef ThisAngleDeg As Double, ByRef ThisArcs() As Tag) As Boolean
        Dim Mask(0) As Selection.MaskTriple
        Mask(0).Type = UFConstants.UF_circle_type
        Mask(0).Subtype = 0
        Mask(0).SolidBodySubtype = 0
        ThisArcs = Nothing
        Try
            Me.Visible = False
            If Not SelectNXObjectsTag("选择圆弧", False, Mask, ThisArcs) OrElse ThisArcs Is Nothing OrElse ThisArcs.Length = 0 Then Return False
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
        Dim Center(2) As Double, StAngle, EdAngle, Rad, RadSum As Double
        For i As Integer = ThisArcs.Length - 1 To 0 Step -1
            GetArcDateToWCS(ThisArcs(i), Center, StAngle, EdAngle, Rad)
            RadSum += Rad
        Next
        ThisRadius = RadSum / ThisArcs.Length + GetValueFromExpression(ThisRadOffset, 0.0)
        Dim Half As Double = 0.5 * GetValueFromExpression(TheTextFormatParam(Math.Max(CurrentBox - 1, 0)).TheCharHeight(0), 10.0)
        If ThisRadType = 1 Then ThisRadius += Half
        If ThisRadType = 2 Then ThisRadius -= Half
        ' After the loop the first arc's centre and angles are left.
        Dim Angle As Double = If(ThisAngleType = 1, StAngle, If(ThisAngleType = 2, EdAngle, 0.5 * (StAngle + EdAngle)))
        ThisAngleDeg = Angle * 180.0 / Math.PI + GetValueFromExpression(ThisAngleOffset, 0.0) - Val(TextBoxPhase.Text)
        TextBox_X.Text = Center(0).ToString : TextBox_Y.Text = Center(1).ToString : TextBox_Z.Text = Center(2).ToString
        Return True
    End Function

    ' 关联圆弧: the text follows the picked arcs (kept with the text block); a right click sets the alignment on them.
    Private Sub LabelSelectArc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSelectArc.Click
        Dim Arcs() As Tag = Nothing
        Dim r, a As Double
        If Not PickArcsRadiusAngle(ArcAlignLinkType, ArcAlignLinkOffsetValueStr, ArcAlignRadLinkType, ArcAlignRadLinkOffsetValueStr, r, a, Arcs) Then Exit Sub
        TheLinkedArcIndex = Arcs.Length - 1
        TheLinkedArcTagForPart1 = Arcs
        SetUpRadLinkArc(LabelSelectArc, ArcAlignLinkType)
        GetLinkedArcDataToUse()
    End Sub

    ' 非关联圆弧 of the zone: its radius and angle once; and of the whole text: the total radius and angle.
    Private Sub LabelRadArc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelRadArc.Click
        Dim Arcs() As Tag = Nothing
        Dim r, a As Double
        If Not PickArcsRadiusAngle(ArcAlignType, ArcAlignOffsetValueStr, ArcAlignRadType, ArcAlignRadOffsetValueStr, r, a, Arcs) Then Exit Sub
        TextBoxRadius.Text = Math.Round(r, 9).ToString
        TextBox_RotAngle.Text = Math.Round(a, 9).ToString
    End Sub

    Private Sub Label53_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label53.Click
        Dim Arcs() As Tag = Nothing
        Dim r, a As Double
        If Not PickArcsRadiusAngle(ArcAlignTotalType, ArcAlignOffsetTotalValueStr, ArcAlignRadTotalType, ArcAlignRadOffsetTotalValueStr, r, a, Arcs) Then Exit Sub
        TextBox_AllRadius.Text = Math.Round(r, 9).ToString
        TextBox_TotalAngle.Text = Math.Round(a, 9).ToString
    End Sub

    Private Sub LabelSelectArc_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelSelectArc.MouseDown, LabelRadArc.MouseDown, Label53.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim ThisForm As New FormArcAlignPosition
        ThisForm.LocalArcAlignID = If(sender Is LabelSelectArc, 1, 0)
        ThisForm.LocalArcAlignTotal = (sender Is Label53)
        ThisForm.ShowDialog(Me)
    End Sub

    ' 选择对象，获取对象图层: the text goes to the layer of the picked curve or solid.
    Private Sub LabelSelectLayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSelectLayer.Click
        Dim Obj As TaggedObject = Nothing
        Dim Mask(1) As Selection.MaskTriple
        Mask(0).Type = Selection.SelectType.Curve
        Mask(1).Type = Selection.SelectType.SolidBody
        Try
            Me.Visible = False
            If SelectSingleObj("选择对象", "选择对象，获取对象图层", False, Mask, Obj) <> Selection.Response.ObjectSelected OrElse Obj Is Nothing Then Exit Sub
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
        Dim Props As UFObj.DispProps = Nothing
        ufSess.Obj.AskDisplayProperties(Obj.Tag, Props)
        TextBoxCustomLayer.Text = Props.layer.ToString
        CmbLayer.SelectedIndex = 1
    End Sub

    ' 工作层 / 指定层 / 原始层; the layer box is used with 指定层.
    Private Sub CmbLayer_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbLayer.SelectedIndexChanged
        If CmbLayer.SelectedIndex >= 0 Then DrawToLayerType = CmbLayer.SelectedIndex
        TextBoxCustomLayer.Enabled = (CmbLayer.SelectedIndex = 1)
    End Sub

    ' The internal library the user chooses for class 1 or 2 of the current zone; the lists' refills
    ' (ReadInsideFontLib_InForm) while a zone is shown leave the zone's kept name alone.
    Private Sub ComboBox_Lib1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_Lib1.SelectionChangeCommitted, ComboBox_Lib2.SelectionChangeCommitted
        If CurrentBox < 1 Or CurrentBox > 10 Then Exit Sub
        Dim Box As ComboBox = CType(sender, ComboBox)
        If Box Is ComboBox_Lib1 Then
            TheTextFormatParam(CurrentBox - 1).InsideFont1Name = ComboItemText(Box)
        Else
            TheTextFormatParam(CurrentBox - 1).InsideFont2Name = ComboItemText(Box)
        End If
    End Sub

    ''' <summary>
    ''' 设置WCS: the WCS moves to a picked point (orientation kept) and the text centre becomes its
    ''' origin.
    ''' </summary>
    Private Sub LabelSetupWCS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSetupWCS.Click
        Dim Pt(2) As Double
        Try
            Me.Visible = False
            If Not gate.SelectAcsPosition("选择新的WCS原点", Pt) Then Exit Sub
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
        Dim WcsTag As Tag = NXOpen.Tag.Null, MatrixTag As Tag = NXOpen.Tag.Null, NewWcs As Tag = NXOpen.Tag.Null
        Dim Origin(2) As Double
        ufSess.Csys.AskWcs(WcsTag)
        ufSess.Csys.AskCsysInfo(WcsTag, MatrixTag, Origin)
        ufSess.Csys.CreateTempCsys(Pt, MatrixTag, NewWcs)
        ufSess.Csys.SetWcs(NewWcs)
        TheCurrentWcs = NewWcs
        TextBox_X.Text = "0" : TextBox_Y.Text = "0" : TextBox_Z.Text = "0"
    End Sub

    ''' <summary>
    ''' 指定一点，快速摆正视图: the view turns about the WCS Z axis so that the direction from the text
    ''' centre to the point is up.
    ''' </summary>
    Private Sub LabelSpecifyView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSpecifyView.Click
        Dim p1(), p2() As Double
        If Not PickPoints(False, p1, p2) Then Exit Sub
        Dim a As Double = AngleAboutCentre(p1) * Math.PI / 180.0
        Dim XVect() As Double = {Math.Sin(a), -Math.Cos(a), 0}
        Dim YVect() As Double = {Math.Cos(a), Math.Sin(a), 0}
        MapVectWCS_to_ACS(XVect)
        MapVectWCS_to_ACS(YVect)
        Dim ZVect(2) As Double
        Vect1XtoVect2(XVect, YVect, ZVect)
        OrientWorkView(New Double() {XVect(0), XVect(1), XVect(2), YVect(0), YVect(1), YVect(2), ZVect(0), ZVect(1), ZVect(2)})
    End Sub

    ''' <summary>
    ''' Picks faces of the part, highlighted while they are picked.
    ''' </summary>
    Private Function PickFaces(ByVal ThisPrompt As String, ByRef ThisFaces() As Tag) As Boolean
        Dim Mask(0) As Selection.MaskTriple
        Mask(0).Type = UFConstants.UF_solid_type
        Mask(0).Subtype = 0
        Mask(0).SolidBodySubtype = 20 ' any face of a body
        ThisFaces = Nothing
        Try
            Me.Visible = False
            Return SelectNXObjectsTag(ThisPrompt, True, Mask, ThisFaces) AndAlso ThisFaces IsNot Nothing AndAlso ThisFaces.Length > 0
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
    End Function

    ' 轮胎侧曲面: the faces the text is put on, for all text blocks.
    Private Sub LabelPickupTopFace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelPickupTopFace.Click
        Dim Faces() As Tag = Nothing
        If Not PickFaces("选择轮胎侧曲面", Faces) Then Exit Sub
        TheIniTireSideFaceIndex = Faces.Length - 1
        TheTireSideFaceIndex = TheIniTireSideFaceIndex
        TheIniTireSideFaceTag = Faces
        TheTireSideFaceTag = CType(Faces.Clone, Tag())
        ReDim TheIniTireSideFace(TheIniTireSideFaceIndex)
        ReDim TheTireSideFace(TheIniTireSideFaceIndex)
        For i As Integer = 0 To TheIniTireSideFaceIndex
            TheIniTireSideFace(i) = CType(NXObjectManager.Get(Faces(i)), Face)
            TheTireSideFace(i) = TheIniTireSideFace(i)
        Next
        TimerFace.Start()
    End Sub

    ' The faces of the current text, before the common ones.
    Private Sub LabelSelectNowFace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSelectNowFace.Click
        Dim Faces() As Tag = Nothing
        If Not PickFaces("选择当前文字对应的曲面", Faces) Then Exit Sub
        TheNowTireSideFaceIndex = Faces.Length - 1
        TheNowTireSideFaceTag = Faces
        TimerNowFace.Start()
    End Sub

    ' 侧模底面: named so that the side-mould tools find them.
    Private Sub LabelPickupBottomFace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelPickupBottomFace.Click
        Dim Faces() As Tag = Nothing
        If Not PickFaces("选择侧模底面", Faces) Then Exit Sub
        For i As Integer = 0 To Faces.Length - 1
            ufSess.Obj.SetName(Faces(i), TheSideMouldBotFaceTitle & "_" & i.ToString)
        Next
        PickedBottomFaces = Faces
        TimerBotFace.Start()
    End Sub

    Private PickedBottomFaces() As Tag

    ' The picked faces stay highlighted until their timer ends.
    Private Sub TimerFace_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerFace.Tick, TimerNowFace.Tick, TimerBotFace.Tick
        CType(sender, Timer).Stop()
        Dim Faces() As Tag = If(sender Is TimerFace, TheIniTireSideFaceTag, If(sender Is TimerNowFace, TheNowTireSideFaceTag, PickedBottomFaces))
        If Faces Is Nothing Then Exit Sub
        For Each f As Tag In Faces
            Try
                ufSess.Disp.SetHighlight(f, UFConstants.UF_DISP_UNHIGHLIGHT)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' 选择关联曲线 / 选择非关联曲线: the width to fill is a curve's length, linked to the curve or
    ''' taken once.
    ''' </summary>
    Private Sub LabelGetArcJournal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelGetArcJournal.Click, LabelGetPartLength.Click
        Dim Obj As TaggedObject = Nothing
        Dim Mask(0) As Selection.MaskTriple
        Mask(0).Type = Selection.SelectType.Curve
        Try
            Me.Visible = False
            If SelectSingleObj("选择曲线", "选择曲线，以曲线长度作为充填宽度", False, Mask, Obj) <> Selection.Response.ObjectSelected OrElse Obj Is Nothing Then Exit Sub
        Finally
            Me.Visible = True
            Me.BringToFront()
        End Try
        Dim Length As Double
        ufSess.Curve.AskArcLength(Obj.Tag, 0, 1, NXOpen.UF.ModlUnits.ModlMmeter, Length)
        If sender Is LabelGetPartLength Then
            TextBoxFill.Text = Math.Round(Length, 9).ToString
            Exit Sub
        End If
        Dim HandleStr As String = ""
        ufSess.Tag.AskHandleFromTag(Obj.Tag, HandleStr)
        TextBoxParamFill.Text = HandleStr
        If CurrentBox >= 1 And CurrentBox <= 10 Then
            With TheTextFormatParam(CurrentBox - 1)
                .WidthToParamFillCurveHandleStr = HandleStr
                .WidthToParamID = True
                .WidthToFill = Length
            End With
        End If
        LabelGetArcJournal.ImageIndex = 9
        TextBoxFill.Visible = False
        TextBoxParamFill.Visible = True
    End Sub

    ' 高级设置 and the preview settings of the zone's font.
    Private Sub Label_More_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_More.Click, LabelSetupPreview.Click
        GetValueFromInterfaceControl(CurrentBox - 1)
        Dim ThisForm As New FormFont_More
        ThisForm.ShowDialog(Me)
    End Sub

    ' 字体排布圆以及字间距的测量位置.
    Private Sub LabelEditFontDist_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelEditFontDist.MouseDown
        Dim ThisForm As New FormCharDistType
        ThisForm.ShowDialog(Me)
        If CurrentBox >= 1 And CurrentBox <= 10 Then LabelEditFontDist.ImageIndex = TheTextFormatParam(CurrentBox - 1).CharDistLocate
    End Sub

    ' 创建: an external library from the text already laid out in NX.
    Private Sub Label_New1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_New1.Click, Label_New2.Click
        TheCreatUserFontForm = New CreatUserFontForm
        TheCreatUserFontForm.Show(Me)
        NXOpenUI.FormUtilities.ReparentForm(TheCreatUserFontForm)
    End Sub

    ' 沿半径方向平移.
    Private Sub Label28_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label28.Click
        Dim ThisForm As New FormMoveAlongRadial
        ' Each step clears the block's own radial height.
        ThisForm.LocalTextBlockWidth = TotalPartHeight
        ThisForm.Show(Me)
        NXOpenUI.FormUtilities.ReparentForm(ThisForm)
    End Sub

    ' The output options read at drawing time.
    Private Sub CheckBoxOnlyDrawProfile_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxOnlyDrawProfile.CheckedChanged
        DrawOnlyUsePartProfile = CheckBoxOnlyDrawProfile.Checked
    End Sub

    Private Sub ChkHighLight_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkHighLight.CheckedChanged
        CurveKeepHighLight = ChkHighLight.Checked
        If CurveKeepHighLight Then HighLightLastCurve() Else UnHighLightLastCurve()
    End Sub

    Private Sub ChKAddRemStr_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChKAddRemStr.CheckedChanged
        DrawDrftLabelText = ChKAddRemStr.Checked
    End Sub

    ' 自动法向角: the angle box is read-only and the two sub-options usable while it is on.
    Private Sub CheckBoxAutoNormalAngle_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxAutoNormalAngle.CheckedChanged
        CheckBoxAutoNormalAngle_Line.Enabled = CheckBoxAutoNormalAngle.Checked
        CheckBoxAutoAngleAccurate.Enabled = CheckBoxAutoNormalAngle.Checked
        TextBoxNormalAngle.ReadOnly = CheckBoxAutoNormalAngle.Checked
        If CurrentBox >= 1 And CurrentBox <= 10 Then TheTextFormatParam(CurrentBox - 1).UseAutoNormalAngle = CheckBoxAutoNormalAngle.Checked
    End Sub

    ' 默认: the zero point of the layout back to its default angle, 90 degrees.
    Private Sub Label38_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label38.Click
        TextBoxPhase.Text = "90"
    End Sub

    ' 清零: the text centre back to the WCS origin.
    Private Sub Label14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label14.Click
        TextBox_X.Text = "0.0" : TextBox_Y.Text = "0.0" : TextBox_Z.Text = "0.0"
    End Sub

    ' 字体加边框 is read again when the text is drawn; the flag follows the box at once.
    Private Sub ChBokFontBound_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChBokFontBound.CheckedChanged
        ID_DrawFontBoundary = ChBokFontBound.Checked
    End Sub

    ' 说明 of the arc-ization options.
    Private Sub Label3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label3.Click
        MsgBox("字体是否圆弧化" & vbCrLf & vbCrLf & "(1)." & RdBNoARC.Text & "：每个字符整体旋转到排布位置，字形不变。" & vbCrLf & vbCrLf &
               "(2)." & RdB_ARC_VER.Text & "：字符沿排布圆弧弯曲，水平线除外。" & vbCrLf & vbCrLf &
               "(3)." & RdBAllARC.Text & "：字符的全部线条随排布圆弧弯曲，可另外保持斜直线、水平线不变。" & vbCrLf & vbCrLf &
               "(4)." & RdB_ARC_HOR.Text & "：字符只沿水平方向圆弧化。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

#End Region

End Class
