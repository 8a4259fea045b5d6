' Event handlers for part of the main form. Clicks on the alignment and arc radio buttons write
' numeric codes and flags into form-level fields (AlignMth, OptIdcate, AlignAngle,
' FontAlignHorMth), which other code reads. Helpers parse text-box numbers, describe fonts and
' close input areas. Handlers for rich-text input boxes 1 to 3 track the caret, open the
' hidden-character setup on double-click, and on focus make that box current. On focus, the
' outgoing box's interface values are saved first, then the incoming box's colours, fonts,
' parameter record and hidden-character table are loaded into shared fields.
Option Compare Text
Option Strict Off
Imports System
Imports System.Math
Imports NXOpen
Imports NXOpen.Utilities
Imports NXOpen.UF
Imports System.Threading.Thread
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms.ComboBox

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "设置参数和第一类字、第二类字互相引用"
    ''' <summary>
    ''' Each line-alignment radio button writes one code into AlignMth: 0 default, 1 left, 2 mid, 3
    ''' right, 4 to 6 the block variants. Click is used rather than CheckedChanged, so setting
    ''' Checked from code does not change AlignMth.
    ''' </summary>
    Private Sub RdBLinLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBLinLeft.Click
        AlignMth = 1
    End Sub

    Private Sub RdBLinMid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBLinMid.Click
        AlignMth = 2
    End Sub

    Private Sub RdBLinRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBLinRight.Click
        AlignMth = 3
    End Sub
    Private Sub RdBLinDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBLinDefault.Click
        AlignMth = 0
    End Sub

    ''' <summary>
    ''' The block variants use codes 4 to 6, which continue after the plain left, mid and right
    ''' codes 1 to 3.
    ''' </summary>
    Private Sub RdBLinBlock_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBLinBlock_Left.Click
        AlignMth = 4
    End Sub

    Private Sub RdBLinBlock_Mid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBLinBlock_Mid.Click
        AlignMth = 5
    End Sub

    Private Sub RdBLinBlock_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBLinBlock_Right.Click
        AlignMth = 6
    End Sub


    Private Sub HideFontToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HideFontToolStripMenuItem.Click
        SetHideFontChar()
    End Sub

    ''' <summary>
    ''' The four arc handlers are identical. Each re-reads all four buttons into OptIdcate(0..3), so
    ''' the array mirrors the whole group whichever button was clicked. Example: clicking
    ''' RdB_ARC_HOR gives F,F,F,T, which enables the slant-line box and disables the horizontal-line
    ''' box.
    ''' </summary>
    Private Sub RdBNoARC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBNoARC.Click
        OptIdcate(0) = Me.RdBNoARC.Checked
        OptIdcate(1) = Me.RdB_ARC_VER.Checked
        OptIdcate(2) = Me.RdBAllARC.Checked
        OptIdcate(3) = Me.RdB_ARC_HOR.Checked


        ' Slant lines are allowed for options 2 and 3. Horizontal lines are allowed only for
        ' option 2.
        Me.Chk_SlantLine.Enabled = OptIdcate(2) Or OptIdcate(3)

        Me.Chk_HorLine.Enabled = OptIdcate(2)

    End Sub

    ''' <summary>
    ''' The same refresh as RdBNoARC_Click, repeated so that the clicked button's handler updates
    ''' the state.
    ''' </summary>
    Private Sub RdB_ARC_VER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdB_ARC_VER.Click
        OptIdcate(0) = Me.RdBNoARC.Checked
        OptIdcate(1) = Me.RdB_ARC_VER.Checked
        OptIdcate(2) = Me.RdBAllARC.Checked
        OptIdcate(3) = Me.RdB_ARC_HOR.Checked

        Me.Chk_SlantLine.Enabled = OptIdcate(2) Or OptIdcate(3)

        Me.Chk_HorLine.Enabled = OptIdcate(2)
    End Sub

    Private Sub RdBAllARC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBAllARC.Click
        OptIdcate(0) = Me.RdBNoARC.Checked
        OptIdcate(1) = Me.RdB_ARC_VER.Checked
        OptIdcate(2) = Me.RdBAllARC.Checked
        OptIdcate(3) = Me.RdB_ARC_HOR.Checked

        Me.Chk_SlantLine.Enabled = OptIdcate(2) Or OptIdcate(3)

        Me.Chk_HorLine.Enabled = OptIdcate(2)
    End Sub

    Private Sub RdB_ARC_HOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdB_ARC_HOR.Click

        OptIdcate(0) = Me.RdBNoARC.Checked
        OptIdcate(1) = Me.RdB_ARC_VER.Checked
        OptIdcate(2) = Me.RdBAllARC.Checked
        OptIdcate(3) = Me.RdB_ARC_HOR.Checked

        Me.Chk_SlantLine.Enabled = OptIdcate(2) Or OptIdcate(3)

        Me.Chk_HorLine.Enabled = OptIdcate(2)

    End Sub

    ''' <summary>
    ''' AlignAngle always reflects RdBRadLine. Both handlers of the pair read RdBRadLine, so
    ''' whichever of them fires, the stored value ends up the same.
    ''' </summary>
    Private Sub RdBRadLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBRadLine.CheckedChanged
        AlignAngle = Me.RdBRadLine.Checked
    End Sub

    Private Sub RdBDist_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBDist.CheckedChanged
        AlignAngle = Me.RdBRadLine.Checked
    End Sub

    ''' <summary>
    ''' This sets code 1 without reading Checked, and CheckedChanged fires on both checking and
    ''' unchecking. The value left in FontAlignHorMth is therefore the one from the last
    ''' Top/Mid/Bottom handler to run.
    ''' </summary>
    Private Sub RdBTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBTop.CheckedChanged
        FontAlignHorMth = 1
    End Sub

    Private Sub RdBMid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBMid.CheckedChanged
        FontAlignHorMth = 2
    End Sub

    Private Sub RdBBottom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBBottom.CheckedChanged
        FontAlignHorMth = 3
    End Sub

