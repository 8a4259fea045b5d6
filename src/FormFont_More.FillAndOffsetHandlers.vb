' Edits per-character fill and outline-offset settings held in TheTextFormatParam for the active
' input box, always indexed as ThisLocalBox - 1, with paired controls for a first and a second
' character class. A character box turns its first character into an array index with AscW and
' loads that entry into a value box. The value box's TextChanged handler writes edits back to the
' same entry, so the character box must be filled first. Clickable labels either list every entry
' that differs from its baseline or reset all 65536 entries after a confirmation. The remaining
' handlers keep radio buttons, mutually exclusive checkboxes and a precision setup window
' consistent.
Option Compare Text

Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Utilities

Partial Public Class FormFont_More
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets every second-class entry of CharFillLineStartDelat2 to Delat 0 and Scale 1. That is
    ''' the same neutral pair LabelChar2_Click skips when listing, so the list comes up empty
    ''' afterwards. Answering No leaves the array untouched.
    ''' </summary>
    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label26.Click
        Dim IntResult As MsgBoxResult
        Dim i As Integer
        IntResult = MsgBox("确实要清空当前输入区所有二类字符的起始值吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, "提示")
        If IntResult = MsgBoxResult.No Then Exit Sub

        ' The loop spans 0 to 65535 so every UTF-16 code unit that AscW can return has its entry
        ' cleared.
        For i = 0 To 65535
            TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(i).Delat = 0
            TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(i).Scale = 1
        Next
        ' This handler runs after the loop rather than before it, so it sees the reset values for
        ' whatever character is currently selected.
        TextBox_DelatChar2_TextChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Builds a space-separated list of first-class characters whose start Delat or Scale differs
    ''' from the neutral 0 and 1, written as char=Delat/Scale. For example, Delat 0.25 with Scale 1
    ''' on A gives "A=0.25/1.0 ", because the 0.0## format keeps at least one decimal. If nothing
    ''' differs, the message box shows an empty string.
    ''' </summary>
    Private Sub LabelChar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelChar1.Click
        Dim i As Integer
        Dim TempStr As String = ""

        For i = 0 To 65535
            ' The 0.001 tolerance keeps tiny floating-point differences from listing entries that
            ' are effectively unchanged. A difference in either field alone is enough to list the
            ' character.
            If System.Math.Abs(TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(i).Delat) > 0.001 Or System.Math.Abs(TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(i).Scale - 1) > 0.001 Then
                TempStr &= ChrW(i) & "=" & Format(TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(i).Delat, "0.0##") & "/" & Format(TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(i).Scale, "0.0##") & " "
            End If
        Next
        MsgBox(TempStr)
    End Sub

    ''' <summary>
    ''' This is the same listing for the second class, but its separator is "/ " with a space, so
    ''' Delat 0.25 and Scale 1.5 on B shows "B=0.25/ 1.5 ".
    ''' </summary>
    Private Sub LabelChar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelChar2.Click
        Dim i As Integer
        Dim TempStr As String = ""

        For i = 0 To 65535
            If System.Math.Abs(TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(i).Delat) > 0.001 Or System.Math.Abs(TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(i).Scale - 1) > 0.001 Then
                TempStr &= ChrW(i) & "=" & Format(TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(i).Delat, "0.0##") & "/ " & Format(TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(i).Scale, "0.0##") & " "
            End If
        Next
        MsgBox(TempStr)
    End Sub

    ''' <summary>
    ''' Selecting a first-class character loads its stored outline offset into
    ''' TextBox_OffsetSingle1. AscW reads only the first character, so "AB" selects A's entry. Any
    ''' exception is swallowed and the value box keeps its previous text.
    ''' </summary>
    Private Sub TextBox_CharSingle1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_CharSingle1.TextChanged
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_CharSingle1.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_CharSingle1.Text)
                ' When this Text actually changes, it raises TextBox_OffsetSingle1_TextChanged,
                ' which writes the same value back and sets ValueChangedID to True for that
                ' character.
                TextBox_OffsetSingle1.Text = TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue1(TheCharIndex).Value.ToString
            Catch Ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Second-class counterpart, filling TextBox_OffsetSingle2 from OutLineExtensionSingleValue2.
    ''' </summary>
    Private Sub TextBox_CharSingle2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_CharSingle2.TextChanged
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_CharSingle2.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_CharSingle2.Text)
                TextBox_OffsetSingle2.Text = TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue2(TheCharIndex).Value.ToString
            Catch Ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the typed offset into the selected character's entry and marks it with ValueChangedID
    ''' = True. Both boxes must be non-empty. Val yields 0 for text such as "abc", so non-numeric
    ''' input stores 0 instead of raising an error.
    ''' </summary>
    Private Sub TextBox_OffsetSingle1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_OffsetSingle1.TextChanged
        Dim TheValue As Double
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_CharSingle1.Text <> "" AndAlso TextBox_OffsetSingle1.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_CharSingle1.Text)
                TheValue = Val(TextBox_OffsetSingle1.Text)
                TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue1(TheCharIndex).Value = TheValue
                TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue1(TheCharIndex).ValueChangedID = True
            Catch Ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Second-class counterpart writing into OutLineExtensionSingleValue2. Val stops at the first
    ''' character it cannot read as part of a number, so "1.5x" stores 1.5.
    ''' </summary>
    Private Sub TextBox_OffsetSingle2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_OffsetSingle2.TextChanged
        Dim TheValue As Double
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_CharSingle2.Text <> "" AndAlso TextBox_OffsetSingle2.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_CharSingle2.Text)
                TheValue = Val(TextBox_OffsetSingle2.Text)
                TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue2(TheCharIndex).Value = TheValue
                TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue2(TheCharIndex).ValueChangedID = True
            Catch Ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lists first-class characters whose own offset differs by more than 0.001 from the shared
    ''' OutLineExtensionValue1, not from zero. With a shared value of 0.5 and B set to 0.8, the list
    ''' contains "B=0.8/ ".
    ''' </summary>
    Private Sub Label30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label30.Click
        Dim i As Integer
        Dim TempStr As String = ""

        For i = 0 To 65535
            If System.Math.Abs(TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue1(i).Value - TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionValue1) > 0.001 Then
                TempStr &= ChrW(i) & "=" & Format(TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue1(i).Value, "0.0##") & "/ "
            End If
        Next
        MsgBox(TempStr)
    End Sub

    ''' <summary>
    ''' Second-class listing, compared against the shared OutLineExtensionValue2.
    ''' </summary>
    Private Sub Label27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label27.Click
        Dim i As Integer
        Dim TempStr As String = ""

        For i = 0 To 65535
            If System.Math.Abs(TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue2(i).Value - TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionValue2) > 0.001 Then
                TempStr &= ChrW(i) & "=" & Format(TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue2(i).Value, "0.0##") & "/ "
            End If
        Next
        MsgBox(TempStr)
    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, restores every first-class entry to the shared
    ''' OutLineExtensionValue1 and clears all ValueChangedID flags.
    ''' </summary>
    Private Sub Label29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label29.Click
        Dim IntResult As MsgBoxResult
        Dim i As Integer
        IntResult = MsgBox("确实要复原当前输入区所有一类字符的偏置延伸系数吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, "提示")
        If IntResult = MsgBoxResult.No Then Exit Sub
        For i = 0 To 65535
            TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue1(i).Value = TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionValue1
            TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue1(i).ValueChangedID = False
        Next
        ' Reloading the selected character puts the restored value into TextBox_OffsetSingle1. If
        ' that text changes, the box's TextChanged handler sets the entry's ValueChangedID back to
        ' True.
        TextBox_CharSingle1_TextChanged(sender, e)
        ' Clearing the flag again afterwards undoes that side effect, so the selected character
        ' ends the reset unmarked like all the others.
        If TextBox_CharSingle1.Text <> "" Then TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue1(AscW(TextBox_CharSingle1.Text)).ValueChangedID = False
    End Sub

    ''' <summary>
    ''' Second-class reset. It needs the same reload-then-clear order for the same reason.
    ''' </summary>
    Private Sub Label28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label28.Click
        Dim IntResult As MsgBoxResult
        Dim i As Integer
        IntResult = MsgBox("确实要复原当前输入区所有二类字符的偏置延伸系数吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, "提示")
        If IntResult = MsgBoxResult.No Then Exit Sub
        For i = 0 To 65535
            TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue2(i).Value = TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionValue2
            TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue2(i).ValueChangedID = False
        Next
        TextBox_CharSingle2_TextChanged(sender, e)
        If TextBox_CharSingle2.Text <> "" Then TheTextFormatParam(ThisLocalBox - 1).OutLineExtensionSingleValue2(AscW(TextBox_CharSingle2.Text)).ValueChangedID = False
    End Sub

    ''' <summary>
    ''' Enables or disables the first-class character box, value box, list label and reset label
    ''' together. ReadOnlyID carries Checked directly, so a checked box means the controls are
    ''' enabled.
    ''' </summary>
    Private Sub ChkOffset_Single1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOffset_Single1.CheckedChanged
        Dim ReadOnlyID As Boolean
        ReadOnlyID = ChkOffset_Single1.Checked
        TextBox_CharSingle1.Enabled = ReadOnlyID
        TextBox_OffsetSingle1.Enabled = ReadOnlyID
        Label30.Enabled = ReadOnlyID
        Label29.Enabled = ReadOnlyID
    End Sub

    ''' <summary>
    ''' Same enabling for the second-class per-character offset controls.
    ''' </summary>
    Private Sub ChkOffset_Single2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOffset_Single2.CheckedChanged
        Dim ReadOnlyID As Boolean
        ReadOnlyID = ChkOffset_Single2.Checked
        TextBox_CharSingle2.Enabled = ReadOnlyID
        TextBox_OffsetSingle2.Enabled = ReadOnlyID
        Label27.Enabled = ReadOnlyID
        Label28.Enabled = ReadOnlyID
    End Sub


    ''' <summary>
    ''' Stores the typed distance scale for the first-class character selected in
    ''' TextBox_DelatChar1. Values at or below 0.001 fall back to 1, which covers zero from
    ''' unparseable text and all negatives. So "0", "-2" and "x" each store Scale 1, while "0.5"
    ''' stores 0.5.
    ''' </summary>
    Private Sub TextBox_DistScale1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_DistScale1.TextChanged
        Dim TheScale As Double
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_DelatChar1.Text <> "" AndAlso TextBox_DistScale1.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_DelatChar1.Text)
                TheScale = Val(TextBox_DistScale1.Text)
                If TheScale <= 0.001 Then TheScale = 1
                TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat1(TheCharIndex).Scale = TheScale
            Catch Ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Second-class counterpart using TextBox_DelatChar2 and CharFillLineStartDelat2, with the same
    ''' fallback to 1.
    ''' </summary>
    Private Sub TextBox_DistScale2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_DistScale2.TextChanged
        Dim TheScale As Double
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_DelatChar2.Text <> "" AndAlso TextBox_DistScale2.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_DelatChar2.Text)
                TheScale = Val(TextBox_DistScale2.Text)
                If TheScale <= 0.001 Then TheScale = 1
                TheTextFormatParam(ThisLocalBox - 1).CharFillLineStartDelat2(TheCharIndex).Scale = TheScale
            Catch Ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The four first-group radio handlers run identical code, and so do the four second-group
    ''' handlers. Both the button being cleared and the button being set raise CheckedChanged. Each
    ''' handler recomputes everything from the current states, so the last event leaves the form
    ''' consistent in either order.
    ''' </summary>
    Private Sub RdBLine1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBLine1.CheckedChanged
        ' The angle box and its label apply only when neither circle nor other-curve is chosen, so
        ' line and radial-line keep them enabled.
        TextBox_Angle1.Enabled = Not (RdbCircle1.Checked Or RdbOtherCurve1.Checked)
        Label13.Enabled = Not (RdbCircle1.Checked Or RdbOtherCurve1.Checked)

        ' Both groups' distance and diameter-type labels are refreshed here, not just group 1's.
        ' In each group, the radial-line choice swaps which of its two labels is visible.
        LabelDist1.Visible = Not RdbRadLine1.Checked
        Label_DiaType1.Visible = RdbRadLine1.Checked
        LabelDist2.Visible = Not RdbRadLine2.Checked
        Label_DiaType2.Visible = RdbRadLine2.Checked

        ' Curve selection, insert point and the show label are usable only when the other-curve
        ' option is chosen.
        LabelSelectCurve1.Enabled = RdbOtherCurve1.Checked
        LabelInsertPt1.Enabled = RdbOtherCurve1.Checked
        LabelShowOtherFillCurve1.Enabled = RdbOtherCurve1.Checked
    End Sub

    Private Sub RdbCircle1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbCircle1.CheckedChanged
        TextBox_Angle1.Enabled = Not (RdbCircle1.Checked Or RdbOtherCurve1.Checked)
        Label13.Enabled = Not (RdbCircle1.Checked Or RdbOtherCurve1.Checked)

        LabelDist1.Visible = Not RdbRadLine1.Checked
        Label_DiaType1.Visible = RdbRadLine1.Checked
        LabelDist2.Visible = Not RdbRadLine2.Checked
        Label_DiaType2.Visible = RdbRadLine2.Checked

        LabelSelectCurve1.Enabled = RdbOtherCurve1.Checked
        LabelInsertPt1.Enabled = RdbOtherCurve1.Checked
        LabelShowOtherFillCurve1.Enabled = RdbOtherCurve1.Checked
    End Sub

    Private Sub RdbRadLine1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbRadLine1.CheckedChanged
        TextBox_Angle1.Enabled = Not (RdbCircle1.Checked Or RdbOtherCurve1.Checked)
        Label13.Enabled = Not (RdbCircle1.Checked Or RdbOtherCurve1.Checked)

        LabelDist1.Visible = Not RdbRadLine1.Checked
        Label_DiaType1.Visible = RdbRadLine1.Checked
        LabelDist2.Visible = Not RdbRadLine2.Checked
        Label_DiaType2.Visible = RdbRadLine2.Checked

        LabelSelectCurve1.Enabled = RdbOtherCurve1.Checked
        LabelInsertPt1.Enabled = RdbOtherCurve1.Checked
        LabelShowOtherFillCurve1.Enabled = RdbOtherCurve1.Checked
    End Sub

    Private Sub RdbOtherCurve1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbOtherCurve1.CheckedChanged
        TextBox_Angle1.Enabled = Not (RdbCircle1.Checked Or RdbOtherCurve1.Checked)
        Label13.Enabled = Not (RdbCircle1.Checked Or RdbOtherCurve1.Checked)

        LabelDist1.Visible = Not RdbRadLine1.Checked
        Label_DiaType1.Visible = RdbRadLine1.Checked
        LabelDist2.Visible = Not RdbRadLine2.Checked
        Label_DiaType2.Visible = RdbRadLine2.Checked

        LabelSelectCurve1.Enabled = RdbOtherCurve1.Checked
        LabelInsertPt1.Enabled = RdbOtherCurve1.Checked
        LabelShowOtherFillCurve1.Enabled = RdbOtherCurve1.Checked
    End Sub

    ''' <summary>
    ''' Group 2 version: TextBox_Angle2 and Label16 follow RdbCircle2 and RdbOtherCurve2, and the
    ''' three curve labels follow RdbOtherCurve2.
    ''' </summary>
    Private Sub RdBLine2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBLine2.CheckedChanged
        TextBox_Angle2.Enabled = Not (RdbCircle2.Checked Or RdbOtherCurve2.Checked)
        Label16.Enabled = Not (RdbCircle2.Checked Or RdbOtherCurve2.Checked)

        LabelDist1.Visible = Not RdbRadLine1.Checked
        Label_DiaType1.Visible = RdbRadLine1.Checked
        LabelDist2.Visible = Not RdbRadLine2.Checked
        Label_DiaType2.Visible = RdbRadLine2.Checked

        LabelSelectCurve2.Enabled = RdbOtherCurve2.Checked
        LabelInsertPt2.Enabled = RdbOtherCurve2.Checked
        LabelShowOtherFillCurve2.Enabled = RdbOtherCurve2.Checked
    End Sub

    Private Sub RdbCircle2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbCircle2.CheckedChanged
        TextBox_Angle2.Enabled = Not (RdbCircle2.Checked Or RdbOtherCurve2.Checked)
        Label16.Enabled = Not (RdbCircle2.Checked Or RdbOtherCurve2.Checked)

        LabelDist1.Visible = Not RdbRadLine1.Checked
        Label_DiaType1.Visible = RdbRadLine1.Checked
        LabelDist2.Visible = Not RdbRadLine2.Checked
        Label_DiaType2.Visible = RdbRadLine2.Checked

        LabelSelectCurve2.Enabled = RdbOtherCurve2.Checked
        LabelInsertPt2.Enabled = RdbOtherCurve2.Checked
        LabelShowOtherFillCurve2.Enabled = RdbOtherCurve2.Checked
    End Sub

    Private Sub RdbRadLine2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbRadLine2.CheckedChanged
        TextBox_Angle2.Enabled = Not (RdbCircle2.Checked Or RdbOtherCurve2.Checked)
        Label16.Enabled = Not (RdbCircle2.Checked Or RdbOtherCurve2.Checked)

        LabelDist1.Visible = Not RdbRadLine1.Checked
        Label_DiaType1.Visible = RdbRadLine1.Checked
        LabelDist2.Visible = Not RdbRadLine2.Checked
        Label_DiaType2.Visible = RdbRadLine2.Checked

        LabelSelectCurve2.Enabled = RdbOtherCurve2.Checked
        LabelInsertPt2.Enabled = RdbOtherCurve2.Checked
        LabelShowOtherFillCurve2.Enabled = RdbOtherCurve2.Checked
    End Sub

    Private Sub RdbOtherCurve2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbOtherCurve2.CheckedChanged
        TextBox_Angle2.Enabled = Not (RdbCircle2.Checked Or RdbOtherCurve2.Checked)
        Label16.Enabled = Not (RdbCircle2.Checked Or RdbOtherCurve2.Checked)

        LabelDist1.Visible = Not RdbRadLine1.Checked
        Label_DiaType1.Visible = RdbRadLine1.Checked
        LabelDist2.Visible = Not RdbRadLine2.Checked
        Label_DiaType2.Visible = RdbRadLine2.Checked

        LabelSelectCurve2.Enabled = RdbOtherCurve2.Checked
        LabelInsertPt2.Enabled = RdbOtherCurve2.Checked
        LabelShowOtherFillCurve2.Enabled = RdbOtherCurve2.Checked
    End Sub

    ''' <summary>
    ''' Font-library fill excludes both fillet lines and the offset value for the first class.
    ''' Clearing those boxes raises their own handlers, but each acts only when its box becomes
    ''' checked, so the exclusion does not bounce back.
    ''' </summary>
    Private Sub ChkFillByLib1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFillByLib1.CheckedChanged
        If ChkFillByLib1.Checked Then
            ChkFilletLine1.Checked = False
            CheckBox_OffsetValue1.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same exclusion for the second class.
    ''' </summary>
    Private Sub ChkFillByLib2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFillByLib2.CheckedChanged
        If ChkFillByLib2.Checked Then
            ChkFilletLine2.Checked = False
            CheckBox_OffsetValue2.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Checking fillet lines clears font-library fill. Together with ChkFillByLib1_CheckedChanged,
    ''' this keeps the pair from both ending up checked through these handlers.
    ''' </summary>
    Private Sub ChkFilletLine1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFilletLine1.CheckedChanged
        If ChkFilletLine1.Checked Then ChkFillByLib1.Checked = False
    End Sub

    Private Sub ChkFilletLine2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFilletLine2.CheckedChanged
        If ChkFilletLine2.Checked Then ChkFillByLib2.Checked = False
    End Sub

    ''' <summary>
    ''' Offset value and font-library fill are likewise exclusive, while offset value and fillet
    ''' lines may both stay checked.
    ''' </summary>
    Private Sub CheckBox_OffsetValue1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_OffsetValue1.CheckedChanged
        If CheckBox_OffsetValue1.Checked Then
            ChkFillByLib1.Checked = False
        End If
    End Sub

    Private Sub CheckBox_OffsetValue2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_OffsetValue2.CheckedChanged
        If CheckBox_OffsetValue2.Checked Then
            ChkFillByLib2.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Both other options of the add-arc group delegate to RdbAddSpecifyChar_CheckedChanged, so the
    ''' five character boxes are re-evaluated whichever button fires.
    ''' </summary>
    Private Sub Rdb_AllAddArc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdb_AllAddArc.CheckedChanged
        Me.RdbAddSpecifyChar_CheckedChanged(sender, e)
    End Sub

    Private Sub RdbBlankNoAddArc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbBlankNoAddArc.CheckedChanged
        Me.RdbAddSpecifyChar_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The five add-arc character boxes are editable only while the specify-character option is
    ''' selected.
    ''' </summary>
    Private Sub RdbAddSpecifyChar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbAddSpecifyChar.CheckedChanged
        Dim CanUseID As Boolean
        CanUseID = RdbAddSpecifyChar.Checked
        TextBoxAddArc1.Enabled = CanUseID
        TextBoxAddArc2.Enabled = CanUseID
        TextBoxAddArc3.Enabled = CanUseID
        TextBoxAddArc4.Enabled = CanUseID
        TextBoxAddArc5.Enabled = CanUseID
    End Sub

    ''' <summary>
    ''' Opens a trimmed precision setup window and replaces whatever ThisSetupForm referred to
    ''' before. Its height is this form's non-client height plus the bottom of GroupBox3 plus a
    ''' 4-pixel margin, which cuts off anything placed lower. For example, Height 600 with
    ''' DisplayRectangle height 561 gives 39, and GroupBox3 at Top 200 with Height 150 gives 39 +
    ''' 200 + 150 + 4 = 393.
    ''' </summary>
    Private Sub LabelSetupTanAngle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSetupOffset.Click
        Dim TempFormHeigth As Integer
        ' This is measured on this form, not the new one, which treats both windows as having the
        ' same border and title-bar size.
        TempFormHeigth = Me.Height - Me.DisplayRectangle.Height
        Try
            ThisSetupForm = New FormSetUp
            ThisSetupForm.Text = "设置精度"
            ThisSetupForm.GroupBoxTextColor.Visible = False
            ThisSetupForm.LabelSelectText.Visible = False
            ThisSetupForm.Label15.BackColor = Color.Wheat

            ThisSetupForm.GroupBox2.BackColor = Color.Wheat
            ThisSetupForm.GroupBox3.BackColor = Color.Wheat
            ThisSetupForm.GroupBox4.BackColor = Color.Wheat

            ThisSetupForm.Label1.Visible = False
            ThisSetupForm.Label38.Visible = False
            ThisSetupForm.TextBoxTanLineLen.Visible = False
            ThisSetupForm.TextBoxTanArcLen.Visible = False
            ThisSetupForm.BtnApply.Visible = True
            ThisSetupForm.Height = TempFormHeigth + ThisSetupForm.GroupBox3.Top + ThisSetupForm.GroupBox3.Height + 4
            ' ReparentForm from NXOpenUI attaches the window to the NX session. Show(Me) then
            ' displays it modelessly with this form as its owner.
            NXOpenUI.FormUtilities.ReparentForm(ThisSetupForm)
            ThisSetupForm.Show(Me)
            ThisSetupForm.Label1Auto.Visible = True
            ThisSetupForm.Label38Auto.Visible = True
            ThisSetupForm.TextBoxCharHeigthPercentForLine.Visible = True
            ThisSetupForm.TextBoxCharHeigthPercentForArcSpline.Visible = True

        Catch ex As Exception
            ' Any failure while building or showing the window is reported with the full exception
            ' text instead of being propagated.
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
        End Try
    End Sub

    ''' <summary>
    ''' Selecting a first-class character loads both its font-library width scale and its width
    ''' value. Writing these boxes raises their TextChanged handlers, which store the values back
    ''' into the same entry. The load is therefore a round trip, and a scale stored as 0 is written
    ''' back as 1.
    ''' </summary>
    Private Sub TextBox_WScaleChar1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_WScaleChar1.TextChanged
        Dim TheCharIndex As Integer
        Dim Ex As Exception

        If TextBox_WScaleChar1.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_WScaleChar1.Text)
                TextBox_WScaleValue1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale1(TheCharIndex).ToString
                ' Unlike the scale, the width value never passes through Val in either direction,
                ' so whatever text it holds is kept as typed.
                TextBox_WValue1.Text = TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue1(TheCharIndex)
            Catch Ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Second-class counterpart reading CharFontLibWidthScale2 and CharFontLibWidthValue2.
    ''' </summary>
    Private Sub TextBox_WScaleChar2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_WScaleChar2.TextChanged
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_WScaleChar2.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_WScaleChar2.Text)
                TextBox_WScaleValue2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale2(TheCharIndex).ToString
                TextBox_WValue2.Text = TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue2(TheCharIndex)
            Catch Ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the first-class width scale. Only magnitudes under 0.005 fall back to 1, so unlike
    ''' the distance scale a negative such as -0.5 is kept. "0.004" or unparseable text becomes 1.
    ''' </summary>
    Private Sub TextBox_WScaleValue1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_WScaleValue1.TextChanged
        Dim TheScale As Double
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_WScaleChar1.Text <> "" AndAlso TextBox_WScaleValue1.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_WScaleChar1.Text)
                TheScale = Val(TextBox_WScaleValue1.Text)
                If System.Math.Abs(TheScale) < 0.005 Then TheScale = 1
                TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale1(TheCharIndex) = TheScale
            Catch Ex
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Stores the width value for the selected first-class character exactly as the text in the
    ''' box, with no numeric parsing.
    ''' </summary>
    Private Sub TextBox_WValue1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_WValue1.TextChanged
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_WScaleChar1.Text <> "" AndAlso TextBox_WValue1.Text <> "" Then

            Try
                TheCharIndex = AscW(TextBox_WScaleChar1.Text)
                TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue1(TheCharIndex) = TextBox_WValue1.Text
            Catch Ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A middle click opens the expression editor, titled with CurrentBox formatted to two digits,
    ''' so box 3 reads "03". The result comes back through the shared InputExpressString, and an
    ''' empty result leaves the box unchanged. Otherwise, assigning Text triggers
    ''' TextBox_WValue1_TextChanged, which stores the result.
    ''' </summary>
    Private Sub TextBox_WValue1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox_WValue1.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Middle Then
            Call SetTextBoxExpress("第" & Format(CurrentBox, "00") & "区一类字宽度表达式", TextBox_WValue1, Me)
            If InputExpressString <> "" Then
                TextBox_WValue1.Text = InputExpressString
            End If

        End If

    End Sub

    ''' <summary>
    ''' Second-class width scale, with the same 0.005 fallback to 1.
    ''' </summary>
    Private Sub TextBox_WScaleValue2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_WScaleValue2.TextChanged
        Dim TheScale As Double
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_WScaleChar2.Text <> "" AndAlso TextBox_WScaleValue2.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_WScaleChar2.Text)
                TheScale = Val(TextBox_WScaleValue2.Text)
                If System.Math.Abs(TheScale) < 0.005 Then TheScale = 1
                TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthScale2(TheCharIndex) = TheScale
            Catch Ex
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Second-class width value, stored as the raw text from the box.
    ''' </summary>
    Private Sub TextBox_WValue2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_WValue2.TextChanged
        Dim TheCharIndex As Integer
        Dim Ex As Exception
        If TextBox_WScaleChar2.Text <> "" AndAlso TextBox_WValue2.Text <> "" Then
            Try
                TheCharIndex = AscW(TextBox_WScaleChar2.Text)
                TheTextFormatParam(ThisLocalBox - 1).CharFontLibWidthValue2(TheCharIndex) = TextBox_WValue2.Text
            Catch Ex
            End Try
        End If
    End Sub

End Class
