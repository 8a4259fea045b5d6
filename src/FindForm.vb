' Makes plain string comparisons in this file, such as = and <>, ignore case; the InStr calls pass
' their comparison method explicitly instead.
Option Compare Text
Public Class FindForm
    ''' <summary>
    ''' FindStrPosition is the 1-based match position inside ThisStr, and TotalPos is the same match
    ''' mapped to a 1-based position in the full box text during a downward search.
    ''' </summary>
    Private FindStrPosition As Integer, TotalPos As Integer
    ''' <summary>
    ''' Holds the text not yet searched. It is a suffix of the box text when searching down and a
    ''' prefix when searching up, and it is lowercased when case is ignored.
    ''' </summary>
    Private ThisStr As String
    Private Sel_Length As Integer
    ''' <summary>
    ''' IfEnd turns true only once a search runs out of matches. IfFirstStr and IfEndStr mark the
    ''' start-of-text and end-of-text whole-word checks that are still pending.
    ''' </summary>
    Private IfEnd As Boolean, IfWhole As Boolean, IfFirstStr As Boolean, IfEndStr As Boolean
    Private FindStr As String
    ''' <summary>
    ''' IfSwept stays true while a replace is in progress. EndFirstOver records that the upward
    ''' line-end check has already run in this cycle.
    ''' </summary>
    Private IfSwept As Boolean, EndFirstOver As Boolean
    Private FirstPos As Integer
    Private EndPos As Integer
    ''' <summary>
    ''' When true, each match is coloured Maroon instead of being replaced, and the completion and
    ''' error messages are suppressed.
    ''' </summary>
    Private SweptColor As Boolean = False
    ''' <summary>
    ''' The box number that the current search state was built for.
    ''' </summary>
    Private ThisIniBoxNum As Integer
    ''' <summary>
    ''' The comparison that 区分大小写 asks for: Binary when checked, so case counts, else Text.
    ''' </summary>
    Private Function CaseCompare() As CompareMethod
        Return If(Chk1.Checked, CompareMethod.Binary, CompareMethod.Text)
    End Function
    ''' <summary>
    ''' Case-insensitive matching works by lowercasing both the text and the search string, because
    ''' FindNext searches with Binary comparison.
    ''' </summary>
    Private Sub Chk1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk1.CheckedChanged
        Clear()
        SelectTextClear()
        If Chk1.Checked = True Then
            ThisStr = TheCurrentRichBox.Text
            FindStr = Text1.Text
        Else
            ThisStr = LCase(TheCurrentRichBox.Text)
            FindStr = LCase(Text1.Text)
        End If
    End Sub


    Private Sub Chk2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk2.CheckedChanged
        If Chk2.Checked = True Then
            IfWhole = True
        Else
            IfWhole = False
        End If
        Clear()
        SelectTextClear()
    End Sub

    Private Sub Btn1_Click(sender As System.Object, e As System.EventArgs) Handles Btn1.Click
        SweptColor = False
        Call FindNext()
    End Sub

    Private Sub FindNext()
        ' If the user has moved to another editor region, the stored search state belongs to the
        ' old text, so it is rebuilt.
        If ThisIniBoxNum <> CurrentBox Then
            ThisIniBoxNum = CurrentBox
            SweptColor = False
            Clear()
            SelectTextClear()
        End If
        Dim box_len As Integer
        box_len = TheCurrentRichBox.TextLength
        TheCurrentRichBox.SelectionStart = 0
        TheCurrentRichBox.SelectionLength = 0
        Try
            Sel_Length = Len(Text1.Text)
            ' A whole-word pattern is padded with spaces, so a word at the very start of the text
            ' cannot match it. FindFirstStr checks that case once per cycle before the padded
            ' search runs.
            If IfFirstStr And IfWhole And Opt1.Checked Then
                FindFirstStr()
                If FirstPos = 1 Then
                    FirstPos = 0 : Exit Sub
                End If
            End If
            
            ' When searching up for whole words, a word ending a line has a line feed instead of a
            ' trailing space. EndFirst catches the last such word once, before the backward search
            ' begins.
            If IfWhole And (Not Opt1.Checked) And (Not EndFirstOver) Then
                EndFirst()
                EndFirstOver = True
                If TheCurrentRichBox.SelectedText <> "" Then
                    Exit Sub
                End If
            End If
            
            If Opt1.Checked = True Then
                FindStrPosition = InStr(ThisStr, FindStr, CompareMethod.Binary)
            Else
                FindStrPosition = InStrRev(ThisStr, FindStr, -1, CompareMethod.Binary)
            End If
            ' An empty ThisStr means the text is used up. Before the final message, the whole-word
            ' end-of-text case is tried once.
            If ThisStr = "" Or FindStrPosition = 0 Or FindStr = "" Then
                If IfWhole And IfEndStr Then
                    FindEndStr()
                    ' If that end match was found by a plain find, it is left selected and ThisStr
                    ' is emptied, so the next click goes straight to the completion message.
                    If EndPos <> 0 And (Not IfSwept) And TheCurrentRichBox.SelectionLength > 0 Then
                        IfEndStr = False : IfFirstStr = False : EndFirstOver = True : ThisStr = ""
                        Exit Sub
                    End If
                    ' During a replace, the end match is either replaced or coloured, the same as
                    ' any other match.
                    If EndPos <> 0 And IfSwept And TheCurrentRichBox.SelectionLength > 0 Then '搜索最后一个字符串WHOLE
                        If SweptColor = False Then
                            TheCurrentRichBox.SelectedText = Text2.Text
                        Else
                            TheCurrentRichBox.SelectionColor = Color.Maroon
                        End If
                        IfSwept = False
                    End If
                    IfEndStr = False
                End If
                If SweptColor = False Then
                    MsgBox("查找工作进行完毕。要重新查找，请按<查找>或<重新查找>。", vbInformation + vbMsgBoxSetForeground, "查找信息")
                End If
                ' Resets the state to the full text, so the next search starts again from the
                ' beginning.
                Clear()
                SelectTextClear()
                IfEnd = True
                Exit Sub
            End If
            If Opt1.Checked Then
                ' The length of the box minus the length of ThisStr gives the offset of the
                ' suffix. Example: in "a cat cat" with ThisStr " cat" (length 4) and position 2,
                ' TotalPos is 9-4+2 = 7. Because ThisStr is always the text after the last match,
                ' earlier replacements that change the box length keep this right.
                TotalPos = Len(TheCurrentRichBox.Text) - Len(ThisStr) + FindStrPosition
                ' This cuts off Sel_Length characters from the match start. For a padded pattern
                ' the trailing space stays in ThisStr, so it can act as the leading space of a
                ' directly following word.
                ThisStr = Mid(ThisStr, FindStrPosition + Sel_Length)
                If IfWhole = False Then
                    ' Checks that the 0-based start does not go past the end of the text.
                    If box_len >= TotalPos - 1 Then
                        TheCurrentRichBox.SelectionStart = TotalPos - 1
                        TheCurrentRichBox.SelectionLength = Sel_Length
                    End If
                Else
                    ' With padding, TotalPos points at the leading space, so using it as the
                    ' 0-based start skips that space and selects only the word.
                    If box_len >= TotalPos Then
                        TheCurrentRichBox.SelectionStart = TotalPos
                        TheCurrentRichBox.SelectionLength = Sel_Length
                    End If
                End If
            Else
                ' Searching up keeps only the prefix before the match, so its positions equal
                ' positions in the box, and changes made after it do not move them.
                ThisStr = Microsoft.VisualBasic.Left(ThisStr, FindStrPosition - 1)
                If IfWhole = False Then
                    If box_len >= FindStrPosition - 1 Then
                        TheCurrentRichBox.SelectionStart = FindStrPosition - 1
                        TheCurrentRichBox.SelectionLength = Sel_Length
                    End If
                Else
                    If box_len >= FindStrPosition Then
                        TheCurrentRichBox.SelectionStart = FindStrPosition
                        TheCurrentRichBox.SelectionLength = Sel_Length
                    End If
                End If
            End If
            IfSwept = False
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Btn2_Click(sender As System.Object, e As System.EventArgs) Handles Btn2.Click
        SweptColor = False
        Clear()
        SelectTextClear()
    End Sub

    Private Sub Btn3_Click(sender As System.Object, e As System.EventArgs) Handles Btn3.Click
        SweptColor = False
        Call ReplaceAndFindNext()
    End Sub
    ''' <summary>
    ''' A replace either recolours or overwrites the current selection and then moves to the next
    ''' match. IfSwept tells FindNext and its helpers that a replace is running.
    ''' </summary>
    Private Sub ReplaceAndFindNext()
        If TheCurrentRichBox.SelectedText <> "" Then
            If SweptColor Then
                TheCurrentRichBox.SelectionColor = Color.Maroon
            Else
                TheCurrentRichBox.SelectedText = Text2.Text
            End If
            ' TotalPos is recomputed in FindNext's downward path before it is used again.
            TotalPos = TotalPos - Len(TheCurrentRichBox.SelectedText) + Len(Text2.Text)
        End If
        IfSwept = True
        Call FindNext()
        If TheCurrentRichBox.SelectedText <> "" Then
        End If
    End Sub

    Private Sub Btn4_Click(sender As System.Object, e As System.EventArgs) Handles Btn4.Click
        Me.Close()
    End Sub
    Private Sub FindAllStringAndProcess()
        Clear()
        SelectTextClear()
        ' A replace-all with empty search text, or with only a line break, is refused, because the
        ' loop needs a real match to move forward.
        If Text1.Text = "" Or FindStr = vbCr Or FindStr = vbLf Or FindStr = vbCrLf Then
            If SweptColor = False Then MsgBox("进行全部替换操作时，查找内容不能为空字符串！", vbQuestion + vbCritical + vbMsgBoxSetForeground, "错误提示")
        Else
            IfEnd = False
            ' FindNext sets IfEnd only when no further match exists, so that is the loop's only
            ' exit.
            Do Until IfEnd
                Call ReplaceAndFindNext()
            Loop
        End If
    End Sub
    Private Sub Btn5_Click(sender As System.Object, e As System.EventArgs) Handles Btn5.Click
        SweptColor = False
        Call FindAllStringAndProcess()
    End Sub

    Private Sub FindForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SweptColor = False
        TheCurrentRichBox.AutoWordSelection = True
        TheCurrentRichBox.AutoWordSelection = True
        IfEnd = False : IfWhole = False
        ' Fills the search box with the current selection. Its TextChanged handler also resets the
        ' search state.
        Text1.Text = TheCurrentRichBox.SelectedText
        ThisIniBoxNum = CurrentBox
        Me.Text = "第" & CurrentBox.ToString & "区查找对话框"
        Clear()
        SelectTextClear()
    End Sub
    Public Sub Clear()
        ' Clear resets every search flag and rebuilds the search strings from the full box text,
        ' so each option change restarts the search.
        FindStrPosition = 0 : TotalPos = 0 : FirstPos = 0
        IfFirstStr = True : IfEndStr = True : IfSwept = False : EndFirstOver = False
        Sel_Length = Len(Text1.Text)
        Call SetSearchStrings()
    End Sub

    Private Sub FindForm_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TheMainForm.Refresh()
    End Sub

    Private Sub Opt1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Opt1.CheckedChanged
        Clear()
        SelectTextClear()
    End Sub

    Private Sub Opt2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Opt2.CheckedChanged
        Clear()
        SelectTextClear()
    End Sub

    Private Sub Text1_TextChanged(sender As System.Object, e As System.EventArgs) Handles Text1.TextChanged
        Clear()
        SelectTextClear()
    End Sub
    Private Sub SetSearchStrings()
        If IfWhole = False Then
            FindStr = Text1.Text
        Else
            ' Spaces around the word make the match whole-word. Words at the start of the text or
            ' at a line end need the separate helper checks.
            FindStr = " " & Text1.Text & " "
        End If
        If Chk1.Checked = True Then
            ThisStr = TheCurrentRichBox.Text
        Else
            ThisStr = LCase(TheCurrentRichBox.Text)
            FindStr = LCase(FindStr)
        End If
    End Sub
    ''' <summary>
    ''' Clear resets IfSwept, so it is restored afterwards to keep a replace going. FindEndStr and
    ''' EndFirst do the same.
    ''' </summary>
    Private Sub FindFirstStr()
        If IfSwept = True Then
            Clear()
            SelectTextClear()
            IfSwept = True
        Else
            Clear()
            SelectTextClear()
        End If
        ' A match at position 1 is the only start-of-text case handled. FirstPos = 1 tells
        ' FindNext to stop at this selection.
        FirstPos = InStr(TheCurrentRichBox.Text, Text1.Text & " ", CaseCompare())
        If FirstPos = 1 Then
            TheCurrentRichBox.SelectionStart = 0
            TheCurrentRichBox.SelectionLength = Sel_Length
        End If
        IfFirstStr = False
    End Sub
    Private Sub FindEndStr()
        If IfSwept = True Then
            Clear()
            SelectTextClear()
            IfSwept = True
        Else
            Clear()
            SelectTextClear()
        End If
        If Opt1.Checked = True Then
            ' Searching down, the last word before a line feed is taken. Searching up, only
            ' a word at position 1 is selected.
            EndPos = InStrRev(TheCurrentRichBox.Text, " " & Text1.Text & vbLf, -1, CaseCompare())
        Else
            EndPos = InStr(TheCurrentRichBox.Text, Text1.Text & " ", CaseCompare())
        End If
        If EndPos <> 0 Then
            If Opt1.Checked = True Then
                ' EndPos is the 1-based position of the leading space, so as a 0-based start it
                ' points at the word itself.
                TheCurrentRichBox.SelectionStart = EndPos
            Else
                If EndPos = 1 Then
                    TheCurrentRichBox.SelectionStart = EndPos - 1
                Else
                    ' An upward match that is not at position 1 is ignored here and left to the
                    ' padded search.
                    Exit Sub
                End If
            End If
            TheCurrentRichBox.SelectionLength = Sel_Length
        End If
    End Sub

    Private Sub SelectTextClear()
        ' With zero length selected, assigning empty text removes nothing. It only moves the caret
        ' to the start.
        TheCurrentRichBox.SelectionStart = 0
        TheCurrentRichBox.SelectionLength = 0
        TheCurrentRichBox.SelectedText = ""
    End Sub
    Private Sub EndFirst()
        If IfSwept = True Then
            Clear()
            SelectTextClear()
            IfSwept = True
        Else
            Clear()
            SelectTextClear()
        End If
        ' Finds the last word that ends a line, which the space-padded pattern cannot match.
        EndPos = InStrRev(TheCurrentRichBox.Text, " " & Text1.Text & vbLf, -1, CaseCompare())
        If EndPos <> 0 Then
            TheCurrentRichBox.SelectionStart = EndPos
            TheCurrentRichBox.SelectionLength = Sel_Length
        End If
    End Sub

    Private Sub BtnSweptBack_Fore_Color_Click(sender As System.Object, e As System.EventArgs) Handles BtnSweptBack_Fore_Color.Click
        '处理被选中字符（串）颜色的Display
        Dim n As Integer
        n = Text1.Text.Length
        ' Colour reversal accepts exactly one character. It runs the replace-all loop with
        ' SweptColor set, so matches are coloured Maroon instead of replaced.
        If n > 1 Then
            MsgBox("查找内容只能输入一个字符！", vbQuestion + vbCritical + vbMsgBoxSetForeground, "错误提示")
            Exit Sub
        Else
            If n < 1 Then
                MsgBox("请输入要反转颜色的字符！", vbQuestion + vbCritical + vbMsgBoxSetForeground, "错误提示")
            Else
                SweptColor = True
                Call FindAllStringAndProcess()
            End If
        End If
    End Sub
End Class
