Option Compare Text

Imports System.IO

Partial Public Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the value typed in a pair cell back to TheTransCombStrValue, as TextBox_0..6 do:
    ''' nothing when either character cell is empty, the scale from the colour of the right-hand
    ''' character, and only pairs accepted by RangeInAscii.
    ''' </summary>
    Private Sub SetCharPairValueFromCell(ByVal ValueBox As TextBox, ByVal CharBoxA As TextBox, ByVal CharBoxB As TextBox)
        ' AscW raises an exception on an empty string, so this guard has to run before the two
        ' AscW calls below. VB's Or evaluates both tests, which is harmless here because each is a
        ' plain string comparison.
        If CharBoxA.Text = "" Or CharBoxB.Text = "" Then Exit Sub
        ' Double, because the stored value is the typed value divided by this scale.
        Dim ColorScale As Double
        ' Only a right-hand ForeColor equal to RTBoxMainColor2 picks CharDistScale2, and every
        ' other colour falls through to CharDistScale. The ForeColor of ValueBox itself plays no
        ' part in the choice.
        If CharBoxB.ForeColor = RTBoxMainColor2 Then
            ColorScale = CharDistScale2
        Else
            ColorScale = CharDistScale
        End If
        ' AscW reads only the first character, so a cell holding "AB" counts as "A" (65).
        Dim IsaA As Integer = AscW(CharBoxA.Text)
        Dim IsaB As Integer = AscW(CharBoxB.Text)
        ' A pair that RangeInAscii rejects is dropped without a message. The typed text stays in
        ' the cell, but the table keeps its old value.
        If RangeInAscii(IsaA, IsaB) Then
            ' Val reads the leading number and ignores the rest, so "12abc" stores 12 / scale and
            ' "abc" or "-" stores 0. For example, typing 10 in a cell whose right-hand character
            ' uses a scale of 2 stores 5.
            TheTransCombStrValue(IsaA, IsaB) = Val(ValueBox.Text) / ColorScale
        End If
    End Sub

    ''' <summary>
    ''' A combined-space cell stands for the pair across a lone space (ShowCharPairDistValueToTextBox
    ''' fills TextBoxComboChar_N from the characters in cells N and N+2, scaled by the colour of the
    ''' space in cell N+1), so its value goes back to TheTransCombSpaceValue of that pair.
    ''' </summary>
    Private Sub SetSpacePairValueFromCell(ByVal ValueBox As TextBox, ByVal CharBoxA As TextBox, ByVal SpaceBox As TextBox, ByVal CharBoxB As TextBox)
        ' Besides the two character cells, the middle cell must hold exactly one space. Cells
        ' reading "A", "x", "B" are not a space pair, so nothing is written.
        If CharBoxA.Text = "" Or CharBoxB.Text = "" Or SpaceBox.Text <> " " Then Exit Sub
        Dim ColorScale As Double
        ' Unlike the char-pair case, the scale comes from the colour of the space in the middle
        ' cell, not from either character.
        If SpaceBox.ForeColor = RTBoxMainColor2 Then
            ColorScale = CharDistScale2
        Else
            ColorScale = CharDistScale
        End If
        ' The space itself is not part of the key: only the outer characters index the table, so
        ' "A B" is stored at (65, 66).
        Dim IsaA As Integer = AscW(CharBoxA.Text)
        Dim IsaB As Integer = AscW(CharBoxB.Text)
        ' This is the same RangeInAscii gate as the char-pair case, and a rejected pair leaves
        ' TheTransCombSpaceValue untouched.
        If RangeInAscii(IsaA, IsaB) Then
            ' TheTransCombSpaceValue is a separate table from TheTransCombStrValue, so "AB" typed
            ' side by side and "A B" across a space keep independent values.
            TheTransCombSpaceValue(IsaA, IsaB) = Val(ValueBox.Text) / ColorScale
        End If
    End Sub

    ''' <summary>
    ''' Each TextBox_N handler pairs the character in cell N with the one in cell N+1 and ignores
    ''' sender and e. None has a Handles clause; SetTextBoxIni attaches them with AddHandler, so
    ''' they fire on user edits and on any code that changes the cell text while they are attached.
    ''' </summary>
    Private Sub TextBox_7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_7, TextBoxShowChar_7, TextBoxShowChar_8)
    End Sub

    Private Sub TextBox_8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_8, TextBoxShowChar_8, TextBoxShowChar_9)
    End Sub

    Private Sub TextBox_9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_9, TextBoxShowChar_9, TextBoxShowChar_10)
    End Sub

    Private Sub TextBox_10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_10, TextBoxShowChar_10, TextBoxShowChar_11)
    End Sub

    Private Sub TextBox_11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_11, TextBoxShowChar_11, TextBoxShowChar_12)
    End Sub

    ''' <summary>
    ''' For example, with "A" in cell 12 and "V" in cell 13 in a colour other than RTBoxMainColor2,
    ''' typing 3 here stores TheTransCombStrValue(65, 86) = 3 / CharDistScale.
    ''' </summary>
    Private Sub TextBox_12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_12, TextBoxShowChar_12, TextBoxShowChar_13)
    End Sub

    Private Sub TextBox_13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_13, TextBoxShowChar_13, TextBoxShowChar_14)
    End Sub

    Private Sub TextBox_14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_14, TextBoxShowChar_14, TextBoxShowChar_15)
    End Sub

    Private Sub TextBox_15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_15, TextBoxShowChar_15, TextBoxShowChar_16)
    End Sub

    Private Sub TextBox_16_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_16, TextBoxShowChar_16, TextBoxShowChar_17)
    End Sub

    Private Sub TextBox_17_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_17, TextBoxShowChar_17, TextBoxShowChar_18)
    End Sub

    Private Sub TextBox_18_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_18, TextBoxShowChar_18, TextBoxShowChar_19)
    End Sub

    ''' <summary>
    ''' Each keystroke raises TextChanged, so typing "2.5" writes 2 for "2", 2 again for "2.", then
    ''' 2.5, each divided by the scale. Only the last write remains.
    ''' </summary>
    Private Sub TextBox_19_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_19, TextBoxShowChar_19, TextBoxShowChar_20)
    End Sub

    Private Sub TextBox_20_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_20, TextBoxShowChar_20, TextBoxShowChar_21)
    End Sub

    Private Sub TextBox_21_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_21, TextBoxShowChar_21, TextBoxShowChar_22)
    End Sub

    Private Sub TextBox_22_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_22, TextBoxShowChar_22, TextBoxShowChar_23)
    End Sub

    Private Sub TextBox_23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_23, TextBoxShowChar_23, TextBoxShowChar_24)
    End Sub

    Private Sub TextBox_24_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_24, TextBoxShowChar_24, TextBoxShowChar_25)
    End Sub

    Private Sub TextBox_25_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_25, TextBoxShowChar_25, TextBoxShowChar_26)
    End Sub

    ''' <summary>
    ''' If cell 27 is empty, an edit here changes only the cell text and nothing is stored.
    ''' </summary>
    Private Sub TextBox_26_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_26, TextBoxShowChar_26, TextBoxShowChar_27)
    End Sub

    Private Sub TextBox_27_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_27, TextBoxShowChar_27, TextBoxShowChar_28)
    End Sub

    Private Sub TextBox_28_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_28, TextBoxShowChar_28, TextBoxShowChar_29)
    End Sub

    Private Sub TextBox_29_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_29, TextBoxShowChar_29, TextBoxShowChar_30)
    End Sub

    ''' <summary>
    ''' TextBox_30 is the last pair cell. Its right-hand character is cell 31, so 32 character cells
    ''' give 31 pair cells.
    ''' </summary>
    Private Sub TextBox_30_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetCharPairValueFromCell(TextBox_30, TextBoxShowChar_30, TextBoxShowChar_31)
    End Sub

    ''' <summary>
    ''' Each TextBoxComboChar_N handler reads three cells, N, N+1 and N+2, and expects the space in
    ''' the middle one. Like the pair handlers, these are attached by SetTextBoxIni rather than by a
    ''' Handles clause.
    ''' </summary>
    Private Sub TextBoxComboChar_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_0, TextBoxShowChar_0, TextBoxShowChar_1, TextBoxShowChar_2)
    End Sub

    Private Sub TextBoxComboChar_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_1, TextBoxShowChar_1, TextBoxShowChar_2, TextBoxShowChar_3)
    End Sub

    Private Sub TextBoxComboChar_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_2, TextBoxShowChar_2, TextBoxShowChar_3, TextBoxShowChar_4)
    End Sub

    Private Sub TextBoxComboChar_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_3, TextBoxShowChar_3, TextBoxShowChar_4, TextBoxShowChar_5)
    End Sub

    Private Sub TextBoxComboChar_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_4, TextBoxShowChar_4, TextBoxShowChar_5, TextBoxShowChar_6)
    End Sub

    Private Sub TextBoxComboChar_5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_5, TextBoxShowChar_5, TextBoxShowChar_6, TextBoxShowChar_7)
    End Sub

    Private Sub TextBoxComboChar_6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_6, TextBoxShowChar_6, TextBoxShowChar_7, TextBoxShowChar_8)
    End Sub

    Private Sub TextBoxComboChar_7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_7, TextBoxShowChar_7, TextBoxShowChar_8, TextBoxShowChar_9)
    End Sub

    Private Sub TextBoxComboChar_8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_8, TextBoxShowChar_8, TextBoxShowChar_9, TextBoxShowChar_10)
    End Sub

    Private Sub TextBoxComboChar_9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_9, TextBoxShowChar_9, TextBoxShowChar_10, TextBoxShowChar_11)
    End Sub

    ''' <summary>
    ''' For example, with "A", " ", "B" in cells 10, 11 and 12 and the space in RTBoxMainColor2, the
    ''' typed value divided by CharDistScale2 is stored at TheTransCombSpaceValue(65, 66).
    ''' </summary>
    Private Sub TextBoxComboChar_10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_10, TextBoxShowChar_10, TextBoxShowChar_11, TextBoxShowChar_12)
    End Sub

    Private Sub TextBoxComboChar_11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_11, TextBoxShowChar_11, TextBoxShowChar_12, TextBoxShowChar_13)
    End Sub

    Private Sub TextBoxComboChar_12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_12, TextBoxShowChar_12, TextBoxShowChar_13, TextBoxShowChar_14)
    End Sub

    Private Sub TextBoxComboChar_13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_13, TextBoxShowChar_13, TextBoxShowChar_14, TextBoxShowChar_15)
    End Sub

    Private Sub TextBoxComboChar_14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_14, TextBoxShowChar_14, TextBoxShowChar_15, TextBoxShowChar_16)
    End Sub

    Private Sub TextBoxComboChar_15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_15, TextBoxShowChar_15, TextBoxShowChar_16, TextBoxShowChar_17)
    End Sub

    Private Sub TextBoxComboChar_16_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_16, TextBoxShowChar_16, TextBoxShowChar_17, TextBoxShowChar_18)
    End Sub

    Private Sub TextBoxComboChar_17_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_17, TextBoxShowChar_17, TextBoxShowChar_18, TextBoxShowChar_19)
    End Sub

    Private Sub TextBoxComboChar_18_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_18, TextBoxShowChar_18, TextBoxShowChar_19, TextBoxShowChar_20)
    End Sub

    ''' <summary>
    ''' If cell 20 holds a non-space character, edits here are ignored, and only TextBox_19 and
    ''' TextBox_20 store pair values for these cells.
    ''' </summary>
    Private Sub TextBoxComboChar_19_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_19, TextBoxShowChar_19, TextBoxShowChar_20, TextBoxShowChar_21)
    End Sub

    Private Sub TextBoxComboChar_20_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_20, TextBoxShowChar_20, TextBoxShowChar_21, TextBoxShowChar_22)
    End Sub

    Private Sub TextBoxComboChar_21_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_21, TextBoxShowChar_21, TextBoxShowChar_22, TextBoxShowChar_23)
    End Sub

    Private Sub TextBoxComboChar_22_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_22, TextBoxShowChar_22, TextBoxShowChar_23, TextBoxShowChar_24)
    End Sub

    Private Sub TextBoxComboChar_23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_23, TextBoxShowChar_23, TextBoxShowChar_24, TextBoxShowChar_25)
    End Sub

    Private Sub TextBoxComboChar_24_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_24, TextBoxShowChar_24, TextBoxShowChar_25, TextBoxShowChar_26)
    End Sub

    Private Sub TextBoxComboChar_25_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_25, TextBoxShowChar_25, TextBoxShowChar_26, TextBoxShowChar_27)
    End Sub

    Private Sub TextBoxComboChar_26_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_26, TextBoxShowChar_26, TextBoxShowChar_27, TextBoxShowChar_28)
    End Sub

    Private Sub TextBoxComboChar_27_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_27, TextBoxShowChar_27, TextBoxShowChar_28, TextBoxShowChar_29)
    End Sub

    Private Sub TextBoxComboChar_28_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_28, TextBoxShowChar_28, TextBoxShowChar_29, TextBoxShowChar_30)
    End Sub

    ''' <summary>
    ''' TextBoxComboChar_29 is the last one and needs cell 31 as its right-hand character, so 32
    ''' character cells give 30 combined-space cells, one fewer than the pair cells.
    ''' </summary>
    Private Sub TextBoxComboChar_29_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSpacePairValueFromCell(TextBoxComboChar_29, TextBoxShowChar_29, TextBoxShowChar_30, TextBoxShowChar_31)
    End Sub

End Class
