' Copies the edited character-distance tables from the shared working arrays into one of ten
' numbered slots, and stores check box states in the format parameters of the current slot. The
' display side switches the row of character text boxes between a big and a normal font and
' realigns them, zooms the rich text box in fixed steps within limits, and shows help messages.
' TheLocalTempBox is the shared state that ties these together. The parameter handlers index
' TheTextFormatParam with TheLocalTempBox - 1, so it must map to a valid entry. ApplyBtnClick
' copies tables only when TheLocalTempBox is 1 to 10.
Imports System.Math
Imports NXOpen

Partial Public Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Commits the working arrays TheTransCombSpaceValue, TheTransCombStrValue and
    ''' TheTransDistHideChar into the numbered set chosen by TheLocalTempBox. For example, 3 targets
    ''' TheCombSpaceValue3, TheCombStrValue3 and TheDistHideChar3. A value outside 1 to 10 matches
    ''' no branch, so only the check box flag is stored.
    ''' </summary>
    Private Sub ApplyBtnClick()
        Try
            ' The flag is stored before any copying, so it is kept even if a later copy throws. If
            ' TheLocalTempBox - 1 is not a valid index, this line throws first and nothing is
            ' copied.
            TheTextFormatParam(TheLocalTempBox - 1).UseComboCharDistance = CheckBoxUseVarSpaceChar.Checked
            If TheLocalTempBox = 1 Then
                ' Both loops run from 0 to ThePairOfCharBoundary inclusive, so a square block is
                ' copied. For example, a boundary of 5 copies 6 × 6 = 36 cells from each of the
                ' two arrays. Source and target must both be at least that size, or the catch
                ' below is reached with the slot partly updated.
                For i = 0 To ThePairOfCharBoundary
                    For j = 0 To ThePairOfCharBoundary
                        TheCombSpaceValue1(i, j) = TheTransCombSpaceValue(i, j)
                        TheCombStrValue1(i, j) = TheTransCombStrValue(i, j)
                    Next
                Next
                ' The hidden-character list has its own inclusive bound, TheWindowsCharUpBoundary.
                ' The three fields are assigned one by one into the slot's existing elements
                ' rather than replacing the slot array.
                For i = 0 To TheWindowsCharUpBoundary
                    TheDistHideChar1(i).CharName = TheTransDistHideChar(i).CharName
                    TheDistHideChar1(i).CharWidth = TheTransDistHideChar(i).CharWidth
                    TheDistHideChar1(i).HideCharID = TheTransDistHideChar(i).HideCharID
                Next
            End If
            ' The branches are separate Ifs on one unchanged value, so at most one of them runs.
            ' Each branch repeats the same copy against its own numbered arrays.
            If TheLocalTempBox = 2 Then
                For i = 0 To ThePairOfCharBoundary
                    For j = 0 To ThePairOfCharBoundary
                        TheCombSpaceValue2(i, j) = TheTransCombSpaceValue(i, j)
                        TheCombStrValue2(i, j) = TheTransCombStrValue(i, j)
                    Next
                Next
                For i = 0 To TheWindowsCharUpBoundary
                    TheDistHideChar2(i).CharName = TheTransDistHideChar(i).CharName
                    TheDistHideChar2(i).CharWidth = TheTransDistHideChar(i).CharWidth
                    TheDistHideChar2(i).HideCharID = TheTransDistHideChar(i).HideCharID
                Next
            End If
            If TheLocalTempBox = 3 Then
                For i = 0 To ThePairOfCharBoundary
                    For j = 0 To ThePairOfCharBoundary
                        TheCombSpaceValue3(i, j) = TheTransCombSpaceValue(i, j)
                        TheCombStrValue3(i, j) = TheTransCombStrValue(i, j)
                    Next
                Next
                For i = 0 To TheWindowsCharUpBoundary
                    TheDistHideChar3(i).CharName = TheTransDistHideChar(i).CharName
                    TheDistHideChar3(i).CharWidth = TheTransDistHideChar(i).CharWidth
                    TheDistHideChar3(i).HideCharID = TheTransDistHideChar(i).HideCharID
                Next
            End If
            If TheLocalTempBox = 4 Then
                For i = 0 To ThePairOfCharBoundary
                    For j = 0 To ThePairOfCharBoundary
                        TheCombSpaceValue4(i, j) = TheTransCombSpaceValue(i, j)
                        TheCombStrValue4(i, j) = TheTransCombStrValue(i, j)
                    Next
                Next
                For i = 0 To TheWindowsCharUpBoundary
                    TheDistHideChar4(i).CharName = TheTransDistHideChar(i).CharName
                    TheDistHideChar4(i).CharWidth = TheTransDistHideChar(i).CharWidth
                    TheDistHideChar4(i).HideCharID = TheTransDistHideChar(i).HideCharID
                Next
            End If
            If TheLocalTempBox = 5 Then
                For i = 0 To ThePairOfCharBoundary
                    For j = 0 To ThePairOfCharBoundary
                        TheCombSpaceValue5(i, j) = TheTransCombSpaceValue(i, j)
                        TheCombStrValue5(i, j) = TheTransCombStrValue(i, j)
                    Next
                Next
                For i = 0 To TheWindowsCharUpBoundary
                    TheDistHideChar5(i).CharName = TheTransDistHideChar(i).CharName
                    TheDistHideChar5(i).CharWidth = TheTransDistHideChar(i).CharWidth
                    TheDistHideChar5(i).HideCharID = TheTransDistHideChar(i).HideCharID
                Next
            End If
            If TheLocalTempBox = 6 Then
                For i = 0 To ThePairOfCharBoundary
                    For j = 0 To ThePairOfCharBoundary
                        TheCombSpaceValue6(i, j) = TheTransCombSpaceValue(i, j)
                        TheCombStrValue6(i, j) = TheTransCombStrValue(i, j)
                    Next
                Next
                For i = 0 To TheWindowsCharUpBoundary
                    TheDistHideChar6(i).CharName = TheTransDistHideChar(i).CharName
                    TheDistHideChar6(i).CharWidth = TheTransDistHideChar(i).CharWidth
                    TheDistHideChar6(i).HideCharID = TheTransDistHideChar(i).HideCharID
                Next
            End If
            If TheLocalTempBox = 7 Then
                For i = 0 To ThePairOfCharBoundary
                    For j = 0 To ThePairOfCharBoundary
                        TheCombSpaceValue7(i, j) = TheTransCombSpaceValue(i, j)
                        TheCombStrValue7(i, j) = TheTransCombStrValue(i, j)
                    Next
                Next
                For i = 0 To TheWindowsCharUpBoundary
                    TheDistHideChar7(i).CharName = TheTransDistHideChar(i).CharName
                    TheDistHideChar7(i).CharWidth = TheTransDistHideChar(i).CharWidth
                    TheDistHideChar7(i).HideCharID = TheTransDistHideChar(i).HideCharID
                Next
            End If
            If TheLocalTempBox = 8 Then
                For i = 0 To ThePairOfCharBoundary
                    For j = 0 To ThePairOfCharBoundary
                        TheCombSpaceValue8(i, j) = TheTransCombSpaceValue(i, j)
                        TheCombStrValue8(i, j) = TheTransCombStrValue(i, j)
                    Next
                Next
                For i = 0 To TheWindowsCharUpBoundary
                    TheDistHideChar8(i).CharName = TheTransDistHideChar(i).CharName
                    TheDistHideChar8(i).CharWidth = TheTransDistHideChar(i).CharWidth
                    TheDistHideChar8(i).HideCharID = TheTransDistHideChar(i).HideCharID
                Next
            End If
            If TheLocalTempBox = 9 Then
                For i = 0 To ThePairOfCharBoundary
                    For j = 0 To ThePairOfCharBoundary
                        TheCombSpaceValue9(i, j) = TheTransCombSpaceValue(i, j)
                        TheCombStrValue9(i, j) = TheTransCombStrValue(i, j)
                    Next
                Next
                For i = 0 To TheWindowsCharUpBoundary
                    TheDistHideChar9(i).CharName = TheTransDistHideChar(i).CharName
                    TheDistHideChar9(i).CharWidth = TheTransDistHideChar(i).CharWidth
                    TheDistHideChar9(i).HideCharID = TheTransDistHideChar(i).HideCharID
                Next
            End If
            If TheLocalTempBox = 10 Then
                For i = 0 To ThePairOfCharBoundary
                    For j = 0 To ThePairOfCharBoundary
                        TheCombSpaceValue10(i, j) = TheTransCombSpaceValue(i, j)
                        TheCombStrValue10(i, j) = TheTransCombStrValue(i, j)
                    Next
                Next
                For i = 0 To TheWindowsCharUpBoundary
                    TheDistHideChar10(i).CharName = TheTransDistHideChar(i).CharName
                    TheDistHideChar10(i).CharWidth = TheTransDistHideChar(i).CharWidth
                    TheDistHideChar10(i).HideCharID = TheTransDistHideChar(i).HideCharID
                Next
            End If
        Catch ex As Exception
            ' There is no rollback, so cells copied before the failure stay in the slot. Only the
            ' exception text is shown.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
        End Try
    End Sub

    Private Sub CheckBoxUseFontScale_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUseFontScale.CheckedChanged
        ' Unlike the distance tables, which wait for ApplyBtnClick, this flag is written to the
        ' current slot at once on every change. That includes changes made in code to Checked.
        TheTextFormatParam(TheLocalTempBox - 1).CharDistanceLinkByFontHorScale = CheckBoxUseFontScale.Checked
    End Sub

    ''' <summary>
    ''' Applies one font to TextBox_0 through TextBox_30, TextBoxComboChar_0 through
    ''' TextBoxComboChar_29, the two space-flag boxes and the left and right boxes. It then moves
    ''' the panel and every box except the TextBox_ series to the vertical position ThisTop. The
    ''' TextBox_ series gets only the font here.
    ''' </summary>
    Private Sub ShowBigFont(ThisShowFont As Font, ThisTop As Integer)
        TextBox_0.Font = ThisShowFont
        TextBox_1.Font = ThisShowFont
        TextBox_2.Font = ThisShowFont
        TextBox_3.Font = ThisShowFont
        TextBox_4.Font = ThisShowFont
        TextBox_5.Font = ThisShowFont
        TextBox_6.Font = ThisShowFont
        TextBox_7.Font = ThisShowFont
        TextBox_8.Font = ThisShowFont
        TextBox_9.Font = ThisShowFont
        TextBox_10.Font = ThisShowFont
        TextBox_11.Font = ThisShowFont
        TextBox_12.Font = ThisShowFont
        TextBox_13.Font = ThisShowFont
        TextBox_14.Font = ThisShowFont
        TextBox_15.Font = ThisShowFont
        TextBox_16.Font = ThisShowFont
        TextBox_17.Font = ThisShowFont
        TextBox_18.Font = ThisShowFont
        TextBox_19.Font = ThisShowFont
        TextBox_20.Font = ThisShowFont
        TextBox_21.Font = ThisShowFont
        TextBox_22.Font = ThisShowFont
        TextBox_23.Font = ThisShowFont
        TextBox_24.Font = ThisShowFont
        TextBox_25.Font = ThisShowFont
        TextBox_26.Font = ThisShowFont
        TextBox_27.Font = ThisShowFont
        TextBox_28.Font = ThisShowFont
        TextBox_29.Font = ThisShowFont
        TextBox_30.Font = ThisShowFont

        TextBoxComboChar_0.Font = ThisShowFont
        TextBoxComboChar_1.Font = ThisShowFont
        TextBoxComboChar_2.Font = ThisShowFont
        TextBoxComboChar_3.Font = ThisShowFont
        TextBoxComboChar_4.Font = ThisShowFont
        TextBoxComboChar_5.Font = ThisShowFont
        TextBoxComboChar_6.Font = ThisShowFont
        TextBoxComboChar_7.Font = ThisShowFont
        TextBoxComboChar_8.Font = ThisShowFont
        TextBoxComboChar_9.Font = ThisShowFont
        TextBoxComboChar_10.Font = ThisShowFont
        TextBoxComboChar_11.Font = ThisShowFont
        TextBoxComboChar_12.Font = ThisShowFont
        TextBoxComboChar_13.Font = ThisShowFont
        TextBoxComboChar_14.Font = ThisShowFont
        TextBoxComboChar_15.Font = ThisShowFont
        TextBoxComboChar_16.Font = ThisShowFont
        TextBoxComboChar_17.Font = ThisShowFont
        TextBoxComboChar_18.Font = ThisShowFont
        TextBoxComboChar_19.Font = ThisShowFont
        TextBoxComboChar_20.Font = ThisShowFont
        TextBoxComboChar_21.Font = ThisShowFont
        TextBoxComboChar_22.Font = ThisShowFont
        TextBoxComboChar_23.Font = ThisShowFont
        TextBoxComboChar_24.Font = ThisShowFont
        TextBoxComboChar_25.Font = ThisShowFont
        TextBoxComboChar_26.Font = ThisShowFont
        TextBoxComboChar_27.Font = ThisShowFont
        TextBoxComboChar_28.Font = ThisShowFont
        TextBoxComboChar_29.Font = ThisShowFont
        TextBoxShowSpaceFlag1.Font = ThisShowFont
        TextBoxShowSpaceFlag2.Font = ThisShowFont
        TextBoxLeft.Font = ThisShowFont
        TextBoxRight.Font = ThisShowFont

        ' The panel height is read from TextBox_0 after its font has changed, so the panel follows
        ' whatever height that box takes for the new font. Reordering this after the font
        ' assignments would leave the panel at the old height.
        FlowLayoutPanel1.Top = ThisTop
        FlowLayoutPanel1.Height = TextBox_0.Height

        TextBoxComboChar_0.Top = ThisTop
        TextBoxComboChar_1.Top = ThisTop
        TextBoxComboChar_2.Top = ThisTop
        TextBoxComboChar_3.Top = ThisTop
        TextBoxComboChar_4.Top = ThisTop
        TextBoxComboChar_5.Top = ThisTop
        TextBoxComboChar_6.Top = ThisTop
        TextBoxComboChar_7.Top = ThisTop
        TextBoxComboChar_8.Top = ThisTop
        TextBoxComboChar_9.Top = ThisTop
        TextBoxComboChar_10.Top = ThisTop
        TextBoxComboChar_11.Top = ThisTop
        TextBoxComboChar_12.Top = ThisTop
        TextBoxComboChar_13.Top = ThisTop
        TextBoxComboChar_14.Top = ThisTop
        TextBoxComboChar_15.Top = ThisTop
        TextBoxComboChar_16.Top = ThisTop
        TextBoxComboChar_17.Top = ThisTop
        TextBoxComboChar_18.Top = ThisTop
        TextBoxComboChar_19.Top = ThisTop
        TextBoxComboChar_20.Top = ThisTop
        TextBoxComboChar_21.Top = ThisTop
        TextBoxComboChar_22.Top = ThisTop
        TextBoxComboChar_23.Top = ThisTop
        TextBoxComboChar_24.Top = ThisTop
        TextBoxComboChar_25.Top = ThisTop
        TextBoxComboChar_26.Top = ThisTop
        TextBoxComboChar_27.Top = ThisTop
        TextBoxComboChar_28.Top = ThisTop
        TextBoxComboChar_29.Top = ThisTop
        TextBoxShowSpaceFlag1.Top = ThisTop
        TextBoxShowSpaceFlag2.Top = ThisTop
        TextBoxLeft.Top = ThisTop
        TextBoxRight.Top = ThisTop
    End Sub

    ''' <summary>
    ''' The two fonts come from the template boxes TextBoxBigFont and TextBoxNormalFont, so changing
    ''' the display fonts means changing those boxes. The big font uses top 0 and the normal font
    ''' top 2. The chosen value is kept in LocalTopForBigFont as well as passed on.
    ''' </summary>
    Private Sub CheckBoxShowBigFont_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxShowBigFont.CheckedChanged
        Dim ShowBigChar = CheckBoxShowBigFont.Checked
        Dim TheBigFont = TextBoxBigFont.Font
        Dim TheSmallFont = TextBoxNormalFont.Font
        If ShowBigChar = True Then
            LocalTopForBigFont = 0
            ShowBigFont(TheBigFont, LocalTopForBigFont)
        Else
            LocalTopForBigFont = 2
            ShowBigFont(TheSmallFont, LocalTopForBigFont)
        End If
        ' FlowLayoutPanel2 is sent to the back of the z-order after the boxes move, so controls
        ' overlapping it are drawn above it.
        FlowLayoutPanel2.SendToBack()
    End Sub

    ''' <summary>
    ''' Both this handler and the one for CheckBox_0W2 write both flags. Whichever box changes, the
    ''' slot records the current state of the pair.
    ''' </summary>
    Private Sub CheckBox_0W1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_0W1.CheckedChanged
        TheTextFormatParam(TheLocalTempBox - 1).Width0_1 = CheckBox_0W1.Checked
        TheTextFormatParam(TheLocalTempBox - 1).Width0_2 = CheckBox_0W2.Checked
    End Sub

    Private Sub CheckBox_0W2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_0W2.CheckedChanged
        TheTextFormatParam(TheLocalTempBox - 1).Width0_1 = CheckBox_0W1.Checked
        TheTextFormatParam(TheLocalTempBox - 1).Width0_2 = CheckBox_0W2.Checked
    End Sub


    '放大
    Private Sub LabelZoomLarge_Click(sender As Object, e As EventArgs) Handles LabelZoomLarge.Click
        ' Each click multiplies the zoom by 1.25, and 0.8 undoes it away from the limits. Starting
        ' from 1.0, the 19th click would give about 69.4, so it is clamped to 63.9. RichTextBox
        ' only accepts zoom factors below 64.
        Dim ThisZoomFactor As Double = RichTextBoxForDist.ZoomFactor
        ThisZoomFactor = 1.25 * ThisZoomFactor
        ' The clamped value is still applied before the message, so the box always ends at the
        ' cap. The message blocks until it is dismissed.
        If ThisZoomFactor >= 63.9 Then
            ThisZoomFactor = 63.9
            RichTextBoxForDist.ZoomFactor = CSng(ThisZoomFactor)
            MsgBox("已到达最大缩放级别！")
        Else
            RichTextBoxForDist.ZoomFactor = CSng(ThisZoomFactor)
        End If
    End Sub

    '缩小
    Private Sub LabelZoomSmall_Click(sender As Object, e As EventArgs) Handles LabelZoomSmall.Click
        Dim ThisZoomFactor As Double = RichTextBoxForDist.ZoomFactor
        ' Each click multiplies the zoom by 0.8. Starting from 1.0, ten clicks give about 0.107,
        ' and the eleventh gives about 0.086, which is clamped to 0.1 with a message. The value is
        ' converted to Single only when it is assigned.
        ThisZoomFactor = 0.8 * ThisZoomFactor
        If ThisZoomFactor <= 0.1 Then
            ThisZoomFactor = 0.1
            RichTextBoxForDist.ZoomFactor = CSng(ThisZoomFactor)
            MsgBox("已到达最小缩放级别！")
        Else
            RichTextBoxForDist.ZoomFactor = CSng(ThisZoomFactor)
        End If
    End Sub

    '回归100%
    Private Sub LabelZoomIni_Click(sender As Object, e As EventArgs) Handles LabelZoomIni.Click
        ' Resets to the stored LocalZoomFactor rather than a literal 1.0. The reset therefore
        ' depends on what that field holds when the label is clicked.
        RichTextBoxForDist.ZoomFactor = LocalZoomFactor
    End Sub

    Private Sub LabelShowCombSpacePair_Click(sender As Object, e As EventArgs) Handles LabelShowCombSpacePair.Click
        ' Explains a space pair. A space and the characters on either side of it form a triple.
        ' The gap between the two outer characters stands in for the space width plus the spacing
        ' on both sides of the space.
        MsgBox("一个空格，和前后相邻的字符，组成三连字符，用前后两个字符之间的间距，来代替空格宽度以及空格前后的字间距，这样的三连字符组合，称之为变宽度空格字符组合对，简称空格对。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
    End Sub


    Private Sub LabelShowCharPair_Click(sender As Object, e As EventArgs) Handles LabelShowCharPair.Click
        ' Explains a character pair: characters are taken two at a time, and each pair has one
        ' character spacing.
        MsgBox("字符两两结对，每对字符之间对应一个字间距，这就是字符对。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
    End Sub


    Private Sub LabelZeroView_Click(sender As Object, e As EventArgs) Handles LabelZeroView.Click
        ' Forwards the click to the main form's handler with this form's sender and arguments, so
        ' that handler receives the label as its sender. TheMainForm must already be set.
        TheMainForm.RotateViewToolStripButton_Click(sender, e)
    End Sub
End Class
