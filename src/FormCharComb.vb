''' <summary>
''' 字间距高级设置: the distance of one character pair (Text1, Text2 → Text3) of the current input
''' box, with the box's pair options. It works on the Trans tables, as FormCharDistanceTable does,
''' and 应用 commits them to the box's tables and to the tables the layout reads. Opened by
''' 修改隐形字符参数 (StartFormCharComb), it shows the hidden character HideCharBound and its width
''' instead of the pair.
''' </summary>
Public Class FormCharComb

    ' The code of the hidden character shown, or -1 when the form shows a pair.
    Private HideChar As Integer = -1

    ''' <summary>
    ''' Loads the box's tables into the Trans working tables and shows one value from them; edits
    ''' then change only the Trans tables until ApplyPairTables commits them. The form registers
    ''' itself in gate first, and FormClosed clears that entry again.
    ''' </summary>
    Private Sub FormCharComb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        gate.AdvancedCharDistanceFormEdit = Me
        ' Any CurrentBox outside 1 to 10 falls back to box 1, so a CurrentBox of 0 edits box 1.
        TheLocalTempBox = If(CurrentBox >= 1 And CurrentBox <= 10, CurrentBox, 1)
        Me.Text = "字间距高级设置" & TheLocalTempBox.ToString
        Dim BoxStr(,) As Double = BoxCombStrValue(TheLocalTempBox)
        Dim BoxSpace(,) As Double = BoxCombSpaceValue(TheLocalTempBox)
        Dim BoxHide() As DistHideCharType = BoxDistHideChar(TheLocalTempBox)
        ' The copy goes element by element into the Trans tables, so the box's own arrays stay
        ' untouched while the user edits.
        For i = 0 To ThePairOfCharBoundary
            For j = 0 To ThePairOfCharBoundary
                TheTransCombStrValue(i, j) = BoxStr(i, j)
                TheTransCombSpaceValue(i, j) = BoxSpace(i, j)
            Next
        Next
        For i = 0 To TheWindowsCharUpBoundary
            TheTransDistHideChar(i) = BoxHide(i)
        Next
        ' TheTextFormatParam counts from 0, so box N is at N - 1. Setting Checked to a new value
        ' raises CheckedChanged, and that handler writes the same value back into the parameters.
        CheckBoxUseVarSpaceChar.Checked = TheTextFormatParam(TheLocalTempBox - 1).UseComboCharDistance
        CheckBox_0W1.Checked = TheTextFormatParam(TheLocalTempBox - 1).Width0_1
        CheckBox_0W2.Checked = TheTextFormatParam(TheLocalTempBox - 1).Width0_2
        CheckBoxUseFontScale.Checked = TheTextFormatParam(TheLocalTempBox - 1).CharDistanceLinkByFontHorScale
        ' In hidden-character mode only one character is edited, so Text2 is hidden and Text1 is
        ' locked to that character.
        If StartFormCharComb Then
            HideChar = HideCharBound
            Label1.Text = "隐形字："
            Label2.Text = "宽度："
            Text2.Visible = False
            Text1.ReadOnly = True
            Text1.Text = ChrW(HideChar)
        End If
        ' Called here as well because in pair mode the text boxes may not change during load, and
        ' then no TextChanged shows the value.
        ShowPairValue()
    End Sub

    Private Sub FormCharComb_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the entry only while it still points to this form, so another instance registered
        ' later stays registered.
        If gate.AdvancedCharDistanceFormEdit Is Me Then gate.AdvancedCharDistanceFormEdit = Nothing
    End Sub

    ''' <summary>True with the codes of Text1 and Text2 when both are printable ASCII.</summary>
    Private Function PairCodes(ByRef ThisAsc1 As Integer, ByRef ThisAsc2 As Integer) As Boolean
        ' An empty box gives False. AscW reads only the first character, so "AB" gives the code of
        ' A.
        If Text1.Text = "" Or Text2.Text = "" Then Return False
        ThisAsc1 = AscW(Text1.Text)
        ThisAsc2 = AscW(Text2.Text)
        Return RangeInAscii(ThisAsc1, ThisAsc2)
    End Function

    Private Sub ShowPairValue()
        Dim a, b As Integer
        If HideChar >= 0 Then
            ' The width as FormInsertHideChar shows it: the table holds it per 10 units of height.
            Text3.Enabled = True
            ' Example: with CharHeight(0) = 5 and a stored width of 4, the box shows 0.1 × 5 × 4 =
            ' 2.0.
            Text3.Text = Format(0.1 * CharHeight(0) * TheTransDistHideChar(HideChar).CharWidth, "0.0#########")
        ElseIf PairCodes(a, b) Then
            Text3.Enabled = True
            Text3.Text = TheTransCombStrValue(a, b).ToString
        Else
            ' The box is disabled when no valid pair is entered, so nothing can be typed for it.
            Text3.Enabled = False
        End If
    End Sub

    Private Sub Text1_TextChanged(sender As Object, e As EventArgs) Handles Text1.TextChanged, Text2.TextChanged
        ShowPairValue()
    End Sub

    ''' <summary>
    ''' Each change is written to the Trans tables at once. Setting Text3.Text in ShowPairValue also
    ''' runs this handler and stores the shown value back.
    ''' </summary>
    Private Sub Text3_TextChanged(sender As Object, e As EventArgs) Handles Text3.TextChanged
        Dim a, b As Integer
        If HideChar >= 0 Then
            ' As FormInsertHideChar stores it; a width of 0 makes the character a plain one again.
            TheTransDistHideChar(HideChar).CharWidth = Val(Text3.Text) * 10.0# / CharHeight(0)
            ' Rounding to 12 decimals makes a tiny remainder count as a width of 0.
            TheTransDistHideChar(HideChar).HideCharID = Math.Round(TheTransDistHideChar(HideChar).CharWidth, 12) <> 0
        ElseIf PairCodes(a, b) Then
            ' Val reads only the leading number, so "1.5x" stores 1.5 and "" stores 0.
            TheTransCombStrValue(a, b) = Val(Text3.Text)
        End If
    End Sub

    ''' <summary>
    ''' The check boxes write to the box's parameters at once, without waiting for 应用, so Cancel
    ''' does not undo them.
    ''' </summary>
    Private Sub CheckBoxUseVarSpaceChar_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUseVarSpaceChar.CheckedChanged
        TheTextFormatParam(TheLocalTempBox - 1).UseComboCharDistance = CheckBoxUseVarSpaceChar.Checked
    End Sub

    Private Sub CheckBoxUseFontScale_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUseFontScale.CheckedChanged
        TheTextFormatParam(TheLocalTempBox - 1).CharDistanceLinkByFontHorScale = CheckBoxUseFontScale.Checked
    End Sub

    Private Sub CheckBox_0W_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_0W1.CheckedChanged, CheckBox_0W2.CheckedChanged
        TheTextFormatParam(TheLocalTempBox - 1).Width0_1 = CheckBox_0W1.Checked
        TheTextFormatParam(TheLocalTempBox - 1).Width0_2 = CheckBox_0W2.Checked
    End Sub

    ''' <summary>Commits the pair and hidden-character tables to the box and to the tables the layout reads.</summary>
    Public Sub ApplyPairTables()
        ' These functions return the box's own arrays, so the writes below change the box's tables
        ' directly.
        Dim BoxStr(,) As Double = BoxCombStrValue(TheLocalTempBox)
        Dim BoxSpace(,) As Double = BoxCombSpaceValue(TheLocalTempBox)
        Dim BoxHide() As DistHideCharType = BoxDistHideChar(TheLocalTempBox)
        For i = 0 To ThePairOfCharBoundary
            For j = 0 To ThePairOfCharBoundary
                BoxStr(i, j) = TheTransCombStrValue(i, j)
                BoxSpace(i, j) = TheTransCombSpaceValue(i, j)
                CombStrValue(i, j) = TheTransCombStrValue(i, j)
                CombSpaceValue(i, j) = TheTransCombSpaceValue(i, j)
            Next
        Next
        For i = 0 To TheWindowsCharUpBoundary
            BoxHide(i) = TheTransDistHideChar(i)
            DistHideChar(i) = TheTransDistHideChar(i)
        Next
    End Sub

    ''' <summary>
    ''' 应用 commits and keeps the form open, 确定 commits and closes, and Cancel closes with the Trans
    ''' edits uncommitted.
    ''' </summary>
    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        ApplyPairTables()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ApplyPairTables()
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub BtnTable_Click(sender As Object, e As EventArgs) Handles BtnTable.Click
        ' The table form is modeless and owned by this form's owner. Its ApplyBtnClick commits
        ' from the same Trans tables.
        Dim TheFormCharDistanceTable As New FormCharDistanceTable
        TheFormCharDistanceTable.Show(Me.Owner)
    End Sub

    ''' <summary>
    ''' Boxes 2 to 10 map to their own tables, and any other value returns box 1's table, so 0 and
    ''' 11 both give TheCombStrValue1.
    ''' </summary>
    Friend Shared Function BoxCombStrValue(ByVal ThisBox As Integer) As Double(,)
        Select Case ThisBox
            Case 2 : Return TheCombStrValue2
            Case 3 : Return TheCombStrValue3
            Case 4 : Return TheCombStrValue4
            Case 5 : Return TheCombStrValue5
            Case 6 : Return TheCombStrValue6
            Case 7 : Return TheCombStrValue7
            Case 8 : Return TheCombStrValue8
            Case 9 : Return TheCombStrValue9
            Case 10 : Return TheCombStrValue10
            Case Else : Return TheCombStrValue1
        End Select
    End Function

    ''' <summary>
    ''' Uses the same box mapping as BoxCombStrValue, with box 1 for any value outside 2 to 10.
    ''' </summary>
    Friend Shared Function BoxCombSpaceValue(ByVal ThisBox As Integer) As Double(,)
        Select Case ThisBox
            Case 2 : Return TheCombSpaceValue2
            Case 3 : Return TheCombSpaceValue3
            Case 4 : Return TheCombSpaceValue4
            Case 5 : Return TheCombSpaceValue5
            Case 6 : Return TheCombSpaceValue6
            Case 7 : Return TheCombSpaceValue7
            Case 8 : Return TheCombSpaceValue8
            Case 9 : Return TheCombSpaceValue9
            Case 10 : Return TheCombSpaceValue10
            Case Else : Return TheCombSpaceValue1
        End Select
    End Function

    ''' <summary>
    ''' Uses the same box mapping again, and callers write into the returned array in place.
    ''' </summary>
    Friend Shared Function BoxDistHideChar(ByVal ThisBox As Integer) As DistHideCharType()
        Select Case ThisBox
            Case 2 : Return TheDistHideChar2
            Case 3 : Return TheDistHideChar3
            Case 4 : Return TheDistHideChar4
            Case 5 : Return TheDistHideChar5
            Case 6 : Return TheDistHideChar6
            Case 7 : Return TheDistHideChar7
            Case 8 : Return TheDistHideChar8
            Case 9 : Return TheDistHideChar9
            Case 10 : Return TheDistHideChar10
            Case Else : Return TheDistHideChar1
        End Select
    End Function
End Class