#End Region

#Region "程序开始函数"

    ''' <summary>
    ''' Empty text gives 0. Otherwise Val parses the leading numeric part with "." as the decimal
    ''' point, so "12.5mm" gives 12.5 and "abc" gives 0. The box is then rewritten with the value
    ''' rounded to 12 decimals, but the unrounded value is returned.
    ''' </summary>
    Private Function GetComnTxt(ByVal ThisTextBox As TextBox) As Double
        '本函数用以获取文本内容并转化为数值
        Dim TempResult As Double

        If ThisTextBox.Text = "" Then
            TempResult = 0
        Else
            TempResult = Val(ThisTextBox.Text)
        End If

        ThisTextBox.Text = Math.Round(TempResult, 12).ToString()
        GetComnTxt = TempResult

    End Function

    ''' <summary>
    ''' Example result: "Arial  (字高 12 Red 粗体)". A colour without a known name shows its hexadecimal
    ''' ARGB name. A missing font gives the placeholder text, and the colour is ignored.
    ''' </summary>
    Private Function GetFontInformation(ByVal ThisFont As Font, ByVal ThisColor As Color) As String
        If ThisFont Is Nothing Then
            GetFontInformation = "（没有字体信息）"
        Else
            GetFontInformation = ThisFont.Name & "  (" & "字高 " & ThisFont.Size.ToString() & " " & ThisColor.Name

            If ThisFont.Bold Then
                GetFontInformation = GetFontInformation & " 粗体"
            End If

            If ThisFont.Italic Then
                GetFontInformation = GetFontInformation & " 斜体"
            End If

            If ThisFont.Strikeout Then
                GetFontInformation = GetFontInformation & " 横贯线"
            End If

            If ThisFont.Underline Then
                GetFontInformation = GetFontInformation & " 底划线"
            End If
            GetFontInformation = GetFontInformation & ")"
        End If

    End Function

    ''' <summary>
    ''' Enables or disables the six labels of the radial-location display together, so they are
    ''' never partly enabled.
    ''' </summary>
    Private Sub LabelRadLocationEnable(ByVal ThisBoolean As Boolean)
        Label39.Enabled = ThisBoolean
        LabelThisRadLocation.Enabled = ThisBoolean
        Label44.Enabled = ThisBoolean
        LabelRadialRefRtBoxIndex.Enabled = ThisBoolean
        LabelRadLocation.Enabled = ThisBoolean
        Label46.Enabled = ThisBoolean
    End Sub
    ''' <summary>
    ''' Area 1 can never be closed. Areas 2 to 10 close, by clearing their ChkPart box, only when
    ''' Text is exactly empty, so a single space or blank line keeps the area open. A CurrentBox
    ''' outside 1 to 10 does nothing.
    ''' </summary>
    Private Sub CloseCurrentRtBox()
        Select Case CurrentBox
            Case 1
                MsgBox("不能关闭主输入区(第一区)！", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "主输入区不能关闭")
                Return
            Case 2
                If RtBox2.Text = "" Then
                    ChkPart2.Checked = False
                Else
                    MsgBox("第二区包含有文字、空格或空行，不能关闭！请将输入区清空后再关闭。注意，包含空格、空行，也视为非空状态！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "当前输入区处于非空状态")
                End If
                Return
            Case 3
                If RtBox3.Text = "" Then
                    ChkPart3.Checked = False
                Else
                    MsgBox("第三区包含有文字、空格或空行，不能关闭！请将输入区清空后再关闭。注意，包含空格、空行，也视为非空状态！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "当前输入区处于非空状态")
                End If
                Return
            Case 4
                If RtBox4.Text = "" Then
                    ChkPart4.Checked = False
                Else
                    MsgBox("第四区包含有文字、空格或空行，不能关闭！请将输入区清空后再关闭。注意，包含空格、空行，也视为非空状态！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "当前输入区处于非空状态")
                End If
                Return
            Case 5
                If RtBox5.Text = "" Then
                    ChkPart5.Checked = False
                Else
                    MsgBox("第五区包含有文字、空格或空行，不能关闭！请将输入区清空后再关闭。注意，包含空格、空行，也视为非空状态！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "当前输入区处于非空状态")
                End If
                Return
            Case 6
                If RtBox6.Text = "" Then
                    ChkPart6.Checked = False
                Else
                    MsgBox("第六区包含有文字、空格或空行，不能关闭！请将输入区清空后再关闭。注意，包含空格、空行，也视为非空状态！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "当前输入区处于非空状态")
                End If
                Return
            Case 7
                If RtBox7.Text = "" Then
                    ChkPart7.Checked = False
                Else
                    MsgBox("第七区包含有文字、空格或空行，不能关闭！请将输入区清空后再关闭。注意，包含空格、空行，也视为非空状态！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "当前输入区处于非空状态")
                End If
                Return
            Case 8
                If RtBox8.Text = "" Then
                    ChkPart8.Checked = False
                Else
                    MsgBox("第八区包含有文字、空格或空行，不能关闭！请将输入区清空后再关闭。注意，包含空格、空行，也视为非空状态！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "当前输入区处于非空状态")
                End If
                Return
            Case 9
                If RtBox9.Text = "" Then
                    ChkPart9.Checked = False
                Else
                    MsgBox("第九区包含有文字、空格或空行，不能关闭！请将输入区清空后再关闭。注意，包含空格、空行，也视为非空状态！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "当前输入区处于非空状态")
                End If
                Return
            Case 10
                If RtBox10.Text = "" Then
                    ChkPart10.Checked = False
                Else
                    MsgBox("第十区包含有文字、空格或空行，不能关闭！请将输入区清空后再关闭。注意，包含空格、空行，也视为非空状态！", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "当前输入区处于非空状态")
                End If
                Return
        End Select
    End Sub

    ''' <summary>
    ''' Both menu items share CloseCurrentRtBox, so closing follows the same rules from either menu.
    ''' </summary>
    Private Sub CloseCurrentBoxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseCurrentBoxToolStripMenuItem.Click
        Call CloseCurrentRtBox()
    End Sub

    Private Sub CloseCurrentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseCurrentToolStripMenuItem.Click
        Call CloseCurrentRtBox()
    End Sub

    ''' <summary>
    ''' The caret position is recorded here so the following DoubleClick can look up the character
    ''' under it.
    ''' </summary>
    Private Sub RtBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox1.Click
        TheMainInsertLocation = RtBox1.SelectionStart
    End Sub

    ''' <summary>
    ''' Reads from TheCurrentRichBox, which GotFocus sets, using the index saved by Click. The
    ''' Length check keeps a caret at the end of the text from indexing past it. DistHideChar is
    ''' indexed by the character's UTF-16 code. When that entry is flagged, StartFormCharComb is
    ''' True only while SetupCharDistAndHideChar runs. Any exception here is swallowed, so the
    ''' double-click simply has no effect.
    ''' </summary>
    Private Sub RtBox1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox1.DoubleClick
        If TheMainInsertLocation < TheCurrentRichBox.Text.Length Then
            CurrentHideChar = TheCurrentRichBox.Text.Chars(TheMainInsertLocation)

            Try
                If CurrentHideChar <> "" AndAlso DistHideChar(AscW(CurrentHideChar)).HideCharID Then
                    HideCharBound = AscW(CurrentHideChar)
                    StartFormCharComb = True
                    SetupCharDistAndHideChar()
                    StartFormCharComb = False
                    Exit Sub
                End If
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Focusing on a right click runs GotFocus, so this box becomes TheCurrentRichBox and
    ''' CurrentBox before right-click actions use them.
    ''' </summary>
    Private Sub RtBox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles RtBox1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RtBox1.Focus()
        End If
    End Sub


    ''' <summary>
    ''' While the hidden-character insert form exists, moving the mouse over an input box pulls
    ''' focus back to the main form.
    ''' </summary>
    Private Sub RtBox1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox1.MouseEnter
        If TheInsertHideCharForm.Created Then
            Me.Focus()
        End If
    End Sub

    Private Sub RtBox1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox1.SelectionChanged
        PartToolStripMenuItem.ForeColor = RtBox1.SelectionColor
    End Sub

    ''' <summary>
    ''' Any edit clears Font2HasBeenSearch and sets ShowExitTip, so both flags track unsaved text
    ''' changes.
    ''' </summary>
    Private Sub RtBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox1.TextChanged
        Font2HasBeenSearch = False
        ShowExitTip = True
    End Sub

    ''' <summary>
    ''' Enables or disables the block-alignment and angle-location controls as one group. Box 1
    ''' passes False and box 2 passes True.
    ''' </summary>
    Private Sub SetControlEnable(ByVal ThisBoolean As Boolean)
        RdBLinBlock_Left.Enabled = ThisBoolean
        RdBLinBlock_Mid.Enabled = ThisBoolean
        RdBLinBlock_Right.Enabled = ThisBoolean
        TextBox_BlockDefault.Enabled = ThisBoolean

        Lbl_Default.Enabled = ThisBoolean

        Label19.Enabled = ThisBoolean

        Label10.Enabled = ThisBoolean
        LabelAlign.Enabled = ThisBoolean

        LabelArcLocation.Enabled = ThisBoolean
        LabelAlignDir.Enabled = ThisBoolean

        Label52.Enabled = ThisBoolean
        Panel_AngleLocation.Enabled = ThisBoolean

        Label49.Enabled = ThisBoolean
        LabelFromLocation.Enabled = ThisBoolean
        CheckBoxAlign.Enabled = ThisBoolean
        LabelAngleRefRtBoxIndex.Enabled = ThisBoolean

        LabelToLocation.Enabled = ThisBoolean

    End Sub

    ''' <summary>
    ''' The order matters. GetValueFromInterfaceControl runs while CurrentBox still holds the
    ''' previously active box, so it receives that box's zero-based index. Only after that are
    ''' CurrentBox and the shared fields switched to box 1. Moving CurrentBox = 1 above that call
    ''' would store the outgoing box's settings under the wrong index.
    ''' </summary>
    Public Sub RtBox1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox1.GotFocus

        TheCurrentRichBox = RtBox1

        GetValueFromInterfaceControl(CurrentBox - 1)

        ' Only the focused box keeps its own background colour. All nine others are painted
        ' RTBoxGrayColor to show which area is active.
        RtBox1.BackColor = RTBox1BackColor
        RtBox2.BackColor = RTBoxGrayColor
        RtBox3.BackColor = RTBoxGrayColor
        RtBox4.BackColor = RTBoxGrayColor
        RtBox5.BackColor = RTBoxGrayColor
        RtBox6.BackColor = RTBoxGrayColor
        RtBox7.BackColor = RTBoxGrayColor
        RtBox8.BackColor = RTBoxGrayColor
        RtBox9.BackColor = RTBoxGrayColor

        RtBox10.BackColor = RTBoxGrayColor

        ' Captions carry the area number so the shared controls show which box they currently
        ' edit.
        GroupBox_TextAngle.Text = "第一区字体高度预压缩设置"

        LabelFontDistType.Text = "排布圆与字间距测量点" & "1"
        Label_NormalAngle.Text = "法向角" & "1"

        Label7.Text = "一类字库" & "1"
        Label8.Text = "二类字库" & "1"


        AFontToolBarStripMenuItem.Text = "设置一类字体" & "1"
        BFontToolBarStripMenuItem.Text = "设置二类字体" & "1"

        RdBFont1.Text = "一类字" & "1"
        RdBFont2.Text = "二类字" & "1"

        AFontToolStripMenuItem.Text = "设置一类字体" & "1"
        BFontToolStripMenuItem.Text = "设置二类字体" & "1"

        A_NX_FontToolStripMenuItem.Text = AFontToolStripMenuItem.Text & " (NX)"
        B_NX_FontToolStripMenuItem.Text = BFontToolStripMenuItem.Text & " (NX)"

        A_NX_FontToolBarStripMenuItem.Text = AFontToolBarStripMenuItem.Text & " (NX)"
        B_NX_FontToolBarStripMenuItem.Text = BFontToolBarStripMenuItem.Text & " (NX)"

        Label_2_1.Text = "二类字对齐一类字位置" & "1"

        ' Set after the save call above and before every later line that reads CurrentBox.
        CurrentBox = 1

        ' Example: with ZoomFactor 1.25 the caption reads "当前输入区：01 (125%)".
        PartToolStripMenuItem.Text = "当前输入区：" & Strings.Format(CurrentBox, "00") & " (" & Strings.Format(TheCurrentRichBox.ZoomFactor * 100, "0") & "%)"

        PartToolStripMenuItem.ForeColor = RtBox1.SelectionColor '字体颜色新增代码

        Label19.Text = "一区"
        Label39.Text = "一区"

        Label49.Text = "一区"

        CheckBoxPreview.Text = "预览字体实际形状" & "1"

        ' Parameter records are indexed by box number minus one, so box 1 loads
        ' TheTextFormatParam(0).
        RTBoxMainColor1 = RTBox1MainColor1
        RTBoxMainColor2 = RTBox1MainColor2
        SetInterFaceControlParm(TheTextFormatParam(0))

        RTBBoxMainFont1 = RTBBox1MainFont1
        RTBBoxMainFont2 = RTBBox1MainFont2

        LabelColor1.BackColor = RTBoxMainColor1
        LabelColor2.BackColor = RTBoxMainColor2

        TextBox_B.Text = GetFontInformation(RTBBoxMainFont1, RTBoxMainColor1)
        TextBox_B2.Text = GetFontInformation(RTBBoxMainFont2, RTBoxMainColor2)

        ' Copies entries 0 through TheWindowsCharUpBoundary, inclusive, field by field from box
        ' 1's table into the shared DistHideChar table. Double-click lookups then see box 1's
        ' hidden characters.
        Dim TempIndex As Integer
        For TempIndex = 0 To TheWindowsCharUpBoundary
            DistHideChar(TempIndex).CharName = TheDistHideChar1(TempIndex).CharName
            DistHideChar(TempIndex).CharWidth = TheDistHideChar1(TempIndex).CharWidth
            DistHideChar(TempIndex).HideCharID = TheDistHideChar1(TempIndex).HideCharID
        Next

        ' Refreshes the option state and titles the group boxes for area 1 after the parameter
        ' record has been loaded.
        Call SetOptIdCate()
        SetGroupBoxTextName("第一区")

        SetControlEnable(False)

        ' Radius_1 is taken from TextBoxRadius as it stands once this box's parameters have been
        ' applied.
        Radius_1 = GetValueFromExpression(TextBoxRadius.Text, 235)

        LabelRadLocationEnable(False)

        ' Box 1 always shows the absolute radius box and hides the relative one. Because
        ' TextBox_DelatRad was just hidden, the check below always takes the Else branch here.
        Me.Label2.Visible = True
        Me.Label2.Text = "半径" & "1"
        LabelSelectArc.Visible = True
        LabelRadArc.Visible = True
        LabelDelatRad.Visible = False
        Me.TextBox_DelatRad.Visible = False
        Me.TextBoxRadius.Visible = True

        If TextBox_DelatRad.Visible Then
            LabelDelatRad.ForeColor = Color.Blue
            LabelDelatRad.Text = "相对半径" & CurrentBox.ToString
        Else
            LabelDelatRad.ForeColor = Me.ForeColor
            LabelDelatRad.Text = "排布半径" & CurrentBox.ToString()
        End If

        ' The box number is passed so the block-offset controls are laid out for area 1.
        Call GroupBoxBlockOffset_ControlDisplay(1)
        Call SetUpRadLinkArc(LabelSelectArc, ArcAlignLinkType)

        ' A yellow background marks a font slot that uses an NX system font for this box.
        If TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1 Then
            RdbWinFont1.BackColor = Color.Yellow
        Else
            RdbWinFont1.BackColor = System.Drawing.SystemColors.Control
        End If

        If TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2 Then
            RdbWinFont2.BackColor = Color.Yellow
        Else
            RdbWinFont2.BackColor = System.Drawing.SystemColors.Control
        End If

    End Sub

    ''' <summary>
    ''' Same caret tracking as box 1, feeding RtBox2_DoubleClick.
    ''' </summary>
    Private Sub RtBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox2.Click
        TheMainInsertLocation = RtBox2.SelectionStart
    End Sub

    ''' <summary>
    ''' Same lookup as box 1, but without a Try block, so an exception here propagates.
    ''' </summary>
    Private Sub RtBox2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox2.DoubleClick
        If TheMainInsertLocation < TheCurrentRichBox.Text.Length Then
            CurrentHideChar = TheCurrentRichBox.Text.Chars(TheMainInsertLocation)
            If CurrentHideChar <> "" AndAlso DistHideChar(AscW(CurrentHideChar)).HideCharID Then
                HideCharBound = AscW(CurrentHideChar)
                StartFormCharComb = True
                SetupCharDistAndHideChar()
                StartFormCharComb = False
                Exit Sub
            End If
        End If

    End Sub

    Private Sub RtBox2_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles RtBox2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RtBox2.Focus()
        End If
    End Sub

    Private Sub RtBox2_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox2.MouseEnter
        If TheInsertHideCharForm.Created Then
            Me.Focus()
        End If
    End Sub

    Private Sub RtBox2_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox2.SelectionChanged
        PartToolStripMenuItem.ForeColor = RtBox2.SelectionColor
    End Sub

    Private Sub RtBox2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox2.TextChanged
        Font2HasBeenSearch = False
        ShowExitTip = True
    End Sub

    ''' <summary>
    ''' Follows the same save-then-load order as RtBox1_GotFocus, but for box 2 with parameter
    ''' record 1 and TheDistHideChar2. It also enables the block and angle controls and chooses
    ''' between relative and absolute radius entry.
    ''' </summary>
    Public Sub RtBox2_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox2.GotFocus

        TheCurrentRichBox = RtBox2

        GetValueFromInterfaceControl(CurrentBox - 1)

        RtBox1.BackColor = RTBoxGrayColor
        RtBox2.BackColor = RTBox2BackColor
        RtBox3.BackColor = RTBoxGrayColor
        RtBox4.BackColor = RTBoxGrayColor
        RtBox5.BackColor = RTBoxGrayColor
        RtBox6.BackColor = RTBoxGrayColor
        RtBox7.BackColor = RTBoxGrayColor
        RtBox8.BackColor = RTBoxGrayColor
        RtBox9.BackColor = RTBoxGrayColor

        RtBox10.BackColor = RTBoxGrayColor

        GroupBox_TextAngle.Text = "第二区字体高度预压缩设置"
        LabelFontDistType.Text = "排布圆与字间距测量点" & "2"
        Label_NormalAngle.Text = "法向角" & "2"

        Label7.Text = "一类字库" & "2"
        Label8.Text = "二类字库" & "2"


        AFontToolBarStripMenuItem.Text = "设置一类字体" & "2"
        BFontToolBarStripMenuItem.Text = "设置二类字体" & "2"

        RdBFont1.Text = "一类字" & "2"
        RdBFont2.Text = "二类字" & "2"

        AFontToolStripMenuItem.Text = "设置一类字体" & "2"
        BFontToolStripMenuItem.Text = "设置二类字体" & "2"

        A_NX_FontToolStripMenuItem.Text = AFontToolStripMenuItem.Text & " (NX)"
        B_NX_FontToolStripMenuItem.Text = BFontToolStripMenuItem.Text & " (NX)"

        A_NX_FontToolBarStripMenuItem.Text = AFontToolBarStripMenuItem.Text & " (NX)"
        B_NX_FontToolBarStripMenuItem.Text = BFontToolBarStripMenuItem.Text & " (NX)"

        Label_2_1.Text = "二类字对齐一类字位置" & "2"

        ' Must be set before the caption below and before the TheTextFormatParam(CurrentBox - 1)
        ' reads further down.
        CurrentBox = 2
        PartToolStripMenuItem.Text = "当前输入区：" & Strings.Format(CurrentBox, "00") & " (" & Strings.Format(TheCurrentRichBox.ZoomFactor * 100, "0") & "%)"

        PartToolStripMenuItem.ForeColor = RtBox2.SelectionColor '字体颜色新增代码

        Label19.Text = "二区"
        Label39.Text = "二区"

        Label49.Text = "二区"

        CheckBoxPreview.Text = "预览字体实际形状" & "2"

        RTBoxMainColor1 = RTBox2MainColor1
        RTBoxMainColor2 = RTBox2MainColor2
        SetInterFaceControlParm(TheTextFormatParam(1))

        RTBBoxMainFont1 = RTBBox2MainFont1
        RTBBoxMainFont2 = RTBBox2MainFont2

        LabelColor1.BackColor = RTBoxMainColor1
        LabelColor2.BackColor = RTBoxMainColor2

        TextBox_B.Text = GetFontInformation(RTBBoxMainFont1, RTBoxMainColor1)
        TextBox_B2.Text = GetFontInformation(RTBBoxMainFont2, RTBoxMainColor2)
        ' Copies box 2's hidden-character table into the shared working table, entries 0 through
        ' TheWindowsCharUpBoundary, inclusive.
        Dim TempIndex As Integer
        For TempIndex = 0 To TheWindowsCharUpBoundary
            DistHideChar(TempIndex).CharName = TheDistHideChar2(TempIndex).CharName
            DistHideChar(TempIndex).CharWidth = TheDistHideChar2(TempIndex).CharWidth
            DistHideChar(TempIndex).HideCharID = TheDistHideChar2(TempIndex).HideCharID
        Next

        Call SetOptIdCate()
        SetGroupBoxTextName("第二区")

        ' Radius_2 is read before the radius mode below decides which text box is visible.
        Radius_2 = GetValueFromExpression(TextBoxRadius.Text, 235)

        SetControlEnable(True)

        Me.Label2.Visible = False
        Me.Label2.Text = "半径" & "2"
        LabelSelectArc.Visible = False
        LabelRadArc.Visible = False
        LabelDelatRad.Visible = True

        ' Relative mode is used when this box's record asks for it or TotalRadiusOn is set.
        ' Otherwise a linked arc (TheLinkedArcIndex >= 0) forces relative mode and stores
        ' UseRelativeRadius = True. Example: index 0 with both flags False shows "相对半径2", and
        ' later focus events then take the first branch.
        If TheTextFormatParam(1).UseRelativeRadius Or TotalRadiusOn Then
            Me.TextBox_DelatRad.Visible = True
            Me.TextBoxRadius.Visible = False
            LabelDelatRad.ForeColor = Color.Blue
            LabelDelatRad.Text = "相对半径" & CurrentBox.ToString
            LabelRadLocationEnable(True)
        Else
            Me.TextBox_DelatRad.Visible = False
            Me.TextBoxRadius.Visible = True
            LabelDelatRad.ForeColor = Me.ForeColor
            LabelDelatRad.Text = "排布半径" & CurrentBox.ToString()
            LabelRadLocationEnable(False)
            If TheLinkedArcIndex >= 0 Then
                LabelDelatRad.Text = "相对半径" & CurrentBox.ToString
                TheTextFormatParam(CurrentBox - 1).UseRelativeRadius = True
                LabelDelatRad.ForeColor = Color.Blue
                TextBox_DelatRad.Visible = True
                TextBoxRadius.Visible = False
                LabelRadLocationEnable(True)

            End If

        End If
        ' Lays out the block-offset controls for area 2.
        Call GroupBoxBlockOffset_ControlDisplay(2)

        If TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont1 Then
            RdbWinFont1.BackColor = Color.Yellow
        Else
            RdbWinFont1.BackColor = System.Drawing.SystemColors.Control
        End If

        If TheTextFormatParam(CurrentBox - 1).UseUGNX_SystemFont2 Then
            RdbWinFont2.BackColor = Color.Yellow
        Else
            RdbWinFont2.BackColor = System.Drawing.SystemColors.Control
        End If

    End Sub

    ''' <summary>
    ''' Caret tracking for box 3, read by RtBox3_DoubleClick.
    ''' </summary>
    Private Sub RtBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtBox3.Click
        TheMainInsertLocation = RtBox3.SelectionStart
    End Sub

    ''' <summary>
    ''' Same hidden-character lookup as the other boxes, reading TheCurrentRichBox, which box 3's
    ''' focus handling is expected to have set.
    ''' </summary>
    Private Sub RtBox3_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox3.DoubleClick
        If TheMainInsertLocation < TheCurrentRichBox.Text.Length Then
            CurrentHideChar = TheCurrentRichBox.Text.Chars(TheMainInsertLocation)

            If CurrentHideChar <> "" AndAlso DistHideChar(AscW(CurrentHideChar)).HideCharID Then
                HideCharBound = AscW(CurrentHideChar)
                StartFormCharComb = True
                SetupCharDistAndHideChar()
                StartFormCharComb = False
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Focuses box 3 on a right click so its focus handling makes it current before right-click
    ''' actions.
    ''' </summary>
    Private Sub RtBox3_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles RtBox3.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RtBox3.Focus()
        End If
    End Sub

    Private Sub RtBox3_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox3.MouseEnter
        If TheInsertHideCharForm.Created Then
            Me.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The menu caption takes the colour of the text at the caret, as it does for the other boxes.
    ''' </summary>
    Private Sub RtBox3_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox3.SelectionChanged
        PartToolStripMenuItem.ForeColor = RtBox3.SelectionColor
    End Sub

    ''' <summary>
    ''' Edits in box 3 reset the same search and exit-tip flags as boxes 1 and 2.
    ''' </summary>
    Private Sub RtBox3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RtBox3.TextChanged
        Font2HasBeenSearch = False
        ShowExitTip = True
    End Sub

#End Region

End Class
