' Shows one line of the rich text box as a strip of 32 single-character cells and keeps that strip
' in step with two scroll bars, so the spacing value between each pair of adjacent characters can
' be read and edited. The vertical scroll bar picks the line (LocalNowLineIndex) and the
' horizontal scroll bar picks the first character of the window. Scrolling, the refresh button and
' the variable-space check box all end in SetStringToTable and then select the same window in the
' rich text box. SetStringToTable clears every cell, copies each character with its color, and
' fills the two reference boxes with the characters just outside the window. The
' TextBox_N_TextChanged handlers write edited values back into TheTransCombStrValue, keyed by the
' character codes of cells N and N+1 and divided by a scale that depends on color.
' LocalLastHscrollValue carries the horizontal position across line changes, and Option Compare
' Text makes every string "=" test here use text comparison.
Option Compare Text

Partial Public Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills cells 0..31 from line LineIndx starting at StartCharIndex, treating
    ''' LocalLineCharIndex(LineIndx) as the index of the line's last character, inclusive. Each
    ''' character is read by selecting it in the rich text box, so its color comes with it.
    ''' </summary>
    Private Sub SetStringToTable(ByVal LineIndx As Integer,
                                 ByVal StartCharIndex As Integer)
        Dim k As Integer, z As Integer
        Dim FirstIndex As Integer
        ' FirstIndex turns line-relative indexes into absolute positions in the rich text box,
        ' which is what SelectionStart needs.
        FirstIndex = RichTextBoxForDist.GetFirstCharIndexFromLine(LineIndx)
        ' Starts at -1 so the first increment in the loop gives cell 0.
        Dim BoxIndex As Integer = -1
        ' Clearing first ensures cells past the end of a short line end up blank instead of
        ' keeping characters from the previous line.
        SetLabelTextIni()
        SetTextBoxIni()

        '设计基线参考文字显示
        If StartCharIndex >= 1 Then
            ' The text comes from LocalStrLine, but the color comes from the rich text box at the
            ' same position, so both must hold the same text for this line.
            TextBox_Ref1.Text = LocalStrLine(LineIndx)(StartCharIndex - 1)
            RichTextBoxForDist.SelectionStart = FirstIndex + StartCharIndex - 1
            RichTextBoxForDist.SelectionLength = 1
            TextBox_Ref1.ForeColor = RichTextBoxForDist.SelectionColor
        Else
            TextBox_Ref1.Text = ""
        End If
        For z = StartCharIndex To LocalLineCharIndex(LineIndx)
            k = FirstIndex + z
            BoxIndex = BoxIndex + 1
            RichTextBoxForDist.SelectionStart = k
            RichTextBoxForDist.SelectionLength = 1
            ' The selection moves before this test, so on the 33rd pass it already points past the
            ' window, and the loop stops before a nonexistent cell 32. Example: start 0, last
            ' index 40: z = 0..31 fill cells 0..31, and at z = 32 BoxIndex becomes 32 and the loop
            ' exits.
            If BoxIndex > 31 Then Exit For
            SetCharToTextBox(BoxIndex, RichTextBoxForDist.SelectedText,
                             RichTextBoxForDist.SelectionColor,
                             RichTextBoxForDist.SelectionFont)
        Next
        ' Ref2 is filled only when more than 32 characters run from the start to the line end.
        ' Example: start 5, last 40 gives 35 > 31, so the window holds 5..36 and Ref2 shows
        ' character 37. With last 36 the result is 31, so the box is blanked because the window
        ' ends exactly at the line end.
        If (LocalLineCharIndex(LineIndx) - StartCharIndex) > 31 Then
            TextBox_Ref2.Text = LocalStrLine(LineIndx)(StartCharIndex + 31 + 1)
            RichTextBoxForDist.SelectionStart = FirstIndex + StartCharIndex + 31 + 1
            RichTextBoxForDist.SelectionLength = 1
            TextBox_Ref2.ForeColor = RichTextBoxForDist.SelectionColor
        Else
            TextBox_Ref2.Text = ""
        End If
        ' Runs last, once every cell holds its final text and color.
        ShowCharPairDistValueToTextBox()
    End Sub
    ''' <summary>
    ''' The vertical scroll value is used directly as the line index, and the horizontal window is
    ''' then refitted to the new line.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(
            ByVal sender As Object,
            ByVal e As System.Windows.Forms.ScrollEventArgs) _
            Handles VScrollBar1.Scroll
        Dim tmplineindex As Integer, checklinenum As Integer, linenum As Integer
        Dim startcharindex As Integer, LinFirstCharPos As Integer
        If RichTextBoxForDist.Text = "" Then Exit Sub

        LocalNowLineIndex = VScrollBar1.Value             '行号
        ' Any exception is swallowed, which leaves LinFirstCharPos at 0, so the final selection is
        ' then counted from the start of the whole text.
        Try
            LinFirstCharPos = RichTextBoxForDist.GetFirstCharIndexFromLine(LocalNowLineIndex)
        Catch ex As Exception
        End Try
        HScrollBar1.Minimum = 0
        linenum = LocalLineCharIndex(LocalNowLineIndex)
        ' A negative last index is clamped so the horizontal Maximum never drops below its Minimum
        ' of 0.
        If linenum < 0 Then linenum = 0
        '设置水平滚动条最大值
        HScrollBar1.Maximum = linenum
        ' Keeps the previous horizontal position across a line change unless it is at or beyond
        ' last-29; in that case it is pulled back to last-29, floored at 0. Example: with a saved
        ' 50 and a new last index of 40, the position becomes 11 and the window shows 11..40. A
        ' saved 5 stays 5.
        If LocalLastHscrollValue >= (LocalLineCharIndex(LocalNowLineIndex) - 29) Then
            checklinenum = LocalLineCharIndex(LocalNowLineIndex) - 29
            If checklinenum < 0 Then checklinenum = 0
            HScrollBar1.Value = checklinenum
            LocalLastHscrollValue = HScrollBar1.Value
        End If
        startcharindex = HScrollBar1.Value
        ' The right box shows the line length (last index + 1) and the left box shows the window's
        ' first index.
        TextBoxRight.Text = (LocalLineCharIndex(LocalNowLineIndex) + 1).ToString
        TextBoxLeft.Text = startcharindex.ToString
        SetStringToTable(LocalNowLineIndex, startcharindex)

        Dim k As Integer
        ' The selection length is the number of characters remaining, capped at 32 to match the
        ' cells. Example: for a line of length 41, start 20 gives 21 and start 0 gives 32.
        If (LocalLineCharIndex(LocalNowLineIndex) + 1 - startcharindex) < 32 Then
            k = (LocalLineCharIndex(LocalNowLineIndex) + 1 - startcharindex)
        Else : k = 32
        End If
        ' Selecting after SetStringToTable matters because that method leaves a one-character
        ' selection; this replaces it with the whole window.
        RichTextBoxForDist.Select(LinFirstCharPos + startcharindex, k)
        ' Lets the form repaint between the bursts of scroll events.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' The line stays at LocalNowLineIndex and only the window start moves to the scroll value.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(
            ByVal sender As Object,
            ByVal e As System.Windows.Forms.ScrollEventArgs) _
            Handles HScrollBar1.Scroll
        Dim startcharindex As Integer, LinFirstCharPos As Integer

        '水平滚动条滚动事件代码
        If RichTextBoxForDist.Text = "" Then Exit Sub
        startcharindex = HScrollBar1.Value
        ' Saving the position lets VScrollBar1_Scroll try to keep it when the line changes.
        LocalLastHscrollValue = startcharindex
        '文本框显示左端字符
        TextBoxLeft.Text = startcharindex.ToString
        SetStringToTable(LocalNowLineIndex, startcharindex)

        ' Unlike the vertical handler, this lookup is not wrapped in Try.
        LinFirstCharPos = RichTextBoxForDist.GetFirstCharIndexFromLine(LocalNowLineIndex)
        Dim k As Integer
        If (LocalLineCharIndex(LocalNowLineIndex) + 1 - startcharindex) < 32 Then
            k = (LocalLineCharIndex(LocalNowLineIndex) + 1 - startcharindex)
        Else : k = 32
        End If
        ' LocalLastHscrollValue equals startcharindex here, so the selection starts at the
        ' window's first character.
        RichTextBoxForDist.Select(LinFirstCharPos + LocalLastHscrollValue, k)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Resets all 32 cells to empty text and the control default colors. A cleared cell reads as
    ''' empty to the TextChanged handlers, which then store nothing for that pair.
    ''' </summary>
    Private Sub SetLabelTextIni()
        TextBoxShowChar_0.Text = "" : TextBoxShowChar_0.ForeColor = DefaultForeColor
        TextBoxShowChar_0.BackColor = DefaultBackColor
        TextBoxShowChar_1.Text = "" : TextBoxShowChar_1.ForeColor = DefaultForeColor
        TextBoxShowChar_1.BackColor = DefaultBackColor
        TextBoxShowChar_2.Text = "" : TextBoxShowChar_2.ForeColor = DefaultForeColor
        TextBoxShowChar_2.BackColor = DefaultBackColor
        TextBoxShowChar_3.Text = "" : TextBoxShowChar_3.ForeColor = DefaultForeColor
        TextBoxShowChar_3.BackColor = DefaultBackColor
        TextBoxShowChar_4.Text = "" : TextBoxShowChar_4.ForeColor = DefaultForeColor
        TextBoxShowChar_4.BackColor = DefaultBackColor
        TextBoxShowChar_5.Text = "" : TextBoxShowChar_5.ForeColor = DefaultForeColor
        TextBoxShowChar_5.BackColor = DefaultBackColor
        TextBoxShowChar_6.Text = "" : TextBoxShowChar_6.ForeColor = DefaultForeColor
        TextBoxShowChar_6.BackColor = DefaultBackColor
        TextBoxShowChar_7.Text = "" : TextBoxShowChar_7.ForeColor = DefaultForeColor
        TextBoxShowChar_7.BackColor = DefaultBackColor
        TextBoxShowChar_8.Text = "" : TextBoxShowChar_8.ForeColor = DefaultForeColor
        TextBoxShowChar_8.BackColor = DefaultBackColor
        TextBoxShowChar_9.Text = "" : TextBoxShowChar_9.ForeColor = DefaultForeColor
        TextBoxShowChar_9.BackColor = DefaultBackColor
        TextBoxShowChar_10.Text = "" : TextBoxShowChar_10.ForeColor = DefaultForeColor
        TextBoxShowChar_10.BackColor = DefaultBackColor
        TextBoxShowChar_11.Text = "" : TextBoxShowChar_11.ForeColor = DefaultForeColor
        TextBoxShowChar_11.BackColor = DefaultBackColor
        TextBoxShowChar_12.Text = "" : TextBoxShowChar_12.ForeColor = DefaultForeColor
        TextBoxShowChar_12.BackColor = DefaultBackColor
        TextBoxShowChar_13.Text = "" : TextBoxShowChar_13.ForeColor = DefaultForeColor
        TextBoxShowChar_13.BackColor = DefaultBackColor
        TextBoxShowChar_14.Text = "" : TextBoxShowChar_14.ForeColor = DefaultForeColor
        TextBoxShowChar_14.BackColor = DefaultBackColor
        TextBoxShowChar_15.Text = "" : TextBoxShowChar_15.ForeColor = DefaultForeColor
        TextBoxShowChar_15.BackColor = DefaultBackColor
        TextBoxShowChar_16.Text = "" : TextBoxShowChar_16.ForeColor = DefaultForeColor
        TextBoxShowChar_16.BackColor = DefaultBackColor
        TextBoxShowChar_17.Text = "" : TextBoxShowChar_17.ForeColor = DefaultForeColor
        TextBoxShowChar_17.BackColor = DefaultBackColor
        TextBoxShowChar_18.Text = "" : TextBoxShowChar_18.ForeColor = DefaultForeColor
        TextBoxShowChar_18.BackColor = DefaultBackColor
        TextBoxShowChar_19.Text = "" : TextBoxShowChar_19.ForeColor = DefaultForeColor
        TextBoxShowChar_19.BackColor = DefaultBackColor
        TextBoxShowChar_20.Text = "" : TextBoxShowChar_20.ForeColor = DefaultForeColor
        TextBoxShowChar_20.BackColor = DefaultBackColor
        TextBoxShowChar_21.Text = "" : TextBoxShowChar_21.ForeColor = DefaultForeColor
        TextBoxShowChar_21.BackColor = DefaultBackColor
        TextBoxShowChar_22.Text = "" : TextBoxShowChar_22.ForeColor = DefaultForeColor
        TextBoxShowChar_22.BackColor = DefaultBackColor
        TextBoxShowChar_23.Text = "" : TextBoxShowChar_23.ForeColor = DefaultForeColor
        TextBoxShowChar_23.BackColor = DefaultBackColor
        TextBoxShowChar_24.Text = "" : TextBoxShowChar_24.ForeColor = DefaultForeColor
        TextBoxShowChar_24.BackColor = DefaultBackColor
        TextBoxShowChar_25.Text = "" : TextBoxShowChar_25.ForeColor = DefaultForeColor
        TextBoxShowChar_25.BackColor = DefaultBackColor
        TextBoxShowChar_26.Text = "" : TextBoxShowChar_26.ForeColor = DefaultForeColor
        TextBoxShowChar_26.BackColor = DefaultBackColor
        TextBoxShowChar_27.Text = "" : TextBoxShowChar_27.ForeColor = DefaultForeColor
        TextBoxShowChar_27.BackColor = DefaultBackColor
        TextBoxShowChar_28.Text = "" : TextBoxShowChar_28.ForeColor = DefaultForeColor
        TextBoxShowChar_28.BackColor = DefaultBackColor
        TextBoxShowChar_29.Text = "" : TextBoxShowChar_29.ForeColor = DefaultForeColor
        TextBoxShowChar_29.BackColor = DefaultBackColor
        TextBoxShowChar_30.Text = "" : TextBoxShowChar_30.ForeColor = DefaultForeColor
        TextBoxShowChar_30.BackColor = DefaultBackColor
        TextBoxShowChar_31.Text = "" : TextBoxShowChar_31.ForeColor = DefaultForeColor
        TextBoxShowChar_31.BackColor = DefaultBackColor
    End Sub

    ''' <summary>
    ''' Puts one character into cell TextBoxIndex with its color and a white background, which sets
    ''' filled cells apart from cleared ones. An index outside 0..31 matches no Case and changes
    ''' nothing.
    ''' </summary>
    Private Sub SetCharToTextBox(ByVal TextBoxIndex As Integer,
                                 ByVal TextBoxCharStr As String,
                                 ByVal ForeColor As System.Drawing.Color,
                                 ByVal ThisFont As System.Drawing.Font)
        ' The cases differ only in their target, so adding a cell means a new Case here, a new
        ' pair in SetLabelTextIni and changes to the 31/32 bounds used by the window code.
        Select Case TextBoxIndex
            Case 0
                TextBoxShowChar_0.Text = TextBoxCharStr
                TextBoxShowChar_0.ForeColor = ForeColor
                TextBoxShowChar_0.BackColor = Drawing.Color.White
            Case 1
                TextBoxShowChar_1.Text = TextBoxCharStr
                TextBoxShowChar_1.ForeColor = ForeColor
                TextBoxShowChar_1.BackColor = Drawing.Color.White
            Case 2
                TextBoxShowChar_2.Text = TextBoxCharStr
                TextBoxShowChar_2.ForeColor = ForeColor
                TextBoxShowChar_2.BackColor = Drawing.Color.White
            Case 3
                TextBoxShowChar_3.Text = TextBoxCharStr
                TextBoxShowChar_3.ForeColor = ForeColor
                TextBoxShowChar_3.BackColor = Drawing.Color.White
            Case 4
                TextBoxShowChar_4.Text = TextBoxCharStr
                TextBoxShowChar_4.ForeColor = ForeColor
                TextBoxShowChar_4.BackColor = Drawing.Color.White
            Case 5
                TextBoxShowChar_5.Text = TextBoxCharStr
                TextBoxShowChar_5.ForeColor = ForeColor
                TextBoxShowChar_5.BackColor = Drawing.Color.White
            Case 6
                TextBoxShowChar_6.Text = TextBoxCharStr
                TextBoxShowChar_6.ForeColor = ForeColor
                TextBoxShowChar_6.BackColor = Drawing.Color.White
            Case 7
                TextBoxShowChar_7.Text = TextBoxCharStr
                TextBoxShowChar_7.ForeColor = ForeColor
                TextBoxShowChar_7.BackColor = Drawing.Color.White
            Case 8
                TextBoxShowChar_8.Text = TextBoxCharStr
                TextBoxShowChar_8.ForeColor = ForeColor
                TextBoxShowChar_8.BackColor = Drawing.Color.White
            Case 9
                TextBoxShowChar_9.Text = TextBoxCharStr
                TextBoxShowChar_9.ForeColor = ForeColor
                TextBoxShowChar_9.BackColor = Drawing.Color.White
            Case 10
                TextBoxShowChar_10.Text = TextBoxCharStr
                TextBoxShowChar_10.ForeColor = ForeColor
                TextBoxShowChar_10.BackColor = Drawing.Color.White
            Case 11
                TextBoxShowChar_11.Text = TextBoxCharStr
                TextBoxShowChar_11.ForeColor = ForeColor
                TextBoxShowChar_11.BackColor = Drawing.Color.White
            Case 12
                TextBoxShowChar_12.Text = TextBoxCharStr
                TextBoxShowChar_12.ForeColor = ForeColor
                TextBoxShowChar_12.BackColor = Drawing.Color.White
            Case 13
                TextBoxShowChar_13.Text = TextBoxCharStr
                TextBoxShowChar_13.ForeColor = ForeColor
                TextBoxShowChar_13.BackColor = Drawing.Color.White
            Case 14
                TextBoxShowChar_14.Text = TextBoxCharStr
                TextBoxShowChar_14.ForeColor = ForeColor
                TextBoxShowChar_14.BackColor = Drawing.Color.White
            Case 15
                TextBoxShowChar_15.Text = TextBoxCharStr
                TextBoxShowChar_15.ForeColor = ForeColor
                TextBoxShowChar_15.BackColor = Drawing.Color.White
            Case 16
                TextBoxShowChar_16.Text = TextBoxCharStr
                TextBoxShowChar_16.ForeColor = ForeColor
                TextBoxShowChar_16.BackColor = Drawing.Color.White
            Case 17
                TextBoxShowChar_17.Text = TextBoxCharStr
                TextBoxShowChar_17.ForeColor = ForeColor
                TextBoxShowChar_17.BackColor = Drawing.Color.White
            Case 18
                TextBoxShowChar_18.Text = TextBoxCharStr
                TextBoxShowChar_18.ForeColor = ForeColor
                TextBoxShowChar_18.BackColor = Drawing.Color.White
            Case 19
                TextBoxShowChar_19.Text = TextBoxCharStr
                TextBoxShowChar_19.ForeColor = ForeColor
                TextBoxShowChar_19.BackColor = Drawing.Color.White
            Case 20
                TextBoxShowChar_20.Text = TextBoxCharStr
                TextBoxShowChar_20.ForeColor = ForeColor
                TextBoxShowChar_20.BackColor = Drawing.Color.White
            Case 21
                TextBoxShowChar_21.Text = TextBoxCharStr
                TextBoxShowChar_21.ForeColor = ForeColor
                TextBoxShowChar_21.BackColor = Drawing.Color.White
            Case 22
                TextBoxShowChar_22.Text = TextBoxCharStr
                TextBoxShowChar_22.ForeColor = ForeColor
                TextBoxShowChar_22.BackColor = Drawing.Color.White
            Case 23
                TextBoxShowChar_23.Text = TextBoxCharStr
                TextBoxShowChar_23.ForeColor = ForeColor
                TextBoxShowChar_23.BackColor = Drawing.Color.White
            Case 24
                TextBoxShowChar_24.Text = TextBoxCharStr
                TextBoxShowChar_24.ForeColor = ForeColor
                TextBoxShowChar_24.BackColor = Drawing.Color.White
            Case 25
                TextBoxShowChar_25.Text = TextBoxCharStr
                TextBoxShowChar_25.ForeColor = ForeColor
                TextBoxShowChar_25.BackColor = Drawing.Color.White
            Case 26
                TextBoxShowChar_26.Text = TextBoxCharStr
                TextBoxShowChar_26.ForeColor = ForeColor
                TextBoxShowChar_26.BackColor = Drawing.Color.White
            Case 27
                TextBoxShowChar_27.Text = TextBoxCharStr
                TextBoxShowChar_27.ForeColor = ForeColor
                TextBoxShowChar_27.BackColor = Drawing.Color.White
            Case 28
                TextBoxShowChar_28.Text = TextBoxCharStr
                TextBoxShowChar_28.ForeColor = ForeColor
                TextBoxShowChar_28.BackColor = Drawing.Color.White
            Case 29
                TextBoxShowChar_29.Text = TextBoxCharStr
                TextBoxShowChar_29.ForeColor = ForeColor
                TextBoxShowChar_29.BackColor = Drawing.Color.White
            Case 30
                TextBoxShowChar_30.Text = TextBoxCharStr
                TextBoxShowChar_30.ForeColor = ForeColor
                TextBoxShowChar_30.BackColor = Drawing.Color.White
            Case 31
                TextBoxShowChar_31.Text = TextBoxCharStr
                TextBoxShowChar_31.ForeColor = ForeColor
                TextBoxShowChar_31.BackColor = Drawing.Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub BtnBack_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles BtnBack.Click
        Close()
    End Sub

    ''' <summary>
    ''' Turns variable-width spaces on or off for the current format entry, then redraws the strip
    ''' and the selection at the current horizontal position.
    ''' </summary>
    Private Sub CheckBoxUseVarSpaceChar_CheckedChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
            Handles CheckBoxUseVarSpaceChar.CheckedChanged
        ' The state is captured at entry because the CharSpace branch below changes Checked, and
        ' the later warning must follow the state this call started with.
        Dim ChkBoxState As Boolean = CheckBoxUseVarSpaceChar.Checked
        Try
            ' With no line data loaded there is nothing to redraw, so the flag is not stored.
            If LocalLineCharIndex Is Nothing Then Exit Sub
            Dim ChkSpaceChar As Integer
            Dim k As Integer
            k = HScrollBar1.Value
            LocalLastHscrollValue = k
            ' The flag is stored before the CharSpace test, so a rejected check is stored as True
            ' first and then overwritten by the nested call described next.
            TheTextFormatParam(Comput.TheLocalTempBox - 1).UseComboCharDistance = CheckBoxUseVarSpaceChar.Checked
            If ChkBoxState Then
                ' When Comput.CharSpace is set, the message says variable-width spaces do not work
                ' while the space has a custom width and asks the user to set the default space in
                ' the main window. Setting Checked to False raises CheckedChanged again, and that
                ' nested run stores False and redraws before this call exits.
                If Comput.CharSpace Then
                    MsgBox("空格设置为自定义宽度时，变宽度空格功能失效！请返回主窗口，" &
                           "将空格设置为默认空格", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, "提示")
                    CheckBoxUseVarSpaceChar.Checked = False
                    Exit Sub
                End If
                ' Enabling the option zeroes the pair value between the space and each code
                ' 29..126, in both directions.
                For ChkSpaceChar = 29 To 126
                    TheTransCombStrValue(ChkSpaceChar, Asc(" ")) = 0
                    TheTransCombStrValue(Asc(" "), ChkSpaceChar) = 0
                Next
            End If
            '显示文本字符串左端和右端对应的Ascii值
            TextBoxRight.Text = (LocalLineCharIndex(LocalNowLineIndex) + 1).ToString
            ' k is the horizontal value read at entry, so the redraw keeps the window the user was
            ' viewing.
            TextBoxLeft.Text = k.ToString
            SetStringToTable(LocalNowLineIndex, k)
            ' Both branches refresh through RdbShowLeft_CheckedChanged; only the off branch also
            ' clears TextBoxSpaceCharCombo.
            If TheTextFormatParam(Comput.TheLocalTempBox - 1).UseComboCharDistance Then
                RdbShowLeft_CheckedChanged(sender, e)
            Else
                RdbShowLeft_CheckedChanged(sender, e)
                TextBoxSpaceCharCombo.Text = ""
            End If
            Dim linfirstcharpos As Integer, linenum As Integer
            linfirstcharpos = RichTextBoxForDist.GetFirstCharIndexFromLine(LocalNowLineIndex)
            ' Computes the same capped window length as the scroll handlers, so the selection
            ' matches the 32 cells.
            If (LocalLineCharIndex(LocalNowLineIndex) + 1 - k) < 32 Then
                linenum = (LocalLineCharIndex(LocalNowLineIndex) + 1 - k)
            Else : linenum = 32
            End If
            RichTextBoxForDist.Select(linfirstcharpos + k, linenum)

            If ChkBoxState Then
                ' The warning appears only while enabling. A non-empty ThisSrLineHasTwoSpace lists
                ' lines that contain consecutive spaces, and the message advises against using two
                ' or more spaces together with variable-width spaces, then appends that list.
                If ThisSrLineHasTwoSpace <> "" And CheckBoxUseVarSpaceChar.Checked Then
                    LabelWarning.Visible = True
                    MsgBox("在以下文本行中，发现了连续空格！采用变宽空格时，" &
                           "不建议两个或两个以上空格连用" & vbCrLf & vbCrLf &
                           ThisSrLineHasTwoSpace, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
                Else
                    LabelWarning.Visible = False
                End If
            End If
        Catch ex As Exception
            ' Any exception raised in the handler is shown as full text in a message box instead
            ' of propagating.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub BtnRefresh_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
            Handles BtnRefresh.Click
        ' Redraws the strip at the current scroll position without changing any stored pair value.
        RefreshTextBoxData()
    End Sub

    Private Sub RefreshTextBoxData()
        ' The gate tests LocalLineIndex, while the redraw below works on LocalNowLineIndex.
        If RichTextBoxForDist.Text = "" Or LocalLineIndex < 0 Then Exit Sub
        Dim k As Integer
        k = HScrollBar1.Value
        ' Saving the position means a later line change tries to keep this window start.
        LocalLastHscrollValue = k
        '文本框显示左端字符
        TextBoxRight.Text = (LocalLineCharIndex(LocalNowLineIndex) + 1).ToString
        TextBoxLeft.Text = k.ToString
        SetStringToTable(LocalNowLineIndex, k)

        Dim linfirstcharpos As Integer, linenum As Integer
        linfirstcharpos = RichTextBoxForDist.GetFirstCharIndexFromLine(LocalNowLineIndex)
        If (LocalLineCharIndex(LocalNowLineIndex) + 1 - k) < 32 Then
            linenum = (LocalLineCharIndex(LocalNowLineIndex) + 1 - k)
        Else : linenum = 32
        End If
        RichTextBoxForDist.Select(linfirstcharpos + k, linenum)
        ' Calls the radio button handler directly as a method, with Nothing for both sender and
        ' event arguments.
        RdbShowLeft_CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Stores the value typed in TextBox_0 as the distance between the characters in cells 0 and 1.
    ''' The handler has no Handles clause, so it runs only when attached with AddHandler or called
    ''' directly. If either cell is empty, for example past the line end, nothing is stored.
    ''' </summary>
    Private Sub TextBox_0_TextChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs)
        If TextBoxShowChar_0.Text = "" Or TextBoxShowChar_1.Text = "" Then
            Exit Sub
        End If

        Dim ColorScale As Double
        ' The scale is chosen by the color of the right-hand cell. Color equality compares the
        ' stored color state, not only ARGB, so a named color and an unnamed color with the same
        ' value count as different.
        If TextBoxShowChar_1.ForeColor = RTBoxMainColor2 Then
            ColorScale = CharDistScale2
        Else
            ColorScale = CharDistScale
        End If
        Dim IsaA, IsaB As Integer
        ' AscW returns the code of the first character of the text, and each cell holds one
        ' character.
        IsaA = AscW(TextBoxShowChar_0.Text)
        IsaB = AscW(TextBoxShowChar_1.Text)

        ' Only pairs accepted by RangeInAscii are written, and other pairs leave the table
        ' unchanged.
        If RangeInAscii(IsaA, IsaB) Then
            ' Val reads the leading number, so non-numeric text stores 0. Example: "12" with a
            ' scale of 4 stores 3.
            TheTransCombStrValue(IsaA, IsaB) = Val(TextBox_0.Text) /
                ColorScale
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox_0_TextChanged shifted by one cell: TextBox_1 holds the value for cells 1 and
    ''' 2.
    ''' </summary>
    Private Sub TextBox_1_TextChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs)

        If TextBoxShowChar_1.Text = "" Or TextBoxShowChar_2.Text = "" Then
            Exit Sub
        End If

        Dim ColorScale As Double
        ' Cell 2, the right-hand character, decides the scale.
        If TextBoxShowChar_2.ForeColor = RTBoxMainColor2 Then
            ColorScale = CharDistScale2
        Else
            ColorScale = CharDistScale
        End If
        Dim IsaA, IsaB As Integer
        IsaA = AscW(TextBoxShowChar_1.Text)
        IsaB = AscW(TextBoxShowChar_2.Text)

        If RangeInAscii(IsaA, IsaB) Then
            ' Example: "7.5" with a scale of 2.5 stores 3 under the codes of cells 1 and 2.
            TheTransCombStrValue(IsaA, IsaB) = Val(TextBox_1.Text) /
                ColorScale
        End If
    End Sub

    ''' <summary>
    ''' Stores TextBox_2 as the distance for cells 2 and 3, with the same empty-cell and range rules
    ''' as above.
    ''' </summary>
    Private Sub TextBox_2_TextChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs)
        If TextBoxShowChar_2.Text = "" Or TextBoxShowChar_3.Text = "" Then
            Exit Sub
        End If

        Dim ColorScale As Double
        ' The color of cell 3 picks between CharDistScale2 and CharDistScale.
        If TextBoxShowChar_3.ForeColor = RTBoxMainColor2 Then
            ColorScale = CharDistScale2
        Else
            ColorScale = CharDistScale
        End If
        Dim IsaA, IsaB As Integer
        IsaA = AscW(TextBoxShowChar_2.Text)
        IsaB = AscW(TextBoxShowChar_3.Text)

        If RangeInAscii(IsaA, IsaB) Then
            TheTransCombStrValue(IsaA, IsaB) = Val(TextBox_2.Text) /
                ColorScale
        End If
    End Sub

    ''' <summary>
    ''' Stores TextBox_3 as the distance for cells 3 and 4.
    ''' </summary>
    Private Sub TextBox_3_TextChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs)
        If TextBoxShowChar_3.Text = "" Or TextBoxShowChar_4.Text = "" Then
            Exit Sub
        End If

        Dim ColorScale As Double
        ' The color of cell 4 picks the scale.
        If TextBoxShowChar_4.ForeColor = RTBoxMainColor2 Then
            ColorScale = CharDistScale2
        Else
            ColorScale = CharDistScale
        End If
        Dim IsaA, IsaB As Integer
        IsaA = AscW(TextBoxShowChar_3.Text)
        IsaB = AscW(TextBoxShowChar_4.Text)

        If RangeInAscii(IsaA, IsaB) Then
            TheTransCombStrValue(IsaA, IsaB) = Val(TextBox_3.Text) /
                ColorScale
        End If
    End Sub

    ''' <summary>
    ''' Stores TextBox_4 as the distance for cells 4 and 5.
    ''' </summary>
    Private Sub TextBox_4_TextChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs)
        If TextBoxShowChar_4.Text = "" Or TextBoxShowChar_5.Text = "" Then
            Exit Sub
        End If

        Dim ColorScale As Double
        ' The color of cell 5 picks the scale.
        If TextBoxShowChar_5.ForeColor = RTBoxMainColor2 Then
            ColorScale = CharDistScale2
        Else
            ColorScale = CharDistScale
        End If
        Dim IsaA, IsaB As Integer
        IsaA = AscW(TextBoxShowChar_4.Text)
        IsaB = AscW(TextBoxShowChar_5.Text)

        If RangeInAscii(IsaA, IsaB) Then
            TheTransCombStrValue(IsaA, IsaB) = Val(TextBox_4.Text) /
                ColorScale
        End If
    End Sub

    ''' <summary>
    ''' Stores TextBox_5 as the distance for cells 5 and 6.
    ''' </summary>
    Private Sub TextBox_5_TextChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs)
        If TextBoxShowChar_5.Text = "" Or TextBoxShowChar_6.Text = "" Then
            Exit Sub
        End If

        Dim ColorScale As Double
        ' The color of cell 6 picks the scale.
        If TextBoxShowChar_6.ForeColor = RTBoxMainColor2 Then
            ColorScale = CharDistScale2
        Else
            ColorScale = CharDistScale
        End If
        Dim IsaA, IsaB As Integer
        IsaA = AscW(TextBoxShowChar_5.Text)
        IsaB = AscW(TextBoxShowChar_6.Text)

        If RangeInAscii(IsaA, IsaB) Then
            TheTransCombStrValue(IsaA, IsaB) = Val(TextBox_5.Text) /
                ColorScale
        End If
    End Sub

    ''' <summary>
    ''' Stores TextBox_6 as the distance for cells 6 and 7, following the same pattern as the
    ''' handlers above.
    ''' </summary>
    Private Sub TextBox_6_TextChanged(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs)
        If TextBoxShowChar_6.Text = "" Or TextBoxShowChar_7.Text = "" Then
            Exit Sub
        End If

        Dim ColorScale As Double
        ' The color of cell 7 picks the scale.
        If TextBoxShowChar_7.ForeColor = RTBoxMainColor2 Then
            ColorScale = CharDistScale2
        Else
            ColorScale = CharDistScale
        End If
        Dim IsaA, IsaB As Integer
        IsaA = AscW(TextBoxShowChar_6.Text)
        IsaB = AscW(TextBoxShowChar_7.Text)

        If RangeInAscii(IsaA, IsaB) Then
            ' The table is keyed by character codes, not by cell position, so the same pair
            ' appearing elsewhere in the text shares this value.
            TheTransCombStrValue(IsaA, IsaB) = Val(TextBox_6.Text) /
               ColorScale
        End If
    End Sub

End Class
